' Builds request frames for a device at address Addr and decodes one switch reply. Each builder
' fills a byte array with the address, a function code (3 to read, &H10 to write), a two-byte
' register address and a two-byte register count, passes the array to CRC, and appends the
' result's low byte and then its high byte. The time-rate registers start at 100, with two
' registers for each index. The rate parameters sit at register &H74 and span 32 registers.
' DealReadSwitch reads a reply rather than building a request, and takes its data from the reply's
' fourth byte.
Partial Public Class EX8SwitchOut2Driver

    ''' <summary>
    ''' 读取第Index段定时参数生成指令
    ''' </summary>
    Function ReadTimeRate(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim b() As Byte
        Dim buf As String  'CRC校验码
        ReDim b(5)
        b(0) = Addr '地址码
        b(1) = &H3 '指令
        ' The register is 100 + Index*2, and only the last two hex digits of that sum are kept, so
        ' for Index 0 (&H64) the high byte is &H00 and the low byte is &H64.
        b(2) = CByte("&H" & Left("00" & Right(Hex(100 + Index * 2), 2), 2)) '数据地址高位
        b(3) = CByte("&H" & Right("00" & Right(Hex(100 + Index * 2), 2), 2)) '数据地址低位
        b(4) = &H0 '长度高字节
        b(5) = &H2 '长度低字节
        Dim index0 As Long = CRC(b)
        ' The checksum is padded to four hex digits; the first two digits give the high byte and
        ' the last two the low byte, and the low byte is stored first.
        buf = (Right("0000" & Hex(index0), 4))
        Dim buf1, buf2 As Byte
        buf1 = Val("&H" & buf.Substring(0, 2)) '校验码前8位
        buf2 = Val("&H" & buf.Substring(2, 2)) '校验码后8位
        ReDim Preserve b(7)
        b(6) = buf2
        b(7) = buf1
        Return b
    End Function
    ''' <summary>
    ''' 设定第Index段定时参数生成指令
    ''' </summary>
    Function SetTimeRate(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer)
        Dim b() As Byte
        Dim buf As String  'CRC校验码
        ReDim b(10)
        b(0) = Addr
        b(1) = &H10
        b(2) = &H0
        ' The value is assigned straight to a Byte, so 100 + Index*2 must stay within 0 to 255
        ' (Index at most 77).
        b(3) = 100 + Index * 2
        b(4) = &H0
        b(5) = &H2
        b(6) = &H4
        ' The decimal digits are reread as hex: hour 12 gives "12", which is stored as &H12 (18).
        b(7) = Val("&H" & Right("00" & Val(Mv.TimeRateHour), 2))
        b(8) = Val("&H" & Right("00" & Val(Mv.TimeRateMinute), 2))
        b(9) = &H0
        b(10) = Mv.TimeRateNum + 1
        Dim index0 As Long = CRC(b)
        buf = (Right("0000" & Hex(index0), 4))
        Dim buf1, buf2 As Byte
        buf1 = Val("&H" & buf.Substring(0, 2))
        buf2 = Val("&H" & buf.Substring(2, 2))
        ReDim Preserve b(12)
        b(11) = buf2
        b(12) = buf1
        Return b
    End Function
    ''' <summary>
    ''' 读取速率参数生成指令
    ''' </summary>
    Function ReadRatePara(ByVal Addr As Integer) As Byte()
        Dim b() As Byte
        Dim buf As String  'CRC校验码
        ReDim b(5)
        b(0) = Addr '地址码
        b(1) = &H3 '指令
        b(2) = &H0 '数据地址高位
        b(3) = &H74 '数据地址低位
        b(4) = &H0 '长度高字节
        b(5) = &H20 '长度低字节
        Dim index0 As Long = CRC(b)
        buf = (Right("0000" & Hex(index0), 4))
        Dim buf1, buf2 As Byte
        buf1 = Val("&H" & buf.Substring(0, 2)) '校验码前8位
        buf2 = Val("&H" & buf.Substring(2, 2)) '校验码后8位
        ReDim Preserve b(7)
        b(6) = buf2
        b(7) = buf1
        Return b
    End Function
    ''' <summary>
    ''' 速率参数清零生成指令
    ''' </summary>
    Function SetRatePara(ByVal Addr As Integer)
        Dim b() As Byte
        Dim buf As String  'CRC校验码
        ' The array holds 71 bytes: 7 header bytes, then 64 data bytes (&H40) for the 32
        ' registers, all set to zero.
        ReDim b(70)
        b(0) = Addr
        b(1) = &H10
        b(2) = &H0
        b(3) = &H74
        b(4) = &H0
        b(5) = &H20
        b(6) = &H40
        For i As Integer = 0 To 63
            b(i + 7) = &H0
        Next
        Dim index0 As Long = CRC(b)
        buf = (Right("0000" & Hex(index0), 4))
        Dim buf1, buf2 As Byte
        buf1 = Val("&H" & buf.Substring(0, 2))
        buf2 = Val("&H" & buf.Substring(2, 2))
        ReDim Preserve b(72)
        b(71) = buf2
        b(72) = buf1
        Return b
    End Function

    ''' <summary>
    ''' 处理读开关量返回值
    ''' </summary>
    Private Function DealReadSwitch(ByVal Data As Byte(), ByVal gnm As Integer) As Byte()
        Dim i As Integer
        Dim Num As Integer
        ' Any gnm other than 1 or 2 leaves Num at 0, so Mv is empty and is returned that way.
        If gnm = 1 Then
            Num = 2
        ElseIf gnm = 2 Then
            Num = 4
        End If
        Dim Re As String = ""
        Dim dealStr As String = ""
        Dim Mv() As Byte
        ReDim Mv(Num - 1)
        Dim ReSize As Long = UBound(Data) + 1

        Re = Right("0" & Hex(Data(3)), 2)

        ' Both hex digits of Data(3) go through ZHuanHuan and are joined; Mv(i) then takes the
        ' character i places from the end of that string, so Mv(0) is the last character.
        dealStr = ZHuanHuan(Left(Re, 1)) & ZHuanHuan(Right(Re, 1))

        ReSize = Len(dealStr)
        For i = 0 To Num - 1
            Mv(i) = Val(Mid(dealStr, ReSize - i, 1))
        Next
        Return Mv
    End Function
End Class
