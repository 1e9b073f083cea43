''' <summary>
''' Builds a self-extracting package through zjysForm1 and checks it from end to end. The package
''' must be the program's own bytes, then appended data, then a four-byte length. Started under
''' Mono, it must recreate the sample folder beside itself. Another test checks that zjysForm1 keeps
''' arjForm1's client size and the bounds of Button9 and Button2. A third checks that the bare
''' program gives an empty string from zjysbaoqU and leaves no .yas. Each form test runs inside Run,
''' so dialogs are answered and messages are recorded.
''' </summary>
Public Class SelfExtractTests
    <Fact>
    Public Sub Package_made_by_zjysForm1_extracts_itself_when_started()
        Dim folder = CompressTests.SampleFolder()
        Dim expected = Tree(folder)
        Dim exe As String = Nothing
        Run(Sub()
                Dim form = BRIMENEX.My.MyProject.Forms.zjysForm1
                Assert.Equal("自解压缩", form.Button9.Text)
                exe = Path.ChangeExtension(CompressTests.Compress(form, folder), ".exe")
                Assert.Matches("^自解压缩文件 .*root_y.exe 顺利完成！$", Messages.Last())
            End Sub)
        Assert.False(File.Exists(Path.ChangeExtension(exe, ".yas")))
        Dim program = File.ReadAllBytes(StartTests.Program)
        Dim package = File.ReadAllBytes(exe)
        Assert.Equal(program, package.Take(program.Length))
        ' The trailer counts the appended bytes: a 100-byte program inside a 1104-byte package
        ' must end with the value 1000.
        Assert.Equal(package.Length - program.Length - 4, BitConverter.ToInt32(package, package.Length - 4))
        Dim target = Path.Combine(folder, Path.GetFileNameWithoutExtension(exe))
        Using started = StartTests.Start(exe)
            Dim extracted = StartTests.Until(Function() SameTree(expected, target), 60)
            started.Kill()
            Assert.True(extracted)
        End Using
        AssertSameTree(expected, target)
    End Sub

    <Fact>
    Public Sub Package_window_shows_arjForm1_layout_with_its_buttons_inside()
        Run(Sub()
                Dim compress = BRIMENEX.My.MyProject.Forms.arjForm1
                Dim package = BRIMENEX.My.MyProject.Forms.zjysForm1
                compress.Show()
                package.Show()
                Assert.Equal(compress.ClientSize, package.ClientSize)
                For Each button In {"Button9", "Button2"}
                    Assert.Equal(compress.Controls(button).Bounds, package.Controls(button).Bounds)
                    Assert.True(package.ClientRectangle.Contains(package.Controls(button).Bounds), button)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Program_with_nothing_appended_is_no_package()
        Assert.Equal("", BRIMENEX.zjysForm1.zjysbaoqU(StartTests.Program))
        Assert.False(File.Exists(Path.ChangeExtension(StartTests.Program, ".yas")))
    End Sub
End Class
