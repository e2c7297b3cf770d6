''' <summary>
''' Builds Modbus RTU request frames for a metering module and decodes the module's replies into a
''' ModuleValue. Each builder fills in the address, function code, start register and count. Write
''' requests also carry a byte count and big-endian data. The builder then appends the CRC from
''' LocalData.CRC, low byte first. DealData accepts a reply only after LocalData.JudgeCheck passes
''' it, then branches on the function code; a function 3 reply is 5 bytes plus twice the register
''' count, so its length tells which read it answers. Where several reads give the same length, the
''' shared LocalData.CommandName, set by the caller before sending, picks the decoding, and several
''' branches clear it afterwards.
''' </summary>
Public Class Modbus48
    ''' <summary>
    ''' Values run upward from SearchData = 1 in declaration order. DealData stores one in
    ''' ModuleValue.DataType so the caller can tell which reply was decoded, so inserting a member
    ''' renumbers every later one.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1 '搜索
        ReadOutBB ':读出线变比
        ReadOutU ':读出线电压量程
        SetOutI ':写出线电流量程
        SetOutBB ':写出线变比
        SetOutU ':写出线电压量程
        ReadPara ':读参数
        SetPara ':写参数
        ReadData ':读测量数据
        ClearElec ':清电能
        ReadSwitchStateOUT ':读取开关模块继电器状态
        ReadState ':读状态
        ReadOutDataI ':读取出线电流
        ReadOutDataP ':读取出线功率
        ReadOutDataQ ':读取出线无功
        ReadOutDataS ':读取出线视在
        ReadOutDataPF ':读取出线功率因数
        ReadOutDataYG ':读取出线有功电能
        ReadOutDataWG ':读取出线无功电能
        ReadOutDataZP ':读取出线总有功
        ReadOutDataZQ ':读取出线总无功
        ReadOutDataZS ':读取出线总视在
        ReadOutDataZPF ':读取出总功率因数
        ReadOutDataZYG ':读取出线总有功电能
        ReadOutDataZWG ':读取出线总无功电能
        ReadCBB ':读取CT变比（实验室里）
        SetCBB ':设置CT变比（实验室里）
        ReadOutI ':读取出线电流量程
        SetSwitchStateOut ':设置继电器状态
        SetTime ':设置时间
        ReadColdData1 ':读取冷数据
        ReadColdData2 ':读取冷启动每小时数据
        ReadInU0 ':读取进线电压量程电流量程
        ReadInUbb ':读取进线电压变比电流变比
        SetInU0 ':设置进线电压量程电流量程
        SetInUbb ':设置进线电压变比电流变比
        ReadTime ':读时钟
        ReadSwitchState ':读取开关继电器状态（实验室内部通讯）
        ReadMC ':读取脉冲常数
        ReadState_ZT ':读取开关模块通讯状态
        SetMC ':设置脉冲
        ReadZero ':读零点屏蔽值
        SetZero ':设置零点屏蔽值
        ReadPB ':校表
        SetPB ':写全部校表数据
        ReadXL ':读取相量
        ReadOutDataZP1 ':读取出线三相总有功
        ReadOutDataZQ1 ':读取出线三相总无功
        ReadOutDataZPF1 ':读取出线三相总功率因数
        ReadOutDataZS1 ':读取出线三相总视在
        ReadOutDataZWG1 ':读取出线三相总无功电能
        ReadOutDataZYG1 ':读取出线三相总有功电能
    End Enum
    '搜索单元
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Read frame: byte 1 is function 3, bytes 2–3 the start register 0 and bytes 4–5 the count
        ' &H6F = 111 registers. The reply is 3 + 222 + 2 = 227 bytes, which DealData decodes as
        ' SearchData.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 0
        ResultData(4) = 0
        ResultData(5) = &H6F
        ' The CRC covers exactly the six request bytes because the array has not yet been grown.
        ' Right("0000" & Hex(CRC), 4) pads to four hex digits, so a CRC of &H3F becomes "003F",
        ' giving CRC1 = 0 and CRC2 = &H3F. The low byte CRC2 is stored first, in Modbus RTU order.
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ' ReDim Preserve keeps the request bytes and adds the two CRC slots at the end.
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '置出线电流
    Public Function SetOutI(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' 103 bytes: seven header bytes plus 96 data bytes for 48 registers starting at register 2
        ' (&H30 registers, &H60 bytes). The 227-byte search reply returns these same registers at
        ' Data(7) onward.
        Dim ResultData = New Byte(102) {}
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 2
        ResultData(4) = 0
        ResultData(5) = &H30
        ResultData(6) = &H60
        For i As Integer = 0 To 47
            ' Each Mv.OutI entry is parsed with Val and sent big-endian: "300" gives 300 \ 256 = 1
            ' and 300 Mod 256 = 44. Only entries 0–47 are sent, and each has to lie in 0..65535
            ' for both halves to fit a Byte.
            ResultData(7 + 2 * i) = Val(Mv.OutI(i)) \ 256
            ResultData(8 + 2 * i) = Val(Mv.OutI(i)) Mod 256
        Next
        ' The CRC is taken over all 103 bytes before the array is grown to 105.
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(104)
        ResultData(103) = CRC2
        ResultData(104) = CRC1
        Return ResultData
    End Function
    '读取出线变比
    Public Function ReadOutBB(ByVal Addr As Integer) As Byte()
        ' Reads the 48 registers from 72 that SetOutBB writes. The 101-byte reply (3 + 96 + 2) is
        ' decoded as ReadOutBB only while LocalData.CommandName is "读出线变比".
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 72
        ResultData(4) = 0
        ResultData(5) = 48
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读取出线电压量程
    Public Function ReadOutU(ByVal Addr As Integer) As Byte()
        ' Reads 14 registers from 210. DealData unpacks the 33-byte reply into 84 OutU codes,
        ' three per data byte.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 210
        ResultData(4) = 0
        ResultData(5) = 14
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读取进线电压量程电流量程
    Public Function ReadInU0(ByVal Addr As Integer) As Byte()
        ' Reads registers 0 and 1. When CommandName names this request, DealData decodes the
        ' 9-byte reply into U0 and I0, each divided by 10.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 0
        ResultData(4) = 0
        ResultData(5) = 2
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读取进线电压变比电流变比
    Public Function ReadInUbb(ByVal Addr As Integer) As Byte()
        ' Reads registers 70 and 71, the pair SetInUbb writes. The reply is 9 bytes, like
        ' ReadInU0's, so DealData relies on CommandName to tell them apart.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 70
        ResultData(4) = 0
        ResultData(5) = 2
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读取零点屏蔽值
    Public Function ReadZero(ByVal Addr As Integer) As Byte()
        ' Single-register read of register 54. Every one-register read gives a 7-byte reply, so
        ' DealData's choice of decoding rests entirely on LocalData.CommandName.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 54
        ResultData(4) = 0
        ResultData(5) = 1
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读取脉冲
    Public Function ReadMC(ByVal Addr As Integer) As Byte()
        ' Reads register 60, which SetMC writes. DealData rebuilds MCtypeIndex from both bytes of
        ' the 7-byte reply.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 60
        ResultData(4) = 0
        ResultData(5) = 1
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读时钟
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        ' Reads registers 50–52, which hold the six one-byte clock fields SetTime writes. DealData
        ' decodes the 11-byte reply only while CommandName is the clock-read name, and then clears
        ' it.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 50
        ResultData(4) = 0
        ResultData(5) = 3
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读CT变比
    Public Function ReadCBB(ByVal Addr As Integer) As Byte()
        ' Reads register 120. DealData takes the low four bits of the reply's low data byte as the
        ' IsCbb flags.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 120
        ResultData(4) = 0
        ResultData(5) = 1
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '置CT变比
    Public Function SetCBB(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Nine bytes: one register at 120 with byte count 2. Byte 7, the register's high byte,
        ' stays 0 because a new Byte array starts zeroed.
        Dim ResultData = New Byte(8) {}
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Dim Str As String = ""
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 120
        ResultData(4) = 0
        ResultData(5) = 1
        ResultData(6) = 2
        ' Each flag is prepended, so IsCbb(0) ends up as the last character: True, False, True,
        ' False builds "1", "01", "101", "0101". DealData reads character 4 - i back into
        ' IsCbb(i), keeping the same order.
        For i As Integer = 0 To 3
            If Mv.IsCbb(i) = True Then
                Str = "1" & Str
            Else
                Str = "0" & Str
            End If
        Next
        ' LocalData.BCDToHex turns the four-character string into hex text. The "&H" text is
        ' converted to a byte value on assignment.
        ResultData(8) = "&H" & LocalData.BCDToHex(Str)
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(10)
        ResultData(9) = CRC2
        ResultData(10) = CRC1
        Return ResultData
    End Function
    '设置时钟
    Public Function SetTime(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Writes three registers from 50 as six bytes: year, month, day, hour, minute and second,
        ' one per byte.
        Dim ResultData = New Byte(12) {}
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Dim Str As String = ""
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 50
        ResultData(4) = 0
        ResultData(5) = 3
        ResultData(6) = 6
        ' Each two-character string is read as hex, so decimal digits travel as nibbles: Minute
        ' "45" becomes &H45 = 69. DealData reverses this with Hex, turning 69 back into "45". Each
        ' field must be at most two hex digits to fit a byte.
        ResultData(7) = "&H" & Mv.Year
        ResultData(8) = "&H" & Mv.Month
        ResultData(9) = "&H" & Mv.Day
        ResultData(10) = "&H" & Mv.Hour
        ResultData(11) = "&H" & Mv.Minute
        ResultData(12) = "&H" & Mv.Second
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(14)
        ResultData(13) = CRC2
        ResultData(14) = CRC1
        Return ResultData
    End Function
    '置出线变比
    Public Function SetOutBB(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Same layout as SetOutI, but written from register 72 with the Mv.OutIbb entries;
        ' ReadOutBB reads this block back unscaled.
        Dim ResultData = New Byte(102) {}
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 72
        ResultData(4) = 0
        ResultData(5) = 48
        ResultData(6) = &H60
        For i As Integer = 0 To 47
            ' Example: OutIbb "1000" gives 1000 \ 256 = 3 and 1000 Mod 256 = 232.
            ResultData(7 + 2 * i) = Val(Mv.OutIbb(i)) \ 256
            ResultData(8 + 2 * i) = Val(Mv.OutIbb(i)) Mod 256
        Next
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(104)
        ResultData(103) = CRC2
        ResultData(104) = CRC1
        Return ResultData
    End Function
    '写进线电压量程电流量程
    Public Function SetInU0(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Writes registers 0 and 1, the pair ReadInU0 and the search read return first. Bytes 7–8
        ' carry U0 and bytes 9–10 carry I0, each high byte first.
        Dim ResultData = New Byte(10) {}
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Dim Str As String = ""
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 0
        ResultData(4) = 0
        ResultData(5) = 2
        ResultData(6) = 4
        ' A fresh ModuleValue has U0 = 250 and I0 = 5, so it sends 0, 250 and then 0, 5.
        ResultData(7) = Val(Mv.U0) \ 256
        ResultData(8) = Val(Mv.U0) Mod 256
        ResultData(9) = Val(Mv.I0) \ 256
        ResultData(10) = Val(Mv.I0) Mod 256
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(12)
        ResultData(11) = CRC2
        ResultData(12) = CRC1
        Return ResultData
    End Function
    '写进线电压变比电流变比
    Public Function SetInUbb(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Writes Ubb then Ibb to registers 70 and 71, high byte first. The search reply and
        ' ReadPara's reply return the same pair at Data(143..146) and Data(23..26).
        Dim ResultData = New Byte(10) {}
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Dim Str As String = ""
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 70
        ResultData(4) = 0
        ResultData(5) = 2
        ResultData(6) = 4
        ResultData(7) = Val(Mv.Ubb) \ 256
        ResultData(8) = Val(Mv.Ubb) Mod 256
        ResultData(9) = Val(Mv.Ibb) \ 256
        ResultData(10) = Val(Mv.Ibb) Mod 256
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(12)
        ResultData(11) = CRC2
        ResultData(12) = CRC1
        Return ResultData
    End Function
    '置脉冲
    Public Function SetMC(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' One register at 60 holding Mv.MCtypeIndex, high byte first. ReadPara's decoding keeps
        ' only its low byte, while ReadMC's keeps both.
        Dim ResultData = New Byte(8) {}
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Dim Str As String = ""
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 60
        ResultData(4) = 0
        ResultData(5) = 1
        ResultData(6) = 2
        ResultData(7) = Val(Mv.MCtypeIndex) \ 256
        ResultData(8) = Val(Mv.MCtypeIndex) Mod 256
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(10)
        ResultData(9) = CRC2
        ResultData(10) = CRC1
        Return ResultData
    End Function
    '置零点屏蔽值
    Public Function SetZero(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' One register at 54 holding Mv.Zero; ReadZero reads it back as high * 256 + low.
        Dim ResultData = New Byte(8) {}
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Dim Str As String = ""
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 54
        ResultData(4) = 0
        ResultData(5) = 1
        ResultData(6) = 2
        ResultData(7) = Val(Mv.Zero) \ 256
        ResultData(8) = Val(Mv.Zero) Mod 256
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(10)
        ResultData(9) = CRC2
        ResultData(10) = CRC1
        Return ResultData
    End Function
    '写全部校表数据自动计算
    Public Function SetDataAllPB(ByVal Addr As Integer, ByVal Mv As Single) As Byte()
        ' Writes the 49 registers from 130 to 178 in one frame: 7 header bytes plus 98 data bytes
        ' (&H62), with the CRC at 105 and 106.
        Dim ResultData = New Byte(104) {}
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Dim Str As String = ""
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 130
        ResultData(4) = 0
        ResultData(5) = 49
        ResultData(6) = &H62
        ' Every register gets the same value, Mv scaled by 100: Mv = 1.5 gives 150, sent as 0 and
        ' 150. DealData divides the read-back by 100 to recover 1.5. Mv * 100 has to stay within
        ' 0..65535 for the high byte to fit.
        For i As Integer = 0 To 48
            ResultData(7 + i * 2) = (Mv * 100) \ 256
            ResultData(8 + i * 2) = (Mv * 100) Mod 256
        Next
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(106)
        ResultData(105) = CRC2
        ResultData(106) = CRC1
        Return ResultData
    End Function
    '写部分校表数据自动计算
    Public Function SetDataPB(ByVal Addr As Integer, ByVal TmpStart As Integer, ByVal Mv As Single) As Byte()
        ' Writes one register at address TmpStart, placed in the low address byte only, so
        ' TmpStart must be 0..255. DealData reports the echo of any start from 130 to 178 as
        ' SetPB.
        Dim ResultData = New Byte(8) {}
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Dim Str As String = ""
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = TmpStart
        ResultData(4) = 0
        ResultData(5) = 1
        ResultData(6) = 2
        ' Same scaling as SetDataAllPB: Mv = 2.5 gives 250, sent as 0 and 250.
        ResultData(7) = (Mv * 100) \ 256
        ResultData(8) = (Mv * 100) Mod 256
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(10)
        ResultData(9) = CRC2
        ResultData(10) = CRC1
        Return ResultData
    End Function
    '置出线电压量程
    Public Function SetOutU(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Writes 14 registers from 210 as 28 packed bytes at 7–34. Any exception is caught and the
        ' function ends without reaching Return, so it gives Nothing.
        Dim ResultData = New Byte(34) {}
        Dim Str As String = ""
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        Try
            ResultData(0) = Addr
            ResultData(1) = &H10
            ResultData(2) = 0
            ResultData(3) = 210
            ResultData(4) = 0
            ResultData(5) = 14
            ResultData(6) = 28
            ' Output byte i packs three codes: OutU(3i+2), OutU(3i+1) and OutU(3i), each
            ' contributing the last two characters of LocalData.ZHuanHuan's text, behind a leading
            ' "00". The eight characters are split into two halves of four, each turned into a hex
            ' digit by BCDToHex, so OutU(3i) lands in the lowest two bits. 28 bytes × 3 covers
            ' OutU(0) to OutU(83).
            For i As Integer = 0 To 27
                Str = "00"
                ' Step -1 walks j from 3i+2 down to 3i, so the highest-indexed code of each triple
                ' goes in first, just after the "00" prefix.
                For j As Integer = 2 + 3 * i To 0 + 3 * i Step -1
                    Str = Str & Right(LocalData.ZHuanHuan(Mv.OutU(j)), 2)
                Next
                ResultData(7 + i) = "&H" & LocalData.BCDToHex(Left(Str, 4)) & LocalData.BCDToHex(Right(Str, 4))
            Next
            Dim CRC = LocalData.CRC(ResultData)
            CRCString = Right("0000" & Hex(CRC), 4)
            CRC1 = Val("&H" & CRCString.Substring(0, 2))
            CRC2 = Val("&H" & CRCString.Substring(2, 2))
            ReDim Preserve ResultData(36)
            ResultData(35) = CRC2
            ResultData(36) = CRC1
            Return ResultData
        Catch ex As Exception

        End Try
    End Function
    '召唤实时数据
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        ' Reads eight registers from 200, holding four 32-bit values. DealData decodes the 21-byte
        ' reply as ReadData, giving voltage, current, power and energy.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 200
        ResultData(4) = 0
        ResultData(5) = 8
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读取参数
    Public Function ReadPara(ByVal Addr As Integer)
        ' Reads the twelve registers from 60 to 71. The 29-byte reply carries the pulse setting,
        ' address, four port settings and the ratios at 70–71.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 60
        ResultData(4) = 0
        ResultData(5) = 12
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '设置参数
    Public Function SetPara(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        ' Writes nine registers from 61 as 18 bytes at 7–24. The address fills bytes 7–8. Each
        ' port i then takes four bytes at 9+4i to 12+4i, the first of which stays 0.
        Dim ResultData = New Byte(24) {}
        Dim Str1 As String = ""
        Dim Str2 As String = ""
        Dim CRCString As String
        Dim CRC1 As Byte
        Dim CRC2 As Byte
        ResultData(0) = Addr
        ResultData(1) = &H10
        ResultData(2) = 0
        ResultData(3) = 61
        ResultData(4) = 0
        ResultData(5) = 9
        ResultData(6) = 18
        ResultData(7) = Val(MV.Addr) \ 256
        ResultData(8) = Val(MV.Addr) Mod 256
        For i As Integer = 0 To 3
            ' The baud index is sent offset by 2; DealData subtracts 2 when decoding ReadPara's
            ' reply.
            ResultData(10 + 4 * i) = MV.BtlIndex(i) + 2
            ' Str1 is not reset per port, so a VerfyIndex outside 0–2 keeps the previous port's
            ' text.
            Select Case MV.VerfyIndex(i)
                Case 0
                    Str1 = "n,8,1"
                Case 1
                    Str1 = "o,8,1"
                Case 2
                    Str1 = "e,8,1"
            End Select
            ' Mid(Str1, 3, 1) is the data-bit character "8", which becomes the byte 8 on
            ' assignment.
            ResultData(11 + 4 * i) = Mid(Str1, 3, 1)
            Str2 = ""
            ' The parity letter picks the code: n → &H10, o → &H20, e → &H40. DealData maps these
            ' three codes back to VerfyIndex 0, 1 and 2.
            If Left(Str1, 1) = "n" Then
                Str2 = "10"
            ElseIf Left(Str1, 1) = "o" Then
                Str2 = "20"
            ElseIf Left(Str1, 1) = "e" Then
                Str2 = "40"
            End If
            ResultData(12 + 4 * i) = "&H" & Str2
        Next
        Dim CRC = LocalData.CRC(ResultData)
        CRCString = Right("0000" & Hex(CRC), 4)
        CRC1 = Val("&H" & CRCString.Substring(0, 2))
        CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(26)
        ResultData(25) = CRC2
        ResultData(26) = CRC1
        Return ResultData
    End Function
    '清电能
    Public Function ClearElec(ByVal Addr As Integer) As Byte()
        ' Function code 117 with register 1, count 2, byte count 4 and four fixed data bytes.
        ' DealData treats any checked reply with function 117 as ClearElec.
        Dim ResultData = New Byte(10) {}
        ResultData(0) = Addr
        ResultData(1) = 117
        ResultData(2) = 0
        ResultData(3) = 1
        ResultData(4) = 0
        ResultData(5) = 2
        ResultData(6) = 4
        ResultData(7) = 99
        ResultData(8) = 53
        ResultData(9) = 33
        ResultData(10) = 255
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(12)
        ResultData(11) = CRC2
        ResultData(12) = CRC1
        Return ResultData
    End Function
    ''' <summary>
    ''' Overload with a caller-chosen function code: start register 0, with SwitchNumber big-endian
    ''' as the quantity. LocalData.AddCrc appends the CRC in place of the inline steps the other
    ''' builders use. DealReadSwitch unpacks a reply with function code 1.
    ''' </summary>
    Public Function ReadSwitchState(ByVal Addr As Integer, ByVal GNM As Integer, ByVal SwitchNumber As Integer) As Byte()
        Dim Data As [Byte]() = New [Byte](5) {}
        Data(0) = Addr
        Data(1) = GNM
        Data(2) = 0
        Data(3) = 0
        Data(4) = SwitchNumber \ 256
        Data(5) = SwitchNumber Mod 256
        Return LocalData.AddCrc(Data)
    End Function
    '读取开关状态
    Public Function ReadSwitchState(ByVal Addr As Integer) As Byte()
        ' One-register read at 209. When CommandName is the relay-state name, DealData stores the
        ' low data byte in SwitchState.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 209
        ResultData(4) = 0
        ResultData(5) = 1
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '设置继电器状态
    Public Function SetSwitchState(ByVal Addr As Integer, ByVal Index As Integer, ByVal IsOn As Boolean) As Byte()
        ' Function 5 writes one coil at address Index, with bytes 4–5 set to &HFF00 for on and
        ' &H0000 for off. DealData recognizes the echoed reply by function code 5 alone.
        Dim Data As [Byte]() = New [Byte](5) {}
        Data(0) = Addr
        Data(1) = &H5
        Data(2) = Index \ 256
        Data(3) = Index Mod 256
        If IsOn Then
            Data(4) = &HFF
        Else
            Data(4) = &H0
        End If
        Data(5) = &H0
        Return LocalData.AddCrc(Data)
    End Function
    '读取开关模块通讯状态
    Public Function ReadState_ZT(ByVal Addr As Integer) As Byte()
        ' One register at 216. DealData tests the lowest two bits of the low data byte, where 0
        ' marks 成功 for each of the two reported states.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 216
        ResultData(4) = 0
        ResultData(5) = 1
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读状态
    Public Function ReadState(ByVal Addr As Integer) As Byte()
        ' Reads 13 registers from 208. DealData expands the 31-byte reply into the State flags.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 208
        ResultData(4) = 0
        ResultData(5) = 13
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读取冷数据
    Public Function ReadColdData1(ByVal Addr As Integer, ByVal count As Integer) As Byte()
        ' Function &H13, with count sent as a 16-bit value, followed by three zero bytes and &HAC.
        Dim ResultData = New Byte(7) {}
        ResultData(0) = Addr
        ResultData(1) = &H13
        ' Hex then padding splits count into high and low bytes: 300 is "12C", padded to "012C",
        ' giving &H01 and &H2C.
        Dim temp As String = Right("0000" & Hex(count), 4)
        ResultData(2) = "&H" & Left(temp, 2)
        ResultData(3) = "&H" & Right(temp, 2)
        ResultData(4) = 0
        ResultData(5) = 0
        ResultData(6) = 0
        ResultData(7) = &HAC
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(9)
        ResultData(8) = CRC2
        ResultData(9) = CRC1
        Return ResultData
    End Function
    '读取冷启动每小时数据
    Public Function ReadColdData2(ByVal Addr As Integer, ByVal Year As Integer, ByVal Month As Integer, ByVal day As Integer, ByVal hour As Integer) As Byte()
        ' Function &H12 with year, month, day and hour. DealData decodes the reply in case 18,
        ' with the same layout as the &H13 reply.
        Dim ResultData = New Byte(9) {}
        ResultData(0) = Addr
        ResultData(1) = &H12
        ' The decimal text of each number is read as hex: hour 15 becomes &H15 = 21. Each argument
        ' must be 0..99 to fit a byte.
        ResultData(2) = "&H" & Year.ToString.Trim
        ResultData(3) = "&H" & Month.ToString.Trim
        ResultData(4) = "&H" & day.ToString.Trim
        ResultData(5) = "&H" & hour.ToString.Trim
        ResultData(6) = 0
        ResultData(7) = 0
        ResultData(8) = 0
        ResultData(9) = &HAC
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(11)
        ResultData(10) = CRC2
        ResultData(11) = CRC1
        Return ResultData
    End Function
    '读取出线电能
    Public Function ReadOutData(ByVal Addr As Integer, ByVal Tempstr As String, ByVal Num As Integer) As Byte()
        ' Generic read. Tempstr is a four-hex-digit start register split into high and low bytes;
        ' Num is the count, in the low byte only (0..255). DealData tells the reply by its length:
        ' 48 registers give 101 bytes, 96 give 197, 56 give 117 and 28 give 61.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = "&H" & Left(Tempstr, 2)
        ResultData(3) = "&H" & Right(Tempstr, 2)
        ResultData(4) = 0
        ResultData(5) = Num
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '读取相量
    Public Function ReadXLData(ByVal Addr As Integer) As Byte()
        ' Reads 100 registers from &H01F4 = 500. The 205-byte reply fills XLData.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 1
        ResultData(3) = 244
        ResultData(4) = 0
        ResultData(5) = 100
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '校表
    Public Function ReadPBData(ByVal Addr As Integer) As Byte()
        ' Reads the 49 registers from 130 that SetDataAllPB writes. The 103-byte reply becomes
        ' PBData.
        Dim ResultData = New Byte(5) {}
        ResultData(0) = Addr
        ResultData(1) = &H3
        ResultData(2) = 0
        ResultData(3) = 130
        ResultData(4) = 0
        ResultData(5) = 49
        Dim CRC = LocalData.CRC(ResultData)
        Dim CRCString = Right("0000" & Hex(CRC), 4)
        Dim CRC1 = Val("&H" & CRCString.Substring(0, 2))
        Dim CRC2 = Val("&H" & CRCString.Substring(2, 2))
        ReDim Preserve ResultData(7)
        ResultData(6) = CRC2
        ResultData(7) = CRC1
        Return ResultData
    End Function
    '处理返回的数据
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        ''' <summary>
        ''' Defaults that SetInU0 and SetInUbb send when given a freshly created object.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String
        Public ModType As String = "" '模块类型
        Public DataType As CommandType
        ''' <summary>
        ''' Values are "value,unit,time" strings keyed by a label. DealData replaces this dictionary
        ''' with its own for cold-data and sampling replies.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        Public ValueElecHsh As New Dictionary(Of String, String)
        Public BtlIndex(3) As Integer
        Public VerfyIndex(3) As Integer
        Public UpdateDataTime As Integer
        ''' <summary>
        ''' 84 slots each. OutI and OutIbb use entries 0–47, OutU uses all 84 (three codes per
        ''' packed byte), and OutData uses 48 or 28 depending on the reply.
        ''' </summary>
        Public OutI(83) As String
        Public OutIbb(83) As String
        Public OutU(83) As String
        Public Dnarr As ArrayList = New ArrayList
        Public SwitchArr(4) As String
        Public MCtypeIndex As Integer
        Public ArrSwitchState As Byte()
        Public SwitchState As Integer
        ''' <summary>
        ''' 175 flags; the 31-byte state reply fills State(0) to State(136).
        ''' </summary>
        Public State(174) As Boolean
        Public State_DL(0) As Boolean
        Public OutData(83) As String
        ''' <summary>
        ''' 49 calibration values, one per register from 130 to 178, already divided by 100.
        ''' </summary>
        Public PBData(48) As String
        ''' <summary>
        ''' Filled from the 205-byte reply. Entry 0 is the current from Data(3..6) and entry 1 the
        ''' apparent power from Data(7..10). Entries 2–49 and 50–97 hold the two groups of 48
        ''' two-byte values.
        ''' </summary>
        Public XLData(97) As String
        ''' <summary>
        ''' Four flags; IsCbb(0) is the lowest bit of register 120.
        ''' </summary>
        Public IsCbb(3) As Boolean
        Public Version As String '版本
        Public Year As String
        Public Month As String
        Public Day As String
        Public Hour As String
        Public Minute As String
        Public Second As String
        Public State_ZT1 As String
        Public State_ZT2 As String
        Public Zero As Integer
    End Class
    ''' <summary>
    ''' Decodes one reply frame into a new ModuleValue. It returns Nothing when JudgeCheck rejects
    ''' the frame or the function code is not handled.
    ''' </summary>
    Public Function DealData(ByVal Data As [Byte](), ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim Mv As New ModuleValue
        Dim ValueHsh As New Dictionary(Of String, String) '采样
        Dim ValueElecHsh As New Dictionary(Of String, String) '电能
        Dim tmp As Double = 1
        Dim tmpU As Double = 0
        Dim tmpI As Double = 0
        Dim tmpP As Double = 0
        Dim str As String = ""
        Dim str1 As String = ""
        Dim Dnarr As ArrayList = New ArrayList
        Dim Tempstr As String = ""

        ''防止数据溢出的
        tmp = 1
        tmpU = 0
        tmpI = 0
        tmpP = 0
        ' Data(1), the function code, selects the decoder.
        If LocalData.JudgeCheck(Data) Then
            Select Case Data(1)
                Case 1
                    ' Read-coils reply: DealReadSwitch turns the first data byte into two bit
                    ' values.
                    Mv.DataType = CommandType.ReadSwitchStateOUT
                    Mv.ArrSwitchState = DealReadSwitch(Data, 1)
                    Return Mv

                Case 5
                    Mv.DataType = CommandType.SetSwitchStateOut
                    Return Mv
                Case 19
                    Mv.DataType = CommandType.ReadColdData1
                    ' GatherTime is the local time of decoding, appended to every value as the
                    ' third comma field.
                    Mv.GatherTime = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
                    ' Record time: bytes 4–7 are printed as two hex digits each, so a byte &H15
                    ' reads as "15". The string ends with two commas and GatherTime, matching the
                    ' value,unit,time layout with an empty unit.
                    str = Right("00" & Hex(Data(4)), 2) & "年" & Right("00" & Hex(Data(5)), 2) & "月"
                    str = str & Right("00" & Hex(Data(6)), 2) & "日" & Right("00" & Hex(Data(7)), 2) & "时"
                    str = str & ",," & Mv.GatherTime
                    ValueHsh.Add("时间", str)
                    ' Incoming total energy: Data(8..11) big-endian 32-bit in hundredths, so 0, 0,
                    ' &H30, &H39 gives 12345 and "123.45".
                    Tempstr = Format(tmp * (tmp * Data(8) * (2 ^ 24) + tmp * Data(9) * (2 ^ 16) + tmp * Data(10) * (2 ^ 8) + Data(11)) / 100, "#0.00")
                    str = Tempstr & ",kWh," & Mv.GatherTime
                    ValueHsh.Add("进线总有功电能", str)
                    ' 48 outgoing energies follow, four bytes each at 12+4i and ending at
                    ' Data(203); the key numbers count from 1.
                    For i As Integer = 0 To 47
                        Tempstr = Format(tmp * (tmp * Data(12 + 4 * i) * (2 ^ 24) + tmp * Data(13 + 4 * i) * (2 ^ 16) + tmp * Data(14 + 4 * i) * (2 ^ 8) + Data(15 + 4 * i)) / 100, "#0.00")
                        str = Tempstr & ",kWh," & Mv.GatherTime
                        ValueHsh.Add("出线第" & i + 1 & "路有功电能", str)
                    Next
                    Mv.ValueHsh = ValueHsh
                    Return Mv

                ' Same layout as case 19, tagged ReadColdData2.
                Case 18
                    Mv.DataType = CommandType.ReadColdData2
                    Mv.GatherTime = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
                    str = Right("00" & Hex(Data(4)), 2) & "年" & Right("00" & Hex(Data(5)), 2) & "月"
                    str = str & Right("00" & Hex(Data(6)), 2) & "日" & Right("00" & Hex(Data(7)), 2) & "时"
                    str = str & ",," & Mv.GatherTime
                    ValueHsh.Add("时间", str)
                    Tempstr = Format(tmp * (tmp * Data(8) * (2 ^ 24) + tmp * Data(9) * (2 ^ 16) + tmp * Data(10) * (2 ^ 8) + Data(11)) / 100, "#0.00")
                    str = Tempstr & ",kWh," & Mv.GatherTime
                    ValueHsh.Add("进线总有功电能", str)
                    For i As Integer = 0 To 47
                        Tempstr = Format(tmp * (tmp * Data(12 + 4 * i) * (2 ^ 24) + tmp * Data(13 + 4 * i) * (2 ^ 16) + tmp * Data(14 + 4 * i) * (2 ^ 8) + Data(15 + 4 * i)) / 100, "#0.00")
                        str = Tempstr & ",kWh," & Mv.GatherTime
                        ValueHsh.Add("出线第" & i + 1 & "路有功电能", str)
                    Next
                    Mv.ValueHsh = ValueHsh
                    Return Mv
                Case 3
                    ' For function 3 the length selects the request: 7 bytes for one register, 9
                    ' for two, 11 for three, and so on.
                    If Data.Length = 7 Then
                        ' In one-register replies, Data(3) and Data(4) are the register's high and
                        ' low bytes. Which meaning applies comes only from LocalData.CommandName,
                        ' which this branch does not clear.
                        If LocalData.CommandName = "读乘电流变比" Then
                            Mv.DataType = CommandType.ReadCBB
                            str = Right("00" & Hex(Data(4)), 2)
                            str1 = LocalData.ZHuanHuan(Right(str, 1))
                            For i As Integer = 0 To 3
                                ' Character 4 - i of the low hex digit's text is compared with 1
                                ' to set flag i, mirroring the order SetCBB packs.
                                If Mid(str1, 4 - i, 1) = 1 Then
                                    Mv.IsCbb(i) = True
                                Else
                                    Mv.IsCbb(i) = False
                                End If
                            Next
                        End If
                        If LocalData.CommandName = "读零点屏蔽值" Then
                            Mv.DataType = CommandType.ReadZero
                            ' Rebuilt as high * 256 + low: bytes 1 and 44 give 300.
                            Mv.Zero = (tmp * Data(3) * 256) + Data(4)
                        End If
                        If LocalData.CommandName = "读继电器状态" Then
                            Mv.DataType = CommandType.ReadSwitchStateOUT
                            Mv.SwitchState = Data(4)
                        End If
                        If LocalData.CommandName = "读脉冲" Then
                            Mv.DataType = CommandType.ReadMC
                            Mv.MCtypeIndex = (tmp * Data(3) * 256) + Data(4)
                        End If
                        If LocalData.CommandName = "读取开关模块通讯状态" Then
                            Mv.DataType = CommandType.ReadState_ZT
                            ' Only the low hex digit of Data(4) is used. Character 4 goes to
                            ' State_ZT1 and character 3 to State_ZT2, with "0" meaning 成功.
                            str = Right("00" & Hex(Data(4)), 2)
                            str1 = LocalData.ZHuanHuan(Right(str, 1))
                            If Mid(str1, 4, 1) = "0" Then
                                Mv.State_ZT1 = "成功"
                            Else
                                Mv.State_ZT1 = "失败"
                            End If
                            If Mid(str1, 3, 1) = "0" Then
                                Mv.State_ZT2 = "成功"
                            Else
                                Mv.State_ZT2 = "失败"
                            End If
                        End If
                    ElseIf Data.Length = 9 Then
                        If LocalData.CommandName = "读进线电压量程电流量程" Then
                            Mv.DataType = CommandType.ReadInU0
                            ' Raw values are in tenths and stored in Integer fields, so the
                            ' quotient is rounded on assignment. 2500 becomes 250, while 2205
                            ' (220.5) rounds to the even 220.
                            Mv.U0 = ((tmp * Data(3) * 256) + Data(4)) / 10
                            Mv.I0 = ((tmp * Data(5) * 256) + Data(6)) / 10
                        End If
                        If LocalData.CommandName = "读进线电压变比电流变比" Then
                            Mv.DataType = CommandType.ReadInUbb
                            Mv.Ubb = ((tmp * Data(3) * 256) + Data(4))
                            Mv.Ibb = ((tmp * Data(5) * 256) + Data(6))
                        End If
                    ElseIf Data.Length = 11 Then
                        ' Three-register clock reply: Data(3..8) become two-hex-digit strings, the
                        ' inverse of the "&H" conversion in SetTime. Clearing CommandName keeps a
                        ' later 11-byte reply from being read as the clock.
                        If LocalData.CommandName = "读时钟" Then
                            LocalData.CommandName = ""
                            Mv.Year = Right("00" & Hex(Data(3)), 2)
                            Mv.Month = Right("00" & Hex(Data(4)), 2)
                            Mv.Day = Right("00" & Hex(Data(5)), 2)
                            Mv.Hour = Right("00" & Hex(Data(6)), 2)
                            Mv.Minute = Right("00" & Hex(Data(7)), 2)
                            Mv.Second = Right("00" & Hex(Data(8)), 2)
                            Mv.DataType = CommandType.ReadTime
                        End If
                    ElseIf Data.Length = 227 Then
                        ' 227 bytes is the 111-register search reply from register 0, so Data(3 +
                        ' 2r) holds register r. The address comes from register 61 (Data(125)),
                        ' the ratios from 70–71 and the clock from 50–52.
                        Mv.DataType = CommandType.SearchData
                        Mv.Addr = (tmp * Data(125) * 256) + Data(126)
                        Mv.U0 = ((tmp * Data(3) * 256) + Data(4)) / 10
                        Mv.I0 = ((tmp * Data(5) * 256) + Data(6)) / 10
                        Mv.Ubb = ((tmp * Data(143) * 256) + Data(144))
                        Mv.Ibb = ((tmp * Data(145) * 256) + Data(146))
                        ' Btl and ModSetting come from LocalData's current port settings, not from
                        ' the reply.
                        Mv.Btl = CStr(LocalData.P_BTL)
                        Mv.ModSetting = LocalData.ComSettings
                        ' Version from register 53: bytes &H01 and &H23 give "0123", shown as
                        ' "V01.23".
                        str = Right("00" & Hex(Data(109)), 2) & Right("00" & Hex(Data(110)), 2)
                        Mv.Version = "V" & Left(str, 2) & "." & Right(str, 2)
                        ' Under the outgoing-current name, the same frame also fills OutI from
                        ' registers 2–49 in tenths and is retagged ReadOutI. Under the clock name
                        ' it fills the time fields, but DataType stays SearchData.
                        If LocalData.CommandName = "读出线电流量程" Then
                            LocalData.CommandName = ""
                            Mv.DataType = CommandType.ReadOutI
                            For i As Integer = 0 To 47
                                Mv.OutI(i) = ((tmp * Data(7 + 2 * i) * 256) + Data(8 + 2 * i)) / 10
                            Next
                        End If
                        If LocalData.CommandName = "读时钟" Then
                            LocalData.CommandName = ""
                            Mv.Year = Right("00" & Hex(Data(103)), 2)
                            Mv.Month = Right("00" & Hex(Data(104)), 2)
                            Mv.Day = Right("00" & Hex(Data(105)), 2)
                            Mv.Hour = Right("00" & Hex(Data(106)), 2)
                            Mv.Minute = Right("00" & Hex(Data(107)), 2)
                            Mv.Second = Right("00" & Hex(Data(108)), 2)

                        End If
                    ElseIf Data.Length = 103 Then '校表数据
                        ' 49 registers from 130, each divided by 100: bytes 0 and 150 give 1.5.
                        Mv.DataType = CommandType.ReadPB
                        For i As Integer = 0 To 48
                            Mv.PBData(i) = (Data(3 + 2 * i) * 256 + Data(4 + 2 * i)) / 100
                        Next
                    ElseIf Data.Length = 101 Then
                        ' 48-register replies all have length 101, so CommandName decides both
                        ' DataType and the scaling below. For the ratio read, only OutIbb is
                        ' filled and OutData stays empty.
                        Select Case LocalData.CommandName
                            Case "读出线电流"
                                Mv.DataType = CommandType.ReadOutDataI
                            Case "读出线视在"
                                Mv.DataType = CommandType.ReadOutDataS
                            Case "读出线功率"
                                Mv.DataType = CommandType.ReadOutDataP
                            Case "读出线无功"
                                Mv.DataType = CommandType.ReadOutDataQ
                            Case "读出线功率因数"
                                Mv.DataType = CommandType.ReadOutDataPF
                            Case "读出线变比"
                                Mv.DataType = CommandType.ReadOutBB
                                For i As Integer = 0 To 47
                                    Mv.OutIbb(i) = (tmp * Data(3 + 2 * i) * 256) + Data(4 + 2 * i)
                                Next
                        End Select
                        ' Current and apparent values are unsigned hundredths: bytes 1 and 244
                        ' give 500 / 100 = "5.000". Active and reactive values go through
                        ' LocalData.BMData before dividing by 100, and power factor before
                        ' dividing by 10000.
                        For i As Integer = 0 To 47
                            If LocalData.CommandName = "读出线电流" Or LocalData.CommandName = "读出线视在" Then
                                Mv.OutData(i) = Format((tmp * ((tmp * Data(3 + 2 * i) * 256) + Data(4 + 2 * i)) / 100), "#0.000")
                            ElseIf LocalData.CommandName = "读出线功率" Or LocalData.CommandName = "读出线无功" Then
                                Mv.OutData(i) = Format(LocalData.BMData(tmp * Data(3 + 2 * i), Data(4 + 2 * i)) / 100, "#0.000")
                            ElseIf LocalData.CommandName = "读出线功率因数" Then
                                Mv.OutData(i) = Format(LocalData.BMData(tmp * Data(3 + 2 * i), Data(4 + 2 * i)) / 10000, "#0.000")
                            End If
                        Next
                        ' With CommandName cleared, a later 101-byte reply gets no
                        ' command-specific decoding until the caller sets the name again.
                        LocalData.CommandName = ""
                    ElseIf Data.Length = 33 Then
                        Mv.DataType = CommandType.ReadOutU
                        For j As Integer = 0 To 27
                            Tempstr = Right("00" & Hex(Data(3 + j)), 2)
                            Tempstr = LocalData.ZHuanHuan(Left(Tempstr, 1)) & LocalData.ZHuanHuan(Right(Tempstr, 1))
                            str1 = "00" & Mid(Tempstr, 7, 2)
                            str1 = LocalData.BCDToHex(str1)
                            Mv.OutU(3 * j) = Val("&H" & str1)
                            str1 = "00" & Mid(Tempstr, 5, 2)
                            str1 = LocalData.BCDToHex(str1)
                            Mv.OutU(3 * j + 1) = Val("&H" & str1)
                            str1 = "00" & Mid(Tempstr, 3, 2)
                            str1 = LocalData.BCDToHex(str1)
                            Mv.OutU(3 * j + 2) = Val("&H" & str1)
                        Next
                    ElseIf Data.Length = 197 Then '电能
                        ' 96-register replies hold 48 four-byte values; DataType is set only for
                        ' the two energy command names.
                        Select Case LocalData.CommandName
                            Case "读出线电能"
                                Mv.DataType = CommandType.ReadOutDataYG
                            Case "读出线无功电能"
                                Mv.DataType = CommandType.ReadOutDataWG
                        End Select
                        For i As Integer = 0 To 47
                            If LocalData.CommandName = "读出线总有功" Or LocalData.CommandName = "读出线总无功" Then
                                Mv.OutData(i) = Format(LocalData.BMData4(tmp * Data(3 + 4 * i), tmp * Data(4 + 4 * i), tmp * Data(5 + 4 * i), Data(6 + 4 * i)) / 100, "#0.0000")
                            Else
                                ' Unsigned big-endian 32-bit in hundredths, printed with four
                                ' decimals: 0, 1, &H86, &HA0 gives 100000 and "1000.0000".
                                Mv.OutData(i) = Format(((tmp * Data(3 + 4 * i) * (2 ^ 24)) + (Data(4 + 4 * i) * (2 ^ 16)) + (Data(5 + 4 * i) * (2 ^ 8)) + (Data(6 + 4 * i))) / 100, "#0.0000")
                            End If
                        Next
                        LocalData.CommandName = ""
                    ElseIf Data.Length = 117 Then '总量
                        ' 56-register replies hold 28 four-byte totals. The total active and
                        ' reactive names go through BMData4; the other names are read unsigned.
                        Select Case LocalData.CommandName
                            Case "读出线总有功"
                                Mv.DataType = CommandType.ReadOutDataZP
                            Case "读出线总无功"
                                Mv.DataType = CommandType.ReadOutDataZQ
                            Case "读出线总视在"
                                Mv.DataType = CommandType.ReadOutDataZS
                            Case "读出线总有功电能"
                                Mv.DataType = CommandType.ReadOutDataZYG
                            Case "读出线总无功电能"
                                Mv.DataType = CommandType.ReadOutDataZWG
                        End Select
                        For i As Integer = 0 To 27
                            If LocalData.CommandName = "读出线总有功" Or LocalData.CommandName = "读出线总无功" Then
                                Mv.OutData(i) = Format(LocalData.BMData4(tmp * Data(3 + 4 * i), tmp * Data(4 + 4 * i), tmp * Data(5 + 4 * i), Data(6 + 4 * i)) / 100, "#0.0000")
                            Else
                                Mv.OutData(i) = Format(((tmp * Data(3 + 4 * i) * (2 ^ 24)) + (Data(4 + 4 * i) * (2 ^ 16)) + (Data(5 + 4 * i) * (2 ^ 8)) + (Data(6 + 4 * i))) / 100, "#0.0000")
                            End If
                        Next
                        LocalData.CommandName = ""
                    ElseIf Data.Length = 61 Then '出线总功率因数
                        ' 28 registers, each a power factor passed through BMData and divided by
                        ' 10000.
                        Mv.DataType = CommandType.ReadOutDataZPF
                        For i As Integer = 0 To 27
                            Mv.OutData(i) = Format(LocalData.BMData(tmp * Data(3 + 2 * i), tmp * Data(4 + 2 * i)) / 10000, "#0.0000")
                        Next
                        LocalData.CommandName = ""
                    ElseIf Data.Length = 31 Then
                        Mv.DataType = CommandType.ReadState
                        ' State(0) and State(1) are the lowest two bits of Data(4). The Boolean
                        ' fields take "1" as True and "0" as False.
                        str = Right("00" & Hex(Data(4)), 2)
                        str1 = LocalData.ZHuanHuan(Right(str, 1))
                        Mv.State(0) = Mid(str1, 4, 1)
                        Mv.State(1) = Mid(str1, 3, 1)
                        str = ""
                        str1 = ""
                        ' Data(17) down to Data(7) give 22 hex digits, which ZHuanHuan expands to
                        ' 88 characters. State(i + 2) takes character 88 - i, so State(2) comes
                        ' from the end of the string (Data(7)) and State(85) from the fifth
                        ' character, leaving the first four characters unused.
                        For i As Integer = 17 To 7 Step -1
                            str = str & Right("00" & Hex(Data(i)), 2)
                        Next
                        For i As Integer = 0 To 21
                            str1 = str1 & LocalData.ZHuanHuan(Mid(str, i + 1, 1))
                        Next
                        For i As Integer = 83 To 0 Step -1
                            Mv.State(i + 2) = Mid(str1, 88 - i, 1)
                        Next

                        str = ""
                        str1 = ""
                        ' Hex without padding works here because only the last digit is taken.
                        ' Data(20) gives State(86) and State(87), and Data(22) gives State(88).
                        str = Right(Hex(Data(20)), 1)
                        str1 = LocalData.ZHuanHuan(str)
                        Mv.State(86) = Mid(str1, 4, 1)
                        Mv.State(87) = Mid(str1, 3, 1)
                        str = ""
                        str1 = ""
                        str = Right(Hex(Data(22)), 1)
                        str1 = LocalData.ZHuanHuan(str)
                        Mv.State(88) = Mid(str1, 4, 1)
                        str = ""
                        str1 = ""
                        ' Register pairs are taken in the order Data(27..28), (25..26), (23..24),
                        ' giving 12 hex digits and 48 characters. State(89) is the last character,
                        ' from Data(24), and State(136) the first, from Data(27).
                        str = str & Right("00" & Hex(Data(27)), 2)
                        str = str & Right("00" & Hex(Data(28)), 2)
                        str = str & Right("00" & Hex(Data(25)), 2)
                        str = str & Right("00" & Hex(Data(26)), 2)
                        str = str & Right("00" & Hex(Data(23)), 2)
                        str = str & Right("00" & Hex(Data(24)), 2)
                        For i As Integer = 0 To 11
                            str1 = str1 & LocalData.ZHuanHuan(Mid(str, i + 1, 1))
                        Next
                        For i As Integer = 47 To 0 Step -1
                            Mv.State(i + 89) = Mid(str1, 48 - i, 1)
                        Next
                    ElseIf Data.Length = 29 Then
                        Mv.DataType = CommandType.ReadPara
                        ' MCtypeIndex keeps only the low byte of register 60; the address is
                        ' register 61.
                        Mv.MCtypeIndex = Data(4)
                        Mv.Addr = (tmp * Data(5) * 256) + Data(6)
                        str = ""
                        For i As Integer = 0 To 3
                            ' The baud byte minus 2 maps 0–4 to BtlIndex; any other value leaves
                            ' the entry at 0.
                            Select Case (Data(8 + 4 * i) - 2)
                                Case 0
                                    Mv.BtlIndex(i) = 0
                                Case 1
                                    Mv.BtlIndex(i) = 1
                                Case 2
                                    Mv.BtlIndex(i) = 2
                                Case 3
                                    Mv.BtlIndex(i) = 3
                                Case 4
                                    Mv.BtlIndex(i) = 4
                            End Select
                            ' Codes &H10, &H20 and &H40 become "n,8,1", "o,8,1" and "e,8,1". str
                            ' is not reset per port, so an unknown code repeats the previous
                            ' port's choice, or leaves the first port unmatched.
                            Tempstr = Right("00" & Hex(Data(10 + 4 * i)), 2)
                            If Left(Tempstr, 2) = "10" Then
                                str = "n,8,1"
                            ElseIf Left(Tempstr, 2) = "20" Then
                                str = "o,8,1"
                            ElseIf Left(Tempstr, 2) = "40" Then
                                str = "e,8,1"
                            End If
                            Select Case str
                                Case "n,8,1"
                                    Mv.VerfyIndex(i) = 0
                                Case "o,8,1"
                                    Mv.VerfyIndex(i) = 1
                                Case "e,8,1"
                                    Mv.VerfyIndex(i) = 2
                                Case "n,8,2"
                                    Mv.VerfyIndex(i) = 3
                                Case "o,8,2"
                                    Mv.VerfyIndex(i) = 4
                                Case "e,8,2"
                                    Mv.VerfyIndex(i) = 5
                            End Select
                        Next
                        ' Ratios from registers 70 and 71, at the offsets SetInUbb writes.
                        Mv.Ubb = (tmp * Data(23) * 256) + Data(24)
                        Mv.Ibb = (tmp * Data(25) * 256) + Data(26)
                    ElseIf Data.Length = 21 Then '采样
                        Mv.DataType = CommandType.ReadData
                        Mv.GatherTime = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Voltage is Data(3..6) as 32-bit hundredths: 0, 0, &H56, &H22 gives 22050
                        ' and "220.50". Current is in thousandths, power passes through BMData4
                        ' and is in thousandths, and energy is in hundredths with four decimals.
                        str = Format(tmp * ((tmp * Data(3) * (2 ^ 24)) + (tmp * Data(4) * (2 ^ 16)) + (tmp * Data(5) * (2 ^ 8)) + Data(6)) / 100, "#0.00")
                        str1 = str & ",V," & Mv.GatherTime
                        ValueHsh.Add("进线电压", str1)
                        str = Format(tmp * ((tmp * Data(7) * (2 ^ 24)) + (tmp * Data(8) * (2 ^ 16)) + (tmp * Data(9) * (2 ^ 8)) + Data(10)) / 1000, "#0.000")
                        str1 = str & ",A," & Mv.GatherTime
                        ValueHsh.Add("进线电流", str1)
                        str = Format(LocalData.BMData4(tmp * Data(11), tmp * Data(12), tmp * Data(13), Data(14)) / 1000, "#0.000")
                        str1 = str & ",kW," & Mv.GatherTime
                        ValueHsh.Add("进线功率", str1)
                        str = Format((tmp * ((tmp * Data(15) * (2 ^ 24)) + (tmp * Data(16) * (2 ^ 16)) + (tmp * Data(17) * (2 ^ 8)) + Data(18))) / 100, "#0.0000")
                        ' The energy text also goes into Dnarr and a separate ValueElecHsh, apart
                        ' from the sampled values.
                        Dnarr.Add(str)
                        str1 = str & ",kWh," & Mv.GatherTime
                        ValueElecHsh.Add("进线电能", str1)
                        Mv.ValueHsh = ValueHsh
                        Mv.ValueElecHsh = ValueElecHsh
                        Mv.Dnarr = Dnarr
                    ElseIf Data.Length = 205 Then
                        Mv.DataType = CommandType.ReadXL
                        ' Apparent power and current come from the first two 32-bit values. The 48
                        ' voltages are unsigned hundredths from Data(11..106), and the last 48
                        ' values pass through BMData from Data(107..202).
                        Mv.XLData(1) = Format(LocalData.BMData4(tmp * Data(7), tmp * Data(8), tmp * Data(9), Data(10)) / 1000, "#0.000") 'S进线视在功率
                        Mv.XLData(0) = Format(tmp * ((tmp * Data(3) * (2 ^ 24)) + (tmp * Data(4) * (2 ^ 16)) + (tmp * Data(5) * (2 ^ 8)) + Data(6)) / 1000, "#0.000") 'I进线电流
                        For i As Integer = 2 To 49
                            Mv.XLData(i) = Format(((tmp * Data(11 + (i - 2) * 2) * (2 ^ 8)) + Data(12 + (i - 2) * 2)) / 100, "#0.00") '电压
                        Next
                        For i As Integer = 50 To 97
                            Mv.XLData(i) = Format(LocalData.BMData(tmp * Data(11 + (i - 2) * 2), tmp * Data(12 + (i - 2) * 2)) / 100, "#0.00") 'P
                        Next
                        LocalData.CommandName = ""
                    End If
                    Return Mv
                Case 16
                    ' Write-multiple replies echo the start register. Padding each byte to two hex
                    ' digits gives a four-digit key, such as "0078" for register 120, which is
                    ' matched against the builders' start registers.
                    Dim ss As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                    Select Case ss
                        Case "0000"
                            Mv.DataType = CommandType.SetInU0
                        Case "0002"
                            Mv.DataType = CommandType.SetOutI
                        Case "0048"
                            Mv.DataType = CommandType.SetOutBB
                        Case "00D2"
                            Mv.DataType = CommandType.SetOutU
                        Case "0036"
                            Mv.DataType = CommandType.SetZero
                        Case "003C"
                            Mv.DataType = CommandType.SetMC
                        Case "003D"
                            Mv.DataType = CommandType.SetPara
                        Case "0078"
                            Mv.DataType = CommandType.SetCBB
                        Case "0032"
                            Mv.DataType = CommandType.SetTime
                        Case "0046"
                            Mv.DataType = CommandType.SetInUbb
                    End Select
                    ' Any start register from 130 to 178 (the 49 masking registers) counts as a
                    ' calibration write and overrides the choice above. SetDataAllPB starts at 130,
                    ' and SetDataPB may start anywhere in that range.
                    If Data(2) * 256 + Data(3) >= 130 And Data(2) * 256 + Data(3) <= 178 Then
                        Mv.DataType = CommandType.SetPB
                    End If
                    Return Mv
                Case 117
                    ' Only the function code is checked; the echoed bytes are not read.
                    Mv.DataType = CommandType.ClearElec
                    Return Mv
                Case Else
                ' An unhandled function code gives Nothing, the same result as a rejected frame.
                Return Nothing
            End Select
        Else
            Return Nothing
        End If


    End Function

    ''' <summary>
    ''' Turns the first data byte of a read-coils reply into single bit values, lowest first. gnm 1
    ''' gives 2 entries and gnm 2 gives 4; any other gnm leaves ibit at 0 and returns two zeros.
    ''' </summary>
    Public Function DealReadSwitch(ByVal Data As [Byte](), ByVal gnm As Integer) As [Byte]()
        Dim ibit As Integer
        If gnm = 1 Then
            ibit = 2
        ElseIf gnm = 2 Then
            ibit = 4
        End If
        Dim iLen As Integer = 0
        Dim iLen1 As Integer = 6
        Dim str As String = ""
        Dim str1 As String = ""
        Dim ResultData As Byte() = New [Byte](Math.Max(ibit, 2) - 1) {}
        Dim Len1 As Long = 0
        Len1 = UBound(Data) + 1

        str = Right("0" & Hex(Data(3)), 2)
        ' Both hex digits of Data(3) are expanded, giving one character per bit of the byte.
        str1 = LocalData.ZHuanHuan(Left(str, 1)) & LocalData.ZHuanHuan(Right(str, 1))
        Len1 = Len(str1)
        For i As Integer = 0 To ibit - 1
            ' Character Len1 - i is taken for entry i, so entries count from the end of the
            ' string, and Val turns each character into 0 or 1.
            ResultData(i) = Val(Mid(str1, Len1 - i, 1))

        Next
        Return ResultData

    End Function
End Class
