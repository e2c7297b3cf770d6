' Turns one reply frame from the meter module into a ModuleValue. Once JudgeCheck accepts the
' frame, byte 1 picks the family. For &H3 read replies the frame length picks the layout. For &H10
' and &H6C acknowledgements a two-byte code sets only a DataType. When two read layouts share a
' length, the class's CommandName field tells them apart; many branches clear it after use, so it
' must hold the expected command's name for those branches to be chosen. Most read layouts fill a
' dictionary keyed by display name with comma-joined value, unit and gather-time text, and some
' also fill a list of bare values; several voltage, current and power fields are scaled by the U0,
' I0, Ubb and Ibb arguments rather than by anything in the frame.
Partial Public Class MIVOTIX_DTSD209Driver

#Region "处理返回数据"
    ''' <summary>
    ''' 处理返回数据
    ''' </summary>
    ''' <param name="Data">规约数据</param>
    Public Function DealData(ByVal Data As Byte(), ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' X holds the raw integer of the field being decoded in most branches. In the 55-, 113-,
        ' 207- and 257-byte layouts it is first set to the voltage scale U0 × Ubb; the 113- and
        ' 207-byte layouts later overwrite it with energy fields.
        Dim X As Double
        ' l holds the current scale I0 × Ibb in the layouts that scale currents, and stays 0 in
        ' every other branch.
        Dim l As Double
        Dim MV As New ModuleValue
        ' Dictionary.Add throws on a repeated key, so every name added within one branch must be
        ' distinct. A collision aborts the whole decode, except inside the 207-byte branch, where
        ' the Try swallows it.
        Dim HashT As New Dictionary(Of String, String)
        ' P is set to 1 and never changes, so it never alters a value. As the leading factor it
        ' makes each product Double. That keeps four-byte sums such as Data(3) × 256 × 256 × 256
        ' out of Integer arithmetic, where a top byte of 128 or more would overflow.
        Dim P As Double = 1
        ' S holds the power scale U0 × Ubb × I0 × Ibb. It is 0 until a layout that needs it
        ' assigns it, so a scaled power read without that assignment would come out as zero rather
        ' than fail.
        Dim S As Double = 0
        X = 0
        l = 0
        ' Str01 to Str06 are scratch strings reused field after field. Str05 must start empty,
        ' because the event-record branch appends flag characters to it before it is first reset.
        Dim Str01 As String = ""
        Dim Str02 As String = ""
        Dim Str03 As String = ""
        Dim Str05 As String = ""
        Dim Str06 As String = ""
        Dim Str04 As String = ""

        ' DNArr collects the bare formatted numbers, without unit or time, in the order the fields
        ' are decoded. Only some layouts add to it; the others hand it back empty next to a filled
        ' HashT.
        Dim DNArr As New ArrayList
        P = 1
        ' All decoding is gated on JudgeCheck accepting the frame. A rejected frame yields
        ' Nothing, so callers must test the result before using it.
        If JudgeCheck(Data) Then

            ' Function byte &H3 marks a read reply. The full array length chooses the layout, and
            ' fields are then addressed by fixed offsets, most of them starting at index 3.
            If Data(1) = &H3 Then
                ' A length with no Case falls through to the assignments after End Select, so the
                ' caller gets a ModuleValue with empty collections and no DataType set here.
                ' Because length alone picks the branch, a new layout whose length matches one
                ' below must be told apart by CommandName inside that Case.
                Select Case Data.Length
                    ' Seven bytes are decoded only when CommandName asks for the power-loss count.
                    ' Any other pending name leaves the ModuleValue empty, and CommandName is not
                    ' cleared on this path.
                    Case 7
                        If CommandName = "读掉电次数" Then
                            MV.DataType = CommandType.ReadLostNum
                            ' The count is one unsigned 16-bit big-endian value: bytes &H01, &H2C
                            ' give 1 × 256 + 44 = 300.
                            MV.LostNum = Data(3) * 256 + Data(4)
                        End If
                    ' The 17-byte reply fills identity and configuration fields directly on the
                    ' ModuleValue and returns early, so DNArr and ValueHsh are never assigned on
                    ' this path.
                    Case 17
                        '查询
                        MV.DataType = CommandType.SearchData
                        ' Data(3) identifies the model. The values 209 and 60 map to the two model
                        ' strings, and any other value leaves ModType unset.
                        If Data(3) = 209 Then
                            MV.ModType = "MIVOTIX-DTSD209"
                        ElseIf Data(3) = 60 Then
                            MV.ModType = "MIVOTIX-DTSD6000"
                        End If
                        ' The version byte counts hundredths: 105 / 100 formats as "1.05", giving
                        ' "V1.05".
                        MV.VER = "V" & Format(Data(4) / 100, "0.00")
                        MV.U0 = CInt(P * Data(5) * 256 + Data(6))
                        ' I0 arrives in tenths and is divided by 10 before CInt, which rounds
                        ' halves to even. A raw 125 gives 12.5 and becomes 12, while 135 gives
                        ' 13.5 and becomes 14.
                        MV.I0 = CInt((P * Data(7) * 256 + Data(8)) / 10)
                        ' The address is the single byte 9. Byte 10 is skipped, and Ubb and Ibb
                        ' follow as unsigned 16-bit values in bytes 11–12 and 13–14.
                        MV.Addr = Data(9)
                        MV.Ubb = CInt(P * Data(11) * 256 + Data(12))
                        MV.Ibb = CInt(P * Data(13) * 256 + Data(14))
                        ' Btl and ModSetting are taken from the class's P_BTL and ComSettings
                        ' rather than from the reply, so they reflect the settings in force when
                        ' the reply is decoded.
                        MV.Btl = P_BTL
                        MV.ModSetting = ComSettings
                        Return MV
                    ' A 27-byte reply carries either the parameter block or an event record, and
                    ' CommandName picks which. The parameter branch clears CommandName first, so
                    ' the event test below cannot also match on the same call. With neither name,
                    ' the result has empty collections.
                    Case 27
                        If CommandName = "读参数配置" Then
                            CommandName = ""
                            MV.DataType = CommandType.ReadPara

                            ' The parameter block carries the query reply's fields two bytes
                            ' earlier: U0 in bytes 3–4, I0 in tenths in bytes 5–6 rounded the same
                            ' way, and Addr in byte 7. The settings byte 8 then comes before Ubb
                            ' and Ibb.
                            MV.U0 = CInt(P * Data(3) * 256 + Data(4))
                            MV.I0 = CInt((P * Data(5) * 256 + Data(6)) / 10)
                            MV.Addr = Data(7)
                            ' Str01 is cut to its rightmost eight characters, so the two- and
                            ' four-character slices below come from a fixed-width string.
                            Str01 = Microsoft.VisualBasic.Strings.Right(Bin(Data(8), ""), 8)
                            ' The first two characters choose VerfyIndex 0 to 3. For example, if
                            ' Str01 is "01000101", "01" sets VerfyIndex to 1 and the final "0101"
                            ' sets BtlIndex to 2. Characters 3 and 4 are not read.
                            Select Case Microsoft.VisualBasic.Left(Str01, 2)
                                Case "00"
                                    MV.VerfyIndex = 0
                                Case "01"
                                    MV.VerfyIndex = 1
                                Case "10"
                                    MV.VerfyIndex = 2
                                Case "11"
                                    MV.VerfyIndex = 3
                            End Select
                            ' Only the five patterns 0011 to 0111 are mapped, to BtlIndex 0 to 4.
                            ' Any other pattern leaves BtlIndex as a new ModuleValue has it, so a
                            ' new rate index needs a new Case here.
                            Select Case Microsoft.VisualBasic.Right(Str01, 4)

                                Case "0011"
                                    MV.BtlIndex = 0
                                Case "0100"
                                    MV.BtlIndex = 1
                                Case "0101"
                                    MV.BtlIndex = 2
                                Case "0110"
                                    MV.BtlIndex = 3
                                Case "0111"
                                    MV.BtlIndex = 4
                            End Select
                            MV.Ubb = CInt(P * Data(9) * 256 + Data(10))
                            MV.Ibb = CInt(P * Data(11) * 256 + Data(12))
                            ' A zero byte 13 sets PULSEO to True, and any non-zero value gives
                            ' False.
                            If Data(13) = &H0 Then
                                MV.PULSEO = True
                            Else
                                MV.PULSEO = False
                            End If
                            ' Right with length 1 keeps only the low hex digit of byte 14, so the
                            ' high nibble never reaches the phase flags.
                            Str01 = Microsoft.VisualBasic.Right("0" & Hex(Data(14)), 1)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Right(Str01, 1))
                            ' The expansion of that digit is read by position: character 4 drives
                            ' IAfx, 3 drives IBfx and 2 drives ICfx, each True when the character
                            ' is "0". Character 1 is not read.
                            If Microsoft.VisualBasic.Mid(Str01, 4, 1) = "0" Then
                                MV.IAfx = True
                            Else
                                MV.IAfx = False
                            End If
                            If Microsoft.VisualBasic.Mid(Str01, 3, 1) = "0" Then
                                MV.IBfx = True
                            Else
                                MV.IBfx = False
                            End If
                            If Microsoft.VisualBasic.Mid(Str01, 2, 1) = "0" Then
                                MV.ICfx = True
                            Else
                                MV.ICfx = False
                            End If
                            ' Byte 16 is expanded one hex digit at a time and the two results are
                            ' joined. ZXStr takes the six characters at positions 3 to 8 and drops
                            ' the first two; byte 15 is not read.
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(16)), 2)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Left(Str01, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(Str01, 1))
                            MV.ZXStr = ""
                            For W As Integer = 0 To 5
                                MV.ZXStr &= Microsoft.VisualBasic.Mid(Str01, 3 + W, 1)
                            Next
                            ' MCData is bytes 17–18 as one unsigned big-endian number.
                            MV.MCData = CInt(P * Data(17) * 256 + Data(18))
                            ' PassWord is bytes 19 to 21, each rendered as two hex digits with
                            ' leading zeros kept: &H0A, &H00, &HFF give "0A00FF".
                            MV.PassWord = Microsoft.VisualBasic.Right("0" & Hex(Data(19)), 2) & Microsoft.VisualBasic.Right("0" & Hex(Data(20)), 2) & Microsoft.VisualBasic.Right("0" & Hex(Data(21)), 2)
                            ' ActPower keeps the expansion of byte 22's low hex digit only.
                            ' ForPower1 and ForPower2 below keep both digits of bytes 23 and 24,
                            ' so their strings are twice as long.
                            Str01 = Microsoft.VisualBasic.Right("0" & Hex(Data(22)), 1)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Right(Str01, 1))
                            MV.ActPower = Str01
                            Str01 = Microsoft.VisualBasic.Right("0" & Hex(Data(23)), 2)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Left(Str01, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(Str01, 1))
                            MV.ForPower1 = Str01
                            Str01 = Microsoft.VisualBasic.Right("0" & Hex(Data(24)), 2)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Left(Str01, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(Str01, 1))
                            MV.ForPower2 = Str01
                        End If
                        ' The event-record branch stamps the reply with the local clock, stores
                        ' the record's own time next to it, and does not clear CommandName.
                        If CommandName = "事件记录" Then
                            MV.DataType = CommandType.ReadHis_SJ
                            MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' Each of bytes 3 to 8 is printed as two hex digits, so a byte &H59
                            ' shows as "59". The text reads as decimal only when each nibble holds
                            ' a digit, and seconds are always written as ":00".
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2) & " " & Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2) & ":" & Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2) & ":00"
                            DNArr.Add(Str01)
                            ' Only the bare record time goes into DNArr; the dictionary entry
                            ' appends the gather time after a comma.
                            Str01 &= "," & MV.GatherTime & "，"
                            HashT.Add("事件时间", Str01)
                            ' The 29 alarm flags are built from bytes 8, 7, 10 and 9, in that
                            ' order. Each byte is expanded to eight characters and appended from
                            ' position 8 down to 1. If an expansion were "00000001", its run would
                            ' be "10000000", putting that byte's last character first.
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str01, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str01, 2, 1))
                            For II As Integer = 8 To 1 Step -1
                                Str05 &= Microsoft.VisualBasic.Mid(Str01, II, 1)
                            Next

                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str01, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str01, 2, 1))
                            For II As Integer = 8 To 1 Step -1
                                Str05 &= Microsoft.VisualBasic.Mid(Str01, II, 1)
                            Next
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(10)), 2)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str01, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str01, 2, 1))
                            For II As Integer = 8 To 1 Step -1
                                Str05 &= Microsoft.VisualBasic.Mid(Str01, II, 1)
                            Next
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(9)), 2)
                            Str01 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str01, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str01, 2, 1))
                            ' Only positions 8 down to 4 of byte 9 are taken, five characters, so
                            ' the flag string is 8 + 8 + 8 + 5 = 29 long, one for each name in the
                            ' loop below.
                            For II As Integer = 8 To 4 Step -1
                                Str05 &= Microsoft.VisualBasic.Mid(Str01, II, 1)
                            Next
                            ' The alarm string is parked in Str01 and Str05 is emptied, so the
                            ' change flags can be built the same way without inheriting the alarm
                            ' characters.
                            Str01 = Str05
                            Str05 = ""
                            ' The change flags mirror the alarm layout using bytes 12, 11, 14 and
                            ' 13, again reversed and again ending with five characters of the last
                            ' byte.
                            Str02 = Microsoft.VisualBasic.Right("00" & Hex(Data(12)), 2)
                            Str02 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 2, 1))
                            For II As Integer = 8 To 1 Step -1
                                Str05 &= Microsoft.VisualBasic.Mid(Str02, II, 1)
                            Next
                            Str02 = Microsoft.VisualBasic.Right("00" & Hex(Data(11)), 2)
                            Str02 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 2, 1))
                            For II As Integer = 8 To 1 Step -1
                                Str05 &= Microsoft.VisualBasic.Mid(Str02, II, 1)
                            Next
                            Str02 = Microsoft.VisualBasic.Right("00" & Hex(Data(14)), 2)
                            Str02 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 2, 1))
                            For II As Integer = 8 To 1 Step -1
                                Str05 &= Microsoft.VisualBasic.Mid(Str02, II, 1)
                            Next
                            Str02 = Microsoft.VisualBasic.Right("00" & Hex(Data(13)), 2)
                            Str02 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 2, 1))
                            For II As Integer = 8 To 4 Step -1
                                Str05 &= Microsoft.VisualBasic.Mid(Str02, II, 1)
                            Next
                            Str02 = Str05
                            ' Position II of each 29-character string describes one event. A "1"
                            ' means 报警 in the alarm string and 变位 in the change string; any other
                            ' character gives the normal word. Each value is just the two words
                            ' joined by a comma, with no unit or time.
                            For II As Integer = 1 To 29
                                If Microsoft.VisualBasic.Mid(Str01, II, 1) = "1" Then
                                    Str04 = "报警"
                                Else
                                    Str04 = "正常"
                                End If
                                If Microsoft.VisualBasic.Mid(Str02, II, 1) = "1" Then
                                    Str03 = "变位"
                                Else
                                    Str03 = "未变"
                                End If
                                ' This Select fixes what each position means. Reordering or
                                ' inserting a Case moves every later event onto the wrong flag. An
                                ' II with no Case would keep the previous name, and Add would then
                                ' throw on the duplicate key.
                                Select Case II
                                    Case 1
                                        Str06 = "A相电压越上限"
                                    Case 2
                                        Str06 = "A相电压越下限"
                                    Case 3
                                        Str06 = "B相电压越上限"
                                    Case 4
                                        Str06 = "B相电压越下限"
                                    Case 5
                                        Str06 = "C相电压越上限"
                                    Case 6
                                        Str06 = "C相电压越下限"
                                    Case 7
                                        Str06 = "A相电流越上限"
                                    Case 8
                                        Str06 = "B相电流越上限"
                                    Case 9
                                        Str06 = "C相电流越上限"
                                    Case 10
                                        Str06 = "A相电压总谐波越上限"
                                    Case 11
                                        Str06 = "B相电压总谐波越上限"
                                    Case 12
                                        Str06 = "C相电压总谐波越上限"
                                    Case 13
                                        Str06 = "A相电流总谐波越上限"
                                    Case 14
                                        Str06 = "B相电流总谐波越上限"
                                    Case 15
                                        Str06 = "C相电流总谐波越上限"
                                    Case 16
                                        Str06 = "电压不平衡越上限"
                                    Case 17
                                        Str06 = "电流不平衡越上限"
                                    Case 18
                                        Str06 = "总功率因数越限"
                                    Case 19
                                        Str06 = "A相功率因数越限"
                                    Case 20
                                        Str06 = "B相功率因数越限"
                                    Case 21
                                        Str06 = "C相功率因数越限"
                                    Case 22
                                        Str06 = "A相断相"
                                    Case 23
                                        Str06 = "B相断相"
                                    Case 24
                                        Str06 = "C相断相"
                                    Case 25
                                        Str06 = "全失压报警"
                                    Case 26
                                        Str06 = "全失流报警"
                                    Case 27
                                        Str06 = "上电"
                                    Case 28
                                        Str06 = "掉电"
                                    Case 29
                                        Str06 = "电量清零"
                                End Select
                                HashT.Add(Str06, Str04 & "," & Str03)
                            Next

                        End If
                    ' Twenty-nine bytes carry six per-phase energies of four bytes each in bytes 3
                    ' to 26. CommandName chooses between combined reactive energy and active
                    ' energy, and both paths clear it.
                    Case 29
                        If CommandName = "读组合无功电能" Then
                            CommandName = ""
                            MV.DataType = CommandType.ReadZHWG
                            MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' Each value is an unsigned 32-bit big-endian count in hundredths.
                            ' Bytes 00 00 30 39 give 12345, which formats as "123.45" and is
                            ' stored as "123.45,kvarh," followed by the gather time.
                            X = P * Data(3) * 256 * 256 * 256 + P * Data(4) * 256 * 256 + P * Data(5) * 256 + P * Data(6)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("A相组合无功1电能", Str01)
                            X = P * Data(7) * 256 * 256 * 256 + P * Data(8) * 256 * 256 + P * Data(9) * 256 + P * Data(10)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("A相组合无功2电能", Str01)
                            X = P * Data(11) * 256 * 256 * 256 + P * Data(12) * 256 * 256 + P * Data(13) * 256 + P * Data(14)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("B相组合无功1电能", Str01)
                            X = P * Data(15) * 256 * 256 * 256 + P * Data(16) * 256 * 256 + P * Data(17) * 256 + P * Data(18)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("B相组合无功2电能", Str01)
                            X = P * Data(19) * 256 * 256 * 256 + P * Data(20) * 256 * 256 + P * Data(21) * 256 + P * Data(22)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("C相组合无功1电能", Str01)
                            X = P * Data(23) * 256 * 256 * 256 + P * Data(24) * 256 * 256 + P * Data(25) * 256 + P * Data(26)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("C相组合无功2电能", Str01)
                        Else
                            CommandName = ""
                            MV.DataType = CommandType.ReadSJElecYG
                            MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' These fields go through BMData4 instead of the inline sum used in
                            ' the reactive path, then share the same hundredths scaling, here in
                            ' kWh.
                            X = BMData4(P * Data(3), P * Data(4), P * Data(5), P * Data(6))
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("A相正向有功电能", Str01)

                            X = BMData4(P * Data(7), P * Data(8), P * Data(9), P * Data(10))
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("A相反向有功电能", Str01)

                            X = BMData4(P * Data(11), P * Data(12), P * Data(13), P * Data(14))
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("B相正向有功电能", Str01)

                            X = BMData4(P * Data(15), P * Data(16), P * Data(17), P * Data(18))
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("B相反向有功电能", Str01)

                            X = BMData4(P * Data(19), P * Data(20), P * Data(21), P * Data(22))
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("C相正向有功电能", Str01)

                            X = BMData4(P * Data(23), P * Data(24), P * Data(25), P * Data(26))
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("C相反向有功电能", Str01)
                        End If
                    Case 31
                        ' The 31-byte device-type reply keeps nine single bytes, at 4, 6, 10, 12,
                        ' 16, 18, 22, 24 and 28, two from each six-byte group. intdevTppe must
                        ' already hold indices 0 to 8.
                        MV.DataType = CommandType.ReaddevType
                        MV.intdevTppe(0) = Data(4)
                        MV.intdevTppe(1) = Data(6)
                        MV.intdevTppe(2) = Data(10)
                        MV.intdevTppe(3) = Data(12)
                        MV.intdevTppe(4) = Data(16)
                        MV.intdevTppe(5) = Data(18)
                        MV.intdevTppe(6) = Data(22)
                        MV.intdevTppe(7) = Data(24)
                        MV.intdevTppe(8) = Data(28)
                    ' The 33-byte pulse reply holds seven unsigned 32-bit counters in bytes 3 to
                    ' 30, turned into energy with the power scale S. Its values go only into
                    ' HashT, not DNArr.
                    Case 33
                        '读脉冲三相电能量
                        MV.DataType = CommandType.ReadElec
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' S is built here because these counters are scaled by the full product U0
                        ' × Ubb × I0 × Ibb.
                        S = P * U0 * Ubb * I0 * Ibb


                        X = P * Data(3) * 256 * 256 * 256 + P * Data(4) * 256 * 256 + P * Data(5) * 256 + P * Data(6)
                        ' Active energies divide by 6 × 1000 × 3 × 100 × 100 = 180,000,000, which
                        ' still fits in Integer. With a count of 1,800,000 and S = 100: 1,800,000
                        ' × 100 / 180,000,000 = 1.0000 kWh.
                        Str01 = Format((P * X * S) / (6 * 1000 * 3 * 100 * 100), "#0.0000")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("正向有功总电能", Str01)

                        X = P * Data(7) * 256 * 256 * 256 + P * Data(8) * 256 * 256 + P * Data(9) * 256 + P * Data(10)
                        Str01 = Format((P * X * S) / (6 * 1000 * 3 * 100 * 100), "#0.0000")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("反向有功总电能", Str01)

                        X = P * Data(11) * 256 * 256 * 256 + P * Data(12) * 256 * 256 + P * Data(13) * 256 + P * Data(14)
                        ' Reactive energies divide by 10,800,000 instead. A count of 108,000 with
                        ' S = 100 gives 108,000 × 100 / 10,800,000 = 1.0000 kvarh. Active and
                        ' reactive fields are interleaved, so each divisor must stay with its
                        ' field.
                        Str01 = Format((P * X * S) / 10800000, "#0.0000")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("正向无功总电能", Str01)

                        X = P * Data(15) * 256 * 256 * 256 + P * Data(16) * 256 * 256 + P * Data(17) * 256 + P * Data(18)
                        Str01 = Format((P * X * S) / 10800000, "#0.0000")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("反向无功总电能", Str01)

                        X = P * Data(19) * 256 * 256 * 256 + P * Data(20) * 256 * 256 + P * Data(21) * 256 + P * Data(22)
                        Str01 = Format((P * X * S) / (6 * 1000 * 3 * 100 * 100), "#0.0000")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("组合有功总电能", Str01)

                        X = P * Data(23) * 256 * 256 * 256 + P * Data(24) * 256 * 256 + P * Data(25) * 256 + P * Data(26)
                        Str01 = Format((P * X * S) / 10800000, "#0.0000")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("组合无功1总电能", Str01)

                        X = P * Data(27) * 256 * 256 * 256 + P * Data(28) * 256 * 256 + P * Data(29) * 256 + P * Data(30)
                        Str01 = Format((P * X * S) / 10800000, "#0.0000")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("组合无功2总电能", Str01)
                    ' The 37-byte reply holds 16 temperature channels of two bytes each, starting
                    ' at byte 3. Channel ii reads bytes 3 + 2ii and 4 + 2ii, so channel 15 ends at
                    ' byte 34.
                    Case 37
                        '遥测温度
                        MV.DataType = CommandType.ReadTemp
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        For ii As Integer = 0 To 15
                            ' The pair goes through BM and is divided by 10, so a result of 253
                            ' shows as "25.3". The value carries only the number and the gather
                            ' time, with no unit field, unlike most layouts.
                            X = BM(Data(ii * 2 + 3), Data(ii * 2 + 4)) / 10
                            Str01 = Format(X, "0.0") & "," & MV.GatherTime
                            ' Channel names count from 0, so the first key is 第0通道温度测量值.
                            HashT.Add("第" & ii.ToString() & "通道温度测量值", Str01)
                        Next
                    ' The 53-byte reply holds 24 analog channels of two bytes each from byte 3;
                    ' channel 23 uses bytes 49 and 50. Keys again count channels from 0.
                    Case 53
                        '遥测模拟量
                        MV.DataType = CommandType.ReadAnalog
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        For ii As Integer = 0 To 23
                            ' Each channel is an unsigned 16-bit big-endian value in hundredths.
                            ' The % sign is attached to the number rather than given its own
                            ' field, so the entry has only two comma-separated parts.
                            X = (Data(ii * 2 + 3) * 256 + Data(ii * 2 + 4)) / 100
                            Str01 = Format(X, "") & "%," & MV.GatherTime
                            HashT.Add("第" & ii.ToString() & "通道模拟量测量值", Str01)
                        Next
                    ' The 55-byte reply is three-phase AC sampling, where each raw reading is
                    ' scaled by the voltage, current or power scale built from the arguments. It
                    ' does not clear CommandName, so the same name is still set when the next
                    ' reply is decoded.
                    Case 55
                        '三相交流采样
                        MV.DataType = CommandType.ReadDcs
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' X = U0 × Ubb scales voltages, l = I0 × Ibb scales currents, and their
                        ' product S scales powers.
                        X = P * U0 * Ubb
                        l = P * I0 * Ibb
                        S = P * U0 * Ubb * I0 * Ibb
                        ' Voltage readings are unsigned 16-bit values scaled by X / 10,000. A raw
                        ' 5000 with X = 220 gives 5000 × 220 / 10,000 = 110.000 V.
                        Str01 = Format(P * (P * Data(3) * 256 + Data(4)) * X / (100 * 100), "#0.000")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("A相电压", Str01)
                        Str01 = Format(P * (P * Data(5) * 256 + Data(6)) * X / (100 * 100), "#0.000")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("B相电压", Str01)
                        Str01 = Format(P * (P * Data(7) * 256 + Data(8)) * X / (100 * 100), "#0.000")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("C相电压", Str01)

                        ' Currents follow the same rule with l: a raw 2500 with l = 5 gives 2500 ×
                        ' 5 / 10,000 = 1.250 A.
                        Str01 = Format(P * (P * Data(9) * 256 + Data(10)) * l / (100 * 100), "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("A相电流", Str01)
                        Str01 = Format(P * (P * Data(11) * 256 + Data(12)) * l / (100 * 100), "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("B相电流", Str01)
                        Str01 = Format(P * (P * Data(13) * 256 + Data(14)) * l / (100 * 100), "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("C相电流", Str01)

                        ' Total powers go through BM, are multiplied by 3 × S, then divided by
                        ' 10,000 and by 1000 for kW. A BM result of 1000 with S = 1100 gives 1000
                        ' × 3 × 1100 / 10,000 / 1000 = 0.330 kW.
                        Str01 = Format(P * BM(Data(15), Data(16)) * 3 * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("总有功功率", Str01)

                        Str01 = Format(P * BM(Data(17), Data(18)) * 3 * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("总无功功率", Str01)

                        ' Total apparent power is summed inline as unsigned 16-bit rather than
                        ' going through BM, then scaled like the other totals.
                        Str01 = Format(P * (P * Data(19) * 256 + Data(20)) * 3 * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kVA," & MV.GatherTime
                        HashT.Add("总视在功率", Str01)

                        ' Power factors are BM results over 10,000 with no scale and no unit, so
                        ' the middle field is empty. A result of 9850 gives 0.985.
                        Str01 = Format(P * BM(Data(21), Data(22)) / (100 * 100), "#0.000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("总功率因数", Str01)

                        ' Frequency is unsigned hundredths and does not depend on the arguments:
                        ' 5000 gives 50.000 Hz.
                        Str01 = Format(P * (P * Data(23) * 256 + Data(24)) / 100, "#0.000")
                        Str01 &= ",Hz," & MV.GatherTime
                        HashT.Add("频率", Str01)

                        ' Per-phase powers use S without the factor 3 that the totals take.
                        ' Per-phase active and reactive go through BM, while per-phase apparent
                        ' power is summed inline.
                        Str01 = Format(P * BM(Data(25), Data(26)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("A相有功功率", Str01)

                        Str01 = Format(P * BM(Data(27), Data(28)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("B相有功功率", Str01)

                        Str01 = Format(P * BM(Data(29), Data(30)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("C相有功功率", Str01)

                        Str01 = Format(P * BM(Data(31), Data(32)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("A相无功功率", Str01)

                        Str01 = Format(P * BM(Data(33), Data(34)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("B相无功功率", Str01)

                        Str01 = Format(P * BM(Data(35), Data(36)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("C相无功功率", Str01)

                        Str01 = Format(P * (P * Data(37) * 256 + Data(38)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kVA," & MV.GatherTime
                        HashT.Add("A相视在功率", Str01)

                        Str01 = Format(P * (P * Data(39) * 256 + Data(40)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kVA," & MV.GatherTime
                        HashT.Add("B相视在功率", Str01)

                        Str01 = Format(P * (P * Data(41) * 256 + Data(42)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kVA," & MV.GatherTime
                        HashT.Add("C相视在功率", Str01)

                        Str01 = Format(P * BM(Data(43), Data(44)) / (100 * 100), "#0.000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("A相功率因数", Str01)

                        Str01 = Format(P * BM(Data(45), Data(46)) / (100 * 100), "#0.000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("B相功率因数", Str01)

                        Str01 = Format(P * BM(Data(47), Data(48)) / (100 * 100), "#0.000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("C相功率因数", Str01)
                        ' The two unbalance values in bytes 49 to 52 are decoded only when
                        ' CommandName is LCDGDTSD6000; otherwise those bytes are ignored. Both are
                        ' BM results over 100, so 150 gives 1.500 %.
                        If CommandName = "LCDGDTSD6000" Then
                            Str01 = Format(P * BM(Data(49), Data(50)) / 100, "#0.000")
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add("电压不平衡度", Str01)
                            Str01 = Format(P * BM(Data(51), Data(52)) / 100, "#0.000")
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add("电流不平衡度", Str01)
                        End If


                    ' The 83-byte reply carries values already in engineering units, so the
                    ' arguments and the three scales are not used. The fields read run from byte 3
                    ' to byte 80, and CommandName is not cleared.
                    Case 83
                        '读实时电量脉冲（83字节）DCSSJ
                        MV.DataType = CommandType.ReadDCSSJ
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Voltages are unsigned 16-bit values in tenths: 2201 gives 220.1 V.
                        X = P * Data(3) * 256 + Data(4)
                        Str01 = Format(P * X / 10, "#0.0")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("A相电压", Str01)

                        X = P * Data(5) * 256 + Data(6)
                        Str01 = Format(P * X / 10, "#0.0")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("B相电压", Str01)

                        X = P * Data(7) * 256 + Data(8)
                        Str01 = Format(P * X / 10, "#0.0")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("C相电压", Str01)

                        ' Currents, and the active and reactive powers below, are four-byte values
                        ' through BMData4 in thousandths, so a result of 1500 gives 1.500 A or
                        ' 1.500 kW.
                        X = BMData4(Data(9), Data(10), Data(11), Data(12))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("A相电流", Str01)

                        X = BMData4(Data(13), Data(14), Data(15), Data(16))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("B相电流", Str01)

                        X = BMData4(Data(17), Data(18), Data(19), Data(20))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("C相电流", Str01)

                        X = BMData4(Data(21), Data(22), Data(23), Data(24))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("总有功功率", Str01)

                        X = BMData4(Data(25), Data(26), Data(27), Data(28))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("总无功功率", Str01)

                        ' Apparent powers, the total and each phase, are summed inline as unsigned
                        ' 32-bit rather than going through BMData4, with the same thousandths
                        ' scaling.
                        X = P * Data(29) * 256 * 256 * 256 + P * Data(30) * 256 * 256 + P * Data(31) * 256 + Data(32)
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kVA," & MV.GatherTime
                        HashT.Add("总视在功率", Str01)

                        ' Power factors here show four decimals: a BM result of 9876 gives 0.9876.
                        X = BM(Data(33), Data(34))
                        Str01 = Format(P * X / (100 * 100), "#0.0000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("总功率因数", Str01)

                        ' Frequency is unsigned hundredths shown to two decimals: 4998 gives 49.98
                        ' Hz.
                        X = P * Data(35) * 256 + P * Data(36)
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",Hz," & MV.GatherTime
                        HashT.Add("频率", Str01)

                        X = BMData4(Data(37), Data(38), Data(39), Data(40))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("A相有功功率", Str01)

                        X = BMData4(Data(41), Data(42), Data(43), Data(44))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("B相有功功率", Str01)


                        X = BMData4(Data(45), Data(46), Data(47), Data(48))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("C相有功功率", Str01)

                        X = BMData4(Data(49), Data(50), Data(51), Data(52))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("A相无功功率", Str01)

                        X = BMData4(Data(53), Data(54), Data(55), Data(56))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("B相无功功率", Str01)

                        X = BMData4(Data(57), Data(58), Data(59), Data(60))
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("C相无功功率", Str01)

                        X = P * Data(61) * 256 * 256 * 256 + P * Data(62) * 256 * 256 + P * Data(63) * 256 + Data(64)
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kVA," & MV.GatherTime
                        HashT.Add("A相视在功率", Str01)

                        X = P * Data(65) * 256 * 256 * 256 + P * Data(66) * 256 * 256 + P * Data(67) * 256 + Data(68)
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kVA," & MV.GatherTime
                        HashT.Add("B相视在功率", Str01)

                        X = P * Data(69) * 256 * 256 * 256 + P * Data(70) * 256 * 256 + P * Data(71) * 256 + Data(72)
                        Str01 = Format(P * X / 1000, "#0.000")
                        Str01 &= ",kVA," & MV.GatherTime
                        HashT.Add("C相视在功率", Str01)

                        X = BM(Data(73), Data(74))
                        Str01 = Format(P * X / (100 * 100), "#0.0000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("A相功率因数", Str01)

                        X = BM(Data(75), Data(76))
                        Str01 = Format(P * X / (100 * 100), "#0.0000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("B相功率因数", Str01)

                        X = BM(Data(77), Data(78))
                        Str01 = Format(P * X / (100 * 100), "#0.0000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("C相功率因数", Str01)

                        ' Byte 80 is the status byte; byte 79 is not read. Both hex digits are
                        ' expanded, and positions 8 down to 4 become five flags: voltage and
                        ' current phase order, then the power sign of phases A, B and C.
                        Str02 = Microsoft.VisualBasic.Right("0" & Hex(Data(80)), 2)
                        Str02 = ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 1, 1)) & ZHuanHuan(Microsoft.VisualBasic.Mid(Str02, 2, 1))

                        If Microsoft.VisualBasic.Mid(Str02, 8, 1) = "1" Then '电压相序 1错误
                            Str01 = "错误"
                        Else
                            Str01 = "正确"
                        End If
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("电压相序", Str01)
                        If Microsoft.VisualBasic.Mid(Str02, 7, 1) = "1" Then '电流相序 1错误
                            Str01 = "错误"
                        Else
                            Str01 = "正确"
                        End If
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("电流相序", Str01)
                        ' For the three power entries, "1" reads as negative and anything else as
                        ' positive. Positions 1 to 3 of the expansion are not read.
                        If Microsoft.VisualBasic.Mid(Str02, 6, 1) = "1" Then
                            Str01 = "负"
                        Else
                            Str01 = "正"
                        End If
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("A相功率", Str01)
                        If Microsoft.VisualBasic.Mid(Str02, 5, 1) = "1" Then
                            Str01 = "负"
                        Else
                            Str01 = "正"
                        End If
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("B相功率", Str01)
                        If Microsoft.VisualBasic.Mid(Str02, 4, 1) = "1" Then
                            Str01 = "负"
                        Else
                            Str01 = "正"
                        End If
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("C相功率", Str01)


                    ' The 177-byte reply holds energy totals, per-rate, quadrant and per-phase
                    ' energies in four-byte fields from byte 3 to 174. Rate fields are decoded
                    ' only for LCDGDTSD6000, but the frame length is the same either way, so every
                    ' later offset is fixed. CommandName is not cleared here.
                    Case 177
                        '读实时电量脉冲
                        MV.DataType = CommandType.ReadElecSJ
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' The combined active total goes through BMData4 and is in hundredths of
                        ' kWh, so 123456 becomes 1234.56.
                        X = BMData4(Data(3), Data(4), Data(5), Data(6))
                        Str01 = Format(X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("组合有功总电能", Str01)
                        If CommandName = "LCDGDTSD6000" Then
                            X = BMData4(Data(7), Data(8), Data(9), Data(10))
                            Str01 = Format(P * X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功费率1电能", Str01)

                            X = BMData4(Data(11), Data(12), Data(13), Data(14))
                            Str01 = Format(P * X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功费率2电能", Str01)

                            X = BMData4(Data(15), Data(16), Data(17), Data(18))
                            Str01 = Format(P * X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功费率3电能", Str01)

                            X = BMData4(Data(19), Data(20), Data(21), Data(22))
                            Str01 = Format(P * X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功费率4电能", Str01)
                        End If
                        ' Forward and reverse active totals and their rates are summed inline as
                        ' unsigned 32-bit. The combined reactive totals and their rates go through
                        ' BMData4.
                        X = P * Data(23) * 256 * 256 * 256 + P * Data(24) * 256 * 256 + P * Data(25) * 256 + Data(26)
                        Str01 = Format(X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("正向有功总电能", Str01)

                        If CommandName = "LCDGDTSD6000" Then
                            X = P * Data(27) * 256 * 256 * 256 + P * Data(28) * 256 * 256 + P * Data(29) * 256 + Data(30)
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功费率1电能", Str01)

                            X = P * Data(31) * 256 * 256 * 256 + P * Data(32) * 256 * 256 + P * Data(33) * 256 + Data(34)
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功费率2电能", Str01)

                            X = P * Data(35) * 256 * 256 * 256 + P * Data(36) * 256 * 256 + P * Data(37) * 256 + Data(38)
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功费率3电能", Str01)

                            X = P * Data(39) * 256 * 256 * 256 + P * Data(40) * 256 * 256 + P * Data(41) * 256 + Data(42)
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功费率4电能", Str01)
                        End If
                        X = P * Data(43) * 256 * 256 * 256 + P * Data(44) * 256 * 256 + P * Data(45) * 256 + Data(46)
                        Str01 = Format(X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("反向有功总电能", Str01)
                        If CommandName = "LCDGDTSD6000" Then
                            X = P * Data(47) * 256 * 256 * 256 + P * Data(48) * 256 * 256 + P * Data(49) * 256 + Data(50)
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功费率1电能", Str01)

                            X = P * Data(51) * 256 * 256 * 256 + P * Data(52) * 256 * 256 + P * Data(53) * 256 + Data(54)
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功费率2电能", Str01)

                            X = P * Data(55) * 256 * 256 * 256 + P * Data(56) * 256 * 256 + P * Data(57) * 256 + Data(58)
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功费率3电能", Str01)

                            X = P * Data(59) * 256 * 256 * 256 + P * Data(60) * 256 * 256 + P * Data(61) * 256 + Data(62)
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功费率4电能", Str01)
                        End If
                        X = BMData4(Data(63), Data(64), Data(65), Data(66))
                        Str01 = Format(X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("组合无功1总电能", Str01)

                        If CommandName = "LCDGDTSD6000" Then
                            X = BMData4(Data(67), Data(68), Data(69), Data(70))
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1费率1电能", Str01)


                            X = BMData4(Data(71), Data(72), Data(73), Data(74))
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1费率2电能", Str01)


                            X = BMData4(Data(75), Data(76), Data(77), Data(78))
                            Str01 = Format(P * X / 100, "#0.00")
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1费率3电能", Str01)


                            X = BMData4(Data(79), Data(80), Data(81), Data(82))
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1费率4电能", Str01)
                        End If

                        X = BMData4(Data(83), Data(84), Data(85), Data(86))
                        Str01 = Format(X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("组合无功2总电能", Str01)
                        If CommandName = "LCDGDTSD6000" Then
                            X = BMData4(Data(87), Data(88), Data(89), Data(90))
                            Str01 = Format(X / 100, "#0.00")
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2费率1电能", Str01)

                            X = BMData4(P * Data(91), P * Data(92), P * Data(93), P * Data(94))
                            Str01 = Format(P * X / 100, "#0.00")
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2费率2电能", Str01)

                            X = BMData4(P * Data(95), P * Data(96), P * Data(97), P * Data(98))
                            Str01 = Format(P * X / 100, "#0.00")
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2费率3电能", Str01)

                            X = BMData4(P * Data(99), P * Data(100), P * Data(101), P * Data(102))
                            Str01 = Format(P * X / 100, "#0.00")
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2费率4电能", Str01)
                        End If

                        ' Bytes 103 to 126 hold six unsigned reactive totals, quadrants 1 to 4
                        ' then forward and reverse, each in hundredths of kvarh.
                        X = P * Data(103) * 256 * 256 * 256 + P * Data(104) * 256 * 256 + P * Data(105) * 256 + P * Data(106)
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("第1象限无功总电能", Str01)


                        X = P * Data(107) * 256 * 256 * 256 + P * Data(108) * 256 * 256 + P * Data(109) * 256 + P * Data(110)
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("第2象限无功总电能", Str01)


                        X = P * Data(111) * 256 * 256 * 256 + P * Data(112) * 256 * 256 + P * Data(113) * 256 + P * Data(114)
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("第3象限无功总电能", Str01)

                        X = P * Data(115) * 256 * 256 * 256 + P * Data(116) * 256 * 256 + P * Data(117) * 256 + P * Data(118)
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("第4象限无功总电能", Str01)

                        X = P * Data(119) * 256 * 256 * 256 + P * Data(120) * 256 * 256 + P * Data(121) * 256 + P * Data(122)
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("正向无功总电能", Str01)

                        X = P * Data(123) * 256 * 256 * 256 + P * Data(124) * 256 * 256 + P * Data(125) * 256 + P * Data(126)
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("反向无功总电能", Str01)


                        ' Per-phase active energy alternates forward and reverse per phase (A
                        ' forward, A reverse, B forward, and so on), as in the 29-byte reply.
                        X = BMData4(P * Data(127), P * Data(128), P * Data(129), P * Data(130))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("A相正向有功电能", Str01)

                        X = BMData4(P * Data(131), P * Data(132), P * Data(133), P * Data(134))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("A相反向有功电能", Str01)

                        X = BMData4(P * Data(135), P * Data(136), P * Data(137), P * Data(138))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("B相正向有功电能", Str01)


                        X = BMData4(P * Data(139), P * Data(140), P * Data(141), P * Data(142))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("B相反向有功电能", Str01)

                        X = BMData4(P * Data(143), P * Data(144), P * Data(145), P * Data(146))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("C相正向有功电能", Str01)

                        X = BMData4(P * Data(147), P * Data(148), P * Data(149), P * Data(150))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("C相反向有功电能", Str01)


                        ' Bytes 151 to 174 hold per-phase combined reactive energies, in the order
                        ' A1, A2, B1, B2, C1, C2, the same order as the 29-byte reactive reply.
                        X = BMData4(P * Data(151), P * Data(152), P * Data(153), P * Data(154))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("A相组合无功1电能", Str01)


                        X = BMData4(P * Data(155), P * Data(156), P * Data(157), P * Data(158))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("A相组合无功2电能", Str01)

                        X = BMData4(P * Data(159), P * Data(160), P * Data(161), P * Data(162))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("B相组合无功1电能", Str01)


                        X = BMData4(P * Data(163), P * Data(164), P * Data(165), P * Data(166))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("B相组合无功2电能", Str01)


                        X = BMData4(P * Data(167), P * Data(168), P * Data(169), P * Data(170))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("C相组合无功1电能", Str01)


                        X = BMData4(P * Data(171), P * Data(172), P * Data(173), P * Data(174))
                        Str01 = Format(P * X / 100, "#0.00")
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("C相组合无功2电能", Str01)
                    ' The 21-byte reply carries the four quadrant reactive totals in bytes 3 to
                    ' 18, summed inline in hundredths of kvarh. CommandName is cleared whatever it
                    ' held, since the length alone selects this layout.
                    Case 21
                        CommandName = ""
                        MV.DataType = CommandType.ReadSJElec4XX
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        X = P * Data(3) * 256 * 256 * 256 + P * Data(4) * 256 * 256 + P * Data(5) * 256 + P * Data(6)
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("第1象限无功总电能", Str01)
                        X = P * Data(7) * 256 * 256 * 256 + P * Data(8) * 256 * 256 + P * Data(9) * 256 + P * Data(10)
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("第2象限无功总电能", Str01)
                        X = P * Data(11) * 256 * 256 * 256 + P * Data(12) * 256 * 256 + P * Data(13) * 256 + P * Data(14)
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("第3象限无功总电能", Str01)
                        X = P * Data(15) * 256 * 256 * 256 + P * Data(16) * 256 * 256 + P * Data(17) * 256 + P * Data(18)
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("第4象限无功总电能", Str01)
                    ' Thirteen bytes are either slave communication status or forward and reverse
                    ' reactive totals, chosen by CommandName, which is cleared after either path.
                    Case 13

                        If CommandName = "读从机通讯状态" Then
                            MV.DataType = CommandType.ReadST
                            ' The status path keeps bytes 4, 6, 8 and 10, the second byte of each
                            ' pair from byte 3, in intST indices 0 to 3, which must already exist.
                            MV.intST(0) = Data(4)
                            MV.intST(1) = Data(6)
                            MV.intST(2) = Data(8)
                            MV.intST(3) = Data(10)
                        Else
                            MV.DataType = CommandType.ReadSJElecWG
                            MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            X = P * Data(3) * 256 * 256 * 256 + P * Data(4) * 256 * 256 + P * Data(5) * 256 + P * Data(6)
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("正向无功总电能", Str01)
                            X = P * Data(7) * 256 * 256 * 256 + P * Data(8) * 256 * 256 + P * Data(9) * 256 + P * Data(10)
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("反向无功总电能", Str01)
                        End If
                        CommandName = ""
                    ' The 73-byte real-time reply is not decoded into HashT. Instead a seven-slot
                    ' object array is built and stored in ReadString, and the collections assigned
                    ' after End Select stay empty.
                    Case 73
                        '读实时数据
                        CommandName = ""
                        MV.DataType = CommandType.ReadSJ
                        ' Slot 0 of j_ADataS holds bytes 3–4 as a decimal string, slot 1 the
                        ' 43-element BTL array, slot 2 bytes 61–62, and slots 3 to 6 two-element
                        ' string arrays. Consumers must cast each slot according to this layout.
                        Dim j_ADataS(6) As Object
                        Dim BTL(42) As String
                        j_ADataS(0) = (P * Data(3) * 256 + Data(4)).ToString
                        For jj As Integer = 0 To 13
                            ' Bytes 5 to 60 form 14 groups of four. For group jj, BTL(1 + 3jj) and
                            ' BTL(2 + 3jj) get the first two bytes as hex text, and BTL(3 + 3jj)
                            ' gets the next two as a decimal number, so BTL(0) is never set. Hex
                            ' does not pad, so &H05 becomes "5", not "05".
                            BTL(1 + jj * 3) = Hex(Data(5 + jj * 4)).ToString
                            BTL(2 + jj * 3) = Hex(Data(6 + jj * 4)).ToString
                            BTL(3 + jj * 3) = (P * Data(7 + jj * 4) * 256 + Data(8 + jj * 4)).ToString
                        Next
                        j_ADataS(1) = BTL
                        j_ADataS(2) = (P * Data(61) * 256 + Data(62)).ToString
                        ' Each of these arrays uses only indices 1 and 2, and index 0 stays
                        ' Nothing. Bytes 63 to 70 fill them in pairs, again as unpadded hex.
                        Dim j_xb1(2), j_xb2(2), j_xb3(2), j_pd(2) As String
                        j_xb1(1) = Microsoft.VisualBasic.Hex(Data(63)).ToString
                        j_xb1(2) = Microsoft.VisualBasic.Hex(Data(64)).ToString
                        j_ADataS(3) = j_xb1
                        j_xb2(1) = Microsoft.VisualBasic.Hex(Data(65)).ToString
                        j_xb2(2) = Microsoft.VisualBasic.Hex(Data(66)).ToString
                        j_ADataS(4) = j_xb2
                        j_xb3(1) = Microsoft.VisualBasic.Hex(Data(67)).ToString
                        j_xb3(2) = Microsoft.VisualBasic.Hex(Data(68)).ToString
                        j_ADataS(5) = j_xb3
                        j_pd(1) = Microsoft.VisualBasic.Hex(Data(69)).ToString
                        j_pd(2) = Microsoft.VisualBasic.Hex(Data(70)).ToString
                        j_ADataS(6) = j_pd
                        MV.ReadString = j_ADataS
                    ' Twenty-five-byte replies carry a total plus four rates, in four-byte fields
                    ' at bytes 3 to 22. The trimmed CommandName picks which energy; a name
                    ' matching none of the five leaves the result empty and CommandName unchanged.
                    Case 25
                        '读组合有功电能脉冲
                        Select Case CommandName.Trim
                            Case "组合有功电能"
                                CommandName = ""
                                MV.DataType = CommandType.ReadSJEelcZHYG
                                MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                ' The combined active set and both combined reactive sets go
                                ' through BMData4, while the forward and reverse active sets below
                                ' are summed inline as unsigned 32-bit. All five are in
                                ' hundredths.
                                X = BMData4(P * Data(3), P * Data(4), P * Data(5), P * Data(6))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("组合有功电能", Str01)
                                X = BMData4(P * Data(7), P * Data(8), P * Data(9), P * Data(10))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("组合有功费率1电能", Str01)
                                X = BMData4(P * Data(11), P * Data(12), P * Data(13), P * Data(14))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("组合有功费率2电能", Str01)
                                X = BMData4(P * Data(15), P * Data(16), P * Data(17), P * Data(18))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("组合有功费率3电能", Str01)
                                X = BMData4(P * Data(19), P * Data(20), P * Data(21), P * Data(22))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("组合有功费率4电能", Str01)
                            Case "正向有功电能"
                                CommandName = ""
                                MV.DataType = CommandType.ReadSJElecZXYG
                                MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                X = P * Data(3) * 256 * 256 * 256 + P * Data(4) * 256 * 256 + P * Data(5) * 256 + P * Data(6)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("正向有功电能", Str01)
                                X = P * Data(7) * 256 * 256 * 256 + P * Data(8) * 256 * 256 + P * Data(9) * 256 + P * Data(10)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("正向有功费率1电能", Str01)
                                X = P * Data(11) * 256 * 256 * 256 + P * Data(12) * 256 * 256 + P * Data(13) * 256 + P * Data(14)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("正向有功费率2电能", Str01)
                                X = P * Data(15) * 256 * 256 * 256 + P * Data(16) * 256 * 256 + P * Data(17) * 256 + P * Data(18)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("正向有功费率3电能", Str01)
                                X = P * Data(19) * 256 * 256 * 256 + P * Data(20) * 256 * 256 + P * Data(21) * 256 + P * Data(22)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("正向有功费率4电能", Str01)
                            Case "反向有功电能"
                                CommandName = ""
                                MV.DataType = CommandType.ReadSJElecFXYG
                                MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                X = P * Data(3) * 256 * 256 * 256 + P * Data(4) * 256 * 256 + P * Data(5) * 256 + P * Data(6)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("反向有功电能", Str01)
                                X = P * Data(7) * 256 * 256 * 256 + P * Data(8) * 256 * 256 + P * Data(9) * 256 + P * Data(10)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("反向有功费率1电能", Str01)
                                X = P * Data(11) * 256 * 256 * 256 + P * Data(12) * 256 * 256 + P * Data(13) * 256 + P * Data(14)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("反向有功费率2电能", Str01)
                                X = P * Data(15) * 256 * 256 * 256 + P * Data(16) * 256 * 256 + P * Data(17) * 256 + P * Data(18)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("反向有功费率3电能", Str01)
                                X = P * Data(19) * 256 * 256 * 256 + P * Data(20) * 256 * 256 + P * Data(21) * 256 + P * Data(22)
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kWh," & MV.GatherTime
                                HashT.Add("反向有功费率4电能", Str01)
                            Case "组合无功1电能"
                                CommandName = ""
                                MV.DataType = CommandType.ReadSJElecZHWG1
                                MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                X = BMData4(P * Data(3), P * Data(4), P * Data(5), P * Data(6))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功1电能", Str01)
                                X = BMData4(P * Data(7), P * Data(8), P * Data(9), P * Data(10))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功1费率1电能", Str01)
                                X = BMData4(P * Data(11), P * Data(12), P * Data(13), P * Data(14))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功1费率2电能", Str01)
                                X = BMData4(P * Data(15), P * Data(16), P * Data(17), P * Data(18))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功1费率3电能", Str01)
                                X = BMData4(P * Data(19), P * Data(20), P * Data(21), P * Data(22))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功1费率4电能", Str01)
                            Case "组合无功2电能"
                                CommandName = ""
                                MV.DataType = CommandType.ReadSJElecZHWG2
                                MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                X = BMData4(P * Data(3), P * Data(4), P * Data(5), P * Data(6))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功2电能", Str01)
                                X = BMData4(P * Data(7), P * Data(8), P * Data(9), P * Data(10))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功2费率1电能", Str01)
                                X = BMData4(P * Data(11), P * Data(12), P * Data(13), P * Data(14))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功2费率2电能", Str01)
                                X = BMData4(P * Data(15), P * Data(16), P * Data(17), P * Data(18))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功2费率3电能", Str01)
                                X = BMData4(P * Data(19), P * Data(20), P * Data(21), P * Data(22))
                                Str01 = Format(P * X / 100, "#0.00")
                                DNArr.Add(Str01)
                                Str01 &= ",kvarh," & MV.GatherTime
                                HashT.Add("组合无功2费率4电能", Str01)
                        End Select
                    ' The 203-byte harmonic reply has six total distortion values in bytes 3 to
                    ' 14, then 31 orders each for A voltage, A current and B voltage, 62 bytes per
                    ' series. Every value is unsigned hundredths of a percent and also goes to
                    ' DNArr, 99 entries in all.
                    Case 203
                        '读总谐波畸变率及A相电压、A相电流、B相电压谐波含量数据
                        CommandName = ""
                        MV.DataType = CommandType.ReadXB1
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Total distortion values are unsigned 16-bit in hundredths of a percent:
                        ' 512 gives 5.12 %.
                        X = P * Data(3) * 256 + P * Data(4)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("A相电压总谐波畸变率", Str01)
                        X = P * Data(5) * 256 + P * Data(6)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("B相电压总谐波畸变率", Str01)
                        X = P * Data(7) * 256 + P * Data(8)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("C相电压总谐波畸变率", Str01)
                        X = P * Data(9) * 256 + P * Data(10)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("A相电流总谐波畸变率", Str01)
                        X = P * Data(11) * 256 + P * Data(12)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("B相电流总谐波畸变率", Str01)
                        X = P * Data(13) * 256 + P * Data(14)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("C相电流总谐波畸变率", Str01)
                        ' Order ii of A voltage uses bytes 15 + 2(ii − 1) and 16 + 2(ii − 1), so
                        ' order 1 is bytes 15–16 and order 31 is bytes 75–76. The A current series
                        ' starts right after, at byte 77, and B voltage at 139, ending at byte
                        ' 200.
                        For ii As Integer = 1 To 31
                            X = P * Data(15 + (ii - 1) * 2) * 256 + P * Data(16 + (ii - 1) * 2)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add(ii.ToString() & "次A相电压谐波", Str01)
                        Next
                        For ii As Integer = 1 To 31
                            X = P * Data(77 + (ii - 1) * 2) * 256 + P * Data(78 + (ii - 1) * 2)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add(ii.ToString() & "次A相电流谐波", Str01)
                        Next
                        For ii As Integer = 1 To 31
                            X = P * Data(139 + (ii - 1) * 2) * 256 + P * Data(140 + (ii - 1) * 2)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add(ii.ToString() & "次B相电压谐波", Str01)
                        Next
                    ' The 209-byte reply continues the harmonic set: 31 orders each of B current,
                    ' C voltage and C current from bytes 3, 65 and 127, then eight power
                    ' distortion values in bytes 189 to 204, for 101 DNArr entries in all.
                    Case 209
                        '读B相电流、C相电压、C相电流谐波含量数据
                        CommandName = ""
                        MV.DataType = CommandType.ReadXB2
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        For ii As Integer = 1 To 31
                            X = P * Data(3 + (ii - 1) * 2) * 256 + P * Data(4 + (ii - 1) * 2)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add(ii.ToString() & "次B相电流谐波", Str01)
                        Next
                        For ii As Integer = 1 To 31
                            X = P * Data(65 + (ii - 1) * 2) * 256 + P * Data(66 + (ii - 1) * 2)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add(ii.ToString() & "次C相电压谐波", Str01)
                        Next
                        For ii As Integer = 1 To 31
                            X = P * Data(127 + (ii - 1) * 2) * 256 + P * Data(128 + (ii - 1) * 2)
                            Str01 = Format((P * X) / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add(ii.ToString() & "次C相电流谐波", Str01)
                        Next

                        ' The power distortion block goes total, A, B, C for active, then the same
                        ' for reactive. A raw 345 shows as 3.45 %.
                        X = P * Data(189) * 256 + P * Data(190)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("总谐波有功功率畸变率", Str01)
                        X = P * Data(191) * 256 + P * Data(192)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("A相谐波有功功率畸变率", Str01)
                        X = P * Data(193) * 256 + P * Data(194)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("B相谐波有功功率畸变率", Str01)
                        X = P * Data(195) * 256 + P * Data(196)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("C相谐波有功功率畸变率", Str01)
                        X = P * Data(197) * 256 + P * Data(198)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("总谐波无功功率畸变率", Str01)
                        X = P * Data(199) * 256 + P * Data(200)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("A相谐波无功功率畸变率", Str01)
                        X = P * Data(201) * 256 + P * Data(202)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("B相谐波无功功率畸变率", Str01)
                        X = P * Data(203) * 256 + P * Data(204)
                        Str01 = Format((P * X) / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("C相谐波无功功率畸变率", Str01)
                    ' The 113-byte load history record starts with its own six-byte timestamp,
                    ' then repeats the AC sampling values six bytes later, followed by energies,
                    ' demand and distortion. DNArr receives only the timestamp and the eight
                    ' energies.
                    Case 113
                        CommandName = ""
                        MV.DataType = CommandType.ReadHis_FH
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        ' The scales are rebuilt because this record stores raw voltage, current
                        ' and power readings that need the same scaling as the 55-byte reply.
                        X = P * U0 * Ubb
                        l = P * I0 * Ibb
                        S = P * U0 * Ubb * I0 * Ibb
                        ' The timestamp is rendered from bytes 3 to 8 as in the event record, two
                        ' hex digits per byte and seconds fixed at :00.
                        Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2) & " " & Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2) & ":" & Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2) & ":00"
                        DNArr.Add(Str01)
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("存储时间", Str01)
                        ' LL = 6 skips the timestamp, so the A voltage at 3 + LL is byte 9. The
                        ' field order differs from the 55-byte reply. Frequency comes right after
                        ' the currents, then total and per-phase active power, then total and
                        ' per-phase reactive power, and last the power factors, ending at byte 46.
                        Dim LL As Integer = 6
                        Str01 = Format(P * (P * Data(3 + LL) * 256 + Data(4 + LL)) * X / (100 * 100), "#0.000")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("A相电压", Str01)

                        Str01 = Format(P * (P * Data(5 + LL) * 256 + Data(6 + LL)) * X / (100 * 100), "#0.000")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("B相电压", Str01)

                        Str01 = Format(P * (P * Data(7 + LL) * 256 + Data(8 + LL)) * X / (100 * 100), "#0.000")
                        Str01 &= ",V," & MV.GatherTime
                        HashT.Add("C相电压", Str01)

                        Str01 = Format(P * (P * Data(9 + LL) * 256 + Data(10 + LL)) * l / (100 * 100), "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("A相电流", Str01)

                        Str01 = Format(P * (P * Data(11 + LL) * 256 + Data(12 + LL)) * l / (100 * 100), "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("B相电流", Str01)

                        Str01 = Format(P * (P * Data(13 + LL) * 256 + Data(14 + LL)) * l / (100 * 100), "#0.000")
                        Str01 &= ",A," & MV.GatherTime
                        HashT.Add("C相电流", Str01)

                        Str01 = Format(P * (P * Data(15 + LL) * 256 + Data(16 + LL)) / 100, "#0.000")
                        Str01 &= ",Hz," & MV.GatherTime
                        HashT.Add("频率", Str01)

                        ' Within the record, total active and reactive power take 3 × S while
                        ' per-phase values take S alone, as in the live sampling reply.
                        Str01 = Format(P * BM(Data(17 + LL), Data(18 + LL)) * 3 * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("总有功功率", Str01)

                        Str01 = Format(P * BM(Data(19 + LL), Data(20 + LL)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("A相有功功率", Str01)

                        Str01 = Format(P * BM(Data(21 + LL), Data(22 + LL)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("B相有功功率", Str01)

                        Str01 = Format(P * BM(Data(23 + LL), Data(24 + LL)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kW," & MV.GatherTime
                        HashT.Add("C相有功功率", Str01)

                        Str01 = Format(P * BM(Data(25 + LL), Data(26 + LL)) * 3 * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("总无功功率", Str01)

                        Str01 = Format(P * BM(Data(27 + LL), Data(28 + LL)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("A相无功功率", Str01)

                        Str01 = Format(P * BM(Data(29 + LL), Data(30 + LL)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("B相无功功率", Str01)

                        Str01 = Format(P * BM(Data(31 + LL), Data(32 + LL)) * S / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("C相无功功率", Str01)

                        Str01 = Format(P * BM(Data(33 + LL), Data(34 + LL)) / (100 * 100), "#0.000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("总功率因数", Str01)

                        Str01 = Format(P * BM(Data(35 + LL), Data(36 + LL)) / (100 * 100), "#0.000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("A相功率因数", Str01)


                        Str01 = Format(P * BM(Data(37 + LL), Data(38 + LL)) / (100 * 100), "#0.000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("B相功率因数", Str01)


                        Str01 = Format(P * BM(Data(39 + LL), Data(40 + LL)) / (100 * 100), "#0.000")
                        Str01 &= ",," & MV.GatherTime
                        HashT.Add("C相功率因数", Str01)
                        ' Bytes 47 to 78 are eight four-byte energies through BMData4 in
                        ' hundredths: forward and reverse active, combined reactive 1 and 2, and
                        ' quadrants 1 to 4.
                        X = BMData4(P * Data(47), P * Data(48), P * Data(49), P * Data(50))
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("正向有功总电能", Str01)
                        X = BMData4(P * Data(51), P * Data(52), P * Data(53), P * Data(54))
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kWh," & MV.GatherTime
                        HashT.Add("反向有功总电能", Str01)

                        X = BMData4(P * Data(55), P * Data(56), P * Data(57), P * Data(58))
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("组合无功1总电能", Str01)
                        X = BMData4(P * Data(59), P * Data(60), P * Data(61), P * Data(62))
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add("组合无功2总电能", Str01)

                        X = BMData4(P * Data(63), P * Data(64), P * Data(65), P * Data(66))
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        ' These quadrant keys begin with a space, so they differ from the quadrant
                        ' keys of the 21- and 177-byte replies, and any lookup must include the
                        ' space.
                        HashT.Add(" 第1象限无功总电能", Str01)

                        X = BMData4(P * Data(67), P * Data(68), P * Data(69), P * Data(70))
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add(" 第2象限无功总电能", Str01)

                        X = BMData4(P * Data(71), P * Data(72), P * Data(73), P * Data(74))
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add(" 第3象限无功总电能", Str01)

                        X = BMData4(P * Data(75), P * Data(76), P * Data(77), P * Data(78))
                        Str01 = Format(P * X / 100, "#0.00")
                        DNArr.Add(Str01)
                        Str01 &= ",kvarh," & MV.GatherTime
                        HashT.Add(" 第4象限无功总电能", Str01)


                        ' The demands in bytes 79 to 82 are BM results scaled like total power, 3
                        ' × S / 10,000 / 1000. The active one is labelled kw in lower case.
                        Str01 = Format(P * BM(Data(79), Data(80)) * S * 3 / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kw," & MV.GatherTime
                        HashT.Add("当前有功需量", Str01)


                        Str01 = Format(P * BM(Data(81), Data(82)) * S * 3 / (100 * 100) / 1000, "#0.000")
                        Str01 &= ",kvar," & MV.GatherTime
                        HashT.Add("当前无功需量", Str01)

                        ' Bytes 83 to 110 hold fourteen distortion values as unsigned hundredths
                        ' of a percent. First come six totals for voltages and currents, then
                        ' active and reactive power distortion for total, A, B and C.
                        Str01 = Format(P * (P * Data(83) * 256 + Data(84)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("A相电压总谐波畸变率", Str01)

                        Str01 = Format(P * (P * Data(85) * 256 + Data(86)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("B相电压总谐波畸变率", Str01)


                        Str01 = Format(P * (P * Data(87) * 256 + Data(88)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("C相电压总谐波畸变率", Str01)


                        Str01 = Format(P * (P * Data(89) * 256 + Data(90)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("A相电流总谐波畸变率", Str01)


                        Str01 = Format(P * (P * Data(91) * 256 + Data(92)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("B相电流总谐波畸变率", Str01)


                        Str01 = Format(P * (P * Data(93) * 256 + Data(94)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("C相电流总谐波畸变率", Str01)

                        Str01 = Format(P * (P * Data(95) * 256 + Data(96)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("总谐波有功功率畸变率", Str01)


                        Str01 = Format(P * (P * Data(97) * 256 + Data(98)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("A相谐波有功功率畸变率", Str01)

                        Str01 = Format(P * (P * Data(99) * 256 + Data(100)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("B相谐波有功功率畸变率", Str01)


                        Str01 = Format(P * (P * Data(101) * 256 + Data(102)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("C相谐波有功功率畸变率", Str01)


                        Str01 = Format(P * (P * Data(103) * 256 + Data(104)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("总谐波无功功率畸变率", Str01)


                        Str01 = Format(P * (P * Data(105) * 256 + Data(106)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("A相谐波无功功率畸变率", Str01)


                        Str01 = Format(P * (P * Data(107) * 256 + Data(108)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("B相谐波无功功率畸变率", Str01)


                        Str01 = Format(P * (P * Data(109) * 256 + Data(110)) / 100, "#0.00")
                        Str01 &= ",%," & MV.GatherTime
                        HashT.Add("C相谐波无功功率畸变率", Str01)


                    ' The 257-byte record holds 21 harmonic orders for each of six series, 42
                    ' bytes per series from byte 3, in the order A voltage, A current, B voltage,
                    ' B current, C voltage, C current, ending at byte 254. Each value is unsigned
                    ' hundredths of a percent.
                    Case 257
                        CommandName = ""
                        MV.DataType = CommandType.ReadHis_FHXB
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        X = P * U0 * Ubb
                        l = P * I0 * Ibb
                        S = P * U0 * Ubb * I0 * Ibb
                        ' Order ii of a series starting at byte b reads bytes b + 2(ii − 1) and b
                        ' + 1 + 2(ii − 1). The starts 3, 45, 87, 129, 171 and 213 are 42 apart, so
                        ' changing the order count means changing every start.
                        For ii As Integer = 1 To 21
                            Str01 = Format(P * (P * Data(3 + (ii - 1) * 2) * 256 + Data(4 + (ii - 1) * 2)) / 100, "#0.00")
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add("A相电压" & ii.ToString() & "次谐波含有率", Str01)
                        Next
                        For ii As Integer = 1 To 21
                            Str01 = Format(P * (P * Data(45 + (ii - 1) * 2) * 256 + Data(46 + (ii - 1) * 2)) / 100, "#0.00")
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add("A相电流" & ii.ToString() & "次谐波含有率", Str01)
                        Next
                        For ii As Integer = 1 To 21
                            Str01 = Format(P * (P * Data(87 + (ii - 1) * 2) * 256 + Data(88 + (ii - 1) * 2)) / 100, "#0.00")
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add("B相电压" & ii.ToString() & "次谐波含有率", Str01)
                        Next
                        For ii As Integer = 1 To 21
                            Str01 = Format(P * (P * Data(129 + (ii - 1) * 2) * 256 + Data(130 + (ii - 1) * 2)) / 100, "#0.00")
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add("B相电流" & ii.ToString() & "次谐波含有率", Str01)
                        Next

                        For ii As Integer = 1 To 21
                            Str01 = Format(P * (P * Data(171 + (ii - 1) * 2) * 256 + Data(172 + (ii - 1) * 2)) / 100, "#0.00")
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add("C相电压" & ii.ToString() & "次谐波含有率", Str01)
                        Next
                        For ii As Integer = 1 To 21
                            Str01 = Format(P * (P * Data(213 + (ii - 1) * 2) * 256 + Data(214 + (ii - 1) * 2)) / 100, "#0.00")
                            Str01 &= ",%," & MV.GatherTime
                            HashT.Add("C相电流" & ii.ToString() & "次谐波含有率", Str01)
                        Next

                    ' The 207-byte frozen-data record is shared by five freeze kinds, told apart
                    ' only by CommandName. An unknown name leaves DataType unset, but the fields
                    ' are still decoded.
                    Case 207
                        ' The Try swallows any exception, so a failing field ends decoding
                        ' quietly. Entries already added stay in HashT and DNArr, which are still
                        ' assigned after End Select, and CommandName keeps its value if the
                        ' failure comes before it is cleared.
                        Try
                            Select Case CommandName
                                Case "日冻结数据"
                                    MV.DataType = CommandType.ReadHis_DayDJ
                                Case "结算日数据"
                                    MV.DataType = CommandType.ReadHis_DayJS
                                Case "定时冻结数据"
                                    MV.DataType = CommandType.ReadHis_DSDJ
                                Case "瞬时冻结数据"
                                    MV.DataType = CommandType.ReadHis_SSDJ
                                Case "整点冻结数据"
                                    MV.DataType = CommandType.ReadHis_ZDDJ
                            End Select
                            MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                            ' X is overwritten by the energy fields below; the demands and powers
                            ' at the end use S.
                            X = P * U0 * Ubb
                            l = P * I0 * Ibb
                            S = P * U0 * Ubb * I0 * Ibb
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2) & " " & Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2) & ":" & Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2) & ":00"
                            DNArr.Add(Str01)
                            Str01 &= ",," & MV.GatherTime
                            ' The time key is prefixed with CommandName, so this Add must come
                            ' before CommandName is cleared on the next line.
                            HashT.Add(CommandName & "存储时间", Str01)
                            CommandName = ""

                            ' Bytes 9 to 108 are 25 four-byte energies through BMData4 in
                            ' hundredths. They cover combined active, forward active, reverse
                            ' active, combined reactive 1 and combined reactive 2, each as a total
                            ' followed by rates 1 to 4.
                            X = BMData4(P * Data(9), P * Data(10), P * Data(11), P * Data(12))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功电能", Str01)

                            X = BMData4(P * Data(13), P * Data(14), P * Data(15), P * Data(16))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功费率1电能", Str01)

                            X = BMData4(P * Data(17), P * Data(18), P * Data(19), P * Data(20))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功费率2电能", Str01)

                            X = BMData4(P * Data(21), P * Data(22), P * Data(23), P * Data(24))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功费率3电能", Str01)

                            X = BMData4(P * Data(25), P * Data(26), P * Data(27), P * Data(28))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("组合有功费率4电能", Str01)
                            X = BMData4(P * Data(29), P * Data(30), P * Data(31), P * Data(32))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功电能", Str01)
                            X = BMData4(P * Data(33), P * Data(34), P * Data(35), P * Data(36))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功费率1电能", Str01)
                            X = BMData4(P * Data(37), P * Data(38), P * Data(39), P * Data(40))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功费率2电能", Str01)

                            X = BMData4(P * Data(41), P * Data(42), P * Data(43), P * Data(44))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功费率3电能", Str01)
                            X = BMData4(P * Data(45), P * Data(46), P * Data(47), P * Data(48))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("正向有功费率4电能", Str01)

                            X = BMData4(P * Data(49), P * Data(50), P * Data(51), P * Data(52))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功电能", Str01)
                            X = BMData4(P * Data(53), P * Data(54), P * Data(55), P * Data(56))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功费率1电能", Str01)

                            X = BMData4(P * Data(57), P * Data(58), P * Data(59), P * Data(60))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功费率2电能", Str01)

                            X = BMData4(P * Data(61), P * Data(62), P * Data(63), P * Data(64))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功费率3电能", Str01)

                            X = BMData4(P * Data(65), P * Data(66), P * Data(67), P * Data(68))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("反向有功费率4电能", Str01)
                            X = BMData4(P * Data(69), P * Data(70), P * Data(71), P * Data(72))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1电能", Str01)

                            X = BMData4(P * Data(73), P * Data(74), P * Data(75), P * Data(76))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1费率1电能", Str01)

                            X = BMData4(P * Data(77), P * Data(78), P * Data(79), P * Data(80))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1费率2电能", Str01)

                            X = BMData4(P * Data(81), P * Data(82), P * Data(83), P * Data(84))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1费率3电能", Str01)

                            X = BMData4(P * Data(85), P * Data(86), P * Data(87), P * Data(88))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功1费率4电能", Str01)

                            X = BMData4(P * Data(89), P * Data(90), P * Data(91), P * Data(92))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2电能", Str01)

                            X = BMData4(P * Data(93), P * Data(94), P * Data(95), P * Data(96))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2费率1电能", Str01)

                            X = BMData4(P * Data(97), P * Data(98), P * Data(99), P * Data(100))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2费率2电能", Str01)

                            X = BMData4(P * Data(101), P * Data(102), P * Data(103), P * Data(104))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2费率3电能", Str01)

                            X = BMData4(P * Data(105), P * Data(106), P * Data(107), P * Data(108))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("组合无功2费率4电能", Str01)

                            ' Bytes 109 to 156 hold per-phase energies: forward and reverse active
                            ' for A, B and C, then combined reactive 1 and 2 for each phase.
                            X = BMData4(P * Data(109), P * Data(110), P * Data(111), P * Data(112))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("A相正向有功电能", Str01)

                            X = BMData4(P * Data(113), P * Data(114), P * Data(115), P * Data(116))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("A相反向有功电能", Str01)


                            X = BMData4(P * Data(117), P * Data(118), P * Data(119), P * Data(120))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("B相正向有功电能", Str01)

                            X = BMData4(P * Data(121), P * Data(122), P * Data(123), P * Data(124))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("B相反向有功电能", Str01)

                            X = BMData4(P * Data(125), P * Data(126), P * Data(127), P * Data(128))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("C相正向有功电能", Str01)

                            X = BMData4(P * Data(129), P * Data(130), P * Data(131), P * Data(132))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kWh," & MV.GatherTime
                            HashT.Add("C相反向有功电能", Str01)



                            X = BMData4(P * Data(133), P * Data(134), P * Data(135), P * Data(136))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("A相组合无功1电能", Str01)

                            X = BMData4(P * Data(137), P * Data(138), P * Data(139), P * Data(140))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("A相组合无功2电能", Str01)

                            X = BMData4(P * Data(141), P * Data(142), P * Data(143), P * Data(144))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("B相组合无功1电能", Str01)

                            X = BMData4(P * Data(145), P * Data(146), P * Data(147), P * Data(148))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("B相组合无功2电能", Str01)

                            X = BMData4(P * Data(149), P * Data(150), P * Data(151), P * Data(152))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("C相组合无功1电能", Str01)

                            X = BMData4(P * Data(153), P * Data(154), P * Data(155), P * Data(156))
                            Str01 = Format(P * X / 100, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvarh," & MV.GatherTime
                            HashT.Add("C相组合无功2电能", Str01)


                            ' Each of the four maximum demands is a two-byte value through BMData,
                            ' scaled by 3 × S / 10,000 / 1000 and followed by the six-byte time it
                            ' occurred. The four pairs fill bytes 157 to 188 in strides of eight.
                            X = BMData(P * Data(157), P * Data(158)) * S * 3 / (100 * 100) / 1000
                            Str01 = Format(P * X, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kW," & MV.GatherTime
                            HashT.Add("正向有功总最大需量", Str01)
                            ' The occurrence time is rendered like the record time, two hex digits
                            ' per byte and seconds fixed at :00.
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(159)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(160)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(161)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(162)), 2) & " " & Microsoft.VisualBasic.Right("00" & Hex(Data(163)), 2) & ":" & Microsoft.VisualBasic.Right("00" & Hex(Data(164)), 2) & ":00"
                            DNArr.Add(Str01)
                            Str01 &= ",," & MV.GatherTime
                            HashT.Add("正向有功总最大需量发生时间", Str01)

                            X = BMData(P * Data(165), P * Data(166)) * S * 3 / (100 * 100) / 1000
                            Str01 = Format(P * X, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kW," & MV.GatherTime
                            HashT.Add("反向有功总最大需量", Str01)
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(167)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(168)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(169)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(170)), 2) & " " & Microsoft.VisualBasic.Right("00" & Hex(Data(171)), 2) & ":" & Microsoft.VisualBasic.Right("00" & Hex(Data(172)), 2) & ":00"
                            DNArr.Add(Str01)
                            Str01 &= ",," & MV.GatherTime
                            HashT.Add("反向有功总最大需量发生时间", Str01)

                            X = BMData(P * Data(173), P * Data(174)) * S * 3 / (100 * 100) / 1000
                            Str01 = Format(P * X, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvar," & MV.GatherTime
                            HashT.Add("正向无功总最大需量", Str01)
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(175)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(176)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(177)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(178)), 2) & " " & Microsoft.VisualBasic.Right("00" & Hex(Data(179)), 2) & ":" & Microsoft.VisualBasic.Right("00" & Hex(Data(180)), 2) & ":00"
                            DNArr.Add(Str01)
                            Str01 &= ",," & MV.GatherTime
                            HashT.Add("正向无功总最大需量发生时间", Str01)

                            X = BMData(P * Data(181), P * Data(182)) * S * 3 / (100 * 100) / 1000
                            Str01 = Format(P * X, "#0.00")
                            DNArr.Add(Str01)
                            Str01 &= ",kvar," & MV.GatherTime
                            HashT.Add("反向无功总最大需量", Str01)
                            Str01 = Microsoft.VisualBasic.Right("00" & Hex(Data(183)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(184)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(185)), 2) & "-" & Microsoft.VisualBasic.Right("00" & Hex(Data(186)), 2) & " " & Microsoft.VisualBasic.Right("00" & Hex(Data(187)), 2) & ":" & Microsoft.VisualBasic.Right("00" & Hex(Data(188)), 2) & ":00"
                            DNArr.Add(Str01)
                            Str01 &= ",," & MV.GatherTime
                            HashT.Add("反向无功总最大需量发生时间", Str01)

                            ' Bytes 189 to 204 close the record with total and per-phase active
                            ' power, then total and per-phase reactive power, scaled as in the
                            ' live sampling reply.
                            Str01 = Format(P * BM(Data(189), Data(190)) * 3 * S / (100 * 100) / 1000, "#0.000")

                            Str01 &= ",kW," & MV.GatherTime
                            HashT.Add("总有功功率", Str01)
                            Str01 = Format(P * BM(Data(191), Data(192)) * S / (100 * 100) / 1000, "#0.000")

                            Str01 &= ",kW," & MV.GatherTime
                            HashT.Add("A相有功功率", Str01)
                            Str01 = Format(P * BM(Data(193), Data(194)) * S / (100 * 100) / 1000, "#0.000")

                            Str01 &= ",kW," & MV.GatherTime
                            HashT.Add("B相有功功率", Str01)
                            Str01 = Format(P * BM(Data(195), Data(196)) * S / (100 * 100) / 1000, "#0.000")

                            Str01 &= ",kW," & MV.GatherTime
                            HashT.Add("C相有功功率", Str01)
                            Str01 = Format(P * BM(Data(197), Data(198)) * 3 * S / (100 * 100) / 1000, "#0.000")

                            Str01 &= ",kvar," & MV.GatherTime
                            HashT.Add("总无功功率", Str01)
                            Str01 = Format(P * BM(Data(199), Data(200)) * S / (100 * 100) / 1000, "#0.000")

                            Str01 &= ",kvar," & MV.GatherTime
                            HashT.Add("A相无功功率", Str01)
                            Str01 = Format(P * BM(Data(201), Data(202)) * S / (100 * 100) / 1000, "#0.000")

                            Str01 &= ",kvar," & MV.GatherTime
                            HashT.Add("B相无功功率", Str01)
                            Str01 = Format(P * BM(Data(203), Data(204)) * S / (100 * 100) / 1000, "#0.000")

                            Str01 &= ",kvar," & MV.GatherTime
                            HashT.Add("C相无功功率", Str01)
                        Catch ex As Exception

                        End Try
                End Select
                ' Every &H3 branch that finishes without an uncaught exception and does not return
                ' early reaches this point, so MV carries both collections, possibly empty. The
                ' 17-byte branch returns before it.
                MV.DNArr = DNArr
                MV.ValueHsh = HashT
                Return MV
            ElseIf Data(1) = &H10 Then
                ' Bytes &H02, &H30 give "0230", the device-type write. A code with no Case returns
                ' MV with nothing set here.
                Select Case Microsoft.VisualBasic.Right("0" & Hex(Data(2)), 2) & Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
                    Case "0001"
                        '写参数
                        MV.DataType = CommandType.SetPara
                    Case "0200"
                        '写时间
                        MV.DataType = CommandType.SetSJ
                    Case "0230"
                        '设置设备类型
                        MV.DataType = CommandType.SetdevType
                End Select
                ' Write acknowledgements return without DNArr or ValueHsh being assigned.
                Return MV
            ElseIf Data(1) = &H6C And Data(4) = &H10 Then
                ' Bytes 5 and 6 name the data item that was set: &H00, &HAA give "00AA", the
                ' forward active energy item.
                Select Case Microsoft.VisualBasic.Right("0" & Hex(Data(5)), 2) & Microsoft.VisualBasic.Right("0" & Hex(Data(6)), 2)
                    Case "00A0"
                        '设置“组合有功电能”数据项
                        MV.DataType = CommandType.SetSJEelcZHYG
                    Case "00AA"
                        '设置“正向有功电能”数据项
                        MV.DataType = CommandType.SetSJElecZXYG
                    Case "00B4"
                        '设置“反向有功电能”数据项
                        MV.DataType = CommandType.SetSJElecFXYG
                    Case "00BE"
                        '设置“组合无功1电能”数据项
                        MV.DataType = CommandType.SetSJElecZHWG1
                    Case "00C8"
                        '设置“组合无功2电能”数据项
                        MV.DataType = CommandType.SetSJElecZHWG2
                    Case "00D2"
                        '设置“四象限无功”数据项
                        MV.DataType = CommandType.SetSJElec4XX
                    Case "00DA"
                        '设置“正反向无功电能”数据项
                        MV.DataType = CommandType.SetSJElecWG
                    Case "00DE"
                        '设置“正反向有功电能”数据项
                        MV.DataType = CommandType.SetSJElecYG
                    Case "00EA"
                        '设置总加组数据
                        MV.DataType = CommandType.SetZHWG
                End Select
                ' As with &H10, only DataType is set, and an unmatched code returns MV otherwise
                ' untouched.
                Return MV
            Else
                ' Any other function byte returns Nothing, the same result as a rejected frame, so
                ' callers cannot tell the two apart from the return value.
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

#End Region

End Class
