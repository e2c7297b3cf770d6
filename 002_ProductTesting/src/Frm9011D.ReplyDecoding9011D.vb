' Decodes a reply frame from an IXTETOR9011D module and shows the result on the form.
' DataDeal9011D hands the raw bytes, together with the ratings stored for the module at index
' LoopModNum, to IXTETOR9011D.DealData. It then branches on the decoded command type to fill the
' matching controls. A Nothing result is reported as a communication failure. Several branches
' find controls by building their names from a prefix and an index, so those controls must exist
' under exactly those names.
Imports System.Windows.Forms

Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    Private Function DataDeal9011D(ByVal Data() As Byte)
        Dim Tmp_Value As Double = 1
        Dim mIXTETOR9011D As New IXTETOR9011D
        Dim mModuleValue As New IXTETOR9011D.ModuleValue
        ' DealData works out the reply type itself. The ratings it receives come from the arrays
        ' at LoopModNum, so LoopModNum must point to the module that sent Data. A Nothing result
        ' falls through to the final Else and shows the communication failure message.
        mModuleValue = mIXTETOR9011D.DealData(Data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum))
        If mModuleValue IsNot Nothing Then
            ' Most reply types end by writing a success message to TL2; the search reply and the
            ' real-time reading do not.
            If mModuleValue.DataType = IXTETOR9011D.CommandType.SingleSearch Then
                '单机调试搜索表
                IsFirstSelectTab = True
                ' Mode 1 is a single-device search: a reply ends the search, re-enables the start
                ' button and both radio buttons, and loads the device's address and ratings into
                ' the text boxes.
                If RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    Me.RadioButton1.Enabled = True
                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = mModuleValue.Addr
                    Me.TxtU0.Text = mModuleValue.U0
                    Me.TxtUbb.Text = mModuleValue.Ubb
                    Me.TxtI0.Text = mModuleValue.I0
                    Me.TxtIbb.Text = mModuleValue.Ibb
                    Me.CmbDtAddr.Items.Clear()
                    ' The address list is rebuilt from ModAddr and its first entry selected.
                    ' ModAddr must hold at least one entry, or setting SelectedIndex to 0 on the
                    ' empty combo throws.
                    For i = 0 To UBound(ModAddr)
                        Me.CmbDtAddr.Items.Add(ModAddr(i))
                    Next
                    Me.CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & PortName.Trim & "打开，" & P_BTL & "," & ComSettings.Trim
                    ' The pause is set longer at 1200 baud (1.2) than at any other rate (1.0).
                    If P_BTL = "1200" Then
                        Me.TxtPause.Text = 1.2
                    Else
                        Me.TxtPause.Text = 1.0
                    End If
                ElseIf RadioButton2.Checked Then
                    ' BeginUpdate and EndUpdate suspend redrawing of the list while the row is
                    ' built.
                    LVAddr.BeginUpdate()
                    Dim lvi As ListViewItem
                    ' The first column is left blank. The sub items must follow the LVAddr column
                    ' order: address, model, U0, I0, Ubb, Ibb.
                    lvi = New ListViewItem("")
                    LVAddr.Items.Add(lvi)
                    lvi.SubItems.Add(mModuleValue.Addr)

                    lvi.SubItems.Add("IXTETOR9011D")
                    lvi.SubItems.Add(mModuleValue.U0)       '额定电压
                    lvi.SubItems.Add(mModuleValue.I0)       '额定电流
                    lvi.SubItems.Add(mModuleValue.Ubb)      '额定电压
                    lvi.SubItems.Add(mModuleValue.Ibb)      '额定电流
                    LVAddr.EndUpdate()
                End If

            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadBasicPara Then               '读组态参数
                ' The value table is written to LVDCS through Me.Invoke and the mChangeText
                ' delegate, which runs the update on the thread that owns the form.
                Me.Invoke(mChangeText, LVDCS, mModuleValue.ValueHsh)
                ' UpdateReal gets True only when the user name is exactly CheckTest after
                ' trimming; every other user gets False.
                If UserName.Trim = "CheckTest" Then
                    UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, mModuleValue.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, mModuleValue.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读参数成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadElec Then               '读实时量

                ' The boxes TxtSetDND0 to TxtSetDND3 in Panel1 take DNArr(0) to DNArr(3). A
                ' missing box would leave Tx as Nothing and the assignment would throw.
                For i = 0 To 3
                    Dim Tx As TextBox = Panel1.Controls.Item("TxtSetDND" & i.ToString.Trim)
                    Tx.Text = mModuleValue.DNArr(i)
                Next
                Me.Invoke(mChangeText, LvDN, mModuleValue.ValueHsh)
                If UserName.Trim = "CheckTest" Then
                    UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, mModuleValue.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, mModuleValue.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadModeBasicPara Then          '读工作模式下的

                Me.TxtSetAddr.Text = mModuleValue.Addr
                Me.CmbDtAddr.Text = mModuleValue.Addr
                ' BtlIndex and ParityIndex are used directly as list positions, so they must fall
                ' within the items of CmbSetBTL and CmbSetVerfy.
                Me.CmbSetBTL.SelectedIndex = mModuleValue.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = mModuleValue.ParityIndex
                Me.TxtSetUbb.Text = mModuleValue.Ubb
                Me.TxtSetIbb.Text = mModuleValue.Ibb
                Me.TxtUpdateTime.Text = mModuleValue.DataUpdateTime
                TL2.Text = "读基本参数配置成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.SetModeBasicPara Then
                ' This and the other set replies below only confirm the write in TL2; no control
                ' is refreshed from the reply.
                TL2.Text = "设置基本参数配置成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadYueXian Then
                ' The decoded value goes to DealWarn9011D for display before the status is set.
                DealWarn9011D(mModuleValue)
                TL2.Text = "读越限显示成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ClearWarn Then
                TL2.Text = "清除报警记录成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadYaoXinIN Then
                ' Two inputs use PINOff0/PINOn0 and PINOff1/PINOn1 in GKGIN. A state of 0 shows
                ' the off picture and 1 shows the on picture.
                For i = 0 To 1
                    Dim T3 As PictureBox = GKGIN.Controls.Item("PINOff" & i.ToString.Trim())
                    Dim T4 As PictureBox = GKGIN.Controls.Item("PINOn" & i.ToString.Trim())
                    If mModuleValue.ArrSwitchState(i) < 1 Then
                        T3.Visible = True
                        T4.Visible = False
                    ElseIf mModuleValue.ArrSwitchState(i) > 0 Then
                        T3.Visible = False
                        T4.Visible = True
                    End If
                Next
                TL2.Text = "读开关量输入成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadYaoXinout Then
                ' The two outputs follow the same rule, using the POutOff and POutOn pictures in
                ' GKGOut.
                For i = 0 To 1
                    Dim T3 As PictureBox = GKGOut.Controls.Item("POutOff" & i.ToString.Trim())
                    Dim T4 As PictureBox = GKGOut.Controls.Item("POutOn" & i.ToString.Trim())
                    If mModuleValue.ArrSwitchState(i) < 1 Then
                        T3.Visible = True
                        T4.Visible = False
                    ElseIf mModuleValue.ArrSwitchState(i) > 0 Then
                        T3.Visible = False
                        T4.Visible = True
                    End If
                Next
                TL2.Text = "读开关量输出成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.SetSwitchState Then
                TL2.Text = "设置继电器输出成功"

            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadAOOMode Then
                ' The mode index becomes the CmbAOO position, and the combo's SelectedIndex then
                ' picks the panel. Position 0 shows PYT and calls SetYT. Any other mode shows the
                ' DCS panel with its full-scale value and unit.
                Dim TmpValue As Double = mModuleValue.AOOModeIndex
                CmbAOO.SelectedIndex = TmpValue
                If Me.CmbAOO.SelectedIndex = 0 Then
                    Pdcs.Visible = False
                    PYT.Visible = True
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
                    ' The full-scale value uses the ratings of the address chosen in CmbDtAddr,
                    ' not LoopModNum. An address must be selected, or the arrays are indexed at
                    ' -1.
                    Dim tInt As Integer = CmbDtAddr.SelectedIndex
                    Select Case TmpValue
                        ' Voltage mode multiplies U0 by Ubb; for example, 100 times 10 gives 1000
                        ' V. Current mode multiplies I0 by Ibb in the same way.
                        Case 1
                            DcsMaxV = ModU0(tInt) * Modubb(tInt)
                            LblDWMAX.Text = "V"
                            LblDWMin.Text = "V"
                        Case 2
                            DcsMaxV = ModI0(tInt) * ModIbb(tInt)
                            LblDWMAX.Text = "A"
                            LblDWMin.Text = "A"
                        Case 3, 4, 5, 8, 9, 10  '三相有功
                            ' Power modes multiply all four ratings. For example, U0 100, Ubb 10,
                            ' I0 5 and Ibb 20 give 100000. Modes 3, 8 and 9 (active) show kW, modes
                            ' 4 and 10 (reactive) show kvar, and mode 5 shows kVA.
                            DcsMaxV = ModU0(tInt) * Modubb(tInt) * ModI0(tInt) * ModIbb(tInt)
                            If TmpValue = 3 Or TmpValue = 8 Or TmpValue = 9 Then
                                LblDWMAX.Text = "kW"
                                LblDWMin.Text = "kW"
                            ElseIf TmpValue = 4 Or TmpValue = 10 Then
                                LblDWMAX.Text = "kvar"
                                LblDWMin.Text = "kvar"
                            ElseIf TmpValue = 5 Then
                                LblDWMAX.Text = "kVA"
                                LblDWMin.Text = "kVA"
                            End If
                        Case 3, 5, 8, 9
                            LblDWMAX.Text = "kW"
                            LblDWMin.Text = "kW"
                        Case 4, 10
                            LblDWMAX.Text = "kvar"
                            LblDWMin.Text = "kvar"
                        ' Mode 6 is a unitless scale of 1 and mode 7 a fixed 100 Hz. A mode
                        ' outside all the cases leaves DcsMaxV and the unit labels unchanged.
                        Case 6
                            DcsMaxV = 1
                            LblDWMAX.Text = ""
                            LblDWMin.Text = ""
                        Case 7
                            DcsMaxV = 100
                            LblDWMAX.Text = "Hz"
                            LblDWMin.Text = "Hz"
                    End Select
                    ' The unit shown beside the maximum is copied from LblDWMAX, so it follows
                    ' whichever unit the case above set.
                    LblDCSMAX.Text = DcsMaxV.ToString.Trim
                    LblDCSdw.Text = LblDWMAX.Text
                End If
                TL2.Text = "读取AOO模式输出成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.SetAOOMode Then
                TL2.Text = "设置AOO模式输出成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.HdYaoTiaoInitValue Then
                TxtYTOutInit.Text = mModuleValue.YaoTiaoInitValue
                TL2.Text = "读取遥调初始值成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.HdYaoTiaoValue Then
                TxtYTOut.Text = mModuleValue.YaoTiaoValue
                TL2.Text = "读取遥调输出值成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.YaoTiaoInitValue Then
                TL2.Text = "设置遥调初始值成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.YaoTiaoValue Then
                TL2.Text = "设置遥调值成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadAOOSetValue Then
                TxtAMAX.Text = mModuleValue.AMax
                TxtAMIN.Text = mModuleValue.AMin
                TL2.Text = "读遥调设定值成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.SetAOOValue Then
                TL2.Text = "设置遥调设定值成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadSwitchState0 Or mModuleValue.DataType = IXTETOR9011D.CommandType.ReadSwitchState1 Then
                Me.ChkDP.Checked = mModuleValue.DpType
                Me.ChkFX.Checked = mModuleValue.Kglscfxms
                Me.ChkYX.Checked = mModuleValue.Yxkzsn
                For i = 0 To 6
                    Me.CBWarn.SetItemChecked(i, mModuleValue.IsAllowParaSwitch(i))
                Next
                Me.TxtCFYS.Text = mModuleValue.CfTimer
                Me.TxtFWYS.Text = mModuleValue.FwTimer
                Me.TxtMC.Text = mModuleValue.McTimer
                TL2.Text = "读开关量输出控制标志成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.SetSwitchState0 Or mModuleValue.DataType = IXTETOR9011D.CommandType.SetSwitchState1 Then
                TL2.Text = "设置开关量输出控制标志成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ReadSwitchLimit Then
                ' Seven alarm pairs: TxtWarns50 to TxtWarns56 hold upper limits and TxtWarnx50 to
                ' TxtWarnx56 hold lower ones.
                For i = 0 To 6
                    ' The names are built from a prefix and the index, so all fourteen boxes must
                    ' sit directly in GroupBox5.
                    Dim T1 As TextBox = GroupBox5.Controls.Item("TxtWarns5" & i.ToString.Trim)                  '上限
                    Dim T2 As TextBox = GroupBox5.Controls.Item("TxtWarnx5" & i.ToString.Trim)                  '下限
                    T1.Text = mModuleValue.SwitchParaWarnUpperLimit(i)
                    T2.Text = mModuleValue.SwitchParaWarnLowerLimit(i)
                Next
                TL2.Text = "读报警上下限成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.SetSwitchUpperLimit Then
                TL2.Text = "设置报警上限成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.SetSwitchLowerLimit Then
                TL2.Text = "设置报警下限成功"
            ElseIf mModuleValue.DataType = IXTETOR9011D.CommandType.ClearElec Then
                TL2.Text = "电量清零成功"
            End If


        Else
            Lblinf.Text = "通讯失败"
        End If
    End Function

End Class
