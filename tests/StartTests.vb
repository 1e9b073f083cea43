''' <summary>
''' Starts the built program as a separate Mono process and checks from outside what it leaves on
''' disk. A .yas given as the argument is extracted into a folder named after it. A .yaz is refused
''' once its message is answered with Enter through xdotool. Start and Until are shared with
''' SelfExtractTests, and Until polls a condition until it holds or time runs out. The remaining
''' tests build forms in process through Run and check their icons, image size and help text.
''' </summary>
Public Class StartTests
    Friend Shared ReadOnly Program As String = GetType(BRIMENEX.Form1).Assembly.Location

    ''' <summary>Starts a program as a user would: mono, MONO_IOMAP=all.</summary>
    Friend Shared Function Start(ByVal exe As String, Optional ByVal argument As String = "") As Process
        ' The path and the argument are each wrapped in quotes so that spaces survive, and an
        ' empty argument adds nothing to the command line.
        Dim info As New ProcessStartInfo("mono", """" & exe & """" & If(argument = "", "", " """ & argument & """")) With {.UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(info)
    End Function

    ''' <summary>Polls until done() holds or time is up.</summary>
    Friend Shared Function Until(ByVal done As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim clock = Stopwatch.StartNew()
        ' An IOException from done, such as one from a file still being written, counts as not
        ' yet; with a 200 ms pause, a 60-second limit gives roughly 300 checks.
        While clock.Elapsed.TotalSeconds < seconds
            Try
                If done() Then Return True
            Catch ex As IOException
            End Try
            Threading.Thread.Sleep(200)
        End While
        Return False
    End Function

    ''' <summary>Presses Enter on the started program's windows (its MsgBox or InputBox), as a user would.</summary>
    Private Shared Sub PressEnter()
        ' %@ sends Return to every window whose name matches BRIMENEX, and stderr is redirected
        ' and never read, so a search with no match prints nothing.
        Using xdotool = Process.Start(New ProcessStartInfo("xdotool", "search --name BRIMENEX key --window %@ Return") With {.UseShellExecute = False, .RedirectStandardError = True})
            xdotool.WaitForExit()
        End Using
    End Sub

    <Fact>
    Public Sub Main_window_is_made_and_loaded_from_the_real_resources()
        Run(Sub()
                Dim main = New BRIMENEX.Form1()
                main.Show()
                Assert.True(main.Visible)
                Assert.NotNull(main.Icon)
                Assert.Equal(New Drawing.Size(95, 95), New BRIMENEX.Frmsyrc().BackgroundImage.Size)
                Assert.NotNull(New BRIMENEX.Thsecry().Icon)
            End Sub)
    End Sub

    <Fact>
    Public Sub Started_with_a_yas_the_program_extracts_it_beside_the_file()
        Dim folder = CompressTests.SampleFolder()
        Dim expected = Tree(folder)
        Dim yas As String = Nothing
        Run(Sub() yas = CompressTests.Compress(BRIMENEX.My.MyProject.Forms.arjForm1, folder))
        Dim target = Path.Combine(folder, Path.GetFileNameWithoutExtension(yas))
        Using started = Start(Program, yas)
            Dim extracted = Until(Function() SameTree(expected, target), 60)
            started.Kill()
            Assert.True(extracted)
        End Using
        AssertSameTree(expected, target)
    End Sub

    <Fact>
    Public Sub Started_with_a_yaz_the_program_refuses_without_rights()
        Dim folder = NewFolder()
        File.WriteAllText(Path.Combine(folder, "a.txt"), "secret")
        Run(Sub() EncryptTests.Encrypt(folder, ""))
        Directory.Delete(folder, True) ' decrypting would make this folder again
        Using started = Start(Program, folder & ".yaz")
            ' Each round presses Enter and then gives the process 500 ms to exit, so a message
            ' that appears late is still answered.
            Dim ended = Until(Function()
                                  PressEnter()
                                  Return started.WaitForExit(500)
                              End Function, 60)
            If Not ended Then started.Kill()
            Assert.True(ended, "the start did not end once its message was answered")
        End Using
        Assert.False(Directory.Exists(folder))
    End Sub

    <Fact>
    Public Sub Help_details_show_the_shipped_help_file()
        Run(Sub()
                Dim help = New BRIMENEX.HelpForm()
                help.Show()
                help.Button2.PerformClick()
                Assert.Contains("详细帮助", help.TextBox1.Text)
                Assert.Contains("自解压缩", help.TextBox1.Text)
            End Sub)
    End Sub
End Class
