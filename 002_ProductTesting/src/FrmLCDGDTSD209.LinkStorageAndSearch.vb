' Starts and stops a serial, TCP or UDP link to a meter, probes an address range for devices,
' reads electrical parameters and energy on demand, and saves history on a timer. ButnStartServe
' opens the channel chosen in CmbCommModel and wires its receive events to ComReceive and
' DataReceiveEvent. The search and manual-read sends pick the same three-way path: a write to
' SerialPort1, or a send to SelectedID over UDP or TCP. TimSearchData steps SearchAddr one address
' per tick, and the tab switch fills ModAddr and its sibling arrays, which BtnManual indexes by
' CmbDtAddr. ServerStarted, SelectedID, mWaitValue and CommandName are shared state between these
' handlers and the receive side.
Option Explicit On
Partial Public Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Dim isbl As String = ""
            Select Case CmbCommModel.SelectedItem
                Case "串口"

                    ' A fresh SerialPort replaces the field on each start, so the DataReceived
                    ' handler must be attached to this instance below.
                    SerialPort1 = New IO.Ports.SerialPort()
                    If SerialPort1.IsOpen = False Then
                        Dim m_option As String
                        Try
                            ' The port name has to be set before Open; baud rate, parity, data
                            ' bits and stop bits are applied to the port after it is open.
                            SerialPort1.PortName = PortName
                            SerialPort1.Open()
                            SerialPort1.BaudRate = P_BTL
                            ' ComSettings is read by position: character 1 is the parity letter,
                            ' character 3 the data bits, and the stop bits run from character 5
                            ' on. For example, "n,8,1" gives no parity, 8 data bits and one stop
                            ' bit. A parity letter other than n, e or o leaves the port default.
                            m_option = Mid(ComSettings, 1, 1)
                            Select Case m_option
                                Case "n"
                                    SerialPort1.Parity = IO.Ports.Parity.None
                                Case "e"
                                    SerialPort1.Parity = IO.Ports.Parity.Even
                                Case "o"
                                    SerialPort1.Parity = IO.Ports.Parity.Odd
                            End Select
                            SerialPort1.DataBits = CInt(Mid(ComSettings, 3, 1))
                            m_option = Mid(ComSettings, 5)
                            ' The stop-bits text is compared with numeric Case values, so it is
                            ' converted to a number: "1.5" selects OnePointFive. Text that cannot
                            ' convert throws and ends in the port-occupied message.
                            Select Case m_option
                                Case 1
                                    SerialPort1.StopBits = IO.Ports.StopBits.One
                                Case 2
                                    SerialPort1.StopBits = IO.Ports.StopBits.Two
                                Case 1.5
                                    SerialPort1.StopBits = IO.Ports.StopBits.OnePointFive
                            End Select

                        Catch ex As Exception
                            ' Any failure in opening or configuring the port shows this same
                            ' message. The handler then exits before ServerStarted is set or
                            ' DataReceived is attached.
                            MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Exit Sub
                        End Try

                    Else
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End If
                    AddHandler SerialPort1.DataReceived, AddressOf ComReceive
                    ' isFirstRun keeps a restart of the serial link from attaching
                    ' DataReceiveEvent to ReceiveD a second time, which would handle each frame
                    ' twice.
                    If isFirstRun Then
                        AddHandler ReceiveD, AddressOf DataReceiveEvent
                        isFirstRun = False
                    End If

                    ServerStarted = True

                    TL1.Text = "串口状态: 串口" + SerialPort1.PortName.Trim() + "已经打开," + CStr(P_BTL) + "," + ComSettings.Trim()
                Case "TCP"
                    ' ServerStarted is set and the handlers are attached whatever StartServe
                    ' returns; only the status text tells success from failure.
                    TCP = New TCPServer()
                    TCP.IP = TxtServerIP.Text.Trim()
                    ' Val before CInt turns a non-numeric port box into 0 rather than an
                    ' exception.
                    TCP.Port = CInt(Val(TxtPort.Text.Trim()))
                    If TCP.StartServe() = True Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim(), CInt(Val(TxtPort.Text.Trim())))
                    If UDP.StartServe() = True Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler UDP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler UDP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler UDP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
            End Select
            ' Locking the mode combo matters because ButnStop chooses what to close from
            ' CmbCommModel.Text.
            BtnPort.Enabled = False
            TabControl1.Enabled = True
            CmbCommModel.Enabled = False

        Catch ex As Exception
            ' Only the log records the failure; the buttons toggled at the top keep their new
            ' state.
            RecordError(EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim() & "服务报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' The server raises this event. Locking on the list object serialises the add with any other
    ''' code that locks the same list. An ID for which Val gives 0 leaves the earlier SelectedID in
    ''' place.
    ''' </summary>
    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)

        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            Dim t As String = "ID:" + ID.ToString().Trim() + "IP:" + IP.Trim() + "Port:" + Port.ToString().Trim()
            ' The module that came online is the one the requests go to (as Frm48 joins it).
            If Val(ID) <> 0 Then SelectedID = ID
        End SyncLock

    End Sub
    ''' <summary>
    ''' The offline event carries a Long ID while the online one carries a String; offline IDs are
    ''' only queued here.
    ''' </summary>
    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)

        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock

    End Sub
    Private Sub ButnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStop.Click
        ' Clearing ServerStarted first lets the receive side see the link as down before the
        ' channel closes.
        ServerStarted = False
        Select Case CmbCommModel.Text
            Case "串口"
                SerialPort1.Close()

                TL1.Text = "串口状态: 串口" + SerialPort1.PortName.Trim() + "已经关闭."
            Case "UDP"
                ' The UDP and TCP branches do nothing when no server object was ever created.
                If UDP IsNot Nothing Then
                    UDP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If
            Case "TCP"
                If TCP IsNot Nothing Then
                    TCP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If
        End Select
        ' Disabling TabControl1 blocks the gather and manual tabs until a link is started again.
        TabControl1.Enabled = False
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False

        TabControl1.Enabled = False

        TabControl1.Enabled = False

    End Sub

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked Then
            GSave.Visible = True
            Try
                Dim sndStr As String = ""
                ' Only LCDGDTSD209 and LCDGDTSD6000 get a column list. It is 34 comma-separated
                ' names, and the first two pieces end in a comma so the three join without a gap.
                Select Case EquipData.ModName.Trim()
                    Case "LCDGDTSD209", "LCDGDTSD6000"
                        sndStr = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
                        sndStr &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
                        sndStr += "A相功率因数,B相功率因数,C相功率因数,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能,组合无功2总电能"
                End Select
                CreateTestSaveTable(sndStr)
                ' TimerSave stays enabled after the box is unchecked; each tick checks ChkSave
                ' before saving.
                TimerSave.Enabled = True
            Catch ex As Exception
                ' The error is rethrown with the same message, so it leaves the CheckedChanged
                ' handler.
                Throw New System.Exception(ex.Message)
            End Try
        Else
            GSave.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only RadioButton2 is wired, but grouped radio buttons change together, so this runs for
    ''' both. GSingle serves one typed address and GMax the search list. With neither button
    ''' checked, nothing changes.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked And (Not RadioButton2.Checked) Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf (Not RadioButton1.Checked) And RadioButton2.Checked Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim SaveNow As Boolean = False
            If Me.ChkSave.Checked Then
                If Me.RbtnHour.Checked And Not Me.RbtnMinute.Checked Then
                    ' Hour mode saves at minute 0 of hours divisible by the span: span 3 saves at
                    ' 06:00 and 09:00 but not at 07:00. Minute mode with span 15 saves at minutes
                    ' 0, 15, 30 and 45. Every tick within a matching minute passes, so the number
                    ' of saves per minute follows TimerSave's interval. A span of 0 gives a NaN
                    ' remainder, so it never saves.
                    If ((Now.Hour Mod CDbl(TxtSaveSpan.Text)) = 0) And Now.Minute = 0 Then SaveNow = True
                ElseIf (Now.Minute Mod CDbl(TxtSaveSpan.Text)) = 0 Then
                    SaveNow = True
                End If
                If SaveNow Then
                    SaveNow = False
                    SaveHis()
                End If

            End If
        Catch ex As Exception
            ' A span that is not a number stops the saving (ChkSave cleared) and the error is shown.
            ChkSave.Checked = False
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Only refreshes the clock text in the status bar.
        TL3.Text = "当前时间：" + Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub
    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            ' StopAddr itself is probed; the search ends on the next tick, after the wait for its
            ' reply.
            If SearchAddr > StopAddr Then
                TimSearchData.Enabled = False '停止搜索
                TxtStartAddr.Enabled = True
                TxtStopAddr.Enabled = True
                BtnStartSearch.Enabled = True
                BtnStopSearch.Enabled = False
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                MessageBox.Show("搜索完毕")
                Exit Sub
            End If
            ' SearchAddr is shown before the probe, so the label names the address now waiting for
            ' a reply.
            LblSearchAddr.Text = CStr(SearchAddr)
            Dim Sendcmd1 As Byte()
            Select Case EquipData.ModName.Trim()
                Case "LCDGDTSD209", "LCDGDTSD6000"
                    Dim driverTmp As New MIVOTIX_DTSD209Driver()
                    ' The driver builds the probe frame for the single address SearchAddr.
                    Sendcmd1 = driverTmp.SearchSingleCmd(SearchAddr)
            End Select
            AddArr(Sendcmd1, True)
            ' TxtPause is in seconds, e.g. 0.5 gives 500 ms.
            mWaitValue = Val(TxtPause.Text.Trim()) * 1000
            Select Case CmbCommModel.Text
                Case "串口"
                    ' Clearing both buffers keeps a late reply from the previous address from
                    ' being taken as this address's reply.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(Sendcmd1, 0, Sendcmd1.Length)
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                Case "UDP"
                    ' UDP passes SelectedID through Val, so non-numeric text becomes 0. TCP uses
                    ' CLng directly, which throws on such text and ends the search through the
                    ' catch below.
                    UDP.Send(CLng(Val(SelectedID)), Sendcmd1)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), Sendcmd1)
            End Select
            ' The wait sets the timer interval, so the next address is probed after the pause plus
            ' 1000 ms, or 1800 ms for LCDGDTSD208, without blocking the UI thread.
            If EquipData.ModName = "LCDGDTSD208" Then
                TimSearchData.Interval = CInt(mWaitValue + 1800)
            Else
                TimSearchData.Interval = CInt(mWaitValue + 1000)
            End If
            SearchAddr += 1
        Catch ex As Exception
            ' A failed send stops the search and is logged; in serial mode with the port closed
            ' the user is also told to open it.
            BtnStopSearch_Click(sender, e)
            RecordError(EquipData.ModName.Trim & "搜索设备 报错:" & ex.Message & "时间:" & Now.ToString)
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

        End Try
    End Sub

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        ' Accepts 0 ≤ start ≤ stop ≤ 254; for example, 1 to 10 probes ten addresses. Non-numeric
        ' boxes read as 0 through Val.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 254 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        ' A serial port closed since the start is reopened here so the probes can be written.
        If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
            Try
                SerialPort1.Open()
            Catch ex As Exception
                MessageBox.Show("串口已经被占用,请重新选择串口!")
                Exit Sub
            End Try
        End If
        LVAddr.Items.Clear()
        ' The timer is enabled before SearchAddr is set. The tick cannot run until this UI handler
        ' returns, and the first probe fires after whatever interval the timer last had.
        TimSearchData.Enabled = True
        StartAddr = CInt(Val(TxtStartAddr.Text))
        StopAddr = CInt(Val(TxtStopAddr.Text))
        SearchAddr = StartAddr
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Only entering a tab other than the first is checked. The typed address must be 1–254
        ' even when the search list will supply the addresses.
        If TabControl1.SelectedIndex = 0 Then Return
        If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 254 Then
            MessageBox.Show("请正确填写设备地址，地址应该为1-254")
            TabControl1.SelectedIndex = 0
            Return
        End If
        ' Any gathering is stopped before the device arrays may be rebuilt.
        BtnStopGather_Click(sender, e)
        ' The arrays are built only on the first successful switch. Later edits to the boxes or
        ' the search list are not picked up unless IsFirstSelectTab is set again.
        If IsFirstSelectTab Then
            If RadioButton1.Checked Then
                ReDim ModAddr(0), ModU0(0), ModI0(0), Modubb(0), ModIbb(0)
                ' A box that is not a number shows the error and keeps the first tab; the arrays
                ' are built on the next switch.
                Try
                    ' Val accepted the address, but CInt is stricter: "12abc" passes the range
                    ' check and still throws here.
                    ModAddr(0) = CInt(TxtAddr.Text)
                    ModU0(0) = CInt(TxtU0.Text)
                    ModI0(0) = CInt(TxtI0.Text)
                    Modubb(0) = CInt(TxtUbb.Text)
                    ModIbb(0) = CInt(TxtIbb.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    TabControl1.SelectedIndex = 0
                    Return
                End Try
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf RadioButton2.Checked Then
                ' Each search-list row supplies its address from sub-item 1 and its ModU0, ModI0,
                ' Modubb and ModIbb from sub-items 3 to 6. An empty list gives empty arrays and an
                ' empty combo.
                Dim mNum As Integer = LVAddr.Items.Count
                ReDim ModAddr(mNum - 1), ModU0(mNum - 1), ModI0(mNum - 1), Modubb(mNum - 1), ModIbb(mNum - 1)
                CmbDtAddr.Items.Clear()
                For i As Integer = 0 To mNum - 1
                    ModAddr(i) = CInt(LVAddr.Items(i).SubItems(1).Text.Trim())
                    ModU0(i) = CInt(LVAddr.Items(i).SubItems(3).Text.Trim())
                    ModI0(i) = CInt(LVAddr.Items(i).SubItems(4).Text.Trim())
                    Modubb(i) = CInt(LVAddr.Items(i).SubItems(5).Text.Trim())
                    ModIbb(i) = CInt(LVAddr.Items(i).SubItems(6).Text.Trim())
                    CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim())
                Next i
                If CmbDtAddr.Items.Count > 0 Then
                    CmbDtAddr.SelectedIndex = 0
                End If
            End If
            IsFirstSelectTab = False
        End If
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        ' Only the flag is raised and the buttons restored; no timer is stopped here.
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    ''' <summary>
    ''' Also called from the search tick's catch, so it must not depend on sender or e.
    ''' </summary>
    Private Sub BtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            ' CommandName carries the model name for the first (electrical parameter) request and
            ' is cleared before the energy request. This lets the receive side tell the two
            ' replies apart.
            CommandName = EquipData.ModName.Trim() '第一次把设备的类型标识传送过去。
            ' A combo with no selection gives -1. ModAddr(-1) then throws, and the catch logs it.
            LoopModNum = CmbDtAddr.SelectedIndex
            LblDCS.Text = "电参数信息：" + ModAddr(LoopModNum).ToString().Trim() + "号地址"
            LblDN.Text = "电能信息：" + ModAddr(LoopModNum).ToString().Trim() + "号地址"
            Dim Sendcmd1 As Byte() = Nothing
            Select Case EquipData.ModName.Trim()
                Case "LCDGDTSD209", "LCDGDTSD6000"
                    Dim driverTmp As New MIVOTIX_DTSD209Driver()
                    Sendcmd1 = driverTmp.ReadData(ModAddr(LoopModNum))
                    AddArr(Sendcmd1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' mWaitValue is refreshed only in serial mode. UDP and TCP reuse the
                            ' last value set by a search or an earlier serial read.
                            mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Sendcmd1, 0, Sendcmd1.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(CLng(Val(SelectedID)), Sendcmd1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Sendcmd1)
                    End Select

                    ' Delay waits between requests. At 1200 baud it waits pause + 3500 ms,
                    ' otherwise pause + 1000 ms: a pause of 0.5 at 9600 baud waits 1500 ms.
                    If P_BTL = 1200 Then
                        Delay(mWaitValue + 3500)
                    Else
                        Delay(mWaitValue + 1000)
                    End If

                    CommandName = ""

                    ' The energy request goes to the same address only after the parameter reply's
                    ' wait has passed.
                    Sendcmd1 = CType(driverTmp.ReadElec(ModAddr(LoopModNum)), Byte())
                    AddArr(Sendcmd1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Sendcmd1, 0, Sendcmd1.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(CLng(Val(SelectedID)), Sendcmd1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Sendcmd1)
                    End Select

                    If P_BTL = 1200 Then
                        Delay(mWaitValue + 3500)
                    Else
                        Delay(mWaitValue + 1000)
                    End If
            End Select

        Catch ex As Exception
            ' The read errors are logged. In serial mode with the port closed, the user is also
            ' asked to open it.
            RecordError(EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
        End Try
    End Sub
End Class
