' Runs the product-test form for the selected equipment model. Load fills the protocol, baud-rate
' and parity lists from equipment settings, reads storage settings from the database, builds list
' views and a real-time table, and starts a background thread. Byte frames move through
' RealDataQueue: DataReceiveEvent enqueues under the queue's SyncRoot and signals ManualReset, and
' AnylizeData waits on that signal, drains the queue and hands each frame to DataDeal, which picks
' a handler by model name. The queue and event are created in Load before the thread starts,
' because the thread waits on the event at once. Closing the form runs the gather-stop and
' service-stop handlers.
Option Strict Off
Imports System.IO.Ports
Imports System.Threading
Imports System.IO

Partial Public Class FrmJMPD
    Inherits System.Windows.Forms.Form

    Public Event ReceiveD As ReceiveDEventHandler

    Private Sub FrmJMPD_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmJMPD_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The gather-stop handler runs before the service-stop handler, reusing the button
        ' handlers with the closing event's arguments.
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    Private Sub FrmJMPD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the background thread's processing touch form controls without a cross-thread
        ' exception.
        Control.CheckForIllegalCrossThreadCalls = False

        Dim path As String
        Dim dt As DataTable
        Dim strArr() As String
        '串口设置
        LoopModNum = 0
        ' Sizes each module array to a single element at index 0, so one loop is set up with
        ' address 1, 250 and 5 in the U0 and I0 arrays, and 1 in both bb arrays.
        ReDim LocalData.ModAddr(0), LocalData.ModU0(0), LocalData.ModI0(0), LocalData.Modubb(0), LocalData.ModIbb(0)
        ModAddr(0) = 1
        ModU0(0) = 250
        ModI0(0) = 5
        Modubb(0) = 1
        ModIbb(0) = 1
        LblModName.Text = EquipData.ModRealName.Trim + "产品检测--设备搜索"
        Me.Text = EquipData.ModRealName.Trim + "   产品测试"
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        '-----------------------------------------添加通讯方式
        strArr = EquipData.ModProtrolstr.Trim.Split(",")
        ' Split returns at least one element, so an empty protocol string still adds one empty
        ' item.
        If strArr.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each item As String In strArr
                CmbCommModel.Items.Add(item)
            Next
            ' SelectedIndex must lie within the item count, or the combo box throws
            ' ArgumentOutOfRangeException.
            CmbCommModel.SelectedIndex = EquipData.ModProtrolIndex
        End If
        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        path = "select * from 存储设置 "
        dt = DataQuery(path)
        ' Only the first row of 存储设置 is read. A null storage type selects minutes. A value other
        ' than 小时 or 分钟 leaves both radio buttons as they were. A null interval shows 5.
        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0).Item("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf dt.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If
            If IsDBNull(dt.Rows(0).Item("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = dt.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If
        '------------------------------------------设置波特率
        If EquipData.ModBtlstr.Trim <> "" Then
            CmbSetBTL0.Items.Clear()
            CmbSetBTL1.Items.Clear()
            strArr = EquipData.ModBtlstr.Trim.Split(",")
            If strArr.Length > 0 Then
                For j As Integer = 0 To strArr.Length - 1
                    CmbSetBTL0.Items.Add(strArr(j))
                    CmbSetBTL1.Items.Add(strArr(j))
                Next
                CmbSetBTL0.SelectedIndex = EquipData.ModbtlIndex
                CmbSetBTL1.SelectedIndex = EquipData.ModbtlIndex
            End If
        End If
        '-------------------------------------------设置校验
        strArr = EquipData.ModVerfyStr.Split(";")
        CmbSetVerfy0.Items.Clear()
        CmbSetVerfy1.Items.Clear()
        If strArr.Length > 0 Then
            For j As Integer = 0 To strArr.Length - 1
                CmbSetVerfy0.Items.Add(strArr(j))
                CmbSetVerfy1.Items.Add(strArr(j))
            Next
            CmbSetVerfy0.SelectedIndex = EquipData.ModVerfyIndex
            CmbSetVerfy1.SelectedIndex = EquipData.ModVerfyIndex
        End If
        InitControl()
        ' ManualReset starts unsignalled, so the new thread blocks until the first frame is
        ' queued.
        RealDataQueue = New Queue
        '初始化用于线程同步的事件
        ManualReset = New System.Threading.ManualResetEvent(False)

        '初始化线程
        ComPortThread = New System.Threading.Thread(New ThreadStart(AddressOf AnylizeData))
        '设定该线程为后台线程。当程序退出时，该线程将被强行终止。
        ComPortThread.IsBackground = True
        '启动该线程
        ComPortThread.Start()
        ' Each pass assigns the first port name. PortName ends up as the first listed port, or
        ' keeps its old value when none exist.
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        P_BTL = 9600
        ComSettings = "n,8,1"
        ' The service starts with the 9600 baud and n,8,1 settings just assigned.
        Call ButnStartServe_Click(sender, e)
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf cr)
    End Sub

    ''' <summary>
    ''' Formats each byte as two hex digits and a space, so bytes 1 and 171 give "01 AB ". It
    ''' appends the line with RX and the time to the message window and keeps it in BWa. An empty
    ''' array has UBound -1 and exits early. Any exception is swallowed.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        BWa = ""
        Dim i As Long
        Dim str As String = ""
        Try
            Dim l As Long = UBound(Adddata)
            If l < 0 Then Exit Sub
            For i = 0 To UBound(Adddata)
                str = str + Microsoft.VisualBasic.Right("0" + Hex(Adddata(i)), 2) + " "
            Next
            Dim txt As System.Windows.Forms.RichTextBox = FrmMsg.RichTextBox1
            txt.Text = txt.Text + "RX:" + str + "      " + Now.ToString("HH:mm:ss").Trim + vbCrLf
            BWa = BWa + "RX:" + str + "  "
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resetting right after the wait makes the next wait block until a new Set. Frames queued
    ''' between the Reset and the lock are still drained in this pass. Frames are copied into a list
    ''' so DataDeal runs outside the lock and enqueuing is never held up by processing.
    ''' </summary>
    Private Sub AnylizeData()

        Dim v As Byte()
        Dim ListData As ArrayList
        While True
            ManualReset.WaitOne() '阻止当前线程，直到当前 WaitHandle 收到信号为止。
            ManualReset.Reset()

            ListData = New ArrayList
            SyncLock RealDataQueue.SyncRoot
                If RealDataQueue.Count > 0 Then
                    While RealDataQueue.Count > 0
                        v = CType(RealDataQueue.Dequeue, Byte())
                        ListData.Add(v)
                    End While
                End If
            End SyncLock
            If Not ListData Is Nothing Then
                For Each bytData As Byte() In ListData
                    Call DataDeal("", bytData)
                Next
            End If

        End While
    End Sub

    ''' <summary>
    ''' Both models build the same views. They differ only in the channel count (42 or 48) and in
    ''' the extra third tab for LCPU48. Any other model name leaves the views and table unbuilt.
    ''' </summary>
    Private Function InitControl()
        Dim path, storepara, headstr, listbarstr As String
        Select Case LocalData.EquipData.ModName.Trim
            Case "JMPDKGL"
                InitSearchListView()
                InitListViewDCS(LVDCS)
                TabControl2.TabPages.Clear()
                TabControl2.TabPages.Add(TabPage3)
                TabControl2.TabPages.Add(TabPage4)
                headstr = ""
                headstr = "通讯类型,通讯方式,地址,采集时间,"
                For i As Integer = 1 To 42
                    headstr = headstr & "第" & i & "路开关量,"
                Next
                ' Dropping the last character removes the trailing comma. For example,
                ' "…,第42路开关量," becomes "…,第42路开关量".
                headstr = Mid(headstr, 1, headstr.Length - 1)
                CreateTestRealTable(headstr)
                listbarstr = ""
                For i As Integer = 1 To 42
                    listbarstr = listbarstr & "第" & i & "路开关量,"
                Next
                listbarstr = Mid(listbarstr, 1, listbarstr.Length - 1)
                AddDCS(LVDCS, listbarstr)

                '-----------------遥测遥信 开始
            Case "LCPU48"
                InitSearchListView()
                InitListViewDCS(LVDCS)
                TabControl2.TabPages.Clear()
                TabControl2.TabPages.Add(TabPage3)
                TabControl2.TabPages.Add(TabPage4)
                TabControl2.TabPages.Add(TabPage5)
                headstr = ""
                headstr = "通讯类型,通讯方式,地址,采集时间,"
                For i As Integer = 1 To 48
                    headstr = headstr & "第" & i & "路开关量,"
                Next
                headstr = Mid(headstr, 1, headstr.Length - 1)
                CreateTestRealTable(headstr)
                listbarstr = ""
                For i As Integer = 1 To 48
                    listbarstr = listbarstr & "第" & i & "路开关量,"
                Next
                listbarstr = Mid(listbarstr, 1, listbarstr.Length - 1)
                AddDCS(LVDCS, listbarstr)
                '-----------------遥测遥信 结束
        End Select

    End Function

    Private Sub InitSearchListView()
        LVAddr.Items.Clear()
        ' The zero-width first column keeps the visible data out of the ListView's first column.
        ' Columns.Add appends, so a second call would duplicate the columns.
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
        LVAddr.Columns.Add("版本号", 150, HorizontalAlignment.Center)
    End Sub

    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub

    ''' <summary>
    ''' The lock keeps Enqueue from racing the drain loop in AnylizeData. Set wakes that thread, and
    ''' failures are swallowed.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data As Byte())
        Try
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set() '将事件状态设置为终止状态，允许一个或多个等待线程继续
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each frame is passed to AddArr first, then to the handler for the current model name. The ID
    ''' argument is not used. Exceptions are swallowed so one bad frame does not end the analysis
    ''' loop.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Dim LoopData As Double

        Try
            AddArr(data, False)

            LoopData = 1
            Select Case LocalData.EquipData.ModName.Trim
                Case "JMPDKGL"
                    Call DataDealJMPDKGL(data)
                Case "LCPU48"
                    Call DataDealLCPU48(data)
            End Select
        Catch ex As Exception
        End Try

    End Sub
End Class
