Imports System.IO

Public Class Tuhangjm
    '带密钥加密：文件改写为 YESSW（4 字节）+ 32 字节密码块 + 文件内容，密码块与内容都用密钥文件（数字密钥卡）的 A、B、C 加密
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myCDDialog As New OpenFileDialog()
        myCDDialog.Title = "打开文件"
        If myCDDialog.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = myCDDialog.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim myCDDialog As New OpenFileDialog()
        myCDDialog.Title = "数字密钥卡（不存在时加密将新建）"
        myCDDialog.CheckFileExists = False
        If myCDDialog.ShowDialog() = DialogResult.OK Then
            TextBox2.Text = myCDDialog.FileName
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Close()
    End Sub

    Private Sub Tuhangjm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Form1.Show()
    End Sub

    '加密
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim wenjiaN As String = TextBox1.Text.Trim
        ' XzwjmC is shared with miyaoduQ, so it must be set before the key file is read.
        XzwjmC = TextBox2.Text.Trim
        Try
            Dim neiroNG() As Byte = File.ReadAllBytes(wenjiaN)
            ' The marker check means an encrypted file is never wrapped a second time; the file is
            ' left untouched.
            If yijiamI(neiroNG) Then
                MessageBox.Show(wenjiaN & "已加密！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If File.Exists(XzwjmC) Then
                miyaoduQ()
            Else '首次使用：新建数字密钥卡，192 个随机字节
                CYZSU(bsbieA)
                CYZSU(bsbieB)
                CYZSU(bsbieC)
                ' The key file is A, B and C end to end, which is the order miyaoduQ reads back at
                ' offsets 0, 64 and 128.
                File.WriteAllBytes(XzwjmC, bsbieA.Concat(bsbieB).Concat(bsbieC).ToArray())
            End If
            ' The password block goes through the same keys as the content. On decryption, a wrong
            ' password and a wrong key file therefore both fail the same comparison.
            Dim mimA() As Byte = mimakuaI()
            jiamI(mimA)
            jiamI(neiroNG)
            ' The result is the 4-byte marker, the 32-byte block and the content, so a 3000-byte
            ' file becomes 3036 bytes.
            File.WriteAllBytes(wenjiaN, BitConverter.GetBytes(YESSW).Concat(mimA).Concat(neiroNG).ToArray())
            MessageBox.Show("加密文件顺利完成！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    '解密：密码块解开后须与输入的密码相同
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim wenjiaN As String = TextBox1.Text.Trim
        XzwjmC = TextBox2.Text.Trim
        Try
            ' Decryption never creates a key file; without one it stops here.
            If Not File.Exists(XzwjmC) Then
                MessageBox.Show(XzwjmC & "密钥文件不存在！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim neiroNG() As Byte = File.ReadAllBytes(wenjiaN)
            If Not yijiamI(neiroNG) Then
                MessageBox.Show(wenjiaN & "不是加密文件！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            miyaoduQ()
            ' Bytes 4 to 35 are the encrypted password block.
            Dim mimA() As Byte = neiroNG.Skip(4).Take(32).ToArray()
            jiemI(mimA)
            ' The file is rewritten only after the block matches the padded password now entered.
            If Not mimA.SequenceEqual(mimakuaI()) Then
                MessageBox.Show("密码或密钥文件不正确！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Skipping 36 bytes drops the marker and the password block.
            neiroNG = neiroNG.Skip(36).ToArray()
            jiemI(neiroNG)
            File.WriteAllBytes(wenjiaN, neiroNG)
            MessageBox.Show("解密文件顺利完成！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Function yijiamI(ByVal neiroNG() As Byte) As Boolean '是否以 YESSW 开头（已加密）
        ' Files shorter than 4 bytes count as plain, which keeps ToInt32 from reading past the
        ' array.
        Return neiroNG.Length >= 4 AndAlso BitConverter.ToInt32(neiroNG, 0) = YESSW
    End Function

    Private Function mimakuaI() As Byte() '密码补空格到 16 个字符，Unicode 32 字节
        Return tianchonG(TextBox3.Text, 16)
    End Function

    Private Sub miyaoduQ() '读数字密钥卡：A、B、C 各 64 字节
        Dim miyaO() As Byte = File.ReadAllBytes(XzwjmC)
        ' A key file shorter than 192 bytes makes Array.Copy throw, and the caller's Try shows
        ' that as a message.
        Array.Copy(miyaO, 0, bsbieA, 0, 64)
        Array.Copy(miyaO, 64, bsbieB, 0, 64)
        Array.Copy(miyaO, 128, bsbieC, 0, 64)
    End Sub

    Private Sub jiamI(ByRef shujU() As Byte)
        jiamiABC(bsbieA, shujU, shujU)
        jiamiABC(bsbieB, shujU, shujU)
        jiamiABC(bsbieC, shujU, shujU)
    End Sub

    Private Sub jiemI(ByRef shujU() As Byte)
        ' The layers come off in reverse order (C, B, A) to undo jiamI's A, B, C.
        jiemiEFG(bsbieC, shujU, shujU)
        jiemiEFG(bsbieB, shujU, shujU)
        jiemiEFG(bsbieA, shujU, shujU)
    End Sub
End Class
