' Decodes one reply frame from an EX8 switch-output module and shows the decoded values on this
' form. DataDealEX82 hands the raw bytes to an EX8SwitchOut2Driver, together with the calibration
' values that LocalData stores for the module at index LoopModNum. It then branches on the reply's
' DataType. Some branches set controls directly. Others pack an Object array and pass it through
' Me.Invoke to one of the delegate fields mChangeTab, mChangeText, mAddXB, mAddmax2 or mAddWarn.
' Success messages go to TL2, while search results and a Nothing (failed) decode report through
' Lblinf.
Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' LoopModNum must already point at the module that sent Data. It picks the U0, I0, Ubb and Ibb
    ''' entries from LocalData that the decoder receives, so a wrong index decodes the frame with
    ''' another module's values.
    ''' </summary>
    Private Function DataDealEX82(ByVal Data() As Byte)

        Dim EX82 As New EX8SwitchOut2Driver
        Dim EX8Data As New EX8SwitchOut2Driver.ModuleValue
        Dim BL As Double = 1
        ' The Nothing check below covers the case where DealData returns no object. That case
        ' falls through to the final Else, which writes the communication-failure text.
        EX8Data = EX82.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))

        If Not EX8Data Is Nothing Then

            ' A search reply first switches the tab. The one-element array is the argument list
            ' for mChangeTab, run through Invoke. ModSTR and IsFirstSelectTab then record which
            ' module type was found.
            If EX8Data.DataType = EX8SwitchOut2Driver.CommandType.SearchData Then
                Dim vals(0) As Object
                vals(0) = EX8Data.ModType
                Me.Invoke(mChangeTab, vals)
                ModSTR = EX8Data.ModType
                IsFirstSelectTab = True
                ' In single-module search mode the search is stopped and the start/stop buttons
                ' and both mode radio buttons are restored, so the operator can search again. The
                ' reply's fields then fill the detail text boxes.
                If RadioButton1.Checked Then
                    '单体搜索
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False

                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True

                    '显示到文本
                    TxtAddr.Text = EX8Data.Addr
                    TxtU0.Text = EX8Data.U0
                    TxtUbb.Text = EX8Data.Ubb
                    TxtI0.Text = EX8Data.I0
                    TxtIbb.Text = EX8Data.Ibb
                    LblVersion.Text = EX8Data.Version
                    LblModType.Text = EX8Data.ModType
                    '显示到地址输入框
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(EX8Data.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    ' TL1 shows the open port as one string made from the port name, the baud-rate
                    ' setting and the trimmed communication settings from LocalData.
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked Then
                    '查找整串
                    LVAddr.BeginUpdate()
                    '找到模块
                    Dim li As New ListViewItem("")
                    ' In whole-string search each reply adds one row with an empty first column.
                    ' The subitems go in the order Addr, ModType, U0, I0, Ubb, Ibb, Version, which
                    ' must match the ListView's column order. This differs from the single-search
                    ' text boxes, which take U0, Ubb, I0, Ibb.
                    LVAddr.Items.Add(li)
                    li.SubItems.Add(EX8Data.Addr)
                    li.SubItems.Add(EX8Data.ModType)
                    li.SubItems.Add(EX8Data.U0)
                    li.SubItems.Add(EX8Data.I0)
                    li.SubItems.Add(EX8Data.Ubb)
                    li.SubItems.Add(EX8Data.Ibb)
                    li.SubItems.Add(EX8Data.Version)
                    LVAddr.EndUpdate()
                End If


            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadDcs Then
                ' Electrical parameters are shown by mChangeText on the UI thread. The array holds
                ' the target list view, then the decoded value hash table.
                Dim vals(1) As Object
                vals(0) = LVDCS
                vals(1) = EX8Data.ValueHsh
                Me.Invoke(mChangeText, vals)
                '显示数据到窗体上开始比对
                If LocalData.UserName.Trim = "CheckTest" Then
                    '对比程序Passed显示 
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, EX8Data.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    ' This call matches the branch above except for the last argument, which is
                    ' True only when the logged-in user name trims to "CheckTest". The same split
                    ' repeats in the energy branch.
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, EX8Data.ValueHsh, CmbCommModel.Text.Trim, False)
                End If

                TL2.Text = "读电参数成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadElec Then
                Dim i As Integer
                ' Eight energy text boxes are found by name inside PElec, TxtSetDND0 to
                ' TxtSetDND7. If CmbDNType is at index 0 the box shows DNArr, otherwise DNKGLArr.
                ' Each value is rounded to 4 decimals, so 12.5 becomes "12.5000".
                For i = 0 To 7
                    ' The control lookup by name returns Nothing when no child of PElec has that
                    ' name, and the Text assignment would then throw. These name patterns must
                    ' therefore stay in step with the designer.
                    Dim Tduan As TextBox = PElec.Controls("TxtSetDND" & i.ToString.Trim)
                    If CmbDNType.SelectedIndex = 0 Then
                        Tduan.Text = FormatNumber(EX8Data.DNArr(i), 4)
                    Else
                        Tduan.Text = FormatNumber(EX8Data.DNKGLArr(i), 4)
                    End If
                Next
                Dim vals(1) As Object
                vals(0) = LvDN
                vals(1) = EX8Data.ValueHsh
                Me.Invoke(mChangeText, vals)
                '显示数据到窗体上开始比对
                If LocalData.UserName.Trim = "CheckTest" Then
                    '对比程序Passed显示 
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, EX8Data.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, EX8Data.ValueHsh, CmbCommModel.Text.Trim, False)
                End If

                TL2.Text = "读电能成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadXBHYL Then
                ' The eight harmonic-ratio labels share the name prefix Lblxb but live in two
                ' containers. Indices 0 to 3 are in GroupBox8 and indices 4 to 7 are in
                ' GroupBox10.
                Dim i As Integer
                For i = 0 To 7
                    Dim TxtDcs As Label
                    If i <= 3 Then
                        TxtDcs = GroupBox8.Controls("Lblxb" & i.ToString.Trim)
                    Else
                        TxtDcs = GroupBox10.Controls("Lblxb" & i.ToString.Trim)
                    End If
                    TxtDcs.Text = EX8Data.VIHYL(i)
                Next
                TL2.Text = "读谐波含有率成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadVxb Then
                ' The voltage and current harmonic replies both use mAddXB with four arguments:
                ' the target list view followed by three value arrays. Only the list view and
                ' array names differ between the two branches.
                Dim vals(3) As Object
                vals(0) = LVXBU
                vals(1) = EX8Data.V1arr
                vals(2) = EX8Data.V2arr
                vals(3) = EX8Data.V3arr
                Me.Invoke(mAddXB, vals)
                TL2.Text = "读电压谐波成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadIxb Then
                Dim vals(3) As Object
                vals(0) = LVXBI
                vals(1) = EX8Data.I1arr
                vals(2) = EX8Data.I2arr
                vals(3) = EX8Data.I3arr
                Me.Invoke(mAddXB, vals)
                TL2.Text = "读电流谐波成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadXJXS Then
                Dim i As Integer
                For i = 0 To 7
                    Dim TxtDcs As Label = Panel8.Controls("LblXWJ" & i.ToString.Trim)
                    ' The enabled state of each phase-angle label comes from LocalData.XJXS, not
                    ' from fields of EX8Data.
                    If LocalData.XJXS(i) = True Then
                        TxtDcs.Enabled = True
                    Else
                        TxtDcs.Enabled = False
                    End If
                Next
                TL2.Text = "读相位角显示成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadXWJ Then
                Dim i As Integer
                For i = 0 To 7
                    Dim Tduan As TextBox = Panel8.Controls("TxtXWJ" & i.ToString.Trim)
                    Tduan.Text = EX8Data.XWJ(i)
                Next

                TL2.Text = "读相位角成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadMax Then
                ' Maximum and minimum replies share mAddmax2. It receives the whole decoded object
                ' plus the list view to fill, LVMax or LVMin.
                Dim vals(1) As Object
                vals(0) = LVMax
                vals(1) = EX8Data
                Me.Invoke(mAddmax2, vals)
                TL2.Text = "读最大值成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadMin Then
                Dim vals(1) As Object
                vals(0) = LVMin
                vals(1) = EX8Data
                Me.Invoke(mAddmax2, vals)
                TL2.Text = "读最小值成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ClearMaxMin Then

                TL2.Text = "清除最大值最小值成功"

            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadWarn Then
                ' Alarm records go to mAddWarn as three arguments: the list view, the Warn data
                ' and the WarnCS data.
                Dim vals(2) As Object
                vals(0) = LVBJ
                vals(1) = EX8Data.Warn
                vals(2) = EX8Data.WarnCS
                Me.Invoke(mAddWarn, vals)
                TL2.Text = "读报警记录成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadPara Then
                ' The configuration reply is copied into the settings controls. Every
                ' SelectedIndex assignment needs a decoded index inside that combo's item range,
                ' or ComboBox throws ArgumentOutOfRangeException; -1 clears the selection.
                TxtSetAddr.Text = EX8Data.Addr
                CmbSetBTL.SelectedIndex = EX8Data.BtlIndex485
                CmbSetVerfy.SelectedIndex = EX8Data.BtlIndex232
                TxtSetUbb.Text = EX8Data.Ubb
                TxtSetIbb.Text = EX8Data.Ibb
                CmbUJX.SelectedIndex = EX8Data.VLNindex
                CmbIJX.SelectedIndex = EX8Data.ICTindex
                ' Each phase has a pair of radio buttons. True checks the "0" button and False
                ' checks the "1" button, and both are set explicitly so exactly one of the pair
                ' shows as checked.
                If EX8Data.IAfx = True Then
                    RA0.Checked = True : RA1.Checked = False
                Else
                    RA0.Checked = False : RA1.Checked = True
                End If
                If EX8Data.IBfx = True Then
                    RB0.Checked = True : RB1.Checked = False
                Else
                    RB0.Checked = False : RB1.Checked = True
                End If
                If EX8Data.ICfx = True Then
                    RC0.Checked = True : RC1.Checked = False
                Else
                    RC0.Checked = False : RC1.Checked = True
                End If
                TxtUpdateTime.Text = EX8Data.UpdateTime
                CmbMCOut1.SelectedIndex = EX8Data.ElecMC1index
                CmbMCOut2.SelectedIndex = EX8Data.ElecMC2index
                Dim i As Integer
                ' There are four relay rows, numbered 0 to 3, each with a checkbox ChkMC and a
                ' text box TxtMCData found by name inside GMC.
                For i = 0 To 3
                    Dim ChkMC As CheckBox = GMC.Controls("ChkMC" & i.ToString.Trim)
                    ChkMC.Checked = EX8Data.JDQMC(i)
                    Dim TxtMCData As TextBox = GMC.Controls("TxtMCData" & i.ToString.Trim)
                    TxtMCData.Text = EX8Data.JDQMCData(i)
                Next
                TxtCRCTime.Text = EX8Data.CrcTime
                TxtBGLight.Text = EX8Data.BgLightTime
                TxtProtectPWD.Text = EX8Data.ProtectPWD
                TxtXLCL.Text = EX8Data.TestTime
                TL2.Text = "读配置参数成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.SetPara Then
                ' A set-parameters acknowledgement runs SetParaDeal before the status text is
                ' written.
                SetParaDeal()
                TL2.Text = "配置参数成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadTime Then
                TxtYear.Text = EX8Data.Years
                TxtMonth.Text = EX8Data.Months
                TxtDay.Text = EX8Data.Days
                TxtHour.Text = EX8Data.Hours
                TxtMinute.Text = EX8Data.Minutes
                TxtSecond.Text = EX8Data.Seconds
                TL2.Text = "时钟读取成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.SetTime Then
                TL2.Text = "时钟设定成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.SetElec Then
                TL2.Text = "设定电能成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ClearKGLElec Then
                TL2.Text = "设定开关量电能成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadWarnData Then
                TxtWarnTime.Text = EX8Data.WarnTime
                Dim i As Integer
                ' There are nine alarm rows, numbered 0 to 8. Each row has five combos and one
                ' text box in Panel1, named by prefix plus row number, and each is filled from the
                ' array of the same name in EX8Data.
                For i = 0 To 8
                    Dim mCmbBJ1, mCmbBJ2, mCmbBJ3, mCmbBJPara, mCmbBJSX As ComboBox
                    mCmbBJ1 = Panel1.Controls("CmbWarnStart" & i.ToString.Trim)
                    mCmbBJ1.SelectedIndex = EX8Data.WarnStart(i)
                    mCmbBJ2 = Panel1.Controls("CmbWarnKG2" & i.ToString.Trim)
                    mCmbBJ2.SelectedIndex = EX8Data.WarnKG2(i)
                    mCmbBJ3 = Panel1.Controls("CmbWarnKG3" & i.ToString.Trim)
                    mCmbBJ3.SelectedIndex = EX8Data.WarnKG3(i)
                    mCmbBJPara = Panel1.Controls("CmbWarnPara" & i.ToString.Trim)
                    mCmbBJPara.SelectedIndex = EX8Data.WarnPara(i)
                    mCmbBJSX = Panel1.Controls("CmbWarnSX" & i.ToString.Trim)
                    mCmbBJSX.SelectedIndex = EX8Data.WarnSX(i)
                    Dim TxtBJData As TextBox
                    TxtBJData = Panel1.Controls("TxtWarnData" & i.ToString.Trim)
                    TxtBJData.Text = EX8Data.WarnData(i)
                Next
                TL2.Text = "读报警参数成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.SetWarnData Then
                TL2.Text = "设定报警参数成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadSwithcOut Then
                ' For output states, 0 shows the "off" panel and any nonzero value shows the "on"
                ' panel. Indices 2 and 3 drive the panels named PINOn2/PINOff2 and PINOn3/PINOff3.
                If EX8Data.ArrSwitchState(0) = 0 Then
                    POutOn0.Visible = False
                    POutOff0.Visible = True
                Else
                    POutOn0.Visible = True
                    POutOff0.Visible = False
                End If
                If EX8Data.ArrSwitchState(1) = 0 Then
                    POutOn1.Visible = False
                    POutOff1.Visible = True
                Else
                    POutOn1.Visible = True
                    POutOff1.Visible = False
                End If
                If EX8Data.ArrSwitchState(2) = 0 Then
                    PINOn2.Visible = False
                    PINOff2.Visible = True
                Else
                    PINOn2.Visible = True
                    PINOff2.Visible = False
                End If
                If EX8Data.ArrSwitchState(3) = 0 Then
                    PINOn3.Visible = False
                    PINOff3.Visible = True
                Else
                    PINOn3.Visible = True
                    PINOff3.Visible = False
                End If
                TL2.Text = "读开关量输出状态成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadSwitchIn Then

                ' Input states use the opposite mapping: 0 shows the "on" panel and nonzero shows
                ' the "off" panel. Only indices 0 and 1 are read here.
                If EX8Data.ArrSwitchState(0) = 0 Then
                    PINOn0.Visible = True
                    PINOff0.Visible = False
                Else
                    PINOn0.Visible = False
                    PINOff0.Visible = True
                End If
                If EX8Data.ArrSwitchState(1) = 0 Then
                    PINOn1.Visible = True
                    PINOff1.Visible = False
                Else
                    PINOn1.Visible = False
                    PINOff1.Visible = True
                End If

                TL2.Text = "读开关量输入状态成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadTimeRate Then
                ' The rate-period reply sets three combos by index: hour, minute and rate number.
                CmbRateHour.SelectedIndex = EX8Data.TimeRateHour
                CmbRateMinute.SelectedIndex = EX8Data.TimeRateMinute
                CmbRate.SelectedIndex = EX8Data.TimeRateNum
                TL2.Text = "读费率时段成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.SetSwitchout Then
                TL2.Text = "设置开关量输出状态成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.SetTimeRate Then
                TL2.Text = "设置费率时段成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.ReadRatePara Then
                Dim i As Integer
                ' Sixteen rate-energy text boxes, TxtRateElec0 to TxtRateElec15 in Grate, are
                ' filled from RatePara in index order.
                For i = 0 To 15
                    Dim RatePara As TextBox = Grate.Controls("TxtRateElec" & i.ToString.Trim)
                    RatePara.Text = EX8Data.RatePara(i)
                Next
                TL2.Text = "读费率参数成功"
            ElseIf EX8Data.DataType = EX8SwitchOut2Driver.CommandType.SetRatePara Then
                TL2.Text = "设定费率参数成功"
            End If
        Else
            ' A failed decode writes only this message to Lblinf. TL2 and the data controls keep
            ' their previous contents.
            Lblinf.Text = "通讯失败"
        End If
    End Function
End Class
