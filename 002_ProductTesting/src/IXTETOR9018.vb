' Builds request commands for one device type in three encodings and turns the device's replies
' back into ModuleValue objects. The encodings are ASCII text, a binary frame with an additive
' checksum, and Modbus RTU frames with a CRC. Each builder takes the device address and, for write
' commands, the settings in a ModuleValue; the caller sends the result and passes the reply to one
' of the two DealData overloads. Replies do not say which request they answer, so parsing relies
' on the pending command name in CommandName, which matched branches clear. It also relies on the
' channel and limit that the read builders save in shared fields.
Imports System.Windows.Forms
Public Class IXTETOR9018
    ''' <summary>
    ''' The values 1 to 10 tag the kind of reply that DealData parsed. When no branch matches,
    ''' DealData leaves DataType at 0, which no member here names.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1 '搜索
        Readpara = 2
        Setpara = 3
        ReadData = 4
        ReadTDDS = 5
        SetTDDS = 6
        ReadYQJ = 7
        SetYQJ = 8
        ReadWarn = 9
        SetWarn = 10

    End Enum

    ''' <summary>
    ''' Holds the settings a builder reads and the fields DealData fills from a reply. DataType says
    ''' which of those fields a parsed result actually set.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        ''' <summary>
        ''' In the SetPara builders this is the new address, sent apart from the Addr argument that
        ''' addresses the frame. In DealData results it is the address reported by the module.
        ''' </summary>
        Public Addr As Integer
        ''' <summary>
        ''' Kept as 0 to 4. The Set builders send Btlindex + 3, and DealData maps the mode digits
        ''' "0011" to "0111" back to 0 to 4.
        ''' </summary>
        Public Btlindex As Integer 'IXTETOR9018304、IXTETOR901816采集方式
        ''' <summary>
        ''' Ranges from 0 to 3, and travels as the two leading digits "00", "01", "10" or "11" of
        ''' the parameter field.
        ''' </summary>
        Public VerfyIndex As Integer      '9018寄存器的序号，00\01\10\11
        Public ModType As String
        Public DataType As CommandType
        Public GatherTime As String
        ''' <summary>
        ''' Keys run from "通道0" to "通道5". Each value is the reading with three decimals, then two
        ''' commas, then the capture time, so a reading of 1.234 starts "1.234,,".
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String) '通道值哈希表
        Public TDIndex As Integer
        ''' <summary>
        ''' Held in hundredths. SetDSAsc divides it by 100 before sending, and the ASCII DealData
        ''' multiplies the reply by 100, so 12.34 is stored as 1234.
        ''' </summary>
        Public TDData As Integer
        ''' <summary>
        ''' Six entries, indexes 0 to 5, filled by the binary and Modbus channel reads. The ASCII
        ''' read fills TDData and TDIndex instead.
        ''' </summary>
        Public TDDataAll(5) As Integer
        ''' <summary>
        ''' Six entries sent and read in index order. Binary frames carry one byte per entry and
        ''' ASCII commands carry two characters per entry.
        ''' </summary>
        Public YQJTypeindex(5) As Integer
        Public WarnTypeIndex As Integer
        ''' <summary>
        ''' Holds "H" or "L". SetWarnAsc copies it straight into the command text.
        ''' </summary>
        Public WarnUpOrDown As String
        Public WarnData As String
    End Class

    ' The channel and the limit ("H" or "L") the last hex or Modbus read asked for: their replies
    ' do not carry them, and DealData gives them back in TDIndex and WarnUpOrDown.
    Private Shared ReadTDIndex As Integer
    ''' <summary>
    ''' Being Shared, each field holds one value for all instances. A second read built before the
    ''' first reply is parsed replaces it.
    ''' </summary>
    Private Shared ReadWarnUpOrDown As String

