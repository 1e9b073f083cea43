<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zjysForm1
    Inherits BRIMENEX.arjForm1

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Button9
        '
        Me.Button9.Text = "自解压缩"
        '
        'zjysForm1
        '
        Me.Name = "zjysForm1"
        Me.Text = "自解压缩"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
