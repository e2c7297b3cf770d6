' Sets up the EX8017/EX8018 product-test form and runs the pipeline that passes incoming device
' packets to model-specific parsers. On load the form seeds one default module entry and fills
' combo boxes from comma- and semicolon-separated strings in LocalData.EquipData. It also restores
' storage settings from the database, builds the list views and alarm lists for the model, starts
' the service, wires the delegates and starts a background parsing thread. DataReceiveEvent
' enqueues each packet under the queue's SyncRoot and signals a ManualResetEvent, and AnylizeData
' then drains the whole queue under the same lock. It hands each packet to DataDeal outside the
' lock, which echoes non-serial traffic to the message window and dispatches on the model name.
Imports System.IO.Ports
Imports System.Threading
Partial Public Class FrmEX8017
    Inherits System.Windows.Forms.Form

    Private Sub FrmEX8017_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    ''' <summary>
    ''' Runs both stop handlers so gathering and the service end before the form closes; the closing
    ''' args are passed on as their EventArgs base.
    ''' </summary>
    Private Sub FrmEX8017_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)

    End Sub
    Private Sub FrmEX8017_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resets to a single module: each per-module array is resized to one slot, so index 0 is
        ' the only valid entry, with defaults address 1, 250 V, 5 A and both ratios 1.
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
        LblModName.Text = (LocalData.EquipData.ModRealName.Trim & "产品检测--设备搜索")
        Me.Text = LocalData.EquipData.ModRealName.Trim & "产品测试"
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"
        CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        '初始化TAB
        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
        TabControl3.SelectedIndex = 0
        ' The protocol list is comma separated, e.g. "串口,网络" gives two items. Split always returns
        ' at least one element, so an empty string yields one empty item. The saved
        ' ModProtrolIndex must be below the item count or the SelectedIndex assignment throws.
        Dim str As String = LocalData.EquipData.ModProtrolstr.Trim
        Dim Splitstr() As String = str.Split(New Char() {","c})
        Dim StrSql As String
        Dim Dt As DataTable
        If Splitstr.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each Item In Splitstr
                CmbCommModel.Items.Add(Item)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If

        CmbDtAddr.Items.Add("1")
        CmbDtAddr.SelectedIndex = 0

        ' Only the first row of 存储设置 is used. A null type selects minutes and a null interval
        ' becomes "5". Type text other than 小时 or 分钟 leaves both radio buttons as the designer set
        ' them.
        StrSql = ("select * from 存储设置 ")
        Dt = Logic.DataQuery(StrSql)
        If Dt.Rows.Count > 0 Then
            If IsDBNull(Dt.Rows(0).Item("存储类型")) = True Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If Dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf Dt.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If
            If IsDBNull(Dt.Rows(0).Item("存储间隔")) = True Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = Dt.Rows(0).Item("存储间隔").ToString.Trim
            End If

        End If

        ' The baud list is rebuilt only when the string is non-empty; otherwise the designer's
        ' items and selection stay.
        If LocalData.EquipData.ModBtlstr.Trim <> "" Then
            CmbSetBTL.Items.Clear()
            Dim btlstr As String = LocalData.EquipData.ModBtlstr.Trim
            Dim spstr() As String = btlstr.Split(New Char() {","c})
            If spstr.Length > 0 Then
                For i As Integer = 0 To spstr.Length - 1
                    CmbSetBTL.Items.Add(spstr(i))
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
        End If



        ' The check list is split on semicolons, unlike the comma-separated protocol and baud
        ' lists; ModVerfyIndex must fit the resulting item count.
        Dim SS() As String = LocalData.EquipData.ModVerfyStr.Split(New Char() {";"c})
        CmbSetVerfy.Items.Clear()
        If SS.Length > 0 Then
            For i As Integer = 0 To SS.Length - 1
                CmbSetVerfy.Items.Add(SS(i))
            Next
            CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
        End If
        InitControl()
        ' Each pass writes element 0, so with one or more ports PortName ends as the first listed
        ' name; with no ports it keeps its previous value.
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = (My.Computer.Ports.SerialPortNames()(0))
        Next

        ' Fixed defaults: 9600 baud and "n,8,1", read as no parity, 8 data bits, 1 stop bit.
        LocalData.P_BTL = 9600
        LocalData.ComSettings = ("n,8,1")
        ButnStartServe_Click(sender, e)

        ' These delegates are the targets passed to Invoke from the parsing thread; DataDeal uses
        ' mShowMsgStr to reach ShowMsg.
        mShowMsgStr = AddressOf ShowMsg
        mChangeText = AddressOf bw
        mChangeTextElec = AddressOf bx
        mAddWarnAuto = AddressOf DealAutoWarn
        mAddWarn = AddressOf DealAutoWarn1
        mAddWarnAuto17 = AddressOf DealAutoWarn17
        mAddWarn17 = AddressOf DealAutoWarn117
        mSetKZZ = AddressOf DealSetKZZ
        '============================================初始化实时数据缓存区=============================
        RealDataQueue = New Queue
        ' The event starts non-signalled, so the parser blocks until DataReceiveEvent first calls
        ' Set; IsBackground lets the process exit while the thread still waits.
        ManualReset = New Threading.ManualResetEvent(False) '设置线程阻塞
        ComPortThread = New Threading.Thread(AddressOf AnylizeData) '解析线程
        ComPortThread.IsBackground = True
        ComPortThread.Start()
        LocalData.KZZIndex = 0
    End Sub
    '接收数据的显示
    Private Sub ShowMsg(ByVal GPRSID As Int64, ByVal Adddata() As Byte)
        ' BWa is cleared first, so it holds only this packet's line, or stays empty for an empty
        ' array. Each byte becomes two uppercase hex digits and a space: Right("0"+Hex(x),2) turns
        ' 10 into "0A" and 171 into "AB", so {1,3,171} gives "01 03 AB ". UBound of an empty array
        ' is -1, which exits early; any exception is caught.
        LocalData.BWa = ""
        Dim CL As Long
        Dim a As Long
        Dim b As String = ""
        Try
            a = UBound(Adddata) '获得指定数组的最大可用下标
            If a < 0 Then Exit Sub
            For CL = 0 To UBound(Adddata)
                b = b + Microsoft.VisualBasic.Right("0" + Hex(Adddata(CL)), 2) + " "
            Next CL
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text + "RX:" + b + "      " + Now.ToString("HH:mm:ss").Trim + vbCrLf
            LocalData.BWa = LocalData.BWa + "RX:" + b + "  "
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the column layouts and fixed item lists for every list view and combo box; it returns
    ''' no value and is called once from Load.
    ''' </summary>
    Private Function InitControl()
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        Dim itemstr As String = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电能,总无功电能"
        AddDCS(LvDN, itemstr)


        Dim FieldStr As String = ""

        ' Each piece ends with a comma except the last, so the three concatenations form one comma
        ' list of field names for the real-time table.
        FieldStr = ("通讯类型,通讯方式,地址,采集时间,路数,A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,")
        FieldStr = FieldStr + ("A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,频率,")
        FieldStr = FieldStr + ("正向有功总电能,反向有功总电能,总有功电能,正向无功总电能,反向无功总电能,总无功电能")
        LocalData.CreateTestRealTable(FieldStr)
        ' Four current channels give four pairs of range and ratio columns after the voltage
        ' columns.
        InitSearchListView(4)
        itemstr = "A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,"
        itemstr = itemstr + "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,频率"
        AddDCS(LVDCS, itemstr)
        CBDL.Items.Add("1路A相电流正向")
        CBDL.Items.Add("1路B相电流正向")
        CBDL.Items.Add("1路C相电流正向")
        CBDL.Items.Add("2路A相电流正向")
        CBDL.Items.Add("2路B相电流正向")
        CBDL.Items.Add("2路C相电流正向")
        CBDL.Items.Add("3路A相电流正向")
        CBDL.Items.Add("3路B相电流正向")
        CBDL.Items.Add("3路C相电流正向")
        CBDL.Items.Add("4路A相电流正向")
        CBDL.Items.Add("4路B相电流正向")
        CBDL.Items.Add("4路C相电流正向")
        CmbDN.Items.Add("总消耗电能")
        CmbDN.Items.Add("市电电能")
        CmbDN.Items.Add("油机电能")
        CmbDN.SelectedIndex = 0

        CmbDN1.Items.Add("总消耗电能")
        CmbDN1.Items.Add("市电电能")
        CmbDN1.Items.Add("油机电能")
        CmbDN1.SelectedIndex = 0
        CmbJDQ.Items.Add("继电器1")
        CmbJDQ.Items.Add("继电器2")
        CmbJDQ.SelectedIndex = 0
        ' Three combo boxes share the same four channel labels, 第1路 to 第4路.
        For i As Integer = 0 To 3
            Cmbls.Items.Add("第" & CStr(i + 1) & "路")
            CmbReadLS.Items.Add("第" & CStr(i + 1) & "路")
            CmbDNLS.Items.Add("第" & CStr(i + 1) & "路")
        Next
        Cmbls.SelectedIndex = 0
        CmbReadLS.SelectedIndex = 0
        CmbDNLS.SelectedIndex = 0
        LBJ.Columns.Add("", -1, HorizontalAlignment.Center)
        LBJ.Columns.Add("报警参数", -1, HorizontalAlignment.Right)
        LBJ.Columns.Add("是否变位", -1, HorizontalAlignment.Right)
        LBJ.Columns.Add("报警状态", -1, HorizontalAlignment.Left)

        ' Width 0 hides the first column, leaving the parameter, change and state columns visible.
        For i As Integer = 0 To LBJ.Columns.Count - 1
            If i = 0 Then
                LBJ.Columns(i).Width = 0
            ElseIf i = 1 Then
                LBJ.Columns(i).Width = 220
            ElseIf i = 2 Then
                LBJ.Columns(i).Width = 100
            ElseIf i = 3 Then
                LBJ.Columns(i).Width = 100
            End If
        Next
        ' The first column of ListView2 is also hidden, as in LBJ.
        ListView2.Columns.Add("", -1, HorizontalAlignment.Center)
        ListView2.Columns.Add("报警参数", -1, HorizontalAlignment.Right)
        ListView2.Columns.Add("报警状态", -1, HorizontalAlignment.Left)

        For i As Integer = 0 To ListView2.Columns.Count - 1
            If i = 0 Then
                ListView2.Columns(i).Width = 0
            ElseIf i = 1 Then
                ListView2.Columns(i).Width = 220
            ElseIf i = 2 Then
                ListView2.Columns(i).Width = 100
            ElseIf i = 3 Then
                ListView2.Columns(i).Width = 100
            End If
        Next
        InitListViewDCS(LV0)
        InitListViewDCS(Lv1)
        InitListViewDCS(Lv2)

        ' The model name decides which controls show and which alarm names fill CB. EX8017 puts
        ' ATS and SPD alarms first and ends with twelve switch inputs, so an alarm's position in
        ' CB differs between the two models. Any other model name adds no CmbKZZ or CB items.
        Select Case LocalData.EquipData.ModName.Trim
            Case "EX8017"
                Label46.Visible = False
                CmbJDQ.Visible = False
                GroupBox7.Visible = True
                GroupBox19.Visible = False
                Panel3.Visible = False
                Label38.Text = "继电器输出状态："
                CmbKZZ.Items.Add("继电器1")
                CmbKZZ.Items.Add("报文自动上传")
                CmbKZZ.SelectedIndex = 0
                CB.Items.Add("ATS报警")
                CB.Items.Add("SPD失效告警")

                CB.Items.Add("停电报警")
                CB.Items.Add("A相电压失压")
                CB.Items.Add("B相电压失压")
                CB.Items.Add("C相电压失压")
                CB.Items.Add("A相电压缺相")
                CB.Items.Add("B相电压缺相")
                CB.Items.Add("C相电压缺相")
                CB.Items.Add("A相电压越上限")
                CB.Items.Add("B相电压越上限")
                CB.Items.Add("C相电压越上限")
                CB.Items.Add("1路A相电流越上限")
                CB.Items.Add("1路B相电流越上限")
                CB.Items.Add("1路C相电流越上限")
                CB.Items.Add("1路A相电流越下限")
                CB.Items.Add("1路B相电流越下限")
                CB.Items.Add("1路C相电流越下限")
                CB.Items.Add("2路A相电流越上限")
                CB.Items.Add("2路B相电流越上限")
                CB.Items.Add("2路C相电流越上限")
                CB.Items.Add("2路A相电流越下限")
                CB.Items.Add("2路B相电流越下限")
                CB.Items.Add("2路C相电流越下限")
                CB.Items.Add("3路A相电流越上限")
                CB.Items.Add("3路B相电流越上限")
                CB.Items.Add("3路C相电流越上限")
                CB.Items.Add("3路A相电流越下限")
                CB.Items.Add("3路B相电流越下限")
                CB.Items.Add("3路C相电流越下限")
                CB.Items.Add("4路A相电流越上限")
                CB.Items.Add("4路B相电流越上限")
                CB.Items.Add("4路C相电流越上限")
                CB.Items.Add("4路A相电流越下限")
                CB.Items.Add("4路B相电流越下限")
                CB.Items.Add("4路C相电流越下限")
                CB.Items.Add("1路开关输入断开")
                CB.Items.Add("2路开关输入断开")
                CB.Items.Add("3路开关输入断开")
                CB.Items.Add("4路开关输入断开")
                CB.Items.Add("5路开关输入断开")
                CB.Items.Add("6路开关输入断开")
                CB.Items.Add("7路开关输入断开")
                CB.Items.Add("8路开关输入断开")
                CB.Items.Add("9路开关输入断开")
                CB.Items.Add("10路开关输入断开")
                CB.Items.Add("11路开关输入断开")
                CB.Items.Add("12路开关输入断开")

            Case "EX8018"
                Label46.Visible = True
                CmbJDQ.Visible = True
                GroupBox7.Visible = False
                GroupBox19.Visible = True
                Panel3.Visible = True
                Label38.Text = "继电器1输出状态："
                CmbKZZ.Items.Add("继电器1")
                CmbKZZ.Items.Add("继电器2")
                CmbKZZ.Items.Add("报文自动上传")
                CmbKZZ.SelectedIndex = 0

                CB.Items.Add("停电报警")
                CB.Items.Add("A相电压失压")
                CB.Items.Add("B相电压失压")
                CB.Items.Add("C相电压失压")
                CB.Items.Add("A相电压缺相")
                CB.Items.Add("B相电压缺相")
                CB.Items.Add("C相电压缺相")
                CB.Items.Add("A相电压越上限")
                CB.Items.Add("B相电压越上限")
                CB.Items.Add("C相电压越上限")
                CB.Items.Add("1路A相电流越上限")
                CB.Items.Add("1路B相电流越上限")
                CB.Items.Add("1路C相电流越上限")
                CB.Items.Add("1路A相电流越下限")
                CB.Items.Add("1路B相电流越下限")
                CB.Items.Add("1路C相电流越下限")
                CB.Items.Add("2路A相电流越上限")
                CB.Items.Add("2路B相电流越上限")
                CB.Items.Add("2路C相电流越上限")
                CB.Items.Add("2路A相电流越下限")
                CB.Items.Add("2路B相电流越下限")
                CB.Items.Add("2路C相电流越下限")
                CB.Items.Add("3路A相电流越上限")
                CB.Items.Add("3路B相电流越上限")
                CB.Items.Add("3路C相电流越上限")
                CB.Items.Add("3路A相电流越下限")
                CB.Items.Add("3路B相电流越下限")
                CB.Items.Add("3路C相电流越下限")
                CB.Items.Add("4路A相电流越上限")
                CB.Items.Add("4路B相电流越上限")
                CB.Items.Add("4路C相电流越上限")
                CB.Items.Add("4路A相电流越下限")
                CB.Items.Add("4路B相电流越下限")
                CB.Items.Add("4路C相电流越下限")
                CB.Items.Add("相序错误")
                CB.Items.Add("1路无电")
                CB.Items.Add("2路无电")
                CB.Items.Add("3路无电")
                CB.Items.Add("4路断开")
                CB.Items.Add("5路断开")
                CB.Items.Add("1路有电")
                CB.Items.Add("2路有电")
                CB.Items.Add("3路有电")
                CB.Items.Add("4路闭合")
                CB.Items.Add("5路闭合")
        End Select
    End Function
    ''' <summary>
    ''' Parsing thread: Reset comes right after WaitOne and before the drain, so a packet enqueued
    ''' during the drain sets the event again and causes another pass instead of being left waiting.
    ''' Packets are copied out under the lock and parsed after it, so DataReceiveEvent is never
    ''' blocked while a packet is parsed.
    ''' </summary>
    Private Sub AnylizeData() '解析实时数据
        While (True)
            ManualReset.WaitOne() '线程阻塞 无数据时阻塞 有数据时开始工作
            ManualReset.Reset() '取数据前复位 之后到达的数据会重新触发
            Dim pRealDataInfo As New ArrayList
            SyncLock RealDataQueue.SyncRoot '程序只允许一个线程访问。
                If RealDataQueue.Count > 0 Then
                    Dim pByteData() As Byte
                    While RealDataQueue.Count > 0 '将队列中的所有数据读到数组中
                        pByteData = RealDataQueue.Dequeue
                        pRealDataInfo.Add(pByteData)
                    End While
                End If
            End SyncLock
            If pRealDataInfo IsNot Nothing Then
                For Each pData As Byte() In pRealDataInfo '解析所有收到的数据包
                    DataDeal("", pData)
                Next
            End If
        End While
    End Sub
    ''' <summary>
    ''' Ls is the number of current channels, each adding a range and a ratio column. Only items are
    ''' cleared, so a second call appends a duplicate set of columns.
    ''' </summary>
    Private Sub InitSearchListView(ByVal Ls As Integer)
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        For i As Integer = 1 To Ls
            LVAddr.Columns.Add(i & "路电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add(i & "路电流变比", 100, HorizontalAlignment.Center)
        Next
        LVAddr.Columns.Add("版本号", 70, HorizontalAlignment.Center)
    End Sub
    ''' <summary>
    ''' Five columns with the first hidden: name, value, unit and time. As in InitSearchListView,
    ''' columns are appended, not replaced.
    ''' </summary>
    Private Sub InitListViewDCS(ByVal LV As System.Windows.Forms.ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub
    ''' <summary>
    ''' Producer side of the queue: runs on the receiving side, ignores ID, and only enqueues and
    ''' signals so parsing never happens on the caller's thread.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Int64, ByVal Data() As Byte) '收到数据
        Try

            SyncLock RealDataQueue.SyncRoot '在队列中添加数据
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set() '设置线程解除阻塞
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on the parsing thread. Invoke marshals ShowMsg to the UI thread and waits for it, and
    ''' serial mode skips the echo. Exceptions from a bad packet are caught here, so the AnylizeData
    ''' loop keeps running.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            LocalData.AddArr(data, True)  '解析前可以申明

            Dim BL As Double '倍率
            BL = 1

            ' Dispatch is by model name; a name other than EX8017 or EX8018 records the bytes but
            ' parses nothing.
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX8017"
                    DataDealEX8017(data)
                Case "EX8018"
                    DataDealEX8018(data)

            End Select
        Catch ex As Exception

        End Try
    End Sub
End Class
