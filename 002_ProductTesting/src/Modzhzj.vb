''' <summary>
''' Builds request frames for a data acquisition module and decodes its replies. Each builder fills
''' a byte array with the station address, a function code, a two-byte start register and a two-byte
''' register count. The write builders also add a byte count and a payload. Every builder then
''' appends the two bytes of CRC(TmpByte), low byte first. DealData accepts a received frame only
''' when JudgeCheck passes, picks the fields to fill from the function code and total length, and
''' reads payloads at the write-frame offsets minus four. Several branches compare and then clear
''' the shared CommandName string, so the caller must set it before decoding for those branches to
''' label DataType.
''' </summary>
Public Class Modzhzj
    '控制985数据采集模块参数
    Enum CommandType
        ''' <summary>
        ''' Values start at 1, so a ModuleValue whose DataType is still the default 0 came from a
        ''' reply that DealData could not classify.
        ''' </summary>
        SearchData = 1
        ReadPara = 2
        SetPara = 3
        ReadGprs = 4
        SetGprs = 5
        ReadNet = 6
        SetNet = 7
        ReadSave = 8
        SetSave = 9
        ReadTime = 10
        SetTime = 11
        ReadAlarm = 12
        SetAlarm = 13
        ReadStateData = 14
        ReadRealData = 15
        ReadLRD = 16
        ReadDFD = 17
        ReadSDD = 18
        ReadHAR = 19
        EClear = 20
    End Enum
    ''' <summary>
    ''' Serves both ways: the Set builders read frame payloads from it, and DealData returns a fresh
    ''' instance filled from a reply, with DataType telling which reply that was.
    ''' </summary>
    Public Class ModuleValue
        '定义参数变量的类型
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        ''' <summary>
        ''' Station address, carried as two big-endian bytes in SetPara and in the DealData replies
        ''' of length 19 and 27.
        ''' </summary>
        Public Addr As Integer
        '抄表地址
        Public Module_1 As String = ""
        '电视序列号
        Public Module_2 As String = ""
        '模块软件版本
        Public Version As String
        '数据采集模块表地址
        Public Device_addr As String = "999999999999"
        '抄表表地址 
        Public Btl As String
        '波特率
        Public Verfy As String
        '偶校验指示  
        Public Down_device1 As Integer = 1
        '下游采集器地址
        Public Down_device2 As Integer = 1
        '下游采集器地址
        Public BtlIndex As Integer
        '波特率下标
        Public VerfyIndex As Integer
        '校验位下标
        '网络参数配置
        Public NetGate As String
        '网关
        Public NetMask As String
        '子网掩码
        Public MacAddr As String
        'MAC地址
        Public IPAddr As String
        'IP地址
        Public SocketMod() As Integer = New Integer(2) {}
        '通道模式TCP客户端 TCP服务器  UDP
        Public SocketPort() As Integer = New Integer(2) {}
        '本地端口号
        Public SocketIP() As String = New String(2) {}
        'IP
        Public SocketPPort() As Integer = New Integer(2) {}
        '对端端口号
        Public blnReset As Boolean
        '复位通信模块：0不复位1复位
        '冻结信息设定
        Public freeTime As Integer
        '冻结时间
        Public cutoTime As Integer
        '日切时日期
        Public loadRecord As Integer
        '负荷记录间隔时间
        Public Year As String
        '天电力仪表时钟
        Public Month As String
        ''' <summary>
        ''' Like Year, these hold two-character hex text: SetTime writes each as one byte, and
        ''' DealData rebuilds them with Hex padded to two digits.
        ''' </summary>
        Public Day As String
        Public Hour As String
        Public Minute As String
        Public Second As String
        ''' <summary>
        ''' Week is written and read as a plain number, unlike the text-encoded clock fields around
        ''' it.
        ''' </summary>
        Public Week As Integer
        '选择报警存储
        Public selAlarm As Integer
        '蜂鸣
        Public setBuzz As Boolean
        '对时信号输出电压超限制
        Public V_exceed As Integer
        '对时信号输出电压低限制
        Public V_lack As Integer
        '电流超下限报警
        Public I_exceed(63) As Integer
        '通信状态数据
        Public State(147) As Byte
        '电能参数
        Public EPara(99) As Byte
        ' 冻结数据
        Public FrRecord(69) As Byte
        'HisAlarm
        Public HisAlarm(137) As Byte
        ''' <summary>
        ''' SetGprs sends 1 in the register's low byte when this is True and 0 otherwise; a 7-byte
        ''' reply sets it True only when Data(4) is exactly 1.
        ''' </summary>
        Public GprsYesNo As Boolean
        ''' <summary>
        ''' Left at 0 unless DealData recognises the reply.
        ''' </summary>
        Public DataType As CommandType
    End Class
    ''' <summary>
    ''' Reads 11 (&amp;HB) registers from register 0. The reply carries 3 + 22 + 2 = 27 bytes and is
    ''' decoded by DealData's length-27 case. Addr must fit one byte (0–255).
    ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        '仪表搜索
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H0
        TmpByte(3) = &H0
        TmpByte(4) = &H0
        TmpByte(5) = &HB
        '计算CRC
        lngCRC = CRC(TmpByte)
        ' Hex drops leading zeros, so the value is padded and cut to four digits. For example, &HF
        ' gives "000F", and &H1A2B gives "1A2B", so TmpCRC1 = &H1A and TmpCRC2 = &H2B; any bits
        ' above 16 are cut off by Right.
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ' CRC was computed over bytes 0–5 only, before the array grows; Preserve keeps those bytes
        ' while adding room for the two check bytes.
        ReDim Preserve TmpByte(7)
        ' Low byte goes first: in the &H1A2B example, byte 6 is &H2B and byte 7 is &H1A.
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function
   
    ''' <summary>
    ''' Same eight-byte frame as SearchSingleCmd, asking for 8 registers from &amp;HC8.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        '读测量数据
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H0
        TmpByte(3) = &HC8
        TmpByte(4) = &H0
        TmpByte(5) = &H8
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Asks for the 7 registers from register 3 that SetPara writes. The 19-byte reply (3 + 14 + 2)
    ''' is decoded by DealData's length-19 case. No return type is declared, so callers receive the
    ''' Byte array as Object.
    ''' </summary>
    Public Function ReadPara(ByVal Addr As Integer)
        '读取主站地址
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H0
        TmpByte(3) = &H3
        TmpByte(4) = &H0
        TmpByte(5) = &H7
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Writes 7 registers from register 3 with function &amp;H10. Byte 6 is the byte count, 14, and
    ''' bytes 7–20 hold the payload. The CRC goes in bytes 21–22. Each payload byte sits four places
    ''' later than the same value in the read reply DealData decodes.
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        '写波特率等参数
        Dim TmpByte(20) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        Dim TextStr, TmpStr As String
        TextStr = ""
        TmpStr = ""
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H10
        TmpByte(2) = &H0
        TmpByte(3) = &H3
        TmpByte(4) = &H0
        TmpByte(5) = &H7
        TmpByte(6) = &HE
        ' Pads Device_addr to 12 hex digits, one pair per byte. For example, "12345" becomes
        ' "000000012345". A longer string keeps only its last 12 characters.
        TmpStr = Right("00000000000" & MV.Device_addr, 12)
        '存储当前表体的表身码
        For i As Integer = 0 To 5
            ' Assigning "&H" plus two characters to a Byte relies on implicit string conversion,
            ' so each pair must be valid hex.
            TmpByte(7 + i) = "&H" & Mid(TmpStr, i * 2 + 1, 2)
        Next
        ' Big-endian split of the station address. For example, 300 gives byte 13 = 1 and byte 14
        ' = 44.
        TmpByte(13) = Val(MV.Addr) \ 256
        TmpByte(14) = Val(MV.Addr) Mod 256
        TmpByte(15) = 0
        ' The baud index occupies the low five bits as BtlIndex + 4. DealData maps 4–9 back to
        ' indexes 0–5.
        TmpByte(16) = MV.BtlIndex + 4
        ' Parity is stored in the top two bits: VerfyIndex 1 sets bit 7 and VerfyIndex 2 sets bit
        ' 6. For example, BtlIndex 2 with VerfyIndex 2 gives 6 + 64 = 70 (&H46), which DealData
        ' decodes as "e,8,1". Any other index leaves both bits clear.
        Select Case MV.VerfyIndex
            Case 1
                TmpByte(16) = TmpByte(16) + 128
            Case 2
                TmpByte(16) = TmpByte(16) + 64
        End Select
        ' Bytes 17 and 19 stay 0, so each down-device value is the low byte of its register and
        ' must be 0–255.
        TmpByte(18) = MV.Down_device1
        TmpByte(20) = MV.Down_device2
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ' Grows from 21 to 23 bytes after the CRC covers bytes 0–20.
        ReDim Preserve TmpByte(22)
        TmpByte(21) = TmpCRC2
        TmpByte(22) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Asks for 48 (&amp;H30) registers from &amp;H60, which is 96 bytes. The reply is therefore
    ''' 101 bytes long, the length DealData decodes as network settings.
    ''' </summary>
    Public Function ReadNet(ByVal Addr As Integer)
        '读网络配置文件
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H0
        TmpByte(3) = &H60
        TmpByte(4) = &H0
        TmpByte(5) = &H30
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Writes the same 48 registers, with a byte count of &amp;H60 = 96 and payload bytes 7–102.
    ''' Bytes 25–38 and the last six bytes of each channel block are never set, so they stay 0.
    ''' </summary>
    Public Function SetNet(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        '设置网络参数
        Dim TmpByte(102) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        Dim buf() As String
        Dim tmpIndex As Integer
        Dim TextStr, TmpStr As String
        TextStr = ""
        TmpStr = ""
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H10
        TmpByte(2) = &H0
        TmpByte(3) = &H60
        TmpByte(4) = &H0
        TmpByte(5) = &H30
        TmpByte(6) = &H60
        '存储当前表体的网关
        buf = Split(MV.NetGate, ".")
        For i As Integer = 0 To 3
            TmpByte(7 + i) = buf(i)
        Next
        '存储当前表体的子网掩码
        buf = Split(MV.NetMask, ".")
        For i As Integer = 0 To 3
            TmpByte(11 + i) = buf(i)
        Next
        '存储表体的Mac地址
        For i As Integer = 0 To 5
            ' Mid reads pairs at positions 1, 3, … 11, so MacAddr must be 12 hex digits with no
            ' separators.
            TmpByte(15 + i) = "&H" & Mid(MV.MacAddr, i * 2 + 1, 2)
        Next
        '存储IP地址
        buf = Split(MV.IPAddr, ".")
        For i As Integer = 0 To 3
            TmpByte(21 + i) = buf(i)
        Next
        '存储通道1～3的数据
        For i As Integer = 0 To 2
            ' Channel blocks are 16 bytes long and start at 39, 55 and 71. Each block holds a zero
            ' byte, the mode, the local port, four IP bytes and the remote port. DealData reads
            ' the mode back at 36 + 16·i.
            tmpIndex = 39 + i * 16
            TmpByte(tmpIndex) = &H0
            TmpByte(tmpIndex + 1) = MV.SocketMod(i)
            ' Ports are split big-endian, so 8080 becomes 31 and 144. Values above 65535 overflow
            ' the high byte.
            TmpByte(tmpIndex + 2) = MV.SocketPort(i) \ 256
            TmpByte(tmpIndex + 3) = MV.SocketPort(i) Mod 256
            buf = Split(MV.SocketIP(i), ".")
            For j As Integer = 0 To 3
                TmpByte(j + tmpIndex + 4) = buf(j)
            Next
            TmpByte(tmpIndex + 8) = MV.SocketPPort(i) \ 256
            TmpByte(tmpIndex + 9) = MV.SocketPPort(i) Mod 256
        Next
        ' A reset request is sent as &H55. On reading, DealData treats any nonzero value in that
        ' slot as True.
        If MV.blnReset = False Then
            TmpByte(102) = &H0
        Else
            TmpByte(102) = &H55
        End If
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(104)
        TmpByte(103) = TmpCRC2
        TmpByte(104) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Asks for one register at &amp;H10. The reply is 3 + 2 + 2 = 7 bytes.
    ''' </summary>
    Public Function ReadGprs(ByVal Addr As Integer)
        '读Gprs状况
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H0
        TmpByte(3) = &H10
        TmpByte(4) = &H0
        TmpByte(5) = &H1
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' One-register write with a byte count of 2. Byte 7 stays 0, and the flag lives in byte 8.
    ''' When GprsYesNo is False, the zero left by the array's creation is sent.
    ''' </summary>
    Public Function SetGprs(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        '设置GPRS状况
        Dim TmpByte(8) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        Dim TextStr, TmpStr As String
        TextStr = ""
        TmpStr = ""
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H10
        TmpByte(2) = &H0
        TmpByte(3) = &H10
        TmpByte(4) = &H0
        TmpByte(5) = &H1
        TmpByte(6) = &H2
        If MV.GprsYesNo = True Then TmpByte(8) = 1
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(10)
        TmpByte(9) = TmpCRC2
        TmpByte(10) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Asks for 68 (&amp;H44) registers from &amp;HA0, which is 136 bytes. The reply is therefore
    ''' 141 bytes long.
    ''' </summary>
    Public Function ReadAlarm(ByVal Addr As Integer)
        '读取报警存储开关
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H0
        TmpByte(3) = &HA0
        TmpByte(4) = &H0
        TmpByte(5) = &H44
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Writes the 68 alarm registers with a byte count of &amp;H88 = 136 and payload bytes 7–142.
    ''' Bytes 7 and 9 are the zero high halves of the selection and buzzer registers.
    ''' </summary>
    Public Function SetAlarm(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        '设置报警存储
        Dim TmpByte(142) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        Dim TextStr, TmpStr As String
        TextStr = ""
        TmpStr = ""
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H10
        TmpByte(2) = &H0
        TmpByte(3) = &HA0
        TmpByte(4) = &H0
        TmpByte(5) = &H44
        TmpByte(6) = &H88
        TmpByte(7) = &H0
        TmpByte(8) = MV.selAlarm
        TmpByte(9) = &H0
        ' With setBuzz False, byte 10 keeps its initial 0.
        If MV.setBuzz = True Then
            TmpByte(10) = 1
        End If

        ' Each limit is split into high and low bytes and must lie in 0–65535.
        TmpByte(11) = MV.V_exceed \ 256
        '对时信号超电压限制
        TmpByte(12) = MV.V_exceed Mod 256

        TmpByte(13) = MV.V_lack \ 256
        '对时信号低电压限制
        TmpByte(14) = MV.V_lack Mod 256
        '64个电流超下限报警
        For i As Integer = 0 To 63
            ' Current limit i goes to bytes 15 + 2i and 16 + 2i, so i = 63 fills bytes 141 and
            ' 142, the end of the payload.
            TmpByte(2 * i + 15) = MV.I_exceed(i) \ 256
            TmpByte(2 * i + 16) = MV.I_exceed(i) Mod 256
        Next
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(144)
        TmpByte(143) = TmpCRC2
        TmpByte(144) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Asks for 3 registers at &amp;H90. The reply is 3 + 6 + 2 = 11 bytes.
    ''' </summary>
    Public Function ReadSave(ByVal Addr As Integer) As Byte()
        '读存储参数配置
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H0
        TmpByte(3) = &H90
        TmpByte(4) = &H0
        TmpByte(5) = &H3
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Writes 3 registers with a byte count of 6 into payload bytes 7–12. DealData reads them back
    ''' from Data(3)–Data(8).
    ''' </summary>
    Public Function SetSave(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        '设置存储参数配置
        Dim TmpByte(12) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        Dim TextStr As String = ""
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H10
        TmpByte(2) = &H0
        TmpByte(3) = &H90
        TmpByte(4) = &H0
        TmpByte(5) = &H3
        TmpByte(6) = &H6
        ' Split big-endian: for example, freeTime 1440 gives 5 and 160. cutoTime is packed the
        ' same way below.
        TmpByte(7) = Mv.freeTime \ 256
        '冻结时间精度分钟的冻结
        TmpByte(8) = Mv.freeTime Mod 256
        '日切时
        TmpByte(9) = Mv.cutoTime \ 256
        '日切分
        TmpByte(10) = Mv.cutoTime Mod 256
        ' The third register's high byte is always 0, so loadRecord must fit one byte.
        TmpByte(11) = &H0
        '负荷记录的记录间隔时间
        TmpByte(12) = Mv.loadRecord
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(14)
        TmpByte(13) = TmpCRC2
        TmpByte(14) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Asks for 4 registers at &amp;H93. The reply is 3 + 8 + 2 = 13 bytes.
    ''' </summary>
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        '读时钟
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H0
        TmpByte(3) = &H93
        TmpByte(4) = &H0
        TmpByte(5) = &H4
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Each clock string is prefixed with "&amp;H" and converted, so its decimal digits land as hex
    ''' nibbles. For example, a Minute of "45" is sent as &amp;H45 (69), and DealData turns 69 back
    ''' into "45" with Hex. Every field except Week must therefore be valid hex text of at most two
    ''' digits.
    ''' </summary>
    Public Function SetTime(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        '设置时钟
        Dim TmpByte(14) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        Dim TextStr As String = ""
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H10
        TmpByte(2) = &H0
        TmpByte(3) = &H93
        TmpByte(4) = &H0
        TmpByte(5) = &H4
        TmpByte(6) = &H8
        '20日历年
        TmpByte(7) = "&H" & Left(Mv.Year, 2)
        TmpByte(8) = "&H" & Right(Mv.Year, 2)
        '09月日历月
        TmpByte(9) = "&H" & Mv.Month
        '27日历日
        TmpByte(10) = "&H" & Mv.Day
        '星期二
        TmpByte(11) = Mv.Week
        '15时
        TmpByte(12) = "&H" & Mv.Hour
        '13分
        TmpByte(13) = "&H" & Mv.Minute
        '09秒
        TmpByte(14) = "&H" & Mv.Second
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(16)
        TmpByte(15) = TmpCRC2
        TmpByte(16) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Asks for 74 (&amp;H4A) registers from &amp;H100. The 153-byte reply (3 + 148 + 2) is copied
    ''' into State.
    ''' </summary>
    Public Function ReadState(ByVal Addr As Integer) As Byte()
        '读通信状态数据
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        TmpByte(2) = &H1
        TmpByte(3) = &H0
        TmpByte(4) = &H0
        TmpByte(5) = &H4A
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Each block No is 50 registers long, starting at &amp;H200. The reply of 3 + 100 + 2 = 105
    ''' bytes fills EPara.
    ''' </summary>
    Public Function RealData(ByVal Addr As Integer, ByVal No As Integer) As Byte()
        '读实时数据
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        Dim AddrStr As Integer
        '将要发送的信息
        AddrStr = &H200 + No * 50
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        ' Big-endian start register. For example, No = 2 gives 512 + 100 = 612 = &H264, so the
        ' bytes are 2 and &H64. No must keep the sum within 0–65535.
        TmpByte(2) = AddrStr \ 256
        TmpByte(3) = AddrStr Mod 256
        TmpByte(4) = &H0
        TmpByte(5) = &H32
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Reads 35 (&amp;H23) registers at BaseAddr + record·64 + Count. The reply is 3 + 70 + 2 = 75
    ''' bytes and is copied into FrRecord.
    ''' </summary>
    Public Function ReadColdData1(ByVal Addr As Integer, ByVal BaseAddr As Integer, ByVal record As Integer, ByVal Count As Integer) As Byte()
        '冻结数据1
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        ' Pads the hex text to four digits. For example, &H1000 + 2·64 + 5 = &H1085 gives bytes
        ' &H10 and &H85, and &H85 alone gives "0085". Only the last four digits survive for larger
        ' sums.
        Dim AddrStr As String = Right("000" & Hex(BaseAddr + record * 64 + Count), 4)
        TmpByte(2) = "&H" & Left(AddrStr, 2)
        TmpByte(3) = "&H" & Right(AddrStr, 2)
        TmpByte(4) = &H0
        TmpByte(5) = &H23
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Reads 69 (&amp;H45) registers at BaseAddr + record, using the same four-digit split. The
    ''' reply is 3 + 138 + 2 = 143 bytes and is copied into HisAlarm.
    ''' </summary>
    Public Function ReadColdData2(ByVal Addr As Integer, ByVal BaseAddr As Integer, ByVal record As Integer) As Byte()
        '冻结数据2
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H3
        Dim AddrStr As String = Right("000" & Hex(BaseAddr + record), 4)
        TmpByte(2) = "&H" & Left(AddrStr, 2)
        TmpByte(3) = "&H" & Right(AddrStr, 2)
        TmpByte(4) = &H0
        TmpByte(5) = &H45
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Uses function &amp;H67. DealData recognises the echo only when it comes back as exactly 8
    ''' bytes.
    ''' </summary>
    Public Function ClearE(ByVal Addr As Integer) As Byte()
        '电量清零
        Dim TmpByte(5) As Byte
        Dim TmpString, CRCCode As String
        Dim lngCRC As Long
        Dim TmpCRC1, TmpCRC2 As Byte
        '将要发送的信息
        TmpByte(0) = Addr
        TmpByte(1) = &H67
        TmpByte(2) = &H0
        TmpByte(3) = &H1
        TmpByte(4) = &H0
        TmpByte(5) = &HF
        '计算CRC
        lngCRC = CRC(TmpByte)
        TmpString = Right("0000" & Hex(lngCRC), 4)
        TmpCRC1 = Val("&H" & TmpString.Substring(0, 2))
        TmpCRC2 = Val("&H" & TmpString.Substring(2, 2))
        ReDim Preserve TmpByte(7)
        TmpByte(6) = TmpCRC2
        TmpByte(7) = TmpCRC1
        Return (TmpByte)
    End Function

    ''' <summary>
    ''' Returns Nothing when JudgeCheck rejects the frame, and also when the function code is none
    ''' of &amp;H3, &amp;H10 or &amp;H67, since that path ends without a Return.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte) As ModuleValue
        '对返回的数据进行处理
        Dim TmpValue As New ModuleValue
        Dim TmpString, TextDeviceAddr, TextVersion As String
        Dim CRCCode As String
        ' Stays 1 throughout, so it acts only as a multiplier of 1 in the address calculations
        ' below.
        Dim lngCRC As Long = 1
        Dim tmpAddress, iLength As Integer
        Dim i As Integer
        Dim j, TmpTemp As Integer
        Dim CommName As String
        Dim PortSet As String
        Dim TmpPortSet() As String
        Dim Name As String
        Dim TmpDouble As Double
        Dim TmpCommand As String
        TmpString = ""
        TextDeviceAddr = ""
        TextVersion = ""
        lngCRC = 1
        If JudgeCheck(Data) Then
            '检查CRC校验
            If Data(1) = &H3 Then
                ' Reply length is 3 header bytes + 2 per register + 2 CRC bytes, so each Case
                ' matches one read request size, for example 7 = 3 + 2 + 2 for the single GPRS
                ' register.
                iLength = Data.Length
                Select Case iLength
                    Case 7
                        '读GPRS状态信息正确回应帧
                        If Data(4) = 1 Then
                            TmpValue.GprsYesNo = True
                        Else
                            TmpValue.GprsYesNo = False
                        End If
                        TmpValue.DataType = CommandType.ReadGprs
                    Case 11
                        ' This branch fills fields only when CommandName matches. Otherwise the
                        ' instance comes back with defaults and DataType 0, and CommandName is
                        ' left unchanged.
                        If CommandName = "读冻结信息设定" Then
                            CommandName = ""
                            TmpValue.freeTime = Data(3) * 256 + Data(4)
                            TmpValue.cutoTime = Data(5) * 256 + Data(6)
                            TmpValue.loadRecord = Data(8)
                            TmpValue.DataType = CommandType.ReadSave
                            CommandName = ""
                        End If
                    Case 13
                        '读时钟
                        If CommandName = "读时钟" Then
                            CommandName = ""
                            ' Each byte becomes two hex characters. For example, bytes &H20 and
                            ' &H45 give "2045", the reverse of SetTime's conversion.
                            TmpValue.Year = Right("00" & Hex(Data(3)), 2) & Right("00" & Hex(Data(4)), 2)
                            TmpValue.Month = Right("00" & Hex(Data(5)), 2)
                            TmpValue.Day = Right("00" & Hex(Data(6)), 2)
                            TmpValue.Week = Data(7)
                            TmpValue.Hour = Right("00" & Hex(Data(8)), 2)
                            TmpValue.Minute = Right("00" & Hex(Data(9)), 2)
                            TmpValue.Second = Right("00" & Hex(Data(10)), 2)
                            TmpValue.DataType = CommandType.ReadTime
                        End If
                        ' Cleared whether or not the clock name matched, so a stale name cannot
                        ' label a later reply.
                        CommandName = ""
                    Case 19
                        '写CRC校验模块主站量、测量点配置信息参数设置信息设置成功正确回应帧
                        '存储波特率为300～150000 bit/s的波特率品种
                        If CommandName = "读参数配置" Then
                            TmpValue.DataType = CommandType.ReadPara
                        End If
                        TmpString = ""
                        '存储当前表体的表身码
                        For i = 3 To 8
                            TmpString = TmpString & Right("0" & Hex(Data(i)), 2)
                        Next
                        TmpValue.Device_addr = TmpString
                        TmpValue.Addr = lngCRC * Data(9) * 256 + Data(10)
                        PortSet = ""
                        '存储当前表体的偶校验指示
                        TmpTemp = Data(12) And &H1F
                        Select Case TmpTemp
                            Case 4
                                TmpValue.BtlIndex = 0
                            Case 5
                                TmpValue.BtlIndex = 1
                            Case 6
                                TmpValue.BtlIndex = 2
                            Case 7
                                TmpValue.BtlIndex = 3
                            Case 8
                                TmpValue.BtlIndex = 4
                            Case 9
                                TmpValue.BtlIndex = 5
                        End Select
                        ' Top two bits hold parity. 64 becomes VerfyIndex 2 and 128 becomes
                        ' VerfyIndex 1, matching SetPara. A value of 192 leaves PortSet empty, so
                        ' VerfyIndex stays 0.
                        TmpTemp = Data(12) And &HC0
                        Select Case TmpTemp
                            Case 0
                                PortSet = "n,8,1"
                            Case 64
                                PortSet = "e,8,1"
                            Case 128
                                PortSet = "o,8,1"
                        End Select
                        Select Case PortSet
                            Case "n,8,1"
                                TmpValue.VerfyIndex = 0
                            Case "o,8,1"
                                TmpValue.VerfyIndex = 1
                            Case "e,8,1"
                                TmpValue.VerfyIndex = 2
                        End Select
                        '存储下游抄读器地址
                        TmpValue.Down_device1 = Data(14)
                        TmpValue.Down_device2 = Data(16)
                        CommandName = ""
                    ' This case neither checks nor clears CommandName. Btl and ModSetting are
                    ' copied from the shared P_BTL and ComSettings values rather than from the
                    ' frame.
                    Case 27
                        TmpValue.DataType = CommandType.SearchData
                        TmpValue.Module_1 = Chr(Data(3)) & Chr(Data(4)) & Chr(Data(5)) & Chr(Data(6))
                        ' The version is stored times 100. For example, bytes 1 and &H2C give 300,
                        ' which is formatted as "V3.00".
                        TmpValue.Version = "V" & Format((Data(7) * 256 + Data(8)) / 100, "0.00")
                        TextDeviceAddr = ""
                        For i = 9 To 14
                            TextDeviceAddr = TextDeviceAddr & Right("0" & Hex(Data(i)), 2)
                        Next
                        TmpValue.Device_addr = TextDeviceAddr
                        TmpValue.Addr = lngCRC * Data(15) * 256 + Data(16)
                        TmpValue.Module_2 = Chr(Data(23))
                        TmpValue.Btl = P_BTL
                        TmpValue.ModSetting = ComSettings
                    Case 101
                        ' Only DataType depends on the name; the network fields are decoded for
                        ' every 101-byte reply.
                        CommName = CommandName
                        Select Case CommName
                            Case "读取网络配置参数"
                                TmpValue.DataType = CommandType.ReadNet
                        End Select
                        '网关
                        TmpValue.NetGate = Data(3)
                        For j = 4 To 6
                            TmpValue.NetGate = TmpValue.NetGate & "." & Data(j)
                        Next
                        '子网掩码
                        TmpValue.NetMask = Data(7)
                        For j = 8 To 10
                            TmpValue.NetMask = TmpValue.NetMask & "." & Data(j)
                        Next
                        'Mac地址
                        TmpValue.MacAddr = Right("0" & Hex(Data(11)), 2)
                        '存储表体的MAC地址
                        For j = 12 To 16
                            TmpValue.MacAddr = TmpValue.MacAddr + Right("0" & Hex(Data(j)), 2)
                        Next
                        'IP地址
                        TmpValue.IPAddr = Data(17)
                        For j = 18 To 20
                            TmpValue.IPAddr = TmpValue.IPAddr & "." & Data(j)
                        Next
                        ' Channel modes sit at 36, 52 and 68, each followed by the local port,
                        ' four IP bytes and the remote port, all big-endian.
                        For i = 0 To 2
                            tmpAddress = 36 + i * 16
                            '通道模式
                            TmpValue.SocketMod(i) = Data(tmpAddress)
                            tmpAddress = tmpAddress + 1
                            '本地端口
                            TmpValue.SocketPort(i) = Data(tmpAddress) * 256 + Data(tmpAddress + 1)
                            tmpAddress = tmpAddress + 2
                            'IP
                            TmpValue.SocketIP(i) = Data(tmpAddress) & "." & Data(tmpAddress + 1) & "." & Data(tmpAddress + 2) & "." & Data(tmpAddress + 3)
                            tmpAddress = tmpAddress + 4
                            '对端端口
                            TmpValue.SocketPPort(i) = Data(tmpAddress) * 256 + Data(tmpAddress + 1)
                        Next
                        If Data(98) = 0 Then
                            TmpValue.blnReset = False
                        Else
                            TmpValue.blnReset = True
                        End If
                        CommandName = ""
                    Case 141
                        CommName = CommandName
                        Select Case CommName
                            Case "读取报警存储参数"
                                TmpValue.DataType = CommandType.ReadAlarm
                        End Select
                        '选择报警存储
                        TmpValue.selAlarm = Data(4) And &HF
                        '是否有蜂鸣
                        TmpValue.setBuzz = Data(6) And &H1
                        '对时信号超电压上限
                        TmpValue.V_exceed = Data(7) * 256 + Data(8)
                        '对时信号低电压电压下线
                        TmpValue.V_lack = Data(9) * 256 + Data(10)
                        '电流超上限报警
                        For j = 0 To 63
                            ' Each limit is taken from the byte pair at 11 + 2j and 12 + 2j, the
                            ' read-side positions of SetAlarm's 15 + 2i pairs.
                            TmpValue.I_exceed(j) = BM(Data(j * 2 + 11), Data(j * 2 + 12))
                        Next
                        CommandName = ""
                    ' State reply: labelled without checking or clearing CommandName.
                    Case 153
                        '读通信状态数据
                        TmpValue.DataType = CommandType.ReadStateData
                        Array.Copy(Data, 3, TmpValue.State, 0, 148)
                    Case 105
                        '读实时数据帧(电表)
                        Select Case CommandName
                            Case "读实时瞬时数据"
                                TmpValue.DataType = CommandType.ReadRealData
                        End Select
                        Array.Copy(Data, 3, TmpValue.EPara, 0, 100)
                        CommandName = ""
                    ' Three record kinds share this length, so only CommandName can tell them
                    ' apart. An unmatched name still copies the data but leaves DataType 0.
                    Case 75
                        '排除故障中读历史记录
                        Select Case CommandName
                            Case "读负荷记录电能数据"
                                TmpValue.DataType = CommandType.ReadLRD
                            Case "读日冻结数据"
                                TmpValue.DataType = CommandType.ReadDFD
                            Case "读结算日数据"
                                TmpValue.DataType = CommandType.ReadSDD
                        End Select
                        Array.Copy(Data, 3, TmpValue.FrRecord, 0, 70)
                        CommandName = ""
                    ' Always labelled as history alarm data, with no CommandName check.
                    Case 143
                        TmpValue.DataType = CommandType.ReadHAR
                        Array.Copy(Data, 3, TmpValue.HisAlarm, 0, 138)
                        CommandName = ""
                End Select
                ' A reply length with no Case comes back as an empty instance with DataType 0.
                Return TmpValue
            ElseIf Data(1) = &H10 Then
                '写参数正确回应帧
                TmpString = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                ' The write echo repeats the start register. For example, Data(2) = 0 and Data(3)
                ' = &HA0 give "00A0", which means SetAlarm. Hex yields uppercase text, so the Case
                ' strings use uppercase letters.
                Select Case TmpString
                    Case "0003"
                        TmpValue.DataType = CommandType.SetPara
                    Case "0010"
                        TmpValue.DataType = CommandType.SetGprs
                    Case "0060"
                        TmpValue.DataType = CommandType.SetNet
                    Case "0090"
                        TmpValue.DataType = CommandType.SetSave
                    Case "0093"
                        TmpValue.DataType = CommandType.SetTime
                    Case "00A0"
                        TmpValue.DataType = CommandType.SetAlarm
                End Select
                ' A start register with no Case leaves DataType at 0.
                Return TmpValue
            ElseIf Data(1) = &H67 Then
                '电量清零返回
                If Data.Length = 8 Then
                    ' Only the 8-byte echo counts as a successful clear; any other length gives
                    ' Nothing.
                    TmpValue.DataType = CommandType.EClear
                    Return TmpValue
                Else
                    Return Nothing
                End If
            End If
        Else
            ' Frames rejected by JudgeCheck produce no ModuleValue at all.
            Return Nothing
        End If
    End Function
End Class