#Region "ASC模式命令"


    '查询模块

    Public Function SearchDataAsc(ByVal Addr As Integer)
        ' The address is sent as two uppercase hex digits, so 10 gives "$0AM" plus a carriage
        ' return. Right keeps only the low two digits of addresses above 255.
        Dim Search As String = "$" & Microsoft.VisualBasic.Right("00" & Hex(Addr), 2) & "M" & vbCr
        Return Search
    End Function

    Public Function ReadDataAsc(ByVal Addr As Integer) As String
        Dim ReadCommand As String
        ' Returns the read-all command. The "&gt;" branch of the string DealData is the only one
        ' that produces ReadData results from ASCII text.
        ReadCommand = "#" & Microsoft.VisualBasic.Right("0" & Hex(Addr), 2) & vbCr

        Return ReadCommand
    End Function
    Public Function ReadDSAsc(ByVal Addr As Integer, ByVal MV As ProductTesting.IXTETOR9018.ModuleValue) As String
        Dim Readpara As String
        ' Str puts a leading space before non-negative numbers, so Trim is needed. Address 1 with
        ' channel 3 gives "$01S03".
        Readpara = "$" & Microsoft.VisualBasic.Right("0" & Hex(Addr), 2) & "S0" & Trim(Str(MV.TDIndex)) & vbCr
        Return Readpara
    End Function
    Public Function SetDSAsc(ByVal Addr As Integer, ByVal mv As ProductTesting.IXTETOR9018.ModuleValue) As String
        Dim SetTDDS As String
        Dim Data As Double = 1
        Dim ModifyData As String
        Dim Symbol As String
        ' The sign is sent as a separate character, and only the magnitude is scaled back from
        ' hundredths.
        Data = mv.TDData
        If Data < 0 Then
            Symbol = "-"
        Else
            Symbol = "+"
        End If

        ' TDData 1234 becomes 12.34, formatted "12.3400" and cut to six characters "12.340". With
        ' address 1 and channel 0 the command is "%01S00+12.340". The fixed six characters leave
        ' fewer decimals as the whole part grows: 123.45 gives "123.45".
        ModifyData = Microsoft.VisualBasic.Left(Format(Math.Abs(Data) / 100, "0.0000"), 6)
        SetTDDS = "%" & Microsoft.VisualBasic.Right("0" & Hex(Addr), 2) & "S0" & Trim(Str(mv.TDIndex)) & Symbol & ModifyData & vbCr
        Return SetTDDS
    End Function

    Public Function ReadYQJAsc(ByVal Addr As Integer) As String
        Dim ReadYSHel As String
        ReadYSHel = "$" & Microsoft.VisualBasic.Right("0" & Hex(Addr), 2) & "L" & vbCr
        Return ReadYSHel
    End Function
    Public Function SetYQJAsc(ByVal Addr As Integer, ByVal mv As ProductTesting.IXTETOR9018.ModuleValue) As String
        Dim SetTDDS As String
        Dim Data As Double
        Dim ModifyData As String = ""
        ' Each entry becomes "0" plus its digits, so {1,2,0,0,3,4} gives "010200000304". An entry
        ' of 10 or more adds a character and shifts every later field.
        For i As Integer = 0 To 5
            Data = mv.YQJTypeindex(i)
            ModifyData += "0" & Trim(Str(Data))
        Next
        SetTDDS = "%" & Microsoft.VisualBasic.Right("0" & Hex(Addr), 2) & "L" & ModifyData & vbCr
        Return SetTDDS
    End Function
    Public Function ReadWarnAsc(ByVal Addr As Integer, ByVal index As Integer) As String
        Dim ReadYSHel As String
        Dim ModifyData As String
        ' Index 0 asks for the "H" limit, and any other index asks for "L".
        If index = 0 Then
            ModifyData = "H"
        Else
            ModifyData = "L"
        End If
        ReadYSHel = "$" & Microsoft.VisualBasic.Right("0" & Hex(Addr), 2) & "J" & ModifyData & vbCr

        Return ReadYSHel
    End Function
    Public Function SetWarnAsc(ByVal Addr As Integer, ByVal mv As ProductTesting.IXTETOR9018.ModuleValue) As String
        Dim Setpara As String
        Dim Symbol As String
        ' Val reads the leading numeric text and gives 0 for text that starts otherwise, which is
        ' sent as "+0.0000".
        If Val(mv.WarnData) < 0 Then
            Symbol = "-"
        Else
            Symbol = "+"
        End If
        ' WarnData is in the form's units, so "25" becomes "+25.0000". From 1000 upward the
        ' formatted text exceeds seven characters, and Left drops the trailing decimals.
        Symbol += Microsoft.VisualBasic.Left(Format(Math.Abs(Val(mv.WarnData)), "0.0000"), 7)
        ' Layout is "%", address, "J", the limit letter, "0" plus the type digit, then the signed
        ' value. Address 1, "H", type 2 and "25" give "%01JH02+25.0000".
        Setpara = "%" + Microsoft.VisualBasic.Right("0" + Hex(Addr), 2) + _
        "J" + mv.WarnUpOrDown + "0" + Trim(Str(mv.WarnTypeIndex)) + Trim(Symbol) + vbCr

        Return Setpara
    End Function
    Public Function ReadParaAsc(ByVal Addr As Integer) As String
        Dim Readpara As String
        ' Returns the parameter read command. Its "!" reply is picked out in the string DealData
        ' by the "00" and "01" fields before CommandName is checked.
        Readpara = "$" & Microsoft.VisualBasic.Right("0" & Hex(Addr), 2) & "2" & vbCr
        Return Readpara
    End Function
    Public Function SetParaAsc(ByVal Addr As Integer, ByVal Mv As ProductTesting.IXTETOR9018.ModuleValue) As String
        Dim Setpara As String
        Dim Btl As Integer
        Dim data As String
        Dim Verify As String
        ' Btlindex 0 to 4 is converted as 3 to 7, the codes DealData maps back to 0 to 4. The
        ' result is padded on the left to four characters.
        data = Microsoft.VisualBasic.Right("0000" & ZHuanHuan(CStr(Mv.Btlindex + 3)), 4) '设置采集方式
        Verify = Microsoft.VisualBasic.Right("00" & ZHuanHuan(Mv.VerfyIndex), 2) '设置校验位
        ' The eight characters are two for VerfyIndex, "00", and four for the mode. This is the
        ' layout DealData takes apart with Left 2 and Right 4, where "0011" in the last four means
        ' Btlindex 0.
        data = Verify & "00" & data
        Btl = Mv.Btlindex + 3
        ' The frame's own address comes from Addr and the new address from Mv.Addr, each as two
        ' hex digits. Each four-character half of data passes through BCDToHex, and "00" fields
        ' sit before and after them.
        Setpara = "%" & Microsoft.VisualBasic.Right("0" & Hex(Addr), 2) & Microsoft.VisualBasic.Right("0" & Hex(Val(Mv.Addr)), 2) _
        & "00" & BCDToHex(Microsoft.VisualBasic.Left(data, 4)) & BCDToHex(Microsoft.VisualBasic.Right(data, 4)) & "00" & vbCr
        Return Setpara
    End Function
