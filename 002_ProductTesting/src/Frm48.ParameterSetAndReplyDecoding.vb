' Builds MODBUS48 request frames for the basic port parameters and for clearing stored energy, and
' sends them over the serial port, UDP or TCP according to the CmbCommModel text. DataDeal48 turns
' each decoded reply into UI updates, database edits or delegate calls, chosen by the reply's
' command type. Both senders hand the frame to LocalData.AddArr before writing it. Replies are
' decoded with the per-module voltage, current and ratio entries of LocalData at index LoopModNum,
' so LoopModNum must point at the module that sent the reply. Status text goes to TL2, and failed
' sends are logged through LocalData.RecordError.
Imports System.Data.OleDb
Imports Aspose.Cells
Imports System.IO.Ports
Imports ProductTesting.Loginfrm

Partial Public Class Frm48
  Inherits Form


  ''' <summary>
  ''' Builds a frame only when the current model name is MODBUS48. Each validation failure shows a
  ''' message and returns before anything is sent.
  ''' </summary>
  Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
    Try
      Dim data() As Byte
      If LocalData.EquipData.ModName.Trim = "MODBUS48" Then
        Dim LL_Modbus48 As New Modbus48
        Dim LL_ModValue48 As New Modbus48.ModuleValue
        ' Val yields 0 for text with no leading number, so "abc" fails this range check and shows
        ' the range message. The IsNumeric test below catches text such as "12a", where Val gives
        ' 12, which passes the range check.
        If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
          MessageBox.Show("地址设定值超出1～247")
          Exit Sub
        End If
        If Not IsNumeric(TxtSetAddr.Text) Then
          MessageBox.Show("地址设定值必须为数字")
          Exit Sub
        End If
        ' A SelectedIndex of -1 means nothing is chosen, so all four baud-rate boxes must have a
        ' selection.
        If CmbSetBTL0.SelectedIndex < 0 Or CmbSetBTL1.SelectedIndex < 0 Or CmbSetBTL2.SelectedIndex < 0 Or CmbSetBTL3.SelectedIndex < 0 Then
          MessageBox.Show("请从下拉列表中选择波特率")
          Exit Sub
        End If

        If CmbSetVerfy0.SelectedIndex < 0 Or CmbSetVerfy1.SelectedIndex < 0 Or CmbSetVerfy2.SelectedIndex < 0 Or CmbSetVerfy3.SelectedIndex < 0 Then
          MessageBox.Show("请从下拉列表中选择校验方式和数据位")
          Exit Sub
        End If
        ' Port i's baud index and parity index come from the combo boxes with suffix i. The
        ' ReadPara branch of DataDeal48 writes these indices back into the same boxes, so a read
        ' after a set shows the same selections.
        LL_ModValue48.Addr = TxtSetAddr.Text
        LL_ModValue48.BtlIndex(0) = CmbSetBTL0.SelectedIndex
        LL_ModValue48.VerfyIndex(0) = CmbSetVerfy0.SelectedIndex

        LL_ModValue48.BtlIndex(1) = CmbSetBTL1.SelectedIndex
        LL_ModValue48.VerfyIndex(1) = CmbSetVerfy1.SelectedIndex

        LL_ModValue48.BtlIndex(2) = CmbSetBTL2.SelectedIndex
        LL_ModValue48.VerfyIndex(2) = CmbSetVerfy2.SelectedIndex

        LL_ModValue48.BtlIndex(3) = CmbSetBTL3.SelectedIndex
        LL_ModValue48.VerfyIndex(3) = CmbSetVerfy3.SelectedIndex

        ' The target device address comes from CmbDtAddr, which a single-device search reply
        ' resets to the found address.
        data = LL_Modbus48.SetPara(Val(CmbDtAddr.Text), LL_ModValue48)
      End If


      LocalData.AddArr(data, True)
      ' Any CmbCommModel text other than the three cases sends nothing and shows no message.
      Select Case CmbCommModel.Text
        Case "串口"
          ' The pause box holds seconds and mWaitValue holds milliseconds: "1.5" gives 1500.
          mWaitValue = Val(TxtPause.Text.Trim) * 1000
          ' Both buffers are emptied before writing, so leftover bytes from an earlier exchange
          ' are not read as part of this reply.
          LocalData.SerialPort1.DiscardInBuffer()
          LocalData.SerialPort1.DiscardOutBuffer()
          LocalData.SerialPort1.Write(data, 0, data.Length)
          TL2.Text = "通讯状态: " & "正在设置基本参数项..."
        Case "UDP"
          UDP.Send(CLng(Val(SelectedID)), data)
        Case "TCP"
          TCP.Send(CLng(SelectedID), data)
      End Select

    Catch ex As Exception
      ' On the serial path with the port closed, any exception shows the open-port prompt and is
      ' not logged.
      If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
        MessageBox.Show("请先打开串口")
        Exit Sub
      End If
      ' The log line combines the model name, the operation name, the exception message and the
      ' current time.
      LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置基本电参数" & " 报错:" & ex.Message & "时间:" & Now.ToString)
    End Try

  End Sub

  ''' <summary>
  ''' Exceptions here are caught and dropped with no message or log entry, so a failing branch
  ''' simply leaves the UI partly updated.
  ''' </summary>
  Private Sub DataDeal48(ByVal data() As Byte)
    Try
      Dim LL_Modbus As New Modbus48
      Dim LL_ModValue48 As New Modbus48.ModuleValue
      ' DealData receives the scaling entries of the module at LoopModNum. A Nothing result means
      ' the reply could not be decoded and leads to the "通讯失败" label at the end.
      LL_ModValue48 = LL_Modbus.DealData(data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))

      If Not LL_ModValue48 Is Nothing Then

        ' Single search mode (RadioButton1) stops the search, re-enables the search controls and
        ' fills the detail fields. Batch mode (RadioButton2) only appends a row to LVAddr.
        If LL_ModValue48.DataType = Modbus48.CommandType.SearchData Then
          IsFirstSelectTab = True
          If RadioButton1.Checked = True Then
            IsStopSingleSearch = True
            IsFindMod = True
            BtnZNJC.Enabled = True
            BtnStopZNJC.Enabled = False
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            TxtAddr.Text = LL_ModValue48.Addr
            ' Reducing CmbDtAddr to the one found address makes every later request from this form
            ' go to that device.
            CmbDtAddr.Items.Clear()
            CmbDtAddr.Items.Add(LL_ModValue48.Addr.ToString.Trim)
            CmbDtAddr.SelectedIndex = 0
            TxtU0.Text = LL_ModValue48.U0
            TxtI0.Text = LL_ModValue48.I0
            TxtUbb.Text = LL_ModValue48.Ubb
            TxtIbb.Text = LL_ModValue48.Ibb
            LabelBBH.Text = LL_ModValue48.Version
            Lblinf.Text = "设备搜索成功"
            TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
          ElseIf RadioButton2.Checked = True Then
            LVAddr.BeginUpdate()
            ' The first column stays blank. The subitems follow the order Addr, U0, I0, Ubb, Ibb,
            ' Version, which must match the LVAddr column order.
            Dim lvi As New ListViewItem("")
            LVAddr.Items.Add(lvi)
            lvi.SubItems.Add(LL_ModValue48.Addr)
            lvi.SubItems.Add(LL_ModValue48.U0)
            lvi.SubItems.Add(LL_ModValue48.I0)
            lvi.SubItems.Add(LL_ModValue48.Ubb)
            lvi.SubItems.Add(LL_ModValue48.Ibb)
            lvi.SubItems.Add(LL_ModValue48.Version)
            LVAddr.EndUpdate()
          End If

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadInU0 Then

          TxtU0_Set.Text = LL_ModValue48.U0
          TxtI0_Set.Text = LL_ModValue48.I0
          TL2.Text = "读进线电压量程电流量程成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadInUbb Then
          TxtUbb_Set.Text = LL_ModValue48.Ubb
          TxtIbb_Set.Text = LL_ModValue48.Ibb
          TL2.Text = "读进线电压变比电流变比成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadZero Then
          ' The raw zero value is in hundredths: a raw 150 is shown as 1.5.
          txtZero.Text = LL_ModValue48.Zero / 100
          TL2.Text = "读零点屏蔽值成功"
          '读取点屏蔽值 
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadPB Then
          ' PBData is read at indices 0 through 48, so the reply must carry 49 values, one for
          ' each of TxtPB0..TxtPB48.
          TxtPB0.Text = LL_ModValue48.PBData(0)
          TxtPB1.Text = LL_ModValue48.PBData(1)
          TxtPB2.Text = LL_ModValue48.PBData(2)
          TxtPB3.Text = LL_ModValue48.PBData(3)
          TxtPB4.Text = LL_ModValue48.PBData(4)
          TxtPB5.Text = LL_ModValue48.PBData(5)
          TxtPB6.Text = LL_ModValue48.PBData(6)
          TxtPB7.Text = LL_ModValue48.PBData(7)
          TxtPB8.Text = LL_ModValue48.PBData(8)
          TxtPB9.Text = LL_ModValue48.PBData(9)
          TxtPB10.Text = LL_ModValue48.PBData(10)
          TxtPB11.Text = LL_ModValue48.PBData(11)
          TxtPB12.Text = LL_ModValue48.PBData(12)
          TxtPB13.Text = LL_ModValue48.PBData(13)
          TxtPB14.Text = LL_ModValue48.PBData(14)

          TxtPB15.Text = LL_ModValue48.PBData(15)
          TxtPB16.Text = LL_ModValue48.PBData(16)
          TxtPB17.Text = LL_ModValue48.PBData(17)
          TxtPB18.Text = LL_ModValue48.PBData(18)
          TxtPB19.Text = LL_ModValue48.PBData(19)
          TxtPB20.Text = LL_ModValue48.PBData(20)
          TxtPB21.Text = LL_ModValue48.PBData(21)
          TxtPB22.Text = LL_ModValue48.PBData(22)
          TxtPB23.Text = LL_ModValue48.PBData(23)
          TxtPB24.Text = LL_ModValue48.PBData(24)
          TxtPB25.Text = LL_ModValue48.PBData(25)
          TxtPB26.Text = LL_ModValue48.PBData(26)
          TxtPB27.Text = LL_ModValue48.PBData(27)
          TxtPB28.Text = LL_ModValue48.PBData(28)
          TxtPB29.Text = LL_ModValue48.PBData(29)
          TxtPB30.Text = LL_ModValue48.PBData(30)
          TxtPB31.Text = LL_ModValue48.PBData(31)
          TxtPB32.Text = LL_ModValue48.PBData(32)
          TxtPB33.Text = LL_ModValue48.PBData(33)
          TxtPB34.Text = LL_ModValue48.PBData(34)
          TxtPB35.Text = LL_ModValue48.PBData(35)
          TxtPB36.Text = LL_ModValue48.PBData(36)
          TxtPB37.Text = LL_ModValue48.PBData(37)
          TxtPB38.Text = LL_ModValue48.PBData(38)
          TxtPB39.Text = LL_ModValue48.PBData(39)
          TxtPB40.Text = LL_ModValue48.PBData(40)
          TxtPB41.Text = LL_ModValue48.PBData(41)
          TxtPB42.Text = LL_ModValue48.PBData(42)
          TxtPB43.Text = LL_ModValue48.PBData(43)
          TxtPB44.Text = LL_ModValue48.PBData(44)
          TxtPB45.Text = LL_ModValue48.PBData(45)
          TxtPB46.Text = LL_ModValue48.PBData(46)
          TxtPB47.Text = LL_ModValue48.PBData(47)
          TxtPB48.Text = LL_ModValue48.PBData(48)
          TL2.Text = "读屏蔽值成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadData Then
          ' The same two-element array is reused for two mChangeText calls: first LVDCS with
          ' ValueHsh, then LvDN with ValueElecHsh. Me.Invoke runs the delegate on the form's UI
          ' thread.
          Dim objRealData(1) As Object
          objRealData(0) = LVDCS
          objRealData(1) = LL_ModValue48.ValueHsh
          Me.Invoke(mChangeText, objRealData)
          ' Each table is also passed to UpdateReal. The last argument is True only when the
          ' logged-in user name is "CheckTest".
          If LocalData.UserName.Trim = "CheckTest" Then
            LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, LL_ModValue48.ValueHsh, CmbCommModel.Text.Trim, True)
          Else
            LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, LL_ModValue48.ValueHsh, CmbCommModel.Text.Trim, False)
          End If
          ' The loop covers only i = 0, so only TxtSetDND0 receives Dnarr(0). If Panel1 has no
          ' control with that name, the lookup gives Nothing and the assignment throws into the
          ' silent Catch.
          For i As Integer = 0 To 0
            Dim TmpTxt As TextBox = Panel1.Controls("TxtSetDND" & i.ToString.Trim)
            TmpTxt.Text = LL_ModValue48.Dnarr(i)
          Next
          objRealData(0) = LvDN
          objRealData(1) = LL_ModValue48.ValueElecHsh
          Me.Invoke(mChangeText, objRealData)
          If LocalData.UserName.Trim = "CheckTest" Then
            LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, LL_ModValue48.ValueElecHsh, CmbCommModel.Text.Trim, True)
          Else
            LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, LL_ModValue48.ValueElecHsh, CmbCommModel.Text.Trim, False)
          End If
          TL2.Text = "读电参数成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadColdData1 Or LL_ModValue48.DataType = Modbus48.CommandType.ReadColdData2 Then
          Dim obj(1) As Object
          obj(0) = ListView1
          obj(1) = LL_ModValue48.ValueHsh
          Me.Invoke(mChangeText, obj)
          TL2.Text = "读冻结数据成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadTime Then
          TxtYear.Text = LL_ModValue48.Year
          TxtMonth.Text = LL_ModValue48.Month
          TxtDay.Text = LL_ModValue48.Day
          TxtHour.Text = LL_ModValue48.Hour
          TxtMinute.Text = LL_ModValue48.Minute
          TxtSecond.Text = LL_ModValue48.Second
          TL2.Text = "读时钟数据成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadPara Then
          TxtSetAddr.Text = LL_ModValue48.Addr
          For i As Integer = 0 To 3
            ' The combo boxes are found by name inside Gpara, so they must stay children of Gpara
            ' with these exact names.
            Dim Cmb As ComboBox = Gpara.Controls("CmbSetBTL" & i.ToString.Trim)
            Cmb.SelectedIndex = LL_ModValue48.BtlIndex(i)
            Dim CmbVerfy As ComboBox = Gpara.Controls("CmbSetVerfy" & i.ToString.Trim)
            CmbVerfy.SelectedIndex = LL_ModValue48.VerfyIndex(i)
          Next
          TL2.Text = "读基本参数配置成功"

          '读取脉冲参数配置
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadMC Then
          CmbMC.SelectedIndex = LL_ModValue48.MCtypeIndex

          TL2.Text = "读脉冲参数配置成功"


        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetMC Then
          TL2.Text = "设置脉冲参数成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetZero Then
          TL2.Text = "设置零点屏蔽值成功"

          '设置
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetPara Then
          ' SetParaDeal runs before the status text is updated.
          SetParaDeal()
          TL2.Text = "基本参数设置成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetInU0 Then
          TL2.Text = "设置进线电压量程电流量程成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetInUbb Then
          TL2.Text = "设置进线电压量程电流变比成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ClearElec Then
          TL2.Text = "电能清零成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadCBB Then
          For i As Integer = 0 To 3
            ' Checkbox ChkZXi in GroupBox2 mirrors flag IsCbb(i) for i = 0..3.
            Dim ChkH As CheckBox = GroupBox2.Controls("ChkZX" & i.ToString.Trim)
            If LL_ModValue48.IsCbb(i) = True Then
              ChkH.Checked = True
            Else
              ChkH.Checked = False
            End If
          Next
          TL2.Text = "读参数成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetCBB Then
          TL2.Text = "设置参数成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadState_ZT Then

          TL2.Text = "读开关量模块通讯状态"

          ' Only the exact text "成功" counts as success. Any other value selects the failure radio
          ' button in each pair.
          If LL_ModValue48.State_ZT1 = "成功" Then
            RadTX_1.Checked = True
            RadioButton6.Checked = False
          Else
            RadTX_1.Checked = False
            RadioButton6.Checked = True
          End If
          If LL_ModValue48.State_ZT2 = "成功" Then
            RadTX_2.Checked = True
            RadioButton7.Checked = False
          Else
            RadioButton7.Checked = True
            RadTX_2.Checked = False
          End If


        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadOutI Then
          ' The 量程变比48 table is read in 路数 order, and row i takes reply element OutI(i), so that
          ' order decides which channel each value lands on. Edit saves the table, and the grid is
          ' bound to a copy.
          Dim sel As String = "select * from 量程变比48  order by 路数 asc"
          LogicLL = New WorkLogic
          Dim dt As DataTable = LogicLL.GetDataTable(sel)
          For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i).Item("电流量程") = LL_ModValue48.OutI(i)
          Next
          LogicLL.Edit(dt)
          DataGridView1.DataSource = dt.Copy
          ' Each grid shows only its own value column. Here columns 2 and 3 are hidden and column
          ' 0 is locked against editing.
          DataGridView1.Columns(2).Visible = False
          DataGridView1.Columns(3).Visible = False
          DataGridView1.Columns(0).ReadOnly = True
          ' The cached OutIHsh contents are cleared once fresh values are shown.
          If Not OutIHsh Is Nothing Then OutIHsh.Clear()
          TL2.Text = "读出线电流量程成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetOutI Then
          TL2.Text = "设置出线电流量程成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadOutBB Then
          ' Same pattern as the current-range reply, but the 电流变比 column is filled from OutIbb.
          Dim sel As String = "select * from 量程变比48  order by 路数 asc"
          LogicLL = New WorkLogic
          Dim dt As DataTable = LogicLL.GetDataTable(sel)
          For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i).Item("电流变比") = LL_ModValue48.OutIbb(i)
          Next
          LogicLL.Edit(dt)
          DataGridView2.DataSource = dt.Copy
          DataGridView2.Columns(1).Visible = False
          DataGridView2.Columns(3).Visible = False
          DataGridView2.Columns(0).ReadOnly = True
          If Not OutBBhsh Is Nothing Then OutBBhsh.Clear()
          TL2.Text = "读出线电流变比成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetOutBB Then
          TL2.Text = "设置出线电流变比成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadOutU Then
          ' Same pattern again, filling the 电压 column from OutU and showing it in DataGridView3.
          Dim sel As String = "select * from 量程变比48  order by 路数 asc"
          LogicLL = New WorkLogic
          Dim dt As DataTable = LogicLL.GetDataTable(sel)
          For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i).Item("电压") = LL_ModValue48.OutU(i)
          Next
          LogicLL.Edit(dt)
          DataGridView3.DataSource = dt.Copy
          DataGridView3.Columns(1).Visible = False
          DataGridView3.Columns(2).Visible = False
          DataGridView3.Columns(0).ReadOnly = True
          If Not OutUhsh Is Nothing Then OutUhsh.Clear()
          TL2.Text = "读取电流对应的电压成功"


        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetOutU Then
          TL2.Text = "设置电流对应的电压成功"

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadState Then
          ' CBDL has one item per State flag, and its item count sets how many flags are read.
          For j As Integer = 0 To CBDL.Items.Count - 1
            If LL_ModValue48.State(j) = True Then
              CBDL.SetItemChecked(j, True)
            Else
              CBDL.SetItemChecked(j, False)
            End If
          Next
          TL2.Text = "读状态值成功"
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadSwitchStateOUT Then
          ' A SwitchState of 0 shows the off picture. Any other value shows the on picture.
          If LL_ModValue48.SwitchState = 0 Then
            POutOn0.Visible = False
            POutOff0.Visible = True
          Else
            POutOn0.Visible = True
            POutOff0.Visible = False
          End If
          TL2.Text = "读继电器状态成功"
          Exit Sub
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetSwitchStateOut Then
          TL2.Text = "设置继电器输出状态成功"
          ' The reply carries no state, so both pictures are simply toggled. The display stays
          ' correct only if the on and off pictures were opposite before the set command.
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
          Exit Sub
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ClearElec Then
          TL2.Text = "电能清零成功"
          Exit Sub
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetTime Then
          TL2.Text = "设置时钟成功"
          Exit Sub
        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.SetPB Then
          TL2.Text = "设置屏蔽值成功"
          Exit Sub

        ElseIf LL_ModValue48.DataType = Modbus48.CommandType.ReadXL Then
          ' Read-demand replies pass the whole decoded object to mShowXLData on the UI thread.
          Dim objall(0) As Object
          objall(0) = LL_ModValue48
          Me.Invoke(mShowXLData, objall)
          TL2.Text = "读取电流功率需量成功"
        Else
          ' Every command type not matched above is treated as outgoing-line data and handed to
          ' mShowOutData.
          Dim obj(0) As Object
          obj(0) = LL_ModValue48
          Me.Invoke(mShowOutData, obj)
          TL2.Text = "读出线参数成功"

        End If

      Else
        Lblinf.Text = "通讯失败"
      End If
    Catch ex As Exception
    End Try
  End Sub


  ''' <summary>
  ''' Clears stored energy, but only after a password prompt. A frame is built for the
  ''' LCDGDTSD208 and MODBUS48 models.
  ''' </summary>
  Private Sub BtnClearDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      Dim psw = InputBox("请正确输入密码：", "密码输入")
      ' Only these two exact spellings continue. Cancelling the InputBox returns an empty string,
      ' which also exits.
      If psw = "CLEAR_PASSWORD" Or psw = "clear_password" Then

      Else
        Return
      End If
      Dim data() As Byte
      ' The frame builder is chosen by model name. LCDGDTSD208 uses its own driver's ClearDN, and
      ' MODBUS48 uses ClearElec.
      If LocalData.EquipData.ModName.Trim = "LCDGDTSD208" Then
        Dim LL_MIVOTIX_DTSD208Driver As New MIVOTIX_DTSD208Driver
        Dim LL_ModValue208 As New MIVOTIX_DTSD208Driver.ModuleValue
        data = LL_MIVOTIX_DTSD208Driver.ClearDN(Val(CmbDtAddr.Text))
      ElseIf LocalData.EquipData.ModName.Trim = "MODBUS48" Then
        Dim LL_Modbus48 As New Modbus48
        data = LL_Modbus48.ClearElec(Val(CmbDtAddr.Text))
      End If
      LocalData.AddArr(data, True)
      Select Case CmbCommModel.Text
        Case "串口"
          ' Same send sequence as the parameter set: the pause is converted to milliseconds, the
          ' serial buffers are flushed, then the frame is written.
          mWaitValue = Val(TxtPause.Text.Trim) * 1000
          LocalData.SerialPort1.DiscardInBuffer()
          LocalData.SerialPort1.DiscardOutBuffer()
          LocalData.SerialPort1.Write(data, 0, data.Length)
          TL2.Text = "通讯状态: " & "正在清除电能..."
        Case "UDP"
          UDP.Send(CLng(Val(SelectedID)), data)
        Case "TCP"
          TCP.Send(CLng(SelectedID), data)
      End Select

    Catch ex As Exception
      ' With the serial path selected and the port closed, the user is prompted to open it and
      ' nothing is logged.
      If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
        MessageBox.Show("请先打开串口")
        Exit Sub
      End If
      LocalData.RecordError(LocalData.EquipData.ModName.Trim & "清除电能" & " 报错:" & ex.Message & "时间:" & Now.ToString)
    End Try

  End Sub

End Class
