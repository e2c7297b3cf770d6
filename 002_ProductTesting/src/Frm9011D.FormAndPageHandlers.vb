Imports System.IO.Ports
Imports System.Threading

Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

#Region "窗体"
    Private Sub Frm9011D_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoopModNum = 0
            ReDim LocalData.ModAddr(0)
            ReDim LocalData.ModU0(0)
            ReDim LocalData.ModI0(0)
            ReDim LocalData.Modubb(0)
            ReDim LocalData.ModIbb(0)
            LocalData.ModAddr(0) = 1
            LocalData.ModU0(0) = 250
            LocalData.ModI0(0) = 5
            LocalData.Modubb(0) = 1
            LocalData.ModIbb(0) = 1
            LblModName.Text = LocalData.EquipData.ModRealName.Trim + "产品检测--设备搜索"
            Me.Text = LocalData.EquipData.ModRealName.Trim + "产品测试"
            Me.Top = FrmDetails.Top + 80
            SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
            Control.CheckForIllegalCrossThreadCalls = False
            '设置通讯模式
            CmbCommModel.Items.Clear()
            For Each s As String In LocalData.EquipData.ModProtrolstr.Trim.Split(",")
                CmbCommModel.Items.Add(s)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
            CmbDtAddr.Items.Add(1)
            CmbDtAddr.SelectedIndex = 0
            '查询存储设置
            Dim Dt As DataTable = Logic.DataQuery("select * from 存储设置 ")
            If Dt.Rows.Count > 0 Then
                If IsDBNull(Dt.Rows(0).Item("存储类型")) Then
                    RbtnMinute.Checked = True
                ElseIf Dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                ElseIf Dt.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                    RbtnMinute.Checked = True
                End If
                If IsDBNull(Dt.Rows(0).Item("存储间隔")) Then
                    TxtSaveSpan.Text = "5"
                Else
                    TxtSaveSpan.Text = Dt.Rows(0).Item("存储间隔").ToString.Trim
                End If
            End If
            '设置波特率、校验位
            If LocalData.EquipData.ModBtlstr.Trim <> "" Then
                CmbSetBTL.Items.Clear()
                For Each s As String In LocalData.EquipData.ModBtlstr.Trim.Split(",")
                    CmbSetBTL.Items.Add(s)
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
            CmbSetVerfy.Items.Clear()
            For Each s As String In LocalData.EquipData.ModVerfyStr.Split(";")
                CmbSetVerfy.Items.Add(s)
            Next
            CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
            '清零电能
            For i As Integer = 0 To 4
                AddHandler CType(GclearDN.Controls("LblClearDN" & i), LinkLabel).LinkClicked, AddressOf ClearDN
            Next
            mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
            mChangeText = New ChangeText(AddressOf ChangeControlValue)
            mAddWarnYX = New AddWarnYX(AddressOf DealWarnAlarmIXTETOR9133AT1)
            mAddWarnYX3 = New AddWarnYX3(AddressOf DealWarnAlarmIXTETOR9133A)
            mAddWarnJDQ = New AddWarnJDQ(AddressOf DealJdqStateIXTETOR9133AT1)
            mAddWarnJDQ3 = New AddWarnJDQ3(AddressOf DealJdqStateIXTETOR9133A)
            InitControl()
            RealDataQueue = New Queue
            ManualReset = New ManualResetEvent(False)
            ComPortThread = New Thread(AddressOf AnylizeData)
            ComPortThread.IsBackground = True
            ComPortThread.Start()
            For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
            Next
            LocalData.P_BTL = 9600
            LocalData.ComSettings = "n,8,1"
            ButnStartServe_Click(sender, e) '打开端口
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Frm9011D_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    Private Sub Frm9011D_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        LocalData.BWa = ""
        Try
            If UBound(Adddata) < 0 Then Exit Sub
            Dim temstr As String = ""
            For i As Long = 0 To UBound(Adddata)
                temstr = temstr & Strings.Right("0" & Hex(Adddata(i)), 2) & " "
            Next
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & temstr & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & temstr & "  "
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AnylizeData()
        While True
            ManualReset.WaitOne()
            Dim TempArr As New ArrayList
            SyncLock RealDataQueue.SyncRoot
                Do While RealDataQueue.Count > 0
                    TempArr.Add(RealDataQueue.Dequeue)
                Loop
            End SyncLock
            For Each Buf As Byte() In TempArr
                ' DataDeal writes the form's controls, so it runs on the form's thread (under Mono, writes
                ' from this thread break the text boxes' painting and end the program).
                Me.Invoke(New Action(Sub() DataDeal("", Buf)))
            Next
            ManualReset.Reset()
        End While
    End Sub

    '刷新列表(mChangeText)
    Private Sub ChangeControlValue(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub
#End Region

#Region "通讯"
    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Select Case CmbCommModel.SelectedItem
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
                        LocalData.SerialPort1.DataBits = Mid(LocalData.ComSettings, 3, 1)
                        Select Case Mid(LocalData.ComSettings, 5, 1)
                            Case "1"
                                LocalData.SerialPort1.StopBits = StopBits.One
                            Case "2"
                                LocalData.SerialPort1.StopBits = StopBits.Two
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End Try
                    AddHandler LocalData.SerialPort1.DataReceived, AddressOf ComReceive
                    If isFirstRun = True Then
                        AddHandler Me.ReceiveD, AddressOf DataReceiveEvent
                        isFirstRun = False
                    End If
                    ServerStarted = True
                    TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim()
                Case "TCP"
                    TCP = New TCPServer
                    TCP.IP = TxtServerIP.Text.Trim()
                    TCP.Port = Val(TxtPort.Text.Trim)
                    If TCP.StartServe Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim(), Val(TxtPort.Text.Trim()))
                    If UDP.StartServe Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler UDP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler UDP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler UDP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
            End Select
            BtnPort.Enabled = False
            TabControl1.Enabled = True
            CmbCommModel.Enabled = False
        Catch ex As Exception
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '串口用端口设置；TCP、UDP 显示服务器地址和端口
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            ' The module that came online is the one the requests go to.
            If Val(ID) <> 0 Then SelectedID = ID
        End SyncLock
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
                If LocalData.SerialPort1 IsNot Nothing Then
                    LocalData.SerialPort1.Close()
                    TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经关闭."
                End If
            Case "UDP"
                If UDP IsNot Nothing Then
                    UDP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If
            Case "TCP"
                If TCP IsNot Nothing Then
                    TCP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If
        End Select
        TabControl1.Enabled = False
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub
#End Region