#End Region
#Region "Hex模式命令"

    '查询模块

    Public Function SearchDataHex(ByVal Addr As Integer) As Byte()
        ' Every binary builder fills two fixed lead bytes, the address, a count of the bytes after
        ' it, and a function byte (3 to read, 6 or &amp;H10 to write). Then come the register,
        ' count and payload bytes, a checksum, and the &amp;H0D terminator. An Addr above 255
        ' fails the conversion to Byte.
        Dim SearchData(9) As Byte
        Dim Check As Double = 0
        SearchData(0) = &H4C
        SearchData(1) = &H57
        SearchData(2) = Addr
        ' Counts the bytes after it: indexes 4 to 9 make six here. The write builders raise it to
        ' 8, 10 or 12 as their frames grow, so adding a field means updating this byte.
        SearchData(3) = &H6
        SearchData(4) = &H3
        SearchData(5) = &H0
        SearchData(6) = &H0
        SearchData(7) = &H2
        ' The checksum is the sum of bytes 2 to 7 modulo 256. Address 1 gives 1+6+3+0+0+2 = 12, so
        ' byte 8 is &amp;H0C. DealData checks replies by the same rule.
        Check = 0
        For i = 2 To 7
            Check += SearchData(i)
        Next i
        Check = Check Mod 256
        SearchData(8) = Check
        SearchData(9) = &HD
        Return SearchData
    End Function
    '读模拟量
    Public Function ReadDataHex(ByVal Addr As Integer) As Byte()
        ' Same frame as the search with register bytes 0, 1 and count 6. DealData reads the reply
        ' as six two-byte readings starting at byte 5.
        Dim ReadData(9) As Byte
        Dim Check As Double
        ReadData(0) = &H4C
        ReadData(1) = &H57
        ReadData(2) = Addr
        ReadData(3) = &H6
        ReadData(4) = &H3
        ReadData(5) = &H0
        ReadData(6) = &H1
        ReadData(7) = &H6
        For i = 2 To 7
            Check += ReadData(i)
        Next i
        Check = Check Mod 256
        ReadData(8) = Check
        ReadData(9) = &HD
        Return ReadData
    End Function

    Public Function ReadTDDSHex(ByVal Addr As Integer, ByVal MV As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim ReadTDDS(9) As Byte
        Dim Check As Long
        ' Saved before the frame is returned so that DealData can put the channel back into
        ' TDIndex when the six-value reply arrives.
        ReadTDIndex = MV.TDIndex
        ReadTDDS(0) = &H4C
        ReadTDDS(1) = &H57
        ReadTDDS(2) = Addr
        ReadTDDS(3) = &H6
        ReadTDDS(4) = &H3
        ReadTDDS(5) = &H0
        ReadTDDS(6) = &H7
        ReadTDDS(7) = &H6
        For i = 2 To 7
            Check += ReadTDDS(i)
        Next i
        Check = Check Mod 256
        ReadTDDS(8) = Check
        ReadTDDS(9) = &HD
        Return ReadTDDS
    End Function
    Public Function SetTDDSHex(ByVal Addr As Integer, ByVal MV As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim SetTDDS(11) As Byte
        Dim ModifyData As String
        Dim Check As Double = 0
        Dim Data As Double = 1
        Dim ND As String

        ' TDData of 12 gives 1200 = &amp;H4B0, padded to "04B0" and sent as &amp;H04 and &amp;H
        ' B0. Data is a Double, so Int floors any fraction.
        Data = Val(MV.TDData) * 100
        Data = Math.Abs(Int(Data))
        If Val(MV.TDData) < 0 Then
            ' For a negative value, the first of the four hex digits goes through ZHuanHuan. The
            ' last three characters of that result get a "1" in front and pass through BCDToHex,
            ' and the other three digits are joined back on.
            ModifyData = (Microsoft.VisualBasic.Right("0000" & Hex(Data), 4))
            ND = ZHuanHuan((Microsoft.VisualBasic.Left(ModifyData, 1)))
            ND = "1" & Microsoft.VisualBasic.Right(ND, 3)
            ModifyData = BCDToHex(ND) & Microsoft.VisualBasic.Right(ModifyData, 3)
        Else
            ' Right keeps only four hex digits, so magnitudes above &amp;HFFFF lose their high
            ' digits.
            ModifyData = (Microsoft.VisualBasic.Right("0000" & Hex(Data), 4))
        End If

        SetTDDS(0) = &H4C
        SetTDDS(1) = &H57
        SetTDDS(2) = Addr
        SetTDDS(3) = &H8
        SetTDDS(4) = &H6
        SetTDDS(5) = &H0
        ' Channels 0 to 5 become register bytes 1 to 6. Byte 7 is fixed at 1, and the two value
        ' bytes follow it.
        SetTDDS(6) = 1 + MV.TDIndex
        SetTDDS(7) = &H1
        ' VB converts the "&amp;H"-prefixed text to the byte value, so "&amp;H04" stores 4.
        SetTDDS(8) = "&H" & Microsoft.VisualBasic.Left(ModifyData, 2)
        SetTDDS(9) = "&H" & Microsoft.VisualBasic.Right(ModifyData, 2)
        Check = 0
        ' The sum here covers bytes 2 to 9, because this frame has two more bytes than a read.
        For i = 2 To 9
            Check += SetTDDS(i)
        Next i
        Check = Check Mod 256
        SetTDDS(10) = Check
        SetTDDS(11) = &HD
        Return SetTDDS
    End Function

    Public Function ReadYQJHex(ByVal Addr As Integer) As Byte()
        Dim ReadYSHe(9) As Byte
        Dim Check As Long
        ReadYSHe(0) = &H4C
        ReadYSHe(1) = &H57
        ReadYSHe(2) = Addr
        ReadYSHe(3) = &H6
        ReadYSHe(4) = &H3
        ReadYSHe(5) = &H0
        ReadYSHe(6) = &HD
        ReadYSHe(7) = &H3
        For i = 2 To 7
            Check += ReadYSHe(i)
        Next i
        Check = Check Mod 256
        ReadYSHe(8) = Check
        ReadYSHe(9) = &HD
        Return ReadYSHe
    End Function

    ''' <summary>
    ''' Six type entries go into bytes 8 to 13 unchanged. An entry outside 0 to 255 fails the
    ''' conversion to Byte.
    ''' </summary>
    Public Function SetYQJHex(ByVal Addr As Integer, ByVal mv As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim setTypeData(15) As Byte
        Dim Check As Long
        setTypeData(0) = &H4C
        setTypeData(1) = &H57
        setTypeData(2) = Addr
        setTypeData(3) = &HC
        setTypeData(4) = &H10
        setTypeData(5) = &H0
        setTypeData(6) = &H0
        setTypeData(7) = &H3
        For i = 8 To 13
            ' Entry i lands in byte 8 + i, so the device sees the entries in index order.
            setTypeData(i) = mv.YQJTypeindex(i - 8)
        Next i
        Check = 0
        For i = 2 To 13
            Check += setTypeData(i)
        Next i
        Check = Check Mod 256
        setTypeData(14) = Check
        setTypeData(15) = &HD
        Return setTypeData
    End Function
    Public Function ReadWarnHex(ByVal Addr As Integer, ByVal index As Integer) As Byte()
        Dim ReadParas(9) As Byte
        Dim Check As Long
        ReadParas(0) = &H4C
        ReadParas(1) = &H57
        ReadParas(2) = Addr
        ReadParas(3) = &H6
        ReadParas(4) = &H3
        ReadParas(5) = &H0
        ' Index 0 reads register &amp;H10 and records "H"; any other index reads &amp;H12 and
        ' records "L", which DealData copies into WarnUpOrDown.
        If index = 0 Then
            ReadParas(6) = &H10 '某通道第一路或第二路的地址码（待定）
            ReadWarnUpOrDown = "H"
        Else
            ReadParas(6) = &H12
            ReadWarnUpOrDown = "L"
        End If

        ReadParas(7) = &H2
        Check = 0
        For i = 2 To 7
            Check += ReadParas(i)
        Next i
        Check = Check Mod 256
        ReadParas(8) = Check
        ReadParas(9) = &HD
        Return ReadParas
    End Function
    Public Function SetWarnHex(ByVal Addr As Integer, ByVal Index As Integer, ByVal Mv As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim Setpara(13) As Byte
        Dim Check As Long
        Dim data As String
        Dim Nd As String
        Dim NDData As Long
        ' Assigning to a Long rounds rather than floors, so "25.257" gives 2526 before Int. "25"
        ' gives 2500 = &amp;H09C4, sent as &amp;H09 and &amp;HC4.
        NDData = Val(Mv.WarnData) * 100
        NDData = Math.Abs(Int(NDData))
        If Val(Mv.WarnData) < 0 Then
            data = Microsoft.VisualBasic.Right("0000" & Hex(NDData), 4)
            Nd = ZHuanHuan((Microsoft.VisualBasic.Left(data, 1)))
            Nd = "1" & Microsoft.VisualBasic.Right(Nd, 3)
            data = BCDToHex(Nd) & Microsoft.VisualBasic.Right(data, 3)
        Else
            data = Microsoft.VisualBasic.Right("0000" & Hex(NDData), 4)
        End If

        Setpara(0) = &H4C
        Setpara(1) = &H57
        Setpara(2) = Addr
        Setpara(3) = &HA
        Setpara(4) = &H10
        Setpara(5) = &H0
        ' Index 0 writes register 3 and any other index writes register 5.
        If Index = 0 Then
            Setpara(6) = &H3 '第一报警点地址
        Else
            Setpara(6) = &H5
        End If

        Setpara(7) = &H2
        Setpara(8) = &H0
        ' Byte 8 is fixed at 0 and byte 9 carries the warning type, ahead of the two value bytes.
        Setpara(9) = Mv.WarnTypeIndex
        Setpara(10) = "&H" & Microsoft.VisualBasic.Left(data, 2)
        Setpara(11) = "&H" & Microsoft.VisualBasic.Right(data, 2)
        Check = 0
        For i = 2 To 11
            Check += Setpara(i)
        Next i
        Check = Check Mod 256
        Setpara(12) = Check
        Setpara(13) = &HD
        Return Setpara
    End Function
    Public Function ReadParaHex(ByVal Addr As Integer) As Byte()
        Dim ReadParas(9) As Byte
        Dim Check As Long
        ReadParas(0) = &H4C
        ReadParas(1) = &H57
        ReadParas(2) = Addr
        ReadParas(3) = &H6
        ReadParas(4) = &H3
        ReadParas(5) = &H0
        ReadParas(6) = &H0
        ReadParas(7) = &H1
        Check = 0
        For i = 2 To 7
            Check += ReadParas(i)
        Next i
        Check = Check Mod 256
        ReadParas(8) = Check
        ReadParas(9) = &HD
        Return ReadParas
    End Function

    ''' <summary>
    ''' Packs the new address into byte 8 and the VerfyIndex and mode field into byte 9, inside the
    ''' same frame header as the other writes.
    ''' </summary>
    Public Function SetParaHex(ByVal Addr As Integer, ByVal mv As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim Setpara(11) As Byte
        Dim Verfy As String
        Dim Check As Long
        Dim data As String
        ' Uses the same eight-character VerfyIndex, "00" and mode layout as SetParaAsc.
        data = Microsoft.VisualBasic.Right("0000" & ZHuanHuan(CStr(mv.Btlindex + 3)), 4)
        Verfy = Microsoft.VisualBasic.Right("00" & ZHuanHuan(mv.VerfyIndex), 2)
        data = Verfy & "00" & data

        Setpara(0) = &H4C
        Setpara(1) = &H57
        Setpara(2) = Addr
        Setpara(3) = &H8
        Setpara(4) = &H6
        Setpara(5) = &H0
        Setpara(6) = &H0
        Setpara(7) = &H1
        Setpara(8) = Val(mv.Addr)
        ' The two BCDToHex results are joined into a single "&amp;H" number. Each must therefore
        ' be one hex digit, or the value overflows the Byte.
        Setpara(9) = "&H" & BCDToHex(Microsoft.VisualBasic.Left(data, 4)) & BCDToHex(Microsoft.VisualBasic.Right(data, 4))
        Check = 0
        For i = 2 To 9
            Check += Setpara(i)
        Next i
        Check = Check Mod 256
        Setpara(10) = Check
        Setpara(11) = &HD
        Return Setpara
    End Function
    ''' <summary>
    ''' Modbus RTU read of holding register 0 with count 1. The frame holds the address, function 3,
    ''' and the start and count as high/low byte pairs.
    ''' </summary>
    Public Function SearchData(ByVal Addr As Integer) As Byte()
        Dim SearchBytes(5) As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim crcHexgao, crcHexdi As Byte
        SearchBytes(0) = Addr
        SearchBytes(1) = &H3
        SearchBytes(2) = &H0
        SearchBytes(3) = &H0
        SearchBytes(4) = &H0
        SearchBytes(5) = &H1
        ' The CRC is taken over the six bytes before the array grows. Growing it first would fold
        ' the two empty CRC slots into the calculation.
        crc = LocalData.CRC(SearchBytes)
        ' The CRC is padded to four hex digits and split into high and low bytes, which are
        ' appended low byte first, so &amp;H1234 goes out as &amp;H34, &amp;H12.
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        crcHexgao = Val("&H" & crcHex.Substring(0, 2))
        crcHexdi = Val("&H" & crcHex.Substring(2, 2))
        ReDim Preserve SearchBytes(7)
        SearchBytes(6) = crcHexdi
        SearchBytes(7) = crcHexgao
        Return SearchBytes
    End Function
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim ReadBytes(5) As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim crcHexgao, crcHexdi As Byte
        ReadBytes(0) = Addr
        ReadBytes(1) = &H3
        ReadBytes(2) = &H0
        ' Reads six registers from &amp;H0E. The 17-byte reply lands in the Length - 7 = 10 case
        ' of DealData.
        ReadBytes(3) = &HE
        ReadBytes(4) = &H0
        ReadBytes(5) = &H6
        crc = LocalData.CRC(ReadBytes)
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        crcHexgao = Val("&H" & crcHex.Substring(0, 2))
        crcHexdi = Val("&H" & crcHex.Substring(2, 2))
        ReDim Preserve ReadBytes(7)
        ReadBytes(6) = crcHexdi
        ReadBytes(7) = crcHexgao
        Return ReadBytes
    End Function
    '读通道底数
    Public Function ReadTDDS(ByVal Addr As Integer, ByVal MV As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim ReadTDDSBytes(5) As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim crcHexgao, crcHexdi As Byte
        ' Reads six registers from register 1, the same reply size as ReadData, so DealData uses
        ' CommandName to tell the two apart.
        ReadTDIndex = MV.TDIndex
        ReadTDDSBytes(0) = Addr
        ReadTDDSBytes(1) = &H3
        ReadTDDSBytes(2) = &H0
        ReadTDDSBytes(3) = &H1
        ReadTDDSBytes(4) = &H0
        ReadTDDSBytes(5) = &H6
        crc = LocalData.CRC(ReadTDDSBytes)
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        crcHexgao = Val("&H" & crcHex.Substring(0, 2))
        crcHexdi = Val("&H" & crcHex.Substring(2, 2))
        ReDim Preserve ReadTDDSBytes(7)
        ReadTDDSBytes(6) = crcHexdi
        ReadTDDSBytes(7) = crcHexgao
        Return ReadTDDSBytes
    End Function
    Public Function SetTDDS(ByVal Addr As Integer, ByVal MV As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim SetTDDSBytes() As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim ND As String
        Dim ModifyData As String
        Dim NDData As Long
        Dim CrcHexData() As Byte
        Dim CrcHexgao, CrcHexdi As Byte
        Dim Index As Integer = MV.TDIndex '通道值
        Dim DataHex As String
        ReDim CrcHexData(1)
        ' As in SetWarnHex, assigning to a Long rounds to the nearest whole hundredth before the
        ' sign is handled.
        NDData = Val(MV.TDData) * 100
        NDData = Math.Abs(Int(NDData))
        If Val(MV.TDData) < 0 Then
            ModifyData = (Microsoft.VisualBasic.Right("0000" & Hex(NDData), 4))
            ND = ZHuanHuan((Microsoft.VisualBasic.Left(ModifyData, 1)))
            ND = "1" & Microsoft.VisualBasic.Right(ND, 3)
            ModifyData = BCDToHex(ND) & Microsoft.VisualBasic.Right(ModifyData, 3)
        Else
            ModifyData = (Microsoft.VisualBasic.Right("0000" & Hex(NDData), 4))
        End If
        ' Channels 0 to 5 give "0001" to "0006", which are registers 1 to 6, the range ReadTDDS
        ' reads. An Index + 1 of 10 or more produces five characters.
        DataHex = "000" & Trim(CStr(Index + 1))
        CrcHexData(0) = "&H" & Microsoft.VisualBasic.Left(ModifyData, 2)
        CrcHexData(1) = "&H" & Microsoft.VisualBasic.Right(ModifyData, 2)

        ReDim SetTDDSBytes(8)
        SetTDDSBytes(0) = Addr
        ' Function &amp;H10 writes one register, with a count of 0,1 and a byte count of 2,
        ' followed by the two value bytes.
        SetTDDSBytes(1) = &H10
        SetTDDSBytes(2) = "&H" & Microsoft.VisualBasic.Left(DataHex, 2)
        SetTDDSBytes(3) = "&H" & Microsoft.VisualBasic.Right(DataHex, 2)
        SetTDDSBytes(4) = &H0
        SetTDDSBytes(5) = &H1
        SetTDDSBytes(6) = &H2
        SetTDDSBytes(7) = CrcHexData(0)
        SetTDDSBytes(8) = CrcHexData(1)

        ' The CRC covers the nine bytes before the array grows to eleven, and is appended low byte
        ' first as in SearchData.
        crc = LocalData.CRC(SetTDDSBytes)
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        CrcHexgao = Val("&H" & crcHex.Substring(0, 2))
        CrcHexdi = Val("&H" & crcHex.Substring(2, 2))
        ReDim Preserve SetTDDSBytes(10)
        SetTDDSBytes(9) = CrcHexdi
        SetTDDSBytes(10) = CrcHexgao
        Return SetTDDSBytes
    End Function
    ''' <summary>
    ''' Writes register 0 with the parameter byte first and the new address second. DealData reads a
    ''' one-register reply in the same order, from Data(3) and Data(4).
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal mv As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim SetParaBytes(8) As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim data As String
        Dim Verfy As String
        Dim CrcHexdi, CrcHexgao As Byte
        data = Microsoft.VisualBasic.Right("0000" & ZHuanHuan(CStr(mv.Btlindex + 3)), 4)
        Verfy = Microsoft.VisualBasic.Right("00" & ZHuanHuan(mv.VerfyIndex), 2)
        data = Verfy & "00" & data
        SetParaBytes(0) = Addr
        SetParaBytes(1) = &H10
        SetParaBytes(2) = &H0
        SetParaBytes(3) = &H0
        SetParaBytes(4) = &H0
        SetParaBytes(5) = &H1
        SetParaBytes(6) = &H2
        ' The same single-byte packing as SetParaHex byte 9, so each BCDToHex result must be one
        ' hex digit.
        SetParaBytes(7) = "&H" & BCDToHex(Microsoft.VisualBasic.Left(data, 4)) & BCDToHex(Microsoft.VisualBasic.Right(data, 4))
        SetParaBytes(8) = Val(mv.Addr)
        crc = LocalData.CRC(SetParaBytes)
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        CrcHexgao = Val("&H" & crcHex.Substring(0, 2))
        CrcHexdi = Val("&H" & crcHex.Substring(2, 2))
        ReDim Preserve SetParaBytes(10)
        SetParaBytes(9) = CrcHexdi
        SetParaBytes(10) = CrcHexgao
        Return SetParaBytes
    End Function
    '读元器件
    Public Function ReadYQJ(ByVal Addr As Integer) As Byte()
        Dim ReadYSHe(5) As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim crcHexgao, crcHexdi As Byte

        ReadYSHe(0) = Addr
        ReadYSHe(1) = &H3
        ReadYSHe(2) = &H0
        ' Reads three registers from register 7, which holds the six type bytes. The 11-byte reply
        ' lands in the Length - 7 = 4 case.
        ReadYSHe(3) = &H7
        ReadYSHe(4) = &H0
        ReadYSHe(5) = &H3

        crc = LocalData.CRC(ReadYSHe)
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        crcHexgao = Val("&H" & crcHex.Substring(0, 2))
        crcHexdi = Val("&H" & crcHex.Substring(2, 2))

        ReDim Preserve ReadYSHe(7)
        ReadYSHe(6) = crcHexdi
        ReadYSHe(7) = crcHexgao
        Return ReadYSHe
    End Function
    Public Function SetYQJ(ByVal Addr As Integer, ByVal mv As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim setTypeData(12) As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim crcHexgao, crcHexdi As Byte

        setTypeData(0) = Addr
        setTypeData(1) = &H10
        setTypeData(2) = &H0
        ' Writes three registers from register 7 with a byte count of 6, the same block ReadYQJ
        ' reads.
        setTypeData(3) = &H7
        setTypeData(4) = &H0
        setTypeData(5) = &H3
        setTypeData(6) = &H6

        For i = 0 To 5
            ' Entries 0 to 5 fill bytes 7 to 12 before the CRC is computed over all 13 bytes.
            setTypeData(7 + i) = mv.YQJTypeindex(i)
        Next i
        crc = LocalData.CRC(setTypeData)
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        crcHexgao = Val("&H" & crcHex.Substring(0, 2))
        crcHexdi = Val("&H" & crcHex.Substring(2, 2))

        ReDim Preserve setTypeData(14)
        setTypeData(13) = crcHexdi
        setTypeData(14) = crcHexgao
        Return setTypeData
    End Function
    Public Function ReadWarn(ByVal Addr As Integer, ByVal index As Integer) As Byte()
        Dim ReadParas(5) As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim crcHexgao, crcHexdi As Byte

        ReadParas(0) = Addr
        ReadParas(1) = &H3
        ReadParas(2) = &H0
        If index = 0 Then
            ' Index 0 reads the two registers at &amp;H0A and any other index reads the two at
            ' &amp;H0C. The 9-byte reply lands in the Length - 7 = 2 case, and the "H" or "L"
            ' saved here goes back into WarnUpOrDown.
            ReadParas(3) = &HA
            ReadWarnUpOrDown = "H"
        Else
            ReadParas(3) = &HC
            ReadWarnUpOrDown = "L"
        End If

        ReadParas(4) = &H0
        ReadParas(5) = &H2

        ' The CRC is computed over the six request bytes, then appended low byte first.
        crc = LocalData.CRC(ReadParas)
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        crcHexgao = Val("&H" & crcHex.Substring(0, 2))
        crcHexdi = Val("&H" & crcHex.Substring(2, 2))

        ReDim Preserve ReadParas(7)
        ReadParas(6) = crcHexdi
        ReadParas(7) = crcHexgao
        Return ReadParas
    End Function
    Public Function SetWarn(ByVal Addr As Integer, ByVal index As Integer, ByVal mv As ProductTesting.IXTETOR9018.ModuleValue) As Byte()
        Dim Setpara() As Byte
        Dim crc As Long
        Dim crcHex As String
        Dim ND As String
        Dim ModifyData As String
        Dim NDData As Long
        Dim CrcHexData() As Byte
        Dim CrcHexgao, CrcHexdi As Byte
        Dim DataHex As String
        NDData = Val(mv.WarnData) * 100
        NDData = Math.Abs(Int(NDData))
        If Val(mv.WarnData) < 0 Then
            ModifyData = (Microsoft.VisualBasic.Right("0000" & Hex(NDData), 4))
            ND = ZHuanHuan((Microsoft.VisualBasic.Left(ModifyData, 1)))
            ND = "1" & Microsoft.VisualBasic.Right(ND, 3)
            ModifyData = BCDToHex(ND) & Microsoft.VisualBasic.Right(ModifyData, 3)
        Else
            ModifyData = (Microsoft.VisualBasic.Right("0000" & Hex(NDData), 4))
        End If

        ' Writes the same register pairs that ReadWarn reads for each index.
        If index = 0 Then
            DataHex = "000A"
        Else
            DataHex = "000C"
        End If
        ReDim CrcHexData(3)

        ' The four data bytes are 0, the type, the value high byte and the value low byte.
        ' DealData decodes ReadWarn replies from Data(4) to Data(6) in this order.
        CrcHexData(0) = &H0
        CrcHexData(1) = mv.WarnTypeIndex
        CrcHexData(2) = "&H" & Microsoft.VisualBasic.Left(ModifyData, 2)
        CrcHexData(3) = "&H" & Microsoft.VisualBasic.Right(ModifyData, 2)

        ReDim Setpara(10)
        Setpara(0) = Addr
        Setpara(1) = &H10
        Setpara(2) = "&H" & Microsoft.VisualBasic.Left(DataHex, 2)
        Setpara(3) = "&H" & Microsoft.VisualBasic.Right(DataHex, 2)
        Setpara(4) = &H0
        Setpara(5) = &H2
        Setpara(6) = &H4
        Setpara(7) = CrcHexData(0)
        Setpara(8) = CrcHexData(1)
        Setpara(9) = CrcHexData(2)
        Setpara(10) = CrcHexData(3)
        crc = LocalData.CRC(Setpara)
        crcHex = Microsoft.VisualBasic.Right("0000" & Hex(crc), 4)
        CrcHexgao = Val("&H" & crcHex.Substring(0, 2))
        CrcHexdi = Val("&H" & crcHex.Substring(2, 2))
        ReDim Preserve Setpara(12)
        Setpara(11) = CrcHexdi
        Setpara(12) = CrcHexgao
        Return Setpara
    End Function


    ''' <summary>
    ''' Returns Nothing when a binary frame fails its checksum, when JudgeCheck rejects a frame, or
    ''' when the function byte is neither 3 nor &amp;amp;H10. Otherwise it returns a ModuleValue,
    ''' whose DataType stays 0 if no case matches. An empty array throws at Data(0).
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte) As ModuleValue
        Dim Mv As New ModuleValue
        Dim Mvhsh As New Dictionary(Of String, String)
        Dim GSfc As Double = 1
        Dim MvData As Double = 0
        Dim AdjustValue As Double = 0
        Dim DataNumber As Double = 0
        Dim Gather As String = ""

        GSfc = 1
        Dim Check As Double
        Dim VerfyIndex As String
        Dim Gathertype As String
        ' Binary replies start with &amp;H6C, &amp;H63. The checksum sums bytes 2 through Length -
        ' 3 and compares the total with byte Length - 2, leaving the last byte as the terminator.
        If Data(0) = &H6C And Data(1) = &H63 Then
            Check = 0
            For i = 2 To Data.Length - 3
                Check += Data(i)
            Next i
            Check = Check Mod 256
            If Data(Data.Length - 2) = Check Then
                ' The reply header does not name the command, so the pending CommandName picks the
                ' branch, and every branch under this header clears it once matched.
                If CommandName = "搜索设备" Then
                    CommandName = ""
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SearchData
                    Mv.Addr = Data(2)
                    Mv.ModType = "IXTETOR9018"

                ElseIf CommandName = "读取数据" Then

                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadData
                    CommandName = ""
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadData
                    Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    ' Readings are two-byte pairs starting at byte 5. GSfc is 1, so the CByte call
                    ' passes the byte through, and HexToNum's result is divided by 100.
                    MvData = HexToNum(CByte(GSfc * Data(5)), CByte(Data(6))) / 100
                    Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                    Mvhsh.Add("通道0", Gather)
                    MvData = HexToNum(CByte(GSfc * Data(7)), CByte(Data(8))) / 100
                    Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                    Mvhsh.Add("通道1", Gather)
                    MvData = HexToNum(CByte(GSfc * Data(9)), CByte(Data(10))) / 100
                    Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                    Mvhsh.Add("通道2", Gather)
                    MvData = HexToNum(CByte(GSfc * Data(11)), CByte(Data(12))) / 100
                    Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                    Mvhsh.Add("通道3", Gather)
                    MvData = HexToNum(CByte(GSfc * Data(13)), CByte(Data(14))) / 100
                    Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                    Mvhsh.Add("通道4", Gather)
                    MvData = HexToNum(CByte(GSfc * Data(15)), CByte(Data(16))) / 100
                    Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                    Mvhsh.Add("通道5", Gather)
                    Mv.ValueHsh = Mvhsh
                ElseIf CommandName = "读通道底数" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadTDDS
                    CommandName = ""
                    ' The channel number comes from the shared field set by ReadTDDSHex, because
                    ' the reply does not include it.
                    Mv.TDIndex = ReadTDIndex
                    For i As Integer = 0 To 5
                        ' Pairs run from bytes 5-6 to 15-16. The quotient goes into an Integer
                        ' array, so a result such as 12.34 is stored as 12.
                        Mv.TDDataAll(i) = HexToNum(Data(5 + i * 2), Data(6 + i * 2)) / 100
                    Next i
                ElseIf CommandName.Trim = "设置通道底数" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetTDDS
                    CommandName = ""
                ElseIf CommandName.Trim = "读元器件" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadYQJ
                    CommandName = ""
                    For i As Integer = 0 To 5
                        Mv.YQJTypeindex(i) = Data(5 + i)
                    Next
                ElseIf CommandName.Trim = "设置元器件" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetYQJ
                    CommandName = ""
                ElseIf CommandName.Trim = "读报警" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadWarn
                    CommandName = ""
                    ' Byte 6 holds the type and bytes 7-8 the value, formatted with two decimals
                    ' in hundredths.
                    Mv.WarnTypeIndex = Data(6)
                    Mv.WarnData = Format(HexToNum(Data(7), Data(8)) / 100, "#0.00")
                    Mv.WarnUpOrDown = ReadWarnUpOrDown
                ElseIf CommandName = "设置报警" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetWarn
                    CommandName = ""
                ElseIf CommandName = "读配置参数" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.Readpara
                    CommandName = ""
                    ' Byte 6 holds the address and byte 5 the parameter byte, whose two hex digits
                    ' are expanded next.
                    Mv.Addr = Data(6)
                    ' Each hex digit is expanded by ZHuanHuan and the results are joined. The
                    ' first two characters give VerfyIndex and the last four give the mode,
                    ' matching the SetPara layout, so "10", "00", "0011" decodes to VerfyIndex 2
                    ' and Btlindex 0.
                    Gather = Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2) '地址位
                    Gather = ZHuanHuan(Microsoft.VisualBasic.Left(Gather, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(Gather, 1))
                    VerfyIndex = Microsoft.VisualBasic.Left(Gather, 2)
                    ' Codes not listed leave the field at its default of 0.
                    Select Case VerfyIndex
                        Case "00"
                            Mv.VerfyIndex = 0
                        Case "01"
                            Mv.VerfyIndex = 1
                        Case "10"
                            Mv.VerfyIndex = 2
                        Case "11"
                            Mv.VerfyIndex = 3
                    End Select
                    Gathertype = Microsoft.VisualBasic.Right(Gather, 4)
                    Select Case Gathertype
                        Case "0011"
                            Mv.Btlindex = 0
                        Case "0100"
                            Mv.Btlindex = 1
                        Case "0101"
                            Mv.Btlindex = 2
                        Case "0110"
                            Mv.Btlindex = 3
                        Case "0111"
                            Mv.Btlindex = 4
                    End Select
                ElseIf CommandName = "写配置参数" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.Setpara
                    CommandName = ""
                End If
            Else
                Return Nothing
            End If
        ElseIf JudgeCheck(Data) Then
            '操作完成信息
            If Data(1) = &H3 Then
                '读信息
                Select Case Data.Length - 7
                    ' The count is Length minus 7: one register (7 bytes) gives 0, two give 2,
                    ' three give 4 and six give 10. Other lengths match no case and return Mv with
                    ' DataType 0. JudgeCheck must have accepted the frame and function byte 3
                    ' selected this branch.
                    Case 0
                        ' Search and parameter reads both ask for register 0 with count 1, so
                        ' their replies share this shape. Only CommandName separates them, and
                        ' this case does not clear it.
                        If CommandName = "读配置参数" Then

                            Mv.DataType = ProductTesting.IXTETOR9018.CommandType.Readpara
                        Else
                            Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SearchData
                            Mv.ModType = "IXTETOR9018"
                        End If
                        ' The address is in Data(4) and the parameter byte in Data(3), decoded as
                        ' in the binary branch.
                        Mv.Addr = Data(4)
                        Gather = Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2) '地址位
                        Gather = ZHuanHuan(Microsoft.VisualBasic.Left(Gather, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(Gather, 1))
                        VerfyIndex = Microsoft.VisualBasic.Left(Gather, 2)
                        Select Case VerfyIndex
                            Case "00"
                                Mv.VerfyIndex = 0
                            Case "01"
                                Mv.VerfyIndex = 1
                            Case "10"
                                Mv.VerfyIndex = 2
                            Case "11"
                                Mv.VerfyIndex = 3
                        End Select
                        Gathertype = Microsoft.VisualBasic.Right(Gather, 4)
                        Select Case Gathertype
                            Case "0011"
                                Mv.Btlindex = 0
                            Case "0100"
                                Mv.Btlindex = 1
                            Case "0101"
                                Mv.Btlindex = 2
                            Case "0110"
                                Mv.Btlindex = 3
                            Case "0111"
                                Mv.Btlindex = 4
                        End Select
                    Case 10
                        ' ReadData and ReadTDDS both fetch six registers. CommandName decides
                        ' between them, and only the ReadTDDS branch clears it.
                        If CommandName = "读通道底数" Then
                            Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadTDDS
                            CommandName = ""
                            Mv.TDIndex = ReadTDIndex
                            For i As Integer = 0 To 5
                                Mv.TDDataAll(i) = HexToNum(Data(3 + i * 2), Data(4 + i * 2)) / 100
                            Next i
                        Else
                            Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadData
                            Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            MvData = HexToNum(CByte(GSfc * Data(3)), CByte(Data(4))) / 100
                            Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                            Mvhsh.Add("通道0", Gather)
                            MvData = HexToNum(CByte(GSfc * Data(5)), CByte(Data(6))) / 100
                            Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                            Mvhsh.Add("通道1", Gather)
                            MvData = HexToNum(CByte(GSfc * Data(7)), CByte(Data(8))) / 100
                            Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                            Mvhsh.Add("通道2", Gather)
                            MvData = HexToNum(CByte(GSfc * Data(9)), CByte(Data(10))) / 100
                            Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                            Mvhsh.Add("通道3", Gather)
                            MvData = HexToNum(CByte(GSfc * Data(11)), CByte(Data(12))) / 100
                            Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                            Mvhsh.Add("通道4", Gather)
                            MvData = HexToNum(CByte(GSfc * Data(13)), CByte(Data(14))) / 100
                            Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                            Mvhsh.Add("通道5", Gather)
                            Mv.ValueHsh = Mvhsh
                        End If
                    ' Three registers give six bytes, Data(3) to Data(8), one per entry. This case
                    ' leaves CommandName set.
                    Case 4
                        Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadYQJ
                        For i As Integer = 0 To 5
                            Mv.YQJTypeindex(i) = Data(3 + i)
                        Next i
                    ' Data(3) is the zero byte of the SetWarn layout, Data(4) the type and
                    ' Data(5)-Data(6) the value.
                    Case 2
                        Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadWarn
                        Mv.WarnTypeIndex = Data(4)
                        Mv.WarnData = Format(HexToNum(Data(5), Data(6)) / 100, "#0.00")
                        Mv.WarnUpOrDown = ReadWarnUpOrDown
                End Select
            ElseIf Data(1) = &H10 Then
                ' A function &amp;H10 reply carries no data, so only CommandName can name the
                ' result. If it matches nothing, DataType stays 0.
                If CommandName.Trim = "设置通道底数" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetTDDS
                    CommandName = ""
                ElseIf CommandName.Trim = "设置元器件" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetYQJ
                    CommandName = ""
                ElseIf CommandName = "设置报警" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetWarn
                    CommandName = ""
                ElseIf CommandName = "写配置参数" Then
                    Mv.DataType = ProductTesting.IXTETOR9018.CommandType.Setpara
                    CommandName = ""
                End If

            Else

                Return Nothing
            End If

        Else
            Return Nothing
        End If
        Return Mv
    End Function

#End Region
#Region "全新数据处理"

    ''' <summary>
    ''' Text starting "!" is an acknowledgement or parameter answer, chosen by fixed fields or by
    ''' CommandName. Text starting "&amp;gt;" with exactly 44 characters is a six-channel reading.
    ''' Other input comes back as a ModuleValue with DataType 0 rather than Nothing.
    ''' </summary>
    Public Function DealData(ByVal Data As String) As ModuleValue
        Dim Mv As New ModuleValue
        Dim Mvhsh As New Dictionary(Of String, String)
        Dim GSfc As Double = 1
        Dim MvData As Double = 0
        Dim Gather As String = ""
        Dim VerfyIndex As String
        Dim Gathertype As String
        Dim data1 As ArrayList
        data1 = New ArrayList
        GSfc = 1
        If Microsoft.VisualBasic.Left(Data, 1) = "!" Then
            ' "9018" at positions 4-7 marks a search answer. This test and the next run before
            ' CommandName is checked, and neither clears it.
            If Microsoft.VisualBasic.Mid(Data, 4, 4) = "9018" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SearchData
                Mv.Addr = Val("&h" & Microsoft.VisualBasic.Mid(Data, 2, 2))
                Mv.ModType = "IXTETOR" & Microsoft.VisualBasic.Mid(Data, 4, 4)
            ElseIf Microsoft.VisualBasic.Mid(Data, 4, 2) = "00" And Microsoft.VisualBasic.Mid(Data, 8, 2) = "01" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.Readpara
                Mv.Btlindex = Val((Microsoft.VisualBasic.Mid(Data, 6, 2))) - 3
                Mv.Addr = Val("&H" & Microsoft.VisualBasic.Mid(Data, 2, 2) & "&")
            ElseIf CommandName.Trim = "设置通道底数" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetTDDS
                CommandName = ""
            ElseIf CommandName.Trim = "设置元器件" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetYQJ
                CommandName = ""
            ElseIf CommandName.Trim = "读通道底数" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadTDDS
                CommandName = ""
                ' Seven characters from position 6, such as "+12.340", give 12.34, stored as 1234
                ' to match SetDSAsc's division by 100. The Integer assignment rounds any third
                ' decimal.
                Mv.TDData = Val(Microsoft.VisualBasic.Mid(Data, 6, 7)) * 100
                Mv.TDIndex = Val(Microsoft.VisualBasic.Mid(Data, 5, 1))
            ElseIf CommandName.Trim = "读元器件" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadYQJ
                CommandName = ""
                For i As Integer = 0 To 5
                    ' Six two-character fields from position 4, the layout SetYQJAsc sends.
                    Mv.YQJTypeindex(i) = Val((Microsoft.VisualBasic.Mid(Data, 4 + 2 * i, 2)))
                Next
            ElseIf CommandName.Trim = "读报警" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadWarn
                CommandName = ""
                ' Position 7 holds the type digit and position 5 the "H" or "L" letter.
                Mv.WarnTypeIndex = Val((Microsoft.VisualBasic.Mid(Data, 7, 1)))
                ' Kept as text in the form's units: "+25.0000" gives "25", as SetWarnAsc sends it.
                Mv.WarnUpOrDown = Microsoft.VisualBasic.Mid(Data, 5, 1)
                Mv.WarnData = Val((Microsoft.VisualBasic.Mid(Data, 8, 7)))
            ElseIf CommandName = "设置报警" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.SetWarn
                CommandName = ""
            ElseIf CommandName = "读配置参数" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.Readpara
                CommandName = ""
                ' The address is taken from positions 2-3 and the parameter digits from positions
                ' 6-7.
                Mv.Addr = Val("&h" & Microsoft.VisualBasic.Mid(Data, 2, 2))

                ' The two digits are expanded and split into a leading two-character part and a
                ' trailing four-character mode part, as in the binary parser.
                Gather = Microsoft.VisualBasic.Mid(Data, 6, 2) '地址位
                Gather = ZHuanHuan(Microsoft.VisualBasic.Left(Gather, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(Gather, 1))
                VerfyIndex = Microsoft.VisualBasic.Left(Gather, 2)
                If VerfyIndex = "00" Then
                    Mv.Btlindex = 0
                ElseIf VerfyIndex = "01" Then
                    Mv.VerfyIndex = 1
                ElseIf VerfyIndex = "10" Then
                    Mv.VerfyIndex = 2
                ElseIf VerfyIndex = "11" Then
                    Mv.VerfyIndex = 3
                End If
                Gathertype = Microsoft.VisualBasic.Right(Gather, 4) '防止找错地址
                If Gathertype = "0011" Then
                    Mv.Btlindex = 0
                ElseIf Gathertype = "0100" Then
                    Mv.Btlindex = 1
                ElseIf Gathertype = "0101" Then
                    Mv.Btlindex = 2
                ElseIf Gathertype = "0110" Then
                    Mv.Btlindex = 3
                ElseIf Gathertype = "0111" Then
                    Mv.Btlindex = 4
                End If
            ElseIf CommandName = "写配置参数" Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.Setpara
                CommandName = ""

            End If

        End If


        If Microsoft.VisualBasic.Left(Data, 1) = ">" Then
            ' The 44 characters are the "&gt;", six seven-character signed fields at positions 2,
            ' 9, 16, 23, 30 and 37, and one more character. Any other length leaves DataType at 0.
            ' A field "+01.234" gives "1.234,," followed by the time.
            If Data.Length = 44 Then
                Mv.DataType = ProductTesting.IXTETOR9018.CommandType.ReadData
                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                MvData = GSfc * Val((Microsoft.VisualBasic.Mid(Data, 2, 7)))
                Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                Mvhsh.Add("通道0", Gather)
                MvData = GSfc * Val((Microsoft.VisualBasic.Mid(Data, 9, 7)))
                Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                Mvhsh.Add("通道1", Gather)
                MvData = GSfc * Val((Microsoft.VisualBasic.Mid(Data, 16, 7)))
                Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                Mvhsh.Add("通道2", Gather)
                MvData = GSfc * Val((Microsoft.VisualBasic.Mid(Data, 23, 7)))
                Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                Mvhsh.Add("通道3", Gather)
                MvData = GSfc * Val((Microsoft.VisualBasic.Mid(Data, 30, 7)))
                Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                Mvhsh.Add("通道4", Gather)
                MvData = GSfc * Val((Microsoft.VisualBasic.Mid(Data, 37, 7)))
                Gather = Format(MvData, "#0.000") + ",," + Mv.GatherTime
                Mvhsh.Add("通道5", Gather)
                Mv.ValueHsh = Mvhsh
            End If
        End If


        ' Both the "!" and "&gt;" tests fall through to here, so callers of this overload test
        ' DataType rather than Nothing.
        Return Mv
    End Function

#End Region
End Class
