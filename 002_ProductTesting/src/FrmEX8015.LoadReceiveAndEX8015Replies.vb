' Runs the test form for EX8015 and EX8016 meters: it sends commands to the device and turns the
' device's replies into screen updates. Load seeds single-module ratings, fills the option lists,
' calls ButnStartServe_Click and then starts a background reader thread. Incoming frames pass
' through DataReceiveEvent into a shared queue, guarded by its SyncRoot and signalled by a
' ManualResetEvent. AnylizeData drains that queue and hands each frame to DataDeal, which sends it
' to DealWarnEX8015 or DealWarnEX8016 by model name. Outgoing energy-set frames are built by
' SetElec from the module arrays indexed by LoopModNum, then sent over serial, UDP or TCP
' according to the CmbCommModel text.
Imports Aspose.Cells
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Sockets
Partial Public Class FrmEX8015
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seeds one-element module arrays so that index 0, the only value LoopModNum takes until an
    ''' address is chosen, is valid. Until these entries change, the decode and set calls use 250 V,
    ''' 5 A, both ratios 1 and address 1.
    ''' </summary>
    Private Sub FrmEX8015_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        LblModName.Text = LocalData.EquipData.ModRealName.Trim & "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim & "产品测试"
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
        CheckForIllegalCrossThreadCalls = False
        CheckForIllegalCrossThreadCalls = False
        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
        TabControl3.SelectedIndex = 0
        Dim StrLs() As String
        ' Split always returns at least one element, so the protocol list is rebuilt even from an
        ' empty string. The stored index must lie within the item count, or the SelectedIndex
        ' setter throws ArgumentOutOfRangeException.
        StrLs = LocalData.EquipData.ModProtrolstr.Trim.Split(",")
        If StrLs.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each StrL As String In StrLs
                CmbCommModel.Items.Add(StrL)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If
        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        ' Only the first settings row is read. A null type selects minutes and a null interval
        ' shows 5. A type text that is neither 小时 nor 分钟 leaves both radio buttons as they were.
        Dim strsql As String = "select * from 存储设置 "
        Dim ds As DataTable = Logic.DataQuery(strsql)
        If ds.Rows.Count > 0 Then
            If IsDBNull(ds.Rows(0)("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If ds.Rows(0)("存储类型").ToString().Trim() = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf ds.Rows(0)("存储类型").ToString().Trim() = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If
            If IsDBNull(ds.Rows(0)("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = ds.Rows(0)("存储间隔").ToString().Trim()
            End If
        End If
        Dim StrsBoTeLv As String()
        ' The baud list is replaced only when the stored string is non-empty; otherwise the
        ' designer's items and selection stay.
        If LocalData.EquipData.ModBtlstr.Trim() <> "" Then
            CmbSetBTL.Items.Clear()
            StrsBoTeLv = LocalData.EquipData.ModBtlstr.Trim().Split(",")
            If StrsBoTeLv.Length > 0 Then
                For Each StrBtl As String In StrsBoTeLv
                    CmbSetBTL.Items.Add(StrBtl)
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
        End If
        ' The parity list is split on semicolons, unlike the comma-separated protocol and baud
        ' lists.
        Dim StrsJiaoYan() As String = LocalData.EquipData.ModVerfyStr.Split(";")
        CmbSetVerfy.Items.Clear()
        If StrsJiaoYan.Length > 0 Then
            For Each StrJy As String In StrsJiaoYan
                CmbSetVerfy.Items.Add(StrJy)
            Next
            CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
        End If

        ' Wires the buttons BtnSetElec0 to BtnSetElec3 to SetElec. The trailing digit of each name
        ' becomes the index that SetElec sends.
        For i% = 0 To 3
            Dim SetElecBtn As Button = Panel1.Controls("BtnSetElec" & i%.ToString.Trim)
            AddHandler SetElecBtn.Click, AddressOf SetElec
        Next
        InitControl()
        ' Each pass assigns the first listed port, so PortName ends as that port, or keeps its old
        ' value when no ports exist.
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        ButnStartServe_Click(sender, e)

        ' These delegates let code on the reader thread run list and log updates on the UI thread
        ' through Invoke.
        mShowMsgStr = AddressOf ShowMsg
        mChangeText = AddressOf ChangeTextUpdatedata

        ' The queue and event are created after ButnStartServe_Click. DataReceiveEvent and
        ' AnylizeData both depend on them.
        RealDataQueue = New Queue
        ManualReset = New ManualResetEvent(False)
        ComPortThread = New Threading.Thread(AddressOf AnylizeData)
        ' As a background thread, the reader does not keep the process alive after the form
        ' closes.
        ComPortThread.IsBackground = True
        ComPortThread.Start()
    End Sub
    ''' <summary>
    ''' Renders each byte as two uppercase hex digits plus a space; for example, bytes 0x01 and 0xA3
    ''' give "01 A3 ". The line is appended with the time to the FrmMsg log and copied into BWa.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        Dim i As Long
        Dim TStr As String = ""
        ' BWa is cleared before the length check, so an empty frame still leaves it empty.
        LocalData.BWa = ""
        Try
            Dim ss As Long = UBound(Adddata)
            ' UBound returns -1 for a zero-length array, which ends the call with nothing logged.
            ' For Nothing, UBound throws, and the empty Catch swallows it.
            If ss < 0 Then
                Exit Sub
            End If

            For i = 0 To UBound(Adddata)
                TStr = TStr & Microsoft.VisualBasic.Right("0" & Hex(Adddata(i)), 2) & " "
            Next i

            With My.Forms.FrmMsg.RichTextBox1
                .Text = .Text & "RX:" & TStr & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
                LocalData.BWa = LocalData.BWa & "RX:" & TStr & "  "

            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Takes the channel-button index from the last character of the sender's name, so BtnSetElec2
    ''' gives 2. CmbDNLS.SelectedIndex supplies the zero-based channel.
    ''' </summary>
    Private Function SetElec(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Control = sender
        Dim strName As String = obj.Name.Trim()
        Dim index As Integer = Microsoft.VisualBasic.Right(strName.Trim, 1)
        Dim BuffInit() As Byte
        Try
            ' Math.Max turns an empty selection (-1) into 0, so the module arrays are never
            ' indexed below zero.
            LoopModNum = Math.Max(CmbDtAddr.SelectedIndex, 0)
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX8015"
                    Dim Ex8015Obj As New EX8015
                    ' For EX8015 the frame also carries the selected module's voltage, current and
                    ' ratio ratings. For EX8016 only the four entered energy texts are copied.
                    Dim EX8015Dn As New EX8015.ModuleValue
                    EX8015Dn.U0 = LocalData.ModU0(LoopModNum)
                    EX8015Dn.I0 = LocalData.ModI0(LoopModNum)
                    EX8015Dn.Ubb = LocalData.Modubb(LoopModNum)
                    EX8015Dn.Ibb = LocalData.ModIbb(LoopModNum)
                    For j As Integer = 0 To 3
                        Dim SetDnTxt As TextBox = Panel1.Controls("TxtSetDND" & j.ToString.Trim())
                        EX8015Dn.SetDn(j) = SetDnTxt.Text.Trim()
                    Next
                    BuffInit = Ex8015Obj.SetElec(Val(CmbDtAddr.Text), EX8015Dn, CmbDNLS.SelectedIndex, index)
                Case "EX8016"
                    Dim Ex8016Obj As New EX8016
                    Dim EX8016Dn As New EX8016.ModuleValue
                    For j As Integer = 0 To 3
                        Dim SetDnTxt As TextBox = Panel1.Controls("TxtSetDND" & j.ToString.Trim())
                        EX8016Dn.SetDn(j) = SetDnTxt.Text.Trim()
                    Next
                    BuffInit = Ex8016Obj.SetElec(Val(CmbDtAddr.Text), EX8016Dn, CmbDNLS.SelectedIndex, index)
            End Select
            LocalData.AddArr(BuffInit, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' For serial, the expected send length and wait time are kept. TxtPause holds
                    ' seconds, so "2" becomes 2000 ms. Both buffers are discarded first so that
                    ' stale bytes do not mix with the reply.
                    mSendLength = UBound(BuffInit) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(BuffInit, 0, BuffInit.Length)
                    TL2.Text = "通讯状态: 正在设置电量..."
                Case "UDP"
                    ' UDP receives SelectedID converted with Val, while TCP receives it unchanged.
                    UDP.Send(Val(SelectedID), BuffInit)
                Case "TCP"
                    TCP.Send(SelectedID, BuffInit)
            End Select
        Catch ex As Exception
            ' In serial mode, any failure while the serial port is closed is reported as a closed
            ' port.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
            Else
                Call LocalData.RecordError(LocalData.EquipData.ModName.Trim & "清除" & strName.Trim() & " 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Drains the whole queue under the lock, then decodes outside it so receivers are not blocked
    ''' during UI work. The event is cleared before the drain, so a frame queued meanwhile sets it
    ''' again and is taken on the next pass.
    ''' </summary>
    Private Sub AnylizeData()
        While True
            ' WaitOne blocks until DataReceiveEvent signals. If the queue is already empty when
            ' the lock is taken, the pass does nothing and waits again.
            ManualReset.WaitOne()
            ManualReset.Reset()
            Dim ReciveArray As Byte()
            Dim RcvArrayList As New ArrayList
            SyncLock RealDataQueue.SyncRoot
                If RealDataQueue.Count > 0 Then
                    While RealDataQueue.Count > 0
                        ReciveArray = RealDataQueue.Dequeue
                        RcvArrayList.Add(ReciveArray)
                    End While
                End If
            End SyncLock
            If Not RcvArrayList Is Nothing Then
                For Each data As Byte() In RcvArrayList
                    ' DataDeal runs on this worker thread with an empty ID. Its direct control
                    ' writes depend on cross-thread checks having been turned off in Load.
                    DataDeal("", data)
                Next
            End If
        End While
    End Sub
    ''' <summary>
    ''' Builds the two parameter lists and the search list, and passes the full header set to
    ''' CreateTestRealTable. It then fills the channel combos, with three channels for EX8015 and
    ''' four for EX8016. For any other model the combos stay empty and their SelectedIndex stays -1.
    ''' </summary>
    Private Function InitControl()
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        Dim DNstr As String
        DNstr = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电能,总无功电能"
        AddDCS(LvDN, DNstr)
        Dim Headerstr As String = ""
        Headerstr = "通讯类型,通讯方式,地址,采集时间,路数,A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,"
        Headerstr = Headerstr & "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,"
        Headerstr = Headerstr & "正向有功总电能,反向有功总电能,总有功电能,正向无功总电能,反向无功总电能,总无功电能"
        LocalData.CreateTestRealTable(Headerstr)

        ' Called with False, so no version column is added.
        InitSearchListView(False)
        DNstr = "A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,"
        DNstr = DNstr & "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,"

        AddDCS(LVDCS, DNstr)


        Select Case LocalData.EquipData.ModName.Trim()
            Case "EX8015"
                For i As Integer = 0 To 2
                    CmbReadLS.Items.Add("第" & i + 1 & "路")
                    CmbDNLS.Items.Add("第" & i + 1 & "路")
                Next
                CmbReadLS.SelectedIndex = 0
                CmbDNLS.SelectedIndex = 0
            Case "EX8016"
                For i As Integer = 0 To 3
                    CmbReadLS.Items.Add("第" & i + 1 & "路")
                    CmbDNLS.Items.Add("第" & i + 1 & "路")
                Next
                CmbReadLS.SelectedIndex = 0
                CmbDNLS.SelectedIndex = 0
        End Select
    End Function

    ''' <summary>
    ''' The energy register value is the entered kWh times 10800000, divided by the product of U0,
    ''' Ubb, I0 and Ibb. With the Load defaults (250·1·5·1 = 1250), an entry of 1 gives 8640.
    ''' Results above 4294967295, the largest unsigned 32-bit value, are rejected before any frame
    ''' is built.
    ''' </summary>
    Private Function SetDN(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim obj As Button = Sender
        Dim strName As String = obj.Name.Trim()
        Dim index As Integer = Microsoft.VisualBasic.Right(strName.Trim, 1)
        Try
            Dim SetDnBuff() As Byte
            Select Case LocalData.EquipData.ModName.Trim()
                Case "EDAZL2B"
                    LoopModNum = CmbDtAddr.SelectedIndex
                    Dim EDAZL2B As New EDAZL2BDriver
                    Dim EDAZL2BNode As New EDAZL2BDriver.ModuleValue
                    Dim KpKi As Double = 1
                    Dim SetDnTxt As TextBox = Panel1.Controls("TxtDN" & index.ToString.Trim())
                    EDAZL2BNode.ElecData = KpKi * (Val(SetDnTxt.Text) * 10800000) / (LocalData.ModU0(LoopModNum) * LocalData.Modubb(LoopModNum) * LocalData.ModI0(LoopModNum) * LocalData.ModIbb(LoopModNum))
                    If EDAZL2BNode.ElecData > 4294967295 Then
                        MsgBox("电能值超出范围,请重新输入!", MsgBoxStyle.Information, "电量设定")
                        Return Nothing
                    End If
                    SetDnBuff = EDAZL2B.SetElec(Val(CmbDtAddr.Text), EDAZL2BNode, index)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
            Else
                Call LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置" & strName.Trim() & " 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Columns are appended, not cleared, so each further call adds a duplicate set. The zero-width
    ''' first column takes the empty item text, so the address lands in the first sub-item.
    ''' </summary>
    Private Sub InitSearchListView(ByVal IsBBH As Boolean)
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        If IsBBH Then
            LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
        End If
        If LocalData.EquipData.ModName.Trim = "IXTETOR9133ADP" Then
            LVAddr.Columns.Add("设备名称", 150, HorizontalAlignment.Center)
        End If

    End Sub
    ''' <summary>
    ''' Both parameter lists share this layout: a hidden column, then name, value, unit and
    ''' acquisition time.
    ''' </summary>
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)

    End Sub

    ''' <summary>
    ''' Enqueues under the same lock that AnylizeData drains with, and signals only after releasing
    ''' it. Any exception is swallowed, which drops the frame.
    ''' </summary>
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
    ''' The RX hex line is written to the log here only outside serial mode. Frames for other models
    ''' are stored by AddArr but not decoded, and all errors are swallowed.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)      '确定设备类型函数
        Try
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            LocalData.AddArr(data, True)
            Dim LoopValue As Double = 1
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX8015"
                    DealWarnEX8015(data)
                Case "EX8016"
                    DealWarnEX8016(data)
            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Decodes the reply with the ratings of the current LoopModNum entry and updates the controls
    ''' for that command type. A Nothing result is shown as a communication failure.
    ''' </summary>
    Private Sub DealWarnEX8015(ByVal Data() As Byte)
        Dim LoopValue As Double = 1
        Dim Ex8015Obj As New EX8015
        Dim Ex8015MoudleValue As New EX8015.ModuleValue
        Dim ShowMsg As String = ""
        Dim UpdateSQLText As String = ""
        Ex8015MoudleValue = Ex8015Obj.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Not Ex8015MoudleValue Is Nothing Then
            If Ex8015MoudleValue.DataType = EX8015.CommandType.SearchData Then
                IsFirstSelectTab = True
                ' In the single-device search mode, the address list is reduced to the found
                ' address, so later commands target that device, and the search buttons are
                ' re-enabled.
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Ex8015MoudleValue.Addr
                    TxtU0.Text = Ex8015MoudleValue.U0
                    TxtUbb.Text = Ex8015MoudleValue.Ubb
                    TxtI0.Text = Ex8015MoudleValue.I0
                    TxtIbb.Text = Ex8015MoudleValue.Ibb
                    LabelModeName.Text = Ex8015MoudleValue.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Ex8015MoudleValue.Addr.ToString.Trim())
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim() & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim()
                ElseIf RadioButton2.Checked = True Then    '单步搜索
                    LVAddr.BeginUpdate()
                    Dim newItem As ListViewItem = New ListViewItem("")
                    LVAddr.Items.Add(newItem)
                    newItem.SubItems.Add(Ex8015MoudleValue.Addr)
                    newItem.SubItems.Add(Ex8015MoudleValue.ModType)
                    newItem.SubItems.Add(Ex8015MoudleValue.U0)
                    newItem.SubItems.Add(Ex8015MoudleValue.I0)
                    newItem.SubItems.Add(Ex8015MoudleValue.Ubb)
                    newItem.SubItems.Add(Ex8015MoudleValue.Ibb)
                    LVAddr.EndUpdate()
                End If
            ElseIf Ex8015MoudleValue.DataType = EX8015.CommandType.ReadDcs Then
                Invoke(mChangeText, New Object() {LVDCS, Ex8015MoudleValue.ValueHsh})
                ' The last UpdateReal argument is True only when the logged-in user name is
                ' CheckTest.
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim(), Ex8015MoudleValue.ValueHsh, CmbCommModel.Text.Trim(), True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim(), Ex8015MoudleValue.ValueHsh, CmbCommModel.Text.Trim(), False)
                End If
                TL2.Text = "读参数成功"
            ElseIf Ex8015MoudleValue.DataType = EX8015.CommandType.ReadElec Then
                ' Fills TxtSetDND0 to TxtSetDND5 from the first six DNArr entries, while SetElec
                ' reads back only the first four boxes.
                For k As Integer = 0 To 5           '电能--各路正反向有功无功电能
                    Dim SetDnTxt As TextBox = Panel1.Controls("TxtSetDND" & k.ToString.Trim())
                    SetDnTxt.Text = Ex8015MoudleValue.DNArr(k)
                Next
                Invoke(mChangeText, New Object() {LvDN, Ex8015MoudleValue.ValueHsh})
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim(), Ex8015MoudleValue.ValueHsh, CmbCommModel.Text.Trim(), True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim(), Ex8015MoudleValue.ValueHsh, CmbCommModel.Text.Trim(), False)
                End If
            ElseIf Ex8015MoudleValue.DataType = EX8015.CommandType.ReadPara Then
                TxtSetAddr.Text = Ex8015MoudleValue.Addr
                CmbDtAddr.Text = Ex8015MoudleValue.Addr
                ' The baud and parity indexes from the device must fit the combo item counts, or
                ' the setters throw.
                CmbSetBTL.SelectedIndex = Ex8015MoudleValue.BtlIndex
                CmbSetVerfy.SelectedIndex = Ex8015MoudleValue.ParityIndex
                TxtSetUbb.Text = Ex8015MoudleValue.Ubb
                TxtSetIbb.Text = Ex8015MoudleValue.Ibb
                TxtUpdateTime.Text = Ex8015MoudleValue.UpdateDataTime
                TxtBGLight.Text = Ex8015MoudleValue.BGlightTime
                TL2.Text = "读基本参数配置成功"
            ElseIf Ex8015MoudleValue.DataType = EX8015.CommandType.SetPara Then
                ' SetParaDeal runs before the status text changes.
                SetParaDeal()
                TL2.Text = "设置基本电参数成功"
            ElseIf Ex8015MoudleValue.DataType = EX8015.CommandType.setElec Then
                ' An energy-set reply only updates the status text.
                TL2.Text = "电能设置成功"
            End If
        Else
            Lblinf.Text = "通讯失败"
        End If
    End Sub

End Class
