Imports System.IO.Ports

''' <summary>
''' The link, receive chain, per-model setup, display and the handlers of the form.
''' </summary>
Partial Public Class FrmTest
    Inherits System.Windows.Forms.Form

    Private Function DataQuery(ByVal Sql As String) As DataTable
        Return Logic.DataQuery(Sql)
    End Function

#Region "通讯"
    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            Me.ButnStop.Enabled = True
            Me.ButnStartServe.Enabled = False
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    LocalData.SerialPort1 = New System.IO.Ports.SerialPort
                    If Not LocalData.SerialPort1.IsOpen Then '判断串口是否打开
                        Try
                            LocalData.SerialPort1.PortName = LocalData.PortName
                            LocalData.SerialPort1.Open() '打开串口
                            LocalData.SerialPort1.BaudRate = LocalData.P_BTL
                            Select Case Mid(LocalData.ComSettings, 1, 1)
                                Case "n"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.None
                                Case "e"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Even
                                Case "o"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Odd
                            End Select
                            LocalData.SerialPort1.DataBits = Mid(LocalData.ComSettings, 3, 1)
                            Select Case Mid(LocalData.ComSettings, 5)
                                Case 1
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.One
                                Case 2
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                                Case 1.5
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.OnePointFive
                            End Select
                        Catch ex As Exception
                            MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Me.ButnStop.Enabled = False
                            Me.ButnStartServe.Enabled = True
                            Exit Sub
                        End Try
                    End If
                    AddHandler LocalData.SerialPort1.DataReceived, AddressOf ComReceive
                    If isFirstRun = True Then
                        AddHandler ReceiveD, AddressOf DataReceiveEvent
                        isFirstRun = False
                    End If
                    ServerStarted = True
                    TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                Case "TCP"
                    TCP = New TCPServer
                    TCP.IP = TxtServerIP.Text.Trim
                    TCP.Port = Val(TxtPort.Text.Trim)
                    If TCP.StartServe() = True Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
                    If UDP.StartServe() = True Then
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

    Private Sub ButnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStop.Click
        ServerStarted = False
        Select Case CmbCommModel.Text
            Case "串口"
                If LocalData.SerialPort1 IsNot Nothing Then
                    RemoveHandler LocalData.SerialPort1.DataReceived, AddressOf ComReceive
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

    Private Sub GPRSOnLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            ' The module that came online is the one the requests go to (as Frm48 joins it).
            If Val(ID) <> 0 Then SelectedID = ID
        End SyncLock
    End Sub

    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock
    End Sub

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        FrmSetPort208.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs on the serial port's own thread: reads what has arrived and raises ReceiveD.
    ''' </summary>
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then
                    LocalData.Delay(mWaitValue)
                    Dim Num As Integer = CType(Com, SerialPort).BytesToRead
                    If Num <= 0 Then Exit Sub
                    Dim ComBuf(Num - 1) As Byte
                    CType(Com, SerialPort).Read(ComBuf, 0, ComBuf.Length)
                    RaiseEvent ReceiveD(0, ComBuf)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Empties the queue after each signal; each reply is decoded on the form's thread. Runs
    ''' until the form closes.
    ''' </summary>
    Private Sub AnylizeData()
        Dim TaskList As ArrayList
        While (True)
            ManualReset.WaitOne()
            ManualReset.Reset()
            If mStopAnalyze Then Exit While
            TaskList = New ArrayList
            SyncLock RealDataQueue.SyncRoot
                While RealDataQueue.Count > 0
                    TaskList.Add(RealDataQueue.Dequeue)
                End While
            End SyncLock
            For Each Dealbytes As Byte() In TaskList
                Try
                    Me.Invoke(New Action(Of String, Byte())(AddressOf DataDeal), "", Dealbytes)
                Catch ex As Exception
                End Try
            Next
        End While
    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            LocalData.AddArr(data, False)
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD206", "LCDGDTSD207"
                    DataDeal206(data)
                Case "LCDGDTSD106"
                    DataDeal106(data)
                Case "LCDGDTSD208"
                    DataDeal208(data)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One built frame over the chosen link.
    ''' </summary>
    Private Sub SendCmd(ByVal Cmd() As Byte, ByVal Info As String)
        Try
            LocalData.AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                    TL2.Text = "通讯状态: 正在" & Info & "..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso (LocalData.SerialPort1 Is Nothing OrElse LocalData.SerialPort1.IsOpen = False) Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & Info & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "初始化"
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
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

    ''' <summary>
    ''' Per model: the pages, list columns, energy kinds and the real-time table with its rows.
    ''' </summary>
    Private Sub InitControl()
        Dim Model As String = LocalData.EquipData.ModName.Trim
        Dim RealStr As String = ""
        Dim DCSStr As String = ""
        Dim DNStr As String = ""
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        InitListViewDCS(Lv1)
        InitListViewDCS(LV2)
        LVAddr.Items.Clear()
        LVAddr.Columns.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)

        CmbDNType.Items.Clear()
        CmbDNType.Items.AddRange(New String() {"组合有功电能", "正向有功电能", "反向有功电能", "组合无功1电能", "组合无功2电能", "4象限无功总电能", "无功总电能", "单相有功电能"})
        CmbMC208.Items.Clear()
        CmbMC208.Items.AddRange(New String() {"有功电能脉冲", "无功电能脉冲", "时钟秒脉冲"})
        CmbMC208.SelectedIndex = 0
        Panel4.Enabled = False
        TabControl2.TabPages.Clear()
        TabControl2.TabPages.Add(TabPage4)
        TabControl3.TabPages.Clear()
        GXZ.Visible = False
        GPB.Visible = False
        TxtPWDZL.Visible = False : LblPWD.Visible = False : BtnSetZLZX.Visible = False

        Select Case Model
            Case "LCDGDTSD206", "LCDGDTSD207", "LCDGDTSD106"
                TabControl3.TabPages.Add(TabPage5)
                TabControl3.TabPages.Add(TabPage7)
                If Model <> "LCDGDTSD106" Then TabControl2.TabPages.Add(TabPage6)
                GclearDN.Visible = (Model = "LCDGDTSD106") ' its links clear 106 energies only
                Lblu0.Text = "电压量程(V)："
                PModType.Visible = False
                BtnReadType.Visible = False
                Button3.Visible = False
                CmbDNType.SelectedIndex = 0
                RealStr = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
                RealStr &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
                RealStr &= "A相功率因数,B相功率因数,C相功率因数,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能"
                DCSStr = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
                DCSStr &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
                DCSStr &= "A相功率因数,B相功率因数,C相功率因数"
                DNStr = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能"
            Case "LCDGDTSD208"
                TabControl3.TabPages.Add(TabPage8)
                PModType.Visible = True
                Lblu0.Text = "电压量程(V)："
                RealStr = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,瞬时总有功功率,A相有功功率,B相有功功率,C相有功功率,"
                RealStr &= "瞬时总无功功率,A相无功功率,B相无功功率,C相无功功率,瞬时总视在功率,A相视在功率,B相视在功率,C相视在功率,总功率因数,A相功率因数,B相功率因数,C相功率因数,"
                RealStr &= "A相相角,B相相角,C相相角,频率,"
                RealStr &= "组合有功总电能,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,A相正向有功电能,A相反向有功电能,"
                RealStr &= "B相正向有功电能,B相反向有功电能,C相正向有功电能,C相反向有功电能"
                DCSStr = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,瞬时总有功功率,A相有功功率,B相有功功率,C相有功功率,"
                DCSStr &= "瞬时总无功功率,A相无功功率,B相无功功率,C相无功功率,瞬时总视在功率,A相视在功率,B相视在功率,C相视在功率,总功率因数,A相功率因数,B相功率因数,C相功率因数,"
                DCSStr &= "A相相角,B相相角,C相相角,频率"
                DNStr = "组合有功总电能,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,A相正向有功电能,A相反向有功电能,"
                DNStr &= "B相正向有功电能,B相反向有功电能,C相正向有功电能,C相反向有功电能"
        End Select
        If RealStr <> "" Then
            LocalData.CreateTestRealTable(RealStr)
            AddDCS(LVDCS, DCSStr)
            AddDCS(LvDN, DNStr)
        End If
    End Sub
