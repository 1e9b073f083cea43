Imports System.Text
Imports System.Security.Cryptography
Module Module2jiami
    '################################# 加密
    Friend ppo As Single
    Friend ppop As String

    ' 密码以及B32型变量
    Friend bsbieA(63), bsbieB(63), bsbieC(63), bsbieE(63), bsbieF(63), bsbieG(63) As Byte
    Friend mimaA As String        ' 登录密码
    Friend mimaB As String        ' 权限密码
    Friend mimaC As String        ' 超级密码
    Friend mimachaR() As Byte     ' 加解密用临时域
    ''' <summary>
    ''' Both tihuan and jiemima index this table as myrnd(row, column). cjianrnd must fill it before
    ''' either is called, and they only round-trip when both read the same table.
    ''' </summary>
    Friend myrnd(,) As Byte
    ''' <summary>
    ''' Carries the chosen table row between tihuan and jiemima. ddabccba and jiamiABC declare a
    ''' local of the same name that hides it.
    ''' </summary>
    Friend zzi As Byte
    Friend zziB As Integer
    Friend Yzhuceyas As String    ' 用于登记软件的压缩过后的密码
    ' 权限判断

    Friend Mymiyue(9)() As Byte
    Friend Fujiamiyue(63) As Byte
    Friend DQWEIZ As Integer
    Friend ZCdu As Integer
    Friend DCdu As Integer
    ' 权限员密码判断
    Friend y权限bL As Boolean
    Friend m权限bL As Boolean
    '数据块
    Friend Const Ee As Double = 0.0000001
    Friend Const Kg As String = "   "
    ''' <summary>
    ''' YB is the modulus used for wraparound in the byte arithmetic below.
    ''' </summary>
    Friend Const YB As Integer = 256
    Friend Structure Txz         ' 声明一个结构类型
        Dim TW0 As String        ' 公司
        Dim TW1 As String        ' 项目
        Dim TW2 As String        ' 负责人
        Dim TW3 As String        ' 单位
        Dim TW4 As String        ' 生效日期
        Dim TW5 As String        ' 失效日期
        Dim TW6 As String        ' 共有权限
        Dim TW7 As String        ' 权限中心
        Dim TW8 As String        ' 监管人
        Dim TW9 As String        ' 变更原因
        Dim TW10 As String        ' 数量
        Dim TW11 As String        ' 变更格式化日期
    End Structure                     ' 结构定义结束

    ''' <summary>
    ''' The code below uses Bm positions 1 to 32, so Bm must be sized to at least 33 elements before
    ''' B32cyasu, MczB32 or strToByte receive it.
    ''' </summary>
    Friend Structure bstrMY
        Dim sttR As String
        Dim Bm() As Byte
    End Structure

    Friend Stiw As zj1024

    Friend Const T_h As String = "zenlarix   "

    '#################################################################


    Public Function tihuan(ByVal lsmima As String) As Boolean
        ' Encodes lsmima into the shared mimachaR buffer. The password is wrapped in a fixed
        ' seven-character marker on each side, and each character becomes 255 minus its code. A
        ' myrnd entry from a randomly chosen row is then subtracted with wraparound. Index 0 gets
        ' the password length capped at 25, and index 31 gets 255 minus the row. Any error shows a
        ' message and returns False.
        On Error GoTo jmgdx
        Dim i As Integer
        Dim ly As Short
        Dim lyc As Short
        Dim yashuB() As String
        Dim lu As Short
        Dim str As String
        Dim MyTime As String
        Dim TryArray() As String

        lu = Now.Day
        MyTime = Now.ToString()
        ' Splitting the current time on ":" puts the minutes in TryArray(1). lu becomes the day
        ' plus three times the minute: on the 10th at minute 7 it is 31.
        TryArray = MyTime.Split(":")

        tihuan = False
        ' 密码随机
        lu = lu + 3 * Val(TryArray(1))
        ' Drawing lu-1 values advances the Rnd sequence by an amount tied to the clock before the
        ' row is picked.
        For i = 1 To lu - 1
            zzi = Int(10 * Rnd())
        Next
        ' Rnd with a positive argument returns the next value, so zzi falls between 1 and 98. The
        ' row actually read, zzi+2, stays inside the 201 rows of myrnd.
        zzi = 1 + CInt(97 * Rnd(lu))   ' 随机数,用于加密
        ' 密码垫字
        str = "ot0h0to" & lsmima & "ot0h0to"
        lyc = Len(str)
        ReDim yashuB(lyc)
        ReDim mimachaR(32)

        ' Only the first 32 characters of the padded string are encoded. A 6-character password
        ' gives 20 characters, which fill indexes 1 to 20.
        For i = 1 To lyc
            If i > 32 Then Exit For
            yashuB(i) = Mid(str, i, 1)      ' 把密码分拆成单个字符
            mimachaR(i) = 255 - Asc(yashuB(i))
            If CInt(mimachaR(i)) >= (myrnd(zzi, i + 2)) Then ' 加密
                mimachaR(i) = mimachaR(i) - myrnd(zzi + 2, i)
            Else
                ' Adding YB minus the table value is subtraction modulo 256: a byte of 10 with a
                ' table value of 20 becomes 246.
                mimachaR(i) = mimachaR(i) + (YB - myrnd(zzi + 2, i))
            End If

        Next i

        ly = Len(lsmima)      ' 测试密码长度
        If ly > 25 Then ly = 25
        mimachaR(0) = ly      ' 密码长度转换
        ' Storing 255 minus the row in the last slot lets the decoder recover the row; this
        ' replaces whatever character 31 produced.
        mimachaR(31) = 255 - zzi
        tihuan = True            ' 成功转换
        Exit Function
jmgdx:
        MsgBox("加密未成功!")
        Exit Function
    End Function

    Friend Sub CYZSU(ByRef sjsbyte() As Byte)
        ' Fills the whole array passed in with cryptographically strong random bytes; the caller
        ' decides its length.
        Using rnd As New RNGCryptoServiceProvider
            rnd.GetBytes(sjsbyte)
        End Using
    End Sub

    ' #######################################3  御窃  数据.
    Public Function jiemima(ByVal lsmima As Yashu32) As String
        ' Undoes the encoding of tihuan from a Yashu32 read in reverse field order: char32 becomes
        ' index 0 (the length) and char1 becomes index 31 (255 minus the row). Each byte from 1 to
        ' length+7 gets the same myrnd entry added back modulo 256 and becomes the character for
        ' 255 minus the byte. Mid then skips the seven marker characters and keeps length
        ' characters. An error returns whatever was assigned so far.
        On Error GoTo jmgdx
        Dim i As Integer
        Dim ly As Integer
        Dim ta(32) As String
        Dim lyc As Integer

        ReDim mimachaR(32)
        zzi = 255 - lsmima.char1
        mimachaR(0) = lsmima.char32
        mimachaR(1) = lsmima.char31
        mimachaR(2) = lsmima.char30
        mimachaR(3) = lsmima.char29
        mimachaR(4) = lsmima.char28
        mimachaR(5) = lsmima.char27
        mimachaR(6) = lsmima.char26
        mimachaR(7) = lsmima.char25
        mimachaR(8) = lsmima.char24
        mimachaR(9) = lsmima.char23
        mimachaR(10) = lsmima.char22
        mimachaR(11) = lsmima.char21
        mimachaR(12) = lsmima.char20
        mimachaR(13) = lsmima.char19
        mimachaR(14) = lsmima.char18
        mimachaR(15) = lsmima.char17
        mimachaR(16) = lsmima.char16
        mimachaR(17) = lsmima.char15
        mimachaR(18) = lsmima.char14
        mimachaR(19) = lsmima.char13
        mimachaR(20) = lsmima.char12
        mimachaR(21) = lsmima.char11
        mimachaR(22) = lsmima.char10
        mimachaR(23) = lsmima.char9
        mimachaR(24) = lsmima.char8
        mimachaR(25) = lsmima.char7
        mimachaR(26) = lsmima.char6
        mimachaR(27) = lsmima.char5
        mimachaR(28) = lsmima.char4
        mimachaR(29) = lsmima.char3
        mimachaR(30) = lsmima.char2
        mimachaR(31) = lsmima.char1

        lyc = lsmima.char32
        ta(0) = ""
        For i = 1 To lyc + 7
            ' 进行解密
            zziB = mimachaR(i)
            zziB = zziB + myrnd(zzi + 2, i)
            ' Example: a stored 246 plus a table value of 20 gives 266, which wraps to 10.
            If zziB > 255 Then
                mimachaR(i) = zziB - YB
            Else
                mimachaR(i) = zziB
            End If
            ta(i) = Chr(255 - mimachaR(i))
            ta(0) = ta(0) + ta(i)
        Next i
        jiemima = Mid(ta(0), 8, lyc)

        Exit Function
jmgdx:
        Return jiemima
    End Function

    ''' <summary>
    ''' Rebuilds a string from space-separated numbers. Each number is divided by 2153 and
    ''' subtracted from 255 to give one byte, and the bytes are decoded as UTF-16, so two numbers
    ''' make one character. A result outside 0 to 255 raises an overflow.
    ''' </summary>
    Private Sub longTostr(ByRef lsstr As String)
        Dim yashu() As Byte
        Dim i As Integer
        ReDim yashu(50)
        Dim strf() As String
        strf = lsstr.Split(" ")
        i = strf.Length - 1
        ReDim yashu(i)
        For i = 0 To strf.Length - 1
            yashu(i) = 255 - Val(strf(i)) / 2153
        Next
        lsstr = System.Text.Encoding.Unicode.GetString(yashu)
    End Sub

    Private Sub strTolong(ByVal mystr As String)
        Dim i, ly As Integer
        Dim yashuB() As Byte
        Dim yashu(50) As Integer
        ' Rnd is below 1, so after rounding to Integer KEY lies between 876 and 2375.
        Dim KEY As Integer = 876 + 1499 * Rnd()
        yashuB = System.Text.Encoding.Unicode.GetBytes(mystr)
        ly = yashuB.Length - 1
        ' At most the first 51 bytes are scaled, which is what the fixed array of 51 holds.
        If ly > 50 Then ly = 50
        For i = 0 To ly
            yashu(i) = 255 - yashuB(i)
            yashu(i) = KEY * yashu(i)
        Next
        yashu(50) = KEY * yashu(i)
    End Sub

    ' ###########################################  50位解密压缩数据
    Friend Sub cjianrnd()
        Dim i, j As Byte
        ' Builds the 201 by 71 table. Entry (i, j) is 8 plus a random whole number below 3j, so
        ' column 0 is always 8 and column 70 reaches at most 217, keeping every entry a valid
        ' Byte. Rnd(0) repeats the previous value, so row 0 uses a single draw.
        ReDim myrnd(200, 70)
        For i = 0 To 200
            For j = 0 To 70
                myrnd(i, j) = 8 + Int(j * 3 * Rnd(i))
            Next
        Next
    End Sub

    Friend Sub B32cyasu(ByRef lsB32m As bstrMY)
        Dim i As Integer
        ' Bm(0) is left untouched; each of positions 1 to 32 gets its own call.
        For i = 1 To 32
            lsB32m.Bm(i) = torvotiaModule1.CYZS()
        Next
    End Sub

    Friend Sub MczB32(ByRef lsB32m As bstrMY, ByVal lsB32a As bstrMY, ByVal lsB32b As bstrMY)
        Dim i As Integer
        Dim k As Integer

        ' Adds the two inputs position by position modulo 256 into lsB32m: 200 plus 100 gives 44.
        ' lsB32m.Bm must already be allocated.
        For i = 1 To 32
            k = lsB32a.Bm(i)
            k = k + lsB32b.Bm(i)
            If k > 255 Then
                lsB32m.Bm(i) = k - YB
            Else
                lsB32m.Bm(i) = k
            End If
        Next
    End Sub

    Friend Sub strToByte(ByVal mystr As String, ByRef lsB32a As bstrMY)
        Dim i, ly As Integer
        Dim yashuB() As Byte
        ReDim yashuB(0)
        ' Padding and cutting to 32 characters gives 64 UTF-16 bytes. Only the first 32 bytes,
        ' covering 16 characters, reach Bm(1) to Bm(32). For "ab" these are 97, 0, 98, 0, then 32,
        ' 0 repeated.
        mystr = mystr & "                                 "
        mystr = Left(mystr, 32)
        yashuB = System.Text.Encoding.Unicode.GetBytes(mystr)
        ly = yashuB.Length - 1
        If ly > 31 Then ly = 31   ' 可以任意变化
        For i = 0 To ly
            lsB32a.Bm(i + 1) = yashuB(i)
        Next

    End Sub
    '字符串补空格到 n 个字符，Unicode 字节
    Friend Function tianchonG(ByVal zifU As String, ByVal n As Integer) As Byte()
        ' Pads or cuts to exactly n characters, so the result always has 2n bytes: "abc" with n of
        ' 2 gives 97, 0, 98, 0.
        Return Encoding.Unicode.GetBytes(zifU.PadRight(n).Substring(0, n))
    End Function
    ''' <summary>
    ''' 将传入比特数组倒序后写入目标数组
    ''' </summary>
    ''' <param name="sujA"></param>
    ''' <param name="sujB"></param>
    ''' <remarks></remarks>
    Friend Sub ddabccba(ByVal sujA() As Byte, ByRef sujB() As Byte) '
        ' Copying into SujC first means sujA and sujB may be the same array and still reverse
        ' correctly. sujB needs at least as many elements as sujA. On an error the method returns
        ' silently, leaving sujB partly written.
        On Error GoTo jmgdx
        Dim SujC() As Byte
        Dim chbyte As Integer
        Dim zzi As Integer
        Dim LBs As Integer
        Dim uu As Integer
        uu = sujA.Length - 1
        ReDim SujC(uu)
        LBs = LBound(sujA, 1)
        For chbyte = LBs To uu
            SujC(chbyte) = sujA(chbyte)
        Next
        For chbyte = LBs To uu
            zzi = uu - chbyte
            sujB(chbyte) = SujC(zzi)
        Next
        Exit Sub
