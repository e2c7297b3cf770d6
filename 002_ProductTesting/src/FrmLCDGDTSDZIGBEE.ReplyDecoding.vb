' Turns a raw reply byte array from a metering module into a decoded ModuleValue and shows it on
' the form. There are two variants, one per driver class. Each builds a new driver and passes it
' the LocalData calibration entries (ModU0, ModI0, Modubb, ModIbb) at index LoopModNum, so
' LoopModNum must point at the module whose reply is being handled. The decoded DataType selects
' one branch. Search replies fill either the single-device fields or a list row, depending on
' which radio button is checked. Measurement replies go through the mChangeText delegate and
' UpdateReal. Set-command replies mostly just write a status text. A Nothing result is reported as
' a communication failure.
Imports IrisSkin4
Imports System.IO.Ports
Partial Public Class FrmLCDGDTSDZIGBEE
    Inherits System.Windows.Forms.Form

#Region "Flag"
#End Region

    ''' <summary>
    ''' Handles one reply from the device using LCDGDTSDZIGBEEDriver. Only the first ElseIf branch
    ''' whose DataType matches runs; a DataType with no branch leaves the form unchanged.
    ''' </summary>
    Private Sub DataDealZIGBEE(ByVal Data As Byte())
        Dim mDeal As New LCDGDTSDZIGBEEDriver
        Dim ModuleValue As New LCDGDTSDZIGBEEDriver.ModuleValue
        ' DealData returns Nothing when the reply cannot be decoded, which sends control to the
        ' failure branch at the bottom. Otherwise the returned object's DataType identifies which
        ' command this reply answers.
        ModuleValue = mDeal.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Not (ModuleValue Is Nothing) Then
            If ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SearchData Then '设置搜索模块信息
                ' IsFirstSelectTab is set for both search modes, before the radio button check
                ' decides how the result is displayed.
                Me.IsFirstSelectTab = True
                ' In single-device mode the first successful reply ends the search: the stop flags
                ' are set, detection can be started again and both mode radio buttons are
                ' re-enabled.
                If Me.RadioButton1.Checked Then
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    Me.RadioButton1.Enabled = True
                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = ModuleValue.Addr
                    Me.TxtU0.Text = ModuleValue.U0
                    Me.TxtI0.Text = ModuleValue.I0
                    Me.TxtUbb.Text = ModuleValue.Ubb
                    Me.TxtIbb.Text = ModuleValue.Ibb
                    Me.LblModType.Text = ModuleValue.ModType
                    Me.IsFindMod = True
                    Me.Lblinf.Text = "设备搜索成功"
                    ' TL1 shows the open port name, the baud value and the remaining port settings
                    ' string from LocalData.
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    Me.BtnZNJC.Enabled = True
                    ' The pause value depends on the baud setting, compared as text. For example,
                    ' P_BTL 1200 gives a pause of 1.4, while 9600 or any other value gives 1.
                    If CStr(LocalData.P_BTL) = ("1200") Then
                        Me.TxtPause.Text = 1.4
                    Else
                        Me.TxtPause.Text = 1
                    End If
                ElseIf RadioButton2.Checked Then   '列表显示搜索数据
                    With Me.LVAddr
                        Dim lvi As ListViewItem
                        .BeginUpdate()
                        ' In list mode each reply appends a new row, so repeated replies add
                        ' repeated rows. The first column is empty and the sub-items follow in the
                        ' order Addr, ModType, U0, I0, Ubb, Ibb, which must match the LVAddr
                        ' column layout. BeginUpdate and EndUpdate suppress redrawing while the
                        ' row is built.
                        lvi = New ListViewItem("")
                        Me.LVAddr.Items.Add(lvi)
                        lvi.SubItems.Add(ModuleValue.Addr)
                        lvi.SubItems.Add(ModuleValue.ModType)
                        lvi.SubItems.Add(ModuleValue.U0)
                        lvi.SubItems.Add(ModuleValue.I0)
                        lvi.SubItems.Add(ModuleValue.Ubb)
                        lvi.SubItems.Add(ModuleValue.Ibb)
                        .EndUpdate()
                    End With

                End If
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSwitchState0 Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSwitchState1 Then   '读继电器状态
                ' One reply covers both relay state commands. DpType also decides whether the
                ' TxtMC box and its label can be edited.
                Me.ChkDP.Checked = ModuleValue.DpType
                Me.ChkYX.Checked = ModuleValue.Yxkzsn
                If ModuleValue.DpType Then
                    Me.TxtMC.Enabled = True
                    Me.LblMC.Enabled = True
                Else
                    Me.TxtMC.Enabled = False
                    Me.LblMC.Enabled = False
                End If
                ' Walks items 10 down to 0, so CBWarn needs at least 11 items and
                ' IsAllowParaSwitch at least 11 entries. Item i takes flag i.
                For i = 10 To 0 Step -1
                    Me.CBWarn.SetItemChecked(i, ModuleValue.IsAllowParaSwitch(i))
                Next
                Me.TxtCFYS.Text = ModuleValue.CfTimer
                Me.TxtFWYS.Text = ModuleValue.FwTimer
                Me.TxtMC.Text = ModuleValue.McTimer
                Me.TL2.Text = "读开关量输出控制标志成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadI Then
                Me.TL2.Text = "读取电流最值成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadDcs Then   '设置电参数
                '调用TV1ChangeText 函数修改TextBox的内容
                Dim Args() As Object = {Me.LVDCS, ModuleValue.ValueHsh}
                ' Invoke runs the mChangeText delegate synchronously on the form's UI thread,
                ' passing the target ListView and the decoded ValueHsh as its two arguments.
                Me.Invoke(Me.mChangeText, Args)
                ' The two UpdateReal calls differ only in the last argument, which is True exactly
                ' when the trimmed user name equals "CheckTest".
                If LocalData.UserName.Trim = "CheckTest" Then
                    UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电参数成功"

            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadElec Then    '设置电能
                '调用TV1ChangeText 函数修改TextBox的内容
                Dim Args() As Object = {Me.LvDN, ModuleValue.ValueHsh}
                Me.Invoke(Me.mChangeText, Args)
                If LocalData.UserName.Trim = "CheckTest" Then
                    UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadDCSSJ Then
                '调用TV1ChangeText 函数修改TextBox的内容
                Dim Args() As Object = {Me.Lv1, ModuleValue.ValueHsh}
                ' The actual-value reads (ReadDCSSJ and ReadElecSJ) only refresh their ListView;
                ' unlike ReadDcs and ReadElec, they do not call UpdateReal.
                Me.Invoke(Me.mChangeText, Args)
                Me.TL2.Text = "读实际值电参数成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadElecSJ Then
                '调用TV1ChangeText 函数修改TextBox的内容
                Dim Args() As Object = {Me.LV2, ModuleValue.ValueHsh}
                Me.Invoke(Me.mChangeText, Args)
                Me.TL2.Text = "读实际值电能成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadPara Then    '读基本电参数
                Me.TxtSetAddr.Text = ModuleValue.Addr
                ' The baud and parity codes are used directly as combo box indexes. An index
                ' outside the range of CmbSetBTL or CmbSetVerfy items raises an exception when it
                ' is assigned.
                Me.CmbSetBTL.SelectedIndex = ModuleValue.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = ModuleValue.VerfyIndex
                Me.TxtSetUbb.Text = ModuleValue.Ubb
                Me.TxtSetIbb.Text = ModuleValue.Ibb
                Me.TxtSetMC.Text = ModuleValue.MCData
                ' Each phase flag drives a pair of radio buttons: True checks the "0" button (RA0,
                ' RB0, RC0) and False checks the "1" button.
                If ModuleValue.IAfx Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If
                If ModuleValue.IBfx Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If
                If ModuleValue.ICfx Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If
                ' ZXStr is read one character per checkbox, with Mid being 1-based, so character
                ' i+1 drives ChkZX{i}. For example, "101000" checks ChkZX0 and ChkZX2 and clears
                ' the other four. A blank string leaves all six checkboxes as they were.
                If Not (ModuleValue.ZXStr.Trim = "") Then
                    For i = 0 To 5
                        ' The checkbox is found by name among the Gpara group's own controls, so
                        ' ChkZX0 to ChkZX5 must sit directly in that group.
                        Dim chk As CheckBox = CType(Me.Gpara.Controls.Item("ChkZX" & i), CheckBox)
                        If Mid(ModuleValue.ZXStr, i + 1, 1) = 1 Then
                            chk.Checked = True
                        Else
                            chk.Checked = False
                        End If
                    Next
                End If
                Me.TxtPANID.Text = ModuleValue.PANID
                Me.CmbSC.Text = ModuleValue.SC
                Me.TL2.Text = "读基本电参数成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetPara Then '设置基本电参数
                ' SetParaDeal runs before the success text is shown, so any form updates it makes
                ' happen first.
                SetParaDeal()
                Me.TL2.Text = "设置基本电参数成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSJEelcZHYG Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecZXYG Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecFXYG Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecZHWG1 Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecZHWG2 Then
                ' These five energy commands share one layout of five values, written into TxtDN0
                ' to TxtDN4 in Panel4. If the count differs, no box is changed and a failure text
                ' is shown instead.
                If ModuleValue.DNArr.Count = 5 Then
                    For i = 0 To 4
                        Dim Txt As TextBox = CType(Me.Panel4.Controls.Item("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = ModuleValue.DNArr.Item(i)
                    Next
                    Me.TL2.Text = "读电能成功"
                Else
                    Me.TL2.Text = "读电能失败"
                End If
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSJElec4XX Then
                ' The same pattern with four expected values; TxtDN4 and TxtDN5 keep whatever they
                ' showed before.
                If ModuleValue.DNArr.Count = 4 Then
                    For i = 0 To 3
                        Dim Txt As TextBox = CType(Me.Panel4.Controls.Item("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = ModuleValue.DNArr.Item(i)
                    Next
                    Me.TL2.Text = "读电能成功"
                Else
                    Me.TL2.Text = "读电能失败"
                End If
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecWG Then
                ' Two expected values, filling only TxtDN0 and TxtDN1.
                If ModuleValue.DNArr.Count = 2 Then
                    For i = 0 To 1
                        Dim Txt As TextBox = CType(Me.Panel4.Controls.Item("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = ModuleValue.DNArr.Item(i)
                    Next
                    Me.TL2.Text = "读电能成功"
                Else
                    Me.TL2.Text = "读电能失败"
                End If
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecYG Then
                ' Six expected values, filling TxtDN0 to TxtDN5.
                If ModuleValue.DNArr.Count = 6 Then
                    For i = 0 To 5
                        Dim Txt As TextBox = CType(Me.Panel4.Controls.Item("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = ModuleValue.DNArr.Item(i)
                    Next
                    Me.TL2.Text = "读电能成功"
                Else
                    Me.TL2.Text = "读电能失败"
                End If
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSJEelcZHYG Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSJElecZXYG Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSJElecFXYG Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSJElecZHWG1 Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSJElecZHWG2 Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSJElecWG Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSJElecYG Or ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSJElec4XX Then
                ' All energy set commands share this single acknowledgement text.
                Me.TL2.Text = "设置电能成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadSwitchLimit Then
                ' Reads eleven pairs of limits. Box names are built by appending the index to
                ' "TxtWarnS1" and "TxtWarnX1", so i = 0 gives TxtWarnS10 and i = 10 gives
                ' TxtWarnS110. The boxes must be direct children of GroupBox6.
                For i = 0 To 10
                    Dim Txt1 As TextBox = CType(Me.GroupBox6.Controls.Item("TxtWarnS1" & i.ToString.Trim), TextBox)
                    Txt1.Text = ModuleValue.SwitchParaWarnUpperLimit(i)
                    Dim Txt2 As TextBox = CType(Me.GroupBox6.Controls.Item("TxtWarnX1" & i.ToString.Trim), TextBox)
                    Txt2.Text = ModuleValue.SwitchParaWarnLowerLimit(i)
                Next
                Me.TL2.Text = "读报警上下限成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSwitchState0 Then
                Me.TL2.Text = "设置设置继电器1状态及延时值成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSwitchState1 Then
                Me.TL2.Text = "设置设置继电器2状态及延时值成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSwitchUpperLimit Then
                Me.TL2.Text = "设置报警上限成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSwitchLowerLimit Then
                Me.TL2.Text = "设置报警下限成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.ReadYaoXinOut Then
                ' Each of the two relay outputs has an on image and an off image, and exactly one
                ' is shown. For example, a state of 0 shows POutOff0 and hides POutOn0, while a
                ' state of 1 does the reverse.
                For i = 0 To 1
                    Dim ImgA As PictureBox = CType(Me.GKGOut.Controls.Item("POutOn" & i.ToString.Trim), PictureBox)
                    Dim ImgB As PictureBox = CType(Me.GKGOut.Controls.Item("POutOff" & i.ToString.Trim), PictureBox)
                    If ModuleValue.ArrSwitchState(i) < 1 Then
                        ImgB.Visible = True
                        ImgA.Visible = False
                    ElseIf ModuleValue.ArrSwitchState(i) > 0 Then
                        ImgB.Visible = False
                        ImgA.Visible = True
                    End If
                Next
                Me.TL2.Text = "读继电器输出状态成功"
            ElseIf ModuleValue.DataType = LCDGDTSDZIGBEEDriver.CommandType.SetSwitchState Then
                Me.TL2.Text = "设置继电器输出成功"
            End If
        Else
            '处理失败
            Me.Lblinf.Text = "通讯失败"
            ' On failure both the information label and the status label report the communication
            ' error.
            Me.TL2.Text = "通讯失败"
        End If

    End Sub
    ''' <summary>
    ''' Handles one reply using MIVOTIX_DTSD106Driver, with the same decode-then-branch flow as
    ''' DataDealZIGBEE. It differs in the search fields, the Version column and the tab-dependent
    ''' handling of energy replies.
    ''' </summary>
    Private Sub DataDeal106(ByVal data As Byte())
        Dim DataDeal As New MIVOTIX_DTSD106Driver
        Dim ModuleValue As New MIVOTIX_DTSD106Driver.ModuleValue
        ModuleValue = DataDeal.DealData(data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Not (ModuleValue Is Nothing) Then
            If ModuleValue.DataType = MIVOTIX_DTSD106Driver.CommandType.SearchData Then  '第一次读地址
                Me.IsFirstSelectTab = True
                If Me.RadioButton1.Checked Then
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    Me.RadioButton1.Enabled = True
                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = ModuleValue.Addr
                    ' The address combo is reset to hold only the found address, and selecting
                    ' index 0 makes it the current choice.
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(ModuleValue.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.TxtU0.Text = ModuleValue.U0
                    Me.TxtI0.Text = ModuleValue.I0
                    Me.TxtUbb.Text = ModuleValue.Ubb
                    Me.TxtIbb.Text = ModuleValue.Ibb
                    Me.LblVersion.Text = ModuleValue.Version
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked Then   '列表显示搜索数据
                    With Me.LVAddr
                        Dim lvi As ListViewItem
                        .BeginUpdate()
                        lvi = New ListViewItem("")
                        Me.LVAddr.Items.Add(lvi)
                        lvi.SubItems.Add(ModuleValue.Addr)
                        lvi.SubItems.Add(ModuleValue.ModType)
                        lvi.SubItems.Add(ModuleValue.U0)
                        lvi.SubItems.Add(ModuleValue.I0)
                        lvi.SubItems.Add(ModuleValue.Ubb)
                        lvi.SubItems.Add(ModuleValue.Ibb)
                        ' This row has one more column than the other driver's row, Version, so
                        ' LVAddr needs a seventh column to show it.
                        lvi.SubItems.Add(ModuleValue.Version)
                        .EndUpdate()
                    End With
                End If

            ElseIf ModuleValue.DataType = MIVOTIX_DTSD106Driver.CommandType.ReadDcs Then   '设置电参数
                '调用TV1ChangeText 函数修改TextBox的内容
                Dim Args() As Object = {Me.LVDCS, ModuleValue.ValueHsh}
                Me.Invoke(Me.mChangeText, Args)
                If LocalData.UserName.Trim = "CheckTest" Then
                    UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf ModuleValue.DataType = MIVOTIX_DTSD106Driver.CommandType.ReadElec Then    '设置电能
                ' Where the energy goes depends on the selected tab. Tab 2 writes DNArr items 0 to
                ' 5 into TxtDN0 to TxtDN5, with no count check, so DNArr needs at least six items.
                ' Tab 1 refreshes LvDN and calls UpdateReal. Any other tab displays nothing, yet
                ' the success text is still set.
                If Me.TabControl1.SelectedIndex = 2 Then
                    Dim DL As ArrayList = ModuleValue.DNArr
                    For i = 0 To 5
                        Dim Txt As TextBox = CType(Me.Panel4.Controls.Item("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = DL(i)
                    Next
                Else
                    If Me.TabControl1.SelectedIndex = 1 Then
                        '调用TV1ChangeText 函数修改TextBox的内容
                        Dim Args() As Object = {Me.LvDN, ModuleValue.ValueHsh}
                        Me.Invoke(Me.mChangeText, Args)
                        If LocalData.UserName.Trim = "CheckTest" Then
                            UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                        Else
                            UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                        End If
                    End If
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf ModuleValue.DataType = MIVOTIX_DTSD106Driver.CommandType.ReadPara Then    '读基本电参数
                Me.TxtSetAddr.Text = ModuleValue.Addr
                ' The read address is also written into the address combo's text, so later
                ' commands use the address just read.
                Me.CmbDtAddr.Text = ModuleValue.Addr
                Me.CmbSetBTL.SelectedIndex = ModuleValue.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = ModuleValue.VerfyIndex
                Me.TxtSetUbb.Text = ModuleValue.Ubb
                Me.TxtSetIbb.Text = ModuleValue.Ibb
                ' For this driver the TxtSetMC box shows UpdateDataTime, where the other driver
                ' shows MCData.
                Me.TxtSetMC.Text = ModuleValue.UpdateDataTime
                If ModuleValue.IAfx Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If
                If ModuleValue.IBfx Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If
                If ModuleValue.ICfx Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If
                Me.TL2.Text = "读基本电参数成功"
            ElseIf ModuleValue.DataType = MIVOTIX_DTSD106Driver.CommandType.SetPara Then '设置基本电参数
                SetParaDeal()
                Me.TL2.Text = "设置基本电参数成功"
            ElseIf ModuleValue.DataType = MIVOTIX_DTSD106Driver.CommandType.setElec Then
                Me.TL2.Text = "设置电能成功"
            End If
        Else
            '处理失败
            Me.Lblinf.Text = "通讯失败"
        End If

    End Sub
End Class
