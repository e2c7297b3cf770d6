' Finds and talks to EX833I4G and EX8013 meters over a serial port, TCP or UDP.
' ButnStartServe_Click opens the chosen link and wires its receive events to ComReceive and
' DataReceiveEvent. Two searches then use that link. Single search probes address 0 at every
' listed baud rate and port setting until IsFindMod turns true; this code only ever clears that
' flag. Range search sends one probe per TimSearchData tick. The form shares state between
' handlers: P_BTL and ComSettings carry the probed serial settings into the next start, and
' SelectedID names the latest online network device. Leaving the first tab copies the chosen
' address or addresses into the LocalData arrays.
Imports System.Timers
Imports System.Threading
Imports System.IO.Ports
Imports ProductTesting.LocalData
Imports System.Runtime.Serialization.Formatters.Binary
Imports IrisSkin4

Partial Public Class FrmEX833I4G
    Inherits System.Windows.Forms.Form


#Region "之前窗体中的涉及函数"

    ''' <summary>
    ''' Starts the single search. The two radio buttons and this button stay disabled until
    ''' BtnStopZNJC_Click restores them. Clearing IsStopSingleSearch lets that stop button break the
    ''' scan loop below.
    ''' </summary>
    Private Sub BtnZNJC_Click(sender As Object, e As EventArgs) Handles BtnZNJC.Click
        Try
            CommandName = "单台搜索"
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False

            Dim P_CMD() As Byte
            Dim x As Integer
            ' Cleared before any send, so only a reply to this search can end the scan early.
            IsFindMod = False
            ' Each driver builds the search frame for address 0.
            Select Case EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim l_NC As New EX833_I_4G
                    P_CMD = l_NC.SingleSearch(0)


                Case "EX8013"
                    Dim l_NC As New EX8013Driver
                    P_CMD = l_NC.SingleSearch(0)

            End Select
            AddArr(P_CMD, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    ' The first frame goes out with whatever settings the port already has, before
                    ' the scan changes them.
                    If SerialPort1.IsOpen = False Then
                        SerialPort1.Open()
                    End If
                    ' UBound plus one is the frame's byte count, the same as P_CMD.Length.
                    mSendLength = UBound(P_CMD) + 1
                    ' TxtPause holds seconds. For example, "1.2" gives 1200 ms. Val returns 0 for
                    ' text that does not start with a number.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000


                    ' Old bytes are dropped so that the next reply is not mixed with earlier
                    ' traffic.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()

                    SerialPort1.Write(P_CMD, 0, P_CMD.Length)
                    Lblinf.Text = "通讯状态: 正在搜索设备..."

                    Dim strBtl() As String
                    Dim strSettings() As String

                    ' The baud list is comma separated, such as "9600,4800". The settings list is
                    ' semicolon separated, and each entry is "parity,databits,stopbits" as parsed
                    ' below, such as "n,8,1;e,8,1".
                    strBtl = EquipData.ModBtlStrSearch.Trim.Split(",")
                    strSettings = EquipData.ModVerfyStrSearch.Trim.Split(";")
                    x = 0
                    '''''先获取地址,根据地址再次获取O值

                    If EquipData.ModName.Trim = "LCDGDTSD208" Then
                        x = 2
                    Else
                        x = strSettings.Length - 1
                    End If


                    '''在这里循环，直到有时间返回为止，如果已经找到，则终止搜索
                    Dim strP1 As String
                    Dim strP As String
                    Dim strP11() As String


                    ' Every baud rate is tried for one setting before moving to the next setting.
                    ' Two settings and three baud rates give six probes.
                    For x1 = 0 To x

                        For K11 = 0 To strBtl.Length - 1
                            ' The flag is checked before each probe, so a stop takes effect at the
                            ' next combination.
                            If IsStopSingleSearch Then
                                Exit Sub
                            End If
                            If IsFindMod = False Then
                                ' The port is closed while its baud rate, parity, data bits and
                                ' stop bits are changed, and it is reopened after the changes.
                                SerialPort1.Close()
                                SerialPort1.BaudRate = strBtl(K11).Trim
                                Lblinf.Text = "正在检测:" & strBtl(K11).Trim & "," & strSettings(x1).Trim
                                strP11 = strSettings(x1).Trim.Split(",")
                                strP1 = strP11(0)
                                ' A letter other than n, e or o leaves the previous parity in
                                ' place.
                                Select Case strP1
                                    Case "n"
                                        SerialPort1.Parity = Parity.None
                                    Case "e"
                                        SerialPort1.Parity = Parity.Even
                                    Case "o"
                                        SerialPort1.Parity = Parity.Odd
                                End Select
                                SerialPort1.DataBits = strP11(1).Trim
                                strP = strP11(2)
                                Select Case strP
                                    Case "1"
                                        SerialPort1.StopBits = StopBits.One
                                    Case "1.5"
                                        SerialPort1.StopBits = StopBits.OnePointFive
                                    Case "2"
                                        SerialPort1.StopBits = StopBits.Two
                                End Select

                                SerialPort1.Open()

                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(P_CMD, 0, P_CMD.Length)

                                ' The combination being probed is kept here. When a reply sets
                                ' IsFindMod, these values hold the matching settings, and
                                ' ButnStartServe_Click reapplies them on the next start.
                                P_BTL = strBtl(K11).Trim
                                ComSettings = strSettings(x1).Trim



                                ' Slower rates get a longer wait. With a 1 s pause, 1200 baud
                                ' waits 2300 ms, 600 baud waits 2700 ms, and 2400 baud or any
                                ' other rate waits 1200 ms.
                                If P_BTL = 2400 Then
                                    Delay(mWaitValue + 200)
                                ElseIf P_BTL = 1200 Then
                                    Delay(mWaitValue + 1300)
                                ElseIf P_BTL = 600 Then
                                    Delay(mWaitValue + 1700)
                                Else
                                    Delay(mWaitValue + 200)
                                End If

                            Else
                                ' A device was found, so the handler returns. The buttons keep
                                ' their search state until stop is clicked.
                                Exit Sub
                            End If

                        Next
                    Next
                    ' After the last combination, the code waits another 2 s for a late reply
                    ' before it reports failure.
                    If IsFindMod = False Then
                        Delay(2000)
                        If IsFindMod = False Then
                            Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        End If
                    End If

                ' Over a network there is no settings scan. One frame goes to SelectedID, the
                ' device that most recently came online.
                Case "UDP"
                    UDP.send(Val(SelectedID), P_CMD)
                Case "TCP"
                    TCP.send(SelectedID, P_CMD)

            End Select

        Catch ex As Exception
            ' The error is shown, and then the stop handler re-enables the controls and sets the
            ' stop flag.
            MessageBox.Show(ex.Message)
            BtnStopZNJC_Click(sender, e)
        End Try

    End Sub

    ''' <summary>
    ''' RadioButton1 selects single mode with the GSingle group, and RadioButton2 selects multi mode
    ''' with GMax. RadioButton2_CheckedChanged applies the same rule, so either event leaves the
    ''' same result.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False

        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Fills the address, U0, I0, Ubb and Ibb boxes from list columns 1, 3, 4, 5 and 6. If several
    ''' rows are selected, the last one wins. A row with too few columns raises an error, which is
    ''' ignored.
    ''' </summary>
    Private Sub LVAddr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Dim l_SelCount As Integer = -1
        l_SelCount = LVAddr.SelectedItems.Count
        Dim l_Item As ListViewItem
        Dim P1 As Integer
        Try
            For P1 = 0 To l_SelCount - 1
                l_Item = LVAddr.SelectedItems(P1)
                TxtAddr.Text = l_Item.SubItems(1).Text.Trim
                TxtU0.Text = l_Item.SubItems(3).Text.Trim
                TxtI0.Text = l_Item.SubItems(4).Text.Trim
                TxtUbb.Text = l_Item.SubItems(5).Text.Trim
                TxtIbb.Text = l_Item.SubItems(6).Text.Trim
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' DDSD114 has its own port dialog, and every other model uses frmSetPort.
    ''' </summary>
    Private Sub BtnPort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        If EquipData.ModName.Trim = "DDSD114" Then
            FrmSetPortDDSD114.ShowDialog()
        Else
            frmSetPort.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    ''' <summary>
    ''' Opens the selected link and locks the mode and port controls until ButnStop_Click runs.
    ''' </summary>
    Private Sub ButnStartServe_Click(sender As Object, e As EventArgs) Handles ButnStartServe.Click
        Try


            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Dim ErrInfo As String
            ErrInfo = ""
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    ' Each start creates a new port object from the global PortName. The settings
                    ' are applied after Open, to the port while it is open.
                    SerialPort1 = New SerialPort()


                    If SerialPort1.IsOpen = False Then
                        Try
                            SerialPort1.PortName = PortName
                            SerialPort1.Open()
                            SerialPort1.BaudRate = P_BTL
                            ' ComSettings is read by fixed position: character 1 is the parity,
                            ' character 3 the data bits and character 5 the stop bits. For
                            ' example, "e,8,1" gives Even, 8 and One.
                            Select Case Mid(ComSettings, 1, 1)
                                Case "n"
                                    SerialPort1.Parity = Parity.None
                                Case "e"
                                    SerialPort1.Parity = Parity.Even
                                Case "o"
                                    SerialPort1.Parity = Parity.Odd
                            End Select
                            SerialPort1.DataBits = Mid(ComSettings, 3, 1)
                            Select Case Mid(ComSettings, 5, 1)
                                Case 1
                                    SerialPort1.StopBits = StopBits.One
                                Case 2
                                    SerialPort1.StopBits = StopBits.Two
                                Case 1.5
                                    SerialPort1.StopBits = StopBits.OnePointFive
                            End Select

                        Catch ex As Exception
                            MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Exit Sub
                        End Try
                    Else
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End If

                    ' The receive handler is attached to the new port object created above.
                    AddHandler SerialPort1.DataReceived, New System.IO.Ports.SerialDataReceivedEventHandler(AddressOf ComReceive)


                    ' isFirstRun makes sure DataReceiveEvent is attached to ReceiveD only once.
                    ' Without it, a restart would run the handler twice for each event.
                    If isFirstRun Then
                        AddHandler ReceiveD, New ReceiveDEventHandler(AddressOf DataReceiveEvent)
                        isFirstRun = False
                    End If

                    ServerStarted = True

                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
                    ' The pause defaults to 1.2 s at 1200 baud and 1 s at other rates.
                    If P_BTL = "1200" Then
                        TxtPause.Text = 1.2
                    Else
                        TxtPause.Text = 1
                    End If
                Case "TCP"
                    TCP = New TCPServer
                    TCP.IP = TxtServerIP.Text.Trim
                    TCP.Port = Val(TxtPort.Text.Trim)
                    If TCP.StartServe Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    ' Each start builds a new TCPServer, so its online, offline and hex-data
                    ' events must be attached again.
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True

                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
                    If UDP.StartServe Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler UDP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler UDP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler UDP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True

            End Select
            ' From here until stop, the port link and the mode list are disabled and the tabs are
            ' enabled.
            BtnPort.Enabled = False
            TabControl1.Enabled = True
            CmbCommModel.Enabled = False
        Catch ex As Exception
            ' A start error is only recorded, together with model, mode and time. The buttons keep
            ' the state set above.
            RecordError(EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Adds the ID to the online list under a lock on that list. It also makes this device the
    ''' SelectedID that both searches send to.
    ''' </summary>
    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            SelectedID = ID
            Dim mStr As String
            mStr = "ID:" & ID.ToString.Trim & "IP:" & IP.Trim & "Port:" & Port.ToString.Trim
        End SyncLock
    End Sub

    ''' <summary>
    ''' Adds the ID to the offline list under a lock on that list; the ID arrives here as a Long.
    ''' </summary>
    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)


        End SyncLock

    End Sub

    ''' <summary>
    ''' Reverses ButnStartServe_Click. Serial mode closes the port, and UDP or TCP stops only if a
    ''' server object exists.
    ''' </summary>
    Private Sub ButnStop_Click(sender As Object, e As EventArgs) Handles ButnStop.Click
        ServerStarted = False
        Select Case CmbCommModel.Text
            Case "串口"
                SerialPort1.Close()
                TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经关闭."

            Case "UDP"
                If Not (UDP Is Nothing) Then
                    UDP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If

            Case "TCP"
                If Not (TCP Is Nothing) Then
                    TCP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If

        End Select
        TabControl1.Enabled = False

        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub

    ''' <summary>
    ''' Checking the box shows GSave, writes the model's column titles through CreateTestSaveTable
    ''' and enables TimerSave. Unchecking it only hides the group, and TimerSave then skips saving
    ''' because it checks ChkSave.
    ''' </summary>
    Private Sub ChkSave_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSave.CheckedChanged '保存历史记录

        If ChkSave.Checked Then
            GSave.Visible = True
            Try
                Dim mTitle As String
                mTitle = ""
                Select Case EquipData.ModName.Trim
                    Case "EX833I4G"
                        ' 15 titles for EX833I4G, and the EX8013 list below has 20.
                        mTitle = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,AB线电压,BC线电压,AC线电压,有功功率,A相电流,B相电流,C相电流,"
                        mTitle = mTitle + "正向有功总电能"

                    Case "EX8013"
                        mTitle = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,第一路有功,第二路有功,第三路有功,"
                        mTitle = mTitle + "第一路功率因数,第二路功率因数,第三路功率因数,频率,第一路正向有功总电能,第二路正向有功总电能,第三路正向有功总电能"

                End Select

                CreateTestSaveTable(mTitle)
                TimerSave.Enabled = True
            Catch ex As Exception
                ' The error is rethrown with only its message.
                Throw New Exception(ex.Message)
            End Try

        Else
            GSave.Visible = False
        End If
    End Sub


    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False

        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True

        End If


    End Sub

    ''' <summary>
    ''' In hour mode, a save happens when the hour is a multiple of the span at minute 0, for
    ''' example every even hour on the hour with span 2. In minute mode, span 15 saves at :00, :15,
    ''' :30 and :45. Every tick inside a matching minute saves again, so the number of saves per
    ''' minute follows the TimerSave interval.
    ''' </summary>
    Private Sub TimerSave_Tick(sender As Object, e As EventArgs) Handles TimerSave.Tick

        Try
            Dim IsSave As Boolean
            IsSave = False
            If ChkSave.Checked = True Then
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    If Now.Hour Mod TxtSaveSpan.Text = 0 And Now.Minute = 0 Then
                        IsSave = True
                    End If

                Else
                    If Now.Minute Mod TxtSaveSpan.Text = 0 Then
                        IsSave = True
                    End If
                End If

                If IsSave Then
                    IsSave = False
                    SaveHis()
                End If
            End If
        Catch ex As Exception
            ' A span that is not a number stops the saving (ChkSave cleared) and the error is shown.
            ChkSave.Checked = False
            MessageBox.Show(ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Refreshes the clock label on each tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        '''''''''''''''''''''''显示时间
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")

    End Sub

    ''' <summary>
    ''' Each tick probes one address on the current link. The range search runs on this timer rather
    ''' than in a loop.
    ''' </summary>
    Private Sub TimSearchData_Tick(sender As Object, e As EventArgs) Handles TimSearchData.Tick

        Try

            ' StopAddr itself is searched. The timer stops on the tick after that address, so
            ' its reply has had the wait.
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

            Dim P_CMD() As Byte
            CommandName = "单台搜索"
            ' Shows the address being probed on this tick.
            LblSearchAddr.Text = SearchAddr
            Select Case EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim l_NC As New EX833_I_4G
                    P_CMD = l_NC.SingleSearch(SearchAddr)

                Case "EX8013"
                    Dim l_NC As New EX8013Driver
                    P_CMD = l_NC.SingleSearch(SearchAddr)

            End Select

            AddArr(P_CMD, True)
            ' The pause is read again on every tick, so a change takes effect from the next
            ' interval.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(P_CMD) + 1


                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()

                    SerialPort1.Write(P_CMD, 0, P_CMD.Length)
                    Lblinf.Text = "通讯状态: 正在搜索设备..."

                Case "UDP"
                    UDP.send(Val(SelectedID), P_CMD)
                Case "TCP"
                    TCP.send(SelectedID, P_CMD)

            End Select
            ' The wait sets the timer interval, so the next address is probed after it
            ' without blocking the UI thread. The pause is read in every mode.
            TimSearchData.Interval = mWaitValue + 200
            ' For example, a range of 1 to 3 probes 1, 2 and 3 on three ticks, and the fourth tick
            ' ends the search.
            SearchAddr = SearchAddr + 1

        Catch ex As Exception
            ' If the port is missing or closed, the search stops and the user is asked to open it.
            ' Any other error is ignored, and because SearchAddr was not advanced, the same
            ' address is tried again on the next tick.
            If SerialPort1 Is Nothing OrElse SerialPort1.IsOpen = False Then
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If


        End Try
    End Sub

    ''' <summary>
    ''' Opens the serial port if needed, checks the range and starts the timer. The range must have
    ''' start ≤ stop, start ≥ 0 and stop ≤ 247, so 0–247 passes and 5–3 fails.
    ''' </summary>
    Private Sub BtnStartSearch_Click(sender As Object, e As EventArgs) Handles BtnStartSearch.Click  ' 启动搜索
        Select Case CmbCommModel.Text
            Case "串口"
                If SerialPort1.IsOpen = False Then
                    Try
                        SerialPort1.Open()
                    Catch ex As Exception
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End Try
                End If
        End Select
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        ' Results from any earlier search are cleared.
        LVAddr.Items.Clear()
        ' The first tick comes only after this handler returns, so setting SearchAddr below is
        ' still in time.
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

    ''' <summary>
    ''' Leaving the first tab needs a device address from 1 to 247, and any running gathering is
    ''' stopped first. The LocalData arrays and the CmbDtAddr list are built only while
    ''' IsFirstSelectTab is true, and this handler clears that flag.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim l_MaxAddrCOunt As Integer
        Dim P1 As Integer

        If TabControl1.SelectedIndex <> 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            If IsFirstSelectTab Then
                IsFirstSelectTab = False

                If RadioButton1.Checked = True Then

                    ReDim LocalData.ModAddr(0)
                    ReDim LocalData.ModU0(0)
                    ReDim LocalData.ModI0(0)
                    ReDim LocalData.Modubb(0)
                    ReDim LocalData.ModIbb(0)
                    ' CInt and CDbl throw if any box holds non-numeric text: the error is shown, the
                    ' first tab stays and the arrays are built on the next change.
                    Try
                        LocalData.ModAddr(0) = CInt(TxtAddr.Text)
                        ' U0, Ubb and Ibb go through CInt, which rounds, so "2.5" becomes 2. I0
                        ' uses CDbl and keeps its fraction.
                        LocalData.ModU0(0) = CInt(TxtU0.Text)
                        LocalData.ModI0(0) = CDbl(TxtI0.Text)
                        LocalData.Modubb(0) = CInt(TxtUbb.Text)
                        LocalData.ModIbb(0) = CInt(TxtIbb.Text)
                    Catch ex As Exception
                        IsFirstSelectTab = True
                        MessageBox.Show(ex.Message)
                        TabControl1.SelectedIndex = 0
                        Exit Sub
                    End Try
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add((LocalData.ModAddr(0)))
                    CmbDtAddr.SelectedIndex = 0

                ElseIf RadioButton2.Checked = True Then
                    ' An empty list makes ReDim with -1, which gives zero-length arrays and an
                    ' empty combo, so no item is selected below.
                    l_MaxAddrCOunt = LVAddr.Items.Count
                    ReDim LocalData.ModAddr(l_MaxAddrCOunt - 1)
                    ReDim LocalData.ModU0(l_MaxAddrCOunt - 1)
                    ReDim LocalData.ModI0(l_MaxAddrCOunt - 1)
                    ReDim LocalData.Modubb(l_MaxAddrCOunt - 1)
                    ReDim LocalData.ModIbb(l_MaxAddrCOunt - 1)

                    CmbDtAddr.Items.Clear()
                    For P1 = 0 To l_MaxAddrCOunt - 1
                        ' The cell text is converted to each array's element type when it is
                        ' assigned.
                        LocalData.ModAddr(P1) = LVAddr.Items(P1).SubItems(1).Text.Trim
                        LocalData.ModU0(P1) = LVAddr.Items(P1).SubItems(3).Text.Trim
                        LocalData.ModI0(P1) = LVAddr.Items(P1).SubItems(4).Text.Trim
                        LocalData.Modubb(P1) = LVAddr.Items(P1).SubItems(5).Text.Trim
                        LocalData.ModIbb(P1) = LVAddr.Items(P1).SubItems(6).Text.Trim
                        CmbDtAddr.Items.Add(LVAddr.Items(P1).SubItems(1).Text.Trim)
                    Next
                    If CmbDtAddr.Items.Count > 0 Then
                        CmbDtAddr.SelectedIndex = 0
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the flag that the single-search loop checks before each probe, and restores the buttons
    ''' and radio buttons.
    ''' </summary>
    Private Sub BtnStopZNJC_Click(sender As Object, e As EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    ''' <summary>
    ''' Disabling the timer ends the range search. SearchAddr keeps its value until the next start
    ''' resets it.
    ''' </summary>
    Private Sub BtnStopSearch_Click(sender As Object, e As EventArgs) Handles BtnStopSearch.Click
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

#End Region
End Class
