Imports System.IO.Ports
Imports System.Threading

Partial Public Class Frm9033
    Inherits System.Windows.Forms.Form

    Private Sub Frm9033_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoopModNum = 0 '轮询时轮询设备数量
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
            TabControl1.TabIndex = 0
            TabControl2.TabIndex = 0
            '设置通讯模式
            Dim Protocol() As String = LocalData.EquipData.ModProtrolstr.Trim.Split(",")
            If Protocol.Length > 0 Then
                CmbCommModel.Items.Clear()
                For Each i As String In Protocol
                    CmbCommModel.Items.Add(i)
                Next
                CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
            End If
            CmbDtAddr.Items.Add(1)
            CmbDtAddr.SelectedIndex = 0

            '查询存储设置
            Dim Dt As DataTable = Logic.DataQuery("select * from 存储设置 ")
            If Dt.Rows.Count > 0 Then
                If IsDBNull(Dt.Rows(0).Item("存储类型")) Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                ElseIf Dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf Dt.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
                If IsDBNull(Dt.Rows(0).Item("存储间隔")) Then
                    TxtSaveSpan.Text = "5"
                Else
                    TxtSaveSpan.Text = Dt.Rows(0).Item("存储间隔").ToString.Trim
                End If
            End If
            '设置波特率(SetAddrBtlAsc 取波特率文字)
            If LocalData.EquipData.ModBtlstr.Trim <> "" Then
                CmbSetBTL.Items.Clear()
                For Each s As String In LocalData.EquipData.ModBtlstr.Trim.Split(",")
                    CmbSetBTL.Items.Add(s)
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
            '设置校验位
            CmbSetVerfy.Items.Clear()
            For Each s As String In LocalData.EquipData.ModVerfyStr.Split(";")
                CmbSetVerfy.Items.Add(s)
            Next
            CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
            '清零电能
            AddHandler LblClearDN0.LinkClicked, AddressOf ClearDN
            AddHandler LblClearDN1.LinkClicked, AddressOf ClearDN
            AddHandler LblClearDN2.LinkClicked, AddressOf ClearDN

            RealDataQueue = New Queue
            mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
            mShowMsgStrASC = New ShowMsgStrASC(AddressOf ShowMsgASC)
            mChangeText = New ChangeText(AddressOf ChangeControlValue)
            InitControl() '初始化控件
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

    Private Sub InitControl()
        InitSearchListView(False)
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        AddDCS(LvDN, "正向有功总电能,反向有功总电能,总电能")
        Dim SqlCreateTable As String
        SqlCreateTable = "通讯类型,通讯方式,地址,采集时间,协议类型,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,"
        SqlCreateTable &= "A相有功功率,B相有功功率,C相有功功率"
        CreateTestRealTable(SqlCreateTable)
        '设置数据协议
        CmbProtocol.Items.Clear()
        CmbProtocol.Items.Add("ASCII码")
        CmbProtocol.Items.Add("十六进制")
        CmbProtocol.Items.Add("ModBus协议")
        CmbProtocol.SelectedIndex = 2
    End Sub

#Region "显示接收的消息"
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        BWa = ""
        Try
            If UBound(Adddata) < 0 Then Exit Sub
            Dim temstr As String = ""
            For i As Long = 0 To UBound(Adddata)
                temstr = temstr & Strings.Right("0" & Hex(Adddata(i)), 2) & " "
            Next
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & temstr & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            BWa = BWa & "RX:" & temstr & "  "
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowMsgASC(ByVal GPRSID As Long, ByVal Adddata As String)
        BWa = ""
        Try
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & Adddata & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            BWa = BWa & "RX:" & Adddata & "  "
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "数据分析"
    Private Sub AnylizeData()
        While 1
            ManualReset.WaitOne()
            Dim TempArr As New ArrayList
            SyncLock RealDataQueue.SyncRoot
                Do While (RealDataQueue.Count > 0)
                    TempArr.Add(RealDataQueue.Dequeue)
                Loop
            End SyncLock
            For Each Buf As Object In TempArr
                If TypeOf Buf Is String Then
                    ' DataDeal writes the form's controls, so it runs on the form's thread (under Mono, writes
                    ' from this thread break the text boxes' painting and end the program).
                    Me.Invoke(New Action(Sub() DataDeal("", CStr(Buf))))
                Else
                    ' DataDeal writes the form's controls, so it runs on the form's thread (under Mono, writes
                    ' from this thread break the text boxes' painting and end the program).
                    Me.Invoke(New Action(Sub() DataDeal("", CType(Buf, Byte()))))
                End If
            Next
            ManualReset.Reset()
        End While
    End Sub
