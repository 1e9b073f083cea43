''' <summary>
''' Checks the rights side: the start check without a key file grants none of the five flags, the
''' import window handles a cancelled dialog, a file of the wrong size and a correctly sized file
''' that is no key, the round purchase window follows a drag, and the purchase window shows the
''' machine code. ClearRights resets the shared flags so each test starts without rights.
''' </summary>
Public Class LicenceTests
    Private Shared Sub ClearRights()
        BRIMENEX.TouyquanxbL = False
        BRIMENEX.DaohquanxbL = False
        BRIMENEX.TongguanbL = False
        BRIMENEX.y权限bL = False
        BRIMENEX.m权限bL = False
    End Sub

    <Fact>
    Public Sub Without_a_key_file_the_start_grants_no_rights()
        ClearRights()
        ' Precondition: no key file may sit under the startup path, or the check below could grant
        ' rights.
        Assert.False(File.Exists(Path.Combine(Windows.Forms.Application.StartupPath, "数字证书", "THszzsyas88.torvotia")))
        BRIMENEX.PC_Zenlarix_Tongguan()
        Assert.False(BRIMENEX.TouyquanxbL Or BRIMENEX.DaohquanxbL Or BRIMENEX.TongguanbL Or BRIMENEX.y权限bL Or BRIMENEX.m权限bL)
        ' cuolNY stays 0 here; it becomes 1 only when the import refuses a file.
        Assert.Equal(0, BRIMENEX.cuolNY)
    End Sub

    <Fact>
    Public Sub Import_leaves_a_cancelled_dialog_then_checks_the_size_and_refuses_a_file_that_is_no_key()
        Dim folder = NewFolder()
        Dim otherSize = Path.Combine(folder, "other.exe")
        Dim noKey = Path.Combine(folder, "nokey.exe")
        ' The two files are 1001 bytes and 84,736 bytes, since array upper bounds are inclusive.
        ' Only the second passes the size check and is refused on its content.
        File.WriteAllBytes(otherSize, New Byte(1000) {})
        File.WriteAllBytes(noKey, New Byte(84735) {})
        ClearRights()
        Run(Sub()
                Dim import = New BRIMENEX.torvotiaForm3()
                import.Show()
                ' Nothing stands for a cancelled dialog, which leaves the window open.
                Answers.Enqueue(Nothing)
                import.Button1.PerformClick()
                Assert.True(import.Visible)
                Answers.Enqueue(otherSize)
                import.Button1.PerformClick()
                Assert.Equal(0, BRIMENEX.cuolNY)
                Assert.False(import.Label2.Visible)
                Answers.Enqueue(noKey)
                import.Button1.PerformClick()
                Assert.Equal(1, BRIMENEX.cuolNY)
                Assert.True(import.Label2.Visible)
                Assert.False(import.Label3.Visible)
                Assert.Equal("未通过,请另选", import.Button2.Text)
            End Sub)
        Assert.False(BRIMENEX.y权限bL Or BRIMENEX.m权限bL)
    End Sub

    <Fact>
    Public Sub Round_purchase_window_follows_the_pointer_when_dragged()
        Run(Sub()
                Dim round = New BRIMENEX.Frmsyrc()
                round.Show()
                Dim left = round.Left
                ' A hover at x = 10 is followed by two left-button moves to 15. Each shifts the
                ' window by 5, which puts the pointer back at 10, so the window ends up 10 further
                ' right.
                For Each move In {({MouseButtons.None, 10}), ({MouseButtons.Left, 15}), ({MouseButtons.Left, 15})}
                    ' hover at 10, then the pointer moves 5 at a time: the window follows it, so it is at 15 in it again
                    CallPrivate(round, "OnMouseMove", New MouseEventArgs(move(0), 0, move(1), 10, 0))
                Next
                Assert.Equal(left + 10, round.Left)
            End Sub)
    End Sub

    <Fact>
    Public Sub Purchase_screen_shows_the_machine_code()
        Run(Sub()
                BRIMENEX.JiQiMa = "T35BCDEFGY5678"
                Dim purchase = New BRIMENEX.torvotiaForm1()
                purchase.Show()
                Assert.Equal("T35BCDEFGY5678", purchase.TextBox1.Text)
                Assert.True(purchase.TextBox1.ReadOnly)
            End Sub)
        ' The shared machine code is reset so other tests see it unset.
        BRIMENEX.JiQiMa = Nothing
    End Sub
End Class
