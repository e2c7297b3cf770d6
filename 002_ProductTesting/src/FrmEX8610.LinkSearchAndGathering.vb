Imports System.IO.Ports
Imports System.Threading
Imports ProductTesting.LocalData

Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ChangeTab(ByVal STR As String)
    Private Delegate Sub AddXB(ByVal LV As ListView, ByVal Arr As ArrayList)
    Private Delegate Sub AddMAX2(ByVal LV As ListView, ByVal MV As EX8610.ModuleValue)
    Private Delegate Sub AddMAX4(ByVal LV As ListView, ByVal MV As EX8610.ModuleValue)
    Private Delegate Sub AddWarn(ByVal LV As ListView, ByVal Warn(,) As String, ByVal WarnCS(,) As String)

#Region "列表"

    Private Sub ChangeTextFun(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(LV, Hsh)
    End Sub

    ''' <summary>
    ''' 最大/最小值的电压电流部分：重建17行
    ''' </summary>
    Private Sub AddMAXFun(ByVal LV As ListView, ByVal MV As EX8610.ModuleValue)
        AddMaxOrMin(LV, MV)
    End Sub

    ''' <summary>
    ''' 最大/最小值的功率部分：只替换第10行至第17行
    ''' </summary>
    Private Sub AddMAXFun2(ByVal LV As ListView, ByVal MV As EX8610.ModuleValue)
        If LV.Items.Count < 17 Then AddMaxOrMin(LV, New EX8610.ModuleValue)
        Dim Arrs() As ArrayList = {MV.PMarr, MV.QMarr, MV.SMarr, MV.PFMarr, MV.FMarr, MV.Dmd_PMarr, MV.Dmd_QMarr, MV.Dmd_SMarr}
        LV.BeginUpdate()
        For i As Integer = 0 To 7
            Dim Item As ListViewItem = LV.Items(9 + i)
            While Item.SubItems.Count > 1
                Item.SubItems.RemoveAt(1)
            End While
            For Each v In Arrs(i)
                Item.SubItems.Add(v)
            Next
        Next
        LV.EndUpdate()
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

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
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
                        ButnStop.Enabled = False
                        ButnStartServe.Enabled = True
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
            BtnPort.Enabled = False
            CmbCommModel.Enabled = False
        Catch ex As Exception
            RecordError(EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            SelectedID = ID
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
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
        If CmbCommModel.Text = "串口" Then
            ButnStartServe.Text = "打开串口"
            ButnStop.Text = "关闭串口"
        Else
            ButnStartServe.Text = "启动服务"
            ButnStop.Text = "停止服务"
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If RadioButton3.Checked = True Then
            TxtYear.Text = Now.ToString("yy")
            TxtMonth.Text = Now.ToString("MM")
            TxtDay.Text = Now.ToString("dd")
            TxtHour.Text = Now.ToString("HH")
            TxtMinute.Text = Now.ToString("mm")
            TxtSecond.Text = Now.ToString("ss")
        End If
    End Sub

#End Region

#Region "搜索"

    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            IsStopSingleSearch = False
            IsFindMod = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            Dim EXC As New EX8610
            Dim P_CMD() As Byte = EXC.SearchSingleCmd(0)
            Select Case CmbCommModel.Text
                Case "串口"
                    Dim strBtl() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim strSettings() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For x1 = 0 To strSettings.Length - 1
                        For K11 = 0 To strBtl.Length - 1
                            If IsStopSingleSearch Or IsFindMod Then Exit Sub
                            SerialPort1.Close()
                            SerialPort1.BaudRate = strBtl(K11).Trim
                            Lblinf.Text = "正在检测:" & strBtl(K11).Trim & "," & strSettings(x1).Trim
                            Dim strP11() As String = strSettings(x1).Trim.Split(",")
                            Select Case strP11(0)
                                Case "n"
                                    SerialPort1.Parity = Parity.None
                                Case "e"
                                    SerialPort1.Parity = Parity.Even
                                Case "o"
                                    SerialPort1.Parity = Parity.Odd
                            End Select
                            SerialPort1.DataBits = strP11(1).Trim
                            Select Case strP11(2)
                                Case "1"
                                    SerialPort1.StopBits = StopBits.One
                                Case "2"
                                    SerialPort1.StopBits = StopBits.Two
                            End Select
                            SerialPort1.Open()
                            P_BTL = strBtl(K11).Trim
                            ComSettings = strSettings(x1).Trim
                            SendCmd(P_CMD, "正在搜索设备...")
                            Delay(mWaitValue + 200)
                        Next
                    Next
                    If IsFindMod = False Then
                        Delay(2000)
                        If IsFindMod = False Then
                            Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                            BtnStopZNJC_Click(sender, e)
                        End If
                    End If
                Case Else
                    SendCmd(P_CMD, "正在搜索设备...")
            End Select
        Catch ex As Exception
            If SerialPort1 Is Nothing OrElse SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            End If
        End Try
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        If IsFindMod = False Then Lblinf.Text = "已停止搜索"
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        GSingle.Visible = RadioButton1.Checked
        GMax.Visible = RadioButton2.Checked
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        For Each l_Item As ListViewItem In LVAddr.SelectedItems
            TxtAddr.Text = l_Item.SubItems(1).Text.Trim
            TxtU0.Text = l_Item.SubItems(3).Text.Trim
            TxtI0.Text = l_Item.SubItems(4).Text.Trim
            TxtUbb.Text = l_Item.SubItems(5).Text.Trim
            TxtIbb.Text = l_Item.SubItems(6).Text.Trim
        Next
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
            ' The search ends on the tick after StopAddr was probed, so its reply has had the wait.
            If SearchAddr > StopAddr Then
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("搜索完毕")
                Exit Sub
            End If
            LblSearchAddr.Text = SearchAddr
            Dim EXC As New EX8610
            SendCmd(EXC.SearchSingleCmd(SearchAddr), "正在搜索设备...")
            ' The wait sets the timer interval, so the next address is probed after it
            ' without blocking the UI thread. SendCmd reads the pause in every mode.
            TimSearchData.Interval = mWaitValue + 200
            SearchAddr = SearchAddr + 1
        Catch ex As Exception
            BtnStopSearch_Click(sender, e)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            If IsFirstSelectTab Then
                IsFirstSelectTab = False
                If RadioButton2.Checked = True And LVAddr.Items.Count > 0 Then
                    Dim n As Integer = LVAddr.Items.Count
                    ReDim ModAddr(n - 1), ModU0(n - 1), ModI0(n - 1), Modubb(n - 1), ModIbb(n - 1)
                    CmbDtAddr.Items.Clear()
                    For P1 As Integer = 0 To n - 1
                        ModAddr(P1) = Val(LVAddr.Items(P1).SubItems(1).Text)
                        ModU0(P1) = Val(LVAddr.Items(P1).SubItems(3).Text)
                        ModI0(P1) = Val(LVAddr.Items(P1).SubItems(4).Text)
                        Modubb(P1) = Val(LVAddr.Items(P1).SubItems(5).Text)
                        ModIbb(P1) = Val(LVAddr.Items(P1).SubItems(6).Text)
                        CmbDtAddr.Items.Add(ModAddr(P1))
                    Next
                Else
                    ReDim ModAddr(0), ModU0(0), ModI0(0), Modubb(0), ModIbb(0)
                    ModAddr(0) = Val(TxtAddr.Text)
                    ModU0(0) = Val(TxtU0.Text)
                    ModI0(0) = Val(TxtI0.Text)
                    Modubb(0) = Val(TxtUbb.Text)
                    ModIbb(0) = Val(TxtIbb.Text)
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(ModAddr(0))
                End If
                CmbDtAddr.SelectedIndex = 0
            End If
        End If
    End Sub

#End Region

#Region "采集与存储"

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            CommandName = "读取基本电参数"
            LoopModNum = CmbDtAddr.SelectedIndex
            LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址"
            Dim EXC As New EX8610
            SendCmd(EXC.ReadData(Val(CmbDtAddr.Text)), "正在采集电参数...")
            Delay(mWaitValue + 1000)
        Catch ex As Exception
            If SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            If IsStopGather = True Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked = True Then
                If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                CmbDtAddr.SelectedIndex = LoopModNum
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
            End If
            CommandName = "读取基本电参数"
            LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            Dim EXC As New EX8610
            SendCmd(EXC.ReadData(ModAddr(LoopModNum)), "正在采集电参数...")
            Delay(mWaitValue + 1000)
            If CheckXunHuan.Checked = True Then LoopModNum = (LoopModNum + 1) Mod ModAddr.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        IsStopGather = False
        LoopModNum = 0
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

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked Then
            GSave.Visible = True
            CreateTestSaveTable(ModSTR)
            TimerSave.Enabled = True
        Else
            GSave.Visible = False
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim IsSave As Boolean = False
            If ChkSave.Checked = True Then
                If RbtnHour.Checked = True Then
                    If Now.Hour Mod Val(TxtSaveSpan.Text) = 0 And Now.Minute = 0 Then IsSave = True
                Else
                    If Now.Minute Mod Val(TxtSaveSpan.Text) = 0 Then IsSave = True
                End If
                If IsSave Then SaveHis()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim tb As DataTable = Logic.GetDataTable("select * from 存储设置 ")
        If tb.Rows.Count > 0 Then
            For Each dr As DataRow In tb.Rows
                If RbtnHour.Checked = True Then
                    dr("存储类型") = "小时"
                Else
                    dr("存储类型") = "分钟"
                End If
                dr("存储间隔") = TxtSaveSpan.Text.Trim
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

End Class
