' Opens and closes the form's link to meters over a serial port, a TCP server or a UDP server, as
' chosen in CmbCommModel, and runs an address search and the timed saving of test data on that
' link. ButnStartServe_Click opens the chosen link and wires its data and online/offline events to
' handlers. ButnStop_Click closes it and restores the controls. BtnStartSearch_Click sets
' StartAddr, StopAddr and SearchAddr and enables TimSearchData, whose ticks send one search frame
' per address until StopAddr is passed. Leaving the first tab copies either the single address or
' the LVAddr search list into the Mod arrays and CmbDtAddr, and SelectedID, set when a module
' comes online, is the target of every UDP and TCP send.
Imports System.IO.Ports
Imports System.Threading

Partial Public Class Frm9033F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stop is enabled and Start disabled before anything is opened, so an error logged by the
    ''' outer catch leaves Stop available. The selector and port button are locked only after the
    ''' Select completes, so the mode can't change while a link is up.
    ''' </summary>
    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Dim ErrMsg As String = ""
            Dim mStopBit As String
            Dim mParityBit As String
            '以串口方式启动服务
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    ' A new SerialPort object is made on every start. PortName and P_BTL are form
                    ' fields set elsewhere.
                    SerialPort1 = New SerialPort
                    If SerialPort1.IsOpen = False Then
                        Try
                            SerialPort1.PortName = PortName '设置要打开的COM
                            SerialPort1.Open() '打开
                            ' SerialPort accepts BaudRate, Parity, DataBits and StopBits after
                            ' Open and applies them to the open port.
                            SerialPort1.BaudRate = P_BTL '设置波特率(也可以自己选择)
                            ' ComSettings is read by position: character 1 is the parity letter, 3
                            ' is the data bits and 5 onward is the stop bits. For example, "e,7,2" gives
                            ' even parity, 7 data bits and two stop bits. Any other parity letter
                            ' leaves the port's parity as it is.
                            mParityBit = Mid(ComSettings, 1, 1)
                            If mParityBit = "n" Then '设置奇偶校验
                                SerialPort1.Parity = Parity.None
                            ElseIf mParityBit = "e" Then
                                SerialPort1.Parity = Parity.Even
                            ElseIf mParityBit = "o" Then
                                SerialPort1.Parity = Parity.Odd
                            End If
                            ' A non-digit at position 3 makes CInt throw. The catch below then
                            ' closes the port and shows the port-busy message.
                            SerialPort1.DataBits = CInt(Mid(ComSettings, 3, 1)) '设置数据位
                            mStopBit = Mid(ComSettings, 5).Trim
                            '设置停止位
                            If mStopBit = CStr(1) Then
                                SerialPort1.StopBits = StopBits.One
                            ElseIf mStopBit = CStr(2) Then
                                SerialPort1.StopBits = StopBits.Two
                            ElseIf mStopBit = CStr(1.5) Then
                                SerialPort1.StopBits = StopBits.OnePointFive
                            End If
                        Catch ex As Exception
                            ' Open may have succeeded before a later setting threw, so the port is
                            ' closed here and not left held.
                            If SerialPort1.IsOpen Then
                                SerialPort1.Close()
                            End If
                            MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Exit Sub
                        End Try
                    Else
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End If
                    AddHandler SerialPort1.DataReceived, AddressOf ComReceive '绑定事件
                    ' isFirstRun makes ReceiveD and ReceiveStr get their handlers only once across
                    ' restarts. Adding them on each start would make each event call its handler
                    ' once per start.
                    If isFirstRun Then
                        AddHandler ReceiveD, AddressOf DataReceiveEvent
                        AddHandler ReceiveStr, AddressOf DataReceiveEventASC
                        isFirstRun = False
                    End If
                    ServerStarted = True
                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
                Case "TCP"
                    ' The server is built from the IP and port boxes, and Val turns a non-numeric
                    ' port into 0. Handlers are attached and ServerStarted is set even when
                    ' StartServe returns False.
                    TCP = New TCPServer
                    TCP.IP = TxtServerIP.Text.Trim
                    TCP.Port = Val(TxtPort.Text.Trim)
                    If TCP.StartServe() Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case "UDP"
                    ' UDP takes the IP and port in its constructor. Otherwise it is handled the
                    ' same way as TCP: the events are wired and ServerStarted is set whatever
                    ' StartServe returns.
                    UDP = New UDPServer(TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
                    If UDP.StartServe() Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler UDP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler UDP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler UDP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case Else
            End Select
            BtnPort.Enabled = False
            TabControl1.Enabled = True
            CmbCommModel.Enabled = False
        Catch ex As Exception
            ' Start errors are only written through LocalData.RecordError, with the model name,
            ' the mode and the time. Nothing is shown to the user.
            LocalData.RecordError(EquipData.ModName.Trim & "启动" & Me.CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub
    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)
        Dim Str1 As String
        SyncLock GPRSOnLineList
            ' Every ID is appended, duplicates included. Only an ID whose Val is non-zero replaces
            ' SelectedID, so "0", or text starting with a letter, leaves the current target as it
            ' was.
            GPRSOnLineList.Add(ID)
            ' The module that came online is the one the requests go to.
            If Val(ID) <> 0 Then SelectedID = ID
            Str1 = "ID:" & ID.ToString.Trim & "IP:" & IP.Trim & "Port:" & Port.ToString.Trim
        End SyncLock
    End Sub
    ''' <summary>
    ''' The offline event gives the ID as a Long, while the online event gives it as a String. The
    ''' list is locked on itself, in the same way as the online list.
    ''' </summary>
    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock
    End Sub
    ''' <summary>
    ''' The link to close is chosen from CmbCommModel.Text. A serial close reports in TL1, while a
    ''' network stop reports in TL2.
    ''' </summary>
    Private Sub ButnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStop.Click
        ServerStarted = False
        Select Case CmbCommModel.Text
            Case "串口"
                SerialPort1.Close()
                TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经关闭."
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
            Case Else
        End Select
        ' Disabling the tabs and re-enabling the selector and port button let the user pick
        ' another mode before the next start.
        TabControl1.Enabled = False
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub
    ''' <summary>
    ''' Checking shows the save group, creates the save table from the model's field list and starts
    ''' TimerSave. Unchecking only hides the group. TimerSave keeps ticking, but its handler saves
    ''' nothing while ChkSave is clear.
    ''' </summary>
    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked = True Then
            GSave.Visible = True
            Try
                Dim P_Field As String
                P_Field = ""
                ' Only IXTETOR9033F has a field list; any other model passes an empty string.
                Select Case EquipData.ModName.Trim
                    Case "IXTETOR9033F"
                        P_Field = "通讯类型,通讯方式,地址,采集时间,协议类型,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,频率,"
                        P_Field &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,"
                        P_Field &= "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                End Select
                LocalData.CreateTestSaveTable(P_Field)
                TimerSave.Enabled = True
            Catch ex As Exception
                ' Only the message is rethrown, so the original exception type and stack are not
                ' passed on.
                Throw New Exception(ex.Message)
            End Try

        Else
            GSave.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' RadioButton1 selects single-address mode with GSingle, and RadioButton2 selects the searched
    ''' list with GMax. If both are checked, or neither is, the visibility is left unchanged.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' In hour mode a save is due in minute 0 of any hour divisible by the span. In minute mode it
    ''' is due in any minute divisible by the span. For example, a span of 15 in minute mode matches
    ''' :00, :15, :30 and :45. SaveHis runs on every tick that falls in a matching minute, so the
    ''' saves per window depend on TimerSave's interval.
    ''' </summary>
    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim blJud As Boolean = False
            If ChkSave.Checked = True Then
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    If Now.Hour Mod TxtSaveSpan.Text = 0 And Now.Minute = 0 Then
                        blJud = True
                    End If
                Else
                    If Now.Minute Mod TxtSaveSpan.Text = 0 Then
                        blJud = True
                    End If
                End If
                If blJud = True Then
                    blJud = False
                    LocalData.SaveHis()
                End If
            End If
        Catch ex As Exception
            ' A span that is not a number stops the saving (ChkSave cleared) and the error is shown.
            ChkSave.Checked = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the clock label on each tick, using a 24-hour format.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Each tick sends one search frame to SearchAddr, waits in Delay for the pause plus 1000 ms,
    ''' then sets the timer interval to the pause plus 200 ms, so the next address is probed after
    ''' it without blocking the UI thread. For example, a pause of 2 gives a 3000 ms delay and a
    ''' 2200 ms interval.
    ''' </summary>
    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            LblSearchAddr.Text = SearchAddr
            CommandName = "搜索设备"
            Dim SCmd As String = ""
            ' The pause box is in seconds and is read in every mode.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            ' A model other than IXTETOR9033F sends nothing, but its tick still resets the
            ' interval and advances SearchAddr.
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9033F"
                    Dim IXTETOR9033F As New IXTETOR9033F
                    ' ProtocolType 0 sends an ASCII text frame, 1 a hex byte frame and 2 a
                    ' Modbus-ASCII text frame. Any other value sends a Modbus byte frame. Each
                    ' branch passes the frame to AddArr before sending it.
                    If EquipData.ProtocolType = 0 Then '当前扫描地址，发送 扫描ASCII码测试报文
                        SCmd = IXTETOR9033F.SearchCmdAsc(SearchAddr)
                        AddArr(SCmd, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' mSendLength, the length of the frame just written, is set only
                                ' for the serial link.
                                mSendLength = SCmd.Length
                                ' Both buffers are emptied before writing, so bytes left from the
                                ' previous address's exchange are not read as this address's
                                ' reply.
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SCmd, 0, SCmd.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                ' UDP is given the numeric Val of SelectedID, while TCP receives
                                ' SelectedID unchanged.
                                UDP.Send(Val(SelectedID), SCmd)
                            Case "TCP"
                                TCP.Send(SelectedID, SCmd)
                        End Select
                        Delay(mWaitValue + 1000)
                    ElseIf EquipData.ProtocolType = 1 Then '当前扫描地址，发送 扫描Hex码 测试报文
                        Dim HexCMD() As Byte
                        HexCMD = IXTETOR9033F.SearchCMDHex(SearchAddr)
                        AddArr(HexCMD, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(HexCMD) + 1
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(HexCMD, 0, HexCMD.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), HexCMD)
                            Case "TCP"
                                TCP.Send(SelectedID, HexCMD)
                        End Select
                        Delay(mWaitValue + 1000)
                    ElseIf EquipData.ProtocolType = 2 Then '当前扫描地址，发送 扫描ModASc码 测试报文
                        SCmd = IXTETOR9033F.SearchCMDModAsc(SearchAddr)
                        AddArr(SCmd, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = SCmd.Length
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SCmd, 0, SCmd.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SCmd)
                            Case "TCP"
                                TCP.Send(SelectedID, SCmd)
                        End Select
                        Delay(mWaitValue + 1000)
                    Else
                        Dim ModHexCMD() As Byte
                        ModHexCMD = IXTETOR9033F.SearchCmdModBus(SearchAddr)
                        AddArr(ModHexCMD, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(ModHexCMD) + 1
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(ModHexCMD, 0, ModHexCMD.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), ModHexCMD)
                            Case "TCP"
                                TCP.Send(SelectedID, ModHexCMD)
                        End Select
                        Delay(mWaitValue + 1000)
                    End If
            End Select
            TimSearchData.Interval = mWaitValue + 200

            ' The address is advanced only after its frame is sent, so StopAddr itself is probed.
            ' For example, 1 to 3 probes 1, 2 and 3. The tick for 3 then stops the timer, unlocks
            ' the controls and shows "搜索完毕".
            If SearchAddr < StopAddr Then '搜索地址小于停止搜索地址
                SearchAddr += 1
            Else
                TimSearchData.Enabled = False
                TxtStartAddr.Enabled = True
                TxtStopAddr.Enabled = True
                BtnStartSearch.Enabled = True
                BtnStopSearch.Enabled = False
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                MessageBox.Show("搜索完毕")
            End If
        Catch ex As Exception
            ' Any failure stops the search. In serial mode with the port closed the user is asked
            ' to open it; otherwise the error is shown.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                ' Calling the stop handler directly disables the timer and unlocks the search
                ' controls before the message is shown.
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("搜索设备出错:" & ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' In serial mode a closed port is reopened with its current settings. The range check requires
    ''' start ≥ 0, stop ≤ 247 and start ≤ stop. Val reads an empty box as 0, so a blank start means
    ''' address 0, and a start of 5 with a stop of 3 is rejected.
    ''' </summary>
    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
            SerialPort1.Open()
        End If
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        LVAddr.Items.Clear()
        ' A Windows Forms timer ticks on the UI thread only after this handler returns, so
        ' StartAddr, StopAddr and SearchAddr are set before the first tick reads them.
        TimSearchData.Enabled = True '启动搜索地址
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        SearchAddr = StartAddr
        ' The range and mode controls stay locked until BtnStopSearch_Click runs or the last
        ' address is probed.
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    ''' <summary>
    ''' Leaving the first tab requires TxtAddr to be in range even in list mode. Any running gather
    ''' is stopped before the Mod arrays are rebuilt.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then
            ' The check accepts 1 to 247.
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            IsFirstSelectTab = False
            If RadioButton1.Checked = True Then
                ' Single mode uses one-element arrays filled from the text boxes, and CmbDtAddr
                ' offers just that address.
                ReDim ModAddr(0)
                ReDim ModU0(0)
                ReDim ModI0(0)
                ReDim Modubb(0)
                ReDim ModIbb(0)
                ' A box that is not a number shows the error and keeps the first tab; the arrays
                ' are built on the next switch.
                Try
                    ModAddr(0) = TxtAddr.Text
                    ModU0(0) = TxtU0.Text
                    ModI0(0) = TxtI0.Text
                    Modubb(0) = TxtUbb.Text
                    ModIbb(0) = TxtIbb.Text
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    TabControl1.SelectedIndex = 0
                    Exit Sub
                End Try
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf RadioButton2.Checked = True Then
                ' List mode sizes the arrays to the LVAddr rows and takes the address from column
                ' 1 and the values from columns 3 to 6. With no rows, MaxIndex - 1 is -1, so ReDim
                ' gives empty arrays and CmbDtAddr stays empty.
                Dim MaxIndex As Integer = LVAddr.Items.Count
                Dim PickAddr As String = CmbDtAddr.Text
                ReDim ModAddr(MaxIndex - 1)
                ReDim ModU0(MaxIndex - 1)
                ReDim ModI0(MaxIndex - 1)
                ReDim Modubb(MaxIndex - 1)
                ReDim ModIbb(MaxIndex - 1)
                CmbDtAddr.Items.Clear()
                For i As Integer = 0 To MaxIndex - 1
                    ModAddr(i) = LVAddr.Items.Item(i).SubItems(1).Text.Trim
                    ModU0(i) = LVAddr.Items.Item(i).SubItems(3).Text.Trim
                    ModI0(i) = LVAddr.Items.Item(i).SubItems(4).Text.Trim
                    Modubb(i) = LVAddr.Items.Item(i).SubItems(5).Text.Trim
                    ModIbb(i) = LVAddr.Items.Item(i).SubItems(6).Text.Trim
                    CmbDtAddr.Items.Add(LVAddr.Items.Item(i).SubItems(1).Text.Trim)
                Next
                ' The previously chosen address is kept if it is still in the list. Otherwise the
                ' first entry is chosen, when there is one.
                If CmbDtAddr.Items.Contains(PickAddr) Then
                    CmbDtAddr.SelectedItem = PickAddr
                ElseIf CmbDtAddr.Items.Count > 0 Then
                    CmbDtAddr.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops the detection by setting IsStopSingleSearch for the code that polls it, and restores
    ''' the detect buttons and mode radios.
    ''' </summary>
    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    ''' <summary>
    ''' Also called from the search tick's error handler. It only disables the timer and restores
    ''' the controls, so SearchAddr keeps its last value until the next start.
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
End Class