#Region "搜索"
    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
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
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            LblSearchAddr.Text = SearchAddr
            CommandName = "单台搜索"
            Dim cmd() As Byte = Nothing
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    cmd = New IXTETOR9011D().SingleSearch(SearchAddr)
                Case "IXTETOR9033D"
                    cmd = New IXTETOR9033D().SingleSearch(SearchAddr)
                Case "IXTETOR9133A"
                    cmd = New IXTETOR9133A().SingleSearch(SearchAddr)
                Case "IXTETOR9133AT1"
                    cmd = New IXTETOR9133AT1().SingleSearch(SearchAddr)
                Case "IXTETOR9133DP"
                    cmd = New IXTETOR9133ADP().SingleSearch(SearchAddr)
            End Select
            SendCmd(cmd, "正在搜索设备")
            LocalData.Delay(mWaitValue + 1000)
            If SearchAddr < StopAddr Then
                SearchAddr += 1
            Else
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("搜索完毕")
            End If
        Catch ex As Exception
            BtnStopSearch_Click(sender, e)
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                MessageBox.Show(ex.Message)
            End If
        End Try
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        IsFirstSelectTab = True
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    '进入测试页: 建立地址及量程数组
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            If RadioButton1.Checked = True Then
                ReDim LocalData.ModAddr(0)
                ReDim LocalData.ModU0(0)
                ReDim LocalData.ModI0(0)
                ReDim LocalData.Modubb(0)
                ReDim LocalData.ModIbb(0)
                LocalData.ModAddr(0) = Val(TxtAddr.Text)
                LocalData.ModU0(0) = Val(TxtU0.Text)
                LocalData.ModI0(0) = Val(TxtI0.Text)
                LocalData.Modubb(0) = Val(TxtUbb.Text)
                LocalData.ModIbb(0) = Val(TxtIbb.Text)
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf IsFirstSelectTab Then
                IsFirstSelectTab = False
                Dim Count As Integer = LVAddr.Items.Count
                ReDim LocalData.ModAddr(Count - 1)
                ReDim LocalData.ModU0(Count - 1)
                ReDim LocalData.ModI0(Count - 1)
                ReDim LocalData.Modubb(Count - 1)
                ReDim LocalData.ModIbb(Count - 1)
                CmbDtAddr.Items.Clear()
                For i As Integer = 0 To Count - 1
                    LocalData.ModAddr(i) = Val(LVAddr.Items(i).SubItems(1).Text)
                    LocalData.ModU0(i) = Val(LVAddr.Items(i).SubItems(3).Text)
                    LocalData.ModI0(i) = Val(LVAddr.Items(i).SubItems(4).Text)
                    LocalData.Modubb(i) = Val(LVAddr.Items(i).SubItems(5).Text)
                    LocalData.ModIbb(i) = Val(LVAddr.Items(i).SubItems(6).Text)
                    CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim)
                Next
                If CmbDtAddr.Items.Count > 0 Then CmbDtAddr.SelectedIndex = 0
            End If
        End If
    End Sub

    '读取变比(当前地址)
    Private Sub ReadBB()
        Try
            Dim cmd() As Byte = Nothing
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9133A"
                    cmd = New IXTETOR9133A().ReadBB(Val(CmbDtAddr.Text))
                Case "IXTETOR9133AT1"
                    cmd = New IXTETOR9133AT1().ReadBB(Val(CmbDtAddr.Text))
                Case "IXTETOR9133DP"
                    cmd = New IXTETOR9133ADP().ReadBB(Val(CmbDtAddr.Text))
            End Select
            SendCmd(cmd, "正在读取变比")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取变比 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "采集"
    '读取一次电参数和电能
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            If CmbDtAddr.SelectedIndex >= 0 Then LoopModNum = CmbDtAddr.SelectedIndex
            LblDCS.Text = "电参数信息：" & CStr(Addr).Trim & "号地址"
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim cls As New IXTETOR9011D
                    SendCmd(cls.ReadBasicPara(Addr), "正在采集电参数")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.ReadElec(Addr), "正在采集电能")
                Case "IXTETOR9033D"
                    Dim cls As New IXTETOR9033D
                    SendCmd(cls.ReadBasicPara1(Addr), "正在采集电参数")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.ReadBasicPara2(Addr), "正在采集谐波功率")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.ReadElec(Addr), "正在采集电能")
                    LocalData.Delay(mWaitValue + 1000)
                    LocalData.CommandName = "读取电流最值与均值"
                    SendCmd(cls.ReadI(Addr), "正在采集电流最值与均值")
                Case "IXTETOR9133A", "IXTETOR9133AT1"
                    Dim cls As IXTETOR9133A = IIf(LocalData.EquipData.ModName.Trim = "IXTETOR9133A", New IXTETOR9133A, New IXTETOR9133AT1)
                    SendCmd(cls.ReadPara(Addr), "正在采集电参数")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.ReadElec(Addr), "正在采集电能")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.ReadXB(Addr), "正在采集谐波")
                Case "IXTETOR9133DP"
                    Dim cls As New IXTETOR9133ADP
                    SendCmd(cls.ReadBasicPara(Addr), "正在采集电参数")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.ReadElec(Addr), "正在采集电能")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '周期采集: 每次读一台, 循环时依次读列表中的地址
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            If IsStopGather Then
                TimReadData.Enabled = False
                Return
            End If
            If CheckXunHuan.Checked = True Then
                If LoopModNum > UBound(LocalData.ModAddr) Then LoopModNum = 0
                CmbDtAddr.SelectedIndex = LoopModNum
                BtnManual_Click(sender, e)
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            Else
                BtnManual_Click(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        IsStopGather = False
        TimReadData.Enabled = True
        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub

    Private Sub BtnStopGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopGather.Click
        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        IsStopGather = True
        CheckXunHuan.Enabled = True
        BtnQuery.Enabled = True
        GSave.Enabled = True
    End Sub

    '清除需量
    Private Sub BtnCLearDemand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCLearDemand.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9133A"
                    SendCmd(New IXTETOR9133A().ClearDemand(Val(CmbDtAddr.Text)), "正在清除需量")
                Case "IXTETOR9133AT1"
                    SendCmd(New IXTETOR9133AT1().ClearDemand(Val(CmbDtAddr.Text)), "正在清除需量")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '读取相位角
    Private Sub BtnReadXwj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadXwj.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9133A"
                    SendCmd(New IXTETOR9133A().ReadXWJ(Val(CmbDtAddr.Text)), "正在读取相位角")
                Case "IXTETOR9133AT1"
                    SendCmd(New IXTETOR9133AT1().ReadXWJ(Val(CmbDtAddr.Text)), "正在读取相位角")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "存储"
    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked = True Then
            GSave.Visible = True
            '历史表与实时表同列
            Dim Tb As DataTable = Logic.GetDataTable("select * from " & LocalData.EquipData.ModName.Trim & "Real where 1=0")
            Dim Cols As New List(Of String)
            For Each c As DataColumn In Tb.Columns
                If c.ColumnName <> "编号" Then Cols.Add(c.ColumnName)
            Next
            LocalData.CreateTestSaveTable(String.Join(",", Cols.ToArray))
            TimerSave.Enabled = True
        Else
            GSave.Visible = False
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim blJud As Boolean = False
            If ChkSave.Checked = True Then
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    If Now.Hour Mod TxtSaveSpan.Text = 0 And Now.Minute = 0 Then blJud = True
                Else
                    If Now.Minute Mod TxtSaveSpan.Text = 0 Then blJud = True
                End If
                If blJud = True Then LocalData.SaveHis()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim tb As DataTable = Logic.GetDataTable("select * from 存储设置 ")
        If tb.Rows.Count > 0 Then
            For Each r As DataRow In tb.Rows
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    r.Item("存储类型") = "小时"
                Else
                    r.Item("存储类型") = "分钟"
                End If
                r.Item("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(tb)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then TxtSaveSpan.Text = 1
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub
#End Region

#Region "基本参数"
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            LocalData.CommandName = "读取设备基本参数"
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    SendCmd(New IXTETOR9011D().ReadModeBasicPara(Addr), "正在读取基本参数")
                Case "IXTETOR9033D"
                    SendCmd(New IXTETOR9033D().ReadModeBasicPara(Addr), "正在读取基本参数")
                Case "IXTETOR9133A"
                    SendCmd(New IXTETOR9133A().ReadModeBasicPara(Addr), "正在读取基本参数")
                Case "IXTETOR9133AT1"
                    SendCmd(New IXTETOR9133AT1().ReadModeBasicPara(Addr), "正在读取基本参数")
                Case "IXTETOR9133DP"
                    SendCmd(New IXTETOR9133ADP().ReadModelBasicPara(Addr), "正在读取基本参数")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取基本参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Try
            If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                Exit Sub
            End If
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            LocalData.CommandName = "设置设备基本参数"
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim mv As New IXTETOR9011D.ModuleValue
                    mv.Addr = Val(TxtSetAddr.Text)
                    mv.BtlIndex = CmbSetBTL.SelectedIndex
                    mv.ParityIndex = CmbSetVerfy.SelectedIndex
                    mv.Ubb = Val(TxtSetUbb.Text)
                    mv.Ibb = Val(TxtSetIbb.Text)
                    mv.DataUpdateTime = Val(TxtUpdateTime.Text)
                    mv.AutoUploadTimer = Val(TxtAuto.Text)
                    SendCmd(New IXTETOR9011D().SetModeBasicPara(Addr, mv), "正在设置基本参数")
                Case "IXTETOR9033D"
                    Dim mv As New IXTETOR9033D.ModuleValue
                    mv.Addr = Val(TxtSetAddr.Text)
                    mv.BtlIndex = CmbSetBTL.SelectedIndex
                    mv.ParityIndex = CmbSetVerfy.SelectedIndex
                    mv.Ubb = Val(TxtSetUbb.Text)
                    mv.Ibb = Val(TxtSetIbb.Text)
                    mv.DataUpdateTime = Val(TxtUpdateTime.Text)
                    mv.AutoUploadTimer = Val(TxtAuto.Text)
                    mv.SetCalNum = Val(TxtIAveCalTime.Text)
                    mv.Bjsxxsjclfs = Cbbjsxxsjclfs.Checked
                    mv.Jzyxbjzdsc = Cbjzyxbjzdsc.Checked
                    mv.Jzkglbwzdsc = Cbjzkglbwzdsc.Checked
                    mv.Is_I_Positive_A = RdoAPositive.Checked
                    mv.Is_I_Positive_B = RdoBPositive.Checked
                    mv.Is_I_Positive_C = RdoCPositive.Checked
                    SendCmd(New IXTETOR9033D().SetModeBasicPara(Addr, mv), "正在设置基本参数")
                Case "IXTETOR9133A", "IXTETOR9133AT1"
                    Dim cls As IXTETOR9133A = IIf(LocalData.EquipData.ModName.Trim = "IXTETOR9133A", New IXTETOR9133A, New IXTETOR9133AT1)
                    Dim mv As New IXTETOR9133A.ModuleValue
                    mv.Addr = Val(TxtSetAddr.Text)
                    mv.BtlIndex = CmbSetBTL.SelectedIndex
                    mv.ParityIndex = CmbSetVerfy.SelectedIndex
                    mv.Ubb = Val(TxtSetUbb.Text)
                    mv.Ibb = Val(TxtSetIbb.Text)
                    mv.DataUpdateTime = Val(TxtUpdateTime.Text)
                    mv.DemandMeterTimer = Val(TxtDemandMeterTime.Text)
                    mv.SysConType = IIf(Rdo3X3X.Checked, 1, 0)
                    mv.Yxkz = IIf(RdoAverage.Checked, 1, 0)
                    mv.Dnmcsckzw0 = IIf(Rdo0Fxyg.Checked, 1, IIf(Rdo0Zxwg.Checked, 2, IIf(Rdo0Fxwg.Checked, 3, 0)))
                    mv.Dnmcsckzw1 = IIf(Rdo1Fxyg.Checked, 1, IIf(Rdo1Zxwg.Checked, 2, IIf(Rdo1Fxwg.Checked, 3, 0)))
                    SendCmd(cls.SetModeBasicPara(Addr, mv), "正在设置基本参数")
                Case "IXTETOR9133DP"
                    Dim mv As New IXTETOR9133ADP.ModuleValue
                    mv.Addr = Val(TxtSetAddr.Text)
                    mv.BtlIndex = CmbSetBTL.SelectedIndex
                    mv.ParityIndex = CmbSetVerfy.SelectedIndex
                    mv.Ubb = Val(TxtSetUbb.Text)
                    mv.Ibb = Val(TxtSetIbb.Text)
                    mv.DataUpdateTime = Val(TxtUpdateTime.Text)
                    mv.DemandMeterTimer = Val(TxtDemandMeterTime.Text)
                    SendCmd(New IXTETOR9133ADP().SetModelBasicPara(Addr, mv), "正在设置基本参数")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置基本参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '设置成功后按新的地址、波特率和校验重新打开串口
    Private Sub SetParaDeal()
        Dim temp As Integer = IIf(CmbDtAddr.SelectedIndex < 0, 0, CmbDtAddr.SelectedIndex)
        LocalData.ModAddr(temp) = Val(TxtSetAddr.Text)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = temp
        If CmbCommModel.Text <> "串口" Then Exit Sub
        If LocalData.SerialPort1.IsOpen = True Then LocalData.SerialPort1.Close()
        With LocalData.SerialPort1
            .BaudRate = CmbSetBTL.Text.Trim
            Dim arr() As String = CmbSetVerfy.Text.Trim.Split(",")
            If arr.Length = 3 Then
                Select Case arr(0)
                    Case "n"
                        .Parity = IO.Ports.Parity.None
                    Case "e"
                        .Parity = IO.Ports.Parity.Even
                    Case "o"
                        .Parity = IO.Ports.Parity.Odd
                End Select
                .DataBits = CInt(arr(1))
                Select Case arr(2)
                    Case "1"
                        .StopBits = IO.Ports.StopBits.One
                    Case "2"
                        .StopBits = IO.Ports.StopBits.Two
                End Select
            End If
        End With
        LocalData.SerialPort1.Open()
        LocalData.P_BTL = Val(CmbSetBTL.Text)
        LocalData.ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub
#End Region

#Region "继电器"
    Private Sub BtnReadJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadJDQ.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            Dim idx As Integer = IIf(CmbJDQ.SelectedIndex < 0, 0, CmbJDQ.SelectedIndex)
            LocalData.CommandName = "读取开关量输出" & idx
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim cls As New IXTETOR9011D
                    SendCmd(IIf(idx = 0, cls.ReadSwitchState0(Addr), cls.ReadSwitchState1(Addr)), "正在读取开关量输出控制标志")
                Case "IXTETOR9033D"
                    Dim cls As New IXTETOR9033D
                    SendCmd(IIf(idx = 0, cls.ReadSwitchState0(Addr), cls.ReadSwitchState1(Addr)), "正在读取开关量输出控制标志")
                Case "IXTETOR9133A"
                    SendCmd(New IXTETOR9133A().ReadJDQ(Addr, idx), "正在读取继电器输出控制及延时值")
                Case "IXTETOR9133AT1"
                    SendCmd(New IXTETOR9133AT1().ReadJDQ(Addr, idx), "正在读取继电器输出控制及延时值")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取开关量输出控制标志 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetJDQ.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            Dim idx As Integer = IIf(CmbJDQ.SelectedIndex < 0, 0, CmbJDQ.SelectedIndex)
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim cls As New IXTETOR9011D
                    Dim mv As New IXTETOR9011D.ModuleValue
                    mv.DpType = ChkDP.Checked
                    mv.Yxkzsn = ChkYX.Checked
                    mv.Kglscfxms = ChkFX.Checked
                    For i As Integer = 0 To Math.Min(CBWarn.Items.Count, mv.IsAllowParaSwitch.Length) - 1
                        mv.IsAllowParaSwitch(i) = CBWarn.GetItemChecked(i)
                    Next
                    mv.CfTimer = Val(TxtCFYS.Text)
                    mv.FwTimer = Val(TxtFWYS.Text)
                    mv.McTimer = Val(TxtMC.Text)
                    SendCmd(IIf(idx = 0, cls.SetSwitchState0(Addr, mv), cls.SetSwitchState1(Addr, mv)), "正在设置开关量输出控制标志")
                Case "IXTETOR9033D"
                    Dim cls As New IXTETOR9033D
                    Dim mv As New IXTETOR9033D.ModuleValue
                    mv.DpType = ChkDP.Checked
                    mv.Yxkzsn = ChkYX.Checked
                    mv.Kglscfxms = ChkFX.Checked
                    For i As Integer = 0 To Math.Min(CBWarn.Items.Count, mv.IsAllowParaSwitch.Length) - 1
                        mv.IsAllowParaSwitch(i) = CBWarn.GetItemChecked(i)
                    Next
                    mv.CfTimer = Val(TxtCFYS.Text)
                    mv.FwTimer = Val(TxtFWYS.Text)
                    mv.McTimer = Val(TxtMC.Text)
                    SendCmd(IIf(idx = 0, cls.SetSwitchState0(Addr, mv), cls.SetSwitchState1(Addr, mv)), "正在设置开关量输出控制标志")
                Case "IXTETOR9133A", "IXTETOR9133AT1"
                    Dim cls As IXTETOR9133A = IIf(LocalData.EquipData.ModName.Trim = "IXTETOR9133A", New IXTETOR9133A, New IXTETOR9133AT1)
                    Dim mv As New IXTETOR9133A.ModuleValue
                    mv.DpType = ChkDP.Checked
                    mv.Yxkzsn = ChkYX.Checked
                    mv.SwitchAutoReset = ChkFW.Checked
                    mv.Kglsczcms = ChkFX.Checked
                    For i As Integer = 0 To Math.Min(CBWarn.Items.Count, mv.IsAllowParaSwitch.Length) - 1
                        mv.IsAllowParaSwitch(i) = CBWarn.GetItemChecked(i)
                    Next
                    mv.TriggerDelay = Val(TxtCFYS.Text)
                    mv.ResetDelay = Val(TxtFWYS.Text)
                    mv.MCTimer = Val(TxtMC.Text)
                    SendCmd(cls.SetJDQ(Addr, idx, mv), "正在设置继电器输出控制及延时值")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置开关量输出控制标志 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '报警上下限: 9011D(GroupBox5)
    Private Sub BtnReadSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadSX.Click
        Try
            SendCmd(New IXTETOR9011D().ReadSwitchLimit(Val(CmbDtAddr.Text)), "正在读取报警上下限值")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSX.Click
        Try
            Dim cls As New IXTETOR9011D
            Dim mv As New IXTETOR9011D.ModuleValue
            Dim k As Integer = IIf(CmbDtAddr.SelectedIndex < 0, 0, CmbDtAddr.SelectedIndex)
            mv.U0 = LocalData.ModU0(k)
            mv.I0 = LocalData.ModI0(k)
            mv.Ubb = LocalData.Modubb(k)
            mv.Ibb = LocalData.ModIbb(k)
            For i As Integer = 0 To 6
                mv.SwitchParaWarnUpperLimit(i) = Val(GroupBox5.Controls("TxtWarns5" & i).Text)
                mv.SwitchParaWarnLowerLimit(i) = Val(GroupBox5.Controls("TxtWarnx5" & i).Text)
            Next
            SendCmd(cls.SetSwitchUpperLimit(Val(CmbDtAddr.Text), mv), "正在设置报警上限值")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(cls.SetSwitchLowerLimit(Val(CmbDtAddr.Text), mv), "正在设置报警下限值")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '报警上下限: 9033D(GroupBox6), 读取为 BtnReadSX1_Click
    Private Sub BtnSetSX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSX1.Click
        Try
            Dim cls As New IXTETOR9033D
            Dim mv As New IXTETOR9033D.ModuleValue
            Dim k As Integer = IIf(CmbDtAddr.SelectedIndex < 0, 0, CmbDtAddr.SelectedIndex)
            mv.U0 = LocalData.ModU0(k)
            mv.I0 = LocalData.ModI0(k)
            mv.Ubb = LocalData.Modubb(k)
            mv.Ibb = LocalData.ModIbb(k)
            For i As Integer = 0 To 10
                mv.SwitchParaWarnUpperLimit(i) = Val(GroupBox6.Controls("TxtWarnS1" & i).Text)
                mv.SwitchParaWarnLowerLimit(i) = Val(GroupBox6.Controls("TxtWarnX1" & i).Text)
            Next
            SendCmd(cls.SetSwitchUpperLimit(Val(CmbDtAddr.Text), mv), "正在设置报警上限值")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(cls.SetSwitchLowerLimit(Val(CmbDtAddr.Text), mv), "正在设置报警下限值")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '继电器报警上下限: 9133A(GroupBox7 TxtWarnS3/X3) 与 9133AT1(GroupBox8 TxtWarnS4/X4)
    Private Sub BtnReadSX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadSX2.Click, BtnReadSX3.Click
        Try
            Dim cls As IXTETOR9133A = IIf(LocalData.EquipData.ModName.Trim = "IXTETOR9133A", New IXTETOR9133A, New IXTETOR9133AT1)
            SendCmd(cls.ReadJDQWarn(Val(CmbDtAddr.Text), True), "正在读取继电器报警上限")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(cls.ReadJDQWarn(Val(CmbDtAddr.Text), False), "正在读取继电器报警下限")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetSX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSX2.Click, BtnSetSX3.Click
        Try
            Dim IsA As Boolean = LocalData.EquipData.ModName.Trim = "IXTETOR9133A"
            Dim cls As IXTETOR9133A = IIf(IsA, New IXTETOR9133A, New IXTETOR9133AT1)
            Dim Gb As GroupBox = IIf(IsA, GroupBox7, GroupBox8)
            Dim Pre As String = IIf(IsA, "3", "4")
            Dim mv As New IXTETOR9133A.ModuleValue
            For i As Integer = 0 To IIf(IsA, 21, 24)
                mv.SwitchParaWarnUpperLimit(i) = Val(Gb.Controls("TxtWarnS" & Pre & i).Text)
                mv.SwitchParaWarnLowerLimit(i) = Val(Gb.Controls("TxtWarnX" & Pre & i).Text)
            Next
            SendCmd(cls.SetJDQWarn(Val(CmbDtAddr.Text), True, mv), "正在设置继电器报警上限")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(cls.SetJDQWarn(Val(CmbDtAddr.Text), False, mv), "正在设置继电器报警下限")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "越限"
    Private Sub BtnReadWarn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadWarn.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    SendCmd(New IXTETOR9011D().ReadYueXian(Addr), "正在读取越限状态")
                Case "IXTETOR9033D"
                    SendCmd(New IXTETOR9033D().ReadYueXian(Addr), "正在读取越限状态")
                Case "IXTETOR9133A"
                    SendCmd(New IXTETOR9133A().ReadYxAlarm(Addr), "正在读取越限报警")
                Case "IXTETOR9133AT1"
                    SendCmd(New IXTETOR9133AT1().ReadYxAlarm(Addr), "正在读取越限报警")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '清除报警信息
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    SendCmd(New IXTETOR9011D().ClearYuexian(Val(CmbDtAddr.Text)), "正在清除报警信息")
                Case "IXTETOR9033D"
                    SendCmd(New IXTETOR9033D().ClearWarnRecord(Val(CmbDtAddr.Text)), "正在清除报警信息")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '清空列表
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LVWarn.Items.Clear()
    End Sub
#End Region

#Region "开关量"
    '读取开关量输入、输出
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            For idx As Integer = 0 To 1
                Select Case LocalData.EquipData.ModName.Trim
                    Case "IXTETOR9011D"
                        SendCmd(New IXTETOR9011D().ReadYaoXin(Addr, idx), "正在读取开关量")
                    Case "IXTETOR9033D"
                        SendCmd(New IXTETOR9033D().ReadYaoXin(Addr, idx), "正在读取开关量")
                    Case "IXTETOR9133A"
                        SendCmd(New IXTETOR9133A().ReadYaoXin(Addr, idx), "正在读取开关量")
                    Case "IXTETOR9133AT1"
                        SendCmd(New IXTETOR9133AT1().ReadYaoXin(Addr, idx), "正在读取开关量")
                End Select
                LocalData.Delay(mWaitValue + 1000)
            Next
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '开关量输出: POutOn 点击为分, POutOff 点击为合
    Private Sub POutOn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOn0.Click, POutOn1.Click, POutOff0.Click, POutOff1.Click
        Try
            Dim Name As String = CType(sender, PictureBox).Name
            Dim idx As Integer = Val(Strings.Right(Name, 1))
            Dim IsOn As Boolean = Name.StartsWith("POutOff")
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    SendCmd(New IXTETOR9011D().SetSwitchState(Addr, idx, IsOn), "正在设置开关量输出")
                Case "IXTETOR9033D"
                    SendCmd(New IXTETOR9033D().SetSwitchState(Addr, idx, IsOn), "正在设置开关量输出")
                Case "IXTETOR9133A"
                    SendCmd(New IXTETOR9133A().SetYaoXin(Addr, idx, IsOn), "正在设置开关量输出")
                Case "IXTETOR9133AT1"
                    SendCmd(New IXTETOR9133AT1().SetYaoXin(Addr, idx, IsOn), "正在设置开关量输出")
            End Select
            LocalData.Delay(mWaitValue + 1000)
            Button3_Click(sender, e)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "遥调"
    Private Sub BtnReadYT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadYT.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            LocalData.CommandName = "读取输出AOO模式"
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    SendCmd(New IXTETOR9011D().ReadAOOMode(Addr), "正在读取AOO模式")
                Case "IXTETOR9033D"
                    SendCmd(New IXTETOR9033D().ReadAOOMode(Addr), "正在读取AOO模式")
                Case "IXTETOR9133A"
                    SendCmd(New IXTETOR9133A().ReadAOOMode(Addr), "正在读取AOO模式")
                Case "IXTETOR9133AT1"
                    SendCmd(New IXTETOR9133AT1().ReadAOOMode(Addr), "正在读取AOO模式")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetYT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetYT.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim mv As New IXTETOR9011D.ModuleValue
                    mv.AOOModeIndex = CmbAOO.SelectedIndex
                    SendCmd(New IXTETOR9011D().SetAOOMode(Addr, mv), "正在设置AOO模式")
                Case "IXTETOR9033D"
                    Dim mv As New IXTETOR9033D.ModuleValue
                    mv.AOOModeIndex = CmbAOO.SelectedIndex
                    SendCmd(New IXTETOR9033D().SetAOOMode(Addr, mv), "正在设置AOO模式")
                Case "IXTETOR9133A", "IXTETOR9133AT1"
                    Dim cls As IXTETOR9133A = IIf(LocalData.EquipData.ModName.Trim = "IXTETOR9133A", New IXTETOR9133A, New IXTETOR9133AT1)
                    Dim mv As New IXTETOR9133A.ModuleValue
                    mv.AOOModeIndex = CmbAOO.SelectedIndex
                    SendCmd(cls.SetAOOMode(Addr, mv), "正在设置AOO模式")
            End Select
            LocalData.Delay(mWaitValue + 1000)
            BtnReadYT_Click(sender, e)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '设置遥调输出初始值和输出值(mA)
    Private Sub BtnSetYTOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetYTOut.Click
        Try
            If Val(TxtYTOutInit.Text) < 4 Or Val(TxtYTOutInit.Text) > 20 Or Val(TxtYTOut.Text) < 4 Or Val(TxtYTOut.Text) > 20 Then
                MsgBox("遥调值应在4～20mA之间", 0, "警告")
                Exit Sub
            End If
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim cls As New IXTETOR9011D
                    Dim mv As New IXTETOR9011D.ModuleValue
                    mv.YaoTiaoInitValue = Val(TxtYTOutInit.Text)
                    mv.YaoTiaoValue = Val(TxtYTOut.Text)
                    SendCmd(cls.YaoTiaoInitValue(Addr, mv), "正在设置遥调初始值")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.YaoTiaoValue(Addr, mv), "正在设置遥调输出值")
                Case "IXTETOR9033D"
                    Dim cls As New IXTETOR9033D
                    Dim mv As New IXTETOR9033D.ModuleValue
                    mv.YaoTiaoInitValue = Val(TxtYTOutInit.Text)
                    mv.YaoTiaoValue = Val(TxtYTOut.Text)
                    SendCmd(cls.YaoTiaoInitValue(Addr, mv), "正在设置遥调初始值")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.YaoTiaoValue(Addr, mv), "正在设置遥调输出值")
                Case "IXTETOR9133A", "IXTETOR9133AT1"
                    Dim cls As IXTETOR9133A = IIf(LocalData.EquipData.ModName.Trim = "IXTETOR9133A", New IXTETOR9133A, New IXTETOR9133AT1)
                    Dim mv As New IXTETOR9133A.ModuleValue
                    mv.YaoTiaoInitValue = Val(TxtYTOutInit.Text)
                    mv.YaoTiaoValue = Val(TxtYTOut.Text)
                    SendCmd(cls.SetYaoTiaoInitValue(Addr, mv), "正在设置遥调初始值")
                    LocalData.Delay(mWaitValue + 1000)
                    SendCmd(cls.SetYaoTiaoValue(Addr, mv), "正在设置遥调输出值")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    'AOO 模式 0: 遥调输出面板
    Private Sub SetYT()
        Pdcs.Visible = False
        PYT.Visible = True
        TxtYTOutInit.Enabled = True
        TxtYTOut.Enabled = True
        BtnReadYTOut.Enabled = True
        BtnSetYTOut.Enabled = True
    End Sub
