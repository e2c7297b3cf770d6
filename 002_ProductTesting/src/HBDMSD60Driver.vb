''' <summary>
''' Builds request frames for a meter module and turns its replies into a ModuleValue. Each builder
''' lays out a station address, a function code (3 to read, &amp;H10 or &amp;H56 to write), a
''' two-byte register address and a two-byte register count, adds any payload, then appends two
''' bytes from LocalData.CRC. DealData lets LocalData.JudgeCheck gate a reply, then picks a layout
''' from the function code and, for reads, from the reply length. Some lengths fit more than one
''' request, so LocalData.CommandName must be set before DealData runs, and DealData clears it after
''' those cases; unset, a 37-byte reply is taken as SearchData.
''' </summary>
Public Class HBDMSD60Driver
    ''' <summary>
    ''' Values stored in ModuleValue.DataType to say which reply DealData parsed. No member is 0, so
    ''' a ModuleValue whose reply matched no case keeps DataType 0.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadData = 2
        ReadNormalPara = 3
        ReadBasicPara = 4
        ReadKZZ = 5
        ClearElec = 6
        SetNormalPara = 7
        SetBasicPara = 8
        SetKZZ = 9
        ReadElecZ = 10
        ReadElecF = 11
        ReadElecZset = 12
        ReadElecFset = 13
        SearchBasicPara = 14
    End Enum
    ''' <summary>
    ''' Read request for 16 registers from address &amp;H0000. The reply has 3 header bytes, 32 data
    ''' bytes and 2 CRC bytes, which is DealData's 37-byte case; it is parsed as SearchData unless
    ''' CommandName matches one of the literals tested there.
    ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        Dim buf(5) As Byte
        buf(0) = Addr
        buf(1) = &H3
        buf(2) = &H0
        buf(3) = &H0
        buf(4) = &H0
        buf(5) = &H10
        Dim lngCRC As Long
        ' The CRC is taken over the six bytes before the array grows, so the two CRC slots are not
        ' part of its input; every builder below keeps this order.
        lngCRC = LocalData.CRC(buf)
        Dim strCRC As String
        ' Padding and keeping the last four hex digits always gives four characters: a CRC of &H2B
        ' becomes "002B". Digits above the low 16 bits are dropped.
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)

        Dim lowCrc, highCrc As Byte
        ' lowCrc holds the first two hex digits, the upper byte of the CRC, and highCrc the last
        ' two. For a CRC of &H1A2B, lowCrc is &H1A and highCrc is &H2B, so the frame ends 2B 1A,
        ' lower byte first.
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ' ReDim Preserve keeps bytes 0 to 5 and adds two slots, giving an 8-byte frame.
        ReDim Preserve buf(7)
        buf(6) = highCrc
        buf(7) = lowCrc

        
        Return buf
    End Function
    ''' <summary>
    ''' Write request (function &amp;H10) for 16 registers from &amp;H0000, filled from mv. The data
    ''' block mirrors what DealData reads for ReadNormalPara, where each field sits four bytes
    ''' earlier because a reply has only three header bytes. A reply echoing address 0000 is classed
    ''' as SetNormalPara.
    ''' </summary>
    Public Function SetNormalPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim buf(38) As Byte
        Dim lngCRC As Long
        Dim strCRC As String
        Dim lowCrc, highCrc As Byte
        Dim strValue As String = ""
        ' Addr goes into a single byte, as does mv.Addr below, so each must lie in 0 to 255 for
        ' the conversion to succeed.
        buf(0) = Addr
        buf(1) = &H10
        buf(2) = &H0
        buf(3) = &H0
        buf(4) = &H0
        buf(5) = &H10
        ' Byte count &H20 is 32: buf(7..8) address, buf(9..10) BtlIndex, four bytes of Ubb and 24
        ' bytes of Ibb, ending at buf(38).
        buf(6) = &H20
        ' buf(7) and buf(9) are never assigned and stay 0. The module address therefore goes out
        ' as a 16-bit value with a zero upper byte, which DealData reads back as Data(3) * 256 +
        ' Data(4).
        buf(8) = mv.Addr
        buf(9) = &H0
        buf(10) = mv.BtlIndex
        ' Ubb goes out as four bytes, most significant first, through its eight-digit hex text:
        ' 400 gives "00000190" and bytes 00 00 01 90. A negative value yields Hex's
        ' two's-complement digits.
        strValue = Microsoft.VisualBasic.Right("00000000" & Hex(mv.Ubb), 8)
        buf(11) = Val("&H" & Microsoft.VisualBasic.Left(strValue, 2))
        buf(12) = Val("&H" & Microsoft.VisualBasic.Mid(strValue, 3, 2))
        buf(13) = Val("&H" & Microsoft.VisualBasic.Mid(strValue, 5, 2))
        buf(14) = Val("&H" & Microsoft.VisualBasic.Right(strValue, 2))
        ' Each of the six Ibb values takes four bytes, from Ibb(0) at buf(15..18) up to Ibb(5) at
        ' buf(35..38).
        For i = 0 To 5
            strValue = Microsoft.VisualBasic.Right("00000000" & Hex(mv.Ibb(i)), 8)
            buf(15 + 4 * i) = Val("&H" & Microsoft.VisualBasic.Left(strValue, 2))
            buf(16 + 4 * i) = Val("&H" & Microsoft.VisualBasic.Mid(strValue, 3, 2))
            buf(17 + 4 * i) = Val("&H" & Microsoft.VisualBasic.Mid(strValue, 5, 2))
            buf(18 + 4 * i) = Val("&H" & Microsoft.VisualBasic.Right(strValue, 2))
        Next
        ' The CRC covers all 39 bytes, then two slots are added for a 41-byte frame.
        lngCRC = LocalData.CRC(buf)
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(40)
        buf(39) = highCrc
        buf(40) = lowCrc
        Return buf
    End Function
    ''' <summary>
    ''' Read request for 8 registers from &amp;H0100. DealData parses its 21-byte reply (3 + 16 + 2)
    ''' as ReadBasicPara when CommandName holds the literal it tests, and as SearchBasicPara
    ''' otherwise.
    ''' </summary>
    Public Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        Dim buf(5) As Byte
        buf(0) = Addr
        buf(1) = &H3
        buf(2) = &H1
        buf(3) = &H0
        buf(4) = &H0
        buf(5) = &H8
        Dim lngCRC As Long
        lngCRC = LocalData.CRC(buf)
        Dim strCRC As String
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)

        Dim lowCrc, highCrc As Byte
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(7)
        buf(6) = highCrc
        buf(7) = lowCrc


        Return buf
    End Function
    ''' <summary>
    ''' Write request with function &amp;H56 for 8 registers at &amp;H0100, carrying 16 data bytes
    ''' from mv. The layout matches DealData's 21-byte case, and a reply echoing 0100 under &amp;H56
    ''' is classed as SetBasicPara.
    ''' </summary>
    Public Function SetBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim buf(22) As Byte
        Dim lngCRC As Long
        Dim strCRC As String
        Dim lowCrc, highCrc As Byte
        Dim strValue As String = ""
        buf(0) = Addr
        buf(1) = &H56
        buf(2) = &H1
        buf(3) = &H0
        buf(4) = &H0
        buf(5) = &H8
        buf(6) = &H10
        ' ParityIndex 0, 1 and 2 map to codes &H10, &H20 and &H40, the same codes DealData maps
        ' back. Any other index leaves buf(8) at 0, and buf(7) is never set.
        Select Case mv.ParityIndex
            Case 0
                buf(8) = &H10
            Case 1
                buf(8) = &H20
            Case 2
                buf(8) = &H40
        End Select
        ' U0 is split into an upper and a lower byte: 380 gives 1 and 124 (&H01 &H7C). The value
        ' must lie in 0 to 65535 to fit the two bytes.
        buf(9) = Val(mv.U0) \ 256
        buf(10) = Val(mv.U0) Mod 256
        ' Six I0 values follow, two bytes each, from buf(11..12) through buf(21..22).
        For i = 0 To 5
            buf(11 + 2 * i) = Val(mv.I0(i)) \ 256
            buf(12 + 2 * i) = Val(mv.I0(i)) Mod 256
        Next
        lngCRC = LocalData.CRC(buf)
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ' The CRC is taken over 23 bytes, then the frame grows to 25.
        ReDim Preserve buf(24)
        buf(23) = highCrc
        buf(24) = lowCrc
        Return buf
    End Function
    ''' <summary>
    ''' Read request for one register at &amp;H0108. The reply is 7 bytes (3 + 2 + 2), and DealData
    ''' parses it into ZXStr under ReadKZZ.
    ''' </summary>
    Public Function ReadKZZ(ByVal Addr As Integer) As Byte()
        Dim buf(5) As Byte
        buf(0) = Addr
        buf(1) = &H3
        buf(2) = &H1
        buf(3) = &H8
        buf(4) = &H0
        buf(5) = &H1
        Dim lngCRC As Long
        lngCRC = LocalData.CRC(buf)
        Dim strCRC As String
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)

        Dim lowCrc, highCrc As Byte
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(7)
        buf(6) = highCrc
        buf(7) = lowCrc


        Return buf
    End Function
    ''' <summary>
    ''' Read request for one measurement block chosen by Index. Index 1 asks for 30 registers,
    ''' giving DealData's 65-byte reply; Index 2 to 6 ask for 21 registers, giving its 47-byte
    ''' reply.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim buf(5) As Byte
        Dim lngCRC As Long
        Dim strCRC As String
        Dim lowCrc, highCrc As Byte
        Dim strValue As String = ""
        buf(0) = Addr
        buf(1) = &H3
        ' An Index outside 1 to 6 matches no case. Bytes 2 to 5 then stay 0, and the frame asks
        ' for zero registers at &H0000.
        Select Case Index
            Case 1
                buf(2) = &H10
                buf(3) = &H0
                buf(4) = &H0
                buf(5) = &H1E
            ' For Index 2 to 6 the upper address byte steps by &H20 and the lower byte is &H08.
            ' The 47-byte layout has no voltage fields and starts with the currents, which in the
            ' 65-byte layout begin eight registers in, at Data(19).
            Case 2
                buf(2) = &H30
                buf(3) = &H8
                buf(4) = &H0
                buf(5) = &H15
            Case 3
                buf(2) = &H50
                buf(3) = &H8
                buf(4) = &H0
                buf(5) = &H15
            Case 4
                buf(2) = &H70
                buf(3) = &H8
                buf(4) = &H0
                buf(5) = &H15
            Case 5
                buf(2) = &H90
                buf(3) = &H8
                buf(4) = &H0
                buf(5) = &H15
            Case 6
                buf(2) = &HB0
                buf(3) = &H8
                buf(4) = &H0
                buf(5) = &H15
        End Select
        lngCRC = LocalData.CRC(buf)
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(7)
        buf(6) = highCrc
        buf(7) = lowCrc
        Return buf
    End Function
    ''' <summary>
    ''' Read request for 17 registers at &amp;H2000, &amp;H4000 … &amp;HC000 for Index 1 to 6. Any
    ''' other Index leaves the address at &amp;H0000.
    ''' </summary>
    Public Function ReadElecZ(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim buf(5) As Byte
        Dim lngCRC As Long
        Dim strCRC As String
        Dim lowCrc, highCrc As Byte
        Dim strValue As String = ""
        buf(0) = Addr
        buf(1) = &H3
        Select Case Index
            Case 1
                buf(2) = &H20
                buf(3) = &H0
            Case 2
                buf(2) = &H40
                buf(3) = &H0
            Case 3
                buf(2) = &H60
                buf(3) = &H0
            Case 4
                buf(2) = &H80
                buf(3) = &H0
            Case 5
                buf(2) = &HA0
                buf(3) = &H0
            Case 6
                buf(2) = &HC0
                buf(3) = &H0
        End Select
        buf(4) = &H0
        ' 17 registers give a 39-byte reply (3 + 34 + 2). DealData reads only the first 32 data
        ' bytes, as eight four-byte totals, into ElecValueHsh.
        buf(5) = &H11
        lngCRC = LocalData.CRC(buf)
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(7)
        buf(6) = highCrc
        buf(7) = lowCrc
        Return buf
    End Function
    ''' <summary>
    ''' Works as ReadElecZ does, but the upper address byte is one higher (&amp;H2100 … &amp;HC100)
    ''' and 16 registers are asked for.
    ''' </summary>
    Public Function ReadElecF(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim buf(5) As Byte
        Dim lngCRC As Long
        Dim strCRC As String
        Dim lowCrc, highCrc As Byte
        Dim strValue As String = ""
        buf(0) = Addr
        buf(1) = &H3
        Select Case Index
            Case 1
                buf(2) = &H21
                buf(3) = &H0
            Case 2
                buf(2) = &H41
                buf(3) = &H0
            Case 3
                buf(2) = &H61
                buf(3) = &H0
            Case 4
                buf(2) = &H81
                buf(3) = &H0
            Case 5
                buf(2) = &HA1
                buf(3) = &H0
            Case 6
                buf(2) = &HC1
                buf(3) = &H0
        End Select
        buf(4) = &H0
        ' 16 registers give a 37-byte reply, the same length as the SearchSingleCmd reply.
        ' DealData tells them apart only by LocalData.CommandName, and the FXElecValueHsh branch
        ' needs it set to one of its two literals.
        buf(5) = &H10
        lngCRC = LocalData.CRC(buf)
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(7)
        buf(6) = highCrc
        buf(7) = lowCrc
        Return buf
    End Function
    ''' <summary>
    ''' Sends the same eight bytes as ReadKZZ. With no As clause, it hands the array back typed as
    ''' Object.
    ''' </summary>
    Public Function ReadZX(ByVal Addr As Integer)
        Dim buf(5) As Byte
        buf(0) = Addr
        buf(1) = &H3
        buf(2) = &H1
        buf(3) = &H8
        buf(4) = &H0
        buf(5) = &H1
        Dim lngCRC As Long
        lngCRC = LocalData.CRC(buf)
        Dim strCRC As String
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)

        Dim lowCrc, highCrc As Byte
        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(7)
        buf(6) = highCrc
        buf(7) = lowCrc


        Return buf
    End Function
    ''' <summary>
    ''' Write request with function &amp;H56 for one register at &amp;H0108, the register ReadKZZ
    ''' reads, carrying a value rebuilt from Mv.ZXStr. A reply echoing 0108 is classed as SetKZZ.
    ''' </summary>
    Public Function SetZX(ByVal Addr As Integer, ByVal Mv As ModuleValue)
        Dim buf(8) As Byte
        Dim lngCRC As Long
        Dim strCRC As String
        Dim lowCrc, highCrc As Byte
        Dim strValue As String = ""
        buf(0) = Addr
        buf(1) = &H56
        buf(2) = &H1
        buf(3) = &H8
        buf(4) = &H0
        buf(5) = &H1
        buf(6) = &H2
        ' DealData keeps only characters 3 to 8 of its decoded text in ZXStr. Prefixing "00"
        ' brings a six-character ZXStr back to eight characters before it is split into two
        ' four-character halves.
        strValue = "00" & Mv.ZXStr.Trim

        ' Each half goes through LocalData.BCDToHex, and the two results are joined into one hex
        ' string.
        strValue = LocalData.BCDToHex(Microsoft.VisualBasic.Left(strValue, 4)) & LocalData.BCDToHex(Microsoft.VisualBasic.Right(strValue, 4))
        ' The trailing "&" makes Val read the hex text as a Long. The value lands in buf(8), the
        ' register's lower byte, so it must be 0 to 255; buf(7) stays 0.
        buf(8) = Val("&H" & strValue & "&")


        lngCRC = LocalData.CRC(buf)
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)

        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(10)
        buf(9) = highCrc
        buf(10) = lowCrc
        Return buf
    End Function
    ''' <summary>
    ''' Write request with function &amp;H56 for one register at &amp;H0109, whose lower byte is
    ''' Index + 1. DealData classes a reply echoing 0109 as ClearElec.
    ''' </summary>
    Public Function SetElec(ByVal Addr As Integer, ByVal Index As Integer)
        Dim buf(8) As Byte
        Dim lngCRC As Long
        Dim strCRC As String
        Dim lowCrc, highCrc As Byte
        Dim strValue As String = ""
        Dim strhwsm As String = ""
        buf(0) = Addr
        buf(1) = &H56
        buf(2) = &H1
        buf(3) = &H9
        buf(4) = &H0
        buf(5) = &H1
        buf(6) = &H2
        buf(7) = 0
        ' Index 0 sends 1 and Index 2 sends 3, while the upper byte buf(7) is 0.
        If Index = 0 Then
            buf(8) = 1
        Else
            buf(8) = Index + 1
        End If
        lngCRC = LocalData.CRC(buf)
        strCRC = Microsoft.VisualBasic.Right("0000" + Hex(lngCRC), 4)

        lowCrc = Val("&H" & strCRC.Substring(0, 2))
        highCrc = Val("&H" & strCRC.Substring(2, 2))
        ReDim Preserve buf(10)
        buf(9) = highCrc
        buf(10) = lowCrc
        Return buf
    End Function
    ''' <summary>
    ''' Parses one reply frame into a new ModuleValue. A reply that fails LocalData.JudgeCheck, or
    ''' whose function code is not 3, &amp;H10 or &amp;H56, gives Nothing. For function 3 the length
    ''' picks the layout, and for lengths 21, 37 and 39 LocalData.CommandName chooses among layouts
    ''' of that length. A length matching no case returns a ModuleValue with DataType 0 and empty
    ''' dictionaries.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte) As ModuleValue
        Dim mv As New ModuleValue
        Dim Hsh_Value As New Dictionary(Of String, String)
        Dim Hsh_ElecZ As New Dictionary(Of String, String)
        Dim Hsh_ElecF As New Dictionary(Of String, String)
        Dim lb_factor As Double
        Dim lb_electot_z As Double
        Dim lb_electot_f As Double
        Dim lb_timeset As Double
        Dim lstr_value As String
        Dim lal_balarms As ArrayList
        lal_balarms = New ArrayList
        ' lb_factor stays 1.0, so each product with it leaves the value unchanged but makes the
        ' arithmetic Double.
        lb_factor = 1.0
        If LocalData.JudgeCheck(Data) Then
            If Data(1) = &H3 Then
                ' A read reply is 3 header bytes, two bytes per register and 2 CRC bytes. So 1
                ' register gives 7 bytes, 8 give 21, 16 give 37, 17 give 39, 21 give 47 and 30
                ' give 65.
                Select Case Data.Length
                    ' Data(3), the register's upper byte, is not read; only Data(4) feeds ZXStr.
                    Case 7
                        mv.DataType = CommandType.ReadKZZ
                        ' Data(4) becomes two hex digits. Each digit passes through
                        ' LocalData.ZHuanHuan, and the two results are joined.
                        lstr_value = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                        lstr_value = LocalData.ZHuanHuan(Microsoft.VisualBasic.Left(lstr_value, 1)) &
                        LocalData.ZHuanHuan(Microsoft.VisualBasic.Right(lstr_value, 1))
                        ' Characters 3 to 8 of the joined text are appended one at a time to
                        ' ZXStr, so the first two are dropped; SetZX adds "00" back in front.
                        ' ZXStr is Nothing on a new ModuleValue, and appending to it yields just
                        ' the appended text.
                        For i As Integer = 3 To 8
                            mv.ZXStr += Microsoft.VisualBasic.Mid(lstr_value, i, 1)
                        Next
                    Case 21
                        ' CommandName is compared with a literal and must match it exactly for
                        ' ReadBasicPara. Any other value, empty included, gives SearchBasicPara.
                        If LocalData.CommandName = "读基本参数" Then
                            mv.DataType = CommandType.ReadBasicPara
                        Else
                            mv.DataType = CommandType.SearchBasicPara
                        End If
                        ' Clearing the name here means a name set for one request applies to one
                        ' parsed reply only.
                        LocalData.CommandName = ""
                        ' Data(4) holds the parity code that SetBasicPara writes at buf(8), mapped
                        ' back to index 0, 1 or 2. Any other code leaves ParityIndex at 0.
                        Dim jymstr As String = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                        If jymstr = "10" Then
                            mv.ParityIndex = 0
                        ElseIf jymstr = "20" Then
                            mv.ParityIndex = 1
                        ElseIf jymstr = "40" Then
                            mv.ParityIndex = 2
                        End If
                        ' U0 and the six I0 values come back as upper*256+lower pairs from Data(5)
                        ' on, four bytes earlier than SetBasicPara's buf(9) on; bytes 01 7C give
                        ' 380.
                        mv.U0 = lb_factor * Data(5) * 256 + Data(6)
                        For i = 0 To 5
                            mv.I0(i) = lb_factor * Data(7 + 2 * i) * 256 + Data(8 + 2 * i)
                        Next
                    ' With this literal set the reply is labelled ReadElecZset, otherwise
                    ' ReadElecZ. The parsing is the same either way.
                    Case 39
                        If LocalData.CommandName = "读正向电量设置" Then
                            mv.DataType = CommandType.ReadElecZset
                        Else
                            mv.DataType = CommandType.ReadElecZ
                        End If
                        LocalData.CommandName = ""
                        ' One timestamp, taken from the local clock at parse time, is appended to
                        ' every entry of this reply.
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Each value is four bytes, most significant first, scaled by 1/10000 to
                        ' four decimals. Bytes 00 01 86 A0 are 100000, stored as "10.0000,kWh,"
                        ' followed by the timestamp.
                        lb_electot_z = lb_factor * Data(3) * 256 ^ 3 + lb_factor * Data(4) * 256 ^ 2 + lb_factor * Data(5) * 256 + lb_factor * Data(6)
                        lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                        lal_balarms.Add(lstr_value)
                        lstr_value &= ",kWh,"
                        lstr_value &= mv.GatherTime
                        Hsh_ElecZ.Add("A相正向有功电能", lstr_value)
                        lb_electot_z = lb_factor * Data(7) * 256 ^ 3 + lb_factor * Data(8) * 256 ^ 2 + lb_factor * Data(9) * 256 + lb_factor * Data(10)
                        lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                        lal_balarms.Add(lstr_value)
                        lstr_value &= ",kWh,"
                        lstr_value &= mv.GatherTime
                        Hsh_ElecZ.Add("B相正向有功电能", lstr_value)
                        lb_electot_z = lb_factor * Data(11) * 256 ^ 3 + lb_factor * Data(12) * 256 ^ 2 + lb_factor * Data(13) * 256 + lb_factor * Data(14)
                        lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                        lal_balarms.Add(lstr_value)
                        lstr_value &= ",kWh,"
                        lstr_value &= mv.GatherTime
                        Hsh_ElecZ.Add("C相正向有功电能", lstr_value)
                        lb_electot_z = lb_factor * Data(15) * 256 ^ 3 + lb_factor * Data(16) * 256 ^ 2 + lb_factor * Data(17) * 256 + lb_factor * Data(18)
                        lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                        lal_balarms.Add(lstr_value)
                        lstr_value &= ",kWh,"
                        lstr_value &= mv.GatherTime
                        Hsh_ElecZ.Add("正向总有功电能", lstr_value)

                        ' The second four values use the same scaling but carry kvarh as their
                        ' unit.
                        lb_electot_z = lb_factor * Data(19) * 256 ^ 3 + lb_factor * Data(20) * 256 ^ 2 + lb_factor * Data(21) * 256 + lb_factor * Data(22)
                        lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                        lal_balarms.Add(lstr_value)
                        lstr_value &= ",kvarh,"
                        lstr_value &= mv.GatherTime
                        Hsh_ElecZ.Add("A相正向无功电能", lstr_value)
                        lb_electot_z = lb_factor * Data(23) * 256 ^ 3 + lb_factor * Data(24) * 256 ^ 2 + lb_factor * Data(25) * 256 + lb_factor * Data(26)
                        lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                        lal_balarms.Add(lstr_value)
                        lstr_value &= ",kvarh,"
                        lstr_value &= mv.GatherTime
                        Hsh_ElecZ.Add("B相正向无功电能", lstr_value)
                        lb_electot_z = lb_factor * Data(27) * 256 ^ 3 + lb_factor * Data(28) * 256 ^ 2 + lb_factor * Data(29) * 256 + lb_factor * Data(30)
                        lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                        lal_balarms.Add(lstr_value)
                        lstr_value &= ",kvarh,"
                        lstr_value &= mv.GatherTime
                        Hsh_ElecZ.Add("C相正向无功电能", lstr_value)
                        lb_electot_z = lb_factor * Data(31) * 256 ^ 3 + lb_factor * Data(32) * 256 ^ 2 + lb_factor * Data(33) * 256 + lb_factor * Data(34)
                        lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                        lal_balarms.Add(lstr_value)
                        lstr_value &= ",kvarh,"
                        lstr_value &= mv.GatherTime
                        Hsh_ElecZ.Add("正向总无功电能", lstr_value)
                        ' The new dictionary replaces the empty one ModuleValue starts with.
                        ' Data(35) and Data(36), the 17th register, are not read.
                        mv.ElecValueHsh = Hsh_ElecZ
                    Case 37
                        ' A 37-byte reply fits SearchSingleCmd and ReadElecF alike, so only
                        ' CommandName decides the layout.
                        If LocalData.CommandName = "读常规参数" Then
                            mv.DataType = CommandType.ReadNormalPara
                            LocalData.CommandName = ""
                            ' The fields sit where SetNormalPara wrote them, four bytes earlier:
                            ' the address from Data(3..4), BtlIndex from Data(6), Ubb from
                            ' Data(7..10), and each Ibb from four bytes from Data(11) on. Data(5)
                            ' is skipped, and the Double results are assigned to Integer fields.
                            mv.Addr = lb_factor * Data(3) * 256 + Data(4)
                            mv.BtlIndex = Data(6)
                            mv.Ubb = lb_factor * Data(7) * 256 ^ 3 + lb_factor * Data(8) * 256 ^ 2 + lb_factor * Data(9) * 256 + Data(10)
                            For i = 0 To 5
                                mv.Ibb(i) = lb_factor * Data(11 + 4 * i) * 256 ^ 3 + lb_factor * Data(12 + 4 * i) * 256 ^ 2 + lb_factor * Data(13 + 4 * i) * 256 + lb_factor * Data(14 + 4 * i)
                            Next
                        ElseIf LocalData.CommandName = "读反向电量" Or LocalData.CommandName = "读反向电量设置" Then
                            ' Either literal leads to the same parse into FXElecValueHsh; only
                            ' DataType differs.
                            If LocalData.CommandName = "读反向电量" Then
                                mv.DataType = CommandType.ReadElecF
                            Else
                                mv.DataType = CommandType.ReadElecFset
                            End If
                            LocalData.CommandName = ""
                            ' Same byte layout, scaling and units as the 39-byte case: eight
                            ' four-byte values from Data(3) to Data(34).
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            lb_electot_z = lb_factor * Data(3) * 256 ^ 3 + lb_factor * Data(4) * 256 ^ 2 + lb_factor * Data(5) * 256 + lb_factor * Data(6)
                            lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                            lal_balarms.Add(lstr_value)
                            lstr_value &= ",kWh,"
                            lstr_value &= mv.GatherTime
                            Hsh_ElecF.Add("A相反向有功电能", lstr_value)

                            lb_electot_z = lb_factor * Data(7) * 256 ^ 3 + lb_factor * Data(8) * 256 ^ 2 + lb_factor * Data(9) * 256 + lb_factor * Data(10)
                            lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                            lal_balarms.Add(lstr_value)
                            lstr_value &= ",kWh,"
                            lstr_value &= mv.GatherTime
                            Hsh_ElecF.Add("B相反向有功电能", lstr_value)

                            lb_electot_z = lb_factor * Data(11) * 256 ^ 3 + lb_factor * Data(12) * 256 ^ 2 + lb_factor * Data(13) * 256 + lb_factor * Data(14)
                            lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                            lal_balarms.Add(lstr_value)
                            lstr_value &= ",kWh,"
                            lstr_value &= mv.GatherTime
                            Hsh_ElecF.Add("C相反向有功电能", lstr_value)

                            lb_electot_z = lb_factor * Data(15) * 256 ^ 3 + lb_factor * Data(16) * 256 ^ 2 + lb_factor * Data(17) * 256 + lb_factor * Data(18)
                            lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                            lal_balarms.Add(lstr_value)
                            lstr_value &= ",kWh,"
                            lstr_value &= mv.GatherTime
                            Hsh_ElecF.Add("反向总有功电能", lstr_value)

                            lb_electot_z = lb_factor * Data(19) * 256 ^ 3 + lb_factor * Data(20) * 256 ^ 2 + lb_factor * Data(21) * 256 + lb_factor * Data(22)
                            lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                            lal_balarms.Add(lstr_value)
                            lstr_value &= ",kvarh,"
                            lstr_value &= mv.GatherTime
                            Hsh_ElecF.Add("A相反向无功电能", lstr_value)

                            lb_electot_z = lb_factor * Data(23) * 256 ^ 3 + lb_factor * Data(24) * 256 ^ 2 + lb_factor * Data(25) * 256 + lb_factor * Data(26)
                            lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                            lal_balarms.Add(lstr_value)
                            lstr_value &= ",kvarh,"
                            lstr_value &= mv.GatherTime
                            Hsh_ElecF.Add("B相反向无功电能", lstr_value)

                            lb_electot_z = lb_factor * Data(27) * 256 ^ 3 + lb_factor * Data(28) * 256 ^ 2 + lb_factor * Data(29) * 256 + lb_factor * Data(30)
                            lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                            lal_balarms.Add(lstr_value)
                            lstr_value &= ",kvarh,"
                            lstr_value &= mv.GatherTime
                            Hsh_ElecF.Add("C相反向无功电能", lstr_value)

                            lb_electot_z = lb_factor * Data(31) * 256 ^ 3 + lb_factor * Data(32) * 256 ^ 2 + lb_factor * Data(33) * 256 + lb_factor * Data(34)
                            lstr_value = Format(lb_factor * lb_electot_z / 10000, "#0.0000")
                            lal_balarms.Add(lstr_value)
                            lstr_value &= ",kvarh,"
                            lstr_value &= mv.GatherTime
                            Hsh_ElecF.Add("反向总无功电能", lstr_value)
                            ' The values are stored in FXElecValueHsh, so ElecValueHsh stays empty
                            ' in this ModuleValue.
                            mv.FXElecValueHsh = Hsh_ElecF
                        Else
                            ' Any other command name, including empty, lands here. This covers a
                            ' reverse-energy reply parsed without its name set. As in the
                            ' normal-parameter branch, Data(6) goes to BtlIndex.
                            mv.DataType = CommandType.SearchData
                            LocalData.CommandName = ""
                            mv.Addr = lb_factor * Data(3) * 256 + Data(4)
                            mv.BtlIndex = Data(6)
                            mv.Ubb = lb_factor * Data(7) * 256 ^ 3 + lb_factor * Data(8) * 256 ^ 2 + lb_factor * Data(9) * 256 + Data(10)
                            For i = 0 To 5
                                mv.Ibb(i) = lb_factor * Data(11 + 4 * i) * 256 ^ 3 + lb_factor * Data(12 + 4 * i) * 256 ^ 2 + lb_factor * Data(13 + 4 * i) * 256 + lb_factor * Data(14 + 4 * i)
                            Next
                        End If
                    ' This is the block from ReadData with Index 1. Each field is two bytes, upper
                    ' first, and each entry reads "value,unit,timestamp".
                    Case 65
                        mv.DataType = CommandType.ReadData
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Voltages scale by 1/10 to one decimal: bytes 08 FC are 2300, stored as
                        ' "230.0,V,". The first eight entries are voltages.
                        lstr_value = Format((lb_factor * Data(3) * 256 + Data(4)) / 10, "0.0")
                        lstr_value &= ",V,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相电压", lstr_value)
                        lstr_value = Format((lb_factor * Data(5) * 256 + Data(6)) / 10, "0.0")
                        lstr_value &= ",V,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相电压", lstr_value)
                        lstr_value = Format((lb_factor * Data(7) * 256 + Data(8)) / 10, "0.0")
                        lstr_value &= ",V,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相电压", lstr_value)
                        lstr_value = Format((lb_factor * Data(9) * 256 + Data(10)) / 10, "0.0")
                        lstr_value &= ",V,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("平均相电压", lstr_value)
                        lstr_value = Format((lb_factor * Data(11) * 256 + Data(12)) / 10, "0.0")
                        lstr_value &= ",V,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("AB线电压", lstr_value)
                        lstr_value = Format((lb_factor * Data(13) * 256 + Data(14)) / 10, "0.0")
                        lstr_value &= ",V,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("BC线电压", lstr_value)
                        lstr_value = Format((lb_factor * Data(15) * 256 + Data(16)) / 10, "0.0")
                        lstr_value &= ",V,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("CA线电压", lstr_value)
                        lstr_value = Format((lb_factor * Data(17) * 256 + Data(18)) / 10, "0.0")
                        lstr_value &= ",V,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("平均线电压", lstr_value)
                        ' The five current entries scale by 1/100 to two decimals: bytes 01 F4 are
                        ' 500, stored as "5.00,A,".
                        lstr_value = Format((lb_factor * Data(19) * 256 + Data(20)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相电流", lstr_value)
                        lstr_value = Format((lb_factor * Data(21) * 256 + Data(22)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相电流", lstr_value)
                        lstr_value = Format((lb_factor * Data(23) * 256 + Data(24)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相电流", lstr_value)
                        lstr_value = Format((lb_factor * Data(25) * 256 + Data(26)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("平均电流", lstr_value)
                        lstr_value = Format((lb_factor * Data(27) * 256 + Data(28)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("零线电流", lstr_value)
                        ' Active power, and reactive power below, pass their two bytes to
                        ' LocalData.BM instead of the plain upper*256+lower used for voltage,
                        ' current and apparent power. The result is then divided by 100.
                        lstr_value = Format(LocalData.BM(lb_factor * Data(29), lb_factor * Data(30)) / 100, "0.00")
                        lstr_value &= ",kW,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相有功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(31), lb_factor * Data(32)) / 100, "0.00")
                        lstr_value &= ",kW,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相有功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(33), lb_factor * Data(34)) / 100, "0.00")
                        lstr_value &= ",kW,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相有功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(35), lb_factor * Data(36)) / 100, "0.00")
                        lstr_value &= ",kW,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("总有功功率", lstr_value)


                        lstr_value = Format(LocalData.BM(lb_factor * Data(37), lb_factor * Data(38)) / 100, "0.00")
                        lstr_value &= ",kvar,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相无功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(39), lb_factor * Data(40)) / 100, "0.00")
                        lstr_value &= ",kvar,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相无功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(41), lb_factor * Data(42)) / 100, "0.00")
                        lstr_value &= ",kvar,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相无功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(43), lb_factor * Data(44)) / 100, "0.00")
                        lstr_value &= ",kvar,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("总无功功率", lstr_value)


                        ' Apparent power uses the plain two-byte value divided by 100.
                        lstr_value = Format((lb_factor * Data(45) * 256 + Data(46)) / 100, "0.00")
                        lstr_value &= ",kVA,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相视在功率", lstr_value)
                        lstr_value = Format((lb_factor * Data(47) * 256 + Data(48)) / 100, "0.00")
                        lstr_value &= ",kVA,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相视在功率", lstr_value)
                        lstr_value = Format((lb_factor * Data(49) * 256 + Data(50)) / 100, "0.00")
                        lstr_value &= ",kVA,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相视在功率", lstr_value)
                        lstr_value = Format((lb_factor * Data(51) * 256 + Data(52)) / 100, "0.00")
                        lstr_value &= ",kVA,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("总视在功率", lstr_value)


                        ' Power factor goes through LocalData.BM, is divided by 1000 and formatted
                        ' to two decimals, so the third decimal is rounded away. Its unit field is
                        ' empty, giving two commas in a row.
                        lstr_value = Format(LocalData.BM(lb_factor * Data(53), lb_factor * Data(54)) / 1000, "0.00")
                        lstr_value &= ",,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相功率因数", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(55), lb_factor * Data(56)) / 1000, "0.00")
                        lstr_value &= ",,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相功率因数", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(57), lb_factor * Data(58)) / 1000, "0.00")
                        lstr_value &= ",,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相功率因数", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(59), lb_factor * Data(60)) / 1000, "0.00")
                        lstr_value &= ",,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("总功率因数", lstr_value)

                        ' Frequency, through LocalData.BM and divided by 100, is the last field,
                        ' at Data(61..62).
                        lstr_value = Format(LocalData.BM(lb_factor * Data(61), lb_factor * Data(62)) / 100, "0.00")
                        lstr_value &= ",Hz,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("频率", lstr_value)
                        mv.ValueHsh = Hsh_Value
                    ' This is the block from ReadData with Index 2 to 6: the 65-byte layout
                    ' without voltages and frequency. Each field sits 16 bytes earlier, with
                    ' currents from Data(3) instead of Data(19) and power factor from Data(37)
                    ' instead of Data(53).
                    Case 47
                        mv.DataType = CommandType.ReadData
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        lstr_value = Format((lb_factor * Data(3) * 256 + Data(4)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相电流", lstr_value)
                        lstr_value = Format((lb_factor * Data(5) * 256 + Data(6)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相电流", lstr_value)
                        lstr_value = Format((lb_factor * Data(7) * 256 + Data(8)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相电流", lstr_value)
                        lstr_value = Format((lb_factor * Data(9) * 256 + Data(10)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("平均电流", lstr_value)
                        lstr_value = Format((lb_factor * Data(11) * 256 + Data(12)) / 100, "0.00")
                        lstr_value &= ",A,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("零线电流", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(13), lb_factor * Data(14)) / 100, "0.00")
                        lstr_value &= ",kW,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相有功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(15), lb_factor * Data(16)) / 100, "0.00")
                        lstr_value &= ",kW,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相有功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(17), lb_factor * Data(18)) / 100, "0.00")
                        lstr_value &= ",kW,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相有功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(19), lb_factor * Data(20)) / 100, "0.00")
                        lstr_value &= ",kW,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("总有功功率", lstr_value)


                        lstr_value = Format(LocalData.BM(lb_factor * Data(21), lb_factor * Data(22)) / 100, "0.00")
                        lstr_value &= ",kvar,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相无功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(23), lb_factor * Data(24)) / 100, "0.00")
                        lstr_value &= ",kvar,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相无功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(25), lb_factor * Data(26)) / 100, "0.00")
                        lstr_value &= ",kvar,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相无功功率", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(27), lb_factor * Data(28)) / 100, "0.00")
                        lstr_value &= ",kvar,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("总无功功率", lstr_value)


                        lstr_value = Format((lb_factor * Data(29) * 256 + Data(30)) / 100, "0.00")
                        lstr_value &= ",kVA,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相视在功率", lstr_value)
                        lstr_value = Format((lb_factor * Data(31) * 256 + Data(32)) / 100, "0.00")
                        lstr_value &= ",kVA,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相视在功率", lstr_value)
                        lstr_value = Format((lb_factor * Data(33) * 256 + Data(34)) / 100, "0.00")
                        lstr_value &= ",kVA,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相视在功率", lstr_value)
                        lstr_value = Format((lb_factor * Data(35) * 256 + Data(36)) / 100, "0.00")
                        lstr_value &= ",kVA,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("总视在功率", lstr_value)


                        lstr_value = Format(LocalData.BM(lb_factor * Data(37), lb_factor * Data(38)) / 1000, "0.00")
                        lstr_value &= ",,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("A相功率因数", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(39), lb_factor * Data(40)) / 1000, "0.00")
                        lstr_value &= ",,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("B相功率因数", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(41), lb_factor * Data(42)) / 1000, "0.00")
                        lstr_value &= ",,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("C相功率因数", lstr_value)
                        lstr_value = Format(LocalData.BM(lb_factor * Data(43), lb_factor * Data(44)) / 1000, "0.00")
                        lstr_value &= ",,"
                        lstr_value &= mv.GatherTime
                        Hsh_Value.Add("总功率因数", lstr_value)

                        ' Both block layouts fill ValueHsh under DataType ReadData, and the result
                        ' does not record which Index was requested.
                        mv.ValueHsh = Hsh_Value
                End Select
                ' This return is reached for any length, so a read reply matching no case comes
                ' back with DataType 0 rather than Nothing.
                Return mv
            ElseIf Data(1) = &H10 Then

                ' A write reply echoes the register address in Data(2..3), which is rebuilt as
                ' four hex digits to match on.
                Dim strAddr As String
                ' Each byte is padded to two digits, so &H01 and &H08 give "0108".
                strAddr = Microsoft.VisualBasic.Right("0" & Hex(Data(2)), 2) + Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
                ' Only 0000, the address SetNormalPara writes, is recognised; any other address
                ' leaves DataType 0.
                Select Case strAddr
                    Case "0000" '地址码0000
                        mv.DataType = CommandType.SetNormalPara
                End Select
                Return mv
            ElseIf Data(1) = &H56 Then
                Dim strAddr As String
                strAddr = Microsoft.VisualBasic.Right("0" & Hex(Data(2)), 2) + Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
                ' 0100 comes from SetBasicPara, 0109 from SetElec and 0108 from SetZX. Any other
                ' address leaves DataType 0.
                Select Case strAddr
                    Case "0100" '地址码0100
                        mv.DataType = CommandType.SetBasicPara
                    Case "0109"
                        mv.DataType = CommandType.ClearElec
                    Case "0108"
                        mv.DataType = CommandType.SetKZZ
                End Select
                Return mv

            End If
        End If
        ' Reached when JudgeCheck rejects the frame or the function code is not 3, &H10 or &H56.
        Return Nothing
    End Function

    ''' <summary>
    ''' Carries settings into SetNormalPara, SetBasicPara and SetZX, and results out of DealData.
    ''' DataType tells which of its fields DealData filled for a reply.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        ''' <summary>
        ''' Module address. It is one byte on the wire in SetNormalPara and is read back as a
        ''' two-byte value.
        ''' </summary>
        Public Addr As Integer
        ''' <summary>
        ''' U0 and the six I0 values are the two-byte fields of the &amp;H0100 block, written by
        ''' SetBasicPara and read in DealData's 21-byte case.
        ''' </summary>
        Public U0 As Integer
        ''' <summary>
        ''' Ubb and the six Ibb values are the four-byte fields of the &amp;H0000 block, written by
        ''' SetNormalPara and read in the 37-byte SearchData or ReadNormalPara case.
        ''' </summary>
        Public Ubb As Integer
        Public I0(5) As Integer
        Public Ibb() As Integer = New Integer(5) {}
        Public Version As String
        Public ModType As String = ""
        ''' <summary>
        ''' Left at 0, which no CommandType member uses, unless DealData matches a reply layout.
        ''' </summary>
        Public DataType As CommandType
        Public GatherTime As String
        ''' <summary>
        ''' Each dictionary starts empty, and DealData replaces at most one per reply: ValueHsh for
        ''' ReadData blocks, ElecValueHsh for the 39-byte case and FXElecValueHsh for the 37-byte
        ''' energy case. Values are "value,unit,timestamp" text.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public ElecValueHsh As New Dictionary(Of String, String)
        Public FXElecValueHsh As New Dictionary(Of String, String)
        ''' <summary>
        ''' BtlIndex travels as one byte in the lower half of the second register of the &amp;H0000
        ''' block. ParityIndex 0 to 2 stands for the codes &amp;H10, &amp;H20 and &amp;H40.
        ''' </summary>
        Public BtlIndex, ParityIndex, DataBitsIndex, StopBitsIndex As Integer
        Public UpdateDataTime As Integer
        ''' <summary>
        ''' Holds six characters after DealData's 7-byte case. SetZX prefixes "00" before sending it
        ''' back.
        ''' </summary>
        Public ZXStr As String
    End Class


End Class
