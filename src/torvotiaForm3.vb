Public Class torvotiaForm3

    ''' <summary>
    ''' Checks the chosen file in stages. cuolNY records how far it got: 0 means wrong size, 1 means
    ''' the size matched, 2 means the trailer record matched, 3 means the machine values matched and
    ''' 4 means the decoded content matched. jieguoshow then reflects that stage.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim usex As OpenFileDialog = New OpenFileDialog()
        Dim asf As Integer
        cuolNY = 0

        usex.Filter = "EXE文件|*.exe"

        usex.ShowDialog()
        ' The empty branch lets valid files fall through. Cancelling the dialog or picking a
        ' missing file leaves the handler before any file is opened.
        If usex.CheckFileExists And System.IO.File.Exists(usex.FileName) Then
        ElseIf (Not (usex.CheckFileExists) Or (Not (System.IO.File.Exists(usex.FileName)))) Then
            Exit Sub
        End If
        myFilenamY = usex.FileName
        ' Cleared before each check. DaoRupass only runs if this is still False after jianyC.
        Jdfs = False
        asf = FreeFile()
        FileOpen(asf, myFilenamY, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)

        Dim clc2 As Integer
        clc2 = LOF(asf)
        Dim bb(0) As Integer

        bb(0) = asf
        ' FileClose takes a list of file numbers, so the single handle is wrapped in a one-element
        ' array.
        FileClose(bb)
        ' Only a file of exactly 84736 bytes goes on to the content checks. Every other size stops
        ' at stage 0.
        If clc2 = 84736 Then
            cuolNY = 1
            jianyA()
        Else
            cuolNY = 0
        End If
        jieguoshow()
    End Sub
    Friend Sub jianyA()
        Dim bts5 As Sti256
        Dim dub As Integer
        Dim fic As String
        Dim fic2 As String
        bts5 = New Sti256
        dub = FreeFile()

        FileOpen(dub, myFilenamY, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        Dim clc2 As Integer
        clc2 = LOF(dub)
        Dim clc3 As Integer

        ' Seek positions are 1-based, so this points 1792 bytes (7 × 256) before the end. For an
        ' 84736-byte file it is position 82945.
        clc3 = 1 + clc2 - 256 * 7

        Seek(dub, clc3)
        FileGet(dub, bts5)
        ' This first record is read only to move past it. The second FileGet reads the record that
        ' follows.
        If bts5.ID = 4 Then

        End If
        FileGet(dub, bts5)
        Dim bb(0) As Integer

        bb(0) = dub
        FileClose(bb)
        If bts5.ID = 5 Then
            fic2 = bts5.Str4.Trim
            fic = daxie(bts5.Str1)
        Else
            ' The placeholders differ, so a record whose ID is not 5 can never pass the comparison
            ' below.
            fic2 = "a"
            fic = "b"
        End If
        If fic = fic2 Then
            ' Jiazhi is taken from the numeric value of Str1 and is only set when the record check
            ' passes.
            Jiazhi = Int(Val(bts5.Str1))
            cuolNY = 2
            jianyB()
        End If
    End Sub
    Friend Sub jianyB()
        Dim bts5 As Sti256
        Dim dub As Integer
        Dim fic As String
        Dim fic2 As String
        bts5 = New Sti256
        dub = FreeFile()

        FileOpen(dub, myFilenamY, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        Dim clc2 As Integer
        clc2 = LOF(dub)
        Dim clc3 As Integer

        clc3 = 1 + clc2 - 256 * 7

        ' Re-reads the first trailer record that jianyA skipped, from the same offset.
        Seek(dub, clc3)
        FileGet(dub, bts5)

        Dim bb(0) As Integer

        bb(0) = dub
        FileClose(bb)
        If bts5.ID = 4 Then
            fic = bts5.Str1.Trim
            fic2 = bts5.Str2.Trim
        Else
            fic = "a"
            fic2 = "b"
        End If
        ' Both trimmed fields must equal the stored JiQiMa and NoCpu values before the content
        ' check runs.
        If (fic = JiQiMa) And (fic2 = NoCpu) Then
            cuolNY = 3
            jianyC()
        End If
    End Sub
    Friend Sub jianyC()
        Dim qqb() As Byte
        Dim buda, shuux, chax, shuux2, ii As Integer
        Dim mxqq(7), myqq(7), yxqq(7), zuob(7), dyy As Byte

        buda = 2815
        ' qqb holds 2816 bytes, indices 0 to 2815.
        ReDim qqb(buda)
        Dim asf As Integer
        Dim clc2 As Integer
        Dim clc3 As Integer
        asf = FreeFile()
        FileOpen(asf, myFilenamY, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        clc2 = LOF(asf)

        clc3 = 15888
        Seek(asf, clc3)

        shuux = 0
        ' Starting after position 15888, every third byte is read. This loop fills the even
        ' indices 0, 2, … 2814, which is 1408 reads.
        While shuux < 2816
            clc3 += 3
            Seek(asf, clc3)
            FileGet(asf, dyy)
            qqb(shuux) = dyy
            shuux += 2
        End While
        shuux = 1
        ' The next 24 bytes in the same stride are split into three 8-byte arrays: mxqq gets reads
        ' 1–8, myqq gets 9–16 and yxqq gets 17–24.
        While shuux <= 24
            clc3 += 3
            Seek(asf, clc3)
            FileGet(asf, dyy)
            Select Case shuux
                Case 1 To 8
                    mxqq(shuux - 1) = dyy
                Case 9 To 16
                    myqq(shuux - 9) = dyy
                Case 17 To 24
                    yxqq(shuux - 17) = dyy
            End Select

            shuux += 1
        End While
        shuux = 1
        ' The odd indices come from the bytes after the key bytes. Altogether 2840 reads cover
        ' positions 15891 to 24408.
        While shuux < 2816
            clc3 += 3
            Seek(asf, clc3)
            FileGet(asf, dyy)
            qqb(shuux) = dyy
            shuux += 2
        End While
        clc3 = 84736
        Seek(asf, clc3)

        Dim bb(0) As Integer

        bb(0) = asf
        FileClose(bb)

        ' The decode passes change qqb in place, because ByVal copies only the array reference.
        ' Their order must match the order the content was prepared in.
        jiema32(qqb)
        jiema16(qqb)
        jiematj(qqb)
        jiema32(qqb)
        jiema16(qqb)

        jiemiEFG(yxqq, myqq, zuob)
        Application.DoEvents()
        jiemiEFG(mxqq, zuob, myqq)
        shuux = 0
        chax = qqb.Length - 1
        shuux2 = myqq.Length - 1
        ' Adds myqq cyclically modulo 256 from index 26 onward. Indices 0 to 25 are left as they
        ' are.
        For n As Integer = 26 To qqb.Length - 1

            ii = qqb(n)
            ii += myqq(shuux)
            If ii > 255 Then
                ii -= 256
            End If
            qqb(n) = ii
            shuux += 1
            If shuux > shuux2 Then
                shuux = 0
            End If
        Next
        jiemaJD(qqb)
        ' cuolN is the mismatch count from jiemaJD. Zero means the decoded block equals the file's
        ' tail.
        If cuolN = 0 Then
            cuolNY = 4
            If Jdfs = False Then
                DaoRupass()
            End If
        End If

    End Sub
    Private Sub Command2_Click()
        Me.Dispose()
    End Sub
    Private Sub Form_Unload(ByVal Cancel As Integer)
        My.Forms.Frmsyrc.Show()
        My.Forms.Frmsyrc.Dispose()
    End Sub
    Dim i As Byte
    Private Sub jieguoshow()
        ' Counts how many times the result has been shown on this form.
        i = i + 1
        Button2.Text = "未通过,请另选"
        ' Each stage shows one more label, so the visible labels show how many checks passed.
        ' Stage 4 also relabels Button2.
        Select Case cuolNY
            Case 0
                Label2.Visible = False
                Label3.Visible = False
                Label4.Visible = False
                Label5.Visible = False
            Case 1
                Label2.Visible = True
                Label3.Visible = False
                Label4.Visible = False
                Label5.Visible = False
            Case 2
                Label2.Visible = True
                Label3.Visible = True
                Label4.Visible = False
                Label5.Visible = False
            Case 3
                Label2.Visible = True
                Label3.Visible = True
                Label4.Visible = True
                Label5.Visible = False
            Case 4
                Label2.Visible = True
                Label3.Visible = True
                Label4.Visible = True
                Label5.Visible = True
                Button2.Text = "完成"
        End Select
        If i > 10 Then
            While True
                i = 10
            End While
        End If
    End Sub

    Private Sub jiema32(ByVal dub32() As Byte)

        Dim ii, qq, chax, shuux As Integer
        Dim mmstr() As Byte = System.Text.Encoding.Default.GetBytes("版权所有盗版必究")

        shuux = 0
        chax = dub32.Length - 1
        qq = mmstr.Length - 1
        ' Adds the key bytes cyclically modulo 256. For example, 200 + 100 = 300 wraps to 44.
        ' Indices 0 to 2 are skipped.
        For n As Integer = 3 To dub32.Length - 1

            ii = dub32(n)
            ii += mmstr(shuux)
            If ii > 255 Then
                ii -= 256
            End If
            dub32(n) = ii
            shuux += 1
            If shuux > qq Then
                shuux = 0
            End If
        Next
    End Sub


    Private Sub jiema16(ByVal dub16() As Byte)

        Dim ii, qq, chax, shuux As Integer
        Dim mmstr() As Byte = System.Text.Encoding.Default.GetBytes("凸颃溘丌")
        shuux = 0
        chax = dub16.Length - 1
        qq = mmstr.Length - 1
        ' Same additive scheme with a different key, starting at index 1.
        For n As Integer = 1 To dub16.Length - 1

            ii = dub16(n)
            ii += mmstr(shuux)
            If ii > 255 Then
                ii -= 256
            End If
            dub16(n) = ii
            shuux += 1
            If shuux > qq Then
                shuux = 0
            End If
        Next
    End Sub
    Private Sub jiematj(ByVal dubtj() As Byte)

        Dim ii, qq, chax, shuux, mmmm As Integer
        Dim mmstr() As Byte = System.Text.Encoding.Default.GetBytes("凸颃溘丌")
        mmmm = 8
        chax = dubtj.Length - 1
        qq = mmstr.Length - 1
        ' Runs four rounds, with mmmm at 8, 16, 32 and 64. Each round copies its key from the data
        ' at offset mmmm, then adds that key to every byte after it. Later rounds therefore take
        ' their keys from bytes changed by earlier rounds.
        While mmmm <= 64
            For n As Integer = 0 To qq
                mmstr(n) = dubtj(n + mmmm)
            Next

            shuux = 0
            For n As Integer = (mmmm + qq + 1) To dubtj.Length - 1
                ii = dubtj(n)
                ii += mmstr(shuux)
                If ii > 255 Then
                    ii -= 256
                End If
                dubtj(n) = ii
                shuux += 1
                If shuux > qq Then
                    shuux = 0
                End If
            Next
            mmmm *= 2

        End While
    End Sub
    Private Sub jiemaJD(ByVal dubjd() As Byte)
        Dim jdb() As Byte
        Dim bbjd, dubff, clc2, clc3, i As Integer
        bbjd = 2815
        ReDim jdb(bbjd)
        dubff = FreeFile()
        FileOpen(dubff, myFilenamY, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        clc2 = LOF(dubff)
        ' The Seek is 1-based and the array holds 2816 bytes, so this reads exactly the last 2816
        ' bytes of the file. For 84736 bytes it starts at 81921.
        clc3 = clc2 - bbjd
        Seek(dubff, clc3)
        FileGet(dubff, jdb)
        clc2 = Seek(dubff)

        Dim bc(0) As Integer

        bc(0) = dubff
        FileClose(bc)
        cuolN = 0
        ' Compares all 2816 positions and counts differences rather than stopping at the first
        ' one.
        For i = 0 To bbjd
            If dubjd(i) <> jdb(i) Then
                cuolN += 1
            End If
        Next
    End Sub
    Private Sub DaoRupass()
        myFilenamY2 = Application.StartupPath & "\数字证书\THszzsyas88.torvotia"

        Dim dub, i, clc As Integer
        Dim bby() As Byte
        dub = FreeFile()
        FileOpen(dub, myFilenamY, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        clc = LOF(dub)
        ' The size is checked again because this reads the whole file into bby.
        If clc = 84736 Then
            ReDim bby(84736 - 1)
            FileGet(dub, bby)
            Dim bb(0) As Integer

            bb(0) = dub
            FileClose(bb)
        Else

            Dim bb2(0) As Integer

            bb2(0) = dub
            FileClose(bb2)
            Exit Sub
        End If
        i = 0
Start_R:
        ' Inverts each byte (255 − b). The loop runs from index 0 through 15888, which is 15889
        ' bytes. The rest of the file is copied unchanged.
        bby(i) = 255 - bby(i)
        i += 1

        If i <= 15888 Then GoTo Start_R
        dub = FreeFile()
        ' The transformed bytes are written to the certificate file under the application's
        ' startup folder.
        FileOpen(dub, myFilenamY2, OpenMode.Binary, OpenAccess.Write, OpenShare.LockRead)

        FilePut(dub, bby)
        Dim bb3(0) As Integer

        bb3(0) = dub
        FileClose(bb3)

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub torvotiaForm3_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' When this form is disposed, Frmsyrc is shown and then closed.
        My.Forms.Frmsyrc.Show()
        My.Forms.Frmsyrc.Close()
    End Sub
End Class
