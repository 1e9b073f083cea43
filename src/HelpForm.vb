''' <summary>
''' Shows usage instructions in TextBox1, either as a fixed text built in code or as the contents of
''' a text file in a folder under the application's startup path. Load fills in the fixed text;
''' Button1 restores it centred and Button2 replaces it with the file's contents, left-aligned.
''' Button3 hands control to Frmsyrc by hiding this form, and Frmsyrc's double-click and disposal
''' show this form again. Disposing this form shows Form1.
''' </summary>
Public Class HelpForm
    ''' <summary>
    ''' Reads the help file line by line into a local string and puts it into TextBox1 only after
    ''' the whole file has been read. Any error, such as a missing file, jumps to lineend, so
    ''' TextBox1 keeps whatever it showed before.
    ''' </summary>
    Private Sub HelpyouB()
        On Error GoTo lineend
        Dim amrk As String
        Dim FileNo As Integer
        Dim LineData As String
        ' The two leading spaces come before the first line only. For example, lines "a" and "b"
        ' give "  a" & vbCrLf & "b" & vbCrLf, and an empty file leaves just the two spaces.
        amrk = "  "
        ' FreeFile picks a file number not already in use, so this read cannot clash with another
        ' file opened through the same numbered file functions.
        FileNo = FreeFile()
        FileOpen(FileNo, Application.StartupPath & "\数字证书\图杭加密帮助文件.txt", OpenMode.Input, OpenAccess.Read)
        ' EOF is tested before each read, so the loop never reads past the last line and runs zero
        ' times for an empty file.
        Do Until EOF(FileNo)
            LineData = LineInput(FileNo)
            amrk = amrk & LineData & vbCrLf
        Loop
        FileClose(FileNo)
        Me.TextBox1.Text = amrk
        Exit Sub
' Error path: the file is closed here because the normal FileClose above is skipped once execution
' jumps out of the loop.
lineend:
        FileClose(FileNo)
    End Sub
    ''' <summary>
    ''' Builds the fixed help text by appending one padded line plus vbCrLf at a time. The text is
    ''' cleared first so that calling this again from Button1 replaces the text rather than doubling
    ''' it.
    ''' </summary>
    Private Sub Helpyou()
        Me.TextBox1.Text = ""
        Me.TextBox1.Text = Me.TextBox1.Text & "     加密软件使用说明                   " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "     一.加密与压缩                      " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "单个文件压缩                            " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.指定文件(打开).                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "2.点击'压缩'. ok.                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "**************                          " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "单个文件加密                            " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.指定文件(打开).                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "2.点击'加密'. ok.                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "**************                          " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "文件夹压缩                              " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.指定文件(打开).                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "2.点击按纽' >>  '                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "3.点击'压缩'. ok.                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "*如需密码.请你输入密码                  " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & " *如无权限,请你购买软件使用权限.        " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "**************                          " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "文件夹加密                              " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.指定文件(打开).                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "2.点击按纽' >>  '                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "3.点击'加密'. ok.                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "**************                          " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "文件夹打包为自解压缩                    " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.指定文件(打开).                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "2.点击按纽' >>  '                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "3.点击'自解压缩'. ok.                   " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "二.解密与解压缩                         " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "文件解密与解压缩                        " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.指定文件(打开).                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "2.点击'解压'.ok.                        " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "**************                          " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "文件夹加密                              " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.指定文件(打开).                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "2.点击按纽' >> '                        " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "3.点击'加密'. ok.                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "**************                          " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "文件自解压                              " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.双击指定文件(自解压缩包).ok.          " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "文件解压缩                              " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.双击指定文件(*.yas).ok.               " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "文件解密                                " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "1.双击指定文件(*.yas).ok.               " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "*如有密码请你输入密码                   " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "整夹粉碎文件已废弃，可用加密后删除方法'         " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "*如无权限,请你购买软件使用权限.         " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "软件商: 示例软件公司                    " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "电话:00000000000                       " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "QQ:10000000                              " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "e -mail: support@vendor.example         " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & " ***Copyright:2013.05.31.***            " & vbCrLf
        Me.TextBox1.Text = Me.TextBox1.Text & "        双击。关闭/打开                 " & vbCrLf
    End Sub

    ''' <summary>
    ''' Runs only when the form is disposed, not when Button3 merely hides it, and brings the main
    ''' form back.
    ''' </summary>
    Private Sub HelpForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Form1.Show()
    End Sub

    ''' <summary>
    ''' The first display uses the fixed text with whatever alignment TextBox1 already has; only the
    ''' buttons set the alignment.
    ''' </summary>
    Private Sub HelpForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Helpyou()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The alignment is set before the text is rebuilt, so the fixed text always appears
        ' centred after this button, even after Button2 has left-aligned the file text.
        Me.TextBox1.TextAlign = HorizontalAlignment.Center
        Call Helpyou()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The alignment is set before reading, so it is left-aligned even when the read fails and
        ' the previous text stays.
        Me.TextBox1.TextAlign = HorizontalAlignment.Left
        Call HelpyouB()
    End Sub

    ''' <summary>
    ''' Hide keeps this instance alive, so Frmsyrc can show it again later and HelpForm_Disposed
    ''' does not fire.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Frmsyrc.Show()
        Me.Hide()
    End Sub

    Private Sub TextBox1_Click(sender As System.Object, e As System.EventArgs) Handles TextBox1.Click
    End Sub
End Class