jmgdx:
        Return
    End Sub

    ''' <summary>
    ''' 用指定比特流密码进行加密
    ''' </summary>
    ''' <param name="sujA">密文</param>
    ''' <param name="sujB">密码</param>
    ''' <param name="sujC">明文</param>
    ''' <remarks></remarks>
    Friend Sub jiamiABC(ByVal sujA() As Byte, ByRef sujB() As Byte, ByRef sujC() As Byte) '
        ' Computes sujC = sujB minus sujA byte by byte, modulo 256.
        On Error GoTo jmgdx
        Dim uus, uur, uut As Integer
        uus = sujA.Length - 1
        uur = sujB.Length - 1
        uut = sujC.Length - 1
        Dim chbyte As Integer
        Dim zzi As Integer
        Dim LBs, LBEs As Integer
        Dim yvi As Integer
        LBEs = LBound(sujB, 1)
        LBs = LBound(sujA, 1)
        ' When all three arrays are the same length, sujA is used position by position. Otherwise
        ' it repeats as a cycling key: a 4-byte sujA against a 10-byte sujB uses positions 0, 1,
        ' 2, 3, 0, 1, 2, 3, 0, 1.
        If uus = uur And uus = uut Then
            For chbyte = LBEs To uur
                If CInt(sujB(chbyte)) >= CInt(sujA(chbyte)) Then
                    sujC(chbyte) = sujB(chbyte) - sujA(chbyte)
                Else
                    yvi = sujB(chbyte)
                    ' Example: sujB of 10 and sujA of 20 give 10 + 236 = 246.
                    yvi = yvi + (YB - sujA(chbyte))
                    sujC(chbyte) = yvi
                End If
            Next
            Exit Sub
        End If
        zzi = LBs
        ' In the cycling case sujC needs at least as many elements as sujB. An index error goes to
        ' the silent handler below, leaving sujC partly written.
        For chbyte = LBEs To uur
            If CInt(sujB(chbyte)) >= CInt(sujA(zzi)) Then ' 加密
                sujC(chbyte) = sujB(chbyte) - sujA(zzi)
            Else
                sujC(chbyte) = sujB(chbyte) + (YB - sujA(zzi))
            End If
            zzi = zzi + 1
            If zzi > uus Then zzi = LBs
        Next
        Exit Sub
jmgdx:
        Return
    End Sub

    '############################################### os B32 end
End Module