#End Region

#Region "显示"
    ''' <summary>
    ''' The ChangeText target: each "value,unit,time" entry goes into the row of its name; an
    ''' empty list gets one row per entry.
    ''' </summary>
    Private Sub df(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        LV.BeginUpdate()
        For Each Key As String In Hsh.Keys
            Dim Values() As String = Hsh(Key).Trim.Split(",")
            Dim Found As ListViewItem = Nothing
            For Each LItem As ListViewItem In LV.Items
                If LItem.SubItems.Count > 1 AndAlso LItem.SubItems(1).Text = Key.Trim Then
                    Found = LItem
                    Exit For
                End If
            Next
            If Found Is Nothing Then
                Found = New ListViewItem("")
                LV.Items.Add(Found)
                Found.SubItems.Add(Key.Trim)
            End If
            For j As Integer = 0 To Values.Length - 1
                If Found.SubItems.Count > j + 2 Then
                    Found.SubItems(j + 2).Text = Values(j)
                Else
                    Found.SubItems.Add(Values(j))
                End If
            Next
        Next
        LV.EndUpdate()
    End Sub

    ''' <summary>
    ''' Stores the new address and ratios in the slot chosen in CmbDtAddr, refills that combo and
    ''' reopens the port with the baud rate and line format just written to the device.
    ''' </summary>
    Private Sub SetParaDeal()
        Dim TmpIndex As Integer = CmbDtAddr.SelectedIndex
        If TmpIndex < 0 Then TmpIndex = 0
        LocalData.ModAddr(TmpIndex) = Val(TxtSetAddr.Text)
        LocalData.Modubb(TmpIndex) = Val(TxtSetUbb.Text)
        LocalData.ModIbb(TmpIndex) = Val(TxtSetIbb.Text)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = TmpIndex
        If CmbCommModel.Text <> "串口" Then Exit Sub
        If LocalData.SerialPort1.IsOpen = True Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            .BaudRate = CInt(CmbSetBTL.Text.Trim)
            Dim cosparaarr() As String = CmbSetVerfy.Text.Trim.Split(",")
            If cosparaarr.Length = 3 Then
                Select Case cosparaarr(0)
                    Case "n" : .Parity = Parity.None
                    Case "e" : .Parity = Parity.Even
                    Case "o" : .Parity = Parity.Odd
                End Select
                .DataBits = CInt(cosparaarr(1))
                Select Case cosparaarr(2)
                    Case "1" : .StopBits = StopBits.One
                    Case "2" : .StopBits = StopBits.Two
                End Select
            End If
        End With
        LocalData.SerialPort1.Open()
        LocalData.P_BTL = Val(Me.CmbSetBTL.Text)
        LocalData.ComSettings = Me.CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub
#End Region

#Region "搜索"
    ''' <summary>
    ''' Auto-detection: sends the address-0 search at every listed baud rate and line setting until
    ''' a reply sets IsFindMod or the stop button sets IsStopSingleSearch.
    ''' </summary>
    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            IsFindMod = False
            Dim Cmd() As Byte = Nothing
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD206", "LCDGDTSD207"
                    Cmd = New MIVOTIX_DTSD206Driver().SearchSingleCmd(0)
                Case "LCDGDTSD106"
                    Cmd = New MIVOTIX_DTSD106Driver().SearchSingleCmd(0)
                Case "LCDGDTSD208"
                    Cmd = New MIVOTIX_DTSD208Driver().SearchSingleCmd(0)
            End Select
            LocalData.AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    If LocalData.SerialPort1.IsOpen = False Then
                        LocalData.SerialPort1.Open()
                    End If
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                    Dim TempArr() As String = LocalData.EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim UartArr() As String = LocalData.EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For i As Integer = 0 To UartArr.Length - 1
                        For j As Integer = 0 To TempArr.Length - 1
                            If IsStopSingleSearch = True Or IsFindMod = True Then
                                Exit Sub
                            End If
                            LocalData.SerialPort1.Close()
                            LocalData.SerialPort1.BaudRate = TempArr(j).Trim
                            Lblinf.Text = "正在检测:" & TempArr(j).Trim & "," & UartArr(i).Trim
                            Dim Temp1() As String = UartArr(i).Trim.Split(",")
                            Select Case Temp1(0)
                                Case "n" : LocalData.SerialPort1.Parity = System.IO.Ports.Parity.None
                                Case "e" : LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Even
                                Case "o" : LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Odd
                            End Select
                            LocalData.SerialPort1.DataBits = Temp1(1).Trim
                            Select Case Temp1(2)
                                Case "1" : LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.One
                                Case "2" : LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                            End Select
                            LocalData.SerialPort1.Open()
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            LocalData.P_BTL = TempArr(j).Trim
                            LocalData.ComSettings = UartArr(i).Trim
                            LocalData.Delay(mWaitValue + 800)
                        Next
                    Next
                    If IsFindMod = False Then
                        BtnStopZNJC_Click(sender, e)
                        Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                    End If
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        RadioButton2_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Columns: 1 address, 2 type, 3 U0, 4 I0, 5 Ubb, 6 Ibb.
    ''' </summary>
    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For i As Integer = 0 To LVAddr.SelectedItems.Count - 1
                SelLItem = LVAddr.SelectedItems.Item(i)
                TxtAddr.Text = SelLItem.SubItems.Item(1).Text.Trim
                TxtU0.Text = SelLItem.SubItems.Item(3).Text.Trim
                TxtI0.Text = SelLItem.SubItems.Item(4).Text.Trim
                TxtUbb.Text = SelLItem.SubItems.Item(5).Text.Trim
                TxtIbb.Text = SelLItem.SubItems.Item(6).Text.Trim
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 208: model and version of the device in TxtAddr (function 53).
    ''' </summary>
    Private Sub BtnReadType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadType.Click
        If LocalData.EquipData.ModName.Trim = "LCDGDTSD208" Then
            SendCmd(New MIVOTIX_DTSD208Driver().SearchModType(Val(TxtAddr.Text)), "读取型号和版本号")
        End If
    End Sub

    ''' <summary>
    ''' 208: model and version of every found device, one after another, into the list's last column.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If LocalData.EquipData.ModName.Trim <> "LCDGDTSD208" Then Exit Sub
        For i As Integer = 0 To LVAddr.Items.Count - 1
            TypeRow = i
            SendCmd(New MIVOTIX_DTSD208Driver().SearchModType(Val(LVAddr.Items(i).SubItems(1).Text)), "读取型号和版本号")
            LocalData.Delay(mWaitValue + 800)
        Next
        TypeRow = -1
    End Sub

    ''' <summary>
    ''' The LVAddr row a model/version reply belongs to (Button3), -1 for the single device.
    ''' </summary>
    Private TypeRow As Integer = -1
#End Region

#Region "杂项"
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl2.SelectedIndexChanged
        If TabControl2.SelectedIndex <> 0 Then
            BtnStopGather_Click(sender, e)
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If Not RadioButton3.Checked Then Exit Sub
        TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim(), 2)
        TxtMonth.Text = Microsoft.VisualBasic.Right("00" + Now.Month.ToString.Trim(), 2)
        TxtDay.Text = Microsoft.VisualBasic.Right("00" + Now.Day.ToString.Trim(), 2)
        TxtWeek.Text = Microsoft.VisualBasic.Right("00" + CInt(Now.DayOfWeek).ToString.Trim(), 2)
        TxtHour.Text = Microsoft.VisualBasic.Right("00" + Now.Hour.ToString.Trim(), 2)
        TxtMinute.Text = Microsoft.VisualBasic.Right("00" + Now.Minute.ToString.Trim(), 2)
        TxtSecond.Text = Microsoft.VisualBasic.Right("00" + Now.Second.ToString.Trim(), 2)
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        Timer2.Enabled = RadioButton3.Checked
    End Sub
#End Region

#Region "电能底数"
    ''' <summary>
    ''' Writes the shown values of the chosen energy kind; the label text before the colon names
    ''' each value.
    ''' </summary>
    Private Sub BtnSetDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN.Click
        Dim hs As New Dictionary(Of String, String)
        For i As Integer = 0 To 5
            Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
            Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
            If Txt.Visible Then
                hs.Add(Lbl.Text.Split(":")(0), Val(Txt.Text.Trim))
            End If
        Next
        Select Case LocalData.EquipData.ModName.Trim
            Case "LCDGDTSD206", "LCDGDTSD207"
                Dim mv As New MIVOTIX_DTSD206Driver.ModuleValue
                mv.ValueHsh = hs
                SendCmd(New MIVOTIX_DTSD206Driver().SetDN(Val(CmbDtAddr.Text), mv, CmbDNType.SelectedIndex), "设置" & CmbDNType.Text.Trim)
            Case "LCDGDTSD106"
                Dim mv As New MIVOTIX_DTSD106Driver.ModuleValue
                mv.ValueHsh = hs
                SendCmd(New MIVOTIX_DTSD106Driver().SetDN(Val(CmbDtAddr.Text), mv, 4), "设置电能")
        End Select
    End Sub

    ''' <summary>
    ''' 106: the link's last digit picks the energy value written as zero; 4 clears the four at once.
    ''' </summary>
    Private Sub LblClearDN_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblClearDN0.LinkClicked, LblClearDN1.LinkClicked, LblClearDN2.LinkClicked, LblClearDN3.LinkClicked, LblClearDN4.LinkClicked
        If LocalData.EquipData.ModName.Trim <> "LCDGDTSD106" Then Exit Sub
        Dim LastNum As Integer = CInt(Strings.Right(CType(sender, LinkLabel).Name.Trim, 1))
        Dim mv As New MIVOTIX_DTSD106Driver.ModuleValue
        Dim hs As New Dictionary(Of String, String)
        For i As Integer = IIf(LastNum = 4, 0, LastNum) To IIf(LastNum = 4, 3, LastNum)
            Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
            hs.Add(Lbl.Text.Split(":")(0), 0)
        Next
        mv.ValueHsh = hs
        SendCmd(New MIVOTIX_DTSD106Driver().SetDN(Val(CmbDtAddr.Text), mv, LastNum), "清零电能")
    End Sub
#End Region

#Region "208参数设置"
    Private ReadOnly Property Drv208() As MIVOTIX_DTSD208Driver
        Get
            Return New MIVOTIX_DTSD208Driver
        End Get
    End Property

    Private Sub BtnReadAddr208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadAddr208.Click
        LocalData.CommandName = "读地址"
        SendCmd(Drv208.ReadAddr(Val(CmbDtAddr.Text)), "读取地址")
    End Sub

    Private Sub BtnSetAddr208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetAddr208.Click
        If Val(TxtSetAddr208.Text) < 1 Or Val(TxtSetAddr208.Text) > 247 Then
            MessageBox.Show("地址超出允许范围")
            Exit Sub
        End If
        Dim mv As New MIVOTIX_DTSD208Driver.ModuleValue
        mv.Addr = Val(TxtSetAddr208.Text)
        SendCmd(Drv208.SetAddr(Val(CmbDtAddr.Text), mv), "设置地址")
    End Sub

    Private Sub BtnReadBTL208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadBTL208.Click
        SendCmd(Drv208.ReadBTL(Val(CmbDtAddr.Text)), "读取波特率")
    End Sub

    Private Sub BtnSetBtl208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetBtl208.Click
        Dim mv As New MIVOTIX_DTSD208Driver.ModuleValue
        mv.BtlIndex = CmbSetBTL208.SelectedIndex
        mv.ParityIndex = CmbSetParity208.SelectedIndex
        mv.DataBitsIndex = CmbSetDataBit208.SelectedIndex
        mv.StopBitsIndex = CmbSetStopBit208.SelectedIndex
        SendCmd(Drv208.SetBTL(Val(CmbDtAddr.Text), mv), "设置波特率")
    End Sub

    Private Sub BtnReadUI208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUI208.Click
        LocalData.CommandName = "读量程"
        SendCmd(Drv208.ReadUI(Val(CmbDtAddr.Text)), "读取量程")
    End Sub

    Private Sub BtnSetUI208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetUI208.Click
        If Val(TxtUBB208.Text) < 1 Or Val(TxtIBB208.Text) < 1 Then
            MessageBox.Show("变比必须大于0")
            Exit Sub
        End If
        Dim mv As New MIVOTIX_DTSD208Driver.ModuleValue
        mv.Ubb = Val(TxtUBB208.Text)
        mv.Ibb = Val(TxtIBB208.Text)
        mv.U0 = Val(TxtU0208.Text)
        mv.I0 = Val(TxtI0208.Text)
        SendCmd(Drv208.SetUI(Val(CmbDtAddr.Text), mv), "设置量程")
    End Sub

    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        SendCmd(Drv208.ReadTime(Val(CmbDtAddr.Text)), "读取时钟")
    End Sub

    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        If Not IsDate("20" & Microsoft.VisualBasic.Right("0" & TxtYear.Text.Trim, 2) & "-" & TxtMonth.Text.Trim & "-" & TxtDay.Text.Trim & " " & TxtHour.Text.Trim & ":" & TxtMinute.Text.Trim & ":" & TxtSecond.Text.Trim) Then
            MessageBox.Show("时钟格式不对")
            Exit Sub
        End If
        Dim mv As New MIVOTIX_DTSD208Driver.ModuleValue
        mv.Years = TxtYear.Text.Trim : mv.Months = TxtMonth.Text.Trim : mv.Days = TxtDay.Text.Trim
        mv.Weeks = TxtWeek.Text.Trim : mv.Hours = TxtHour.Text.Trim
        mv.Minutes = TxtMinute.Text.Trim : mv.Seconds = TxtSecond.Text.Trim
        SendCmd(Drv208.SetTime(Val(CmbDtAddr.Text), mv), "设置时钟")
    End Sub

    Private Sub BtnRead208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead208.Click
        LocalData.CommandName = ""
        SendCmd(Drv208.ReadZXPwd(Val(CmbDtAddr.Text)), "读取脉冲常数")
    End Sub

    ''' <summary>
    ''' The flag byte holds ChkZX2080 in its lowest bit up to ChkZX2085, as DealData shows it back.
    ''' </summary>
    Private Sub BtnSet208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet208.Click
        If Not IsNumeric(TxtMC208.Text) Or Not IsNumeric(TxtPWD208.Text) Or TxtPWD208.Text.Trim.Length > 6 Then
            MessageBox.Show("脉冲常数和密码必须为数字，密码最多6位")
            Exit Sub
        End If
        Dim mv As New MIVOTIX_DTSD208Driver.ModuleValue
        mv.ZXStr = "00"
        For i As Integer = 5 To 0 Step -1
            mv.ZXStr &= IIf(CType(GMC.Controls("ChkZX208" & i), CheckBox).Checked, "1", "0")
        Next
        mv.MC = TxtMC208.Text.Trim
        mv.Pwd = TxtPWD208.Text.Trim
        SendCmd(Drv208.SetZXPwd(Val(CmbDtAddr.Text), mv), "设置脉冲常数")
    End Sub

    Private Sub BtnReadMC208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadMC208.Click
        LocalData.CommandName = "读脉冲"
        SendCmd(Drv208.ReadMC(Val(CmbDtAddr.Text)), "读取脉冲输出")
    End Sub

    Private Sub BtnSetMC20810_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetMC20810.Click
        Dim mv As New MIVOTIX_DTSD208Driver.ModuleValue
        mv.MCList = CmbMC208.SelectedIndex
        SendCmd(Drv208.SetMC(Val(CmbDtAddr.Text), mv), "设置脉冲输出")
    End Sub

    Private Sub BtnSetMC2086_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetMC2086.Click
        Dim mv As New MIVOTIX_DTSD208Driver.ModuleValue
        mv.MCList = CmbMC208.SelectedIndex
        SendCmd(Drv208.SetMC06(Val(CmbDtAddr.Text), mv), "设置脉冲输出")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SendCmd(Drv208.SetKG(Val(CmbDtAddr.Text)), "打开编程开关")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SendCmd(Drv208.ClearDN(Val(CmbDtAddr.Text)), "电能清零")
    End Sub

    ''' <summary>
    ''' The LCDGDZS4L groups (current correction, shielding, pulse password): FrmDetails opens
    ''' this form for no such model, so InitControl hides them and these send nothing.
    ''' </summary>
    Private Sub BtnZS4L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadXZ.Click, BtnSetXZ.Click, BtnReadPB.Click, BtnSetpb.Click, BtnSetZLZX.Click
    End Sub

    Private Sub DataDeal208(ByVal Data() As Byte)
        Dim Dr As MIVOTIX_DTSD208Driver.ModuleValue = New MIVOTIX_DTSD208Driver().DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Dr Is Nothing Then
            Me.Lblinf.Text = "通讯失败"
            Me.TL2.Text = "通讯失败"
            Exit Sub
        End If
        Select Case Dr.DataType
            Case MIVOTIX_DTSD208Driver.CommandType.SearchData
                Me.IsFirstSelectTab = True
                If Me.RadioButton1.Checked Then
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    Me.RadioButton1.Enabled = True
                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = Dr.Addr
                    Me.TxtU0.Text = Dr.U0
                    Me.TxtI0.Text = Dr.I0
                    Me.TxtUbb.Text = Dr.Ubb
                    Me.TxtIbb.Text = Dr.Ibb
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(Dr.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf Me.RadioButton2.Checked Then
                    Dim Itm As New ListViewItem("")
                    Me.LVAddr.Items.Add(Itm)
                    Itm.SubItems.Add(Dr.Addr)
                    Itm.SubItems.Add(LocalData.EquipData.ModRealName.Trim)
                    Itm.SubItems.Add(Dr.U0)
                    Itm.SubItems.Add(Dr.I0)
                    Itm.SubItems.Add(Dr.Ubb)
                    Itm.SubItems.Add(Dr.Ibb)
                End If
            Case MIVOTIX_DTSD208Driver.CommandType.ReadModType
                If TypeRow >= 0 And TypeRow < LVAddr.Items.Count Then
                    LVAddr.Items(TypeRow).SubItems(2).Text = Dr.ModType.Trim
                    While LVAddr.Items(TypeRow).SubItems.Count < 8
                        LVAddr.Items(TypeRow).SubItems.Add("")
                    End While
                    LVAddr.Items(TypeRow).SubItems(7).Text = Dr.Version
                Else
                    LblModType.Text = Dr.ModType.Trim
                    LblVersion.Text = Dr.Version
                End If
                Me.TL2.Text = "读型号和版本号成功"
            Case MIVOTIX_DTSD208Driver.CommandType.ReadDcs, MIVOTIX_DTSD208Driver.CommandType.ReadElec
                Me.Invoke(Me.mChangeText, New Object() {IIf(Dr.DataType = MIVOTIX_DTSD208Driver.CommandType.ReadDcs, Me.LVDCS, Me.LvDN), Dr.ValueHsh})
                LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr.ValueHsh, Me.CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest")
                Me.TL2.Text = IIf(Dr.DataType = MIVOTIX_DTSD208Driver.CommandType.ReadDcs, "读电参数成功", "读电能成功")
            Case MIVOTIX_DTSD208Driver.CommandType.ReadAddr
                TxtSetAddr208.Text = Dr.Addr
                Me.TL2.Text = "读地址成功"
            Case MIVOTIX_DTSD208Driver.CommandType.ReadBtl
                CmbSetBTL208.SelectedIndex = Dr.BtlIndex
                CmbSetParity208.SelectedIndex = Math.Min(Dr.ParityIndex, CmbSetParity208.Items.Count - 1)
                CmbSetDataBit208.SelectedIndex = Math.Min(Dr.DataBitsIndex, CmbSetDataBit208.Items.Count - 1)
                CmbSetStopBit208.SelectedIndex = Math.Min(Dr.StopBitsIndex, CmbSetStopBit208.Items.Count - 1)
                Me.TL2.Text = "读波特率成功"
            Case MIVOTIX_DTSD208Driver.CommandType.ReadUIBB
                TxtUBB208.Text = Dr.Ubb
                TxtIBB208.Text = Dr.Ibb
                TxtU0208.Text = Dr.U0
                TxtI0208.Text = Dr.I0
                Me.TL2.Text = "读量程成功"
            Case MIVOTIX_DTSD208Driver.CommandType.ReadTime
                RadioButton4.Checked = True
                TxtYear.Text = Dr.Years : TxtMonth.Text = Dr.Months : TxtDay.Text = Dr.Days
                TxtWeek.Text = Dr.Weeks : TxtHour.Text = Dr.Hours
                TxtMinute.Text = Dr.Minutes : TxtSecond.Text = Dr.Seconds
                Me.TL2.Text = "读时钟成功"
            Case MIVOTIX_DTSD208Driver.CommandType.ReadZXPwd
                For i As Integer = 0 To 5
                    CType(GMC.Controls("ChkZX208" & i), CheckBox).Checked = (Mid(Dr.ZXStr, 8 - i, 1) = "1")
                Next
                TxtMC208.Text = Dr.MC
                TxtPWD208.Text = Dr.Pwd
                Me.TL2.Text = "读脉冲常数成功"
            Case MIVOTIX_DTSD208Driver.CommandType.ReadMClist
                CmbMC208.SelectedIndex = Dr.MCList
                Me.TL2.Text = "读脉冲输出成功"
            Case MIVOTIX_DTSD208Driver.CommandType.SetAddr
                Dim TmpIndex As Integer = Math.Max(CmbDtAddr.SelectedIndex, 0)
                LocalData.ModAddr(TmpIndex) = Val(TxtSetAddr208.Text)
                CmbDtAddr.Items(TmpIndex) = LocalData.ModAddr(TmpIndex)
                Me.TL2.Text = "设置地址成功"
            Case MIVOTIX_DTSD208Driver.CommandType.SetBTL
                If CmbCommModel.Text = "串口" Then
                    LocalData.P_BTL = Val(CmbSetBTL208.Text)
                    LocalData.ComSettings = CmbSetParity208.Text & "," & CmbSetDataBit208.Text & "," & CmbSetStopBit208.Text
                    ButnStop_Click(Nothing, Nothing)
                    ButnStartServe_Click(Nothing, Nothing)
                End If
                Me.TL2.Text = "设置波特率成功"
            Case MIVOTIX_DTSD208Driver.CommandType.SetTime
                Me.TL2.Text = "设置时钟成功"
            Case MIVOTIX_DTSD208Driver.CommandType.SetZXPwd
                Me.TL2.Text = "设置脉冲常数成功"
            Case MIVOTIX_DTSD208Driver.CommandType.SetUIBB
                Me.TL2.Text = "设置量程成功"
            Case MIVOTIX_DTSD208Driver.CommandType.SetMClist
                Me.TL2.Text = "设置脉冲输出成功"
            Case MIVOTIX_DTSD208Driver.CommandType.SetPKG
                Me.TL2.Text = "编程开关打开成功"
            Case MIVOTIX_DTSD208Driver.CommandType.setElec
                Me.TL2.Text = "电能清零成功"
        End Select
    End Sub
#End Region
End Class
