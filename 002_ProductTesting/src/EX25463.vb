''' <summary>
''' Builds request frames for a metering module and turns its replies into ModuleValue objects. Each
''' builder lays out a Modbus RTU-style frame and appends the CRC from LocalData.CRC, low byte
''' first. The frame holds the slave address, function code, big-endian start register and count,
''' and for writes a byte count and data. DealData is the one decoder: it checks the frame with
''' JudgeCheck, branches on the function code and, for register reads, on reply length, then fills a
''' new ModuleValue tagged with a CommandType. Energy scaling reads the shared IsDLZXValue, so a
''' ReadIsZX or ReadPara reply must be decoded before ReadElec replies. Replies of equal length are
''' told apart by LocalData.CommandName, which has to be set before decoding.
''' </summary>
Public Class EX25463
    ' Whether the last 读参数 or ReadIsZX reply set the current into the energy scale. It is
    ' Shared, because each reply is decoded by a new object.
    Private Shared IsDLZXValue As Boolean

    ''' <summary>
    ''' Tags each decoded ModuleValue with the request it answers; DealData picks the member from
    ''' the function code, the reply length and, for some lengths, LocalData.CommandName.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadData = 2
        ReadDLZX = 3
        ReadElec = 4
        ReadYX = 5
        ClearYX = 6
        ReadYaoXinIn = 7
        ReadYaoXinOut = 8
        SetYaoXinOut = 9
        ReadPara = 10
        SetPara = 11
        Read645Addr = 12
        Set645Addr = 13
        ReadTime = 14
        SetTime = 15
        ClearElec = 16
        ReadJDQ = 17
        SetJDQ = 18
        ReadWarnData = 19
        SetWarnData = 20
    End Enum
    ''' <summary>
    ''' Used in both directions: the Set builders read their inputs from it, and DealData returns a
    ''' fresh one holding only the fields of the reply it decoded, with the rest left at the
    ''' defaults below.
    ''' </summary>
    Public Class ModuleValue
        Public DataType As CommandType
        Public Addr As Integer
        ''' <summary>
        ''' Rated voltage and current default to 250 and 5, with ratio 1, until a search reply
        ''' overwrites them; SetWarnData divides by all four, so none of them may be zero there.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        ''' <summary>
        ''' BtlIndex 0 to 3 goes on the wire as the baud code BtlIndex + 3 in the low four bits of
        ''' the communication byte (0011 to 0110); ParityIndex comes from its top two bits.
        ''' </summary>
        Public BtlIndex As Integer
        Public ParityIndex As Integer
        ''' <summary>
        ''' Two switch states; DealReadSwitch puts bit 0 of the reply data byte in entry 0 and bit 1
        ''' in entry 1, and SetYaoxin reads the entry for the index it writes.
        ''' </summary>
        Public ArrSwitchState(1) As Byte
        Public ModType As String
        Public Version As String
        Public IsDLZX As Boolean
        ''' <summary>
        ''' Decoded readings keyed by the Chinese quantity name, each value text laid out as number,
        ''' unit and gather time separated by commas.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        ''' <summary>
        ''' The six energy totals as Doubles in reply order, next to the text forms in ValueHsh.
        ''' </summary>
        Public DNArr As New ArrayList

        ''' <summary>
        ''' Seven upper and seven lower alarm flags, entry k taken from bit k of its data byte; the
        ''' DI0 arrays have an eighth entry taken from the top bit of the byte before it.
        ''' </summary>
        Public WarnSX(6) As Boolean
        Public WarnXX(6) As Boolean
        Public DI0SX(7) As Boolean
        Public DI0XX(7) As Boolean

        ''' <summary>
        ''' Time fields as two-character text from DealData's ReadTime branch; SetTime converts each
        ''' to a byte by implicit conversion, so each must read as a number from 0 to 255.
        ''' </summary>
        Public Years As String
        Public Months As String
        Public Days As String
        Public Hours As String
        Public Minutes As String
        Public Seconds As String

        ''' <summary>
        ''' Twelve hex digits, two per byte, in the form Set645Addr expects and the Read645Addr
        ''' branch of DealData produces.
        ''' </summary>
        Public Addr645 As String

        ''' <summary>
        ''' Relay settings packed into the first two bytes of the switch block by SetJDQState and
        ''' unpacked by the ReadJDQ branch; MCTime is in milliseconds and goes on the wire in tenths
        ''' of a second.
        ''' </summary>
        Public MCType As Boolean
        Public YXEnabled As Boolean
        Public ChkPara(6) As Boolean
        Public MCTime As String
        Public CFTime As String
        Public FWTime As String
        Public FWEnabled As Boolean

        ''' <summary>
        ''' Alarm limits as text, seven per side, in the same order and scaling as the seven
        ''' ReadData quantities.
        ''' </summary>
        Public WarnDataUp(6) As String
        Public WarnDataDown(6) As String
        ''' <summary>
        ''' UpdateTime is sent divided by 10 and read back multiplied by 10, so only multiples of 10
        ''' round-trip exactly.
        ''' </summary>
        Public UpdateTime As String
        Public BGlightTime As String
        Public IsLX As Boolean
        Public LXTime As String
        Public ISXSPQ As Boolean
        Public IsBJEnable As Boolean
        Public ISkglWarn As Boolean

        ''' <summary>
        ''' IsYfh selects the signed encoding in SetWarnData and is packed with ISkglWarn and
        ''' IsBJEnable into one flag byte by SetPara.
        ''' </summary>
        Public IsYfh As Boolean
        ''' <summary>
        ''' 无零线
        ''' </summary>
        ''' <remarks></remarks>
        Public Isnozx As Boolean
    End Class
    ''' <summary>
    ''' Read request (function 3) for 11 registers from register 0, whose 22-byte reply DealData
    ''' decodes as the search record: type, version, ratings, address and communication settings.
    ''' </summary>
    Public Function SingleSearch(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H0
        Bin(4) = &H0
        Bin(5) = &HB
        ' The CRC covers the six header bytes; Hex gives up to four digits, and padding to four
        ' makes the split below always yield high byte then low byte.
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))
        ' ReDim Preserve keeps the header bytes and adds two slots for the CRC.
        ReDim Preserve Bin(7)
        ' Low byte first: a CRC of &H1A2B puts &H2B in Bin(6) and &H1A in Bin(7).
        Bin(6) = CRC2
        Bin(7) = CRC1
        Return Bin
    End Function

    ''' <summary>
    ''' Reads the single register at &amp;H0B; its two-byte reply takes DealData's length-0 branch,
    ''' which records whether the low byte equals 1 in the shared IsDLZXValue.
    ''' </summary>
    Public Function ReadIsZX(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &HB
        Bin(4) = &H0
        Bin(5) = &H1
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))
        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1
        Return Bin
    End Function

    ''' <summary>
    ''' Reads seven registers from &amp;H48; the 14-byte reply is decoded by the length-12 branch
    ''' into voltage, current, three powers, power factor and frequency.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H48
        Bin(4) = &H0
        Bin(5) = &H7
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))
        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1
        Return Bin
    End Function

    ''' <summary>
    ''' Reads 12 registers from &amp;H0C, six 32-bit energy counters of two registers each; these
    ''' are the registers ClearElec writes zeros to.
    ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &HC
        Bin(4) = &H0
        Bin(5) = &HC
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))
        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1
        Return Bin
    End Function

    ''' <summary>
    ''' Reads four registers from &amp;H54; the 8-byte reply lands in DealData's 4/6 case and, with
    ''' no matching CommandName, in its alarm-display branch.
    ''' </summary>
    Public Function ReadYX(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H54
        Bin(4) = &H0
        Bin(5) = &H4
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))
        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1
        Return Bin
    End Function

    ''' <summary>
    ''' Writes (function &amp;H10) two registers at &amp;H26 with all bits set; the write reply
    ''' echoes start register &amp;H0026, which DealData maps to ClearYX.
    ''' </summary>
    Public Function ClearYX(ByVal Addr As Integer) As Byte()
        Dim Bin(10) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H10
        Bin(2) = &H0
        Bin(3) = &H26
        Bin(4) = &H0
        Bin(5) = &H2
        Bin(6) = &H4
        Bin(7) = &HFF
        Bin(8) = &HFF
        Bin(9) = &HFF
        Bin(10) = &HFF

        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))
        ReDim Preserve Bin(12)
        Bin(11) = CRC2
        Bin(12) = CRC1
        Return Bin
    End Function

    ''' <summary>
    ''' Index picks the function code: Index 0 gives 1 and Index 1 gives 2, which DealData maps back
    ''' to ReadYaoXinOut and ReadYaoXinIn; two items are read from address 0.
    ''' </summary>
    Public Function ReadYaoXin(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim Bin(5) As Byte
        Bin(0) = Addr
        Bin(1) = Index + 1
        Bin(2) = 0
        Bin(3) = 0
        Bin(4) = 0
        Bin(5) = &H2
        Dim CRC As Long = LocalData.CRC(Bin)
        ReDim Preserve Bin(7)
        ' Here the CRC is split arithmetically instead of through hex text, with the same
        ' low-first result: &H1A2B (6699) gives 43 then 26.
        Bin(6) = (CRC) Mod 256
        Bin(7) = Int(CRC / 256)
        Return Bin
    End Function

    ''' <summary>
    ''' Writes a single coil (function 5) at address Index with the opposite of the stored state: a
    ''' 0 in ArrSwitchState(Index) sends &amp;HFF00, anything else &amp;H0000. Index must be 0 or 1,
    ''' the bounds of ArrSwitchState.
    ''' </summary>
    Public Function SetYaoxin(ByVal Addr As Integer, ByVal Index As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Bin(5) As Byte
        Bin(0) = Addr
        Bin(1) = &H5
        Bin(2) = Index \ 256
        Bin(3) = Index Mod 256
        If mv.ArrSwitchState(Index) = 0 Then
            Bin(4) = &HFF
        Else
            Bin(4) = &H0
        End If
        Bin(5) = &H0
        Dim CRC As Long = LocalData.CRC(Bin)
        ReDim Preserve Bin(7)
        Bin(6) = (CRC) Mod 256
        Bin(7) = Int(CRC / 256)
        Return Bin
    End Function

    ''' <summary>
    ''' Reads three registers from &amp;H1B, six bytes of time; the reply has the same length as
    ''' Read645Addr and ReadJDQState replies, so DealData needs LocalData.CommandName to choose the
    ''' time branch.
    ''' </summary>
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H1B
        Bin(4) = &H0
        Bin(5) = &H3

        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))

        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1

        Return Bin
    End Function

    ''' <summary>
    ''' Writes the same three registers; the six time strings fill the data bytes in the order year,
    ''' month, day, hour, minute, second.
    ''' </summary>
    Public Function SetTime(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim Bin(12) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H10
        Bin(2) = &H0
        Bin(3) = &H1B
        Bin(4) = &H0
        Bin(5) = &H3
        Bin(6) = &H6
        ' Implicit String-to-Byte conversion: an empty or non-numeric field, or one above 255,
        ' throws here.
        Bin(7) = Mv.Years
        Bin(8) = Mv.Months
        Bin(9) = Mv.Days
        Bin(10) = Mv.Hours
        Bin(11) = Mv.Minutes
        Bin(12) = Mv.Seconds

        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))

        ReDim Preserve Bin(14)
        Bin(13) = CRC2
        Bin(14) = CRC1

        Return Bin
    End Function
    '清合闸电量
    Public Function ClearElec(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        ' Clears energy counters by writing function &H10 from register &H0C. Index 4 clears four
        ' registers (&H0C to &H0F); any other Index clears the two registers at &H0C + 2 × Index,
        ' so Index 1 gives &H0E and Index 3 gives &H12.
        Dim Bin(0) As Byte, CRCStr As String
        CRCStr = Right("0000" & Hex((Index - 1) * 2 + &HC), 4)
        Dim CRC As Long
        Dim CRC1, CRC2 As Byte
        If Index = 4 Then
            ReDim Bin(14)
            Bin(0) = Addr
            Bin(1) = &H10
            Bin(2) = &H0
            Bin(3) = &HC
            Bin(4) = &H0
            Bin(5) = &H4
            Bin(6) = &H8
            ' Eight zero data bytes follow byte count 8, making 15 bytes before the CRC.
            For i As Integer = 0 To 7
                Bin(7 + i) = 0
            Next
            CRC = LocalData.CRC(Bin)
            CRCStr = Right("0000" & Hex(CRC), 4)
            CRC1 = Val("&H" & CRCStr.Substring(0, 2))
            CRC2 = Val("&H" & CRCStr.Substring(2, 2))
            ReDim Preserve Bin(16)
            Bin(15) = CRC2
            Bin(16) = CRC1
        Else
            ' One 32-bit counter: two registers, byte count 4 and four zero bytes.
            ReDim Bin(10)
            Bin(0) = Addr
            Bin(1) = &H10
            Bin(2) = &H0
            Bin(3) = &HC + Index * 2 '清空所选电能
            Bin(4) = &H0
            Bin(5) = &H2
            Bin(6) = &H4
            For i As Integer = 0 To 3
                Bin(7 + i) = 0
            Next
            CRC = LocalData.CRC(Bin)
            CRCStr = Right("0000" & Hex(CRC), 4)
            CRC1 = Val("&H" & CRCStr.Substring(0, 2))
            CRC2 = Val("&H" & CRCStr.Substring(2, 2))
            ReDim Preserve Bin(12)
            Bin(11) = CRC2
            Bin(12) = CRC1
        End If

        Return Bin
    End Function

    ''' <summary>
    ''' Reads three registers from &amp;H18, the six address bytes; CommandName must name this read
    ''' for DealData to take the 645-address branch.
    ''' </summary>
    Public Function Read645Addr(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H18
        Bin(4) = &H0
        Bin(5) = &H3

        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))

        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1

        Return Bin
    End Function

    ''' <summary>
    ''' Writes the three registers at &amp;H18 from Addr645, two hex digits per byte, so
    ''' "010203040506" sends bytes 01 02 03 04 05 06.
    ''' </summary>
    Public Function Set645Addr(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Bin(12) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H10
        Bin(2) = &H0
        Bin(3) = &H18
        Bin(4) = &H0
        Bin(5) = &H3
        Bin(6) = &H6
        For i As Integer = 0 To 5
            Bin(i + 7) = Val("&H" & Mid(mv.Addr645, 2 * i + 1, 2))
        Next
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))

        ReDim Preserve Bin(14)
        Bin(13) = CRC2
        Bin(14) = CRC1

        Return Bin
    End Function
    '读开关量
    Public Function ReadJDQState(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        ' Index 0 reads the block at &H20 and any other Index the block at &H23, three registers
        ' each; SetJDQState makes the same choice, so one Index names the same block for read and
        ' write.
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        If Index = 0 Then
            Bin(3) = &H20
        Else
            Bin(3) = &H23
        End If

        Bin(4) = &H0
        Bin(5) = &H3

        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))

        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1

        Return Bin
    End Function

    ''' <summary>
    ''' Packs the relay settings into six bytes and writes them to the block chosen by index. The
    ''' bytes are two flag bytes, CFTime, FWTime, MCTime in tenths of a second, and a zero.
    ''' </summary>
    Public Function SetJDQState(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal index As Integer) As Byte()
        Dim Bin(12) As Byte, CRCStr As String
        Dim data(5) As Byte
        Dim B_8 As String
        ' The first flag byte is built as an eight-character bit string, most significant first,
        ' and each four-character half goes through BCDToHex. A set YXEnabled writes "1" in its
        ' position.
        If Mv.MCType Then
            ' MCType takes the top bit; the decoder reads it back as the first character of the
            ' high nibble.
            B_8 = "10"
        Else
            B_8 = "00"
        End If
        If Mv.YXEnabled Then
            B_8 += "1"
        Else : B_8 += "0"
        End If
        B_8 += "00000"
        data(0) = Val("&H" & BCDToHex(Left(B_8, 4)) & BCDToHex(Right(B_8, 4)) & "&")
        B_8 = ""
        ' The seven ChkPara flags fill bits 6 to 0 of the second byte, ChkPara(0) in bit 6; the
        ' leading "0" added after the loop is bit 7.
        For i As Integer = 2 To 8
            If Mv.ChkPara(i - 2) Then
                B_8 += "1"
            Else : B_8 += "0"
            End If
        Next
        B_8 = "0" & B_8
        data(1) = Val("&H" & BCDToHex(Left(B_8, 4)) & BCDToHex(Right(B_8, 4)) & "&")
        ' Formatting with "0" rounds CFTime to a whole number before the implicit conversion to
        ' Byte, so it must lie from 0 to 255.
        data(2) = Format(Val(Mv.CFTime), 0)
        ' The reset delay goes out only when reset is enabled; 0 tells the module it is off, as the
        ' ReadJDQ decoder reads it back.
        If Mv.FWEnabled Then
            ' With FWEnabled off, data(3) keeps the array's initial 0.
            data(3) = Format(Val(Mv.FWTime), 0)
        End If
        ' Milliseconds to tenths of a second: "500" × 0.001 × 10 = 5, and the decoder's Data(7) ×
        ' 0.1 × 1000 turns 5 back into 500.
        data(4) = Format(10 * Val(Mv.MCTime * 0.001), 0)
        data(5) = 0
        Bin(0) = Addr
        Bin(1) = &H10
        Bin(2) = &H0
        If index = 0 Then
            Bin(3) = &H20
        Else
            Bin(3) = &H23
        End If

        Bin(4) = &H0
        Bin(5) = &H3
        Bin(6) = &H6
        For i As Integer = 0 To 5
            Bin(7 + i) = data(i)
        Next
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))
        ReDim Preserve Bin(14)
        Bin(13) = CRC2
        Bin(14) = CRC1

        Return Bin
    End Function

    ''' <summary>
    ''' Reads 16 registers from &amp;H28, covering the upper block at &amp;H28 and the lower at
    ''' &amp;H30 that SetWarnData writes; the 32-byte reply goes to DealData's length-30 branch.
    ''' </summary>
    Public Function ReadWarnData(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H28
        Bin(4) = &H0
        Bin(5) = &H10

        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))

        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1

        Return Bin
    End Function

    ''' <summary>
    ''' Converts the limits of one side, chosen by IsUp, into seven 16-bit registers and writes them
    ''' at &amp;H28 (upper) or &amp;H30 (lower); both sides are computed on each call but only one
    ''' is sent. Voltage is scaled against U0 × Ubb, current against I0 × Ibb and powers against all
    ''' four ratings, each × 10000. Power factor is × 10000 and frequency × 100, the inverse of the
    ''' ReadData scaling.
    ''' </summary>
    Public Function SetWarnData(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal IsUp As Boolean) As Byte()
        Dim Bin(20) As Byte, CRCStr As String
        Dim data(13) As Double
        Dim DataUp(13), DataDown(13) As Double
        ' vk stays 1 and multiplies each scaled value without changing it.
        Dim vk As Double = 1
        Dim AppV As Double
        If Not Mv.IsYfh Then
            ' With defaults U0 = 250, I0 = 5 and Ubb = Ibb = 1, AppV is 1250, an upper voltage of
            ' "275" gives 275 / 250 × 10000 = 11000, and a power of 1000 gives 8000.
            AppV = vk * Mv.U0 * Mv.I0 * Mv.Ubb * Mv.Ibb
            data(0) = Val(Mv.WarnDataUp(0)) / Mv.U0 / Mv.Ubb * 10000
            data(1) = vk * Val(Mv.WarnDataUp(1)) / Mv.I0 / Mv.Ibb * 10000
            data(2) = vk * Val(Mv.WarnDataUp(2)) / AppV * 10000
            data(3) = vk * Val(Mv.WarnDataUp(3)) / AppV * 10000
            data(4) = vk * Val(Mv.WarnDataUp(4)) / AppV * 10000
            data(5) = vk * Val(Mv.WarnDataUp(5)) * 10000
            data(6) = vk * Val(Mv.WarnDataUp(6)) * 100

            data(7) = Val(Mv.WarnDataDown(0)) / Mv.U0 / Mv.Ubb * 10000
            data(8) = vk * Val(Mv.WarnDataDown(1)) / Mv.I0 / Mv.Ibb * 10000
            data(9) = vk * Val(Mv.WarnDataDown(2)) / AppV * 10000
            data(10) = vk * Val(Mv.WarnDataDown(3)) / AppV * 10000
            data(11) = vk * Val(Mv.WarnDataDown(4)) / AppV * 10000
            data(12) = vk * Val(Mv.WarnDataDown(5)) * 10000
            data(13) = vk * Val(Mv.WarnDataDown(6)) * 100
            ' Each value splits into a big-endian pair: 11000 gives Int(11000 / 256) = 42 and
            ' 11000 Mod 256 = 248. The halves stay Doubles until copied into Bin, so this branch
            ' needs scaled values from 0 to 65535.
            For i As Integer = 0 To 6
                DataUp(i * 2) = Int(data(i) / 256)
                DataUp(i * 2 + 1) = data(i) Mod 256
            Next
            For i As Integer = 0 To 6
                DataDown(i * 2) = Int(data(i + 7) / 256)
                DataDown(i * 2 + 1) = data(i + 7) Mod 256
            Next
        Else
            ' In the signed branch voltage, current, apparent power and frequency are sent as
            ' magnitudes, while active power, reactive power and power factor keep their sign.
            data(0) = vk * Math.Abs(Val(Mv.WarnDataUp(0))) / Mv.U0 / Mv.Ubb * 10000
            data(1) = vk * Math.Abs(Val(Mv.WarnDataUp(1))) / Mv.I0 / Mv.Ibb * 10000
            For i As Integer = 0 To 1
                DataUp(i * 2) = Int(data(i) / 256)
                DataUp(i * 2 + 1) = data(i) Mod 256
            Next
            ' Dividing by the four ratings one after another is the same as dividing by their
            ' product.
            Dim vkab As Double = vk * Val(Mv.WarnDataUp(2)) / Mv.U0 / Mv.Ubb / Mv.I0 / Mv.Ibb * 10000

            ' Hex rounds the Double to a whole number and writes a negative one in two's
            ' complement, so the last four digits are its 16-bit form: -5000 becomes EC78, sent as
            ' &HEC then &H78.
            Dim valhex As String = Right("0000" & Hex(vkab), 4)
            DataUp(4) = Val("&H" & Left(valhex, 2) & "&")
            DataUp(5) = Val("&H" & Right(valhex, 2) & "&")

            vkab = vk * Val(Mv.WarnDataUp(3)) / Mv.U0 / Mv.Ubb / Mv.I0 / Mv.Ibb * 10000

            DataUp(6) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataUp(7) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")

            ' CLng rounds before Hex; for 1000 at default ratings this is 8000, sent as &H1F and
            ' &H40.
            vkab = CLng(vk * Math.Abs(Val(Mv.WarnDataUp(4))) / Mv.U0 / Mv.Ubb / Mv.I0 / Mv.Ibb * 10000)
            DataUp(8) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataUp(9) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")

            vkab = vk * Val(Mv.WarnDataUp(5)) * 10000
            DataUp(10) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataUp(11) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")

            vkab = CLng(vk * Math.Abs(Val(Mv.WarnDataUp(6))) * 100)
            DataUp(12) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataUp(13) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")

            ' The lower voltage and current use the arithmetic byte split of the other branch, so
            ' after scaling they need values from 0 to 65535.
            data(7) = Val(Mv.WarnDataDown(0)) / Mv.U0 / Mv.Ubb * 10000
            data(8) = vk * Val(Mv.WarnDataDown(1)) / Mv.I0 / Mv.Ibb * 10000
            For i As Integer = 0 To 1
                DataDown(i * 2) = Int(data(i + 7) / 256)
                DataDown(i * 2 + 1) = data(i + 7) Mod 256
            Next

            vkab = vk * Val(Mv.WarnDataDown(2)) / Mv.U0 / Mv.Ubb / Mv.I0 / Mv.Ibb * 10000
            DataDown(4) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataDown(5) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")

            vkab = vk * Val(Mv.WarnDataDown(3)) / Mv.U0 / Mv.Ubb / Mv.I0 / Mv.Ibb * 10000
            DataDown(6) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataDown(7) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")

            vkab = CLng(vk * Math.Abs(Val(Mv.WarnDataDown(4))) / Mv.U0 / Mv.Ubb / Mv.I0 / Mv.Ibb * 10000)
            DataDown(8) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataDown(9) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")

            vkab = vk * Val(Mv.WarnDataDown(5)) * 10000
            DataDown(10) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataDown(11) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")

            vkab = CLng(vk * Math.Abs(Val(Mv.WarnDataDown(6))) * 100)
            DataDown(12) = Val("&H" & Left(Right("0000" & Hex(vkab), 4), 2) & "&")
            DataDown(13) = Val("&H" & Right(Right("0000" & Hex(vkab), 4), 2) & "&")
        End If
        Bin(0) = Addr
        Bin(1) = &H10
        Bin(2) = &H0
        ' Register &H28 starts the upper block and &H30 the lower one; each write is seven
        ' registers, byte count &HE (14).
        If IsUp Then
            Bin(3) = &H28
        Else
            Bin(3) = &H30
        End If

        Bin(4) = &H0
        Bin(5) = &H7
        Bin(6) = &HE
        ' Each Double half is converted to Byte here, rounding to the nearest whole number.
        For i As Integer = 0 To 13
            If IsUp Then
                Bin(7 + i) = DataUp(i)
            Else
                Bin(7 + i) = DataDown(i)
            End If

        Next
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))
        ReDim Preserve Bin(22)
        Bin(21) = CRC2
        Bin(22) = CRC1

        Return Bin
    End Function

    ''' <summary>
    ''' Reads eight registers from &amp;H04, the same block SetPara writes; the 16-byte reply goes
    ''' to the length-14 branch, which also refreshes IsDLZXValue.
    ''' </summary>
    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        Dim Bin(5) As Byte, CRCStr As String
        Bin(0) = Addr
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H4
        Bin(4) = &H0
        Bin(5) = &H8

        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))

        ReDim Preserve Bin(7)
        Bin(6) = CRC2
        Bin(7) = CRC1

        Return Bin
    End Function

    ''' <summary>
    ''' Writes the eight-register parameter block from register &amp;H04. Each byte offset here is
    ''' the ReadPara branch's offset plus four, so Bin(7) matches Data(3) and Bin(22) matches
    ''' Data(18).
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim Bin(22) As Byte, CRCStr As String, BS As String = ""
        Bin(0) = Addr
        Bin(1) = &H10
        Bin(2) = &H0
        Bin(3) = &H4
        Bin(4) = &H0
        Bin(5) = &H8
        Bin(6) = &H10
        Bin(7) = Mv.Addr
        ' The communication byte's high nibble comes from the last two characters of
        ' LocalData.Bin(ParityIndex, "") followed by "00". Its low nibble is the digit BtlIndex +
        ' 3, so BtlIndex 1 sends 4, which the decoder's 0100 turns back into 1.
        BS = Right(LocalData.Bin(Mv.ParityIndex, ""), 2) & "00"
        BS = BCDToHex(BS)
        BS &= Trim(Str(Mv.BtlIndex + 3))
        Bin(8) = Val("&H" & BS & "&")

        ' The ratios go out as big-endian 16-bit words: Ubb 300 gives &H01 and &H2C.
        Dim value As Double = CLng(Val(Mv.Ubb))
        Bin(9) = Int(value / 256)
        Bin(10) = value Mod 256

        value = CLng(Val(Mv.Ibb))
        Bin(11) = Int(value / 256)
        Bin(12) = value Mod 256

        ' UpdateTime is stored in tens: "30" becomes 3, which the decoder multiplies back to 30; a
        ' fractional quotient is rounded by the conversion to Byte.
        Bin(13) = (Val(Mv.UpdateTime) / 10)
        Bin(14) = Val(Mv.BGlightTime)
        If Mv.IsLX Then
            Bin(15) = &H1
        Else
            Bin(15) = &H0
        End If
        Bin(16) = Val(Mv.LXTime)
        Bin(17) = &H0
        If Mv.ISXSPQ Then
            Bin(18) = &H1
        Else
            Bin(18) = &H0
        End If
        Bin(19) = &H0
        ' The four characters are 0, IsYfh, ISkglWarn and IsBJEnable, forming the low nibble; the
        ' decoder reads them as characters 2, 3 and 4 of the low nibble of Data(16).
        If Mv.IsYfh Then
            BS = "01"
        Else
            BS = "00"
        End If
        If Mv.ISkglWarn Then
            BS &= "1"
        Else : BS &= "0"
        End If
        If Mv.IsBJEnable Then
            BS &= "1"
        Else : BS &= "0"
        End If
        BS = "0" & BCDToHex(BS)
        Bin(20) = Val("&H" & BS & "&")
        Bin(21) = 0

        ' The last data byte carries the current flag that the ReadIsZX and ReadPara branches copy
        ' into IsDLZXValue.
        If Mv.IsDLZX Then
            Bin(22) = &H1
        Else
            Bin(22) = &H0
        End If
        Dim CRC As Long = LocalData.CRC(Bin)
        CRCStr = Right("0000" & Hex(CRC), 4)
        Dim CRC1, CRC2 As Byte
        CRC1 = Val("&H" & CRCStr.Substring(0, 2))
        CRC2 = Val("&H" & CRCStr.Substring(2, 2))

        ReDim Preserve Bin(24)
        Bin(23) = CRC2
        Bin(24) = CRC1

        Return Bin
    End Function

    ''' <summary>
    ''' Decodes one reply frame. U0, I0, Ubb and Ibb are the ratings used for scaling in the
    ''' ReadData, ReadElec and ReadWarnData branches, and other branches ignore them. Returns
    ''' Nothing when JudgeCheck rejects the frame. When no branch matches the function code or
    ''' length, the result's DataType stays 0, which names no member.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' zx is 1 and multiplies the decoded values without changing them.
        Dim arr As New ArrayList, zx As Double = 1
        Dim BinV, valhex, strHex As String
        Dim mv As New ModuleValue, xxwei As String
        xxwei = ""
        Dim hsh As New Dictionary(Of String, String)
        BinV = ""
        If JudgeCheck(Data) Then
            ' Data(1) is the function code: 1 and 2 are bit reads, 5 is the coil write echo, 3 is
            ' a register read and 16 a register write reply.
            Select Case Data(1)
                Case 1
                    mv.DataType = CommandType.ReadYaoXinOut
                    mv.ArrSwitchState = DealReadSwitch(Data)
                Case 2
                    mv.DataType = CommandType.ReadYaoXinIn
                    mv.ArrSwitchState = DealReadSwitch(Data)
                Case 5
                    mv.DataType = CommandType.SetYaoXinOut
                Case 3
                    ' A read reply is address, function, byte count, data and two CRC bytes, so
                    ' Length - 7 is the data byte count minus 2. ReadIsZX's 2 bytes give 0,
                    ' three-register reads give 4 and ReadYX 6. ReadData gives 12, ReadPara 14,
                    ' SingleSearch 20, ReadElec 22 and ReadWarnData 30.
                    Select Case Data.Length - 7
                        Case 0
                            mv.DataType = CommandType.ReadDLZX
                            ' The single register's low byte; only the value 1 counts as set.
                            If Data(4) = 1 Then
                                mv.IsDLZX = True
                            Else
                                mv.IsDLZX = False
                            End If
                            IsDLZXValue = mv.IsDLZX
                        Case 4, 6
                            ' The time, 645-address and switch-state reads all return six data
                            ' bytes, so LocalData.CommandName is what separates them; the
                            ' alarm display read returns eight and takes the last branch. It is
                            ' cleared after use so that a later reply of the same size is not
                            ' taken for the same command.
                            If LocalData.CommandName = "读时钟" Then
                                mv.DataType = CommandType.ReadTime
                                LocalData.CommandName = ""
                                ' Each byte is shown as two hex digits, so &H09 becomes "09".
                                mv.Years = Right("0" & Hex(Data(3)), 2)
                                mv.Months = Right("0" & Hex(Data(4)), 2)
                                mv.Days = Right("0" & Hex(Data(5)), 2)
                                mv.Hours = Right("0" & Hex(Data(6)), 2)
                                mv.Minutes = Right("0" & Hex(Data(7)), 2)
                                mv.Seconds = Right("0" & Hex(Data(8)), 2)
                            ElseIf LocalData.CommandName = "读645地址" Then
                                mv.DataType = CommandType.Read645Addr
                                LocalData.CommandName = ""
                                For i As Integer = 3 To 8
                                    mv.Addr645 &= Right("0" & Hex(Data(i)), 2)
                                Next
                            ElseIf LocalData.CommandName = "读开关量" Then
                                mv.DataType = CommandType.ReadJDQ
                                LocalData.CommandName = ""
                                ' From the first switch byte, the first character of the high
                                ' nibble is MCType and the third YXEnabled, the positions
                                ' SetJDQState writes.
                                xxwei = Right("00" & Hex(Data(3)), 2)
                                BinV = ZHuanHuan(Left(xxwei, 1))
                                If Left(BinV, 1) = "1" Then
                                    mv.MCType = True
                                Else
                                    mv.MCType = False
                                End If
                                If Mid(BinV, 3, 1) = "1" Then
                                    mv.YXEnabled = True
                                Else
                                    mv.YXEnabled = False
                                End If
                                xxwei = Right("00" & Hex(Data(4)), 2)
                                BinV = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))
                                ' Characters 2 to 8 of the second byte, bits 6 to 0, become
                                ' ChkPara(0) to ChkPara(6).
                                For i As Integer = 2 To 8
                                    If Mid(BinV, i, 1) = "1" Then
                                        mv.ChkPara(i - 2) = True
                                    Else
                                        mv.ChkPara(i - 2) = False
                                    End If
                                Next
                                mv.CFTime = Data(5)
                                mv.FWTime = Data(6)
                                If Data(6) = 0 Then
                                    mv.FWEnabled = False
                                Else
                                    mv.FWEnabled = True
                                End If
                                mv.MCTime = Data(7) * 0.1 * 1000
                            Else
                                ' Any other six- or eight-byte read without a matching CommandName
                                ' is decoded as the alarm display, and CommandName is not cleared
                                ' on this path.
                                mv.DataType = CommandType.ReadYX
                                xxwei = Right("00" & Hex(Data(4)), 2)
                                BinV = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))
                                ' For i from 7 down to 1, character i + 1 is bit 7 - i, so
                                ' WarnSX(k) is bit k of Data(4) for k from 0 to 6 and the top bit
                                ' is not used; Data(4) = &H05 sets WarnSX(0) and WarnSX(2).
                                For i As Integer = 7 To 1 Step -1
                                    If Mid(BinV, i + 1, 1) = "1" Then
                                        mv.WarnSX(7 - i) = True
                                    Else
                                        mv.WarnSX(7 - i) = False
                                    End If
                                Next
                                xxwei = Right("00" & Hex(Data(6)), 2)
                                BinV = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))
                                For i As Integer = 7 To 1 Step -1
                                    If Mid(BinV, i + 1, 1) = "1" Then
                                        mv.WarnXX(7 - i) = True
                                    Else
                                        mv.WarnXX(7 - i) = False
                                    End If
                                Next
                                ' DI0SX(0) to DI0SX(6) come from bits 0 to 6 of Data(8), and
                                ' DI0SX(7) from the top bit of Data(7), the high byte of the same
                                ' register.
                                xxwei = Right("00" & Hex(Data(8)), 2)
                                BinV = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))
                                For i As Integer = 7 To 1 Step -1
                                    If Mid(BinV, i + 1, 1) = "1" Then
                                        mv.DI0SX(7 - i) = True
                                    Else
                                        mv.DI0SX(7 - i) = False
                                    End If
                                Next
                                xxwei = Right("00" & Hex(Data(7)), 2)
                                BinV = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))
                                If Left(BinV, 1) = "1" Then
                                    mv.DI0SX(7) = True
                                Else
                                    mv.DI0SX(7) = False
                                End If

                                ' The lower DI0 flags use the same layout in the register held in
                                ' Data(9) and Data(10).
                                xxwei = Right("00" & Hex(Data(10)), 2)
                                BinV = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))
                                For i As Integer = 7 To 1 Step -1
                                    If Mid(BinV, i + 1, 1) = "1" Then
                                        mv.DI0XX(7 - i) = True
                                    Else
                                        mv.DI0XX(7 - i) = False
                                    End If
                                Next
                                xxwei = Right("00" & Hex(Data(9)), 2)
                                BinV = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))
                                If Left(BinV, 1) = "1" Then
                                    mv.DI0XX(7) = True
                                Else
                                    mv.DI0XX(7) = False
                                End If
                            End If
                        Case 14
                            mv.DataType = CommandType.ReadPara
                            mv.Addr = Data(3)
                            ' Data(4) is the communication byte: its top two bits give ParityIndex
                            ' and its low four bits the baud code, 0011 to 0110 for BtlIndex 0 to
                            ' 3; any other code leaves the index at 0.
                            xxwei = Right("00" & Hex(Data(4)), 2)
                            xxwei = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))
                            Dim hs As String = Left(xxwei, 2)
                            If hs = "00" Then
                                mv.ParityIndex = 0
                            ElseIf hs = "01" Then
                                mv.ParityIndex = 1
                            ElseIf hs = "10" Then
                                mv.ParityIndex = 2
                            ElseIf hs = "11" Then
                                mv.ParityIndex = 3
                            End If

                            hs = Right(xxwei, 4)
                            If hs = "0011" Then
                                mv.BtlIndex = 0
                            ElseIf hs = "0100" Then
                                mv.BtlIndex = 1
                            ElseIf hs = "0101" Then
                                mv.BtlIndex = 2
                            ElseIf hs = "0110" Then
                                mv.BtlIndex = 3
                            End If

                            ' The ratios are big-endian words: bytes 1 and 44 give 300.
                            mv.Ubb = zx * Data(5) * 256 + Data(6)
                            mv.Ibb = zx * Data(7) * 256 + Data(8)
                            mv.UpdateTime = Data(9) * 10
                            mv.BGlightTime = Data(10)
                            ' A nonzero byte converts to True for the Boolean flags.
                            mv.IsLX = Data(11)
                            mv.LXTime = Data(12)

                            mv.ISXSPQ = Data(14)
                            ' Only the low nibble of Data(16) holds flags, at the positions
                            ' SetPara packs them.
                            xxwei = Right("00" & Hex(Data(16)), 2)
                            xxwei = ZHuanHuan(Right(xxwei, 1))
                            If Mid(xxwei, 4, 1) = 1 Then
                                mv.IsBJEnable = True
                            Else : mv.IsBJEnable = False
                            End If
                            If Mid(xxwei, 3, 1) = 1 Then
                                mv.ISkglWarn = True
                            Else : mv.ISkglWarn = False
                            End If
                            If Mid(xxwei, 2, 1) = 1 Then
                                mv.IsYfh = True
                            Else : mv.IsYfh = False
                            End If

                            If Data(18) = 1 Then
                                mv.IsDLZX = True
                            Else
                                mv.IsDLZX = False
                            End If
                            IsDLZXValue = mv.IsDLZX
                        ' Upper limits sit in Data(3) to Data(16) and lower limits in Data(19) to
                        ' Data(32), seven big-endian words each; Data(17), Data(18), Data(33) and
                        ' Data(34) are not read. At default ratings a raw voltage word of 11000
                        ' gives 11000 × 250 / 10000 = 275.
                        Case 30
                            mv.DataType = CommandType.ReadWarnData
                            If mv.IsYfh Then
                                Dim va As Double = zx * U0 * I0 * Ubb * Ibb
                                mv.WarnDataUp(0) = (zx * ((zx * Data(3) * 256 + Data(4))) * U0 * Ubb / 10000)
                                mv.WarnDataUp(1) = (zx * ((zx * Data(5) * 256 + Data(6))) * I0 * Ibb / 10000)
                                mv.WarnDataUp(2) = Format(zx * BM(Data(7), Data(8)) * va / 10000, "0.0000")
                                mv.WarnDataUp(3) = Format(zx * BM(Data(9), Data(10)) * va / 10000, "0.0000")
                                mv.WarnDataUp(4) = Format(zx * ((zx * Data(11) * 256 + Data(12))) * va / 10000, "0.0000")
                                mv.WarnDataUp(5) = Format(zx * BM(Data(13), Data(14)) / 10000, "0.0000")
                                mv.WarnDataUp(6) = zx * ((zx * Data(15) * 256 + Data(16))) / 100
                                mv.WarnDataDown(0) = Math.Abs((zx * ((zx * Data(19) * 256 + Data(20))) * U0 * Ubb / 10000))
                                mv.WarnDataDown(1) = Math.Abs((zx * ((zx * Data(21) * 256 + Data(22))) * I0 * Ibb / 10000))
                                mv.WarnDataDown(2) = Format(zx * BM(Data(23), Data(24)) * va / 10000, "0.0000")
                                mv.WarnDataDown(3) = Format(zx * BM(Data(25), Data(26)) * va / 10000, "0.0000")
                                mv.WarnDataDown(4) = Math.Abs(zx * Data(27) * 256 + Data(28)) * va / 10000
                                mv.WarnDataDown(5) = Format(zx * BM(Data(29), Data(30)) / 10000, "0.0000")
                                mv.WarnDataDown(6) = zx * ((zx * Data(31) * 256 + Data(32))) / 100
                            Else
                                ' Powers are multiplied by va / 10000 with no further division by
                                ' 1000, unlike ReadData, so raw 8000 at va = 1250 gives 1000.0000.
                                Dim va As Double = zx * U0 * I0 * Ubb * Ibb
                                mv.WarnDataUp(0) = (zx * ((zx * Data(3) * 256 + Data(4))) * U0 * Ubb / 10000)
                                mv.WarnDataUp(1) = (zx * ((zx * Data(5) * 256 + Data(6))) * I0 * Ibb / 10000)
                                mv.WarnDataUp(2) = Format(zx * BM(Data(7), Data(8)) * va / 10000, "0.0000")
                                mv.WarnDataUp(3) = Format(zx * BM(Data(9), Data(10)) * va / 10000, "0.0000")
                                mv.WarnDataUp(4) = Format(zx * ((zx * Data(11) * 256 + Data(12))) * va / 10000, "0.0000")
                                mv.WarnDataUp(5) = Format(zx * BM(Data(13), Data(14)) / 10000, "0.0000")
                                mv.WarnDataUp(6) = zx * ((zx * Data(15) * 256 + Data(16))) / 100
                                mv.WarnDataDown(0) = Math.Abs((zx * ((zx * Data(19) * 256 + Data(20))) * U0 * Ubb / 10000))
                                mv.WarnDataDown(1) = Math.Abs((zx * ((zx * Data(21) * 256 + Data(22))) * I0 * Ibb / 10000))
                                mv.WarnDataDown(2) = Format(zx * BM(Data(23), Data(24)) * va / 10000, "0.0000")
                                mv.WarnDataDown(3) = Format(zx * BM(Data(25), Data(26)) * va / 10000, "0.0000")
                                mv.WarnDataDown(4) = Math.Abs(zx * Data(27) * 256 + Data(28)) * va / 10000
                                mv.WarnDataDown(5) = Format(zx * BM(Data(29), Data(30)) / 10000, "0.0000")
                                mv.WarnDataDown(6) = Math.Abs(zx * ((zx * Data(31) * 256 + Data(32))) / 100)
                            End If

                        Case 20
                            ' When Data(3) is &HE2 the type text starts with "EX2-"; for any other
                            ' value strHex stays Nothing, so the text is only the suffix that
                            ' Data(4) picks, and values above 4 add no suffix.
                            mv.DataType = CommandType.SearchData
                            If Right("00" & Hex(Data(3)), 2) = "E2" Then
                                strHex = "EX2-"
                            End If
                            valhex = Right("00" & Hex(Data(4)), 2)
                            If valhex = "00" Then
                                strHex &= "Z"
                            ElseIf valhex = "01" Then
                                strHex &= "U"
                            ElseIf valhex = "02" Then
                                strHex &= "I"
                            ElseIf valhex = "03" Then
                                strHex &= "P"
                            ElseIf valhex = "04" Then
                                strHex &= "PF"
                            End If


                            mv.ModType = strHex
                            ' The version comes from the two hex digits of Data(6): &H12 gives
                            ' "V1.2".
                            mv.Version = "V" & Left(Right("0" & Hex(Data(6)), 2), 1) & "." & Right(Right("0" & Hex(Data(6)), 2), 1)

                            mv.U0 = zx * Data(7) * 256 + Data(8)
                            ' I0 arrives in tenths, so raw 50 gives 5; the Integer field rounds
                            ' any fractional result.
                            mv.I0 = (zx * Data(9) * 256 + Data(10)) / 10
                            mv.Ubb = zx * Data(13) * 256 + Data(14)
                            mv.Ibb = zx * Data(15) * 256 + Data(16)
                            mv.Addr = Data(11)
                            ' Data(12) is the communication byte with the same layout as in the
                            ' ReadPara branch; here parity bits 11 match no case and leave
                            ' ParityIndex at 0.
                            BinV = Right(LocalData.Bin(Data(12), ""), 8)

                            strHex = Right(BinV, 4)

                            If strHex = "0011" Then
                                mv.BtlIndex = 0
                            ElseIf strHex = "0100" Then
                                mv.BtlIndex = 1
                            ElseIf strHex = "0101" Then
                                mv.BtlIndex = 2
                            ElseIf strHex = "0110" Then
                                mv.BtlIndex = 3
                            End If
                            valhex = Left(BinV, 2)
                            If valhex = "00" Then
                                mv.ParityIndex = 0
                            ElseIf valhex = "01" Then
                                mv.ParityIndex = 1
                            ElseIf valhex = "10" Then
                                mv.ParityIndex = 2
                            End If

                        Case 22
                            mv.DataType = CommandType.ReadElec
                            ' One timestamp is taken for all six values.
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim dn As Double
                            ' Each counter is a big-endian 32-bit value with its first byte most
                            ' significant. The IsDLZXValue factor applies I0 × Ibb too. At U0 =
                            ' 250 and Ubb = 1, raw 43200 gives 43200 × 250 / 10800000 = 1.000 kWh;
                            ' with the flag set and I0 = 5, it gives 5.000.
                            dn = zx * Data(3) * 16777216 + zx * Data(4) * 65536
                            dn = dn + zx * Data(5) * 256 + zx * Data(6)
                            If IsDLZXValue Then
                                dn = zx * dn * U0 * Ubb * I0 * Ibb / 10800000
                            Else
                                dn = zx * dn * U0 * Ubb / 10800000
                            End If
                            ' arr receives the six values in the same order as the names added to
                            ' hsh.
                            arr.Add(dn)
                            xxwei = Format(dn, "0.000") & ",kWh," & mv.GatherTime
                            hsh.Add("正向有功总电能", xxwei)

                            dn = zx * Data(7) * 16777216 + zx * Data(8) * 65536
                            dn = dn + zx * Data(9) * 256 + zx * Data(10)
                            If IsDLZXValue Then
                                dn = zx * dn * U0 * Ubb * I0 * Ibb / 10800000
                            Else
                                dn = zx * dn * U0 * Ubb / 10800000
                            End If
                            arr.Add(dn)
                            xxwei = Format(dn, "0.000") & ",kWh," & mv.GatherTime
                            hsh.Add("反向有功总电能", xxwei)

                            dn = zx * Data(11) * 16777216 + zx * Data(12) * 65536
                            dn = dn + zx * Data(13) * 256 + zx * Data(14)
                            If IsDLZXValue Then
                                dn = zx * dn * U0 * Ubb * I0 * Ibb / 10800000
                            Else
                                dn = zx * dn * U0 * Ubb / 10800000
                            End If
                            arr.Add(dn)
                            ' The reactive totals carry the kvarh unit but use the same scaling as
                            ' the active ones.
                            xxwei = Format(dn, "0.000") & ",kvarh," & mv.GatherTime
                            hsh.Add("正向无功总电能", xxwei)

                            dn = zx * Data(15) * 16777216 + zx * Data(16) * 65536
                            dn = dn + zx * Data(17) * 256 + zx * Data(18)
                            If IsDLZXValue Then
                                dn = zx * dn * U0 * Ubb * I0 * Ibb / 10800000
                            Else
                                dn = zx * dn * U0 * Ubb / 10800000
                            End If
                            arr.Add(dn)
                            xxwei = Format(dn, "0.000") & ",kvarh," & mv.GatherTime
                            hsh.Add("反向无功总电能", xxwei)

                            dn = zx * Data(19) * 16777216 + zx * Data(20) * 65536
                            dn = dn + zx * Data(21) * 256 + zx * Data(22)
                            If IsDLZXValue Then
                                dn = zx * dn * U0 * Ubb * I0 * Ibb / 10800000
                            Else
                                dn = zx * dn * U0 * Ubb / 10800000
                            End If
                            arr.Add(dn)
                            xxwei = Format(dn, "0.000") & ",kWh," & mv.GatherTime
                            hsh.Add("总有功电能", xxwei)

                            dn = zx * Data(23) * 16777216 + zx * Data(24) * 65536
                            dn = dn + zx * Data(25) * 256 + zx * Data(26)
                            If IsDLZXValue Then
                                dn = zx * dn * U0 * Ubb * I0 * Ibb / 10800000
                            Else
                                dn = zx * dn * U0 * Ubb / 10800000
                            End If
                            arr.Add(dn)
                            xxwei = Format(dn, "0.000") & ",kvarh," & mv.GatherTime
                            hsh.Add("总无功电能", xxwei)
                            mv.ValueHsh = hsh
                            mv.DNArr = arr
                        Case 12
                            mv.DataType = CommandType.ReadData
                            ' Values are formatted to three decimals with their unit and the
                            ' shared timestamp. At default ratings raw 10000 gives 250.000 V and
                            ' 5.000 A. Powers use va and an extra / 1000, so raw 8000 gives 1.000
                            ' kW. Power factor is raw / 10000 and frequency raw / 100, so 5000
                            ' gives 50.000 Hz.
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim va As Double = zx * U0 * I0 * Ubb * Ibb
                            xxwei = Format(zx * (zx * Data(3) * 256 + Data(4)) * U0 * Ubb / 10000, "0.000")
                            xxwei = xxwei & ",V," & mv.GatherTime
                            hsh.Add("电压", xxwei)
                            xxwei = Format(zx * (zx * Data(5) * 256 + Data(6)) * I0 * Ibb / 10000, "0.000")
                            xxwei = xxwei & ",A," & mv.GatherTime
                            hsh.Add("电流", xxwei)
                            xxwei = Format(zx * BM(Data(7), Data(8)) * va / 10000 / 1000, "0.000")
                            xxwei = xxwei & ",kW," & mv.GatherTime
                            hsh.Add("有功功率", xxwei)
                            xxwei = Format(zx * BM(Data(9), Data(10)) * va / 10000 / 1000, "0.000")
                            xxwei = xxwei & ",kvar," & mv.GatherTime
                            hsh.Add("无功功率", xxwei)
                            xxwei = Format(zx * (zx * Data(11) * 256 + Data(12)) * va / 10000 / 1000, "0.000")
                            xxwei = xxwei & ",kVA," & mv.GatherTime
                            hsh.Add("视在功率", xxwei)
                            xxwei = Format(zx * (zx * BM(Data(13), Data(14))) / 10000, "0.000")
                            xxwei = xxwei & ",," & mv.GatherTime
                            hsh.Add("功率因数", xxwei)
                            xxwei = Format(zx * (zx * Data(15) * 256 + Data(16)) / 100, "0.000")
                            xxwei = xxwei & ",Hz," & mv.GatherTime
                            hsh.Add("频率", xxwei)
                            mv.ValueHsh = hsh
                    End Select
                Case 16
                    ' A write reply echoes the start register in Data(2) and Data(3), and those
                    ' four hex digits pick the command that was acknowledged.
                    strHex = Right("00" & Hex(Data(2)), 2) & Right("00" & Hex(Data(3)), 2)
                    Select Case strHex
                        Case "0026"
                            mv.DataType = CommandType.ClearYX
                        Case "001B"
                            mv.DataType = CommandType.SetTime
                        Case "0018"
                            mv.DataType = CommandType.Set645Addr
                        ' These are the starts ClearElec sends for Index 0 to 4, plus &H1A and
                        ' &H1C, which its formula gives for Index 7 and 8.
                        Case "000C", "000E", "0010", "0012", "001A", "001C"
                            mv.DataType = CommandType.ClearElec
                        Case "0020", "0023"
                            mv.DataType = CommandType.SetJDQ

                        Case "0028", "0030"
                            mv.DataType = CommandType.SetWarnData
                        Case "0004"
                            mv.DataType = CommandType.SetPara
                    End Select
            End Select
            Return mv
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Turns the first data byte of a bit-read reply into two states taken from the last and
    ''' second-last characters of its eight-character form: retBool(0) is bit 0 and retBool(1) is
    ''' bit 1, so Data(3) = &amp;H02 gives 0 and 1.
    ''' </summary>
    Private Function DealReadSwitch(ByVal Data() As Byte) As Byte()
        Dim i As Integer = 2, n As Integer
        Dim num As Integer = 2 * 3
        Dim xxwei As String = "", valhex As String = ""
        Dim retBool(1) As Byte
        Dim Len As Long
        Len = UBound(Data) + 1
        If Len < num Then

        End If

        ' Only Data(3) is read, so the states come from a single byte and the first two of its
        ' bits are kept.
        xxwei = Right("0" & Hex(Data(3)), 2)
        valhex = ZHuanHuan(Left(xxwei, 1)) & ZHuanHuan(Right(xxwei, 1))

        Len = Strings.Len(valhex)
        ' n = 0 takes the last character, bit 0; Val turns "1" or "0" into the byte stored.
        For n = 0 To i - 1
            retBool(n) = Val(Mid(valhex, Len - n, 1))
        Next
        Return retBool
    End Function
End Class
