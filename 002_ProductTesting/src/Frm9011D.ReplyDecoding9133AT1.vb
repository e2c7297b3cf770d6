' Decodes one reply frame from an IXTETOR9133A-T1 module and applies the result to the form,
' choosing a branch by the command type that the decoded reply carries. A decoder is built and
' given the raw bytes plus the U0, I0, ubb and Ibb entries that LocalData holds for the module at
' LoopModNum. Each branch then does one of three things: it fills text boxes, radio buttons, check
' boxes or switch pictures directly; it hands a list view and a value table to Me.Invoke through
' mChangeText, mAddWarnYX or mAddWarnJDQ; or it only sets a success message in TL2. The
' electrical-parameter and energy reads also pass the values to LocalData.UpdateReal9133, and a
' reply the decoder cannot turn into a result is reported as a communication failure.
Imports IrisSkin4

Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    Public Function DataDeal9133AT1(ByVal Data() As Byte)
        ' Any exception, such as a missing control, a bad index or an out-of-range SelectedIndex,
        ' is caught and its message is shown in Lblinf. Controls updated before the failing line
        ' keep their new values, and the rest keep their old ones.
        Try
            Dim mModReadData1 As New IXTETOR9133AT1
            Dim mModReadData As New IXTETOR9133AT1.ModuleValue

            ' LoopModNum picks the entries of the four LocalData arrays that go to the decoder, so
            ' it must be a valid index into each of them. An index out of range throws here and is
            ' reported in Lblinf before any control changes. The object created just above is
            ' replaced by the value DealData returns.
            mModReadData = mModReadData1.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))

            ' A Nothing result skips every branch and shows only the communication-failure text in
            ' Lblinf, so TL2 keeps its previous message.
            If mModReadData IsNot Nothing Then
                If mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SingleSearch Then
                    ' IsFirstSelectTab is set for every search reply, whichever radio button is
                    ' checked and even when neither is.
                    IsFirstSelectTab = True
                    ' RadioButton1 marks a single-device search. The first reply ends the search,
                    ' restores the search buttons and fills the device fields; RadioButton2 leaves
                    ' the search running and collects replies instead.
                    If RadioButton1.Checked Then
                        IsStopSingleSearch = True
                        IsFindMod = True
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = mModReadData.Addr
                        LabelModeName.Text = "IXTETOR9133A-T1"
                        TxtU0.Text = mModReadData.U0
                        TxtI0.Text = mModReadData.I0
                        LabelBBH.Text = mModReadData.BBH
                        ' The address list is cleared down to this one address and index 0 is
                        ' selected. Later code that takes CmbDtAddr.SelectedIndex as the module
                        ' index will therefore use 0.
                        CmbDtAddr.Items.Clear()
                        CmbDtAddr.Items.Add(mModReadData.Addr.ToString.Trim)
                        CmbDtAddr.SelectedIndex = 0
                        Lblinf.Text = "设备搜索成功"
                        ' The status line is built from the port name, LocalData.P_BTL and the
                        ' port settings string, e.g. port, then 9600, then the settings text.
                        TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                        ' The baud rate is compared as text, so only a P_BTL that converts to
                        ' exactly "1200" gives a pause of 1.2. Every other rate gives 1.
                        If CStr(LocalData.P_BTL) = "1200" Then
                            TxtPause.Text = 1.2
                        Else
                            TxtPause.Text = 1
                        End If
                    ElseIf RadioButton2.Checked Then
                        ' Each reply in the multi-device search adds one row. The first column
                        ' stays empty, and the sub-items follow in this order: address, model, U0,
                        ' I0, Ubb, Ibb, BBH.
                        LVAddr.BeginUpdate()
                        Dim lstM As New ListViewItem("")

                        LVAddr.Items.Add(lstM)
                        lstM.SubItems.Add(mModReadData.Addr)
                        lstM.SubItems.Add("IXTETOR9133A-T1")
                        lstM.SubItems.Add(mModReadData.U0)
                        lstM.SubItems.Add(mModReadData.I0)
                        lstM.SubItems.Add(mModReadData.Ubb)
                        lstM.SubItems.Add(mModReadData.Ibb)
                        lstM.SubItems.Add(mModReadData.BBH)
                        LVAddr.EndUpdate()
                    End If
                    TL2.Text = "单台搜索成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadPara Then
                    ' The two-element array must match the parameters mChangeText takes: the
                    ' target list view first, then the decoded value table.
                    Dim args(1) As Object
                    args(0) = LVDCS
                    args(1) = mModReadData.ValueHsh
                    Me.Invoke(mChangeText, args)
                    ' The two calls differ only in the fifth argument, which is True just for the
                    ' user name "CheckTest" after trimming.
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal9133(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModReadData.ValueHsh, CmbCommModel.Text.Trim, True, CbParaColType.Text.Trim, CbXw.Text.Trim)
                    Else
                        LocalData.UpdateReal9133(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModReadData.ValueHsh, CmbCommModel.Text.Trim, False, CbParaColType.Text.Trim, CbXw.Text.Trim)
                    End If
                    TL2.Text = "读取电参数成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadElec Then
                    ' DNArr entries 0 to 3 go to TxtSetDND0 through TxtSetDND3 inside Panel1. A
                    ' missing text box makes CType return Nothing, and setting its Text throws
                    ' into the Catch. FormatNumber keeps four decimals, so 12.5 becomes "12.5000".
                    For i As Integer = 0 To 3
                        Dim TxtTemp As TextBox = CType(Panel1.Controls("TxtSetDND" & i.ToString.Trim), TextBox)
                        TxtTemp.Text = FormatNumber(mModReadData.DNArr(i), 4)
                    Next

                    Dim args(1) As Object
                    args(0) = LvDN
                    args(1) = mModReadData.ValueHsh
                    Me.Invoke(mChangeText, args)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal9133(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModReadData.ValueHsh, CmbCommModel.Text.Trim, True, CbParaColType.Text.Trim, CbXw.Text.Trim)
                    Else
                        LocalData.UpdateReal9133(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModReadData.ValueHsh, CmbCommModel.Text.Trim, False, CbParaColType.Text.Trim, CbXw.Text.Trim)
                    End If
                    TL2.Text = "读取电能成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadXB Then
                    Dim args(1) As Object
                    args(0) = LvDlzz
                    args(1) = mModReadData.ValueHsh
                    Me.Invoke(mChangeText, args)
                    TL2.Text = "读取谐波成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadXWJ Then
                    Dim args(1) As Object
                    args(0) = LvXwj
                    args(1) = mModReadData.ValueHsh
                    Me.Invoke(mChangeText, args)
                    TL2.Text = "读取相位角成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadYxAlarm Then
                    ' For alarm and relay-state reads, the whole decoded object is passed as the
                    ' single argument, not just its value table.
                    Dim args(0) As Object
                    args(0) = mModReadData
                    Me.Invoke(mAddWarnYX, args)
                    TL2.Text = "读取越限报警成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadJdqZt Then
                    Dim args(0) As Object
                    args(0) = mModReadData
                    Me.Invoke(mAddWarnJDQ, args)
                    TL2.Text = "读取继电器状态成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadBB Then
                    ' The ratios read from the device are only shown here. The LocalData ratio
                    ' arrays handed to the decoder are not changed.
                    TxtUbb.Text = mModReadData.Ubb
                    TxtIbb.Text = mModReadData.Ibb
                    TL2.Text = "读取变比成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadYaoXinOut Or mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadYaoXinIn Then
                    ' Two channels, k = 0 and 1, are shown. ArrSwitchState needs at least two
                    ' entries or the read throws.
                    For k As Integer = 0 To 1
                        If mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadYaoXinIn Then
                            Dim PinOff As PictureBox = CType(GKGIN.Controls("PINOff" & k.ToString.Trim), PictureBox)
                            Dim PinOn As PictureBox = CType(GKGIN.Controls("PINOn" & k.ToString.Trim), PictureBox)
                            ' For inputs, a state below 1 shows the PINOn picture and a state
                            ' above 0 shows PINOff. Outputs below use the opposite pairing: a
                            ' state of 0 shows POutOff.
                            If mModReadData.ArrSwitchState(k) < 1 Then
                                PinOff.Visible = False
                                PinOn.Visible = True
                            ElseIf mModReadData.ArrSwitchState(k) > 0 Then
                                PinOff.Visible = True
                                PinOn.Visible = False
                            End If
                        Else
                            Dim POutOff As PictureBox = CType(GKGOut.Controls("POutOff" & k.ToString.Trim), PictureBox)
                            Dim POutOn As PictureBox = CType(GKGOut.Controls("POutOn" & k.ToString.Trim), PictureBox)
                            If mModReadData.ArrSwitchState(k) < 1 Then
                                POutOff.Visible = True
                                POutOn.Visible = False
                            ElseIf mModReadData.ArrSwitchState(k) > 0 Then
                                POutOff.Visible = False
                                POutOn.Visible = True
                            End If
                        End If
                    Next
                    TL2.Text = "读取开关量成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetYaoXin Then
                    TL2.Text = "设置开关量状态成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadModeBasicPara Then
                    TxtSetAddr.Text = mModReadData.Addr
                    CmbDtAddr.Text = mModReadData.Addr
                    ' The baud and parity indices go straight into SelectedIndex. A value outside
                    ' the combo's item range throws, so the fields after this line keep their old
                    ' values.
                    CmbSetBTL.SelectedIndex = mModReadData.BtlIndex
                    CmbSetVerfy.SelectedIndex = mModReadData.ParityIndex
                    TxtSetUbb.Text = mModReadData.Ubb
                    TxtSetIbb.Text = mModReadData.Ibb
                    TxtUpdateTime.Text = mModReadData.DataUpdateTime
                    TxtDemandMeterTime.Text = mModReadData.DemandMeterTimer
                    ' Only 0 and 1 are mapped. Any other SysConType leaves both wiring radio
                    ' buttons as they were.
                    If mModReadData.SysConType = 0 Then
                        Rdo3X4X.Checked = True
                    ElseIf mModReadData.SysConType = 1 Then
                        Rdo3X3X.Checked = True
                    End If
                    ' Both buttons are set explicitly for 0 and 1; other values change neither.
                    If mModReadData.Yxkz = 0 Then
                        RdoInstant.Checked = True
                        RdoAverage.Checked = False
                    ElseIf mModReadData.Yxkz = 1 Then
                        RdoInstant.Checked = False
                        RdoAverage.Checked = True
                    End If
                    ' Each energy pulse output maps values 0 to 3 to four radio buttons. A value
                    ' outside 0 to 3 leaves that output's radio buttons unchanged.
                    If mModReadData.Dnmcsckzw0 = 0 Then
                        Rdo0Zxyg.Checked = True
                    ElseIf mModReadData.Dnmcsckzw0 = 1 Then
                        Rdo0Fxyg.Checked = True
                    ElseIf mModReadData.Dnmcsckzw0 = 2 Then
                        Rdo0Zxwg.Checked = True
                    ElseIf mModReadData.Dnmcsckzw0 = 3 Then
                        Rdo0Fxwg.Checked = True
                    End If
                    If mModReadData.Dnmcsckzw1 = 0 Then
                        Rdo1Zxyg.Checked = True
                    ElseIf mModReadData.Dnmcsckzw1 = 1 Then
                        Rdo1Fxyg.Checked = True
                    ElseIf mModReadData.Dnmcsckzw1 = 2 Then
                        Rdo1Zxwg.Checked = True
                    ElseIf mModReadData.Dnmcsckzw1 = 3 Then
                        Rdo1Fxwg.Checked = True
                    End If
                    TL2.Text = "读取设备基本参数成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadJDQ1 Or mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadJDQ2 Then
                    ' Relay 1 and relay 2 replies fill the same controls, so the form shows
                    ' whichever relay replied last.
                    ChkDP.Checked = mModReadData.DpType
                    ChkYX.Checked = mModReadData.Yxkzsn
                    ChkFW.Checked = mModReadData.SwitchAutoReset
                    ChkFX.Checked = mModReadData.Kglsczcms
                    ' Twenty-six entries, 0 to 25, are copied into CBWarn. The list must hold at
                    ' least 26 items and IsAllowParaSwitch at least 26 values.
                    For j As Integer = 0 To 25
                        CBWarn.SetItemChecked(j, mModReadData.IsAllowParaSwitch(j))
                    Next
                    TxtCFYS.Text = mModReadData.TriggerDelay
                    TxtFWYS.Text = mModReadData.ResetDelay
                    TxtMC.Text = mModReadData.MCTimer
                    TL2.Text = "读取继电器输出控制及延时值成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadJDQWarnSx Then
                    ' Text box names are built by appending the index to "TxtWarnS4". Index 3
                    ' gives "TxtWarnS43" and index 12 gives "TxtWarnS412", for 25 boxes in
                    ' GroupBox8.
                    For i As Integer = 0 To 24
                        Dim TxtTemp As TextBox = CType(GroupBox8.Controls("TxtWarnS4" & i.ToString.Trim), TextBox)
                        TxtTemp.Text = mModReadData.SwitchParaWarnUpperLimit(i)
                    Next
                    TL2.Text = "读取继电器报警上限成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadJDQWarnXx Then
                    For i As Integer = 0 To 24
                        Dim TxtTemp As TextBox = CType(GroupBox8.Controls("TxtWarnX4" & i.ToString.Trim), TextBox)
                        TxtTemp.Text = mModReadData.SwitchParaWarnLowerLimit(i)
                    Next
                    TL2.Text = "读取继电器报警下限成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadAOOMode Then
                    '无效 PYT正压遥 Pdcs电流AOO
                    Dim mAOOMODEIndex As Integer = mModReadData.AOOModeIndex
                    ' Indices above 40 change no control and only set the status text.
                    If mAOOMODEIndex <= 40 Then
                        CmbAOO.SelectedIndex = mAOOMODEIndex
                        ' Index 0 shows the PYT panel and hides the Pdcs panel with its full-scale
                        ' labels. DcsMaxV, TxtAMAX and TxtAMIN are left unchanged.
                        If mAOOMODEIndex < 1 Then
                            Pdcs.Visible = False
                            PYT.Visible = True
                            Label23.Visible = False
                            LblDCSMAX.Visible = False
                            LblDCSdw.Visible = False
                        Else
                            Pdcs.Visible = True
                            PYT.Visible = False
                            Label23.Visible = True
                            LblDCSMAX.Visible = True
                            LblDCSdw.Visible = True
                            ' The module index comes from the selected address, not from
                            ' LoopModNum. If nothing is selected the index is -1, the array read
                            ' throws, and the error is shown in Lblinf.
                            Dim ModNum = CmbDtAddr.SelectedIndex
                            ' The cases cover every index from 1 to 40, so DcsMaxV is always
                            ' reassigned in this branch. For indices 2 to 7 with U0 100 and ubb
                            ' 10, the result is 1000 V. For power indices with U0 100, ubb 1, I0 5
                            ' and Ibb 1, the result is 100*1*5*1/1000 = 0.5.
                            Select Case mModReadData.AOOModeIndex
                                Case 1 'UA1  -UC2
                                    LocalData.DcsMaxV = 100
                                    LblDWMAX.Text = "%"
                                    LblDWMin.Text = "%"
                                Case 2, 3, 4, 5, 6, 7 'UN1  -UN6'
                                    LocalData.DcsMaxV = LocalData.ModU0(ModNum) * LocalData.Modubb(ModNum)
                                    LblDWMAX.Text = "V"
                                    LblDWMin.Text = "V"
                                Case 8, 9, 10, 11
                                    LocalData.DcsMaxV = LocalData.ModI0(ModNum) * LocalData.ModIbb(ModNum)
                                    LblDWMAX.Text = "A"
                                    LblDWMin.Text = "A"
                                Case 12, 17, 18, 19 'P1   Pt
                                    ' Active, reactive and apparent power share the same
                                    ' full-scale formula; only the unit label differs.
                                    LocalData.DcsMaxV = LocalData.ModU0(ModNum) * LocalData.Modubb(ModNum) * LocalData.ModI0(ModNum) * LocalData.ModIbb(ModNum) / 1000
                                    LblDWMAX.Text = "kW"
                                    LblDWMin.Text = "kW"
                                Case 14, 23, 24, 25 'S1   St
                                    LocalData.DcsMaxV = LocalData.ModU0(ModNum) * LocalData.Modubb(ModNum) * LocalData.ModI0(ModNum) * LocalData.ModIbb(ModNum) / 1000
                                    LblDWMAX.Text = "kVA"
                                    LblDWMin.Text = "kVA"
                                Case 13, 20, 21, 22 'Q1   Qt
                                    LocalData.DcsMaxV = LocalData.ModU0(ModNum) * LocalData.Modubb(ModNum) * LocalData.ModI0(ModNum) * LocalData.ModIbb(ModNum) / 1000
                                    LblDWMAX.Text = "kvar"
                                    LblDWMin.Text = "kvar"
                                Case 15, 26, 27, 28 'LAMDA1  LAMDAt  COSφ1   COSφt
                                    LocalData.DcsMaxV = 1
                                    LblDWMAX.Text = ""
                                    LblDWMin.Text = ""
                                Case 16 'f
                                    LocalData.DcsMaxV = 100
                                    LblDWMAX.Text = "Hz"
                                    LblDWMin.Text = "Hz"
                                Case 29 To 40
                                    LocalData.DcsMaxV = 10000
                                    LblDWMAX.Text = "%"
                                    LblDWMin.Text = "%"
                            End Select
                            ' The default range runs from 0 up to the full-scale value just
                            ' chosen. The same value and its unit also appear in LblDCSMAX and
                            ' LblDCSdw.
                            TxtAMAX.Text = 1 * LocalData.DcsMaxV
                            TxtAMIN.Text = 0 * LocalData.DcsMaxV
                            LblDCSMAX.Text = LocalData.DcsMaxV.ToString.Trim
                            LblDCSdw.Text = LblDWMAX.Text
                        End If
                    End If
                    TL2.Text = "读取AOO模式成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadYaoTiaoValue Then
                    TxtYTOut.Text = mModReadData.YaoTiaoValue
                    TxtYTOutInit.Text = mModReadData.YaoTiaoInitValue
                    TL2.Text = "读取遥调输出值成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ReadAOCSV Then
                    ' TL2 is assigned twice, and only the second message stays on screen.
                    TxtAMAX.Text = mModReadData.AMax
                    TxtAMIN.Text = mModReadData.AMin
                    TL2.Text = "读遥调设定值成功"
                    TL2.Text = "读取对应参数实际值成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetModeBasicPara Then
                    ' SetParaDeal runs only once the device has acknowledged the basic-parameter
                    ' write, and it runs before the status text is set.
                    SetParaDeal()
                    TL2.Text = "设置设备基本参数成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ClearElec Then
                    ' The remaining set and clear acknowledgements change no control and only
                    ' report success in TL2.
                    TL2.Text = "设置或清除电能成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetJDQ1 Then
                    TL2.Text = "设置继电器1输出控制及延时值成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetJDQ2 Then
                    TL2.Text = "设置继电器2输出控制及延时值成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetJDQWarnSx Then
                    TL2.Text = "设置继电器报警上限成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetJDQWarnXx Then
                    TL2.Text = "设置继电器报警下限 成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetAOOMode Then
                    TL2.Text = "设置AOO模式成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetYaoTiaoInitValue Then
                    TL2.Text = "设置遥调输出初始值成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetYaoTiaoValue Then
                    TL2.Text = "设置遥调输出值成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.SetAOCSV Then
                    TL2.Text = "设置对应参数实际值成功"
                ElseIf mModReadData.DataType = IXTETOR9133AT1.CommandTYpe.ClearDemand Then
                    TL2.Text = "清除需量成功"
                End If
            Else
                Lblinf.Text = "通讯失败"
            End If
        Catch ex As Exception
            Lblinf.Text = "数据处理失败：" & ex.Message
        End Try
    End Function

End Class
