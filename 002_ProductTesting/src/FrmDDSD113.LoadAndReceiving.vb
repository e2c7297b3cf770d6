' Sets up a device-testing form and handles its traffic. Load builds one-entry module scale
' arrays, fills the protocol, baud-rate and check lists and the storage options from equipment
' data and the 存储设置 table, prepares the list views, starts the serial service and launches a
' background reader thread. Received frames go from DataReceiveEvent into RealDataQueue under its
' lock and set ManualReset. AnylizeData wakes on that signal, drains the queue and hands each
' frame to DataDeal on the form's thread. ReadTime and SetDN build command frames through a model
' driver and send them on the selected channel.
Option Explicit On

Partial Public Class FrmDDSD113
    Inherits System.Windows.Forms.Form

    Public Event ReceiveD As ReceiveDEventHandler '把接收到的数据传给窗体

    Private Sub FrmDDSD113_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub


    Private Sub FrmDDSD113_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing reuses the stop buttons' click handlers, gathering first and then the service,
        ' passing the closing event's arguments.
        Call BtnStopGather_Click(sender, e)
        Call ButnStop_Click(sender, e)
    End Sub

    Private Sub FrmDDSD113_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Each scale array holds exactly one element. SetDN indexes them with the address list's
        ' selected index, and that list only ever holds address 1, so index 0 (250, 5, ratios 1)
        ' is the one entry used.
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


        Me.LblModName.Text = LocalData.EquipData.ModRealName.Trim + "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim + "产品测试"
        Me.Top = FrmDetails.Top + 80
        '换肤
        Me.SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"

        ' AnylizeData hands DataDeal to the form's thread with Invoke, so its writes to the controls
        ' don't rest on this; it stays off as in the program's other forms.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        Me.TabControl1.TabIndex = 0
        Me.TabControl2.TabIndex = 0
        Me.TabControl3.TabIndex = 0

        ' Split always returns at least one element, so the list is always rebuilt.
        ' ModProtrolIndex must be below the item count, otherwise setting SelectedIndex throws
        ' ArgumentOutOfRangeException.
        Dim TempStr As String = LocalData.EquipData.ModProtrolstr.Trim
        Dim Strs() As String = TempStr.Split(",")
        Dim Str As String
        If Strs.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each Str In Strs
                CmbCommModel.Items.Add(Str)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If

        '-----------地址------
        Me.CmbDtAddr.Items.Add(1)
        Me.CmbDtAddr.SelectedIndex = 0

        ' Only the first row is read. A null type selects minutes, "小时" selects hours, "分钟"
        ' selects minutes, and any other text leaves both buttons as they were. A null interval
        ' falls back to 5, and an empty table leaves every control unchanged.
        Dim sqlstr As String = "select * from 存储设置 "
        Dim DT As DataTable = Logic.DataQuery(sqlstr)
        If DT.Rows.Count > 0 Then
            If IsDBNull(DT.Rows(0).Item("存储类型")) Then
                Me.RbtnHour.Checked = False
                Me.RbtnMinute.Checked = True
            Else
                If (DT.Rows(0).Item("存储类型").ToString.Trim = "小时") Then
                    Me.RbtnHour.Checked = True
                    Me.RbtnMinute.Checked = False
                ElseIf (DT.Rows(0).Item("存储类型").ToString.Trim = "分钟") Then
                    Me.RbtnHour.Checked = False
                    Me.RbtnMinute.Checked = True
                End If
            End If
            If IsDBNull(DT.Rows(0).Item("存储间隔")) Then
                Me.TxtSaveSpan.Text = "5"
            Else
                Me.TxtSaveSpan.Text = DT.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If
        ' The baud list is replaced only when the string is not blank. Otherwise the designer's
        ' items remain.
        If LocalData.EquipData.ModBtlstr.Trim <> "" Then
            Me.CmbSetBTL.Items.Clear()
            Strs = LocalData.EquipData.ModBtlstr.Trim.Split(",")
            If Strs.Length > 0 Then
                For I As Integer = 0 To Strs.Length - 1
                    Me.CmbSetBTL.Items.Add(Strs(I))
                Next
                Me.CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
        End If

        ' This list is split on semicolons rather than commas and is not trimmed. An empty string
        ' yields a single empty item, so index 0 is still valid.
        Strs = LocalData.EquipData.ModVerfyStr.Split(";")
        Me.CmbSetVerfy.Items.Clear()
        If Strs.Length > 0 Then
            For K As Integer = 0 To Strs.Length - 1
                Me.CmbSetVerfy.Items.Add(Strs(K))
            Next
            Me.CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
        End If

        '添加时间
        For I As Integer = 0 To 6
            ' Buttons BtnReadTime0 to BtnReadTime6 inside Gtime all share ReadTime. The handler
            ' takes the field number from the last character of the button's name.
            Dim Btn As Button = Me.Gtime.Controls("BtnReadTime" & I.ToString.Trim)
            AddHandler Btn.Click, AddressOf ReadTime
        Next
        Call InitControl()

        '初始化串口
        For I As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            ' Each pass assigns the first listed port, so PortName ends up as port 0, or stays
            ' unchanged when no ports exist.
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        ' The service starts here, before RealDataQueue and ManualReset are created further down,
        ' and DataReceiveEvent uses both.
        Call ButnStartServe_Click(sender, e)

        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf ChangeControlValue)

        RealDataQueue = New Queue
        ' The event starts unsignalled, so the reader thread blocks until the first frame arrives.
        ManualReset = New Threading.ManualResetEvent(False)
        ComPortThread = New Threading.Thread(AddressOf AnylizeData)
        ' As a background thread, it does not keep the process alive after the form's application
        ' exits.
        ComPortThread.IsBackground = True
        ComPortThread.Start()
    End Sub

    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata As Byte())
        LocalData.BWa = ""
        Try
            ' A zero-length array gives UBound -1 and exits early. A Nothing array throws, and the
            ' empty Catch swallows it.
            Dim I As Long = UBound(Adddata)
            If I < 0 Then Exit Sub


            Dim Tempstr As String = ""
            For Loopi As Long = 0 To UBound(Adddata)
                ' Each byte becomes two uppercase hex digits followed by a space, padded with a
                ' leading zero, so 10 becomes "0A ".
                Tempstr = Tempstr & Strings.Right("0" & Hex(Adddata(Loopi)), 2) & " "
            Next

            With FrmMsg.RichTextBox1
                .Text = .Text & "RX:" & Tempstr & "      " & Now().ToString("HH:mm:ss").Trim & vbCrLf
            End With
            LocalData.BWa = LocalData.BWa + "RX:" + Tempstr + "  "
        Catch ex As Exception

        End Try
    End Sub

    '分析数据
    Private Sub AnylizeData()
        Do
            ' Blocks here until DataReceiveEvent calls Set, so the loop does no work while idle.
            ManualReset.WaitOne()
            Dim Local4GData() As Byte
            Dim TempList As ArrayList
            TempList = New ArrayList
            ' The queue is emptied into a local list under the lock, so the receiving side only
            ' waits for the copy and not for decoding.
            SyncLock (RealDataQueue.SyncRoot)
                If RealDataQueue.Count > 0 Then
                    Do While (RealDataQueue.Count > 0)
                        Local4GData = RealDataQueue.Dequeue()
                        TempList.Add(Local4GData)
                    Loop
                End If
            End SyncLock

            If TempList IsNot Nothing Then
                For Each ByteData As Byte() In TempList
                    ' The ID is passed as empty, so decoding depends only on the bytes.
                    ' DataDeal writes the form's controls, so it runs on the form's thread (under Mono, writes
                    ' from this thread break the text boxes' painting and end the program).
                    Me.Invoke(New Action(Sub() DataDeal("", ByteData)))
                Next
            End If
            ' Clearing the signal makes the next WaitOne block again until a new frame is
            ' signalled.
            ManualReset.Reset()
        Loop
    End Sub

    ''' <summary>
    ''' Gives both list views the same columns and puts three energy rows into LvDN. Only model
    ''' DDSD11380 also creates the real-data table with its field list, sets up the address list and
    ''' adds five measurement rows to LVDCS.
    ''' </summary>
    Private Function InitControl() As Object

        Call InitListViewDCS(LVDCS)
        Call InitListViewDCS(LvDN)
        Dim DcsStr As String
        DcsStr = "组合有功电能,正向有功电能,反向有功电能"
        Call AddDCS(LvDN, DcsStr)
        Select Case LocalData.EquipData.ModName.Trim
            Case "DDSD11380"
                Dim FieldStr As String = ""

                FieldStr = ""
                FieldStr = "通讯类型,通讯方式,地址,采集时间,相电压,相电流,有功功率,功率因数,频率,"
                FieldStr = FieldStr + "组合有功电能,正向有功电能,反向有功电能"

                Call LocalData.CreateTestRealTable(FieldStr)

                Call InitSearchListView(False)
                DcsStr = "相电压,相电流,有功功率,功率因数,频率"
                Call AddDCS(LVDCS, DcsStr)

        End Select

    End Function


    Private Function SetDN(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Dim Btn As Button = Sender
        Dim LoopI As Integer
        Dim IStr As String = Btn.Name.Trim
        ' Only the name's last character is used, so button indices run 0 to 9. A non-digit fails
        ' this conversion outside the Try.
        LoopI = Strings.Right(IStr.Trim, 1)
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "EDAZL2B"
                    ' Only model EDAZL2B is handled. For any other model nothing is sent.
                    LoopModNum = CmbDtAddr.SelectedIndex
                    Dim I As New EDAZL2BDriver

                    Dim mValue As New EDAZL2BDriver.ModuleValue

                    Dim bili As Double
                    bili = 1.0
                    Dim Txt As TextBox = CType(Panel1.Controls("TxtDN" & LoopI.ToString.Trim), TextBox)

                    ' Converts the typed energy into a raw count using the module's scales. For
                    ' example, 100 with U0 250, I0 5 and both ratios 1 gives 100×10800000/1250 =
                    ' 864000.
                    mValue.ElecData = bili * (Val(Txt.Text) * 10800000) / (LocalData.ModU0(LoopModNum) * LocalData.Modubb(LoopModNum) * LocalData.ModI0(LoopModNum) * LocalData.ModIbb(LoopModNum))
                    ' 4294967295 is the largest unsigned 32-bit value, so larger counts are
                    ' rejected before a frame is built.
                    If mValue.ElecData > 4294967295.0# Then
                        MsgBox("电能值超出范围,请重新输入!", MsgBoxStyle.Information, "电量设定")
                        Exit Function
                    End If


                    Dim Data() As Byte = I.SetElec(Val(CmbDtAddr.Text), mValue, LoopI)
                    SendCmd(Data, "正在设置电量")
            End Select
        Catch ex As Exception
            ' A closed port in serial mode gets a prompt instead of an error log entry. All other
            ' failures are written through RecordError.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置" & IStr.Trim & " 报错:" & ex.Message & "时间:" & Now().ToString)
            Exit Function
        End Try

    End Function

    Private Function ReadTime(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Data() As Byte = Nothing
        Dim Btn As Button = sender
        Dim LoopI As Integer
        Dim IStr As String = Btn.Name.Trim
        LoopI = Strings.Right(IStr.Trim, 1)
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim I As New DDSD11380
                    Dim mValue As New DDSD11380.ModuleValue

                    ' Maps field 0 to 6 to seconds, minutes, hours, week, day, month and year.
                    ' Choose returns Nothing for a field outside that range.
                    LocalData.CommandName = Choose(LoopI + 1, "读秒", "读分", "读时", "读周", "读日", "读月", "读年")
                    Data = I.ReadTimeSingle(Val(CmbDtAddr.Text), LoopI)
            End Select
            ' Logs the outgoing frame with True, while DataDeal passes False for received bytes.
            LocalData.AddArr(Data, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' Stores the frame length and the pause in milliseconds, so a pause of "2"
                    ' gives 2000.
                    mSendLength = UBound(Data) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing so that leftover bytes are not read
                    ' as this command's reply.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Data, 0, Data.Length)
                    Me.TL2.Text = "通讯状态: 正在读取时钟..."
                Case "UDP"
                    ' On the network channels the frame goes to the connection identified by
                    ' SelectedID.
                    UDP.Send(Val(SelectedID), Data)
                Case "TCP"
                    TCP.Send(CType(SelectedID, Long), Data)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & IStr.Trim & " 报错:" & ex.Message & "时间:" & Now().ToString)
            Exit Function
        End Try

    End Function


    Private Sub InitSearchListView(ByVal IsBBH As Boolean)
        LVAddr.Items.Clear()
        ' The first column has zero width, which hides each item's own text. Columns are appended
        ' on every call rather than replaced.
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
        LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)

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
    ''' Runs on whichever thread delivers the data. It only enqueues and signals, leaving the
    ''' decoding to AnylizeData.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)

        Try
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            ' Every received frame is logged before dispatch, including frames from models with no
            ' decoder.
            Call LocalData.AddArr(data, False)
            Dim ChNum As Double = 1
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    ' Decoding is dispatched by model name. Only DDSD11380 frames are decoded.
                    DealDataDDSD113(data)
                Case Else

            End Select
        Catch ex As Exception

        End Try
    End Sub
End Class
