' Builds a 71-byte frame carrying alarm settings for one device address: a fixed header, three
' flag-and-value pairs, a time count in units of 300, nine six-byte parameter entries and a
' trailing two-byte CRC. Every value comes from the ModuleValue passed in, and voltage, current
' and power limits are scaled by its U0, Ubb, I0 and Ibb before being split into high and low
' bytes. Any out-of-range input shows a message box and leaves the function early, so the caller
' gets Nothing instead of a byte array.
Partial Public Class EX8SwitchOut2Driver
    ''' <summary>
    ''' Returns the frame as a Byte array, or Nothing when a check fails. Case 35 also writes back
    ''' into MV.WarnSX and MV.WarnData, so the caller's object can change.
    ''' </summary>
    Public Function SetWarnSet(ByVal Addr As Integer, ByVal MV As ModuleValue)
        Dim S, HexString() As String
        Dim strBuff As String
        Dim iData() As Byte
        Dim CRC As Long
        Dim CRC1, CRC2 As Byte
        Dim i, j, s1, mc As Integer
        Dim Polarity, mvalue, qvalue, GlVaule As Double
        Dim tempstr(), tempstr1(), tempText, Pname, ParaValue As String
        Dim bb As Boolean
        ReDim tempstr(4), HexString(4)
        GlVaule = 0
        qvalue = 1
        ' Indexes 0 to 68 give 69 bytes; any entry that no Case fills stays zero.
        ReDim iData(68)
        iData(0) = CByte(Addr)
        iData(1) = &H10
        ' Bytes 2 to 5 hold the big-endian words 0x0030 and 0x001F (31). Byte 6 is 0x3E (62),
        ' which is 2 × 31 and matches the 62 payload bytes at indexes 7 to 68.
        iData(2) = &H0
        iData(3) = &H30
        iData(4) = &H0
        iData(5) = &H1F
        iData(6) = &H3E
        Polarity = 1
        ' Each element is prepended, so WarnStart(7) ends up leftmost and WarnStart(0) rightmost;
        ' with single-digit elements the string has eight characters.
        For i = 0 To 7
            tempstr(0) = MV.WarnStart(i) & tempstr(0)
        Next
        ' The padded eight-character string is cut into two four-character halves, each passed
        ' through BCDToHex, and the two results are joined into one hex string.
        HexString(0) = BCDToHex(Left(Microsoft.VisualBasic.Right("0000" & tempstr(0), 8), 4)) & BCDToHex(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & tempstr(0), 8), 4))
        iData(8) = Val("&H" & HexString(0) & "&")
        ' Element 8 acts as a flag: zero gives a high byte of 0, anything else gives 1.
        If MV.WarnStart(8) = 0 Then iData(7) = 0 Else iData(7) = 1
        ' The time is sent as a count of 300-unit steps, so a value that is not an exact multiple
        ' is rejected before any further bytes are built.
        If Val(MV.WarnTime) Mod 300 <> 0 Then
            MsgBox("时间限制必须为300的整数倍")
            Exit Function
        End If
        ' Example: WarnTime 900 gives 3, so byte 9 = 0 and byte 10 = 3; WarnTime 76800 gives 256,
        ' so byte 9 = 1 and byte 10 = 0.
        iData(9) = CLng(Val(MV.WarnTime) / 300) \ 256
        iData(10) = (Val(MV.WarnTime) / 300) Mod 256
        For i = 0 To 7
            tempstr(1) = CInt(MV.WarnKG2(i)) & tempstr(1)
        Next
        HexString(1) = BCDToHex(Left(Microsoft.VisualBasic.Right("0000" & tempstr(1), 8), 4)) & BCDToHex(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & tempstr(1), 8), 4))
        iData(12) = Val("&H" & HexString(1) & "&")
        If MV.WarnKG2(8) = 0 Then iData(11) = 0 Else iData(11) = 1
        For i = 0 To 7
            tempstr(2) = MV.WarnKG3(i) & tempstr(2)
        Next
        HexString(2) = BCDToHex(Left(Microsoft.VisualBasic.Right("0000" & tempstr(2), 8), 4)) & BCDToHex(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & tempstr(2), 8), 4))
        iData(14) = Val("&H" & HexString(2) & "&")
        If MV.WarnKG3(8) = 0 Then iData(13) = 0 Else iData(13) = 1
        ' Nine entries of six bytes fill indexes 15 to 68 (j = 0 uses 15–20, j = 8 uses 63–68):
        ' zero, parameter code, zero, WarnSX, then a two-byte value whose encoding depends on the
        ' code.
        For j = 0 To 8
            iData(9 + (j) * 6 + 6) = 0
            iData(10 + (j) * 6 + 6) = CByte(MV.WarnPara(j))
            iData(11 + (j) * 6 + 6) = 0
            iData(12 + (j) * 6 + 6) = CByte(MV.WarnSX(j))

            ParaValue = MV.WarnPara(j)
            Select Case ParaValue
                Case 0
                    '相电压数据域发送电压上限
                    If CDbl(MV.WarnData(j)) < 0 Or CDbl(MV.WarnData(j)) > 200 Then
                        MsgBox("频率值不对，必须在0～200之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    ' The value times 100 is split into high and low bytes; for example, 50 gives
                    ' 5000 = 0x1388, so the bytes are 0x13 and 0x88.
                    iData(13 + (j) * 6 + 6) = CLng(qvalue * CDbl(MV.WarnData(j)) * 100) \ 256
                    iData(14 + (j) * 6 + 6) = (qvalue * CDbl(MV.WarnData(j)) * 100) Mod 256

                Case 1, 2, 3, 4
                    '相电压数据域发送电压
                    Polarity = 1.5
                    Polarity = Format(qvalue * Polarity * MV.U0 * MV.Ubb, "0.00")
                    If CDbl(MV.WarnData(j)) < 0 Or CDbl(MV.WarnData(j)) > 750 Then
                        MsgBox("相电压值不对，必须在0～750之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    ' The value is expressed in ten-thousandths of U0 × Ubb. For example, with U0
                    ' × Ubb = 220, a limit of 220 gives 10000 = 0x2710, so the bytes are 0x27 and
                    ' 0x10.
                    iData(13 + (j) * 6 + 6) = CLng(qvalue * CDbl(MV.WarnData(j)) * 10000 / MV.U0 / MV.Ubb) \ 256
                    iData(14 + (j) * 6 + 6) = CLng(qvalue * CDbl(MV.WarnData(j)) * 10000 / MV.U0 / MV.Ubb) Mod 256
                Case 5, 6, 7, 8
                    Polarity = 1.5 * 1.41
                    Polarity = Format(qvalue * Polarity * MV.U0 * MV.Ubb, "0.00")
                    If CDbl(MV.WarnData(j)) < 0 Or CDbl(MV.WarnData(j)) > 750 Then
                        MsgBox("线电压值不对，必须在0～750之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    iData(13 + (j) * 6 + 6) = CLng(qvalue * CDbl(MV.WarnData(j)) * 10000 / MV.U0 / MV.Ubb) \ 256
                    iData(14 + (j) * 6 + 6) = CLng(qvalue * CDbl(MV.WarnData(j)) * 10000 / MV.U0 / MV.Ubb) Mod 256
                Case 9, 10, 11, 12, 13
                    '电流上限
                    Polarity = 1.5
                    Polarity = Format(qvalue * Polarity * MV.I0 * MV.Ibb, "0.00")
                    If CDbl(MV.WarnData(j)) < 0 Or CDbl(MV.WarnData(j)) > 15 Then
                        MsgBox("电流值不对，必须在0～15之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    iData(13 + (j) * 6 + 6) = CLng(qvalue * CDbl(MV.WarnData(j)) * 10000 / MV.Ibb / MV.I0) \ 256
                    iData(14 + (j) * 6 + 6) = (qvalue * CDbl(MV.WarnData(j)) * 10000 / MV.Ibb / MV.I0) Mod 256
                Case 14, 15, 16, 18, 19, 20
                    '分相功率
                    Polarity = 3 * 1.5 * 1.5
                    Polarity = Format(qvalue * Polarity * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb, "0.00")
                    If CDbl(MV.WarnData(j)) < -3750 Or CDbl(MV.WarnData(j)) > 3750 Then
                        MsgBox("分相功率值不对，必须在-3750～+3750之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    ' Hex of a negative number yields its two's-complement form, and the last four
                    ' digits keep the low 16 bits, so signed limits become 16-bit two's
                    ' complement. For example, −5000 gives 0xEC78, sent as 0xEC and 0x78.
                    iData(13 + (j) * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000" & Hex((qvalue * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                    iData(14 + (j) * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & Hex((qvalue * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                Case 22, 23, 24
                    '分相视在功率，只能是正的上限
                    Polarity = 3 * 1.5 * 1.5
                    Polarity = Format(qvalue * Polarity * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb, "0.00")
                    If CDbl(MV.WarnData(j)) < 0 Or CDbl(MV.WarnData(j)) > 3750 Then
                        MsgBox("分相视在功率值不对，必须在0～3750之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    iData(13 + (j) * 6 + 6) = CLng(qvalue * CDbl(MV.WarnData(j)) * 10000 / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) \ 256
                    iData(14 + (j) * 6 + 6) = (qvalue * CDbl(MV.WarnData(j)) * 10000 / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) Mod 256
                Case 17, 21
                    '发送总功率数值
                    Polarity = 3 * 1.5 * 1.5
                    Polarity = Format(qvalue * Polarity * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb, "0.00")
                    If CDbl(MV.WarnData(j)) < -11250 Or CDbl(MV.WarnData(j)) > 11250 Then
                        MsgBox("总功率值不对，必须在-11250～ + 11250之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    ' Totals are divided by 3 before scaling, so a total is encoded on the same
                    ' per-phase scale as the single-phase cases.
                    iData(13 + j * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000" & Hex((qvalue / 3 * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                    iData(14 + j * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & Hex((qvalue / 3 * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                Case 25
                    '发送总视在功率数值
                    Polarity = 3 * 1.5 * 1.5
                    Polarity = Format(qvalue * Polarity * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb, "0.00")
                    If CDbl(MV.WarnData(j)) < 0 Or CDbl(MV.WarnData(j)) > 11250 Then
                        MsgBox("视在总功率值不对，必须在0～11250之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If

                    iData(13 + j * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000" & Hex((qvalue / 3 * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                    iData(14 + j * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & Hex((qvalue / 3 * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")

                Case 26, 27, 28, 29
                    '发送功率因数
                    If CDbl(MV.WarnData(j)) < -1 Or CDbl(MV.WarnData(j)) > 1 Then
                        MsgBox("功率因数值不对，必须在-1～1之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    ' The factor is sent as ten-thousandths with no U/I scaling; for example, −0.5
                    ' becomes −5000, which is sent as 0xEC and 0x78.
                    iData(13 + (j) * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000" & Hex(CDbl(MV.WarnData(j)) * 10000), 4), 2) & "&")
                    iData(14 + (j) * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & Hex(CDbl(MV.WarnData(j)) * 10000), 4), 2) & "&")
                Case 30, 31
                    '不平衡度
                    If CDbl(MV.WarnData(j)) < 0 Or CDbl(MV.WarnData(j)) > 1 Then
                        MsgBox("不平衡度数值不对，必须在0～1之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If
                    ' For example, 0.25 becomes 2500 = 0x09C4, so the bytes are 0x09 and 0xC4.
                    iData(13 + (j) * 6 + 6) = CLng(qvalue * CDbl(MV.WarnData(j)) * 10000) \ 256
                    iData(14 + (j) * 6 + 6) = (qvalue * CDbl(MV.WarnData(j)) * 10000) Mod 256
                Case 32, 33
                    '功率需量
                    If CDbl(MV.WarnData(j)) < -11250 Or CDbl(MV.WarnData(j)) > 11250 Then
                        MsgBox("功率需量设定值不对，必须在-11250～ + 11250之间之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If

                    iData(13 + j * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000" & Hex((qvalue / 3 * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                    iData(14 + j * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & Hex((qvalue / 3 * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                Case 34 '费率
                    If CDbl(MV.WarnData(j)) < 0 Or CDbl(MV.WarnData(j)) > 11250 Then
                        MsgBox("功率需量设定值不对，必须在0～11250之间", MsgBoxStyle.Information, "错误提示")
                        Exit Function
                    End If

                    iData(13 + j * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000" & Hex((qvalue / 3 * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                    iData(14 + j * 6 + 6) = Val("&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("0000" & Hex((qvalue / 3 * CDbl(MV.WarnData(j)) / MV.Ibb / MV.I0 / MV.U0 / MV.Ubb) * 10000), 4), 2) & "&")
                Case 35 '时段号
                    ' Both properties are overwritten only after the WarnSX byte for this entry
                    ' has already been taken, so the frame keeps the old value and the value bytes
                    ' stay zero.
                    MV.WarnSX(j) = CStr(2)
                    MV.WarnData(j) = "无"
                ' Codes that no Case names (including 36 and above) leave their two value bytes at
                ' zero.
                Case Else

            End Select
        Next

        ' The CRC covers all 69 bytes built so far, from the address up to the last parameter
        ' entry.
        CRC = LocalData.CRC(iData)
        ' Only the last four hex digits are kept; the first two become CRC1 (high byte) and the
        ' last two become CRC2 (low byte).
        S = Microsoft.VisualBasic.Right("0000" & Hex(CRC), 4)
        CRC1 = CByte(Val("&H" & S.Substring(0, 2)))
        CRC2 = CByte(Val("&H" & S.Substring(2, 2)))
        ' Preserve keeps the 69 built bytes and adds indexes 69 and 70 for the checksum.
        ReDim Preserve iData(70)

        ' The low byte goes first, then the high byte.
        iData(69) = CRC2
        iData(70) = CRC1
        Return iData
    End Function
End Class
