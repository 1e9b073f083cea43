''' <summary>
''' Covers the login password and what it opens. FirstUse deletes the saved registry key and clears
''' DenglumimA so the first-use password applies. LoginForm2 and LoginForm1 are shown to accept only
''' that password, LoginForm1's lock buttons reach the folder access rules, and Thsecry changes the
''' password only with the right old one. Thsecry's folder encryption is also shown to walk every
''' file and remember the folder, whose decryption succeeds only once both rights flags are set.
''' </summary>
Public Class LoginTests
    ''' <summary>Back to first use: no saved password, no saved folder list.</summary>
    Friend Shared Sub FirstUse()
        ' With False, DeleteSubKeyTree does not throw when the key is already gone.
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True).DeleteSubKeyTree("MyRegThyas300", False)
        BRIMENEX.DenglumimA = Nothing
    End Sub

    <Fact>
    Public Sub LoginForm2_opens_Thsecry_with_the_first_use_password_only()
        FirstUse()
        Run(Sub()
                Dim login = BRIMENEX.My.MyProject.Forms.LoginForm2
                login.Show()
                ' An empty and a wrong password are both refused: the form stays visible and
                ' nothing is saved.
                For Each wrong In {"", "123456"}
                    login.PasswordTextBox.Text = wrong
                    login.OK.PerformClick()
                    Assert.True(login.Visible)
                    Assert.Null(BRIMENEX.DenglumimA)
                Next
                Assert.Equal({"登录密码不正确!", "登录密码不正确!"}, Messages)
                login.PasswordTextBox.Text = "666666"
                login.OK.PerformClick()
                ' The accepted first-use password is saved into DenglumimA before Thsecry opens.
                Assert.Equal("666666", BRIMENEX.DenglumimA)
                Assert.True(BRIMENEX.My.MyProject.Forms.Thsecry.Visible)
                Assert.False(login.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub LoginForm1_opens_the_folder_part_with_the_right_password_only()
        FirstUse()
        Run(Sub()
                Dim login = BRIMENEX.My.MyProject.Forms.LoginForm1
                login.Show()
                login.PasswordTextBox.Text = "wrong"
                login.OK.PerformClick()
                Assert.False(login.Panel1.Visible)
                login.PasswordTextBox.Text = "666666"
                login.OK.PerformClick()
                Assert.True(login.Panel1.Visible)
                Assert.Equal({"登录密码不正确!"}, Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub Lock_refuses_a_missing_folder_and_reaches_the_access_rules_of_an_existing_one()
        Dim folder = NewFolder()
        FirstUse()
        Run(Sub()
                Dim login = New BRIMENEX.LoginForm1()
                login.Show()
                login.PasswordTextBox.Text = "666666"
                login.OK.PerformClick()
                ' A missing folder gives one message. The existing folder is then locked and
                ' unlocked, and both attempts must end in a shown message, not an exception.
                login.TextBox1.Text = folder & "_missing"
                login.Button2.PerformClick()
                Assert.Equal({folder & "_missing目录不存在！"}, Messages)
                login.TextBox1.Text = folder
                login.Button2.PerformClick()
                login.Button3.PerformClick()
            End Sub)
        ' Mono refuses directory access rules: the platform's own message is shown, nothing thrown
        Assert.Equal({New PlatformNotSupportedException().Message, New PlatformNotSupportedException().Message}, Messages.Skip(1))
    End Sub

    <Fact>
    Public Sub Thsecry_changes_the_password_only_with_the_right_old_one()
        FirstUse()
        Run(Sub()
                BRIMENEX.DenglumimA = BRIMENEX.mimasavE("")
                Dim thsecry = New BRIMENEX.Thsecry()
                thsecry.Show()
                ' PasswordChar 0 shows the text in the clear, and clicking the box empties it.
                Assert.Equal(ChrW(0), thsecry.TextBox2.PasswordChar)
                CallPrivate(thsecry, "TextBox2_Click", thsecry.TextBox2, EventArgs.Empty)
                Assert.Equal("", thsecry.TextBox2.Text)
                ' There are three tries: new passwords that differ, a wrong old password, and the
                ' correct one. The messages must come in that order.
                For Each entry In {({"666666", "abc", "abd"}), ({"wrong", "abc", "abc"}), ({"666666", "abc", "abc"})}
                    thsecry.CheckBox1.Checked = True
                    thsecry.TextBox2.Text = entry(0)
                    thsecry.TextBox3.Text = entry(1)
                    thsecry.TextBox4.Text = entry(2)
                    thsecry.Button5.PerformClick()
                    ' While fewer than three messages exist, that is after the two refused tries,
                    ' the stored password must be unchanged.
                    If Messages.Count < 3 Then Assert.Equal("666666", BRIMENEX.mimasavE(""))
                Next
                Assert.Equal({"新密码不一样请重输!", "旧密码不正确,请重输!", "密码修改成功!"}, Messages)
                Assert.Equal("abc", BRIMENEX.mimasavE(""))
            End Sub)
    End Sub

    <Fact>
    Public Sub Thsecry_walks_every_file_and_keeps_the_encrypted_folder_for_decryption()
        FirstUse()
        Dim folder = CompressTests.SampleFolder()
        Run(Sub()
                BRIMENEX.y权限bL = False
                Dim thsecry = New BRIMENEX.Thsecry()
                thsecry.Show()
                thsecry.TextBox1.Text = folder
                thsecry.Button2.PerformClick()
                ' EFS is refused here: a message for each of the 3 files, then the folder's
                Assert.Equal(4, Messages.Count)
                Assert.Equal("加密文件夹成功！", Messages.Last())
                thsecry.Button4.PerformClick()
                Messages.Clear()

                ' A fresh Thsecry lists the folder, so the list outlives the form that encrypted
                ' it, and selecting the entry fills TextBox1.
                Dim again = New BRIMENEX.Thsecry()
                again.Show()
                Assert.True(again.ComboBox1.Enabled)
                Assert.Equal({folder}, again.ComboBox1.Items.Cast(Of String)())
                again.ComboBox1.SelectedIndex = 0
                Assert.Equal(folder, again.TextBox1.Text)
                ' With both rights flags False, decryption shows only a service message and does
                ' nothing more.
                again.Button3.PerformClick()
                Assert.Equal({"增值服务Email_to , sales@vendor.example"}, Messages)
                BRIMENEX.y权限bL = True
                BRIMENEX.m权限bL = True
                again.Button3.PerformClick()
                ' With both flags set, four more messages appear, the last the folder's success,
                ' and the folder leaves the list.
                Assert.Equal(5, Messages.Count)
                Assert.Equal("解密文件夹成功！", Messages.Last())
                Assert.Empty(again.ComboBox1.Items)
            End Sub)
        ' The flags are restored so later tests start without rights.
        BRIMENEX.y权限bL = False
        BRIMENEX.m权限bL = False
    End Sub
End Class
