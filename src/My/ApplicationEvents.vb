Namespace My
    Partial Friend Class MyApplication
        '启动：双击的 .yas/.yaz 文件名，或本程序尾部附带的自解压缩包，交给 Form1.qdsdkaI 处理
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' A command-line argument, such as a double-clicked file, takes precedence. Otherwise
            ' the running exe is probed for an attached archive, which yields an empty string when
            ' there is none.
            If e.CommandLine.Count > 0 Then
                qidongwjM = e.CommandLine(0)
            Else
                qidongwjM = zjysForm1.zjysbaoqU(System.Reflection.Assembly.GetExecutingAssembly().Location)
            End If
        End Sub
    End Class
End Namespace
