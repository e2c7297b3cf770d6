' Turns each raw Modbus84 reply into screen updates on the test form. DataDeal84 hands the reply
' bytes, together with calibration values that LocalData holds at index LoopModNum, to
' Modbus84.DealData. It then branches on the DataType of the decoded ModuleValue. Read replies
' copy decoded values into text boxes, combos, check boxes, grids and list views, while most set
' replies only report success in TL2. Some results also pass through the mChangeText and
' mShowOutData delegates and, for electrical readings, through LocalData.UpdateReal.
Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Nothing result from DealData counts as a failed exchange. Any other result runs only the
    ''' first branch whose DataType test matches.
    ''' </summary>
    Private Sub DataDeal84(ByVal data() As Byte)

        ' Any exception ends handling of this reply and is shown in Lblinf. Controls already updated
        ' keep their new values.
        Try
            Dim mDeal As New Modbus84
            Dim ModV As New Modbus84.ModuleValue
            ' All four calibration arguments come from the slot LoopModNum, so decoding uses the
            ' settings of whichever module LoopModNum points at when this runs.
            ModV = mDeal.DealData(data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
            If ModV IsNot Nothing Then
                If ModV.DataType = Modbus84.CommandType.SearchData Then
                    ' This flag is set on every search reply in either mode. When neither radio
                    ' button is checked, it is the only effect.
                    IsFirstSelectTab = True
                    If RadioButton1.Checked = True Then    '自动搜索
                        ' In auto search a reply ends the search: the stop flags are set, and the
                        ' start button and both mode buttons are enabled again.
                        IsStopSingleSearch = True
                        IsFindMod = True
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = ModV.Addr
                        TxtU0.Text = ModV.U0
                        TxtI0.Text = ModV.I0
                        TxtUbb.Text = ModV.Ubb
                        TxtIbb.Text = ModV.Ibb
                        LabelBBH.Text = ModV.Version
                        ' The address list is rebuilt to hold only the found address, and
                        ' selecting index 0 makes it the current entry.
                        CmbDtAddr.Items.Clear()
                        CmbDtAddr.Items.Add(ModV.Addr.ToString.Trim)
                        CmbDtAddr.SelectedIndex = 0
                        Lblinf.Text = "设备搜索成功"
                        ' Shows the trimmed port name, then the baud rate and the trimmed port
                        ' settings joined by a comma, e.g. 9600 followed by the settings text.
                        TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    Else
                        If RadioButton2.Checked = True Then     '单一搜索
                            ' Single search appends one row per reply instead of replacing earlier
                            ' rows. The first column stays blank, and the subitems follow in the
                            ' order address, U0, I0, Ubb, Ibb, version.
                            LVAddr.BeginUpdate()
                            Dim lvt As New ListViewItem("")
                            LVAddr.Items.Add(lvt)
                            lvt.SubItems.Add(ModV.Addr)
                            lvt.SubItems.Add(ModV.U0)
                            lvt.SubItems.Add(ModV.I0)
                            lvt.SubItems.Add(ModV.Ubb)
                            lvt.SubItems.Add(ModV.Ibb)
                            lvt.SubItems.Add(ModV.Version)
                            LVAddr.EndUpdate()
                        End If
                    End If
                ElseIf ModV.DataType = Modbus84.CommandType.ReadInU0 Then
                    TxtU0_Set.Text = ModV.U0
                    TxtI0_Set.Text = ModV.I0
                    TL2.Text = "读进线电压量程电流量程成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadInUbb Then
                    TxtUbb_Set.Text = ModV.Ubb
                    TxtIbb_Set.Text = ModV.Ibb
                    TL2.Text = "读进线电压变比电流变比成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadData Then
                    ' mobj is reused for both list views: first LVDCS with ValueHsh, then LvDN
                    ' with ValueElecHsh, each passed through Invoke to mChangeText.
                    Dim mobj(1) As Object
                    mobj(0) = LVDCS
                    mobj(1) = ModV.ValueHsh
                    Me.Invoke(mChangeText, mobj)
                    ' The last UpdateReal argument is True only when the trimmed user name equals
                    ' CheckTest. Otherwise both calls pass the same module address, module name
                    ' and communication mode.
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModV.ValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModV.ValueHsh, CmbCommModel.Text.Trim, False)
                    End If
                    ' Fills TxtSetDND0 to TxtSetDND7 from Dnarr(0) to Dnarr(7). A missing control
                    ' comes back as Nothing and a short Dnarr throws; either way the Catch is
                    ' reached after LVDCS has already been updated.
                    For i As Integer = 0 To 7
                        Dim mt As TextBox = Me.Panel1.Controls.Item("TxtSetDND" & i.ToString.Trim)
                        mt.Text = ModV.Dnarr(i)
                    Next

                    mobj(0) = LvDN
                    mobj(1) = ModV.ValueElecHsh
                    Me.Invoke(mChangeText, mobj)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModV.ValueElecHsh, CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModV.ValueElecHsh, CmbCommModel.Text.Trim, False)
                    End If
                    TL2.Text = "读电参数成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadColdData1 Or ModV.DataType = Modbus84.CommandType.ReadColdData2 Then
                    Dim mobj(1) As Object
                    mobj(0) = ListView1
                    mobj(1) = ModV.ValueHsh
                    Me.Invoke(mChangeText, mobj)
                    TL2.Text = "读冻结数据成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadTime Then
                    TxtYear.Text = ModV.Year
                    TxtMonth.Text = ModV.Month
                    TxtDay.Text = ModV.Day
                    TxtHour.Text = ModV.Hour
                    TxtMinute.Text = ModV.Minute
                    TxtSecond.Text = ModV.Second
                    TL2.Text = "读时钟数据成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadPara Then
                    ' The read address goes both into the edit box and into the text of CmbDtAddr.
                    TxtSetAddr.Text = ModV.Addr
                    CmbDtAddr.Text = ModV.Addr.ToString.Trim
                    ' Four baud/parity pairs, CmbSetBTL0..3 and CmbSetVerfy0..3, are found by name
                    ' inside Gpara. An index outside a combo's item range throws and leaves the
                    ' later pairs unchanged.
                    For kk As Integer = 0 To 3
                        Dim m As ComboBox = Me.Gpara.Controls.Item("CmbSetBTL" & kk.ToString.Trim)
                        m.SelectedIndex = ModV.BtlIndex(kk)
                        Dim mVerfy As ComboBox = Me.Gpara.Controls.Item("CmbSetVerfy" & kk.ToString.Trim)
                        mVerfy.SelectedIndex = ModV.VerfyIndex(kk)
                    Next
                    TL2.Text = "读基本参数配置成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadMC Then
                    CmbMC.SelectedIndex = ModV.MCtypeIndex
                    TL2.Text = "读脉冲参数配置成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetPara Then
                    ' Once the device confirms the new parameters, the local baud rate follows the
                    ' text of CmbSetBTL0, e.g. 9600, first in P_BTL and then on SerialPort1. Text
                    ' that is not a number throws here, before the port changes.
                    LocalData.P_BTL = CmbSetBTL0.Text
                    LocalData.SerialPort1.BaudRate = LocalData.P_BTL
                    TL2.Text = "基本参数设置成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetMC Then
                    TL2.Text = "设置脉冲参数成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetInU0 Then
                    TL2.Text = "设置进线电压量程电流量程成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetInUbb Then
                    TL2.Text = "设置进线电压量程电流变比成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ClearElec Then
                    TL2.Text = "电能清零成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadCBB Then
                    For i As Integer = 0 To 3
                        Dim mchk As CheckBox = Me.GroupBox2.Controls.Item("ChkZX" & i.ToString.Trim)
                        If ModV.IsCbb(i) = True Then
                            mchk.Checked = True
                        Else
                            mchk.Checked = False
                        End If
                    Next
                    TL2.Text = "读参数成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetCBB Then
                    TL2.Text = "设置参数成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadState_ZT Then
                    TL2.Text = "读开关量模块通讯状态"
                    ' Each channel drives a pair of radio buttons. Only the exact text 成功 checks
                    ' the success button; any other value checks the other button of the pair.
                    If ModV.State_ZT1 = "成功" Then
                        RadTX_1.Checked = True
                        RadioButton6.Checked = False
                    Else
                        RadTX_1.Checked = False
                        RadioButton6.Checked = True
                    End If
                    If ModV.State_ZT2 = "成功" Then
                        RadTX_2.Checked = True
                        RadioButton7.Checked = False
                    Else
                        RadioButton7.Checked = True
                        RadTX_2.Checked = False
                    End If

                ElseIf ModV.DataType = Modbus84.CommandType.ReadOutI Then
                    ' Rows come back ordered by 路数 ascending, so row i receives OutI(i). The row
                    ' count bounds the loop, so OutI needs at least that many entries, or the
                    ' Catch ends handling before Edit runs.
                    Dim ConnI As String = "select * from 量程变比  order by 路数 asc"
                    LogicLL = New WorkLogic
                    Dim dt As DataTable = LogicLL.GetDataTable(ConnI)
                    For i As Integer = 0 To dt.Rows.Count - 1
                        dt.Rows(i).Item("电流量程") = ModV.OutI(i)
                    Next
                    ' The edited table goes to LogicLL.Edit, and the grid is bound to a copy of it
                    ' rather than to dt itself.
                    LogicLL.Edit(dt)
                    Me.DataGridView1.DataSource = dt.Copy
                    ' The three grids bind copies of the same table and hide different columns.
                    ' Column 0 is kept read-only in each.
                    Me.DataGridView1.Columns(2).Visible = False
                    Me.DataGridView1.Columns(3).Visible = False
                    Me.DataGridView1.Columns(4).Visible = False
                    Me.DataGridView1.Columns(0).ReadOnly = True
                    ' OutIHsh is emptied after a successful read when it exists. OutBBhsh and
                    ' OutUhsh are handled the same way in the two branches below.
                    If OutIHsh IsNot Nothing Then OutIHsh.Clear()
                    TL2.Text = "读出线电流量程成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetOutI Then
                    TL2.Text = "设置出线电流量程成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadOutBB Then
                    ' Same flow as the range read, but the decoded ratios go into the 电流变比 column
                    ' of each row, in 路数 order.
                    Dim ConnI As String = "select * from 量程变比  order by 路数 asc"
                    LogicLL = New WorkLogic
                    Dim dt As DataTable = LogicLL.GetDataTable(ConnI)
                    For i As Integer = 0 To dt.Rows.Count - 1
                        dt.Rows(i).Item("电流变比") = ModV.OutIbb(i)
                    Next
                    LogicLL.Edit(dt)
                    ' Hiding columns 1, 3 and 4 leaves columns 0 and 2 visible here. DataGridView1
                    ' shows columns 0 and 1, and DataGridView3 shows columns 0 and 3.
                    Me.DataGridView2.DataSource = dt.Copy
                    Me.DataGridView2.Columns(1).Visible = False
                    Me.DataGridView2.Columns(3).Visible = False
                    Me.DataGridView2.Columns(4).Visible = False
                    Me.DataGridView2.Columns(0).ReadOnly = True
                    If OutBBhsh IsNot Nothing Then OutBBhsh.Clear()
                    TL2.Text = "读出线电流变比成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetOutBB Then
                    TL2.Text = "设置出线电流变比成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadOutU Then
                    Dim ConnI As String = "select * from 量程变比  order by 路数 asc"
                    LogicLL = New WorkLogic
                    Dim dt As DataTable = LogicLL.GetDataTable(ConnI)
                    For i As Integer = 0 To dt.Rows.Count - 1
                        dt.Rows(i).Item("电压") = ModV.OutU(i)
                    Next
                    LogicLL.Edit(dt)
                    Me.DataGridView3.DataSource = dt.Copy
                    Me.DataGridView3.Columns(1).Visible = False
                    Me.DataGridView3.Columns(2).Visible = False
                    Me.DataGridView3.Columns(4).Visible = False
                    Me.DataGridView3.Columns(0).ReadOnly = True
                    If OutUhsh IsNot Nothing Then OutUhsh.Clear()
                    TL2.Text = "读取电流对应的电压成功"

                ElseIf ModV.DataType = Modbus84.CommandType.SetOutU Then
                    TL2.Text = "设置电流对应的电压成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadState Then

                    ' The number of items in CBDL bounds the loop, so ModV.State needs at least
                    ' that many entries. Item j is checked exactly when State(j) is True.
                    For j As Integer = 0 To CBDL.Items.Count - 1
                        If ModV.State(j) = True Then
                            CBDL.SetItemChecked(j, True)
                        Else
                            CBDL.SetItemChecked(j, False)
                        End If
                    Next
                    TL2.Text = "读状态值成功"
                ElseIf ModV.DataType = Modbus84.CommandType.ReadSwitchStateOUT Then
                    ' A SwitchState of 0 shows the off picture; any other value shows the on
                    ' picture.
                    If ModV.SwitchState = 0 Then
                        POutOn0.Visible = False
                        POutOff0.Visible = True
                    Else
                        POutOn0.Visible = True
                        POutOff0.Visible = False
                    End If
                    TL2.Text = "读继电器状态成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetSwitchStateOut Then
                    TL2.Text = "设置继电器输出状态成功"
                    ' Visibility is not taken from the reply: each indicator is inverted on its
                    ' own. The two stay opposite only if they were opposite before, e.g. on
                    ' visible with off hidden becomes on hidden with off visible.
                    If POutOn0.Visible = False Then
                        POutOn0.Visible = True
                    Else
                        POutOn0.Visible = False
                    End If
                    If POutOff0.Visible = False Then
                        POutOff0.Visible = True
                    Else
                        POutOff0.Visible = False
                    End If
                ElseIf ModV.DataType = Modbus84.CommandType.ClearElec Then
                    TL2.Text = "电能清零成功"
                ElseIf ModV.DataType = Modbus84.CommandType.SetTime Then
                    TL2.Text = "设置时钟成功"
                Else
                    ' Any DataType not matched above passes the whole ModuleValue through Invoke
                    ' to mShowOutData, and the status reports an outgoing-line parameter read.
                    Dim MobjI(0) As Object
                    MobjI(0) = ModV
                    Me.Invoke(mShowOutData, MobjI)
                    TL2.Text = "读出线参数成功"
                End If
            Else
                ' When no value comes back, this label is the only control that changes.
                Lblinf.Text = "通讯失败"
            End If

        Catch ex As Exception
            Lblinf.Text = "通讯失败：" & ex.Message
        End Try
    End Sub

End Class
