''' <summary>
''' Builds .yas archives by driving arjForm1's own buttons on a temporary folder tree, then extracts
''' them with Form1's private unyas_lot and compares trees and shown messages. Compress selects a
''' folder, lists it, optionally types the password into both boxes, and compresses; SampleFolder
''' makes three files two levels deep. Tests cover a member of 9,000,000 bytes, a password prompt, a
''' folder path ending in a separator, compressing again after a subfolder is deleted, and a file of
''' another format.
''' </summary>
Public Class CompressTests
    ''' <summary>Lists a folder in arjForm1, moves all to the compress list and compresses, as its buttons do.</summary>
    Friend Shared Function Compress(ByVal form As BRIMENEX.arjForm1, ByVal folder As String, Optional ByVal password As String = Nothing) As String
        form.Show()
        form.ComboBox1.Items.Add(folder)
        ' The newly added entry is selected so that Button4 acts on it.
        form.ComboBox1.SelectedIndex = form.ComboBox1.Items.Count - 1
        form.Button4.PerformClick()
        If password IsNot Nothing Then
            form.TextBox2.Text = password
            form.TextBox3.Text = password
            ' Typing into a box from code raises no focus events, so the private LostFocus handler
            ' is called directly.
            CallPrivate(form, "TextBox3_LostFocus", form.TextBox3, EventArgs.Empty)
        End If
        form.Button9.PerformClick()
        ' The archive path for folder T:\src is T:\src\src_y.yas.
        Return Path.Combine(folder, Path.GetFileName(folder) & "_y.yas")
    End Function

    Friend Shared Function SampleFolder() As String
        Dim folder = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "sub", "deeper"))
        File.WriteAllText(Path.Combine(folder, "a.txt"), "top level")
        ' The value i × 7 Mod 256 gives 0, 7, 14 and so on, wrapping past 255, so the 5,000 bytes
        ' are not constant.
        File.WriteAllBytes(Path.Combine(folder, "sub", "b.bin"), Enumerable.Range(0, 5000).Select(Function(i) CByte(i * 7 Mod 256)).ToArray())
        File.WriteAllText(Path.Combine(folder, "sub", "deeper", "c.txt"), "deeper")
        Return folder
    End Function

    <Fact>
    Public Sub Folder_compressed_by_arjForm1_extracts_to_the_same_tree()
        Run(Sub()
                Dim folder = SampleFolder()
                ' The upper bound is inclusive, so the array holds 9,000,000 bytes; seed 1 makes
                ' its content the same on every run.
                Dim big(8999999) As Byte '8 MiB and more: a member read one byte short gave a negative size
                Call New Random(1).NextBytes(big)
                File.WriteAllBytes(Path.Combine(folder, "sub", "big.bin"), big)
                Dim expected = Tree(folder)
                Dim yas = Compress(BRIMENEX.My.MyProject.Forms.arjForm1, folder)
                Assert.True(File.Exists(yas))
                Dim target = folder & "_out"
                Directory.CreateDirectory(target)
                CallPrivate(New BRIMENEX.Form1(), "unyas_lot", yas, target)
                AssertSameTree(expected, target)
                Assert.Equal({"压缩大尺寸文件顺利完成！", "解压缩文件顺利完成！"}, Messages)
            End Sub)
    End Sub
    <Fact>
    Public Sub Archive_with_a_password_asks_for_it_and_a_wrong_one_extracts_nothing()
        Dim folder = SampleFolder()
        Dim expected = Tree(folder)
        Run(Sub()
                Dim yas = Compress(BRIMENEX.My.MyProject.Forms.arjForm1, folder, "s3cret")
                Dim extract = New BRIMENEX.Form1()
                Directory.CreateDirectory(folder & "_wrong")
                ' The queued strings answer the password prompts of unyas_lot in order: first a
                ' wrong one, then the right one.
                Answers.Enqueue("guess")
                CallPrivate(extract, "unyas_lot", yas, folder & "_wrong")
                Directory.CreateDirectory(folder & "_right")
                Answers.Enqueue("s3cret")
                CallPrivate(extract, "unyas_lot", yas, folder & "_right")
                Assert.Equal({"压缩大尺寸文件顺利完成！", "解压缩密码不正确!", "解压缩文件顺利完成！"}, Messages)
            End Sub)
        ' Checked after Run: the wrong password leaves the target folder empty.
        Assert.Empty(Directory.GetFileSystemEntries(folder & "_wrong"))
        AssertSameTree(expected, folder & "_right")
    End Sub

    <Fact>
    Public Sub Folder_in_a_drive_root_keeps_its_name_in_the_archive()
        Dim folder = SampleFolder()
        Dim expected = Tree(folder)
        Run(Sub()
                ' a drive from the drive list ends in the separator, as C:\ does
                Dim yas = Compress(BRIMENEX.My.MyProject.Forms.arjForm1, folder & Path.DirectorySeparatorChar)
                Directory.CreateDirectory(folder & "_out")
                CallPrivate(New BRIMENEX.Form1(), "unyas_lot", yas, folder & "_out")
            End Sub)
        AssertSameTree(expected, folder & "_out")
    End Sub

    <Fact>
    Public Sub Compressing_again_writes_the_archive_anew_and_reports_a_folder_gone_since_listing()
        Dim folder = SampleFolder()
        Run(Sub()
                Dim form = BRIMENEX.My.MyProject.Forms.arjForm1
                Dim yas = Compress(form, folder)
                ' Deleting "sub" after listing makes the second compress report it (the middle of
                ' three messages) and rewrite the archive holding only a.txt.
                Directory.Delete(Path.Combine(folder, "sub"), True)
                form.Button9.PerformClick()
                Assert.Equal(3, Messages.Count)
                Assert.Contains("sub", Messages(1))
                Directory.CreateDirectory(folder & "_out")
                CallPrivate(New BRIMENEX.Form1(), "unyas_lot", yas, folder & "_out")
            End Sub)
        Assert.Equal({Path.DirectorySeparatorChar & "a.txt"}, Tree(folder & "_out").Keys)
    End Sub

    <Fact>
    Public Sub File_of_another_format_is_refused()
        Dim folder = NewFolder()
        Dim other = Path.Combine(folder, "other.yas")
        ' 1000 zero bytes are refused with a message, and the folder afterwards holds only this
        ' file.
        File.WriteAllBytes(other, New Byte(999) {})
        Run(Sub() CallPrivate(New BRIMENEX.Form1(), "unyas_lot", other, folder))
        Assert.Equal({"解压缩旧文件不支持！"}, Messages)
        Assert.Equal({other}, Directory.GetFileSystemEntries(folder))
    End Sub
End Class
