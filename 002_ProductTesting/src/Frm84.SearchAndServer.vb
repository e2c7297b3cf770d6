' Handles the communication side of the form: opening a serial port or starting a TCP or UDP
' server, probing for devices, choosing the addresses to poll, and saving readings on a schedule.
' ButnStartServe_Click opens the channel and attaches its receive events. BtnZNJC_Click sweeps
' serial baud rates and frame settings and leaves the last ones tried in LocalData.P_BTL and
' LocalData.ComSettings, which the next serial start reads back. A range search sends one address
' per TimSearchData tick. Leaving the first tab copies the chosen devices into the LocalData.Mod*
' arrays and CmbDtAddr, and ChkSave creates the save table before TimerSave calls
' LocalData.SaveHis at matching hours or minutes.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Threading
Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Probes address 0 with the model's search command. Over TCP or UDP it sends once; over the
    ''' serial port it sends once per pairing of baud rate and frame setting, until IsFindMod turns
    ''' True or the stop flag is raised.
    ''' </summary>
    Private Sub BtnZNJC_Click(sender As Object, e As EventArgs) Handles BtnZNJC.Click
        Try

            ' Clearing the stop flag and disabling the start button and mode radios keep a second
            ' sweep from starting while this one runs.
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then LocalData.SerialPort1.Open()

            Dim btlStrs() As String

            Dim verfys() As String

            Dim Btlmax As Integer

            '搜索指令
            Dim Cmd As Byte()
            ' IsFindMod is reset before sending, so a match from an earlier probe cannot end this
            ' sweep at once.
            IsFindMod = False
            Select Case LocalData.EquipData.ModName.Trim

                Case "MODBUS84"
                    Dim md As New Modbus84
                    Cmd = md.SearchSingleCmd(0)
                Case "MODBUS60", "MODBUS30"
                    Dim md As New Modbus60
                    Cmd = md.SearchSingleCmd(0)
            End Select
            LocalData.AddArr(Cmd, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    ' TxtPause holds seconds: Val turns "0.5" into 0.5, so mWaitValue becomes 500
                    ' ms, and a non-numeric box gives 0.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()

                    Lblinf.Text = "通讯状态: 正在搜索设备..."


                    ' Baud rates are comma-separated and frame settings semicolon-separated; each
                    ' frame setting is written as parity, data bits, stop bits, for example
                    ' "n,8,1".
                    btlStrs = LocalData.EquipData.ModBtlStrSearch.Trim.Split(",")

                    verfys = LocalData.EquipData.ModVerfyStrSearch.Trim.Split(";")

                    Btlmax = 0

                    ' For this model only the first three frame settings are tried; other models
                    ' try every entry in verfys.
                    If LocalData.EquipData.ModName.Trim = "LCDGDTSD208" Then
                        Btlmax = 2
                    Else
                        Btlmax = verfys.Length - 1
                    End If

                    ' The outer loop walks the frame settings and the inner one the baud rates.
                    ' With 2 settings and 3 rates, six pairings are tried, and every rate is tried
                    ' under the first setting before the second.
                    For i = 0 To Btlmax
                        For j = 0 To btlStrs.Length - 1
                            ' The stop flag is read before each pairing, so a stop takes effect at
                            ' the next pairing.
                            If IsStopSingleSearch Then
                                Exit Sub
                            End If
                            If IsFindMod = False Then
                                ' The port is closed before the baud rate and frame change, then
                                ' reopened with the new values.
                                LocalData.SerialPort1.Close()
                                LocalData.SerialPort1.BaudRate = CInt(btlStrs(j).Trim)

                                Lblinf.Text = "正在检测:" & btlStrs(j).Trim & "," & verfys(i).Trim

                                ' strs(0) picks parity, strs(1) data bits and strs(2) stop bits; a
                                ' parity letter other than n, e or o leaves the previous parity in
                                ' place.
                                Dim strs() As String = verfys(i).Trim.Split(",")
                                Select Case strs(0)
                                    Case "n"
                                        LocalData.SerialPort1.Parity = Ports.Parity.None
                                    Case "e"
                                        LocalData.SerialPort1.Parity = Ports.Parity.Even
                                    Case "o"
                                        LocalData.SerialPort1.Parity = Ports.Parity.Odd
                                End Select
                                LocalData.SerialPort1.DataBits = CInt(strs(1).Trim)
                                Select Case strs(2)
                                    Case "1"
                                        LocalData.SerialPort1.StopBits = Ports.StopBits.One
                                    Case "1.5"
                                        LocalData.SerialPort1.StopBits = Ports.StopBits.OnePointFive
                                    Case "2"
                                        LocalData.SerialPort1.StopBits = Ports.StopBits.Two
                                End Select

                                LocalData.SerialPort1.Open()
                                ' The buffers are emptied just before the write, so data read
                                ' afterwards follows this command.
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()

                                LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                                ' Once IsFindMod turns True and the loop exits, these hold the
                                ' last settings tried, which ButnStartServe_Click reads when it
                                ' reopens the port.
                                LocalData.P_BTL = CInt(btlStrs(j).Trim)

                                LocalData.ComSettings = verfys(i).Trim
                                ' Slower rates wait longer for a reply. With a 0.5 s pause, 2400
                                ' baud waits 1490 ms, 9600 and 19200 wait 1100 ms, and an unlisted
                                ' rate such as 38400 waits 1030 ms.
                                If LocalData.P_BTL = 2400 Then
                                    LocalData.Delay(mWaitValue + 990)
                                ElseIf LocalData.P_BTL = 4800 Then
                                    LocalData.Delay(mWaitValue + 800)
                                ElseIf LocalData.P_BTL = 9600 Then
                                    LocalData.Delay(mWaitValue + 600)

                                ElseIf LocalData.P_BTL = 19200 Then
                                    LocalData.Delay(mWaitValue + 600)

                                ElseIf LocalData.P_BTL = 1200 Then
                                    LocalData.Delay(mWaitValue + 1700)

                                ElseIf LocalData.P_BTL = 600 Then
                                    LocalData.Delay(mWaitValue + 2300)
                                Else
                                    LocalData.Delay(mWaitValue + 530)
                                End If
                            Else
                                ' When IsFindMod is True the method returns without touching the
                                ' port, leaving it open at the settings probed last.
                                Exit Sub
                            End If
                        Next
                    Next

                    ' After the whole sweep the flag is checked again after a further 2 s, so the
                    ' final pairing still has time to count before the failure text appears.
                    If Not IsFindMod Then
                        LocalData.Delay(2000)
                        If Not IsFindMod Then
                            Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        End If
                    End If
                Case "UDP"

                    ' Over the network a single command goes to the module in SelectedID, and no
                    ' settings are swept.
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Shows the single-device group or the multi-device group, depending on which radio is
    ''' checked. RadioButton2_CheckedChanged does the same, so either event keeps both groups in
    ''' step.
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
    ''' Copies the address and four values of the selected row into the text boxes read by
    ''' TabControl1_SelectedIndexChanged. Subitem 0 is not used, and with several rows selected the
    ''' last one wins.
    ''' </summary>
    Private Sub LVAddr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Dim Count As Integer = -1
        Count = LVAddr.SelectedItems.Count
        Try
            For index = 0 To Count - 1
                Dim sitem As ListViewItem = LVAddr.SelectedItems(index)
                TxtAddr.Text = sitem.SubItems(1).Text.Trim
                TxtU0.Text = sitem.SubItems(2).Text.Trim
                TxtI0.Text = sitem.SubItems(3).Text.Trim
                TxtUbb.Text = sitem.SubItems(4).Text.Trim
                TxtIbb.Text = sitem.SubItems(5).Text.Trim
                If sitem.SubItems.Count = 8 Then
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The model name decides which port-settings dialog is shown; both are modal.
    ''' </summary>
    Private Sub BtnPort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        If LocalData.EquipData.ModName.Trim = "LCDGDTSD208" Then
            FrmSetPort208.ShowDialog()
        Else
            frmSetPort.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Opens the channel chosen in CmbCommModel and attaches its receive events. It then locks port
    ''' and mode selection and enables the tabs until ButnStop_Click.
    ''' </summary>
    Private Sub ButnStartServe_Click(sender As Object, e As EventArgs) Handles ButnStartServe.Click

        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Dim StrGPRSOnLineList As String = ""
            Select Case CmbCommModel.SelectedItem
                Case "串口" '*************************************串口打开判断
                    ' A new SerialPort is created on each start, so DataReceived is attached to a
                    ' fresh object each time and is not doubled.
                    LocalData.SerialPort1 = New SerialPort
                    If Not LocalData.SerialPort1.IsOpen Then
                        Try

                            ' The port is opened first and then given the baud rate from P_BTL and
                            ' the frame from ComSettings.
                            LocalData.SerialPort1.PortName = LocalData.PortName
                            LocalData.SerialPort1.Open()
                            LocalData.SerialPort1.BaudRate = LocalData.P_BTL
                            ' ComSettings is read by position. With "n,8,1", the first character
                            ' gives parity None, the third gives 8 data bits, and the text from
                            ' the fifth on gives one stop bit.
                            Select Case Mid(LocalData.ComSettings, 1, 1)
                                Case "n"
                                    LocalData.SerialPort1.Parity = Ports.Parity.None
                                Case "e"
                                    LocalData.SerialPort1.Parity = Ports.Parity.Even
                                Case "o"
                                    LocalData.SerialPort1.Parity = Ports.Parity.Odd
                            End Select
                            LocalData.SerialPort1.DataBits = CInt(Mid(LocalData.ComSettings, 3, 1))
                            Select Case Mid(LocalData.ComSettings, 5)
                                Case 1
                                    LocalData.SerialPort1.StopBits = Ports.StopBits.One
                                Case 2
                                    LocalData.SerialPort1.StopBits = Ports.StopBits.Two
                                Case 1.5
                                    LocalData.SerialPort1.StopBits = Ports.StopBits.OnePointFive
                            End Select
                        Catch ex As Exception
                            ' Any failure while opening or configuring is reported as the port
                            ' being occupied, and the start ends here.
                            MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Exit Sub
                        End Try
                    Else
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End If

                    AddHandler LocalData.SerialPort1.DataReceived, AddressOf ComReceive
                    ' ReceiveD belongs to the form, so its handler is added only on the first
                    ' start; adding it again would run DataReceiveEvent once more per event for
                    ' each later start.
                    If isFirstRun Then
                        AddHandler ReceiveD, AddressOf DataReceiveEvent
                        isFirstRun = False
                    End If

                    isSerialPortOpen = True
                    ServerStarted = True
                    TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                Case "TCP"

                    TCP = New TCPServer()
                    TCP.IP = TxtServerIP.Text.Trim
                    TCP.Port = Val(TxtPort.Text.Trim)

                    If TCP.StartServe() Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If

                    ' The handlers for modules going online or offline, and for incoming hex data,
                    ' are attached after the start attempt, whatever its result.
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True

                Case "UDP"
                    ' The UDP server takes its address and port in its constructor, while the TCP
                    ' server has them set as properties.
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
            End Select

            BtnPort.Enabled = False
            TabControl1.Enabled = True
            TabControl1.Enabled = True
            CmbCommModel.Enabled = False
        Catch ex As Exception
            ' Any other failure is logged with the model, the channel and the time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" + ex.Message + "时间:" & Now.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Records an ID that came online. The lock is taken on GPRSOnLineList itself, so any code
    ''' locking the same list cannot run alongside the add.
    ''' </summary>
    Private Sub GPRSOnLineEvent(ID As String, IP As String, Port As Integer)
        Dim StrGPRSOnLineList As String
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            ' The module that came online is the one the requests go to.
            If Val(ID) <> 0 Then SelectedID = ID

            StrGPRSOnLineList = "ID:" & ID.ToString.Trim & "IP:" & IP.Trim & "Port:" & Port.ToString.Trim
        End SyncLock
    End Sub
    ''' <summary>
    ''' Adds the offline ID under a lock on GPRSOffLineList, the same way as the online list.
    ''' </summary>
    Private Sub GPRSOffLineEvent(ID As Long, IP As String, Port As Integer)

        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Closes the channel of the current mode and returns the buttons to their pre-start state. The
    ''' tabs are disabled, so no polling page can be used without a channel.
    ''' </summary>
    Private Sub ButnStop_Click(sender As Object, e As EventArgs) Handles ButnStop.Click

        ServerStarted = False
        Select Case CmbCommModel.Text
            Case "串口"
                LocalData.SerialPort1.Close()
                TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim() & "已经关闭."
            Case "UDP"
                If Not UDP Is Nothing Then
                    UDP.StopServe()
                    TL2.Text = "服务状态: 服务已经关闭."
                End If
            Case "TCP"
                If Not TCP Is Nothing Then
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

    ''' <summary>
    ''' Checking the box builds the column list for the current model and creates the save table
    ''' before TimerSave is enabled, so the first save finds its table. Unchecking only hides the
    ''' group: TimerSave keeps ticking but saves nothing while the box is clear.
    ''' </summary>
    Private Sub ChkSave_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked Then
            GSave.Visible = True
            Try
                Dim strField As String = ""
                Select Case LocalData.EquipData.ModName.Trim
                    Case "MODBUS84"
                        strField = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,频率,进线A相电流,进线B相电流,进线C相电流,进线N相电流,"
                        strField &= "进线总有功功率,进线总无功功率,进线总功率因数,进线A相有功功率,进线B相有功功率,进线C相有功功率,进线A相无功功率,进线B相无功功率,"
                        strField &= "进线C相无功功率,进线A相视在功率,进线B相视在功率,进线C相视在功率,进线A相功率因数,进线B相功率因数,进线C相功率因数,"
                        strField &= "进线总有功电能,进线总无功电能,进线A相有功电能,进线B相有功电能,进线C相有功电能,进线A相无功电能,进线B相无功电能,进线C相无功电能"

                    ' These two models add six total-harmonic columns, for the three voltages and
                    ' three currents, ahead of the same columns the first model uses.
                    Case "MODBUS60", "MODBUS30"
                        strField = "通讯类型,通讯方式,地址,采集时间,A相电压总谐波,B相电压总谐波,C相电压总谐波,进线A相电流总谐波,进线B相电流总谐波,进线C相电流总谐波,A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,频率,进线A相电流,进线B相电流,进线C相电流,进线N相电流,"
                        strField &= "进线总有功功率,进线总无功功率,进线总功率因数,进线A相有功功率,进线B相有功功率,进线C相有功功率,进线A相无功功率,进线B相无功功率,"
                        strField &= "进线C相无功功率,进线A相视在功率,进线B相视在功率,进线C相视在功率,进线A相功率因数,进线B相功率因数,进线C相功率因数,"
                        strField &= "进线总有功电能,进线总无功电能,进线A相有功电能,进线B相有功电能,进线C相有功电能,进线A相无功电能,进线B相无功电能,进线C相无功电能"

                End Select

                LocalData.CreateTestSaveTable(strField)
                TimerSave.Enabled = True

            Catch ex As Exception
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
    ''' On each tick, decides whether the current time falls on a save point and, if so, calls
    ''' LocalData.SaveHis.
    ''' </summary>
    Private Sub TimerSave_Tick(sender As Object, e As EventArgs) Handles TimerSave.Tick
        Try
            Dim isSave As Boolean = False
            If ChkSave.Checked Then '临时标记
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then

                    ' In hour mode, a span of 2 saves at 00:00, 02:00 and so on up to 22:00, that
                    ' is, whenever the hour divides by the span and the minute is 0.
                    If Now.Hour Mod CDbl(TxtSaveSpan.Text) = 0 And Now.Minute = 0 Then
                        isSave = True
                    Else

                    End If

                Else

                    ' In minute mode, a span of 15 saves at minutes 0, 15, 30 and 45 of every
                    ' hour.
                    If Now.Minute Mod CDbl(TxtSaveSpan.Text) = 0 Then
                        isSave = True
                    Else
                    End If
                End If

                If isSave Then
                    isSave = False

                    LocalData.SaveHis()
                End If
            End If
        Catch ex As Exception
            ' A span that is not a number stops the saving (ChkSave cleared) and the error is shown.
            ChkSave.Checked = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Refreshes the clock in the status bar on every tick.
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Sends the search command for one address per tick, from StartAddr up to StopAddr, then
    ''' restores the search controls.
    ''' </summary>
    Private Sub TimSearchData_Tick(sender As Object, e As EventArgs) Handles TimSearchData.Tick
        Dim Cmd() As Byte
        Try
            ' StopAddr is included. A range of 1 to 3 queries 1, 2 and 3 on three ticks and ends
            ' the search on the fourth, after the wait for the reply of 3.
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

                Case "MODBUS84"
                    Dim md As New Modbus84
                    ' The command is built for SearchAddr here, whereas the baud-rate probe always
                    ' uses address 0.
                    Cmd = md.SearchSingleCmd(SearchAddr)
                Case "MODBUS60", "MODBUS30"
                    Dim md As New Modbus60
                    Cmd = md.SearchSingleCmd(SearchAddr)
            End Select
            LocalData.AddArr(Cmd, True)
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

            ' The wait sets the timer interval, so the next address is probed after it without
            ' blocking the UI thread. The pause is read in every mode.
            TimSearchData.Interval = mWaitValue + 1300
            SearchAddr = SearchAddr + 1
        Catch ex As Exception
            ' A failed send ends the search, so the prompt is shown once and not on every tick.
            BtnStopSearch_Click(sender, e)
            ' A closed serial port gets a prompt to the user, while any other error is only
            ' logged.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then

                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "搜索设备 报错:" & ex.Message & "时间:" & Now.ToString)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Checks the range and starts TimSearchData from StartAddr, opening the serial port first if
    ''' it is closed.
    ''' </summary>
    Private Sub BtnStartSearch_Click(sender As Object, e As EventArgs) Handles BtnStartSearch.Click
        If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then LocalData.SerialPort1.Open()
        ' Start may not be above stop, and the range must lie within 0 to 247. For example, 5 to 3
        ' or 0 to 250 is refused, and an empty box counts as 0.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        ' The list is cleared so it starts empty for this search.
        LVAddr.Items.Clear()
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
    ''' Leaving the first tab copies the devices to poll into the LocalData.Mod* arrays and
    ''' CmbDtAddr. An address outside 1 to 247 sends the user back to tab 0.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        If Not TabControl1.SelectedIndex = 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            IsFirstSelectTab = False
            If RadioButton1.Checked Then '单个设备招测时
                ' In single-device mode each array has one element taken from the text boxes. CInt
                ' throws if a box is not numeric: the error is shown and the first tab kept.
                ReDim LocalData.ModAddr(0), LocalData.ModU0(0), LocalData.ModI0(0), LocalData.Modubb(0), LocalData.ModIbb(0)
                Try
                    LocalData.ModAddr(0) = CInt(TxtAddr.Text)
                    LocalData.ModU0(0) = CInt(TxtU0.Text)
                    LocalData.ModI0(0) = CInt(TxtI0.Text)
                    LocalData.Modubb(0) = CInt(TxtUbb.Text)
                    LocalData.ModIbb(0) = CInt(TxtIbb.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    TabControl1.SelectedIndex = 0
                    Exit Sub
                End Try
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf RadioButton2.Checked Then
                Dim i, MaxI As Integer

                ' With three rows MaxI is 3, and each array gets indexes 0 to 2. An empty list
                ' gives zero-length arrays and leaves CmbDtAddr empty, which the count check below
                ' allows for.
                MaxI = LVAddr.Items.Count()
                ReDim LocalData.ModAddr(MaxI - 1), LocalData.ModU0(MaxI - 1), LocalData.ModI0(MaxI - 1), LocalData.Modubb(MaxI - 1), LocalData.ModIbb(MaxI - 1)
                CmbDtAddr.Items.Clear()
                For i = 0 To MaxI - 1

                    ' Columns 1 to 5 map to address, U0, I0, ubb and Ibb, the same order
                    ' LVAddr_SelectedIndexChanged uses for the text boxes.
                    LocalData.ModAddr(i) = LVAddr.Items.Item(i).SubItems(1).Text.Trim()
                    LocalData.ModU0(i) = LVAddr.Items.Item(i).SubItems(2).Text.Trim()
                    LocalData.ModI0(i) = LVAddr.Items.Item(i).SubItems(3).Text.Trim()
                    LocalData.Modubb(i) = LVAddr.Items.Item(i).SubItems(4).Text.Trim()
                    LocalData.ModIbb(i) = LVAddr.Items.Item(i).SubItems(5).Text.Trim()

                    CmbDtAddr.Items.Add(LVAddr.Items.Item(i).SubItems(1).Text.Trim())

                Next
                If CmbDtAddr.Items.Count > 0 Then                '选中地址
                    CmbDtAddr.SelectedIndex = 0
                End If
            End If

        End If

    End Sub
End Class
