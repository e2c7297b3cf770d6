Imports System.Threading

Partial Public Class Frm48
    Inherits System.Windows.Forms.Form

    Private Sub Frm48_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub Frm48_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Gathering is stopped before the link, so no request is sent while the port shuts down.
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    Private Sub Frm48_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Control.CheckForIllegalCrossThreadCalls = False

        Dim dt As DataTable
        Dim strArr() As String
        LoopModNum = 0
        ReDim LocalData.ModAddr(0), LocalData.ModU0(0), LocalData.ModI0(0), LocalData.Modubb(0), LocalData.ModIbb(0)
        ModAddr(0) = 1
        ModU0(0) = 250
        ModI0(0) = 5
        Modubb(0) = 1
        ModIbb(0) = 1
        LblModName.Text = EquipData.ModRealName.Trim + "产品检测--设备搜索"
        Me.Text = EquipData.ModRealName.Trim + "   产品测试"
        SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"
        '-----------------------------------------添加通讯方式
        strArr = EquipData.ModProtrolstr.Trim.Split(",")
        If strArr.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each item As String In strArr
                CmbCommModel.Items.Add(item)
            Next
            CmbCommModel.SelectedIndex = EquipData.ModProtrolIndex
        End If
        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        dt = Logic.DataQuery("select * from 存储设置 ")
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                RbtnHour.Checked = True
                RbtnMinute.Checked = False
            Else
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            End If
            TxtSaveSpan.Text = dt.Rows(0).Item("存储间隔").ToString.Trim
        End If
        '------------------------------------------设置波特率、校验
        Dim BtlArr() As String = EquipData.ModBtlstr.Trim.Split(",")
        Dim VerfyArr() As String = EquipData.ModVerfyStr.Trim.Split(";")
        For i As Integer = 0 To 3
            Dim CmbBtl As ComboBox = Gpara.Controls("CmbSetBTL" & i.ToString.Trim)
            Dim CmbVerfy As ComboBox = Gpara.Controls("CmbSetVerfy" & i.ToString.Trim)
            CmbBtl.Items.Clear()
            CmbBtl.Items.AddRange(BtlArr)
            CmbBtl.SelectedIndex = EquipData.ModbtlIndex
            CmbVerfy.Items.Clear()
            CmbVerfy.Items.AddRange(VerfyArr)
            CmbVerfy.SelectedIndex = EquipData.ModVerfyIndex
        Next
        '------------------------------------------冻结数据时间
        For i As Integer = 0 To 99
            CmbYear.Items.Add(Microsoft.VisualBasic.Right("0" & i, 2))
        Next
        For i As Integer = 1 To 12
            CmbMonth.Items.Add(Microsoft.VisualBasic.Right("0" & i, 2))
        Next
        For i As Integer = 1 To 31
            CmbDay.Items.Add(Microsoft.VisualBasic.Right("0" & i, 2))
        Next
        For i As Integer = 0 To 23
            CmbHour.Items.Add(Microsoft.VisualBasic.Right("0" & i, 2))
        Next
        CmbYear.SelectedIndex = Now.Year Mod 100
        CmbMonth.SelectedIndex = Now.Month - 1
        CmbDay.SelectedIndex = Now.Day - 1
        CmbHour.SelectedIndex = Now.Hour

        InitControl()
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf AddDCS)
        mShowOutData = New ShowOutData(AddressOf AddOutData)
        mShowXLData = New ShowXLData(AddressOf AddXLData)
        RealDataQueue = New Queue
        ManualReset = New System.Threading.ManualResetEvent(False)
        ComPortThread = New System.Threading.Thread(New ThreadStart(AddressOf AnylizeData))
        ComPortThread.IsBackground = True
        ComPortThread.Start()
        Timer1.Enabled = True
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        P_BTL = 9600
        ComSettings = "n,8,1"
        Call ButnStartServe_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Sends one built frame over the chosen link, as every request of this form does.
    ''' </summary>
    Private Sub SendCmd(ByVal Cmd() As Byte, ByVal Info As String)
        LocalData.AddArr(Cmd, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                TL2.Text = "通讯状态: " & Info
            Case "UDP"
                UDP.Send(Val(SelectedID), Cmd)
            Case "TCP"
                TCP.Send(SelectedID, Cmd)
        End Select
    End Sub

    '#######设置时钟#############
    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        Try
            If Not IsNumeric(TxtYear.Text.Trim) Or Not IsNumeric(TxtMonth.Text.Trim) Or Not IsNumeric(TxtDay.Text.Trim) Or Not IsNumeric(TxtHour.Text.Trim) Or Not IsNumeric(TxtMinute.Text.Trim) Or Not IsNumeric(TxtSecond.Text.Trim) Then
                MsgBox("时钟必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Not IsDate("20" & Microsoft.VisualBasic.Right("0" & TxtYear.Text.Trim, 2) & "-" & TxtMonth.Text.Trim & "-" & TxtDay.Text.Trim & " " & TxtHour.Text.Trim & ":" & TxtMinute.Text.Trim & ":" & TxtSecond.Text.Trim) Then
                MsgBox("设备时钟超出范围", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            LocalData.CommandName = "设置时钟"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim M48 As New Modbus48
                    Dim DeviceValue As New Modbus48.ModuleValue
                    DeviceValue.Year = TxtYear.Text.Trim()
                    DeviceValue.Month = TxtMonth.Text.Trim()
                    DeviceValue.Day = TxtDay.Text.Trim()
                    DeviceValue.Hour = TxtHour.Text.Trim
                    DeviceValue.Minute = TxtMinute.Text.Trim()
                    DeviceValue.Second = TxtSecond.Text.Trim
                    SendCmd(M48.SetTime(Val(CmbDtAddr.Text), DeviceValue), "正在设置设备的时钟参数...")
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置设备的时钟参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '###########冻结量一#############
    Private Sub BtnReadCold1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadCold1.Click
        Try
            If Not IsNumeric(TxtCount.Text.Trim) OrElse Val(TxtCount.Text) < 1 Or Val(TxtCount.Text) > 8784 OrElse Int(TxtCount.Text) <> TxtCount.Text Then
                MessageBox.Show("读取数据条数1～8784")
                Exit Sub
            End If
            ListView1.Items.Clear()
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    SendCmd(mdb.ReadColdData1(Val(CmbDtAddr.Text), CDbl(TxtCount.Text.Trim())), "正在读取冻结数据...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取冻结数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '#######读取冻结量二#########
    Private Sub BtnReadCold2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadCold2.Click
        Try
            ListView1.Items.Clear()
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    SendCmd(mdb.ReadColdData2(Val(CmbDtAddr.Text), CmbYear.Text, CmbMonth.Text, CmbDay.Text, CmbHour.Text), "正在读取冻结数据...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取冻结数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '########读取开关量########
    Private Sub BtnReadKG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadKG.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    SendCmd(mdb.ReadState(Val(CmbDtAddr.Text)), "正在状态及相序数据...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取开关量 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '########读取开关模块通讯状态########
    Private Sub CmdReadZT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadZT.Click
        Try
            LocalData.CommandName = "读取开关模块通讯状态"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    SendCmd(mdb.ReadState_ZT(Val(CmbDtAddr.Text)), "正在读取开关模块通讯状态...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取开关模块通讯状态 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '#########读进线电压量程电流量程#########
    Private Sub CmdReadU0_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadU0_Set.Click
        Try
            LocalData.CommandName = "读进线电压量程电流量程"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    SendCmd(mdb.ReadInU0(Val(CmbDtAddr.Text)), "正在读进线电压量程电流量程...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '########读进线电压变比电流变比########
    Private Sub CmdReadUbb_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadUbb_Set.Click
        Try
            LocalData.CommandName = "读进线电压变比电流变比"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    SendCmd(mdb.ReadInUbb(Val(CmbDtAddr.Text)), "正在读取基本配置参数...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '############ 设置U0I0 ##########
    Private Sub CmdSetU0_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetU0_Set.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim dl As New Modbus48
                    Dim ModuleValue As New Modbus48.ModuleValue
                    If Val(TxtU0_Set.Text) < 1 Or Val(TxtU0_Set.Text) > 6553 Then
                        MessageBox.Show("电压设定值超出1～6553")
                        Exit Sub
                    End If
                    If Val(TxtI0_Set.Text) < 1 Or Val(TxtI0_Set.Text) > 6553 Then
                        MessageBox.Show("电流设定值超出1～6553")
                        Exit Sub
                    End If
                    ModuleValue.U0 = Val(TxtU0_Set.Text) * 10
                    ModuleValue.I0 = Val(TxtI0_Set.Text) * 10
                    SendCmd(dl.SetInU0(Val(CmbDtAddr.Text), ModuleValue), "正在设置基本参数项...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '############ 设置Ubb Ibb ##########
    Private Sub CmdSetUbb_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetUbb_Set.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim dl As New Modbus48
                    Dim ModuleValue As New Modbus48.ModuleValue
                    If Val(TxtUbb_Set.Text) < 1 Or Val(TxtUbb_Set.Text) > 65535 Then
                        MessageBox.Show("电压变比设定值超出1～65535")
                        Exit Sub
                    End If
                    If Val(TxtIbb_Set.Text) < 1 Or Val(TxtIbb_Set.Text) > 65535 Then
                        MessageBox.Show("电流变比设定值超出1～65535")
                        Exit Sub
                    End If
                    ModuleValue.Ubb = Val(TxtUbb_Set.Text)
                    ModuleValue.Ibb = Val(TxtIbb_Set.Text)
                    SendCmd(dl.SetInUbb(Val(CmbDtAddr.Text), ModuleValue), "正在设置基本参数项...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '########读取脉冲########
    Private Sub CmdReadMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadMC.Click
        Try
            LocalData.CommandName = "读脉冲"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    SendCmd(mdb.ReadMC(Val(CmbDtAddr.Text)), "正在读取脉冲参数...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取脉冲参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '########设置脉冲########
    Private Sub CmdSetMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetMC.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    Dim ModuleValue As New Modbus48.ModuleValue
                    ModuleValue.MCtypeIndex = CmbMC.SelectedIndex
                    SendCmd(mdb.SetMC(Val(CmbDtAddr.Text), ModuleValue), "正在设置脉冲参数...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置脉冲参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '########读零点屏蔽值########
    Private Sub cmdReadZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadZero.Click
        Try
            LocalData.CommandName = "读零点屏蔽值"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    SendCmd(mdb.ReadZero(Val(CmbDtAddr.Text)), "正在读取零点屏蔽值...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取零点屏蔽值 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '########设置零点屏蔽值########
    Private Sub cmdWriteZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteZero.Click
        Try
            If Not IsNumeric(txtZero.Text.Trim) Then
                MessageBox.Show("零点屏蔽值必须为数字")
                Exit Sub
            End If
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mdb As New Modbus48
                    Dim ModuleValue As New Modbus48.ModuleValue
                    ' txtZero shows the value in units of 1/100, as the ReadZero reply fills it.
                    ModuleValue.Zero = Val(txtZero.Text) * 100
                    SendCmd(mdb.SetZero(Val(CmbDtAddr.Text), ModuleValue), "正在设置零点屏蔽值...")
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置零点屏蔽值 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

End Class
