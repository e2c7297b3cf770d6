Imports System.IO.Ports
Imports System.Threading

Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

    Private Sub FrmM48A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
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
        dt = Logic.GetDataTable("select * from 存储设置 ")
        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0).Item("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            ElseIf dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                RbtnHour.Checked = True
                RbtnMinute.Checked = False
            ElseIf dt.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            End If
            If IsDBNull(dt.Rows(0).Item("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = dt.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If
        '------------------------------------------设置波特率、校验(4个端口)
        For k As Integer = 0 To 3
            Dim CmbBtl As ComboBox = Me.Controls.Find("CmbSetBTL" & k.ToString.Trim, True)(0)
            Dim CmbVerfy As ComboBox = Me.Controls.Find("CmbSetVerfy" & k.ToString.Trim, True)(0)
            If EquipData.ModBtlstr.Trim <> "" Then
                CmbBtl.Items.Clear()
                For Each s As String In EquipData.ModBtlstr.Trim.Split(",")
                    CmbBtl.Items.Add(s)
                Next
                CmbBtl.SelectedIndex = EquipData.ModbtlIndex
            End If
            CmbVerfy.Items.Clear()
            For Each s As String In EquipData.ModVerfyStr.Split(";")
                CmbVerfy.Items.Add(s)
            Next
            CmbVerfy.SelectedIndex = EquipData.ModVerfyIndex
        Next
        '------------------------------------------冻结数据时间
        For i As Integer = 10 To 99
            CmbYear.Items.Add(i)
        Next
        For i As Integer = 1 To 12
            CmbMonth.Items.Add(i)
        Next
        For i As Integer = 1 To 31
            CmbDay.Items.Add(i)
        Next
        For i As Integer = 0 To 23
            CmbHour.Items.Add(i)
        Next
        CmbYear.Text = Now.ToString("yy")
        CmbMonth.Text = Now.Month
        CmbDay.Text = Now.Day
        CmbHour.Text = Now.Hour

        InitControl()
        RealDataQueue = New Queue
        ManualReset = New System.Threading.ManualResetEvent(False)
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf AddDCS)
        mShowOutData = New ShowOutData(AddressOf AddOutData)
        mShowXLData = New ShowXLData(AddressOf AddXLData)
        ComPortThread = New System.Threading.Thread(New ThreadStart(AddressOf AnylizeData))
        ComPortThread.IsBackground = True
        ComPortThread.Start()
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        P_BTL = 9600
        ComSettings = "n,8,1"
        Call ButnStartServe_Click(sender, e)
    End Sub

    Private Sub FrmM48A_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub FrmM48A_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 按通讯方式发送一帧
    ''' </summary>
    Private Sub SendData(ByVal b_array() As Byte, ByVal Msg As String)
        LocalData.AddArr(b_array, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(b_array, 0, b_array.Length)
                TL2.Text = Msg
            Case "UDP"
                UDP.Send(Val(SelectedID), b_array)
            Case "TCP"
                TCP.Send(SelectedID, b_array)
        End Select
    End Sub

    Private Sub SendError(ByVal What As String, ByVal ex As Exception)
        If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
            MessageBox.Show("请先打开串口")
            Exit Sub
        End If
        LocalData.RecordError(LocalData.EquipData.ModName.Trim & What & " 报错:" & ex.Message & "时间:" & Now.ToString)
    End Sub

    Private Sub CmdSetUbb_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetUbb_Set.Click
        Try
            If Val(TxtUbb_Set.Text) < 1 Or Val(TxtUbb_Set.Text) > 65535 Then
                MessageBox.Show("电压变比设定值超出1～65535")
                Exit Sub
            End If
            If Val(TxtIbb_Set.Text) < 1 Or Val(TxtIbb_Set.Text) > 65535 Then
                MessageBox.Show("电流变比设定值超出1～65535")
                Exit Sub
            End If
            Dim mv As New Modbus48.ModuleValue
            mv.Ubb = Val(TxtUbb_Set.Text)
            mv.Ibb = Val(TxtIbb_Set.Text)
            SendData(New Modbus48().SetInUbb(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置进线电压变比电流变比...")
        Catch ex As Exception
            SendError("设置进线电压变比电流变比", ex)
        End Try
    End Sub

    Private Sub CmdReadMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadMC.Click
        Try
            LocalData.CommandName = "读脉冲"
            SendData(New Modbus48().ReadMC(Val(CmbDtAddr.Text)), "通讯状态: 正在读脉冲参数...")
        Catch ex As Exception
            SendError("读脉冲参数", ex)
        End Try
    End Sub

    Private Sub CmdSetMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetMC.Click
        Try
            Dim mv As New Modbus48.ModuleValue
            mv.MCtypeIndex = CmbMC.SelectedIndex
            SendData(New Modbus48().SetMC(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置脉冲参数...")
        Catch ex As Exception
            SendError("设置脉冲参数", ex)
        End Try
    End Sub

    Private Sub CmdReadZT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadZT.Click
        Try
            LocalData.CommandName = "读取开关模块通讯状态"
            SendData(New Modbus48().ReadState_ZT(Val(CmbDtAddr.Text)), "通讯状态: 正在读取开关模块通讯状态...")
        Catch ex As Exception
            SendError("读取开关模块通讯状态", ex)
        End Try
    End Sub

    Private Sub cmdReadZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadZero.Click
        Try
            LocalData.CommandName = "读零点屏蔽值"
            SendData(New Modbus48().ReadZero(Val(CmbDtAddr.Text)), "通讯状态: 正在读零点屏蔽值...")
        Catch ex As Exception
            SendError("读零点屏蔽值", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 零点屏蔽值按百分之一写入寄存器
    ''' </summary>
    Private Sub cmdWriteZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteZero.Click
        Try
            If Not IsNumeric(txtZero.Text) OrElse Val(txtZero.Text) < 0 OrElse Val(txtZero.Text) > 655.35 Then
                MessageBox.Show("零点屏蔽值必须为0～655.35的数字")
                Exit Sub
            End If
            Dim mv As New Modbus48.ModuleValue
            mv.Zero = Val(txtZero.Text) * 100
            SendData(New Modbus48().SetZero(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置零点屏蔽值...")
        Catch ex As Exception
            SendError("设置零点屏蔽值", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 单路屏蔽值：CmdSetZero_PB 对应 TxtPB0（寄存器130），CmdSetPBn 对应 TxtPBn（寄存器130+n）
    ''' </summary>
    Private Sub CmdSetPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetZero_PB.Click, _
            CmdSetPB1.Click, CmdSetPB2.Click, CmdSetPB3.Click, CmdSetPB4.Click, CmdSetPB5.Click, CmdSetPB6.Click, CmdSetPB7.Click, CmdSetPB8.Click, _
            CmdSetPB9.Click, CmdSetPB10.Click, CmdSetPB11.Click, CmdSetPB12.Click, CmdSetPB13.Click, CmdSetPB14.Click, CmdSetPB15.Click, CmdSetPB16.Click, _
            CmdSetPB17.Click, CmdSetPB18.Click, CmdSetPB19.Click, CmdSetPB20.Click, CmdSetPB21.Click, CmdSetPB22.Click, CmdSetPB23.Click, CmdSetPB24.Click, _
            CmdSetPB25.Click, CmdSetPB26.Click, CmdSetPB27.Click, CmdSetPB28.Click, CmdSetPB29.Click, CmdSetPB30.Click, CmdSetPB31.Click, CmdSetPB32.Click, _
            CmdSetPB33.Click, CmdSetPB34.Click, CmdSetPB35.Click, CmdSetPB36.Click, CmdSetPB37.Click, CmdSetPB38.Click, CmdSetPB39.Click, CmdSetPB40.Click, _
            CmdSetPB41.Click, CmdSetPB42.Click, CmdSetPB43.Click, CmdSetPB44.Click, CmdSetPB45.Click, CmdSetPB46.Click, CmdSetPB47.Click, CmdSetPB48.Click
        Try
            Dim n As Integer = 0
            If sender IsNot CmdSetZero_PB Then n = Val(CType(sender, Button).Name.Substring("CmdSetPB".Length))
            Dim Txt As TextBox = Me.Controls.Find("TxtPB" & n, True)(0)
            If Not IsNumeric(Txt.Text) OrElse Val(Txt.Text) < 0 OrElse Val(Txt.Text) > 20 Then
                MessageBox.Show("零点屏蔽值超出0%～20%")
                Exit Sub
            End If
            SendData(New Modbus48().SetDataPB(Val(CmbDtAddr.Text), 130 + n, CSng(Txt.Text)), "通讯状态: 正在设置屏蔽值...")
        Catch ex As Exception
            SendError("设置屏蔽值", ex)
        End Try
    End Sub

    Private Sub CmdSetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetAll.Click
        Try
            If Val(TxtAllZero.Text) < 0.0001 Or Val(TxtAllZero.Text) > 20 Then
                MessageBox.Show("零点屏蔽值超出0.0001%～20%")
                Exit Sub
            End If
            SendData(New Modbus48().SetDataAllPB(CInt(Val(CmbDtAddr.Text)), CSng(TxtAllZero.Text)), "通讯状态: 正在设置屏蔽值...")
        Catch ex As Exception
            SendError("设置屏蔽值", ex)
        End Try
    End Sub

    Private Sub CmdReadAllPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadAllPB.Click
        Try
            SendData(New Modbus48().ReadPBData(Val(CmbDtAddr.Text)), "通讯状态: 正在读取屏蔽值...")
        Catch ex As Exception
            SendError("读取屏蔽值", ex)
        End Try
    End Sub

    Private Sub CmdReadXL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadXL.Click
        Try
            LVXL.Items.Clear()
            LocalData.CommandName = "读电流功率需量"
            SendData(New Modbus48().ReadXLData(Val(CmbDtAddr.Text)), "通讯状态: 正在采集电流功率需量参数...")
        Catch ex As Exception
            SendError("读电流功率需量", ex)
        End Try
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

End Class
