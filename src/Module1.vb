Imports Microsoft.Win32

Module Module1
    '主程序变量
    Friend ToingzhibL As Boolean '定时后是否已经打开程序标志
    Friend TongguanbL As Boolean '是否和关方通管中的标志
    Friend DaohquanxbL As Boolean '是否和关方通管中（超级密码采用的是通管密码）中的标志
    Friend Const HHF As String = vbLf & vbCr '回车
    Friend DenglumimA As String '密码A ,登录密码
    Friend ymimayasbL As Boolean '判断密码A 有压缩过的密码是否为真
    Friend ymimajiamibL As Boolean '判断密码B 有过的密码是否为真
    Friend TouyquanxbL As Boolean '是否在线使用头肩头盔权限
    Friend yasmimDU As String '压缩密码
    Friend qdswitcH As String
    Friend qidongwjM As String
    ''' <summary>
    ''' Reads or replaces the string value Thyas300open under HKCU\Software\MyRegThyas300. A
    ''' non-empty argument is written and returned, and an empty one returns what is stored. When
    ''' the subkey does not exist yet, it is created and the argument is written as is, even if it
    ''' is empty. Opening the Software key sits outside the Try, so a failure there reaches the
    ''' caller.
    ''' </summary>
    Friend Function lujingmC(ByVal savevalue As String) As String
        Dim delkyB As RegistryKey
        Dim Appbitkey As RegistryKey
        Dim str As String
        lujingmC = ""
        Appbitkey = Registry.CurrentUser.OpenSubKey("Software", True)
        '打开或创建子项目
        delkyB = Appbitkey.OpenSubKey("MyRegThyas300", True)
        ' First-run branch: the handle returned by CreateSubKey is closed at once, so the subkey
        ' is reopened writable, and both keys are closed before returning.
        If delkyB Is Nothing Then
            Appbitkey.CreateSubKey("MyRegThyas300").Close()
            delkyB = Appbitkey.OpenSubKey("MyRegThyas300", True)
            delkyB.SetValue("Thyas300open", savevalue, RegistryValueKind.String)
            delkyB.Close()
            Appbitkey.Close()
            Return savevalue

        Else
            Try
                '保存命令路径名称a
                Dim obj As Object = delkyB.GetValue("Thyas300open")
                str = obj
                If savevalue <> "" Then
                    delkyB.SetValue("Thyas300open", savevalue, RegistryValueKind.String)
                    lujingmC = savevalue
                    Return savevalue
                Else
                    lujingmC = str
                    Return str
                End If
            Catch ex As Exception
                ' On any failure the argument is still written and a notice is shown. The function
                ' then falls through and returns the empty default.
                delkyB.SetValue("Thyas300open", savevalue, RegistryValueKind.String)
                MessageBox.Show("您尚未创建数据！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                delkyB.Close()
                Appbitkey.Close()
            End Try
        End If
        Return lujingmC
    End Function
    ''' <summary>
    ''' Follows the same read-or-replace pattern as lujingmC on the value Thyas300mima, which
    ''' denglumimaYZ compares against the entered password.
    ''' </summary>
    Friend Function mimasavE(ByVal savevalue As String) As String
        Dim delkyB As RegistryKey
        Dim Appbitkey As RegistryKey
        Dim str As String
        mimasavE = ""
        Appbitkey = Registry.CurrentUser.OpenSubKey("Software", True)
        '打开或创建子项目
        delkyB = Appbitkey.OpenSubKey("MyRegThyas300", True)
        If delkyB Is Nothing Then
            Appbitkey.CreateSubKey("MyRegThyas300").Close()
            delkyB = Appbitkey.OpenSubKey("MyRegThyas300", True)
            ' A blank or whitespace argument is replaced by "666666" only when the subkey is first
            ' created. In the existing-key branch the comparison has no Trim, so a whitespace-only
            ' argument is stored unchanged.
            If savevalue.Trim = "" Then savevalue = "666666"
            delkyB.SetValue("Thyas300mima", savevalue, RegistryValueKind.String)
            delkyB.Close()
            Appbitkey.Close()
            Return savevalue

        Else
            Try
                '保存命令路径名称(保存密码数值)
                Dim obj As Object = delkyB.GetValue("Thyas300mima")
                str = obj
                If savevalue <> "" Then
                    delkyB.SetValue("Thyas300mima", savevalue, RegistryValueKind.String)
                    mimasavE = savevalue

                    Return savevalue
                Else
                    mimasavE = str

                    Return str
                End If
            Catch ex As Exception
                ' Unlike lujingmC, this failure path writes nothing: it shows a notice and returns
                ' the empty default.
                MessageBox.Show("您尚未创建密码数据！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                delkyB.Close()
                Appbitkey.Close()
            End Try

        End If
        Return mimasavE
    End Function

    Friend Function denglumimaYZ(ByVal mima As String) As Boolean '登录密码验证，正确时记入 DenglumimA
        ' And does not short-circuit, so mimasavE("") runs even for an empty entry. On a first run
        ' that creates the key holding "666666", and entering "666666" then logs in. An empty
        ' entry is rejected.
        If mima <> "" And mima = mimasavE("") Then
            DenglumimA = mima
            Return True
        End If
        MsgBox("登录密码不正确!")
        Return False
    End Function

    ''' <summary>
    ''' Returns the counter stored in HKCU\Software\MyRegTuhangyas301 without changing it;
    ''' jlThyascishuTK is the incrementing counterpart. When both flags are true it returns 0
    ''' without touching the registry.
    ''' </summary>
    Friend Function ThyascishuTK() As Integer
        Dim delkyB As RegistryKey
        Dim Appbitkey As RegistryKey
        Dim tshu As Integer
        If TongguanbL And DaohquanxbL Then '是超级用户
            Return 0
        Else
            tshu = 0
            Appbitkey = Registry.CurrentUser.OpenSubKey("Software", True)
            '打开或创建子项目
            delkyB = Appbitkey.OpenSubKey("MyRegTuhangyas301", True)
            ' A missing subkey is created with the counter at 0, so the first read returns 0.
            If delkyB Is Nothing Then
                Appbitkey.CreateSubKey("MyRegTuhangyas301")
                delkyB = Appbitkey.OpenSubKey("MyRegTuhangyas301", True)
                delkyB.SetValue("Tuhangyas301", 0)
                Return tshu
            Else
                Try
                    ' A missing or non-numeric value makes ToString or Parse throw, and the Catch
                    ' turns that into 0.
                    Dim obj As Object = delkyB.GetValue("Tuhangyas301")
                    tshu = Integer.Parse(obj.ToString)
                    Return tshu
                Catch ex As Exception
                    tshu = 0
                    Return tshu
                End Try
            End If
        End If
    End Function
    ''' <summary>
    ''' Increments the same counter and returns the new value: a stored 4 is written back as 5 and 5
    ''' is returned. A missing subkey starts the counter at 1.
    ''' </summary>
    Friend Function jlThyascishuTK() As Integer
        Dim delkyB As RegistryKey
        Dim Appbitkey As RegistryKey
        Dim tshu As Integer
        If TongguanbL And DaohquanxbL Then '是超级用户
            Return 0
        Else
            Appbitkey = Registry.CurrentUser.OpenSubKey("Software", True)
            '打开或创建子项目
            delkyB = Appbitkey.OpenSubKey("MyRegTuhangyas301", True)
            If delkyB Is Nothing Then
                Appbitkey.CreateSubKey("MyRegTuhangyas301")
                delkyB = Appbitkey.OpenSubKey("MyRegTuhangyas301", True)
                delkyB.SetValue("Tuhangyas301", 1)
                Return 1
            Else
                Try
                    Dim obj As Object = delkyB.GetValue("Tuhangyas301")
                    tshu = Integer.Parse(obj.ToString) + 1
                    delkyB.SetValue("Tuhangyas301", tshu)
                    Return tshu
                Catch ex As Exception
                    ' After resetting the counter to 1, this path leaves the Try without a Return,
                    ' so the caller receives the Integer default 0.
                    delkyB.SetValue("Tuhangyas301", 1)
                End Try
            End If

        End If

    End Function

    ''' <summary>
    ''' Reads a second, independent counter in MyRegTuhangyas302, with the same rules as
    ''' ThyascishuTK.
    ''' </summary>
    Friend Function Thyascishujm() As Integer
        Dim delkyB As RegistryKey
        Dim Appbitkey As RegistryKey
        Dim tshu As Integer
        If TongguanbL And DaohquanxbL Then '是超级用户
            Return 0
        Else
            tshu = 0
            Appbitkey = Registry.CurrentUser.OpenSubKey("Software", True)
            '打开或创建子项目
            delkyB = Appbitkey.OpenSubKey("MyRegTuhangyas302", True)
            If delkyB Is Nothing Then
                Appbitkey.CreateSubKey("MyRegTuhangyas302")
                delkyB = Appbitkey.OpenSubKey("MyRegTuhangyas302", True)
                delkyB.SetValue("Tuhangyas302", 0)
                Return tshu
            Else
                Try
                    Dim obj As Object = delkyB.GetValue("Tuhangyas302")
                    tshu = Integer.Parse(obj.ToString)
                    Return tshu
                Catch ex As Exception
                    tshu = 0
                    Return tshu
                End Try
            End If
        End If
    End Function
    ''' <summary>
    ''' Incrementing counterpart for the MyRegTuhangyas302 counter, following the same steps as
    ''' jlThyascishuTK.
    ''' </summary>
    Friend Function jlThyascishujm() As Integer
        Dim delkyB As RegistryKey
        Dim Appbitkey As RegistryKey
        Dim tshu As Integer
        If TongguanbL And DaohquanxbL Then '是超级用户
            Return 0
        Else
            Appbitkey = Registry.CurrentUser.OpenSubKey("Software", True)
            '打开或创建子项目
            delkyB = Appbitkey.OpenSubKey("MyRegTuhangyas302", True)
            If delkyB Is Nothing Then
                Appbitkey.CreateSubKey("MyRegTuhangyas302")
                delkyB = Appbitkey.OpenSubKey("MyRegTuhangyas302", True)
                delkyB.SetValue("Tuhangyas302", 1)
                Return 1
            Else
                Try
                    Dim obj As Object = delkyB.GetValue("Tuhangyas302")
                    tshu = Integer.Parse(obj.ToString) + 1
                    delkyB.SetValue("Tuhangyas302", tshu)
                    Return tshu
                Catch ex As Exception
                    ' Here an unreadable value resets the counter to 100 rather than 1, and the
                    ' function again returns 0.
                    delkyB.SetValue("Tuhangyas302", 100)
                End Try
            End If
        End If
    End Function

End Module
