' Builds Modbus RTU request frames for a switch-input module and parses one reply. Each builder
' fills a byte array with the slave address, function code, register address and count, plus data
' for writes. It passes the array to LocalData.CRC and appends the checksum low byte first. Reads
' use function 3 and writes use function 16. The pulse-interval registers are two wide, starting
' at 100 + Index*2, and the pulse parameter block is 32 registers at 116. Option Strict Off lets
' the string and number results below be assigned straight to Byte elements.
Option Strict Off
Imports System
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class EX8SwitchIn4Driver

    '读开入脉冲间隔时间()序号
    Public Function ReadTimeRate(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        '格式 从机地址 +读保持寄存器(0x03)高字节地址+低字节地址+高字节长度+低字节长度+CRC(低)+CRC(高)
        Dim JiaoYan() As Byte
        Dim strJiaoYanMa As String
        Dim JyH, JyL As Byte
        ReDim JiaoYan(5)
        JiaoYan(0) = Addr
        JiaoYan(1) = 3
        ' The hex text of 100 + Index*2 is cut to its last two digits, so this high byte is always
        ' 0; for Index 0 the text is "64", giving 0 here and &H64 = 100 on the next line.
        JiaoYan(2) = "&H" & Left("00" & Right(Hex(100 + Index * 2), 2), 2)
        JiaoYan(3) = "&H" & Right("00" & Right(Hex(100 + Index * 2), 2), 2)
        JiaoYan(4) = 0
        JiaoYan(5) = 2
        ' The CRC covers only the header bytes. It is padded to four hex digits and split into JyH
        ' and JyL, which are appended low byte first; a value of &H1A gives "001A", JyH 0 and JyL
        ' &H1A.
        Dim o As Long = LocalData.CRC(JiaoYan)
        strJiaoYanMa = Right("0000" & Hex(o), 4)
        JyH = CByte(Val("&H" & strJiaoYanMa.Substring(0, 2)))
        JyL = CByte(Val("&H" & strJiaoYanMa.Substring(2, 2)))
        ReDim Preserve JiaoYan(7)
        JiaoYan(6) = JyL
        JiaoYan(7) = JyH
        Return JiaoYan

    End Function

    '设置开入脉冲间隔时间
    Function SetTimeRate(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer) As Object
        Dim JiaoYan() As Byte
        Dim strJiaoYanMa As String
        Dim JyH, JyL As Byte
        '格式 从机地址 +写单个保持寄存器(0x10)高字节地址+低字节地址+高字节长度+低字节长度+数据字节高字节数据+低字节数据+CRC(低)+CRC(高)
        ReDim JiaoYan(10)
        JiaoYan(0) = Addr
        JiaoYan(1) = 16
        JiaoYan(2) = 0
        ' Assigned straight to a byte, so 100 + Index*2 must stay within 0 to 255.
        JiaoYan(3) = 100 + Index * 2
        JiaoYan(4) = 0
        JiaoYan(5) = 2
        JiaoYan(6) = 4
        ' The decimal digits are read back as hex, packing the value as BCD: hour 12 becomes "12"
        ' and then &H12 = 18. Only the last two digits are kept.
        JiaoYan(7) = Val("&H" & Right("00" & Val(Mv.TimeRateHour), 2))
        JiaoYan(8) = Val("&H" & Right("00" & Val(Mv.TimeRateMinute), 2))
        JiaoYan(9) = 0
        ' The second register's low byte carries TimeRateNum plus one.
        JiaoYan(10) = Mv.TimeRateNum + 1
        Dim o As Long = LocalData.CRC(JiaoYan)
        strJiaoYanMa = Right("0000" & Hex(o), 4)
        JyH = CByte(Val("&H" & strJiaoYanMa.Substring(0, 2)))
        JyL = CByte(Val("&H" & strJiaoYanMa.Substring(2, 2)))
        ReDim Preserve JiaoYan(12)
        JiaoYan(11) = JyL
        JiaoYan(12) = JyH
        Return JiaoYan
    End Function

    '读开入脉冲参数
    Public Function ReadRatePara(ByVal Addr As Integer) As Byte()
        '格式 从机地址 +读保持寄存器(0x03)高字节地址+低字节地址+高字节长度+低字节长度+CRC(低)+CRC(高)
        Dim JiaoYan() As Byte
        Dim strJiaoYanMa As String
        Dim JyH, JyL As Byte
        ReDim JiaoYan(5)
        JiaoYan(0) = Addr
        JiaoYan(1) = 3
        JiaoYan(2) = 0
        JiaoYan(3) = 116
        JiaoYan(4) = 0
        ' These 32 registers from address 116 are the same block that SetRatePara writes.
        JiaoYan(5) = 32
        Dim o As Long = LocalData.CRC(JiaoYan)
        strJiaoYanMa = Right("0000" & Hex(o), 4)
        JyH = CByte(Val("&H" & strJiaoYanMa.Substring(0, 2)))
        JyL = CByte(Val("&H" & strJiaoYanMa.Substring(2, 2)))
        ReDim Preserve JiaoYan(7)
        JiaoYan(6) = JyL
        JiaoYan(7) = JyH
        Return JiaoYan
    End Function


    '设置开入脉冲参数
    Public Function SetRatePara(ByVal Addr As Integer) As Object
        Dim JiaoYan() As Byte
        Dim strJiaoYanMa As String
        Dim JyH, JyL As Byte
        Dim CS As Integer
        Dim cs1 As Long

        '格式 从机地址 +写多个保持寄存器(0x10)内存高字节地址+内存低字节地址+单元(字)数量高字节+单元数量低字节
        '+字节数量+写入值高字节+写入值低字节+···+N字节+值N字节+校验码低位+校验码高位
        ReDim JiaoYan(70)
        JiaoYan(0) = Addr
        JiaoYan(1) = 16
        JiaoYan(2) = 0
        JiaoYan(3) = 116
        JiaoYan(4) = 0
        JiaoYan(5) = 32
        ' A byte count of 64 equals 32 registers of two bytes each; the loop sets every data byte
        ' at indices 7 to 70 to zero.
        JiaoYan(6) = 64
        For CS = 0 To 63
            JiaoYan(7 + CS) = 0


        Next

        cs1 = LocalData.CRC(JiaoYan)
        strJiaoYanMa = Right("0000" & Hex(cs1), 4)
        JyH = CByte(Val("&H" & strJiaoYanMa.Substring(0, 2)))
        JyL = CByte(Val("&H" & strJiaoYanMa.Substring(2, 2)))

        ReDim Preserve JiaoYan(72)
        JiaoYan(71) = JyL
        JiaoYan(72) = JyH
        Return JiaoYan
    End Function

    '处理读开入脉冲接口
    Private Function DealReadSwitch(ByVal Data() As Byte, ByVal gnm As Integer) As Byte()
        Dim K As Integer
        ' gnm selects how many input states to return, 2 or 4; any other value leaves K at 0 and
        ' yields an empty array.
        If gnm = 1 Then
            K = 2
        ElseIf gnm = 2 Then
            K = 4
        End If
        Dim datai, datas As Integer
        Dim jishu, i As Long
        datai = 6
        Dim str88, str8 As String
        str88 = ""
        str8 = ""
        Dim j As Integer
        Dim m((K - 1)) As Byte

        jishu = UBound(Data) + 1
        ' Replies shorter than six bytes give Nothing.
        If jishu < datai Then
            Return Nothing
        End If
        ' Only Data(3) is decoded: its two-digit hex text is split, each digit is passed through
        ' LocalData.ZHuanHuan, and the results are joined.
        str88 = Right("0" + Hex((Data(3))), 2)
        str8 = LocalData.ZHuanHuan(Left(str88, 1)) + LocalData.ZHuanHuan(Right(str88, 1))
        i = Len(str8)
        For j = 0 To K - 1
            ' Characters are taken from the end of str8 backwards, so m(0) holds the value of the
            ' last character.
            m(j) = Val(Mid(str8, (i - j), 1))
        Next
        Return m
    End Function

    '清最大最小
    Public Function ClearMaxOrMin(ByVal Addr As Integer) As Object
        Dim JiaoYan() As Byte
        Dim strJiaoYanMa As String
        Dim JyH, JyL As Byte
        '格式 从机地址 +写单个保持寄存器(0x10)高字节地址+低字节地址+高字节长度+低字节长度+数据字节高字节数据+低字节数据+CRC(低)+CRC(高)
        ReDim JiaoYan(8)
        JiaoYan(0) = Addr
        JiaoYan(1) = 16
        JiaoYan(2) = 0
        ' Writes a single register at address 22, with two data bytes holding the value 10.
        JiaoYan(3) = 22
        JiaoYan(4) = 0
        JiaoYan(5) = 1
        JiaoYan(6) = 2
        JiaoYan(7) = 0
        JiaoYan(8) = 10
        Dim o As Long = LocalData.CRC(JiaoYan)
        strJiaoYanMa = Right("0000" & Hex(o), 4)
        JyH = CByte(Val("&H" & strJiaoYanMa.Substring(0, 2)))
        JyL = CByte(Val("&H" & strJiaoYanMa.Substring(2, 2)))
        ReDim Preserve JiaoYan(10)
        JiaoYan(9) = JyL
        JiaoYan(10) = JyH
        Return JiaoYan
    End Function

End Class
