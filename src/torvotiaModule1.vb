Imports System.IO
Imports Microsoft.Win32
Imports System.Management

Module torvotiaModule1
    ''' <summary>
    ''' The VBFixedString widths in these structures fix each string's width when a record is
    ''' written or read with FilePut/FileGet, so changing a width shifts every later field in the
    ''' stored layout.
    ''' </summary>
    Structure SU256
        Dim ID As Short
        Dim Tou1() As Byte
        Dim Tou2() As Byte
        Dim Tou3() As Byte
        Dim Sti() As Byte
    End Structure
    Structure Sti256
        Dim ID As Short
        Dim Tou1 As Double
        Dim Tou2 As Double
        Dim Tou3 As Double
        <VBFixedString(50)> _
        Dim Str1 As String
        <VBFixedString(50)> _
        Dim Str2 As String
        <VBFixedString(50)> _
        Dim Str3 As String
        <VBFixedString(80)> _
        Dim Str4 As String
    End Structure
    Structure Yashu
        Dim Bb As Byte
        Dim Ss As String
    End Structure
    ''' <summary>
    ''' Yashu12 and Yashu32 hold exactly 12 and 32 separate byte fields instead of an array, so each
    ''' one has a fixed size when used as a binary record.
    ''' </summary>
    Structure Yashu12
        Dim char1 As Byte
        Dim char2 As Byte
        Dim char3 As Byte
        Dim char4 As Byte
        Dim char5 As Byte
        Dim char6 As Byte
        Dim char7 As Byte
        Dim char8 As Byte
        Dim char9 As Byte
        Dim char10 As Byte
        Dim char11 As Byte
        Dim char12 As Byte
    End Structure
    Structure Yashu32
        Dim char1 As Byte
        Dim char2 As Byte
        Dim char3 As Byte
        Dim char4 As Byte
        Dim char5 As Byte
        Dim char6 As Byte
        Dim char7 As Byte
        Dim char8 As Byte
        Dim char9 As Byte
        Dim char10 As Byte
        Dim char11 As Byte
        Dim char12 As Byte
        Dim char13 As Byte
        Dim char14 As Byte
        Dim char15 As Byte
        Dim char16 As Byte
        Dim char17 As Byte
        Dim char18 As Byte
        Dim char19 As Byte
        Dim char20 As Byte
        Dim char21 As Byte
        Dim char22 As Byte
        Dim char23 As Byte
        Dim char24 As Byte
        Dim char25 As Byte
        Dim char26 As Byte
        Dim char27 As Byte
        Dim char28 As Byte
        Dim char29 As Byte
        Dim char30 As Byte
        Dim char31 As Byte
        Dim char32 As Byte
    End Structure
    ''' <summary>
    ''' Strlujing and Strmc are padded or truncated to 256 and 128 characters in binary records,
    ''' while the two Integer fields after them keep fixed offsets.
    ''' </summary>
    Structure Yastou
        Dim ID As Integer
        <VBFixedString(256)> _
        Dim Strlujing As String
        <VBFixedString(128)> _
        Dim Strmc As String
        Dim Strchangdu As Integer '加密用
        Dim Strchangdub As Integer '加密用
    End Structure
    ''' <summary>
    ''' Unlike the other records, Bte is a dynamic array, so its length travels with the data rather
    ''' than being fixed by the structure.
    ''' </summary>
    Structure zj1024
        Dim ID As Integer
        Dim Sbie As Integer
        Dim Bte() As Byte
    End Structure
    Friend JIQISBIE As String '当前机器码识别变量
    Friend Jiazhi As Integer '临时变量
    Friend Jdfs As Boolean ' 决定是在注册表中写入权限信息，还是在程序路径中写入权限信息
    Friend Const YK As Integer = 1024 '1K常数
    Friend Const torvotiaYq As Integer = 1000 '验证程序的按钮控制许可数字
    Friend Const torvotiaYB As Integer = 256 '注册文件头部常数
    Friend Const YESSW As Integer = 12345 '判断文件是否已加密常数
    Friend Const Suzia As Integer = 1 'USB设置用
    Friend Const Suzib As Integer = 2 'USB设置用
    Friend Const Suzic As Integer = 3 'USB设置用
    Friend Const Suziz As Integer = 26 'IC复制设置用
    Friend Const Suzifd As Integer = 64 'IC随机文件特征设置用
    Friend Const Suzicef As Integer = 256 'IC复制时优化文件加密设置用
    Friend Const SW_SHOWNORMAL As Integer = 1
    Friend Const vbNormalFocus As Integer = 1
    Friend NoCpu As String 'CPU ID
    Friend Const Mwchang As Integer = &HB00 '密码块常数
    Friend Const MwchangB As Integer = &HB18 '密码块常数
    Friend Const Mwa32 As String = "版权所有盗版必究" '32位密码
    Friend Const Mwa16 As String = "凸颃溘丌" '16位密码
    Friend Const Mwa8 As String = "凸颃朊牮" '8位密码

    ''' <summary>
    ''' wA and Awz are equal. Awz is the exact key file length that PC_Zenlarix_Tongguan checks for.
    ''' </summary>
    Friend Const wA As Integer = &H14B00
    Friend Const Awz As Integer = &H14B00
    Friend Const Aw As Integer = &H14001 '81921

    Friend Strcvbyte() As Byte '注册文件内容
    Friend HXbyte() As Byte '重新写入磁盘文件内容
    Friend duA256() As Byte, duB256() As Byte  '32字节内容
    ''' <summary>
    ''' PC_Zenlarix_Tongguan sets this to 10 before checking the key file and only grants rights if
    ''' it is 0 afterwards, so something called in between must clear it.
    ''' </summary>
    Friend cuolN As Integer
    Friend cuolNY As Integer 'main中用的密码数字
    Friend NoCpan As Integer
    Friend IDZS As Integer
    Friend myFilenamY As String '注册文件名称全局变量
    Friend myFilenamY2 As String '注册文件名称全局变量,修改同一文件
    Friend JiQiMa As String '每一个计算机唯一的识别码
    Friend XzwjmC As String '密钥文件名

    ''' <summary>
    ''' Converts the integer part of a numeric string into uppercase Chinese currency wording ending
    ''' in 圆整, building the result from the last digit towards the first. Only the first 13 integer
    ''' digits are handled; higher positions fall into Case Else and are dropped.
    ''' </summary>
    Function daxie(ByVal lsstrzhi As String) As String
        ' With On Error Resume Next, a character that cannot be converted to a Byte skips the
        ' failing statement instead of aborting, so malformed input yields partial wording rather
        ' than an exception.
        On Error Resume Next
        Dim Shzi() As Byte
        Dim Changdu As Integer
        Dim i As Integer
        Dim lsstr As String
        lsstr = lsstrzhi.Trim
        ' Splitting on "." and keeping element 0 discards any decimal part, so "1005.5" is handled
        ' as "1005".
        Dim ll As String() = lsstr.Split(".")
        lsstr = ll(0)
        Changdu = Len(lsstr)
        ReDim Shzi(Changdu)
        ReDim ll(Changdu)
        i = 0
        ' Shzi ends up holding digits from least to most significant. For "1005", Shzi(0)=5,
        ' Shzi(1)=0, Shzi(2)=0 and Shzi(3)=1.
        Shzi(i) = Right(lsstr, 1)
        While (i < Changdu - 1)
            i = i + 1
            Shzi(i) = Mid(lsstr, Changdu - i, 1)
        End While
        ' Trace for "1005": i=0 gives 伍圆整, i=1 (zero ten) prefixes 零 to give 零伍圆整, i=2 (zero
        ' hundred) is skipped because the text already starts with 零, and i=3 gives 壹仟零伍圆整.
        For i = 0 To Changdu - 1
            Select Case i
                Case 0
                    ll(i) = daxiezi(Shzi(i)) + "圆整"
                    ' A zero units digit leaves just 圆整, which the next three cases use to detect
                    ' that nothing non-zero has been written yet. For "100", the tens step is
                    ' skipped and the result is 壹佰圆整.
                    If ll(i) = "零圆整" Then
                        lsstr = "圆整"
                        Continue For
                    End If
                    lsstr = ll(i)
                    Continue For
                Case 1
                    ll(i) = daxiezi(Shzi(i)) + "拾"
                    If ll(i) = "零拾" Then
                        If lsstr = "圆整" Then
                            Continue For
                        End If
                        lsstr = "零" + lsstr
                        Continue For
                    End If
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 2
                    ll(i) = daxiezi(Shzi(i)) + "佰"
                    If ll(i) = "零佰" Then
                        If lsstr = "圆整" Then
                            Continue For
                        End If
                        ' Checking for a leading 零 collapses runs of zero digits into a single 零.
                        If Left(lsstr, 1) = "零" Then
                            Continue For
                        Else
                            lsstr = "零" + lsstr
                        End If
                        Continue For
                    End If
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 3
                    ll(i) = daxiezi(Shzi(i)) + "仟"
                    If ll(i) = "零仟" Then
                        If lsstr = "圆整" Then
                            Continue For
                        End If
                        If Left(lsstr, 1) = "零" Then
                            Continue For
                        Else
                            lsstr = "零" + lsstr
                        End If
                        Continue For
                    End If
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 4
                    ll(i) = daxiezi(Shzi(i)) + "万"
                    ' The 万 marker is written even when this digit is zero, because it separates
                    ' the upper group from the lower four digits. Cases 5–7 then test for a
                    ' leading 万 so that zeros directly above it add no 零.
                    If ll(i) = "零万" Then
                        lsstr = "万" + lsstr
                        Continue For
                    End If
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 5
                    ll(i) = daxiezi(Shzi(i)) + "拾"
                    If ll(i) = "零拾" Then
                        If Left(lsstr, 1) = "万" Then
                            Continue For
                        End If
                        lsstr = "零" + lsstr
                        Continue For
                    End If
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 6
                    ll(i) = daxiezi(Shzi(i)) + "佰"
                    If ll(i) = "零佰" Then
                        If Left(lsstr, 1) = "万" Then
                            Continue For
                        End If
                        If Left(lsstr, 1) = "零" Then
                            Continue For
                        End If
                        lsstr = "零" + lsstr
                        Continue For
                    End If
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 7
                    ll(i) = daxiezi(Shzi(i)) + "仟"
                    If ll(i) = "零仟" Then
                        If Left(lsstr, 1) = "万" Then
                            Continue For
                        End If
                        If Left(lsstr, 1) = "零" Then
                            Continue For
                        End If
                        lsstr = "零" + lsstr
                        Continue For
                    End If
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 8
                    ll(i) = daxiezi(Shzi(i)) + "亿"
                    ' When the leading character is 万, the digits in positions 5–7 were all zero,
                    ' so a 零 is placed between 亿 and 万 to keep the gap in the wording.
                    If ll(i) = "零亿" Then
                        If Left(lsstr, 1) = "万" Then
                            lsstr = "亿零" + lsstr
                        Else
                            lsstr = "亿" + lsstr
                        End If
                        Continue For
                    End If
                    If Left(lsstr, 1) = "万" Then
                        lsstr = ll(i) + "零" + lsstr
                    Else
                        lsstr = ll(i) + lsstr
                    End If
                    Continue For
                Case 9
                    ' Positions 9–12 always prepend the digit and its unit, with no zero
                    ' collapsing, so zeros there produce forms such as 零拾.
                    ll(i) = daxiezi(Shzi(i)) + "拾"
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 10
                    ll(i) = daxiezi(Shzi(i)) + "佰"
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 11
                    ll(i) = daxiezi(Shzi(i)) + "仟"
                    lsstr = ll(i) + lsstr
                    Continue For
                Case 12
                    ll(i) = daxiezi(Shzi(i)) + "万"
                    lsstr = ll(i) + lsstr
                    Continue For
                Case Else
                    Continue For
            End Select
        Next i
        daxie = lsstr
    End Function
    ''' <summary>
    ''' Maps a single digit value to its uppercase Chinese numeral. Any value above 9 also returns
    ''' the numeral for 9.
    ''' </summary>
    Private Function daxiezi(ByVal ib As Byte) As String
        Select Case ib
            Case 0
                daxiezi = "零"
            Case 1
                daxiezi = "壹"
            Case 2
                daxiezi = "贰"
            Case 3
                daxiezi = "叁"
            Case 4
                daxiezi = "肆"
            Case 5
                daxiezi = "伍"
            Case 6
                daxiezi = "陆"
            Case 7
                daxiezi = "柒"
            Case 8
                daxiezi = "捌"
            Case 9
                daxiezi = "玖"
            Case Else
                daxiezi = "玖"
        End Select
    End Function


    ''' <summary>
    ''' Randomize reseeds from the system timer on every call. Int(&amp;HFF * Rnd()) truncates a
    ''' value in [0, 255), so the result lies between 0 and 254.
    ''' </summary>
    Friend Function CYZS() As Byte
        CYZS = 0
        Randomize()
        CYZS = Int(&HFF * Rnd())
    End Function
    ''' <summary>
    ''' Builds the machine code JiQiMa from a fixed prefix and pieces of the WMI Win32_Processor
    ''' ProcessorId. Any error jumps to L0 and returns, leaving JiQiMa and NoCpu as they were.
    ''' </summary>
    Friend Sub PC_Zenlarix_yas() '计算机识别码等
        On Error GoTo L0
        Dim ltlmn As Integer, changdu As Integer, moc As ManagementClass, WMI As ManagementObjectCollection
        Dim NoCdA As ManagementObject
        Dim keymima As Integer = 234567
        ltlmn = keymima
        NoCpan = 234567
        ' This takes the remainder of keymima divided by 98 through the fractional part. 234567 /
        ' 98 = 2393.54…, 98 × 2393 = 234514, so ltlmn = 53, which is within 1..98, so changdu = 53
        ' and Hex gives "35".
        ltlmn = CInt(98 * (keymima / 98 - Int(keymima / 98)))
        If Math.Abs(ltlmn) > 0 And Math.Abs(ltlmn) <= 98 Then
            changdu = Math.Abs(ltlmn)
        Else
            changdu = &HBC
        End If
        moc = New ManagementClass("Win32_Processor")
        WMI = moc.GetInstances()
        ' If WMI returns several processors, each iteration overwrites NoCpu, so the last
        ' instance's ProcessorId is used.
        For Each NoCdA In WMI
            NoCpu = NoCdA.Properties("ProcessorId").Value.ToString
        Next
        Dim hexchar As String
        hexchar = Hex(changdu)
        ' Mid(NoCpu, 2, 6) takes characters 2–7 and Right takes the last 4, so with changdu = 53
        ' the code is "T35" + six ID characters + "Y" + four ID characters.
        JiQiMa = "T" + hexchar + Mid(NoCpu, 2, 6) + "Y" + Right(NoCpu, 4)

        Exit Sub
L0:
    End Sub
    ''' <summary>
    ''' Counts runs in HKCU\Software\MyRegZenlarixGISz under the value ZenlarixGISztkd. Each call
    ''' reads the stored number, adds one, writes it back and returns it, and the first call creates
    ''' the key and stores 1.
    ''' </summary>
    Friend Function ptbcishuTKd() As Integer '每次运行要执行的功能，

        Dim ptzize As Integer
        Dim key1subZ As Microsoft.Win32.RegistryKey
        Dim key2subZ As Microsoft.Win32.RegistryKey
        ' When both TongguanbL and DaohquanxbL are True, the counter is neither read nor
        ' incremented and 1 is returned.
        If TongguanbL And DaohquanxbL Then
            Return 1
        End If
        key2subZ = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
        key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
        If key1subZ Is Nothing Then
            key2subZ.CreateSubKey("MyRegZenlarixGISz")
            key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
            key1subZ.SetValue("ZenlarixGISztkd", 1)
            Return 1
        End If
        Try
            Dim keyvalue As Object
            keyvalue = key1subZ.GetValue("ZenlarixGISztkd")
            ' A missing or non-numeric value makes Integer.Parse throw, and the Catch then resets
            ' the stored value to 10.
            ptzize = Integer.Parse(keyvalue.ToString)
            ptzize = ptzize + 1
            key1subZ.SetValue("ZenlarixGISztkd", ptzize)
            Return ptzize
        Catch ex As Exception
            key1subZ.SetValue("ZenlarixGISztkd", 10)
        End Try

    End Function
    ''' <summary>
    ''' Same run counter as ptbcishuTKd but kept under the separate value ZenlarixGISztk, so the two
    ''' counts advance independently in the same key.
    ''' </summary>
    Friend Function ptbcishuTK() As Integer '每次运行要执行的功能，

        Dim ptzize As Integer
        Dim key1subZ As Microsoft.Win32.RegistryKey
        Dim key2subZ As Microsoft.Win32.RegistryKey
        If TongguanbL And DaohquanxbL Then
            Return 1
        End If
        key2subZ = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
        key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
        If key1subZ Is Nothing Then
            key2subZ.CreateSubKey("MyRegZenlarixGISz")
            key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
            key1subZ.SetValue("ZenlarixGISztk", 1)
            Return 1
        End If
        Try
            Dim keyvalue As Object
            keyvalue = key1subZ.GetValue("ZenlarixGISztk")
            ptzize = Integer.Parse(keyvalue.ToString)
            ptzize = ptzize + 1
            key1subZ.SetValue("ZenlarixGISztk", ptzize)
            Return ptzize
        Catch ex As Exception
            key1subZ.SetValue("ZenlarixGISztk", 10)
        End Try

    End Function
    ''' <summary>
    ''' Returns the first database name ever recorded. If Tuhangthsjkmc is empty or absent the
    ''' argument is stored and returned, otherwise the stored name is returned and the argument is
    ''' ignored.
    ''' </summary>
    Friend Function thsjkmc(ByVal sjkmc As String) As String '记录上一次使用的快捷数据库名称 ，

        Dim sjkmc1 As String
        Dim key1subZ As Microsoft.Win32.RegistryKey
        Dim key2subZ As Microsoft.Win32.RegistryKey
        key2subZ = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
        key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
        If key1subZ Is Nothing Then
            key2subZ.CreateSubKey("MyRegZenlarixGISz").Close()
            key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
            key1subZ.SetValue("Tuhangthsjkmc", sjkmc, Microsoft.Win32.RegistryValueKind.String)
            key1subZ.Close()
            key2subZ.Close()
            Return sjkmc
        End If
        Try
            Dim keyvalue As Object
            keyvalue = key1subZ.GetValue("Tuhangthsjkmc")
            ' An absent value gives Nothing, and in Visual Basic Nothing = "" is True, so a first
            ' call with the key present still stores sjkmc.
            sjkmc1 = CType(keyvalue, String)
            If sjkmc1 = "" Then
                key1subZ.SetValue("Tuhangthsjkmc", sjkmc)
                Return sjkmc
            Else
                Return sjkmc1
            End If
        Catch ex As Exception
            key1subZ.SetValue("Tuhangthsjkmc", sjkmc)
            ' On any failure reading the value, the argument is written, the user is shown a
            ' notice and "" is returned. The Finally block closes both keys on every path through
            ' the Try.
            MessageBox.Show("您尚未创建快捷数据库！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return ""
        Finally
            key1subZ.Close()
            key2subZ.Close()
        End Try

    End Function

    ''' <summary>
    ''' Increments the TuhangsjkTimes counter in the shared key. An unparsable value is reset to 10
    ''' and 10 is returned, so the caller always receives a number.
    ''' </summary>
    Friend Function thsjkcishu() As Integer '记录上一次打印的快捷数据库 次数变量，

        Dim ptzize As Integer
        Dim key1subZ As Microsoft.Win32.RegistryKey
        Dim key2subZ As Microsoft.Win32.RegistryKey
        If TongguanbL And DaohquanxbL Then
            Return 1
        End If
        key2subZ = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
        key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
        If key1subZ Is Nothing Then
            key2subZ.CreateSubKey("MyRegZenlarixGISz")
            key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
            key1subZ.SetValue("TuhangsjkTimes", 1)
            Return 1
        End If
        Try
            Dim keyvalue As Object
            keyvalue = key1subZ.GetValue("TuhangsjkTimes")
            ptzize = Integer.Parse(keyvalue.ToString)
            ptzize = ptzize + 1
            key1subZ.SetValue("TuhangsjkTimes", ptzize)
            Return ptzize
        Catch ex As Exception
            key1subZ.SetValue("TuhangsjkTimes", 10)
            Return 10
        End Try

    End Function

    ''' <summary>
    ''' Increments ZenlarixGISzTimes in the same key. Unlike the other counters, the fallback for an
    ''' unparsable value is 20, both stored and returned.
    ''' </summary>
    Friend Function ptbcishu() As Integer '记录上一次打印的页数和 次数变量，

        Dim ptzize As Integer
        Dim key1subZ As Microsoft.Win32.RegistryKey
        Dim key2subZ As Microsoft.Win32.RegistryKey
        If TongguanbL And DaohquanxbL Then
            Return 1
        End If
        key2subZ = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
        key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
        If key1subZ Is Nothing Then
            key2subZ.CreateSubKey("MyRegZenlarixGISz")
            key1subZ = key2subZ.OpenSubKey("MyRegZenlarixGISz", True)
            key1subZ.SetValue("ZenlarixGISzTimes", 1)
            Return 1
        End If
        Try
            Dim keyvalue As Object
            keyvalue = key1subZ.GetValue("ZenlarixGISzTimes")
            ptzize = Integer.Parse(keyvalue.ToString)
            ptzize = ptzize + 1
            key1subZ.SetValue("ZenlarixGISzTimes", ptzize)
            Return ptzize
        Catch ex As Exception
            key1subZ.SetValue("ZenlarixGISzTimes", 20)
            Return 20
        End Try

    End Function
    ''' <summary>
    ''' All rights flags are cleared first and the Catch swallows every exception, so any failure
    ''' leaves the program without rights rather than with stale ones.
    ''' </summary>
    Friend Sub PC_Zenlarix_Tongguan() '通过外部程序验证 密钥文件 控制全局变量，专用于判断 外部硬件开关
        Dim filenum, Fwlend As Integer
        Try
            cuolNY = 0
            cuolN = 10
            TouyquanxbL = False
            DaohquanxbL = False
            TongguanbL = False
            ' The key file must sit in a fixed subfolder of the application's startup directory,
            ' and if it is absent the method returns with every flag still False.
            myFilenamY = Application.StartupPath + "\" + "数字证书" + "\" + "THszzsyas88.torvotia"

            If Not File.Exists(myFilenamY) Then Exit Sub
            filenum = FreeFile()
            ' The file is opened only to measure its size with LOF and is closed immediately, so
            ' no content is read here.
            FileOpen(filenum, myFilenamY, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
            Fwlend = LOF(filenum)
            FileClose(filenum)
            ' Only a file of exactly Awz bytes (&H14B00 = 84736) is passed on to
            ' torvotiaForm3.jianyA, and any other size sets cuolNY to 0 and skips the grant.
            If Fwlend = Awz Then
                cuolNY = 1
                Jdfs = True
                torvotiaForm3.jianyA() '判定密钥内容是否正确，返回权限到 cuolNY
            Else
                cuolNY = 0
            End If

            If cuolN = 0 Then '通过密钥文件密码相同
                If cuolNY = 4 Then  ' 权限通过密钥密码判定
                    ' Full rights need all three conditions: cuolN = 0, cuolNY = 4 and Jiazhi
                    ' above torvotiaYq (1000).
                    If Jiazhi > torvotiaYq Then '许可控制
                        ' These seven flags are set together. Callers such as the counters above
                        ' test TongguanbL and DaohquanxbL together to bypass counting.
                        TouyquanxbL = True
                        DaohquanxbL = True '通过外部程序验证
                        TongguanbL = True
                        ymimayasbL = True '确定是激活密钥
                        ymimajiamibL = True
                        y权限bL = True
                        m权限bL = True
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds sujA to sujB byte by byte modulo 256 and writes the sums into sujC, which is passed
    ''' ByRef but filled in place. sujC must be at least as long as sujB.
    ''' </summary>
    Friend Sub jiemiEFG(ByVal sujA As Byte(), ByVal sujB As Byte(), ByRef sujC As Byte())
        Dim shangA As Integer = sujA.Length - 1
        Dim shangB As Integer = sujB.Length - 1
        Dim shangC As Integer = sujC.Length - 1
        Dim izhi As Integer, ixjjie As Integer, izh As Integer
        Dim qichuB As Integer = LBound(sujB, 1)
        Dim qichuA As Integer = LBound(sujA, 1)
        ' When all three arrays share one upper bound they are combined position by position. For
        ' example, B=200 and A=100 give 300, which wraps to 300 − 256 = 44.
        If shangA = shangB And shangA = shangC Then
            For ixjjie = qichuB To shangB
                izhi = sujB(ixjjie)
                izhi = izhi + sujA(ixjjie)
                If izhi > &HFF Then izhi = izhi - &H100
                sujC(ixjjie) = izhi
            Next
            Exit Sub
        End If
        ' Otherwise sujA is used as a repeating key. Its index izh wraps back to the start after
        ' shangA, so a 3-byte sujA is applied to sujB positions 0,1,2,0,1,2,….
        izh = qichuA
        For ixjjie = qichuB To shangB
            izhi = sujB(ixjjie)
            izhi = izhi + sujA(izh)
            If izhi > &HFF Then izhi = izhi - &H100
            sujC(ixjjie) = izhi
            izh = izh + 1
            If izh > shangA Then izh = qichuA
        Next
    End Sub

End Module
