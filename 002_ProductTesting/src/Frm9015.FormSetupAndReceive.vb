' Sets up the product-testing form for one of three device models and carries received frames from
' the receive handlers to the model-specific parsers. On load it fills the protocol, baud, parity
' and address lists from EquipData and the 存储设置 table, builds the model's channel table and list
' columns, and then opens the port at 9600 baud with n,8,1. Receive handlers put each frame on
' RealDataQueue under its SyncRoot and set ManualReset; a frame is a String when ProtocolType is 0
' and a Byte array otherwise. AnylizeData waits on that event, drains the queue and runs DataDeal
' on the form thread, which logs the frame and dispatches on the model name. Closing the form
' calls both stop handlers.
Imports System.IO.Ports
Imports System.Threading
Imports System.IO.BinaryWriter
Imports System.Net.Sockets
Imports System.Net.IPAddress
Imports System.Collections.Queue
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after FormClosing has already called the same two stop handlers, so each handler is
    ''' called twice on a normal close.
    ''' </summary>
    Private Sub Frm9015_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub
    Private Sub Frm9015_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    Private Sub Frm9015_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Any exception ends loading at that step and is shown, skipping every later step,
        ' including opening the port.
        Try
            ' Polling defaults to a single device: both arrays are resized to one element, holding
            ' address 1 and the value 250.
            LoopModNum = 0 '轮询时轮询设备数量
            ReDim ModAddr(0)
            ReDim ModU0(0)
            ModAddr(0) = 1
            ModU0(0) = 250

            LblModName.Text = EquipData.ModRealName.Trim + "产品检测--设备搜索"
            Me.Text = EquipData.ModRealName.Trim + "产品测试"
            ' Places the form 80 pixels below the top of FrmDetails.
            Me.Top = FrmDetails.Top + 80
            SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"

            ' With cross-thread checks off, other threads can write to controls without an
            ' exception; AnylizeData still routes DataDeal through Invoke.
            Control.CheckForIllegalCrossThreadCalls = False
            Control.CheckForIllegalCrossThreadCalls = False

            TabControl1.TabIndex = 0
            TabControl2.TabIndex = 0
            '设置通讯模式
            Dim Protocol() As String = EquipData.ModProtrolstr.Trim.Split(",")
            ' Split always returns at least one element, so this branch always runs, and a blank
            ' ModProtrolstr adds one empty item. ModProtrolIndex must be below the item count, or
            ' the out-of-range error ends loading here.
            If Protocol.Length > 0 Then
                CmbCommModel.Items.Clear()
                For Each i As String In Protocol
                    CmbCommModel.Items.Add(i)
                Next
                CmbCommModel.SelectedIndex = EquipData.ModProtrolIndex
            End If
            CmbDtAddr.Items.Add(1)
            CmbDtAddr.SelectedIndex = 0

            '查询存储设置
            Dim SQL As String
            Dim Dt As DataTable
            SQL = "select * from 存储设置 "
            Dt = Logic.DataQuery(SQL)
            ' Only the first row of 存储设置 is read. A null 存储类型 selects minutes, a value other than
            ' 小时 or 分钟 leaves both radio buttons as designed, and a null 存储间隔 becomes 5.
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
            '设置波特率
            If EquipData.ModBtlstr.Trim <> "" Then
                ' The baud list is replaced only when ModBtlstr is not blank, and ModbtlIndex must
                ' then index an existing entry.
                CmbSetBTL.Items.Clear()
                Dim BtlLs() As String = EquipData.ModBtlstr.Trim.Split(",")
                If BtlLs.Length > 0 Then
                    For i = 0 To BtlLs.Length - 1
                        CmbSetBTL.Items.Add(BtlLs(i))
                    Next
                    CmbSetBTL.SelectedIndex = EquipData.ModbtlIndex
                End If
            End If

            '定义相应的校验方式数组;
            EquipData.ModVerfyStr = "n,8,1;e,8,1;o,8,1;n,8,2"
            EquipData.ModVerfyStrSearch = "n,8,1;e,8,1;o,8,1;n,8,2"
            '设置校验位
            If EquipData.ModName = "IXTETOR9015" Or EquipData.ModName = "IXTETOR9017" Or EquipData.ModName = "IXTETOR9018" Then
                Dim VerfyLs() As String = EquipData.ModVerfyStr.Split(";")
                CmbSetVerfy.Items.Clear()
                If VerfyLs.Length > 0 Then
                    For i = 0 To VerfyLs.Length - 1
                        CmbSetVerfy.Items.Add(VerfyLs(i))
                    Next
                    CmbSetVerfy.SelectedIndex = EquipData.ModVerfyIndex
                End If
            End If
            InitControl() '初始化控件
            RealDataQueue = New Queue
            ' Every pass assigns the first listed port, so PortName ends as the first port, or
            ' keeps its earlier value when no ports exist.
            For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                PortName = My.Computer.Ports.SerialPortNames(0)
            Next
            P_BTL = 9600
            ComSettings = "n,8,1"
            ' Uses the PortName, P_BTL and ComSettings just set.
            ButnStartServe_Click(sender, e) '打开端口
            ' Delegates bound to the display and port-toggle methods, for use by callers that hold
            ' these fields.
            mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
            mShowMsgStrASC = New ShowMsgStrASC(AddressOf ShowMsgASC)
            mChangeText = New ChangeText(AddressOf CloseOpenCom) '新建Change对象
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    '显示接收的消息
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        ' BWa is cleared on entry, so it holds only the latest frame. An empty array has UBound -1
        ' and returns before anything is shown.
        BWa = ""
        Try
            Dim length As Long = UBound(Adddata) '获取数组总个数
            If length < 0 Then
                Exit Sub
            End If
            Dim i As Long
            Dim temstr As String = ""
            For i = 0 To UBound(Adddata)
                ' Pads each byte to two hex digits; for example, bytes 10 and 255 become "0A FF ".
                temstr = temstr & Strings.Right("0" & Hex(Adddata(i)), 2) & " "
            Next
            With FrmMsg.RichTextBox1
                .Text = .Text & "RX:" & temstr & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            End With
            BWa = BWa & "RX:" & temstr & "  "
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends the text as received, with no hex conversion. A Nothing string throws inside the Try
    ''' and is discarded.
    ''' </summary>
    Private Sub ShowMsgASC(ByVal GPRSID As Long, ByVal Adddata As String)
        BWa = ""
        Try
            Dim length As Long
            length = Adddata.Length '获取数组总个数
            If length < 0 Then
                Exit Sub
            End If
            Dim i As Long
            Dim temstr As String = ""
            temstr = Adddata
            With FrmMsg.RichTextBox1
                .Text = .Text & "RX:" & temstr & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            End With
            BWa = BWa & "RX:" & temstr & "  "
        Catch ex As Exception
        End Try
    End Sub
    '数据分析
    Private Sub AnylizeData()
        ' Runs forever on its own thread. ProtocolType is read on each pass, so items are cast to
        ' String when it is 0 and to Byte() otherwise, matching what the receive handlers enqueue.
        While 1
            If EquipData.ProtocolType = 0 Then
                ManualReset.WaitOne()
                '进入数据分析
                Dim TempArr As ArrayList
                TempArr = New ArrayList
                Dim BackArr As String 'ASC码
                ' The queue is drained under the lock, and the frames are processed after it is
                ' released, so receivers are not blocked while Invoke waits on the form thread.
                SyncLock RealDataQueue.SyncRoot
                    If RealDataQueue.Count > 0 Then
                        Do While (RealDataQueue.Count > 0)
                            BackArr = (RealDataQueue.Dequeue)
                            TempArr.Add(BackArr)
                        Loop
                    End If
                End SyncLock

                If Not TempArr Is Nothing Then
                    For Each Buf As String In TempArr
                        ' DataDeal writes the form's controls, so it runs on the form's thread (under Mono, writes
                        ' from this thread break the text boxes' painting and end the program).
                        Me.Invoke(New Action(Sub() DataDeal("", Buf)))
                    Next
                End If
                ' Frames enqueued after the drain stay in the queue until a later Set wakes the
                ' loop again.
                ManualReset.Reset()
            Else
                ManualReset.WaitOne()
                '进入数据分析
                Dim TemparrPlc As ArrayList
                TemparrPlc = New ArrayList
                Dim BackArrPLC() As Byte '16进制
                SyncLock RealDataQueue.SyncRoot
                    If RealDataQueue.Count > 0 Then
                        Do While (RealDataQueue.Count > 0)
                            BackArrPLC = (RealDataQueue.Dequeue)
                            TemparrPlc.Add(BackArrPLC)
                        Loop
                    End If
                End SyncLock

                If Not TemparrPlc Is Nothing Then
                    For Each Buf As Byte() In TemparrPlc
                        ' DataDeal writes the form's controls, so it runs on the form's thread (under Mono, writes
                        ' from this thread break the text boxes' painting and end the program).
                        Me.Invoke(New Action(Sub() DataDeal("", Buf)))
                    Next
                End If
                ManualReset.Reset()
            End If
        End While
    End Sub

    Private Function InitControl()
        Dim CurModName As String
        Dim SqlCreateTable As String '建表语句
        Dim FieldsList As String
        InitSearchListView(False) '初始化本地搜索的控件
        CurModName = EquipData.ModName.Trim
        ' A model outside these three cases leaves the protocol list, the data table and the
        ' channel rows unset.
        Select Case CurModName

            ' IXTETOR9015 and IXTETOR9017 use twelve channels and IXTETOR9018 six, each with a 协议类型 column
            ' (UpdateRealP writes it).
            Case "IXTETOR9015", "IXTETOR9017"
                '设置数据协议
                CmbProtocol.Items.Add("ASCII码")
                CmbProtocol.Items.Add("十六进制")
                CmbProtocol.Items.Add("ModBus协议")
                CmbProtocol.SelectedIndex = 0
                InitListViewDCS(LVDCS)
                SqlCreateTable = ""
                ' The five leading columns describe the reading, and one column follows per
                ' channel; the list goes to CreateTestRealTable.
                SqlCreateTable = "通讯类型,通讯方式,地址,采集时间,协议类型,通道0,通道1,通道2,通道3,通道4,通道5,通道6,通道7,通道8,通道9,通道10,通道11" '建表语句
                '调用建表语句创建表
                CreateTestRealTable(SqlCreateTable)
                FieldsList = "通道0,通道1,通道2,通道3,通道4,通道5,通道6,通道7,通道8,通道9,通道10,通道11" '添加控件
                AddDCS(LVDCS, FieldsList)
                TabControl2.TabIndex = 0
                ' Only the IXTETOR9015 shows PUI; the IXTETOR9018 shows P9018 and hides the update-time
                ' field.
                If EquipData.ModName = "IXTETOR9015" Then
                    PUI.Visible = True
                ElseIf EquipData.ModName = "IXTETOR9017" Then
                    PUI.Visible = False
                End If
                ' P9018 holds the IXTETOR9018-only settings, so it stays hidden for the
                ' twelve-channel models.
                P9018.Visible = False
                If EquipData.ModName = "IXTETOR9017" Then
                    LblUpdateTime.Visible = True
                    TxtUpdateTime.Visible = True
                ElseIf EquipData.ModName = "IXTETOR9015" Then
                    LblUpdateTime.Visible = True
                    TxtUpdateTime.Visible = True
                End If
            Case "IXTETOR9018"
                '设置数据协议
                CmbProtocol.Items.Add("ASCII码")
                CmbProtocol.Items.Add("十六进制")
                CmbProtocol.Items.Add("ModBus协议")
                CmbProtocol.SelectedIndex = 0
                InitListViewDCS(LVDCS)
                SqlCreateTable = ""
                SqlCreateTable = "通讯类型,通讯方式,地址,采集时间,协议类型,通道0,通道1,通道2,通道3,通道4,通道5" '建表语句
                '调用建表语句创建表
                CreateTestRealTable(SqlCreateTable)
                FieldsList = "通道0,通道1,通道2,通道3,通道4,通道5"
                AddDCS(LVDCS, FieldsList)
                TabControl2.TabIndex = 0
                '通道底数的通道: TxtTDDS0..5
                CmbTD.Items.Clear()
                ' Offers 通道0 to 通道5, one entry per channel of this model.
                For i As Integer = 0 To 5
                    CmbTD.Items.Add("通道" & i)
                Next
                CmbTD.SelectedIndex = 0
                '元器件类型、报警类型: 驱动按序号发送的代码0..9
                For i As Integer = 0 To 9
                    CmbWarnType.Items.Add(i.ToString)
                    For j As Integer = 0 To 5
                        Dim Cmb As ComboBox = GroupBox1.Controls("CmbYQJ" & j.ToString.Trim)
                        Cmb.Items.Add(i.ToString)
                    Next
                Next
                P9018.Visible = True
                LblUpdateTime.Visible = False
                TxtUpdateTime.Visible = False
        End Select
    End Function

