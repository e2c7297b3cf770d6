''' <summary>
''' Builds IXTETOR9017 command frames in ASCII, checksummed hex and Modbus RTU, and parses replies into
''' ModuleValue. Reply parsing depends on LocalData.CommandName.
''' </summary>
Public Class IXTETOR9017

#Region "创建模块值类"
    ''' <summary>
    ''' 模块值类
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long

        Public ModBtl As String

        Public ModSetting As String
        ''' <summary>
        ''' 地址
        ''' </summary>
        Public Addr As Integer

        ''' <summary>
        ''' Baud-rate index as the caller sees it. Every frame builder writes Btlindex + 3, and
        ''' every parser subtracts 3 from the low nibble, so index 3 travels as code 6.
        ''' </summary>
        Public Btlindex As Integer

        ''' <summary>
        ''' Selects one of four values for the top two bits of the RTU settings byte. Values 0, 1, 2
        ''' and 3 become 0, 64, 128 and 192, which DealData reads back as upper nibbles 0, 4, 8 and
        ''' 12.
        ''' </summary>
        Public VerfyIndex As Integer
        ''' <summary>
        ''' 模块类型
        ''' </summary>
        Public ModType As String
        ''' <summary>
        ''' 数据类型
        ''' </summary>
        Public DataType As CommandType

        ''' <summary>
        ''' Local time of parsing, in yyyy-MM-dd HH:mm:ss form, appended to every channel string.
        ''' </summary>
        Public GatherTime As String

        ''' <summary>
        ''' Keyed "通道0" through "通道11". Each value is the scaled reading with three decimals, two
        ''' commas, then GatherTime. It is set only for data replies.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String)


        ''' <summary>
        ''' Held as the text of a number. Builders convert it with Val or implicit conversion, and
        ''' parsers write it back rounded to a whole number.
        ''' </summary>
        Public UpdateTime As String
    End Class
#End Region

#Region "创建类型枚举"
    Public Enum CommandType
        ''' <summary>
        ''' 搜索设备
        ''' </summary>
        SearchData = 1

        ''' <summary>
        ''' 读配置参数
        ''' </summary>
        Readpara = 2

        ''' <summary>
        ''' 写配置参数
        ''' </summary>
        Setpara = 3

        ''' <summary>
        ''' 读数据
        ''' </summary>
        ReadData = 4
        ''' <summary>
        ''' 读量程范围
        ''' </summary>
        readUI = 5

        ''' <summary>
        ''' Set only by the string DealData for a 58-character "&gt;" reply carrying channels 0 to
        ''' 7.
        ''' </summary>
        ReadData07 = 6

        ''' <summary>
        ''' 设置模块时间
        ''' </summary>
        SetUpdateTime = 7
    End Enum
#End Region

#Region "ASCII命令"

    Public Function SearchDataAsc(ByVal Addr As Integer)
        Dim cmd As String
        ' The address becomes two upper-case hex digits, so 26 gives "$1AM" followed by a carriage
        ' return.
        cmd = "$" & Right("00" & Hex(Addr), 2) & "M" & vbCr
        Return cmd
    End Function
    ''' <summary>
    ''' 读配置参数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadParaAsc(ByVal Addr As Integer) As String
        Dim cmd As String
        ' Same addressing as SearchDataAsc with command character "2". Right keeps only the last
        ' two hex digits of the address.
        cmd = "$" & Right("0" & Hex(Addr), 2) & "2" & vbCr
        Return cmd
    End Function

    ''' <summary>
    ''' The frame is "%", the current address, the new address, "000", the baud code, then the time
    ''' code. Everything is hex except the baud code, which is decimal text.
    ''' </summary>
    Public Function SetParaAsc(ByVal Addr As Integer, ByVal Mv As ModuleValue) As String
        Dim R As Double = 1
        Dim cmd As String()

        ReDim cmd(4)
        cmd(0) = "%"
        cmd(1) = Right("0" & Hex(Addr), 2)
        cmd(2) = Right("0" & Hex(Mv.Addr), 2)
        cmd(3) = "000"
        ' Format gives the code as decimal text, which is one character while Btlindex is 0 to 6.
        cmd(4) = Format(Mv.Btlindex + 3)
        Dim CC As String = Join(cmd, "")

        Dim t As Long
        ' The time code is UpdateTime divided by 6.667, rounded on assignment to Long. "100" gives
        ' 14.9993, stored as 15 and sent as "0F". A non-numeric UpdateTime throws here instead of
        ' becoming 0.
        t = R * Mv.UpdateTime / 6.667

        CC = CC & Right("0" & Hex(t), 2) & vbCr

        Return CC
    End Function


