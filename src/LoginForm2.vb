''' <summary>
''' After the shared login check passes, opens Thsecry and hides this form; Cancel shows Form1 again
''' and closes this one.
''' </summary>
Public Class LoginForm2
    '登录后进入透明加密（Thsecry）
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If denglumimaYZ(PasswordTextBox.Text.Trim) Then
            Thsecry.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Form1.Show()
        Me.Close()
    End Sub
End Class
