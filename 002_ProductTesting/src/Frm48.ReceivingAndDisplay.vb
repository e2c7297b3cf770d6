' Takes raw frames from a serial device, decodes them on the form's thread and shows the results
' in list views and grids for the "MODBUS48" module type. DataReceiveEvent queues each frame under
' RealDataQueue's lock and signals ManualReset. The AnylizeData worker loop then empties the queue
' and hands each frame to DataDeal through Invoke, and DataDeal routes it to DataDeal48.
' InitControl must run first: it binds the grids, fills the combo boxes and builds the list view
' columns and name rows. The dictionary form of AddDCS later writes values into those name rows,
' and SetParaDeal applies address and ratio edits and reopens the serial port.
Imports System.Threading
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.Data
Imports System.Data.OleDb

Partial Public Class Frm48
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a frame as hex to the message window with an "RX:" prefix and the time, and keeps the
    ''' same hex text in BWa. An empty array gives UBound -1, so the method exits with BWa left
    ''' empty. Any exception, including one for a Nothing array, is swallowed.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        '将数据16进制显示到消息显示窗口
        BWa = ""
        Dim i As Long
        Dim a As String = ""
        Try
            Dim N As Long = UBound(Adddata)

            If N < 0 Then Exit Sub

            For i = 0 To UBound(Adddata)
                ' Pads each byte to two hex digits and adds a trailing space. For example, 10
                ' gives "0A" and 255 gives "0FF", which trims to "FF".
                a &= Microsoft.VisualBasic.Right("0" & Hex(Adddata(i)), 2) & " "
            Next
            ''显示
            FrmMsg.RichTextBox1.Text &= "RX:" & a & "      " & Now().ToString("HH:mm:ss").Trim & vbCrLf
            BWa &= "RX:" & a & "  "
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Worker loop that never returns and blocks on ManualReset between batches. It must run on its
    ''' own thread, because Invoke waits for the form's thread.
    ''' </summary>
    Private Sub AnylizeData()
        Dim ThreadData As Byte()
        While True
            '得到数据
            ManualReset.WaitOne()
            ' Resetting before the queue is drained means a frame that arrives during the drain
            ' sets the event again. The next WaitOne then wakes for it, so the frame is not left
            ' waiting.
            ManualReset.Reset()
            Dim ListData As New ArrayList
            ' Takes the whole backlog in one pass under the same lock DataReceiveEvent uses. The
            ' lock is released before decoding, so the receive side is never held up by UI work.
            SyncLock RealDataQueue.SyncRoot
                If RealDataQueue.Count > 0 Then
                    While RealDataQueue.Count > 0
                        ThreadData = RealDataQueue.Dequeue
                        ListData.Add(ThreadData)
                    End While
                End If
            End SyncLock
            If ListData IsNot Nothing Then
                For Each bData As Byte() In ListData
                    ' Decoded on the form's thread: DataDeal48 shows pictures and binds grids,
                    ' whose windows must belong to that thread to take clicks.
                    Try
                        ' Invoke is synchronous, so frames are decoded one at a time in arrival
                        ' order. Each frame has its own Try, so one failing frame does not stop
                        ' the rest of the batch.
                        Invoke(New Action(Of String, Byte())(AddressOf DataDeal), "", bData)
                    Catch ex As Exception
                    End Try
                Next
            End If
            '此处为队列操作

        End While
    End Sub

    ''' <summary>
    ''' Does nothing unless the module name is "MODBUS48". Its list views get their columns added
    ''' here, so a second call would add the columns again.
    ''' </summary>
    Private Function InitControl()
        If EquipData.ModName.Trim = "MODBUS48" Then
            Dim sqlstring As String = "select * from 量程变比48  order by 路数 asc"
            ' Rows come back ordered by 路数. The three value columns are blanked so the grids start
            ' empty, then the table is passed to LogicLL.Edit.
            Dtable = LogicLL.GetDataTable(sqlstring).Copy
            For Each r As DataRow In Dtable.Rows
                r("电流量程") = ""
                r("电流变比") = ""
                r("电压") = ""
            Next
            LogicLL.Edit(Dtable)
            ' All three grids share one DataTable and differ only in which of columns 1 to 3 they
            ' hide. Grid 1 shows column 1, grid 2 shows column 2 and grid 3 shows column 3, each
            ' beside read-only column 0. These indexes depend on the column order that select *
            ' returns.
            DataGridView1.DataSource = Dtable
            DataGridView1.Columns(2).Visible = False
            DataGridView1.Columns(3).Visible = False
            DataGridView1.Columns(0).ReadOnly = True


            If OutIHsh IsNot Nothing Then OutIHsh.Clear()
            DataGridView2.DataSource = Dtable
            DataGridView2.Columns(1).Visible = False
            DataGridView2.Columns(3).Visible = False
            DataGridView2.Columns(0).ReadOnly = True
            If OutBBhsh IsNot Nothing Then OutBBhsh.Clear()
            DataGridView3.DataSource = Dtable
            DataGridView3.Columns(1).Visible = False
            DataGridView3.Columns(2).Visible = False
            DataGridView3.Columns(0).ReadOnly = True

            If OutIHsh IsNot Nothing Then OutIHsh.Clear()

            InitCbdl()
            CmbParaType.Items.Add("出线电流")
            CmbParaType.Items.Add("出线功率")
            CmbParaType.Items.Add("出线电能")
            CmbParaType.SelectedIndex = 0
            CmbMC.Items.Add("有功")
            CmbMC.Items.Add("秒脉冲")
            CmbMC.SelectedIndex = 0
            InitSearchListView()
            InitListViewDCS(LVDCS)
            InitListViewDCS(LvDN)
            InitListViewDCS(LV)
            InitListViewDCS(ListView1)
            InitListViewDCS(LVXL)
            Dim ColStr As String = ""
            ' Column list handed to CreateTestRealTable: communication type, method, address,
            ' time, then the four inbound readings.
            ColStr = "通讯类型,通讯方式,地址,采集时间,进线电压,进线电流,进线功率,进线电能"
            CreateTestRealTable(ColStr)

            ColStr = "进线电压,进线电流,进线功率"
            ' Seeds name-only rows, which AddDCS with a dictionary later fills with value, unit
            ' and time.
            AddDCS(LVDCS, ColStr)
            ColStr = "进线电能"
            AddDCS(LvDN, ColStr)

            ' Rebuilds the tab strips so that only the listed pages appear, in this order.
            TabControl2.TabPages.Clear()
            TabControl2.TabPages.Add(TabPage4)
            TabControl2.TabPages.Add(TabPage6)
            TabControl2.TabIndex = 0

            TabControl3.TabPages.Clear()
            TabControl3.TabPages.Add(TabPage5)
            TabControl3.TabPages.Add(TabPage7)
            TabControl3.TabPages.Add(TabPage8)
            TabControl3.TabPages.Add(TabPage9)

            TabControl3.TabIndex = 0
        End If

    End Function
    Private Sub InitCbdl()
        CBDL.Items.Add("进线开关量1")
        CBDL.Items.Add("进线开关量2")
        For i As Integer = 0 To 83
            CBDL.Items.Add("出线开关量" & (i + 1).ToString.Trim)
        Next
        CBDL.Items.Add("开关量1路通讯")
        CBDL.Items.Add("开关量2路通讯")
        CBDL.Items.Add("进线功率")
        For i As Integer = 0 To 47
            CBDL.Items.Add((i + 1).ToString.Trim & "路出线功率")
        Next
    End Sub
    Private Sub InitSearchListView()
        LVAddr.Items.Clear()
        ' The first column has zero width because a ListView's first column holds the item text.
        ' Visible data starts at sub-item 1.
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)

    End Sub
    ''' <summary>
    ''' Gives a list view the layout the Add* methods write to: sub-item 1 is the name, 2 the value,
    ''' 3 the unit and 4 the time. Columns are added without clearing, so each list view should pass
    ''' through here only once.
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
    ''' Producer side of the queue. The frame is enqueued before Set, so by the time the worker
    ''' wakes the frame is already there to be drained. ID is not used.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data As Byte())
        Try
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the form's thread through Invoke from AnylizeData. The frame goes to AddArr first,
    ''' then to the decoder chosen by module name. Names other than "MODBUS48" are not decoded, and
    ''' errors are swallowed.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            AddArr(data, False)
            Dim LatestCode As Double = 1
            Select Case EquipData.ModName.Trim
                Case "MODBUS48"
                    DataDeal48(data)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    '设置参数
    Private Sub SetParaDeal()
        ' Writes the edited address and ratios into the arrays at the selected slot. Val turns
        ' non-numeric text into 0.
        Dim i As Double = CmbDtAddr.SelectedIndex
        ModAddr(i) = Val(TxtSetAddr.Text)
        Modubb(i) = Val(TxtSetUbb.Text)
        ModIbb(i) = Val(TxtSetIbb.Text)
        ' Rebuilds the address list so the edited address shows, then selects the same slot again.
        CmbDtAddr.Items.Clear()
        Dim j As Integer
        For j = 0 To UBound(ModAddr)
            CmbDtAddr.Items.Add(ModAddr(j))
        Next
        CmbDtAddr.SelectedIndex = i
        '设置串口
        If SerialPort1.IsOpen Then SerialPort1.Close()
        With SerialPort1
            .BaudRate = CmbSetBTL0.Text.Trim
            ' Expects "parity,databits,stopbits" with lowercase parity letters, for example
            ' "e,8,1", which gives Even parity, 8 data bits and one stop bit. With any other part
            ' count, only the baud rate changes. Unknown parity or stop-bit text leaves that
            ' setting as it was.
            Dim ComStrS$() = CmbSetVerfy0.Text.Trim.Split(",")
            If ComStrS.Length = 3 Then

                Select Case ComStrS(0)
                    Case "n"
                        .Parity = System.IO.Ports.Parity.None
                    Case "e"
                        .Parity = System.IO.Ports.Parity.Even
                    Case "o"
                        .Parity = System.IO.Ports.Parity.Odd
                End Select
                .DataBits = ComStrS(1)
                Select Case ComStrS(2)
                    Case "1"
                        .StopBits = System.IO.Ports.StopBits.One
                    Case "1.5"
                        .StopBits = System.IO.Ports.StopBits.OnePointFive
                    Case "2"
                        .StopBits = System.IO.Ports.StopBits.Two
                End Select
            End If
        End With
        SerialPort1.Open()
        P_BTL = Val(CmbSetBTL0.Text)
        ComSettings = CmbSetVerfy0.Text.Trim
        TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
    End Sub

    ''' <summary>
    ''' For each key, finds the row whose sub-item 1 equals the key and splits the value on commas
    ''' into sub-items 2 onward. For example, "220.1,V,12:00:00" fills the value, unit and time. A
    ''' row with only its name gets sub-items appended, and a row that already has values is
    ''' overwritten in place. Keys with no matching row are ignored.
    ''' </summary>
    Private Function AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim Item As ListViewItem
        Dim str As String = ""
        If LV.Items.Count > 0 Then
            For Each LItem As ListViewItem In LV.Items
                For i As Integer = 0 To Hsh.Count - 1
                    If LItem.SubItems(1).Text = Hsh.Keys(i).Trim Then
                        str = Hsh.Values(i).ToString.Trim
                        Dim Values$() = str.Trim.Split(",")
                        If Values.Length > 0 Then
                            If LItem.SubItems.Count > 2 Then
                                For j As Integer = 0 To Values.Length - 1
                                    LItem.SubItems(j + 2).Text = Values(j)
                                Next
                            Else
                                For j As Integer = 0 To Values.Length - 1
                                    LItem.SubItems.Add(Values(j))
                                Next
                            End If
                        End If
                        Exit For
                    End If
                Next
            Next
        Else
            ' If the list is empty, builds one row per key with its values, plus the same blank
            ' trailing row that the string form of AddDCS adds.
            For i As Integer = 0 To Hsh.Count - 1
                Item = New ListViewItem("")
                LV.Items.Add(Item)
                Item.SubItems.Add(Hsh.Keys(i).ToString.Trim)
                str = Hsh.Values(i).ToString.Trim
                Dim NewValues$() = str.Trim.Split(",")
                If NewValues.Length > 0 Then
                    For Each v As String In NewValues
                        Item.SubItems.Add(v)
                    Next
                End If
            Next
            Item = New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add("")
        End If
    End Function

    ''' <summary>
    ''' Appends rows to the form's LV without clearing it, so each reading adds a fresh batch.
    ''' mv.OutData must hold at least as many entries as rows are written.
    ''' </summary>
    Private Sub AddOutData(ByVal mv As Modbus48.ModuleValue)
        Try
            Dim Lstr As Integer
            Dim Item As New ListViewItem
            LV.BeginUpdate()
            ' The six listed types fill 28 rows (n from 0 to 27), and every other type fills 48
            ' rows (n from 0 to 47).
            If mv.DataType = Modbus48.CommandType.ReadOutDataZP Or mv.DataType = Modbus48.CommandType.ReadOutDataZQ Or mv.DataType = Modbus48.CommandType.ReadOutDataZS Or mv.DataType = Modbus48.CommandType.ReadOutDataZYG Or mv.DataType = Modbus48.CommandType.ReadOutDataZWG Or mv.DataType = Modbus48.CommandType.ReadOutDataZPF Then
                Lstr = 27
            Else
                Lstr = 47
            End If

            For n As Integer = 0 To Lstr
                Item = New ListViewItem
                LV.Items.Add(Item)
                Select Case mv.DataType
                    Case Modbus48.CommandType.ReadOutDataI  '出线电流
                        ' Line numbers start at 1, so n = 0 becomes "出线第1路".
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路电流")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("A")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataP '功率
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路功率")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kW")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZQ
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路无功功率")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kvar")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZPF
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路功率因数")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZS
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路视在功率")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kVA")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataYG
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路电能")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kWh")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZWG
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路无功电能")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kvarh")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZP1
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路三相总有功功率")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kW")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZQ1
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路三相总无功功率")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kvar")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZPF1
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路三相总功率因数")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZS1
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路三相总视在功率")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kVA")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZWG1
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路三相总无功电能")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kvarh")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Modbus48.CommandType.ReadOutDataZYG1
                        Item.SubItems.Add("出线第" & CStr(n + 1) & "路三相总有功电能")
                        Item.SubItems.Add(mv.OutData(n))
                        Item.SubItems.Add("kWh")
                        Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
                End Select
            Next
            LV.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends 98 demand rows to LVXL from mv.XLData entries 0 to 97, without clearing earlier
    ''' rows.
    ''' </summary>
    Private Sub AddXLData(ByVal mv As Modbus48.ModuleValue)
        Try
            LVXL.BeginUpdate()
            Dim Lstr As Integer = 97
            Dim Item As ListViewItem
            Item = New ListViewItem
            LVXL.Items.Add(Item)
            Item.SubItems.Add("进线电流需量")
            Item.SubItems.Add(mv.XLData(0))
            Item.SubItems.Add("")
            Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))

            Item = New ListViewItem
            LVXL.Items.Add(Item)
            Item.SubItems.Add("进线功率需量")
            Item.SubItems.Add(mv.XLData(1))
            Item.SubItems.Add("kW")
            Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))


            For n As Integer = 2 To 49
                Item = New ListViewItem
                LVXL.Items.Add(Item)
                Item.SubItems.Add("出线第" & CStr(n - 1) & "路电流需量")
                Item.SubItems.Add(mv.XLData(n))
                Item.SubItems.Add("")
                Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
            Next
            For n As Integer = 50 To 97
                Item = New ListViewItem
                LVXL.Items.Add(Item)
                Item.SubItems.Add("出线第" & CStr(n - 49) & "路功率需量")
                Item.SubItems.Add(mv.XLData(n))
                Item.SubItems.Add("kW")
                Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
            Next
            LVXL.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Clears the list and adds one row per comma-separated name, with only sub-item 1 set. Because
    ''' these rows have just two sub-items, the first dictionary update appends values and later
    ''' updates overwrite them.
    ''' </summary>
    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        Dim Values$()
        Dim str As String = ""
        Values = ColStr.Split(",")
        For i As Integer = 0 To Values.Length - 1
            Dim Item As New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add(Values(i).Trim)
        Next
        ' Adds a blank trailing row. Its empty name cannot match a non-empty key in the dictionary
        ' form of AddDCS.
        Dim Item1 As New ListViewItem("")
        LV.Items.Add(Item1)
        Item1.SubItems.Add("")
        LV.EndUpdate()


    End Sub

End Class
