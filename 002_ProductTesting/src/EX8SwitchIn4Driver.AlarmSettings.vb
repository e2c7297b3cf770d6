' Builds a write-alarm-settings request laid out as a Modbus write-multiple-registers frame:
' function 16, start register 48, 31 registers, 62 data bytes taken from a ModuleValue, and a CRC
' at the end. SetWarnSet first packs three switch-mode patterns with their flag bytes and a time
' limit. It then builds nine 6-byte alarm slots whose value is scaled by each slot's parameter
' code. Any out-of-range input shows a message box and leaves the function early, so the result is
' Nothing instead of a frame.
Imports ProductTesting.LocalData

Partial Public Class EX8SwitchIn4Driver


    '设置报警点
    Public Function SetWarnSet(ByVal Addr As Integer, ByVal MV As ModuleValue)
        Dim CRCStr As String '生成校验码

        Dim DataI As Long '生成数据码
        Dim CRCH As Byte '生成校验码高位
        Dim crcL As Byte '生成校验码低位

        ' Un stays 1 throughout, so it leaves every scaled value unchanged.
        Dim Un As Double = 1 '生成数据
        Dim ssx As Double '生成数据
        Dim Ti(4) As String '数据处理
        Dim Td(4) As String
        ssx = 0 '数据处理
        ' Indexes 0 to 68 hold the 7-byte header plus the 62 data bytes; the two CRC bytes are
        ' added after the array is grown.
        Dim FSendData(68) As Byte
        FSendData(0) = CByte(Addr)
        ' Function 16, start register 0x0030, 31 registers and 62 bytes make up the request
        ' header.
        FSendData(1) = 16
        FSendData(2) = 0
        FSendData(3) = 48
        FSendData(4) = 0
        FSendData(5) = 31
        FSendData(6) = 62
        '收集开关报警模式电压
        Un = 1
        '开关报警模式
        Dim i As Integer
        ' Each WarnStart entry is put in front of the text built so far, so entry 0 ends up as the
        ' last character.
        For i = 0 To 7
            Ti(0) = MV.WarnStart(i) + Ti(0)
        Next
        ' Left-pads with zeros, keeps the last 8 characters and passes the upper and lower 4 to
        ' BCDToHex separately before joining the two results.
        Td(0) = BCDToHex(Left(Right("0000" & Ti(0), 8), 4)) & BCDToHex(Right(Right("0000" & Ti(0), 8), 4))
        ' Val parses the joined "&H…&" text as one hexadecimal number for the data byte.
        FSendData(8) = Val("&H" & Td(0) & "&")
        ' Element 8 of each mode array is not part of the pattern; it only sets the flag byte in
        ' front of it: zero gives 0, anything else gives 1.
        If (MV.WarnStart(8) = 0) Then
            FSendData(7) = 0
        Else
            FSendData(7) = 1
        End If
        '时间限制
        If Val(MV.WarnTime) Mod 300 <> 0 Then
            ' A time that is not a multiple of 300 ends the function with Nothing before any slot
            ' is built.
            MsgBox("时间限制必须为300的整数倍")
            Exit Function
        Else
            ' The time is sent in units of 300, high byte first: 900 gives 3, sent as 0 and 3.
            FSendData(9) = Val(MV.WarnTime) / 300 \ 256
            FSendData(10) = Val(MV.WarnTime) / 300 Mod 256
        End If
        '开关报警模式2
        Dim j As Integer
        '开关报警模式
        For j = 0 To 7
            ' Here each entry goes through CInt and is joined with &, again in front, so entry 0
            ' is the rightmost digit.
            Ti(1) = CInt(MV.WarnKG2(j)) & Ti(1)
        Next
        Td(1) = BCDToHex(Left(Right("0000" & Ti(1), 8), 4)) & BCDToHex(Right(Right("0000" & Ti(1), 8), 4))
        FSendData(12) = Val("&H" & Td(1) & "&")
        If (MV.WarnKG2(8) = 0) Then
            FSendData(11) = 0
        Else
            FSendData(11) = 1
        End If

        '开关报警模式3
        Dim k As Integer
        For k = 0 To 7
            Ti(2) = MV.WarnKG3(k) + Ti(2)
        Next
        Td(2) = BCDToHex(Left(Right("0000" & Ti(2), 8), 4)) & BCDToHex(Right(Right("0000" & Ti(2), 8), 4))
        FSendData(14) = Val("&H" & Td(2) & "&")
        If (MV.WarnKG3(8) = 0) Then
            FSendData(13) = 0
        Else
            FSendData(13) = 1
        End If

        ' Nine slots of 6 bytes start at byte 15: a zero byte, WarnPara, a zero byte, WarnSX, then
        ' the value's high and low bytes; slot 8 ends at byte 68, the last data byte.
        Dim i1 As Integer
        For i1 = 0 To 8
            '循环动作
            FSendData(9 + i1 * 6 + 6) = 0
            FSendData(10 + i1 * 6 + 6) = CByte(MV.WarnPara(i1))
            FSendData(11 + i1 * 6 + 6) = 0
            FSendData(12 + i1 * 6 + 6) = CByte(MV.WarnSX(i1))

            ' The parameter code picks the range check and scaling; codes not listed leave the two
            ' value bytes at zero.
            Select Case MV.WarnPara(i1)
                Case 0 '频率
                    ' Each range failure shows a message and exits, so the partly built frame is
                    ' dropped and Nothing is returned.
                    If MV.WarnData(i1) < 0 Or MV.WarnData(i1) > 200 Then MsgBox("频率值不对，必须在0～200之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    ' Frequency is sent in hundredths: 50 becomes 5000, sent as 19 and 136.
                    FSendData(13 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 100 \ 256
                    FSendData(14 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 100 Mod 256
                Case 1, 2, 3, 4 '相电压SAVCOS
                    ssx = Format(Un * 1.5 * MV.U0 * MV.Ubb, "0.00")
                    If MV.WarnData(i1) < 0 Or MV.WarnData(i1) > 750 Then MsgBox("相电压值不对，必须在0～750之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    ' Voltage is scaled to 10000 against U0 times Ubb: with U0 = 220 and Ubb = 1,
                    ' 220 becomes 10000, sent as 39 and 16.
                    FSendData(13 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 10000 / MV.U0 / MV.Ubb \ 256
                    FSendData(14 + i1 * 6 + 6) = CLng(Un * MV.WarnData(i1) * 10000 / MV.U0 / MV.Ubb) Mod 256
                Case 5, 6, 7, 8 '线电压SBVCOS
                    ssx = Format(Un * 1.5 * 1.41 * MV.U0 * MV.Ubb, "0.00")
                    If MV.WarnData(i1) < 0 Or MV.WarnData(i1) > 750 Then MsgBox("线电压值不对，必须在0～750之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    FSendData(13 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 10000 / MV.U0 / MV.Ubb \ 256
                    FSendData(14 + i1 * 6 + 6) = CLng(Un * MV.WarnData(i1) * 10000 / MV.U0 / MV.Ubb) Mod 256
                Case 9, 10, 11, 12, 13 '电流
                    ssx = Format(Un * 1.5 * MV.I0 * MV.Ibb, "0.00")
                    If MV.WarnData(i1) < 0 Or MV.WarnData(i1) > 15 Then MsgBox("电流值不对，必须在0～15之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    ' Current uses the same 10000 scale, against I0 times Ibb.
                    FSendData(13 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 10000 / MV.Ibb / MV.I0 \ 256
                    FSendData(14 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 10000 / MV.Ibb / MV.I0 Mod 256
                Case 14, 15, 16, 18, 19, 20 '分相功率
                    '0~9999W 1W  P1-P3  SAW.COS
                    ssx = Format(Un * 3 * 1.5 * 1.5 * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb, "0.00")
                    If MV.WarnData(i1) < -3750 Or MV.WarnData(i1) > 3750 Then MsgBox("分相功率值不对，必须在-3750～+3750之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    ' Signed values go through Hex, which writes a negative number in two's
                    ' complement, so keeping the last four digits gives its low 16 bits: a scaled
                    ' -100 becomes FF9C, sent as FF and 9C.
                    FSendData(13 + i1 * 6 + 6) = Val("&H" & Left(Right("0000" & Hex(Un * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                    FSendData(14 + i1 * 6 + 6) = Val("&H" & Right(Right("0000" & Hex(Un * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                Case 22, 23, 24 '分相视在功率
                    ssx = Format(Un * 3 * 1.5 * 1.5 * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb, "0.00")
                    If MV.WarnData(i1) < 0 Or MV.WarnData(i1) > 3750 Then MsgBox("分相视在功率值不对，必须在0～3750之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    FSendData(13 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 10000 / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb \ 256
                    FSendData(14 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 10000 / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb Mod 256
                Case 17, 21  '总功率PW-R
                    '-11250~+11250W
                    ssx = Format(Un * 3 * 1.5 * 1.5 * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb, "0.00")
                    If MV.WarnData(i1) < -11250 Or MV.WarnData(i1) > 11250 Then MsgBox("总功率值不对，必须在-11250～ + 11250之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    ' Totals are divided by 3 before the per-phase scaling, so they share the
                    ' scale of a single phase.
                    FSendData(13 + i1 * 6 + 6) = Val("&H" & Left(Right("0000" & Hex(Un / 3 * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                    FSendData(14 + i1 * 6 + 6) = Val("&H" & Right(Right("0000" & Hex(Un / 3 * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                Case 25  '视在总功率S-R
                    ssx = Format(Un * 3 * 1.5 * 1.5 * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb, "0.00")
                    If MV.WarnData(i1) < 0 Or MV.WarnData(i1) > 11250 Then MsgBox("视在总功率值不对，必须在0～11250之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    FSendData(13 + i1 * 6 + 6) = Val("&H" & Left(Right("0000" & Hex(Un / 3 * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                    FSendData(14 + i1 * 6 + 6) = Val("&H" & Right(Right("0000" & Hex(Un / 3 * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                Case 26, 27, 28, 29 '功率因数路
                    If MV.WarnData(i1) < -1 Or MV.WarnData(i1) > 1 Then MsgBox("功率因数值不对，必须在-1～1之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    ' Power factor is sent in ten-thousandths with no scaling against U0 or I0:
                    ' -0.5 becomes -5000, hex EC78.
                    FSendData(13 + i1 * 6 + 6) = Val("&H" & Left(Right("0000" & Hex(MV.WarnData(i1) * 10000), 4), 2) & "&")
                    FSendData(14 + i1 * 6 + 6) = Val("&H" & Right(Right("0000" & Hex(MV.WarnData(i1) * 10000), 4), 2) & "&")
                Case 30, 31  '不平衡度
                    If MV.WarnData(i1) < 0 Or MV.WarnData(i1) > 1 Then MsgBox("不平衡度数值不对，必须在0～1之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    ' Unbalance 0.25 becomes 2500, sent as 9 and 196.
                    FSendData(13 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 10000 \ 256
                    FSendData(14 + i1 * 6 + 6) = Un * MV.WarnData(i1) * 10000 Mod 256
                Case 32, 33 '功率需量
                    If MV.WarnData(i1) < -11250 Or MV.WarnData(i1) > 11250 Then MsgBox("功率需量设定值不对，必须在-11250～ + 11250之间之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    FSendData(13 + i1 * 6 + 6) = Val("&H" & Left(Right("0000" & Hex(Un / 3 * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                    FSendData(14 + i1 * 6 + 6) = Val("&H" & Right(Right("0000" & Hex(Un / 3 * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                Case 34 '当前(上月)组合有功电量
                    If MV.WarnData(i1) < 0 Or MV.WarnData(i1) > 11250 Then MsgBox("功率需量设定值不对，必须在0～11250之间", MsgBoxStyle.Information, "错误提示") : Exit Function
                    FSendData(13 + i1 * 6 + 6) = Val("&H" & Left(Right("0000" & Hex(Un / 3 * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                    FSendData(14 + i1 * 6 + 6) = Val("&H" & Right(Right("0000" & Hex(Un / 3 * MV.WarnData(i1) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb * 10000), 4), 2) & "&")
                Case 35
                    ' This writes back into the caller's MV; the frame already holds the earlier
                    ' WarnSX byte, and its value bytes stay zero.
                    MV.WarnSX(i1) = 2
                    MV.WarnData(i1) = "无"
            End Select
        Next

        ' The CRC covers bytes 0 to 68 only, since it is computed before the array is grown.
        DataI = CRC(FSendData)
        ' Padding and cutting to four hex digits lets Substring split the CRC into its high and
        ' low bytes.
        CRCStr = Right("0000" & Hex(DataI), 4)
        CRCH = Val("&H" & CRCStr.Substring(0, 2))
        crcL = Val("&H" & CRCStr.Substring(2, 2))

        ' ReDim Preserve keeps the data and adds two bytes; the low CRC byte goes first, as Modbus
        ' RTU expects.
        ReDim Preserve FSendData(70)
        FSendData(69) = crcL
        FSendData(70) = CRCH


        ' With no declared return type, the byte array is returned as Object.
        SetWarnSet = FSendData
    End Function

End Class
