' Runs the product test form for one meter model: on load it fills the selection lists from the
' equipment record and a stored-settings row, builds the list views, starts the service and
' launches a background decoder thread. Received frames enter through DataReceiveEvent, which
' queues them under the queue's lock and signals ManualReset. AnylizeData waits for that signal,
' empties the queue into a local batch and passes each frame to DataDeal. DataDeal marshals the
' hex log and the model-specific decoding onto the UI thread with Invoke. RealDataQueue and
' ManualReset must exist before a frame is queued or the decoder waits.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class FrmHBDMSD60
    Inherits System.Windows.Forms.Form

    Private Sub FrmHBDMSD60_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Runs both stop handlers so gathering and the service end before the form goes away.
    ''' </summary>
    Private Sub FrmHBDMSD60_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'stopALL
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    Private Sub FrmHBDMSD60_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sqlstr As String
        Dim dt As DataTable
        Dim Str() As String
        ' Loads a single default module entry at index 0: address 1, U0 250, I0 5, both ratios 1.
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
        Me.Text = LocalData.EquipData.ModRealName.Trim & "产品测试  V1.0"
        ' Places this form 80 pixels lower than FrmDetails.
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
        ' Lets the decoder thread read CmbCommModel directly; its writes to controls go through Invoke.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0
        ' Split always returns at least one element, so an empty protocol string still yields one
        ' blank item, and the saved index must fall inside the list or the assignment throws.
        Str = LocalData.EquipData.ModProtrolstr.Trim.Split(","c)
        '通讯协议
        If Str.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each Item As String In Str
                CmbCommModel.Items.Add(Item)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If

        CmbDtAddr.Items.Add("1")
        CmbDtAddr.SelectedIndex = 0

        sqlstr = "select * from 存储设置 "
        dt = DataQuery(sqlstr)
        ' Only the first row of the settings table is read. A null type selects minutes, "小时"
        ' selects hours, "分钟" selects minutes, and any other text leaves both buttons as they
        ' were. A null interval shows 5.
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

        If Not LocalData.EquipData.ModBtlstr.Trim = "" Then
            CmbSetBTL.Items.Clear()
            Str = LocalData.EquipData.ModBtlstr.Trim.Split(","c)
            If Str.Length > 0 Then
                For i As Integer = 0 To Str.Length - 1
                    CmbSetBTL.Items.Add(Str(i))
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
        End If
        If Not LocalData.EquipData.ModBtlstr.Trim = "" Then
            CmbSetBTL.Items.Clear()
            Str = LocalData.EquipData.ModBtlstr.Trim.Split(","c)
            If Str.Length > 0 Then
                For i As Integer = 0 To Str.Length - 1
                    CmbSetBTL.Items.Add(Str(i))
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
        End If
        ' Verification options are separated by semicolons, unlike the comma-separated protocol
        ' and baud lists.
        Str = LocalData.EquipData.ModVerfyStr.Split(";"c)
        CmbSetVerfy.Items.Clear()
        If Str.Length > 0 Then
            For i As Integer = 0 To Str.Length - 1
                CmbSetVerfy.Items.Add(Str(i))
            Next
            CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
        End If
        InitControl()
        ' Each pass assigns the first listed port name, so the result is the first port, and
        ' PortName keeps its earlier value when no ports exist.
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        ' Starts the service at 9600 baud with no parity, 8 data bits and 1 stop bit.
        ButnStartServe_Click(sender, e)

        ' These delegates are what DataDeal hands to Invoke when it marshals work onto the UI
        ' thread.
        mShowMsgStr = AddressOf ShowMsg
        mChangeText = AddressOf co

        RealDataQueue = New Queue
        ManualReset = New Threading.ManualResetEvent(False)
        ' A background thread, so it does not keep the process alive after the form's thread
        ' exits.
        ComPortThread = New Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()
    End Sub

    ''' <summary>
    ''' Sets up the controls only for the HBDMSD60 model, with six channels.
    ''' </summary>
    Private Function InitControl()
        Dim ModName As String
        ModName = LocalData.EquipData.ModName.Trim
        If ModName = "HBDMSD60" Then
            CmbReadDatals.Items.Clear()
            CmbClearElecLS.Items.Clear()

            For i As Integer = 1 To 6
                CmbReadDatals.Items.Add(CStr(i))
                CmbClearElecLS.Items.Add(CStr(i))
            Next
            CmbReadDatals.SelectedIndex = 0
            CmbClearElecLS.SelectedIndex = 0

            InitSearchListView(6)
            InitListViewDCS(LVDCS)
            InitListViewDCS(LvDN)
            InitListViewDCS(LVElec)
            Dim sqlstr, str As String
            sqlstr = ""
            ' The real-data table gets 5 descriptive columns plus 29 measurements and 16 energy
            ' values, 50 columns in all.
            sqlstr = "通讯类型,通讯方式,地址,采集时间,路数,A相电压,B相电压,C相电压,平均相电压,AB线电压,BC线电压,CA线电压,平均线电压,A相电流,B相电流,C相电流,平均电流,零线电流,"
            sqlstr = sqlstr & "A相有功功率,B相有功功率,C相有功功率,总有功功率,A相无功功率,B相无功功率,C相无功功率,总无功功率,A相视在功率,B相视在功率,C相视在功率,总视在功率,"
            sqlstr = sqlstr & "A相功率因数,B相功率因数,C相功率因数,总功率因数,"
            sqlstr = sqlstr & "A相正向有功电能,B相正向有功电能,C相正向有功电能,正向总有功电能,"
            sqlstr = sqlstr & "A相正向无功电能,B相正向无功电能,C相正向无功电能,正向总无功电能,"
            sqlstr = sqlstr & "A相反向有功电能,B相反向有功电能,C相反向有功电能,反向总有功电能,"
            sqlstr = sqlstr & "A相反向无功电能,B相反向无功电能,C相反向无功电能,反向总无功电能"
            LocalData.CreateTestRealTable(sqlstr)
            ' The 29 instantaneous quantities fill LVDCS. The 16 energy totals go to both LvDN and
            ' LVElec.
            str = "A相电压,B相电压,C相电压,平均相电压,AB线电压,BC线电压,CA线电压,平均线电压,A相电流,B相电流,C相电流,平均电流,零线电流,"
            str = str & "A相有功功率,B相有功功率,C相有功功率,总有功功率,A相无功功率,B相无功功率,C相无功功率,总无功功率,A相视在功率,B相视在功率,C相视在功率,总视在功率,"
            str = str & "A相功率因数,B相功率因数,C相功率因数,总功率因数"
            AddDCS(LVDCS, str)
            str = "A相正向有功电能,B相正向有功电能,C相正向有功电能,正向总有功电能,A相正向无功电能,B相正向无功电能,C相正向无功电能,正向总无功电能,"
            str = str & "A相反向有功电能,B相反向有功电能,C相反向有功电能,反向总有功电能,A相反向无功电能,B相反向无功电能,C相反向无功电能,反向总无功电能"
            AddDCS(LvDN, str)
            AddDCS(LVElec, str)
        End If
    End Function
    ''' <summary>
    ''' Appends each received frame as two-digit hex to the message window and keeps the same text
    ''' in LocalData.BWa, which is cleared first so it holds only the newest frame.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        Dim I As Long
        Dim LData As Long
        Dim bTxt As String
        bTxt = ""
        LocalData.BWa = ""
        Try
            ' UBound of an empty array is -1, so nothing is logged.
            LData = UBound(Adddata)
            If LData < 0 Then
                Exit Sub
            End If
            For I = 0 To UBound(Adddata)
                ' Padding and keeping the right two characters gives fixed width: 10 becomes "0A",
                ' 255 becomes "FF".
                bTxt = bTxt & Microsoft.VisualBasic.Right("0" & Hex(Adddata(I)), 2) & " "
            Next I
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & bTxt & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & bTxt & "  "
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AnylizeData()
        While True
            ManualReset.WaitOne()
            ' Reset before the queue is drained, so a frame queued while the batch is decoded
            ' sets the event again and is taken on the next pass.
            ManualReset.Reset()
            Dim buffer As Byte()
            Dim datList As New ArrayList
            ' Frames are copied out under the lock and decoded after it is released, so
            ' DataReceiveEvent can keep queuing while a batch is processed.
            SyncLock RealDataQueue.SyncRoot
                If RealDataQueue.Count > 0 Then
                    While RealDataQueue.Count > 0
                        buffer = CType(RealDataQueue.Dequeue(), Byte())
                        datList.Add(buffer)
                    End While
                End If
            End SyncLock
            If Not datList Is Nothing Then
                Dim Data() As Byte
                For Each Data In datList
                    DataDeal("", Data)
                Next
            End If
        End While
    End Sub
    ''' <summary>
    ''' Builds the search list as one hidden column, the address, the voltage range, Ls current
    ''' ranges, the voltage ratio and Ls current ratios, giving 16 columns when Ls is 6.
    ''' </summary>
    Private Sub InitSearchListView(ByVal Ls As Integer)
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        For i As Integer = 1 To Ls
            LVAddr.Columns.Add(CStr(i) & "路电流量程(A)", 100, HorizontalAlignment.Center)
        Next
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        For i As Integer = 1 To Ls
            LVAddr.Columns.Add(CStr(i) & "路电流变比", 100, HorizontalAlignment.Center)
        Next
    End Sub
    ''' <summary>
    ''' The zero-width first column keeps the visible data out of the item text, which sits in the
    ''' first column.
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
    ''' Producer side of the queue: it takes the same SyncRoot the decoder locks, then sets the
    ''' event after releasing it to wake AnylizeData.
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
    ''' Runs on the decoder thread and swallows any exception, so a bad frame or a failed Invoke
    ''' does not end the loop.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)

        Dim fCoff As Double
        fCoff = 1
        Try
            ' The hex log is shown only when the selected protocol text is not "串口".
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    ' Me.Invoke blocks until the UI thread finishes decoding, so frames are
                    ' handled one at a time in arrival order.
                    Me.Invoke(New Action(Of Byte())(AddressOf DataDealHBDMSD60), data)
            End Select
        Catch ex As Exception
        End Try
    End Sub


End Class
