''' <summary>
''' Builds Modbus-style request frames for a power meter and parses its replies into ModuleValue
''' objects. Each builder fills in the address, function code (3 to read, 16 to write), start
''' register and register count. Write builders also fill in a byte count and payload. Every frame
''' then passes through AddCrc, which appends two check bytes. DealData runs the path in reverse:
''' once JudgeCheck accepts a reply, it identifies read replies by their length and write replies by
''' their echoed start register, then fills the matching ModuleValue fields. ReadPara and
''' ReadAllPara replies have the same length, so the external CommandName must be set before
''' DealData is called.
''' </summary>
Public Class MIVOTIX_DDSD114Driver
    Private Function AddCrc(ByVal cmd() As Byte) As Byte()
        ' len is the last index, not the length, so tmparr has two spare slots at len+1 and len+2
        ' for the check bytes.
        Dim len = UBound(cmd)
        Dim tmparr(len + 2) As Byte
        For i = 0 To UBound(cmd)
            tmparr(i) = cmd(i)
        Next
        Dim crc = LocalData.CRC(cmd)
        ' The hex text is left-padded to four digits, and Right keeps only the lowest 16 bits.
        Dim tmp As String = Right("0000" & Hex(crc), 4)
        Dim low As Byte
        Dim high As Byte
        ' The variable named low takes the upper byte, and high takes the lower one. For example,
        ' crc = &H1A2B gives tmp "1A2B", low = &H1A and high = &H2B.
        low = Val("&H" & tmp.Substring(0, 2))
        high = Val("&H" & tmp.Substring(2, 2))
        ' The lower byte of the check value goes out first, so the example frame ends 2B 1A.
        tmparr(len + 1) = high
        tmparr(len + 2) = low
        Return tmparr
    End Function
    '读取单机地址，广播地址为0xfe
    Public Function SingleSearch(ByVal Addr As Integer) As Byte()
        ' Reads 8 registers starting at register 0. The reply carries 16 data bytes, which
        ' DealData recognises as case 10.
        Dim cmd(5) As Byte
        ' Addr is narrowed into a Byte, so it must be 0–255 or Visual Basic throws an overflow
        ' error.
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 8
        Return AddCrc(cmd)
    End Function
    '读取基本电参数
    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        ' Reads 7 registers starting at register 32. The 14-byte reply lands in case 8, which it
        ' shares with ReadAllPara.
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = 32
        cmd(4) = 0
        cmd(5) = 7
        Return AddCrc(cmd)
    End Function
    '读取所有电能
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        ' The 12 registers starting at 12 hold six 32-bit energy totals. The 24-byte reply is case
        ' 18.
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = 12
        cmd(4) = 0
        cmd(5) = 12
        Return AddCrc(cmd)
    End Function
    '清零所有电能,8个字节
    Public Function ClearELec(ByVal Addr As Integer) As Byte()
        ' Zeroes the same 12 registers that ReadElec reads. cmd(6) = 24 is the byte count,
        ' followed by exactly 24 zero bytes in cmd(7)..cmd(30), and the count and payload must
        ' stay in step.
        Dim cmd(30) As Byte
        cmd(0) = Addr
        cmd(1) = 16
        cmd(2) = 0
        cmd(3) = 12
        cmd(4) = 0
        cmd(5) = 12
        cmd(6) = 24
        cmd(7) = 0
        cmd(8) = 0
        cmd(9) = 0
        cmd(10) = 0
        cmd(11) = 0
        cmd(12) = 0
        cmd(13) = 0
        cmd(14) = 0
        cmd(15) = 0
        cmd(16) = 0
        cmd(17) = 0
        cmd(18) = 0
        cmd(19) = 0
        cmd(20) = 0
        cmd(21) = 0
        cmd(22) = 0
        cmd(23) = 0
        cmd(24) = 0
        cmd(25) = 0
        cmd(26) = 0
        cmd(27) = 0
        cmd(28) = 0
        cmd(29) = 0
        cmd(30) = 0
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Reads registers 2–8, which cover registers 4–5 written by SetBtl and register 8 written by
    ''' SetUpdateTimer. DealData's ReadAllPara branch decodes that same layout.
    ''' </summary>
    Public Function ReadAllPara(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = 2
        cmd(4) = 0
        cmd(5) = 7
        Return AddCrc(cmd)
    End Function
    '设置波特率和校验位 返回8个字节
    Public Function SetBtl(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes registers 4 and 5. cmd(7) is the address from mv.Addr, cmd(8) the serial byte,
        ' cmd(9) zero, and cmd(10) the serial byte built from the Hw fields.
        Dim cmd(10) As Byte
        cmd(0) = Addr
        cmd(1) = 16
        cmd(2) = 0
        cmd(3) = 4
        cmd(4) = 0
        cmd(5) = 2
        cmd(6) = 4
        cmd(7) = Val(mv.Addr)
        Dim val0 As String = ""
        ' The parity index goes into the upper digit and BtlIndex+3 becomes the low hex digit.
        ' DealData reads these back as the top two bits and a low nibble of 0011–0111 (BtlIndex
        ' 0–4); for example, BtlIndex 3 gives low digit 6.
        val0 = Right(Bin(mv.ParityIndex, ""), 2) & "00"
        val0 = BCDToHex(val0)
        val0 = val0 & Trim(Str(mv.BtlIndex + 3))
        ' The trailing & makes the hex text parse as a Long, and the result must still fit in one
        ' byte.
        cmd(8) = Val("&H" & val0 & "&")

        cmd(9) = 0
        val0 = Right(Bin(mv.HwParityIndex, ""), 2) & "00"
        val0 = BCDToHex(val0)
        val0 = val0 & Trim(Str(mv.HwBtlIndex + 3))
        cmd(10) = Val("&H" & val0 & "&")
        Return AddCrc(cmd)
    End Function
    '设置更新周期和背光时间 返回8个字节
    Public Function SetUpdateTimer(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes one register, number 8. XxTime and BgLightTime are Doubles rounded into single
        ' bytes, so each must be 0–255.
        Dim cmd(8) As Byte
        cmd(0) = Addr
        cmd(1) = 16
        cmd(2) = 0
        cmd(3) = 8
        cmd(4) = 0
        cmd(5) = 1
        cmd(6) = 2
        cmd(7) = mv.XxTime
        cmd(8) = mv.BgLightTime
        Return AddCrc(cmd)
    End Function
    '设置地址，返回8个字节
    Public Function Set645Addr(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim cmd(12) As Byte
        cmd(0) = Addr
        cmd(1) = 16
        cmd(2) = 0
        cmd(3) = 9
        cmd(4) = 0
        cmd(5) = 3
        cmd(6) = 6
        Dim tmp As String
        ' Addr645 is padded to 12 characters, keeping only the last 12, and each pair is read as
        ' hex. For example, "12345678" becomes "000012345678", sent as 00 00 12 34 56 78.
        tmp = Right("000000000000" & mv.Addr645, 12)
        For i = 0 To 5
            cmd(7 + i) = Val("&H" & Mid$(tmp, 2 * i + 1, 2))
        Next
        Return AddCrc(cmd)
    End Function
    '读取通信地址
    Public Function Read645Addr(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers starting at 9. The reply has 6 data bytes, a length of 11, so it is
        ' case 0.
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = 9
        cmd(4) = 0
        cmd(5) = 3
        Return AddCrc(cmd)
    End Function


    Public Function DealData(ByVal Data() As Byte) As ModuleValue
        Dim mv As New ModuleValue
        ' decmulti is a Double, so multiplying by it first makes the byte arithmetic Double and
        ' keeps terms like Data(n) * &H1000000 from overflowing Integer.
        Dim decmulti As Double = 1
        Dim datastr As String = ""
        Dim arr As New ArrayList
        ' A reply that fails JudgeCheck yields Nothing, so callers must test for it before reading
        ' fields.
        If JudgeCheck(Data) = False Then
            Return Nothing
        End If

        If Data(1) = 3 Then
            ' A read reply is 5 bytes plus its data: address, function, byte count, the data and
            ' two check bytes. Subtracting 11 therefore maps 16, 14, 24 and 6 data bytes to 10, 8,
            ' 18 and 0. Any other length leaves DataType at 0, which no CommandType member uses.
            Select Case Data.Length - 11
                Case 10
                    mv.DataType = CommandType.SingleSearch
                    mv.Addr = Data(11)
                    ' Two ASCII characters from Data(3) and Data(4) form the model prefix, and
                    ' Data(5) = 14 appends "114".
                    Dim tmpstr1 As String = Chr(Data(3)) & Chr(Data(4))
                    If tmpstr1 = "DG" Or tmpstr1 = "dg" Then
                        tmpstr1 = "DDSD"
                    End If
                    If Data(5) = 14 Then
                        tmpstr1 = tmpstr1 & "114"
                    Else
                        tmpstr1 = tmpstr1 & "未知型号"
                    End If
                    mv.Sblx = tmpstr1
                    ' Register values are big-endian: the high byte times 256 plus the low byte.
                    mv.U0 = decmulti * Data(7) * 256 + Data(8)
                    ' I0 is an Integer, so the tenths result is rounded. For example, 00 32 gives
                    ' 50, then 5.
                    mv.I0 = (decmulti * Data(9) * 256 + Data(10)) / 10
                    mv.Ubb = decmulti * Data(15) * 256 + Data(16)
                    mv.Ibb = decmulti * Data(17) * 256 + Data(18)
                    ' The byte is read as hundredths, so 105 gives "V1.05".
                    mv.Version = "V" & Data(6) / 100
                Case 8
                    ' Both replies are 14 bytes long, so the CommandName text chooses the branch.
                    ' If it matches neither, nothing is filled and it is just cleared.
                    If CommandName = "读取基本电参数" Then
                        mv.DataType = CommandType.ReadPara
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dim hshtmp As New Dictionary(Of String, String)
                        Dim kA As Double = 1
                        Dim kDy As Double = 1
                        Dim kDl As Double = 1
                        ' Voltage is in hundredths: 55 F0 = 22000 gives "220.000". Each dictionary
                        ' entry is "value,unit,time".
                        datastr = Format(decmulti * (decmulti * Data(3) * 256 + Data(4)) * kDy / 100, "#0.000")
                        datastr = datastr & ",V" & "," & mv.GatherTime
                        hshtmp.Add("相电压", datastr)
                        datastr = Format(decmulti * (decmulti * Data(5) * 256 + Data(6)) * kDl / 1000, "#0.000")
                        datastr = datastr & ",A" & "," & mv.GatherTime
                        hshtmp.Add("相电流", datastr)
                        ' The active and reactive power values come from BM on the byte pair, not
                        ' from the plain high*256+low used elsewhere.
                        datastr = Format(decmulti * BM(decmulti * Data(7), Data(8)) * kA / 1000, "#0.0000")
                        datastr = datastr & ",kW" & "," & mv.GatherTime
                        hshtmp.Add("有功功率", datastr)
                        datastr = Format(decmulti * BM(decmulti * Data(9), Data(10)) * kA / 1000, "#0.0000")
                        datastr = datastr & ",kvar" & "," & mv.GatherTime
                        hshtmp.Add("无功功率", datastr)
                        datastr = Format(decmulti * (decmulti * Data(11) * 256 + Data(12)) * kA / 1000, "#0.0000")
                        datastr = datastr & ",kVA" & "," & mv.GatherTime
                        hshtmp.Add("视在功率", datastr)
                        datastr = Format(decmulti * (decmulti * BM(Data(13), Data(14))) / 1000, "#0.000")
                        datastr = datastr & ",," & mv.GatherTime
                        ' Power factor has no unit, which leaves an empty field between the
                        ' commas.
                        hshtmp.Add("功率因数", datastr)
                        ' Frequency is in hundredths: 5000 gives "50.00".
                        datastr = Format(decmulti * (decmulti * Data(15) * 256 + Data(16)) / 100, "#0.00")
                        datastr = datastr & ",Hz" & "," & mv.GatherTime
                        hshtmp.Add("频率", datastr)
                        mv.ValueHsh = hshtmp
                        mv.DNarr = arr
                    ElseIf CommandName = "读取所有参数" Then
                        mv.DataType = CommandType.ReadAllPara
                        mv.U0 = decmulti * Data(3) * 256 + Data(4)
                        mv.I0 = Val(decmulti * Data(5) * 256 + Data(6)) / 10
                        mv.Addr = Data(7)
                        Dim tmp1 As String = ""
                        Dim t1 As String
                        Dim t2 As String
                        ' From the binary text of Data(8), the first two characters give the
                        ' parity and the last four the baud code. A pattern outside 0011–0111
                        ' leaves BtlIndex at 0.
                        tmp1 = Right(Bin(Data(8), ""), 8)
                        t1 = Left(tmp1, 2)
                        If t1 = "00" Then
                            mv.ParityIndex = 0
                        ElseIf t1 = "01" Then
                            mv.ParityIndex = 1
                        ElseIf t1 = "10" Then
                            mv.ParityIndex = 2
                        ElseIf t1 = "11" Then
                            mv.ParityIndex = 3
                        End If
                        t2 = Right(tmp1, 4)
                        If t2 = "0011" Then
                            mv.BtlIndex = 0
                        ElseIf t2 = "0100" Then
                            mv.BtlIndex = 1
                        ElseIf t2 = "0101" Then
                            mv.BtlIndex = 2
                        ElseIf t2 = "0110" Then
                            mv.BtlIndex = 3
                        ElseIf t2 = "0111" Then
                            mv.BtlIndex = 4
                        End If

                        ' Data(10) uses the same encoding for the Hw fields, and Data(9) is the
                        ' zero byte SetBtl writes.
                        tmp1 = Right(Bin(Data(10), ""), 8)
                        t1 = Left(tmp1, 2)
                        If t1 = "00" Then
                            mv.HwParityIndex = 0
                        ElseIf t1 = "01" Then
                            mv.HwParityIndex = 1
                        ElseIf t1 = "10" Then
                            mv.HwParityIndex = 2
                        ElseIf t1 = "11" Then
                            mv.HwParityIndex = 3
                        End If
                        t2 = Right(tmp1, 4)
                        If t2 = "0011" Then
                            mv.HwBtlIndex = 0
                        ElseIf t2 = "0100" Then
                            mv.HwBtlIndex = 1
                        ElseIf t2 = "0101" Then
                            mv.HwBtlIndex = 2
                        ElseIf t2 = "0110" Then
                            mv.HwBtlIndex = 3
                        ElseIf t2 = "0111" Then
                            mv.HwBtlIndex = 4
                        End If
                        mv.Ubb = decmulti * Data(11) * 256 + Data(12)
                        mv.Ibb = decmulti * Data(13) * 256 + Data(14)
                        ' Data(15) and Data(16) are the two bytes SetUpdateTimer writes into
                        ' register 8.
                        mv.XxTime = decmulti * Data(15)
                        mv.BgLightTime = decmulti * Data(16)

                    End If
                    ' CommandName is cleared here, so each later 14-byte reply needs it set again.
                    CommandName = ""
                Case 18
                    mv.DataType = CommandType.ReadElec
                    Dim hshtmp As New Dictionary(Of String, String)
                    mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    Dim dou As Double = 0
                    ' Four bytes form a big-endian 32-bit count, which is divided by 1200. For
                    ' example, 00 00 04 B0 = 1200 gives "1.0000" kWh.
                    dou = decmulti * Data(3) * &H1000000 + decmulti * Data(4) * &H10000
                    dou = dou + decmulti * Data(5) * 256 + decmulti * Data(6)
                    dou = decmulti * dou / 1200
                    datastr = Format(dou, "0.0000")
                    ' DNarr gets the bare numbers in this order: forward active, reverse active,
                    ' forward reactive, reverse reactive, total active, total reactive. The
                    ' dictionary gets each number with its unit and time.
                    arr.Add(datastr)
                    datastr = datastr & ",kWh" & "," & mv.GatherTime
                    hshtmp.Add("正向有功电能", datastr)

                    dou = decmulti * Data(7) * &H1000000 + decmulti * Data(8) * &H10000
                    dou = dou + decmulti * Data(9) * 256 + decmulti * Data(10)
                    dou = decmulti * dou / 1200
                    datastr = Format(dou, "0.0000")
                    arr.Add(datastr)
                    datastr = datastr & ",kWh" & "," & mv.GatherTime
                    hshtmp.Add("反向有功电能", datastr)

                    dou = decmulti * Data(11) * &H1000000 + decmulti * Data(12) * &H10000
                    dou = dou + decmulti * Data(13) * 256 + decmulti * Data(14)
                    dou = decmulti * dou / 1200
                    datastr = Format(dou, "0.0000")
                    arr.Add(datastr)
                    datastr = datastr & ",kvarh" & "," & mv.GatherTime
                    hshtmp.Add("正向无功电能", datastr)

                    dou = decmulti * Data(15) * &H1000000 + decmulti * Data(16) * &H10000
                    dou = dou + decmulti * Data(17) * 256 + decmulti * Data(18)
                    dou = decmulti * dou / 1200
                    datastr = Format(dou, "0.0000")
                    arr.Add(datastr)
                    datastr = datastr & ",kvarh" & "," & mv.GatherTime
                    hshtmp.Add("反向无功电能", datastr)

                    dou = decmulti * Data(19) * &H1000000 + decmulti * Data(20) * &H10000
                    dou = dou + decmulti * Data(21) * 256 + decmulti * Data(22)
                    dou = decmulti * dou / 1200
                    datastr = Format(dou, "0.0000")
                    arr.Add(datastr)
                    datastr = datastr & ",kWh" & "," & mv.GatherTime
                    hshtmp.Add("总有功电能", datastr)

                    dou = decmulti * Data(23) * &H1000000 + decmulti * Data(24) * &H10000
                    dou = dou + decmulti * Data(25) * 256 + decmulti * Data(26)
                    dou = decmulti * dou / 1200
                    datastr = Format(dou, "0.0000")
                    arr.Add(datastr)
                    datastr = datastr & ",kvarh" & "," & mv.GatherTime
                    hshtmp.Add("总无功电能", datastr)

                    mv.ValueHsh = hshtmp
                    mv.DNarr = arr
                Case 0
                    mv.DataType = CommandType.Read645Addr
                    datastr = ""
                    ' Each of the six bytes becomes two uppercase hex digits, so 00 00 12 34 56 78
                    ' gives "000012345678", reversing Set645Addr's packing.
                    For i = 3 To 8
                        datastr = datastr & Right("0" & Hex(Data(i)), 2)
                    Next
                    mv.Addr645 = datastr
            End Select
        ElseIf Data(1) = 16 Then
            ' A write reply echoes its start register in Data(2) and Data(3), and those four hex
            ' digits identify which setter was answered. An unlisted register leaves DataType at
            ' 0.
            Dim tmpstr2 As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
            Select Case tmpstr2
                Case "000C"
                    mv.DataType = CommandType.ClearELec
                Case "0004"
                    mv.DataType = CommandType.SetBtl
                Case "0008"
                    mv.DataType = CommandType.SetUpdateTimer
                Case "0009"
                    mv.DataType = CommandType.Set645Addr
            End Select
        End If

        Return mv
    End Function

    ''' <summary>
    ''' Numbering starts at 1, so a DataType still at its default of 0 means the reply was not
    ''' recognised.
    ''' </summary>
    Public Enum CommandType
        SingleSearch = 1
        ReadPara
        ReadElec
        ClearELec
        ReadAllPara
        SetBtl
        SetUpdateTimer
        Read645Addr
        Set645Addr
    End Enum
    ''' <summary>
    ''' ModuleValue is both the input to the setters and the output of DealData. Only the fields
    ''' that match its DataType are filled, and the rest keep their defaults.
    ''' </summary>
    Public Class ModuleValue
        Public DataType As CommandType
        Public ModBtl As String
        Public ParityIndex As Integer   '0为无校验，1为奇校验，2为偶校验，3为用户校验
        Public BtlIndex As Integer      '0为1200,1为2400，2为4800，3为9600，4为19200
        Public HwParityIndex As Integer
        Public HwBtlIndex As Integer
        Public ModSetting As String
        Public Sblx As String
        Public Addr As Integer
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Version As String
        ''' <summary>
        ''' DealData replaces ValueHsh and DNarr with fresh collections for ReadPara and ReadElec
        ''' replies.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        Public Pwd As String
        Public XxTime As Double '系统信息更新时间
        Public BgLightTime As Double    'lcd背光时间，默认为255，不能永亮
        Public Addr645 As String
        Public DNarr As New ArrayList
    End Class

End Class