#End Region

#Region "初始化本地搜索的控件"
    Private Sub InitSearchListView(ByVal IsModbus As Boolean)
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("U0", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("I0", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("Ubb", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("Ibb", 40, HorizontalAlignment.Center)
    End Sub

    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub
#End Region

    '显示一个列表地址，把字典里一组数据填充到ListView
    Private Function AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim mItem As ListViewItem, arr() As String
        For Each mItem In LV.Items
            For i As Integer = 0 To Hsh.Count - 1
                If mItem.SubItems(1).Text = Hsh.Keys(i).Trim() Then
                    arr = Hsh.Values(i).ToString.Trim().Split(",")
                    If mItem.SubItems.Count > 2 Then
                        For k As Integer = 0 To arr.Length - 1
                            mItem.SubItems(k + 2).Text = arr(k)
                        Next
                    Else
                        For k As Integer = 0 To arr.Length - 1
                            mItem.SubItems.Add(arr(k))
                        Next
                    End If
                    Exit For
                End If
            Next
        Next
    End Function

    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        Dim tItem As ListViewItem
        LV.Items.Clear()
        LV.BeginUpdate()
        For Each c As String In ColStr.Split(",")
            tItem = New ListViewItem("")
            LV.Items.Add(tItem)
            tItem.SubItems.Add(c.Trim)
        Next
        LV.EndUpdate()
    End Sub

    '刷新列表(mChangeText)
    Private Sub ChangeControlValue(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

#Region "串口接收"
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Dim mData() As Byte
        Try
            If mIsUpLoad = True And e.EventType = SerialData.Chars Then
                Delay(mWaitValue)
                If CmbProtocol.SelectedIndex = 0 Then
                    Dim mDStr As String = CType(Com, SerialPort).ReadExisting()
                    RaiseEvent ReceiveStr(0, mDStr)
                Else
                    ReDim mData(CType(Com, SerialPort).BytesToRead() - 1)
                    CType(Com, SerialPort).Read(mData, 0, mData.Length)
                    RaiseEvent ReceiveD(0, mData)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            ' The network servers hand every frame over as bytes; ASCII protocols parse text.
            If LocalData.EquipData.ProtocolType = 0 Then
                DataReceiveEventASC(ID, System.Text.Encoding.ASCII.GetString(Data))
                Exit Sub
            End If
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set() '通知分析线程
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataReceiveEventASC(ByVal ID As Long, ByVal Data As String)
        Try
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set() '通知分析线程
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "数据处理"
    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            LocalData.AddArr(data, False)
            Dim cls As New IXTETOR9033A
            DataDeal9033A(cls.DealData(data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum)))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data As String)
        Try
            If data = "" Then Exit Sub
            LocalData.AddArr(data, False)
            Dim cls As New IXTETOR9033A
            DataDeal9033A(cls.DealData(data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum)))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataDeal9033A(ByVal mv As IXTETOR9033A.ModuleValue)
        If mv Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Select Case mv.DataType
            Case IXTETOR9033A.CommandType.SearchDataasc, IXTETOR9033A.CommandType.SearchAddrHex, IXTETOR9033A.CommandType.SearchData, IXTETOR9033A.CommandType.SearchData2
                If TabControl1.SelectedIndex <> 0 Then
                    '读配置/读量程
                    TxtSetAddr.Text = mv.Addr
                    If mv.DataType = IXTETOR9033A.CommandType.SearchData Or mv.DataType = IXTETOR9033A.CommandType.SearchData2 Then
                        If Val(mv.Btlindex) < CmbSetBTL.Items.Count Then CmbSetBTL.SelectedIndex = Val(mv.Btlindex)
                        If Val(mv.VerfyIndex) < CmbSetVerfy.Items.Count Then CmbSetVerfy.SelectedIndex = Val(mv.VerfyIndex)
                        TxtSetU0.Text = mv.U0
                        TxtSetI0.Text = mv.I0
                        TxtSetUbb.Text = mv.Ubb
                        TxtSetIbb.Text = mv.Ibb
                        TxtU0.Text = mv.U0
                        TxtI0.Text = mv.I0
                        TxtUbb.Text = mv.Ubb
                        TxtIbb.Text = mv.Ibb
                        TxtUpdateTime.Text = mv.UpdateTime
                        LocalData.ModU0(LoopModNum) = mv.U0
                        LocalData.ModI0(LoopModNum) = mv.I0
                        LocalData.Modubb(LoopModNum) = mv.Ubb
                        LocalData.ModIbb(LoopModNum) = mv.Ibb
                    End If
                    TL2.Text = "读配置成功"
                ElseIf RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = mv.Addr
                    TxtU0.Text = mv.U0
                    TxtI0.Text = mv.I0
                    TxtUbb.Text = mv.Ubb
                    TxtIbb.Text = mv.Ibb
                    LabelModeName.Text = mv.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(mv.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                Else
                    Dim item As New ListViewItem("")
                    LVAddr.BeginUpdate()
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(mv.Addr)
                    item.SubItems.Add(mv.ModType)
                    item.SubItems.Add(mv.U0)
                    item.SubItems.Add(mv.I0)
                    item.SubItems.Add(mv.Ubb)
                    item.SubItems.Add(mv.Ibb)
                    LVAddr.EndUpdate()
                End If
            Case IXTETOR9033A.CommandType.Readaddrasc
                TxtSetAddr.Text = mv.Addr
                TL2.Text = "读地址成功"
            Case IXTETOR9033A.CommandType.ReadBtlAsc
                If Val(mv.Btlindex) >= 0 And Val(mv.Btlindex) < CmbSetBTL.Items.Count Then CmbSetBTL.SelectedIndex = Val(mv.Btlindex)
                TL2.Text = "读波特率成功"
            Case IXTETOR9033A.CommandType.ReadDataAsc, IXTETOR9033A.CommandType.ReadPasc, IXTETOR9033A.CommandType.ReadData
                Invoke(mChangeText, LVDCS, mv.ValueHsh)
                LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mv.ValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest", CmbProtocol.Text.Trim)
                TL2.Text = "读电参数成功"
            Case IXTETOR9033A.CommandType.ReadDatahex, IXTETOR9033A.CommandType.ReadPhex, IXTETOR9033A.CommandType.ReadWasc, IXTETOR9033A.CommandType.readZasc, IXTETOR9033A.CommandType.ReadWhex, IXTETOR9033A.CommandType.ReadElec
                If mv.ValueHsh IsNot Nothing AndAlso mv.ValueHsh.Count > 0 Then
                    Invoke(mChangeText, LVDCS, mv.ValueHsh)
                    Invoke(mChangeText, LvDN, mv.ValueHsh)
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mv.ValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest", CmbProtocol.Text.Trim)
                End If
                If mv.DnArr.Count > 0 Then TxtDN0.Text = mv.DnArr(0)
                If mv.DnArr.Count > 1 Then TxtDN1.Text = mv.DnArr(1)
                If mv.DnArr.Count > 2 Then TxtDN2.Text = mv.DnArr(2)
                TL2.Text = "读电能成功"
            Case IXTETOR9033A.CommandType.SetAddrBtlAsc, IXTETOR9033A.CommandType.SetAddrhex
                LocalData.ModAddr(CmbDtAddr.SelectedIndex) = TxtSetAddr.Text
                CmbDtAddr.Items(CmbDtAddr.SelectedIndex) = TxtSetAddr.Text
                TL2.Text = "设置基本参数成功"
            Case IXTETOR9033A.CommandType.SetBtlhex, IXTETOR9033A.CommandType.SetPara
                TL2.Text = "设置基本参数成功"
            Case IXTETOR9033A.CommandType.ClearElecAsc, IXTETOR9033A.CommandType.ClearElecHex, IXTETOR9033A.CommandType.ClearElec
                TL2.Text = "清除电能成功"
        End Select
    End Sub
#End Region

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    SerialPort1 = New SerialPort
                    Try
                        SerialPort1.PortName = PortName
                        SerialPort1.Open()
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
                    Catch ex As Exception
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End Try
                    AddHandler SerialPort1.DataReceived, AddressOf ComReceive
                    If isFirstRun = True Then
                        AddHandler Me.ReceiveD, AddressOf DataReceiveEvent
                        AddHandler Me.ReceiveStr, AddressOf DataReceiveEventASC
                        isFirstRun = False
                    End If
                    ServerStarted = True
                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim()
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
            RecordError(EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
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
                If SerialPort1 IsNot Nothing Then
                    SerialPort1.Close()
                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经关闭."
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

    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            Dim cls As New IXTETOR9033A
            Dim Result As String = ""
            Dim Result2() As Byte = Nothing
            CommandName = "搜索设备"
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            If EquipData.ProtocolType = 0 Then
                Result = cls.SearchCmdAsc(0)
            ElseIf EquipData.ProtocolType = 1 Then
                Result2 = cls.SearchCMDHex(0)
            Else
                Result2 = cls.SearchCmdModBus(0)
            End If
            IsFindMod = False
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                    Dim ValueArr() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim ProValueArr() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For m As Integer = 0 To ProValueArr.Length - 1
                        For k As Integer = 0 To ValueArr.Length - 1
                            If IsStopSingleSearch = True Or IsFindMod = True Then Exit Sub
                            SerialPort1.Close()
                            SerialPort1.BaudRate = CInt(ValueArr(k).Trim())
                            Lblinf.Text = "正在检测:" & ValueArr(k).Trim() & "," & ProValueArr(m).Trim
                            Dim ProValues() As String = ProValueArr(m).Trim.Split(",")
                            Select Case ProValues(0)
                                Case "n"
                                    SerialPort1.Parity = Parity.None
                                Case "e"
                                    SerialPort1.Parity = Parity.Even
                                Case "o"
                                    SerialPort1.Parity = Parity.Odd
                            End Select
                            SerialPort1.DataBits = CInt(ProValues(1).Trim())
                            Select Case ProValues(2)
                                Case "1"
                                    SerialPort1.StopBits = StopBits.One
                                Case "2"
                                    SerialPort1.StopBits = StopBits.Two
                            End Select
                            SerialPort1.Open()
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            P_BTL = CInt(ValueArr(k).Trim())
                            ComSettings = ProValueArr(m).Trim()
                            If EquipData.ProtocolType = 0 Then
                                AddArr(Result, True)
                                mSendLength = Result.Length
                                SerialPort1.Write(Result.ToCharArray(), 0, Result.Length)
                            Else
                                AddArr(Result2, True)
                                mSendLength = UBound(Result2) + 1
                                SerialPort1.Write(Result2, 0, Result2.Length)
                            End If
                            Delay(mWaitValue + 500)
                        Next
                    Next
                    If IsFindMod = False Then
                        Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        BtnStopZNJC_Click(sender, e)
                    End If
                Case "UDP"
                    If EquipData.ProtocolType = 0 Then UDP.Send(Val(SelectedID), Result) Else UDP.Send(Val(SelectedID), Result2)
                Case "TCP"
                    If EquipData.ProtocolType = 0 Then TCP.Send(SelectedID, Result) Else TCP.Send(SelectedID, Result2)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        IsFirstSelectTab = True
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For Each mSelectItem As ListViewItem In LVAddr.SelectedItems
                TxtAddr.Text = mSelectItem.SubItems(1).Text.Trim()
            Next
        Catch ex As Exception
        End Try
    End Sub

    '串口用端口设置；TCP、UDP 显示服务器地址和端口
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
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

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked = True Then
            GSave.Visible = True
            Dim P_Field As String
            P_Field = "通讯类型,通讯方式,地址,采集时间,协议类型,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,"
            P_Field &= "A相有功功率,B相有功功率,C相有功功率"
            CreateTestSaveTable(P_Field)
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
                If blJud = True Then SaveHis()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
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
                LocalData.Delay(mWaitValue + 1000)
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
                BtnManual_Click(sender, e)
                LocalData.Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        TimReadData.Enabled = True
        IsStopGather = False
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

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "SDLC9033" Then Panel1.Enabled = True Else Panel1.Enabled = False
    End Sub
    '清零
    Private Function ClearDN(ByVal sender As Object, ByVal e As EventArgs)
        Dim LinkBtn As LinkLabel
        LinkBtn = sender
        Dim LinkBtnName As String
        Dim ChtNum As Integer '通道号
        Dim SendArr() As Byte
        Dim SendArrAsc As String
        LinkBtnName = LinkBtn.Name.Trim
        ' The LinkLabel name must end in one digit, the channel number: a name ending in "3" gives
        ' 3. This conversion is outside the Try, so any other name throws to the caller.
        ChtNum = Strings.Right(LinkBtnName.Trim, 1)
        Try
            Dim infstr As String
            infstr = ""
            ' Only the IXTETOR9033A builds a clear command here. Type 0 sends the ASCII string infstr,
            ' types 1 and 2 send SendArr, and only the ModBus form (type 2) carries the channel
            ' number.
            If (EquipData.ModName.Trim = "IXTETOR9033A") Then
                Dim IXTETOR9033A As New IXTETOR9033A
                Dim ModValue As IXTETOR9033A.ModuleValue = New IXTETOR9033A.ModuleValue
                If EquipData.ProtocolType = 0 Then
                    infstr = IXTETOR9033A.ClearElecAsc(Val(CmbDtAddr.Text.Trim))
                ElseIf EquipData.ProtocolType = 1 Then
                    SendArr = IXTETOR9033A.ClearElecHex(Val(CmbDtAddr.Text.Trim))
                ElseIf EquipData.ProtocolType = 2 Then
                    SendArr = IXTETOR9033A.ClearElec(Val(CmbDtAddr.Text), ChtNum)
                End If
            End If
            If EquipData.ProtocolType = 0 Then
                AddArr(infstr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = infstr.Length
                        ' TxtPause is in seconds: "2" gives 2000 ms, and the Delay below then
                        ' waits 3000 ms.
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        ' Both buffers are emptied first so leftover bytes are not taken as the
                        ' reply to this command.
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(infstr.ToCharArray(), 0, infstr.Length)
                        Lblinf.Text = "通讯状态: 正在清除电量..."
                    Case "UDP"
                        ' UDP addresses the client by the numeric value of SelectedID, TCP by the
                        ' string itself.
                        UDP.Send(Val(SelectedID), infstr)
                    Case "TCP"
                        TCP.Send(SelectedID, infstr)
                End Select
            Else
                AddArr(SendArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(SendArr) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(SendArr, 0, SendArr.Length)
                        Lblinf.Text = "通讯状态: 正在清除电量..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), SendArr)
                    Case "TCP"
                        TCP.Send(SelectedID, SendArr)
                End Select
            End If
            ' mWaitValue is only set on the serial path, so UDP and TCP wait whatever it last held
            ' plus one second.
            Delay(mWaitValue + 1000)
        Catch ex As Exception
            ' A closed port in serial mode shows a prompt and is not logged; any other failure is
            ' logged with the module, label name and time.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            RecordError(EquipData.ModName.Trim + "清除" + LinkBtnName.Trim + " 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Function
End Class
