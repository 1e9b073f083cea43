''' <summary>
''' Encrypts files and folders through ThjiamiA's button and decrypts them through Form1's private
''' Button10LClick with a queued password. The tests check the exact archive size, the restored tree
''' beside the archive, and refusals for a wrong password and a missing path.
''' </summary>
Public Class EncryptTests
    ''' <summary>Encrypts a file or folder through ThjiamiA's 加密 button.</summary>
    Friend Shared Sub Encrypt(ByVal target As String, ByVal password As String)
        Dim form = New BRIMENEX.ThjiamiA()
        form.Show()
        form.TextBox1.Text = target
        form.TextBox2.Text = password
        form.Button2.PerformClick()
    End Sub

    ''' <summary>Decrypts as Form1 does after its rights check: asks the password, makes the folder, unyasmi_lot.</summary>
    Private Shared Sub Decrypt(ByVal yaz As String, ByVal password As String)
        Answers.Enqueue(password)
        CallPrivate(New BRIMENEX.Form1(), "Button10LClick", yaz)
    End Sub

    <Fact>
    Public Sub Folder_encrypted_by_ThjiamiA_decrypts_to_the_same_tree()
        Dim folder = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "sub", "deeper"))
        ' The sizes 0, exactly 1016 and 3000 bytes give 2, 3 and 4 records, so an exactly full
        ' block costs an extra empty last record.
        File.WriteAllBytes(Path.Combine(folder, "empty.dat"), New Byte() {})
        File.WriteAllBytes(Path.Combine(folder, "sub", "block.dat"), Enumerable.Range(0, 1016).Select(Function(i) CByte(i Mod 251)).ToArray())
        File.WriteAllBytes(Path.Combine(folder, "sub", "deeper", "long.dat"), Enumerable.Range(0, 3000).Select(Function(i) CByte(i * 13 Mod 256)).ToArray())
        Dim expected = Tree(folder)
        Run(Sub()
                Encrypt(folder, "pass word")
                Assert.Equal({"加密文件顺利完成！"}, Messages)
                ' header, then per file a file record, its full data records and one last record
                Assert.Equal((1 + 2 + 3 + 4) * 1034, New FileInfo(folder & ".yaz").Length)
                Decrypt(folder & ".yaz", "pass word")
            End Sub)
        AssertSameTree(expected, folder & "_jm")
    End Sub

    <Fact>
    Public Sub Wrong_password_writes_no_file()
        Dim folder = NewFolder()
        File.WriteAllText(Path.Combine(folder, "a.txt"), "secret")
        Run(Sub()
                Encrypt(folder, "right")
                Decrypt(folder & ".yaz", "wrong")
            End Sub)
        ' The _jm folder may exist after a wrong password, but it must hold no files at any depth.
        Assert.Empty(Directory.GetFiles(folder & "_jm", "*", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub Single_file_encrypts_beside_itself_and_decrypts()
        Dim folder = NewFolder()
        Dim plain = Path.Combine(folder, "note.txt")
        File.WriteAllText(plain, "one file")
        Run(Sub()
                Encrypt(plain, "")
                Decrypt(Path.Combine(folder, "note.yaz"), "")
            End Sub)
        ' note.yaz decrypts into a folder named after it, next to the original file.
        Assert.Equal("one file", File.ReadAllText(Path.Combine(folder, "note", "note.txt")))
    End Sub

    <Fact>
    Public Sub Missing_path_is_refused_and_nothing_is_written()
        Dim folder = NewFolder()
        Run(Sub() Encrypt(Path.Combine(folder, "none"), "x"))
        Assert.Equal({Path.Combine(folder, "none") & "不存在！"}, Messages)
        ' The parent folder is searched because that is where the archive of the missing path
        ' would have been written.
        Assert.Empty(Directory.GetFileSystemEntries(Path.GetDirectoryName(folder), "*.yaz"))
    End Sub
End Class