#End Region

#Region "电能"
    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "SDLC9033" Then Panel1.Enabled = True Else Panel1.Enabled = False
    End Sub

    Private Sub BtnReadDND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        Try
            Dim Addr As Integer = Val(CmbDtAddr.Text)
            If CmbDtAddr.SelectedIndex >= 0 Then LoopModNum = CmbDtAddr.SelectedIndex
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    SendCmd(New IXTETOR9011D().ReadElec(Addr), "正在读取电能")
                Case "IXTETOR9033D"
                    SendCmd(New IXTETOR9033D().ReadElec(Addr), "正在读取电能")
                Case "IXTETOR9133A"
                    SendCmd(New IXTETOR9133A().ReadElec(Addr), "正在读取电能")
                Case "IXTETOR9133AT1"
                    SendCmd(New IXTETOR9133AT1().ReadElec(Addr), "正在读取电能")
                Case "IXTETOR9133DP"
                    SendCmd(New IXTETOR9133ADP().ReadElec(Addr), "正在读取电能")
            End Select
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '设置电能(9133DP)
    Private Sub BtnSetDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN.Click
        Try
            If LocalData.EquipData.ModName.Trim <> "IXTETOR9133DP" Then Exit Sub
            Dim mv As New IXTETOR9133ADP.ModuleValue
            For i As Integer = 0 To 3
                ' CDbl: the boxes show the read values with thousands separators (FormatNumber)
                mv.DNArr.Add(CDbl(Panel1.Controls("TxtSetDND" & i).Text))
            Next
            SendCmd(New IXTETOR9133ADP().SetElec(Val(CmbDtAddr.Text), mv), "正在设置电能")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then MessageBox.Show("请先打开串口") Else LocalData.RecordError(LocalData.EquipData.ModName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region
End Class
