Imports System.IO

Partial Friend Class zjysForm1 '自解压缩：按 arjForm1 压缩，再与本程序合成可自行解压的 .exe
    ''' <summary>
    ''' arjForm1.Button9_Click 写好 .yas 之后：本程序 exe 的字节 + .yas + .yas 长度（4 字节 Integer），
    ''' 写成同名 .exe，删除 .yas。
    ''' </summary>
    Private Sub zjysButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Runs only after a compress has left saveyasfilE on disk; otherwise nothing happens.
        If Not File.Exists(saveyasfilE) Then Exit Sub
        Dim zjexE As String = Path.ChangeExtension(saveyasfilE, ".exe")
        Dim yasbytE() As Byte = File.ReadAllBytes(saveyasfilE)
        ' An exe of 100,000 bytes with a 5,000-byte .yas becomes 105,004 bytes, whose last 4 bytes
        ' hold 5000.
        File.WriteAllBytes(zjexE, File.ReadAllBytes(System.Reflection.Assembly.GetExecutingAssembly().Location).Concat(yasbytE).Concat(BitConverter.GetBytes(yasbytE.Length)).ToArray())
        File.Delete(saveyasfilE)
        MessageBox.Show("自解压缩文件 " & zjexE & " 顺利完成！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' 启动时：exe 尾部附有压缩包（长度相符，且其文件头 Strlujing 为 "Zenlarix2011"）时，
    ''' 写出到 exe 所在文件夹\exe 名.yas 并返回该路径；否则返回 ""。
    ''' </summary>
    Friend Shared Function zjysbaoqU(ByVal exewenjiaN As String) As String
        Dim id As Integer, zongchanG As Long, yaschanG As Integer
        Dim ayasT As Yastou = Nothing
        Dim yasbytE() As Byte = Nothing
        id = FreeFile()
        FileOpen(id, exewenjiaN, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        zongchanG = LOF(id)
        ' FileGet positions start at 1, so the length sits at zongchanG - 3. For 105,004 that is
        ' 105,001, and the archive then starts at 105,004 - 3 - 5000 = 100,001.
        FileGet(id, yaschanG, zongchanG - 3)
        ' Any exe's last 4 bytes are read as a length, so the range check stops a value without an
        ' archive behind it from seeking outside the file.
        If yaschanG > 0 And yaschanG <= zongchanG - 4 Then
            FileGet(id, ayasT, zongchanG - 3 - yaschanG)
            If ayasT.Strlujing.Trim = "Zenlarix2011" Then
                ReDim yasbytE(yaschanG - 1)
                ' FileGet fills the whole array, which is sized to the stored length.
                FileGet(id, yasbytE, zongchanG - 3 - yaschanG)
            End If
        End If
        FileClose(id)
        ' Nothing here means no trailer or a header that does not match, and the caller then gets
        ' "".
        If yasbytE Is Nothing Then Return ""
        Dim yaswenjiaN As String = Path.ChangeExtension(exewenjiaN, ".yas")
        File.WriteAllBytes(yaswenjiaN, yasbytE)
        Return yaswenjiaN
    End Function
End Class
