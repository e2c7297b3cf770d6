' Turns one reply frame from the device into a ModuleValue: JudgeCheck must accept the frame, then
' the function code in Data(1) and, for function code 3, the array length choose how the bytes are
' decoded. Raw counts are scaled with the U0, I0, Ubb and Ibb arguments, and several branches also
' look at LocalData.CommandName because two commands can produce frames of the same length. State
' is kept between calls in class fields: the phase angle display reply fills XJXS, which a later
' phase angle read uses to hide channels, and the warning data reply fills EX8WarnStart, which a
' later warning state read uses to blank cells. Those two replies therefore have to be decoded
' first for the later ones to reflect current flags. Frames that fail the check or carry an
' unlisted function code give Nothing.
Partial Public Class EX8SwitchIn4Driver
    ''' <summary>
    ''' Most values start at Data(3) as big-endian byte pairs or four-byte groups. The result is a
    ''' filled ModuleValue, Nothing when JudgeCheck rejects the frame or Data(1) is not 1, 2, 3, 5
    ''' or 16, and, for function code 3 with an unlisted length, a ModuleValue whose DataType was
    ''' never set. The warning status branch also writes zeros into Data, and since arrays are
    ''' passed by reference the caller sees that change.
    ''' </summary>
    Public Function DealData(Data() As Byte, U0 As Double, I0 As Double, Ubb As Double, Ibb As Double) As ModuleValue
        Dim ReadValue As New ModuleValue
        ' Filled only by the energy and live measurement branches, keyed by the Chinese label of
        ' each quantity; every value is one string of number, unit and gather time joined by
        ' commas, e.g. "12.015,kWh," followed by the timestamp.
        Dim valueHsh As New Dictionary(Of String, String)
        ' bl is set to 1 here and again below and never changed, so multiplying by it leaves every
        ' value as it is; what it does do is make each expression it leads evaluate in Double.
        Dim bl As Double = 1
        ' u, i and p are per-branch scale factors: u = U0*Ubb for voltages, i = I0*Ibb for
        ' currents and p = their product for powers; p is also reused as a scratch variable for
        ' raw counts in several branches.
        Dim u As Double = 0
        Dim i As Double = 0
        Dim p As Double = 0
        Dim value As String = ""
        ' Collects the eight energy counters as Doubles, in frame order, for the energy branch.
        Dim dnAry As New ArrayList
        bl = 1
        '合格性判断
        If JudgeCheck(Data) = True Then
            ' Data(1) is the function code: 1 and 2 are state reads handed to DealReadSwitch, 3 is
            ' a register read told apart by array length, 5 and 16 acknowledge writes, and
            ' anything else gives Nothing.
            Select Case Data(1)
                Case 1
                    ReadValue.DataType = CommandType.ReadJDQOut
                    ' DealReadSwitch receives the whole frame and a mode number, 1 here and 2 in
                    ' the next case, and returns the state array.
                    ReadValue.ArrSwitchState = DealReadSwitch(Data, 1)
                Case 2
                    ReadValue.DataType = CommandType.ReadSwitchIn
                    ReadValue.ArrSwitchState = DealReadSwitch(Data, 2)
                Case 5
                    ' A function 5 reply does not say which write it acknowledges, so the name of
                    ' the command last issued decides; Trim makes trailing spaces in the name
                    ' harmless here, while the other branches compare the name exactly.
                    If LocalData.CommandName.Trim = "设置开关" Then
                        ReadValue.DataType = CommandType.SetSwitchout
                    Else
                        ' Any other command name, including an empty one, is reported as the relay
                        ' output write.
                        ReadValue.DataType = CommandType.SetJDQOUT
                    End If
                Case 3
                    ' For function code 3 the total length of the array picks the decoder; a
                    ' length not listed leaves DataType unset and falls through to the final
                    ' Return ReadValue.
                    Dim len As Integer = Data.Length
                    Select Case len
                        Case 69 '读取费率参数
                            ReadValue.DataType = CommandType.ReadRatePara
                            ' Sixteen rate values, four bytes each, big-endian from Data(3) to
                            ' Data(66).
                            For k = 0 To 15
                                ' Bytes 00 01 00 00 give 65536; with U0=220, I0=5 and Ubb=Ibb=1
                                ' the next line yields 65536*1100/6000000 ≈ 12.0149, stored as the
                                ' string "12.0149".
                                p = bl * Data(3 + k * 4) * 2 ^ 24 + bl * Data(4 + k * 4) * 2 ^ 16 + bl * Data(5 + k * 4) * 2 ^ 8 + Data(6 + k * 4)
                                p = bl * p * U0 * I0 * Ubb * Ibb / 6000000
                                ReadValue.RatePara(k) = Format(p, "0.0000")
                            Next
                        Case 9                    '读相角显示  
                            ' Length 9 is shared by the phase angle display read and the rate time
                            ' slot read, so the command name picks which; only the exact name
                            ' selects the display branch, every other name falls to the time slot
                            ' decoding.
                            If LocalData.CommandName = "读相角显示" Then
                                ReadValue.DataType = CommandType.ReadXJXS
                                Dim rx As String = ""
                                Dim rx2 As String = ""
                                ' Hex of the 16-bit word Data(3)*256+Data(4), keeping its last two
                                ' hex digits; Hex does not pad, so when the whole word is below 16
                                ' only one digit is kept.
                                rx = Right(Hex(bl * (Data(3) * 256 + Data(4))), 2)
                                rx = Right(rx, 2)
                                rx = ZHuanHuan(rx)
                                ' Characters 3 and 4 of the ZHuanHuan result choose the first
                                ' digit of rx2: "00" gives 1, "01" gives 2, "10" gives 3; any
                                ' other pair leaves rx2 empty.
                                If Mid(rx, 3, 2) = "00" Then
                                    rx2 = "1"
                                End If
                                If Mid(rx, 3, 2) = "01" Then
                                    rx2 = "2"
                                End If
                                If Mid(rx, 3, 2) = "10" Then
                                    rx2 = "3"
                                End If
                                ' The second digit of rx2 comes from the low hex digit of Data(6),
                                ' tested the same way, so rx2 ends up as a two-character code such
                                ' as "12" or "31", or a shorter one when a pair matched nothing.
                                rx = Right("0" & Hex(Data(6)), 1)
                                rx = ZHuanHuan(rx)
                                If Mid(rx, 3, 2) = "00" Then
                                    rx2 = rx2 & "1"
                                End If
                                If Mid(rx, 3, 2) = "01" Then
                                    rx2 = rx2 & "2"
                                End If
                                If Mid(rx, 3, 2) = "10" Then
                                    rx2 = rx2 & "3"
                                End If
                                ' XJXS is a class field of eight flags that the phase angle read
                                ' later uses to decide which of its eight angles to show; each
                                ' case below, Case Else included, sets all eight, so no flag
                                ' survives from an earlier reply.
                                For k = 0 To 7
                                    Select Case rx2
                                        ' Traced per code: "11" enables channels 0 to 4, "13"
                                        ' enables 0, 1, 2 and 4, "12" enables 0 to 2, "21", "22"
                                        ' and "23" enable 1, 2 and 4, "31" and "33" enable 5 to 7,
                                        ' "32" enables 5 and 6.
                                        Case "11"
                                            If k >= 5 Then
                                                XJXS(k) = False
                                            Else
                                                XJXS(k) = True
                                            End If
                                        Case "13"
                                            If k = 3 Or k >= 5 Then
                                                XJXS(k) = False
                                            Else
                                                XJXS(k) = True
                                            End If

                                        Case "12"
                                            If k >= 3 Then
                                                XJXS(k) = False
                                            Else
                                                XJXS(k) = True
                                            End If

                                        Case "21", "23", "22"
                                            If k = 0 Or k = 3 Or k >= 5 Then
                                                XJXS(k) = False
                                            Else
                                                XJXS(k) = True
                                            End If

                                        Case "31", "33"

                                            If k < 5 Then
                                                XJXS(k) = False
                                            Else
                                                XJXS(k) = True
                                            End If

                                        Case "32"
                                            If k <> 5 And k <> 6 Then
                                                XJXS(k) = False
                                            Else
                                                XJXS(k) = True
                                            End If

                                        ' Any other code, including a one-character or empty rx2,
                                        ' hides all eight channels.
                                        Case Else
                                            XJXS(k) = False
                                    End Select
                                Next
                            Else
                                '读费率时段
                                ReadValue.DataType = CommandType.ReadTimeRate
                                ' Hour and minute are stored as hex digits read back as decimal:
                                ' byte 0x23 becomes "23" and Val gives 23; Val stops at the first
                                ' letter, so 0x1A gives 1.
                                ReadValue.TimeRateHour = Val(Hex(Data(3)))
                                ReadValue.TimeRateMinute = Val(Hex(Data(4)))
                                ' Data(6) counts rates from 1 in the frame; subtracting 1 makes
                                ' the number zero-based, so byte 1 becomes rate 0.
                                ReadValue.TimeRateNum = Data(6) - 1
                            End If


                        Case 17                   '读时间
                            ' Six time fields sit at every second byte from Data(4), so only the
                            ' low byte of each 16-bit register is used; Format pads to two digits,
                            ' so 5 becomes "05".
                            ReadValue.DataType = CommandType.ReadTime
                            ReadValue.Years = Format(Data(4), "00")
                            ReadValue.Months = Format(Data(6), "00")
                            ReadValue.Days = Format(Data(8), "00")
                            ReadValue.Hours = Format(Data(10), "00")
                            ReadValue.Minutes = Format(Data(12), "00")
                            ReadValue.Seconds = Format(Data(14), "00")

                        Case 67                   '读告警数据
                            ' Length 67 carries three 16-bit flag words at Data(3), Data(7) and
                            ' Data(9), a time value from Data(5) and Data(6), and nine warning
                            ' entries read at Data(12), Data(14) and Data(15)-Data(16) plus k*6
                            ' for k from 0 to 8.
                            ReadValue.DataType = CommandType.ReadWarnData
                            Dim rx As String = ""
                            Dim bff As String = ""
                            Dim dz As Integer
                            ' The scale factors are set before the entries so the per-code scaling
                            ' further down can use them.
                            u = bl * U0 * Ubb
                            i = bl * I0 * Ibb
                            p = bl * U0 * I0 * Ubb * Ibb
                            For k = 0 To 1
                                ' rx becomes four hex digits, two per byte, so the bytes 01 02
                                ' give "0102".
                                rx = rx & Right("00" & Hex(Data(k + 3)), 2)
                            Next
                            ' The outer loop repeats the same conversion of rx nine times,
                            ' appending to bff and keeping only its rightmost 16 characters on
                            ' every pass; the flags are read from bff as it stands after each
                            ' pass.
                            For k = 0 To 8
                                For j = 1 To 4
                                    bff = bff & ZHuanHuan(Mid(rx, j, 1))
                                Next
                                bff = Right("00000000" & bff, 16)
                                dz = 16
                                ' BJZT is a class field and is replaced with a fresh nine-element
                                ' array on every pass, so nothing from an earlier reply is kept in
                                ' it.
                                BJZT = New Object(8) {}
                                ' Characters are read from position 16 down to 8, so flag 0 comes
                                ' from the last character of bff and flag 8 from the ninth;
                                ' comparing the one-character string to 0 converts it to a number.
                                For j = 0 To 8
                                    BJZT(j) = Mid(bff, dz, 1)
                                    If BJZT(j) = 0 Then
                                        ReadValue.WarnStart(j) = 0
                                        ' EX8WarnStart is a class field that outlives this call;
                                        ' the warning state read later blanks the display cells
                                        ' whose flag here is 0, so this reply has to be decoded
                                        ' before that one.
                                        EX8WarnStart(j) = 0
                                    Else
                                        ReadValue.WarnStart(j) = 1
                                        EX8WarnStart(j) = 1
                                    End If
                                    dz = dz - 1
                                Next

                            Next
                            ' The two bytes are added, not combined as a 16-bit word, and the sum
                            ' is multiplied by 300: bytes 1 and 2 give (1+2)*300 = 900.
                            ReadValue.WarnTime = (bl * Data(5) + Data(6)) * 300
                            ' Both strings must be emptied here; otherwise the next hex digits
                            ' would be appended to the old rx and Mid would keep reading the first
                            ' word.
                            rx = ""
                            bff = ""
                            ' Second flag word, from Data(7) and Data(8), fills WarnKG2 in the
                            ' same character order; unlike the first word it does not touch
                            ' EX8WarnStart.
                            For k = 0 To 1
                                rx = rx & Right("00" & Hex(Data(k + 7)), 2)
                            Next
                            For k = 0 To 8
                                For j = 1 To 4
                                    bff = bff & ZHuanHuan(Mid(rx, j, 1))
                                Next
                                bff = Right("00000000" & bff, 16)
                                dz = 16
                                BJZT = New Object(8) {}
                                For j = 0 To 8
                                    BJZT(j) = Mid(bff, dz, 1)
                                    If BJZT(j) = 0 Then
                                        ReadValue.WarnKG2(j) = 0
                                    Else
                                        ReadValue.WarnKG2(j) = 1
                                    End If
                                    dz = dz - 1
                                Next
                            Next
                            ' Cleared again so the third word starts from empty strings.
                            rx = ""
                            bff = ""
                            ' Third flag word, from Data(9) and Data(10), fills WarnKG3 the same
                            ' way.
                            For k = 0 To 1
                                rx = rx & Right("00" & Hex(Data(k + 9)), 2)
                            Next
                            For k = 0 To 8
                                For j = 1 To 4
                                    bff = bff & ZHuanHuan(Mid(rx, j, 1))
                                Next
                                bff = Right("00000000" & bff, 16)
                                dz = 16
                                BJZT = New Object(8) {}
                                For j = 0 To 8
                                    BJZT(j) = Mid(bff, dz, 1)
                                    If BJZT(j) = 0 Then
                                        ReadValue.WarnKG3(j) = 0
                                    Else
                                        ReadValue.WarnKG3(j) = 1
                                    End If
                                    dz = dz - 1
                                Next
                            Next
                            ' For entry k, Data(12+k*6) is the parameter code and Data(14+k*6)
                            ' goes to WarnSX; Data(11+k*6) and Data(13+k*6) are not read.
                            For k = 0 To 8
                                ReadValue.WarnSX(k) = Data(14 + k * 6)
                                ReadValue.WarnPara(k) = Data(12 + k * 6)
                            Next
                            ' The pair Data(15+k*6), Data(16+k*6) is scaled by the entry's code: 0
                            ' divides by 100, 1-8 multiply by u/10000, 9-13 by i/10000, the power
                            ' codes by p/10000 (times 3 more for 17, 21, 25 and 32-34), and 26-31
                            ' divide by 10000. A code above 35 matches no case and leaves
                            ' WarnData(k) unset.
                            For k = 0 To 8
                                Select Case ReadValue.WarnPara(k)
                                    Case 0
                                        ' Code 0 example: raw 5000 gives 5000/100 = 50.
                                        ReadValue.WarnData(k) = bl * (bl * Data(15 + k * 6) * 256 + Data(16 + k * 6)) / 100
                                    Case 1, 2, 3, 4, 5, 6, 7, 8
                                        ' Codes 1 to 8 example: raw 10000 with U0=220 and Ubb=1
                                        ' gives 10000*220/10000 = 220.
                                        ReadValue.WarnData(k) = bl * (bl * Data(15 + k * 6) * 256 + Data(16 + k * 6)) * u / 10000
                                    Case 9, 10, 11, 12, 13
                                        ReadValue.WarnData(k) = bl * (bl * Data(15 + k * 6) * 256 + Data(16 + k * 6)) * i / 10000
                                    Case 14, 15, 16, 18, 19, 20, 22, 23, 24
                                        ' From code 14 on the two bytes go through BM, while codes
                                        ' 0 to 13 use the plain unsigned combination high*256+low.
                                        ReadValue.WarnData(k) = bl * (bl * BM(Data(15 + k * 6), Data(16 + k * 6))) * p / 10000
                                    Case 17, 21, 25
                                        ReadValue.WarnData(k) = bl * (bl * BM(Data(15 + k * 6), Data(16 + k * 6))) * p * 3 / 10000
                                    Case 26, 27, 28, 29, 30, 31
                                        ReadValue.WarnData(k) = bl * (bl * BM(Data(15 + k * 6), Data(16 + k * 6))) / 10000
                                    Case 32, 33, 34
                                        ReadValue.WarnData(k) = bl * (bl * BM(Data(15 + k * 6), Data(16 + k * 6))) * p * 3 / 10000
                                    Case 35
                                        ' Code 35 has no numeric value: WarnData gets the text "无"
                                        ' and WarnSX is forced to 2, replacing the byte stored a
                                        ' moment ago.
                                        ReadValue.WarnData(k) = "无"
                                        ReadValue.WarnSX(k) = 2
                                End Select
                            Next
                        Case 53  '读取告警参数
                            ' Length 53 is the parameter block; every field sits at a fixed
                            ' offset, and this branch returns directly instead of reaching the
                            ' shared Return.
                            ReadValue.DataType = CommandType.ReadPara
                            '数据地址
                            ReadValue.Addr = bl * Data(3) * 256 + Data(4)
                            '获得485通讯波特率
                            p = bl * Data(6)
                            ' The baud code must be 3 to 8 and is stored as an index 0 to 5, so
                            ' code 5 gives index 2. An out-of-range code shows a message box and
                            ' leaves the function at once, so the caller gets the function's
                            ' default result instead of ReadValue and no later field is read.
                            If p > 8 Or p < 3 Then
                                MsgBox("响应波特率的值超出3～8的范围")
                                Exit Function
                            Else
                                ReadValue.BtlIndex485 = p - 3
                            End If
                            '获得232通讯波特率
                            p = bl * Data(8)
                            ' Same range check and mapping for the 232 port's code in Data(8);
                            ' Data(5) and Data(7) are not read.
                            If p > 8 Or p < 3 Then
                                MsgBox("响应波特率的值超出3～8的范围")
                                Exit Function
                            Else
                                ReadValue.BtlIndex232 = p - 3
                            End If
                            '额定线电压UN（V）
                            ReadValue.Ubb = bl * Data(9) * 256 + Data(10)
                            '额定线电流IN（A）
                            ReadValue.Ibb = bl * Data(11) * 256 + Data(12)
                            '接线方式1
                            value = Right(Hex(bl * (Data(13) * 256 + Data(14))), 2)
                            ' value holds the last two hex digits of the word at Data(13) and
                            ' Data(14), unpadded when the word is below 16.
                            value = Right(value, 2)
                            value = ZHuanHuan(value)
                            ' Characters 3 and 4 of the ZHuanHuan result map "00", "01" and "10"
                            ' to VLNindex 0, 1 and 2; any other pair leaves VLNindex as it was.
                            If Mid(value, 3, 2) = "00" Then
                                ReadValue.VLNindex = 0
                            End If
                            If Mid(value, 3, 2) = "01" Then
                                ReadValue.VLNindex = 1
                            End If
                            If Mid(value, 3, 2) = "10" Then
                                ReadValue.VLNindex = 2
                            End If
                            '接线方式2
                            value = Right("0" & Hex(Data(16)), 1)
                            ' Only the low hex digit of Data(16) is used for ICTindex, with the
                            ' same 00/01/10 to 0/1/2 mapping; the next block reads Data(15), the
                            ' byte before it.
                            value = ZHuanHuan(value)
                            If Mid(value, 3, 2) = "00" Then
                                ReadValue.ICTindex = 0
                            End If
                            If Mid(value, 3, 2) = "01" Then
                                ReadValue.ICTindex = 1
                            End If
                            If Mid(value, 3, 2) = "10" Then
                                ReadValue.ICTindex = 2
                            End If
                            '接线方式3
                            value = Right("0" & Hex(Data(15)), 1)
                            ' Characters 4, 3 and 2 of the converted low digit of Data(15) set
                            ' IAfx, IBfx and ICfx in turn; a "0" gives True and anything else
                            ' False.
                            value = ZHuanHuan(value)
                            If Mid(value, 4, 1) = "0" Then
                                ReadValue.IAfx = True
                            Else
                                ReadValue.IAfx = False
                            End If
                            If Mid(value, 3, 1) = "0" Then
                                ReadValue.IBfx = True
                            Else
                                ReadValue.IBfx = False
                            End If
                            If Mid(value, 2, 1) = "0" Then
                                ReadValue.ICfx = True
                            Else
                                ReadValue.ICfx = False
                            End If
                            '电能刷新周期
                            p = bl * Data(17) * 256 + Data(18)
                            ' The refresh period is stored in tenths. Below 10 the text is built
                            ' by hand: raw 5 gives Str(0.5) = " .5", trimmed to ".5" and prefixed
                            ' to "0.5", while raw 0 gives "00". From 10 on the value is just
                            ' divided, so 25 gives 2.5.
                            If p < 10 Then
                                ReadValue.UpdateTime = Trim("0" & Trim(Str(p / 10)))
                            Else
                                ReadValue.UpdateTime = (bl * Data(17) * 256 + Data(18)) / 10
                            End If
                            '电能与脉冲关联接口1
                            value = Right("0" & Hex(bl * Data(19) * 256 + Data(20)), 2)
                            ' Only the last hex digit of the word at Data(19) and Data(20) is
                            ' kept; the converted patterns "0000" to "1000" map to 0 to 8, and any
                            ' other pattern leaves ElecMC1index as it was.
                            value = Right(value, 1)
                            value = ZHuanHuan(value)
                            Select Case Mid(value, 1, 4)
                                Case "0000"
                                    ReadValue.ElecMC1index = 0
                                Case "0001"
                                    ReadValue.ElecMC1index = 1
                                Case "0010"
                                    ReadValue.ElecMC1index = 2
                                Case "0011"
                                    ReadValue.ElecMC1index = 3
                                Case "0100"
                                    ReadValue.ElecMC1index = 4
                                Case "0101"
                                    ReadValue.ElecMC1index = 5
                                Case "0110"
                                    ReadValue.ElecMC1index = 6
                                Case "0111"
                                    ReadValue.ElecMC1index = 7
                                Case "1000"
                                    ReadValue.ElecMC1index = 8
                            End Select
                            '电能与脉冲关联接口2
                            value = Right("0" & Hex(bl * Data(21) * 256 + Data(22)), 2)
                            ' Same decoding for the second interface, from Data(21) and Data(22).
                            value = Right(value, 1)
                            value = ZHuanHuan(value)
                            Select Case Mid(value, 1, 4)
                                Case "0000"
                                    ReadValue.ElecMC2index = 0
                                Case "0001"
                                    ReadValue.ElecMC2index = 1
                                Case "0010"
                                    ReadValue.ElecMC2index = 2
                                Case "0011"
                                    ReadValue.ElecMC2index = 3
                                Case "0100"
                                    ReadValue.ElecMC2index = 4
                                Case "0101"
                                    ReadValue.ElecMC2index = 5
                                Case "0110"
                                    ReadValue.ElecMC2index = 6
                                Case "0111"
                                    ReadValue.ElecMC2index = 7
                                Case "1000"
                                    ReadValue.ElecMC2index = 8
                            End Select
                            '告警继电器状态量性质
                            Select Case bl * (Data(23) * 256 + Data(24))
                                ' A status kind word accepts only 0 (False) or 1 (True); any other
                                ' value leaves JDQMC(0) as it was.
                                Case 0
                                    ReadValue.JDQMC(0) = False
                                Case 1
                                    ReadValue.JDQMC(0) = True
                            End Select
                            '告警继电器状态量值
                            ReadValue.JDQMCData(0) = bl * (Data(25) * 256 + Data(26))
                            '继电器状态量性质
                            Select Case bl * (Data(27) * 256 + Data(28))
                                ' Same 0/1 rule for the second status kind, read from Data(27) and
                                ' Data(28).
                                Case 0
                                    ReadValue.JDQMC(1) = False
                                Case 1
                                    ReadValue.JDQMC(1) = True
                            End Select
                            '继电器状态量值
                            ReadValue.JDQMCData(1) = bl * (Data(29) * 256 + Data(30))
                            '继电器脉冲常数
                            ReadValue.CrcTime = bl * Data(31) * 256 + Data(32)
                            '背光时间
                            ReadValue.BgLightTime = bl * Data(33) * 256 + Data(34)
                            '保护密码
                            ReadValue.ProtectPWD = bl * Data(35) * 256 + Data(36)
                            '测试时间
                            ReadValue.TestTime = bl * Data(37) * 256 + Data(38)
                            '开关断开告警状态量性质
                            Select Case bl * (Data(43) * 256 + Data(44))
                                ' Data(39) to Data(42) are skipped; the switch-open and
                                ' switch-closed pairs fill JDQMC and JDQMCData slots 2 and 3 with
                                ' the same 0/1 rule.
                                Case 0
                                    ReadValue.JDQMC(2) = False
                                Case 1
                                    ReadValue.JDQMC(2) = True
                            End Select
                            '开关断开告警状态量值
                            ReadValue.JDQMCData(2) = bl * (Data(45) * 256 + Data(46))
                            '开关闭合告警状态量性质
                            Select Case bl * (Data(47) * 256 + Data(48))
                                Case 0
                                    ReadValue.JDQMC(3) = False
                                Case 1
                                    ReadValue.JDQMC(3) = True
                            End Select
                            '开关闭合告警状态量值
                            ReadValue.JDQMCData(3) = bl * (Data(49) * 256 + Data(50))


                            ' Returning here means this length never reaches the shared Return at
                            ' the end.
                            Return ReadValue
                            '密码查询
                        Case 23
                            ' Length 23 is the identification reply; unlike the other branches it
                            ' takes the address from Data(0), the first byte of the frame.
                            ReadValue.DataType = CommandType.SearchData
                            '地址查询
                            ReadValue.Addr = Data(0)
                            '软件版本
                            Dim mbb1 As String
                            ' The model code is the hex of Data(3), unpadded, followed by the
                            ' two-digit hex of Data(4): bytes E8 00 give "E800", the standard
                            ' model, E8 01 the enhanced one, and every other code the placeholder
                            ' string.
                            mbb1 = Trim((Hex(Data(3))) + Right("0" + Hex(Data(4)), 2))
                            '型号分辨
                            Select Case mbb1
                                Case "E800"
                                    ReadValue.ModType = "EX8标准型"
                                Case "E801"
                                    ReadValue.ModType = "EX8增强型"
                                Case Else
                                    ReadValue.ModType = "******"
                            End Select
                            '额定电压
                            ReadValue.U0 = bl * Data(7) * 256 + Data(8)
                            '额定电流
                            ReadValue.I0 = (bl * Data(9) * 256 + Data(10)) / 10
                            '程序版本
                            Dim rd As String = ""
                            ' The version comes from Data(5) and Data(6) as four hex digits: bytes
                            ' 02 15 give "0215" and then "V02.15"; the "0100" case produces the
                            ' same text the general rule would.
                            rd = Right("00" & Hex(Data(5)), 2) + Right("00" & Hex(Data(6)), 2)
                            If rd = "0100" Then
                                ReadValue.Version = "V01.00"
                            Else
                                ReadValue.Version = "V" + Left(Right("0000" & rd, 4), 2) + "." + Right(Right("0000" & rd, 4), 2)
                            End If
                            '额定线电压
                            ReadValue.Ubb = bl * Data(17) * 256 + Data(18)
                            '额定线电流
                            ReadValue.Ibb = bl * Data(19) * 256 + Data(20)
                            Return ReadValue
                        Case 21     '读相位角和畸变
                            ' Length 21 serves both the phase angle read and the distortion read;
                            ' only the exact name "读相位角" selects the angles, and every other name
                            ' gives the distortion list.
                            If LocalData.CommandName = "读相位角" Then
                                ReadValue.DataType = CommandType.ReadXWJ
                                For k = 0 To 7
                                    ' XJXS comes from the last phase angle display reply decoded
                                    ' by this object, so that reply has to come first; a hidden
                                    ' channel shows asterisks, and a shown one is in hundredths,
                                    ' so raw 12000 gives "120.00度".
                                    If XJXS(k) = True Then
                                        p = bl * Data(k * 2 + 3) * 256 + Data(k * 2 + 4)
                                        ReadValue.XWJ(k) = Format(p / 100, "00.00") + "度"
                                    Else
                                        ReadValue.XWJ(k) = "*****"
                                    End If
                                Next
                                Return ReadValue
                            Else

                                ReadValue.DataType = CommandType.ReadXBHYL

                                Dim hshXBHYL As New ArrayList
                                ' k runs 0, 2, ..., 14, so eight 16-bit values from Data(3) to
                                ' Data(18) are stored as percentages in hundredths: raw 350 gives
                                ' "03.500%".
                                For k = 0 To 14 Step 2
                                    hshXBHYL.Add(Format(((bl * Data(k + 3) * 256 + Data(k + 4)) / 100), "00.000") + "%")
                                Next
                                ReadValue.VIHYL = hshXBHYL

                                Return ReadValue
                            End If

                        Case 37    '读正向反向等电能
                            ' Length 37 holds eight 32-bit energy counters from Data(3) to
                            ' Data(34); the switch-energy command labels them by switch input
                            ' state, every other command gives the general energy labels.
                            If LocalData.CommandName = "读开关电能" Then
                                ReadValue.DataType = CommandType.ReadElec
                                ' The gather time is taken once and appended to every value
                                ' string, so all eight entries carry the same time.
                                ReadValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                u = bl * U0 * Ubb
                                i = bl * I0 * Ibb
                                p = bl * U0 * Ubb * I0 * Ibb

                                ' Each counter is big-endian over four bytes and scaled by
                                ' U0*Ubb*I0*Ibb/6000000, the same rule as the rate parameters; the
                                ' Double goes into dnAry and the formatted string into valueHsh.
                                p = bl * Data(3) * 2 ^ 24 + bl * Data(4) * 2 ^ 16
                                p = p + bl * Data(5) * 2 ^ 8 + bl * Data(6)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kWh," + ReadValue.GatherTime
                                ' Dictionary.Add throws on a repeated key; each call builds a new
                                ' dictionary and each branch adds each of its keys once, so that
                                ' does not happen here.
                                valueHsh.Add("开关输入断开正向有功总电能", value)

                                p = bl * Data(7) * 2 ^ 24 + bl * Data(8) * 2 ^ 16
                                p = p + bl * Data(9) * 2 ^ 8 + bl * Data(10)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kWh," + ReadValue.GatherTime
                                valueHsh.Add("开关输入断开反向有功总电能", value)

                                p = bl * Data(11) * 2 ^ 24 + bl * Data(12) * 2 ^ 16
                                p = p + bl * Data(13) * 2 ^ 8 + bl * Data(14)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                ' Reactive counters are labelled kvarh and active ones kWh; the
                                ' unit is part of the stored string, not a separate field.
                                value = Format(p, "0.000") + ",kvarh," + ReadValue.GatherTime
                                valueHsh.Add("开关输入断开正向无功总电能", value)

                                p = bl * Data(15) * 2 ^ 24 + bl * Data(16) * 2 ^ 16
                                p = p + bl * Data(17) * 2 ^ 8 + bl * Data(18)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kvarh," + ReadValue.GatherTime
                                valueHsh.Add("开关输入断开反向无功总电能", value)

                                p = bl * Data(19) * 2 ^ 24 + bl * Data(20) * 2 ^ 16
                                p = p + bl * Data(21) * 2 ^ 8 + bl * Data(22)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kWh," + ReadValue.GatherTime
                                valueHsh.Add("开关输入闭合正向有功总电能", value)

                                p = bl * Data(23) * 2 ^ 24 + bl * Data(24) * 2 ^ 16
                                p = p + bl * Data(25) * 2 ^ 8 + bl * Data(26)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kWh," + ReadValue.GatherTime
                                valueHsh.Add("开关输入闭合反向有功总电能", value)

                                p = bl * Data(27) * 2 ^ 24 + bl * Data(28) * 2 ^ 16
                                p = p + bl * Data(29) * 2 ^ 8 + bl * Data(30)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kvarh," + ReadValue.GatherTime
                                valueHsh.Add("开关输入闭合正向无功总电能", value)

                                p = bl * Data(31) * 2 ^ 24 + bl * Data(32) * 2 ^ 16
                                p = p + bl * Data(33) * 2 ^ 8 + bl * Data(34)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kvarh," + ReadValue.GatherTime
                                valueHsh.Add("开关输入闭合反向无功总电能", value)

                                ' The switch-energy branch stores the list in DNKGLArr, the
                                ' general branch in DNArr, so callers must read the field that
                                ' matches the command.
                                ReadValue.DNKGLArr = dnAry
                                ReadValue.ValueHsh = valueHsh
                            Else
                                ' Same eight counters with general labels; the formula and the
                                ' order of dnAry are the same as in the branch above.
                                ReadValue.DataType = CommandType.ReadElec
                                ReadValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                u = bl * U0 * Ubb
                                i = bl * I0 * Ibb
                                p = bl * U0 * Ubb * I0 * Ibb

                                p = bl * Data(3) * 2 ^ 24 + bl * Data(4) * 2 ^ 16
                                p = p + bl * Data(5) * 2 ^ 8 + bl * Data(6)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kWh," + ReadValue.GatherTime
                                valueHsh.Add("正向有功总电能", value)

                                p = bl * Data(7) * 2 ^ 24 + bl * Data(8) * 2 ^ 16
                                p = p + bl * Data(9) * 2 ^ 8 + bl * Data(10)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kWh," + ReadValue.GatherTime
                                valueHsh.Add("反向有功总电能", value)

                                p = bl * Data(11) * 2 ^ 24 + bl * Data(12) * 2 ^ 16
                                p = p + bl * Data(13) * 2 ^ 8 + bl * Data(14)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kvarh," + ReadValue.GatherTime
                                valueHsh.Add("正向无功总电能", value)

                                p = bl * Data(15) * 2 ^ 24 + bl * Data(16) * 2 ^ 16
                                p = p + bl * Data(17) * 2 ^ 8 + bl * Data(18)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kvarh," + ReadValue.GatherTime
                                valueHsh.Add("反向无功总电能", value)

                                p = bl * Data(19) * 2 ^ 24 + bl * Data(20) * 2 ^ 16
                                p = p + bl * Data(21) * 2 ^ 8 + bl * Data(22)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kWh," + ReadValue.GatherTime
                                valueHsh.Add("绝对值和有功电能", value)

                                p = bl * Data(23) * 2 ^ 24 + bl * Data(24) * 2 ^ 16
                                p = p + bl * Data(25) * 2 ^ 8 + bl * Data(26)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kWh," + ReadValue.GatherTime
                                valueHsh.Add("净有功电能", value)

                                p = bl * Data(27) * 2 ^ 24 + bl * Data(28) * 2 ^ 16
                                p = p + bl * Data(29) * 2 ^ 8 + bl * Data(30)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kvarh," + ReadValue.GatherTime
                                valueHsh.Add("绝对值和无功电能", value)

                                p = bl * Data(31) * 2 ^ 24 + bl * Data(32) * 2 ^ 16
                                p = p + bl * Data(33) * 2 ^ 8 + bl * Data(34)
                                p = bl * p * U0 * Ubb * I0 * Ibb / 6000000
                                dnAry.Add(p)
                                value = Format(p, "0.000") + ",kvarh," + ReadValue.GatherTime
                                valueHsh.Add("净无功电能", value)

                                ReadValue.DNArr = dnAry
                                ReadValue.ValueHsh = valueHsh
                            End If

                        Case 151 '读取告警状态数据
                            ' Length 151 holds a status word at Data(3) and Data(4) followed by
                            ' nine 16-byte warning records; row r of the Warn table takes the
                            ' record whose first byte is Data(5+16*(r-1)).
                            ReadValue.DataType = CommandType.ReadWarn
                            u = bl * U0 * Ubb
                            i = bl * I0 * Ibb
                            p = bl * U0 * Ubb * I0 * Ibb
                            ReadValue.WarnInfo = bl * Data(3) * 256 + Data(4)
                            Dim rx As String = ""
                            Dim bff As String = ""
                            Dim dz As Integer
                            ' rx is built from the same two bytes as WarnInfo, as four hex digits.
                            For k = 0 To 1
                                rx = rx & Right("00" & Hex(Data(k + 3)), 2)
                            Next
                            For j = 1 To 4
                                bff = bff & ZHuanHuan(Mid(rx, j, 1))
                            Next
                            ' Only one conversion pass here, then the same character order as the
                            ' warning data reply: flag 0 is the last character of bff.
                            bff = Right("00000000" & bff, 16)
                            dz = 16
                            Dim yxzt(8) As String
                            For j = 0 To 8
                                ' Each flag becomes "无越限" when its character is 0 and "有越限"
                                ' otherwise; yxzt is local and only feeds WarnCS at the end.
                                yxzt(j) = Mid(bff, dz, 1)
                                If yxzt(j) = 0 Then
                                    yxzt(j) = "无越限"
                                Else
                                    yxzt(j) = "有越限"
                                End If
                                dz = dz - 1
                            Next
                            '告警建立或恢复
                            For k = 0 To 128 Step 16
                                ' k steps by 16 through the nine records, and k / 16 + 1 gives
                                ' rows 1 to 9; a nonzero first byte marks the record "恢复", a zero
                                ' byte marks it "建立", and column 9 keeps that text.
                                If Data(k + 5) > 0 Then
                                    ReadValue.Warn(k / 16 + 1, 9) = "恢复"
                                    ' Clearing the byte here affects the loops below: column 1 of
                                    ' the row passes this same byte to BM as its first argument,
                                    ' so for a restored record BM receives 0 there, and the
                                    ' caller's array keeps the cleared byte.
                                    Data(k + 5) = 0
                                ElseIf Data(k + 5) = 0 Then
                                    ReadValue.Warn(k / 16 + 1, 9) = "建立"
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ' Columns 1 to 3 of row 1 pass the byte pairs Data(5)-Data(6),
                                ' Data(7)-Data(8) and Data(9)-Data(10) through BM; each following
                                ' block does the same for the next record, 16 bytes further on.
                                ReadValue.Warn(1, k / 2) = bl * BM(Data(k + 3), Data(k + 4))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 3)), 2) & Right("00" & Data(k + 4), 2)
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ReadValue.Warn(2, k / 2) = bl * BM(Data(k + 19), Data(k + 20))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 19)), 2) & Right("00" & Data(k + 20), 2)
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ReadValue.Warn(3, k / 2) = bl * BM(Data(k + 35), Data(k + 36))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 35)), 2) & Right("00" & Data(k + 36), 2)
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ReadValue.Warn(4, k / 2) = bl * BM(Data(k + 51), Data(k + 52))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 51)), 2) & Right("00" & Data(k + 52), 2)
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ReadValue.Warn(5, k / 2) = bl * BM(Data(k + 67), Data(k + 68))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 67)), 2) & Right("00" & Data(k + 68), 2)
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ReadValue.Warn(6, k / 2) = bl * BM(Data(k + 83), Data(k + 84))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 83)), 2) & Right("00" & Data(k + 84), 2)
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ReadValue.Warn(7, k / 2) = bl * BM(Data(k + 99), Data(k + 100))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 99)), 2) & Right("00" & Data(k + 100), 2)
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ReadValue.Warn(8, k / 2) = bl * BM(Data(k + 115), Data(k + 116))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 115)), 2) & Right("00" & Data(k + 116), 2)
                                End If
                            Next
                            For k = 2 To 6 Step 2
                                ReadValue.Warn(9, k / 2) = bl * BM(Data(k + 131), Data(k + 132))
                                If k = 6 Then
                                    ReadValue.Warn(1, k / 2) = Right("00" & Hex(Data(k + 131)), 2) & Right("00" & Data(k + 132), 2)
                                End If
                            Next
                            For k = 8 To 16 Step 2
                                ' Columns 4 to 8 take single bytes at Data(12), 14, 16, 18 and 20
                                ' plus 16 per row, unscaled; the odd bytes between them are not
                                ' read.
                                ReadValue.Warn(1, k / 2) = bl * Data(k + 4)
                            Next
                            For k = 8 To 16 Step 2
                                ReadValue.Warn(2, k / 2) = bl * Data(k + 20)
                            Next
                            For k = 8 To 16 Step 2
                                ReadValue.Warn(3, k / 2) = bl * Data(k + 36)
                            Next
                            For k = 8 To 16 Step 2
                                ReadValue.Warn(4, k / 2) = bl * Data(k + 52)
                            Next
                            For k = 8 To 16 Step 2
                                ReadValue.Warn(5, k / 2) = bl * Data(k + 68)
                            Next
                            For k = 8 To 16 Step 2
                                ReadValue.Warn(6, k / 2) = bl * Data(k + 84)
                            Next
                            For k = 8 To 16 Step 2
                                ReadValue.Warn(7, k / 2) = bl * Data(k + 100)
                            Next
                            For k = 8 To 16 Step 2
                                ReadValue.Warn(8, k / 2) = bl * Data(k + 116)
                            Next
                            For k = 8 To 16 Step 2
                                ReadValue.Warn(9, k / 2) = bl * Data(k + 132)
                            Next
                            ' Column 3 of every row is set here to the decimal values of Data(9)
                            ' and Data(10) plus 16 per row, each cut to its last two digits: 3 and
                            ' 15 give "0315", and a byte such as 115 keeps only "15".
                            dz = 0
                            For k = 0 To 128 Step 16
                                dz = dz + 1
                                ReadValue.Warn(dz, 3) = Right("0" & Data(k + 9), 2) + Right("0" & Data(k + 10), 2)
                            Next
                            '告警数值换算
                            For dz = 1 To 9
                                ' Scaling has to run while column 1 still holds the numeric code,
                                ' because the naming loop below replaces it with text; column 2
                                ' holds the raw value and is scaled as in the warning data reply.
                                Select Case ReadValue.Warn(dz, 1)
                                    Case 0
                                        ReadValue.Warn(dz, 2) = ReadValue.Warn(dz, 2) / 100
                                    Case 1, 2, 3, 4, 5, 6, 7, 8
                                        ReadValue.Warn(dz, 2) = ReadValue.Warn(dz, 2) * u / 10000
                                    Case 9, 10, 11, 12, 13
                                        ReadValue.Warn(dz, 2) = ReadValue.Warn(dz, 2) * i / 10000
                                    Case 14, 15, 16, 18, 19, 20, 22, 23, 24
                                        ReadValue.Warn(dz, 2) = ReadValue.Warn(dz, 2) * p / 10000
                                    Case 17, 21, 25
                                        ReadValue.Warn(dz, 2) = ReadValue.Warn(dz, 2) * p * 3 / 10000
                                    Case 26, 27, 28, 29
                                        ReadValue.Warn(dz, 2) = ReadValue.Warn(dz, 2) / 10000
                                    Case 30, 31
                                        ' Codes 30 and 31 turn into a percent string: raw 250
                                        ' gives 250/10000*100 = 2.5 and then "2.5%".
                                        ReadValue.Warn(dz, 2) = ReadValue.Warn(dz, 2) / 10000 * 100 & "%"
                                    Case 32, 33, 34
                                        ReadValue.Warn(dz, 2) = ReadValue.Warn(dz, 2) * p * 3 / 10000
                                    Case 35
                                        ' Code 35 reads the build/restore text from column 9, so
                                        ' that loop has to run before this one; build shows
                                        ' reverse sequence, restore shows forward sequence.
                                        If ReadValue.Warn(dz, 9) = "建立" Then
                                            ReadValue.Warn(dz, 2) = "反相序"
                                        ElseIf ReadValue.Warn(dz, 9) = "恢复" Then
                                            ReadValue.Warn(dz, 2) = "正相序"
                                        End If
                                End Select
                            Next
                            '无效时间数据
                            For k = 0 To 128 Step 16
                                ' If any checked byte of record k is out of range (above 35, 99,
                                ' 12, 31, 24, 60 or 60 in turn), every column 1 to 9 of that row
                                ' becomes "无", overwriting the values just computed; the inner
                                ' loop repeats the same test once per column.
                                For dz = 1 To 9
                                    If Data(k + 6) > 35 Or Data(k + 6) < 0 Or Data(k + 10) > 99 Or Data(k + 10) < 0 Or Data(k + 12) > 12 Or Data(k + 12) < 0 Or Data(k + 14) > 31 Or Data(k + 14) < 0 Or Data(k + 16) > 24 Or Data(k + 16) < 0 Or Data(k + 18) > 60 Or Data(k + 18) < 0 Or Data(k + 20) > 60 Or Data(k + 20) < 0 Then
                                        ReadValue.Warn(k / 16 + 1, dz) = "无"
                                    End If
                                Next
                            Next
                            '告警参数名称
                            For dz = 1 To 9
                                ' Codes 0 to 35 are replaced by short parameter names; a code
                                ' outside that range keeps its number.
                                Select Case ReadValue.Warn(dz, 1)
                                    Case 0
                                        ReadValue.Warn(dz, 1) = "F"
                                    Case 1
                                        ReadValue.Warn(dz, 1) = "V1"
                                    Case 2
                                        ReadValue.Warn(dz, 1) = "V2"
                                    Case 3
                                        ReadValue.Warn(dz, 1) = "V3"
                                    Case 4
                                        ReadValue.Warn(dz, 1) = "Vlnavg"
                                    Case 5
                                        ReadValue.Warn(dz, 1) = "V12"
                                    Case 6
                                        ReadValue.Warn(dz, 1) = "V23"
                                    Case 7
                                        ReadValue.Warn(dz, 1) = "V31"
                                    Case 8
                                        ReadValue.Warn(dz, 1) = "Vllavg"
                                    Case 9
                                        ReadValue.Warn(dz, 1) = "I1"
                                    Case 10
                                        ReadValue.Warn(dz, 1) = "I2"
                                    Case 11
                                        ReadValue.Warn(dz, 1) = "I3"
                                    Case 12
                                        ReadValue.Warn(dz, 1) = "Iavg"
                                    Case 13
                                        ReadValue.Warn(dz, 1) = "In"
                                    Case 14
                                        ReadValue.Warn(dz, 1) = "P1"
                                    Case 15
                                        ReadValue.Warn(dz, 1) = "P2"
                                    Case 16
                                        ReadValue.Warn(dz, 1) = "P3"
                                    Case 17
                                        ReadValue.Warn(dz, 1) = "Psum"
                                    Case 18
                                        ReadValue.Warn(dz, 1) = "Q1"
                                    Case 19
                                        ReadValue.Warn(dz, 1) = "Q2"
                                    Case 20
                                        ReadValue.Warn(dz, 1) = "Q3"
                                    Case 21
                                        ReadValue.Warn(dz, 1) = "Qsum"
                                    Case 22
                                        ReadValue.Warn(dz, 1) = "S1"
                                    Case 23
                                        ReadValue.Warn(dz, 1) = "S2"
                                    Case 24
                                        ReadValue.Warn(dz, 1) = "S3"
                                    Case 25
                                        ReadValue.Warn(dz, 1) = "Ssum"
                                    Case 26
                                        ReadValue.Warn(dz, 1) = "PF1"
                                    Case 27
                                        ReadValue.Warn(dz, 1) = "PF2"
                                    Case 28
                                        ReadValue.Warn(dz, 1) = "PF3"
                                    Case 29
                                        ReadValue.Warn(dz, 1) = "PF"
                                    Case 30
                                        ReadValue.Warn(dz, 1) = "U_unbl"
                                    Case 31
                                        ReadValue.Warn(dz, 1) = "I_unbl"
                                    Case 32
                                        ReadValue.Warn(dz, 1) = "Dmd_P"
                                    Case 33
                                        ReadValue.Warn(dz, 1) = "Dmd_Q"
                                    Case 34
                                        ReadValue.Warn(dz, 1) = "Dmd_S"
                                    Case 35
                                        ReadValue.Warn(dz, 1) = "REV"
                                End Select
                            Next
                            ' WarnCS has three rows with name/state column pairs at 1-2, 4-5 and
                            ' 7-8: flags 0 to 2 fill rows 1 to 3 of the first pair, flags 3 to 5
                            ' the second pair and flags 6 to 8 the third.
                            ReadValue.WarnCS(1, 1) = "P1"
                            ReadValue.WarnCS(1, 2) = yxzt(0)
                            ReadValue.WarnCS(2, 1) = "PF1"
                            ReadValue.WarnCS(2, 2) = yxzt(1)
                            ReadValue.WarnCS(3, 1) = "F"
                            ReadValue.WarnCS(3, 2) = yxzt(2)
                            ReadValue.WarnCS(1, 4) = "F"
                            ReadValue.WarnCS(1, 5) = yxzt(3)
                            ReadValue.WarnCS(2, 4) = "F"
                            ReadValue.WarnCS(2, 5) = yxzt(4)
                            ReadValue.WarnCS(3, 4) = "F"
                            ReadValue.WarnCS(3, 5) = yxzt(5)
                            ReadValue.WarnCS(1, 7) = "F"
                            ReadValue.WarnCS(1, 8) = yxzt(6)
                            ReadValue.WarnCS(2, 7) = "F"
                            ReadValue.WarnCS(2, 8) = yxzt(7)
                            ReadValue.WarnCS(3, 7) = "F"
                            ReadValue.WarnCS(3, 8) = yxzt(8)
                            ' EX8WarnStart holds the enable flags from the last warning data reply
                            ' decoded by this object; for each flag that is 0 the matching name
                            ' and state cells become "无", using the same flag-to-cell mapping as
                            ' above.
                            For k = 0 To 2
                                If EX8WarnStart(k) = 0 Then
                                    ReadValue.WarnCS(k + 1, 1) = "无"
                                    ReadValue.WarnCS(k + 1, 2) = "无"
                                End If
                            Next
                            For k = 3 To 5
                                If EX8WarnStart(k) = 0 Then
                                    ReadValue.WarnCS(k - 2, 4) = "无"
                                    ReadValue.WarnCS(k - 2, 5) = "无"
                                End If
                            Next
                            For k = 6 To 8
                                If EX8WarnStart(k) = 0 Then
                                    ReadValue.WarnCS(k - 5, 7) = "无"
                                    ReadValue.WarnCS(k - 5, 8) = "无"
                                End If
                            Next
                            Return ReadValue

                        Case 209
                            '---------------
                            '读取V1,2,3、v12,23,31的总次数、超上上限的次数、超上上限的累加时间、超上限的次数、超上限的累加时间、超下限的次数、超下下限的累加时间、超下下限的次数、超下下限的累加时间
                            '、最大次数、最大电压幅值、最大幅值发生时间、平均值
                            '读取A
                            ReadValue.DataType = CommandType.ReadVxb

                            ' Each list starts with its channel label, then 32 percentages in
                            ' hundredths (raw 125 gives "01.250%"), then one value divided by
                            ' 10000 and one shown as a percent, 35 entries in all.
                            Dim hshL As New ArrayList
                            hshL.Add("V1或者V12")
                            ' k runs 2 to 64 by 2, reading the pairs Data(3)-Data(4) through
                            ' Data(65)-Data(66); the second and third lists use the same loop
                            ' shifted to blocks starting at Data(71) and Data(139).
                            For k = 2 To 64 Step 2
                                hshL.Add(Format(((bl * Data(k + 1) * 256 + Data(k + 2)) / 100), "00.000") + "%")
                            Next
                            ' The first list formats this value with "00.000", the other two with
                            ' "0.000", so the first always shows at least two integer digits.
                            hshL.Add(Format(((bl * Data(67) * 256 + Data(68)) / 10000), "00.000"))
                            hshL.Add(Format(((bl * Data(69) * 256 + Data(70)) / 10000 * 100), "00.000") + "%")


                            Dim hshN As New ArrayList
                            hshN.Add("V2或者V31")
                            For k = 2 To 64 Step 2
                                hshN.Add(Format(((bl * Data(k + 69) * 256 + Data(k + 70)) / 100), "00.000") + "%")
                            Next
                            hshN.Add(Format(((bl * Data(135) * 256 + Data(136)) / 10000), "0.000"))
                            hshN.Add(Format(((bl * Data(137) * 256 + Data(138)) / 10000 * 100), "00.000") + "%")

                            Dim hshR As New ArrayList
                            hshR.Add("V3或者V23")
                            For k = 2 To 64 Step 2
                                hshR.Add(Format(((bl * Data(k + 137) * 256 + Data(k + 138)) / 100), "00.000") + "%")
                            Next
                            hshR.Add(Format(((bl * Data(203) * 256 + Data(204)) / 10000), "0.000"))
                            hshR.Add(Format(((bl * Data(205) * 256 + Data(206)) / 10000 * 100), "00.000") + "%")

                            ReadValue.V1arr = hshL
                            ReadValue.V2arr = hshN
                            ReadValue.V3arr = hshR

                            Return ReadValue
                            '读取i1\i2\i3的总次数、超上上限的次数、超上上限的累加时间、超上限的次数、超上限的累加时间、超下限的次数、超下下限的累加时间、超下下限的次数、超下下限的累加时间
                            '、最大次数、最大电压幅值、最大幅值发生时间、平均值
                            '读取I
                        Case 203
                            ' Length 203 uses 66-byte blocks at Data(3), Data(69) and Data(135),
                            ' each with one trailing value, so each current list has 34 entries:
                            ' label, 32 percentages and one value over 10000.
                            ReadValue.DataType = CommandType.ReadIxb

                            Dim hshIL As New ArrayList
                            hshIL.Add("I1")
                            For k = 2 To 64 Step 2
                                hshIL.Add(Format(((bl * Data(k + 1) * 256 + Data(k + 2)) / 100), "00.000") + "%")
                            Next
                            hshIL.Add(Format(((bl * Data(67) * 256 + Data(68)) / 10000), "0.000"))

                            Dim hshIN As New ArrayList
                            hshIN.Add("I2")
                            For k = 2 To 64 Step 2
                                hshIN.Add(Format(((bl * Data(k + 67) * 256 + Data(k + 68)) / 100), "00.000") + "%")
                            Next
                            hshIN.Add(Format(((bl * Data(133) * 256 + Data(134)) / 10000), "0.000"))

                            Dim hshIR As New ArrayList
                            hshIR.Add("I3")
                            For k = 2 To 64 Step 2
                                hshIR.Add(Format(((bl * Data(k + 133) * 256 + Data(k + 134)) / 100), "00.000") + "%")
                            Next
                            hshIR.Add(Format(((bl * Data(199) * 256 + Data(200)) / 10000), "0.000"))
                            ReadValue.I1arr = hshIL
                            ReadValue.I2arr = hshIN
                            ReadValue.I3arr = hshIR
                            Return ReadValue
                        Case 243
                            ' Length 243 holds seventeen 14-byte blocks from Data(3) to Data(240),
                            ' one per quantity in the order of these lists; each list gets its
                            ' label first, then the scaled value, then six more entries from its
                            ' block.
                            ReadValue.U1Marr.Add("U1")
                            ReadValue.U2Marr.Add("U2")
                            ReadValue.U3Marr.Add("U3")
                            ReadValue.U12Marr.Add("U12")
                            ReadValue.U23Marr.Add("U23")
                            ReadValue.U31Marr.Add("U31")
                            ReadValue.I1Marr.Add("I1")
                            ReadValue.I2Marr.Add("I2")
                            ReadValue.I3Marr.Add("I3")
                            ReadValue.PMarr.Add("P")
                            ReadValue.QMarr.Add("Q")
                            ReadValue.SMarr.Add("S")
                            ReadValue.PFMarr.Add("PF")
                            ReadValue.FMarr.Add("F")
                            ReadValue.Dmd_PMarr.Add("Dmd_P")
                            ReadValue.Dmd_QMarr.Add("Dmd_Q")
                            ReadValue.Dmd_SMarr.Add("Dmd_S")
                            ' Only these two exact names set DataType; any other command leaves it
                            ' at its default while the lists are still filled.
                            If LocalData.CommandName = "读最大值" Then
                                ReadValue.DataType = CommandType.ReadMax
                            ElseIf LocalData.CommandName = "读最小值" Then
                                ReadValue.DataType = CommandType.ReadMin
                            End If

                            u = bl * U0 * Ubb
                            i = bl * I0 * Ibb
                            p = bl * U0 * Ubb * I0 * Ibb

                            '头三个数据是正常数据 
                            ReadValue.U1Marr.Add((bl * Data(3) * 256 + Data(4)) * u / 10000)
                            ' The first pair of each voltage block is scaled by u/10000 and of
                            ' each current block by i/10000; the blocks from P on use BM and other
                            ' factors further down.
                            ReadValue.U2Marr.Add((bl * Data(17) * 256 + Data(18)) * u / 10000)
                            ReadValue.U3Marr.Add((bl * Data(31) * 256 + Data(32)) * u / 10000)

                            ReadValue.U12Marr.Add((bl * Data(45) * 256 + Data(46)) * u / 10000)
                            ReadValue.U23Marr.Add((bl * Data(59) * 256 + Data(60)) * u / 10000)
                            ReadValue.U31Marr.Add((bl * Data(73) * 256 + Data(74)) * u / 10000)

                            ReadValue.I1Marr.Add((bl * Data(87) * 256 + Data(88)) * i / 10000)
                            ReadValue.I2Marr.Add((bl * Data(101) * 256 + Data(102)) * i / 10000)
                            ReadValue.I3Marr.Add((bl * Data(115) * 256 + Data(116)) * i / 10000)

                            ' The first pair after the value is joined as two decimal strings
                            ' (bytes 3 and 15 give "315"), the remaining five as plain 16-bit
                            ' numbers without scaling; for U1 this covers Data(5) to Data(16), and
                            ' each later block shifts by 14.
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.U1Marr.Add(Data(k + 1) & Data(k + 2))
                                Else
                                    ReadValue.U1Marr.Add(bl * Data(k + 1) * 256 + Data(k + 2))
                                End If
                            Next
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.U2Marr.Add(Data(k + 15) & Data(k + 16))
                                Else
                                    ReadValue.U2Marr.Add(bl * Data(k + 15) * 256 + Data(k + 16))
                                End If

                            Next
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.U3Marr.Add(Data(k + 29) & Data(k + 30))
                                Else
                                    ReadValue.U3Marr.Add(bl * Data(k + 29) * 256 + Data(k + 30))
                                End If

                            Next
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.U12Marr.Add(Data(k + 43) & Data(k + 44))
                                Else
                                    ReadValue.U12Marr.Add(bl * Data(k + 43) * 256 + Data(k + 44))
                                End If

                            Next
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.U23Marr.Add(Data(k + 57) & Data(k + 58))
                                Else
                                    ReadValue.U23Marr.Add(bl * Data(k + 57) * 256 + Data(k + 58))
                                End If

                            Next
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.U31Marr.Add(Data(k + 71) & Data(k + 72))
                                Else
                                    ReadValue.U31Marr.Add(bl * Data(k + 71) * 256 + Data(k + 72))
                                End If

                            Next
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.I1Marr.Add(Data(k + 85) & Data(k + 86))
                                Else
                                    ReadValue.I1Marr.Add(bl * Data(k + 85) * 256 + Data(k + 86))
                                End If
                            Next
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.I2Marr.Add(Data(k + 99) & Data(k + 100))
                                Else
                                    ReadValue.I2Marr.Add(bl * Data(k + 99) * 256 + Data(k + 100))
                                End If
                            Next
                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.I3Marr.Add(Data(k + 113) & Data(k + 114))
                                Else
                                    ReadValue.I3Marr.Add(bl * Data(k + 113) * 256 + Data(k + 114))
                                End If
                            Next

                            ' From P on the value pairs sit at Data(129), 143, 157, 171, 185, 199,
                            ' 213 and 227, 14 bytes apart; all but Dmd_S pass through BM, powers
                            ' and demands are scaled by p*3/10000, PF by 1/10000 and F by 1/100.
                            ReadValue.PMarr.Add(bl * BM(Data(129), Data(130)) * p * 3 / 10000)
                            ReadValue.QMarr.Add(bl * BM(Data(143), Data(144)) * p * 3 / 10000)
                            ReadValue.SMarr.Add(bl * BM(Data(157), Data(158)) * p * 3 / 10000)
                            ReadValue.PFMarr.Add(bl * BM(Data(171), Data(172)) / 10000)
                            ReadValue.FMarr.Add(bl * BM(Data(185), Data(186)) / 100)
                            ReadValue.Dmd_PMarr.Add(bl * BM(Data(199), Data(200)) * p * 3 / 10000)
                            ReadValue.Dmd_QMarr.Add(bl * BM(Data(213), Data(214)) * p * 3 / 10000)
                            ReadValue.Dmd_SMarr.Add((bl * Data(227) * 256 + Data(228)) * p * 3 / 10000)

                            ' The +126 moves these loops onto the blocks that begin at Data(129):
                            ' for P, k + 1 + 126 runs from 131 to 141, covering Data(131) to
                            ' Data(142).
                            For k = 4 To 14 Step 2

                                If k = 4 Then
                                    ReadValue.PMarr.Add(Data(k + 1 + 126) & Data(k + 2 + 126))
                                Else
                                    ReadValue.PMarr.Add(bl * Data(k + 1 + 126) * 256 + Data(k + 2 + 126))
                                End If

                            Next

                            For k = 4 To 14 Step 2

                                If k = 4 Then
                                    ReadValue.QMarr.Add(Data(k + 15 + 126) & Data(k + 16 + 126))
                                Else
                                    ReadValue.QMarr.Add(bl * Data(k + 15 + 126) * 256 + Data(k + 16 + 126))
                                End If
                            Next

                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.SMarr.Add(Data(k + 29 + 126) & Data(k + 30 + 126))
                                Else
                                    ReadValue.SMarr.Add(bl * Data(k + 29 + 126) * 256 + Data(k + 30 + 126))
                                End If
                            Next

                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.PFMarr.Add(Data(k + 43 + 126) & Data(k + 44 + 126))
                                Else
                                    ReadValue.PFMarr.Add(bl * Data(k + 43 + 126) * 256 + Data(k + 44 + 126))
                                End If
                            Next

                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.FMarr.Add(Data(k + 57 + 126) & Data(k + 58 + 126))
                                Else
                                    ReadValue.FMarr.Add(bl * Data(k + 57 + 126) * 256 + Data(k + 58 + 126))
                                End If

                            Next

                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.Dmd_PMarr.Add(Data(k + 71 + 126) & Data(k + 72 + 126))
                                Else
                                    ReadValue.Dmd_PMarr.Add(bl * Data(k + 71 + 126) * 256 + Data(k + 72 + 126))
                                End If
                            Next

                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.Dmd_QMarr.Add(Data(k + 85 + 126) & Data(k + 86 + 126))
                                Else
                                    ReadValue.Dmd_QMarr.Add(bl * Data(k + 85 + 126) * 256 + Data(k + 86 + 126))
                                End If

                            Next

                            For k = 4 To 14 Step 2
                                If k = 4 Then
                                    ReadValue.Dmd_SMarr.Add(Data(k + 99 + 126) & Data(k + 100 + 126))
                                Else
                                    ReadValue.Dmd_SMarr.Add(bl * Data(k + 99 + 126) * 256 + Data(k + 100 + 126))
                                End If
                            Next
                            Return ReadValue
                        Case 77     '读取分析数据

                            ' Length 77 is the live measurement reply: 37 labelled entries go into
                            ' valueHsh, each as "number,unit,gather time", from pairs starting at
                            ' Data(3) up to Data(74).
                            ReadValue.DataType = CommandType.ReadDcs


                            ReadValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                            u = bl * U0 * Ubb
                            i = bl * I0 * Ibb

                            p = bl * U0 * Ubb * I0 * Ibb

                            ' Frequency is in hundredths: raw 5000 gives "50.00".
                            value = Format((bl * (bl * Data(3) * 256 + Data(4)) / 100), "#0.00")
                            value = value + ",Hz," + ReadValue.GatherTime
                            valueHsh.Add("频率", value)
                            ' Voltages scale by u/10000: raw 10000 with U0=220 and Ubb=1 gives
                            ' "220.000".
                            value = Format((bl * (bl * Data(5) * 256 + Data(6)) * u / 10000), "#0.000")
                            value = value + ",V," + ReadValue.GatherTime
                            valueHsh.Add("相电压V1", value)
                            value = Format((bl * (bl * Data(7) * 256 + Data(8)) * u / 10000), "#0.000")
                            value = value + ",V," + ReadValue.GatherTime
                            valueHsh.Add("相电压V2", value)
                            value = Format((bl * (bl * Data(9) * 256 + Data(10)) * u / 10000), "#0.000")
                            value = value + ",V," + ReadValue.GatherTime
                            valueHsh.Add("相电压V3", value)
                            value = Format((bl * (bl * Data(11) * 256 + Data(12)) * u / 10000), "#0.000")
                            value = value + ",V," + ReadValue.GatherTime
                            valueHsh.Add("相电压平均值", value)
                            value = Format((bl * (bl * Data(13) * 256 + Data(14)) * u / 10000), "#0.000")
                            value = value + ",V," + ReadValue.GatherTime
                            valueHsh.Add("线电压V12", value)
                            value = Format((bl * (bl * Data(15) * 256 + Data(16)) * u / 10000), "#0.000")
                            value = value + ",V," + ReadValue.GatherTime
                            valueHsh.Add("线电压V23", value)
                            value = Format((bl * (bl * Data(17) * 256 + Data(18)) * u / 10000), "#0.000")
                            value = value + ",V," + ReadValue.GatherTime
                            valueHsh.Add("线电压V31", value)
                            value = Format((bl * (bl * Data(19) * 256 + Data(20)) * u / 10000), "#0.000")
                            value = value + ",V," + ReadValue.GatherTime
                            valueHsh.Add("线电压平均值", value)

                            ' Currents scale by i/10000 the same way, the neutral current
                            ' included.
                            value = Format((bl * (bl * Data(21) * 256 + Data(22)) * i / 10000), "#0.000")
                            value = value + ",A," + ReadValue.GatherTime
                            valueHsh.Add("相电流I1", value)
                            value = Format((bl * (bl * Data(23) * 256 + Data(24)) * i / 10000), "#0.000")
                            value = value + ",A," + ReadValue.GatherTime
                            valueHsh.Add("相电流I2", value)
                            value = Format((bl * (bl * Data(25) * 256 + Data(26)) * i / 10000), "#0.000")
                            value = value + ",A," + ReadValue.GatherTime
                            valueHsh.Add("相电流I3", value)
                            value = Format((bl * (bl * Data(27) * 256 + Data(28)) * i / 10000), "#0.000")
                            value = value + ",A," + ReadValue.GatherTime
                            valueHsh.Add("三相电流平均值", value)
                            value = Format((bl * (bl * Data(29) * 256 + Data(30)) * i / 10000), "#0.000")
                            value = value + ",A," + ReadValue.GatherTime
                            valueHsh.Add("中线电流", value)

                            ' Phase powers go through BM and are scaled by p/10000 and then /1000
                            ' to give kW: raw 5000 with p=1100 gives 0.55, shown as "0.550"; the
                            ' system totals multiply by 3 more.
                            value = Format((bl * BM(Data(31), Data(32)) * p / 10000 / 1000), "#0.000")
                            value = value + ",kW," + ReadValue.GatherTime
                            valueHsh.Add("分相有功功率P1", value)
                            value = Format((bl * BM(Data(33), Data(34)) * p / 10000 / 1000), "#0.000")
                            value = value + ",kW," + ReadValue.GatherTime
                            valueHsh.Add("分相有功功率P2", value)
                            value = Format((bl * BM(Data(35), Data(36)) * p / 10000 / 1000), "#0.000")
                            value = value + ",kW," + ReadValue.GatherTime
                            valueHsh.Add("分相有功功率P3", value)
                            value = Format((bl * BM(Data(37), Data(38)) * 3 * p / 10000 / 1000), "#0.000")
                            value = value + ",kW," + ReadValue.GatherTime
                            valueHsh.Add("系统有功功率", value)

                            value = Format((bl * BM(Data(39), Data(40)) * p / 10000 / 1000), "#0.000")
                            value = value & ",kvar," & ReadValue.GatherTime
                            valueHsh.Add("分相无功功率Q1", value)
                            value = Format((bl * BM(Data(41), Data(42)) * p / 10000 / 1000), "#0.000")
                            value = value & ",kvar," & ReadValue.GatherTime
                            valueHsh.Add("分相无功功率Q2", value)
                            value = Format((bl * BM(Data(43), Data(44)) * p / 10000 / 1000), "#0.000")
                            value = value & ",kvar," & ReadValue.GatherTime
                            valueHsh.Add("分相无功功率Q3", value)
                            value = Format((bl * BM(Data(45), Data(46)) * 3 * p / 10000 / 1000), "#0.000")
                            value = value & ",kvar," & ReadValue.GatherTime
                            valueHsh.Add("系统无功功率", value)

                            ' Apparent powers use the plain unsigned pair instead of BM, and the
                            ' system total is again multiplied by 3.
                            value = Format(((bl * Data(47) * 256 + Data(48)) * p / 10000 / 1000), "#0.000")
                            value = value & ",kVA," & ReadValue.GatherTime
                            valueHsh.Add("分相视在功率S1", value)
                            value = Format(((bl * Data(49) * 256 + Data(50)) * p / 10000 / 1000), "#0.000")
                            value = value & ",kVA," & ReadValue.GatherTime
                            valueHsh.Add("分相视在功率S2", value)
                            value = Format(((bl * Data(51) * 256 + Data(52)) * p / 10000 / 1000), "#0.000")
                            value = value & ",kVA," & ReadValue.GatherTime
                            valueHsh.Add("分相视在功率S3", value)
                            value = Format(((bl * Data(53) * 256 + Data(54)) * 3 * p / 10000 / 1000), "#0.000")
                            value = value & ",kVA," & ReadValue.GatherTime
                            valueHsh.Add("系统视在功率", value)

                            ' Power factors are BM values over 10000 and carry an empty unit field
                            ' between the two commas.
                            value = Format((bl * BM(Data(55), Data(56)) / 10000), "#0.000")
                            value = value & "," & "," & ReadValue.GatherTime
                            valueHsh.Add("分相功率因数PF1", value)
                            value = Format((bl * BM(Data(57), Data(58)) / 10000), "#0.000")
                            value = value & "," & "," & ReadValue.GatherTime
                            valueHsh.Add("分相功率因数PF2", value)
                            value = Format((bl * BM(Data(59), Data(60)) / 10000), "#0.000")
                            value = value & "," & "," & ReadValue.GatherTime
                            valueHsh.Add("分相功率因数PF3", value)
                            value = Format((bl * BM(Data(61), Data(62)) / 10000), "#0.000")
                            value = value & "," & "," & ReadValue.GatherTime
                            valueHsh.Add("系统功率因数", value)
                            ' Unbalance is raw/10000*100, so raw 250 gives "2.500" with unit %.
                            value = Format(((bl * Data(63) * 256 + Data(64)) / 10000 * 100), "#0.000")
                            value = value & ",%," & ReadValue.GatherTime
                            valueHsh.Add("电压不平衡度", value)
                            value = Format(((bl * Data(65) * 256 + Data(66)) / 10000 * 100), "#0.000")
                            value = value & ",%," & ReadValue.GatherTime
                            valueHsh.Add("电流不平衡度", value)
                            ' Data(67) gives the phase sequence, 0 forward and 1 reverse; the
                            ' string case labels are converted to numbers for the comparison with
                            ' the Integer.
                            Dim r3 As Integer = bl * Data(67)
                            Select Case r3
                                Case "0"
                                    value = "正相序" & "," & "," & ReadValue.GatherTime
                                Case "1"
                                    value = "反相序" & "," & "," & ReadValue.GatherTime
                            End Select
                            valueHsh.Add("相序", value)
                            ' Data(68) gives the load type: 76, 67 and 82 pick the inductive,
                            ' capacitive and resistive labels, and any other value is reported as
                            ' no load.
                            Dim r2 As Integer = bl * Data(68)
                            Select Case r2
                                Case "76"
                                    value = "感性负载(L)" & "," & "," & ReadValue.GatherTime
                                Case "67"
                                    value = "容性负载(C)" & "," & "," & ReadValue.GatherTime
                                Case "82"
                                    value = "阻性负载(R)" & "," & "," & ReadValue.GatherTime
                                Case Else
                                    value = "无负载" & "," & "," & ReadValue.GatherTime
                            End Select
                            valueHsh.Add("负载性质", value)
                            ' Demands are unsigned pairs scaled by 3*p/10000/1000, reported in kW,
                            ' kvar and kVA.
                            value = Format(((bl * Data(69) * 256 + Data(70)) * 3 * p / 10000 / 1000), "#0.000")

                            value = value + ",kW," + ReadValue.GatherTime
                            valueHsh.Add("有功功率需量", value)

                            value = Format(((bl * Data(71) * 256 + Data(72)) * 3 * p / 10000 / 1000), "#0.000")
                            value = value + ",kvar," + ReadValue.GatherTime
                            valueHsh.Add("无功功率需量", value)
                            value = Format(((bl * Data(73) * 256 + Data(74)) * 3 * p / 10000 / 1000), "#0.000")
                            value = value + ",kVA," + ReadValue.GatherTime
                            valueHsh.Add("视在功率需量", value)

                            ' This branch does not return inside the Select; it reaches the final
                            ' Return ReadValue.
                            ReadValue.ValueHsh = valueHsh

                    End Select

                Case 16

                    ' A function 16 reply echoes the register address of the write in Data(2) and
                    ' Data(3) as four hex digits, which names what was written: bytes 00 20 give
                    ' "0020", one of the energy registers, and 00 E0 give "00E0".
                    Dim rxy As String = Right("0" & Hex(Data(2)), 2) + Right("0" & Hex(Data(3)), 2)
                    Select Case rxy
                        Case "0016"
                            ReadValue.DataType = CommandType.ClearMaxMin

                        Case "0004"
                            ReadValue.DataType = CommandType.SetPara
                        ' Eight even addresses each for energy and for time slots map to one
                        ' DataType, so the reply does not tell which of the eight was written.
                        Case "0020", "0022", "0024", "0026", "0028", "002A", "002C", "002E"
                            ReadValue.DataType = CommandType.SetElec

                        Case "0050"
                            ReadValue.DataType = CommandType.ClearKGLElec

                        Case "0064", "0066", "0068", "006A", "006C", "006E", "0070", "0072"
                            ReadValue.DataType = CommandType.SetTimeRate

                        Case "0074"
                            ReadValue.DataType = CommandType.SetRatePara
                        Case "00E0"
                            ReadValue.DataType = CommandType.SetTime
                        Case "0030"
                            ReadValue.DataType = CommandType.SetWarnData

                    End Select
                    ' An address not listed still returns ReadValue, with DataType left at its
                    ' default.
                    Return ReadValue
                ' An unlisted function code returns Nothing, just as a frame rejected by
                ' JudgeCheck does.
                Case Else
                    Return Nothing
            End Select
        Else
            Return Nothing
        End If
        ' Reached by function codes 1, 2 and 5 and by the function 3 lengths whose branches do not
        ' return themselves.
        Return ReadValue
    End Function
End Class
