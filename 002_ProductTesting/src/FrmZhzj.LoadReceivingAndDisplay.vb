' Builds the product-test form: the load handler fills the protocol, baud-rate and parity lists
' from the EquipData strings, sets up the list views, picks a local IP address, starts a
' background worker thread and then calls the start-server button handler. Received packets enter
' through DataReceiveEvent, which shows them as hex through ShowMsg on the UI thread, queues them
' in RealDataQueue under its SyncRoot lock and signals ManualReset. AnylizeData wakes on that
' signal, drains the queue under the same lock and passes each frame to DataDeal outside it.
' SetParaDeal pushes the address and serial settings chosen on screen into ModAddr and
' LocalData.SerialPort1. AddFreeData turns one record's bytes into rows of a list view.
Imports System.Net

Partial Public Class FrmZhzj
    Inherits Form

    Private Sub FrmZHZJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ModAddr starts with a single entry, address 1, matching the single item put in CmbDtAddr
        ' below. SetParaDeal writes into ModAddr at CmbDtAddr's selected index, so the two must
        ' stay the same length.
        LoopModNum = 0
        ReDim ModAddr(0)
        ModAddr(0) = 1


        TxtSetAddr.Text = 1
        LblModName.Text = EquipData.ModRealName.Trim() + "产品检测--设备搜索"
        Me.Text = EquipData.ModRealName.Trim + "   产品测试"
        Me.Top = FrmDetails.Top + 80
        Me.SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"

        ' With the cross-thread check off, code on other threads can set control properties
        ' without Invoke.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False

        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0
        Me.TabControl3.TabPages.Remove(Me.TabPage7)
        ' ModProtrolstr is comma separated, e.g. "a,b" gives two items. Split always returns at
        ' least one element, so the list is always rebuilt, and ModProtrolIndex must be within the
        ' item count or setting SelectedIndex throws.
        Dim StrIR As String = EquipData.ModProtrolstr.Trim
        Dim Str() As String
        Str = StrIR.Split(",")
        If Str.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each sss As String In Str
                CmbCommModel.Items.Add(sss)
            Next
            CmbCommModel.SelectedIndex = EquipData.ModProtrolIndex
        End If

        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0

        ' The baud-rate list is replaced only when ModBtlstr has text; otherwise the items already
        ' in the combo stay.
        If EquipData.ModBtlstr.Trim() <> "" Then
            CmbSetBTL0.Items.Clear()
            Dim Str3() As String
            Str3 = EquipData.ModBtlstr.Trim().Split(",")
            If Str3.Length > 0 Then
                For i As Integer = 0 To Str3.Length - 1
                    CmbSetBTL0.Items.Add(Str3(i))
                Next
                CmbSetBTL0.SelectedIndex = EquipData.ModbtlIndex
            End If
        End If
        ' The parity list is split on semicolons because each entry itself holds commas, such as
        ' "n,8,1", which SetParaDeal later splits into parity, data bits and stop bits.
        Dim StrVer As String = EquipData.ModVerfyStr
        Dim Strv As String() = StrVer.Split(";")
        CmbSetVerfy0.Items.Clear()
        If Strv.Length > 0 Then
            For i As Integer = 0 To Strv.Length - 1
                CmbSetVerfy0.Items.Add(Strv(i))
            Next
            CmbSetVerfy0.SelectedIndex = EquipData.ModVerfyIndex

        End If
        ' Every host address is tested and each one IsValidIP accepts overwrites the box, so the
        ' last accepted address is the one shown. Any DNS failure is swallowed and leaves the box
        ' as it was.
        Try
            Dim hostName As String
            hostName = Dns.GetHostName
            For Each Ip As IPAddress In Dns.GetHostAddresses(hostName)
                If IsValidIP(Ip.ToString()) = True Then
                    TxtServerIP.Text = Ip.ToString()
                End If
            Next
        Catch ex As Exception

        End Try
        InitControl()

        ' The queue and event must exist before the thread starts, because AnylizeData waits on
        ' ManualReset at once. The event starts unsignalled, so the thread blocks until the first
        ' frame arrives. As a background thread it does not keep the process alive when the form
        ' closes.
        RealDataQueue = New Queue
        ManualReset = New System.Threading.ManualResetEvent(False)
        ComPortThread = New System.Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()

        ' Each pass assigns the first listed port name, so the result is port 0 when any port
        ' exists, and PortName is left unchanged when none do.
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        ' Defaults use the same "parity,data,stop" text format as the parity list entries.
        LocalData.P_BTL = 19200
        LocalData.ComSettings = "n,8,1"
        ButnStartServe_Click(sender, e)
        ' These delegates are what other threads pass to Invoke so that the display methods run on
        ' the UI thread; DataReceiveEvent uses mShowMsgStr.
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf AddStateData)
        mHARText = New HARText(AddressOf AddHARData)
        mShowRealData = New ShowRealData(AddressOf AddRealData)
        mFreezeData = New FreezeData(AddressOf AddFreeData)


        ' The three mode lists get the same four entries, and each entry's index equals its
        ' leading number.
        cmbModel0.Items.Add("0:TCP Server")
        cmbModel0.Items.Add("1:TCP Client")
        cmbModel0.Items.Add("2:UDP")
        cmbModel0.Items.Add("3:不启用")
        cmbModel0.SelectedIndex = 0
        cmbModel1.Items.Add("0:TCP Server")
        cmbModel1.Items.Add("1:TCP Client")
        cmbModel1.Items.Add("2:UDP")
        cmbModel1.Items.Add("3:不启用")
        cmbModel1.SelectedIndex = 0
        cmbModel2.Items.Add("0:TCP Server")
        cmbModel2.Items.Add("1:TCP Client")
        cmbModel2.Items.Add("2:UDP")
        cmbModel2.Items.Add("3:不启用")
        cmbModel2.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Each byte becomes two uppercase hex digits plus a space, e.g. {&amp;H0A, &amp;HFF} gives "0A
    ''' FF ". The line is appended to FrmMsg's text box with the time, and BWa is cleared first so
    ''' it holds only this packet.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        'Get the packet and display it 
        Dim i As Long
        Dim TS As String = ""
        BWa = ""
        Dim DSB1 As Long
        Try
            DSB1 = UBound(Adddata)
            ' UBound of an empty array is -1, so nothing is shown for an empty packet; a Nothing
            ' array makes UBound throw, and the empty Catch ignores it.
            If DSB1 < 0 Then
                Exit Sub
            End If
            For i = 0 To UBound(Adddata)
                TS = TS & Microsoft.VisualBasic.Right("0" & Hex(Adddata(i)), 2) & " "
            Next

            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text + "RX:" + TS + "      " + Now.ToString("HH:mm:ss").Trim + vbCrLf
            BWa = BWa + "RX:" + TS + "  "

        Catch mye As Exception

        End Try
    End Sub

    Private Sub AnylizeData()
        ' Runs for the life of the process. WaitOne blocks until DataReceiveEvent calls Set.
        While True
            ManualReset.WaitOne()
            Dim pFrame As Byte()
            Dim ptrl As New ArrayList

            SyncLock RealDataQueue.SyncRoot
                ' Resetting inside the lock, before draining, means any frame queued after this
                ' point is followed by a fresh Set and wakes the loop again. A wake-up that finds
                ' the queue already drained just runs with an empty list.
                ManualReset.Reset()
                If RealDataQueue.Count > 0 Then
                    Do While RealDataQueue.Count > 0
                        pFrame = DirectCast(RealDataQueue.Dequeue, Byte())
                        ptrl.Add(pFrame)

                    Loop

                End If
            End SyncLock
            ' Frames are handled after the lock is released, so DataReceiveEvent can keep queuing
            ' while DataDeal works through this batch.
            If Not ptrl Is Nothing Then
                For Each xy As Byte() In ptrl
                    Me.DataDeal(xy)

                Next
            End If

        End While
    End Sub

    ''' <summary>
    ''' Runs only when EquipData.ModName is "ZHZJ". The four channel lists get 64 entries, "第1路" to
    ''' "第64路", so index 0 is channel 1.
    ''' </summary>
    Private Function InitControl()
        Dim ModName As String = EquipData.ModName.Trim
        If ModName = "ZHZJ" Then
            Dim j As Integer = 1
            For j = 1 To 64 Step 1
                CmbNoSelect.Items.Add("第" & j & "路")
                cmbLRD.Items.Add("第" & j & "路")
                cmbDFD.Items.Add("第" & j & "路")
                cmbSDD.Items.Add("第" & j & "路")
            Next
            CmbNoSelect.SelectedIndex = 0
            cmbLRD.SelectedIndex = 0
            cmbDFD.SelectedIndex = 0
            cmbSDD.SelectedIndex = 0

            InitSearchListView()
            InitListViewDCS(LvComm)
            InitListViewDCS(LvLRD)
            InitListViewDCS(LVDFD)
            InitListViewDCS(LvSDD)

            InitListViewDCS4(LvHAR)
            InitListViewDCS4(LvHAC)
            InitListViewDCS4(LvAlarm)
            InitListViewDCS4(LvSwit)


        End If

    End Function
    ''' <summary>
    ''' The first column has width 0, so an item's own text is hidden and its SubItems fill the
    ''' visible columns, as AddFreeData does. Columns are appended, not replaced, so each list view
    ''' is meant to be set up once.
    ''' </summary>
    Private Sub InitSearchListView()
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("645地址", 200, HorizontalAlignment.Center)
        LVAddr.Columns.Add("模块型号1", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("模块型号2", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)

    End Sub

    ''' <summary>
    ''' Two visible columns: a parameter name and its value.
    ''' </summary>
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 120, HorizontalAlignment.Center)
    End Sub

    Private Sub InitListViewDCS3(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 100, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 100, HorizontalAlignment.Center)
    End Sub

    ''' <summary>
    ''' Three visible columns, the first two both titled as names, followed by a value column.
    ''' </summary>
    Private Sub InitListViewDCS4(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 60, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 120, HorizontalAlignment.Center)
    End Sub

    ''' <summary>
    ''' Invoke runs ShowMsg on the UI thread and waits for it while the queue lock is held. The same
    ''' array is then queued, and the event is set only after the lock is released. Any exception is
    ''' shown in a message box.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        'this sub will called when receive data 
        Try
            SyncLock RealDataQueue.SyncRoot
                Me.Invoke(mShowMsgStr, New Object() {ID, Data})
                RealDataQueue.Enqueue(Data)


            End SyncLock


            ManualReset.Set()
        Catch ex As Exception
            MessageBox.Show(ex.Message)


        End Try
    End Sub
    Private Sub SetParaDeal()
        Dim f As Integer
        Dim SValue As String
        Dim Str() As String
        Dim sp As IO.Ports.SerialPort
        Dim CommValue As String
        Dim Stop_Bit As String
        ' An item must be selected in CmbDtAddr, because its index is used directly as the ModAddr
        ' index. Val turns non-numeric text into 0.
        Dim index As Integer = CmbDtAddr.SelectedIndex

        ModAddr(index) = Val(TxtSetAddr.Text)

        ' The list is rebuilt from ModAddr so the edited address shows, and the earlier selection
        ' is then restored.
        CmbDtAddr.Items.Clear()
        For f = 0 To UBound(ModAddr)
            CmbDtAddr.Items.Add(ModAddr(f))

        Next
        CmbDtAddr.SelectedIndex = index


        ' The port is closed before its settings change and reopened afterwards with the new
        ' values.
        If LocalData.SerialPort1.IsOpen = True Then
            LocalData.SerialPort1.Close()
        End If
        sp = LocalData.SerialPort1

        ' The baud text is converted implicitly, so text that is not a number throws here.
        sp.BaudRate = CmbSetBTL0.Text.Trim
        CommValue = CmbSetVerfy0.Text.Trim
        ' Example: "e,8,1" gives Even parity, 8 data bits and one stop bit. Text that does not
        ' split into exactly three parts leaves parity, data bits and stop bits as they were, and
        ' an unrecognised parity letter or stop-bit value leaves just that one setting unchanged.
        Str = CommValue.Split(",")
        If Str.Length = 3 Then
            SValue = Str(0)
            If SValue = "n" Then
                sp.Parity = IO.Ports.Parity.None
            ElseIf SValue = "e" Then
                sp.Parity = IO.Ports.Parity.Even
            ElseIf SValue = "o" Then
                sp.Parity = IO.Ports.Parity.Odd
            End If
            sp.DataBits = Str(1)
            Stop_Bit = Str(2)
            If Stop_Bit = "1" Then
                sp.StopBits = IO.Ports.StopBits.One
            ElseIf Stop_Bit = "1.5" Then
                sp.StopBits = IO.Ports.StopBits.OnePointFive
            ElseIf Stop_Bit = "2" Then
                sp.StopBits = IO.Ports.StopBits.Two
            End If
        End If
        ' Only the local reference is cleared; the port object is still reached through
        ' LocalData.SerialPort1.
        sp = Nothing
        LocalData.SerialPort1.Open()
        LocalData.P_BTL = Val(CmbSetBTL0.Text)
        LocalData.ComSettings = CmbSetVerfy0.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim

    End Sub
    ''' <summary>
    ''' Adds 18 rows: date, time, then sixteen energy totals in the order Ep+, Ep-, Eq+, Eq- for the
    ''' total and then for phases A, B and C. Each row gets an empty item text followed by a name
    ''' sub-item and a value sub-item.
    ''' </summary>
    Private Sub AddFreeData(ByVal lv As ListView, ByVal mv As Modzhzj.ModuleValue)
        Try
            Dim NMB As Long
            Dim i As Integer
            Dim str1 As String
            Dim str2 As String
            Dim Atti As ListViewItem
            Dim Tag As Single
            ' NMB is a Long, so the byte products below are computed in Long and do not overflow
            ' before the division.
            NMB = 1
            lv.BeginUpdate()
            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("日期")
            str1 = "20"
            ' Date bytes are shown as their hex digits, not their numeric values: bytes &H24,
            ' &H03, &H15 give "2024年03月15日".
            str2 = Microsoft.VisualBasic.Right("0" & Hex((mv.FrRecord(0))), 2)
            str1 = str1 + str2 + "年"
            str2 = Microsoft.VisualBasic.Right("0" & Hex((mv.FrRecord(1))), 2)
            str1 = str1 + str2 + "月"
            str2 = Microsoft.VisualBasic.Right("0" & Hex(mv.FrRecord(2)), 2)
            str1 = str1 + str2 + "日"
            Atti.SubItems.Add(str1)

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("时间")
            ' Time bytes 3 to 5 are shown the same way, e.g. &H13, &H05, &H09 give "13时05分09秒".
            str2 = Microsoft.VisualBasic.Right("0" & Hex((mv.FrRecord(3))), 2)
            str1 = str2 + "时"
            str2 = Microsoft.VisualBasic.Right("0" & Hex((mv.FrRecord(4))), 2)
            str1 = str1 + str2 + "分"
            str2 = Microsoft.VisualBasic.Right("0" & Hex(mv.FrRecord(5)), 2)
            str1 = str1 + str2 + "秒"

            Atti.SubItems.Add(str1)

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("总Ep+")
            ' Row i reads four bytes, from FrRecord(i*4+2) to FrRecord(i*4+5), most significant
            ' first, and divides the result by 100. For i = 1 that is bytes 6 to 9; bytes 00 01 86
            ' A0 give 65536 + 34304 + 160 = 100000, shown as "1000kWh".
            i = 1
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0
            Atti.SubItems.Add((Tag) & "kWh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("总Ep-")
            i = 2
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kWh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("总Eq+")
            i = 3
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kvarh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("总Eq-")
            i = 4
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kvarh")

            ' Phase A rows use i = 5 to 8, bytes 22 to 37.
            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("A相Ep+")
            i = 5
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kWh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("A相Ep-")
            i = 6
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kWh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("A相Eq+")
            i = 7
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kvarh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("A相Eq-")
            i = 8
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kvarh")

            ' Phase B rows use i = 9 to 12, bytes 38 to 53.
            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("B相Ep+")
            i = 9
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kWh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("B相Ep-")
            i = 10
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kWh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("B相Eq+")
            i = 11
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kvarh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("B相Eq-")
            i = 12
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kvarh")

            ' Phase C rows use i = 13 to 16, bytes 54 to 69.
            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("C相Ep+")
            i = 13
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kWh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("C相Ep-")
            i = 14
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kWh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("C相Eq+")
            i = 15
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kvarh")

            Atti = New ListViewItem
            lv.Items.Add(Atti)
            Atti.SubItems.Add("C相Eq-")
            ' The last value reads bytes 66 to 69, so FrRecord needs at least 70 bytes. With
            ' fewer, the index throws and the empty Catch ends the method, keeping the rows
            ' already added.
            i = 16
            Tag = (NMB * mv.FrRecord((i * 4) + 2) * 65536 * 256 + NMB * mv.FrRecord((i * 4) + 3) * 65536 _
                   + NMB * mv.FrRecord((i * 4) + 4) * 256 + mv.FrRecord((i * 4) + 5)) / 100.0

            Atti.SubItems.Add((Tag) & "kvarh")

            lv.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub
End Class
