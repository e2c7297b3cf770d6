' Sets up and tears down the product-test form for the selected device model. Loading fills one
' default module entry, fills the protocol, baud and parity lists from the equipment data, reads
' the storage settings, starts a background thread and then starts listening on the serial port.
' Frames put in RealDataQueue are handed to AnylizeData by setting ManualReset, and the thread
' passes each one to DataDeal. Closing runs the stop handlers first, then sets mStopAnalyze and
' signals the event so the thread wakes and leaves its loop. ShowMsg writes received bytes as hex
' to the message window and to LocalData.BWa.
Partial Public Class FrmLCDGDTSDZIGBEE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by the worker thread each time it wakes. Once it is True, the thread exits instead of
    ''' draining the queue.
    ''' </summary>
    Private mStopAnalyze As Boolean

    Private Sub FrmLCDGDTSDZIGBEE_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The flag is set before the event so that the woken thread already sees it. The event is
        ' created in Load, hence the Nothing check.
        mStopAnalyze = True
        If ManualReset IsNot Nothing Then ManualReset.Set()
    End Sub
    Private Sub FrmLCDGDTSDZIGBEE_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Gathering and the port are stopped while the form still exists. The closing event args
        ' are passed through as the sender and args.
        Call BtnStopGather_Click(sender, e)
        Call ButnStop_Click(sender, e)
    End Sub
    Private Sub FrmLCDGDTSDZIGBEE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoopModNum = 0
        ' Resets the module tables to a single entry: address 1, U0 250, I0 5, and both ratios 1.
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
        LblModName.Text = LocalData.EquipData.ModRealName.Trim() & "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim() & "产品测试"
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim() & "\MSN.ssk"
        ' Lets the worker thread and its callbacks touch controls directly without raising the
        ' cross-thread exception.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False

        Dim StrSql As String
        Dim DT As DataTable
        Dim i As Integer

        TabControl1.TabIndex = 0                            '遥测遥信、日负荷曲线
        TabControl2.TabIndex = 0            '班长管理、年累计、月最大等
        遥信遥控.TabIndex = 0
        ' Split always returns at least one element, so the list is always rebuilt. An empty
        ' protocol string gives one blank entry.
        Dim StrOut() As String = LocalData.EquipData.ModProtrolstr.Trim().Split(",")
        If StrOut.Length > 0 Then
            CmbCommModel.Items.Clear()

            For Each S As String In StrOut
                CmbCommModel.Items.Add(S)
            Next
            ' ModProtrolIndex must be below the item count, or setting SelectedIndex throws.
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If

        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0

        '查询采样设置参数
        StrSql = "select * from 存储设置 "
        DT = DataQuery(StrSql)                  '查询存储设置表数据
        ' Only the first row is used. A null type selects minutes, "小时" selects hours and "分钟"
        ' selects minutes. Any other value leaves both buttons as they are. A null interval shows
        ' 5.
        If DT.Rows.Count > 0 Then
            If IsDBNull(DT.Rows(0).Item("存储类型")) = True Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            ElseIf DT.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                RbtnHour.Checked = True
                RbtnMinute.Checked = False
            ElseIf DT.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            End If

            If IsDBNull(DT.Rows(0).Item("存储间隔")) = True Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = DT.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If

        ' For this model the baud and parity lists are left untouched.
        If LocalData.EquipData.ModName = "LCDGDTSD208" Then

        Else
            If LocalData.EquipData.ModBtlstr.Trim <> "" Then
                CmbSetBTL.Items.Clear()
                Dim SBtl() As String
                SBtl = LocalData.EquipData.ModBtlstr.Trim().Split(",")
                If SBtl.Length > 0 Then
                    For i = 0 To SBtl.Length - 1
                        CmbSetBTL.Items.Add(SBtl(i))
                    Next
                    CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
                End If
            End If
            ' Parity options are separated by semicolons, unlike the comma-separated protocol and
            ' baud lists.
            Dim sVerfy() As String = LocalData.EquipData.ModVerfyStr.Split(";")
            CmbSetVerfy.Items.Clear()
            If sVerfy.Length > 0 Then
                For j As Integer = 0 To sVerfy.Length - 1
                    CmbSetVerfy.Items.Add(sVerfy(j))
                Next
                CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
            End If
        End If


        For i = 0 To 1
            ' POutOff0/1 and POutOn0/1 must exist inside GKGOut. Controls returns Nothing for a
            ' missing name, and AddHandler would then throw.
            Dim POff As PictureBox = GKGOut.Controls("POutOff" & i.ToString.Trim())
            AddHandler POff.Click, AddressOf POutOff_Click
            Dim POn As PictureBox = GKGOut.Controls("POutOn" & i.ToString.Trim())
            AddHandler POn.Click, AddressOf POutOn_Click
        Next

        '初始化遥信
        Call InitControl()
        ' The queue and the event must exist before the thread starts, because AnylizeData waits
        ' on ManualReset at once.
        RealDataQueue = New Queue
        ManualReset = New Threading.ManualResetEvent(False)
        '创建线程处理队列数據
        ComPortThread = New Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True                   '后台运行
        ComPortThread.Start()

        '初始化串口
        '获得有效的串口波特率
        Dim i2 As Integer
        ' Each pass assigns port 0, so the result is the first port name. With no ports, PortName
        ' keeps its previous value.
        For i2 = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next

        ' 9600 baud and "n,8,1" are set before ButnStartServe_Click opens the listener.
        LocalData.P_BTL = 9600
        '初始化串口
        LocalData.ComSettings = "n,8,1"               '校验方式
        ButnStartServe_Click(sender, e)                     '开始侦听
        '--异步打开端口并回显
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)                                ' 在工作线程中获取串口数据后，调用本回调函数输出到窗体
        mChangeText = New ChangeText(AddressOf changeName)

    End Sub
    ''' <summary>
    ''' 接收数据显示
    ''' </summary>
    ''' <param name="Adddata">要显示的字节数组</param> 
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        ' Cleared first, so an empty array or an exception leaves BWa empty or only partly built.
        LocalData.BWa = ""
        Try
            Dim K As Long
            Dim i As Long
            Dim StrData As String
            StrData = ""
            K = UBound(Adddata)

            ' UBound of an empty array is -1.
            If K < 0 Then
                Exit Sub
            End If
            For i = 0 To UBound(Adddata)
                ' Each byte becomes two hex digits and a space. For example, 10 gives Hex "A",
                ' padded to "0A ", and bytes 1 and 255 give "01 FF ".
                StrData = StrData + Microsoft.VisualBasic.Right("0" & Hex(Adddata(i)), 2) & " "
            Next
            With FrmMsg.RichTextBox1
                .Text = .Text & "RX:" & StrData & "      " & Now.ToString("HH:mm:ss").Trim & vbNewLine
            End With
            LocalData.BWa = LocalData.BWa & "RX:" & StrData & "  "
        Catch ex As Exception
        End Try
    End Sub
    '新建线程，循环处理实时数据队列
    Private Sub AnylizeData()
        Dim Adddata() As Byte                                   '添加到实时队列的数据
        Dim ReadData() As Byte
        Do
            ' Blocks until the producer sets the event; each wake-up drains every queued frame,
            ' not just one. The event is cleared before the queue is read, so a frame queued
            ' while the batch is handled sets it again. The loop ends when the form closes.
            ManualReset.WaitOne()
            ManualReset.Reset()
            If mStopAnalyze Then Exit Do
            ' Frames are copied out under the lock, so DataDeal runs without holding
            ' RealDataQueue.SyncRoot.
            Dim TmpData As New ArrayList
            SyncLock RealDataQueue.SyncRoot
                '首先获取所有的数据
                If RealDataQueue.Count > 0 Then
                    While RealDataQueue.Count > 0
                        Adddata = RealDataQueue.Dequeue
                        TmpData.Add(Adddata)
                    End While
                End If
            End SyncLock
            '开始处理所有数据
            If TmpData Is Nothing = False Then
                For Each ReadData In TmpData
                    ' Frames are processed in the order they were dequeued, with an empty first
                    ' argument.
                    DataDeal("", ReadData)                          '数据处理
                Next
            End If
        Loop
    End Sub

End Class
