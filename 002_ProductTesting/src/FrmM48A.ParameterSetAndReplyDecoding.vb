' Builds and sends the basic-parameter write for the LCPDM48A module, and decodes every reply from
' that module into the form's controls. BtnSetPara_Click checks the new address and the four port
' baud/parity selections, has Modbus48.SetPara build the frame, logs it through LocalData.AddArr
' and sends it over the serial port, UDP or TCP, as chosen in CmbCommModel. DataDeal48 decodes a
' reply with Modbus48.DealData, using the stored values of the module at LoopModNum, and branches
' on the reply's CommandType. Each branch fills controls, sets the status text in TL2, rewrites
' the 量程变比48 table or pushes real-time values through LocalData.UpdateReal. A successful SetPara
' reply also runs SetParaDeal.
Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

#Region "基本参数设置"
    ''' <summary>
    ''' Validates the inputs, then sends one frame and returns without waiting; the device's answer
    ''' arrives later and is handled in the SetPara branch of DataDeal48.
    ''' </summary>
    Private Sub BtnSetPara_Click(sender As Object, e As EventArgs) Handles BtnSetPara.Click
        Dim SendData As Byte() = Nothing
        Try
            ' Only the LCPDM48A model builds a frame; for any other model SendData is still
            ' Nothing when it reaches the logging and send steps below.
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim Mod48A As New Modbus48
                    Dim v As New ProductTesting.Modbus48.ModuleValue

                    ' Checks run in order and the first failure stops the click. Val reads the
                    ' leading digits, so "12a" gives 12 and passes the range check, but then fails
                    ' IsNumeric and gets the must-be-numeric message.
                    If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                        MessageBox.Show("地址设定值超出1～247")
                        Exit Sub
                    ElseIf Not IsNumeric(TxtSetAddr.Text) Then
                        MessageBox.Show("地址设定值必须为数字")
                        Exit Sub
                    ElseIf CmbSetBTL0.SelectedIndex < 0 Or CmbSetBTL1.SelectedIndex < 0 Or CmbSetBTL2.SelectedIndex < 0 Or CmbSetBTL3.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择波特率")
                        Exit Sub
                    ElseIf CmbSetVerfy0.SelectedIndex < 0 Or CmbSetVerfy1.SelectedIndex < 0 Or CmbSetVerfy2.SelectedIndex < 0 Or CmbSetVerfy3.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择校验方式和数据位")
                        Exit Sub
                    End If

                    ' TxtSetAddr holds the new address to be written into the device, not the
                    ' address the frame is sent to.
                    v.Addr = TxtSetAddr.Text
                    ' Index i of BtlIndex and VerfyIndex belongs to combo pair i; DataDeal48's
                    ' ReadPara branch writes the same indexes back into the same combos.
                    v.BtlIndex(0) = CmbSetBTL0.SelectedIndex
                    v.VerfyIndex(0) = CmbSetVerfy0.SelectedIndex
                    v.BtlIndex(1) = CmbSetBTL1.SelectedIndex
                    v.VerfyIndex(1) = CmbSetVerfy1.SelectedIndex
                    v.BtlIndex(2) = CmbSetBTL2.SelectedIndex
                    v.VerfyIndex(2) = CmbSetVerfy2.SelectedIndex
                    v.BtlIndex(3) = CmbSetBTL3.SelectedIndex
                    v.VerfyIndex(3) = CmbSetVerfy3.SelectedIndex

                    ' The frame goes to the device address currently shown in CmbDtAddr, so a
                    ' device keeps answering at its old address until this write succeeds.
                    SendData = Mod48A.SetPara(Val(CmbDtAddr.Text), v)
            End Select

            ' The frame is logged before it is sent, so it is recorded even when the send then
            ' fails.
            LocalData.AddArr(SendData, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    ' The pause box is scaled by 1000 into mWaitValue, so "1.5" gives 1500.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied first so that bytes left over from an earlier
                    ' exchange are not read as part of this command's reply.
                    LocalData.SerialPort1.DiscardInBuffer()           '清空缓冲区
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(SendData, 0, SendData.Length)   '向串口发送数组
                    TL2.Text = "通讯状态: 正在设置基本参数项..."

                Case "UDP"
                    ' UDP takes SelectedID as a number through Val, while TCP is given SelectedID
                    ' as it is.
                    UDP.Send(Val(SelectedID), SendData)

                Case "TCP"
                    TCP.Send(SelectedID, SendData)
            End Select

        Catch ex As Exception
            ' In serial mode with the port closed, the error is shown as an open-port prompt and is
            ' not recorded.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            ' Any other failure is only logged with the model name, message and current time; no
            ' message box is shown.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "48系列A档"
    ''' <summary>
    ''' Decodes one reply and updates the controls for its command type. A Nothing result means
    ''' decoding failed and only sets "通讯失败". Any exception thrown while updating controls is
    ''' recorded, and later steps in that branch are skipped.
    ''' </summary>
    Private Sub DataDeal48(data() As Byte)
        Try
            Dim Mod48A As New Modbus48
            Dim v As New ProductTesting.Modbus48.ModuleValue
            ' The stored U0, I0, ubb and Ibb of the module at LoopModNum go into the decoder, so
            ' LoopModNum must point at the module that sent this reply when the frame is decoded.
            v = Mod48A.DealData(data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))

            If Not v Is Nothing Then        '表明解析成功
                If v.DataType = Modbus48.CommandType.SearchData Then
                    ' A search reply in single mode (RadioButton1) stops the search and fills the
                    ' detail boxes. In list mode (RadioButton2) it only appends a row.
                    IsFirstSelectTab = True

                    If RadioButton1.Checked Then
                        ' These flags and the re-enabled buttons end the single-device search as
                        ' soon as the first valid reply arrives.
                        IsStopSingleSearch = True
                        IsFindMod = True

                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True

                        TxtAddr.Text = v.Addr
                        TxtU0.Text = v.U0
                        TxtI0.Text = v.I0
                        TxtUbb.Text = v.Ubb
                        TxtIbb.Text = v.Ibb
                        Me.LabelBBH.Text = v.Version

                        Lblinf.Text = "设备搜索成功"
                        ' The connection text is built from LocalData's serial settings whatever
                        ' the communication mode is.
                        TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim

                    ElseIf RadioButton2.Checked Then

                        LVAddr.BeginUpdate()
                        ' The row's first cell is left blank and the decoded fields follow as
                        ' subitems. Every search reply adds a new row, so a device that answers
                        ' twice is listed twice.
                        Dim item As New ListViewItem("")
                        LVAddr.Items.Add(item)
                        item.SubItems.Add(v.Addr)
                        item.SubItems.Add(v.U0)
                        item.SubItems.Add(v.I0)
                        item.SubItems.Add(v.Ubb)
                        item.SubItems.Add(v.Ibb)
                        item.SubItems.Add(v.Version)
                        LVAddr.EndUpdate()

                    End If

                ElseIf v.DataType = Modbus48.CommandType.ReadInU0 Then       '表明为读进线电压电流量程
                    TxtU0_Set.Text = v.U0
                    TxtI0_Set.Text = v.I0

                    TL2.Text = "读进线电压量程电流量程成功"
                ElseIf v.DataType = Modbus48.CommandType.ReadInUbb Then       '表明为读进线电压电流变比
                    TxtUbb_Set.Text = v.Ubb
                    TxtIbb_Set.Text = v.Ibb

                    TL2.Text = "读进线电压变比电流变比成功"
                ElseIf v.DataType = Modbus48.CommandType.ReadZero Then
                    ' The device reports the zero value in hundredths, so a raw 250 is shown as
                    ' 2.5.
                    txtZero.Text = v.Zero / 100
                    TL2.Text = "读零点屏蔽值成功"
                ElseIf v.DataType = Modbus48.CommandType.ReadData Then       '表明为读实时数据
                    Dim ps1(1) As Object
                    ps1(0) = LVDCS : ps1(1) = v.ValueHsh
                    ' Invoke runs mChangeText with the target list view and the decoded table, and
                    ' waits for it to finish before the next step.
                    Invoke(mChangeText, ps1)

                    ' The only difference between the two calls is the last argument, which is
                    ' True only for the user "CheckTest". The same choice is made again below for
                    ' the energy table.
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, v.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, v.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                    End If

                    Dim value As TextBox
                    ' Only index 0 is used, so just TxtSetDND0 is filled. Panel1.Controls(name)
                    ' finds only direct children of Panel1.
                    For i As Integer = 0 To 0
                        value = Panel1.Controls("TxtSetDND" & i.ToString.Trim)
                        value.Text = v.Dnarr(i)
                    Next

                    ps1(0) = LvDN : ps1(1) = v.ValueElecHsh
                    Invoke(mChangeText, ps1)

                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, v.ValueElecHsh, Me.CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, v.ValueElecHsh, Me.CmbCommModel.Text.Trim, False)
                    End If
                    TL2.Text = "读电参数成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadColdData1 Or v.DataType = Modbus48.CommandType.ReadColdData2 Then

                    Dim ps1(1) As Object
                    ps1(0) = ListView1 : ps1(1) = v.ValueHsh
                    Invoke(mChangeText, ps1)

                    TL2.Text = "读冻结数据成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadTime Then       '表明为读时钟数据
                    TxtYear.Text = v.Year
                    TxtMonth.Text = v.Month
                    TxtDay.Text = v.Day
                    TxtHour.Text = v.Hour
                    TxtMinute.Text = v.Minute
                    TxtSecond.Text = v.Second

                    TL2.Text = "读时钟数据成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadPara Then

                    TxtSetAddr.Text = v.Addr
                    ' Runs once for each of the four ports, matching the four combo pairs
                    ' validated and sent by BtnSetPara_Click.
                    For i As Integer = 0 To 3
                        ' Combos are found by name on the form (ports 0-1 sit in Gpara, 2-3 beside it).
                        ' An index the device returns outside a combo's item range throws, which
                        ' leaves the remaining combos unchanged.
                        Dim value As ComboBox = Me.Controls.Find("CmbSetBTL" & i.ToString.Trim, True)(0)
                        value.SelectedIndex = v.BtlIndex(i)
                        Dim verfy As ComboBox = Me.Controls.Find("CmbSetVerfy" & i.ToString.Trim, True)(0)
                        verfy.SelectedIndex = v.VerfyIndex(i)
                    Next

                    TL2.Text = "读基本参数配置成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadMC Then

                    ' The pulse type comes back as a list index, so it must fall inside CmbMC's
                    ' items.
                    CmbMC.SelectedIndex = v.MCtypeIndex

                    TL2.Text = "读脉冲参数配置成功"
                ElseIf v.DataType = Modbus48.CommandType.SetMC Then

                    TL2.Text = "设置脉冲参数成功"

                ElseIf v.DataType = Modbus48.CommandType.SetZero Then

                    TL2.Text = "设置零点屏蔽值成功"
                ElseIf v.DataType = Modbus48.CommandType.SetPara Then

                    ' SetParaDeal runs before the status text is set, so if it throws, TL2 keeps
                    ' its old text and the error is logged.
                    SetParaDeal()
                    TL2.Text = "基本参数设置成功"

                ElseIf v.DataType = Modbus48.CommandType.SetInU0 Then

                    TL2.Text = "设置进线电压量程电流量程成功"
                ElseIf v.DataType = Modbus48.CommandType.SetInUbb Then

                    TL2.Text = "设置进线电压量程电流变比成功"
                ElseIf v.DataType = Modbus48.CommandType.ClearElec Then

                    TL2.Text = "电能清零成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadCBB Then       '表明为读取常数变比成功

                    Dim value As CheckBox
                    For i As Integer = 0 To 3
                        ' ChkZX0 to ChkZX3 are looked up by name among GroupBox2's direct children
                        ' and follow IsCbb(0) to IsCbb(3).
                        value = GroupBox2.Controls("ChkZX" & i.ToString.Trim)
                        If v.IsCbb(i) = True Then value.Checked = True Else value.Checked = False
                    Next

                    TL2.Text = "读参数成功"
                ElseIf v.DataType = Modbus48.CommandType.SetCBB Then       '表明为 设置常数变比 成功

                    TL2.Text = "设置参数成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadState_ZT Then '表明为读取开关量通讯状态成功
                    Me.TL2.Text = "读开关量模块通讯状态"
                    ' Only the exact text "成功" counts as success; any other value checks the
                    ' opposite radio button of the pair.
                    If (v.State_ZT1 = "成功") Then
                        Me.RadTX_1.Checked = True
                        Me.RadioButton6.Checked = False
                    Else
                        Me.RadTX_1.Checked = False
                        Me.RadioButton6.Checked = True
                    End If

                    If v.State_ZT2 = "成功" Then
                        Me.RadTX_2.Checked = True
                        Me.RadioButton7.Checked = False
                    Else
                        Me.RadioButton7.Checked = True
                        Me.RadTX_2.Checked = False
                    End If

                ElseIf v.DataType = Modbus48.CommandType.ReadOutI Then       '表明为读出线电流量程成功
                    ' Rows are read in 路数 order, so the row with the lowest 路数 gets OutI(0), the
                    ' next gets OutI(1), and so on. If OutI has fewer entries than the table has
                    ' rows, the loop throws and Edit is never reached, so nothing is saved.
                    Dim Sql As String = "select * from 量程变比48  order by 路数 asc"
                    LogicLL = New WorkLogic()
                    Dim dtb1 As DataTable = LogicLL.GetDataTable(Sql)

                    For i As Integer = 0 To dtb1.Rows.Count - 1
                        dtb1.Rows(i).Item("电流量程") = v.OutI(i)
                    Next

                    ' The edited table is saved first. The grid is then bound to a copy, so edits
                    ' made in the grid do not change dtb1.
                    LogicLL.Edit(dtb1)  '对表格进行更新
                    DataGridView1.DataSource = dtb1.Copy     '将表格绑定到控件上

                    ' Each of the three grids keeps column 0 read-only and hides a different pair
                    ' among columns 1 to 3, so one of those columns stays visible.
                    DataGridView1.Columns(2).Visible = False
                    DataGridView1.Columns(3).Visible = False

                    DataGridView1.Columns(0).ReadOnly = True        '将第一列设为不可设

                    ' Any entries collected in OutIHsh before this reload are dropped.
                    If OutIHsh Is Nothing = False Then OutIHsh.Clear()
                    TL2.Text = "读出线电流量程成功"
                ElseIf v.DataType = Modbus48.CommandType.SetOutI Then    '表明为设置出线电流量程成功

                    TL2.Text = "设置出线电流量程成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadOutBB Then       '表明为读出线电流变比成功
                    ' Same reload, save and bind steps as the current-range branch, but the values
                    ' are written to the 电流变比 column.
                    Dim Sql As String = "select * from 量程变比48  order by 路数 asc"
                    LogicLL = New WorkLogic()
                    Dim dtb1 As DataTable = LogicLL.GetDataTable(Sql)

                    For i As Integer = 0 To dtb1.Rows.Count - 1
                        dtb1.Rows(i).Item("电流变比") = v.OutIbb(i)
                    Next

                    LogicLL.Edit(dtb1)  '对表格进行更新
                    DataGridView2.DataSource = dtb1.Copy     '将表格绑定到控件上

                    DataGridView2.Columns(1).Visible = False
                    DataGridView2.Columns(3).Visible = False

                    DataGridView2.Columns(0).ReadOnly = True        '将第一列设为不可设

                    If OutBBhsh Is Nothing = False Then OutBBhsh.Clear()
                    TL2.Text = "读出线电流变比成功"
                ElseIf v.DataType = Modbus48.CommandType.SetOutBB Then       '表明为设置出线电流变比成功

                    TL2.Text = "设置出线电流变比成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadOutU Then       '表明为读取电流对应的电压成功
                    ' Same steps again, but the values are written to the 电压 column and shown in
                    ' DataGridView3.
                    Dim Sql As String = "select * from 量程变比48  order by 路数 asc"
                    LogicLL = New WorkLogic()
                    Dim dtb1 As DataTable = LogicLL.GetDataTable(Sql)

                    For i As Integer = 0 To dtb1.Rows.Count - 1
                        dtb1.Rows(i).Item("电压") = v.OutU(i)
                    Next

                    LogicLL.Edit(dtb1)  '对表格进行更新
                    DataGridView3.DataSource = dtb1.Copy     '将表格绑定到控件上

                    DataGridView3.Columns(1).Visible = False
                    DataGridView3.Columns(2).Visible = False

                    DataGridView3.Columns(0).ReadOnly = True        '将第一列设为不可设

                    If OutUhsh Is Nothing = False Then OutUhsh.Clear()
                    TL2.Text = "读取电流对应的电压成功"
                ElseIf v.DataType = Modbus48.CommandType.SetOutU Then    '表明为设置电流对应的电压成功

                    TL2.Text = "设置电流对应的电压成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadState Then '表明为读取状态值成功
                    ' List items 0 and 1 map directly to State(0) and State(1).
                    For i As Integer = 0 To 1
                        If v.State(i) = True Then
                            CBDL.SetItemChecked(i, True)
                        Else
                            CBDL.SetItemChecked(i, False)
                        End If
                    Next

                    For i As Integer = 2 To CBDL.Items.Count - 1
                        ' From item 2 onward, item i reads State(86 + i), so item 2 reads
                        ' State(88) and item 3 reads State(89).
                        If v.State(86 + i) = True Then      '跳过差分态灯的选中状态
                            CBDL.SetItemChecked(i, True)
                        Else
                            CBDL.SetItemChecked(i, False)
                        End If
                    Next
                    TL2.Text = "读状态值成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadSwitchStateOUT Then     '读取开关量输出状态

                    ' A switch state of 0 shows the off picture; any nonzero value shows the on
                    ' picture.
                    If v.SwitchState = 0 Then                           '读取开关量输出成功
                        POutOn0.Visible = False
                        POutOff0.Visible = True

                    Else
                        POutOn0.Visible = True
                        POutOff0.Visible = False
                    End If

                    TL2.Text = "读继电器状态成功"
                ElseIf v.DataType = Modbus48.CommandType.SetSwitchStateOut Then       '表明为设置继电器输出状态成功
                    TL2.Text = "设置继电器输出状态成功"

                    ' The reply does not carry the new state, so both pictures are simply flipped:
                    ' if the on picture was showing, it is hidden and the off picture is shown.
                    If POutOn0.Visible = False Then POutOn0.Visible = True Else POutOn0.Visible = False
                    If POutOff0.Visible = False Then POutOff0.Visible = True Else POutOff0.Visible = False

                ElseIf v.DataType = Modbus48.CommandType.ClearElec Then       '表明为电能清零成功

                    TL2.Text = "电能清零成功"

                ElseIf v.DataType = Modbus48.CommandType.SetTime Then       '表明为设置时钟成功

                    TL2.Text = "设置时钟成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadZero Then
                    txtZero.Text = v.Zero / 100
                    TL2.Text = "读零点屏蔽值成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadPB Then
                    ' Fills 49 boxes, TxtPB0 to TxtPB48, from PBData indexes 0 to 48.
                    TxtPB0.Text = v.PBData(0)
                    TxtPB1.Text = v.PBData(1)
                    TxtPB2.Text = v.PBData(2)
                    TxtPB3.Text = v.PBData(3)
                    TxtPB4.Text = v.PBData(4)
                    TxtPB5.Text = v.PBData(5)
                    TxtPB6.Text = v.PBData(6)
                    TxtPB7.Text = v.PBData(7)
                    TxtPB8.Text = v.PBData(8)
                    TxtPB9.Text = v.PBData(9)
                    TxtPB10.Text = v.PBData(10)
                    TxtPB11.Text = v.PBData(11)
                    TxtPB12.Text = v.PBData(12)
                    TxtPB13.Text = v.PBData(13)
                    TxtPB14.Text = v.PBData(14)
                    TxtPB15.Text = v.PBData(15)
                    TxtPB16.Text = v.PBData(16)
                    TxtPB17.Text = v.PBData(17)
                    TxtPB18.Text = v.PBData(18)
                    TxtPB19.Text = v.PBData(19)
                    TxtPB20.Text = v.PBData(20)
                    TxtPB21.Text = v.PBData(21)
                    TxtPB22.Text = v.PBData(22)
                    TxtPB23.Text = v.PBData(23)
                    TxtPB24.Text = v.PBData(24)
                    TxtPB25.Text = v.PBData(25)
                    TxtPB26.Text = v.PBData(26)
                    TxtPB27.Text = v.PBData(27)
                    TxtPB28.Text = v.PBData(28)
                    TxtPB29.Text = v.PBData(29)
                    TxtPB30.Text = v.PBData(30)
                    TxtPB31.Text = v.PBData(31)
                    TxtPB32.Text = v.PBData(32)
                    TxtPB33.Text = v.PBData(33)
                    TxtPB34.Text = v.PBData(34)
                    TxtPB35.Text = v.PBData(35)
                    TxtPB36.Text = v.PBData(36)
                    TxtPB37.Text = v.PBData(37)
                    TxtPB38.Text = v.PBData(38)
                    TxtPB39.Text = v.PBData(39)
                    TxtPB40.Text = v.PBData(40)
                    TxtPB41.Text = v.PBData(41)
                    TxtPB42.Text = v.PBData(42)
                    TxtPB43.Text = v.PBData(43)
                    TxtPB44.Text = v.PBData(44)
                    TxtPB45.Text = v.PBData(45)
                    TxtPB46.Text = v.PBData(46)
                    TxtPB47.Text = v.PBData(47)
                    TxtPB48.Text = v.PBData(48)
                    TL2.Text = "读屏蔽值成功"
                ElseIf v.DataType = Modbus48.CommandType.SetPB Then
                    TL2.Text = "设置屏蔽值成功"

                ElseIf v.DataType = Modbus48.CommandType.ReadXL Then
                    Dim ps1(0) As Object
                    ps1(0) = v
                    ' The whole decoded object is passed to mShowXLData through Invoke, which also
                    ' waits for it to finish.
                    Invoke(mShowXLData, ps1)
                    TL2.Text = "读取电流功率需量成功"
                Else
                    ' Any reply type not matched above falls through to here and is shown through
                    ' mShowOutData as outgoing-line parameters.
                    Dim ps(0) As Object : ps(0) = v
                    Invoke(mShowOutData, ps)
                    TL2.Text = "读出线参数成功"

                End If
            Else
                ' A decoding failure is reported in Lblinf, not in TL2, so TL2 keeps showing the
                ' previous command's status.
                Lblinf.Text = "通讯失败"
            End If
        Catch ex As Exception
            ' The log entry carries the model name, the message and the current time; the user is
            ' not told.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "处理返回数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region
End Class
