''' <summary>
''' 电表驱动
''' </summary>
Public Class EDAZL2BDriver
    ''' <summary>
    ''' DealData sets a reply's DataType to one of these values. It chooses by the function code and
    ''' the reply length, so the numbers here are only tags inside this driver and are never sent to
    ''' the device.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadDCS = 2
        ReadPara = 3
        SetPara = 4
        ReadElec = 5
        ReadLS = 6
        SetLS = 7
        ReadI0 = 8
        SetI0 = 9
        ReadTime = 10
        SetTime = 11
        SetElec = 12
        ReadErrorTime = 13
    End Enum
    '检定参数类
    Public Class ModuleValue
        Public ModBtl As String '波特率
        ''' <summary>
        ''' DealData fills this from a search reply with the serial settings string it picks for the
        ''' check bits, such as "n,8,1".
        ''' </summary>
        Public ModSetting As String
        ''' <summary>
        ''' Station address as reported in byte 7 of a search reply or byte 3 of a parameter reply.
        ''' SetPara writes it into byte 7 of its frame.
        ''' </summary>
        Public Addr As Integer
        ''' <summary>
        ''' U0, Ubb, I0 and Ibb start at these defaults, and a search reply overwrites all four with
        ''' 16-bit values. SetI0 sends I0 as two big-endian bytes, so I0 must stay within 0-65535.
        ''' </summary>
        Public U0 As Integer = 250
        Public Ubb As Integer = 1
        Public I0 As Integer = 5
        Public Ibb As Integer = 1
        Public Btl As String
        Public Version As String
        Public Verfy As String
        Public ModType As String = ""
        ''' <summary>
        ''' Left at 0 when a reply matches no case, and 0 is not a CommandType member. Callers can
        ''' use that to tell an unrecognised reply apart.
        ''' </summary>
        Public DataType As CommandType
        ''' <summary>
        ''' Only the 26-byte measurement branch of DealData sets this. Other branches build a fresh
        ''' ModuleValue, so their value strings end with an empty time.
        ''' </summary>
        Public GatherTime As String
        ''' <summary>
        ''' Keys name a measurement, and each value reads "number,unit,time", for example
        ''' "225.0000,V,2024-01-01 08:00:00".
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        ''' <summary>
        ''' Index 0-7 into the baud table in DealData. The device's 4-bit baud code is always
        ''' BtlIndex + 1, so index 5 is code 0110, which is 9600.
        ''' </summary>
        Public BtlIndex As Integer
        ''' <summary>
        ''' Index 0-3 taken from the top two bits of the setting byte; for example, bits "10" give
        ''' 2.
        ''' </summary>
        Public VerfyIndex As Integer
        ''' <summary>
        ''' Device address as 12 hex digits, which is six bytes with the most significant first.
        ''' </summary>
        Public Addr645 As String
        ''' <summary>
        ''' Decimal strings. SetPara sends each one as a 16-bit big-endian value, and DealData fills
        ''' them back from a parameter reply.
        ''' </summary>
        Public LXTime, SaveTime As String
        Public DataCRC As String
        Public TimeErrorCount As Integer
        ''' <summary>
        ''' Fresh list per object. DealData replaces it only in the electricity-reading branch.
        ''' </summary>
        Public Dnarr As New ArrayList
        ''' <summary>
        ''' Two-hex-digit strings. SetTime parses each one as hex, so "23" is sent as byte 0x23, and
        ''' DealData's time branch gives back the same text.
        ''' </summary>
        Public Years, Months, Days, Hours, Minutes, Seconds As String
        ''' <summary>
        ''' Whole count that SetElec splits into four big-endian bytes.
        ''' </summary>
        Public ElecData As Double
        '错误时间新增
        Public ErrorCount As Integer
        ''' <summary>
        ''' Built from the two hex digits of reply byte 4, each mapped through ZHuanHuan.
        ''' </summary>
        Public ErrorID As String
        ''' <summary>
        ''' LZOut and LZIn hold raw reply bytes as two-digit hex strings, seven each. PBOut holds
        ''' the same bytes as LZOut with some high bits masked off.
        ''' </summary>
        Public LZOut As New ArrayList
        Public LZIn As New ArrayList
        Public PBOut As New ArrayList
    End Class
    ''' <summary>
    ''' 搜索单台设备指令
    ''' </summary>
    ''' <param name="Addr">设备站号 1-239</param>
    ''' <remarks>要求当只有一个设备连网使用指令</remarks>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Builds a function-3 read of 12 registers starting at register 0. The 29-byte reply has
        ' 22 = 29 - 7, so DealData decodes it in its search branch whenever CommandName is not
        ' "读参数".
        Dim Comm(5) As Byte
        ' Addr is narrowed to a Byte, so a station number above 255 raises an overflow under
        ' default overflow checking.
        Comm(0) = Addr
        Comm(1) = &H3
        Comm(2) = &H0
        Comm(3) = &H0
        Comm(4) = &H0
        Comm(5) = &HC
        ' The checksum covers only the six bytes built so far. It is then written as four hex
        ' digits and split into high and low halves.
        Dim num As Long = CRC(Comm)
        ' Left-padding keeps exactly four digits. A result with more than 16 bits keeps only its
        ' low four hex digits.
        Dim CRCValue As String = Strings.Right("0000" & Hex(num), 4)
        Dim CRCHValue As Byte = Val("&H" & CRCValue.Substring(0, 2))
        Dim CRCLValue As Byte = Val("&H" & CRCValue.Substring(2, 2))
        ' The frame grows by two bytes and the low checksum byte goes first. For example, a
        ' checksum of 0x1A2B ends the frame with 0x2B, 0x1A.
        ReDim Preserve Comm(7)
        Comm(6) = CRCLValue
        Comm(7) = CRCHValue
        Return Comm
    End Function
    ''' <summary>
    ''' 读电表必读数据
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        ' Reads 14 registers from 0x002B. The 33-byte reply gives 33 - 7 = 26, which DealData
        ' decodes into voltages, currents, powers and energies.
        Dim Comm(5) As Byte
        Comm(0) = Addr
        Comm(1) = &H3
        Comm(2) = &H0
        Comm(3) = &H2B
        Comm(4) = &H0
        Comm(5) = &HE
        Dim num As Long = CRC(Comm)
        Dim CRCValue As String = Strings.Right("0000" & Hex(num), 4)
        Dim CRCHValue As Byte = Val("&H" & CRCValue.Substring(0, 2))
        Dim CRCLValue As Byte = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(7)
        Comm(6) = CRCLValue
        Comm(7) = CRCHValue
        Return Comm
    End Function
    ''' <summary>
    ''' 读参数
    ''' </summary>
    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        ' Reads the same 12 registers starting at 0x0002 that SetPara writes. Its reply is 29
        ' bytes long, the same length as a search reply, so the caller must set CommandName to
        ' "读参数" before DealData sees it.
        Dim Comm(5) As Byte
        Comm(0) = Addr
        Comm(1) = &H3
        Comm(2) = &H0
        Comm(3) = &H2
        Comm(4) = &H0
        Comm(5) = &HC
        Dim num As Long = CRC(Comm)
        Dim CRCValue As String = Strings.Right("0000" & Hex(num), 4)
        Dim CRCHValue As Byte = Val("&H" & CRCValue.Substring(0, 2))
        Dim CRCLValue As Byte = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(7)
        Comm(6) = CRCLValue
        Comm(7) = CRCHValue
        Return Comm
    End Function
    ''' <summary>
    ''' 设置参数
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        ' Function 0x10 writes 6 registers (12 data bytes, counted in byte 6) from register
        ' 0x0002. The data is laid out as DealData's parameter branch reads it back.
        Dim Comm(18) As Byte
        Dim num As Long
        Dim CRCH, CRCL As Byte
        Dim CRCValue, SJData As String
        Dim TempValue As String = ""
        Dim SJData1 As Double

        Comm(0) = Addr
        Comm(1) = &H10
        Comm(2) = &H0
        Comm(3) = &H2
        Comm(4) = &H0
        Comm(5) = &H6
        Comm(6) = &HC
        Comm(7) = MV.Addr
        ' The two low characters of the binary form of VerfyIndex are followed by "00". The result
        ' goes through BCDToHex to become the high hex digit of byte 8.
        TempValue = Strings.Right(Bin(MV.VerfyIndex, ""), 2) & "00"
        TempValue = BCDToHex(TempValue)
        ' The low hex digit is the baud code BtlIndex + 1. Indices 0-7 give the single digits 1-8,
        ' which keeps byte 8 at two hex digits.
        TempValue = TempValue & Strings.Trim(Str(MV.BtlIndex + 1))
        Comm(8) = Val("&H" & TempValue & "&")
        ' Shorter addresses are padded with zeros on the left, and longer ones keep their
        ' rightmost 12 digits. For example, "123456" becomes bytes 00 00 00 12 34 56.
        SJData = Strings.Right("000000000000" & MV.Addr645, 12)
        For i As Integer = 0 To 5
            Comm(i + 9) = Val("&H" & Strings.Mid(SJData, 2 * i + 1, 2))
        Next
        ' The value is split into two big-endian bytes, so 300 gives 1 and 44. Values of 65536 or
        ' more push the high byte past 255, and the Byte assignment overflows.
        SJData1 = CLng(Val(MV.SaveTime))
        Comm(15) = Int(SJData1 / 256)
        Comm(16) = SJData1 Mod 256
        SJData1 = CLng(Val(MV.LXTime))
        Comm(17) = Int(SJData1 / 256)
        Comm(18) = SJData1 Mod 256
        num = CRC(Comm)
        CRCValue = Strings.Right("0000" & Hex(num), 4)
        CRCH = Val("&H" & CRCValue.Substring(0, 2))
        CRCL = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(20)
        Comm(19) = CRCL
        Comm(20) = CRCH
        Return Comm
    End Function
    ''' <summary>
    ''' 读路数
    ''' </summary>
    Public Function ReadLS(ByVal Addr As Integer) As Byte()
        ' Reads one register at 0x0001. The 7-byte reply gives 7 - 7 = 0, which DealData treats as
        ' this reading unless CommandName is "读量程".
        Dim Comm(5) As Byte
        Comm(0) = Addr
        Comm(1) = &H3
        Comm(2) = &H0
        Comm(3) = &H1
        Comm(4) = &H0
        Comm(5) = &H1
        Dim num As Long = CRC(Comm)
        Dim CRCValue As String = Strings.Right("0000" & Hex(num), 4)
        Dim CRCHValue As Byte = Val("&H" & CRCValue.Substring(0, 2))
        Dim CRCLValue As Byte = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(7)
        Comm(6) = CRCLValue
        Comm(7) = CRCHValue
        Return Comm
    End Function
    ''' <summary>
    ''' 设置路数
    ''' </summary>
    Public Function SetLS(ByVal Addr As Integer) As Byte()
        ' Writes register 0x0001 with function 0xF4. Both data bytes come from the shared
        ' EquipData state, which DealData fills from ReadLS or search replies, not from any
        ' parameter.
        Dim Comm(8) As Byte
        Dim num As Long
        Dim CRCH, CRCL As Byte
        Dim CRCValue As String
        Dim FaFangH As String = ""
        Comm(0) = Addr
        Comm(1) = &HF4
        Comm(2) = &H0
        Comm(3) = &H1
        Comm(4) = &H0
        Comm(5) = &H1
        Comm(6) = &H2
        ' A string such as "&H10" is converted to the byte value on assignment.
        Comm(7) = "&H" & Hex(EquipData.Lushu)
        Comm(8) = EquipData.LSDZJ
        num = CRC(Comm)
        CRCValue = Strings.Right("0000" & Hex(num), 4)
        CRCH = Val("&H" & CRCValue.Substring(0, 2))
        CRCL = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(10)
        Comm(9) = CRCL
        Comm(10) = CRCH
        Return Comm
    End Function
    ''' <summary>
    ''' 读量程码
    ''' </summary>
    Public Function ReadI0(ByVal Addr As Integer) As Byte()
        ' Reads one register at 0x0009. Its 7-byte reply has the same length as a ReadLS reply, so
        ' the caller must set CommandName to "读量程" for DealData to decode it as I0.
        Dim Comm(5) As Byte
        Comm(0) = Addr
        Comm(1) = &H3
        Comm(2) = &H0
        Comm(3) = &H9
        Comm(4) = &H0
        Comm(5) = &H1
        Dim num As Long = CRC(Comm)
        Dim CRCValue As String = Strings.Right("0000" & Hex(num), 4)
        Dim CRCHValue As Byte = Val("&H" & CRCValue.Substring(0, 2))
        Dim CRCLValue As Byte = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(7)
        Comm(6) = CRCLValue
        Comm(7) = CRCHValue
        Return Comm
    End Function
    ''' <summary>
    ''' 设置量程
    ''' </summary>
    Public Function SetI0(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        ' Writes register 0x0009 with function 0xF4 and a 2-byte count. MV.I0 goes as big-endian
        ' bytes, so 5 gives 00 05.
        Dim Comm(8) As Byte
        Dim num As Long
        Dim CRCH, CRCL As Byte
        Dim CRCValue As String
        Comm(0) = Addr
        Comm(1) = &HF4
        Comm(2) = &H0
        Comm(3) = &H9
        Comm(4) = &H0
        Comm(5) = &H1
        Comm(6) = &H2
        Dim I0Value As Double = CLng(Val(MV.I0))
        Comm(7) = Int(I0Value / 256)
        Comm(8) = I0Value Mod 256
        num = CRC(Comm)
        CRCValue = Strings.Right("0000" & Hex(num), 4)
        CRCH = Val("&H" & CRCValue.Substring(0, 2))
        CRCL = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(10)
        Comm(9) = CRCL
        Comm(10) = CRCH
        Return Comm
    End Function
    ''' <summary>
    ''' 读时间
    ''' </summary>
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        ' Reads three registers at 0x0028, which are six bytes from year to second. The 11-byte
        ' reply gives 11 - 7 = 4 in DealData.
        Dim Comm(5) As Byte
        Comm(0) = Addr
        Comm(1) = &H3
        Comm(2) = &H0
        Comm(3) = &H28
        Comm(4) = &H0
        Comm(5) = &H3
        Dim num As Long = CRC(Comm)
        Dim CRCValue As String = Strings.Right("0000" & Hex(num), 4)
        Dim CRCHValue As Byte = Val("&H" & CRCValue.Substring(0, 2))
        Dim CRCLValue As Byte = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(7)
        Comm(6) = CRCLValue
        Comm(7) = CRCHValue
        Return Comm
    End Function
    ''' <summary>
    ''' 设置时间
    ''' </summary>
    Public Function SetTime(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        ' Function 0x10 writes 3 registers (6 bytes) at 0x0028. Each string is parsed as hex, so
        ' an empty string sends 0.
        Dim Comm(12) As Byte
        Dim num As Long
        Dim CRCH, CRCL As Byte
        Dim CRCValue As String
        Comm(0) = Addr
        Comm(1) = &H10
        Comm(2) = &H0
        Comm(3) = &H28
        Comm(4) = &H0
        Comm(5) = &H3
        Comm(6) = &H6
        Comm(7) = Val("&h" & MV.Years)
        Comm(8) = Val("&h" & MV.Months)
        Comm(9) = Val("&h" & MV.Days)
        Comm(10) = Val("&h" & MV.Hours)
        Comm(11) = Val("&h" & MV.Minutes)
        Comm(12) = Val("&h" & MV.Seconds)
        num = CRC(Comm)
        CRCValue = Strings.Right("0000" & Hex(num), 4)
        CRCH = Val("&H" & CRCValue.Substring(0, 2))
        CRCL = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(14)
        Comm(13) = CRCL
        Comm(14) = CRCH
        Return Comm
    End Function
    ''' <summary>
    ''' 读错误时钟
    ''' </summary>
    Public Function ReadErrorTime(ByVal Addr As Integer, ByVal GroupNum As Integer) As Byte()
        ' Each error group spans 8 registers starting at register 14. The 21-byte reply gives 14
        ' in DealData, which matches ReadElec's reply, so the caller sets CommandName to "读错误时钟"
        ' to tell them apart.
        Dim Comm(5) As Byte
        Comm(0) = Addr
        Comm(1) = &H3
        ' The start register is 14 + (GroupNum - 1) * 8. For GroupNum 3 that is 30, which is
        ' "001E", giving bytes 0x00 and 0x1E. A GroupNum of 0 or less gives a negative number
        ' whose hex form loses its high digits here.
        Dim AddrValue As String = Strings.Right("0000" & Hex(14 + ((GroupNum - 1) * 8)), 4)
        Comm(2) = "&H" & Strings.Left(AddrValue, 2)
        Comm(3) = "&H" & Strings.Right(AddrValue, 2)
        Comm(4) = &H0
        Comm(5) = &H8
        Dim num As Long = CRC(Comm)
        Dim CRCValue As String = Strings.Right("0000" & Hex(num), 4)
        Dim CRCHValue As Byte = Val("&H" & CRCValue.Substring(0, 2))
        Dim CRCLValue As Byte = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(7)
        Comm(6) = CRCLValue
        Comm(7) = CRCHValue
        Return Comm
    End Function
    ''' <summary>
    ''' 读电量
    ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        ' Reads 8 registers at 0x0031, which are four 32-bit counters. DealData turns them into
        ' kWh values.
        Dim Comm(5) As Byte
        Comm(0) = Addr
        Comm(1) = &H3
        Comm(2) = &H0
        Comm(3) = &H31
        Comm(4) = &H0
        Comm(5) = &H8
        Dim num As Long = CRC(Comm)
        Dim CRCValue As String = Strings.Right("0000" & Hex(num), 4)
        Dim CRCHValue As Byte = Val("&H" & CRCValue.Substring(0, 2))
        Dim CRCLValue As Byte = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(7)
        Comm(6) = CRCLValue
        Comm(7) = CRCHValue
        Return Comm
    End Function
    ''' <summary>
    ''' 设置电量
    ''' </summary>
    Public Function SetElec(ByVal Addr As Integer, ByVal mv As ModuleValue, ByVal index As Integer) As Byte()
        ' Uses function 0x57 and has no byte-count field. Address, code, two selector bytes, 0x00
        ' 0x02 and four data bytes make 10 bytes, and the checksum makes it 12.
        Dim Comm(9) As Byte
        Dim num As Long
        Dim CRCH, CRCL As Byte
        Dim CRCValue As String
        Dim TempValue As String = ""
        Dim X As Double = 1
        Dim SJData(3) As Double
        Dim SJH As Double = mv.ElecData
        Dim SJH1, SJH2, SJH3, SJH4 As String
        SJH1 = ""
        SJH2 = ""
        SJH3 = ""
        SJH4 = ""
        ' ElecData is split into big-endian bytes by dividing by 2^24, 2^16 and 2^8 and keeping
        ' the remainder each time. For example, 70000 gives 00, 01 (remainder 4464), 11 (remainder
        ' 112), 70.
        SJH1 = Strings.Right("00" & Hex(Int(SJH / 16777216)), 2)
        SJH = SJH - Int(SJH / 16777216) * 16777216
        SJH2 = Strings.Right("00" & Hex(Int(SJH / 65536)), 2)
        SJH = SJH - Int(SJH / 65536) * 65536
        SJH3 = Strings.Right("00" & Hex(Int(SJH / 256)), 2)
        SJH = SJH - Int(SJH / 256) * 256
        ' Right(…, 2) keeps only two hex digits, so a value of 2^32 or more loses the excess from
        ' its top byte.
        SJH4 = Strings.Right("00" & Hex(SJH), 2)
        TempValue = SJH1 & SJH2 & SJH3 & SJH4
        For i As Integer = 0 To 3
            SJData(i) = Val("&H" & Strings.Mid(TempValue, 2 * i + 1, 2))
        Next
        Comm(0) = Addr
        Comm(1) = &H57
        ' Index 0-3 chooses the selector bytes. Any other index leaves bytes 2 and 3 at zero.
        Select Case index
            Case 0
                Comm(2) = &H2B
                Comm(3) = &H31
            Case 1
                Comm(2) = &H2D
                Comm(3) = &H31
            Case 2
                Comm(2) = &H2B
                Comm(3) = &H32
            Case 3
                Comm(2) = &H2D
                Comm(3) = &H32
        End Select

        Comm(4) = &H0
        Comm(5) = &H2
        For i As Integer = 0 To 3
            Comm(6 + i) = SJData(i)
        Next
        num = CRC(Comm)
        CRCValue = Strings.Right("0000" & Hex(num), 4)
        CRCH = Val("&H" & CRCValue.Substring(0, 2))
        CRCL = Val("&H" & CRCValue.Substring(2, 2))
        ReDim Preserve Comm(11)
        Comm(10) = CRCL
        Comm(11) = CRCH
        Return Comm
    End Function
    ''' <summary>
    ''' Decodes one received frame into a new ModuleValue. It picks the meaning from the function
    ''' code in byte 1, then, for function 3, from the data length and the shared CommandName. Some
    ''' branches also write shared state: EquipData, P_BTL and ComSettings. The result is Nothing
    ''' when JudgeCheck fails or the function code is unknown.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim A As Double
        Dim MV As New ModuleValue
        Dim ValueHsh As New Dictionary(Of String, String)
        Dim X1 As Double = 1.0
        Dim Y1 As Double = 0
        Dim Y2 As Double = 0
        Dim Y3 As Double = 0
        Dim TempValue As String = ""
        Dim DNArr As New ArrayList
        ' Multiplying by the Double X1 keeps byte products such as Data(3) * 16777216 in floating
        ' point. In integer arithmetic, any first byte of 128 or more would overflow.
        X1 = 1.0
        If JudgeCheck(Data) Then
            ' A function 0x57 reply only confirms SetElec and carries no data to decode.
            If Data(1) = &H57 Then
                MV.DataType = CommandType.SetElec
                Return MV
            ElseIf Data(1) = &H3 Then
                ' The length minus 7 separates the reads: 0 means one register, 4 three, 14 eight,
                ' 22 twelve, and 26 fourteen. Any other length returns MV with DataType 0.
                Select Case Data.Length - 7
                    Case 0
                        ' CommandName is shared state set by the caller before sending. Clearing
                        ' it after use stops the next 7-byte reply from being taken as I0 again.
                        If CommandName.Trim = "读量程" Then
                            MV.DataType = CommandType.ReadI0
                            CommandName = ""
                            ' The register is big-endian, so bytes 0x01 0xF4 give 500.
                            MV.I0 = X1 * Data(3) * 256 + Data(4)
                        Else
                            MV.DataType = CommandType.ReadLS
                            EquipData.Lushu = Hex(Data(3))
                            EquipData.LSDZJ = Data(4)
                        End If
                    Case 4
                        MV.DataType = CommandType.ReadTime
                        ' Each byte becomes two hex digits, so 0x23 gives "23", the format SetTime
                        ' expects back.
                        MV.Years = Strings.Right("00" & Hex(Data(3)), 2)
                        MV.Months = Strings.Right("00" & Hex(Data(4)), 2)
                        MV.Days = Strings.Right("00" & Hex(Data(5)), 2)
                        MV.Hours = Strings.Right("00" & Hex(Data(6)), 2)
                        MV.Minutes = Strings.Right("00" & Hex(Data(7)), 2)
                        MV.Seconds = Strings.Right("00" & Hex(Data(8)), 2)
                    Case 14
                        If CommandName = "读错误时钟" Then
                            MV.DataType = CommandType.ReadErrorTime
                            CommandName = ""
                            MV.ErrorCount = Data(3)
                            Dim ErrorID As String = ""
                            ' The byte is shown as two hex digits, and each digit is mapped on its
                            ' own through ZHuanHuan.
                            ErrorID = Strings.Right("0" & Hex(Data(4)), 2)
                            MV.ErrorID = ZHuanHuan(Strings.Left(ErrorID, 1)) & ZHuanHuan(Strings.Right(ErrorID, 1))
                            Dim SetValue As Double
                            ' As index goes from 6 down to 0, the byte read moves from Data(5) up
                            ' to Data(11). So LZOut holds bytes 5-11 in reply order.
                            For index As Integer = 6 To 0 Step -1
                                MV.LZOut.Add(Strings.Right("00" & Hex(Data(6 - index + 5)), 2))
                                ' The masks clear high bits. Bytes 5 and 6 keep 7 bits, bytes 7
                                ' and 8 keep 6, byte 9 keeps 3, byte 10 keeps 5, and byte 11 is
                                ' kept whole. For example, 0xC5 in byte 5 becomes "45".
                                If index = 6 Or index = 5 Then
                                    SetValue = Data(6 - index + 5) And &H7F
                                ElseIf index = 3 Or index = 4 Then
                                    SetValue = Data(6 - index + 5) And &H3F
                                ElseIf index = 2 Then
                                    SetValue = Data(6 - index + 5) And &H7
                                ElseIf index = 1 Then
                                    SetValue = Data(6 - index + 5) And &H1F
                                Else
                                    SetValue = Data(6 - index + 5)
                                End If
                                MV.PBOut.Add(Strings.Right("0" & Hex(SetValue), 2))
                            Next
                            ' LZIn gets bytes 12-18 unmasked. Bytes 19 and 20 are the checksum.
                            For index As Integer = 6 To 0 Step -1
                                MV.LZIn.Add(Strings.Right("00" & Hex(Data(6 - index + 12)), 2))
                            Next
                        Else
                            ' Callers get the four energies through Dnarr, in this order: channel
                            ' 1 forward, channel 2 forward, channel 1 reverse, channel 2 reverse,
                            ' and by name through ValueHsh.
                            MV.DataType = CommandType.ReadElec
                            MV.DataType = CommandType.ReadElec
                            CommandName = ""
                            ' Energy is the raw count times U0 * I0 * Ubb * Ibb, divided by
                            ' 10800000. With 250, 5, 1, 1 the factor is 1250, so a count of 8640
                            ' gives 1.0000 kWh.
                            Y1 = U0 * I0 * Ubb * Ibb
                            ' Each energy is a 32-bit big-endian count, taken from bytes 3-6,
                            ' 7-10, 11-14 and 15-18 in turn.
                            A = X1 * Data(3) * 16777216 + X1 * Data(4) * 65536 + X1 * Data(5) * 256 + X1 * Data(6)
                            TempValue = Format(X1 * A * Y1 / 10800000.0, "#0.0000")
                            DNArr.Add(TempValue)
                            TempValue = TempValue & ",kWh," & MV.GatherTime
                            ValueHsh.Add("1路正向有功电能", TempValue)

                            A = X1 * Data(7) * 16777216 + X1 * Data(8) * 65536 + X1 * Data(9) * 256 + X1 * Data(10)
                            TempValue = Format(X1 * A * Y1 / 10800000.0, "#0.0000")
                            DNArr.Add(TempValue)
                            TempValue = TempValue & ",kWh," & MV.GatherTime
                            ValueHsh.Add("2路正向有功电能", TempValue)

                            A = X1 * Data(11) * 16777216 + X1 * Data(12) * 65536 + X1 * Data(13) * 256 + X1 * Data(14)
                            TempValue = Format(X1 * A * Y1 / 10800000.0, "#0.0000")
                            DNArr.Add(TempValue)
                            TempValue = TempValue & ",kWh," & MV.GatherTime
                            ValueHsh.Add("1路反向有功电能", TempValue)

                            A = X1 * Data(15) * 16777216 + X1 * Data(16) * 65536 + X1 * Data(17) * 256 + X1 * Data(18)
                            TempValue = Format(X1 * A * Y1 / 10800000.0, "#0.0000")
                            DNArr.Add(TempValue)
                            TempValue = TempValue & ",kWh," & MV.GatherTime
                            ValueHsh.Add("2路反向有功电能", TempValue)
                            MV.Dnarr = DNArr
                            MV.ValueHsh = ValueHsh
                        End If

                    Case 22
                        If CommandName.Trim = "读参数" Then
                            MV.DataType = CommandType.ReadPara
                            CommandName = ""
                            ' This parameter layout mirrors SetPara. Byte 3 is the address, byte 4
                            ' holds the check and baud bits, bytes 5-10 the six address bytes, and
                            ' bytes 11-14 SaveTime and LXTime.
                            MV.Addr = Data(3)
                            ' Only the rightmost eight characters of the binary text are kept, and
                            ' the two groups of bits are then matched as strings. A pattern not
                            ' listed leaves its index at 0.
                            TempValue = Strings.Right(Bin(Data(4), ""), 8)
                            Dim VerfyStr As String = Strings.Left(TempValue, 2)
                            Dim BtlStr As String = Strings.Right(TempValue, 4)
                            Select Case VerfyStr
                                Case "00"
                                    MV.VerfyIndex = 0
                                Case "01"
                                    MV.VerfyIndex = 1
                                Case "10"
                                    MV.VerfyIndex = 2
                                Case "11"
                                    MV.VerfyIndex = 3
                            End Select
                            Select Case BtlStr
                                Case "0001"
                                    MV.BtlIndex = 0
                                Case "0010"
                                    MV.BtlIndex = 1
                                Case "0011"
                                    MV.BtlIndex = 2
                                Case "0100"
                                    MV.BtlIndex = 3
                                Case "0101"
                                    MV.BtlIndex = 4
                                Case "0110"
                                    MV.BtlIndex = 5
                                Case "0111"
                                    MV.BtlIndex = 6
                                Case "1000"
                                    MV.BtlIndex = 7
                            End Select
                            For i As Integer = 5 To 10
                                MV.Addr645 = MV.Addr645 & Strings.Right("0" & Hex(Data(i)), 2)
                            Next
                            ' Each pair is read as a 16-bit big-endian number and stored as text
                            ' through implicit conversion. Bytes 15-22 are not decoded.
                            MV.SaveTime = (X1 * Data(11) * 256 + Data(12))
                            MV.LXTime = (X1 * Data(13) * 256 + Data(14))
                            MV.DataCRC = (X1 * Data(23) * 256 + Data(24))
                            MV.TimeErrorCount = X1 * Data(25) * 256 + Data(26)
                        Else
                            MV.DataType = CommandType.SearchData
                            ' Search branch. Byte 5 is stored as a hex string and byte 6 as a
                            ' number in the shared EquipData, which SetLS later sends.
                            EquipData.Lushu = Hex(Data(5))
                            EquipData.LSDZJ = Data(6)
                            MV.ModType = "IXTETOR-" & Chr(Data(3)) & Chr(Data(4)) & "-" & Hex(Data(5))
                            ' The two hex digits of byte 6 become major and minor version, so 0x12
                            ' gives "V1.2".
                            MV.Version = "V" & Strings.Left(Strings.Right("0" & Hex(Data(6)), 2), 1) & "." & Strings.Right(Strings.Right("0" & Hex(Data(6)), 2), 1)
                            ' The scale values sit in bytes 19-26 as 16-bit big-endian numbers.
                            ' Callers pass them back into DealData as U0, I0, Ubb and Ibb.
                            MV.U0 = X1 * Data(19) * 256 + Data(20)
                            MV.I0 = X1 * Data(21) * 256 + Data(22)
                            MV.Ubb = X1 * Data(23) * 256 + Data(24)
                            MV.Ibb = X1 * Data(25) * 256 + Data(26)
                            MV.Addr = Data(7)
                            TempValue = Strings.Right(Bin(Data(8), ""), 8)
                            Dim BtlStr As String = Strings.Right(TempValue, 4)
                            Select Case BtlStr
                                Case "0001"
                                    ' P_BTL and ComSettings are shared. For a pattern not listed,
                                    ' they keep their earlier values, and MV.Btl and MV.ModSetting
                                    ' copy whatever they hold.
                                    P_BTL = 300
                                    MV.BtlIndex = 0
                                Case "0010"
                                    P_BTL = 600
                                    MV.BtlIndex = 1
                                Case "0011"
                                    P_BTL = 1200
                                    MV.BtlIndex = 2
                                Case "0100"
                                    P_BTL = 2400
                                    MV.BtlIndex = 3
                                Case "0101"
                                    P_BTL = 4800
                                    MV.BtlIndex = 4
                                Case "0110"
                                    P_BTL = 9600
                                    MV.BtlIndex = 5
                                Case "0111"
                                    P_BTL = 19200
                                    MV.BtlIndex = 6
                                Case "1000"
                                    P_BTL = 38400
                                    MV.BtlIndex = 7
                            End Select
                            Dim VerfyStr As String = Strings.Left(TempValue, 2)
                            Select Case VerfyStr
                                Case "00"
                                    ComSettings = "n,8,1"
                                    MV.VerfyIndex = 0
                                Case "01"
                                    ComSettings = "e,8,1"
                                    MV.VerfyIndex = 1
                                Case "10"
                                    ComSettings = "o,8,1"
                                    MV.VerfyIndex = 2
                                Case "11"

                            End Select
                            MV.Btl = P_BTL
                            MV.ModSetting = ComSettings
                        End If

                    Case 26
                        MV.DataType = CommandType.ReadDCS
                        ' The timestamp is taken when the reply is decoded and is appended to
                        ' every value string built below.
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Y1 = U0 * I0 * Ubb * Ibb
                        Y2 = U0 * Ubb
                        Y3 = I0 * Ibb

                        ' Voltage is the raw 16-bit value times U0 * Ubb, divided by 10000. A raw
                        ' 9000 with 250 and 1 gives 225.0000 V.
                        A = X1 * (X1 * Data(3) * 256 + Data(4)) * Y2
                        TempValue = Format(X1 * A / 10000.0, "#0.0000")
                        TempValue = TempValue & ",V," & MV.GatherTime
                        ValueHsh.Add("1路电压", TempValue)

                        A = X1 * (X1 * Data(5) * 256 + Data(6)) * Y2
                        TempValue = Format(X1 * A / 10000.0, "#0.0000")
                        TempValue = TempValue & ",V," & MV.GatherTime
                        ValueHsh.Add("2路电压", TempValue)

                        ' Current uses the same scheme with I0 * Ibb as the factor.
                        A = X1 * (X1 * Data(7) * 256 + Data(8)) * Y3
                        TempValue = Format(X1 * A / 10000.0, "#0.0000")
                        TempValue = TempValue & ",A," & MV.GatherTime
                        ValueHsh.Add("1路电流", TempValue)

                        A = X1 * (X1 * Data(9) * 256 + Data(10)) * Y3
                        TempValue = Format(X1 * A / 10000.0, "#0.0000")
                        TempValue = TempValue & ",A," & MV.GatherTime
                        ValueHsh.Add("2路电流", TempValue)

                        ' Power is BM's result times the full factor, divided by 10000 and then by
                        ' 1000, and is given in kW.
                        A = X1 * BM(X1 * Data(11), Data(12)) * Y1
                        TempValue = Format(X1 * A / 10000.0 / 1000, "#0.0000")
                        TempValue = TempValue & ",kW," & MV.GatherTime
                        ValueHsh.Add("1路有功功率", TempValue)

                        A = X1 * BM(X1 * Data(13), Data(14)) * Y1
                        TempValue = Format(X1 * A / 10000.0 / 1000, "#0.0000")
                        TempValue = TempValue & ",kW," & MV.GatherTime
                        ValueHsh.Add("2路有功功率", TempValue)

                        ' These four energy counters use the same formula as the
                        ' electricity-reading branch, but sit 12 bytes later in the frame (bytes
                        ' 15-30).
                        A = X1 * Data(15) * 16777216 + X1 * Data(16) * 65536 + X1 * Data(17) * 256 + X1 * Data(18)
                        TempValue = Format(X1 * A * Y1 / 10800000.0, "#0.0000")
                        TempValue = TempValue & ",kWh," & MV.GatherTime
                        ValueHsh.Add("1路正向有功电能", TempValue)

                        A = X1 * Data(19) * 16777216 + X1 * Data(20) * 65536 + X1 * Data(21) * 256 + X1 * Data(22)
                        TempValue = Format(X1 * A * Y1 / 10800000.0, "#0.0000")
                        TempValue = TempValue & ",kWh," & MV.GatherTime
                        ValueHsh.Add("2路正向有功电能", TempValue)

                        A = X1 * Data(23) * 16777216 + X1 * Data(24) * 65536 + X1 * Data(25) * 256 + X1 * Data(26)
                        TempValue = Format(X1 * A * Y1 / 10800000.0, "#0.0000")
                        TempValue = TempValue & ",kWh," & MV.GatherTime
                        ValueHsh.Add("1路反向有功电能", TempValue)

                        A = X1 * Data(27) * 16777216 + X1 * Data(28) * 65536 + X1 * Data(29) * 256 + X1 * Data(30)
                        TempValue = Format(X1 * A * Y1 / 10800000.0, "#0.0000")
                        TempValue = TempValue & ",kWh," & MV.GatherTime
                        ValueHsh.Add("2路反向有功电能", TempValue)

                        MV.ValueHsh = ValueHsh
                End Select
                Return MV
            ElseIf Data(1) = &H10 Then
                ' A write reply echoes the start register in bytes 2-3, and that register alone
                ' decides the type. A register not listed leaves DataType 0.
                Dim DataStr As String = Strings.Right("0" & Hex(Data(2)), 2) & Strings.Right("0" & Hex(Data(3)), 2)
                Select Case DataStr
                    Case "0001"
                        MV.DataType = CommandType.SetLS
                    Case "0002"
                        MV.DataType = CommandType.SetPara
                    Case "0028"
                        MV.DataType = CommandType.SetTime
                    Case "0009"
                        MV.DataType = CommandType.SetI0
                End Select
                Return MV
            ElseIf Data(1) = &HF4 Then
                ' Replies to the 0xF4 writes from SetLS and SetI0 are matched the same way, by the
                ' register they echo.
                Dim DataStr As String = Strings.Right("0" & Hex(Data(2)), 2) & Strings.Right("0" & Hex(Data(3)), 2)
                Select Case DataStr
                    Case "0001"
                        MV.DataType = CommandType.SetLS
                    Case "0009"
                        MV.DataType = CommandType.SetI0
                End Select
                Return MV
            Else
                ' Callers must check for Nothing, which is what an unknown function code gives.
                Return Nothing
            End If
        Else
            ' A frame that fails JudgeCheck is never decoded, and no shared state is changed.
            Return Nothing
        End If
    End Function
End Class
