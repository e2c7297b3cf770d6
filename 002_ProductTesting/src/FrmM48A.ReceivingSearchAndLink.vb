Imports System.IO.Ports
Imports System.Threading

Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ShowOutData(ByVal mv As Modbus48.ModuleValue)
    Private Delegate Sub ShowXLData(ByVal mv As Modbus48.ModuleValue)


    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        '将数据16进制显示到消息显示窗口
        BWa = ""
        Dim i As Long
        Dim a As String = ""
        Try
            Dim N As Long = UBound(Adddata)

            ' UBound of an empty array is -1, so an empty frame adds nothing to the message
            ' window.
            If N < 0 Then Exit Sub

            For i = 0 To UBound(Adddata)
                ' Pads each byte to two hex digits, e.g. 10 becomes "0A" and 255 becomes "FF".
                a &= Microsoft.VisualBasic.Right("0" & Hex(Adddata(i)), 2) & " "
            Next
            ''显示
            FrmMsg.RichTextBox1.Text &= "RX:" & a & "      " & Now().ToString("HH:mm:ss").Trim & vbCrLf
            BWa &= "RX:" & a & "  "
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AnylizeData()
        Dim ThreadData As Byte()
        ' Runs on the background worker and never returns; each pass sleeps until DataReceiveEvent
        ' signals that at least one frame was queued.
        While True
            '得到数据
            ManualReset.WaitOne()
            ManualReset.Reset()
            Dim ListData As New ArrayList
            ' Drains the whole queue under the same SyncRoot lock that DataReceiveEvent enqueues
            ' under, then decodes outside the lock so the receive side is not held up while frames
            ' are parsed.
            SyncLock RealDataQueue.SyncRoot
                If RealDataQueue.Count > 0 Then
                    While RealDataQueue.Count > 0
                        ThreadData = RealDataQueue.Dequeue
                        ListData.Add(ThreadData)
                    End While
                End If
            End SyncLock
            If ListData IsNot Nothing Then
                ' Frames are decoded in arrival order because they were dequeued FIFO into
                ' ListData.
                For Each bData As Byte() In ListData
                    Try
                        Invoke(New Action(Of String, Byte())(AddressOf DataDeal), "", bData)
                    Catch ex As Exception
                    End Try
                Next
            End If
            '此处为队列操作

        End While
    End Sub

    Private Function InitControl()
        If EquipData.ModName.Trim = "LCPDM48A" Then
            Dim sqlstring As String = "select * from 量程变比48  order by 路数 asc"
            ' Every row's range, ratio and voltage cells are blanked and the table is passed to
            ' LogicLL.Edit before it is shown, so the grids open with those cells empty.
            Dtable = LogicLL.GetDataTable(sqlstring).Copy
            For Each r As DataRow In Dtable.Rows
                r("电流量程") = ""
                r("电流变比") = ""
                r("电压") = ""
            Next
            LogicLL.Edit(Dtable)
            ' The three grids share one DataTable; each hides two of columns 1 to 3, so each shows
            ' column 0 plus one parameter column. Column positions follow the select * order, so a
            ' change in the table's column order changes what each grid shows.
            DataGridView1.DataSource = Dtable
            DataGridView1.Columns(2).Visible = False
            DataGridView1.Columns(3).Visible = False
            ' Column 0 is read-only in every grid, so only the visible parameter column can be
            ' edited.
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
            ColStr = "通讯类型,通讯方式,地址,采集时间,进线电压,进线电流,进线功率,进线电能"
            CreateTestRealTable(ColStr)

            ColStr = "进线电压,进线电流,进线功率"
            AddDCS(LVDCS, ColStr)
            ColStr = "进线电能"
            AddDCS(LvDN, ColStr)

            TabControl2.TabPages.Clear()
            TabControl2.TabPages.Add(TabPage4)
            TabControl2.TabPages.Add(TabPage6)
            TabControl2.TabPages.Add(TabPage11)
            TabControl2.TabIndex = 0

            TabControl3.TabPages.Clear()
            TabControl3.TabPages.Add(TabPage5)
            TabControl3.TabPages.Add(TabPage7)
            TabControl3.TabPages.Add(TabPage8)
            TabControl3.TabPages.Add(TabPage9)
            TabControl3.TabPages.Add(TabPage10)

            TabControl3.TabIndex = 0
        End If

    End Function
    ''' <summary>
    ''' Item order fixes the list positions: 0-1 incoming switches, 2-85 the 84 outgoing switches,
    ''' 86-87 switch communication, 88 incoming power, 89-136 the 48 outgoing line powers, 137 items
    ''' in all.
    ''' </summary>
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
        ' The zero-width first column holds the item's own text, so visible data starts at
        ' SubItems(1).
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)

    End Sub
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        ' Row layout used by AddDCS and the Add*Data routines: SubItems(1) name, (2) value, (3)
        ' unit, (4) collection time.
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)

    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data As Byte())
        Try
            ' Must lock the same SyncRoot as the drain in AnylizeData; the Set comes after the
            ' enqueue so the worker finds the frame when it wakes.
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any exception from decoding is swallowed here, so one malformed frame does not end the
    ''' worker loop in AnylizeData.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            AddArr(data, False)
            Dim LatestCode As Double = 1
            Select Case EquipData.ModName.Trim
                ' Only the MODBUS48 module name is decoded; frames for other names are only passed
                ' to AddArr.
                Case "LCPDM48A"
                    DataDeal48(data)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    '设置参数
    Private Sub SetParaDeal()
        ' The edited address and ratios are written at the selected index; the combo is then
        ' rebuilt from ModAddr and the selection restored, because Items.Clear resets
        ' SelectedIndex.
        Dim i As Double = CmbDtAddr.SelectedIndex
        ModAddr(i) = Val(TxtSetAddr.Text)
        Modubb(i) = Val(TxtSetUbb.Text)
        ModIbb(i) = Val(TxtSetIbb.Text)
        CmbDtAddr.Items.Clear()
        Dim j As Integer
        For j = 0 To UBound(ModAddr)
            CmbDtAddr.Items.Add(ModAddr(j))
        Next
        CmbDtAddr.SelectedIndex = i
        If CmbCommModel.Text <> "串口" Then Exit Sub
        '设置串口
        If SerialPort1.IsOpen Then SerialPort1.Close()
        With SerialPort1
            .BaudRate = CmbSetBTL0.Text.Trim
            ' Expects "parity,databits,stopbits" such as "n,8,1" with a lowercase parity letter;
            ' any other number of fields, or an unlisted parity or stop-bit value, keeps the
            ' port's previous setting.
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
        ' P_BTL, ComSettings and the status text are updated only after Open succeeds; if Open
        ' throws, they keep their old values.
        P_BTL = Val(CmbSetBTL0.Text)
        ComSettings = CmbSetVerfy0.Text.Trim
        TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
    End Sub

    ''' <summary>
    ''' When the list already has rows, values go into rows whose name in SubItems(1) matches a
    ''' trimmed key; a comma-separated value fills SubItems(2) onward. Rows that so far have only a
    ''' name get the values appended. Keys with no matching row are ignored.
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
                        ' Stops at the first key that matches this row, so duplicate names after
                        ' it are not used.
                        Exit For
                    End If
                Next
            Next
        Else
            ' For an empty list, one row is built per key, followed by a blank row, the same
            ' layout the string overload produces.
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

    Private Sub AddOutData(ByVal mv As Modbus48.ModuleValue)
        Try
            Dim Lstr As Integer
            Dim Item As New ListViewItem
            LV.BeginUpdate()
            ' The six totals types show 28 lines (indexes 0 to 27); every other type shows 48
            ' lines (0 to 47), so mv.OutData must hold at least that many values.
            If mv.DataType = Modbus48.CommandType.ReadOutDataZP Or mv.DataType = Modbus48.CommandType.ReadOutDataZQ Or mv.DataType = Modbus48.CommandType.ReadOutDataZS Or mv.DataType = Modbus48.CommandType.ReadOutDataZYG Or mv.DataType = Modbus48.CommandType.ReadOutDataZWG Or mv.DataType = Modbus48.CommandType.ReadOutDataZPF Then
                Lstr = 27
            Else
                Lstr = 47
            End If

            ' Rows are appended on each call, and a type not listed below still adds empty rows.
            For n As Integer = 0 To Lstr
                Item = New ListViewItem
                LV.Items.Add(Item)
                Select Case mv.DataType
                    Case Modbus48.CommandType.ReadOutDataI  '出线电流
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
                End Select
            Next
            LV.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub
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
    ''' Rebuilds the list with one name-only row per comma-separated entry plus a trailing blank
    ''' row. The names are trimmed because the dictionary overload matches rows by their trimmed
    ''' names.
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
        Dim Item1 As New ListViewItem("")
        LV.Items.Add(Item1)
        Item1.SubItems.Add("")
        LV.EndUpdate()


    End Sub



    ''' <summary>
    ''' Runs on the serial port's own thread. It reads only while mIsUpLoad is True, and any error
    ''' is shown in a message box.
    ''' </summary>
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then  '返回数据类型
                    ' Waits before reading so that the rest of the reply frame can arrive.
                    ' mWaitValue is the pause box value times 1000, so 0.5 gives 500 ms.
                    Delay(mWaitValue)

                    ' The buffer is sized to the bytes waiting at this moment. Bytes that arrive
                    ' later come in through another event.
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
    ''' Auto-detection tries every line setting against every baud rate. It sends the address-0
    ''' search command and stops when IsFindMod becomes True or the stop button sets
    ''' IsStopSingleSearch.
    ''' </summary>
    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False

            If LocalData.SerialPort1.IsOpen = False Then
                LocalData.SerialPort1.Open()
            End If
            ' Cleared first so that a success from an earlier run does not end the loop at once.
            IsFindMod = False

            Dim ModName As String = LocalData.EquipData.ModName.Trim
            Dim Cmd() As Byte
            Select Case ModName
                Case "LCPDM48A"
                    Dim ModbusFunc As New Modbus48
                    Cmd = ModbusFunc.SearchSingleCmd(0)
            End Select

            AddArr(Cmd, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    Lblinf.Text = "通讯状态: 正在搜索设备..."

                    '自动检测波特率
                    Dim TempBtl As String = LocalData.EquipData.ModBtlStrSearch.Trim
                    ' The baud list is comma-separated, and the settings list is
                    ' semicolon-separated with entries like "n,8,1" (parity, data bits, stop
                    ' bits). A parity other than n, e or o leaves the previous parity in place.
                    Dim TempArr() As String = TempBtl.Split(",")
                    Dim TempUart As String = LocalData.EquipData.ModVerfyStrSearch.Trim
                    Dim UartArr() As String = TempUart.Split(";")

                    Dim UartArr1 As Integer = 0
                    ' For LCDGDTSD208 only the first three setting entries are tried, so that list
                    ' must hold at least three entries.
                    If LocalData.EquipData.ModName.Trim = "LCDGDTSD208" Then
                        UartArr1 = 2
                    Else
                        UartArr1 = UartArr.Length - 1
                    End If

                    For i As Integer = 0 To UartArr1

                        For j As Integer = 0 To TempArr.Length - 1
                            If IsStopSingleSearch = True Then
                                Exit Sub
                            End If
                            If IsFindMod = False Then
                                LocalData.SerialPort1.Close()
                                LocalData.SerialPort1.BaudRate = TempArr(j).Trim
                                Lblinf.Text = "正在检测:" & TempArr(j).Trim & "," & UartArr(i).Trim
                                Dim Temp1() As String = UartArr(i).Trim.Split(",")
                                Select Case Temp1(0)
                                    Case "n"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.None
                                    Case "e"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Even
                                    Case "o"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Odd
                                End Select
                                LocalData.SerialPort1.DataBits = Temp1(1).Trim
                                Select Case Temp1(2)
                                    Case "1"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.One
                                    Case "1.5"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.OnePointFive
                                    Case "2"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                                End Select
                                ' The port is reopened with the new settings and both buffers are
                                ' cleared before sending. This keeps a late reply from the
                                ' previous combination from being credited to this one.
                                LocalData.SerialPort1.Open()
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()

                                LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                                ' Records the combination under test. When a reply sets IsFindMod,
                                ' these hold the settings that worked, and ButnStartServe uses
                                ' them later.
                                LocalData.P_BTL = TempArr(j).Trim
                                LocalData.ComSettings = UartArr(i).Trim

                                ' Slower baud rates get longer waits because a frame takes longer
                                ' on the line. With a pause of 0.5 s: 2400 gives 1490 ms, 1200
                                ' gives 2200, 600 gives 2800, and any other rate gives 1030.
                                If LocalData.P_BTL = 2400 Then
                                    Delay(mWaitValue + 990)
                                ElseIf LocalData.P_BTL = 1200 Then
                                    Delay(mWaitValue + 1700)
                                ElseIf LocalData.P_BTL = 600 Then
                                    Delay(mWaitValue + 2300)
                                Else
                                    Delay(mWaitValue + 530)
                                End If
                            Else
                                Exit For
                            End If
                        Next
                    Next

                    ' After every combination has been tried, one extra 2-second wait lets a late
                    ' reply still count before failure is reported.
                    If IsFindMod = False Then
                        Delay(2000)
                        If IsFindMod = False Then
                            Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        End If
                    End If
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                ' UDP and TCP send the search command once to the selected connection, with no
                ' line-setting detection.
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Both radio handlers do the same thing, so either change event gives the same panels. If
        ' neither button is checked, nothing changes.
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Dim TempInt As Integer = -1
        TempInt = LVAddr.SelectedItems.Count
        Try

            ' Columns 1 to 5 hold address, U0, I0, Ubb and Ibb. With several rows selected, the
            ' last one wins. A row with too few columns throws, the error is ignored, and the
            ' boxes keep their earlier values.
            For i As Integer = 0 To TempInt - 1
                Dim TempItems As ListViewItem = LVAddr.SelectedItems.Item(i)

                TxtAddr.Text = TempItems.SubItems.Item(1).Text.Trim
                TxtU0.Text = TempItems.SubItems.Item(2).Text.Trim
                TxtI0.Text = TempItems.SubItems.Item(3).Text.Trim
                TxtUbb.Text = TempItems.SubItems.Item(4).Text.Trim
                TxtIbb.Text = TempItems.SubItems.Item(5).Text.Trim
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnPort_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        If LocalData.EquipData.ModName.Trim = "LCDGDTSD208" Then
            FrmSetPort208.ShowDialog()
        Else
            frmSetPort.ShowDialog()
        End If
    End Sub

    Private Sub ButnStartServe_Click(sender As System.Object, e As System.EventArgs) Handles ButnStartServe.Click
        Try
            Me.ButnStop.Enabled = True
            Me.ButnStartServe.Enabled = False
            Dim TempStr As String = ""
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    ' A fresh port object is made on every start.
                    LocalData.SerialPort1 = New System.IO.Ports.SerialPort
                    If Not LocalData.SerialPort1.IsOpen Then '判断串口是否打开
                        Try
                            LocalData.SerialPort1.PortName = LocalData.PortName
                            ' The settings are applied after Open. SerialPort accepts these
                            ' changes on an open port.
                            LocalData.SerialPort1.Open() '打开串口
                            LocalData.SerialPort1.BaudRate = LocalData.P_BTL
                            ' ComSettings is read by character positions 1 and 3 and from position
                            ' 5 on, so parity and data bits must be one character each, as in "e,8,1".
                            Dim TempStr0 As String = Mid(LocalData.ComSettings, 1, 1)
                            Select Case TempStr0
                                Case "n"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.None
                                Case "e"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Even
                                Case "o"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Odd
                            End Select
                            LocalData.SerialPort1.DataBits = Mid(LocalData.ComSettings, 3, 1)
                            Select Case Mid(LocalData.ComSettings, 5).Trim
                                Case "1"
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.One
                                Case "2"
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                                Case "1.5"
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.OnePointFive
                            End Select
                        Catch ex As Exception
                            MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Exit Sub
                        End Try
                    Else
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End If

                    ' The handler goes on each new port object. ReceiveD belongs to the form, so
                    ' it is wired only once, or DataReceiveEvent would run several times per
                    ' frame.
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
                    Dim state As Boolean = TCP.StartServe()
                    If state = True Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    ' Handlers are attached to the newly created server whether or not it started.
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True

                Case "UDP"

                    UDP = New UDPServer(TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
                    Dim state As Boolean = UDP.StartServe()
                    If state = True Then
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
            TabControl1.Enabled = True
            CmbCommModel.Enabled = False

        Catch ex As Exception
            ' Errors are recorded rather than shown, and the buttons stay as set above.
            RecordError(LocalData.EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub GPRSOnLineEvent(ID As String, IP As String, Port As Integer)
        ' Locks the list itself so that concurrent online events cannot interleave their adds.
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            ' The module that came online is the one the requests go to.
            If Val(ID) <> 0 Then SelectedID = ID
            Dim TempStr As String = "ID:" & ID.ToString.Trim & "IP:" & IP.Trim & "Port:" & Port.ToString.Trim
        End SyncLock
    End Sub

    Private Sub GPRSOffLineEvent(ID As Long, IP As String, Port As Integer)
        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock
    End Sub


    Private Sub ButnStop_Click(sender As System.Object, e As System.EventArgs) Handles ButnStop.Click
        ServerStarted = False
        Select Case CmbCommModel.Text
            Case "串口"
                LocalData.SerialPort1.Close()
                TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经关闭."
            Case "UDP"
                If UDP IsNot Nothing Then
                    UDP.StopServe()
                    TL2.Text = "服务状态: 服务已经关闭."
                End If
            Case "TCP"
                If TCP IsNot Nothing Then
                    TCP.StopServe()
                    TL2.Text = "服务状态: 服务已经关闭."
                End If
        End Select
        TabControl1.Enabled = False
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub


    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked = True Then '需要保存历史数据
            GSave.Visible = True
            Try
                Dim CreatTableStr As String
                CreatTableStr = ""
                '创建测试数据数据表
                Select Case LocalData.EquipData.ModName.Trim
                    Case "LCPDM48A"
                        CreatTableStr = "通讯类型,通讯方式,地址,采集时间,进线电压,进线电流,进线功率,进线电能"
                End Select

                ' For model names other than LCPDM48A the column list passed here is empty.
                CreateTestSaveTable(CreatTableStr)
                ' The timer is only started here. Unchecking just hides the group, and
                ' TimerSave_Tick checks ChkSave before saving.
                TimerSave.Enabled = True
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try

        Else
            GSave.Visible = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub TimerSave_Tick(sender As System.Object, e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim state As Boolean = False
            If ChkSave.Checked = True And Val(TxtSaveSpan.Text) <> 0 Then
                '小时
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    ' Hour mode saves when the hour divides by the span at minute 0, so a span of
                    ' 2 gives 00:00, 02:00 and so on. Minute mode with a span of 15 gives minutes
                    ' 0, 15, 30 and 45. A save happens on every tick that falls in a matching
                    ' minute.
                    If ((Now.Hour Mod Val(TxtSaveSpan.Text)) = 0 And Now.Minute = 0) Then
                        state = True
                    End If
                Else
                    If (Now.Minute Mod Val(TxtSaveSpan.Text)) = 0 Then
                        state = True
                    End If
                End If

                If state = True Then
                    state = False
                    SaveHis()
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub


    ''' <summary>
    ''' Sends one search command per tick, to SearchAddr, stepping up to StopAddr inclusive.
    ''' </summary>
    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            ' The search ends on the tick after StopAddr was probed, so StopAddr's reply has the
            ' same wait as every other address.
            If SearchAddr > StopAddr Then
                TimSearchData.Enabled = False
                TxtStartAddr.Enabled = True
                TxtStopAddr.Enabled = True
                BtnStartSearch.Enabled = True
                BtnStopSearch.Enabled = False
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                MessageBox.Show("搜索完毕")
                Exit Sub
            End If
            LblSearchAddr.Text = SearchAddr
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim ModbusFunc As New Modbus48
                    Dim Cmd As Byte() = ModbusFunc.SearchSingleCmd(SearchAddr)
                    AddArr(Cmd, True)

                    ' The pause is read on every tick in every mode, so a change applies mid-scan.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    Select Case CmbCommModel.Text
                        Case "串口"
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            Lblinf.Text = "通讯状态: 正在搜索设备..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
                    ' The wait sets the timer interval, so the device has time to reply before the
                    ' next address without blocking the UI thread. WinForms timer ticks cannot
                    ' overlap, because they run on this same thread.
                    TimSearchData.Interval = mWaitValue + 1300
                    SearchAddr = SearchAddr + 1
            End Select
        Catch ex As Exception
            ' Any error ends the scan. Errors are only reported in serial mode with the port closed.
            BtnStopSearch_Click(sender, e)
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            End If
        End Try
    End Sub

    Private Sub BtnStartSearch_Click(sender As System.Object, e As System.EventArgs) Handles BtnStartSearch.Click
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
            LocalData.SerialPort1.Open()
        End If

        ' Accepts addresses from 0 to 247 with start not above stop. Val turns text that is not a
        ' number into 0.
        If (Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text)) Or (Val(TxtStartAddr.Text) < 0) Or (Val(TxtStopAddr.Text) > 247) Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If

        LVAddr.Items.Clear()
        ' Enabling the timer before the fields are set is safe: no tick can run until this handler
        ' returns on the UI thread.
        TimSearchData.Enabled = True
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        SearchAddr = StartAddr
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True

        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then

            ' The check accepts 1 to 247. Out of range sends the user back to the first tab.
            If (Val(TxtAddr.Text) < 1) Or (Val(TxtAddr.Text) > 247) Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If

            BtnStopGather_Click(sender, e)
            ' The device arrays are filled only on the first switch away from tab 0. Later edits
            ' are not passed on unless IsFirstSelectTab is set again.
            If IsFirstSelectTab = True Then

                IsFirstSelectTab = False
                If RadioButton1.Checked = True Then
                    ReDim LocalData.ModAddr(0)
                    ReDim LocalData.ModU0(0)
                    ReDim LocalData.ModI0(0)
                    ReDim LocalData.Modubb(0)
                    ReDim LocalData.ModIbb(0)
                    ' A box that is not a number shows the error and keeps the first tab; the arrays
                    ' are built on the next switch.
                    Try
                        LocalData.ModAddr(0) = TxtAddr.Text
                        LocalData.ModU0(0) = TxtU0.Text
                        LocalData.ModI0(0) = TxtI0.Text
                        LocalData.Modubb(0) = TxtUbb.Text
                        LocalData.ModIbb(0) = TxtIbb.Text
                    Catch ex As Exception
                        IsFirstSelectTab = True
                        MessageBox.Show(ex.Message)
                        TabControl1.SelectedIndex = 0
                        Exit Sub
                    End Try

                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0
                ElseIf RadioButton2.Checked = True Then
                    Dim LVAddrCount As Integer
                    LVAddrCount = LVAddr.Items.Count
                    ' An empty list gives empty arrays here, and the combo is left with no
                    ' selection.
                    ReDim LocalData.ModAddr(LVAddrCount - 1)
                    ReDim LocalData.ModU0(LVAddrCount - 1)
                    ReDim LocalData.ModI0(LVAddrCount - 1)
                    ReDim LocalData.Modubb(LVAddrCount - 1)
                    ReDim LocalData.ModIbb(LVAddrCount - 1)
                    CmbDtAddr.Items.Clear()
                    For i As Integer = 0 To LVAddrCount - 1
                        LocalData.ModAddr(i) = LVAddr.Items(i).SubItems.Item(1).Text.Trim
                        LocalData.ModU0(i) = LVAddr.Items(i).SubItems.Item(2).Text.Trim
                        LocalData.ModI0(i) = LVAddr.Items(i).SubItems.Item(3).Text.Trim
                        LocalData.Modubb(i) = LVAddr.Items(i).SubItems.Item(4).Text.Trim
                        LocalData.ModIbb(i) = LVAddr.Items(i).SubItems.Item(5).Text.Trim
                        CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems.Item(1).Text.Trim)
                    Next
                    If CmbDtAddr.Items.Count > 0 Then
                        CmbDtAddr.SelectedIndex = 0
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        ' The detection loop checks this flag before each attempt, so the wait already running
        ' finishes first.
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    Private Sub BtnStopSearch_Click(sender As System.Object, e As System.EventArgs) Handles BtnStopSearch.Click
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        ' Disabling the timer ends the scan after the current tick. The next start begins again at
        ' StartAddr.
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

End Class
