' Sends commands to a metering module and decodes its Modbus replies into the form's controls and
' the 量程变比 table. The two click handlers build a frame for the selected model and the address in
' CmbDtAddr, then send it over the serial port, UDP or TCP, chosen by CmbCommModel. DataDeal60
' takes reply bytes and decodes them with Modbus60.DealData, passing the range and ratio values
' stored in LocalData for the module at LoopModNum. It then branches on the decoded DataType to
' fill text boxes, grids and check lists, write readings or table rows back through LocalData or
' WorkLogic, and report the outcome in TL2. Both paths share LocalData, the serial port,
' mWaitValue and the OutIHsh, OutBBhsh, OutUhsh and IZeroHsh tables.
Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 处理60B的数据
    ''' </summary>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Private Sub DataDeal60(ByVal data() As Byte)
        Try
            Dim func As New Modbus60
            Dim value As New Modbus60.ModuleValue
            ' DealData gets the four scaling values of the module at LoopModNum, so LoopModNum
            ' must point at the module that sent these bytes. A Nothing result means the frame
            ' could not be decoded and is reported as a communication failure below.
            value = func.DealData(data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
            If Not value Is Nothing Then
                If value.DataType = Modbus60.CommandType.SearchData Then
                    '表示自动搜索到了
                    IsFirstSelectTab = True
                    ' In single-device mode one reply ends the search. The search buttons are
                    ' reset, and the found address becomes the only entry in CmbDtAddr, so later
                    ' commands go to that device.
                    If RadioButton1.Checked Then '如果为单机测试
                        IsStopSingleSearch = True
                        IsFindMod = True
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = value.Addr
                        TxtU0.Text = value.U0
                        TxtI0.Text = value.I0
                        TxtUbb.Text = value.Ubb
                        TxtIbb.Text = value.Ibb
                        LabelBBH.Text = value.Version
                        LblModType.Text = value.ProductModel
                        CmbDtAddr.Items.Clear()
                        CmbDtAddr.Items.Add(value.Addr.ToString.Trim)
                        CmbDtAddr.SelectedIndex = 0
                        Lblinf.Text = "设备搜索成功"
                        TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    ElseIf RadioButton2.Checked Then '如果为循环测试
                        ' In loop mode each search reply appends one row, so several devices can
                        ' be listed. The blank first cell is needed because SubItems(0) is the
                        ' item text and the values start at column 1.
                        LVAddr.BeginUpdate()
                        Dim itm As New ListViewItem("") '首先得加一个项目
                        LVAddr.Items.Add(itm)
                        itm.SubItems.Add(value.Addr) '地址
                        itm.SubItems.Add(value.U0) '量程电压
                        itm.SubItems.Add(value.I0) '量程电流
                        itm.SubItems.Add(value.Ubb) '变比电压
                        itm.SubItems.Add(value.Ibb) '变比电流
                        itm.SubItems.Add(value.Version) '版本
                        LVAddr.EndUpdate()
                    End If
                ElseIf value.DataType = Modbus60.CommandType.ReadInU0 Then
                    TxtU0_Set.Text = value.U0
                    TxtI0_Set.Text = value.I0
                    Me.TL2.Text = "读进线电压量程电流量程成功"

                ElseIf value.DataType = Modbus60.CommandType.ReadInUbb Then
                    TxtUbb_Set.Text = value.Ubb
                    TxtIbb_Set.Text = value.Ibb
                    Me.TL2.Text = "读进线电压变比电流变比成功"


                ElseIf value.DataType = Modbus60.CommandType.ReadData Then
                    ' Invoke runs the mChangeText delegate synchronously on the thread that owns
                    ' the form's handle, passing the target list view and the decoded hash table.
                    Invoke(mChangeText, New Object() {LVDCS, value.ValueHsh})
                    '更新数据库中的相关数据，先判断账号是不是检测员
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, value.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, value.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                    End If
                    '读取到设置的东南路数
                    Dim i As Integer
                    For i = 0 To 7
                        Dim objTxt As TextBox
                        ' The eight boxes are found by name, TxtSetDND0 to TxtSetDND7, in Panel1.
                        ' If one is missing, objTxt is Nothing, and the NullReferenceException
                        ' lands in the Catch as "通讯失败".
                        objTxt = Panel1.Controls.Item("TxtSetDND" & i.ToString.Trim)
                        objTxt.Text = value.Dnarr(i)
                    Next
                    ' The energy values go to a second list view and are stored with the same user
                    ' rule as the electrical values above.
                    Invoke(mChangeText, New Object() {LvDN, value.ValueElecHsh})
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, value.ValueElecHsh, Me.CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, value.ValueElecHsh, Me.CmbCommModel.Text.Trim, False)
                    End If

                    Me.TL2.Text = "读电参数成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadColdData1 Or value.DataType = Modbus60.CommandType.ReadColdData2 Then
                    Invoke(mChangeText, New Object() {Me.ListView1, value.ValueHsh})
                    Me.TL2.Text = "读冻结数据成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadTime Then
                    TxtYear.Text = value.Year
                    TxtMonth.Text = value.Month
                    TxtDay.Text = value.Day
                    TxtHour.Text = value.Hour
                    TxtMinute.Text = value.Minute
                    TxtSecond.Text = value.Second
                    Me.TL2.Text = "读时钟数据成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadPara Then
                    TxtSetAddr.Text = value.Addr
                    CmbDtAddr.Text = value.Addr.ToString.Trim
                    Dim i As Integer
                    For i = 0 To 3
                        Dim CmbBtl As ComboBox
                        ' The baud and parity combos are found by name in Gpara, suffixes 0 to 3.
                        ' A BtlIndex or VerfyIndex value outside a combo's item range throws and
                        ' ends in the Catch.
                        CmbBtl = Gpara.Controls.Item("CmbSetBTL" & i.ToString.Trim)
                        CmbBtl.SelectedIndex = value.BtlIndex(i)
                        Dim cmbverfy As ComboBox
                        cmbverfy = Gpara.Controls.Item("CmbSetVerfy" & i.ToString.Trim)
                        cmbverfy.SelectedIndex = value.VerfyIndex(i)
                    Next
                    Me.TL2.Text = "读基本参数配置成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadMC Then
                    CmbMC.SelectedIndex = value.MCtypeIndex
                    Me.TL2.Text = "读脉冲参数配置成功"
                ElseIf value.DataType = Modbus60.CommandType.SetPara Then
                    ' The host port switches only after the device confirms SetPara. It takes the
                    ' baud text of CmbSetBTL0 alone, so later frames use the rate the device now
                    ' expects. The text is converted implicitly, and non-numeric text throws.
                    LocalData.P_BTL = CmbSetBTL0.Text
                    LocalData.SerialPort1.BaudRate = LocalData.P_BTL
                    Me.TL2.Text = "基本参数设置成功"
                ElseIf value.DataType = Modbus60.CommandType.SetMC Then
                    Me.TL2.Text = "设置脉冲参数成功"
                ElseIf value.DataType = Modbus60.CommandType.SetInU0 Then

                    Me.TL2.Text = "设置进线电压量程电流量程成功"

                ElseIf value.DataType = Modbus60.CommandType.SetInUbb Then

                    Me.TL2.Text = "设置进线电压量程电流变比成功"

                ElseIf value.DataType = Modbus60.CommandType.ClearElec Then

                    Me.TL2.Text = "电能清零成功"

                ElseIf value.DataType = Modbus60.CommandType.ReadCBB Then
                    Dim i As Integer
                    Dim chk As CheckBox
                    For i = 0 To 3
                        ' The check boxes ChkZX0 to ChkZX3 mirror IsCbb element by element.
                        chk = GroupBox2.Controls.Item("ChkZX" & i.ToString.Trim)
                        If value.IsCbb(i) Then
                            chk.Checked = True
                        Else
                            chk.Checked = False
                        End If
                    Next
                    Me.TL2.Text = "读参数成功"
                ElseIf value.DataType = Modbus60.CommandType.SetCBB Then
                    Me.TL2.Text = "设置参数成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadState_ZT Then
                    Me.TL2.Text = "读开关量模块通讯状态"
                    ' Each status is compared with the text "成功". Any other text, including an
                    ' empty one, selects the failure radio button of that pair.
                    If value.State_ZT1 = "成功" Then
                        RadTX_1.Checked = True
                        RadioButton6.Checked = False
                    Else
                        RadTX_1.Checked = False
                        RadioButton6.Checked = True
                    End If
                    If value.State_ZT2 = "成功" Then
                        RadTX_2.Checked = True
                        RadioButton7.Checked = False
                    Else
                        RadioButton7.Checked = True
                        RadTX_2.Checked = False
                    End If
                ElseIf value.DataType = Modbus60.CommandType.ReadOutI Then
                    Dim sql As String
                    ' Rows come back sorted by 路数, and row i takes OutI(i). The table order must
                    ' therefore match the order of channels in the reply. With 60 rows, OutI needs
                    ' at least 60 elements, or the loop throws.
                    sql = "select * from 量程变比 where 路数<=60  order by 路数 asc"
                    LogicLL = New WorkLogic
                    Dim dt As DataTable = LogicLL.GetDataTable(sql)
                    Dim i As Integer
                    For i = 0 To dt.Rows.Count - 1
                        dt.Rows(i).Item("电流量程") = value.OutI(i) '路数从1开始，总共60路,从0开始
                    Next
                    '先更新到数据库 
                    LogicLL.Edit(dt)
                    DataGridView1.DataSource = dt.Copy
                    ' Columns 2 to 4 are hidden, so this grid shows only the first two table
                    ' columns, and the first one cannot be edited.
                    DataGridView1.Columns(2).Visible = False
                    DataGridView1.Columns(3).Visible = False
                    DataGridView1.Columns(4).Visible = False
                    DataGridView1.Columns(0).ReadOnly = True
                    If Not OutIHsh Is Nothing Then
                        ' The pending-change table for this grid is emptied once the grid reloads
                        ' from the device.
                        OutIHsh.Clear()
                    End If
                    Me.TL2.Text = "读出线电流量程成功"
                ElseIf value.DataType = Modbus60.CommandType.SetOutI Then
                    Me.TL2.Text = "设置出线电流量程成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadOutBB Then
                    Dim sql As String
                    sql = "select * from 量程变比 where 路数<=60 order by 路数 asc"
                    LogicLL = New WorkLogic
                    Dim dt As DataTable = LogicLL.GetDataTable(sql)
                    Dim i As Integer
                    For i = 0 To dt.Rows.Count - 1
                        ' This works like the current-range branch, but fills 电流变比 and shows
                        ' column 2 instead of column 1.
                        dt.Rows(i).Item("电流变比") = value.OutIbb(i) '路数从1开始，总共60路,从0开始
                    Next
                    '先更新到数据库 
                    LogicLL.Edit(dt)
                    DataGridView2.DataSource = dt.Copy
                    DataGridView2.Columns(1).Visible = False
                    DataGridView2.Columns(3).Visible = False
                    DataGridView2.Columns(4).Visible = False
                    DataGridView2.Columns(0).ReadOnly = True
                    If Not OutBBhsh Is Nothing Then
                        OutBBhsh.Clear()
                    End If
                    Me.TL2.Text = "读出线电流变比成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadIZero Then
                    Dim sql As String
                    ' Only channels below 31 are read here, so at most 30 rows.
                    sql = "select * from 量程变比 where 路数< 31 order by 路数 asc"
                    LogicLL = New WorkLogic
                    Dim dt As DataTable = LogicLL.GetDataTable(sql)
                    ' IZero(0) is the overall value, scaled by the first row's current range. For
                    ' example, IZero(0)=500 with a range of 100 gives 500/10000*100 = 5.
                    txtZZero.Text = value.IZero(0) / 10000 * dt.Rows(0).Item("电流量程")
                    Dim i As Integer
                    For i = 0 To dt.Rows.Count - 1
                        ' Element 0 was used above, so row i takes IZero(i+1). With a raw 2500 and
                        ' a range of 20, 屏蔽值 is 2500/10000*20 = 5. An empty table throws at
                        ' dt.Rows(0) before this loop runs.
                        dt.Rows(i).Item("屏蔽值") = value.IZero(i + 1) / 10000 * dt.Rows(i).Item("电流量程")
                    Next
                    '先更新到数据库 
                    LogicLL.Edit(dt)
                    DataGridView4.DataSource = dt.Copy
                    DataGridView4.Columns(1).Visible = False
                    DataGridView4.Columns(2).Visible = False
                    DataGridView4.Columns(3).Visible = False
                    DataGridView4.Columns(0).ReadOnly = True
                    If Not IZeroHsh Is Nothing Then
                        IZeroHsh.Clear()
                    End If
                    Me.TL2.Text = "读电流零点屏蔽值成功"
                ElseIf value.DataType = Modbus60.CommandType.SetIZero Then
                    Me.TL2.Text = "设置电流零点屏蔽值成功"
                ElseIf value.DataType = Modbus60.CommandType.SetOutBB Then
                    Me.TL2.Text = "设置出线电流变比成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadOutU Then
                    Dim sql As String
                    sql = "select * from 量程变比 where 路数<=60  order by 路数 asc"
                    LogicLL = New WorkLogic
                    Dim dt As DataTable = LogicLL.GetDataTable(sql)
                    Dim i As Integer
                    For i = 0 To dt.Rows.Count - 1
                        ' Each row's 电压 takes OutU(i) in 路数 order, and the grid shows column 3 as
                        ' the value column.
                        dt.Rows(i).Item("电压") = value.OutU(i) '路数从1开始，总共60路,从0开始
                    Next
                    '先更新到数据库 
                    LogicLL.Edit(dt)
                    DataGridView3.DataSource = dt.Copy
                    DataGridView3.Columns(1).Visible = False
                    DataGridView3.Columns(2).Visible = False
                    DataGridView3.Columns(4).Visible = False
                    DataGridView3.Columns(0).ReadOnly = True
                    If Not OutUhsh Is Nothing Then
                        OutUhsh.Clear()
                    End If
                    Me.TL2.Text = "读取电流对应的电压成功"
                ElseIf value.DataType = Modbus60.CommandType.SetOutU Then
                    Me.TL2.Text = "设置电流对应的电压成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadState Then
                    Dim i As Integer
                    For i = 0 To 2
                        ' Items 0 to 2 of CBDL map straight to State(0) to State(2).
                        If value.State(i) = True Then
                            Me.CBDL.SetItemChecked(i, True)
                        Else
                            Me.CBDL.SetItemChecked(i, False)
                        End If
                    Next
                    ' For MODBUS60 the remaining 65 items come from State(86) upward. Item 3 reads
                    ' State(86), item 7 reads State(90), item 8 reads State(91), and item 67 reads
                    ' State(150).
                    If LocalData.EquipData.ModName.Trim = "MODBUS60" Then
                        For i = 3 To 7
                            If value.State(i + 83) = True Then
                                Me.CBDL.SetItemChecked(i, True)
                            Else
                                Me.CBDL.SetItemChecked(i, False)
                            End If
                        Next
                        For i = 8 To 67
                            If value.State(i + 83) = True Then
                                Me.CBDL.SetItemChecked(i, True)
                            Else
                                Me.CBDL.SetItemChecked(i, False)
                            End If
                        Next
                    Else
                        ' For other models items 3 to 32 read the same index. Items 33 to 62 are
                        ' shifted by 58: item 33 reads State(91), and item 62 reads State(120).
                        For i = 3 To 32
                            If value.State(i) = True Then
                                Me.CBDL.SetItemChecked(i, True)
                            Else
                                Me.CBDL.SetItemChecked(i, False)
                            End If
                        Next
                        For i = 33 To 62
                            If value.State(i + 58) = True Then
                                Me.CBDL.SetItemChecked(i, True)
                            Else
                                Me.CBDL.SetItemChecked(i, False)
                            End If
                        Next
                    End If
                    Me.TL2.Text = "读状态值成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadSwitchStateOUT Then
                    ' A zero SwitchState shows the off panel. Any other value shows the on panel.
                    If value.SwitchState = 0 Then
                        POutOn0.Visible = False
                        POutOff0.Visible = True
                    Else
                        POutOn0.Visible = True
                        POutOff0.Visible = False
                    End If
                    Me.TL2.Text = "读继电器状态成功"
                ElseIf value.DataType = Modbus60.CommandType.SetSwitchStateOut Then
                    Me.TL2.Text = "设置继电器输出状态成功"
                    ' A confirmed set does not carry the new state, so both panels are flipped
                    ' from their current visibility. This assumes exactly one of them was visible
                    ' before.
                    If Not POutOn0.Visible Then
                        POutOn0.Visible = True
                    Else
                        POutOn0.Visible = False
                    End If
                    If Not POutOff0.Visible Then
                        POutOff0.Visible = True
                    Else
                        POutOff0.Visible = False
                    End If
                ElseIf value.DataType = Modbus60.CommandType.SetTime Then

                    Me.TL2.Text = "设置时钟成功"
                ElseIf value.DataType = Modbus60.CommandType.ReadXL_In Then '读进线功率需量
                    ' The demand data is drawn through the mShowXLData_In delegate on the form's
                    ' thread, with the whole decoded value as its argument.
                    Invoke(mShowXLData_In, New Object() {value})
                    Me.TL2.Text = "读取进线电流功率需量成功"

                ElseIf value.DataType = Modbus60.CommandType.ReadXL_Out Then '读出线功率需量
                    Invoke(mShowXLData_Out, New Object() {value})
                    Me.TL2.Text = "读取出线电流功率需量成功"

                Else
                    ' Every DataType not matched above, not only the outgoing-line readings, ends
                    ' up in AddOutData.
                    AddOutData(value)  '读出线参数
                    Me.TL2.Text = "读出线参数成功"
                End If
            Else
                Lblinf.Text = "通讯失败"
            End If
        Catch ex As Exception
            Lblinf.Text = "通讯失败"
            ' The model name and the current time go into the error record. The user only sees the
            ' generic failure text.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "数据处理 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' 清除电能
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnClearDN_Click(sender As Object, e As EventArgs)
        Try
            ' The action proceeds only if the entered text equals one of the two strings below.
            ' Any other input, or closing the box, leaves silently without sending.
            Dim pwd = InputBox("请正确输入密码：", "密码输入")

            If pwd = "YOUR_PASSWORD" Or pwd = "your_password" Then
            Else
                Exit Sub
            End If
            Dim tmp() As Byte
            ' LCDGDTSD208 and the models of this form build a frame. For any other model tmp stays
            ' Nothing, and the send below throws into the Catch.
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD208"
                    Dim ObjFunc As New MIVOTIX_DTSD208Driver
                    Dim ObjValue As New MIVOTIX_DTSD208Driver.ModuleValue
                    ' Val turns the address text into a number. Text that is not numeric gives 0,
                    ' so the frame is built for address 0.
                    tmp = ObjFunc.ClearDN(Val(CmbDtAddr.Text))
                Case "MODBUS84"
                    Dim ObjFunc As New Modbus84
                    tmp = ObjFunc.ClearElec(Val(CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim ObjFunc As New Modbus60
                    tmp = ObjFunc.ClearElec(Val(CmbDtAddr.Text))
            End Select
            ' The finished frame goes to AddArr before it is sent, whichever link is used.
            LocalData.AddArr(tmp, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' The pause box holds seconds. For example, "2" gives mWaitValue = 2000.
                    ' Non-numeric text gives 0.
                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000 '多长时间没有收到串口数据
                    ' Both buffers are emptied before writing, so bytes left from an earlier
                    ' exchange are not taken as the reply to this command.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(tmp, 0, tmp.Length)
                    Me.TL2.Text = "通讯状态: 正在清除电能..."
                Case "UDP"
                    '将数据用UDP方式发送出去
                    UDP.Send(Val(SelectedID), tmp)
                Case "TCP"
                    '将数据用TCP方式发送出去
                    TCP.Send(SelectedID, tmp)
            End Select
        Catch ex As Exception
            ' On the serial link, any exception while the serial port is closed shows this message
            ' and is not logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                ' The handler returns here without writing a log entry.
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "清除电能 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' 读取出线电流量程
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnReadI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadI.Click
        ' The grid and its pending-change table are emptied before sending. They stay empty until
        ' the reply's ReadOutI branch in DataDeal60 refills them from the table.
        If Not OutIHsh Is Nothing Then
            OutIHsh.Clear()
        End If
        Me.DataGridView1.DataSource = Nothing
        Try
            ' CommandName records which request is outstanding while the reply is awaited.
            LocalData.CommandName = "读出线电流量程"
            Dim tmp() As Byte
            ' Only these three model names build a frame. For any other model tmp stays Nothing,
            ' and the code fails into the Catch.
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim ObjFunc As New Modbus84
                    ' The frame for this read comes from SearchSingleCmd with the address from
                    ' CmbDtAddr.
                    tmp = ObjFunc.SearchSingleCmd(Val(CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim ObjFunc As New Modbus60
                    tmp = ObjFunc.SearchSingleCmd(Val(CmbDtAddr.Text))
            End Select
            LocalData.AddArr(tmp, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    ' As in the clear command, the pause box is read in seconds and stored in
                    ' milliseconds.
                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000 '多长时间没有收到串口数据
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(tmp, 0, tmp.Length)
                    Me.TL2.Text = "通讯状态: 正在读取出线电流量程..."
                Case "UDP"
                    '将数据用UDP方式发送出去
                    UDP.Send(Val(SelectedID), tmp)
                Case "TCP"
                    '将数据用TCP方式发送出去
                    TCP.Send(SelectedID, tmp)
            End Select
        Catch ex As Exception
            ' On a closed serial port the user gets a prompt instead of a log entry. Exceptions on
            ' the UDP or TCP links are always logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取出线电流量程 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub

End Class
