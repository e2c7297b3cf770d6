''' <summary>
''' Builds request frames for an EX8-33-type energy meter and decodes its replies into ModuleValue
''' objects. Most requests are Modbus-style frames (address, function code, two-byte start register,
''' two-byte register count) passed through LocalData.AddCrc. The work-mode pair instead uses a
''' nine-byte frame that starts 4A 59, carries an additive checksum and ends in 0D. DealData
''' recognises a reply either by its 6A 4F header or, once LocalData.JudgeCheck accepts it, by
''' function code and length. Some requests get replies of identical shape, so the caller must set
''' LocalData.CommandName before the reply arrives; DealData reads it to pick a decoder and clears
''' it on those paths.
''' </summary>
Public Class EX833_I_4G
    ''' <summary>
    ''' These are the values DealData stores in ModuleValue.DataType. No member is 0, so a reply
    ''' DealData does not recognise leaves DataType at 0.
    ''' </summary>
    Public Enum CommandType
        SingleSearch = 1
        ReadWrokType = 2
        SetWorkType = 3
        ReadExpandPara = 4
        '以下是常用的
        ReadLcBb = 5  '电表量程变比（不常用的）
        ReadBasicPara = 6  '电表基本信息（上电运行）
        ReadPara = 7  '读取电表参数（EX8-81-Ⅳ-1  设置0003后面的8位）
        SetPara = 8  '设置参数
        ReadElec = 9  '读电能（EX8-33-I  读0000-0003）
        ClearElec = 10 '清零电能（EX8-33-I  读0000-0003） 
    End Enum
    ''' <summary>
    ''' Carries both the settings SetPara encodes and the results DealData decodes. Fields a reply
    ''' does not cover keep their initial values.
    ''' </summary>
    Public Class ModuleValue
        Public DataType As CommandType '数据项类型
        ''' <summary>
        ''' Index 0 to 4. On the wire it is sent as the low digit index + 3, so index 2 travels as
        ''' 0101.
        ''' </summary>
        Public BtlIndex As Integer '表类型
        ''' <summary>
        ''' Index 0 to 3. It is carried in the top two bits of the configuration byte.
        ''' </summary>
        Public ParityIndex As Integer '校验类型
        Public Sblx As String '设备类型
        ''' <summary>
        ''' SetPara sends this as one byte, so it must be 0 to 255.
        ''' </summary>
        Public Addr As Integer '设备采集器地址
        ''' <summary>
        ''' These defaults remain in place after any reply that does not carry the value.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Double = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        ''' <summary>
        ''' 0 means burst mode (data 00 00) and 1 means query mode (data 00 01).
        ''' </summary>
        Public WorkTypeIndex As Integer '工作类型索引
        ''' <summary>
        ''' Selects function code 3 (index 0) or 4 (index 1) in ReadExpandPara.
        ''' </summary>
        Public GnmIndex As Integer '通讯协议索引
        ''' <summary>
        ''' Each value is a string of the form "number,unit,time", keyed by a quantity name.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String '数据采集时间
        ''' <summary>
        ''' Sent as the value divided by 10 in one byte, so 50 becomes 5.
        ''' </summary>
        Public CurDataUpdateCyc As Double '电流数据更新周期
        ''' <summary>
        ''' Sent as a single byte, so it must be 0 to 255.
        ''' </summary>
        Public BgLightTime As Double  '背光亮时长
        Public Is_I_Positive_A As Boolean = True 'A项电流正相序(停电情况下)
        Public Is_I_Positive_B As Boolean = True 'B项电流正相序(停电情况下)
        Public Is_I_Positive_C As Boolean = True 'C项电流正相序(停电情况下)
        ''' <summary>
        ''' Holds the forward energy and then the reverse energy, as bare formatted numbers with no
        ''' unit.
        ''' </summary>
        Public DNarr As New ArrayList
    End Class

    '同一个地址的单地址搜寻指令
    Public Function SingleSearch(Addr As Integer) As Byte()
        Dim arr(5) As Byte
        arr(0) = Addr
        arr(1) = &H3
        arr(2) = &H0
        arr(3) = &H0
        arr(4) = &H0
        arr(5) = &H6      '总线不规定
        Return LocalData.AddCrc(arr)
    End Function

    '读取工作模式
    Public Function ReadWrokType(Addr As Integer) As Byte()
        Dim arr(8) As Byte
        arr(0) = &H4A '是小写j  74
        arr(1) = &H59 '是大写Y  89
        arr(2) = Addr
        arr(3) = &H2  '特殊 2
        arr(4) = &H2
        arr(5) = &H0
        arr(6) = &H1
        ' The checksum is the low byte of the sum of bytes 0 to 6. For address 1 this is
        ' 74+89+1+2+2+0+1 = 169, which is &HA9.
        Dim Sum As Double = 0
        For i As Integer = 0 To 6
            Sum += arr(i)
        Next
        Sum = Sum Mod 256
        arr(7) = Sum
        arr(8) = &HD
        Return arr
    End Function
    '设置工作模式
    Public Function SetWorkType(Addr As Integer, mv As ModuleValue) As Byte()
        Dim arr(8) As Byte
        arr(0) = &H4A '是小写j  74
        arr(1) = &H59 '是大写Y  89
        arr(2) = Addr
        arr(3) = &H1  '特殊 1
        arr(4) = &H2
        ' Any index other than 0 or 1 leaves both bytes at zero, which gives the same frame as
        ' index 0.
        If mv.WorkTypeIndex = 0 Then '突发
            arr(5) = &H0
            arr(6) = &H0
        ElseIf mv.WorkTypeIndex = 1 Then '查询
            arr(5) = &H0
            arr(6) = &H1
        End If

        ' This uses the same checksum rule as ReadWrokType. Query mode with address 1 gives
        ' 74+89+1+1+2+0+1 = 168.
        Dim Sum As Double = 0
        For i As Integer = 0 To 6
            Sum += arr(i)
        Next
        Sum = Sum Mod 256
        arr(7) = Sum
        arr(8) = &HD
        Return arr 'Ex8-81-Ⅳ
    End Function

    '读取扩展参数
    Public Function ReadExpandPara(Addr As Integer, mv As ModuleValue) As Byte()
        Dim arr(5) As Byte
        arr(0) = Addr
        ' Any other GnmIndex leaves the function code byte at 0.
        If mv.GnmIndex = 0 Then
            arr(1) = &H3
        ElseIf mv.GnmIndex = 1 Then
            arr(1) = &H4
        End If
        arr(2) = &H0
        arr(3) = &H0
        arr(4) = &H0
        ' Sixteen registers produce a 37-byte reply, which DealData decodes under length case 24.
        arr(5) = &H10  '总线不规定  16
        Return LocalData.AddCrc(arr)
    End Function
    '读取表的量程变比
    Public Function ReadLcBb(Addr As Integer) As Byte()
        ' Reads five registers from register 1. ReadPara's reply has the same 15-byte shape, so
        ' the caller must set CommandName to 读取量程变比 for DealData to choose this decoder.
        Dim arr(5) As Byte
        arr(0) = Addr
        arr(1) = &H3
        arr(2) = &H0
        arr(3) = &H1
        arr(4) = &H0
        arr(5) = &H5      '总线不规定
        Return LocalData.AddCrc(arr)
    End Function
    '读取表的基本信息/上电
    Public Function ReadBasicPara(Addr As Integer) As Byte()
        ' Ten registers from &H40 produce a 25-byte reply, which DealData decodes under length
        ' case 12.
        Dim arr(5) As Byte
        arr(0) = Addr
        arr(1) = &H3
        arr(2) = &H0
        arr(3) = &H40
        arr(4) = &H0
        arr(5) = &HA      '总线不规定
        Return LocalData.AddCrc(arr)
    End Function

    '读取电表参数
    Public Function ReadPara(Addr As Integer) As Byte()
        ' Five registers from register 3 give a 15-byte reply. DealData only decodes it as
        ' parameters when CommandName is 读取参数配置.
        Dim arr(5) As Byte
        arr(0) = Addr
        arr(1) = &H3
        arr(2) = &H0
        arr(3) = &H3
        arr(4) = &H0
        arr(5) = &H5      '总线不规定
        Return LocalData.AddCrc(arr)
    End Function


    '设置表的参数
    Public Function SetPara(Addr As Integer, mv As ModuleValue) As Byte()
        ' Function &H10 writes five registers from register 3. Byte 6 is the data byte count (10),
        ' so the data occupies arr(7) to arr(16), in the order DealData's ReadPara branch reads
        ' them back.
        Dim arr(16) As Byte
        arr(0) = Addr
        arr(1) = &H10
        arr(2) = &H0
        arr(3) = &H3
        arr(4) = &H0
        arr(5) = &H5
        arr(6) = &HA
        arr(7) = Val(mv.Addr)
        Dim strVal As String = ""
        ' The high digit comes from the last two characters of Bin(ParityIndex) followed by "00",
        ' converted by BCDToHex. The low digit is BtlIndex + 3. The reader takes parity from the
        ' top two bits of this byte and the rate from the low four.
        strVal = Right(LocalData.Bin(mv.ParityIndex, ""), 2) + "00"
        strVal = LocalData.BCDToHex(strVal)
        strVal += Trim(Str(mv.BtlIndex + 3))
        arr(8) = Val("&H" + strVal + "&")
        ' Each ratio is written high byte first. For example, Ubb 300 gives 1 and 44.
        arr(9) = Val(mv.Ubb) \ 256
        arr(10) = Val(mv.Ubb) Mod 256
        arr(11) = Val(mv.Ibb) \ 256
        arr(12) = Val(mv.Ibb) Mod 256
        ' The reader multiplies this byte by 10, so any remainder below 10 is lost. Only values up
        ' to 2559 fit in the byte.
        arr(13) = Int(Val(mv.CurDataUpdateCyc) / 10)

        ' Each phase adds "1" for reverse sequence. Characters are prepended, so the final string
        ' reads "0", C, B, A. A reversed alone gives "0001".
        strVal = ""
        If mv.Is_I_Positive_A Then
            strVal += "0"
        Else
            strVal += "1"
        End If
        If mv.Is_I_Positive_B Then
            strVal = "0" + strVal
        Else
            strVal = "1" + strVal
        End If
        If mv.Is_I_Positive_C Then
            strVal = "0" + strVal
        Else
            strVal = "1" + strVal
        End If
        ' Padding to four characters places A in position 4, B in 3 and C in 2, matching the
        ' positions DealData checks.
        strVal = "0" + strVal
        strVal = LocalData.BCDToHex(strVal)
        arr(14) = Val("&H" + strVal + "&")
        arr(15) = Val(mv.BgLightTime)

        arr(16) = &H0        '总线不规定
        Return LocalData.AddCrc(arr)
    End Function

    '**************读取电能******************
    Public Function ReadElec(Addr As Integer) As Byte()
        ' Reads four registers from register 12, which hold two 32-bit counters. The 13-byte reply
        ' is decoded under length case 0.
        Dim arr(5) As Byte
        arr(0) = Addr
        arr(1) = &H3
        arr(2) = &H0
        arr(3) = &HC '12
        arr(4) = &H0
        arr(5) = &H4    '总线不规定
        Return LocalData.AddCrc(arr)
    End Function


    '**************清除电能******************
    Public Function ClearElec(Addr As Integer) As Byte()
        ' Writes eight zero bytes (byte count 8) over the same four registers that ReadElec reads,
        ' setting both energy counters to zero.
        Dim arr(14) As Byte
        arr(0) = Addr
        arr(1) = &H10
        arr(2) = &H0
        arr(3) = &HC    '12
        arr(4) = &H0
        arr(5) = &H4
        arr(6) = &H8
        For i As Integer = 0 To 7
            arr(7 + i) = &H0
        Next
        Return LocalData.AddCrc(arr)
    End Function


    ''' <summary>
    ''' U0, I0, Ubb and Ibb are used only for scaling in the basic-information and energy cases. The
    ''' function returns Nothing when JudgeCheck rejects the frame. Otherwise it returns a
    ''' ModuleValue whose DataType stays 0 if no branch matched.
    ''' </summary>
    Public Function DealData(Data As Byte(), U0 As Double, I0 As Double, Ubb As Double, Ibb As Double) As ModuleValue

        Dim mv As New ModuleValue
        ' Every raw value is multiplied by stdV. At 1, readings are not changed.
        Dim stdV As Double = 1 '标准电表倍数

        Dim arr As New ArrayList
        ' Both header bytes must match for the summed-byte branch; any other frame goes to
        ' JudgeCheck. Data must hold at least 8
        ' bytes here.
        If (Data(0) = &H6A AndAlso Data(1) = &H4F) Then '6A 4F 5161==== a1
            ' The checksum rule is the same as for requests. On a mismatch the function returns an
            ' empty ModuleValue and leaves CommandName set.
            Dim Sum As Double = 0
            For i As Integer = 0 To 6
                Sum += Data(i)
            Next
            Sum = Sum Mod 256
            If (Data(7) = Sum) Then
                ' Both work-mode replies share this shape, so only CommandName tells them apart.
                If LocalData.CommandName = "读取工作模式" Then
                    mv.DataType = CommandType.ReadWrokType
                    ' Any other data bytes leave WorkTypeIndex at its default of 0.
                    If Data(5) = 0 And Data(6) = 0 Then
                        mv.WorkTypeIndex = 0
                        mv.GnmIndex = 0
                    ElseIf Data(5) = 0 And Data(6) = 1 Then
                        mv.WorkTypeIndex = 1
                    End If
                ElseIf LocalData.CommandName = "设置工作模式" Then
                    mv.DataType = CommandType.SetWorkType
                End If
                LocalData.CommandName = ""
            End If
            Return mv
        Else
            If (LocalData.JudgeCheck(Data)) Then
                Dim ftj As Byte = Data(1)
                If ftj = &H3 Then
                    ' The length is the reply minus 13. Lengths 17, 37, 15, 25 and 13 map to cases
                    ' 4, 24, 2, 12 and 0, which match the register counts of the requests. Any
                    ' other length returns DataType 0.
                    Select Case Data.Length - 13
                        Case 4
                            mv.DataType = CommandType.SingleSearch
                            mv.Addr = Data(9)
                            ' For example, E0 81 gives "E081". Data(3) is not padded, so a value
                            ' below &H10 gives a single digit and falls to the unknown model.
                            Dim key As String = Trim(Hex(Data(3)) + Right("0" + Hex(Data(4)), 2))
                            Select Case key
                                Case "E081"
                                    mv.Sblx = "EX8-33-I型(移动版)"
                                Case "E082"
                                    mv.Sblx = "EX8-33-II型(移动版)"
                                Case "E083"
                                    mv.Sblx = "EX8-33-III型(移动版)"
                                Case "E084"
                                    mv.Sblx = "EX8-33-IV型(移动版)"
                                Case Else
                                    mv.Sblx = "*******" '未知型号
                            End Select

                            ' Values are read high byte first. Bytes 0 and 250 give 250.
                            mv.U0 = stdV * Data(5) * 256 + Data(6)
                            ' I0 comes in tenths: raw 15 gives 1.5.
                            mv.I0 = (stdV * Data(7) * 256 + Data(8)) / 10
                            ' Data(10) is skipped.
                            mv.Ubb = stdV * Data(11) * 256 + Data(12)
                            mv.Ibb = stdV * Data(13) * 256 + Data(14)
                        Case 24
                            mv.DataType = CommandType.ReadExpandPara
                            arr = New ArrayList
                            Dim hsh As New Dictionary(Of String, String)

                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' These are decimal exponents applied to the voltage, current and
                            ' power readings below.
                            Dim Uwc As Double = Data(23)
                            Dim Iwc As Double = Data(24)
                            Dim Pwc As Double = Data(25)
                            Dim PQBW As Double = Data(26)
                            Dim ggl As Double = 0 '功率因数符号
                            Dim pl As Double = 0 '频率符号
                            ' PQBW becomes two hex digits, each expanded by ZHuanHuan. Character 1
                            ' comes from the high digit and character 5 is the first character of
                            ' the low digit's text.
                            Dim PQBWBinary As String = Right("0" + Hex(PQBW), 2)
                            Dim str As String = LocalData.ZHuanHuan(Left(PQBWBinary, 1)) + LocalData.ZHuanHuan(Right(PQBWBinary, 1))
                            If Mid(str, 1, 1) = "1" Then 'P+
                                ggl = -1
                            Else
                                ggl = 1
                            End If
                            If Mid(str, 5, 1) = "1" Then 'Q+
                                pl = -1
                            Else
                                pl = 1
                            End If

                            Dim valStr As String = ""  '12-16

                            ' Each value is the raw reading / 10000 × 10^exponent. Raw 22000 with
                            ' Uwc 2 gives 220.0.
                            valStr = Format(stdV * (stdV * Data(3) * 256 + Data(4)) / 10000 * 10 ^ Uwc, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("A相电压", valStr)
                            valStr = Format(stdV * (stdV * Data(5) * 256 + Data(6)) / 10000 * 10 ^ Uwc, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("B相电压", valStr)
                            valStr = Format(stdV * (stdV * Data(7) * 256 + Data(8)) / 10000 * 10 ^ Uwc, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("C相电压", valStr)

                            valStr = Format(stdV * (stdV * Data(9) * 256 + Data(10)) / 10000 * 10 ^ Iwc, "#0.000")
                            valStr += ",A," + mv.GatherTime
                            hsh.Add("A相电流", valStr)
                            valStr = Format(stdV * (stdV * Data(11) * 256 + Data(12)) / 10000 * 10 ^ Iwc, "#0.000")
                            valStr += ",A," + mv.GatherTime
                            hsh.Add("B相电流", valStr)
                            valStr = Format(stdV * (stdV * Data(13) * 256 + Data(14)) / 10000 * 10 ^ Iwc, "#0.000")
                            valStr += ",A," + mv.GatherTime
                            hsh.Add("C相电流", valStr)

                            ' pl, taken from character 5, signs active power. ggl, taken from
                            ' character 1, signs reactive power on the next entry.
                            valStr = Format(pl * stdV * (stdV * Data(15) * 256 + Data(16)) / 10000 * 10 ^ Pwc, "#0.000")
                            valStr += ",W," + mv.GatherTime
                            hsh.Add("有功功率", valStr)
                            valStr = Format(ggl * stdV * (stdV * Data(17) * 256 + Data(18)) / 10000 * 10 ^ Pwc, "#0.000")
                            valStr += ",var," + mv.GatherTime
                            hsh.Add("无功功率", valStr)
                            ' No exponent is applied to these two. Power factor 950 gives 0.950,
                            ' and frequency 5000 gives 50.00.
                            valStr = Format(stdV * (stdV * Data(19) * 256 + Data(20)) / 1000, "#0.000")
                            valStr += ",," + mv.GatherTime
                            hsh.Add("功率因数", valStr)
                            valStr = Format(stdV * (stdV * Data(21) * 256 + Data(22)) / 100, "#0.00")
                            valStr += ",Hz," + mv.GatherTime
                            hsh.Add("频率", valStr)

                            '----------------------------------------------------------------
                            Dim DN As Double = 0
                            '-------------------------
                            '正向有功电能
                            DN = stdV * Data(27) * 256 ^ 3 + stdV * Data(28) * 256 ^ 2
                            ' Four bytes form a big-endian count in thousandths. Bytes 0 0 48 57
                            ' give 12345, which becomes 12.3450 kWh.
                            DN += stdV * Data(29) * 256 + stdV * Data(30)
                            DN = DN / 1000
                            valStr = Format(DN, "#0.0000")
                            ' arr keeps only the number, while hsh adds the unit and time.
                            arr.Add(valStr)
                            valStr += ",kWh," + mv.GatherTime '位号
                            hsh.Add("正向有功总电能", valStr)

                            '-------------------------
                            '反向有功电能
                            DN = stdV * Data(31) * 256 ^ 3 + stdV * Data(32) * 256 ^ 2
                            DN += stdV * Data(33) * 256 + stdV * Data(34)
                            DN = DN / 1000
                            valStr = Format(DN, "#0.0000")
                            arr.Add(valStr)
                            valStr += ",kWh," + mv.GatherTime '位号
                            hsh.Add("反向有功总电能", valStr)
                            mv.DNarr = arr
                            mv.ValueHsh = hsh

                        Case 2
                            If (LocalData.CommandName = "读取量程变比") Then
                                mv.DataType = CommandType.ReadLcBb
                                mv.U0 = stdV * Data(3) * 256 + Data(4)
                                mv.I0 = (stdV * Data(5) * 256 + Data(6)) / 10
                                ' Data(7) and Data(8) are skipped.
                                mv.Ubb = stdV * Data(9) * 256 + Data(10)
                                mv.Ibb = stdV * Data(11) * 256 + Data(12)
                            ElseIf LocalData.CommandName = "读取参数配置" Then
                                mv.DataType = CommandType.ReadPara
                                mv.Addr = Data(3)
                                ' The top two characters give the parity index. The bottom four
                                ' give the rate index as value − 3, the reverse of SetPara.
                                ' Patterns that match no branch leave the index at 0.
                                Dim bins As String = Right(LocalData.Bin(Data(4), ""), 8)
                                Dim par As String = Left(bins, 2)
                                If (par = "00") Then
                                    mv.ParityIndex = 0
                                ElseIf (par = "01") Then
                                    mv.ParityIndex = 1
                                ElseIf (par = "10") Then
                                    mv.ParityIndex = 2
                                ElseIf (par = "11") Then
                                    mv.ParityIndex = 3
                                End If
                                Dim btl As String = Right(bins, 4)
                                If (btl = "0011") Then
                                    mv.BtlIndex = 0
                                ElseIf (btl = "0100") Then
                                    mv.BtlIndex = 1
                                ElseIf (btl = "0101") Then
                                    mv.BtlIndex = 2
                                ElseIf (btl = "0110") Then
                                    mv.BtlIndex = 3
                                ElseIf (btl = "0111") Then
                                    mv.BtlIndex = 4
                                End If

                                mv.Ubb = stdV * Data(5) * 256 + Data(6)
                                mv.Ibb = stdV * Data(7) * 256 + Data(8)
                                mv.CurDataUpdateCyc = Data(9) * 10

                                ' Only the low hex digit of Data(10) is used. Positions 4, 3 and 2
                                ' of its expansion hold phases A, B and C, in the order SetPara
                                ' writes them.
                                Dim temp As String = Right("0" + Hex(Data(10)), 1)
                                temp = LocalData.ZHuanHuan(temp)
                                If (Mid(temp, 4, 1) = "0") Then
                                    mv.Is_I_Positive_A = True '电流正相序
                                Else
                                    mv.Is_I_Positive_A = False '电流反相序
                                End If
                                If (Mid(temp, 3, 1) = "0") Then
                                    mv.Is_I_Positive_B = True '电流正相序
                                Else
                                    mv.Is_I_Positive_B = False  '电流反相序
                                End If
                                If (Mid(temp, 2, 1) = "0") Then
                                    mv.Is_I_Positive_C = True '电流正相序
                                Else
                                    mv.Is_I_Positive_C = False  '电流反相序
                                End If
                                mv.BgLightTime = Data(11)
                            End If
                            ' CommandName is cleared even when it matched neither name.
                            LocalData.CommandName = ""
                        Case 12
                            '读取基本信息
                            mv.DataType = CommandType.ReadBasicPara
                            Dim hsh As New Dictionary(Of String, String)
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                            ' These scale factors come from the caller's arguments, not from the
                            ' reply.
                            Dim UU0 As Double = stdV * Val(U0) * Val(Ubb)
                            Dim II0 As Double = stdV * Val(I0) * Val(Ibb)
                            Dim PP0 As Double = stdV * Val(U0) * Val(Ubb) * Val(I0) * Val(Ibb)

                            Dim valStr As String = ""

                            ' The raw reading is multiplied by UU0 and divided by 10000. Raw 8800
                            ' with U0 250 and Ubb 1 gives 220.0 V.
                            valStr = Format(stdV * (stdV * Data(3) * 256 + Data(4)) * UU0 / 10000, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("A相电压", valStr)
                            valStr = Format(stdV * (stdV * Data(5) * 256 + Data(6)) * UU0 / 10000, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("B相电压", valStr)
                            valStr = Format(stdV * (stdV * Data(7) * 256 + Data(8)) * UU0 / 10000, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("C相电压", valStr)
                            '取电压,只要A或B或C任何一个的线电压
                            valStr = Format(stdV * (stdV * Data(9) * 256 + Data(10)) * UU0 / 10000, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("AB线电压", valStr)
                            valStr = Format(stdV * (stdV * Data(11) * 256 + Data(12)) * UU0 / 10000, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("BC线电压", valStr)
                            valStr = Format(stdV * (stdV * Data(13) * 256 + Data(14)) * UU0 / 10000, "#0.0")
                            valStr += ",V," + mv.GatherTime
                            hsh.Add("AC线电压", valStr)


                            ' Raw 10000 with I0 5 and Ibb 1 gives 5.000 A.
                            valStr = Format(stdV * (stdV * Data(15) * 256 + Data(16)) * II0 / 10000, "#0.000")
                            valStr += ",A," + mv.GatherTime
                            hsh.Add("A相电流", valStr)
                            valStr = Format(stdV * (stdV * Data(17) * 256 + Data(18)) * II0 / 10000, "#0.000")
                            valStr += ",A," + mv.GatherTime
                            hsh.Add("B相电流", valStr)
                            valStr = Format(stdV * (stdV * Data(19) * 256 + Data(20)) * II0 / 10000, "#0.000")
                            valStr += ",A," + mv.GatherTime
                            hsh.Add("C相电流", valStr)

                            '功率
                            valStr = Format(stdV * LocalData.BM(Data(21), Data(22)) * 3 * PP0 / 10000, "#0.000")
                            valStr += ",W," + mv.GatherTime
                            hsh.Add("有功功率", valStr)
                            mv.ValueHsh = hsh

                        Case 0
                            mv.DataType = CommandType.ReadElec
                            arr = New ArrayList
                            Dim hsh As New Dictionary(Of String, String)
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim DN As Double = 0
                            Dim valStr As String = ""

                            '-------------------------
                            '正向有功电能
                            DN = stdV * Data(3) * 256 ^ 3 + stdV * Data(4) * 256 ^ 2
                            DN += stdV * Data(5) * 256 + stdV * Data(6)

                            ' A count of 43200 with U0 250 and I0 5 gives 43200 × 1250 / 10800000
                            ' = 5.0000 kWh.
                            DN = stdV * DN * Val(U0) * Val(I0) / 10800000

                            valStr = Format(DN, "0.0000")
                            arr.Add(valStr)
                            valStr += ",kWh," + mv.GatherTime '位号
                            hsh.Add("正向有功总电能", valStr)


                            '-------------------------
                            '反向有功电能
                            DN = stdV * Data(7) * 256 ^ 3 + stdV * Data(8) * 256 ^ 2
                            DN += stdV * Data(9) * 256 + stdV * Data(10)

                            DN = stdV * DN * Val(U0) * Val(I0) / 10800000
                            valStr = Format(DN, "0.0000")
                            arr.Add(valStr)
                            valStr += ",kWh," + mv.GatherTime '位号
                            hsh.Add("反向有功总电能", valStr)
                            mv.DNarr = arr
                            mv.ValueHsh = hsh

                    End Select

                ElseIf (ftj = &H10) Then
                    ' A write reply echoes the start register. Bytes 00 0C give "000C". Any other
                    ' register leaves DataType at 0.
                    Dim key As String = Right("00" + Hex(Data(2)), 2) + Right("00" + Hex(Data(3)), 2)
                    Select Case key
                        Case "0003"
                            mv.DataType = CommandType.SetPara '设置表的参数
                        Case "000C"
                            mv.DataType = CommandType.ClearElec '清除电能
                    End Select
                End If
                Return mv
            Else
                ' Callers have to tell this Nothing apart from a returned ModuleValue whose
                ' DataType is 0.
                Return Nothing
            End If
        End If


    End Function
End Class
