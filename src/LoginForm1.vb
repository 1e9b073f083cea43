Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

''' <summary>
''' Panel1 holds the folder controls and appears only when the login check at OK returns True; a
''' wrong password leaves it hidden and the form open.
''' </summary>
Public Class LoginForm1
    '登录后，依赖帐户对文件夹加锁、解锁
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If denglumimaYZ(PasswordTextBox.Text.Trim) Then
            Panel1.Visible = True
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Whether the form closes through Cancel or its window, disposal brings Form1 back.
    ''' </summary>
    Private Sub LoginForm1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Form1.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim filedialog1 As New OpenFileDialog   '以所选文件所在的文件夹为准
        filedialog1.Filter = "*文件|*.*"
        If filedialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = Path.GetDirectoryName(filedialog1.FileName)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        suozhU(True)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        suozhU(False)
    End Sub

    '锁住：文件夹的访问规则中加入对当前帐户拒绝全部权限（文件与子文件夹继承）；解锁：去掉这条规则
    Private Sub suozhU(ByVal suozhubL As Boolean)
        Dim MyDirName As String = TextBox1.Text.Trim
        ' The folder is checked first, so a missing folder gives only this message and never
        ' reaches the access-rule calls.
        If Not Directory.Exists(MyDirName) Then
            MessageBox.Show(MyDirName & "目录不存在！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            ' The rule names the current Windows account, denies FullControl, and is inherited by
            ' files and subfolders. Unlocking builds an identical rule, so RemoveAccessRule finds
            ' the entry that locking added: same identity, rights, flags and Deny type.
            Dim guizE As New FileSystemAccessRule(WindowsIdentity.GetCurrent().Name, FileSystemRights.FullControl, _
                InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Deny)
            Dim anquaN As DirectorySecurity = Directory.GetAccessControl(MyDirName)
            If suozhubL Then
                anquaN.AddAccessRule(guizE)
            Else
                anquaN.RemoveAccessRule(guizE)
            End If
            ' The edited rule set has no effect on the folder until it is written back here.
            Directory.SetAccessControl(MyDirName, anquaN)
            MessageBox.Show(MyDirName & IIf(suozhubL, "已锁住！", "已解锁！"), "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
