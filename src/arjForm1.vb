Option Compare Text

Imports System.IO
Imports System.IO.Compression

Partial Friend Class arjForm1 '子窗体

    ''' <summary>
    ''' Full path of the file picked in Button1. ListView1_DoubleClick also stores an entered folder
    ''' here, and Button8 lists the directory part of whatever this holds, which for an entered
    ''' folder is that folder's parent.
    ''' </summary>
    Private MyPathName As String                '选择的文件所在文件夹
    ''' <summary>
    ''' Password written into the archive's leading record by yas_mima. It is set only when TextBox3
    ''' loses focus with both password boxes matching, so Button9 uses whatever value was last
    ''' confirmed there.
    ''' </summary>
    Private yasmimA As String                   '打开保存文件的密码
    ''' <summary>
    ''' Folder currently listed in ListView1. Button9 joins every name in ListView2 to it to form
    ''' full paths, and the archive and the temp file are created inside it.
    ''' </summary>
    Private yaspatH As String                   '右侧的路径（压缩下的路径）
    ''' <summary>
    ''' Relative folder stored in the next entry's header: a single space for files taken directly
    ''' from yaspatH, otherwise a backslash-delimited path such as "\Sub\".
    ''' </summary>
    Private yasfjpatH As String                 '选择的文件或文件夹下面的文件或文件夹的相对路径
    Private yasfjnamE As String                 '选择的文件或文件夹下面的文件或文件夹的文件名称
    ''' <summary>
    ''' Number of path segments in the trimmed yaspatH. yasDirectory uses it as the index where a
    ''' file's relative folder segments begin.
    ''' </summary>
    Private soujishU As Integer                 '选择的文件或文件夹的文件及路径的数组个数
    ''' <summary>
    ''' Running count of entries appended to the archive. Each successful yas_combine raises it by
    ''' one and uses it as the entry ID, and the closing yas_mima call records the total.
    ''' </summary>
    Private fileID As Integer                   '保存的文件ID
    ''' <summary>
    ''' Names of the files chosen in ListView2. Button9 keeps one empty slot at the end, so real
    ''' names run from 0 to Length - 2.
    ''' </summary>
    Private yasfilE() As String                 '所有文件在该文件夹的名称
    Private yaspatHi() As String                '所有文件夹在该文件夹的名称

    Private myyasmima As Yastou
    ''' <summary>
    ''' Full path of the archive being built, shared by Button9, yasDirectory and yas_combine.
    ''' </summary>
    Protected saveyasfilE As String             '要保存的大文件名及路径

    'Arj压缩 选择序列上的文件
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim myfiledlg As New OpenFileDialog     '选择文件名
        myfiledlg.Filter = "所有文件(*.*)|*.*"
        myfiledlg.Title = "打开文件"
        myfiledlg.FilterIndex = 1
        myfiledlg.AddExtension = True
        myfiledlg.ShowDialog()
        ' CheckFileExists defaults to True. If the dialog is cancelled, FileName is empty and
        ' File.Exists is False, so the handler exits before touching the lists.
        If myfiledlg.CheckFileExists And File.Exists(myfiledlg.FileName) Then
            'ok
        Else
            If myfiledlg.CheckFileExists = False Or File.Exists(myfiledlg.FileName) = False Then
                Exit Sub
            End If
        End If


        Me.Cursor = Cursors.WaitCursor
        Try
            MyPathName = myfiledlg.FileName        '选中的文件名及路径
            Dim mypath As String = Path.GetDirectoryName(MyPathName)  '文件所在的文件夹名及路径
            TextBox1.Text = mypath
            ListView1.Items.Clear()
            Dim dir As String
            ' Folders are listed first with "文件夹" in the second column. Button9 and
            ' ListView1_DoubleClick test for that exact text to tell folders from files; file rows
            ' carry their size instead.
            For Each dir In Directory.GetDirectories(mypath)
                Dim strArr() As String = dir.Split(Path.DirectorySeparatorChar)
                Dim FilesName As String = strArr(strArr.Length - 1)
                ListView1.Items.Add(FilesName).SubItems.Add("文件夹")
            Next

            Dim MyFile As String
            For Each MyFile In Directory.GetFiles(mypath)
                Dim fi As New IO.FileInfo(MyFile)
                ListView1.Items.Add(fi.Name).SubItems.Add(fi.Length.ToString + " Byte")
            Next

            yaspatH = mypath
            Dim strArrY() As String = yaspatH.Split(Path.DirectorySeparatorChar)
            ' Default archive name is the folder's last segment plus "_y". For example,
            ' "C:\Data\Photos" gives "Photos_y", which Button9 turns into
            ' C:\Data\Photos\Photos_y.yas.
            TextBox4.Text = strArrY(strArrY.Length - 1) + "_y"
        Catch ex As Exception
        End Try
        ' Any listing failure, such as a folder that cannot be read, is swallowed by the empty
        ' catch, leaving a partly filled list; the cursor is restored either way.
        Me.Cursor = Cursors.Arrow
    End Sub

    '关闭
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    '转到主界面
    Private Sub arjForm1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Closing this form disposes it, and the main form's default instance is shown again.
        Form1.Show()
    End Sub

    '选择到压缩列表里
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Both columns are copied so that the folder marker survives the move; the source list is
        ' emptied once at the end rather than item by item.
        For Each listItem As ListViewItem In ListView1.Items
            ListView2.Items.Add(listItem.SubItems(0).Text).SubItems.Add(listItem.SubItems(1).Text)
        Next
        ListView1.Items.Clear()
    End Sub

    '全部移回备选列表
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        For Each listItem As ListViewItem In ListView2.Items
            ListView1.Items.Add(listItem.SubItems(0).Text).SubItems.Add(listItem.SubItems(1).Text)
        Next
        ListView2.Items.Clear()
    End Sub

    '选择到压缩列表里
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only the selected rows move, each carrying its name and its second column.
        For Each listItem As ListViewItem In ListView1.SelectedItems
            ListView2.Items.Add(listItem.SubItems(0).Text).SubItems.Add(listItem.SubItems(1).Text)
            listItem.Remove()
        Next
    End Sub

    '选中的移回备选列表
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        For Each listItem As ListViewItem In ListView2.SelectedItems
            ListView1.Items.Add(listItem.SubItems(0).Text).SubItems.Add(listItem.SubItems(1).Text)
            listItem.Remove()
        Next
    End Sub


    '上一个文件夹
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim mypath As String = TextBox1.Text.Trim
            ' GetParent returns Nothing at a drive root, so .FullName throws and the catch leaves
            ' the current listing unchanged.
            Dim mypathU As String = Directory.GetParent(mypath).FullName   '上一个文件夹
            TextBox1.Text = mypathU

            ListView1.Items.Clear()
            Dim dir As String
            For Each dir In Directory.GetDirectories(mypathU)
                Dim strArr() As String = dir.Split(Path.DirectorySeparatorChar)
                Dim FilesName As String = strArr(strArr.Length - 1)
                ListView1.Items.Add(FilesName).SubItems.Add("文件夹")
            Next

            Dim MyFile As String
            For Each MyFile In Directory.GetFiles(mypathU)
                Dim fi As New IO.FileInfo(MyFile)
                ListView1.Items.Add(fi.Name).SubItems.Add(fi.Length.ToString + " Byte")
            Next

            yaspatH = mypathU

            ' ListView2 is emptied because Button9 would join its names to the new yaspatH,
            ' pointing them into the wrong folder.
            ListView2.Items.Clear()
            Dim strArrY() As String = yaspatH.Split(Path.DirectorySeparatorChar)
            TextBox4.Text = strArrY(strArrY.Length - 1) + "_y"

        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Arrow
    End Sub

    '选中同一文件夹后的文件名
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            ' If no file has been picked yet, MyPathName is Nothing; the directory lookup then
            ' fails after the box and list were already cleared, and the exception is swallowed.
            Dim mypathD As String = Path.GetDirectoryName(MyPathName)  '文件所在的文件夹名及路径
            TextBox1.Text = mypathD
            ListView1.Items.Clear()
            Dim dir As String
            For Each dir In Directory.GetDirectories(mypathD)
                Dim strArr() As String = dir.Split(Path.DirectorySeparatorChar)
                Dim FilesName As String = strArr(strArr.Length - 1)
                ListView1.Items.Add(FilesName).SubItems.Add("文件夹")
            Next

            Dim MyFile As String
            For Each MyFile In Directory.GetFiles(mypathD)
                Dim fi As New IO.FileInfo(MyFile)
                ListView1.Items.Add(fi.Name).SubItems.Add(fi.Length.ToString + " Byte")
            Next

            yaspatH = mypathD
            ListView2.Items.Clear()
            Dim strArrY() As String = yaspatH.Split(Path.DirectorySeparatorChar)
            TextBox4.Text = strArrY(strArrY.Length - 1) + "_y"
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Arrow
    End Sub

    '密码失去焦点检校
    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        Dim myyasmima As String = TextBox2.Text.Trim
        Dim myyasmimb As String = TextBox3.Text.Trim
        ' Both values are trimmed before comparing. Two empty boxes count as equal and set yasmimA
        ' to an empty string.
        If myyasmima <> myyasmimb Then
            MsgBox("密码不等")
            TextBox2.Text = ""
            TextBox3.Text = ""
        Else
            yasmimA = TextBox2.Text.Trim
        End If
    End Sub

    '吐槽Yas压缩软件一样的算法
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim saveyasfileA As String
        Dim fileC As Integer = 0        '文件夹个数
        Dim filesC As Integer = 0       '文件个数
        Dim strjina As String = TextBox4.Text.Trim
        ' One temp file in the target folder is reused for every entry: yas_one rewrites it and
        ' yas_combine appends it, then deletes it.
        Dim myyastmpfle As String = yaspatH + "\tuhangyaswenjtmp.yas"
        myyasmima.ID = 1
        myyasmima.Strchangdu = 118
        myyasmima.Strlujing = "tuhangyas20110118"
        myyasmima.Strmc = TextBox2.Text.Trim
        If strjina <> "" Then
            saveyasfilE = yaspatH + "\" + strjina + ".yas"
        Else
            ' A blank name box falls back to a fixed archive name in the same folder.
            saveyasfilE = yaspatH + "\lsyaswenjm.yas"
        End If
        If File.Exists(saveyasfilE) Then File.Delete(saveyasfilE) '重新写入，不接在旧文件之后
        fileID = 0

        ' Worked example: "C:\Data" splits into "C:" and "Data", so soujishU is 2. A drive root
        ' "C:\" is first trimmed to "C:", giving 1.
        Dim strArr() As String = yaspatH.TrimEnd(Path.DirectorySeparatorChar).Split(Path.DirectorySeparatorChar) '驱动器根目录以分隔符结尾
        soujishU = strArr.Length
        ReDim yasfilE(0)
        ReDim yaspatHi(0)

        ' Rows are split by the folder marker, and each array grows after every store. Three files
        ' leave yasfilE with Length 4, and the loop below runs 0 to 2.
        For Each listItem As ListViewItem In ListView2.Items
            If listItem.SubItems(1).Text = "文件夹" Then
                yaspatHi(fileC) = listItem.SubItems(0).Text
                fileC = fileC + 1
                ReDim Preserve yaspatHi(fileC)
            Else
                yasfilE(filesC) = listItem.SubItems(0).Text
                filesC = filesC + 1
                ReDim Preserve yasfilE(filesC)
            End If
        Next

        ' Button1's colours signal that work is in progress until they are reset after the second
        ' yas_mima call.
        Button1.BackColor = Color.Black
        Button1.ForeColor = Color.Red

        '先放入密码记录
        Call yas_mima(saveyasfilE)

        '这个最简单，先处理
        If filesC > 0 Then
            ' The first yas_mima call has already written a record with a count of 0 at the
            ' archive start, so the entries appended here follow it.
            For filesC = 0 To yasfilE.Length - 2
                ' A single space as relative path marks a top-level file; paths built by
                ' yasDirectory always begin with a backslash.
                yasfjpatH = " "      '默认应该填写的相对路径，这个软件默认不允许有相对路径
                yasfjnamE = yasfilE(filesC)          '文件名
                saveyasfileA = yaspatH + "\" + yasfjnamE
                ' The order matters: yas_combine reads the temp file that yas_one has just written
                ' and takes the header fields from yasfjpatH and yasfjnamE set above.
                Call yas_one(saveyasfileA, myyastmpfle)
                Call yas_combine(myyastmpfle, saveyasfilE)
            Next
        End If

        If fileC > 0 Then
            ' Each chosen folder is walked recursively, so all of its entries land after every
            ' loose file.
            For fileC = 0 To yaspatHi.Length - 2
                Dim dirInfo As New System.IO.DirectoryInfo(yaspatH + "\" + yaspatHi(fileC))
                Call yasDirectory(dirInfo)
            Next
        End If

        '写入密码记录
        Call yas_mima(saveyasfilE)

        Button1.BackColor = Color.White
        Button1.ForeColor = Color.Black
        ' This message appears even when single entries failed, because yas_one, yas_combine and
        ' yasDirectory report their own errors and then return.
        System.Windows.Forms.MessageBox.Show("压缩大尺寸文件顺利完成！", "信息提示", System.Windows.Forms.MessageBoxButtons.OK, _
         System.Windows.Forms.MessageBoxIcon.Information)
    End Sub

    '压缩大型文件
    Friend Sub yasDirectory(ByVal MySource As System.IO.DirectoryInfo)
        ' On any error the message is shown and the rest of this folder, including subfolders not
        ' yet visited, is abandoned. The caller's loop then continues with its next folder.
        On Error GoTo yascuowU
        ' --->>> 设置文件夹所在路径 
        Dim MyXiaggg As Integer
        Dim myyastmpfle As String = yaspatH + "\tuhangyaswenjtmp.yas"

        Dim yasfileinfosource() As System.IO.FileInfo = MySource.GetFiles()
        For Each fileinfosource As System.IO.FileInfo In yasfileinfosource
            '设置相对路径及文件名
            Dim strArr() As String = fileinfosource.FullName.Split(Path.DirectorySeparatorChar)
            ' Worked example with soujishU 2: "C:\Data\Sub\a.txt" splits into 4 parts, and the
            ' loop below runs only for index 2, giving "\Sub\".
            Dim xiaogeshu As Integer = strArr.Length        '数组中的字符串个数

            yasfjpatH = "\"
            ' Only the segments between the base folder and the file name are kept; a file
            ' directly inside the chosen folder gets just "\".
            For MyXiaggg = soujishU To xiaogeshu - 2
                yasfjpatH = yasfjpatH + strArr(MyXiaggg) + "\"
            Next
            yasfjnamE = System.IO.Path.GetFileName(fileinfosource.FullName)
            ' This is the same compress-then-append pair as in Button9; the shared header fields
            ' have just been set for this file.
            Call yas_one(fileinfosource.FullName, myyastmpfle)
            Call yas_combine(myyastmpfle, saveyasfilE)
        Next

        ' Files are handled before subfolders, so the archive is filled depth-first in the order
        ' returned by GetFiles and GetDirectories.
        Dim sourceSubdirectories As System.IO.DirectoryInfo() = MySource.GetDirectories()
        For Each subSourceDirectory As System.IO.DirectoryInfo In sourceSubdirectories
            Call yasDirectory(subSourceDirectory)
        Next
        Exit Sub
yascuowU:
        System.Windows.Forms.MessageBox.Show(Err.Description, "信息提示", System.Windows.Forms.MessageBoxButtons.OK, _
         System.Windows.Forms.MessageBoxIcon.Information)
    End Sub


    ''' <summary>
    ''' Writes the archive's leading record with the password and fileID. Button9 calls it before
    ''' any entry, which creates the file and reserves the slot, and again afterwards to overwrite
    ''' the same bytes with the final count. The overwrite lines up only if the record takes the
    ''' same number of bytes both times.
    ''' </summary>
    Private Sub yas_mima(ByVal MyDestinationFile As String)

        '首先是密码信息
        Dim myyasmimaB As Yastou
        Dim mhFile As Integer
        myyasmimaB.ID = 1
        myyasmimaB.Strlujing = "Zenlarix2011"
        myyasmimaB.Strmc = yasmimA
        ' Both length fields carry the entry count: 0 on the first call and the total after all
        ' entries.
        myyasmimaB.Strchangdu = fileID
        myyasmimaB.Strchangdub = fileID

        mhFile = FreeFile()
        Dim myStartId As Integer
        ' Binary mode creates the file when it is missing, so the first call is what brings the
        ' archive into existence.
        FileOpen(mhFile, MyDestinationFile, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
        myStartId = LOF(mhFile)             '获取源文件的大小
        ' VB file positions start at 1, so this writes over the leading bytes instead of
        ' appending.
        Seek(mhFile, 1)              'Seek 语句定位下一个读/写操作
        FilePut(mhFile, myyasmimaB, -1)     '给文件头写入Yastou类
        Seek(mhFile, myStartId + 1)
        FileClose(mhFile)
        ' DoEvents lets the form repaint during a long run on the UI thread.
        My.Application.DoEvents()
    End Sub


    '合并文件到大文件后删除，还有一部file字符串
    Private Sub yas_combine(ByVal MySourceFile As String, ByVal MyDestinationFile As String)
        '合并文件,只需要指定原文件的名称和路径,生成的文件多了一部file字符串

        If IO.File.Exists(MySourceFile) = False Then
            ' No temp file exists when yas_one skipped a missing source or failed before creating
            ' it; nothing is appended then and fileID is not advanced.
            Return
        End If

        Dim myfiletou As Yastou

        Dim mhFile As Integer
        Dim mywenjidL As Integer        '文件长度
        Dim databuffer As Byte()

        Dim fs As System.IO.FileStream = Nothing
        Try
            fs = New System.IO.FileStream(MySourceFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            ' An upper bound of Length - 1 gives exactly Length bytes, and an empty temp file
            ' yields an empty array.
            ReDim databuffer(fs.Length - 1)

            ' The stored length is the last index, not the byte count: a 250-byte temp file
            ' records 249, so a reader must add one.
            If databuffer.Length < 1 Then

                mywenjidL = 0
            Else
                mywenjidL = databuffer.Length - 1
            End If

            fs.Read(databuffer, 0, databuffer.Length)
            If (fs IsNot Nothing) Then
                fs.Close()
            End If

            ' fileID is raised only after the temp file has been read, so IDs stay consecutive
            ' from 1 over the appended entries.
            fileID = fileID + 1

            '作为文件头写入文件
            myfiletou.ID = fileID
            myfiletou.Strlujing = yasfjpatH
            myfiletou.Strmc = yasfjnamE
            myfiletou.Strchangdu = mywenjidL
            '相对长度
            myfiletou.Strchangdub = mywenjidL

            mhFile = FreeFile()
            Dim myStartId As Integer
            FileOpen(mhFile, MyDestinationFile, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
            myStartId = LOF(mhFile)             '获取源文件的大小

            ' The position is LOF + 1 because positions are 1-based; the header record and then
            ' the compressed bytes go at the end of the archive.
            Seek(mhFile, myStartId + 1)     'Seek 语句定位下一个读/写操作
            FilePut(mhFile, myfiletou, -1)     '给文件头写入Yastou类
            ' Passing ArrayIsDynamic False writes only the raw bytes, without an array descriptor,
            ' so the data directly follows its header.
            FilePut(mhFile, databuffer, -1, False, False)
            FileClose(mhFile)

            ReDim databuffer(0)
            My.Application.DoEvents()
            ' The temp file is deleted after appending. If an error stops this earlier, the file
            ' is left behind and the next yas_one deletes it before writing.
            IO.File.Delete(MySourceFile)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "信息提示", System.Windows.Forms.MessageBoxButtons.OK, _
              System.Windows.Forms.MessageBoxIcon.Information)
        End Try
    End Sub

    '压缩大文件
    Private Sub yas_one(ByVal MySourceFile As String, ByVal MyDestinationFile As String)

        Dim iChangbu As Integer
        If IO.File.Exists(MySourceFile) = False Then
            Return
        End If
        ' The current source path appears in TextBox1 as progress, and DoEvents repaints it.
        TextBox1.Text = MySourceFile  '显示进度
        My.Application.DoEvents()

        ' Any leftover temp file is removed so that its old bytes cannot be appended as this
        ' file's data.
        If System.IO.File.Exists(MyDestinationFile) Then
            System.IO.File.Delete(MyDestinationFile)
        End If

        Dim gzipStream As System.IO.Compression.GZipStream
        Dim destinationStream As System.IO.FileStream
        Dim sourceStream As System.IO.FileStream = Nothing
        destinationStream = Nothing

        Try
            sourceStream = New System.IO.FileStream(MySourceFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            ' The Long length is converted to Integer. A file past the Integer range throws here,
            ' before the temp file is created, so the catch reports it and yas_combine finds
            ' nothing to append.
            iChangbu = sourceStream.Length
            '定义读取的缓冲区
            If iChangbu < 1 Then iChangbu = 1
            ' An empty source is given a one-byte zero buffer, so it is stored as a single zero
            ' byte once decompressed.
            Dim datachangbu(iChangbu - 1) As Byte
            sourceStream.Read(datachangbu, 0, datachangbu.Length)
            destinationStream = New System.IO.FileStream(MyDestinationFile, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)

            '保存数据
            gzipStream = New System.IO.Compression.GZipStream(destinationStream, _
             System.IO.Compression.CompressionMode.Compress, True)
            ' leaveOpen True lets closing the gzip stream write its final block while the file
            ' stream stays open; the Finally block then closes it.
            gzipStream.Write(datachangbu, 0, datachangbu.Length)
            If (gzipStream IsNot Nothing) Then
                gzipStream.Close()
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "信息提示", System.Windows.Forms.MessageBoxButtons.OK, _
              System.Windows.Forms.MessageBoxIcon.Information)
        Finally
            If (sourceStream IsNot Nothing) Then
                sourceStream.Close()
            End If
            If (destinationStream IsNot Nothing) Then
                destinationStream.Close()
            End If
        End Try

    End Sub

    '选中某一文件后双击进入子文件夹
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim yesifile As Boolean = False

        ' Only the first selected folder row is used; if only file rows are selected, the handler
        ' exits without changing anything.
        For Each listItem As ListViewItem In ListView1.SelectedItems
            If listItem.SubItems(1).Text = "文件夹" Then
                ' The new path is built from yaspatH and stored in MyPathName, which also changes
                ' where Button8 goes afterwards.
                MyPathName = yaspatH + "\" + listItem.SubItems(0).Text.Trim
                yesifile = True
                Exit For
            End If
        Next

        If yesifile = False Then
            Exit Sub
        End If

        Try
            '选中的文件名及路径

            Dim mypath As String = MyPathName   '文件所在的文件夹名及路径
            TextBox1.Text = mypath
            ListView1.Items.Clear()
            Dim dir As String
            For Each dir In Directory.GetDirectories(mypath)
                Dim strArr() As String = dir.Split(Path.DirectorySeparatorChar)
                Dim FilesName As String = strArr(strArr.Length - 1)
                ListView1.Items.Add(FilesName).SubItems.Add("文件夹")
            Next

            Dim MyFile As String
            For Each MyFile In Directory.GetFiles(mypath)
                Dim fi As New IO.FileInfo(MyFile)
                ListView1.Items.Add(fi.Name).SubItems.Add(fi.Length.ToString + " Byte")
            Next

            yaspatH = mypath
            ' As with Button7, ListView2 is cleared because its names are relative to the folder
            ' that was just left.
            ListView2.Items.Clear()
            Dim strArrY() As String = yaspatH.Split(Path.DirectorySeparatorChar)
            TextBox4.Text = strArrY(strArrY.Length - 1) + "_y"

        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Fills the drive list, shows the system drive, and starts with the desktop folder listed in
    ''' ListView1.
    ''' </summary>
    Private Sub arjForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '添加容器空间中的逻辑驱动器名称
        ComboBox1.Items.Clear()
        Dim MyArr() As String = Environment.GetLogicalDrives()
        Dim strDrive As String
        For Each strDrive In MyArr
            ComboBox1.Items.Add(strDrive)
        Next
        '取得操作系统启动所在驱动器的根目录
        strDrive = System.Environment.GetEnvironmentVariable("SystemDrive")
        ' SystemDrive has no trailing separator, as in "C:", so one is appended to match the "C:\"
        ' form returned by GetLogicalDrives.
        ComboBox1.Text = strDrive + "\"

        '从桌面打开
        Dim Mydlglujing As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        TextBox1.Text = Mydlglujing
        Call Button1jyClick(Mydlglujing)
    End Sub

    '转入指定的文件夹
    Private Sub Button1jyClick(ByVal mydlglujing As String)

        ' This is the same listing as Button1, but for a given folder; unlike Button7, Button8 and
        ' the double-click, it leaves ListView2 as it is.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim mypath As String = mydlglujing   '文件所在的文件夹名及路径
            TextBox1.Text = mypath
            ListView1.Items.Clear()
            Dim dir As String
            For Each dir In Directory.GetDirectories(mypath)
                Dim strArr() As String = dir.Split(Path.DirectorySeparatorChar)
                Dim FilesName As String = strArr(strArr.Length - 1)
                ListView1.Items.Add(FilesName).SubItems.Add("文件夹")
            Next

            Dim MyFile As String
            For Each MyFile In Directory.GetFiles(mypath)
                Dim fi As New IO.FileInfo(MyFile)
                ListView1.Items.Add(fi.Name).SubItems.Add(fi.Length.ToString + " Byte")
            Next

            yaspatH = mypath
            Dim strArrY() As String = yaspatH.Split(Path.DirectorySeparatorChar)
            ' A drive root such as "D:\" ends with the separator, so the last split part is empty
            ' and the default name becomes just "_y".
            TextBox4.Text = strArrY(strArrY.Length - 1) + "_y"
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Arrow

    End Sub


    '点击转入到ComboBox1选定的驱动器
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The combo text is a drive root such as "D:\", which becomes the new yaspatH.
        Dim Mydlglujing As String = ComboBox1.Text

        Call Button1jyClick(Mydlglujing)
    End Sub
End Class
