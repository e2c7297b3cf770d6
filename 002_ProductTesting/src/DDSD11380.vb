' Builds Modbus RTU request frames for a meter and decodes its replies into a ModuleValue. Each
' builder fills in the slave address, a function code (3 reads registers, 6 writes one register,
' &H10 writes several), the register address and either a count or a value, then hands the bytes
' to AddCrc to append the checksum. DealData checks a reply with LocalData.JudgeCheck and works
' out what it answers from the function code, the reply length and, for register reads, the shared
' LocalData.CommandName. That name must hold the matching request's name when the reply arrives,
' and the single-value branches reset it to "". Clock fields travel as BCD and are kept as
' two-digit strings.
Imports System
Imports System.Data
Imports System.Collections.Generic
Public Class DDSD11380
#Region "枚举"
    ''' <summary>
    ''' Tags stored in ModuleValue.DataType so the caller can tell which request a decoded reply
    ''' answers.
    ''' </summary>
    Public Enum CommandType
        SearchSingle = 1
        ReadData = 2
        ReadElec = 3
        ClearElec = 5
        ReadTime = 7
        SetTime = 8
        SetYear = 9
        SetMonth = 10
        SetDay = 11
        SetWeek = 12
        SetHour = 13
        SetMinuter = 14
        SetSecond = 15
        SetAddr = 16
        SetBtl = 17
        ReadAddr = 18
        ReadBTL = 19
        ReadSecond = 20
        ReadMinute = 21
        ReadHour = 22
        ReadWeek = 23
        ReadDay = 24
        ReadMonth = 25
        ReadYear = 26
    End Enum
