''' <summary>
''' Builds Modbus RTU request frames for a metering device and decodes its replies into ModuleValue
''' records. Each builder writes the slave address and a function code (03 reads registers, 06
''' writes one, 0x10 writes several). It then adds the register address with a count or data, and
''' the value from CRC with its low byte first. DealData checks a reply with JudgeCheck and
''' classifies write echoes by their register address. It classifies 03 replies by total frame
''' length alone, so each read builder's register count is tied to one Case there. Replies of equal
''' length (7, 9, 19 and 87 bytes) are told apart by the shared CommandName, which the caller sets
''' before the request.
''' </summary>
Public Class MIVOTIX_4ADriver
    ''' <summary>
    ''' Identifies which request or reply a ModuleValue belongs to. Members without a value count on
    ''' from the previous one, so ReadDcs is 2, SetAddr is 8 and the list ends at ReadDcsKZ = 28. No
    ''' member has 0, 3, 4 or 6, so a DataType of 0 means DealData matched none of its cases.
    ''' Nothing in this class puts these numbers into a frame; they are only compared.
    ''' </summary>
    Enum CommandType
        SearchData = 1
        ReadDcs
        setElec = 5 '06擦表
        ReadAddr = 7 '读地址
        SetAddr '改地址
        ReadBtl ' 读波特率
        SetBTL '设置波特率
        ReadTime ' 读时钟
        SetTime '设置时钟
        ReadZX
        SetZX
        ReadUI '读额定
        SetUI '设额定
        ReadMClist
        SetMClist
        ReadColdDataDay
        ReadColdDataMonth
        ReadEvent
        ReadElecSingle
        ReadBB '读变比
        SetBB '设变比
        ReadSetElec
        ClearElec
        ReadDCSSingle
        ReadDcsKZ
    End Enum
    ''' <summary>
    ''' Data holder used in both directions. Callers fill the fields a Set builder reads (Addr, U0
    ''' and I01–I04, Ubb and Ibb1–Ibb4, BB, the serial indexes, the clock strings, ZXStr, SetElec).
    ''' DealData creates a fresh instance per reply and fills only the fields of the branch it
    ''' takes, leaving the rest at their defaults.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Int64
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        ''' <summary>
        ''' Starting values 250, 5 and 1: SetUI and SetBB send these unless the caller overwrites
        ''' them, and DealData replaces them from ReadUI, ReadBB and SearchData replies.
        ''' </summary>
        Public U0 As Integer = 250
        Public Ubb As Integer = 1
        Public I01 As Integer = 5
        Public Ibb1 As Integer = 1
        Public I02 As Integer = 5
        Public Ibb2 As Integer = 1
        Public I03 As Integer = 5
        Public Ibb3 As Integer = 1
        Public I04 As Integer = 5
        Public Ibb4 As Integer = 1
        ''' <summary>
        ''' Single value that SetBB06 writes into the one register chosen by its Index; DealData
        ''' never sets it.
        ''' </summary>
        Public BB As Integer
        Public Btl As String
        Public Version As String
        Public Verfy As String
        Public ModType As String = ""
        ''' <summary>
        ''' Tells the caller which DealData branch produced the record; stays 0 when no branch
        ''' matched, since every CommandType member is at least 1.
        ''' </summary>
        Public DataType As CommandType
        Public GatherTime As String
        ''' <summary>
        ''' Keyed by the Chinese labels in DealData; each value is "number,unit,GatherTime", with an
        ''' empty unit for status, clock and power factors, e.g. "230.0,V," followed by the
        ''' timestamp.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        ''' <summary>
        ''' BtlIndex, ParityIndex, DataBitsIndex and StopBitsIndex are zero-based indexes, not wire
        ''' values. SetBTL sends BtlIndex+1 and StopBitsIndex+1 and maps ParityIndex 0/1/2 to the
        ''' digits 1/2/4, and DealData reverses this on a baud-rate reply.
        ''' </summary>
        Public BtlIndex As Integer
        Public ParityIndex As Integer
        Public DataBitsIndex As Integer
        Public StopBitsIndex As Integer
        Public UpdateDataTime As Integer
        ''' <summary>
        ''' Text for register 0x0098: DealData builds it from the two hex digits of the reply's low
        ''' byte through ZHuanHuan, and SetZX turns it back into a byte through BCDToHex.
        ''' </summary>
        Public ZXStr As String
        Public Pwd As String
        ''' <summary>
        ''' Energy values as text with two decimals, in the order they appear in the reply, without
        ''' unit or timestamp.
        ''' </summary>
        Public DNArr As New ArrayList
        ''' <summary>
        ''' Clock fields are two-digit hex text of the raw bytes: a ReadTime reply shows byte 0x12
        ''' as "12", and SetTime parses each field with "&amp;H", so "12" is sent as 0x12 again.
        ''' </summary>
        Public Years As String
        Public Months As String
        Public Days As String
        Public Weeks As String
        Public Hours As String
        Public Minutes As String
        Public Seconds As String
        ''' <summary>
        ''' DDCount and WarnStr come from the two registers that ReadEvent requests.
        ''' </summary>
        Public DDCount As Integer
        Public WarnStr As String
        ''' <summary>
        ''' Input for SetElecSingle; each entry becomes eight hex digits (four bytes), and the first
        ''' five fill its 20 data bytes.
        ''' </summary>
        Public SetElec As New ArrayList
        Public ColdTimeDay As String
        Public ColdTimeMonth As String
    End Class
    ''' <summary>
    ''' Reads 0x15 = 21 registers from 0x0000, the leading parameter block. The reply is 3 header
    ''' bytes + 42 data bytes + 2 CRC bytes = 47, the length DealData maps to SearchData, so the
    ''' count here and that Case must change together.
    ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Addr must be 0–255 to fit the first byte; bytes 2–5 are start register 0x0000 and count
        ' 0x0015, each high byte first.
        Dim NData() As Byte = {Addr, &H3, 0, 0, 0, &H15}
        ' CRC runs over these six bytes only. Hex gives unpadded uppercase text; prefixing zeros
        ' and keeping the last four digits always yields four, e.g. 0x3B6 becomes "03B6", and
        ' anything wider is cut to its low 16 bits.
        Dim Str As String = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        ' The first two digits are the high byte and the last two the low byte: "03B6" gives
        ' HiByte 0x03 and LowByte 0xB6.
        Dim HiByte As Byte = Val("&H" & Str.Substring(0, 2)), LowByte As Byte = Val("&H" & Str.Substring(2, 2))
        ' Growing the array only after the CRC is taken keeps the two new zero slots out of the
        ' checksum; Preserve keeps the six request bytes in place.
        ReDim Preserve NData(0 To 7)
        ' Modbus RTU sends the CRC low byte first, so LowByte goes before HiByte; every builder
        ' below ends with the same steps.
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function

    ''' <summary>
    ''' Reads one measurement block. Index 0 reads 0x25 = 37 registers from 0x1000 (reply 3 + 74 + 2
    ''' = 79 bytes); any other Index reads 0x1D = 29 registers from 0x1008 + 29·Index (reply 63
    ''' bytes). Index 1 starts at 0x1025, right after block 0. The 29-register blocks lack the
    ''' status, clock, frequency and three voltage registers that lead block 0, which is why
    ''' DealData decodes 63-byte replies from the currents onward.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim NData(0 To 5) As Byte
        Dim BS As String = ""
        Dim Str, IndexStr As String
        NData(0) = Addr
        NData(1) = &H3
        If Index = 0 Then
            NData(2) = &H10
            NData(3) = 0
            NData(4) = 0
            NData(5) = &H25
        Else
            ' Example: Index 2 gives 4104 + 58 = 4162 = 0x1042, so "1042" is split into 0x10 and
            ' 0x42; an address above 0xFFFF would lose its leading digits to Right(..., 4).
            IndexStr = Microsoft.VisualBasic.Right("0000" & Hex(4104 + 29 * Index), 4)
            ' Assigning text such as "&H10" to a Byte makes VB read it as a hexadecimal literal,
            ' giving 0x10.
            NData(2) = "&H" & Microsoft.VisualBasic.Left(IndexStr, 2)
            NData(3) = "&H" & Microsoft.VisualBasic.Right(IndexStr, 2)
            NData(4) = 0
            ' 29 registers equal the 29-register stride, so blocks 1, 2, … sit back to back
            ' without overlap.
            NData(5) = &H1D
        End If
        Str = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & Str.Substring(0, 2)), LowByte As Byte = Val("&H" & Str.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function


    ''' <summary>
    ''' Reads one frozen-data record of 0x29 = 41 registers; day records start at 0x2000 and month
    ''' records at 0x3000, each 41 registers apart. The reply is 3 + 82 + 2 = 87 bytes, which
    ''' DealData decodes as frozen data, using CommandName to choose day or month.
    ''' </summary>
    Public Function ReadColdData(ByVal Addr As Integer, ByVal IsDay As Boolean, ByVal Index As Integer) As Byte()
        Dim NData(0 To 5) As Byte
        Dim BS As String = ""
        Dim Str, IndexStr As String
        NData(0) = Addr
        NData(1) = &H3
        If IsDay Then ' True 读日冻结  False 读月冻结              0x2000 + 0x29*N 
            ' Example: day Index 2 gives 8192 + 82 = 8274 = 0x2052; month Index 2 gives 12288 + 82
            ' = 0x3052.
            IndexStr = Microsoft.VisualBasic.Right("0000" & Hex(8192 + 41 * Index), 4)
        Else
            IndexStr = Microsoft.VisualBasic.Right("0000" & Hex(12288 + 41 * Index), 4)
        End If
        NData(2) = "&H" & Microsoft.VisualBasic.Left(IndexStr, 2)
        NData(3) = "&H" & Microsoft.VisualBasic.Right(IndexStr, 2)
        NData(4) = 0
        ' The count equals the stride, so consecutive records neither overlap nor leave gaps.
        NData(5) = &H29
        Str = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & Str.Substring(0, 2)), LowByte As Byte = Val("&H" & Str.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function

    ''' <summary>
    ''' Reads two registers from 0x4000. The 9-byte reply (3 + 4 + 2) has the same length as a
    ''' baud-rate reply, so DealData decodes it as an event reply only when CommandName is not
    ''' "读波特率".
    ''' </summary>
    Public Function ReadEvent(ByVal Addr As Integer) As Byte()
        Dim NData(0 To 5) As Byte
        Dim BS As String = ""
        Dim Str As String
        NData(0) = Addr
        NData(1) = &H3
        NData(2) = &H40
        NData(3) = 0
        NData(4) = 0
        NData(5) = &H2
        Str = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & Str.Substring(0, 2)), LowByte As Byte = Val("&H" & Str.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function

    ''' <summary>
    ''' Reads 0x1E = 30 registers at 0x5000 + 30·Index: three groups of five 4-byte values. The
    ''' 65-byte reply (3 + 60 + 2) is decoded by DealData as ReadElecSingle.
    ''' </summary>
    Public Function ReadElecSingle(ByVal Addr As Integer, ByVal Index As Integer)
        Dim NData(0 To 5) As Byte
        NData(0) = Addr
        NData(1) = &H3
        Dim Str, IndexStr As String
        ' Example: Index 1 gives 0x5000 + 30 = 0x501E; Index 2 gives 0x503C.
        IndexStr = Microsoft.VisualBasic.Right("0000" & Hex(&H5000 + 30 * Index), 4)
        NData(2) = "&H" & Microsoft.VisualBasic.Left(IndexStr, 2)
        NData(3) = "&H" & Microsoft.VisualBasic.Right(IndexStr, 2)
        NData(4) = 0
        ' 30 registers equal the stride, so records are contiguous.
        NData(5) = &H1E
        Str = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & Str.Substring(0, 2)), LowByte As Byte = Val("&H" & Str.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function

    ''' <summary>
    ''' Reads 0x10 = 16 registers at 0x6000 + 16·Index. The 37-byte reply (3 + 32 + 2) is decoded as
    ''' ReadDCSSingle: six single-register readings followed by five 4-byte energies.
    ''' </summary>
    Public Function ReadDataDX(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim NData(0 To 5) As Byte
        Dim BS As String = ""
        Dim Str, IndexStr As String
        NData(0) = Addr
        NData(1) = &H3
        ' Example: Index 3 gives 24576 + 48 = 24624 = 0x6030.
        IndexStr = Microsoft.VisualBasic.Right("0000" & Hex(24576 + 16 * Index), 4)
        NData(2) = "&H" & Microsoft.VisualBasic.Left(IndexStr, 2)
        NData(3) = "&H" & Microsoft.VisualBasic.Right(IndexStr, 2)
        NData(4) = 0
        NData(5) = &H10
        Str = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & Str.Substring(0, 2)), LowByte As Byte = Val("&H" & Str.Substring(2, 2))

        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Same split as ReadData on another block. Index 0 reads 0x32 = 50 registers from 0x1100
    ''' (reply 105 bytes); other indexes read 0x2C = 44 registers from 0x1106 + 44·Index (reply 93
    ''' bytes). Index 1 starts at 4402 = 0x1132, right after the 50-register block. The 44-register
    ''' blocks have no leading three voltages, matching DealData's 93-byte case.
    ''' </summary>
    Public Function ReadDataKZ(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim NData(0 To 5) As Byte
        Dim BS As String = ""
        Dim Str, IndexStr As String
        NData(0) = Addr
        NData(1) = &H3
        If Index = 0 Then
            NData(2) = &H11
            NData(3) = 0
            NData(4) = 0
            NData(5) = &H32
        Else
            ' Example: Index 2 gives 4358 + 88 = 4446 = 0x115E, sent as 0x11 and 0x5E.
            IndexStr = Microsoft.VisualBasic.Right("0000" & Hex(4358 + 44 * Index), 4)
            NData(2) = "&H" & Microsoft.VisualBasic.Left(IndexStr, 2)
            NData(3) = "&H" & Microsoft.VisualBasic.Right(IndexStr, 2)
            NData(4) = 0
            NData(5) = &H2C
        End If
        Str = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & Str.Substring(0, 2)), LowByte As Byte = Val("&H" & Str.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Reads the single register 0x0000, whose low byte DealData takes as the address. The 7-byte
    ''' reply has the same length as a ReadZX reply, so DealData tells the two apart only through
    ''' CommandName.
    ''' </summary>
    Public Function ReadAddr(ByVal Addr As Integer)
        Dim NData(0 To 5) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H3
        NData(2) = 0
        NData(3) = 0
        NData(4) = 0
        NData(5) = &H1
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Function 06 writes Mv.Addr into register 0x0000 of the device that answers at Addr. The
    ''' device echoes the request, and DealData's 06 branch reports register 0x0000 as SetAddr.
    ''' </summary>
    Public Function SetAddr(ByVal Addr As Integer, Mv As ModuleValue)

        Dim NData(0 To 5) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H6
        NData(2) = 0
        NData(3) = 0
        ' NData(4), the value's high byte, keeps the zero from the Dim, so Mv.Addr must be 0–255.
        NData(5) = Mv.Addr
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Reads two registers from 0x0004, the serial settings SetBTL writes. The 9-byte reply is
    ''' decoded as ReadBtl only when CommandName is "读波特率".
    ''' </summary>
    Public Function ReadBTL(ByVal Addr As Integer)
        Dim NData(0 To 5) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H3
        NData(2) = 0
        NData(3) = &H4
        NData(4) = 0
        NData(5) = &H2
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Function 0x10 writes two registers from 0x0004 with byte count 4, so the frame is 7 header
    ''' bytes + 4 data bytes + 2 CRC bytes = 13. Register 4 carries the baud number in its low byte;
    ''' NData(7) stays 0. Register 5 carries the data-bits index in its high byte and a
    ''' parity/stop-bit byte in its low byte.
    ''' </summary>
    Public Function SetBTL(ByVal Addr As Integer, Mv As ModuleValue)

        Dim NData(0 To 10) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H10
        NData(2) = 0
        NData(3) = &H4
        NData(4) = 0
        NData(5) = &H2
        NData(6) = 4
        Dim Tis As String = ""
        ' Baud numbers on the device start at 1 while the index starts at 0; DealData subtracts
        ' the 1 again.
        NData(8) = Mv.BtlIndex + 1
        NData(9) = Mv.DataBitsIndex
        Tis = ""
        ' Parity index 0, 1, 2 becomes the high hex digit 1, 2, 4. Any other index leaves Tis
        ' empty, so the byte holds only the stop-bit digit.
        Select Case Mv.ParityIndex
            Case 0
                Tis = "1"
            Case 1
                Tis = "2"
            Case 2
                Tis = "4"
        End Select
        ' Example: ParityIndex 1 and StopBitsIndex 0 give "21", stored as 0x21; DealData reads
        ' 0x21 back as parity index 1 and stop-bit index 0.
        Tis = Tis & (Mv.StopBitsIndex + 1)
        NData(10) = "&H" & Tis

        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ' The CRC covers bytes 0–10, and its two bytes go into slots 11 and 12.
        ReDim Preserve NData(0 To 12)
        NData(11) = LowByte
        NData(12) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Changes only the baud setting: function 06 writes BtlIndex+1 as the low byte of register
    ''' 0x0004, high byte 0. DealData reports its echo as SetBTL, the same as for the multi-register
    ''' form.
    ''' </summary>
    Public Function SetBTL06(ByVal Addr As Integer, Mv As ModuleValue)
        Dim NData(0 To 5) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H6
        NData(2) = 0
        NData(3) = &H4
        Dim BtlStr As String
        BtlStr = ""
        NData(5) = Mv.BtlIndex + 1
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Reads three registers from 0x0001, six clock bytes; the 11-byte reply (3 + 6 + 2) is decoded
    ''' as ReadTime, each byte kept as two hex digits.
    ''' </summary>
    Public Function ReadTime(ByVal Addr As Integer)
        Dim NData(0 To 5) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H3
        NData(2) = 0
        NData(3) = &H1
        NData(4) = 0
        NData(5) = &H3
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Function 0x10 writes the same three registers from 0x0001 with 6 data bytes, so 13 request
    ''' bytes are followed by the CRC in slots 13 and 14; Weeks is not sent.
    ''' </summary>
    Public Function SetTime(ByVal Addr As Integer, Mv As ModuleValue)
        Dim NData(0 To 12) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H10
        NData(2) = 0
        NData(3) = &H1
        NData(4) = 0
        NData(5) = &H3
        NData(6) = &H6
        ' Each field is read as hex text, so digits pass through unchanged: Months "12" becomes
        ' 0x12, the same form a ReadTime reply shows. A field must be at most two hex digits to
        ' fit its byte.
        NData(7) = Val("&H" & Mv.Years)
        NData(8) = Val("&H" & Mv.Months)
        NData(9) = Val("&H" & Mv.Days)
        NData(10) = Val("&H" & Mv.Hours)
        NData(11) = Val("&H" & Mv.Minutes)
        NData(12) = Val("&H" & Mv.Seconds)
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 14)
        NData(13) = LowByte
        NData(14) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Reads register 0x0098. Its 7-byte reply matches ReadAddr's, so the caller sets CommandName
    ''' to "读直显" for DealData to decode it as ReadZX.
    ''' </summary>
    Public Function ReadZX(ByVal Addr As Integer)
        Dim NData(0 To 5) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H3
        NData(2) = 0
        NData(3) = &H98
        NData(4) = 0
        NData(5) = &H1
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Function 0x10 writes one register (byte count 2) at 0x0098; NData(7), the high data byte,
    ''' stays 0 and only the low byte is filled.
    ''' </summary>
    Public Function SetZX(ByVal Addr As Integer, Mv As ModuleValue)
        Dim NData(0 To 8) As Byte
        Dim s, BS As String
        BS = ""
        NData(0) = Addr
        NData(1) = &H10
        NData(2) = 0
        NData(3) = &H98
        NData(4) = 0
        NData(5) = &H1
        NData(6) = &H2
        ' Two zeros are prefixed before the first and last four characters go separately to
        ' BCDToHex and the results are joined. When ZXStr has at most two characters, both calls
        ' see the same whole string.
        BS = "00" & Mv.ZXStr.Trim
        BS = BCDToHex(Microsoft.VisualBasic.Left(BS, 4)) & BCDToHex(Microsoft.VisualBasic.Right(BS, 4))

        ' The joined text is read as hex into the single low byte, so it must come to at most
        ' 0xFF.
        NData(8) = Val("&H" & BS & "&")
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 10)
        NData(9) = LowByte
        NData(10) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Reads seven registers from 0x0010 (19-byte reply). DealData keeps only the first five, U0
    ''' and I01–I04, each high byte first; a ReadBB reply has the same length and is separated by
    ''' CommandName.
    ''' </summary>
    Public Function ReadUI(ByVal Addr As Integer)
        Dim NData(0 To 5) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H3
        NData(2) = 0
        NData(3) = &H10
        NData(4) = 0
        NData(5) = &H7
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Writes five registers from 0x0010 (byte count 10) in the order U0, I01, I02, I03, I04, the
    ''' same order DealData decodes them in; 17 request bytes are followed by the CRC in 17 and 18.
    ''' </summary>
    Public Function SetUI(ByVal Addr As Integer, Mv As ModuleValue)
        Dim NData(0 To 16) As Byte
        Dim s, BS As String
        BS = ""
        NData(0) = Addr
        NData(1) = &H10
        NData(2) = 0
        NData(3) = &H10
        NData(4) = 0
        NData(5) = &H5
        NData(6) = &HA
        ' Each value becomes four hex digits split into high then low byte: U0 250 gives "00FA",
        ' so 0x00 and 0xFA; values above 0xFFFF lose their top digits.
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.U0), 4)
        NData(7) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(8) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.I01), 4)
        NData(9) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(10) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.I02), 4)
        NData(11) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(12) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.I03), 4)
        NData(13) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(14) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.I04), 4)
        NData(15) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(16) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 18)
        NData(17) = LowByte
        NData(18) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Reads seven registers from 0x0006. The 19-byte reply is decoded as ReadBB only when
    ''' CommandName is "读变比". Its first five registers, Ubb and Ibb1–Ibb4, are the same ones the
    ''' SearchData decoding finds at reply bytes 15–24.
    ''' </summary>
    Public Function ReadBB(ByVal Addr As Integer)
        Dim NData(0 To 5) As Byte
        Dim s As String
        NData(0) = Addr
        NData(1) = &H3
        NData(2) = 0
        NData(3) = &H6
        NData(4) = 0
        NData(5) = &H7
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Writes Ubb and Ibb1–Ibb4 into five registers from 0x0006 with the same frame shape as SetUI;
    ''' the echo for 0x0006 is reported as SetBB.
    ''' </summary>
    Public Function SetBB(ByVal Addr As Integer, Mv As ModuleValue)
        Dim NData(0 To 16) As Byte
        Dim s, BS As String
        BS = ""
        NData(0) = Addr
        NData(1) = &H10
        NData(2) = 0
        NData(3) = &H6
        NData(4) = 0
        NData(5) = &H5
        NData(6) = &HA
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.Ubb), 4)
        NData(7) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(8) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.Ibb1), 4)
        NData(9) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(10) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.Ibb2), 4)
        NData(11) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(12) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.Ibb3), 4)
        NData(13) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(14) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        BS = Microsoft.VisualBasic.Right("0000" & Hex(Mv.Ibb4), 4)
        NData(15) = "&H" & Microsoft.VisualBasic.Left(BS, 2)
        NData(16) = "&H" & Microsoft.VisualBasic.Right(BS, 2)
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 18)
        NData(17) = LowByte
        NData(18) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Writes Mv.BB alone with function 06 into register 7 + Index. Index 0 reaches 0x0007, where
    ''' SetBB puts Ibb1, and Index 3 reaches 0x000A, where it puts Ibb4. The echo goes through
    ''' DealData's 06 branch, which reports any register other than 0x0000 and 0x0004 as ClearElec.
    ''' </summary>
    Public Function SetBB06(ByVal Addr As Integer, Mv As ModuleValue, Index As Integer)

        Dim NData(0 To 5) As Byte
        Dim s As String
        Dim BsStr, Bs As String
        BsStr = ""
        Bs = ""
        NData(0) = Addr
        NData(1) = &H6

        ' Register and value each take two bytes, high first; e.g. BB 200 gives "00C8", so 0x00
        ' and 0xC8.
        Bs = Microsoft.VisualBasic.Right("0000" & Hex(7 + Index), 4)
        NData(2) = "&H" & Microsoft.VisualBasic.Left(Bs, 2)
        NData(3) = "&H" & Microsoft.VisualBasic.Right(Bs, 2)
        BsStr = Microsoft.VisualBasic.Right("0000" & Hex(Mv.BB), 4)
        NData(4) = "&H" & Microsoft.VisualBasic.Left(BsStr, 2)
        NData(5) = "&H" & Microsoft.VisualBasic.Right(BsStr, 2)

        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Writes the ten energy registers of one block; the start is 0x1017 + 29·(Index − 1), so Index
    ''' here is one-based. Index 1 gives 0x1017, the registers ReadData's 37-register block decodes
    ''' as energies (reply bytes 49–68). Index 2 gives 0x1034, the energies of ReadData block 1.
    ''' DealData recognises the echoes for Index 1 to 6 by these start addresses.
    ''' </summary>
    Public Function SetElecSingle(ByVal Addr As Integer, Mv As ModuleValue, Index As Integer)
        Dim NData(0 To 26) As Byte
        Dim s, Bs, IndexStr As String
        Dim BsArr As ArrayList = Mv.SetElec
        Bs = ""
        IndexStr = ""
        NData(0) = Addr
        NData(1) = &H10
        ' Example: Index 3 gives 4119 + 58 = 4177 = 0x1051; Index 0 gives 0x0FFA.
        IndexStr = Microsoft.VisualBasic.Right("0000" & Hex(&H1017 + 29 * (Index - 1)), 4)
        NData(2) = "&H" & Microsoft.VisualBasic.Left(IndexStr, 2)
        NData(3) = "&H" & Microsoft.VisualBasic.Right(IndexStr, 2)
        NData(4) = 0
        NData(5) = &HA
        ' Byte count 20 = 10 registers × 2 bytes; 27 request bytes precede the CRC in 27 and 28.
        NData(6) = 20
        ' Qhex's text for each entry is padded or cut to eight characters, so entry n fills data
        ' bytes 4n to 4n+3, high byte first.
        For Ie As Integer = 0 To BsArr.Count - 1
            Bs &= Microsoft.VisualBasic.Right("00000000" & Qhex(BsArr(Ie)), 8)
        Next
        ' Takes the first 40 characters two at a time into NData(7)…NData(26); entries after the
        ' fifth are not sent.
        For Ia As Integer = 0 To 19
            NData(Ia + 7) = "&H" & Mid(Bs, 2 * Ia + 1, 2)
        Next
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 28)
        NData(27) = LowByte
        NData(28) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Reads back the ten registers SetElecSingle writes, but with a zero-based Index:
    ''' ReadElec(Addr, 0) reads 0x1017, the block SetElecSingle(Addr, Mv, 1) writes. The 25-byte
    ''' reply (3 + 20 + 2) is decoded as ReadSetElec.
    ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer, Index As Integer)

        Dim NData(0 To 5) As Byte
        NData(0) = Addr
        NData(1) = &H3
        Dim Str, IndexStr As String

        ' Example: Index 1 gives 0x1017 + 29 = 0x1034, the start SetElecSingle uses for Index 2.
        IndexStr = Microsoft.VisualBasic.Right("0000" & Hex(&H1017 + 29 * Index), 4)
        NData(2) = "&H" & Microsoft.VisualBasic.Left(IndexStr, 2)
        NData(3) = "&H" & Microsoft.VisualBasic.Right(IndexStr, 2)
        NData(4) = 0
        NData(5) = &HA
        Str = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & Str.Substring(0, 2)), LowByte As Byte = Val("&H" & Str.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Function 06 writes a small number into the low byte of register 0x000B. Both branches send
    ''' Index + 1 (Index 0 sends 1, Index 3 sends 4), so Index must be 0–254. DealData's 06 branch
    ''' reports the echo as ClearElec.
    ''' </summary>
    Public Function SetElec(ByVal Addr As Integer, Index As Integer)
        Dim NData(0 To 5) As Byte
        Dim s, Bs, Fs As String
        Bs = ""
        Fs = ""
        NData(0) = Addr
        NData(1) = &H6
        NData(2) = 0
        NData(3) = &HB
        NData(4) = 0
        If Index = 0 Then
            NData(5) = 1
        Else
            NData(5) = Index + 1
        End If
        s = Microsoft.VisualBasic.Right("0000" & Hex(CRC(NData)), 4)
        Dim HiByte As Byte = Val("&H" & s.Substring(0, 2)), LowByte As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve NData(0 To 7)
        NData(6) = LowByte
        NData(7) = HiByte
        Return NData
    End Function
    ''' <summary>
    ''' Decodes one reply frame into a new ModuleValue, or Nothing when JudgeCheck rejects it or the
    ''' function code is not 03, 06 or 0x10. Write echoes are classified by the register address in
    ''' bytes 2–3. 03 replies carry no address, so their branch is picked from the frame length, 5 +
    ''' 2 × registers requested. A 03 length with no Case returns a record whose DataType is still
    ''' 0.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, Ibb As Double) As ModuleValue
        Dim Mv As New ModuleValue
        Dim Result As New Dictionary(Of String, String)
        ' K is Double and stays 1. Putting it first in a product forces Double arithmetic; without
        ' it, Data(7) * 16777216 is an Integer product. That product overflows once the first byte
        ' is 0x80 or more, since 0x80 × 16777216 = 2147483648.
        Dim K As Double = 1
        Dim DdLen As Double
        Dim TempStr, TempStr01, TempStr02 As String
        Dim TemDouble As Double
        Dim TemArr As New ArrayList
        K = 1
        ' Every branch below reads fixed positions in Data, so it depends on JudgeCheck accepting
        ' the frame and on the length matching the layout of the chosen case.
        If JudgeCheck(Data) Then
            ' A function-06 reply echoes the request, so bytes 2–3 are the register that was
            ' written.
            If Data(1) = &H6 Then
                ' Hex gives unpadded uppercase digits; the "0" prefix with Right(..., 2) makes two
                ' digits per byte, e.g. 0x00, 0x0B gives "000B".
                TempStr = Microsoft.VisualBasic.Right("0" & Hex(Data(2)), 2) & Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
                Select Case TempStr
                    Case "0004"
                        Mv.DataType = CommandType.SetBTL
                    Case "0000"
                        Mv.DataType = CommandType.SetAddr
                    ' Registers other than 0x0004 and 0x0000 land here, such as 0x000B from
                    ' SetElec or 0x0007–0x000A from SetBB06.
                    Case Else
                        Mv.DataType = CommandType.ClearElec
                End Select
                ' A write echo sets only DataType; all other fields keep their defaults.
                Return Mv
            ElseIf Data(1) = &H3 Then
                ' Each Case is a distinct length. A new read whose reply length equals an existing
                ' Case needs a CommandName test like those below.
                Select Case Data.Length
                    Case 7
                        ' CommandName is shared state set before the request and is the only thing
                        ' telling a ReadZX reply from a ReadAddr reply, both 7 bytes. It is
                        ' cleared once used so it does not steer the next reply.
                        If CommandName.Trim = "读直显" Then
                            CommandName = ""
                            Mv.DataType = CommandType.ReadZX
                            TempStr01 = ""
                            TempStr01 = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                            ' The low data byte as two hex digits; each digit goes through
                            ' ZHuanHuan and the results are joined, high digit first.
                            TempStr01 = ZHuanHuan(Microsoft.VisualBasic.Left(TempStr01, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(TempStr01, 1))
                            Mv.ZXStr = TempStr01
                        Else
                            Mv.DataType = CommandType.ReadAddr
                            ' The address is the low byte of register 0x0000; the high byte
                            ' Data(3) is not read.
                            Mv.Addr = K * Data(4)
                        End If
                    Case 9
                        ' Baud-rate and event replies are both 9 bytes; this test compares
                        ' CommandName without Trim and leaves it set afterwards.
                        If CommandName = "读波特率" Then
                            Mv.DataType = CommandType.ReadBtl
                            ' The low byte of register 4 holds the baud number from 1; subtracting
                            ' 1 restores the zero-based index, and a zero byte gives −1.
                            Mv.BtlIndex = Data(4) - 1
                            ' The data-bits byte Data(5) is not read; this branch reports index 0.
                            Mv.DataBitsIndex = 0
                            ' Data(6), the low byte of register 5, as two hex digits: the high
                            ' digit is the parity code and the low digit the stop-bit code.
                            TempStr02 = Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2)
                            ' Codes 1, 2, 4 map back to indexes 0, 1, 2; any other digit leaves
                            ' ParityIndex at the 0 of the new ModuleValue.
                            If Microsoft.VisualBasic.Left(TempStr02, 1) = "1" Then
                                Mv.ParityIndex = 0
                            ElseIf Microsoft.VisualBasic.Left(TempStr02, 1) = "2" Then
                                Mv.ParityIndex = 1
                            ElseIf Microsoft.VisualBasic.Left(TempStr02, 1) = "4" Then
                                Mv.ParityIndex = 2
                            End If

                            ' Codes 1 and 2 map to indexes 0 and 1; other digits leave
                            ' StopBitsIndex at 0.
                            If Microsoft.VisualBasic.Right(TempStr02, 1) = "1" Then
                                Mv.StopBitsIndex = 0
                            ElseIf Microsoft.VisualBasic.Right(TempStr02, 1) = "2" Then
                                Mv.StopBitsIndex = 1
                            End If

                        Else
                            Mv.DataType = CommandType.ReadEvent
                            K = 1
                            ' Register 0x4000 as a 16-bit count, high byte first: 0x01, 0x2C gives
                            ' 300.
                            DdLen = K * Data(3) * 256 + Data(4)
                            Mv.DDCount = DdLen
                            ' Both bytes of register 0x4001 are split into hex digits, each passed
                            ' through ZHuanHuan, and the four results are joined into WarnStr with
                            ' Data(5) first.
                            TempStr = Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2)
                            TempStr = ZHuanHuan(Microsoft.VisualBasic.Left(TempStr, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(TempStr, 1))

                            TempStr01 = Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2)
                            TempStr01 = ZHuanHuan(Microsoft.VisualBasic.Left(TempStr01, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(TempStr01, 1))
                            TempStr02 = TempStr & TempStr01
                            Mv.WarnStr = TempStr02
                        End If
                    ' Six clock bytes, each kept as two hex digits: 0x09 becomes "09" and 0x3B
                    ' becomes "3B"; SetTime can send this text back unchanged.
                    Case 11
                        Mv.DataType = CommandType.ReadTime
                        Mv.Years = Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2)
                        Mv.Months = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                        Mv.Days = Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2)
                        Mv.Hours = Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2)
                        Mv.Minutes = Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2)
                        Mv.Seconds = Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2)
                    Case 19
                        ' ReadBB and ReadUI replies are both 19 bytes. "读变比" selects the ratio
                        ' fields and is then cleared; any other CommandName selects U0 and
                        ' I01–I04.
                        If CommandName.Trim = "读变比" Then
                            CommandName = ""
                            Mv.DataType = CommandType.ReadBB
                            ' Only the first five of the seven registers are used (bytes 3–12),
                            ' each high byte first: 0x00, 0xFA gives 250.
                            Mv.Ubb = K * Data(3) * 256 + Data(4)
                            Mv.Ibb1 = K * Data(5) * 256 + Data(6)
                            Mv.Ibb2 = K * Data(7) * 256 + Data(8)
                            Mv.Ibb3 = K * Data(9) * 256 + Data(10)
                            Mv.Ibb4 = K * Data(11) * 256 + Data(12)
                        Else
                            Mv.DataType = CommandType.ReadUI
                            Mv.U0 = K * Data(3) * 256 + Data(4)
                            Mv.I01 = K * Data(5) * 256 + Data(6)
                            Mv.I02 = K * Data(7) * 256 + Data(8)
                            Mv.I03 = K * Data(9) * 256 + Data(10)
                            Mv.I04 = K * Data(11) * 256 + Data(12)
                        End If

                    ' Reply to SearchSingleCmd (21 registers from 0x0000). Byte n belongs to
                    ' register (n − 3) / 2. Bytes 15–24 are registers 6–10, the block SetBB
                    ' writes, and bytes 35–44 are registers 16–20, the block SetUI writes.
                    Case 47
                        Mv.DataType = CommandType.SearchData
                        ' Low byte of register 0x0000, as in the ReadAddr case.
                        Mv.Addr = Data(4)
                        Mv.ModType = "MIVOTIX-DMSD40"
                        Mv.Ubb = K * Data(15) * 256 + Data(16)
                        Mv.Ibb1 = K * Data(17) * 256 + Data(18)
                        Mv.I01 = K * Data(37) * 256 + Data(38)

                        Mv.Ibb2 = K * Data(19) * 256 + Data(20)
                        Mv.I02 = K * Data(39) * 256 + Data(40)

                        Mv.Ibb3 = K * Data(21) * 256 + Data(22)
                        Mv.I03 = K * Data(41) * 256 + Data(42)

                        Mv.Ibb4 = K * Data(23) * 256 + Data(24)
                        Mv.I04 = K * Data(43) * 256 + Data(44)
                        Mv.U0 = K * Data(35) * 256 + Data(36)
                        ' Btl and ModSetting are copied from the shared P_BTL and ComSettings
                        ' values, not from the reply.
                        Mv.Btl = P_BTL
                        Mv.ModSetting = ComSettings

                    ' Reply to ReadElec: five 4-byte values at bytes 3–22, stored only in DNArr.
                    ' The 1st, 4th and 5th go through BMData4; the 2nd and 3rd are plain
                    ' big-endian sums.
                    Case 25
                        Mv.DataType = CommandType.ReadSetElec
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Format(..., "0.0000") turns BMData4's result into text, which becomes a
                        ' Double again on assignment. It is then divided by 100 and kept as
                        ' two-decimal text, so a BMData4 result of 123456 gives "1234.56".
                        TemDouble = Format(BMData4(K * Data(3), K * Data(4), K * Data(5), K * Data(6)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)

                        ' Four bytes, high first: 0x00, 0x01, 0x86, 0xA0 gives 100000, stored as
                        ' "1000.00".
                        TemDouble = K * Data(7) * 16777216 + K * Data(8) * 65536 + K * Data(9) * 256 + K * Data(10)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)

                        TemDouble = K * Data(11) * 16777216 + K * Data(12) * 65536 + K * Data(13) * 256 + K * Data(14)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)

                        TemDouble = Format(BMData4(K * Data(15), K * Data(16), K * Data(17), K * Data(18)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)

                        TemDouble = Format(BMData4(K * Data(19), K * Data(20), K * Data(21), K * Data(22)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)

                        Mv.DNArr = TemArr
                    ' Reply to ReadElecSingle: three groups of five 4-byte values at bytes 3–22,
                    ' 23–42 and 43–62, each group in the same order of labels.
                    Case 65
                        Mv.DataType = CommandType.ReadElecSingle
                        ' One timestamp, taken from the local clock at decode time rather than
                        ' from the device, is shared by every value of this reply.
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        TemDouble = Format(BMData4(K * Data(3), K * Data(4), K * Data(5), K * Data(6)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        ' The list keeps the bare number; the dictionary value adds unit and
                        ' timestamp, e.g. "1000.00,kWh," followed by GatherTime.
                        TempStr &= ",kWh," & Mv.GatherTime
                        ' Dictionary.Add throws on a repeated key, so each label within one case
                        ' must stay unique.
                        Result.Add("A相组合有功总电能", TempStr)

                        TemDouble = K * Data(7) * 16777216 + K * Data(8) * 65536 + K * Data(9) * 256 + K * Data(10)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("A相正向有功总电能", TempStr)

                        TemDouble = K * Data(11) * 16777216 + K * Data(12) * 65536 + K * Data(13) * 256 + K * Data(14)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("A相反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(15), K * Data(16), K * Data(17), K * Data(18)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("A相组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(19), K * Data(20), K * Data(21), K * Data(22)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("A相组合无功2总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(23), K * Data(24), K * Data(25), K * Data(26)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("B相组合有功总电能", TempStr)

                        TemDouble = K * Data(27) * 16777216 + K * Data(28) * 65536 + K * Data(29) * 256 + K * Data(30)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("B相正向有功总电能", TempStr)

                        TemDouble = K * Data(31) * 16777216 + K * Data(32) * 65536 + K * Data(33) * 256 + K * Data(34)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("B相反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(35), K * Data(36), K * Data(37), K * Data(38)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("B相组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(39), K * Data(40), K * Data(41), K * Data(42)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("B相组合无功2总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(43), K * Data(44), K * Data(45), K * Data(46)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("C相组合有功总电能", TempStr)

                        TemDouble = K * Data(47) * 16777216 + K * Data(48) * 65536 + K * Data(49) * 256 + K * Data(50)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("C相正向有功总电能", TempStr)

                        TemDouble = K * Data(51) * 16777216 + K * Data(52) * 65536 + K * Data(53) * 256 + K * Data(54)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("C相反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(55), K * Data(56), K * Data(57), K * Data(58)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("C相组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(59), K * Data(60), K * Data(61), K * Data(62)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("C相组合无功2总电能", TempStr)

                        Mv.ValueHsh = Result

                    ' Reply to ReadData with Index 0 (37 registers from 0x1000). Bytes: status
                    ' 3–4, clock 5–10, frequency 11–12, voltages 13–18, currents 19–24, apparent
                    ' power 25–32, active 33–40, reactive 41–48, energies 49–68, power factors
                    ' 69–76. This case fills ValueHsh only.
                    Case 79
                        Mv.DataType = CommandType.ReadDcs
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Status is the two bytes as four hex digits with an empty unit, e.g.
                        ' 0x00, 0x01 gives "0001,," followed by the time.
                        TempStr = Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("电表工作状态", TempStr)
                        TempStr = ""
                        ' Clock bytes as hex digits, each followed by its unit character, in the
                        ' same raw form as ReadTime.
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2) & "年"
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2) & "月"
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2) & "日"
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2) & "时"
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(9)), 2) & "分"
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(10)), 2) & "秒"
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("当前时间", TempStr)

                        ' Frequency in hundredths: 0x13, 0x88 gives 5000, stored as "50.00".
                        TempStr = Format((K * Data(11) * 256 + Data(12)) / 100, "0.00")
                        TempStr = TempStr & ",Hz," & Mv.GatherTime
                        Result.Add("频率", TempStr)
                        ' Voltages in tenths: 0x08, 0xFC gives 2300, stored as "230.0".
                        TempStr = Format((K * Data(13) * 256 + Data(14)) / 10, "0.0")
                        TempStr = TempStr & ",V," & Mv.GatherTime
                        Result.Add("A相电压", TempStr)
                        TempStr = Format((K * Data(15) * 256 + Data(16)) / 10, "0.0")
                        TempStr = TempStr & ",V," & Mv.GatherTime
                        Result.Add("B相电压", TempStr)

                        TempStr = Format((K * Data(17) * 256 + Data(18)) / 10, "0.0")
                        TempStr = TempStr & ",V," & Mv.GatherTime
                        Result.Add("C相电压", TempStr)

                        ' Currents in hundredths: 0x01, 0xF4 gives 500, stored as "5.00".
                        TempStr = Format((K * Data(19) * 256 + Data(20)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("A相电流", TempStr)

                        TempStr = Format((K * Data(21) * 256 + Data(22)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("B相电流", TempStr)

                        TempStr = Format((K * Data(23) * 256 + Data(24)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("C相电流", TempStr)

                        ' Apparent powers are plain 16-bit values; the active and reactive powers
                        ' and the power factors go through BM before the division by 100.
                        TempStr = Format((K * Data(25) * 256 + Data(26)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("总视在功率", TempStr)

                        TempStr = Format((K * Data(27) * 256 + Data(28)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("A相视在功率", TempStr)

                        TempStr = Format((K * Data(29) * 256 + Data(30)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("B相视在功率", TempStr)

                        TempStr = Format((K * Data(31) * 256 + Data(32)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("C相视在功率", TempStr)

                        TempStr = Format(BM(K * Data(33), K * Data(34)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("总有功功率", TempStr)

                        TempStr = Format(BM(K * Data(35), K * Data(36)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("A相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(37), K * Data(38)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("B相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(39), K * Data(40)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("C相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(41), K * Data(42)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("总无功功率", TempStr)

                        TempStr = Format(BM(K * Data(43), K * Data(44)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("A相无功功率", TempStr)

                        TempStr = Format(BM(K * Data(45), K * Data(46)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("B相无功功率", TempStr)

                        TempStr = Format(BM(K * Data(47), K * Data(48)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("C相无功功率", TempStr)
                        ' Energies start at byte 49, register 0x1017, the register SetElecSingle
                        ' writes for Index 1 and ReadElec reads for Index 0.
                        TemDouble = Format(BMData4(K * Data(49), K * Data(50), K * Data(51), K * Data(52)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("组合有功总电能", TempStr)

                        TemDouble = K * Data(53) * 16777216 + K * Data(54) * 65536 + K * Data(55) * 256 + K * Data(56)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("正向有功总电能", TempStr)

                        TemDouble = K * Data(57) * 16777216 + K * Data(58) * 65536 + K * Data(59) * 256 + K * Data(60)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(61), K * Data(62), K * Data(63), K * Data(64)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(65), K * Data(66), K * Data(67), K * Data(68)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功2总电能", TempStr)

                        TempStr = Format(BM(K * Data(69), K * Data(70)) / 100, "0.00")
                        ' Power factors have no unit, so the middle field is empty.
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("总功率因数", TempStr)

                        TempStr = Format(BM(K * Data(71), K * Data(72)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("A相功率因数", TempStr)

                        TempStr = Format(BM(K * Data(73), K * Data(74)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("B相功率因数", TempStr)

                        TempStr = Format(BM(K * Data(75), K * Data(76)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("C相功率因数", TempStr)
                        Mv.ValueHsh = Result
                    ' Reply to ReadData with Index 1 or more (29 registers). It is the 79-byte
                    ' layout without its first eight registers, so each field sits 16 bytes
                    ' earlier: currents from byte 3, energies 33–52, power factors 53–60. It
                    ' shares DataType ReadDcs with that case and, unlike it, also fills DNArr.
                    Case 63
                        Mv.DataType = CommandType.ReadDcs
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        TempStr = Format((K * Data(3) * 256 + Data(4)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("A相电流", TempStr)

                        TempStr = Format((K * Data(5) * 256 + Data(6)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("B相电流", TempStr)

                        TempStr = Format((K * Data(7) * 256 + Data(8)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("C相电流", TempStr)

                        TempStr = Format((K * Data(9) * 256 + Data(10)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("总视在功率", TempStr)

                        TempStr = Format((K * Data(11) * 256 + Data(12)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("A相视在功率", TempStr)

                        TempStr = Format((K * Data(13) * 256 + Data(14)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("B相视在功率", TempStr)

                        TempStr = Format((K * Data(15) * 256 + Data(16)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("C相视在功率", TempStr)

                        TempStr = Format(BM(K * Data(17), K * Data(18)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("总有功功率", TempStr)

                        TempStr = Format(BM(K * Data(19), K * Data(20)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("A相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(21), K * Data(22)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("B相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(23), K * Data(24)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("C相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(25), K * Data(26)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("总无功功率", TempStr)

                        TempStr = Format(BM(K * Data(27), K * Data(28)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("A相无功功率", TempStr)

                        TempStr = Format(BM(K * Data(29), K * Data(30)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("B相无功功率", TempStr)

                        TempStr = Format(BM(K * Data(31), K * Data(32)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("C相无功功率", TempStr)
                        TemDouble = Format(BMData4(K * Data(33), K * Data(34), K * Data(35), K * Data(36)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("组合有功总电能", TempStr)

                        TemDouble = K * Data(37) * 16777216 + K * Data(38) * 65536 + K * Data(39) * 256 + K * Data(40)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("正向有功总电能", TempStr)

                        TemDouble = K * Data(41) * 16777216 + K * Data(42) * 65536 + K * Data(43) * 256 + K * Data(44)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(45), K * Data(46), K * Data(47), K * Data(48)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(49), K * Data(50), K * Data(51), K * Data(52)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功2总电能", TempStr)

                        TempStr = Format(BM(K * Data(53), K * Data(54)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("总功率因数", TempStr)

                        TempStr = Format(BM(K * Data(55), K * Data(56)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("A相功率因数", TempStr)

                        TempStr = Format(BM(K * Data(57), K * Data(58)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("B相功率因数", TempStr)

                        TempStr = Format(BM(K * Data(59), K * Data(60)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("C相功率因数", TempStr)
                        Mv.ValueHsh = Result
                        Mv.DNArr = TemArr
                    ' Reply to ReadColdData (41 registers); the layout is the same for day and
                    ' month records.
                    Case 87
                        ' "日冻结数据" selects a day record and is then cleared; any other CommandName
                        ' is taken as a month record.
                        If CommandName.Trim = "日冻结数据" Then
                            CommandName = ""
                            Mv.DataType = CommandType.ReadColdDataDay
                            TempStr = ""
                            ' Bytes 3 and 4, the first register, as hex digits, each followed by
                            ' its unit character, e.g. 0x09 gives "09".
                            TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2) & "年"
                            TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2) & "月"
                            Mv.ColdTimeDay = TempStr
                        Else
                            Mv.DataType = CommandType.ReadColdDataMonth
                            TempStr = ""
                            TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2) & "年"
                            TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2) & "月"
                            Mv.ColdTimeMonth = TempStr
                        End If

                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Four channels of five 4-byte values: channel 1 at bytes 5–24, 2 at
                        ' 25–44, 3 at 45–64, 4 at 65–84, labelled 第1路 to 第4路. 2 + 80 bytes make
                        ' the 41 registers ReadColdData requests.
                        TemDouble = Format(BMData4(K * Data(5), K * Data(6), K * Data(7), K * Data(8)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第1路组合有功总电能", TempStr)

                        TemDouble = K * Data(9) * 16777216 + K * Data(10) * 65536 + K * Data(11) * 256 + K * Data(12)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第1路正向有功总电能", TempStr)

                        TemDouble = K * Data(13) * 16777216 + K * Data(14) * 65536 + K * Data(15) * 256 + K * Data(16)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第1路反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(17), K * Data(18), K * Data(19), K * Data(20)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("第1路组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(21), K * Data(22), K * Data(23), K * Data(24)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("第1路组合无功2总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(25), K * Data(26), K * Data(27), K * Data(28)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第2路组合有功总电能", TempStr)

                        TemDouble = K * Data(29) * 16777216 + K * Data(30) * 65536 + K * Data(31) * 256 + K * Data(32)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第2路正向有功总电能", TempStr)

                        TemDouble = K * Data(33) * 16777216 + K * Data(34) * 65536 + K * Data(35) * 256 + K * Data(36)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第2路反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(37), K * Data(38), K * Data(39), K * Data(40)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("第2路组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(41), K * Data(42), K * Data(43), K * Data(44)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("第2路组合无功2总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(45), K * Data(46), K * Data(47), K * Data(48)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第3路组合有功总电能", TempStr)

                        TemDouble = K * Data(49) * 16777216 + K * Data(50) * 65536 + K * Data(51) * 256 + K * Data(52)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第3路正向有功总电能", TempStr)

                        TemDouble = K * Data(53) * 16777216 + K * Data(54) * 65536 + K * Data(55) * 256 + K * Data(56)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第3路反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(57), K * Data(58), K * Data(59), K * Data(60)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("第3路组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(61), K * Data(62), K * Data(63), K * Data(64)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("第3路组合无功2总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(65), K * Data(66), K * Data(67), K * Data(68)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第4路组合有功总电能", TempStr)

                        TemDouble = K * Data(69) * 16777216 + K * Data(70) * 65536 + K * Data(71) * 256 + K * Data(72)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第4路正向有功总电能", TempStr)

                        TemDouble = K * Data(73) * 16777216 + K * Data(74) * 65536 + K * Data(75) * 256 + K * Data(76)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("第4路反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(77), K * Data(78), K * Data(79), K * Data(80)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("第4路组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(81), K * Data(82), K * Data(83), K * Data(84)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("第4路组合无功2总电能", TempStr)
                        Mv.ValueHsh = Result
                    ' Reply to ReadDataDX (16 registers): six single-register readings at bytes
                    ' 3–14, then five energies at 15–34.
                    Case 37
                        Mv.DataType = CommandType.ReadDCSSingle
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Divided by 10 but shown with two decimals: 2300 gives "230.00".
                        TempStr = Format((K * Data(3) * 256 + Data(4)) / 10, "0.00")
                        TempStr = TempStr & ",V," & Mv.GatherTime
                        Result.Add("电压", TempStr)
                        TempStr = Format((K * Data(5) * 256 + Data(6)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("电流", TempStr)
                        TempStr = Format(BM(K * Data(7), Data(8)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("有功功率", TempStr)

                        TempStr = Format(BM(K * Data(9), Data(10)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("无功功率", TempStr)

                        TempStr = Format((K * Data(11) * 256 + Data(12)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("视在功率", TempStr)

                        TempStr = Format(BM(K * Data(13), Data(14)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("功率因数", TempStr)
                        TemDouble = Format(BMData4(K * Data(15), K * Data(16), K * Data(17), K * Data(18)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("组合有功总电能", TempStr)

                        TemDouble = K * Data(19) * 16777216 + K * Data(20) * 65536 + K * Data(21) * 256 + K * Data(22)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("正向有功总电能", TempStr)

                        TemDouble = K * Data(23) * 16777216 + K * Data(24) * 65536 + K * Data(25) * 256 + K * Data(26)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(27), K * Data(28), K * Data(29), K * Data(30)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(31), K * Data(32), K * Data(33), K * Data(34)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功2总电能", TempStr)

                        Mv.ValueHsh = Result
                    ' Reply to ReadDataKZ with Index 0 (50 registers from 0x1100). Bytes: voltages
                    ' 3–8, currents 9–14, apparent power 15–22, active 23–30, reactive 31–38,
                    ' energies 39–58, power factors 59–66; bytes 67–102 are not read.
                    Case 105
                        Mv.DataType = CommandType.ReadDcsKZ
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        TempStr = Format((K * Data(3) * 256 + Data(4)) / 10, "0.0")
                        TempStr = TempStr & ",V," & Mv.GatherTime
                        Result.Add("A相电压", TempStr)

                        TempStr = Format((K * Data(5) * 256 + Data(6)) / 10, "0.0")
                        TempStr = TempStr & ",V," & Mv.GatherTime
                        Result.Add("B相电压", TempStr)

                        TempStr = Format((K * Data(7) * 256 + Data(8)) / 10, "0.0")
                        TempStr = TempStr & ",V," & Mv.GatherTime
                        Result.Add("C相电压", TempStr)

                        TempStr = Format((K * Data(9) * 256 + Data(10)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("A相电流", TempStr)


                        TempStr = Format((K * Data(11) * 256 + Data(12)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("B相电流", TempStr)

                        TempStr = Format((K * Data(13) * 256 + Data(14)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("C相电流", TempStr)

                        TempStr = Format((K * Data(15) * 256 + Data(16)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("总视在功率", TempStr)

                        TempStr = Format((K * Data(17) * 256 + Data(18)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("A相视在功率", TempStr)

                        TempStr = Format((K * Data(19) * 256 + Data(20)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("B相视在功率", TempStr)

                        TempStr = Format((K * Data(21) * 256 + Data(22)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("C相视在功率", TempStr)

                        TempStr = Format(BM(K * Data(23), K * Data(24)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("总有功功率", TempStr)

                        TempStr = Format(BM(K * Data(25), K * Data(26)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("A相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(27), K * Data(28)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("B相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(29), K * Data(30)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("C相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(31), K * Data(32)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("总无功功率", TempStr)


                        TempStr = Format(BM(K * Data(33), K * Data(34)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("A相无功功率", TempStr)


                        TempStr = Format(BM(K * Data(35), K * Data(36)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("B相无功功率", TempStr)


                        TempStr = Format(BM(K * Data(37), K * Data(38)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("C相无功功率", TempStr)


                        TemDouble = Format(BMData4(K * Data(39), K * Data(40), K * Data(41), K * Data(42)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("组合有功总电能", TempStr)


                        TemDouble = K * Data(43) * 16777216 + K * Data(44) * 65536 + K * Data(45) * 256 + K * Data(46)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("正向有功总电能", TempStr)

                        TemDouble = K * Data(47) * 16777216 + K * Data(48) * 65536 + K * Data(49) * 256 + K * Data(50)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(51), K * Data(52), K * Data(53), K * Data(54)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(55), K * Data(56), K * Data(57), K * Data(58)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功2总电能", TempStr)

                        TempStr = Format(BM(K * Data(59), K * Data(60)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("总功率因数", TempStr)

                        TempStr = Format(BM(K * Data(61), K * Data(62)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("A相功率因数", TempStr)

                        TempStr = Format(BM(K * Data(63), K * Data(64)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("B相功率因数", TempStr)

                        TempStr = Format(BM(K * Data(65), K * Data(66)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("C相功率因数", TempStr)

                        Mv.ValueHsh = Result
                        Mv.DNArr = TemArr
                    ' Reply to ReadDataKZ with Index 1 or more (44 registers). It is the 105-byte
                    ' layout without the three voltages, so fields sit 6 bytes earlier, from
                    ' currents at 3 to power factors at 53–60. These positions match the 63-byte
                    ' case; bytes 61–90 are not read.
                    Case 93
                        Mv.DataType = CommandType.ReadDcsKZ
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        TempStr = Format((K * Data(3) * 256 + Data(4)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("A相电流", TempStr)

                        TempStr = Format((K * Data(5) * 256 + Data(6)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("B相电流", TempStr)

                        TempStr = Format((K * Data(7) * 256 + Data(8)) / 100, "0.00")
                        TempStr = TempStr & ",A," & Mv.GatherTime
                        Result.Add("C相电流", TempStr)

                        TempStr = Format((K * Data(9) * 256 + Data(10)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("总视在功率", TempStr)

                        TempStr = Format((K * Data(11) * 256 + Data(12)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("A相视在功率", TempStr)

                        TempStr = Format((K * Data(13) * 256 + Data(14)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("B相视在功率", TempStr)

                        TempStr = Format((K * Data(15) * 256 + Data(16)) / 100, "0.00")
                        TempStr = TempStr & ",kVA," & Mv.GatherTime
                        Result.Add("C相视在功率", TempStr)

                        TempStr = Format(BM(K * Data(17), K * Data(18)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("总有功功率", TempStr)

                        TempStr = Format(BM(K * Data(19), K * Data(20)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("A相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(21), K * Data(22)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("B相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(23), K * Data(24)) / 100, "0.00")
                        TempStr = TempStr & ",kW," & Mv.GatherTime
                        Result.Add("C相有功功率", TempStr)

                        TempStr = Format(BM(K * Data(25), K * Data(26)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("总无功功率", TempStr)


                        TempStr = Format(BM(K * Data(27), K * Data(28)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("A相无功功率", TempStr)


                        TempStr = Format(BM(K * Data(29), K * Data(30)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("B相无功功率", TempStr)


                        TempStr = Format(BM(K * Data(31), K * Data(32)) / 100, "0.00")
                        TempStr = TempStr & ",kvar," & Mv.GatherTime
                        Result.Add("C相无功功率", TempStr)

                        TemDouble = Format(BMData4(K * Data(33), K * Data(34), K * Data(35), K * Data(36)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("组合有功总电能", TempStr)

                        TemDouble = K * Data(37) * 16777216 + K * Data(38) * 65536 + K * Data(39) * 256 + K * Data(40)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("正向有功总电能", TempStr)

                        TemDouble = K * Data(41) * 16777216 + K * Data(42) * 65536 + K * Data(43) * 256 + K * Data(44)
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kWh," & Mv.GatherTime
                        Result.Add("反向有功总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(45), K * Data(46), K * Data(47), K * Data(48)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功1总电能", TempStr)

                        TemDouble = Format(BMData4(K * Data(49), K * Data(50), K * Data(51), K * Data(52)), "0.0000")
                        TempStr = Format(K * TemDouble / 100, "#0.00")
                        TemArr.Add(TempStr)
                        TempStr &= ",kvarh," & Mv.GatherTime
                        Result.Add("组合无功2总电能", TempStr)

                        TempStr = Format(BM(K * Data(53), K * Data(54)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("总功率因数", TempStr)

                        TempStr = Format(BM(K * Data(55), K * Data(56)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("A相功率因数", TempStr)

                        TempStr = Format(BM(K * Data(57), K * Data(58)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("B相功率因数", TempStr)

                        TempStr = Format(BM(K * Data(59), K * Data(60)) / 100, "0.00")
                        TempStr = TempStr & ",," & Mv.GatherTime
                        Result.Add("C相功率因数", TempStr)

                        Mv.ValueHsh = Result
                        Mv.DNArr = TemArr
                End Select
                Return Mv
            ElseIf Data(1) = &H10 Then
                TempStr = Microsoft.VisualBasic.Right("0" & Hex(Data(2)), 2) & Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
                Select Case TempStr                                   ' Addr  fun AddrHi  AddrLow  LenHi Lenlow Len   DATA -----Crc_L CARC_H
                    Case "0000"
                        Mv.DataType = CommandType.SetAddr
                    Case "0004"
                        Mv.DataType = CommandType.SetBTL
                    Case "0001"
                        Mv.DataType = CommandType.SetTime
                    ' Select Case stops at the first match, so a reply for 0x0010 is reported as
                    ' SetUI and never by the SetBB list below.
                    Case "0010"
                        Mv.DataType = CommandType.SetUI
                    Case "0006", "0007", "0008", "0009", "0010", "0011", "0012"
                        Mv.DataType = CommandType.SetBB
                    ' Start registers 0x1017 + 29·(n − 1) for SetElecSingle Index 1 to 6; other
                    ' indexes are not listed and leave DataType at 0.
                    Case "1017", "1034", "1051", "106E", "108B", "10A8"
                        Mv.DataType = CommandType.setElec
                    ' A multiple-register write starting at 0x000D is reported as ClearElec.
                    Case "000D"
                        Mv.DataType = CommandType.ClearElec
                    Case "0098"
                        Mv.DataType = CommandType.SetZX
                End Select
                Return Mv
            Else
                Return Nothing
            End If


        Else
            ' Frame rejected by JudgeCheck; callers must handle Nothing as well as a record.
            Return Nothing
        End If
    End Function

End Class
