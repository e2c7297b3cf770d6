' Decodes one reply frame from an IXTETOR9133A module and writes the decoded values into this
' form's controls. DataDeal9133A passes the raw bytes to IXTETOR9133A.DealData, along with the
' range and ratio settings that LocalData holds for the module at LoopModNum. It then branches on
' the returned DataType to fill text boxes, list views, radio buttons, check boxes and indicator
' images. Read replies that carry a value hash go through Me.Invoke with mChangeText, and
' electrical and energy readings are also stored through LocalData.UpdateReal9133. Acknowledgement
' replies mostly just write a success text to TL2, while a Nothing result or any exception writes
' the failure text to Lblinf.
Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

#Region "全局设置"

#End Region

#Region " 窗体事件 "

    ''' <summary>
    ''' 通用命令处理函数
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <remarks></remarks>  
    Public Function DataDeal9133A(ByVal Data() As Byte)
        ' Any exception below lands in the Catch and shows the failure text, for example a named
        ' control that is not found or a combo index out of range. Controls updated before the
        ' throw keep their new values.
        Try

            Dim m1 As New IXTETOR9133A
            Dim MV As New IXTETOR9133A.ModuleValue
            ' DealData decodes the frame with the nominal voltage, nominal current and both ratios
            ' of the module being polled, at index LoopModNum. A Nothing result is handled as a
            ' failed exchange at the bottom of the method.
            MV = m1.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
            If MV IsNot Nothing Then

                ' The ElseIf chain picks one branch per reply. A DataType that is not listed falls
                ' through and changes nothing, not even TL2.
                If MV.DataType = IXTETOR9133A.CommandTYpe.SingleSearch Then '自动搜索

                    ' With RadioButton1 checked, the found module fills the entry fields and
                    ' becomes the only address in CmbDtAddr. With RadioButton2 checked, each reply
                    ' instead appends a row to LVAddr, so repeated replies accumulate.
                    If RadioButton1.Checked = True Then
                        ' Setting both flags, re-enabling the start button and disabling the stop
                        ' button ends the search state as soon as one module has answered.
                        IsStopSingleSearch = True
                        IsFindMod = True
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = MV.Addr
                        TxtU0.Text = MV.U0
                        TxtUbb.Text = MV.Ubb
                        TxtI0.Text = MV.I0
                        TxtIbb.Text = MV.Ibb
                        LabelBBH.Text = MV.BBH
                        LabelModeName.Text = "IXTETOR9133A"
                        ' Clearing before adding leaves the found address at index 0, which is why
                        ' SelectedIndex = 0 selects it.
                        CmbDtAddr.Items.Clear()
                        CmbDtAddr.Items.Add(MV.Addr.ToString.Trim)
                        CmbDtAddr.SelectedIndex = 0

                        Me.Lblinf.Text = "设备搜索成功！"
                        TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim

                        ' The baud rate is compared as text: 1200 gives a pause of 1.2, and every
                        ' other rate gives 1.
                        If CStr(LocalData.P_BTL) = "1200" Then
                            TxtPause.Text = 1.2
                        Else
                            TxtPause.Text = 1
                        End If
                    ElseIf RadioButton2.Checked = True Then
                        ' The first column is left blank. Subitems are added in the order address,
                        ' model name, U0, I0, Ubb, Ibb, BBH, which must match LVAddr's column
                        ' order. BeginUpdate and EndUpdate hold off repainting while the row is
                        ' built.
                        Me.LVAddr.BeginUpdate()
                        Dim Item As ListViewItem
                        Item = New ListViewItem("")
                        Me.LVAddr.Items.Add(Item)
                        Item.SubItems.Add(MV.Addr)
                        Item.SubItems.Add("IXTETOR9133A")
                        Item.SubItems.Add(MV.U0)
                        Item.SubItems.Add(MV.I0)
                        Item.SubItems.Add(MV.Ubb)
                        Item.SubItems.Add(MV.Ibb)
                        Item.SubItems.Add(MV.BBH)
                        Me.LVAddr.EndUpdate()
                    End If

                    TL2.Text = "单台搜索成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadPara Then

                    ' mChangeText is called through Me.Invoke with the target list view and the
                    ' decoded hash. The list update therefore runs on the form's thread and
                    ' completes before this method continues.
                    Dim o() = {LVDCS, MV.ValueHsh}
                    Me.Invoke(mChangeText, o)
                    ' The two UpdateReal9133 calls differ only in the fifth argument, which is
                    ' True when the trimmed user name is CheckTest. The stored row is keyed by the
                    ' polled module's address from LocalData.ModAddr(LoopModNum).
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal9133(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, MV.ValueHsh, CmbCommModel.Text.Trim, True, CbParaColType.Text.Trim, CbXw.Text.Trim)
                    Else
                        LocalData.UpdateReal9133(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, MV.ValueHsh, CmbCommModel.Text.Trim, False, CbParaColType.Text.Trim, CbXw.Text.Trim)
                    End If
                    TL2.Text = "读取电参数成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadElec Then
                    ' Four energy values go into TxtSetDND0 to TxtSetDND3, looked up by name
                    ' inside Panel1 and shown with three decimals, so 12.5 becomes 12.500. A name
                    ' that is not found yields Nothing, and setting its Text then throws.
                    For iI As Integer = 0 To 3
                        CType(Panel1.Controls("TxtSetDND" & iI.ToString.Trim), TextBox).Text = FormatNumber(MV.DNArr(iI), 3)
                    Next
                    Dim o() = {LvDN, MV.ValueHsh}
                    Me.Invoke(mChangeText, o)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal9133(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, MV.ValueHsh, CmbCommModel.Text.Trim, True, CbParaColType.Text.Trim, CbXw.Text.Trim)
                    Else
                        LocalData.UpdateReal9133(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, MV.ValueHsh, CmbCommModel.Text.Trim, False, CbParaColType.Text.Trim, CbXw.Text.Trim)
                    End If

                    TL2.Text = "读取电能成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadXB Then
                    ' Harmonic and phase-angle replies only refresh their list views; unlike the
                    ' parameter and energy replies, they are not stored with UpdateReal9133.
                    Dim o() = {LvDlzz, MV.ValueHsh}
                    Me.Invoke(mChangeText, o)
                    TL2.Text = "读取谐波成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadXWJ Then
                    Dim o() = {LvXwj, MV.ValueHsh}
                    Me.Invoke(mChangeText, o)
                    TL2.Text = "读取相位角成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadYxAlarm Then '读取越限报警
                    ' The whole decoded object is passed on, so mAddWarnYX3 and mAddWarnJDQ3 read
                    ' whatever fields they need from it.
                    Dim o() As Object = {MV}
                    Me.Invoke(mAddWarnYX3, o)
                    TL2.Text = "读取越限报警成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadJdqZt Then
                    Dim o() As Object = {MV}
                    Me.Invoke(mAddWarnJDQ3, o)
                    TL2.Text = "读取继电器状态成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadYaoXinOut Or MV.DataType = IXTETOR9133A.CommandTYpe.ReadYaoXinIn Then '读取遥信
                    ' Channels 0 and 1 are shown. The image mapping is opposite for the two
                    ' groups: a state below 1 shows the On image for an input but the Off image
                    ' for an output. So a state of 0 on channel 0 shows PINOn0 for the input group
                    ' but POutOff0 for the output group.
                    For iI As Integer = 0 To 1
                        If MV.DataType = IXTETOR9133A.CommandTYpe.ReadYaoXinIn Then
                            Dim OffImg As PictureBox = GKGIN.Controls("PINOff" & iI.ToString.Trim)
                            Dim OnImg As PictureBox = GKGIN.Controls("PINOn" & iI.ToString.Trim)

                            If MV.ArrSwitchState(iI) < 1 Then
                                OffImg.Visible = False
                                OnImg.Visible = True
                            ElseIf MV.ArrSwitchState(iI) > 0 Then
                                OffImg.Visible = True
                                OnImg.Visible = False
                            End If
                        Else
                            Dim OffImg As PictureBox = GKGOut.Controls("POutOff" & iI.ToString.Trim)
                            Dim OnImg As PictureBox = GKGOut.Controls("POutOn" & iI.ToString.Trim)

                            If MV.ArrSwitchState(iI) < 1 Then
                                OffImg.Visible = True
                                OnImg.Visible = False
                            ElseIf MV.ArrSwitchState(iI) > 0 Then
                                OffImg.Visible = False
                                OnImg.Visible = True
                            End If
                        End If
                    Next
                    TL2.Text = "读取开关量成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetYaoXin Then
                    TL2.Text = "设置开关量状态成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadBB Then
                    ' Only the two ratio fields are refreshed here; TxtU0 and TxtI0 keep whatever
                    ' they held before.
                    TxtUbb.Text = MV.Ubb
                    TxtIbb.Text = MV.Ibb
                    TL2.Text = "读取变比成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadModeBasicPara Then '读取装置基本参数

                    TxtSetAddr.Text = MV.Addr
                    CmbDtAddr.Text = MV.Addr
                    ' Baud rate and parity arrive as list indexes. CmbSetBTL and CmbSetVerfy must
                    ' therefore list their items in the same order as the module's codes. An index
                    ' beyond the list throws and is reported as a communication failure.
                    CmbSetBTL.SelectedIndex = MV.BtlIndex
                    CmbSetVerfy.SelectedIndex = MV.ParityIndex
                    TxtSetUbb.Text = MV.Ubb
                    TxtSetIbb.Text = MV.Ibb
                    TxtUpdateTime.Text = MV.DataUpdateTime
                    TxtDemandMeterTime.Text = MV.DemandMeterTimer
                    ' SysConType and Yxkz are mapped to radio buttons. A code outside the handled
                    ' values leaves the current selection untouched.
                    If MV.SysConType = 0 Then
                        Rdo3X4X.Checked = True
                    ElseIf MV.SysConType = 1 Then
                        Rdo3X3X.Checked = True
                    End If
                    If MV.Yxkz = 0 Then
                        RdoInstant.Checked = True
                        RdoAverage.Checked = False
                    ElseIf MV.Yxkz = 1 Then
                        RdoInstant.Checked = False
                        RdoAverage.Checked = True
                    End If
                    ' Codes 0 to 3 select one of four radio buttons in the Rdo0 group, and the
                    ' same mapping repeats for the Rdo1 group from Dnmcsckzw1. Any other code
                    ' leaves the selection as it was.
                    If MV.Dnmcsckzw0 = 0 Then
                        Rdo0Zxyg.Checked = True

                    ElseIf MV.Dnmcsckzw0 = 1 Then
                        Rdo0Fxyg.Checked = True
                    ElseIf MV.Dnmcsckzw0 = 2 Then
                        Rdo0Zxwg.Checked = True
                    ElseIf MV.Dnmcsckzw0 = 3 Then
                        Rdo0Fxwg.Checked = True
                    End If
                    If MV.Dnmcsckzw1 = 0 Then
                        Rdo1Zxyg.Checked = True

                    ElseIf MV.Dnmcsckzw1 = 1 Then
                        Rdo1Fxyg.Checked = True
                    ElseIf MV.Dnmcsckzw1 = 2 Then
                        Rdo1Zxwg.Checked = True
                    ElseIf MV.Dnmcsckzw1 = 3 Then
                        Rdo1Fxwg.Checked = True
                    End If
                    TL2.Text = "读取设备基本参数成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadJDQ1 Or MV.DataType = IXTETOR9133A.CommandTYpe.ReadJDQ2 Then '读取继电器输出控制及延时值

                    ' ReadJDQ1 and ReadJDQ2 fill the same check boxes and text boxes, so the
                    ' screen shows whichever relay reply arrived last.
                    ChkDP.Checked = MV.DpType
                    ChkYX.Checked = MV.Yxkzsn
                    ChkFW.Checked = MV.SwitchAutoReset
                    ChkFX.Checked = MV.Kglsczcms


                    ' CBWarn must hold at least 23 items, indexes 0 to 22. Each item's checked
                    ' state comes from the matching IsAllowParaSwitch flag.
                    For iI As Integer = 0 To 22
                        CBWarn.SetItemChecked(iI, MV.IsAllowParaSwitch(iI))

                    Next

                    TxtCFYS.Text = MV.TriggerDelay
                    TxtFWYS.Text = MV.ResetDelay
                    TxtMC.Text = MV.MCTimer

                    TL2.Text = "读取继电器输出控制及延时值成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadJDQWarnSx Then '读取继电器报警上限
                    ' Upper limits 0 to 21 go to TxtWarnS30 through TxtWarnS321 in GroupBox7. The
                    ' fixed prefix already ends in 3, so index 1 maps to TxtWarnS31 and index 21
                    ' to TxtWarnS321.
                    For iI As Integer = 0 To 21
                        Dim T As TextBox = GroupBox7.Controls("TxtWarnS3" & iI.ToString.Trim)
                        T.Text = MV.SwitchParaWarnUpperLimit(iI)
                    Next
                    TL2.Text = "读取继电器报警上限成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadJDQWarnXx Then '读取继电器报警下限

                    ' Lower limits use the same layout with the TxtWarnX3 prefix; for example,
                    ' index 5 goes to TxtWarnX35.
                    For iI As Integer = 0 To 21
                        Dim T As TextBox = GroupBox7.Controls("TxtWarnX3" & iI.ToString.Trim)
                        T.Text = MV.SwitchParaWarnLowerLimit(iI)

                    Next
                    TL2.Text = "读取继电器报警下限成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadAOOMode Then
                    ' Only codes up to 40 are applied. A larger code leaves the controls as they
                    ' were but still writes the success text below.
                    Dim j As Integer = MV.AOOModeIndex

                    If j <= 40 Then
                        CmbAOO.SelectedIndex = j
                        ' Code 0 shows PYT and hides Pdcs together with its labels. Any code from
                        ' 1 to 40 shows them and works out the full-scale value DcsMaxV.
                        If j < 1 Then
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
                            ' The ranges come from the module selected in CmbDtAddr, not from
                            ' LoopModNum. That selection must therefore point at the module that
                            ' sent this reply.
                            Dim index As Integer = CmbDtAddr.SelectedIndex
                            Select Case MV.AOOModeIndex

                                Case 1
                                    LocalData.DcsMaxV = 100
                                    LblDWMAX.Text = "%"
                                    LblDWMin.Text = "%"
                                ' Voltage codes scale nominal voltage by its ratio: ModU0 100 with
                                ' Modubb 10 gives 1000, labelled V. The current codes that follow
                                ' do the same with ModI0 and ModIbb, labelled A.
                                Case 2, 3, 4, 5, 6, 7
                                    LocalData.DcsMaxV = LocalData.ModU0(index) * LocalData.Modubb(index)
                                    LblDWMAX.Text = "V"
                                    LblDWMin.Text = "V"
                                Case 8, 9, 10, 11
                                    LocalData.DcsMaxV = LocalData.ModI0(index) * LocalData.ModIbb(index)
                                    LblDWMAX.Text = "A"
                                    LblDWMin.Text = "A"
                                ' The power-like codes multiply the voltage and current full
                                ' scales and divide by 1000. For example, 220 V, ratio 1, 5 A,
                                ' ratio 1 gives 220*5/1000 = 1.1, labelled kW, kVA or kvar
                                ' depending on the case.
                                Case 12, 17, 18, 19
                                    LocalData.DcsMaxV = LocalData.ModU0(index) * LocalData.Modubb(index) * LocalData.ModI0(index) * LocalData.ModIbb(index) / 1000
                                    LblDWMAX.Text = "kW"
                                    LblDWMin.Text = "kW"
                                Case 14, 23, 24, 25
                                    LocalData.DcsMaxV = LocalData.ModU0(index) * LocalData.Modubb(index) * LocalData.ModI0(index) * LocalData.ModIbb(index) / 1000
                                    LblDWMAX.Text = "kVA"
                                    LblDWMin.Text = "kVA"
                                Case 13, 20, 21, 22
                                    LocalData.DcsMaxV = LocalData.ModU0(index) * LocalData.Modubb(index) * LocalData.ModI0(index) * LocalData.ModIbb(index) / 1000
                                    LblDWMAX.Text = "kvar"
                                    LblDWMin.Text = "kvar"
                                ' Codes 15 and 26 to 28 have no unit and a full scale of 1. Code
                                ' 16 uses 100 with Hz, and codes 29 to 40 use 10000 with %. Every
                                ' code from 1 to 40 has a case, so DcsMaxV is always reassigned in
                                ' this branch.
                                Case 15, 26, 27, 28
                                    LocalData.DcsMaxV = 1
                                    LblDWMAX.Text = ""
                                    LblDWMin.Text = ""
                                Case 16
                                    LocalData.DcsMaxV = 100
                                    LblDWMAX.Text = "Hz"
                                    LblDWMin.Text = "Hz"
                                Case 29 To 40
                                    LocalData.DcsMaxV = 10000
                                    LblDWMAX.Text = "%"
                                    LblDWMin.Text = "%"
                            End Select

                            ' The analog range boxes are reset to the full span, maximum DcsMaxV
                            ' and minimum 0. The maximum label reuses the unit text chosen above.
                            TxtAMAX.Text = 1 * LocalData.DcsMaxV
                            TxtAMIN.Text = 0 * LocalData.DcsMaxV
                            LblDCSMAX.Text = LocalData.DcsMaxV.ToString.Trim
                            LblDCSdw.Text = LblDWMAX.Text
                        End If
                    End If

                    TL2.Text = "读取AOO模式成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadYaoTiaoValue Then

                    TxtYTOut.Text = MV.YaoTiaoValue
                    TxtYTOutInit.Text = MV.YaoTiaoInitValue
                    TL2.Text = "读取遥调输出值成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ReadAOCSV Then
                    ' AMax and AMin overwrite the span written by a ReadAOOMode reply, so
                    ' whichever of the two replies arrives last decides the shown range.
                    TxtAMAX.Text = MV.AMax
                    TxtAMIN.Text = MV.AMin
                    TL2.Text = "读遥调设定值成功"
                    TL2.Text = "读取对应参数实际值成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetModeBasicPara Then

                    ' After the module confirms the new basic parameters, SetParaDeal runs before
                    ' the success text is written.
                    SetParaDeal()

                    TL2.Text = "设置设备基本参数成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ClearElec Then
                    ' The remaining acknowledgements carry no data to show; each one only writes
                    ' its own success text.
                    TL2.Text = "设置或清除电能成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetJDQ1 Then
                    TL2.Text = "设置继电器1输出控制及延时值成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetJDQ2 Then
                    TL2.Text = "设置继电器2输出控制及延时值成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetJDQWarnSx Then

                    TL2.Text = "设置继电器报警上限成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetJDQWarnXx Then

                    TL2.Text = "设置继电器报警下限 成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetAOOMode Then
                    TL2.Text = "设置AOO模式成功"

                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetYaoTiaoInitValue Then
                    TL2.Text = "设置遥调输出初始值成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetYaoTiaoValue Then
                    TL2.Text = "设置遥调输出值成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.SetAOCSV Then
                    TL2.Text = "设置对应参数实际值成功"
                ElseIf MV.DataType = IXTETOR9133A.CommandTYpe.ClearDemand Then
                    TL2.Text = "清除需量成功"

                End If

            Else
                ' DealData returned Nothing, so the reply was not decoded. The same text is used
                ' for exceptions in the Catch below.
                Lblinf.Text = "通讯失败"
            End If


        Catch ex As Exception
            Lblinf.Text = "通讯失败"
        End Try
    End Function

#End Region

#Region "指令处理"

#End Region
End Class
