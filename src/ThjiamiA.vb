Imports System.IO
Imports System.Text

Public Class ThjiamiA
    '加密为 .yaz：Form1.unyasmi_lot 所读的格式，每条记录是一个 zj1024（1034 字节）
    Private yazfilE As Integer      '写入的 .yaz 文件号
    ''' <summary>
    ''' Starts at 1 and is raised after each record, so after n records it equals n + 1, which is
    ''' the total including the header. The header stores it as Sbie.
    ''' </summary>
    Private jilushU As Integer      '已写入的记录数（含文件头）
    ''' <summary>
    ''' Reused for every record. Bte is re-dimensioned before each use, so it starts zero-filled and
    ''' a short last read is padded with zeros rather than with stale bytes.
    ''' </summary>
    Private jilU As zj1024

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myCDDialog As New OpenFileDialog()
        myCDDialog.Title = "打开文件"
        If myCDDialog.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = myCDDialog.FileName
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub

    Private Sub ThjiamiA_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Form1.Show()
    End Sub

    '加密：文件写成同文件夹下的 <文件名>.yaz；文件夹连同子文件夹里的全部文件写成旁边的 <文件夹>.yaz
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim lujinG As String = TextBox1.Text.Trim
        Dim yazwenjiaN As String
        Dim wenjianbL As Boolean = File.Exists(lujinG) '是文件，否则是文件夹
        If wenjianbL Then
            ' A file C:\x\doc.txt becomes C:\x\doc.yaz. A folder D:\a\b\ has its trailing
            ' separator trimmed so that it becomes D:\a\b.yaz beside the folder and not b\.yaz
            ' inside it.
            yazwenjiaN = Path.ChangeExtension(lujinG, ".yaz")
        ElseIf Directory.Exists(lujinG) Then
            yazwenjiaN = lujinG.TrimEnd("\"c, "/"c) & ".yaz"
        Else
            MessageBox.Show(lujinG & "不存在！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A Binary FileOpen does not shorten an existing file, so an older, longer .yaz would
            ' otherwise keep its trailing records.
            If File.Exists(yazwenjiaN) Then File.Delete(yazwenjiaN)
            yazfilE = FreeFile()
            FileOpen(yazfilE, yazwenjiaN, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
            jilushU = 1 '文件头最后写入第 1 条记录
            If wenjianbL Then
                yaz_one(lujinG, "")
            Else
                yazDirectory(New DirectoryInfo(lujinG), "")
            End If
            ' The header goes last because its Sbie needs the final record count.
            yaz_tou(TextBox2.Text)
            FileClose(yazfilE)
            MessageBox.Show("加密文件顺利完成！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            FileClose(yazfilE)
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Me.Cursor = Cursors.Arrow
    End Sub

    '相对路径：顶层为 ""，子文件夹为 "\子\"、"\子\孙\"
    Private Sub yazDirectory(ByVal MySource As DirectoryInfo, ByVal xiangduI As String)
        ' A folder's own files are written before its subfolders are walked, depth first, each
        ' carrying the relative folder it sits in.
        For Each ChildFile As FileInfo In MySource.GetFiles()
            yaz_one(ChildFile.FullName, xiangduI)
        Next
        For Each ChildFolder As DirectoryInfo In MySource.GetDirectories()
            yazDirectory(ChildFolder, If(xiangduI = "", "\", xiangduI) & ChildFolder.Name & "\")
        Next
    End Sub

    '文件头：Sbie = 记录总数；标记，密码（用 G、F、E 加密），E，F（用 E、G 加密），G
    Private Sub yaz_tou(ByVal mimA As String)
        ' The header layout is: two marker strings at bytes 0 and 8, a 32-byte password block at
        ' 26, then E, F and G as 64 bytes each at 58, 122 and 186.
        Dim mimabytE() As Byte = tianchonG(mimA, 16)
        ReDim jilU.Bte(1015)
        Encoding.Unicode.GetBytes("图杭加密").CopyTo(jilU.Bte, 0)
        Encoding.Unicode.GetBytes("杭州图杭科技研究所").CopyTo(jilU.Bte, 8)
        CYZSU(bsbieE)
        CYZSU(bsbieF)
        CYZSU(bsbieG)
        ' The password block is encrypted in place with G, then F, then E.
        jiamiABC(bsbieG, mimabytE, mimabytE)
        jiamiABC(bsbieF, mimabytE, mimabytE)
        jiamiABC(bsbieE, mimabytE, mimabytE)
        mimabytE.CopyTo(jilU.Bte, 26)
        bsbieE.CopyTo(jilU.Bte, 58)
        ' E is copied out before F is encrypted with E and then G. This alters the shared F
        ' buffer, which is harmless because every file record has already been written.
        jiamiABC(bsbieE, bsbieF, bsbieF)
        jiamiABC(bsbieG, bsbieF, bsbieF)
        bsbieF.CopyTo(jilU.Bte, 122)
        bsbieG.CopyTo(jilU.Bte, 186)
        jilU.ID = 0
        jilU.Sbie = jilushU
        ' Record 1 is byte position 1, and ID 0 marks it as the header.
        FilePut(yazfilE, jilU, 1)
    End Sub

    '一个文件：文件记录（Sbie > 1024：名称、相对文件夹、本文件的密钥 E、F、G），
    '再是 1016 字节的数据记录（Sbie = 1015），最后一条 Sbie = 余下字节数 - 1
    Private Sub yaz_one(ByVal wenjiaN As String, ByVal xiangduI As String)
        Dim duchU As Integer
        ReDim jilU.Bte(1015)
        ' The name is padded to 128 characters (256 bytes), and the relative folder to 284
        ' characters (568 bytes) from 256 to 824. The keys follow at 824, 888 and 952, filling all
        ' 1016 bytes.
        tianchonG(Path.GetFileName(wenjiaN), 128).CopyTo(jilU.Bte, 0)
        tianchonG(xiangduI, 284).CopyTo(jilU.Bte, 256)
        CYZSU(bsbieE)
        CYZSU(bsbieF)
        CYZSU(bsbieG)
        bsbieE.CopyTo(jilU.Bte, 824)
        bsbieF.CopyTo(jilU.Bte, 888)
        bsbieG.CopyTo(jilU.Bte, 952)
        yaz_jilU(YK + 1)
        Using wenjianliU As New FileStream(wenjiaN, FileMode.Open, FileAccess.Read, FileShare.Read)
            ' The body runs once before the test, so each file gets at least one data record. An
            ' empty file gives one record with Sbie -1. A 3000-byte file gives 1016, 1016, then
            ' 968 bytes with Sbie 967. A file of exactly 1016 bytes gets an extra record with Sbie
            ' -1.
            Do
                ReDim jilU.Bte(1015)
                duchU = wenjianliU.Read(jilU.Bte, 0, 1016)
                ' Each data block gets the file's own E, F and G in that order.
                jiamiABC(bsbieE, jilU.Bte, jilU.Bte)
                jiamiABC(bsbieF, jilU.Bte, jilU.Bte)
                jiamiABC(bsbieG, jilU.Bte, jilU.Bte)
                yaz_jilU(duchU - 1)
            Loop While duchU = 1016
        End Using
    End Sub

    Private Sub yaz_jilU(ByVal sbiE As Integer)
        jilU.ID = jilushU
        jilU.Sbie = sbiE
        jilushU = jilushU + 1
        ' After the increment, the record with ID k lands at byte k × 1034 + 1. CLng keeps the
        ' product from overflowing Integer past about 2,076,000 records.
        FilePut(yazfilE, jilU, CLng(jilushU - 1) * 1034 + 1)
    End Sub
End Class
