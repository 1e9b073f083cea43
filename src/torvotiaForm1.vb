''' <summary>
''' Fills TextBox1 with JiQiMa when loading and, when disposed, shows and then closes Frmsyrc; the
''' form itself sets no rights flag.
''' </summary>
Public Class torvotiaForm1
    '充值（购买的替身：程序内不付款）：显示本机识别码（JiQiMa），用户据此向软件商购买本机专用的认购凭证；本窗口不授予任何权限
    Private Sub torvotiaForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = JiQiMa
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub torvotiaForm1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        My.Forms.Frmsyrc.Show()
        My.Forms.Frmsyrc.Close()
    End Sub
End Class
