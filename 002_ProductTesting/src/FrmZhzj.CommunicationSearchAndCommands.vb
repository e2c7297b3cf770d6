Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading

Partial Public Class FrmZhzj
    Inherits Form

    Private Delegate Sub ShowRealData(ByVal mv As Modzhzj.ModuleValue)
    Private Delegate Sub HARText(ByVal mv As Modzhzj.ModuleValue)
    Private Delegate Sub FreezeData(ByVal lv As ListView, ByVal mv As Modzhzj.ModuleValue)

    '冻结数据基地址：负荷记录、日冻结、结算日、历史报警
    Private Const LRDBase As Integer = &H1000
    Private Const DFDBase As Integer = &H2000
    Private Const SDDBase As Integer = &H3000
    Private Const HARBase As Integer = &H4000

    Private ClientThread As Thread '以太网客户端接收线程

#Region "建立通道"
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then
                    Delay(mWaitValue)
                    Dim Num As Integer = CType(Com, SerialPort).BytesToRead
                    Dim ComBuf(Num - 1) As Byte
                    CType(Com, SerialPort).Read(ComBuf, 0, ComBuf.Length)
                    RaiseEvent ReceiveD(0, ComBuf)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' TCP_Client：读取远程服务器发回的数据
    ''' </summary>
    Private Sub ClientReceive()
        Dim buf(1023) As Byte
        Try
            While Tcp_Client IsNot Nothing AndAlso Tcp_Client.Connected
                Dim n As Integer = Tcp_Client.GetStream.Read(buf, 0, buf.Length)
                If n <= 0 Then Exit While
                Dim Data(n - 1) As Byte
                Array.Copy(buf, Data, n)
                DataReceiveEvent(0, Data)
            End While
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            If isFirstRun Then
                AddHandler ReceiveD, AddressOf DataReceiveEvent
                isFirstRun = False
            End If
            TVAddr.Items.Clear()
            SelectedID = 0
            mSelectIP = ""
            mSelectPort = ""
            Select Case CmbCommModel.Text
                Case "串口"
                    LocalData.SerialPort1 = New SerialPort
                    Try
                        LocalData.SerialPort1.PortName = LocalData.PortName
                        LocalData.SerialPort1.Open()
                        LocalData.SerialPort1.BaudRate = LocalData.P_BTL
                        Select Case Mid(LocalData.ComSettings, 1, 1)
                            Case "n"
                                LocalData.SerialPort1.Parity = Parity.None
                            Case "e"
                                LocalData.SerialPort1.Parity = Parity.Even
                            Case "o"
                                LocalData.SerialPort1.Parity = Parity.Odd
                        End Select
                        LocalData.SerialPort1.DataBits = CInt(Mid(LocalData.ComSettings, 3, 1))
                        Select Case Mid(LocalData.ComSettings, 5)
                            Case "1"
                                LocalData.SerialPort1.StopBits = StopBits.One
                            Case "2"
                                LocalData.SerialPort1.StopBits = StopBits.Two
                            Case "1.5"
                                LocalData.SerialPort1.StopBits = StopBits.OnePointFive
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End Try
                    AddHandler LocalData.SerialPort1.DataReceived, AddressOf ComReceive
                    TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                Case "GPRS_TCP"
                    Gprs_Tcp = New TCPServer(True, TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
                    AddHandler Gprs_Tcp.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler Gprs_Tcp.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler Gprs_Tcp.DataArrivedHex, AddressOf DataReceiveEvent
                    If Not Gprs_Tcp.StartServe() Then
                        TL1.Text = "服务状态: 服务启动失败."
                        Exit Sub
                    End If
                    TL1.Text = "服务状态: 服务启动成功."
                Case "TCP_Server"
                    Tcp_Server = New TCPServer(False, TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
                    AddHandler Tcp_Server.ClientConnected, AddressOf ClientConnectedEvent
                    AddHandler Tcp_Server.DataArrivedHex, AddressOf DataReceiveEvent
                    If Not Tcp_Server.StartServe() Then
                        TL1.Text = "服务状态: 服务启动失败."
                        Exit Sub
                    End If
                    TL1.Text = "服务状态: 服务启动成功."
                Case "TCP_Client"
                    Tcp_Client = New TcpClient
                    Tcp_Client.Connect(TxtClientIP.Text.Trim, Val(TxtClientPort.Text.Trim))
                    ClientThread = New Thread(AddressOf ClientReceive)
                    ClientThread.IsBackground = True
                    ClientThread.Start()
                    TL1.Text = "服务状态: 已连接" & TxtClientIP.Text.Trim & ":" & TxtClientPort.Text.Trim
                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
                    AddHandler UDP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler UDP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler UDP.DataArrivedHex, AddressOf DataReceiveEvent
                    If Not UDP.StartServe() Then
                        TL1.Text = "服务状态: 服务启动失败."
                        Exit Sub
                    End If
                    TL1.Text = "服务状态: 服务启动成功."
            End Select
            ServerStarted = True
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            BtnPort.Enabled = False
            CmbCommModel.Enabled = False
            TabControl1.Enabled = True
        Catch ex As Exception
            TL1.Text = "服务状态: 服务启动失败."
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" + ex.Message + "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub ButnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStop.Click
        Try
            ServerStarted = False
            Select Case CmbCommModel.Text
                Case "串口"
                    If LocalData.SerialPort1 IsNot Nothing Then
                        LocalData.SerialPort1.Close()
                        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim() & "已经关闭."
                    End If
                Case "GPRS_TCP"
                    If Gprs_Tcp IsNot Nothing Then Gprs_Tcp.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                Case "TCP_Server"
                    If Tcp_Server IsNot Nothing Then Tcp_Server.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                Case "TCP_Client"
                    If Tcp_Client IsNot Nothing Then Tcp_Client.Close()
                    Tcp_Client = Nothing
                    TL1.Text = "服务状态: 连接已经断开."
                Case "UDP"
                    If UDP IsNot Nothing Then UDP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
            End Select
        Catch ex As Exception
        End Try
        TVAddr.Items.Clear()
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub

    Private Sub GPRSOnLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
        End SyncLock
        If Not TVAddr.Items.Contains(ID & "," & IP & ":" & Port) Then TVAddr.Items.Add(ID & "," & IP & ":" & Port)
    End Sub

    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock
        TVAddr.Items.Remove(ID & "," & IP & ":" & Port)
    End Sub

    Private Sub ClientConnectedEvent(ByVal IP As String, ByVal Port As Integer)
        TVAddr.Items.Add("0," & IP & ":" & Port)
    End Sub

    ''' <summary>
    ''' 设备信息列表中选择要通讯的终端：ID,IP:端口
    ''' </summary>
    Private Sub TVAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TVAddr.SelectedIndexChanged
        If TVAddr.SelectedItem Is Nothing Then Exit Sub
        Dim s() As String = TVAddr.SelectedItem.ToString.Split(New Char() {","c, ":"c})
        SelectedID = Val(s(0))
        mSelectIP = s(1)
        mSelectPort = s(2)
    End Sub

    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        Dim IsSerial As Boolean = (CmbCommModel.Text = "串口")
        Dim IsClient As Boolean = (CmbCommModel.Text = "TCP_Client")
        BtnPort.Visible = IsSerial
        Label52.Visible = Not IsSerial And Not IsClient
        TxtServerIP.Visible = Label52.Visible
        Label51.Visible = Label52.Visible
        TxtPort.Visible = Label52.Visible
        Label53.Visible = IsClient
        TxtClientIP.Visible = IsClient
        Label49.Visible = IsClient
        TxtClientPort.Visible = IsClient
        Label30.Visible = Not IsSerial And Not IsClient
        TVAddr.Visible = Label30.Visible
    End Sub

    ''' <summary>
    ''' 按通讯方式发送一帧
    ''' </summary>
    Private Sub SendData(ByVal arr() As Byte, ByVal Msg As String)
        LocalData.AddArr(arr, True)
        Me.TL2.Text = Msg
        Select Case CmbCommModel.Text
            Case "串口"
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(arr, 0, arr.Length)
            Case "GPRS_TCP"
                If SelectedID = 0 Then
                    MessageBox.Show("请选择GPRSID号!")
                    Exit Sub
                End If
                Gprs_Tcp.Send(SelectedID, arr)
            Case "TCP_Server"
                If mSelectIP = "" Then
                    MessageBox.Show("请选择客户端!")
                    Exit Sub
                End If
                Tcp_Server.Send(mSelectIP, mSelectPort, arr)
            Case "TCP_Client"
                Tcp_Client.Client.Send(arr)
            Case "UDP"
                If mSelectIP = "" Then
                    MessageBox.Show("请选择客户端!")
                    Exit Sub
                End If
                UDP.Send(mSelectIP, mSelectPort, arr)
        End Select
    End Sub

    Private Sub SendError(ByVal What As String, ByVal ex As Exception)
        Select Case CmbCommModel.Text
            Case "串口"
                MessageBox.Show("请先打开串口")
            Case "GPRS_TCP", "TCP_Server"
                MessageBox.Show("远程客户端已断开连接")
            Case "TCP_Client"
                MessageBox.Show("远程服务器端已断开连接")
            Case Else
                MessageBox.Show(ex.Message)
        End Select
        LocalData.RecordError(LocalData.EquipData.ModName.Trim & What & " 报错:" & ex.Message & "时间:" & Now.ToString)
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        TxtYear.Text = Now.ToString("yyyy")
        TxtMonth.Text = Now.ToString("MM")
        TxtDay.Text = Now.ToString("dd")
        TxtHour.Text = Now.ToString("HH")
        TxtMinute.Text = Now.ToString("mm")
        TxtSecond.Text = Now.ToString("ss")
        txtWeek.Text = Now.DayOfWeek
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then Timer2.Enabled = False
    End Sub
#End Region

#Region "搜索"
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            Stopflag = False
            IsFindMod = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            Dim Cmd() As Byte = New Modzhzj().SearchSingleCmd(0)
            If CmbCommModel.Text <> "串口" Then
                SendData(Cmd, "通讯状态: 正在搜索设备...")
                Exit Sub
            End If
            LocalData.AddArr(Cmd, True)
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            Lblinf.Text = "通讯状态: 正在搜索设备..."
            Dim btlStrs() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
            Dim verfys() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
            ' 每种校验方式下试遍所有波特率，收到回应即停止
            For i As Integer = 0 To verfys.Length - 1
                For j As Integer = 0 To btlStrs.Length - 1
                    If Stopflag Or IsFindMod Then Exit Sub
                    LocalData.SerialPort1.Close()
                    LocalData.SerialPort1.BaudRate = CInt(btlStrs(j).Trim)
                    Lblinf.Text = "正在检测:" & btlStrs(j).Trim & "," & verfys(i).Trim
                    Dim strs() As String = verfys(i).Trim.Split(",")
                    Select Case strs(0)
                        Case "n"
                            LocalData.SerialPort1.Parity = Parity.None
                        Case "e"
                            LocalData.SerialPort1.Parity = Parity.Even
                        Case "o"
                            LocalData.SerialPort1.Parity = Parity.Odd
                    End Select
                    LocalData.SerialPort1.DataBits = CInt(strs(1).Trim)
                    Select Case strs(2)
                        Case "1"
                            LocalData.SerialPort1.StopBits = StopBits.One
                        Case "1.5"
                            LocalData.SerialPort1.StopBits = StopBits.OnePointFive
                        Case "2"
                            LocalData.SerialPort1.StopBits = StopBits.Two
                    End Select
                    LocalData.SerialPort1.Open()
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                    LocalData.P_BTL = CInt(btlStrs(j).Trim)
                    LocalData.ComSettings = verfys(i).Trim
                    LocalData.Delay(mWaitValue + 600)
                Next
            Next
            If Not IsFindMod Then
                LocalData.Delay(2000)
                If Not IsFindMod Then
                    Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                    BtnStopZNJC_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            SendError("搜索设备", ex)
            BtnStopZNJC_Click(sender, e)
        End Try
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        Stopflag = True
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        LVAddr.Items.Clear()
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        SearchAddr = StartAddr
        TimSearchData.Enabled = True
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub BtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click
        TimSearchData.Enabled = False
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            LblSearchAddr.Text = SearchAddr
            SendData(New Modzhzj().SearchSingleCmd(SearchAddr), "通讯状态: 正在搜索设备...")
            LocalData.Delay(mWaitValue + 600)
            If SearchAddr < StopAddr Then
                SearchAddr = SearchAddr + 1
            Else
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("搜索完毕")
            End If
        Catch ex As Exception
            BtnStopSearch_Click(sender, e)
            SendError("搜索设备", ex)
        End Try
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVAddr.SelectedIndexChanged
        For Each sitem As ListViewItem In LVAddr.SelectedItems
            TxtAddr.Text = sitem.SubItems(1).Text.Trim
            lblDevice_addr.Text = sitem.SubItems(2).Text.Trim
            LblModType1.Text = sitem.SubItems(3).Text.Trim
            LblModType2.Text = sitem.SubItems(4).Text.Trim
            LabelBBH.Text = sitem.SubItems(5).Text.Trim
        Next
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' 离开搜索页时按搜索结果生成地址列表
        If Not TabControl1.SelectedIndex = 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            If RadioButton1.Checked Then
                ReDim ModAddr(0)
                ModAddr(0) = Val(TxtAddr.Text)
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf RadioButton2.Checked Then
                Dim MaxI As Integer = LVAddr.Items.Count
                ReDim ModAddr(MaxI - 1)
                CmbDtAddr.Items.Clear()
                For i As Integer = 0 To MaxI - 1
                    ModAddr(i) = Val(LVAddr.Items(i).SubItems(1).Text.Trim)
                    CmbDtAddr.Items.Add(ModAddr(i))
                Next
                If CmbDtAddr.Items.Count > 0 Then CmbDtAddr.SelectedIndex = 0
            End If
        End If
    End Sub
#End Region

#Region "参数读写"
    Private Sub SendCmd(ByVal arr() As Byte, ByVal Cmd As String, ByVal Msg As String)
        Try
            LocalData.CommandName = Cmd
            SendData(arr, Msg)
        Catch ex As Exception
            SendError(Msg, ex)
        End Try
    End Sub

    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        SendCmd(New Modzhzj().ReadPara(Val(CmbDtAddr.Text)), "读参数配置", "通讯状态: 正在读取基本参数...")
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        If Not IsNumeric(TxtSetAddr.Text) OrElse Val(TxtSetAddr.Text) < 1 OrElse Val(TxtSetAddr.Text) > 247 Then
            MessageBox.Show("地址设定值必须为1-247的数字")
            Exit Sub
        End If
        Dim mv As New Modzhzj.ModuleValue
        mv.Addr = Val(TxtSetAddr.Text)
        mv.BtlIndex = CmbSetBTL0.SelectedIndex
        mv.VerfyIndex = CmbSetVerfy0.SelectedIndex
        mv.Device_addr = txtDevice_addr.Text.Trim
        mv.Down_device1 = Val(txtDown_device1.Text)
        mv.Down_device2 = Val(txtDown_device2.Text)
        SendCmd(New Modzhzj().SetPara(Val(CmbDtAddr.Text), mv), "设置参数配置", "通讯状态: 正在设置基本参数...")
    End Sub

    Private Sub BtnSetNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetNet.Click
        Try
            Dim mv As New Modzhzj.ModuleValue
            mv.IPAddr = txtipAddr.Text.Trim
            mv.NetMask = txtNetMask.Text.Trim
            mv.NetGate = txtDefGate.Text.Trim
            mv.MacAddr = txtMacAddr.Text.Trim.Replace("-", "").Replace(":", "")
            For i As Integer = 0 To 2
                mv.SocketMod(i) = CType(Me.Controls.Find("cmbModel" & i, True)(0), ComboBox).SelectedIndex
                mv.SocketPort(i) = Val(Me.Controls.Find("txtPort" & i, True)(0).Text)
                mv.SocketIP(i) = Me.Controls.Find("txtPurpIp" & i, True)(0).Text.Trim
                mv.SocketPPort(i) = Val(Me.Controls.Find("txtPurpPort" & i, True)(0).Text)
            Next
            mv.blnReset = ChkReset.Checked
            SendCmd(New Modzhzj().SetNet(Val(CmbDtAddr.Text), mv), "设置网络配置参数", "通讯状态: 正在设置网络配置参数...")
        Catch ex As Exception
            MessageBox.Show("网络参数格式不正确")
        End Try
    End Sub

    Private Sub BtnRGprsE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRGprsE.Click
        SendCmd(New Modzhzj().ReadGprs(Val(CmbDtAddr.Text)), "读取GPRS使能", "通讯状态: 正在读取GPRS使能...")
    End Sub

    Private Sub BtnSGprsE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSGprsE.Click
        Dim mv As New Modzhzj.ModuleValue
        mv.GprsYesNo = chkGprsE.Checked
        SendCmd(New Modzhzj().SetGprs(Val(CmbDtAddr.Text), mv), "设置GPRS使能", "通讯状态: 正在设置GPRS使能...")
    End Sub

    Private Sub BtnReadAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadAlarm.Click
        SendCmd(New Modzhzj().ReadAlarm(Val(CmbDtAddr.Text)), "读取报警存储参数", "通讯状态: 正在读取报警参数...")
    End Sub

    Private Sub BtnSetAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetAlarm.Click
        Dim mv As New Modzhzj.ModuleValue
        mv.selAlarm = IIf(chkAlarm1.Checked, 1, 0) + IIf(chkAlarm2.Checked, 2, 0) + IIf(chkAlarm3.Checked, 4, 0) + IIf(chkAlarm4.Checked, 8, 0)
        mv.setBuzz = chkBuzz.Checked
        mv.V_exceed = Val(V_exceed.Text)
        mv.V_lack = Val(V_lack.Text)
        For i As Integer = 0 To 63
            mv.I_exceed(i) = Val(Me.Controls.Find("txtIexceed" & i, True)(0).Text)
        Next
        SendCmd(New Modzhzj().SetAlarm(Val(CmbDtAddr.Text), mv), "设置报警存储参数", "通讯状态: 正在设置报警参数...")
    End Sub

    ''' <summary>
    ''' 过流阈值全部重置为默认值
    ''' </summary>
    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        For i As Integer = 0 To 63
            Me.Controls.Find("txtIexceed" & i, True)(0).Text = txtDef.Text
        Next
    End Sub

    Private Sub BntReadSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntReadSave.Click
        SendCmd(New Modzhzj().ReadSave(Val(CmbDtAddr.Text)), "读冻结信息设定", "通讯状态: 正在读取冻结信息...")
    End Sub

    Private Sub BntSetSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntSetSave.Click
        Dim mv As New Modzhzj.ModuleValue
        mv.freeTime = Val(txtFHour.Text) * 256 + Val(txtFMinute.Text)
        mv.cutoTime = Val(txtSDay.Text) * 256 + Val(txtSHour.Text)
        mv.loadRecord = Val(txtLMinute.Text)
        SendCmd(New Modzhzj().SetSave(Val(CmbDtAddr.Text), mv), "设置冻结信息", "通讯状态: 正在设置冻结信息...")
    End Sub

    ''' <summary>
    ''' 电能清零须先输入密码
    ''' </summary>
    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        Dim pwd = InputBox("请正确输入密码：", "密码输入")
        If pwd = "YOUR_PASSWORD" Or pwd = "your_password" Then
            PassWordError.Text = ""
        Else
            PassWordError.Text = "密码错误"
            Exit Sub
        End If
        SendCmd(New Modzhzj().ClearE(Val(CmbDtAddr.Text)), "电能清零", "通讯状态: 正在清除电能...")
    End Sub

    Private Sub BtnReadRealData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadRealData.Click
        SendCmd(New Modzhzj().RealData(Val(CmbDtAddr.Text), CmbNoSelect.SelectedIndex), "读实时瞬时数据", "通讯状态: 正在读取实时数据...")
    End Sub

    Private Sub BtnReadLRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadLRD.Click
        LvLRD.Items.Clear()
        SendCmd(New Modzhzj().ReadColdData1(Val(CmbDtAddr.Text), LRDBase, Val(txtLRD.Text), cmbLRD.SelectedIndex), "读负荷记录电能数据", "通讯状态: 正在读取负荷记录...")
    End Sub

    Private Sub BtnReadDFD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDFD.Click
        LVDFD.Items.Clear()
        SendCmd(New Modzhzj().ReadColdData1(Val(CmbDtAddr.Text), DFDBase, Val(txtDFD.Text), cmbDFD.SelectedIndex), "读日冻结数据", "通讯状态: 正在读取日冻结数据...")
    End Sub

    Private Sub BtnReadSDD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadSDD.Click
        LvSDD.Items.Clear()
        SendCmd(New Modzhzj().ReadColdData1(Val(CmbDtAddr.Text), SDDBase, Val(txtSDD.Text), cmbSDD.SelectedIndex), "读结算日数据", "通讯状态: 正在读取结算日数据...")
    End Sub

    Private Sub BtnReadHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadHAR.Click
        SendCmd(New Modzhzj().ReadColdData2(Val(CmbDtAddr.Text), HARBase, Val(txtHAR.Text)), "读历史报警记录", "通讯状态: 正在读取历史报警记录...")
    End Sub
#End Region

#Region "数据处理"
    Private Sub DataDeal(ByVal data() As Byte)
        Try
            Dim mv As Modzhzj.ModuleValue = New Modzhzj().DealData(data)
            If mv Is Nothing Then
                Lblinf.Text = "通讯失败"
                Exit Sub
            End If
            Select Case mv.DataType
                Case Modzhzj.CommandType.SearchData
                    If RadioButton1.Checked Then
                        IsFindMod = True
                        Stopflag = True
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = mv.Addr
                        lblDevice_addr.Text = mv.Device_addr
                        LblModType1.Text = mv.Module_1
                        LblModType2.Text = mv.Module_2
                        LabelBBH.Text = mv.Version
                        CmbDtAddr.Items.Clear()
                        CmbDtAddr.Items.Add(mv.Addr)
                        CmbDtAddr.SelectedIndex = 0
                        Lblinf.Text = "设备搜索成功"
                        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    ElseIf RadioButton2.Checked Then
                        Dim lvt As New ListViewItem("")
                        LVAddr.Items.Add(lvt)
                        lvt.SubItems.Add(mv.Addr)
                        lvt.SubItems.Add(mv.Device_addr)
                        lvt.SubItems.Add(mv.Module_1)
                        lvt.SubItems.Add(mv.Module_2)
                        lvt.SubItems.Add(mv.Version)
                    End If
                Case Modzhzj.CommandType.ReadPara
                    TxtSetAddr.Text = mv.Addr
                    txtDevice_addr.Text = mv.Device_addr
                    CmbSetBTL0.SelectedIndex = mv.BtlIndex
                    CmbSetVerfy0.SelectedIndex = mv.VerfyIndex
                    txtDown_device1.Text = mv.Down_device1
                    txtDown_device2.Text = mv.Down_device2
                    TL2.Text = "读基本参数配置成功"
                Case Modzhzj.CommandType.SetPara
                    SetParaDeal()
                    TL2.Text = "基本参数设置成功"
                Case Modzhzj.CommandType.ReadNet
                    txtipAddr.Text = mv.IPAddr
                    txtNetMask.Text = mv.NetMask
                    txtDefGate.Text = mv.NetGate
                    txtMacAddr.Text = mv.MacAddr
                    For i As Integer = 0 To 2
                        CType(Me.Controls.Find("cmbModel" & i, True)(0), ComboBox).SelectedIndex = mv.SocketMod(i)
                        Me.Controls.Find("txtPort" & i, True)(0).Text = mv.SocketPort(i)
                        Me.Controls.Find("txtPurpIp" & i, True)(0).Text = mv.SocketIP(i)
                        Me.Controls.Find("txtPurpPort" & i, True)(0).Text = mv.SocketPPort(i)
                    Next
                    ChkReset.Checked = mv.blnReset
                    TL2.Text = "读取网络配置参数成功"
                Case Modzhzj.CommandType.SetNet
                    TL2.Text = "设置网络配置参数成功"
                Case Modzhzj.CommandType.ReadGprs
                    chkGprsE.Checked = mv.GprsYesNo
                    TL2.Text = "读取GPRS使能成功"
                Case Modzhzj.CommandType.SetGprs
                    TL2.Text = "设置GPRS使能成功"
                Case Modzhzj.CommandType.ReadAlarm
                    chkAlarm1.Checked = (mv.selAlarm And 1) <> 0
                    chkAlarm2.Checked = (mv.selAlarm And 2) <> 0
                    chkAlarm3.Checked = (mv.selAlarm And 4) <> 0
                    chkAlarm4.Checked = (mv.selAlarm And 8) <> 0
                    chkBuzz.Checked = mv.setBuzz
                    V_exceed.Text = mv.V_exceed
                    V_lack.Text = mv.V_lack
                    For i As Integer = 0 To 63
                        Me.Controls.Find("txtIexceed" & i, True)(0).Text = mv.I_exceed(i)
                    Next
                    TL2.Text = "读取报警参数成功"
                Case Modzhzj.CommandType.SetAlarm
                    TL2.Text = "设置报警参数成功"
                Case Modzhzj.CommandType.ReadSave
                    txtFHour.Text = mv.freeTime \ 256
                    txtFMinute.Text = mv.freeTime Mod 256
                    txtSDay.Text = mv.cutoTime \ 256
                    txtSHour.Text = mv.cutoTime Mod 256
                    txtLMinute.Text = mv.loadRecord
                    TL2.Text = "读冻结信息设定成功"
                Case Modzhzj.CommandType.SetSave
                    TL2.Text = "设置冻结信息成功"
                Case Modzhzj.CommandType.ReadTime
                    TxtYear.Text = mv.Year
                    TxtMonth.Text = mv.Month
                    TxtDay.Text = mv.Day
                    TxtHour.Text = mv.Hour
                    TxtMinute.Text = mv.Minute
                    TxtSecond.Text = mv.Second
                    txtWeek.Text = mv.Week
                    TL2.Text = "读时钟数据成功"
                Case Modzhzj.CommandType.SetTime
                    TL2.Text = "设置时钟成功"
                Case Modzhzj.CommandType.EClear
                    TL2.Text = "电能清零成功"
                Case Modzhzj.CommandType.ReadStateData
                    Dim Comm As New Dictionary(Of String, String)
                    Dim Alarm As New Dictionary(Of String, String)
                    Dim Swit As New Dictionary(Of String, String)
                    For i As Integer = 0 To 63
                        Comm.Add("第" & (i + 1) & "路", IIf(mv.State(i) = 0, "正常", "中断"))
                        Alarm.Add("第" & (i + 1) & "路", "报警状态," & IIf(mv.State(64 + i) = 0, "无报警", "报警"))
                        Swit.Add("第" & (i + 1) & "路", "开关状态," & IIf((mv.State(128 + i \ 8) >> (i Mod 8) And 1) = 1, "合", "分"))
                    Next
                    Invoke(mChangeText, New Object() {LvComm, Comm})
                    Invoke(mChangeText, New Object() {LvAlarm, Alarm})
                    Invoke(mChangeText, New Object() {LvSwit, Swit})
                    TL2.Text = "读实时状态数据成功"
                Case Modzhzj.CommandType.ReadRealData
                    Invoke(mShowRealData, New Object() {mv})
                    TL2.Text = "读实时瞬时数据成功"
                Case Modzhzj.CommandType.ReadLRD
                    Invoke(mFreezeData, New Object() {LvLRD, mv})
                    TL2.Text = "读负荷记录成功"
                Case Modzhzj.CommandType.ReadDFD
                    Invoke(mFreezeData, New Object() {LVDFD, mv})
                    TL2.Text = "读日冻结数据成功"
                Case Modzhzj.CommandType.ReadSDD
                    Invoke(mFreezeData, New Object() {LvSDD, mv})
                    TL2.Text = "读结算日数据成功"
                Case Modzhzj.CommandType.ReadHAR
                    Invoke(mHARText, New Object() {mv})
                    TL2.Text = "读历史报警记录成功"
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 每个键一行：第1列为键，其余列为逗号分开的值；已有的行只更新值
    ''' </summary>
    Private Sub AddStateData(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        lv.BeginUpdate()
        If lv.Items.Count <> Hsh.Count Then lv.Items.Clear()
        Dim n As Integer = 0
        For Each kv As KeyValuePair(Of String, String) In Hsh
            Dim Values() As String = kv.Value.Split(",")
            Dim Item As ListViewItem
            If n < lv.Items.Count Then
                Item = lv.Items(n)
                For j As Integer = 0 To Values.Length - 1
                    Item.SubItems(j + 2).Text = Values(j)
                Next
            Else
                Item = New ListViewItem("")
                lv.Items.Add(Item)
                Item.SubItems.Add(kv.Key)
                For Each v As String In Values
                    Item.SubItems.Add(v)
                Next
            End If
            n += 1
        Next
        lv.EndUpdate()
    End Sub

    ''' <summary>
    ''' EPara：18个2字节量（三相电压、三相电流、三相及总有功、三相及总无功、三相及总功率因数），
    ''' 其后16个4字节电能（总、A、B、C 各 Ep+ Ep- Eq+ Eq-）
    ''' </summary>
    Private Sub AddRealData(ByVal mv As Modzhzj.ModuleValue)
        Dim W(17) As Double
        For i As Integer = 0 To 17
            W(i) = mv.EPara(2 * i) * 256 + mv.EPara(2 * i + 1)
            If i >= 6 And W(i) > 32767 Then W(i) = W(i) - 65536
        Next
        TxtUa.Text = Format(W(0) / 10, "0.0") : TxtUb.Text = Format(W(1) / 10, "0.0") : TxtUc.Text = Format(W(2) / 10, "0.0")
        TxtIa.Text = Format(W(3) / 1000, "0.000") : TxtIb.Text = Format(W(4) / 1000, "0.000") : TxtIc.Text = Format(W(5) / 1000, "0.000")
        TxtPa.Text = Format(W(6) / 1000, "0.000") : TxtPb.Text = Format(W(7) / 1000, "0.000") : TxtPc.Text = Format(W(8) / 1000, "0.000") : TxtP.Text = Format(W(9) / 1000, "0.000")
        TxtQa.Text = Format(W(10) / 1000, "0.000") : TxtQb.Text = Format(W(11) / 1000, "0.000") : TxtQc.Text = Format(W(12) / 1000, "0.000") : TxtQ.Text = Format(W(13) / 1000, "0.000")
        TxtPFa.Text = Format(W(14) / 1000, "0.000") : TxtPFb.Text = Format(W(15) / 1000, "0.000") : TxtPFc.Text = Format(W(16) / 1000, "0.000") : TxtPF.Text = Format(W(17) / 1000, "0.000")
        Dim Names() As String = {"TxtZE", "TxtAE", "TxtBE", "TxtCE"}
        For k As Integer = 0 To 15
            Dim p As Integer = 36 + 4 * k
            Dim E As Double = ((CDbl(mv.EPara(p)) * 256 + mv.EPara(p + 1)) * 256 + mv.EPara(p + 2)) * 256 + mv.EPara(p + 3)
            Me.Controls.Find(Names(k \ 4) & (k + 9), True)(0).Text = Format(E / 100, "0.00")
        Next
    End Sub

    ''' <summary>
    ''' HisAlarm：6字节时间（年月日时分秒），64路电参数报警状态，64路开关状态
    ''' </summary>
    Private Sub AddHARData(ByVal mv As Modzhzj.ModuleValue)
        Dim t As String = "20"
        For i As Integer = 0 To 5
            t &= Microsoft.VisualBasic.Right("0" & Hex(mv.HisAlarm(i)), 2) & Choose(i + 1, "-", "-", " ", ":", ":", "")
        Next
        txtDateTime.Text = t
        Dim Har As New Dictionary(Of String, String)
        Dim Hac As New Dictionary(Of String, String)
        For i As Integer = 0 To 63
            Har.Add("第" & (i + 1) & "路", "电参数," & IIf(mv.HisAlarm(6 + i) = 0, "正常", "报警"))
            Hac.Add("第" & (i + 1) & "路", "开关," & IIf(mv.HisAlarm(70 + i) = 0, "分", "合"))
        Next
        AddStateData(LvHAR, Har)
        AddStateData(LvHAC, Hac)
    End Sub
#End Region

End Class
