Imports System.IO.Ports
Imports System.Threading
Imports ProductTesting.LocalData

Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

#Region "设置参数"
    '设置参数
    Private Sub SetParaDeal()
        Dim Index As Double = CmbDtAddr.SelectedIndex
        ModAddr(Index) = Val(Me.TxtSetAddr.Text)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(ModAddr)
            CmbDtAddr.Items.Add(ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = Index
        If CmbCommModel.Text <> "串口" Then Exit Sub
        '模块确认，开始设置串口
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
        With SerialPort1
            .BaudRate = CmbSetBTL.Text.Trim
            Dim c() As String = Me.CmbSetVerfy.Text.Trim.Split(",")
            If c.Length = 3 Then
                Select Case c(0)
                    Case "n"
                        .Parity = IO.Ports.Parity.None
                    Case "e"
                        .Parity = IO.Ports.Parity.Even
                    Case "o"
                        .Parity = IO.Ports.Parity.Odd
                End Select
                .DataBits = c(1)
                Select Case c(2)
                    Case "1"
                        .StopBits = IO.Ports.StopBits.One
                    Case "1.5"
                        .StopBits = IO.Ports.StopBits.OnePointFive
                    Case "2"
                        .StopBits = IO.Ports.StopBits.Two
                End Select
            End If
        End With
        SerialPort1.Open()
        P_BTL = Val(CmbSetBTL.Text)
        ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL &
                    "," & ComSettings.Trim
        If CStr(P_BTL) = "1200" Then
            Me.TxtPause.Text = 1.2
        Else
            Me.TxtPause.Text = 1
        End If
    End Sub
#End Region

#Region "窗体"

    ''' <summary>
    ''' 各型号的电参数名称(列表和实时表的列)，电能名称另列
    ''' </summary>
    Private Function ModParaNames(ByRef DNNames As String) As String
        Dim Names As String = ""
        Select Case EquipData.ModName.Trim
            Case "EX833I"
                Names = "A相电压,B相电压,C相电压,AB线电压,BC线电压,AC线电压,A相电流,B相电流,C相电流,有功功率"
                DNNames = "正向有功总电能"
            Case "EX833II"
                Names = "A相电压,B相电压,C相电压,AB线电压,BC线电压,AC线电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数"
                DNNames = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电度,总无功电度"
            Case "EX833III", "EX833IV", "EX833V"
                Names = "A相电压,B相电压,C相电压,AB线电压,BC线电压,AC线电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,频率,"
                Names = Names & "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
                Names = Names & "A相功率因数,B相功率因数,C相功率因数,电压不平衡度,电流不平衡度"
                DNNames = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电度,总无功电度"
                If EquipData.ModName.Trim = "EX833V" Then
                    DNNames = "常规正向有功总电能,常规反向有功总电能,常规正向无功总电能,常规反向无功总电能,常规总有功电度,常规总无功电度,"
                    DNNames = DNNames & "油机正向有功总电能,油机反向有功总电能,油机正向无功总电能,油机反向无功总电能,油机总有功电度,油机总无功电度"
                End If
            Case "EX4610"
                Names = "A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,A相电流,B相电流,C相电流,有功功率,无功功率,功率因数,频率,"
                Names = Names & "总有功功率,A相有功功率,B相有功功率,C相有功功率,总无功功率,A相无功功率,B相无功功率,C相无功功率,总功率因数"
                DNNames = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
        End Select
        Return Names
    End Function

    Private Sub FrmEX833_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Control.CheckForIllegalCrossThreadCalls = False
        LoopModNum = 0
        ReDim LocalData.ModAddr(0), LocalData.ModU0(0), LocalData.ModI0(0), LocalData.Modubb(0), LocalData.ModIbb(0)
        ModAddr(0) = 1
        ModU0(0) = 250
        ModI0(0) = 5
        Modubb(0) = 1
        ModIbb(0) = 1
        LblModName.Text = EquipData.ModRealName.Trim & "产品检测--设备搜索"
        Me.Text = EquipData.ModRealName.Trim & "产品测试"
        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"

        Dim s As String
        CmbCommModel.Items.Clear()
        For Each s In EquipData.ModProtrolstr.Trim.Split(",")
            CmbCommModel.Items.Add(s)
        Next
        CmbCommModel.SelectedIndex = EquipData.ModProtrolIndex
        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        Dim Dt As DataTable = Logic.DataQuery("select * from 存储设置 ")
        If Dt.Rows.Count > 0 Then
            If Dt.Rows(0)("存储类型").ToString.Trim = "小时" Then
                RbtnHour.Checked = True
                RbtnMinute.Checked = False
            Else
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            End If
            If IsDBNull(Dt.Rows(0)("存储间隔")) = False Then TxtSaveSpan.Text = Dt.Rows(0)("存储间隔").ToString.Trim
        End If
        CmbSetBTL.Items.Clear()
        CmbSetBTL.Items.AddRange(EquipData.ModBtlstr.Trim.Split(","))
        CmbSetBTL.SelectedIndex = EquipData.ModbtlIndex
        CmbSetVerfy.Items.Clear()
        CmbSetVerfy.Items.AddRange(EquipData.ModVerfyStr.Trim.Split(";"))
        CmbSetVerfy.SelectedIndex = EquipData.ModVerfyIndex
        CmbDNType.Items.Add("常规电能")
        CmbDNType.Items.Add("油机电能")
        CmbDNType.SelectedIndex = 0
        CmbJDQ.Items.Add("继电器0")
        CmbJDQ.Items.Add("继电器1")
        CmbJDQ.SelectedIndex = 0
        CmbMC.Items.Add("有功脉冲")
        CmbMC.Items.Add("无功脉冲")
        CmbMC.SelectedIndex = 0
        CmbGatherType.Items.Add("实际值")
        CmbGatherType.Items.Add("LC格式")
        CmbGatherType.Items.Add("标准格式")
        CmbGatherType.SelectedIndex = 0
        CmbDNJL.Items.Add("常规计量")
        CmbDNJL.Items.Add("油机计量")
        CmbDNJL.SelectedIndex = 0

        InitSearchListView()
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        Dim DNNames As String = ""
        Dim Names As String = ModParaNames(DNNames)
        AddDCS(LVDCS, Names)
        AddDCS(LvDN, DNNames)
        CreateTestRealTable("通讯类型,通讯方式,地址,采集时间," & Names & "," & DNNames)

        ' 各型号的功能页
        Dim M As String = EquipData.ModName.Trim
        G4610.Visible = (M = "EX4610")
        GroupBox1.Visible = (M <> "EX4610")
        LblGatherType.Visible = (M = "EX4610")
        CmbGatherType.Visible = (M = "EX4610")
        BtnClearElec.Visible = (M = "EX4610")
        GKG.Visible = (M = "EX833IV" Or M = "EX833V")
        LblDNType.Visible = (M = "EX833V")
        CmbDNType.Visible = (M = "EX833V")
        GroupBox7.Visible = (M = "EX833V")
        GroupBox8.Visible = (M = "EX833V")
        If M <> "EX833I" Then TabPage6.Parent = Nothing
        If M <> "EX833V" Then TabPage8.Parent = Nothing
        If M <> "EX833IV" And M <> "EX833V" Then TabPage7.Parent = Nothing

        For I As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        P_BTL = 9600
        ComSettings = "n,8,1"
        TabControl1.Enabled = True

        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf AddDCS)
        RealDataQueue = New Queue
        ManualReset = New System.Threading.ManualResetEvent(False)
        ComPortThread = New System.Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()
    End Sub

    Private Sub FrmEX833_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        If ServerStarted Then ButnStop_Click(sender, e)
    End Sub

    Private Sub FrmEX833_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub InitSearchListView()
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 250, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
    End Sub

    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub

    Private Sub AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        LV.BeginUpdate()
        For Each LItem As ListViewItem In LV.Items
            If Hsh.ContainsKey(LItem.SubItems(1).Text.Trim) Then
                Dim Values$() = Hsh(LItem.SubItems(1).Text.Trim).Trim.Split(",")
                For j As Integer = 0 To Values.Length - 1
                    If LItem.SubItems.Count > j + 2 Then
                        LItem.SubItems(j + 2).Text = Values(j)
                    Else
                        LItem.SubItems.Add(Values(j))
                    End If
                Next
            End If
        Next
        LV.EndUpdate()
    End Sub

    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        For Each Name As String In ColStr.Split(",")
            Dim Item As New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add(Name.Trim)
        Next
        LV.EndUpdate()
    End Sub

#End Region

#Region "通讯"

    ''' <summary>
    ''' 按选择的通讯方式发送一帧
    ''' </summary>
    Private Sub SendCmd(ByVal Cmd() As Byte, ByVal Info As String)
        LocalData.AddArr(Cmd, True)
        mWaitValue = Val(TxtPause.Text.Trim) * 1000
        Select Case CmbCommModel.Text
            Case "串口"
                mSendLength = UBound(Cmd) + 1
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

    Private Sub SendOrShow(ByVal Cmd() As Byte, ByVal Info As String, ByVal What As String)
        Try
            SendCmd(Cmd, Info)
        Catch ex As Exception
            If SerialPort1 Is Nothing OrElse SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & What & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then
                    Delay(mWaitValue)
                    Dim Num As Integer = CType(Com, SerialPort).BytesToRead
                    Dim ComBuf(Num - 1) As Byte
                    CType(Com, SerialPort).Read(ComBuf, 0, ComBuf.Length)
                    Invoke(mShowMsgStr, 0, ComBuf)
                    RaiseEvent ReceiveD(0, ComBuf)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        LocalData.BWa = ""
        Dim s As String = ""
        Try
            If UBound(Adddata, 1) < 0 Then Exit Sub
            For I As Integer = 0 To UBound(Adddata, 1)
                s = s & Strings.Right("0" & Hex(Adddata(I)), 2) & " "
            Next
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & s & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & s & "  "
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AnylizeData()
        Dim DDATA(), DATA() As Byte
        Dim RealArr As ArrayList
        While (True)
            ManualReset.WaitOne()
            RealArr = New ArrayList
            SyncLock (RealDataQueue.SyncRoot)
                While (RealDataQueue.Count > 0)
                    DDATA = RealDataQueue.Dequeue()
                    RealArr.Add(DDATA)
                End While
            End SyncLock
            For Each DATA In RealArr
                DataDeal("", DATA)
            Next
            ManualReset.Reset()
        End While
    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            If LoopModNum < 0 Or LoopModNum > UBound(ModAddr) Then LoopModNum = 0
            Select Case EquipData.ModName.Trim
                Case "EX833I"
                    DataDealEX833I(data)
                Case "EX833II"
                    DataDealEX833II(data)
                Case "EX833III"
                    DataDealEX833III(data)
                Case "EX833IV"
                    DataDealEX833IV(data)
                Case "EX833V"
                    DataDealEX833V(data)
                Case "EX4610"
                    DataDealEX4610(data)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            Select Case CmbCommModel.Text
                Case "串口"
                    SerialPort1 = New SerialPort()
                    Try
                        SerialPort1.PortName = PortName
                        SerialPort1.BaudRate = P_BTL
                        Select Case Mid(ComSettings, 1, 1)
                            Case "n"
                                SerialPort1.Parity = Parity.None
                            Case "e"
                                SerialPort1.Parity = Parity.Even
                            Case "o"
                                SerialPort1.Parity = Parity.Odd
                        End Select
                        SerialPort1.DataBits = Mid(ComSettings, 3, 1)
                        Select Case Mid(ComSettings, 5, 1)
                            Case "1"
                                SerialPort1.StopBits = StopBits.One
                            Case "2"
                                SerialPort1.StopBits = StopBits.Two
                        End Select
                        SerialPort1.Open()
                    Catch ex As Exception
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End Try
                    AddHandler SerialPort1.DataReceived, New System.IO.Ports.SerialDataReceivedEventHandler(AddressOf ComReceive)
                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
                    If P_BTL = "1200" Then
                        TxtPause.Text = 1.2
                    Else
                        TxtPause.Text = 1
                    End If
                Case "TCP"
                    TCP = New TCPServer
                    TCP.IP = TxtServerIP.Text.Trim
                    TCP.Port = Val(TxtPort.Text.Trim)
                    If TCP.StartServe Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
                    If UDP.StartServe Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler UDP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler UDP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler UDP.DataArrivedHex, AddressOf DataReceiveEvent
            End Select
            If isFirstRun Then
                AddHandler ReceiveD, New ReceiveDEventHandler(AddressOf DataReceiveEvent)
                isFirstRun = False
            End If
            ServerStarted = True
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            BtnPort.Enabled = False
            CmbCommModel.Enabled = False
        Catch ex As Exception
            RecordError(EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
        End SyncLock
        BeginInvoke(New AddGPRS(AddressOf AddGPRSFun), ID)
    End Sub

    ''' <summary>
    ''' 上线的模块列入 TvwGPRS(未注册的连接 ID 为 0)，选中哪个就发给哪个；未选中时发给刚上线的模块
    ''' </summary>
    Private Sub AddGPRSFun(ByVal ID As String)
        If TvwGPRS.SelectedNode Is Nothing Then SelectedID = ID
        If ID <> "0" AndAlso Not TvwGPRS.Nodes.ContainsKey(ID) Then TvwGPRS.Nodes.Add(ID, ID)
    End Sub

    Private Sub TvwGPRS_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TvwGPRS.AfterSelect
        SelectedID = e.Node.Name
    End Sub

    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock
    End Sub

    Private Sub ButnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStop.Click
        ServerStarted = False
        Select Case CmbCommModel.Text
            Case "串口"
                If Not (SerialPort1 Is Nothing) Then
                    SerialPort1.Close()
                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经关闭."
                End If
            Case "UDP"
                If Not (UDP Is Nothing) Then
                    UDP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If
            Case "TCP"
                If Not (TCP Is Nothing) Then
                    TCP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If
        End Select
        TvwGPRS.Nodes.Clear()
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes and the module list.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort, TvwGPRS)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

#End Region

End Class