#End Region

#Region "16进制方法"
    Public Function ReadDataAsc1(ByVal Addr As Integer) As String
        Dim cmd As String
        cmd = "#" & Right("0" & Hex(Addr), 2) & vbCr
        Return cmd
    End Function
    Public Function ReadDataAsc2(ByVal Addr As Integer) As String
        Dim cmd As String
        cmd = "#" & Right("0" & Hex(Addr), 2) & "U" & vbCr
        Return cmd
    End Function
    Public Function SearchDataHex(ByVal Addr As Integer) As Byte()
        Dim data As Byte()
        ReDim data(5)

        Dim sum As Double = 0
        Dim r As Double = 0

        ' The request header is 0x4C 0x57, followed by the address, command 1, a checksum and the
        ' terminator 0x0D. Addr must fit in a byte.
        data(0) = &H4C
        data(1) = &H57
        data(2) = Addr
        data(3) = &H1
        sum = 0
        For i As Integer = 2 To 3
            sum = sum + data(i)
        Next
        ' The checksum is the low byte of the sum of address and command. Address 5 gives 6 and
        ' the frame 4C 57 05 01 06 0D.
        sum = CLng(sum) And 255
        data(4) = sum
        data(5) = &HD
        Return data
    End Function
    Public Function ReadDataHex(ByVal Addr As Integer) As Byte()
        Dim data As Byte()
        ReDim data(5)

        Dim sum As Double = 0
        Dim r As Double = 1

        data(0) = &H4C
        data(1) = &H57
        data(2) = Addr
        ' Same layout as SearchDataHex with command 3, so address 5 gives checksum 8.
        data(3) = &H3
        sum = 0
        For i As Integer = 2 To 3
            sum = sum + data(i)
        Next
        sum = CLng(sum) And 255
        data(4) = sum
        data(5) = &HD
        Return data
    End Function
    Public Function SetParaHex(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim data As Byte()
        ReDim data(8)

        Dim sum As Double = 0
        Dim r As Double = 1

        Dim t As Long
        ' Val turns a non-numeric UpdateTime into 0 rather than throwing, so the time code becomes
        ' 0.
        t = r * Val(mv.UpdateTime) / 6.667
        data(0) = &H4C
        data(1) = &H57
        data(2) = Addr
        data(3) = &H2
        data(4) = mv.Addr
        ' Byte 4 is the new address, byte 5 the baud code and byte 6 the time code.
        data(5) = mv.Btlindex + 3
        data(6) = t
        sum = 0
        ' The sum covers the address through the time code. Addresses 1 and 2, baud index 3 and
        ' time "100" give 1+2+2+6+15 = 26, so byte 7 is 0x1A.
        For i As Integer = 2 To 6
            sum = sum + data(i)
        Next
        sum = CLng(sum) And 255
        data(7) = sum
        data(8) = &HD

        Return data
    End Function
#End Region

#Region "RTU方法"
    Public Function SearchData(ByVal Addr As Integer) As Byte()

        ' Modbus read of holding registers (function 3) from register 0, count 2. The nine-byte
        ' reply is what DealData decodes in its Select on length 9.
        Dim Sdata(5) As Byte
        Sdata(0) = Addr
        Sdata(1) = 3
        Sdata(2) = 0
        Sdata(3) = 0
        Sdata(4) = 0
        Sdata(5) = 2

        Dim Data As Long = LocalData.CRC(Sdata)

        ' The CRC is padded to four hex digits and split, with B1 the high byte and B2 the low
        ' byte. The low byte goes first in the frame, so CRC 0x840A is sent as 0A 84.
        Dim TS As String = Right("0000" & Hex(Data), 4)

        Dim B1 As Byte = Val("&H" & TS.Substring(0, 2))
        Dim B2 As Byte = Val("&H" & TS.Substring(2, 2))

        ' ReDim Preserve keeps the six header bytes and adds two slots for the CRC.
        ReDim Preserve Sdata(7)

        Sdata(6) = B2
        Sdata(7) = B1


        Return Sdata
    End Function
    ''' <summary>
    ''' RTU读数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        ' Reads 12 registers from register 3, one per channel. The reply is 3 header bytes, 24
        ' data bytes and 2 CRC bytes, the 29 bytes DealData expects.
        Dim Sdata(5) As Byte
        Sdata(0) = Addr
        Sdata(1) = 3
        Sdata(2) = 0
        Sdata(3) = 3
        Sdata(4) = 0
        Sdata(5) = 12

        Dim IN9017 As Long = LocalData.CRC(Sdata)
        Dim TS As String = Right("0000" & Hex(IN9017), 4)

        Dim B1 As Byte = Val("&H" & TS.Substring(0, 2))
        Dim B2 As Byte = Val("&H" & TS.Substring(2, 2))

        ReDim Preserve Sdata(7)

        Sdata(6) = B2
        Sdata(7) = B1
        Return Sdata
    End Function

    Public Function SetPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes register 0 with byte count 2 and two data bytes: the new address as the high byte
        ' and the settings byte as the low byte.
        Dim Sdata(8) As Byte

        Dim R As Double = 1
        Sdata(0) = Addr
        Sdata(1) = 6
        Sdata(2) = 0
        Sdata(3) = 0
        Sdata(4) = 0
        Sdata(5) = 1
        Sdata(6) = 2

        Sdata(7) = Val(mv.Addr)
        ' The low bits carry baud code Btlindex + 3, and the top two bits carry VerfyIndex. Index
        ' 3 with VerfyIndex 2 gives 6 + 128 = 134 (0x86). A VerfyIndex outside 0 to 3 leaves the
        ' byte at 0.
        Select Case mv.VerfyIndex
            Case 0
                Sdata(8) = mv.Btlindex + 3
            Case 1
                Sdata(8) = mv.Btlindex + 3 + 64
            Case 2
                Sdata(8) = mv.Btlindex + 3 + 128
            Case 3
                Sdata(8) = mv.Btlindex + 3 + 192
        End Select

        Dim IN9017 As Long = LocalData.CRC(Sdata)
        Dim TS As String = Right("0000" & Hex(IN9017), 4)

        Dim B1 As Byte = Val("&H" & TS.Substring(0, 2))
        Dim B2 As Byte = Val("&H" & TS.Substring(2, 2))

        ReDim Preserve Sdata(10)

        Sdata(9) = B2
        Sdata(10) = B1

        Return Sdata
    End Function

    Public Function SetUpdateTime06(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Sdata(8) As Byte

        Dim R As Double = 1
        Sdata(0) = Addr
        Sdata(1) = 6
        Sdata(2) = 0
        ' Targets register 1, whose high byte DealData reads as the update time code.
        Sdata(3) = 1
        Sdata(4) = 0
        Sdata(5) = 1
        Sdata(6) = 2

        ' Inverse of the decoding in DealData. "100" gives (24500 - 85) / 1633 ≈ 14.95, rounded to
        ' 15. Decoding 15 gives 24580 / 1633 × 6.667 ≈ 100.35, shown as "100".
        Sdata(7) = CLng((R * Val(mv.UpdateTime) * 245 - 85) / 1633)
        Sdata(8) = 0

        Dim IN9017 As Long = LocalData.CRC(Sdata)
        Dim TS As String = Right("0000" & Hex(IN9017), 4)

        Dim B1 As Byte = Val("&H" & TS.Substring(0, 2))
        Dim B2 As Byte = Val("&H" & TS.Substring(2, 2))

        ReDim Preserve Sdata(10)

        Sdata(9) = B2
        Sdata(10) = B1


        Return Sdata
    End Function
#End Region

    ''' <summary>
    ''' Byte replies come in two shapes. Frames starting 0x6C 0x63 carry a byte-sum check and are
    ''' decoded by LocalData.CommandName. Frames accepted by LocalData.JudgeCheck are decoded by
    ''' function code and length. A failed check or an unknown function code returns Nothing.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double) As ModuleValue
        Dim mv As New ModuleValue
        Dim _Value As New Dictionary(Of String, String)

        Dim r As Double = 1
        Dim MV0 As Double = 0
        Dim MV1 As Double = 0
        Dim MV2 As Double = 0
        Dim strtime As String = ""

        Dim num As Double
        Dim i As Integer

        num = 1

        If Data(0) = &H6C And Data(1) = &H63 Then
            Dim CSC As Double = 0
            ' The checksum sums from the address byte to the third-last byte. The second-last byte
            ' holds the expected value and the last byte the terminator. A mismatch returns
            ' Nothing.
            For i = 2 To UBound(Data) - 2
                CSC = CSC + Data(i)
            Next
            CSC = CLng(CSC) And 255
            Dim index As Integer = 0
            For i = 0 To Data.Length - 1
                If Data(i) = &H6C And Data(i + 1) = &H63 Then
                    index = i
                    Exit For
                End If
            Next
            If Data(UBound(Data) - 1) = CSC Then
                ' These frames carry no command code, so the pending LocalData.CommandName decides
                ' the layout. An unmatched name still returns mv with DataType 0.
                Select Case LocalData.CommandName
                    Case "搜索设备"
                        mv.DataType = CommandType.SearchData
                        mv.ModType = "IXTETOR9017"
                        mv.Addr = Data(2)
                        ' The low nibble is the baud code, so code 6 yields index 3.
                        mv.Btlindex = (Data(3) And 15) - 3
                        ' Reverses the time encoding: byte 15 gives (24495 + 85) / 1633 × 6.667 ≈
                        ' 100.35, formatted as "100".
                        mv.UpdateTime = Format((num * 1633 * Data(6) + num * 85) / (num * 1633) * 6.667, "0")
                    Case "读取数据"
                        mv.DataType = CommandType.ReadData
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Each channel is a big-endian 16-bit value divided by 1000 and scaled by
                        ' U0. Bytes 04 D2 are 1234, so a U0 of 1 gives "1.234,," followed by the
                        ' time.
                        MV0 = (num * Data(3) * 256 + Data(4)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道0", strtime)
                        MV0 = (num * Data(5) * 256 + Data(6)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道1", strtime)
                        MV0 = (num * Data(7) * 256 + Data(8)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道2", strtime)
                        MV0 = (num * Data(9) * 256 + Data(10)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道3", strtime)
                        MV0 = (num * Data(11) * 256 + Data(12)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道4", strtime)
                        MV0 = (num * Data(13) * 256 + Data(14)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道5", strtime)
                        MV0 = (num * Data(15) * 256 + Data(16)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道6", strtime)
                        MV0 = (num * Data(17) * 256 + Data(18)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道7", strtime)
                        MV0 = (num * Data(19) * 256 + Data(20)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道8", strtime)
                        MV0 = (num * Data(21) * 256 + Data(22)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道9", strtime)
                        MV0 = (num * Data(23) * 256 + Data(24)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道10", strtime)
                        MV0 = (num * Data(25) * 256 + Data(26)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道11", strtime)
                        mv.ValueHsh = _Value
                    Case "读配置参数"
                        mv.DataType = CommandType.Readpara
                        mv.Addr = Data(2)
                        mv.Btlindex = (Data(3) And 15) - 3
                        mv.UpdateTime = Format((num * 1633 * Data(6) + num * 85) / (num * 1633) * 6.667, "0")
                    Case "写配置参数"
                        mv.DataType = CommandType.Setpara
                End Select
                ' The name is cleared after any checksum-valid reply, so a later reply is not
                ' decoded as the same command.
                LocalData.CommandName = ""
            Else
                Return Nothing
            End If
        ElseIf LocalData.JudgeCheck(Data) Then
            If Data(1) = &H3 Then
                ' The length tells which read was answered: 9 bytes for the two-register search or
                ' parameter read, 29 for the twelve-channel data read. Other lengths return mv
                ' with DataType 0.
                Select Case Data.Length
                    Case 9
                        ' Searches and parameter reads both get a 9-byte reply, so CommandName
                        ' picks the DataType. Any other name counts as a parameter read.
                        If LocalData.CommandName = "搜索设备" Then
                            mv.DataType = CommandType.SearchData
                        ElseIf LocalData.CommandName.Trim = "读量程" Then
                            mv.DataType = CommandType.readUI
                        Else
                            mv.DataType = CommandType.Readpara
                        End If
                        mv.ModType = "IXTETOR9017"
                        ' The high byte of register 0 is the address and its low byte is the
                        ' settings byte. The high byte of register 1 is the time code. This
                        ' matches what SetPara and SetUpdateTime06 write.
                        mv.Addr = Data(3)
                        mv.Btlindex = (Data(4) And 15) - 3
                        ' Upper nibbles 0, 4, 8 and 12 are the top two bits of 0, 64, 128 and 192.
                        ' For example, 0x86 has upper nibble 8 and gives VerfyIndex 2 and Btlindex
                        ' 3. Other nibbles leave VerfyIndex at 0.
                        If Data(4) \ 16 = 0 Then
                            mv.VerfyIndex = 0
                        ElseIf Data(4) \ 16 = 4 Then
                            mv.VerfyIndex = 1
                        ElseIf Data(4) \ 16 = 8 Then
                            mv.VerfyIndex = 2
                        ElseIf Data(4) \ 16 = 12 Then
                            mv.VerfyIndex = 3
                        End If
                        mv.UpdateTime = Format((num * 1633 * Data(5) + num * 85) / (num * 1633) * 6.667, "0")
                    ' Same channel decoding as the 0x6C 0x63 branch, reading bytes 3 to 26 after
                    ' the Modbus header.
                    Case 29
                        mv.DataType = CommandType.ReadData
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        MV0 = (num * Data(3) * 256 + Data(4)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道0", strtime)
                        MV0 = (num * Data(5) * 256 + Data(6)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道1", strtime)
                        MV0 = (num * Data(7) * 256 + Data(8)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道2", strtime)
                        MV0 = (num * Data(9) * 256 + Data(10)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道3", strtime)
                        MV0 = (num * Data(11) * 256 + Data(12)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道4", strtime)
                        MV0 = (num * Data(13) * 256 + Data(14)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道5", strtime)
                        MV0 = (num * Data(15) * 256 + Data(16)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道6", strtime)
                        MV0 = (num * Data(17) * 256 + Data(18)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道7", strtime)
                        MV0 = (num * Data(19) * 256 + Data(20)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道8", strtime)
                        MV0 = (num * Data(21) * 256 + Data(22)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道9", strtime)
                        MV0 = (num * Data(23) * 256 + Data(24)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道10", strtime)
                        MV0 = (num * Data(25) * 256 + Data(26)) / 1000 * U0
                        strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                        _Value.Add("通道11", strtime)
                        mv.ValueHsh = _Value
                End Select
            ElseIf Data(1) = &H10 Then
                ' Write replies echo the register address in bytes 2 and 3. Joined as four hex
                ' digits, "0000" is the settings register and "0001" the time register; other
                ' addresses leave DataType 0.
                Dim s As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case s
                    Case "0000"
                        mv.DataType = CommandType.Setpara
                    Case Else
                End Select
            ElseIf Data(1) = &H6 Then
                Dim s As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case s
                    Case "0000"
                        mv.DataType = CommandType.Setpara
                    Case "0001"
                        mv.DataType = CommandType.SetUpdateTime
                    Case Else

                End Select
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
        Return mv
    End Function

    ''' <summary>
    ''' In string replies, "!" answers parameter reads, parameter writes and searches, and "&gt;"
    ''' carries readings, told apart by total length.
    ''' </summary>
    Public Function DealData(ByVal Data As String, ByVal U0 As Double) As ModuleValue
        Dim mv As New ModuleValue
        Dim _Value As New Dictionary(Of String, String)

        Dim R As Double = 1
        Dim MV0 As Double = 0
        Dim MV1 As Double = 0
        Dim MV2 As Double = 0
        Dim strtime As String = ""

        Dim list As New ArrayList
        R = 1
        If Left(Data, 1) = "!" Then
            If LocalData.CommandName = "读配置参数" Then
                LocalData.CommandName = ""
                mv.DataType = CommandType.Readpara
                ' Characters 2 and 3 are the hex address, 6 and 7 the decimal baud code, and 8 and
                ' 9 the hex time code. They are decoded the same way as the byte frames.
                mv.Btlindex = Val(Mid(Data, 6, 2)) - 3
                mv.Addr = Val("&H" & Mid(Data, 2, 2) & "&")
                mv.UpdateTime = Format((R * 1633 * Val("&H" & Mid(Data, 8, 2) & "&") + R * 85) / (R * 1633) * 6.667, "0")
            ElseIf LocalData.CommandName = "写配置参数" Then
                mv.DataType = CommandType.Setpara
                LocalData.CommandName = ""
            ElseIf Mid(Data, 4, 4) = "9017" Then
                mv.DataType = CommandType.SearchData
                mv.Addr = Val("&H" & Mid(Data, 2, 2) & "&")
                mv.ModType = "IXTETOR" & Mid(Data, 4, 4)
            End If
        End If
        If Left(Data, 1) = ">" Then
            ' A 58-character reply holds eight 7-character fields from position 2, for channels 0
            ' to 7. Val reads each field as a decimal, so "+01.234" gives 1.234.
            If Data.Length = 58 Then
                mv.DataType = CommandType.ReadData07
                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                ' R is 1 here, so each reading is the field value times U0.
                MV0 = R * Val(Mid(Data, 2, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道0", strtime)
                MV0 = R * Val(Mid(Data, 9, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道1", strtime)
                MV0 = R * Val(Mid(Data, 16, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道2", strtime)
                MV0 = R * Val(Mid(Data, 23, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道3", strtime)
                MV0 = R * Val(Mid(Data, 30, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道4", strtime)
                MV0 = R * Val(Mid(Data, 37, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道5", strtime)
                MV0 = R * Val(Mid(Data, 44, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道6", strtime)
                MV0 = R * Val(Mid(Data, 51, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道7", strtime)
                mv.ValueHsh = _Value
            ElseIf Data.Length = 30 Then
                mv.DataType = CommandType.ReadData
                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                MV0 = R * Val(Mid(Data, 2, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道8", strtime)
                MV0 = R * Val(Mid(Data, 9, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道9", strtime)
                MV0 = R * Val(Mid(Data, 16, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道10", strtime)
                MV0 = R * Val(Mid(Data, 23, 7)) * U0
                strtime = Format(MV0, "#0.000") & ",," & mv.GatherTime
                _Value.Add("通道11", strtime)
                mv.ValueHsh = _Value
            End If

        End If

        Return mv
    End Function
End Class
