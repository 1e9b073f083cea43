Option Compare Text
Imports System.IO
Imports System.Text
Imports System.IO.Compression

''' <summary>
''' Main window of a Windows Forms tool that unpacks two archive formats and opens the program's
''' other forms. For .yas files, Button9LClick (or qdsdkaI at startup) creates an output folder,
''' then unyas_lot walks the archive's records, writing each entry's compressed bytes to a temporary
''' file that unyas_one gunzips to its target. For .yaz files, Button10LClick asks for a password,
''' then unyasmi_lot reads fixed 1034-byte blocks and decodes them through jiemiEFG with the key
''' tables in bsbieE, bsbieF and bsbieG; each file-header block replaces those tables before that
''' file's data follows. Both extractors pass every folder and file target through IsUnderFolder
''' before creating it. Form1_Load clears the permission flags that gate .yaz decryption, then runs
''' the startup routines.
''' </summary>
Friend Class Form1
    ''' <summary>
    ''' Current entry's folder path in unyas_lot; it is replaced by the destination folder joined
    ''' with that path before any folder is created.
    ''' </summary>
    Dim yasfjpatH As String '解压已有的文件压缩时的路径
    ''' <summary>
    ''' Current entry's file name in unyas_lot, appended to the entry's folder to form the output
    ''' file path.
    ''' </summary>
    Dim yasfjnamE As String
    Dim soujishU As Integer '是否搜寻符合的记录
    ''' <summary>
    ''' Taken from the archive header's count field and used as the progress bar maximum before the
    ''' entry loop starts.
    ''' </summary>
    Dim ProgressBarID As Integer
    ''' <summary>
    ''' Counter that unyasmi_lot raises once after decoding the password and once per decoded data
    ''' block.
    ''' </summary>
    Dim jishuhh As Integer
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        HelpForm.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Flips the colour on every mouse-move event, so the caption alternates between blue and dark
    ''' green while the pointer moves over the button.
    ''' </summary>
    Private Sub Button8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button8.MouseMove
        If Button8.ForeColor = Color.Blue Then
            Button8.ForeColor = Color.DarkGreen
        Else
            Button8.ForeColor = Color.Blue
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' End stops the whole process, including any hidden forms, not just this window.
        Me.Close()
        End
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This form is only hidden, not closed, so its fields keep their values when another form
        ' shows it again.
        LoginForm1.Show()
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LoginForm2.Show()
        Me.Hide()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        arjForm1.Show()
        Me.Hide()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        zjysForm1.Show()
        Me.Hide()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim myCDDialog As New OpenFileDialog()
        myCDDialog.Filter = "解压缩文件(*.yas)|*.yas"
        myCDDialog.Title = "打开文件"
        myCDDialog.FilterIndex = 1
        myCDDialog.AddExtension = True
        myCDDialog.ShowDialog()
        ' Continues only when the chosen file exists; a cancelled dialog leaves FileName empty,
        ' File.Exists returns False and the method exits.
        If myCDDialog.CheckFileExists And File.Exists(myCDDialog.FileName) Then
        ElseIf Not myCDDialog.CheckFileExists Or Not File.Exists(myCDDialog.FileName) Then
            Exit Sub
        End If
        Button9LClick(myCDDialog.FileName)
    End Sub

    ''' <summary>
    ''' Builds the output folder next to the archive, named after the archive without its extension,
    ''' then hands the work to unyas_lot; errors only reset the cursor and show the message.
    ''' </summary>
    Private Sub Button9LClick(ByVal wenjianming As String)
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ProgressBar1.Maximum = 100
            ProgressBar1.Visible = True
            Dim mslujingb As String
            Dim mstmlujing As String
            mslujingb = System.IO.Path.GetDirectoryName(wenjianming)
            mstmlujing = System.IO.Path.GetFileNameWithoutExtension(wenjianming)
            Dim mwjmj As String '检测解密的文件夹是否存在，不存在建行
            mwjmj = mslujingb & "\" & mstmlujing
            If Not Directory.Exists(mwjmj) = True Then
                Directory.CreateDirectory(mwjmj)
            Else
                ' Only one "j" is appended; if that folder also exists, CreateDirectory leaves it
                ' as is and the entries are extracted into it.
                mwjmj = mwjmj & "j"
                Directory.CreateDirectory(mwjmj)
            End If
            '解压文件处理
            unyas_lot(wenjianming, mwjmj)
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Reads a header record, then a series of entry records with their compressed data, rebuilding
    ''' each entry under MyDestinationpath and stopping at the first inconsistency.
    ''' </summary>
    Private Sub unyas_lot(ByVal MySourceFile As String, ByVal MyDestinationpath As String)
        If Not File.Exists(MySourceFile) Then Exit Sub
        Dim tmwmj As String, ahzidu As Integer
        Dim ayasT As Yastou = Nothing
        Dim wenjianchangdu As Integer
        Dim id As Short
        Dim jieyawenjian As String
        Dim teB As Integer
        Dim myyastmpfle As String
        Try
            ' VB file numbers from FreeFile address the open file in FileGet, Seek, EOF and
            ' FileClose.
            id = FreeFile()
            ahzidu = 1 '做为文件指针
            FileOpen(id, MySourceFile, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            '文件长度
            wenjianchangdu = LOF(id)
            ' The first Yastou record is the archive header; its fields are reused differently
            ' from the entry records read later.
            FileGet(id, ayasT) '解析文件头
            ' Option Compare Text makes this comparison case-insensitive; any other marker is
            ' refused before anything is written.
            If ayasT.Strlujing.Trim <> "Zenlarix2011" Then
                '旧的处理
                FileClose(id)
                MessageBox.Show("解压缩旧文件不支持！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ProgressBar1.Visible = False
                Exit Sub
            End If
            ' The header's name field holds the password; an empty value or 666666 skips the
            ' prompt.
            yasmimDU = ayasT.Strmc.Trim '设置密码变量
            '对文件头要求加密密码的处理
            If yasmimDU = "" Or yasmimDU = "666666" Then
            Else
                tmwmj = InputBox("请输入解压密码!")
                ' The typed password is trimmed and compared case-insensitively under Option
                ' Compare Text.
                If tmwmj.Trim <> yasmimDU Then
                    FileClose(id)
                    MessageBox.Show("解压缩密码不正确!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ProgressBar1.Visible = False
                    Exit Sub
                End If
            End If

            ProgressBarID = ayasT.Strchangdu '使用对象来兼容多文件处理。
            ProgressBar1.Maximum = ProgressBarID
            '循环解密处理
            '设置指针
            teB = Seek(id) - 1
            Do While Not EOF(id)
                Seek(id, teB + 1)
                FileGet(id, ayasT, -1)
                yasfjpatH = ayasT.Strlujing.Trim
                yasfjnamE = ayasT.Strmc.Trim
                ahzidu = ayasT.Strchangdu
                ' The two length fields must match; a mismatch stops extraction, leaving the
                ' entries already written in place.
                If ayasT.Strchangdu <> ayasT.Strchangdub Then
                    FileClose(id)
                    MessageBox.Show("解压文件有误，停止解压!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ProgressBar1.Visible = False
                    Exit Sub
                End If
                ProgressBarID = ProgressBarID + 1
                ' The bar wraps: with Maximum 5 it climbs to 4, and the step that reaches 5 resets
                ' it to 0.
                ProgressBar1.Value = ProgressBar1.Value + 1
                If ProgressBar1.Value > ProgressBar1.Maximum - 1 Then
                    ProgressBar1.Value = 0
                End If

                ' DoEvents lets the window repaint during a long extraction.
                My.Application.DoEvents()
                '文件路径处理
                If yasfjpatH = "" Then
                    jieyawenjian = MyDestinationpath & "\" & yasfjnamE
                Else
                    ' The stored path is appended without a separator, so it must begin with its
                    ' own separator to land inside the destination.
                    yasfjpatH = MyDestinationpath & yasfjpatH
                    ' GetFullPath resolves any ".." in the stored path, so an entry cannot create
                    ' folders outside the destination.
                    If Not IsUnderFolder(MyDestinationpath, yasfjpatH) Then
                        FileClose(id)
                        MessageBox.Show("解压文件有误，停止解压!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ProgressBar1.Visible = False
                        Exit Sub
                    End If
                    '加入文件夹的检测处理，如不存在建立
                    If Not Directory.Exists(yasfjpatH) Then
                        Directory.CreateDirectory(yasfjpatH)
                    End If
                    jieyawenjian = yasfjpatH & yasfjnamE
                End If
                ' Checked again on the full file path, because the file name itself may also
                ' contain path segments.
                If Not IsUnderFolder(MyDestinationpath, jieyawenjian) Then
                    FileClose(id)
                    MessageBox.Show("解压文件有误，停止解压!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ProgressBar1.Visible = False
                    Exit Sub
                End If
                '解压缩文件

                If ahzidu >= 2 Then
                    Dim databuffer() As Byte
                    ' FileGet fills the whole array from the current position, which leaves the
                    ' read position at the start of the next record.
                    ReDim databuffer(ahzidu)
                    FileGet(id, databuffer, -1)
                    ' The temporary file is deleted first because Binary mode does not truncate,
                    ' so bytes from a longer earlier entry would otherwise remain after the new
                    ' data.
                    myyastmpfle = MyDestinationpath & "\tuhangyaswenjtmp.yas"
                    If File.Exists(myyastmpfle) = True Then
                        File.Delete(myyastmpfle)
                    End If
                    ' teB is borrowed here as the temporary file's number and is reset to the
                    ' archive offset just below.
                    teB = FreeFile()
                    FileOpen(teB, myyastmpfle, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
                    Seek(teB, 1)
                    FilePut(teB, databuffer)
                    FileClose(teB)
                    unyas_one(myyastmpfle, jieyawenjian)
                End If

                '设置指针
                teB = Seek(id) - 1
                ' Stops once the next record would start at or past the archive's length.
                If teB >= wenjianchangdu Then
                    Exit Do
                End If
            Loop
            FileClose(id)
            ' Removes the last temporary file; each entry's copy was already overwritten by the
            ' next one.
            myyastmpfle = MyDestinationpath & "\tuhangyaswenjtmp.yas"
            If File.Exists(myyastmpfle) = True Then
                File.Delete(myyastmpfle)
            End If
            MessageBox.Show("解压缩文件顺利完成！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ProgressBar1.Visible = False
        Catch ex As Exception
            ' Any failure, including an exception rethrown by unyas_one, closes the archive and
            ' ends with a general message.
            FileClose(id)
            ProgressBar1.Visible = False
            MessageBox.Show("解压缩文件时出一个错误！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Returns True when target resolves to a path inside baseFolder, comparing fully resolved
    ''' paths without regard to case.
    ''' </summary>
    Private Function IsUnderFolder(ByVal baseFolder As String, ByVal target As String) As Boolean
        ' The trailing separator stops a sibling such as C:\outX from matching base C:\out; with
        ' base C:\a\b, target C:\a\b\..\c\f resolves to C:\a\c\f and returns False.
        Dim root As String = Path.GetFullPath(baseFolder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim full As String = Path.GetFullPath(target)
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Gunzips one temporary file into MyDestinationFile, sizing the buffer from the uncompressed
    ''' length stored in the gzip trailer.
    ''' </summary>
    Private Sub unyas_one(ByVal MySourceFile As String, ByVal MyDestinationFile As String)
        If Not File.Exists(MySourceFile) Then Exit Sub
        Dim mfsl As FileStream = Nothing　  '读缓冲
        Dim mfsr As FileStream = Nothing　 '写缓冲
        Dim unmyzipe As GZipStream = Nothing
        Try
            mfsl = New FileStream(MySourceFile, FileMode.Open)
            ' leaveOpen is True, so the GZipStream does not close mfsl; the Finally block closes
            ' both itself.
            unmyzipe = New GZipStream(mfsl, CompressionMode.Decompress, True)
            Dim bb(4) As Byte
            Dim length As Integer
            ' The last 4 bytes of a gzip stream are the uncompressed size modulo 2^32,
            ' little-endian, which BitConverter reads on little-endian machines.
            mfsl.Position = mfsl.Length - 4
            mfsl.Read(bb, 0, 4)
            mfsl.Position = 0
            Dim l As Integer = BitConverter.ToInt32(bb, 0)
            ' The buffer holds l + 101 bytes, so a read of up to 100 bytes still fits when output
            ' reaches l.
            Dim b(l + 100) As Byte
            Dim p As Integer = 0, alll As Integer = 0
            ' Reads in steps of at most 100 bytes until Read returns 0; for l = 250 the reads
            ' return 100, 100, 50 and then 0.
            length = unmyzipe.Read(b, p, 100)
            Do While length <> 0
                p = p + length
                alll = alll + length
                length = unmyzipe.Read(b, p, 100)
            Loop
            ' FileMode.Create replaces any existing file at the target.
            mfsr = New FileStream(MyDestinationFile, FileMode.Create)
            mfsr.Write(b, 0, alll)
            mfsr.Flush()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The message is shown here and the exception is rethrown so unyas_lot aborts the
            ' remaining entries.
            Throw
        Finally
            If Not mfsl Is Nothing Then
                mfsl.Close()
            End If
            If Not unmyzipe Is Nothing Then
                unmyzipe.Close()
            End If
            If Not mfsr Is Nothing Then
                mfsr.Close()
            End If
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ThjiamiA.Show()
        Me.Hide()
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim myCDDialog As New OpenFileDialog()
        myCDDialog.Filter = "解密文件(*.yaz)|*.yaz"
        myCDDialog.Title = "打开文件"
        myCDDialog.FilterIndex = 1
        myCDDialog.AddExtension = True
        myCDDialog.ShowDialog()
        If myCDDialog.CheckFileExists And File.Exists(myCDDialog.FileName) Then
        ElseIf Not myCDDialog.CheckFileExists Or Not File.Exists(myCDDialog.FileName) Then
            Exit Sub
        End If
        ' Decryption runs only when both permission flags are True; otherwise only a notice is
        ' shown.
        If y权限bL = True And m权限bL = True Then
            Button10LClick(myCDDialog.FileName)
        Else
            MsgBox("增值服务")
        End If

    End Sub

    ''' <summary>
    ''' Same output-folder scheme as Button9LClick, but with an "_jm" suffix on a name clash, and
    ''' with the password read into mimaC before unyasmi_lot runs.
    ''' </summary>
    Private Sub Button10LClick(ByVal wenjianming As String)
        ProgressBar1.Visible = True
        ProgressBar1.Maximum = 100
        Try
            ' mimaC is later compared with the password decoded from the file, once for each file
            ' header block.
            mimaC = InputBox("请输入解密密码")
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim mslujingb As String
            Dim mstmlujing As String
            mslujingb = System.IO.Path.GetDirectoryName(wenjianming)
            mstmlujing = System.IO.Path.GetFileNameWithoutExtension(wenjianming)
            Dim mwjmj As String '检测解密的文件夹是否存在，不存在建行
            mwjmj = mslujingb & "\" & mstmlujing
            If Not Directory.Exists(mwjmj) = True Then
                Directory.CreateDirectory(mwjmj)
            Else
                mwjmj = mwjmj & "_jm"
                Directory.CreateDirectory(mwjmj)
            End If
            '加密文件处理
            unyasmi_lot(wenjianming, mwjmj)
            ProgressBar1.Visible = False
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Catch ex As Exception
            ProgressBar1.Visible = False
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the .yaz file as fixed 1034-byte blocks: block 1 carries the markers, block count,
    ''' encoded password and first key tables, and later blocks are file headers, full data blocks
    ''' or final data blocks.
    ''' </summary>
    Private Sub unyasmi_lot(ByVal MySourceFile As String, ByVal MyDestinationpath As String)
        Dim mwjmTtmP() As Byte, mwjmpTtmP() As Byte
        Dim mwjid As Integer, mwjbsbie As Integer
        Dim mwjtrzidu As Integer
        Dim mstmmM As String, mtrm As String, alua As String
        Dim bsbie As Integer, awjm As String
        Dim mwjmtrzxu As Integer, kuaichangdu As Integer
        Dim FOLDER As String
        Dim fjmc As String
        Dim amfsr As Integer
        Dim tmpmimaa As zj1024 = Nothing
        Dim tmpmimab As zj1024 = Nothing
        mstmmM = Space(32)
        mtrm = Space(32)
        Try
            mwjid = FreeFile() '获取打开文件的指针
            mwjtrzidu = 1
            ' ReDim makes indexes 0 to 1015, so each block carries 1016 payload bytes.
            ReDim tmpmimaa.Bte(1015)
            ReDim tmpmimab.Bte(1015)
            mwjbsbie = Len(tmpmimaa) '获取结构长度
            FileOpen(mwjid, MySourceFile, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            Seek(mwjid, 1) '设置指针为第1字节
            FileGet(mwjid, tmpmimaa)
            ' The first block must have ID 0 and a count above 1, otherwise the method returns
            ' without a message.
            If tmpmimaa.ID = 0 And tmpmimaa.Sbie > 1 Then
                ReDim mwjmTtmP(7)
                For bsbie = 0 To 7
                    mwjmTtmP(bsbie) = tmpmimaa.Bte(bsbie)
                Next bsbie
                ' Bytes 0-7 decode as four UTF-16 characters and bytes 8-25 as nine; both must
                ' equal fixed markers.
                alua = System.Text.Encoding.Unicode.GetString(mwjmTtmP)
                If alua <> "图杭加密" Then
                    FileClose(mwjid)
                    Exit Sub
                End If
                ReDim mwjmTtmP(17)
                For bsbie = 0 To 17
                    mwjmTtmP(bsbie) = tmpmimaa.Bte(bsbie + 8)
                Next bsbie
                alua = System.Text.Encoding.Unicode.GetString(mwjmTtmP)
                If alua <> "杭州图杭科技研究所" Then
                    FileClose(mwjid)
                    Exit Sub
                End If
            Else
                FileClose(mwjid)
                Exit Sub
            End If

            ' Sbie in the first block is the total block count, and the loop below starts at block
            ' 2.
            mwjmtrzxu = tmpmimaa.Sbie '文件块数
            mwjtrzidu = 2 '初始化文件指针

            My.Application.DoEvents()

            ' Bytes 26-57 hold the encoded password, 32 bytes or 16 UTF-16 characters.
            ReDim mwjmpTtmP(31)
            For bsbie = 0 To 31
                mwjmpTtmP(bsbie) = tmpmimaa.Bte(bsbie + 26)
            Next bsbie

            ' Bytes 58-249 hold three 64-byte key tables, stored in order E, F and G.
            For bsbie = 0 To 63
                bsbieE(bsbie) = tmpmimaa.Bte(bsbie + 58)
            Next bsbie
            For bsbie = 0 To 63
                bsbieF(bsbie) = tmpmimaa.Bte(bsbie + 122)
            Next bsbie
            For bsbie = 0 To 63
                bsbieG(bsbie) = tmpmimaa.Bte(bsbie + 186)
            Next bsbie


            mstmmM = mimaC + mtrm
            mwjmTtmP = System.Text.Encoding.Unicode.GetBytes(mstmmM)
            ReDim Preserve mwjmTtmP(63)

            ' Table F is first decoded with G and E, then the password passes through G, F and E
            ' in that order.
            jiemiEFG(bsbieG, bsbieF, bsbieF)
            jiemiEFG(bsbieE, bsbieF, bsbieF)
            jiemiEFG(bsbieG, mwjmpTtmP, mwjmpTtmP)
            jiemiEFG(bsbieF, mwjmpTtmP, mwjmpTtmP)
            jiemiEFG(bsbieE, mwjmpTtmP, mwjmpTtmP)
            ' The decoded password is trimmed here and checked against mimaC at each file header
            ' block.
            mtrm = System.Text.Encoding.Unicode.GetString(mwjmpTtmP)
            mstmmM = mtrm.Trim
            alua = ""
            jishuhh = jishuhh + 1
            For mwjbsbie = mwjtrzidu To mwjmtrzxu
                ' Block n begins at zero-based offset (n - 1) * 1034; block 3 starts at 2068, so
                ' Seek uses 2069.
                bsbie = (mwjbsbie * 1034) - 1034
                Seek(mwjid, bsbie + 1)
                FileGet(mwjid, tmpmimab)
                kuaichangdu = tmpmimab.Sbie

                ' The block's Sbie selects its kind; values 1016 to 1024 match no case and the
                ' block is skipped.
                Select Case kuaichangdu
                    '用自己的密码来解密处理
                    Case 1015
                        jiemiEFG(bsbieG, tmpmimab.Bte, tmpmimab.Bte)
                        jiemiEFG(bsbieF, tmpmimab.Bte, tmpmimab.Bte)
                        jiemiEFG(bsbieE, tmpmimab.Bte, tmpmimab.Bte)
                        jishuhh = jishuhh + 1
                        FilePut(amfsr, tmpmimab.Bte)
                    ' A file header block: bytes 0-255 give the file name, bytes 256-823 the
                    ' folder path, and bytes 824-1015 the key tables for that file's data blocks.
                    Case Is > 1024 '新建文件
                        ReDim mwjmTtmP(255)
                        For bsbie = 0 To 255
                            mwjmTtmP(bsbie) = tmpmimab.Bte(bsbie)
                        Next bsbie
                        fjmc = System.Text.Encoding.Unicode.GetString(mwjmTtmP).Trim
                        ReDim mwjmTtmP(567)
                        For bsbie = 256 To 823
                            mwjmTtmP(bsbie - 256) = tmpmimab.Bte(bsbie)
                        Next bsbie

                        alua = System.Text.Encoding.Unicode.GetString(mwjmTtmP)
                        awjm = alua.Trim
                        ' An empty path puts the file directly in the destination; otherwise the
                        ' path is appended without a separator.
                        If awjm = "" Then
                            FOLDER = MyDestinationpath & "\"
                        Else
                            FOLDER = MyDestinationpath + awjm
                        End If
                        If Not IsUnderFolder(MyDestinationpath, FOLDER) Then
                            FileClose(mwjid)
                            Exit Sub
                        End If
                        If Not Directory.Exists(FOLDER) Then
                            Directory.CreateDirectory(FOLDER)
                        End If
                        ' The password is checked only here, after the folder is made but before
                        ' the output file opens; a mismatch returns silently.
                        If mstmmM <> mimaC Then
                            FileClose(mwjid)
                            Exit Sub
                        End If
                        ' With Maximum 100, a value of 98 resets to 1 because 98 + 3 exceeds 100.
                        If ProgressBar1.Value + 3 > ProgressBar1.Maximum Then
                            ProgressBar1.Value = 1
                        Else
                            ProgressBar1.Value = ProgressBar1.Value + 1
                        End If
                        fjmc = FOLDER + fjmc
                        If Not IsUnderFolder(MyDestinationpath, fjmc) Then
                            FileClose(mwjid)
                            Exit Sub
                        End If
                        amfsr = FreeFile()
                        FileOpen(amfsr, fjmc, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
                        ' The new tables replace the first block's tables for the data blocks that
                        ' follow.
                        For bsbie = 0 To 63
                            bsbieE(bsbie) = tmpmimab.Bte(bsbie + 824)
                        Next bsbie
                        For bsbie = 0 To 63
                            bsbieF(bsbie) = tmpmimab.Bte(bsbie + 888)
                        Next bsbie
                        For bsbie = 0 To 63
                            bsbieG(bsbie) = tmpmimab.Bte(bsbie + 952)
                        Next bsbie
                    ' A final block is decoded like a full block, but only indexes 0 to Sbie are
                    ' written; Sbie 300 writes 301 bytes before the file closes.
                    Case Is < 1015
                        '最后一块
                        jiemiEFG(bsbieG, tmpmimab.Bte, tmpmimab.Bte)
                        jiemiEFG(bsbieF, tmpmimab.Bte, tmpmimab.Bte)
                        jiemiEFG(bsbieE, tmpmimab.Bte, tmpmimab.Bte)
                        jishuhh = jishuhh + 1
                        ReDim mwjmTtmP(tmpmimab.Sbie)
                        For kuaichangdu = 0 To tmpmimab.Sbie
                            mwjmTtmP(kuaichangdu) = tmpmimab.Bte(kuaichangdu)
                        Next
                        FilePut(amfsr, mwjmTtmP)
                        FileClose(amfsr)
                End Select
            Next mwjbsbie

            FileClose(mwjid)

        Catch ex As Exception
            ' Any error closes both the source and the current output file and shows a general
            ' message.
            FileClose(mwjid)
            FileClose(amfsr)
            MessageBox.Show("解密文件时出一个错误！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Tuhangjm.Show()
        Me.Hide()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next makes every startup step below run even if an earlier one fails.
        On Error Resume Next
        ' These flags are cleared before the startup routines run, so decryption stays disabled
        ' unless something sets them again.
        ymimayasbL = False     '是否检测到有必要文件
        ymimajiamibL = False    '是否检测到有必要文件
        y权限bL = False        '是否检测到有必要文件
        m权限bL = False        '是否检测到有必要文件

        PC_Zenlarix_yas()
        PC_Zenlarix_Tongguan() '启动通关处理。
        qdsdkaI()

    End Sub

    ''' <summary>
    ''' Opens the file held in qidongwjM by its extension, then ends the program; a missing name
    ''' returns early and any error jumps to the label and returns.
    ''' </summary>
    Friend Sub qdsdkaI()
        On Error GoTo lxxekkey
        If qidongwjM Is Nothing Or qidongwjM = "" Then Exit Sub
        ' Select Case follows Option Compare Text, so .YAS and .YAZ also match.
        Select Case IO.Path.GetExtension(qidongwjM)
            Case ".yas"
                '解压文件处理
                Button9LClick(qidongwjM)
            Case ".yaz"
                '解密文件处理
                If y权限bL = True And m权限bL = True Then
                    Button10LClick(qidongwjM)
                Else
                    MsgBox("增值服务")
                End If
        End Select
        End
lxxekkey:
    End Sub

    ''' <summary>
    ''' Toggles between a compact 163-pixel window and a 463-pixel one, turning AutoSize on only in
    ''' the expanded state.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        If Me.Height < 200 Then
            Me.AutoSize = True
            Me.Height = 463
        Else
            Me.Height = 163
            Me.AutoSize = False
        End If
    End Sub
End Class
