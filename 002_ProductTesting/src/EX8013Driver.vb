''' <summary>
''' Builds request frames for a metering module and decodes its replies into ModuleValue objects.
''' Most builders set an address byte, a function byte, a start word and a count word, add payload
''' bytes for writes, and pass the array to LocalData.AddCrc. ReadWrokType and SetWorkType instead
''' build a nine-byte frame that starts 0x4A 0x59 and ends with an additive checksum and 0x0D.
''' DealData picks the command a reply answers from its first bytes, its function byte, its total
''' length and, for replies of equal length, the shared LocalData.CommandName, which must name the
''' pending request when the reply arrives. DealData's U0, I0, Ubb and Ibb arguments scale the
''' energy and basic-parameter readings, so they should hold the values decoded from an earlier
''' search or range reply.
''' </summary>
Public Class EX8013Driver

    ''' <summary>
    ''' DealData stores these values in ModuleValue.DataType, sometimes as bare numbers: 1 is
    ''' SingleSearch and 11 is ReadIWarn. A ModuleValue whose DataType stays 0 matched no member.
    ''' </summary>
    Public Enum CommandType
        SingleSearch = 1
        ReadWrokType = 2
        SetWorkType = 3
        ReadExpandPara = 4
        ReadLcBb = 5
        ReadBasicPara = 6
        ReadPara = 7
        SetPara = 8
        ReadElec = 9
        ClearElec = 10
        ReadIWarn = 11
    End Enum

    ''' <summary>
    ''' Holds the result of one decoded reply, or the settings SetWorkType, ReadExpandPara and
    ''' SetPara read when building a frame. The defaults (U0 250, I0 5, ratios 1) stay in place when
    ''' the reply did not carry those fields.
    ''' </summary>
    Class ModuleValue
        Public DataType As CommandType
        Public BtlIndex As Integer
        Public ParityIndex As Integer
        Public Sblx As String
        Public Addr As Integer
        Public U0 As Integer = 250
        Public I0 As Double = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public WorkTypeIndex As Integer
        Public GnmIndex As Integer
        ''' <summary>
        ''' Each value is a comma-joined "reading,unit,timestamp" string, with an empty unit for
        ''' power factors. DealData replaces the whole dictionary rather than adding to this one.
        ''' </summary>
        Public ValueHsh As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)
        Public GatherTime As String
        Public CurDataUpdateCyc As Double
        Public BgLightTime As Double
        Public Is_I_Positive_A As Boolean = True
        Public Is_I_Positive_B As Boolean = True
        Public Is_I_Positive_C As Boolean = True
        ''' <summary>
        ''' Filled only from a 9-byte reply, with up to six 0/1 entries: three from the low hex
        ''' digit of byte 4, then three from byte 6.
        ''' </summary>
        Public ArrIsIWarn As New ArrayList
        Public DNArr As New ArrayList

    End Class
    Public Function SingleSearch(ByVal Addr As Integer) As Byte()
        ' Asks for six words from start 0x0000. DealData expects a 17-byte reply to this, which is
        ' 5 bytes plus two for each word requested.
        Dim cmd(5) As Byte
        ' Addr is narrowed to a Byte here, so it must lie in 0–255.
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H0
        cmd(4) = &H0 : cmd(5) = &H6
        Return LocalData.AddCrc(cmd)
    End Function
    Public Function ReadWrokType(ByVal Addr As Integer) As Byte()
        ' This frame and SetWorkType's are the only ones not passed to LocalData.AddCrc; their
        ' replies are checked by the first branch of DealData.
        Dim cmd(8) As Byte
        cmd(0) = &H4A
        cmd(1) = &H59
        cmd(2) = Addr
        cmd(3) = &H2 : cmd(4) = &H2 : cmd(5) = &H0 : cmd(6) = &H1
        ' The checksum is the sum of bytes 0–6 taken mod 256. For Addr 1 that is
        ' 0x4A+0x59+1+2+2+0+1 = 169, so byte 7 is 0xA9.
        Dim checkByte As Double = 0
        For i = 0 To 6
            checkByte = checkByte + cmd(i)
        Next
        checkByte = checkByte Mod 256
        ' Byte 8 is always the 0x0D terminator.
        cmd(7) = checkByte
        cmd(8) = &HD

        Return cmd
    End Function

    Public Function SetWorkType(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim cmd(8) As Byte
        cmd(0) = &H4A
        cmd(1) = &H59
        cmd(2) = Addr
        ' Byte 3 is 1 here where ReadWrokType sends 2, and that byte is all that tells a write
        ' from a read in these frames.
        cmd(3) = &H1 : cmd(4) = &H2
        ' Only indexes 0 and 1 are mapped. Any other value leaves bytes 5–6 at their zero default,
        ' which encodes the same as 0.
        If mv.WorkTypeIndex = 0 Then
            cmd(5) = &H0 : cmd(6) = &H0
        ElseIf mv.WorkTypeIndex = 1 Then
            cmd(5) = &H0 : cmd(6) = &H1
        End If
        ' Uses the same mod-256 sum as ReadWrokType, so bytes 5–6 must be set before it.
        Dim checkByte As Double = 0
        For i = 0 To 6
            checkByte = checkByte + cmd(i)
        Next
        checkByte = checkByte Mod 256
        cmd(7) = checkByte
        cmd(8) = &HD

        Return cmd
    End Function

    Public Function ReadExpandPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        ' GnmIndex picks function byte 3 or 4. Any other value leaves byte 1 at zero.
        If mv.GnmIndex = 0 Then
            cmd(1) = &H3
        ElseIf mv.GnmIndex = 1 Then
            cmd(1) = &H4
        End If

        cmd(2) = &H0
        cmd(3) = &H0
        ' Twenty-four words, which matches the 53-byte reply length (5 + 2×24) that DealData
        ' decodes as expanded parameters.
        cmd(4) = &H0 : cmd(5) = &H18

        Return LocalData.AddCrc(cmd)
    End Function

    Public Function ReadLcBb(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H1
        ' Five words from start 0x0001, so the reply is 15 bytes long. ReadPara gives the same
        ' length, so DealData tells them apart by LocalData.CommandName.
        cmd(4) = &H0 : cmd(5) = &H5

        Return LocalData.AddCrc(cmd)
    End Function

    Public Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H40
        ' Twenty-eight words from 0x0040, which gives the 61-byte reply DealData decodes as basic
        ' parameters.
        cmd(4) = &H0 : cmd(5) = &H1C

        Return LocalData.AddCrc(cmd)
    End Function

    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H3
        ' Reads the same five words from 0x0003 that SetPara writes.
        cmd(4) = &H0 : cmd(5) = &H5

        Return LocalData.AddCrc(cmd)
    End Function
    Public Function SetPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Seventeen bytes: a header of address, 0x10, start 0x0003, count 5 and byte count 10,
        ' then ten data bytes in bytes 7–16, in the layout ReadPara's reply decodes.
        Dim cmd(16) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = &H0
        cmd(3) = &H3
        cmd(4) = &H0 : cmd(5) = &H5
        cmd(6) = &HA
        cmd(7) = Val(mv.Addr)
        Dim s As String = ""
        ' The high nibble comes from LocalData.BCDToHex of the two low binary digits of
        ' ParityIndex followed by "00". The low nibble is the digit BtlIndex+3, so BtlIndex 0–4
        ' becomes 3–7, the same codes ReadPara maps back. BtlIndex must stay a single digit, or
        ' the hex value outgrows a byte.
        s = Strings.Right(LocalData.Bin(mv.ParityIndex, ""), 2) & "00"
        s = LocalData.BCDToHex(s)
        s = s & Trim(Str(mv.BtlIndex + 3))
        cmd(8) = Val("&H" & s & "&")
        ' Big-endian split: Ubb 300 gives byte 9 = 1 and byte 10 = 44.
        cmd(9) = Val(mv.Ubb) \ 256
        cmd(10) = Val(mv.Ubb) Mod 256
        cmd(11) = Val(mv.Ibb) \ 256
        cmd(12) = Val(mv.Ibb) Mod 256
        ' The cycle is sent in tens and truncated: 55 sends 5, and ReadPara reads that back as 50.
        cmd(13) = Int(Val(mv.CurDataUpdateCyc) / 10)
        ' Builds a four-character string "0CBA" with A as the rightmost bit and 1 meaning
        ' negative, the same positions ReadPara reads. For example, only A negative gives "0001".
        s = ""
        If mv.Is_I_Positive_A = True Then
            s = s & "0"
        Else
            s = s & "1"
        End If
        If mv.Is_I_Positive_B = True Then
            s = "0" & s
        Else
            s = "1" & s
        End If
        If mv.Is_I_Positive_C = True Then
            s = "0" & s
        Else
            s = "1" & s
        End If
        s = "0" & s
        s = LocalData.BCDToHex(s)
        cmd(14) = Val("&H" & s & "&")

        ' BgLightTime is narrowed to a byte, so it must lie in 0–255.
        cmd(15) = Val(mv.BgLightTime)

        cmd(16) = &H0
        Return LocalData.AddCrc(cmd)
    End Function

    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        ' Six words from 0x000C hold three 32-bit energy counters. The 17-byte reply has the same
        ' length as a search reply, so LocalData.CommandName decides between them.
        cmd(3) = &HC
        cmd(4) = &H0 : cmd(5) = &H6

        Return LocalData.AddCrc(cmd)
    End Function
    Public Function ClearElec(ByVal Addr As Integer) As Byte()
        ' Writes the same six words from 0x000C that ReadElec reads, with a byte count of 12 and
        ' twelve zero bytes. DealData recognises the reply by "000C" in bytes 2–3.
        Dim cmd(18) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = &H0
        cmd(3) = &HC
        cmd(4) = &H0
        cmd(5) = &H6
        cmd(6) = &HC
        For i = 0 To 11
            cmd(7 + i) = &H0
        Next

        Return LocalData.AddCrc(cmd)
    End Function
    Public Function ReadIWarn(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        ' Two words from 0x0064, so the reply is the 9-byte form that fills ArrIsIWarn.
        cmd(3) = &H64
        cmd(4) = &H0 : cmd(5) = &H2
        Return LocalData.AddCrc(cmd)
    End Function

    ''' <summary>
    ''' Returns Nothing when neither check accepts the reply, and a ModuleValue otherwise. Callers
    ''' must check for Nothing before using the result.
    ''' </summary>
    Public Function DealData(ByVal Data As Byte(), ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue

        Dim list As New ArrayList
        Dim mv As New ModuleValue
        ' X is always 1. It makes the byte arithmetic below run in Double, so shifts such as
        ' Data(3) * 2 ^ 24 cannot overflow Byte or Integer.
        Dim X As Double = 1
        Dim crcByte As Double
        Dim i As Integer
        Dim T As String
        Dim ParityLength As Integer
        ' Catches replies to the 0x4A 0x59 frames. Either byte matching is enough to enter this
        ' branch, and then no other check runs.
        If Data(0) = &H6A Or Data(1) = &H4F Then
            '表示的是设置工作模式返回
            crcByte = 0
            For i = 0 To 6
                crcByte = crcByte + Data(i)
            Next
            crcByte = crcByte Mod 256

            ' When the checksum fails, mv comes back with DataType 0, and LocalData.CommandName is
            ' not cleared.
            If Data(7) = crcByte Then
                If LocalData.CommandName = "读取工作模式" Then
                    mv.DataType = CommandType.ReadWrokType
                    If Data(5) = &H0 And Data(6) = &H0 Then
                        mv.WorkTypeIndex = 0
                        mv.GnmIndex = 0
                    ElseIf Data(5) = &H0 And Data(6) = &H1 Then
                        mv.WorkTypeIndex = 1
                    End If

                ElseIf LocalData.CommandName = "设置工作模式" Then
                    mv.DataType = CommandType.SetWorkType
                End If
                ' Clearing the name keeps a later reply from being read as the same command.
                LocalData.CommandName = ""
            End If

            Return mv
        ElseIf LocalData.JudgeCheck(Data) = True Then
            ' Data(1) is the echoed function byte: 3 for reads, 16 (0x10) for the SetPara and
            ' ClearElec writes. Other values fall through and return an empty mv.
            Select Case Data(1)
                Case &H3
                    ' For reads the total length picks the decoder. A length not listed below
                    ' returns mv with DataType 0.
                    ParityLength = Data.Length
                    If ParityLength = 9 Then
                        mv.DataType = 11
                        ' Only the low hex digit of Data(4) is used. Characters 2–4 of its
                        ' LocalData.ZHuanHuan form each add a 0 or a 1, and other characters add
                        ' nothing.
                        T = Strings.Right("0" & Hex(Data(4)), 2)
                        T = Strings.Right(T, 1)
                        T = LocalData.ZHuanHuan(T)
                        For i = 0 To 2
                            If Mid(T, 2 + i, 1) = 0 Then
                                mv.ArrIsIWarn.Add(0)
                            ElseIf Mid(T, 2 + i, 1) = 1 Then
                                mv.ArrIsIWarn.Add(1)
                            End If
                        Next
                        T = Strings.Right("0" & Hex(Data(6)), 2)
                        T = Strings.Right(T, 1)
                        T = LocalData.ZHuanHuan(T)
                        For i = 0 To 2
                            If Mid(T, 2 + i, 1) = 0 Then
                                mv.ArrIsIWarn.Add(0)
                            ElseIf Mid(T, 2 + i, 1) = 1 Then
                                mv.ArrIsIWarn.Add(1)
                            End If
                        Next
                    ElseIf ParityLength = 17 Then
                        If LocalData.CommandName = "单台搜索" Then
                            mv.DataType = 1
                            mv.Addr = Data(9)
                            ' Data(3) is not zero-padded but Data(4) is, so bytes 0xE0 0x13 give
                            ' "E013".
                            Dim cmd As String = Trim(Hex(Data(3)) & Strings.Right("0" & Hex(Data(4)), 2))

                            Select Case cmd
                                Case "E013"
                                    mv.Sblx = "EX8-013"
                                Case Else
                                    mv.Sblx = "*******"
                            End Select
                            ' Values are big-endian words at bytes 5–6, 7–8, 11–12 and 13–14, with
                            ' the address in byte 9 and byte 10 skipped.
                            mv.U0 = (X * Data(5) * 256 + Data(6))
                            ' I0 comes in tenths: raw 50 gives 5, and raw 25 gives 2.5.
                            mv.I0 = (X * Data(7) * 256 + Data(8)) / 10
                            mv.Ubb = (X * Data(11) * 256 + Data(12))
                            mv.Ibb = (X * Data(13) * 256 + Data(14))
                        ElseIf LocalData.CommandName = "读取电能" Then
                            mv.DataType = CommandType.ReadElec
                            Dim dic As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim vl As Double = 0
                            Dim TH As String = ""
                            ' Each channel's count is a big-endian 32-bit value in bytes 3–6, 7–10
                            ' or 11–14.
                            vl = X * Data(3) * 2 ^ 24 + X * Data(4) * 2 ^ 16
                            vl = vl + X * Data(5) * 2 ^ 8 + X * Data(6)
                            ' Scaled by the caller's U0 and I0. A count of 10800 with U0 250 and
                            ' I0 5 gives 10800×1250/10800000 = 1.2500 kWh.
                            vl = X * vl * Val(U0) * Val(I0) / 10800000
                            TH = Format(vl, "0.0000")
                            ' list is local and is not returned; only the dictionary reaches the
                            ' caller.
                            list.Add(TH)
                            TH = TH & ",kWh," & mv.GatherTime
                            dic.Add("第一路正向有功总电能", TH)
                            vl = X * Data(7) * 2 ^ 24 + X * Data(8) * 2 ^ 16
                            vl = vl + X * Data(9) * 2 ^ 8 + X * Data(10)
                            vl = X * vl * Val(U0) * Val(I0) / 10800000
                            TH = Format(vl, "0.0000")
                            list.Add(TH)
                            TH = TH & ",kWh," & mv.GatherTime
                            dic.Add("第二路正向有功总电能", TH)
                            vl = X * Data(11) * 2 ^ 24 + X * Data(12) * 2 ^ 16
                            vl = vl + X * Data(13) * 2 ^ 8 + X * Data(14)
                            vl = X * vl * Val(U0) * Val(I0) / 10800000
                            TH = Format(vl, "0.0000")
                            list.Add(TH)
                            TH = TH & ",kWh," & mv.GatherTime
                            dic.Add("第三路正向有功总电能", TH)
                            mv.ValueHsh = dic
                        End If
                    ElseIf ParityLength = 53 Then
                        mv.DataType = CommandType.ReadExpandPara
                        Dim dic As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dim sign(2) As Double
                        Dim DI(2) As Double
                        Dim Current(2) As Double
                        Dim u_Ratio, DN, i_Ratio As Double
                        Dim ST, C As String
                        Dim TH As String = ""

                        ' Bytes 29–36 are exponents: 29 for all voltages, 30–32 for each current,
                        ' 34–36 for each active power. Byte 33 is read as sign bits.
                        u_Ratio = Data(29)
                        '读取各路电流的小数点位数
                        sign(0) = Data(30)
                        sign(1) = Data(31)
                        sign(2) = Data(32)
                        i_Ratio = Data(33)
                        '读取各路有功的小数点位数
                        DI(0) = Data(34)
                        DI(1) = Data(35)
                        DI(2) = Data(36)

                        ST = Strings.Right("0" & Hex(i_Ratio), 2)

                        ' C joins the ZHuanHuan forms of the two hex digits of byte 33. Characters
                        ' 8, 7 and 6 flag channels one, two and three, and a "1" negates that
                        ' channel's active power and power factor.
                        C = LocalData.ZHuanHuan(Strings.Left(ST, 1)) & LocalData.ZHuanHuan(Strings.Right(ST, 1))
                        For i = 0 To 2
                            If Mid(C, 8 - i, 1) = "1" Then
                                Current(i) = -1
                            Else
                                Current(i) = 1
                            End If
                        Next

                        TH = ""
                        ' Each reading is raw/10000 × 10^exponent. Voltage raw 22000 with u_Ratio
                        ' 2 gives 220.0.
                        TH = Format(X * 1 * (X * Data(3) * 256 + Data(4)) / 10000 * 10 ^ u_Ratio, "#0.0")
                        TH = TH & ",V," & mv.GatherTime
                        dic.Add("A相电压", TH)
                        TH = Format(X * 1 * (X * Data(5) * 256 + Data(6)) / 10000 * 10 ^ u_Ratio, "#0.0")
                        TH = TH & ",V," & mv.GatherTime
                        dic.Add("B相电压", TH)
                        TH = Format(X * 1 * (X * Data(7) * 256 + Data(8)) / 10000 * 10 ^ u_Ratio, "#0.0")
                        TH = TH & ",V," & mv.GatherTime
                        dic.Add("C相电压", TH)
                        TH = Format(X * 1 * (X * Data(9) * 256 + Data(10)) / 10000 * 10 ^ sign(0), "#0.000")
                        TH = TH & ",A," & mv.GatherTime
                        dic.Add("A相电流", TH)
                        TH = Format(X * 1 * (X * Data(11) * 256 + Data(12)) / 10000 * 10 ^ sign(1), "#0.000")
                        TH = TH & ",A," & mv.GatherTime
                        dic.Add("B相电流", TH)
                        TH = Format(X * 1 * (X * Data(13) * 256 + Data(14)) / 10000 * 10 ^ sign(2), "#0.000")
                        TH = TH & ",A," & mv.GatherTime
                        dic.Add("C相电流", TH)
                        TH = Format(Current(0) * X * 1 * (X * Data(15) * 256 + Data(16)) / 10000 * 10 ^ DI(0), "#0.000")
                        TH = TH & ",W," & mv.GatherTime
                        dic.Add("第一路有功", TH)
                        TH = Format(Current(1) * X * 1 * (X * Data(17) * 256 + Data(18)) / 10000 * 10 ^ DI(1), "#0.000")
                        TH = TH & ",W," & mv.GatherTime
                        dic.Add("第二路有功", TH)
                        TH = Format(Current(2) * X * 1 * (X * Data(19) * 256 + Data(20)) / 10000 * 10 ^ DI(2), "#0.000")
                        TH = TH & ",W," & mv.GatherTime
                        dic.Add("第三路有功", TH)
                        ' Power factors use a fixed divisor of 1000 with no exponent: raw 985
                        ' gives 0.985.
                        TH = Format(Current(0) * X * 1 * (X * Data(21) * 256 + Data(22)) / 1000, "#0.000")
                        TH = TH & ",," & mv.GatherTime
                        dic.Add("第一路功率因数", TH)
                        TH = Format(Current(1) * X * 1 * (X * Data(23) * 256 + Data(24)) / 1000, "#0.000")
                        TH = TH & ",," & mv.GatherTime
                        dic.Add("第二路功率因数", TH)
                        TH = Format(Current(2) * X * 1 * (X * Data(25) * 256 + Data(26)) / 1000, "#0.000")
                        TH = TH & ",," & mv.GatherTime
                        dic.Add("第三路功率因数", TH)
                        ' Frequency is raw/100, so 5000 gives 50.00 Hz.
                        TH = Format(X * 1 * (X * Data(27) * 256 + Data(28)) / 100, "#0.00")
                        TH = TH & ",Hz," & mv.GatherTime
                        dic.Add("频率", TH)
                        Dim vl As Double = 0
                        ' The three energy counters are big-endian 32-bit values at bytes 39–42,
                        ' 43–46 and 47–50, divided by 1000. Bytes 37–38 are not read.
                        vl = X * Data(39) * 2 ^ 24 + X * Data(40) * 2 ^ 16
                        vl = vl + X * Data(41) * 2 ^ 8 + X * Data(42)
                        vl = vl / 1000
                        TH = Format(vl, "#0.0000")
                        TH = TH & ",kWh," & mv.GatherTime
                        dic.Add("第一路正向有功总电能", TH)
                        vl = X * Data(43) * 2 ^ 24 + X * Data(44) * 2 ^ 16
                        vl = vl + X * Data(45) * 2 ^ 8 + X * Data(46)
                        vl = vl / 1000
                        TH = Format(vl, "#0.0000")
                        TH = TH & ",kWh," & mv.GatherTime
                        dic.Add("第二路正向有功总电能", TH)
                        vl = X * Data(47) * 2 ^ 24 + X * Data(48) * 2 ^ 16
                        vl = vl + X * Data(49) * 2 ^ 8 + X * Data(50)
                        vl = vl / 1000
                        TH = Format(vl, "#0.0000")
                        TH = TH & ",kWh," & mv.GatherTime
                        dic.Add("第三路正向有功总电能", TH)
                        mv.ValueHsh = dic

                    ElseIf ParityLength = 15 Then
                        ' Both 15-byte replies depend on LocalData.CommandName. With any other
                        ' name, only the clear below runs.
                        If LocalData.CommandName = "读取量程变比" Then
                            mv.DataType = CommandType.ReadLcBb
                            ' Same field layout as the search reply, shifted: U0 at 3–4, I0 in
                            ' tenths at 5–6, Ubb at 9–10 and Ibb at 11–12. Bytes 7–8 are skipped.
                            mv.U0 = (X * Data(3) * 256 + Data(4))
                            mv.I0 = (X * Data(5) * 256 + Data(6)) / 10
                            mv.Ubb = (X * Data(9) * 256 + Data(10))
                            mv.Ibb = (X * Data(11) * 256 + Data(12))
                        ElseIf LocalData.CommandName = "读取参数配置" Then
                            mv.DataType = CommandType.ReadPara
                            mv.Addr = Data(3)

                            '处理第一字节的数据；(前两位为校验位，后四位为波特率)
                            '第一步：转成二进制（不足八位，左边补零） 
                            Dim ST As String = ""
                            ST = Strings.Right(LocalData.Bin(Data(4), ""), 8)
                            '第二步：取前两位为校验位，后四位为波特率
                            Dim ParityIndex As String = Strings.Left(ST, 2)
                            Dim btl As String = Strings.Right(ST, 4)
                            ' The two parity bits map to their binary value 0–3.
                            Select Case ParityIndex
                                Case "00"
                                    '校验位
                                    mv.ParityIndex = 0
                                Case "01"
                                    mv.ParityIndex = 1
                                Case "10"
                                    mv.ParityIndex = 2
                                Case "11"
                                    mv.ParityIndex = 3
                            End Select
                            ' Codes 0011–0111 map to 0–4, the reverse of SetPara's BtlIndex+3. Any
                            ' other code leaves BtlIndex at 0.
                            Select Case btl
                                Case "0011"
                                    '波特率
                                    mv.BtlIndex = 0
                                Case "0100"
                                    mv.BtlIndex = 1
                                Case "0101"
                                    mv.BtlIndex = 2
                                Case "0110"
                                    mv.BtlIndex = 3
                                Case "0111"
                                    mv.BtlIndex = 4
                            End Select
                            mv.Ubb = (X * Data(5) * 256 + Data(6))
                            mv.Ibb = (X * Data(7) * 256 + Data(8))
                            '读取Idat更新周期 这个乘以10
                            mv.CurDataUpdateCyc = Data(9) * 10

                            '处理休眠状态下，通道输出电流方向，将其转成二进制
                            Dim CURByte As String
                            ' Only the low hex digit of byte 10 is used. Characters 4, 3 and 2 of
                            ' its ZHuanHuan form are channels A, B and C, matching the "0CBA"
                            ' string SetPara builds.
                            CURByte = Strings.Right("0" & Hex(Data(10)), 1)
                            CURByte = LocalData.ZHuanHuan(CURByte)

                            If Mid(CURByte, 4, 1) = "0" Then
                                mv.Is_I_Positive_A = True
                            Else
                                mv.Is_I_Positive_A = False
                            End If
                            If Mid(CURByte, 3, 1) = "0" Then
                                mv.Is_I_Positive_B = True
                            Else
                                mv.Is_I_Positive_B = False
                            End If
                            If Mid(CURByte, 2, 1) = "0" Then
                                mv.Is_I_Positive_C = True
                            Else
                                mv.Is_I_Positive_C = False
                            End If

                            '读取液晶背光的工作时间
                            mv.BgLightTime = Data(11)

                        End If

                        ' Of the 15-byte and longer replies, only this one clears
                        ' LocalData.CommandName.
                        LocalData.CommandName = ""
                    ElseIf ParityLength = 61 Then
                        mv.DataType = CommandType.ReadBasicPara
                        Dim dic As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Voltage scale is U0×Ubb, current scale is I0×Ibb, and power uses their
                        ' product. With U0 250 and Ubb 1, a raw voltage of 8800 gives
                        ' 8800×250/10000 = 220.0 V.
                        Dim u As Double = X * Val(U0) * Val(Ubb)
                        Dim iv As Double = X * Val(I0) * Val(Ibb)
                        Dim vl As Double = X * Val(U0) * Val(Ubb) * Val(I0) * Val(Ibb)

                        Dim TH As String = ""
                        TH = Format(X * 1 * (X * Data(3) * 256 + Data(4)) * u / 10000, "#0.0")
                        TH = TH & ",V," & mv.GatherTime
                        dic.Add("A相电压", TH)
                        TH = Format(X * 1 * (X * Data(5) * 256 + Data(6)) * u / 10000, "#0.0")
                        TH = TH & ",V," & mv.GatherTime
                        dic.Add("B相电压", TH)
                        TH = Format(X * 1 * (X * Data(7) * 256 + Data(8)) * u / 10000, "#0.0")
                        TH = TH & ",V," & mv.GatherTime
                        dic.Add("C相电压", TH)
                        TH = Format(X * 1 * (X * Data(15) * 256 + Data(16)) * iv / 10000, "#0.000")
                        TH = TH & ",A," & mv.GatherTime
                        dic.Add("A相电流", TH)
                        TH = Format(X * 1 * (X * Data(17) * 256 + Data(18)) * iv / 10000, "#0.000")
                        TH = TH & ",A," & mv.GatherTime
                        dic.Add("B相电流", TH)
                        TH = Format(X * 1 * (X * Data(19) * 256 + Data(20)) * iv / 10000, "#0.000")
                        TH = TH & ",A," & mv.GatherTime
                        dic.Add("C相电流", TH)
                        ' Power words go through LocalData.BMData with their two bytes. The total
                        ' is multiplied by 3 and each channel is not. Bytes 9–14, 23–30 and 37–48
                        ' are not read.
                        TH = Format(X * 1 * LocalData.BMData(Data(21), Data(22)) * 3 * vl / 10000, "#0.000")
                        TH = TH & ",W," & mv.GatherTime
                        dic.Add("有功功率P", TH)

                        TH = Format(X * 1 * LocalData.BMData(Data(31), Data(32)) * vl / 10000, "#0.000")
                        TH = TH & ",W," & mv.GatherTime
                        dic.Add("第一路有功", TH)

                        TH = Format(X * 1 * LocalData.BMData(Data(33), Data(34)) * vl / 10000, "#0.000")
                        TH = TH & ",W," & mv.GatherTime
                        dic.Add("第二路有功", TH)

                        TH = Format(X * 1 * LocalData.BMData(Data(35), Data(36)) * vl / 10000, "#0.000")
                        TH = TH & ",W," & mv.GatherTime
                        dic.Add("第三路有功", TH)
                        '第一字节为小数点位数，第二字节为数据，计算时要特别注意
                        TH = Format(X * 1 * LocalData.BMData(Data(49), Data(50)) / 10000, "#0.0000")
                        TH = TH & ",," & mv.GatherTime
                        dic.Add("第一路功率因数", TH)
                        TH = Format(X * 1 * LocalData.BMData(Data(51), Data(52)) / 10000, "#0.0000")
                        TH = TH & ",," & mv.GatherTime
                        dic.Add("第二路功率因数", TH)
                        TH = Format(X * 1 * LocalData.BMData(Data(53), Data(54)) / 10000, "#0.0000")
                        TH = TH & ",," & mv.GatherTime
                        dic.Add("第三路功率因数", TH)
                        mv.ValueHsh = dic
                    End If
                Case 16
                    ' Bytes 2–3 of a write reply give the start word as four hex digits: 0x00 0x0C
                    ' gives "000C". Any other start leaves DataType 0.
                    Dim cmd As String = (Strings.Right("00" & Hex(Data(2)), 2) & Strings.Right("00" & Hex(Data(3)), 2))

                    Select Case cmd
                        Case "0003"
                            mv.DataType = CommandType.SetPara
                        Case "000C"
                            mv.DataType = CommandType.ClearElec
                    End Select
            End Select
            Return mv
        Else
            Return Nothing
        End If

    End Function

End Class