#End Region

    ''' <summary>
    ''' Returns a new array two bytes longer than cmd, with cmd copied in front and the checksum of
    ''' cmd appended; cmd itself is left unchanged.
    ''' </summary>
    Private Function AddCrc(cmd As Byte()) As Byte()
        Dim DecCrc As System.Int64
        Dim CRC16 As String
        Dim LL, High As Byte
        Dim Temp() As Byte
        Dim Dim1 As Integer = UBound(cmd)
        ReDim Temp(Dim1 + 2)
        For i = 0 To UBound(cmd)
            Temp(i) = cmd(i)
        Next

        '计算crc，转换crc高低位
        DecCrc = LocalData.CRC(cmd)
        ' Right keeps only the last four hex digits, so a checksum above &HFFFF is cut down to 16
        ' bits, and a short one is padded with leading zeros.
        CRC16 = Right("0000" & Hex(DecCrc), 4)
        ' LL takes the first two hex digits (the high-order byte) and High takes the last two, so
        ' the names are swapped relative to what they hold.
        LL = Val("&H" & CRC16.Substring(0, 2))
        High = Val("&H" & CRC16.Substring(2, 2))

        '组成发送字节
        Temp(Dim1 + 1) = High
        ' The low-order byte is appended first. For example, a checksum of &H1234 ends the frame
        ' with &H34, &H12.
        Temp(Dim1 + 2) = LL

        AddCrc = Temp
    End Function

    '搜索设备  
    Function SearchSingle(Addr As Integer) As Byte()
        ' Assigning Addr to a Byte raises OverflowException for values outside 0 to 255, and the
        ' same holds for every builder below.
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H1
        Temp(3) = &HFB
        Temp(4) = &H0
        Temp(5) = &H1
        ' Reads one register at &H01FB, the same frame that ReadAddr sends. DealData tells the two
        ' replies apart only through LocalData.CommandName.
        Return AddCrc(Temp)
    End Function

    ''' <summary>
    ''' 读数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    Public Function ReadData(Addr As Integer) As Byte()
        ' Reads seven registers starting at &H0006. The 14 data bytes in the reply fall into
        ' DealData's length case 12.
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H0
        Temp(3) = &H6
        Temp(4) = &H0
        Temp(5) = &H7
        Return AddCrc(Temp)
    End Function

    ''' <summary>
    ''' Reads six registers starting at &amp;H0000. The 12 data bytes in the reply fall into
    ''' DealData's length case 10.
    ''' </summary>
    Public Function ReadElec(Addr As Integer) As Byte()
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H0
        Temp(3) = &H0
        Temp(4) = &H0
        Temp(5) = &H6
        Return AddCrc(Temp)
    End Function

    ''' <summary>
    ''' Writes the value 0 to register &amp;H0227 using function 6.
    ''' </summary>
    Public Function ClearElec06(Addr As Integer) As Byte()
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H6
        Temp(2) = &H2
        Temp(3) = &H27
        Temp(4) = &H0
        Temp(5) = &H0
        Return AddCrc(Temp)
    End Function

    ''' <summary>
    ''' Clears the same register as ClearElec06 using function &amp;H10: count 1, byte count 2,
    ''' value &amp;H0000. Its echo decodes to ClearElec in DealData.
    ''' </summary>
    Public Function ClearElec(Addr As Integer) As Byte()
        Dim Temp(8) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H10
        Temp(2) = &H2
        Temp(3) = &H27
        Temp(4) = &H0
        Temp(5) = &H1
        Temp(6) = &H2
        Temp(7) = &H0
        Temp(8) = &H0
        Return AddCrc(Temp)
    End Function

    '读取地址
    Public Function ReadAddr(Addr As Integer) As Byte()
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H1
        Temp(3) = &HFB
        Temp(4) = &H0
        Temp(5) = &H1
        Return AddCrc(Temp)
    End Function

    Public Function ReadBTL(Addr As Integer) As Byte()
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H2
        Temp(3) = &H26
        Temp(4) = &H0
        Temp(5) = &H1
        Return AddCrc(Temp)
    End Function

    ''' <summary>
    ''' Writes register &amp;H0226 with a one-hot code taken from BtlIndex. For example, index 2
    ''' sends &amp;H20.
    ''' </summary>
    Public Function Setbtl06(Addr As Integer, mv As ModuleValue) As Byte()
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H6
        Temp(2) = &H2
        Temp(3) = &H26
        Temp(4) = &H0
        ' A BtlIndex outside 0 to 4 leaves the value byte at 0. DealData's ReadBTL branch uses the
        ' inverse of this table.
        Select Case mv.BtlIndex
            Case 0 : Temp(5) = &H8
            Case 1 : Temp(5) = &H10
            Case 2 : Temp(5) = &H20
            Case 3 : Temp(5) = &H40
            Case 4 : Temp(5) = &H80
        End Select
        Return AddCrc(Temp)
    End Function
    ''' <summary>
    ''' The frame goes to the current address aDDR and writes the new address mv.Addr into register
    ''' &amp;H01FB, so later requests must use mv.Addr.
    ''' </summary>
    Public Function Setaddr06(aDDR As Integer, mv As ModuleValue) As Byte()
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = aDDR
        Temp(1) = &H6
        Temp(2) = &H1
        Temp(3) = &HFB
        Temp(4) = &H0
        Temp(5) = mv.Addr
        Return AddCrc(Temp)
    End Function

    ''' <summary>
    ''' Reads the seven clock registers 500 to 506 (&amp;H01F4 to &amp;H01FA), from year down to
    ''' second.
    ''' </summary>
    Public Function ReadTime(Addr As Integer) As Byte()
        Dim Temp(5) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H1
        Temp(3) = &HF4
        Temp(4) = &H0
        Temp(5) = &H7
        Return AddCrc(Temp)
    End Function

    ''' <summary>
    ''' Builds a write of seven registers with a byte count of 14. Each register's high byte, at the
    ''' odd indices 7 to 19, stays 0, and its low byte holds one field.
    ''' </summary>
    Public Function SetTime(Addr As Integer, mv As ModuleValue) As Byte()
        Dim Temp(20) As Byte     'dim1+1 + crc
        Temp(0) = Addr
        Temp(1) = &H10
        Temp(2) = &H1
        Temp(3) = &HF4
        Temp(4) = &H0
        Temp(5) = &H7
        Temp(6) = &HE

        ' Val reads the decimal digits as hex, so a Years value of "24" is sent as &H24 (BCD). The
        ' trailing "&" makes the literal a Long.
        Temp(8) = Val("&H" & mv.Years & "&")
        Temp(10) = Val("&H" & mv.Months & "&")
        Temp(12) = Val("&H" & mv.Days & "&")
        Temp(14) = Val("&H" & mv.Weeks & "&")
        Temp(16) = Val("&H" & mv.Hours & "&")
        Temp(18) = Val("&H" & mv.Minutes & "&")
        Temp(20) = Val("&H" & mv.Seconds & "&")
        Return AddCrc(Temp)
    End Function

    Public Function SetTime06(Addr As Integer, MV As ModuleValue, Index As Integer) As Byte()
        Dim temp(5) As Byte
        Dim tempstr As String
        temp(0) = Addr
        temp(1) = &H6
        ' Index 2 to 8 (second to year) selects registers 506 down to 500 (&H1FA to &H1F4), the
        ' order SetTime uses. For example, Index 4 gives "01F8", sent as &H01, &HF8. An Index
        ' outside that range leaves the value byte at 0.
        tempstr = Right("0000" & Hex(500 + 8 - Index), 4)
        ' The string "&H01" is converted to the Byte &H01 when assigned, because VB's
        ' string-to-number conversion accepts the &H prefix.
        temp(2) = "&H" & Left(tempstr, 2)
        temp(3) = "&H" & Right(tempstr, 2)
        temp(4) = &H0
        Select Case Index - 2
            ' Prefixing the decimal digits with "&H" sends the field as BCD, as SetTime does.
            Case 0 : temp(5) = Val("&H" & MV.Seconds & "&")
            Case 1 : temp(5) = Val("&H" & MV.Minutes & "&")
            Case 2 : temp(5) = Val("&H" & MV.Hours & "&")
            Case 3 : temp(5) = Val("&H" & MV.Weeks & "&")
            Case 4 : temp(5) = Val("&H" & MV.Days & "&")
            Case 5 : temp(5) = Val("&H" & MV.Months & "&")
            Case 6 : temp(5) = Val("&H" & MV.Years & "&")
        End Select
        Return AddCrc(temp)
    End Function

    ''' <summary>
    ''' Reads one clock register at 506 - Index. Index 0 gives the seconds register (&amp;H01FA) and
    ''' Index 6 gives the year register (&amp;H01F4), which is a different numbering from
    ''' SetTime06's Index.
    ''' </summary>
    Public Function ReadTimeSingle(Addr As Integer, Index As Integer) As Byte()
        Dim Temp(5) As Byte
        Dim tempstr As String
        '发送地址对齐
        Temp(0) = Addr
        '功能码
        Temp(1) = &H3
        '起始寄存器地址
        tempstr = Right("0000" & Hex(506 - Index), 4)
        Temp(2) = "&H" & Left(tempstr, 2)
        Temp(3) = "&H" & Right(tempstr, 2)
        '寄存器长度
        Temp(4) = &H0
        Temp(5) = &H1

        Return AddCrc(Temp)
    End Function

    ''' <summary>
    ''' Holds both the parameters the builders send and everything DealData decodes. Any field a
    ''' given reply does not set keeps its default value.
    ''' </summary>
    Public Class ModuleValue
        Public DataType As CommandType
        Public ModBtl As String
        Public BtlIndex As Integer
        Public ModSetting As String
        Public ModType As String
        Public Addr As Integer
        Public Version As String
        ''' <summary>
        ''' Maps a Chinese quantity name to "value,unit,gather time". DealData replaces this
        ''' dictionary wholesale instead of adding to it.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        Public ParityIndex As Integer
        Public Years As String
        Public Months As String
        Public Days As String
        Public Weeks As String
        Public Hours As String
        Public Minutes As String
        Public Seconds As String
        ''' <summary>
        ''' Holds the three decoded energy values as Doubles, in the same order as the ValueHsh
        ''' entries.
        ''' </summary>
        Public dnarr As New ArrayList
    End Class

    ''' <summary>
    ''' Returns Nothing when LocalData.JudgeCheck rejects the frame. Otherwise it returns a
    ''' ModuleValue whose DataType stays 0, matching no CommandType member, when the function code,
    ''' length or register address is not recognised.
    ''' </summary>
    Public Function DealData(Data() As Byte) As ModuleValue
        Dim ReValue As New ModuleValue
        Dim tmpstr As String = ""
        Dim YValue As Double = 1
        Dim resarr As New ArrayList

        If LocalData.JudgeCheck(Data) = False Then
            Return Nothing
        End If

        '读保持寄存器
        If Data(1) = &H3 Then

            ' A read reply is address, function, byte count, data and two checksum bytes, so
            ' Length - 7 equals the data bytes minus 2. Case 0 is one register, case 12 is seven
            ' registers and case 10 is six.
            Select Case Data.Length - 7
                Case 0
                    If LocalData.CommandName = "读地址" Then
                        ReValue.DataType = CommandType.ReadAddr
                        LocalData.CommandName = ""
                        ReValue.Addr = Data(4)
                    ElseIf LocalData.CommandName = "读波特率" Then
                        ReValue.DataType = CommandType.ReadBTL
                        LocalData.CommandName = ""
                        Select Case Data(4)
                            Case &H8 : ReValue.BtlIndex = 0
                            Case &H10 : ReValue.BtlIndex = 1
                            Case &H20 : ReValue.BtlIndex = 2
                            Case &H40 : ReValue.BtlIndex = 3
                            Case &H80 : ReValue.BtlIndex = 4
                        End Select

                    ElseIf LocalData.CommandName = "读秒" Then
                        ReValue.DataType = CommandType.ReadSecond
                        LocalData.CommandName = ""
                        ' Hex turns the BCD byte back into its digits, so &H59 becomes "59".
                        ReValue.Seconds = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                    ElseIf LocalData.CommandName = "读分" Then
                        ReValue.DataType = CommandType.ReadMinute
                        LocalData.CommandName = ""
                        ReValue.Minutes = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                    ElseIf LocalData.CommandName = "读时" Then
                        ReValue.DataType = CommandType.ReadHour
                        LocalData.CommandName = ""
                        ReValue.Hours = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                    ElseIf LocalData.CommandName = "读周" Then
                        ReValue.DataType = CommandType.ReadWeek
                        LocalData.CommandName = ""
                        ReValue.Weeks = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                    ElseIf LocalData.CommandName = "读日" Then
                        ReValue.DataType = CommandType.ReadDay
                        LocalData.CommandName = ""
                        ReValue.Days = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                    ElseIf LocalData.CommandName = "读月" Then
                        ReValue.DataType = CommandType.ReadMonth
                        LocalData.CommandName = ""
                        ReValue.Months = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                    ElseIf LocalData.CommandName = "读年" Then
                        ReValue.DataType = CommandType.ReadYear
                        LocalData.CommandName = ""
                        ReValue.Years = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                    Else
                        '搜索单个设备
                        ReValue.DataType = CommandType.SearchSingle
                        ReValue.ModType = "DDSD-113-80"
                        ' Data(3) and Data(4) form a big-endian word divided by 1000. For example,
                        ' &H04,&HB0 = 1200 gives "V1.2".
                        ReValue.Version = "V" & Microsoft.VisualBasic.Format((YValue * Data(3) * 256 + Data(4)) / 1000, "#0.0")
                    End If
                Case 12 '读时钟
                    ' Seven-register replies come from both ReadTime and ReadData, so the command
                    ' name decides the branch. Only the clock branch resets the name.
                    If LocalData.CommandName = "读时钟" Then
                        ReValue.DataType = CommandType.ReadTime
                        ReValue.Years = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                        ReValue.Months = Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2)
                        ReValue.Days = Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2)
                        ReValue.Weeks = Microsoft.VisualBasic.Right("00" & Hex(Data(10)), 2)
                        ReValue.Hours = Microsoft.VisualBasic.Right("00" & Hex(Data(12)), 2)
                        ReValue.Minutes = Microsoft.VisualBasic.Right("00" & Hex(Data(14)), 2)
                        ReValue.Seconds = Microsoft.VisualBasic.Right("00" & Hex(Data(16)), 2)
                        LocalData.CommandName = ""
                    Else '读实时数据
                        ReValue.DataType = CommandType.ReadData

                        ReValue.GatherTime = Microsoft.VisualBasic.Now.ToString("yyyy-MM-dd HH:mm:ss")


                        Dim Hsh As New Dictionary(Of String, String)
                        ' The voltage is a big-endian word divided by 10. For example, &H08,&HFC =
                        ' 2300 gives "230.000". YValue is 1, and multiplying by it keeps the
                        ' arithmetic in Double.
                        tmpstr = Microsoft.VisualBasic.Format(YValue * (YValue * Data(3) * 256 + Data(4)) / 10, "#0.000")
                        tmpstr &= "," & "V" & "," & ReValue.GatherTime
                        Hsh.Add("相电压", tmpstr)
                        ' The current is an unsigned 32-bit big-endian value divided by 1000. For
                        ' example, bytes 0,0,&H13,&H88 give "5.000".
                        tmpstr = Microsoft.VisualBasic.Format(YValue * (Data(5) * 16777216.0 + YValue * Data(6) * 65536 + YValue * Data(7) * 256 + YValue * Data(8)) / 1000, "#0.000")
                        tmpstr &= "," & "A" & "," & ReValue.GatherTime
                        Hsh.Add("相电流", tmpstr)
                        ' Active power is decoded from Data(9) to Data(12) by LocalData.BMData4
                        ' and divided by 10000. Power factor below uses LocalData.BM on two bytes,
                        ' divided by 1000.
                        tmpstr = Microsoft.VisualBasic.Format(YValue * LocalData.BMData4(YValue * Data(9), YValue * Data(10), YValue * Data(11), YValue * Data(12)) / 10000, "#0.0000")
                        tmpstr &= "," & "kW" & "," & ReValue.GatherTime
                        Hsh.Add("有功功率", tmpstr)
                        tmpstr = Microsoft.VisualBasic.Format(YValue * (YValue * LocalData.BM(Data(13), Data(14))) / 1000, "#0.000")
                        tmpstr &= "," & "" & "," & ReValue.GatherTime
                        Hsh.Add("功率因数", tmpstr)
                        ' The frequency word is divided by 100. For example, &H13,&H88 = 5000
                        ' gives "50.00".
                        tmpstr = Microsoft.VisualBasic.Format(YValue * (YValue * Data(15) * 256 + Data(16)) / 100, "#0.00")
                        tmpstr &= "," & "Hz" & "," & ReValue.GatherTime
                        Hsh.Add("频率", tmpstr)

                        ReValue.ValueHsh = Hsh
                    End If
                Case 10 '读电量
                    ReValue.DataType = CommandType.ReadElec
                    ReValue.GatherTime = Microsoft.VisualBasic.Now.ToString("yyyy-MM-dd HH:mm:ss")

                    Dim Hsh As New Dictionary(Of String, String)
                    Dim tyvalue As Double = 0
                    ' Format rounds to four decimals, but the result is stored back into a Double.
                    ' The text in ValueHsh therefore uses the Double's default form, for example
                    ' "12.5" rather than "12.5000".
                    tyvalue = Microsoft.VisualBasic.Format(YValue * LocalData.BMData4(YValue * Data(3), YValue * Data(4), YValue * Data(5), YValue * Data(6)) / 100, "0.0000")
                    resarr.Add(tyvalue)
                    tmpstr = tyvalue & "," & "kWh" & "," & ReValue.GatherTime
                    Hsh.Add("组合有功电能", tmpstr)
                    ' Forward energy is an unsigned 32-bit big-endian value divided by 100. For
                    ' example, bytes 0,0,&H27,&H10 = 10000 give 100.
                    tyvalue = YValue * Data(7) * 16777216 + YValue * Data(8) * 65536
                    tyvalue += YValue * Data(9) * 256 + YValue * Data(10)
                    tyvalue = Microsoft.VisualBasic.Format(YValue * tyvalue / 100, "0.0000")
                    resarr.Add(tyvalue)
                    tmpstr = tyvalue & "," & "kWh" & "," & ReValue.GatherTime
                    Hsh.Add("正向有功电能", tmpstr)
                    tyvalue = YValue * Data(11) * 16777216 + YValue * Data(12) * 65536
                    tyvalue += YValue * Data(13) * 256 + YValue * Data(14)
                    tyvalue = Microsoft.VisualBasic.Format(YValue * tyvalue / 100, "0.0000")
                    resarr.Add(tyvalue)
                    tmpstr = tyvalue & "," & "kWh" & "," & ReValue.GatherTime
                    Hsh.Add("反向有功电能", tmpstr)

                    ReValue.dnarr = resarr
                    ReValue.ValueHsh = Hsh
            End Select
        Else
            ' Write replies echo the register address in Data(2) and Data(3). That address,
            ' formatted as four hex digits, identifies which setting was confirmed.
            If Data(1) = &H10 Then
                '46  16   2  39     0   1       2    0   0
                Select Case Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                    Case "0227"
                        ReValue.DataType = CommandType.ClearElec
                    Case "01F4"
                        ReValue.DataType = CommandType.SetTime
                End Select
            ElseIf Data(1) = &H6 Then
                Select Case Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                    Case "0227"
                        ReValue.DataType = CommandType.ClearElec
                    Case "01FB"
                        ReValue.DataType = CommandType.SetAddr
                    Case "0226"
                        ReValue.DataType = CommandType.SetBtl
                    ' A single-register write to any clock register, as sent by SetTime06, is
                    ' reported as SetTime.
                    Case "01F4", "01F5", "01F6", "01F7", "01F8", "01F9", "01FA"
                        ReValue.DataType = CommandType.SetTime
                End Select
            End If
        End If

        Return ReValue
    End Function
End Class
