Imports System.IO
Public Class Thsecry
    ''' <summary>
    ''' Folder currently chosen for work; Button1 sets it from the dialog, and Button2 and Button3
    ''' overwrite it from TextBox1 before acting.
    ''' </summary>
    Dim MyDirName As String
    Dim texboxlj As String
    Private Sub TextBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Click
        ' Clears the placeholder text on first click so the user types into an empty box.
        If TextBox2.Text.Trim = "原密码" Then
            TextBox2.Text = ""
        End If
    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text.Trim = "原密码" Then
            Exit Sub
        End If
        ' Once the text is anything other than the placeholder, the box switches to masked input
        ' and stays masked.
        TextBox2.PasswordChar = "+"

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Setting Checked from code raises only CheckedChanged, so routing it here lets Button5
        ' hide the password fields by unchecking the box; a user click runs the same toggle twice,
        ' which gives the same result.
        CheckBox1_Click(sender, e)

    End Sub

    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        If CheckBox1.Checked = True Then
            TextBox2.Visible = True
            TextBox3.Visible = True
            TextBox4.Visible = True
            Label1.Visible = True
            Label2.Visible = True
            Button5.Visible = True
        Else
            TextBox2.Visible = False
            TextBox3.Visible = False
            TextBox4.Visible = False
            Label1.Visible = False
            Label2.Visible = False
            Button5.Visible = False
        End If


    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim filedialog1 As New OpenFileDialog   '打开文件对话框控件
        filedialog1.Filter = "*文件|*.*" '文件类型
        filedialog1.ShowDialog()
        Dim DirN As String

        Try
            ' CheckPathExists is the dialog's own setting, so in practice the test hinges on
            ' FileName; a cancelled dialog leaves it empty and nothing changes.
            If filedialog1.CheckPathExists = True AndAlso filedialog1.FileName <> "" Then
                DirN = filedialog1.FileName '返回文件详细路径 
                ' Only the folder of the picked file is kept; the whole folder, not the file, is
                ' what gets encrypted or decrypted.
                MyDirName = System.IO.Path.GetDirectoryName(DirN)
                TextBox1.Text = MyDirName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Form1.Show()
        LoginForm2.Close()
        ' Saves the path list before closing, so the paths come back on the next Load.
        lujingsave()
        Me.Close()
    End Sub



    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ty As Boolean
        ' mimayz only compares LinkLabel1's text with a fixed link string; any other text blocks
        ' the action and shows "No".
        ty = mimayz()
        If ty = False Then
            Label3.Text = "No"
            Exit Sub
        End If
        Label3.Text = "OK"
        MyDirName = TextBox1.Text
        Try
            If Not System.IO.Directory.Exists(MyDirName) Then
                MessageBox.Show(MyDirName & "目录不存在！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            ' Errors for single files are caught and shown inside the walk, so the success message
            ' below appears even if some files were not encrypted.
            Thsecry_lot(MyDirName)
            ' Only an encrypted folder joins the list, so it can later be picked again for
            ' decryption.
            lujingAdd(MyDirName)

            Me.Cursor = Cursors.Arrow
            MessageBox.Show("加密文件夹成功！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub lujingAdd(ByVal lujinga As String)
        Dim n As Integer
        n = ComboBox1.Items.Count
        Dim i As Integer = 0
        For i = 0 To n - 1
            ' Exact string match, so the same folder typed with different spacing or a trailing
            ' slash is added again.
            If lujinga = ComboBox1.Items(i) Then
                Exit Sub
            End If
        Next
        ComboBox1.Items.Add(lujinga)
        ComboBox1.Enabled = True
    End Sub

    Private Sub lujingsave()
        Dim a1 As String
        Dim n, i As Integer
        Try

            n = ComboBox1.Items.Count
            ' Reading item 0 of an empty list throws, and the empty Catch then saves nothing. The
            ' first item is not checked for blanks, but later blank items are skipped.
            a1 = ComboBox1.Items(0) & "!"
            ' Example: items "C:\a", "" and "C:\b" give "C:\a!C:\b!", the form that Load splits on
            ' "!".
            For i = 1 To n - 1
                If ComboBox1.Items(i).ToString.Trim = "" Then
                Else
                    a1 = a1 & ComboBox1.Items(i) & "!"
                End If

            Next
            lujingmC(a1)
        Catch ex As Exception

        End Try
    End Sub
    Private Function mimayz() As Boolean

        If LinkLabel1.Text.Trim = "http://www.vendor.example" Then
            Return True
        End If
        Return False
    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim ty As Boolean
        ty = mimayz()
        If ty = False Then
            Label3.Text = "No"
            Exit Sub
        End If
        Label3.Text = "OK"
        MyDirName = TextBox1.Text
        Try
            If Not System.IO.Directory.Exists(MyDirName) Then
                MessageBox.Show(MyDirName & "目录不存在！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Decryption runs only when both y权限bL and m权限bL are true; otherwise only a message
            ' appears and nothing is decrypted.
            If y权限bL And m权限bL Then

                unThsecry_lot(MyDirName)

                Me.Cursor = Cursors.Arrow
                MessageBox.Show("解密文件夹成功！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Drops the folder from the list once it is decrypted; clearing the text is
                ' ignored by ComboBox1_TextChanged, so TextBox1 keeps the path.
                ComboBox1.Items.Remove(MyDirName)
                ComboBox1.Text = ""
            Else
                MsgBox("增值服务Email_to , sales@vendor.example")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim mm1, mm2, mmold As String

        mm1 = TextBox3.Text.Trim
        mm2 = TextBox4.Text.Trim
        mmold = TextBox2.Text.Trim
        ' The new password must be typed the same way twice; both copies are trimmed first, so
        ' surrounding spaces do not count.
        If mm1 <> mm2 Then
            MsgBox("新密码不一样请重输!")

            Exit Sub
        End If
        ' The old password is checked against DenglumimA, and only a match passes the new one to
        ' mimasavE.
        If mmold = DenglumimA Then
            mimasavE(mm1)
            MsgBox("密码修改成功!")
        Else
            MsgBox("旧密码不正确,请重输!")
            TextBox2.Text = ""
        End If
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        ' Unchecking also hides the password fields through CheckedChanged, whether or not the
        ' change worked.
        CheckBox1.Checked = False


    End Sub

    Private Sub Thsecry_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        Form1.Show()
    End Sub

    Private Sub Thsecry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' lujingmC is called with an empty string here, and its result is split on "!". The last
        ' separator yields empty pieces, which are skipped.
        For Each lujing As String In Split(lujingmC(""), "!")
            If lujing <> "" Then lujingAdd(lujing)
        Next
    End Sub
    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        If ComboBox1.Text.Trim = "" Then
            Exit Sub
        End If
        ' Picking a saved path copies it into TextBox1, which is the box Button2 and Button3 read.
        TextBox1.Text = ComboBox1.Text
    End Sub
    Private Sub Thsecry_lot(ByVal lujingd As String)
        Try


            Dim MySource As DirectoryInfo
            ' Building the DirectoryInfo does not touch the disk, so a missing folder only fails
            ' later inside secryDirectory.
            MySource = New DirectoryInfo(lujingd)  '取得文件夹对象

            secryDirectory(MySource)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Friend Sub secryDirectory(ByVal MySource As DirectoryInfo)
        ' An error shows its message and ends the walk of this folder only, so one unreadable folder
        ' does not stop the walk through its siblings. Files are handled before subfolders.
        On Error GoTo secrycuowU
        Dim arrFolders, arrFiles As FileSystemInfo()
        arrFiles = MySource.GetFiles()

        Dim ChildFile As FileInfo
        For Each ChildFile In arrFiles
            ' Thsecry_one catches its own errors, so this handler only catches failures while
            ' listing files or subfolders.
            Thsecry_one(ChildFile.FullName)      '一个文件内容加密 
        Next
        arrFolders = MySource.GetDirectories()

        Dim ChildFolder As DirectoryInfo
        For Each ChildFolder In arrFolders
            secryDirectory(ChildFolder)

        Next
        Exit Sub
secrycuowU:
        MessageBox.Show(Err.Description, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Friend Sub unsecryDirectory(ByVal MySource As DirectoryInfo)
        ' Mirrors secryDirectory: an error ends this folder's walk only, and its siblings still
        ' run.
        On Error GoTo unsecrycuowU
        Dim arrFolders, arrFiles As FileSystemInfo()
        arrFiles = MySource.GetFiles()

        Dim ChildFile As FileInfo
        For Each ChildFile In arrFiles
            unThsecry_one(ChildFile.FullName)      '一个文件内容解密 
        Next
        arrFolders = MySource.GetDirectories()

        Dim ChildFolder As DirectoryInfo
        For Each ChildFolder In arrFolders
            unsecryDirectory(ChildFolder)
            ' Lets the window repaint and handle input between subfolders during a long
            ' decryption.
            Application.DoEvents()
        Next
        Exit Sub
unsecrycuowU:
        MessageBox.Show(Err.Description, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub unThsecry_lot(ByVal lujingd As String)
        Try
            Dim MySource As DirectoryInfo
            MySource = New DirectoryInfo(lujingd)  '取得文件夹对象
            unsecryDirectory(MySource)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub Thsecry_one(ByVal lujingd As String)
        Try

            ' File.Encrypt uses the Windows Encrypting File System, so the content becomes
            ' readable only under the current user account and needs a volume that supports it.
            System.IO.File.Encrypt(lujingd)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub unThsecry_one(ByVal lujingd As String)
        Try

            ' File.Decrypt undoes File.Encrypt, and it works only for the account that encrypted
            ' the file.
            System.IO.File.Decrypt(lujingd)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' This browser control is never placed on the form; it is kept only to open the link.
    ''' </summary>
    Dim wB As New WebBrowser
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim url As String
        url = "http://www.Vendor.example"

        ' Passing True opens the address in a new browser window, not inside this form.
        wB.Navigate(url, True)
    End Sub
End Class
