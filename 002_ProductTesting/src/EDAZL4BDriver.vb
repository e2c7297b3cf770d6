''' <summary>
''' Builds request frames (address, function, two-byte start register, two-byte count, data, CRC)
''' and decodes replies in DealData. Several decode branches write shared LocalData state.
''' </summary>
Public Class EDAZL4BDriver

    ''' <summary>
    ''' No member is 0, so a ModuleValue whose DataType is 0 was not matched to any command.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadDCS4 = 2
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
        ReadDCS6 = 14
        ReadMC = 15
        SetMC = 16
    End Enum

    ''' <summary>
    ''' Holds one decoded reply, and which fields are filled depends on DataType. The defaults 250,
    ''' 1, 5, 1 stand until a search reply overwrites them.
    ''' </summary>
    Public Class ModuleValue
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        Public U0 As Integer = 250
        Public Ubb As Integer = 1
        Public I0 As Integer = 5
        Public Ibb As Integer = 1
        Public Btl As String
        Public Version As String
        Public Verfy As String
        Public ModType As String = ""
        Public DataType As CommandType
        Public GatherTime As String
        Public ValueHsh As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Public BtlIndex As Integer
        Public VerfyIndex As Integer
        Public Addr645 As String
        Public LXTime, SaveTime As String
        Public DataCRC As String
        Public TimeErrorCount As Integer
        Public Dnarr As ArrayList = New ArrayList
        Public Years, Months, Days, Hours, Minutes, Seconds As String

        Public ElecData As Double
        Public ErrorCount As Integer
        Public ErrorID As String
        Public LZOut As ArrayList = New ArrayList
        Public LZIn As ArrayList = New ArrayList
        Public PBOut As ArrayList = New ArrayList
        Public MCData As String
    End Class

    ''' <summary>
    ''' 查询单个模块
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Reads 12 registers from register 0. The 29-byte reply has the same length as ReadPara's,
        ' so DealData needs CommandName to tell them apart.
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3

        CMD(2) = 0
        CMD(3) = 0
        CMD(4) = 0
        CMD(5) = 12
        ' The CRC covers every byte before it. Padding to four hex digits makes H1 the high byte
        ' and L1 the low byte, and the low byte is sent first. Right keeps only the lower 16 bits.
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1
        Return CMD
    End Function

    ''' <summary>
    ''' 设置修正系数函数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetI0(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        ' Writes three registers from register 9: I0, a fixed word of 1, then Ibb, each high byte
        ' first. Values must lie in 0 to 65535; a larger one makes Int(sta / 256) exceed 255 and
        ' the Byte assignment overflows.
        Dim CMD(12) As Byte '13Byte
        CMD(0) = Addr
        CMD(1) = 16
        CMD(2) = 0
        CMD(3) = 9
        CMD(4) = 0
        CMD(5) = 3
        CMD(6) = 6
        Dim sta As Double = CLng(Val(MV.I0))
        CMD(7) = Int(sta / 256)
        CMD(8) = sta Mod 256
        CMD(9) = 0
        CMD(10) = 1
        sta = CLng(Val(MV.Ibb))
        CMD(11) = Int(sta / 256)
        CMD(12) = sta Mod 256
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(14)
        CMD(13) = L1
        CMD(14) = H1
        Return CMD
    End Function

    ''' <summary>
    ''' 读数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        ' Reads 32 registers from 17, four 16-byte channel blocks, giving a 69-byte reply.
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        CMD(2) = 0
        CMD(3) = 17
        CMD(4) = 0
        CMD(5) = 32
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1

        Return CMD
    End Function
    ''' <summary>
    ''' Reads 16 registers from 49, directly after the 32 registers of ReadData, giving a 37-byte
    ''' reply.
    ''' </summary>
    Public Function ReadData6(ByVal Addr As Integer) As Byte()
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        CMD(2) = 0
        CMD(3) = 49
        CMD(4) = 0
        CMD(5) = 16
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1

        Return CMD
    End Function

    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        CMD(2) = 0
        CMD(3) = 2
        CMD(4) = 0
        CMD(5) = 12
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1
        Return CMD
    End Function

    Public Function SetPara(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim CMD(18) As Byte '19Byte
        CMD(0) = Addr
        CMD(1) = 16
        CMD(2) = 0
        CMD(3) = 2
        CMD(4) = 0
        CMD(5) = 6
        CMD(6) = 12
        CMD(7) = MV.Addr
        Dim BCDStr As String = ""
        BCDStr = Right(LocalData.Bin(MV.VerfyIndex, ""), 2) & "00"
        BCDStr = LocalData.BCDToHex(BCDStr)
        ' This digit, BtlIndex + 2, becomes the low hex digit of CMD(8). BtlIndex must stay 0 to 7
        ' to keep it a single digit.
        BCDStr += Trim(Str(MV.BtlIndex + 2))
        CMD(8) = Val("&H" & BCDStr & "&")
        Dim tempstr As String
        ' Addr645 is left-padded to 12 hex digits and sent as six bytes, first digits first. A
        ' longer string keeps only its last 12 digits.
        tempstr = Right("000000000000" & MV.Addr645, 12)
        For i1 As Integer = 0 To 5
            CMD(9 + i1) = Val("&H" & Mid(tempstr, 2 * i1 + 1, 2))
        Next
        ' SaveTime and LXTime are decimal text sent as 16-bit values, high byte first, and must
        ' fit 0 to 65535.
        Dim sta As Double = CLng(Val(MV.SaveTime))
        CMD(15) = Int(sta / 256)
        CMD(16) = sta Mod 256
        sta = CLng(Val(MV.LXTime))
        CMD(17) = Int(sta / 256)
        CMD(18) = sta Mod 256
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(20)
        CMD(19) = L1
        CMD(20) = H1
        Return CMD
    End Function
    Public Function ReadLS(ByVal Addr As Integer) As Byte()
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        CMD(2) = 0
        CMD(3) = 1
        CMD(4) = 0
        CMD(5) = 1
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1
        Return CMD
    End Function

    ''' <summary>
    ''' Uses function &amp;HF4 rather than 16; DealData recognises the reply by that byte. Both data
    ''' bytes come from LocalData.EquipData, not from a ModuleValue.
    ''' </summary>
    Public Function SetLS(ByVal Addr As Integer) As Byte()
        Dim CMD(8) As Byte '9Byte
        CMD(0) = Addr
        CMD(1) = 244
        CMD(2) = 0
        CMD(3) = 1
        CMD(4) = 0
        CMD(5) = 1
        CMD(6) = 2
        CMD(7) = LocalData.EquipData.Lushu
        CMD(8) = LocalData.EquipData.LSDZJ
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(10)
        CMD(9) = L1
        CMD(10) = H1
        Return CMD
    End Function

    ''' <summary>
    ''' Reads the three registers SetI0 writes. The 11-byte reply matches ReadTime's, so DealData
    ''' needs "读量程".
    ''' </summary>
    Public Function ReadI0BB(ByVal Addr As Integer) As Byte()
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        CMD(2) = 0
        CMD(3) = 9
        CMD(4) = 0
        CMD(5) = 3
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1

        Return CMD
    End Function
    Public Function SetI0BB(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim CMD(10) As Byte '11Byte
        CMD(0) = Addr
        CMD(1) = 16
        CMD(2) = 0
        CMD(3) = 1
        CMD(4) = 0
        CMD(5) = 3
        CMD(6) = 6
        Dim sta As Double = CLng(Val(MV.I0))
        CMD(7) = Int(sta / 256)
        CMD(8) = sta Mod 256

        sta = CLng(Val(MV.Ibb))
        CMD(9) = Int(sta / 256)
        CMD(10) = sta Mod 256
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(12)
        CMD(11) = L1
        CMD(12) = H1
        Return CMD
    End Function
    ''' <summary>
    ''' 读时间
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        CMD(2) = 0
        CMD(3) = 14
        CMD(4) = 0
        CMD(5) = 3
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1
        Return CMD
    End Function

    Public Function SetTime(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim CMD(12) As Byte '13Byte
        CMD(0) = Addr
        CMD(1) = 16
        CMD(2) = 0
        CMD(3) = 14
        CMD(4) = 0
        CMD(5) = 3
        CMD(6) = 6
        ' Each field is parsed as hex digits, so "59" is sent as &H59. A ReadTime reply decoded by
        ' DealData therefore writes back unchanged.
        CMD(7) = Val("&h" & MV.Years)
        CMD(8) = Val("&h" & MV.Months)
        CMD(9) = Val("&h" & MV.Days)
        CMD(10) = Val("&h" & MV.Hours)
        CMD(11) = Val("&h" & MV.Minutes)
        CMD(12) = Val("&h" & MV.Seconds)
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(14)
        CMD(13) = L1
        CMD(14) = H1
        Return CMD
    End Function

    ''' <summary>
    ''' The start register is 14 + (GroupNum - 1) * 8, eight registers per group. GroupNum 3 gives
    ''' 30, sent as 00 1E, and GroupNum 1 starts at 14, the register ReadTime reads. The "&amp;H"
    ''' strings become bytes by implicit conversion.
    ''' </summary>
    Public Function ReadErrorTime(ByVal Addr As Integer, ByVal GroupNum As Integer) As Byte()
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        Dim Command As String = Right("0000" & Hex(14 + (GroupNum - 1) * 8), 4)
        CMD(2) = "&H" & Left(Command, 2)
        CMD(3) = "&H" & Right(Command, 2)
        CMD(4) = 0
        CMD(5) = 8
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1

        Return CMD
    End Function

    ''' <summary>
    ''' 读电能用于检定
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        ' 47 registers from 17 reach the sixth channel's reverse counter, which ends at data byte
        ' 93, so a 48th register is not needed.
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        CMD(2) = 0
        CMD(3) = 17
        CMD(4) = 0
        CMD(5) = 47
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1
        Return CMD
    End Function

    Public Function SetElec(ByVal Addr As Integer, ByVal mv As ModuleValue, ByVal index As Integer) As Byte()
        Dim CMD(9) As Byte '10Byte
        Dim tempstr As String = ""
        Dim P_BTL As Double = 1
        Dim tarr(3) As Double
        Dim elect As Double = mv.ElecData
        Dim str1, str2, str3, str4 As String
        str1 = ""
        str2 = ""
        str3 = ""
        str4 = ""
        ' ElecData is split into four bytes, high first, so 70000 becomes 00 01 11 70. It must be
        ' a whole count from 0 to 4294967295, since each part keeps only its last two hex digits.
        str1 = Right("00" & Hex(Int(elect / 16777216)), 2)
        elect -= Int(elect / 16777216) * 16777216
        str2 = Right("00" & Hex(Int(elect / 65536)), 2)
        elect -= Int(elect / 65536) * 65536
        str3 = Right("00" & Hex(Int(elect / 256)), 2)
        elect -= Int(elect / 256) * 256
        str4 = Right("00" & Hex(elect), 2)
        tempstr = str1 & str2 & str3 & str4
        For i1 As Integer = 0 To 3
            tarr(i1) = Val("&H" & Mid(tempstr, 2 * i1 + 1, 2))
        Next

        CMD(0) = Addr
        CMD(1) = &H57
        ' An even index selects &H2B and an odd one &H2D, and index \ 2 is added to 49; index 3
        ' gives &H2D and 50.
        If index Mod 2 = 0 Then
            CMD(2) = &H2B
        Else
            CMD(2) = &H2D
        End If
        CMD(3) = 49 + index \ 2
        CMD(4) = 0
        CMD(5) = 2
        For i1 As Integer = 0 To 3
            CMD(6 + i1) = tarr(i1)
        Next
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(11)
        CMD(10) = L1
        CMD(11) = H1
        Return CMD
    End Function
    ''' <summary>
    ''' The 7-byte reply matches ReadLS's, so DealData needs "读脉冲".
    ''' </summary>
    Public Function ReadMCData(ByVal Addr As Integer) As Byte()
        Dim CMD(5) As Byte '6Byte
        CMD(0) = Addr
        CMD(1) = 3
        CMD(2) = 0
        CMD(3) = 12
        CMD(4) = 0
        CMD(5) = 1
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(7)
        CMD(6) = L1
        CMD(7) = H1
        Return CMD
    End Function
    Public Function SetMC(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim CMD(8) As Byte '9Byte
        CMD(0) = Addr
        CMD(1) = 16
        CMD(2) = 0
        CMD(3) = 12
        CMD(4) = 0
        CMD(5) = 1
        CMD(6) = 2
        ' Only the first data byte is set; the second stays 0.
        CMD(7) = mv.MCData
        Dim crcNum As Long = LocalData.CRC(CMD)
        Dim Hexstring As String = Right("0000" & Hex(crcNum), 4)
        Dim H1 As Byte = Val("&H" & Hexstring.Substring(0, 2))
        Dim L1 As Byte = Val("&H" & Hexstring.Substring(2, 2))
        ReDim Preserve CMD(10)
        CMD(9) = L1
        CMD(10) = H1
        Return CMD
    End Function
    ''' <summary>
    ''' 处理接收到的数据
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <param name="U0">设置的电压值</param>
    ''' <param name="I0">设置的电流值</param>
    ''' <param name="Ubb">电压变比</param>
    ''' <param name="Ibb">电流变比</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DealData(ByVal Data As Byte(), ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim MV As New ModuleValue()
        Dim btlhsh As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim BTL As Double = 1 '脉冲常数
        Dim Sdata As Double = 0
        Dim u_sett, i_sett, P_sett As Double '设置的电压电流功率
        Dim tempstr As String = ""
        Dim EleHsh As ArrayList = New ArrayList
        ' BTL stays 1 throughout this method, so every BTL factor below leaves its value
        ' unchanged.
        BTL = 1
        ' Replies are sorted first by the function byte Data(1), then by total length (3 header
        ' bytes, 2 per register read, 2 CRC bytes). Where two requests give the same length,
        ' LocalData.CommandName decides, so the caller must set it before sending. Nothing is
        ' returned when JudgeCheck fails or the function byte is not handled.
        If LocalData.JudgeCheck(Data) Then
            If Data(1) = &H57 Then '设置电能函数返回值
                MV.DataType = EDAZL4BDriver.CommandType.SetElec
                Return MV
            ElseIf Data(1) = 3 Then
                ' 7 bytes = one register, the reply size of both ReadLS and ReadMCData. Only the
                ' name "读脉冲" (compared after Trim) selects ReadMC. The other branch writes the
                ' shared LocalData.EquipData values.
                If Data.Length = 7 Then
                    If LocalData.CommandName.Trim = "读脉冲" Then
                        MV.DataType = EDAZL4BDriver.CommandType.ReadMC
                        LocalData.CommandName = ""
                        MV.MCData = Right("00" & Hex(Data(3)), 2)
                    Else
                        MV.DataType = EDAZL4BDriver.CommandType.ReadLS
                        LocalData.EquipData.Lushu = Hex(Data(3))
                        LocalData.EquipData.LSDZJ = Data(4)
                    End If
                    Return MV
                ElseIf Data.Length = 11 Then ' 读取I0的返回值
                    If LocalData.CommandName = "读量程" Then
                        MV.DataType = EDAZL4BDriver.CommandType.ReadI0
                        LocalData.CommandName = ""
                        MV.I0 = BTL * Data(3) * 256 + Data(4) '读取到的I0
                        MV.Ibb = BTL * Data(7) * 256 + Data(8)
                    Else
                        MV.DataType = EDAZL4BDriver.CommandType.ReadTime
                        MV.Years = Right("00" & Hex(Data(3)), 2)
                        MV.Months = Right("00" & Hex(Data(4)), 2)
                        MV.Days = Right("00" & Hex(Data(5)), 2)
                        MV.Hours = Right("00" & Hex(Data(6)), 2)
                        MV.Minutes = Right("00" & Hex(Data(7)), 2)
                        MV.Seconds = Right("00" & Hex(Data(8)), 2)
                    End If
                    Return MV
                ElseIf Data.Length = 21 Then  '读错误时钟
                    If LocalData.CommandName = "读错误时钟" Then
                        MV.DataType = EDAZL4BDriver.CommandType.ReadErrorTime
                        LocalData.CommandName = ""
                        MV.ErrorCount = Data(3)
                        Dim temp1 As String = ""
                        Dim tempdata As Double
                        temp1 = Right("0" & Hex(Data(4)), 2)
                        MV.ErrorID = LocalData.ZHuanHuan(Left(temp1, 1)) & LocalData.ZHuanHuan(Right(temp1, 1))
                        ' The index 6 - i1 + 5 walks bytes 5 to 11 in order. LZOut keeps each byte
                        ' whole. PBOut masks bytes 5-6 to 7 bits, 7-8 to 6 bits, byte 9 to 3 bits
                        ' and byte 10 to 5 bits, and keeps byte 11 whole; for example &HD9 And 127
                        ' gives &H59.
                        For i1 As Integer = 6 To 0 Step -1
                            MV.LZOut.Add(Right("00" & Hex(Data(6 - i1 + 5)), 2))
                            If i1 = 6 Or i1 = 5 Then
                                tempdata = (Data(6 - i1 + 5) And 127)
                            ElseIf i1 = 3 Or i1 = 4 Then
                                tempdata = Data(6 - i1 + 5) And 63
                            ElseIf i1 = 2 Then
                                tempdata = Data(6 - i1 + 5) And 7
                            ElseIf i1 = 1 Then
                                tempdata = Data(6 - i1 + 5) And 31
                            Else
                                tempdata = Data(6 - i1 + 5)
                            End If
                            MV.PBOut.Add(Right("0" & Hex(tempdata), 2))
                        Next
                        ' LZIn takes bytes 12 to 18 in order; bytes 19-20 are the CRC.
                        For i1 As Integer = 6 To 0 Step -1
                            MV.LZIn.Add(Right("00" & Hex(Data(6 - i1 + 12)), 2))
                        Next
                    Else

                        MV.DataType = EDAZL4BDriver.CommandType.ReadElec
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        LocalData.CommandName = ""
                        Sdata = BTL * Data(3) * 16777216 + BTL * Data(4) * 65536 + BTL * Data(5) * 256 + BTL * Data(6)
                        tempstr = Format(BTL * Sdata * P_sett / 10800000, "#0.00000")
                        EleHsh.Add(tempstr)
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第1路正向有功电能", tempstr)
                        Sdata = BTL * Data(7) * 16777216 + BTL * Data(8) * 65536 + BTL * Data(9) * 256 + BTL * Data(10)
                        tempstr = Format(BTL * Sdata * P_sett / 10800000, "#0.00000")
                        EleHsh.Add(tempstr)
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第2路正向有功电能", tempstr)
                        Sdata = BTL * Data(11) * 16777216 + BTL * Data(12) * 65536 + BTL * Data(13) * 256 + BTL * Data(14)
                        tempstr = Format(BTL * Sdata * P_sett / 10800000, "#0.00000")
                        EleHsh.Add(tempstr)
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第1路反向有功电能", tempstr)
                        Sdata = BTL * Data(15) * 16777216 + BTL * Data(16) * 65536 + BTL * Data(17) * 256 + BTL * Data(18)
                        tempstr = Format(BTL * Sdata * P_sett / 10800000, "#0.00000")
                        EleHsh.Add(tempstr)
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第2路反向有功电能", tempstr)
                        MV.Dnarr = EleHsh
                    End If

                    Return MV
                ElseIf Data.Length = 99 Then
                    MV.DataType = EDAZL4BDriver.CommandType.ReadElec
                    MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    P_sett = U0 * I0 * Ubb * Ibb
                    u_sett = U0 * Ubb
                    i_sett = I0 * Ibb
                    Dim elect As Double
                    For i1 As Integer = 0 To 5
                        elect = BTL * Data(9 + 16 * i1) * 16777216 + BTL * Data(10 + 16 * i1) * 65536 + BTL * Data(11 + 16 * i1) * 256 + BTL * Data(12 + 16 * i1)
                        ' Counts become kWh as count * U0*I0*Ubb*Ibb / 10800000. With 250, 5, 1,
                        ' 1, P_sett is 1250, and a count of 8640 gives 1.00000 kWh.
                        tempstr = Format(BTL * elect * P_sett / 10800000, "#0.00000")
                        EleHsh.Add(tempstr)
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 1 & "路正向有功电能", tempstr)

                        elect = BTL * Data(13 + 16 * i1) * 16777216 + BTL * Data(14 + 16 * i1) * 65536 + BTL * Data(15 + 16 * i1) * 256 + BTL * Data(16 + 16 * i1)
                        tempstr = Format(BTL * elect * P_sett / 10800000, "#0.00000")
                        EleHsh.Add(tempstr)
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 1 & "路反向有功电能", tempstr)
                    Next
                    MV.ValueHsh = btlhsh
                    MV.Dnarr = EleHsh
                    Return MV
                ElseIf Data.Length = 29 Then '读取参数
                    If LocalData.CommandName.Trim = "读参数" Then
                        MV.DataType = EDAZL4BDriver.CommandType.ReadPara
                        LocalData.CommandName = ""
                        MV.Addr = Data(3)
                        Dim tempHEXstr As String
                        ' Byte 4 is handled as a bit string. The top two characters give
                        ' VerfyIndex 0-3, and the low four give BtlIndex with 0010 as index 0,
                        ' which matches SetPara writing BtlIndex + 2. An unmatched pattern leaves
                        ' the index at 0.
                        tempstr = LocalData.Bin(Data(4), "")
                        tempstr = Right(tempstr, 8)
                        tempHEXstr = Left(tempstr, 2)
                        If tempHEXstr = "00" Then
                            MV.VerfyIndex = 0
                        ElseIf tempHEXstr = "01" Then
                            MV.VerfyIndex = 1
                        ElseIf tempHEXstr = "10" Then
                            MV.VerfyIndex = 2
                        ElseIf tempHEXstr = "11" Then
                            MV.VerfyIndex = 3
                        End If
                        tempHEXstr = Right(tempstr, 4)
                        If tempHEXstr = "0010" Then
                            MV.BtlIndex = 0
                        ElseIf tempHEXstr = "0011" Then
                            MV.BtlIndex = 1
                        ElseIf tempHEXstr = "0100" Then
                            MV.BtlIndex = 2
                        ElseIf tempHEXstr = "0101" Then
                            MV.BtlIndex = 3
                        ElseIf tempHEXstr = "0110" Then
                            MV.BtlIndex = 4
                        ElseIf tempHEXstr = "0111" Then
                            MV.BtlIndex = 5
                        ElseIf tempHEXstr = "1000" Then
                            MV.BtlIndex = 6
                        End If

                        For i1 As Integer = 5 To 10
                            MV.Addr645 += Right("0" & Hex(Data(i1)), 2)
                        Next
                        MV.SaveTime = BTL * Data(11) * 256 + Data(12)
                        MV.LXTime = BTL * Data(13) * 256 + Data(14)
                        MV.DataCRC = BTL * Data(23) * 256 + Data(24)
                        MV.TimeErrorCount = BTL * Data(25) * 256 + Data(26)
                    Else
                        MV.DataType = EDAZL4BDriver.CommandType.SearchData
                        LocalData.EquipData.Lushu = Hex(Data(5))
                        LocalData.EquipData.LSDZJ = Data(6)
                        ' Bytes 3-4 are taken as characters and byte 5 is shown in hex, so "Z",
                        ' "L", &H04 gives "IXTETOR-ZL-4". The two hex digits of byte 6 form the
                        ' version: &H12 gives "V1.2".
                        MV.ModType = "IXTETOR-" & Chr(Data(3)) & Chr(Data(4)) & "-" & Hex(Data(5))
                        MV.Version = "V" & Left(Right("0" & Hex(Data(6)), 2), 1) & "." & Right(Right("0" & Hex(Data(6)), 2), 1)
                        MV.U0 = BTL * Data(19) * 256 + Data(20)
                        MV.I0 = BTL * Data(21) * 256 + Data(22)
                        MV.Ubb = BTL * Data(23) * 256 + Data(24)
                        MV.Ibb = BTL * Data(25) * 256 + Data(26)
                        MV.Addr = Data(7)
                        tempstr = LocalData.Bin(Data(8), "")
                        tempstr = Right(tempstr, 8)
                        Dim tempHEXstr As String
                        ' Here the low nibble starts at 0001 for index 0, one below the ReadPara
                        ' mapping. It also sets the shared LocalData.P_BTL, doubling from 300 to
                        ' 38400. An unmatched nibble leaves P_BTL at its earlier value, which
                        ' MV.Btl then reports.
                        tempHEXstr = Right(tempstr, 4)
                        If tempHEXstr = "0001" Then
                            LocalData.P_BTL = 300
                            MV.BtlIndex = 0
                        ElseIf tempHEXstr = "0010" Then
                            LocalData.P_BTL = 600
                            MV.BtlIndex = 1
                        ElseIf tempHEXstr = "0011" Then
                            LocalData.P_BTL = 1200
                            MV.BtlIndex = 2
                        ElseIf tempHEXstr = "0100" Then
                            LocalData.P_BTL = 2400
                            MV.BtlIndex = 3
                        ElseIf tempHEXstr = "0101" Then
                            LocalData.P_BTL = 4800
                            MV.BtlIndex = 4
                        ElseIf tempHEXstr = "0110" Then
                            LocalData.P_BTL = 9600
                            MV.BtlIndex = 5
                        ElseIf tempHEXstr = "0111" Then
                            LocalData.P_BTL = 19200
                            MV.BtlIndex = 6
                        ElseIf tempHEXstr = "1000" Then
                            LocalData.P_BTL = 38400
                            MV.BtlIndex = 7
                        End If
                        ' Top bits 00, 01 and 10 select no, even and odd parity. 11 leaves
                        ' LocalData.ComSettings and VerfyIndex unchanged.
                        tempHEXstr = Left(tempstr, 2)
                        If tempHEXstr = "00" Then
                            LocalData.ComSettings = "n,8,1"
                            MV.VerfyIndex = 0
                        ElseIf tempHEXstr = "01" Then
                            LocalData.ComSettings = "e,8,1"
                            MV.VerfyIndex = 1
                        ElseIf tempHEXstr = "10" Then
                            LocalData.ComSettings = "o,8,1"
                            MV.VerfyIndex = 2
                        ElseIf tempHEXstr = "11" Then
                        End If
                        MV.Btl = LocalData.P_BTL
                        MV.ModSetting = LocalData.ComSettings
                    End If
                    Return MV
                ElseIf Data.Length = 69 Then    '读四位RS485
                    MV.DataType = EDAZL4BDriver.CommandType.ReadDCS4
                    MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    P_sett = U0 * I0 * Ubb * Ibb
                    u_sett = U0 * Ubb
                    i_sett = I0 * Ibb
                    Dim elect As Double
                    For i1 As Integer = 0 To 3
                        ' Voltage is raw * U0*Ubb / 10000, so raw 10000 with U0 250 and Ubb 1
                        ' gives 250.0000 V. Current uses I0*Ibb the same way.
                        elect = BTL * (BTL * Data(3 + 16 * i1) * 256 + Data(4 + 16 * i1)) * u_sett
                        tempstr = Format(BTL * elect / 10000, "#0.0000")
                        tempstr += ",V," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 1 & "路电压", tempstr)

                        elect = BTL * (BTL * Data(5 + 16 * i1) * 256 + Data(6 + 16 * i1)) * i_sett
                        tempstr = Format(BTL * elect / 10000, "#0.0000")
                        tempstr += ",A," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 1 & "路电流", tempstr)

                        elect = BTL * LocalData.BM(BTL * (Data(7 + 16 * i1)), (Data(8 + 16 * i1))) * P_sett
                        ' The BM result is scaled by P_sett / 10000, then divided by 1000 to give
                        ' kW.
                        tempstr = Format(BTL * elect / 10000 / 1000, "#0.0000")
                        tempstr += ",kW," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 1 & "路有功功率", tempstr)

                        elect = BTL * Data(9 + 16 * i1) * 16777216 + BTL * Data(10 + 16 * i1) * 65536 + BTL * Data(11 + 16 * i1) * 256 + BTL * Data(12 + 16 * i1)
                        tempstr = Format(BTL * elect * P_sett / 10800000, "#0.00000")
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 1 & "路正向有功电能", tempstr)

                        elect = BTL * Data(13 + 16 * i1) * 16777216 + BTL * Data(14 + 16 * i1) * 65536 + BTL * Data(15 + 16 * i1) * 256 + BTL * Data(16 + 16 * i1)
                        tempstr = Format(BTL * elect * P_sett / 10800000, "#0.00000")
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 1 & "路反向有功电能", tempstr)
                    Next
                    MV.ValueHsh = btlhsh
                    Return MV
                ElseIf Data.Length = 37 Then    '读六位RS485
                    MV.DataType = EDAZL4BDriver.CommandType.ReadDCS6
                    MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    P_sett = U0 * I0 * Ubb * Ibb
                    u_sett = U0 * Ubb
                    i_sett = I0 * Ibb
                    Dim elect As Double
                    For i1 As Integer = 0 To 1
                        elect = BTL * (BTL * Data(3 + 16 * i1) * 256 + Data(4 + 16 * i1)) * u_sett
                        tempstr = Format(BTL * elect / 10000, "#0.0000")
                        tempstr += ",V," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 5 & "路电压", tempstr)

                        elect = BTL * (BTL * Data(5 + 16 * i1) * 256 + Data(6 + 16 * i1)) * i_sett
                        tempstr = Format(BTL * elect / 10000, "#0.0000")
                        tempstr += ",A," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 5 & "路电流", tempstr)

                        elect = BTL * LocalData.BM(BTL * (Data(7 + 16 * i1)), (Data(8 + 16 * i1))) * P_sett
                        tempstr = Format(BTL * elect / 10000 / 1000, "#0.0000")
                        tempstr += ",kW," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 5 & "路有功功率", tempstr)

                        elect = BTL * Data(9 + 16 * i1) * 16777216 + BTL * Data(10 + 16 * i1) * 65536 + BTL * Data(11 + 16 * i1) * 256 + BTL * Data(12 + 16 * i1)
                        tempstr = Format(BTL * elect * P_sett / 10800000, "#0.00000")
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 5 & "路正向有功电能", tempstr)

                        elect = BTL * Data(13 + 16 * i1) * 16777216 + BTL * Data(14 + 16 * i1) * 65536 + BTL * Data(15 + 16 * i1) * 256 + BTL * Data(16 + 16 * i1)
                        tempstr = Format(BTL * elect * P_sett / 10800000, "#0.00000")
                        tempstr += ",kWh," & MV.GatherTime
                        btlhsh.Add("第" & i1 + 5 & "路反向有功电能", tempstr)
                    Next
                    MV.ValueHsh = btlhsh
                    Return MV
                End If
                ' A function-3 reply of any other length returns a ModuleValue whose DataType is
                ' 0.
                Return MV
            ElseIf Data(1) = &H10 Then
                ' A write reply echoes the start register in bytes 2-3, and that register picks
                ' the command type. SetI0BB also writes register 1, so its reply is reported as
                ' SetLS. An unlisted register leaves DataType at 0.
                Dim str As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case str
                    Case "0001"
                        MV.DataType = EDAZL4BDriver.CommandType.SetLS
                    Case "0002"
                        MV.DataType = EDAZL4BDriver.CommandType.SetPara
                    Case "000E"
                        MV.DataType = EDAZL4BDriver.CommandType.SetTime
                    Case "0009"
                        MV.DataType = EDAZL4BDriver.CommandType.SetI0
                    Case "000C"
                        MV.DataType = EDAZL4BDriver.CommandType.SetMC
                End Select
                Return MV
            ElseIf Data(1) = &HF4 Then
                Dim str As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case str
                    Case "0001"
                        MV.DataType = EDAZL4BDriver.CommandType.SetLS
                End Select
                Return MV
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

End Class
