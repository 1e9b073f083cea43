Imports System.Drawing.Drawing2D
Friend Class Frmsyrc
    ''' <summary>
    ''' Whenever this window is disposed, the help window is shown again.
    ''' </summary>
    Private Sub Frmsyrc_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        HelpForm.Show()
    End Sub

    Private Sub Frmsyrc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        HelpForm.Show()
        Me.Close()
    End Sub
    Private Sub Frmsyrc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cgp As New GraphicsPath
        cgp.AddEllipse(0, 0, 95, 95)
        ' The ellipse matches the 95x95 client size, so only the round background stays visible
        ' and clickable. The form has no border, so there is no title bar to drag it by.
        Me.Region = New Region(cgp)  '实现不规则窗体
    End Sub
    '窗口是自定义样式的，定时没有按钮，当然也没有了控制菜单，（用鼠标右键在任务栏上所得到的那个菜单） 所以，移动窗体不能采用标题栏拖动的方法。获得的方法是通过直接获取鼠标位置，
    Private lastY, lastX As Single
    ''' <summary>
    ''' The form moves by the pointer's offset from the point where the drag started. That point is
    ''' saved only while no button is held: as the form follows the pointer, the pointer stays at
    ''' that point in the form.
    ''' </summary>
    Private Sub Frmsyrc_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim x, y As Single
        x = e.X - lastX
        y = e.Y - lastY
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Me.Left = Me.Left + x
                Me.Top = Me.Top + y
            Case Else
                lastX = e.X
                lastY = e.Y
        End Select
    End Sub
#Region "颜色有明暗变化"
    ''' <summary>
    ''' Hide rather than Close keeps this instance alive so it can be shown again.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
        torvotiaForm1.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' The colour flips on every move event, so the label alternates while the pointer passes over
    ''' it.
    ''' </summary>
    Private Sub Label2_MouseMove1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        If Label2.ForeColor = Color.Blue Then
            Label2.ForeColor = Color.AliceBlue
        Else
            Label2.ForeColor = Color.Blue
        End If

    End Sub
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        torvotiaForm3.Show()
        Me.Hide()
    End Sub

    Private Sub Label1_MouseMove1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        If Label1.ForeColor = Color.Blue Then
            Label1.ForeColor = Color.Black
        Else
            Label1.ForeColor = Color.Blue
        End If
    End Sub
#End Region
End Class
