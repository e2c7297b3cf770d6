''' <summary>
''' EX8三相交采4
''' </summary>
Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 数据处理
    ''' </summary>
    Private Function DataDealEX84(ByVal Data() As Byte)
        Dim RateNum As Double = 1.0 '费率系数
        ' The driver decodes the raw reply using the U0, I0, Ubb and Ibb stored in LocalData for
        ' the module at index LoopModNum, so LoopModNum must point at the module that sent this
        ' reply.
        Dim mEX8SwitchIn4 As New EX8SwitchIn4Driver
        Dim mvalue As New EX8SwitchIn4Driver.ModuleValue '数据结果值
        mvalue = mEX8SwitchIn4.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))

        ' A Nothing result is treated as a failed exchange and only sets Lblinf. Otherwise exactly
        ' one branch below runs, chosen by DataType. Each branch fills the controls for that
        ' command and writes a success message to TL2. A DataType matched by no branch changes
        ' nothing.
        If Not (mvalue Is Nothing) Then
            If mvalue.DataType = EX8SwitchIn4Driver.CommandType.SearchData Then '搜索数据
                ' Control.Invoke spreads this one-element array as the delegate's arguments, so
                ' mChangeTab receives the module type alone. It runs on the form's UI thread, and
                ' the call waits for it to finish.
                Dim array(0) As Object
                array(0) = mvalue.ModType
                Me.Invoke(Me.mChangeTab, array)
                Me.ModSTR = mvalue.ModType
                ' This flag is set only after the synchronous Invoke above has returned, so the
                ' tab change it triggers has already completed.
                Me.IsFirstSelectTab = True 'True表示首次响应事件
                ' In single mode the first reply ends the search and restores the buttons. The
                ' address list is left holding only the found address, selected at index 0.
                If RadioButton1.Checked Then '单台
                    IsStopSingleSearch = True  '停止单台搜索
                    IsFindMod = True '搜到模块
                    BtnZNJC.Enabled = True '电能校准
                    BtnStopZNJC.Enabled = False '停止校准
                    RadioButton1.Enabled = True '单台选择 按钮
                    RadioButton2.Enabled = True '多台选择按钮
                    TxtAddr.Text = mvalue.Addr '设备地址
                    TxtU0.Text = mvalue.U0 'U0
                    TxtI0.Text = mvalue.I0 'I0
                    TxtUbb.Text = mvalue.Ubb 'Ubb
                    TxtIbb.Text = mvalue.Ibb 'Ibb
                    LblVersion.Text = mvalue.Version '版本信息
                    LblModType.Text = mvalue.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(mvalue.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    ' The status text is built as port name, baud rate and settings. For example,
                    ' PortName "COM3 ", P_BTL 9600 and ComSettings "N,8,1" give
                    ' "串口COM3打开，9600,N,8,1".
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked Then '多台
                    ' BeginUpdate/EndUpdate suspend redrawing of LVAddr while the row and its six
                    ' subitems are added.
                    LVAddr.BeginUpdate()
                    Dim item As New ListViewItem("")
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(mvalue.Addr)
                    item.SubItems.Add(mvalue.ModType)
                    item.SubItems.Add(mvalue.U0)
                    item.SubItems.Add(mvalue.I0)
                    item.SubItems.Add(mvalue.Ubb)
                    item.SubItems.Add(mvalue.Ibb)
                    LVAddr.EndUpdate()
                End If

            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadDcs Then '读电参数
                ' The two-element array gives mChangeText the target ListView and the decoded
                ' mvalue.ValueHsh. The same pattern is used for energy readings with LvDN.
                Dim array(1) As Object
                array(0) = Me.LVDCS
                array(1) = mvalue.ValueHsh
                Me.Invoke(Me.mChangeText, array)
                ' The two UpdateReal calls differ only in the last Boolean, which is True only
                ' when the user name, trimmed, is exactly "CheckTest". Both record the values
                ' under the address of module LoopModNum.
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mvalue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mvalue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadElec Then '读电能
                ' The eight text boxes TxtSetDND0 to TxtSetDND7 in PElec must all exist, because a
                ' missing name returns Nothing. CmbDNType index 0 shows DNArr and any other index
                ' shows DNKGLArr. FormatNumber keeps four decimals, so 12.3 becomes "12.3000".
                For i As Integer = 0 To 7
                    Dim TxtSetDND As TextBox = Me.PElec.Controls("TxtSetDND" & i.ToString.Trim)
                    If CmbDNType.SelectedIndex = 0 Then
                        TxtSetDND.Text = FormatNumber(mvalue.DNArr(i), 4)
                    Else
                        TxtSetDND.Text = FormatNumber(mvalue.DNKGLArr(i), 4)
                    End If
                Next
                Dim array(1) As Object
                array(0) = Me.LvDN
                array(1) = mvalue.ValueHsh
                Me.Invoke(Me.mChangeText, array)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mvalue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mvalue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadXBHYL Then '谐波含有率
                ' Harmonic-ratio labels are split across two group boxes. Indices 0 to 3 are
                ' looked up in GroupBox8 and 4 to 7 in GroupBox10, so i = 5 resolves to Lblxb5
                ' inside GroupBox10.
                For i As Integer = 0 To 7
                    Dim mLable As Label

                    If i <= 3 Then
                        mLable = Me.GroupBox8.Controls("Lblxb" & i.ToString.Trim)
                    Else
                        mLable = Me.GroupBox10.Controls("Lblxb" & i.ToString.Trim)
                    End If

                    mLable.Text = mvalue.VIHYL(i)
                Next
                Me.TL2.Text = "读谐波含有率成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadVxb Then '读电压谐波
                ' mAddXB is shared by the voltage and current harmonic branches. It receives the
                ' target ListView followed by the three ratio arrays, in that order.
                Dim mValueArr(3) As Object
                mValueArr(0) = Me.LVXBU 'Listview
                mValueArr(1) = mvalue.V1arr '含有率1
                mValueArr(2) = mvalue.V2arr '含有率2
                mValueArr(3) = mvalue.V3arr '含有率3
                Me.Invoke(Me.mAddXB, mValueArr)
                Me.TL2.Text = "读电压谐波成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadIxb Then '读电流谐波
                Dim mValueArr(3) As Object
                mValueArr(0) = Me.LVXBI 'Listview
                mValueArr(1) = mvalue.I1arr '含有率1
                mValueArr(2) = mvalue.I2arr '含有率2
                mValueArr(3) = mvalue.I3arr '含有率3
                Me.Invoke(Me.mAddXB, mValueArr)
                Me.TL2.Text = "读电流谐波成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadXJXS Then '读相位角显示
                ' The enable state of LblXWJ0 to LblXWJ7 comes from LocalData.XJXS, not from
                ' mvalue.
                For i As Integer = 0 To 7
                    Dim LblXWJ As Label = Me.Panel8.Controls("LblXWJ" & i.ToString.Trim)
                    If LocalData.XJXS(i) = True Then
                        LblXWJ.Enabled = True
                    Else
                        LblXWJ.Enabled = False
                    End If
                Next
                Me.TL2.Text = "读相位角显示成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadXWJ Then '读相位角
                For i As Integer = 0 To 7
                    Dim TxtXWJ As TextBox = Me.Panel8.Controls("TxtXWJ" & i.ToString.Trim)
                    TxtXWJ.Text = mvalue.XWJ(i)
                Next
                Me.TL2.Text = "读相位角成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadMax Then '读最大值
                ' The whole decoded object is passed, and the same mAddMAX4 delegate serves both
                ' maximum and minimum readings. Only the target ListView differs between them.
                Dim mValueArr(1) As Object
                mValueArr(0) = Me.LVMax 'Listview
                mValueArr(1) = mvalue
                Me.Invoke(Me.mAddMAX4, mValueArr)
                Me.TL2.Text = "读最大值成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadMin Then  '读最小值
                Dim mValueArr(1) As Object
                mValueArr(0) = Me.LVMin 'Listview
                mValueArr(1) = mvalue
                Me.Invoke(Me.mAddMAX4, mValueArr)
                Me.TL2.Text = "读最小值成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ClearMaxMin Then '清除最大最小值
                Me.TL2.Text = "清除最大值最小值成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadWarn Then '读报警记录
                ' mAddWarn receives three arguments: the ListView LVBJ, then mvalue.Warn and
                ' mvalue.WarnCS.
                Dim mValueArr(2) As Object
                mValueArr(0) = Me.LVBJ 'Listview
                mValueArr(1) = mvalue.Warn
                mValueArr(2) = mvalue.WarnCS
                Me.Invoke(Me.mAddWarn, mValueArr)
                Me.TL2.Text = "读报警记录成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadPara Then '读取配置参数
                ' Each SelectedIndex assignment in this branch needs the decoded index to be below
                ' the combo box's item count. Otherwise WinForms throws
                ' ArgumentOutOfRangeException and the remaining fields are left unfilled.
                Me.TxtSetAddr.Text = mvalue.Addr
                Me.CmbDtAddr.Text = mvalue.Addr
                Me.CmbSetBTL.SelectedIndex = mvalue.BtlIndex485
                Me.CmbSetVerfy.SelectedIndex = mvalue.BtlIndex232
                Me.TxtSetUbb.Text = mvalue.Ubb
                Me.TxtSetIbb.Text = mvalue.Ibb
                Me.CmbUJX.SelectedIndex = mvalue.VLNindex
                Me.CmbIJX.SelectedIndex = mvalue.ICTindex
                ' Each phase direction is shown as a radio pair. A True flag checks the "0" button
                ' and False checks the "1" button, and both buttons are set explicitly so the pair
                ' never shows the same state.
                If mvalue.IAfx Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If

                If mvalue.IBfx Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If

                If mvalue.ICfx Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If
                Me.TxtUpdateTime.Text = mvalue.UpdateTime
                Me.CmbMCOut1.SelectedIndex = mvalue.ElecMC1index
                Me.CmbMCOut2.SelectedIndex = mvalue.ElecMC2index
                ' Four entries are filled, ChkMC0 to ChkMC3 and TxtMCData0 to TxtMCData3, all
                ' looked up by name inside GMC.
                For i As Integer = 0 To 3
                    Dim ChkMC As CheckBox = Me.GMC.Controls("ChkMC" & i.ToString.Trim)
                    ChkMC.Checked = mvalue.JDQMC(i)
                    Dim TxtMCData As TextBox = Me.GMC.Controls("TxtMCData" & i.ToString.Trim)
                    TxtMCData.Text = mvalue.JDQMCData(i)
                Next
                Me.TxtCRCTime.Text = mvalue.CrcTime
                Me.TxtBGLight.Text = mvalue.BgLightTime
                Me.TxtProtectPWD.Text = mvalue.ProtectPWD
                Me.TxtXLCL.Text = mvalue.TestTime
                Me.TL2.Text = "读配置参数成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.SetPara Then '设置配置参数
                ' The setting reply calls SetParaDeal before the status line is written.
                Me.SetParaDeal()
                Me.TL2.Text = "配置参数成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadTime Then '读取时间
                Me.TxtYear.Text = mvalue.Years
                Me.TxtMonth.Text = mvalue.Months
                Me.TxtDay.Text = mvalue.Days
                Me.TxtHour.Text = mvalue.Hours
                Me.TxtMinute.Text = mvalue.Minutes
                Me.TxtSecond.Text = mvalue.Seconds
                Me.TL2.Text = "时钟读取成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.SetTime Then '设置时间
                Me.TL2.Text = "时钟设定成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.SetElec Then '编程电能
                Me.TL2.Text = "设定电能成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ClearKGLElec Then '清空开关量电能
                Me.TL2.Text = "设定开关量电能成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadWarnData Then '读报警参数
                Me.TxtWarnTime.Text = mvalue.WarnTime
                ' Nine warning rows, 0 to 8, are filled from Panel1. CInt turns each stored value
                ' into a list position, so a value of 2 selects the third item of that row's combo
                ' box.
                For i As Integer = 0 To 8
                    Dim CmbWarnKG_2 As ComboBox = Me.Panel1.Controls("CmbWarnStart" & i.ToString.Trim)
                    CmbWarnKG_2.SelectedIndex = CInt(mvalue.WarnStart(i))
                    Dim CmbWarnKG_1 As ComboBox = Me.Panel1.Controls("CmbWarnKG2" & i.ToString.Trim)
                    CmbWarnKG_1.SelectedIndex = CInt(mvalue.WarnKG2(i))
                    Dim CmbWarnKG_3 As ComboBox = Me.Panel1.Controls("CmbWarnKG3" & i.ToString.Trim)
                    CmbWarnKG_3.SelectedIndex = CInt(mvalue.WarnKG3(i))
                    Dim CmbWarnPara As ComboBox = Me.Panel1.Controls("CmbWarnPara" & i.ToString.Trim)
                    CmbWarnPara.SelectedIndex = CInt(mvalue.WarnPara(i))
                    Dim CmbWarnSX As ComboBox = Me.Panel1.Controls("CmbWarnSX" & i.ToString.Trim)
                    CmbWarnSX.SelectedIndex = CInt(mvalue.WarnSX(i))
                    Dim TxtWarnData As TextBox = Me.Panel1.Controls("TxtWarnData" & i.ToString.Trim)
                    TxtWarnData.Text = mvalue.WarnData(i)
                Next
                Me.TL2.Text = "读报警参数成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.SetWarnData Then '设置报警参数
                Me.TL2.Text = "设定报警参数成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadJDQOut Then '读继电器输出状态
                ' Only the first two output states are shown. Zero shows the Off panel, and any
                ' nonzero value shows the On panel, so ArrSwitchState(1) = 2 makes POutOn1
                ' visible.
                If mvalue.ArrSwitchState(0) = 0 Then
                    Me.POutOn0.Visible = False
                    Me.POutOff0.Visible = True
                Else
                    Me.POutOn0.Visible = True
                    Me.POutOff0.Visible = False
                End If
                If mvalue.ArrSwitchState(1) = 0 Then
                    Me.POutOn1.Visible = False
                    Me.POutOff1.Visible = True
                Else
                    Me.POutOn1.Visible = True
                    Me.POutOff1.Visible = False
                End If
                TL2.Text = "读继电器输出状态成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadSwitchIn Then '读开关量输入状态
                ' The same zero/nonzero rule is applied to four inputs, PINOn0/PINOff0 through
                ' PINOn3/PINOff3.
                If mvalue.ArrSwitchState(0) = 0 Then
                    Me.PINOn0.Visible = False
                    Me.PINOff0.Visible = True
                Else
                    Me.PINOn0.Visible = True
                    Me.PINOff0.Visible = False
                End If
                If mvalue.ArrSwitchState(1) = 0 Then
                    Me.PINOn1.Visible = False
                    Me.PINOff1.Visible = True
                Else
                    Me.PINOn1.Visible = True
                    Me.PINOff1.Visible = False
                End If
                If mvalue.ArrSwitchState(2) = 0 Then
                    Me.PINOn2.Visible = False
                    Me.PINOff2.Visible = True
                Else
                    Me.PINOn2.Visible = True
                    Me.PINOff2.Visible = False
                End If
                If mvalue.ArrSwitchState(3) = 0 Then
                    Me.PINOn3.Visible = False
                    Me.PINOff3.Visible = True
                Else
                    Me.PINOn3.Visible = True
                    Me.PINOff3.Visible = False
                End If
                TL2.Text = "读开关量输入状态成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadTimeRate Then '读费率时段
                ' Hour, minute and rate number are used directly as list positions. An hour value
                ' of 8 selects the ninth entry of CmbRateHour.
                Me.CmbRateHour.SelectedIndex = mvalue.TimeRateHour
                Me.CmbRateMinute.SelectedIndex = mvalue.TimeRateMinute
                Me.CmbRate.SelectedIndex = mvalue.TimeRateNum
                TL2.Text = "读费率时段成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.SetTimeRate Then '设置费率时段
                TL2.Text = "设置费率时段成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.ReadRatePara Then '读电能费率参数
                ' Sixteen rate text boxes, TxtRateElec0 to TxtRateElec15 in Grate, take
                ' RatePara(0) to RatePara(15) in order.
                For i As Integer = 0 To 15
                    Dim TxtRateElec As TextBox = Me.Grate.Controls("TxtRateElec" & i.ToString.Trim)
                    TxtRateElec.Text = mvalue.RatePara(i)
                Next
                TL2.Text = "读费率参数成功"
            ElseIf mvalue.DataType = EX8SwitchIn4Driver.CommandType.SetRatePara Then '设置电能费率参数
                TL2.Text = "设定费率参数成功"
            End If
        Else
            ' This failure message goes to Lblinf, whereas every success message above goes to
            ' TL2.
            Lblinf.Text = "通讯失败"
        End If
    End Function

End Class
