Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test body on its own STA thread, so My.Forms gives it fresh default forms, and answers
''' every modal MessageBox, InputBox and file dialog from a timer on that thread, so no test waits
''' on one: a message is recorded and closed, an InputBox or a file dialog takes the next answer (Nothing cancels a file dialog).
''' </summary>
Friend Module Ui
    Friend Messages As New List(Of String)
    Friend Answers As New Queue(Of String)

    Friend Sub Run(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Messages.Clear()
        Answers.Clear()
        BRIMENEX.qidongwjM = ""
        Dim thread As New Thread(
            Sub()
                Dim timer As New Windows.Forms.Timer With {.Interval = 20}
                AddHandler timer.Tick, AddressOf Answer
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                End Try
                timer.Stop()
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True ' a thread left hanging after a timed-out test does not keep the runner alive
        thread.Start()
        Assert.True(thread.Join(120000), "UI thread timed out")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
            Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim fileName = Controls(dialog).OfType(Of ComboBox)().FirstOrDefault(
                Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(dialog)))
                dialog.DialogResult = DialogResult.OK
            ElseIf fileName IsNot Nothing Then
                Dim answer = Answers.Dequeue()
                If answer Is Nothing Then
                    CType(dialog.CancelButton, Button).PerformClick()
                Else
                    fileName.Text = answer
                    CType(dialog.AcceptButton, Button).PerformClick()
                End If
            Else
                dialog.Controls.OfType(Of TextBox)().Single().Text = Answers.Dequeue()
                dialog.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Private Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ''' <summary>Calls a private member of the program's own code.</summary>
    Friend Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Friend Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "brimenex-" & Guid.NewGuid().ToString("N"), "root")
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Every file below a folder, as relative path and bytes.</summary>
    Friend Function Tree(ByVal folder As String) As Dictionary(Of String, Byte())
        Return Directory.GetFiles(folder, "*", SearchOption.AllDirectories).ToDictionary(
            Function(f) f.Substring(folder.Length), Function(f) File.ReadAllBytes(f))
    End Function

    Friend Function SameTree(ByVal expected As Dictionary(Of String, Byte()), ByVal folder As String) As Boolean
        If Not Directory.Exists(folder) Then Return False
        Dim actual = Tree(folder)
        Return actual.Count = expected.Count AndAlso expected.All(Function(f) actual.ContainsKey(f.Key) AndAlso actual(f.Key).SequenceEqual(f.Value))
    End Function

    Friend Sub AssertSameTree(ByVal expected As Dictionary(Of String, Byte()), ByVal folder As String)
        Dim actual = Tree(folder)
        Assert.Equal(expected.Keys.OrderBy(Function(k) k), actual.Keys.OrderBy(Function(k) k))
        For Each name In expected.Keys
            Assert.Equal(expected(name), actual(name))
        Next
    End Sub
End Module
