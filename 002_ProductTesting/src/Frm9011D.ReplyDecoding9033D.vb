'9033D数据处理-------------------------------------------------------------------------------
Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes one reply frame from the module and routes it by the reply's command type. DealData
    ''' gets the raw bytes and the scaling values U0, I0, ubb and Ibb stored for the module at
    ''' LoopModNum, so LoopModNum must point at the queried module before this runs. Each branch
    ''' copies the decoded fields into the form's controls and writes a success message to TL2. A
    ''' Nothing result and any exception raised while filling controls both end as "通讯失败" on Lblinf.
    ''' </summary>
    Private Function DataDeal9033D(ByVal Data() As Byte)
        '声明模块对象
        Dim ConMod As New IXTETOR9033D
        Dim ModuleValuel As New IXTETOR9033D.ModuleValue
        Try
            '调用处理函数
            ModuleValuel = ConMod.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
            '判断是否通讯成功(不为空则通讯成功，为空则通讯失败)
            If ModuleValuel IsNot Nothing Then
                ' A search reply is handled in one of two ways, chosen by the radio buttons.
                ' RadioButton1 takes one device into the detail fields and ends the search.
                ' RadioButton2 appends one list row per reply, so several modules can be gathered
                ' in one pass.
                If ModuleValuel.DataType = IXTETOR9033D.CommandType.SingleSearch Then
                    IsFirstSelectTab = True '是否第一次点击搜索模块按钮，
                    If RadioButton1.Checked = True Then
                        ' The flags and the button states here end single-device search mode: the
                        ' start button is enabled again, the stop button is disabled, and both
                        ' mode radio buttons can be changed again.
                        IsStopSingleSearch = True
                        IsFindMod = True ' 判断搜索是否有模块，用于是否报无模块问题
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = ModuleValuel.Addr
                        TxtU0.Text = ModuleValuel.U0
                        TxtUbb.Text = ModuleValuel.Ubb
                        TxtI0.Text = ModuleValuel.I0
                        TxtIbb.Text = ModuleValuel.Ibb
                        LabelBBH.Text = ModuleValuel.BBH
                        ' The combo is cleared before the found address is added, so it holds
                        ' exactly that one address and index 0 is always valid for the selection
                        ' that follows.
                        CmbDtAddr.Items.Clear()
                        CmbDtAddr.Items.Add(ModuleValuel.Addr.ToString.Trim)
                        CmbDtAddr.SelectedIndex = 0
                        Me.Lblinf.Text = "设备搜索成功"
                        Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                        ' The baud rate is compared as text. Only the exact string "1200" gives
                        ' 1.2, and every other rate, such as "9600", gives 1.
                        If LocalData.P_BTL = "1200" Then
                            TxtPause.Text = 1.2
                        Else
                            TxtPause.Text = 1
                        End If

                    ElseIf RadioButton2.Checked = True Then
                        ' BeginUpdate/EndUpdate wrap the row insert so the list redraws once. The
                        ' first column is left blank, and the subitems follow a fixed order:
                        ' address, model name, U0, I0, Ubb, Ibb, BBH. This order must match the
                        ' ListView's columns. It differs from the U0/Ubb/I0/Ibb order used for the
                        ' text boxes above.
                        LVAddr.BeginUpdate()
                        Dim ss As New ListViewItem("")
                        Me.LVAddr.Items.Add(ss)
                        ss.SubItems.Add(ModuleValuel.Addr)
                        ss.SubItems.Add("IXTETOR9033D")
                        ss.SubItems.Add(ModuleValuel.U0)
                        ss.SubItems.Add(ModuleValuel.I0)
                        ss.SubItems.Add(ModuleValuel.Ubb)
                        ss.SubItems.Add(ModuleValuel.Ibb)
                        ss.SubItems.Add(ModuleValuel.BBH)
                        LVAddr.EndUpdate()
                    End If

                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadBasicPara1 Then

                    ' The two-element argument array holds the target list view and the decoded
                    ' hash table. Me.Invoke runs mChangeText with them on the form's thread and
                    ' waits until it finishes.
                    Dim mAy(1) As Object
                    mAy(0) = LVDCS
                    mAy(1) = ModuleValuel.ValueHsh
                    Me.Invoke(mChangeText, mAy)

                    ' The two UpdateReal calls differ only in their final Boolean. The login name
                    ' "CheckTest" selects True, and any other user selects False.
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValuel.ValueHsh, CmbCommModel.Text.Trim, True) '更新检定实时参数
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValuel.ValueHsh, CmbCommModel.Text.Trim, False) '更新产测实时参数
                    End If
                    Me.TL2.Text = "读参数成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadBasicPara2 Then
                    ' A ReadBasicPara2 reply is handled exactly like ReadBasicPara1. Both fill
                    ' LVDCS and store real-time values the same way.
                    Dim mAy(1) As Object
                    mAy(0) = LVDCS
                    mAy(1) = ModuleValuel.ValueHsh
                    Me.Invoke(mChangeText, mAy)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValuel.ValueHsh, CmbCommModel.Text.Trim, True) '更新检定实时参数
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValuel.ValueHsh, CmbCommModel.Text.Trim, False) '更新产测实时参数
                    End If
                    Me.TL2.Text = "读参数成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadElec Then
                    ' The four energy text boxes are looked up by name, TxtSetDND0 to TxtSetDND3,
                    ' inside Panel1. If one is missing, the lookup gives Nothing, setting its Text
                    ' throws, and the catch reports a communication failure.
                    For i As Int32 = 0 To 3
                        Dim Txte As TextBox = CType(Panel1.Controls("TxtSetDND" & i.ToString.Trim), TextBox)
                        Txte.Text = ModuleValuel.DNArr(i)
                    Next
                    Dim mAy(1) As Object
                    mAy(0) = LvDN
                    mAy(1) = ModuleValuel.ValueHsh
                    Me.Invoke(mChangeText, mAy)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValuel.ValueHsh, CmbCommModel.Text.Trim, True) '更新检定实时参数
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValuel.ValueHsh, CmbCommModel.Text.Trim, False) '更新产测实时参数
                    End If
                    Me.TL2.Text = "读电能成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadI Then
                    ' The current extreme values go to LvDlzz through the same Invoke path, and
                    ' they are not passed to UpdateReal.
                    Dim mAy(1) As Object
                    mAy(0) = LvDlzz
                    mAy(1) = ModuleValuel.ValueHsh
                    Me.Invoke(mChangeText, mAy)
                    Me.TL2.Text = "读取电流最值成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadModeBasicPara Then
                    ' The address is written both to the settings text box and to the address
                    ' combo's text, so later commands use the address the module reports.
                    TxtSetAddr.Text = ModuleValuel.Addr
                    CmbDtAddr.Text = ModuleValuel.Addr
                    ' Baud rate and parity come back as list indexes. An index beyond the combo's
                    ' item count throws and ends in the catch branch.
                    CmbSetBTL.SelectedIndex = ModuleValuel.BtlIndex
                    CmbSetVerfy.SelectedIndex = ModuleValuel.ParityIndex
                    TxtSetUbb.Text = ModuleValuel.Ubb
                    TxtSetIbb.Text = ModuleValuel.Ibb
                    TxtUpdateTime.Text = ModuleValuel.DataUpdateTime
                    TxtAuto.Text = ModuleValuel.AutoUploadTimer
                    TxtIAveCalTime.Text = ModuleValuel.SetCalNum
                    If ModuleValuel.Bjsxxsjclfs = True Then
                        Cbbjsxxsjclfs.Checked = True
                    Else
                        Cbbjsxxsjclfs.Checked = False
                    End If
                    If ModuleValuel.Jzyxbjzdsc = True Then
                        Cbjzyxbjzdsc.Checked = True
                    Else
                        Cbjzyxbjzdsc.Checked = False
                    End If
                    If ModuleValuel.Jzkglbwzdsc = True Then
                        Cbjzkglbwzdsc.Checked = True
                    Else
                        Cbjzkglbwzdsc.Checked = False
                    End If
                    ' Each phase has a Positive/Reverse radio pair. Both buttons of a pair are set
                    ' explicitly, so exactly one of them shows as checked after the read.
                    If ModuleValuel.Is_I_Positive_A = True Then
                        RdoAPositive.Checked = True
                        RdoAReverse.Checked = False
                    Else
                        RdoAPositive.Checked = False
                        RdoAReverse.Checked = True
                    End If
                    If ModuleValuel.Is_I_Positive_B = True Then
                        RdoBPositive.Checked = True
                        RdoBReverse.Checked = False
                    Else
                        RdoBPositive.Checked = False
                        RdoBReverse.Checked = True
                    End If
                    If ModuleValuel.Is_I_Positive_C = True Then
                        RdoCPositive.Checked = True
                        RdoCReverse.Checked = False
                    Else
                        RdoCPositive.Checked = False
                        RdoCReverse.Checked = True
                    End If
                    Me.TL2.Text = "读基本参数配置成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.SetModeBasicPara Then
                    Me.TL2.Text = "设置基本参数配置成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadYueXian Then
                    ' DealWarn9033D gets the whole decoded object for the over-limit display. The
                    ' status text is set only after it returns without throwing.
                    DealWarn9033D(ModuleValuel)
                    Me.TL2.Text = "读越限显示成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ClearWarnRecord Then
                    Me.TL2.Text = "清除报警记录成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadYaoXinIn Then
                    ' Two input channels, 0 and 1, map to pictures PINOn0/PINOff0 and
                    ' PINOn1/PINOff1 in GKGIN. A state below 1 shows the On picture. For example,
                    ' ArrSwitchState(0) = 0 makes PINOn0 visible and hides PINOff0.
                    For i As Int32 = 0 To 1
                        Dim GkgOn As PictureBox = CType(GKGIN.Controls("PINOn" & i.ToString.Trim), PictureBox)
                        Dim GkgOff As PictureBox = CType(GKGIN.Controls("PINOff" & i.ToString.Trim), PictureBox)
                        If ModuleValuel.ArrSwitchState(i) < 1 Then
                            GkgOff.Visible = False
                            GkgOn.Visible = True
                        ElseIf ModuleValuel.ArrSwitchState(i) > 0 Then
                            GkgOff.Visible = True
                            GkgOn.Visible = False
                        End If
                    Next
                    Me.TL2.Text = "读开关量成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadYaoXinOut Then
                    ' Relay outputs use the opposite mapping from the inputs above. A state below
                    ' 1 shows the Off picture, and a state above 0 shows the On picture.
                    For i As Int32 = 0 To 1
                        Dim GkgOn As PictureBox = CType(GKGOut.Controls("POutOn" & i.ToString.Trim), PictureBox)
                        Dim GkgOff As PictureBox = CType(GKGOut.Controls("POutOff" & i.ToString.Trim), PictureBox)
                        If ModuleValuel.ArrSwitchState(i) < 1 Then
                            GkgOff.Visible = True
                            GkgOn.Visible = False
                        ElseIf ModuleValuel.ArrSwitchState(i) > 0 Then
                            GkgOff.Visible = False
                            GkgOn.Visible = True
                        End If
                    Next
                    Me.TL2.Text = "读继电器输出状态成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.SetSwitchState Then
                    Me.TL2.Text = "设置继电器输出成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadAOOMode Then
                    ' The mode index arrives as a Double and is assigned straight to
                    ' CmbAOO.SelectedIndex. The branch then tests the combo's index, not tepM.
                    Dim tepM As Double = ModuleValuel.AOOModeIndex
                    CmbAOO.SelectedIndex = tepM
                    ' Mode 0 shows the remote-adjust panel PYT and calls SetYT. Every other mode
                    ' shows the Pdcs panel and the full-scale labels computed below.
                    If CmbAOO.SelectedIndex = 0 Then
                        Pdcs.Visible = False
                        PYT.Visible = True
                        TxtYTOutInit.Enabled = True
                        Label23.Visible = False
                        LblDCSMAX.Visible = False
                        LblDCSdw.Visible = False
                        SetYT()
                    Else
                        Pdcs.Visible = True
                        PYT.Visible = False
                        Label23.Visible = True
                        LblDCSMAX.Visible = True
                        LblDCSdw.Visible = True
                        ' The full-scale values are read at the index selected in CmbDtAddr, not
                        ' at LoopModNum. They therefore follow whichever address the user
                        ' currently has selected.
                        Dim m As Int32 = CmbDtAddr.SelectedIndex
                        Select Case tepM
                            Case 1, 2, 3
                                ' Voltage modes use rated voltage times its ratio. For example,
                                ' ModU0 = 100 and Modubb = 2 give DcsMaxV = 200, shown with unit
                                ' V.
                                LocalData.DcsMaxV = LocalData.ModU0(m) * LocalData.Modubb(m)
                                LblDWMAX.Text = "V"
                                LblDWMin.Text = "V"
                            Case 4, 5, 6
                                ' Current modes use rated current times its ratio. For example,
                                ' ModI0 = 5 and ModIbb = 10 give DcsMaxV = 50 A.
                                LocalData.DcsMaxV = LocalData.ModI0(m) * LocalData.ModIbb(m)
                                LblDWMAX.Text = "A"
                                LblDWMin.Text = "A"
                            Case 7, 15, 16, 17, 12, 27, 28, 29, 13, 30, 31, 32
                                ' Active power modes share one full-scale formula. Only the unit
                                ' label differs from the reactive and apparent groups below.
                                LocalData.DcsMaxV = (LocalData.ModU0(m) * LocalData.Modubb(m) * LocalData.ModI0(m) * LocalData.ModIbb(m)) / 1000
                                LblDWMAX.Text = "kW"
                                LblDWMin.Text = "kW"
                            Case 8, 18, 19, 20, 14, 33, 34, 35
                                LocalData.DcsMaxV = (LocalData.ModU0(m) * LocalData.Modubb(m) * LocalData.ModI0(m) * LocalData.ModIbb(m)) / 1000
                                LblDWMAX.Text = "kvar"
                                LblDWMin.Text = "kvar"
                            Case 9, 21, 22, 23
                                LocalData.DcsMaxV = (LocalData.ModU0(m) * LocalData.Modubb(m) * LocalData.ModI0(m) * LocalData.ModIbb(m)) / 1000
                                LblDWMAX.Text = "kVA"
                                LblDWMin.Text = "kVA"
                            Case 10, 24, 25, 26
                                ' Modes 10 and 24 to 26 use a fixed maximum of 1 and have no unit.
                                ' Mode 11 uses a fixed 100 with unit Hz. A mode index outside
                                ' every case leaves DcsMaxV and the unit labels at their previous
                                ' values.
                                LocalData.DcsMaxV = 1
                                LblDWMAX.Text = ""
                                LblDWMin.Text = ""
                            Case 11
                                LocalData.DcsMaxV = 100
                                LblDWMAX.Text = "Hz"
                                LblDWMin.Text = "Hz"
                        End Select
                        ' This must run after the Select. LblDCSdw copies its unit from LblDWMAX,
                        ' which the Select has just set.
                        LblDCSMAX.Text = LocalData.DcsMaxV.ToString.Trim
                        LblDCSdw.Text = LblDWMAX.Text
                    End If
                    Me.TL2.Text = "读取AOO模式输出成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.SetAOOMode Then
                    Me.TL2.Text = "设置AOO模式输出成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.HdYaoTiaoInitValue Then
                    ' The initial value and the output value of the remote adjustment are read by
                    ' separate commands, and each fills only its own text box.
                    TxtYTOutInit.Text = ModuleValuel.YaoTiaoInitValue
                    Me.TL2.Text = "读取遥调初始值成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.HdYaoTiaoValue Then
                    TxtYTOut.Text = ModuleValuel.YaoTiaoValue
                    Me.TL2.Text = "读取遥调输出值成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.YaoTiaoInitValue Then
                    Me.TL2.Text = "设置遥调初始值成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.YaoTiaoValue Then
                    Me.TL2.Text = "设置遥调值成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadAOOSetValue Then
                    ' AMax and AMin fill the upper and lower bounds of the analog output setting.
                    TxtAMAX.Text = ModuleValuel.AMax
                    TxtAMIN.Text = ModuleValuel.AMin
                    Me.TL2.Text = "读遥调设定值成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.SetAOOValue Then
                    Me.TL2.Text = "设置遥调设定值成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadSwitchState0 Or ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadSwitchState1 Then
                    ' Both switch-state read commands share this branch. They fill the same
                    ' auto-control, remote-control and delay fields.
                    ChkDP.Checked = ModuleValuel.DpType  '单片自动控制
                    ChkYX.Checked = ModuleValuel.Yxkzsn  '遥控控制
                    ' The loop runs over indexes 0 to 10, so CBWarn must hold at least 11 items.
                    ' Item i is checked when IsAllowParaSwitch(i) is True.
                    For i As Int32 = 0 To 10
                        CBWarn.SetItemChecked(i, ModuleValuel.IsAllowParaSwitch(i))
                    Next
                    TxtCFYS.Text = ModuleValuel.CfTimer  '触发延时
                    TxtFWYS.Text = ModuleValuel.FwTimer  ' 返回延时
                    ' The text is compared with the number 0 through VB's implicit conversion. A
                    ' return delay of "0" clears ChkFW, and any other numeric value sets it.
                    ' Non-numeric text throws, and the catch reports a communication failure.
                    If TxtFWYS.Text = 0 Then
                        ChkFW.Checked = False
                    Else
                        ChkFW.Checked = True
                    End If
                    TxtMC.Text = ModuleValuel.McTimer  '脉冲时

                    Me.TL2.Text = "读开关量输出控制标志成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.SetSwitchState0 Or ModuleValuel.DataType = IXTETOR9033D.CommandType.SetSwitchState1 Then
                    Me.TL2.Text = "设置开关量输出控制标志成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadSwitchLimit Then
                    ' Eleven limit pairs are filled by name inside GroupBox6. For example, i = 3
                    ' writes the upper limit to TxtWarnS13 and the lower limit to TxtWarnX13.
                    For i As Int32 = 0 To 10
                        Dim txtV1 As TextBox = CType(GroupBox6.Controls("TxtWarnS1" & i.ToString.Trim), TextBox)
                        txtV1.Text = ModuleValuel.SwitchParaWarnUpperLimit(i)
                        Dim txtx1 As TextBox = CType(GroupBox6.Controls("TxtWarnX1" & i.ToString.Trim), TextBox)
                        txtx1.Text = ModuleValuel.SwitchParaWarnLowerLimit(i)
                    Next
                    Me.TL2.Text = "读报警上下限成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.SetSwitchUpperLimit Then
                    Me.TL2.Text = "设置报警上限成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.SetSwitchLowerLimit Then
                    Me.TL2.Text = "设置报警下限成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ClearElec Then
                    Me.TL2.Text = "电量清零成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ReadI Then
                    Dim mAy(1) As Object
                    mAy(0) = LvDlzz
                    mAy(1) = ModuleValuel.ValueHsh
                    Me.Invoke(mChangeText, mAy)
                    Me.TL2.Text = "电流最值读取成功"
                ElseIf ModuleValuel.DataType = IXTETOR9033D.CommandType.ClearI Then
                    Me.TL2.Text = "电流最值清除成功"
                End If
            Else
                ' A Nothing result from DealData means the frame could not be decoded, so the
                ' failure shows on Lblinf, and TL2 keeps its previous text.
                Me.Lblinf.Text = "通讯失败"
            End If

        Catch ex As Exception
            ' Any exception raised in the branches above, such as a missing control or an
            ' out-of-range index, is shown as the same communication failure. The exception's
            ' details are not displayed.
            Me.Lblinf.Text = "通讯失败"
        End Try

    End Function


End Class
