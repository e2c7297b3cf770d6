' Sets up the EX8610 test form when it loads and moves received frames from the communication
' callbacks to the parser. Load fills the combo boxes and list views, reads the first row of the
' 存储设置 table, starts the service through ButnStartServe_Click, creates the UI delegates and then
' starts the AnylizeData worker. DataReceiveEvent acts as producer: it pushes each frame onto
' RealDataQueue under the queue's SyncRoot and sets ManualReset. AnylizeData drains the queue and
' sends each frame through DataDeal to DataDealEX8610. ClearDN builds a clear-energy command and
' sends it by serial port, UDP or TCP, depending on CmbCommModel; the serial send length it stores
' in mSendLength is later read by DataReceiveEvent.
Imports IrisSkin4
Imports Aspose.Cells

Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

    Private Sub FrmEX8610_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoopModNum = 0

        ' ReDim without Preserve drops any earlier contents, leaving one default module: address
        ' 1, ModU0 250, ModI0 5, and 1 for both Modubb and ModIbb.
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
        ' Places the form 80 pixels below the top of FrmDetails.
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
        ' With the check off, WinForms does not throw when the AnylizeData worker reaches controls
        ' without Invoke. DataDeal does this when it reads CmbCommModel and calls DataDealEX8610.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0

        Dim Str As String
        Dim Dt As DataTable
        Dim ArrStr(), s As String
        Dim I As Integer
        Dim LNKS As LinkLabel
        Str = LocalData.EquipData.ModProtrolstr.Trim
        ' Split always returns at least one element, so an empty ModProtrolstr yields one empty
        ' item. ModProtrolIndex must be below the item count, or setting SelectedIndex throws.
        ArrStr = Str.Split(",")
        If ArrStr.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each s In ArrStr
                CmbCommModel.Items.Add(s)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If

        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        Str = "select * from 存储设置 "
        Dt = Logic.DataQuery(Str)
        ' Only the first row is used. A null 存储类型 selects minutes, "小时" selects hours, "分钟"
        ' selects minutes, and any other text leaves the radio buttons as they are. A null 存储间隔
        ' falls back to "5".
        If Dt.Rows.Count > 0 Then
            If IsDBNull(Dt.Rows(0)("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If Dt.Rows(0)("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf Dt.Rows(0)("存储类型").ToString.Trim = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If
            If IsDBNull(Dt.Rows(0)("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = Dt.Rows(0)("存储间隔").ToString.Trim
            End If
        End If

        ' The baud-rate list is rebuilt only when ModBtlstr is not blank. ModbtlIndex must fall
        ' inside the new list.
        If LocalData.EquipData.ModBtlstr.Trim <> "" Then
            CmbSetBTL.Items.Clear()
            ArrStr = LocalData.EquipData.ModBtlstr.Trim.Split(",")
            If ArrStr.Length > 0 Then
                For I = 0 To ArrStr.Length - 1
                    CmbSetBTL.Items.Add(ArrStr(I))
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
        End If
        ' Clearing the parent removes TabPage14 from its tab control, so it is not shown.
        TabPage14.Parent = Nothing

        ' Each entry gives parity, data bits and stop bits. The first entry matches the "n,8,1"
        ' default assigned to LocalData.ComSettings below.
        CmbSetVerfy.Items.Add("n,8,1")
        CmbSetVerfy.Items.Add("e,8,1")
        CmbSetVerfy.Items.Add("o,8,1")
        CmbSetVerfy.SelectedIndex = 0

        ' Eight periods in 0.25 s steps; index 1 selects "0.50S".
        cmbCyc.Items.Add("0.25S")
        cmbCyc.Items.Add("0.50S")
        cmbCyc.Items.Add("0.75S")
        cmbCyc.Items.Add("1.00S")
        cmbCyc.Items.Add("1.25S")
        cmbCyc.Items.Add("1.50S")
        cmbCyc.Items.Add("1.75S")
        cmbCyc.Items.Add("2.00S")
        cmbCyc.SelectedIndex = 1

        cmbType0.Items.Add("电压信号")
        cmbType0.Items.Add("电流信号")
        cmbType1.Items.Add("电压信号")
        cmbType1.Items.Add("电流信号")
        cmbType0.SelectedIndex = 1
        cmbType1.SelectedIndex = 0
        Dim J As Integer
        ' Finds the links LblClearDN0 to LblClearDN7 inside GclearDN by name and routes them all
        ' to ClearDN, which reads the last character of the sender's name. A missing name returns
        ' Nothing, and AddHandler then throws.
        For J = 0 To 7
            LNKS = GclearDN.Controls("LblClearDN" & J.ToString.Trim)
            AddHandler LNKS.LinkClicked, AddressOf ClearDN
        Next
        InitControl()
        For I = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        ' Default serial settings: 9600 baud, no parity, 8 data bits, 1 stop bit.
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"

        ButnStartServe_Click(sender, e)

        Dim J1, J2, J3 As Integer

        ' These delegates wrap UI methods so that code on other threads can pass them to Invoke,
        ' as DataDeal does with mShowMsgStr.
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf ChangeTextFun)
        mChangeTab = New ChangeTab(AddressOf ChangeTabFun)
        mAddmax2 = New AddMAX2(AddressOf AddMAXFun)
        mAddMAX4 = New AddMAX4(AddressOf AddMAXFun2)
        mAddXB = New AddXB(AddressOf AddXBFun)
        mAddWarn = New AddWarn(AddressOf AddWarnFun)
        ' The queue and event are created before the worker starts, because AnylizeData waits on
        ' ManualReset and locks RealDataQueue straight away. The event starts unsignalled, so the
        ' worker blocks until the first frame arrives.
        RealDataQueue = New Queue
        ManualReset = New System.Threading.ManualResetEvent(False)

        ComPortThread = New System.Threading.Thread(AddressOf AnylizeData)
        ' As a background thread, the endless loop does not keep the process alive once the form's
        ' foreground threads end.
        ComPortThread.IsBackground = True
        ComPortThread.Start()

        CmbDNType.Items.Add("电能数据")
        CmbDNType.Items.Add("开关量控制电能数据")
        CmbDNType.SelectedIndex = 0

        CmbJDQ.Items.Add("继电器1")
        CmbJDQ.Items.Add("继电器2")
        CmbJDQ.SelectedIndex = 0

        ' Adds 14 time-slot entries, from "第1时段" to "第14时段".
        For J1 = 1 To 14
            CmbTime.Items.Add("第" & J1 & "时段")
        Next
        CmbTime.SelectedIndex = 0

        CmbRate.Items.Add("波")
        CmbRate.Items.Add("峰")
        CmbRate.Items.Add("谷")
        CmbRate.Items.Add("平")
        CmbRate.SelectedIndex = 0
        ' Hours 0–23 and minutes 0–59 are stored as text items, so item index equals the value.
        For J2 = 0 To 23
            CmbRateHour.Items.Add(CStr(J2))
        Next
        CmbRateHour.SelectedIndex = 0
        For J3 = 0 To 59
            CmbRateMinute.Items.Add(CStr(J3))
        Next
        CmbRateMinute.SelectedIndex = 0

        ' Each LVXB list gets a zero-width first column. That hidden column holds the item text,
        ' so visible data goes into sub-items, as AddXBFun fills them.
        LVXBU1.Items.Clear()
        LVXBU1.Columns.Add("", 0, HorizontalAlignment.Center)
        LVXBU1.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVXBU1.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LVXBI1.Items.Clear()
        LVXBI1.Columns.Add("", 0, HorizontalAlignment.Center)
        LVXBI1.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVXBI1.Columns.Add("参数值", 80, HorizontalAlignment.Center)

        LVXBU2.Items.Clear()
        LVXBU2.Columns.Add("", 0, HorizontalAlignment.Center)
        LVXBU2.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVXBU2.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LVXBI2.Items.Clear()
        LVXBI2.Columns.Add("", 0, HorizontalAlignment.Center)
        LVXBI2.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVXBI2.Columns.Add("参数值", 80, HorizontalAlignment.Center)

        LVXBU3.Items.Clear()
        LVXBU3.Columns.Add("", 0, HorizontalAlignment.Center)
        LVXBU3.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVXBU3.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LVXBI3.Items.Clear()
        LVXBI3.Columns.Add("", 0, HorizontalAlignment.Center)
        LVXBI3.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVXBI3.Columns.Add("参数值", 80, HorizontalAlignment.Center)

        ' After the name and value columns come six timestamp columns, from year down to second.
        LVMax.Items.Clear()
        LVMax.Columns.Add("", 0, HorizontalAlignment.Center)
        LVMax.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVMax.Columns.Add("最大值", 100, HorizontalAlignment.Center)
        LVMax.Columns.Add("年", 30, HorizontalAlignment.Center)
        LVMax.Columns.Add("月", 30, HorizontalAlignment.Center)
        LVMax.Columns.Add("日", 30, HorizontalAlignment.Center)
        LVMax.Columns.Add("时", 30, HorizontalAlignment.Center)
        LVMax.Columns.Add("分", 30, HorizontalAlignment.Center)
        LVMax.Columns.Add("秒", 30, HorizontalAlignment.Center)

        LVMin.Items.Clear()
        LVMin.Columns.Add("", 0, HorizontalAlignment.Center)
        LVMin.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVMin.Columns.Add("最小值", 100, HorizontalAlignment.Center)
        LVMin.Columns.Add("年", 30, HorizontalAlignment.Center)
        LVMin.Columns.Add("月", 30, HorizontalAlignment.Center)
        LVMin.Columns.Add("日", 30, HorizontalAlignment.Center)
        LVMin.Columns.Add("时", 30, HorizontalAlignment.Center)
        LVMin.Columns.Add("分", 30, HorizontalAlignment.Center)
        LVMin.Columns.Add("秒", 30, HorizontalAlignment.Center)

    End Sub
    ''' <summary>
    ''' Always writes nine rows and reads Warn(1..9, 1..9), so both dimensions of Warn need an upper
    ''' bound of at least 9. Index 0 of each dimension is skipped. Each row holds the hidden column,
    ''' a "第N条报警记录" label and nine fields.
    ''' </summary>
    Private Sub AddWarnFun(ByVal LV As ListView, ByVal Warn(,) As String, ByVal WarnCS(,) As String)
        Dim LVI As ListViewItem
        Dim I, J As Integer
        LV.Items.Clear()
        LV.BeginUpdate()
        For I = 1 To 9
            LVI = New ListViewItem("")
            LV.Items.Add(LVI)
            LVI.SubItems.Add("第" & I & "条报警记录")
            For J = 1 To 9
                LVI.SubItems.Add(Warn(I, J))
            Next
        Next
        LV.EndUpdate()
    End Sub
    ''' <summary>
    ''' Writes one row per list element. The "00" format pads the ordinal to at least two digits:
    ''' element 0 becomes "第01次", and the hundredth element becomes "第100次".
    ''' </summary>
    Private Sub AddXBFun(ByVal LV As ListView, ByVal Arr As ArrayList)
        Dim LVI As ListViewItem
        Dim I As Integer
        LV.Items.Clear()
        LV.BeginUpdate()
        For I = 0 To Arr.Count - 1
            LVI = New ListViewItem("")
            LV.Items.Add(LVI)
            LVI.SubItems.Add("第" & Format(I + 1, "00") & "次")
            LVI.SubItems.Add(Arr(I))
        Next
        LV.EndUpdate()
    End Sub
    ''' <summary>
    ''' Pages are cleared first so repeated calls do not duplicate them. "EX8增强型" shows five pages,
    ''' including TabPage6 and TabPage8, plus LblXL, TxtVer and Gtime208. Any other model gets three
    ''' pages and hides those three controls.
    ''' </summary>
    Private Sub ChangeTabFun(ByVal STR As String)
        If STR.Trim = "EX8增强型" Then
            TabControl3.TabPages.Clear()
            TabControl3.TabPages.Add(TabPage5)
            TabControl3.TabPages.Add(TabPage13)
            TabControl3.TabPages.Add(TabPage6)
            TabControl3.TabPages.Add(TabPage7)
            TabControl3.TabPages.Add(TabPage8)
            TabControl3.TabIndex = 0
            LblXL.Visible = True
            TxtVer.Visible = True
            Gtime208.Visible = True
        Else
            TabControl3.TabPages.Clear()
            TabControl3.TabPages.Add(TabPage5)
            TabControl3.TabPages.Add(TabPage13)
            TabControl3.TabPages.Add(TabPage7)
            TabControl3.TabIndex = 0
            LblXL.Visible = False
            TxtVer.Visible = False
            Gtime208.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' BWa is cleared first, so it holds only the latest frame. For an empty array UBound returns
    ''' -1 and the method exits with BWa empty. Each byte becomes two hex digits and a space, e.g.
    ''' 10 → "A" → "0A ".
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        LocalData.BWa = ""
        Dim I As Long
        Dim s As String = ""
        Try
            I = UBound(Adddata, 1)
            If I < 0 Then Exit Sub
            For I = 0 To UBound(Adddata, 1)
                s = s & Strings.Right("0" & Hex(Adddata(I)), 2) & " "
            Next
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & s & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & s & "  "
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Worker loop started from Load. It waits for DataReceiveEvent to signal, resets the event,
    ''' drains the queue and then processes the frames.
    ''' </summary>
    Private Sub AnylizeData()
        Dim DDATA(), DATA() As Byte
        Dim RealArr As ArrayList
        While (True)
            ManualReset.WaitOne()          '如果线程内关于时钟触发模拟的内容执行完,则转入阻塞状态,直至下一个时钟脉冲到来则被激活
            ' Resetting before the queue is drained means a Set from DataReceiveEvent during
            ' draining or processing stays signalled and is not lost.
            ManualReset.Reset()
            ' Frames are copied out under the lock so DataDeal runs without holding it, letting
            ' DataReceiveEvent keep enqueuing in the meantime.
            RealArr = New ArrayList
            SyncLock (RealDataQueue.SyncRoot)   '一个同步记录锁定，它可以通过把共用资源放入到同步队列中（使用Enqueue）的方式对齐进行锁定，从而避免延时的发生，
                If RealDataQueue.Count > 0 Then         '待处理的计数大于零时，执行下面的循环.
                    While (RealDataQueue.Count > 0)     ''计数大于零时，分析评估数据，直到分析完队列中所有的待处理数据，然后退出循环
                        DDATA = RealDataQueue.Dequeue() '从队列中移除并返回对象。
                        RealArr.Add(DDATA)
                    End While

                End If
            End SyncLock '在处理完线程指定的内容后，WaitOne可以被触发
            If Not (RealArr Is Nothing) Then
                For Each DATA In RealArr
                    DataDeal("", DATA)
                Next
            End If
            ' Any frame queued while the batch was being processed sets the event again, so the
            ' loop runs once more for it.
        End While
    End Sub
    Private Function InitControl()
        InitSearchListView(True)
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0
        LblDNType.Visible = False
        CmbDNType.Visible = False
        GkgOut1.Visible = True

        GkgOut1.Text = "开关量输入状态"
        Label22.Text = "DI2:"
        Label23.Text = "DI3:"
        Label11.Visible = True

        PINOn3.Cursor = Cursors.Arrow
        PINOn2.Cursor = Cursors.Arrow
        PINOff3.Cursor = Cursors.Arrow
        PINOff2.Cursor = Cursors.Arrow

        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        Dim Str As String = ""
        ' Column list for the test table: four header fields (通讯类型, 通讯方式, 地址, 采集时间), then the
        ' measurements and the energy totals. It is also kept in ModSTR.
        Str = "通讯类型,通讯方式,地址,采集时间,A相电压Ua,B相电压Ub,C相电压Uc,线电压Uab,线电压Ubc,线电压Uca,"
        Str = Str & "A相电流Ia,B相电流Ib,C相电流Ic,有功功率P,无功功率Q,视在功率S,功率因数PF,系统频率F,A相有功功率Pa,B相有功功率Pb,C相有功功率Pc,"
        Str = Str & "A相无功功率Qa,B相无功功率Qb,C相无功功率Qc,A相视在功率Sa,B相视在功率Sb,C相视在功率Sc,"
        Str = Str & "A相功率因数PFa,B相功率因数PFb,C相功率因数PFc,电压不平衡度,电流不平衡度,有功需量,无功需量,用电需量,"
        Str = Str & "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电度,总无功电度"
        LocalData.CreateTestRealTable(Str)
        ModSTR = Str

        ' LVDCS gets the measurements plus six phase angles, without the header fields or energy
        ' totals; the energy totals go to LvDN below.
        Str = "A相电压Ua,B相电压Ub,C相电压Uc,线电压Uab,线电压Ubc,线电压Uca,"
        Str = Str & "A相电流Ia,B相电流Ib,C相电流Ic,有功功率P,无功功率Q,视在功率S,功率因数PF,系统频率F,A相有功功率Pa,B相有功功率Pb,C相有功功率Pc,"
        Str = Str & "A相无功功率Qa,B相无功功率Qb,C相无功功率Qc,A相视在功率Sa,B相视在功率Sb,C相视在功率Sc,"
        Str = Str & "A相功率因数PFa,B相功率因数PFb,C相功率因数PFc,电压不平衡度,电流不平衡度,有功需量,无功需量,用电需量,"
        Str = Str & "ΦUab,ΦUbc,ΦUca,ΦUIa,ΦUIb,ΦUIc"
        AddDCS(LVDCS, Str)

        Str = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电度,总无功电度"
        AddDCS(LvDN, Str)
    End Function

    Private Function ClearDN(ByVal sender As Object, ByVal e As System.EventArgs)
        '清电能
        Dim LLB As LinkLabel = sender
        Dim I As Integer
        Dim STR1 As String = LLB.Name.Trim
        ' The last character of the link name selects the command: "LblClearDN1" gives I = 1,
        ' which sends register "0400" with 32; I = 0 sends "000C" with 12. Val(CmbDtAddr.Text)
        ' supplies the device address.
        I = Strings.Right(STR1.Trim, 1)
        Dim Arr() As Byte
        Dim EXC As EX8610
        Dim EX7 As EX8610.ModuleValue
        Try
            EXC = New EX8610
            EX7 = New EX8610.ModuleValue
            Select Case I
                Case 0
                    Arr = EXC.ClearElec(Val(CmbDtAddr.Text), "000C", 12)
                Case 1
                    Arr = EXC.ClearElec(Val(CmbDtAddr.Text), "0400", 32)
            End Select
            AddArr(Arr, True)
            Dim STR As String = CmbCommModel.Text
            If STR = "串口" Then
                ' mSendLength tells DataReceiveEvent's HongWArr how long the sent command was.
                ' TxtPause is in seconds, so "2" gives an mWaitValue of 2000.
                mSendLength = UBound(Arr, 1) + 1
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                ' Both buffers are discarded before writing so stale bytes do not mix with the
                ' reply.
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                TL2.Text = "通讯状态: 正在清除电能..."
            ElseIf STR = "UDP" Then
                ' UDP passes SelectedID through Val, while TCP passes it as it stands.
                UDP.Send(Val(SelectedID), Arr)
            ElseIf STR = "TCP" Then
                TCP.Send(SelectedID, Arr)
            End If
        Catch ex As Exception
            ' Writing to a closed port throws, so in serial mode a closed port leads to a prompt
            ' instead of an error log entry.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            Dim StrM As String = LocalData.EquipData.ModName.Trim & "清除" & STR1.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString

            LocalData.RecordError(StrM)
        End Try
    End Function
    ''' <summary>
    ''' Only items are cleared, so each call appends columns; InitControl calls it once from Load.
    ''' With IsBBH the name column is 200 wide and a 版本号 column is added; otherwise it is 250 wide.
    ''' </summary>
    Private Sub InitSearchListView(ByVal IsBBH As Boolean)
        LVAddr.Items.Clear()
        If IsBBH Then
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
        Else
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 250, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        End If
    End Sub
    ''' <summary>
    ''' Hidden column, then name, value, unit and acquisition time. AddDCS fills rows under these
    ''' columns.
    ''' </summary>
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        '这里启动的线程无法操作ID和数据，只能加入队列，然后激活数据处理线程Thread
        Try

            ' The HongWArr rewrite runs inside the lock, before the frame is queued, using the
            ' length of the last serial command. Both flags are checked separately, so when both
            ' are set the frame is rewritten twice.
            SyncLock (RealDataQueue.SyncRoot)
                If LocalData.IsHongWai Then
                    Data = HongWArr(Data, mSendLength, LocalData.IsHongWai)
                End If
                If LocalData.IsHongWaiDDSD114 Then
                    Data = HongWArr(Data, mSendLength, LocalData.IsHongWaiDDSD114)
                End If
                RealDataQueue.Enqueue(Data)           '把收到的数据加入队列
            End SyncLock
            ' Set is called after the lock is released, so the worker wakes to a queue it can lock
            ' at once. An exception anywhere drops the frame silently.
            ManualReset.Set()           '激活线程
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            ' DataDeal runs on the AnylizeData thread. The hex echo to FrmMsg goes through Invoke
            ' and is skipped in serial mode. Exceptions are swallowed so one bad frame does not
            ' end the worker loop.
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            DataDealEX8610(data)
        Catch ex As Exception
        End Try
    End Sub
End Class
