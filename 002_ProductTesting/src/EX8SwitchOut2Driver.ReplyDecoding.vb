' Decodes one reply frame from the device into a ModuleValue, but only after JudgeCheck accepts
' the frame. It branches first on the function byte Data(1); for function 3 it then branches on
' the total frame length and, where two replies share a length, on the current CommandName. Raw
' big-endian register bytes are scaled with the caller's U0, I0, Ubb and Ibb and stored in one of
' three forms: fields, labelled lists, or a dictionary of "value,unit,time" strings. Class arrays
' link separate calls: a phase-display reply fills XJXS, which a later phase-angle reply reads,
' and a 67-byte warning-data reply fills EX8WarnStart, which a later 151-byte warning-record reply
' reads, so those replies must be decoded in that order. A rejected frame, an unknown function
' byte, an out-of-range baud byte or any exception ends the call without a decoded result.
Partial Public Class EX8SwitchOut2Driver


#Region "数据处理"

    '****************************************************************************************
    '函数名：DealData
    '功能：对返回的报文进行处理，保存数据
    '输入：Data:读取到的数据
    '返回：Boolean
    '最后修改时间：2013-10-30
    '****************************************************************************************
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' RetModuleValue is filled field by field and returned from whichever branch matches.
        ' DataType records which reply was recognised; when no branch sets it, the object goes
        ' back with DataType at its default. The rate-parameter, warning-data, energy and
        ' electrical-parameter branches do not return inside their case. They reach the shared
        ' Return after the length Select instead.
        Dim RetModuleValue As New ModuleValue
        ' hshValue maps a Chinese quantity label to a "value,unit,timestamp" string.
        ' Dictionary.Add throws on a repeated key, so every label added within one branch must be
        ' distinct, as it is in the energy and electrical-parameter branches.
        Dim hshValue As New Dictionary(Of String, String)
        '将接收到的数据转化为标准数据，即对所有的数据除以一定倍数,后面在根据变比电比以及需要进行处理即可


        Dim Multiple As Double = 1


        ' tmp1, tmp2 and fValue are scratch values shared by several branches. In the warning,
        ' extreme-value and electrical-parameter branches, fValue becomes U0*Ubb, tmp2 becomes
        ' I0*Ibb and tmp1 their product; elsewhere tmp1 holds a raw register value or a byte.
        ' Worked example used in later comments: U0=220, Ubb=1, I0=5, Ibb=1 gives fValue 220, tmp2
        ' 5 and tmp1 1100.
        Dim tmp1 As Double = 0
        Dim tmp2 As Double = 0


        Dim fValue As Double = 0
        Dim strValue As String = ""
        ' arrDNvalue collects the eight scaled energy totals in the order they are read from the
        ' frame. It is filled only by the 37-byte energy branch.
        Dim arrDNvalue As New ArrayList
        ' Any exception inside is caught and discarded, for example an index past the end of a
        ' frame shorter than a branch expects. The function then ends without an explicit Return
        ' and hands back ModuleValue's default value, so the caller cannot tell a thrown error
        ' from a rejected frame.
        Try
            '在保证数据准确的情况下，进行对数据的操作
            Multiple = 1
            ' Nothing is decoded unless JudgeCheck accepts the whole frame. Byte 1 selects the
            ' reply kind, and the search branch stores byte 0 as Addr. For the length-dispatched
            ' replies, the payload read by every branch starts at byte 3.
            If JudgeCheck(Data) Then
                '是否为读取开关数据
                If (Data(1) = 1) Then
                    ' Function 1 replies share one layout for switch outputs and relay outputs, so
                    ' the name of the command that was sent decides DataType. Any name other than
                    ' the exact, untrimmed text 读开关 is taken as a relay-output read.
                    If CommandName = "读开关" Then
                        RetModuleValue.DataType = CommandType.ReadSwithcOut
                    Else
                        RetModuleValue.DataType = CommandType.ReadJDQOut
                    End If


                    ' DealReadSwitch decodes the state bits into ArrSwitchState. This path passes
                    ' 2 as the second argument and the switch-input path passes 1; that argument
                    ' is the only difference between the two decodes.
                    RetModuleValue.ArrSwitchState = DealReadSwitch(Data, 2)
                    Return RetModuleValue
                ElseIf (Data(1) = 2) Then
                    '读开关输入
                    RetModuleValue.DataType = CommandType.ReadSwitchIn
                    ' Function 2 replies are always read as switch inputs; CommandName is not
                    ' consulted here, unlike functions 1 and 5.
                    RetModuleValue.ArrSwitchState = DealReadSwitch(Data, 1)
                    Return RetModuleValue
                ElseIf (Data(1) = 5) Then
                    ' Function 5 only acknowledges a write, so no payload byte is read. The
                    ' trimmed command name chooses between the switch-output and relay-output
                    ' DataType, and any name other than 设置开关 counts as a relay write.
                    If CommandName.Trim = "设置开关" Then
                        RetModuleValue.DataType = CommandType.SetSwitchout
                    Else
                        RetModuleValue.DataType = CommandType.SetJDQOUT
                    End If
                    Return RetModuleValue
                    '是否为读取电参数数据
                ElseIf (Data(1) = 3) Then
                    ' Function 3 replies carry no command code of their own, so the total number
                    ' of bytes in Data identifies which register block was read. For lengths 9,
                    ' 21, 37 and 243, CommandName further picks the interpretation. A length
                    ' matching no case leaves DataType unset and reaches the shared Return.
                    Select Case Data.Length
                        ' A 69-byte frame has room for sixteen 4-byte values at bytes 3 to 66.
                        ' Value i occupies bytes 3+4i (most significant) through 6+4i, so value 15
                        ' ends at byte 66.
                        Case 69
                            RetModuleValue.DataType = CommandType.ReadRatePara
                            For i As Integer = 0 To 15
                                ' The four bytes are weighted 2^24, 2^16, 2^8 and 1. Because
                                ' Multiple is a Double and stands first in each product, the
                                ' weighting is done in Double arithmetic. A byte of 255 times
                                ' 16777216 computed in Integer arithmetic would exceed the Integer
                                ' range. Multiple itself is 1, so the products keep their values.
                                tmp1 = (Multiple * Data(3 + i * 4) * 16777216 + Multiple * Data(4 + i * 4) * 65536 + Multiple * Data(5 + i * 4) * 256 + Data(6 + i * 4))

                                ' The raw value is multiplied by U0*I0*Ubb*Ibb and divided by
                                ' 100*3*2*100*100 = 6,000,000. With the example factor 1100, a raw
                                ' 6000 becomes 6000*1100/6,000,000 = 1.1, which Format turns into
                                ' "1.1000".
                                tmp1 = Multiple * tmp1 * U0 * I0 * Ubb * Ibb / (100 * 3 * 2 * 100 * 100)


                                RetModuleValue.RatePara(i) = Format(tmp1, "0.0000")

                            Next

                        ' A 9-byte reply is shared by the phase-display and time-rate commands;
                        ' CommandName decides which layout applies to bytes 3 to 6.
                        Case 9
                            '读相角显示
                            If CommandName = "读相角显示" Then

                                ' In this branch RetModuleValue gains only its DataType. The
                                ' decoded result goes into the class array XJXS, which the 21-byte
                                ' phase-angle branch reads later to decide which of eight angles
                                ' to show. This reply therefore has to be decoded before a
                                ' phase-angle reply for the mask to be current.
                                RetModuleValue.DataType = CommandType.ReadXJXS

                                '进行数据的提取，注意将对应的数据提取出来保存到正确的关联中
                                Dim str As String = ""
                                Dim str1 As String = ""

                                '相角显示规律
                                str = Right(Hex(Multiple * (Data(3) * 256 + Data(4))), 2)
                                '整理数据
                                str = Right(str, 2)
                                '将数字转化为二进制，不足8位的话，补0
                                str = ZHuanHuan(str)

                                ' str1 is built as a two-digit code. The first digit comes from
                                ' characters 3 and 4 of ZHuanHuan's result for the last two hex
                                ' digits of the word in bytes 3 and 4: "00" gives 1, "01" gives 2,
                                ' "10" gives 3. The second digit is read the same way from the low
                                ' hex digit of byte 6. A pair reading anything else adds no digit,
                                ' so str1 ends up shorter than two characters and the Case Else
                                ' below clears all eight XJXS entries.
                                If Mid(str, 3, 2) = "00" Then
                                    str1 = "1"
                                End If
                                If Mid(str, 3, 2) = "01" Then
                                    str1 = "2"
                                End If
                                If Mid(str, 3, 2) = "10" Then
                                    str1 = "3"
                                End If


                                ' Right("0" + Hex(b), 1) keeps only the last hex digit, which is
                                ' the low four bits of byte 6. For example, &H2A gives "A" and
                                ' &H05 gives "5".
                                str = Right("0" + Hex(Data(6)), 1)
                                '将数字转化为二进制字符串
                                str = ZHuanHuan(str)

                                If Mid(str, 3, 2) = "00" Then
                                    str1 += "1"
                                End If
                                If Mid(str, 3, 2) = "01" Then
                                    str1 += "2"
                                End If
                                If Mid(str, 3, 2) = "10" Then
                                    str1 += "3"
                                End If

                                ' Each code sets all eight XJXS entries; True means the angle is
                                ' shown. "11" shows entries 0–4, "12" entries 0–2, and "13"
                                ' entries 0–2 and 4. "21", "22" and "23" show entries 1, 2 and 4;
                                ' "31" and "33" show entries 5–7; "32" shows only entries 5 and 6.
                                ' Any other code hides all eight.
                                For i As Integer = 0 To 7
                                    Select Case str1
                                        Case "11"
                                            If (i >= 5) Then
                                                XJXS(i) = False
                                            Else
                                                XJXS(i) = True
                                            End If
                                        Case "13"
                                            If (i = 3 Or i >= 5) Then
                                                XJXS(i) = False
                                            Else
                                                XJXS(i) = True
                                            End If
                                        Case "12"
                                            If (i >= 3) Then
                                                XJXS(i) = False
                                            Else
                                                XJXS(i) = True
                                            End If
                                        Case "21", "23", "22"
                                            If (i = 0 Or i = 3 Or i >= 5) Then
                                                XJXS(i) = False
                                            Else
                                                XJXS(i) = True
                                            End If
                                        Case "31", "33"
                                            If (i < 5) Then
                                                XJXS(i) = False
                                            Else
                                                XJXS(i) = True
                                            End If
                                        Case "32"
                                            If (i <> 5 And i <> 6) Then
                                                XJXS(i) = False
                                            Else
                                                XJXS(i) = True
                                            End If
                                        Case Else
                                            XJXS(i) = False
                                    End Select
                                Next


                            Else
                                '读时段费率
                                RetModuleValue.DataType = CommandType.ReadTimeRate
                                ' Hour and minute are read by printing the byte in hex and parsing
                                ' those characters as a decimal number, so &H23 gives "23" and
                                ' then 23. A byte containing a hex letter, such as &H1A, gives
                                ' "1A", and Val stops at the letter, returning 1.
                                RetModuleValue.TimeRateHour = Val(Hex(Data(3)))
                                RetModuleValue.TimeRateMinute = Val(Hex(Data(4)))
                                ' The rate number is stored one lower than byte 6: a byte of 1
                                ' gives 0 and a byte of 4 gives 3. The subtraction is done in
                                ' Integer because the literal 1 widens the Byte.
                                RetModuleValue.TimeRateNum = Data(6) - 1
                            End If

                            ' Both 9-byte interpretations return here, with XJXS updated only on
                            ' the phase-display path.
                            Return RetModuleValue
                        ' A 17-byte reply holds six two-byte registers at bytes 3–14. Only the
                        ' second byte of each register (4, 6, 8, 10, 12, 14) is used, formatted
                        ' with at least two digits, so 9 becomes "09". The first bytes 3, 5, …, 13
                        ' are not read.
                        Case 17
                            '读时间
                            RetModuleValue.DataType = CommandType.ReadTime
                            RetModuleValue.Years = Format(Data(4), "00")
                            RetModuleValue.Months = Format(Data(6), "00")
                            RetModuleValue.Days = Format(Data(8), "00")
                            RetModuleValue.Hours = Format(Data(10), "00")
                            RetModuleValue.Minutes = Format(Data(12), "00")
                            RetModuleValue.Seconds = Format(Data(14), "00")
                            Return RetModuleValue
                        ' Layout of the 67-byte warning-data reply: bytes 3–4 hold the start-flag
                        ' word, 5–6 a time, and 7–8 and 9–10 two further flag words. Nine 6-byte
                        ' groups follow, starting at byte 11. The three scale factors are prepared
                        ' first because the group loop below multiplies by them.
                        Case 67
                            '读告警数据
                            RetModuleValue.DataType = CommandType.ReadWarnData

                            ' With the example values, fValue is 220, tmp2 is 5 and tmp1 is 1100.
                            ' Here tmp1 is the full product, unlike the rate-parameter branch
                            ' where it holds a raw value.
                            fValue = Multiple * U0 * Ubb
                            tmp2 = Multiple * I0 * Ibb

                            tmp1 = Multiple * U0 * I0 * Ubb * Ibb

                            strValue = ""
                            '前2个字节，保存的是告警启动标志，需要特别处理,注意告警启动位的顺序是倒叙的，是一个位对应一种状态
                            For i As Integer = 0 To 1
                                ' The two flag bytes become four hex characters, each byte padded
                                ' to two, so &H01 and &H05 give "0105". The padding keeps each
                                ' byte's bits in fixed positions once the characters are converted
                                ' to binary.
                                strValue += Right("00" + Hex(Data(i + 3)), 2)
                            Next


                            '将对应的有无越限情况保存到对应的数据中,一共有9行信息,由最低位开始遍历,并逐一对应
                            Dim str1 As String = ""
                            ' Each of the nine outer passes appends the conversions of the same
                            ' four hex characters to str1, keeps its rightmost 16 characters, and
                            ' then rewrites all nine flags from that string.
                            For ia As Integer = 0 To 8
                                '将16进制字符逐一转化为4位的2进制
                                For ig As Integer = 1 To 4
                                    str1 += ZHuanHuan(Mid(strValue, ig, 1))
                                Next

                                ' The flags are read from position 16 downward, so flag 0 is the
                                ' last character and flag 8 the ninth from the end. With four
                                ' binary digits per hex character, "0105" becomes
                                ' "0000000100000101". That gives flags 0 and 2 equal to 1, flags 1
                                ' and 3–7 equal to 0, and flag 8, the lowest bit of byte 3, equal
                                ' to 1.
                                str1 = Right("00000000" + str1, 16)

                                '保存对应的值，保存对应信息,通过提取得出有无越限
                                Dim m As Integer = 16

                                ' BJZT is re-dimensioned to nine entries on every pass; each entry
                                ' only holds one character long enough for the 0 test that
                                ' follows.
                                ReDim BJZT(8)
                                For ir As Integer = 0 To 8
                                    BJZT(ir) = Mid(str1, m, 1)


                                    If (BJZT(ir) = 0) Then
                                        RetModuleValue.WarnStart(ir) = 0
                                        ' EX8WarnStart keeps a copy of the nine start flags in
                                        ' class state. The 151-byte warning-record branch reads it
                                        ' to blank the rows whose flag is 0, so this reply must be
                                        ' decoded first for that blanking to match the device.
                                        EX8WarnStart(ir) = 0
                                    Else
                                        RetModuleValue.WarnStart(ir) = 1
                                        EX8WarnStart(ir) = 1
                                    End If
                                    m -= 1
                                Next
                            Next

                            '告警时间
                            RetModuleValue.WarnTime = (Multiple * Data(5) + Data(6)) * 300

                            '将继电器闭合保存到数据中，有几路则显示几路
                            '第二组字节
                            strValue = ""
                            ' strValue and str1 are reset so that the second flag word is built
                            ' only from bytes 7 and 8.
                            str1 = ""
                            For ij As Integer = 0 To 1
                                strValue += Right("00" + Hex(Data(ij + 7)), 2)
                            Next


                            ' The bit-to-flag mapping is the same as for the start flags, applied
                            ' to bytes 7–8. The result goes only into WarnKG2; no class state is
                            ' changed here.
                            For ia As Integer = 0 To 8
                                '将16进制字符逐一转化为4位的2进制
                                For ig As Integer = 1 To 4
                                    str1 += ZHuanHuan(Mid(strValue, ig, 1))
                                Next

                                str1 = Right("00000000" + str1, 16)

                                Dim m As Integer = 16

                                ReDim BJZT(8)
                                For ir As Integer = 0 To 8
                                    BJZT(ir) = Mid(str1, m, 1)

                                    If (BJZT(ir) = 0) Then
                                        RetModuleValue.WarnKG2(ir) = 0
                                    Else
                                        RetModuleValue.WarnKG2(ir) = 1

                                    End If
                                    m -= 1
                                Next
                            Next


                            '第三组字节
                            strValue = ""
                            str1 = ""
                            For ij As Integer = 0 To 1
                                strValue += Right("00" + Hex(Data(ij + 9)), 2)
                            Next


                            ' The third flag word, from bytes 9–10, is read the same way into
                            ' WarnKG3.
                            For ia As Integer = 0 To 8
                                '将16进制字符逐一转化为4位的2进制
                                For ig As Integer = 1 To 4
                                    str1 += ZHuanHuan(Mid(strValue, ig, 1))
                                Next

                                str1 = Right("00000000" + str1, 16)

                                Dim m As Integer = 16

                                ReDim BJZT(8)
                                For ir As Integer = 0 To 8
                                    BJZT(ir) = Mid(str1, m, 1)

                                    If (BJZT(ir) = 0) Then
                                        RetModuleValue.WarnKG3(ir) = 0
                                    Else
                                        RetModuleValue.WarnKG3(ir) = 1

                                    End If
                                    m -= 1
                                Next
                            Next

                            '后9组数据(每组6个字节)
                            For ia As Integer = 0 To 8

                                ' In group ia, which spans bytes 11+6ia to 16+6ia, byte 12+6ia is
                                ' the parameter code that selects the scaling below, and byte
                                ' 14+6ia goes to WarnSX. For the last group (ia=8), these are
                                ' bytes 60 and 62.
                                RetModuleValue.WarnSX(ia) = (Data(14 + (ia * 6)))
                                RetModuleValue.WarnPara(ia) = (Data(12 + (ia * 6)))


                            Next

                            For ia As Integer = 0 To 8
                                ' The value is bytes 15+6ia (high) and 16+6ia, scaled according to
                                ' the parameter code. Code 0 divides by 100, so 5000 gives 50.
                                ' Codes 1–8 multiply by fValue/10000, so 10000 with fValue 220
                                ' gives 220. Codes 9–13 use tmp2, and codes 14–25 and 32–34 use
                                ' tmp1, with 17, 21, 25 and 32–34 taking three times tmp1. Codes
                                ' 26–31 divide by 10000 alone. A code above 35 leaves WarnData as
                                ' it was.
                                Select Case RetModuleValue.WarnPara(ia)
                                    Case 0
                                        RetModuleValue.WarnData(ia) = Multiple * (Multiple * Data(15 + ia * 6) * 256 + Data(16 + ia * 6)) / 100

                                    Case 1, 2, 3, 4, 5, 6, 7, 8
                                        RetModuleValue.WarnData(ia) = Multiple * (Multiple * Data(15 + ia * 6) * 256 + Data(16 + ia * 6)) * fValue / 10000

                                    Case 9, 10, 11, 12, 13
                                        RetModuleValue.WarnData(ia) = Multiple * (Multiple * Data(15 + ia * 6) * 256 + Data(16 + ia * 6)) * tmp2 / 10000

                                    ' From code 14 upward, apart from 35, the two bytes are passed
                                    ' to LocalData.BM instead of being combined as high*256+low
                                    ' like the lower codes.
                                    Case 14, 15, 16, 18, 19, 20, 22, 23, 24
                                        '处理功率，进行转换，考虑符号位
                                        RetModuleValue.WarnData(ia) = Multiple * (Multiple * LocalData.BM(Data(15 + ia * 6), Data(16 + ia * 6))) * tmp1 / 10000

                                    Case 17, 21, 25
                                        RetModuleValue.WarnData(ia) = Multiple * (Multiple * LocalData.BM(Data(15 + ia * 6), Data(16 + ia * 6))) * tmp1 * 3 / 10000

                                    Case 26, 27, 28, 29, 30, 31
                                        '考虑符号位
                                        RetModuleValue.WarnData(ia) = Multiple * (Multiple * LocalData.BM(Data(15 + ia * 6), Data(16 + ia * 6))) / 10000

                                    Case 32, 33, 34
                                        RetModuleValue.WarnData(ia) = Multiple * (Multiple * LocalData.BM(Data(15 + ia * 6), Data(16 + ia * 6))) * tmp1 * 3 / 10000

                                    ' Code 35 carries no number: WarnData becomes "无" and WarnSX
                                    ' is forced to 2. This overrides the byte stored for the group
                                    ' in the loop above, which is why that loop must run before
                                    ' this one.
                                    Case 35
                                        '相序告警没有数据，显示为无
                                        RetModuleValue.WarnData(ia) = "无"
                                        RetModuleValue.WarnSX(ia) = 2
                                End Select

                            Next

                        ' The 53-byte parameter reply holds two-byte registers starting at byte 3.
                        ' In order they are: address, two baud-rate codes, the two ratios, packed
                        ' option words, timing values and four relay entries.
                        Case 53
                            '读设置参数
                            RetModuleValue.DataType = CommandType.ReadPara
                            Dim intValue As Integer

                            RetModuleValue.Addr = (Multiple * Data(3) * 256 + Data(4))
                            tmp1 = (Data(6))
                            ' Each baud-rate byte must lie in 3..8 and is stored as an index 0..5,
                            ' so a byte of 5 gives index 2. An out-of-range byte shows a message
                            ' box, and Exit Function returns ModuleValue's default value,
                            ' discarding the address already decoded.
                            If tmp1 > 8 Or tmp1 < 3 Then
                                MsgBox("响应波特率的值超出3～8的范围")
                                Exit Function
                            End If
                            RetModuleValue.BtlIndex485 = tmp1 - 3
                            tmp1 = (Data(8))
                            If tmp1 > 8 Or tmp1 < 3 Then
                                MsgBox("响应波特率的值超出3～8的范围")
                                Exit Function
                            End If
                            RetModuleValue.BtlIndex232 = tmp1 - 3
                            ' These ratios are raw register values read from the device; they do
                            ' not depend on the Ubb and Ibb arguments passed into this call.
                            RetModuleValue.Ubb = Multiple * Data(9) * 256 + Data(10)
                            RetModuleValue.Ibb = Multiple * Data(11) * 256 + Data(12)
                            '判断ZG，GL，JTZS,有没有变化
                            strValue = Right(Hex(Multiple * (Data(13) * 256 + Data(14))), 2)
                            '整理数据
                            strValue = Right(strValue, 2)
                            '将数字转化为二进制，不足8位的话，补0
                            strValue = ZHuanHuan(strValue)
                            ' VLNindex is taken from characters 3–4 of ZHuanHuan's result for the
                            ' last two hex digits of the word in bytes 13–14: "00" gives 0, "01"
                            ' gives 1, "10" gives 2. Any other pair leaves VLNindex as it was.
                            If Mid(strValue, 3, 2) = "00" Then
                                RetModuleValue.VLNindex = 0
                            End If
                            If Mid(strValue, 3, 2) = "01" Then
                                RetModuleValue.VLNindex = 1
                            End If
                            If Mid(strValue, 3, 2) = "10" Then
                                RetModuleValue.VLNindex = 2
                            End If


                            strValue = Right("0" + Hex(Data(16)), 1)
                            '将数字转化为二进制字符串
                            strValue = ZHuanHuan(strValue)
                            ' ICTindex uses the same three-way mapping, applied to the low hex
                            ' digit of byte 16.
                            If Mid(strValue, 3, 2) = "00" Then
                                RetModuleValue.ICTindex = 0
                            End If
                            If Mid(strValue, 3, 2) = "01" Then
                                RetModuleValue.ICTindex = 1
                            End If
                            If Mid(strValue, 3, 2) = "10" Then
                                RetModuleValue.ICTindex = 2
                            End If




                            '读取CT相序,三位，只有A/B/C三位
                            strValue = Right("0" + Hex(Data(15)), 1)
                            '将数字转化为二进制字符串
                            strValue = ZHuanHuan(strValue)
                            ' The low hex digit of byte 15 supplies three direction flags, read
                            ' right to left: character 4 for A, 3 for B and 2 for C. A 0 sets the
                            ' flag True and a 1 sets it False. With four binary digits per hex
                            ' character, a low digit of 2 ("0010") leaves A and C True and B
                            ' False.
                            If Mid(strValue, 4, 1) = "0" Then
                                RetModuleValue.IAfx = True
                            Else
                                RetModuleValue.IAfx = False
                            End If

                            If Mid(strValue, 3, 1) = "0" Then
                                RetModuleValue.IBfx = True
                            Else
                                RetModuleValue.IBfx = False
                            End If

                            If Mid(strValue, 2, 1) = "0" Then
                                RetModuleValue.ICfx = True
                            Else
                                RetModuleValue.ICfx = False
                            End If

                            '更新时间
                            tmp1 = Multiple * Data(17) * 256 + Data(18)
                            ' Values under 10 are built as text to get a leading zero. Str(0.5)
                            ' returns " .5" with a leading space and no digit before the point, so
                            ' a raw 5 becomes "0" & ".5" = "0.5". From 10 upward the quotient is
                            ' stored directly, so 25 gives 2.5.
                            If tmp1 < 10 Then
                                RetModuleValue.UpdateTime = Trim("0" & Trim(Str(tmp1 / 10)))
                            Else
                                RetModuleValue.UpdateTime = (Multiple * Data(17) * 256 + Data(18)) / 10
                            End If

                            ' Only the last hex digit of the word in bytes 19–20 is used, which is
                            ' the low four bits of byte 20. Its binary text "0000" to "1000" gives
                            ' ElecMC1index 0 to 8; the digits 9 to F leave the index unchanged.
                            strValue = Right("0" + Hex((Multiple * Data(19) * 256 + Data(20))), 2)
                            strValue = Right(strValue, 1)
                            strValue = ZHuanHuan(strValue)
                            Select Case Mid(strValue, 1, 4)
                                Case "0000"
                                    RetModuleValue.ElecMC1index = 0
                                Case "0001"
                                    RetModuleValue.ElecMC1index = 1
                                Case "0010"
                                    RetModuleValue.ElecMC1index = 2
                                Case "0011"
                                    RetModuleValue.ElecMC1index = 3
                                Case "0100"
                                    RetModuleValue.ElecMC1index = 4
                                Case "0101"
                                    RetModuleValue.ElecMC1index = 5
                                Case "0110"
                                    RetModuleValue.ElecMC1index = 6
                                Case "0111"
                                    RetModuleValue.ElecMC1index = 7
                                Case "1000"
                                    RetModuleValue.ElecMC1index = 8
                            End Select

                            ' ElecMC2index follows the same rule on the low four bits of byte 22.
                            strValue = Right("0" + Hex((Multiple * Data(21) * 256 + Data(22))), 2)
                            strValue = Right(strValue, 1)
                            strValue = ZHuanHuan(strValue)
                            Select Case Mid(strValue, 1, 4)
                                Case "0000"
                                    RetModuleValue.ElecMC2index = 0
                                Case "0001"
                                    RetModuleValue.ElecMC2index = 1
                                Case "0010"
                                    RetModuleValue.ElecMC2index = 2
                                Case "0011"
                                    RetModuleValue.ElecMC2index = 3
                                Case "0100"
                                    RetModuleValue.ElecMC2index = 4
                                Case "0101"
                                    RetModuleValue.ElecMC2index = 5
                                Case "0110"
                                    RetModuleValue.ElecMC2index = 6
                                Case "0111"
                                    RetModuleValue.ElecMC2index = 7
                                Case "1000"
                                    RetModuleValue.ElecMC2index = 8
                            End Select


                            ' Each relay entry is a 0/1 word followed by a data word. A word of 0
                            ' sets JDQMC False and 1 sets it True; any other value leaves that
                            ' entry untouched. Entries 0 and 1 occupy bytes 23–30, and entries 2
                            ' and 3 occupy bytes 43–50.
                            intValue = Multiple * (Data(23) * 256 + Data(24))
                            Select Case intValue
                                Case 0
                                    RetModuleValue.JDQMC(0) = False
                                Case 1
                                    RetModuleValue.JDQMC(0) = True
                            End Select
                            '继电器路名称对应的数据
                            RetModuleValue.JDQMCData(0) = (Multiple * (Data(25) * 256 + Data(26)))
                            '继电器路名称
                            intValue = Multiple * (Data(27) * 256 + Data(28))
                            Select Case intValue
                                Case 0
                                    RetModuleValue.JDQMC(1) = False
                                Case 1
                                    RetModuleValue.JDQMC(1) = True
                            End Select
                            '继电器路名称对应的数据
                            RetModuleValue.JDQMCData(1) = (Multiple * (Data(29) * 256 + Data(30)))

                            ' Bytes 31–38 give four raw 16-bit values, stored without any scaling.
                            RetModuleValue.CrcTime = (Multiple * Data(31) * 256 + Data(32))
                            RetModuleValue.BgLightTime = (Multiple * Data(33) * 256 + Data(34))
                            RetModuleValue.ProtectPWD = (Multiple * Data(35) * 256 + Data(36))
                            RetModuleValue.TestTime = (Multiple * Data(37) * 256 + Data(38))


                            intValue = Multiple * (Data(43) * 256 + Data(44))
                            Select Case intValue
                                Case 0
                                    RetModuleValue.JDQMC(2) = False
                                Case 1
                                    RetModuleValue.JDQMC(2) = True
                            End Select
                            '继电器路名称对应的数据
                            RetModuleValue.JDQMCData(2) = (Multiple * (Data(45) * 256 + Data(46)))
                            '继电器路名称
                            intValue = Multiple * (Data(47) * 256 + Data(48))
                            Select Case intValue
                                Case 0
                                    RetModuleValue.JDQMC(3) = False
                                Case 1
                                    RetModuleValue.JDQMC(3) = True
                            End Select
                            '继电器路名称对应的数据
                            RetModuleValue.JDQMCData(3) = (Multiple * (Data(49) * 256 + Data(50)))
                            Return RetModuleValue
                        ' In the 23-byte search reply, Addr comes from the frame's byte 0 rather
                        ' than from a register, and bytes 3–4 identify the model.
                        Case 23
                            '查找
                            RetModuleValue.DataType = CommandType.SearchData

                            RetModuleValue.Addr = (Data(0))

                            ' Hex(Data(3)) is not padded while byte 4 is, so &HE8 and &H01 give
                            ' "E801". Any other pair, including a first byte below &H10, which
                            ' yields only three characters, falls to the "******" type.
                            strValue = (Trim(Hex(Data(3)) + Right("0" + Hex(Data(4)), 2))) '辨别增强型模块与标准型模块
                            '标准型时函数值为&HE800,增强型为&HE801
                            Select Case strValue
                                Case "E800"
                                    RetModuleValue.ModType = "EX8标准型"
                                Case "E801"
                                    RetModuleValue.ModType = "EX8增强型"
                                Case Else
                                    RetModuleValue.ModType = "******"
                            End Select

                            '读额定参数
                            RetModuleValue.U0 = (Multiple * Data(7) * 256 + Data(8))
                            ' I0 is stored with one decimal place: a register of 50 gives 5.
                            RetModuleValue.I0 = ((Multiple * Data(9) * 256 + Data(10)) / 10)
                            '版本信息
                            strValue = ""
                            ' The version is the two bytes in hex, split as major.minor: &H01 and
                            ' &H02 give "0102" and then "V01.02".
                            strValue = (Right("00" + Hex(Data(5)), 2) + Right("00" + Hex(Data(6)), 2))
                            If strValue = "0100" Then
                                RetModuleValue.Version = "V01.00"
                            Else
                                RetModuleValue.Version = "V" + Left(Right("0000" + strValue, 4), 2) + "." + Right(Right("0000" + strValue, 4), 2)
                            End If


                            '读变比
                            RetModuleValue.Ubb = (Multiple * Data(17) * 256 + Data(18))
                            RetModuleValue.Ibb = (Multiple * Data(19) * 256 + Data(20))

                            Return RetModuleValue
                        ' The 21-byte reply serves the phase-angle command and one other; both
                        ' read eight words from bytes 3–18.
                        Case 21
                            '读相位角
                            If CommandName = "读相位角" Then
                                RetModuleValue.DataType = CommandType.ReadXWJ
                                For i As Integer = 0 To 7
                                    ' An angle is decoded only where the last phase-display reply
                                    ' set XJXS(i) True. The word is divided by 100 and formatted
                                    ' "00.00", so 12000 gives "120.00度". Entries marked False show
                                    ' "*****" whatever their bytes hold.
                                    If XJXS(i) Then
                                        tmp1 = (Multiple * Data(i * 2 + 3) * 256 + Data(i * 2 + 4))
                                        RetModuleValue.XWJ(i) = Format(tmp1 / 100, "00.00") & "度"
                                    Else
                                        RetModuleValue.XWJ(i) = "*****"
                                    End If
                                Next
                            Else
                                RetModuleValue.DataType = CommandType.ReadXBHYL

                                Dim arr As New ArrayList
                                ' i steps 0, 2, …, 14, giving eight words from bytes 3–18. Each is
                                ' divided by 100 and shown with three decimals and a percent sign,
                                ' so 250 becomes "02.500%".
                                For i As Integer = 0 To 14 Step 2
                                    arr.Add(Format(((Multiple * Data(i + 3) * 256 + Data(i + 4)) / 100), "00.000") & "%")
                                Next

                                RetModuleValue.VIHYL = arr
                            End If

                            Return RetModuleValue

                        ' A 37-byte reply holds eight 32-bit totals at bytes 3–34, four bytes
                        ' each, most significant first. Both command variants use the same
                        ' offsets, scaling and units. They differ only in their labels and in
                        ' whether the list is stored as DNKGLArr or DNArr.
                        Case 37
                            '开关电能数据
                            If CommandName = "读开关电能" Then
                                RetModuleValue.DataType = CommandType.ReadElec
                                ' GatherTime is read from the local clock at decode time and
                                ' appended to every dictionary value, so all entries from one
                                ' reply carry the same timestamp.
                                RetModuleValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                                fValue = ((Multiple * U0 * Ubb))
                                tmp2 = ((Multiple * I0 * Ibb))

                                tmp1 = ((Multiple * U0 * Ubb * I0 * Ibb))

                                '开关断开输入正向有功总电能 
                                tmp1 = (Multiple * Data(3) * 16777216 + Multiple * Data(4) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(5) * 256 + Multiple * Data(6))
                                ' Each total is scaled like the 69-byte values:
                                ' raw*U0*Ubb*I0*Ibb/6,000,000. With the example factor 1100, a raw
                                ' 6000 becomes 1.1, and the dictionary value reads
                                ' "1.100,kWh,<GatherTime>".
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                ' The list keeps the unrounded Double while the dictionary keeps
                                ' three-decimal text. List index k is the k-th total read from the
                                ' frame.
                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kWh," & RetModuleValue.GatherTime
                                hshValue.Add("开关输入断开正向有功总电能", strValue)

                                '开关断开输入反向有功总电能
                                tmp1 = (Multiple * Data(7) * 16777216 + Multiple * Data(8) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(9) * 256 + Multiple * Data(10))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kWh," & RetModuleValue.GatherTime
                                hshValue.Add("开关输入断开反向有功总电能", strValue)


                                '开关断开输入正向无功总电能
                                tmp1 = (Multiple * Data(11) * 16777216 + Multiple * Data(12) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(13) * 256 + Multiple * Data(14))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kvarh," & RetModuleValue.GatherTime
                                hshValue.Add("开关输入断开正向无功总电能", strValue)


                                '开关断开输入反向无功总电能
                                tmp1 = (Multiple * Data(15) * 16777216 + Multiple * Data(16) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(17) * 256 + Multiple * Data(18))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kvarh," & RetModuleValue.GatherTime
                                hshValue.Add("开关输入断开反向无功总电能", strValue)


                                '开关闭合输入正向有功总电能 
                                tmp1 = (Multiple * Data(19) * 16777216 + Multiple * Data(20) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(21) * 256 + Multiple * Data(22))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kWh," & RetModuleValue.GatherTime
                                hshValue.Add("开关输入闭合正向有功总电能", strValue)

                                '开关闭合输入反向有功总电能
                                tmp1 = (Multiple * Data(23) * 16777216 + Multiple * Data(24) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(25) * 256 + Multiple * Data(26))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kWh," & RetModuleValue.GatherTime
                                hshValue.Add("开关输入闭合反向有功总电能", strValue)


                                '开关闭合输入正向无功总电能
                                tmp1 = (Multiple * Data(27) * 16777216 + Multiple * Data(28) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(29) * 256 + Multiple * Data(30))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kvarh," & RetModuleValue.GatherTime
                                hshValue.Add("开关输入闭合正向无功总电能", strValue)


                                '开关闭合输入反向无功总电能
                                tmp1 = (Multiple * Data(31) * 16777216 + Multiple * Data(32) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(33) * 256 + Multiple * Data(34))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kvarh," & RetModuleValue.GatherTime
                                hshValue.Add("开关输入闭合反向无功总电能", strValue)

                                ' The switch-energy variant stores its list as DNKGLArr and the
                                ' plain variant as DNArr; both set ValueHsh and the same ReadElec
                                ' DataType.
                                RetModuleValue.DNKGLArr = arrDNvalue
                                RetModuleValue.ValueHsh = hshValue
                            Else
                                RetModuleValue.DataType = CommandType.ReadElec
                                RetModuleValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                                fValue = ((Multiple * U0 * Ubb))
                                tmp2 = ((Multiple * I0 * Ibb))

                                tmp1 = ((Multiple * U0 * Ubb * I0 * Ibb))

                                '正向有功总电能
                                tmp1 = (Multiple * Data(3) * 16777216 + Multiple * Data(4) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(5) * 256 + Multiple * Data(6))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kWh," & RetModuleValue.GatherTime
                                hshValue.Add("正向有功总电能", strValue)

                                '反向有功总电能
                                tmp1 = (Multiple * Data(7) * 16777216 + Multiple * Data(8) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(9) * 256 + Multiple * Data(10))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kWh," & RetModuleValue.GatherTime
                                hshValue.Add("反向有功总电能", strValue)


                                '正向无功总电能
                                tmp1 = (Multiple * Data(11) * 16777216 + Multiple * Data(12) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(13) * 256 + Multiple * Data(14))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kvarh," & RetModuleValue.GatherTime
                                hshValue.Add("正向无功总电能", strValue)


                                '反向无功总电能
                                tmp1 = (Multiple * Data(15) * 16777216 + Multiple * Data(16) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(17) * 256 + Multiple * Data(18))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kvarh," & RetModuleValue.GatherTime
                                hshValue.Add("反向无功总电能", strValue)


                                '绝对值和有功电能
                                tmp1 = (Multiple * Data(19) * 16777216 + Multiple * Data(20) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(21) * 256 + Multiple * Data(22))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kWh," & RetModuleValue.GatherTime
                                hshValue.Add("绝对值和有功电能", strValue)


                                '净有功电能
                                tmp1 = (Multiple * Data(23) * 16777216 + Multiple * Data(24) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(25) * 256 + Multiple * Data(26))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kWh," & RetModuleValue.GatherTime
                                hshValue.Add("净有功电能", strValue)


                                '绝对值和无功电能
                                tmp1 = (Multiple * Data(27) * 16777216 + Multiple * Data(28) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(29) * 256 + Multiple * Data(30))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kvarh," & RetModuleValue.GatherTime
                                hshValue.Add("绝对值和无功电能", strValue)

                                '净无功电能
                                tmp1 = (Multiple * Data(31) * 16777216 + Multiple * Data(32) * 65536)
                                tmp1 = (tmp1 + Multiple * Data(33) * 256 + Multiple * Data(34))
                                tmp1 = (Multiple * tmp1 * U0 * Ubb * I0 * Ibb) / (100 * 3 * 2 * 100 * 100)

                                arrDNvalue.Add(tmp1)
                                strValue = Format(tmp1, "0.000") & ",kvarh," & RetModuleValue.GatherTime
                                hshValue.Add("净无功电能", strValue)

                                RetModuleValue.DNArr = arrDNvalue
                                RetModuleValue.ValueHsh = hshValue
                            End If


                        ' The 151-byte warning-record reply starts with a flag word at bytes 3–4,
                        ' followed by nine 16-byte records, record k spanning bytes 5+16k to
                        ' 20+16k. In each record, byte 5+16k is a status byte and also the high
                        ' byte of the code word. Bytes 7–8 are the value word, 9–10 a pair shown
                        ' as text, and bytes 12, 14, 16, 18 and 20 five single fields.
                        Case 151
                            RetModuleValue.DataType = CommandType.ReadWarn

                            fValue = Multiple * U0 * Ubb
                            tmp2 = Multiple * I0 * Ibb

                            tmp1 = Multiple * U0 * Ubb * I0 * Ibb

                            ' WarnInfo keeps the flag word as a single number, so &H01, &H05 gives
                            ' 261, alongside the per-bit text built below.
                            RetModuleValue.WarnInfo = (Multiple * Data(3) * 256 + Data(4))


                            Dim WarnData() As String
                            Dim str1 As String = ""
                            strValue = ""
                            '前2个字节，保存的是越限标志，需要特别处理,注意标志位的顺序是倒叙的，是一个位对应一种状态
                            For i As Integer = 0 To 1
                                strValue += Right("00" + Hex(Data(i + 3)), 2)
                            Next

                            '将对应的有无越限情况保存到对应的数据中,一共有9行信息,由最低位开始遍历,并逐一对应

                            '将16进制字符逐一转化为4位的2进制
                            For ig As Integer = 1 To 4
                                str1 += ZHuanHuan(Mid(strValue, ig, 1))
                            Next

                            str1 = Right("00000000" + str1, 16)

                            '保存对应的值，保存对应信息,通过提取得出有无越限
                            Dim m As Integer = 16

                            ReDim WarnData(8)
                            For ir As Integer = 0 To 8
                                ' The bit order is the same as for the start flags: WarnData(0)
                                ' comes from the last character. A 0 becomes "无越限" and anything
                                ' else "有越限". These nine texts later fill the value columns of
                                ' WarnCS.
                                WarnData(ir) = Mid(str1, m, 1)

                                If (CDbl(WarnData(ir)) = 0) Then
                                    WarnData(ir) = "无越限"
                                Else
                                    WarnData(ir) = "有越限"
                                End If
                                m -= 1
                            Next

                            For ij As Integer = 0 To 128 Step 16
                                ' A non-zero status byte marks the record "恢复" and is then set to
                                ' 0 inside Data. Because the array is shared with the caller, the
                                ' caller's buffer changes too. The column-1 code read next is
                                ' therefore built from 0 and the following byte.
                                If Data(5 + ij) > 0 Then
                                    RetModuleValue.Warn(ij / 16 + 1, 9) = "恢复" '判断如果后面的告警发生，则表示该告警没有恢复
                                    Data(5 + ij) = 0
                                ElseIf Data(5 + ij) = 0 Then
                                    RetModuleValue.Warn(ij / 16 + 1, 9) = "建立"
                                End If
                            Next

                            For i As Integer = 2 To 6 Step 2
                                ' Column 1 (i=2) is the parameter code and column 2 (i=4) the raw
                                ' value, both passed through LocalData.BM. For i=6 the BM result
                                ' is replaced by text: the first byte as two hex digits followed
                                ' by the last two characters of the second byte in decimal, so
                                ' &H12 and 5 give "1205".
                                RetModuleValue.Warn(1, i / 2) = (Multiple * LocalData.BM(Data(i + 3), Data(i + 4)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 3)), 2) + Right("00" & Data(i + 4), 2)
                                End If
                            Next


                            For i As Integer = 2 To 6 Step 2
                                ' Records 2 to 9 repeat this reading, each 16 bytes further on.
                                ' Column 3 of every row is rebuilt by a later loop, so the
                                ' column-3 values written in these loops are not what is finally
                                ' returned.
                                RetModuleValue.Warn(2, i / 2) = (Multiple * LocalData.BM(Data(i + 19), Data(i + 20)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 19)), 2) + Right("00" & Data(i + 20), 2)
                                End If
                            Next


                            For i As Integer = 2 To 6 Step 2
                                RetModuleValue.Warn(3, i / 2) = (Multiple * LocalData.BM(Data(i + 35), Data(i + 36)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 35)), 2) + Right("00" & Data(i + 36), 2)
                                End If
                            Next


                            For i As Integer = 2 To 6 Step 2
                                RetModuleValue.Warn(4, i / 2) = (Multiple * LocalData.BM(Data(i + 51), Data(i + 52)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 51)), 2) + Right("00" & Data(i + 52), 2)
                                End If
                            Next

                            For i As Integer = 2 To 6 Step 2
                                RetModuleValue.Warn(5, i / 2) = (Multiple * LocalData.BM(Data(i + 67), Data(i + 68)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 67)), 2) + Right("00" & Data(i + 68), 2)
                                End If
                            Next

                            For i As Integer = 2 To 6 Step 2
                                RetModuleValue.Warn(6, i / 2) = (Multiple * LocalData.BM(Data(i + 83), Data(i + 84)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 83)), 2) + Right("00" & Data(i + 84), 2)
                                End If
                            Next

                            For i As Integer = 2 To 6 Step 2
                                RetModuleValue.Warn(7, i / 2) = (Multiple * LocalData.BM(Data(i + 99), Data(i + 100)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 99)), 2) + Right("00" & Data(i + 100), 2)
                                End If
                            Next

                            For i As Integer = 2 To 6 Step 2
                                RetModuleValue.Warn(8, i / 2) = (Multiple * LocalData.BM(Data(i + 115), Data(i + 116)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 115)), 2) + Right("00" & Data(i + 116), 2)
                                End If
                            Next

                            For i As Integer = 2 To 6 Step 2
                                RetModuleValue.Warn(9, i / 2) = (Multiple * LocalData.BM(Data(i + 131), Data(i + 132)))
                                If i = 6 Then
                                    RetModuleValue.Warn(1, i / 2) = Right("00" + Hex(Data(i + 131)), 2) + Right("00" & Data(i + 132), 2)
                                End If
                            Next


                            For i As Integer = 8 To 16 Step 2
                                ' Columns 4 to 8 (i/2 for i = 8 to 16) take single bytes. For
                                ' record 1 these are bytes 12, 14, 16, 18 and 20, and each later
                                ' record adds 16 to those offsets.
                                RetModuleValue.Warn(1, i / 2) = (Multiple * Data(i + 4))
                            Next

                            For i As Integer = 8 To 16 Step 2
                                RetModuleValue.Warn(2, i / 2) = (Multiple * Data(i + 20))
                            Next

                            For i As Integer = 8 To 16 Step 2
                                RetModuleValue.Warn(3, i / 2) = (Multiple * Data(i + 36))
                            Next

                            For i As Integer = 8 To 16 Step 2
                                RetModuleValue.Warn(4, i / 2) = (Multiple * Data(i + 52))
                            Next

                            For i As Integer = 8 To 16 Step 2
                                RetModuleValue.Warn(5, i / 2) = (Multiple * Data(i + 68))
                            Next

                            For i As Integer = 8 To 16 Step 2
                                RetModuleValue.Warn(6, i / 2) = (Multiple * Data(i + 84))
                            Next

                            For i As Integer = 8 To 16 Step 2
                                RetModuleValue.Warn(7, i / 2) = (Multiple * Data(i + 100))
                            Next

                            For i As Integer = 8 To 16 Step 2
                                RetModuleValue.Warn(8, i / 2) = (Multiple * Data(i + 116))
                            Next

                            For i As Integer = 8 To 16 Step 2
                                RetModuleValue.Warn(9, i / 2) = (Multiple * Data(i + 132))
                            Next

                            ' Column 3 of each row is rebuilt from two decimal bytes, each shown
                            ' as the last two characters of "0" & value, so 9 and 30 give "0930".
                            ' This replaces whatever the earlier loops left in column 3.
                            Dim n As Integer = 0
                            For j As Integer = 0 To 128 Step 16
                                n = n + 1
                                RetModuleValue.Warn(n, 3) = Right(("0" & Data(j + 9)), 2) + Right(("0" & Data(j + 10)), 2)
                            Next

                            For j As Integer = 1 To 9
                                ' Column 2 is scaled according to the code in column 1, using the
                                ' same table as the 67-byte reply, with two differences. Codes 30
                                ' and 31 become percentages, so 250 gives "2.5%". Code 35 shows
                                ' "反相序" for a record marked "建立" and "正相序" for one marked "恢复".
                                Select Case RetModuleValue.Warn(j, 1)
                                    Case 0
                                        RetModuleValue.Warn(j, 2) = RetModuleValue.Warn(j, 2) / 100 '频率
                                    Case 1, 2, 3, 4, 5, 6, 7, 8
                                        RetModuleValue.Warn(j, 2) = RetModuleValue.Warn(j, 2) * fValue / 10000 '电压
                                    Case 9, 10, 11, 12, 13
                                        RetModuleValue.Warn(j, 2) = RetModuleValue.Warn(j, 2) * tmp2 / 10000 '电流
                                    Case 14, 15, 16, 18, 19, 20, 22, 23, 24
                                        RetModuleValue.Warn(j, 2) = RetModuleValue.Warn(j, 2) * tmp1 / 10000 '分相有功功率，无功功率，视在功率
                                    Case 17, 21, 25
                                        RetModuleValue.Warn(j, 2) = RetModuleValue.Warn(j, 2) * tmp1 * 3 / 10000 '总的有功功率，总的无功功率，总的视在功率
                                    Case 26, 27, 28, 29
                                        RetModuleValue.Warn(j, 2) = RetModuleValue.Warn(j, 2) / 10000 'PF1,PF2,PF3,PF
                                    Case 30, 31
                                        RetModuleValue.Warn(j, 2) = RetModuleValue.Warn(j, 2) / 10000 * 100 & "%" '电压不平衡度，电流不平衡度
                                    Case 32, 33, 34
                                        RetModuleValue.Warn(j, 2) = RetModuleValue.Warn(j, 2) * tmp1 * 3 / 10000 '需量，为3倍才是对应的值
                                    Case 35
                                        '这里需要的是显示哪种相序
                                        If RetModuleValue.Warn(j, 9) = "建立" Then
                                            RetModuleValue.Warn(j, 2) = "反相序"
                                        ElseIf RetModuleValue.Warn(j, 9) = "恢复" Then
                                            RetModuleValue.Warn(j, 2) = "正相序"
                                        End If
                                End Select
                            Next

                            '将空数据赋值为“无”
                            For i As Integer = 0 To 128 Step 16
                                ' A record is treated as empty when any of its bytes 6, 10, 12,
                                ' 14, 16, 18 or 20 (plus 16 per record) exceeds 35, 99, 12, 31,
                                ' 24, 60 or 60 respectively. When that happens, all nine columns
                                ' of that row become "无".
                                For j As Integer = 1 To 9
                                    If Data(i + 6) > 35 Or Data(i + 6) < 0 Or Data(i + 10) > 99 Or Data(i + 10) < 0 Or Data(i + 12) > 12 Or Data(i + 12) < 0 Or Data(i + 14) > 31 Or Data(i + 14) < 0 Or Data(i + 16) > 24 Or Data(i + 16) < 0 Or Data(i + 18) > 60 Or Data(i + 18) < 0 Or Data(i + 20) > 60 Or Data(i + 20) < 0 Then
                                        RetModuleValue.Warn(i / 16 + 1, j) = "无"
                                    End If
                                Next
                            Next


                            '将告警定义的内容转化为数字对称的内容
                            For j As Integer = 1 To 9
                                ' This loop translates the code in column 1 into a short label in
                                ' column 1 of WarnCS; a code outside 0–35 leaves the label
                                ' unchanged.
                                Select Case RetModuleValue.Warn(j, 1)
                                    Case 0
                                        RetModuleValue.WarnCS(j, 1) = "F"
                                    Case 1
                                        RetModuleValue.WarnCS(j, 1) = "V1"
                                    Case 2
                                        RetModuleValue.WarnCS(j, 1) = "V2"
                                    Case 3
                                        RetModuleValue.WarnCS(j, 1) = "V3"
                                    Case 4
                                        RetModuleValue.WarnCS(j, 1) = "Vlnavg"
                                    Case 5
                                        RetModuleValue.WarnCS(j, 1) = "V12"
                                    Case 6
                                        RetModuleValue.WarnCS(j, 1) = "V23"
                                    Case 7
                                        RetModuleValue.WarnCS(j, 1) = "V31"
                                    Case 8
                                        RetModuleValue.WarnCS(j, 1) = "Vllavg"
                                    Case 9
                                        RetModuleValue.WarnCS(j, 1) = "I1"
                                    Case 10
                                        RetModuleValue.WarnCS(j, 1) = "I2"
                                    Case 11
                                        RetModuleValue.WarnCS(j, 1) = "I3"
                                    Case 12
                                        RetModuleValue.WarnCS(j, 1) = "Iavg"
                                    Case 13
                                        RetModuleValue.WarnCS(j, 1) = "In"
                                    Case 14
                                        RetModuleValue.WarnCS(j, 1) = "P1"
                                    Case 15
                                        RetModuleValue.WarnCS(j, 1) = "P2"
                                    Case 16
                                        RetModuleValue.WarnCS(j, 1) = "P3"
                                    Case 17
                                        RetModuleValue.WarnCS(j, 1) = "Psum"
                                    Case 18
                                        RetModuleValue.WarnCS(j, 1) = "Q1"
                                    Case 19
                                        RetModuleValue.WarnCS(j, 1) = "Q2"
                                    Case 20
                                        RetModuleValue.WarnCS(j, 1) = "Q3"
                                    Case 21
                                        RetModuleValue.WarnCS(j, 1) = "Qsum"
                                    Case 22
                                        RetModuleValue.WarnCS(j, 1) = "S1"
                                    Case 23
                                        RetModuleValue.WarnCS(j, 1) = "S2"
                                    Case 24
                                        RetModuleValue.WarnCS(j, 1) = "S3"
                                    Case 25
                                        RetModuleValue.WarnCS(j, 1) = "Ssum"
                                    Case 26
                                        RetModuleValue.WarnCS(j, 1) = "PF1"
                                    Case 27
                                        RetModuleValue.WarnCS(j, 1) = "PF2"
                                    Case 28
                                        RetModuleValue.WarnCS(j, 1) = "PF3"
                                    Case 29
                                        RetModuleValue.WarnCS(j, 1) = "PF"
                                    Case 30
                                        RetModuleValue.WarnCS(j, 1) = "U_unbl"
                                    Case 31
                                        RetModuleValue.WarnCS(j, 1) = "I_unbl"
                                    Case 32
                                        RetModuleValue.WarnCS(j, 1) = "Dmd_P"
                                    Case 33
                                        RetModuleValue.WarnCS(j, 1) = "Dmd_Q"
                                    Case 34
                                        RetModuleValue.WarnCS(j, 1) = "Dmd_S"
                                    Case 35
                                        RetModuleValue.WarnCS(j, 1) = "REV"
                                End Select
                            Next


                            '添加（处理无越限和无告警起起来的情况）

                            RetModuleValue.WarnCS(1, 1) = "P1"
                            ' Rows 1–3 of columns 1, 4 and 7 are then set to fixed labels,
                            ' replacing what the mapping loop wrote for those rows in column 1.
                            ' The nine over-limit texts fill columns 2, 5 and 8 three at a time:
                            ' WarnData 0–2 down column 2, 3–5 down column 5 and 6–8 down column 8.
                            RetModuleValue.WarnCS(1, 2) = WarnData(0)
                            RetModuleValue.WarnCS(2, 1) = "PF1"
                            RetModuleValue.WarnCS(2, 2) = WarnData(1)
                            RetModuleValue.WarnCS(3, 1) = "F"
                            RetModuleValue.WarnCS(3, 2) = WarnData(2)

                            RetModuleValue.WarnCS(1, 4) = "F"
                            RetModuleValue.WarnCS(1, 5) = WarnData(3)
                            RetModuleValue.WarnCS(2, 4) = "F"
                            RetModuleValue.WarnCS(2, 5) = WarnData(4)
                            RetModuleValue.WarnCS(3, 4) = "F"
                            RetModuleValue.WarnCS(3, 5) = WarnData(5)

                            RetModuleValue.WarnCS(1, 7) = "F"
                            RetModuleValue.WarnCS(1, 8) = WarnData(6)
                            RetModuleValue.WarnCS(2, 7) = "F"
                            RetModuleValue.WarnCS(2, 8) = WarnData(7)
                            RetModuleValue.WarnCS(3, 7) = "F"
                            RetModuleValue.WarnCS(3, 8) = WarnData(8)
                            '处理越限继电器闭合的无告警的情况：处理显示到越限这边
                            For j As Integer = 0 To 2
                                ' Where the start flag in EX8WarnStart is 0 (as left by the last
                                ' 67-byte reply), the matching label and text are blanked with
                                ' "无". Flags 0–2 map to rows 1–3 of columns 1–2, flags 3–5 to
                                ' columns 4–5, and flags 6–8 to columns 7–8.
                                If EX8WarnStart(j) = 0 Then
                                    RetModuleValue.WarnCS(j + 1, 1) = "无"
                                    RetModuleValue.WarnCS(j + 1, 2) = "无"
                                End If
                            Next

                            '处理越限继电器闭合的无告警的情况：处理显示到越限这边
                            For j As Integer = 3 To 5
                                If EX8WarnStart(j) = 0 Then
                                    RetModuleValue.WarnCS(j - 2, 4) = "无"
                                    RetModuleValue.WarnCS(j - 2, 5) = "无"
                                End If
                            Next

                            '处理越限继电器闭合的无告警的情况：处理显示到越限这边
                            For j As Integer = 6 To 8
                                If EX8WarnStart(j) = 0 Then
                                    RetModuleValue.WarnCS(j - 5, 7) = "无"
                                    RetModuleValue.WarnCS(j - 5, 8) = "无"
                                End If
                            Next

                            Return RetModuleValue
                        ' The 209-byte reply holds three 68-byte blocks starting at byte 3, one
                        ' per voltage label. Each block has 32 words (j = 2 to 64) divided by 100
                        ' and shown as percentages, so 4000 gives "40.000%". Two more words
                        ' follow: the first is divided by 10000 and the second is turned into a
                        ' percentage.
                        Case 209
                            '12 04 D1  09   01 0FA0 0FA1 0FA2 0FA3 0FA4 0FA5 0FA6 0FA7 0FA8 0FA9 0FAA 0FAB 0FAC 0FAD 012C   012D   00C5   0001
                            RetModuleValue.DataType = CommandType.ReadVxb
                            '电压1
                            Dim D1 As New ArrayList
                            D1.Add("V1或者V12")
                            For j As Integer = 2 To 64 Step 2
                                D1.Add(Format(((Multiple * Data(j + 1) * 256 + Data(j + 2)) / 100), "00.000") & "%")
                            Next
                            D1.Add(Format((Multiple * Data(67) * 256 + Data(68)) / 10000, "00.000"))
                            ' The last word of a block is divided by 10000 and multiplied by 100:
                            ' 300 gives 3, shown as "03.000%". Blocks 2 and 3 read the same layout
                            ' at offsets 68 and 136 further on.
                            D1.Add(Format((Multiple * Data(69) * 256 + Data(70)) / 10000 * 100, "00.000") & "%")

                            '电压2
                            Dim D2 As New ArrayList
                            D2.Add("V2或者V31")
                            For j As Integer = 2 To 64 Step 2
                                D2.Add(Format(((Multiple * Data(j + 69) * 256 + Data(j + 70)) / 100), "00.000") & "%")
                            Next
                            D2.Add(Format((Multiple * Data(135) * 256 + Data(136)) / 10000, "0.000"))
                            D2.Add(Format((Multiple * Data(137) * 256 + Data(138)) / 10000 * 100, "00.000") & "%")

                            '电压3
                            Dim D3 As New ArrayList
                            D3.Add("V3或者V23")
                            For j As Integer = 2 To 64 Step 2
                                D3.Add(Format((Multiple * Data(j + 137) * 256 + Data(j + 138)) / 100, "00.000") & "%")
                            Next
                            D3.Add(Format((Multiple * Data(203) * 256 + Data(204)) / 10000, "0.000"))
                            D3.Add(Format((Multiple * Data(205) * 256 + Data(206)) / 10000 * 100, "00.000") & "%")

                            RetModuleValue.V1arr = D1
                            RetModuleValue.V2arr = D2
                            RetModuleValue.V3arr = D3
                            Return RetModuleValue
                            '12 04 CB  09   01 0FA0 0FA1 0FA2 0FA3 0FA4 0FA5 0FA6 0FA7 0FA8 0FA9 0FAA 0FAB 0FAC 0FAD 012C   012D     00C5 0001 
                        Case 203
                            ' The 203-byte reply mirrors the 209-byte one, but with 66-byte blocks
                            ' per current: the same 32 percentage words plus only one extra word
                            ' divided by 10000. Blocks 2 and 3 start 66 and 132 bytes after block
                            ' 1.
                            RetModuleValue.DataType = CommandType.ReadIxb
                            '电流1
                            Dim D1 As New ArrayList
                            D1.Add("I1")
                            For j As Integer = 2 To 64 Step 2
                                D1.Add(Format(((Multiple * Data(j + 1) * 256 + Data(j + 2)) / 100), "00.000") & "%")
                            Next
                            D1.Add(Format((Multiple * Data(67) * 256 + Data(68)) / 10000, "0.000"))

                            '电流2
                            Dim D2 As New ArrayList

                            D2.Add("I2")
                            For j As Integer = 2 To 64 Step 2
                                D2.Add(Format(((Multiple * Data(j + 67) * 256 + Data(j + 68)) / 100), "00.000") & "%")
                            Next
                            D2.Add(Format((Multiple * Data(133) * 256 + Data(134)) / 10000, "0.000"))

                            '电流3
                            Dim D3 As New ArrayList

                            D3.Add("I3")
                            For j As Integer = 2 To 64 Step 2
                                D3.Add(Format((Multiple * Data(j + 133) * 256 + Data(j + 134)) / 100, "00.000") & "%")
                            Next
                            D3.Add(Format((Multiple * Data(199) * 256 + Data(200)) / 10000, "0.000"))

                            RetModuleValue.I1arr = D1
                            RetModuleValue.I2arr = D2
                            RetModuleValue.I3arr = D3
                            Return RetModuleValue
                        ' The 243-byte extreme-value reply holds seventeen 14-byte blocks starting
                        ' at byte 3, in this order: U1, U2, U3, U12, U23, U31, I1, I2, I3, P, Q,
                        ' S, PF, F, Dmd_P, Dmd_Q and Dmd_S. Each list gets its label first, then
                        ' the scaled value from the block's first word, then six entries from the
                        ' block's remaining twelve bytes.
                        Case 243
                            RetModuleValue.U1Marr.Add("U1")
                            RetModuleValue.U2Marr.Add("U2")
                            RetModuleValue.U3Marr.Add("U3")
                            RetModuleValue.U12Marr.Add("U12")
                            RetModuleValue.U23Marr.Add("U23")
                            RetModuleValue.U31Marr.Add("U31")
                            RetModuleValue.I1Marr.Add("I1")
                            RetModuleValue.I2Marr.Add("I2")
                            RetModuleValue.I3Marr.Add("I3")
                            RetModuleValue.PMarr.Add("P")
                            RetModuleValue.QMarr.Add("Q")
                            RetModuleValue.SMarr.Add("S")
                            RetModuleValue.PFMarr.Add("PF")
                            RetModuleValue.FMarr.Add("F")
                            RetModuleValue.Dmd_PMarr.Add("Dmd_P")
                            RetModuleValue.Dmd_QMarr.Add("Dmd_Q")
                            RetModuleValue.Dmd_SMarr.Add("Dmd_S")
                            ' Only the exact names 读最大值 and 读最小值 set a DataType. With any other
                            ' CommandName the lists are still filled, but DataType stays at its
                            ' default.
                            If CommandName = "读最大值" Then
                                RetModuleValue.DataType = CommandType.ReadMax
                            ElseIf CommandName = "读最小值" Then
                                RetModuleValue.DataType = CommandType.ReadMin
                            End If

                            fValue = ((Multiple * U0 * Ubb))
                            tmp2 = ((Multiple * I0 * Ibb))

                            tmp1 = ((Multiple * U0 * Ubb * I0 * Ibb))

                            ' The first word of each voltage block is multiplied by fValue/10000,
                            ' so a raw 10000 with fValue 220 gives 220. The current blocks use
                            ' tmp2 in the same way.
                            RetModuleValue.U1Marr.Add(((Multiple * Data(3) * 256 + Data(4)) * fValue / 10000)) '数据的单位是“V”
                            RetModuleValue.U2Marr.Add(((Multiple * Data(17) * 256 + Data(18)) * fValue / 10000)) '数据的单位是“V”
                            RetModuleValue.U3Marr.Add(((Multiple * Data(31) * 256 + Data(32)) * fValue / 10000)) '数据的单位是“V”
                            RetModuleValue.U12Marr.Add(((Multiple * Data(45) * 256 + Data(46)) * fValue / 10000)) '数据的单位是“V”
                            RetModuleValue.U23Marr.Add(((Multiple * Data(59) * 256 + Data(60)) * fValue / 10000)) '数据的单位是“V”
                            RetModuleValue.U31Marr.Add(((Multiple * Data(73) * 256 + Data(74)) * fValue / 10000)) '数据的单位是“V”

                            RetModuleValue.I1Marr.Add(((Multiple * Data(87) * 256 + Data(88)) * tmp2 / 10000)) '数据的单位是“A”
                            RetModuleValue.I2Marr.Add(((Multiple * Data(101) * 256 + Data(102)) * tmp2 / 10000)) '数据的单位是“A”
                            RetModuleValue.I3Marr.Add(((Multiple * Data(115) * 256 + Data(116)) * tmp2 / 10000)) '数据的单位是“A”
                            ' Of a block's remaining twelve bytes, the first two are joined as
                            ' decimal text, so 12 and 5 give "125". The next five pairs are added
                            ' as raw 16-bit numbers. For U1 these are bytes 5–6, then 7–8 through
                            ' 15–16.
                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.U1Marr.Add((Data(ia + 1) & Data(ia + 2)))
                                Else
                                    RetModuleValue.U1Marr.Add(((Multiple * Data(ia + 1) * 256 + Data(ia + 2))))
                                End If

                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.U2Marr.Add((Data(ia + 15) & Data(ia + 16)))
                                Else
                                    RetModuleValue.U2Marr.Add(((Multiple * Data(ia + 15) * 256 + Data(ia + 16))))
                                End If

                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.U3Marr.Add((Data(ia + 29) & Data(ia + 30)))
                                Else
                                    RetModuleValue.U3Marr.Add(((Multiple * Data(ia + 29) * 256 + Data(ia + 30))))
                                End If

                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.U12Marr.Add((Data(ia + 43) & Data(ia + 44)))
                                Else
                                    RetModuleValue.U12Marr.Add(((Multiple * Data(ia + 43) * 256 + Data(ia + 44))))
                                End If

                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.U23Marr.Add((Data(ia + 57) & Data(ia + 58)))
                                Else
                                    RetModuleValue.U23Marr.Add(((Multiple * Data(ia + 57) * 256 + Data(ia + 58))))
                                End If

                            Next


                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.U31Marr.Add((Data(ia + 71) & Data(ia + 72)))
                                Else
                                    RetModuleValue.U31Marr.Add(((Multiple * Data(ia + 71) * 256 + Data(ia + 72))))
                                End If

                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.I1Marr.Add((Data(ia + 85) & Data(ia + 86)))
                                Else
                                    RetModuleValue.I1Marr.Add(((Multiple * Data(ia + 85) * 256 + Data(ia + 86))))
                                End If

                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.I2Marr.Add((Data(ia + 99) & Data(ia + 100)))
                                Else
                                    RetModuleValue.I2Marr.Add(((Multiple * Data(ia + 99) * 256 + Data(ia + 100))))
                                End If

                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.I3Marr.Add((Data(ia + 113) & Data(ia + 114)))
                                Else
                                    RetModuleValue.I3Marr.Add(((Multiple * Data(ia + 113) * 256 + Data(ia + 114))))
                                End If

                            Next


                            ' P, Q, S, Dmd_P and Dmd_Q pass their first word through LocalData.BM
                            ' and multiply by three times tmp1/10000. PF divides by 10000 and F by
                            ' 100. Dmd_S instead combines its bytes as plain high*256+low.
                            RetModuleValue.PMarr.Add(Multiple * LocalData.BM(Data(129), Data(130)) * tmp1 * 3 / 10000)

                            RetModuleValue.QMarr.Add(Multiple * LocalData.BM(Data(143), Data(144)) * tmp1 * 3 / 10000)
                            RetModuleValue.SMarr.Add(Multiple * LocalData.BM(Data(157), Data(158)) * tmp1 * 3 / 10000)
                            RetModuleValue.PFMarr.Add(Multiple * LocalData.BM(Data(171), Data(172)) / 10000)
                            RetModuleValue.FMarr.Add(Multiple * LocalData.BM(Data(185), Data(186)) / 100)


                            RetModuleValue.Dmd_PMarr.Add(Multiple * LocalData.BM(Data(199), Data(200)) * tmp1 * 3 / 10000)
                            RetModuleValue.Dmd_QMarr.Add(Multiple * LocalData.BM(Data(213), Data(214)) * tmp1 * 3 / 10000)
                            RetModuleValue.Dmd_SMarr.Add(((Multiple * Data(227) * 256 + Data(228)) * tmp1 * 3 / 10000))


                            ' These offsets add 126 to the voltage-block offsets: P starts at byte
                            ' 129, Q at 143, and so on in 14-byte steps up to Dmd_S at byte 227.
                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.PMarr.Add((Data(ia + 1 + 126) & Data(ia + 2 + 126)))
                                Else
                                    RetModuleValue.PMarr.Add((Multiple * Data(ia + 1 + 126) * 256 + Data(ia + 2 + 126)))
                                End If
                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.QMarr.Add((Data(ia + 15 + 126) & Data(ia + 16 + 126)))
                                Else
                                    RetModuleValue.QMarr.Add((Multiple * Data(ia + 15 + 126) * 256 + Data(ia + 16 + 126)))
                                End If
                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.SMarr.Add((Data(ia + 29 + 126) & Data(ia + 30 + 126)))
                                Else
                                    RetModuleValue.SMarr.Add((Multiple * Data(ia + 29 + 126) * 256 + Data(ia + 30 + 126)))
                                End If
                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.PFMarr.Add((Data(ia + 43 + 126) & Data(ia + 44 + 126)))
                                Else
                                    RetModuleValue.PFMarr.Add((Multiple * Data(ia + 43 + 126) * 256 + Data(ia + 44 + 126)))
                                End If
                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.FMarr.Add((Data(ia + 57 + 126) & Data(ia + 58 + 126)))
                                Else
                                    RetModuleValue.FMarr.Add((Multiple * Data(ia + 57 + 126) * 256 + Data(ia + 58 + 126)))
                                End If
                            Next


                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.Dmd_PMarr.Add((Data(ia + 71 + 126) & Data(ia + 72 + 126)))
                                Else
                                    RetModuleValue.Dmd_PMarr.Add((Multiple * Data(ia + 71 + 126) * 256 + Data(ia + 72 + 126)))
                                End If
                            Next
                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.Dmd_QMarr.Add((Data(ia + 85 + 126) & Data(ia + 86 + 126)))
                                Else
                                    RetModuleValue.Dmd_QMarr.Add((Multiple * Data(ia + 85 + 126) * 256 + Data(ia + 86 + 126)))
                                End If
                            Next

                            For ia As Integer = 4 To 14 Step 2
                                If ia = 4 Then
                                    RetModuleValue.Dmd_SMarr.Add((Data(ia + 99 + 126) & Data(ia + 100 + 126)))
                                Else
                                    RetModuleValue.Dmd_SMarr.Add((Multiple * Data(ia + 99 + 126) * 256 + Data(ia + 100 + 126)))
                                End If
                            Next


                            Return RetModuleValue


                        ' The 77-byte electrical-parameter reply holds words from byte 3 onward in
                        ' a fixed order. Each word is written to hshValue as
                        ' "value,unit,GatherTime" under a Chinese label. Apart from DataType,
                        ' GatherTime and ValueHsh, nothing is stored in separate fields.
                        Case 77
                            '电参数数据
                            RetModuleValue.DataType = CommandType.ReadDcs
                            RetModuleValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim intValue As Integer

                            fValue = ((Multiple * U0 * Ubb))
                            tmp2 = ((Multiple * I0 * Ibb))

                            tmp1 = ((Multiple * U0 * Ubb * I0 * Ibb))

                            '频率
                            strValue = Format(Multiple * (Multiple * Data(3) * 256 + Data(4)) / 100, "#0.00")
                            strValue = strValue & ",Hz," & RetModuleValue.GatherTime
                            hshValue.Add("频率", strValue)

                            '相电压
                            strValue = Format(Multiple * (Multiple * Data(5) * 256 + Data(6)) * fValue / 10000, "#0.000")
                            ' Voltages and currents are the word times fValue or tmp2, divided by
                            ' 10000, with three decimals. For example, 10000 with fValue 220 gives
                            ' "220.000,V,<time>".
                            strValue = strValue & ",V," & RetModuleValue.GatherTime
                            hshValue.Add("相电压V1", strValue)
                            strValue = Format(Multiple * (Multiple * Data(7) * 256 + Data(8)) * fValue / 10000, "#0.000")
                            strValue = strValue & ",V," & RetModuleValue.GatherTime
                            hshValue.Add("相电压V2", strValue)
                            strValue = Format(Multiple * (Multiple * Data(9) * 256 + Data(10)) * fValue / 10000, "#0.000")
                            strValue = strValue & ",V," & RetModuleValue.GatherTime
                            hshValue.Add("相电压V3", strValue)

                            strValue = Format(Multiple * (Multiple * Data(11) * 256 + Data(12)) * fValue / 10000, "#0.000")
                            strValue = strValue & ",V," & RetModuleValue.GatherTime
                            hshValue.Add("相电压平均值", strValue)

                            '线电压
                            strValue = Format(Multiple * (Multiple * Data(13) * 256 + Data(14)) * fValue / 10000, "#0.000")
                            strValue = strValue & ",V," & RetModuleValue.GatherTime
                            hshValue.Add("线电压V12", strValue)
                            strValue = Format(Multiple * (Multiple * Data(15) * 256 + Data(16)) * fValue / 10000, "#0.000")
                            strValue = strValue & ",V," & RetModuleValue.GatherTime
                            hshValue.Add("线电压V23", strValue)
                            strValue = Format(Multiple * (Multiple * Data(17) * 256 + Data(18)) * fValue / 10000, "#0.000")
                            strValue = strValue & ",V," & RetModuleValue.GatherTime
                            hshValue.Add("线电压V31", strValue)

                            strValue = Format(Multiple * (Multiple * Data(19) * 256 + Data(20)) * fValue / 10000, "#0.000")
                            strValue = strValue & ",V," & RetModuleValue.GatherTime
                            hshValue.Add("线电压平均值", strValue)

                            '相电流
                            strValue = Format(Multiple * (Multiple * Data(21) * 256 + Data(22)) * tmp2 / 10000, "#0.000")
                            strValue = strValue & ",A," & RetModuleValue.GatherTime
                            hshValue.Add("相电流I1", strValue)
                            strValue = Format(Multiple * (Multiple * Data(23) * 256 + Data(24)) * tmp2 / 10000, "#0.000")
                            strValue = strValue & ",A," & RetModuleValue.GatherTime
                            hshValue.Add("相电流I2", strValue)
                            strValue = Format(Multiple * (Multiple * Data(25) * 256 + Data(26)) * tmp2 / 10000, "#0.000")
                            strValue = strValue & ",A," & RetModuleValue.GatherTime
                            hshValue.Add("相电流I3", strValue)

                            strValue = Format(Multiple * (Multiple * Data(27) * 256 + Data(28)) * tmp2 / 10000, "#0.000")
                            strValue = strValue & ",A," & RetModuleValue.GatherTime
                            hshValue.Add("三相电流平均值", strValue)

                            '中性线电流In
                            strValue = Format(Multiple * (Multiple * Data(29) * 256 + Data(30)) * tmp2 / 10000, "#0.000")
                            strValue = strValue & ",A," & RetModuleValue.GatherTime
                            hshValue.Add("中线电流", strValue)

                            '（原单位为w,改为了kw)
                            strValue = Format(Multiple * LocalData.BM(Data(31), Data(32)) * tmp1 / 10000 / 1000, "#0.000")
                            ' Powers pass through LocalData.BM, are multiplied by tmp1/10000, and
                            ' are then divided by 1000 for kilo units. A BM result of 10000 with
                            ' tmp1 1100 gives 1100 and then "1.100,kW". The system totals carry an
                            ' extra factor of 3.
                            strValue = strValue & ",kW," & RetModuleValue.GatherTime
                            hshValue.Add("分相有功功率P1", strValue)
                            strValue = Format(Multiple * LocalData.BM(Data(33), Data(34)) * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kW," & RetModuleValue.GatherTime
                            hshValue.Add("分相有功功率P2", strValue)
                            strValue = Format(Multiple * LocalData.BM(Data(35), Data(36)) * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kW," & RetModuleValue.GatherTime
                            hshValue.Add("分相有功功率P3", strValue)

                            strValue = Format(Multiple * LocalData.BM(Data(37), Data(38)) * 3 * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kW," & RetModuleValue.GatherTime
                            hshValue.Add("系统有功功率", strValue)

                            strValue = Format(Multiple * LocalData.BM(Data(39), Data(40)) * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kvar," & RetModuleValue.GatherTime
                            hshValue.Add("分相无功功率Q1", strValue)
                            strValue = Format(Multiple * LocalData.BM(Data(41), Data(42)) * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kvar," & RetModuleValue.GatherTime
                            hshValue.Add("分相无功功率Q2", strValue)
                            strValue = Format(Multiple * LocalData.BM(Data(43), Data(44)) * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kvar," & RetModuleValue.GatherTime
                            hshValue.Add("分相无功功率Q3", strValue)
                            strValue = Format(Multiple * LocalData.BM(Data(45), Data(46)) * 3 * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kvar," & RetModuleValue.GatherTime
                            hshValue.Add("系统无功功率", strValue)

                            ' Apparent powers combine their bytes as plain high*256+low rather
                            ' than through LocalData.BM, then take the same tmp1, /10000 and /1000
                            ' scaling.
                            strValue = Format((Multiple * Data(47) * 256 + Data(48)) * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kVA," & RetModuleValue.GatherTime
                            hshValue.Add("分相视在功率S1", strValue)
                            strValue = Format((Multiple * Data(49) * 256 + Data(50)) * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kVA," & RetModuleValue.GatherTime
                            hshValue.Add("分相视在功率S2", strValue)
                            strValue = Format((Multiple * Data(51) * 256 + Data(52)) * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kVA," & RetModuleValue.GatherTime
                            hshValue.Add("分相视在功率S3", strValue)

                            strValue = Format((Multiple * Data(53) * 256 + Data(54)) * 3 * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kVA," & RetModuleValue.GatherTime
                            hshValue.Add("系统视在功率", strValue)

                            '功率因数
                            strValue = Format(Multiple * LocalData.BM(Data(55), Data(56)) / 10000, "#0.000")
                            ' Power factors are the BM result divided by 10000 with no unit, so
                            ' the middle field of the text is empty (",,").
                            strValue = strValue & ",," & RetModuleValue.GatherTime
                            hshValue.Add("分相功率因数PF1", strValue)
                            strValue = Format(Multiple * LocalData.BM(Data(57), Data(58)) / 10000, "#0.000")
                            strValue = strValue & ",," & RetModuleValue.GatherTime
                            hshValue.Add("分相功率因数PF2", strValue)
                            strValue = Format(Multiple * LocalData.BM(Data(59), Data(60)) / 10000, "#0.000")
                            strValue = strValue & ",," & RetModuleValue.GatherTime
                            hshValue.Add("分相功率因数PF3", strValue)
                            strValue = Format(Multiple * LocalData.BM(Data(61), Data(62)) / 10000, "#0.000")
                            strValue = strValue & ",," & RetModuleValue.GatherTime
                            hshValue.Add("系统功率因数", strValue)

                            '不平衡度
                            strValue = Format((Multiple * Data(63) * 256 + Data(64)) / 10000 * 100, "#0.000")
                            ' Unbalance is word/10000*100, so 250 gives "2.500,%,<time>".
                            strValue = strValue & ",%," & RetModuleValue.GatherTime
                            hshValue.Add("电压不平衡度", strValue)

                            strValue = Format((Multiple * Data(65) * 256 + Data(66)) / 10000 * 100, "#0.000")
                            strValue = strValue & ",%," & RetModuleValue.GatherTime
                            hshValue.Add("电流不平衡度", strValue)

                            ' Byte 67 on its own is the phase-sequence flag: 0 selects 正相序 and 1
                            ' selects 反相序.
                            intValue = Multiple * Data(67)
                            Select Case intValue
                                Case "0" '相序
                                    strValue = "正相序,," & RetModuleValue.GatherTime
                                Case "1"
                                    strValue = "反相序,," & RetModuleValue.GatherTime
                            End Select
                            hshValue.Add("相序", strValue)

                            ' Byte 68 on its own picks the load text: 76, 67 and 82 select the
                            ' three labelled loads, and any other value selects 无负载.
                            intValue = Multiple * Data(68)
                            Select Case intValue '负载性质
                                Case "76"
                                    strValue = "感性负载(L),," & RetModuleValue.GatherTime
                                Case "67"
                                    strValue = "容性负载(C),," & RetModuleValue.GatherTime
                                Case "82"
                                    strValue = "阻性负载(R),," & RetModuleValue.GatherTime
                                Case Else
                                    strValue = "无负载,," & RetModuleValue.GatherTime
                            End Select
                            hshValue.Add("负载性质", strValue)


                            '需量（原单位为w,改为了kw)
                            strValue = Format((Multiple * Data(69) * 256 + Data(70)) * 3 * tmp1 / 10000 / 1000, "#0.000")
                            ' Demand values use the plain two-byte combination times
                            ' 3*tmp1/10000/1000. So 10000 with tmp1 1100 gives 3.3, shown as
                            ' "3.300,kW".
                            strValue = strValue & ",kW," & RetModuleValue.GatherTime
                            hshValue.Add("有功功率需量", strValue)

                            strValue = Format((Multiple * Data(71) * 256 + Data(72)) * 3 * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kvar," & RetModuleValue.GatherTime
                            hshValue.Add("无功功率需量", strValue)

                            strValue = Format((Multiple * Data(73) * 256 + Data(74)) * 3 * tmp1 / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kVA," & RetModuleValue.GatherTime
                            hshValue.Add("视在功率需量", strValue)

                            RetModuleValue.ValueHsh = hshValue

                    End Select
                    ' This is the shared exit for length cases that do not return inside their
                    ' branch (69, 67, 37 and 77) and for a length that matches no case.
                    Return RetModuleValue

                ElseIf (Data(1) = 16) Then
                    ' Function 16 acknowledges a write. Its bytes 2 and 3 are joined as four hex
                    ' digits that identify the start register: &H00, &H74 gives "0074" and thus
                    ' SetRatePara. Several start registers map to the same DataType, and an
                    ' unlisted one leaves DataType at its default.
                    Dim strID As String = ""
                    strID = Right("0" + Hex(Data(2)), 2) + Right("0" + Hex(Data(3)), 2)
                    '根据返回的起始地址判断是哪个设置命令，然后确定DataType
                    Select Case strID
                        Case "0016"
                            RetModuleValue.DataType = CommandType.ClearMaxMin
                        Case "0004", "0018"
                            RetModuleValue.DataType = CommandType.SetPara
                        Case "0020", "0022", "0024", "0026", "0028", "002A", "002C", "002E"
                            RetModuleValue.DataType = CommandType.SetElec
                        Case "0030"
                            RetModuleValue.DataType = CommandType.SetWarnData
                        Case "0050"
                            RetModuleValue.DataType = CommandType.ClearKGLElec
                        Case "0064", "0066", "0068", "006A", "006C", "006E", "0070", "0072"
                            RetModuleValue.DataType = CommandType.SetTimeRate
                        Case "0074"
                            RetModuleValue.DataType = CommandType.SetRatePara
                        Case "00E0"
                            RetModuleValue.DataType = CommandType.SetTime

                        Case "01E0" '清除最大最小记录
                            RetModuleValue.DataType = CommandType.ClearMaxMin

                    End Select
                    Return RetModuleValue
                Else
                    ' Any function byte other than 1, 2, 3, 5 or 16 returns Nothing without
                    ' reading further.
                    Return Nothing
                End If

            Else
                Return Nothing
            End If
        Catch ex As Exception
        End Try

    End Function

#End Region

End Class
