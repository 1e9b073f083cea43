''' <summary>
''' Covers Tuhangjm's in-place encryption with a key file: a round trip that creates a new 192-byte
''' key file, and a series of refusals that must leave files as they are. Click fills the file, key
''' and password boxes of whichever Tuhangjm owns the button, then presses it.
''' </summary>
Public Class KeyFileTests
    Private Shared Sub Click(ByVal button As Button, ByVal file As String, ByVal key As String, ByVal password As String)
        Dim form = CType(button.FindForm(), BRIMENEX.Tuhangjm)
        form.TextBox1.Text = file
        form.TextBox2.Text = key
        form.TextBox3.Text = password
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub Encrypts_in_place_with_a_new_key_file_and_decrypts_back()
        Dim folder = NewFolder()
        Dim plain = Path.Combine(folder, "plain.dat")
        Dim key = Path.Combine(folder, "card.key")
        ' The value i × 31 Mod 256 gives varied bytes, so the encrypted body can be told apart
        ' from the original.
        Dim original = Enumerable.Range(0, 3000).Select(Function(i) CByte(i * 31 Mod 256)).ToArray()
        File.WriteAllBytes(plain, original)
        Run(Sub()
                Dim form = New BRIMENEX.Tuhangjm()
                form.Show()
                ' The encryption must create the key file, put the marker in front and add exactly
                ' 36 bytes.
                Click(form.Button3, plain, key, "pw")
                Assert.Equal(192, New FileInfo(key).Length)
                Dim locked = File.ReadAllBytes(plain)
                Assert.Equal(BRIMENEX.YESSW, BitConverter.ToInt32(locked, 0))
                Assert.Equal(original.Length + 36, locked.Length)
                Assert.NotEqual(original, locked.Skip(36))
                Click(form.Button4, plain, key, "pw")
                Assert.Equal({"加密文件顺利完成！", "解密文件顺利完成！"}, Messages)
            End Sub)
        Assert.Equal(original, File.ReadAllBytes(plain))
    End Sub

    <Fact>
    Public Sub Wrong_password_other_key_twice_encrypted_and_plain_files_change_nothing()
        Dim folder = NewFolder()
        Dim plain = Path.Combine(folder, "plain.txt")
        Dim other = Path.Combine(folder, "other.txt")
        File.WriteAllText(plain, "keep me")
        File.WriteAllText(other, "other")
        Run(Sub()
                Dim form = New BRIMENEX.Tuhangjm()
                form.Show()
                ' Each file gets its own new key file, both with an empty password.
                Click(form.Button3, plain, Path.Combine(folder, "a.key"), "")
                Click(form.Button3, other, Path.Combine(folder, "b.key"), "")
                Dim locked = File.ReadAllBytes(plain)
                ' Clearing leaves only the refusals in the list.
                Messages.Clear()
                ' The file is tried with a wrong password and then with the other file's key. A
                ' third encryption is refused as already encrypted, and the bytes stay identical
                ' through all three.
                Click(form.Button4, plain, Path.Combine(folder, "a.key"), "wrong")
                Click(form.Button4, plain, Path.Combine(folder, "b.key"), "")
                Click(form.Button3, plain, Path.Combine(folder, "a.key"), "")
                Assert.Equal(locked, File.ReadAllBytes(plain))
                Click(form.Button4, plain, Path.Combine(folder, "missing.key"), "")
                ' The file is overwritten as plain text, so it has no marker and decryption
                ' refuses it.
                File.WriteAllText(other, "plain again")
                Click(form.Button4, other, Path.Combine(folder, "b.key"), "")
                Assert.Equal("plain again", File.ReadAllText(other))
                Assert.Equal({"密码或密钥文件不正确！", "密码或密钥文件不正确！", plain & "已加密！",
                              Path.Combine(folder, "missing.key") & "密钥文件不存在！", other & "不是加密文件！"}, Messages)
            End Sub)
        ' A decryption attempt never creates the key file it was pointed at.
        Assert.False(File.Exists(Path.Combine(folder, "missing.key")))
    End Sub
End Class