#Region "初始化本地搜索的控件"
    ''' <summary>
    ''' IsModbus changes only the width of the model-name column (200 versus 250). Items are
    ''' cleared, but columns are not, so each call appends another set of columns.
    ''' </summary>
    Private Sub InitSearchListView(ByVal IsModbus As Boolean)
        LVAddr.Items.Clear()
        If IsModbus Then '如果是Modbus
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
        Else
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 250, HorizontalAlignment.Center)
        End If
    End Sub
#End Region


#Region "初始化创建表格"
    ''' <summary>
    ''' The zero-width first column hides the item text, so each row's visible values go in its
    ''' sub-items. Columns accumulate across calls, as in InitSearchListView.
    ''' </summary>
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub
#End Region

#Region "串口接收"
    ''' <summary>
    ''' Any exception while handing over a frame is discarded, and the frame is lost.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            ' The network servers hand every frame over as bytes; ASCII protocols parse text.
            If EquipData.ProtocolType = 0 Then
                ' ASCII decoding turns bytes above 127 into "?".
                DataReceiveEventASC(ID, System.Text.Encoding.ASCII.GetString(Data))
                Exit Sub
            End If
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ' Wakes AnylizeData, which drains every queued frame.
            ManualReset.Set() '通知分析线程 事件是终止状态 允许一个或者多个线程继续执行
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataReceiveEventASC(ByVal ID As Long, ByVal Data As String)
        '显示接收的数据
        Try
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set() '通知分析线程 事件是终止状态 允许一个或者多个线程继续执行
        Catch ex As Exception
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Byte overload, reached when ProtocolType is not 0. A model outside the three cases is logged
    ''' by AddArr but not parsed, and parser exceptions are discarded.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            ' Every reading is logged and parsed by its model's DataDeal.
            AddArr(data, False)
            Dim Num As Double = 1
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9015"
                    DataDeal9015(data)
                Case "IXTETOR9017"
                    DataDeal9017(data)
                Case "IXTETOR9018"
                    DataDeal9018(data)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' String overload for the ASCII protocol. An empty frame is dropped before logging, which the
    ''' byte overload does not do.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data As String)
        Try
            If data = "" Then
                Exit Sub
            End If
            AddArr(data, False)
            Dim Num As Double = 1
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9015"
                    DataDeal9015(data)
                Case "IXTETOR9017"
                    DataDeal9017(data)
                Case "IXTETOR9018"
                    DataDeal9018(data)
            End Select
        Catch ex As Exception
        End Try
    End Sub

End Class
