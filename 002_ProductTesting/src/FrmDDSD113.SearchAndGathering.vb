' Runs the communication side of a meter test form: it closes the serial, UDP or TCP link, scans
' an address range for meters, reads electrical values and energy from one meter or from several
' in turn, and saves readings on a time schedule. Searching and gathering each run from a WinForms
' timer. TimSearchData sends one probe per tick and advances SearchAddr, while TimReadData sends
' two requests per tick to the meter at LoopModNum, with a pause between them. Every send logs the
' frame with LocalData.AddArr and then chooses the transport by CmbCommModel.Text. The
' LocalData.Mod* arrays are filled on the first switch away from the first tab, and the gathering
' code indexes them by combo box position.
Imports System.Threading
Partial Public Class FrmDDSD113
    Inherits Form

    ''' <summary>
    ''' Clears ServerStarted and closes only the link that matches the current mode; the UDP and TCP
    ''' servers are stopped only if they exist. Disabling TabControl1 blocks searching and gathering
    ''' until a link is started again.
    ''' </summary>
    Private Sub ButnStop_Click(sender As System.Object, e As System.EventArgs) Handles ButnStop.Click
        ServerStarted = False
        ' The mode is matched by the exact combo box text. Any other text closes nothing, but the
        ' buttons below are still reset.
        Select Case CmbCommModel.Text
            Case "串口"
                LocalData.SerialPort1.Close()
                TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经关闭."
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
    ''' Turning the box on shows the save group, creates the save table for the current model and
    ''' starts TimerSave. Turning it off only hides the group; TimerSave keeps ticking, but its
    ''' handler saves nothing while ChkSave is clear.
    ''' </summary>
    Private Sub ChkSave_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked = True Then
            GSave.Visible = True
            Try
                Dim StrSql As String
                ' Other models get only the four common columns. DDSD11380 gets 12: the four
                ' common ones, five electrical values and three energy totals, named as the driver names them.
                StrSql = "通讯类型,通讯方式,地址,采集时间,"
                Select Case LocalData.EquipData.ModName.Trim
                    Case "DDSD11380"
                        StrSql = "通讯类型,通讯方式,地址,采集时间,相电压,相电流,有功功率,功率因数,频率,"
                        StrSql = StrSql & "组合有功电能,正向有功电能,反向有功电能"

                End Select
                ' The column list is passed as one comma-separated string.
                LocalData.CreateTestSaveTable(StrSql)
                TimerSave.Enabled = True
                Exit Sub
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        Else
            GSave.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the single-address group when RadioButton1 alone is checked and the range group when
    ''' RadioButton2 alone is checked. In any other state both groups stay as they were.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Saves are chosen by the clock alone. In hour mode a span of 2 saves at minute 0 of hours 0,
    ''' 2, 4 and so on. In minute mode a span of 15 saves at minutes 0, 15, 30 and 45. Every tick
    ''' that falls inside a matching minute calls SaveHis.
    ''' </summary>
    Private Sub TimerSave_Tick(sender As System.Object, e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim IsSave As Boolean = False
            If ChkSave.Checked Then
                If RbtnHour.Checked And RbtnMinute.Checked = False Then
                    ' TxtSaveSpan_TextChanged raises any value below 1, blank or 0 included, to 1,
                    ' so Mod is never given a zero span from that box.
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
                    LocalData.SaveHis()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' A span that is not a number stops the saving (ChkSave cleared) and the error is shown.
            ChkSave.Checked = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Each tick probes one address: it builds the model's search frame, logs it, sends it on the
    ''' current link, sets the next interval and advances SearchAddr.
    ''' </summary>
    Private Sub TimSearchData_Tick(sender As System.Object, e As System.EventArgs) Handles TimSearchData.Tick
        Dim SendBuf As Byte() = Nothing
        Try
            ' StopAddr itself is probed; the search ends on the next tick, after the wait for its
            ' reply.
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
            ' Shows the address that is about to be probed.
            LblSearchAddr.Text = SearchAddr
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim DS = New DDSD11380
                    SendBuf = DS.SearchSingle(SearchAddr)
            End Select
            LocalData.AddArr(SendBuf, True)
            ' The pause box is in seconds and is read in every mode.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            Select Case CmbCommModel.Text
                Case "串口"
                    ' mSendLength is set only for serial sends; UDP and TCP leave it unchanged.
                    mSendLength = UBound(SendBuf) + 1
                    ' Both buffers are emptied before writing, so bytes left over from the
                    ' previous probe are not mixed with this exchange.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(SendBuf, 0, SendBuf.Length)
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                Case "UDP"
                    ' UDP takes SelectedID as a number, while TCP takes it as it stands.
                    UDP.Send(Val(SelectedID), SendBuf)
                Case "TCP"
                    TCP.Send(SelectedID, SendBuf)
            End Select
            ' The pause in seconds plus 200 ms sets the timer interval, so the meter can answer
            ' before the next address is tried without blocking the UI thread; a pause of 1 gives
            ' 1200 ms.
            TimSearchData.Interval = mWaitValue + 200
            ' Advances after sending, so the next tick probes the next address once the interval
            ' set above has passed.
            SearchAddr = SearchAddr + 1
        Catch ex As Exception
            ' In serial mode a closed port stops the search. Other errors are logged and the
            ' search moves on to the next address, or ends after StopAddr.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "搜索设备 报错:" & ex.Message & "时间:" & Now.ToString)
            ' An error at StopAddr ends the search directly, without the finished message. For a
            ' range of 1 to 3, an error at 2 moves on to 3, and an error at 3 stops the search.
            If SearchAddr < StopAddr Then
                SearchAddr = SearchAddr + 1
            Else
                BtnStopSearch_Click(sender, e)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Prepares and starts the address scan. The port is opened before the range is checked, so a
    ''' rejected range still leaves the serial port open.
    ''' </summary>
    Private Sub BtnStartSearch_Click(sender As System.Object, e As System.EventArgs) Handles BtnStartSearch.Click
        ' The serial port is opened only in serial mode. If Open fails, the search does not start.
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
            Try
                LocalData.SerialPort1.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If
        ' Requires start ≤ stop, start ≥ 0 and stop ≤ 247. For example, 5 to 3 is refused and 0 to
        ' 247 is accepted. Text that is not a number reads as 0 through Val.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        ' Old results are cleared because the list is read later, on the tab switch in range mode,
        ' to build the meter arrays.
        LVAddr.Items.Clear()
        ' The timer is enabled before the addresses are set. Its first tick runs on the UI thread
        ' only after this handler returns, so the fields are already filled by then.
        TimSearchData.Enabled = True
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        SearchAddr = StartAddr
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        ' The mode buttons stay locked while the search runs, so single and range mode cannot be
        ' switched mid-scan.
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub
    ''' <summary>
    ''' Any tab other than the first requires a valid TxtAddr of 1 to 247, even in range mode, and
    ''' stops gathering. The meter arrays are built only on the first such switch. In this file
    ''' IsFirstSelectTab is set back to True only when a box fails to convert, so later edits to the
    ''' boxes or new search results do not reach the arrays.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            ' Called on every switch, so polling stops and the gather buttons return to their idle
            ' state.
            BtnStopGather_Click(sender, e)
            If IsFirstSelectTab Then
                IsFirstSelectTab = False
                If RadioButton1.Checked Then
                    ' Single mode keeps exactly one meter, at index 0, with upper bound 0.
                    ReDim LocalData.ModAddr(0)
                    ReDim LocalData.ModU0(0)
                    ReDim LocalData.ModI0(0)
                    ReDim LocalData.Modubb(0)
                    ReDim LocalData.ModIbb(0)
                    ' A box that is not a number shows the error and keeps the first tab; the arrays
                    ' are built on the next switch.
                    Try
                        LocalData.ModAddr(0) = TxtAddr.Text
                        LocalData.ModU0(0) = TxtU0.Text
                        LocalData.ModI0(0) = TxtI0.Text
                        LocalData.Modubb(0) = TxtUbb.Text
                        LocalData.ModIbb(0) = TxtIbb.Text
                    Catch ex As Exception
                        IsFirstSelectTab = True
                        MessageBox.Show(ex.Message)
                        TabControl1.SelectedIndex = 0
                        Exit Sub
                    End Try
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0
                ElseIf RadioButton2.Checked Then
                    ' With no search results, icount is 0, so ReDim with -1 leaves empty arrays
                    ' and the combo box empty.
                    Dim icount As Integer = LVAddr.Items.Count
                    ReDim LocalData.ModAddr(icount - 1)
                    ReDim LocalData.ModU0(icount - 1)
                    ReDim LocalData.ModI0(icount - 1)
                    ReDim LocalData.Modubb(icount - 1)
                    ReDim LocalData.ModIbb(icount - 1)
                    CmbDtAddr.Items.Clear()
                    For i As Integer = 0 To icount - 1
                        ' Sub-item 1 holds the address (2 and 3 model and version); the meter has
                        ' no U0/I0/Ubb/Ibb columns, so they come from the boxes as in single mode.
                        LocalData.ModAddr(i) = LVAddr.Items(i).SubItems(1).Text.Trim
                        LocalData.ModU0(i) = TxtU0.Text
                        LocalData.ModI0(i) = TxtI0.Text
                        LocalData.Modubb(i) = TxtUbb.Text
                        LocalData.ModIbb(i) = TxtIbb.Text
                        CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim)
                    Next
                    ' The guard keeps SelectedIndex from being set on an empty list, which would
                    ' throw.
                    If CmbDtAddr.Items.Count > 0 Then
                        CmbDtAddr.SelectedIndex = 0
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only restores the buttons and sets IsStopSingleSearch; it stops no timer itself.
    ''' </summary>
    Private Sub BtnStopZNJC_Click(sender As System.Object, e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub
    ''' <summary>
    ''' Also called from the search tick when an error ends the scan; unlike a normal end, it shows
    ''' no message.
    ''' </summary>
    Private Sub BtnStopSearch_Click(sender As System.Object, e As System.EventArgs) Handles BtnStopSearch.Click
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads the meter chosen in CmbDtAddr once: it sends the ReadData frame, waits, then sends the
    ''' ReadElec frame and waits again. With a pause of 1, each wait is 2000 ms. Only serial mode
    ''' updates mWaitValue here, so UDP and TCP wait with the last value set elsewhere.
    ''' </summary>
    Private Sub BtnManual_Click(sender As System.Object, e As System.EventArgs) Handles BtnManual.Click
        Dim SendBuf As Byte()
        Try
            LocalData.CommandName = "读取基本电参数"
            ' CStr(Val(...)) shows only the leading number of the box, so "12abc" appears as 12.
            LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址"
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim DS = New DDSD11380
                    SendBuf = DS.ReadData(Val(CmbDtAddr.Text))
                    LocalData.AddArr(SendBuf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(SendBuf) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendBuf, 0, SendBuf.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendBuf)
                        Case "TCP"
                            TCP.Send(SelectedID, SendBuf)
                    End Select
                    ' This wait gives the meter time to answer the first request before the second
                    ' one is sent.
                    LocalData.Delay(mWaitValue + 1000)
                    SendBuf = DS.ReadElec(Val(CmbDtAddr.Text))
                    LocalData.AddArr(SendBuf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendBuf, 0, SendBuf.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendBuf)
                        Case "TCP"
                            TCP.Send(SelectedID, SendBuf)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            ' A closed serial port produces a prompt instead of an entry in the error log.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电参数和电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick reads one meter with the same two-request sequence as the manual read. In loop
    ''' mode the combo box follows LoopModNum; otherwise LoopModNum follows the user's selection.
    ''' </summary>
    Private Sub TimReadData_Tick(sender As System.Object, e As System.EventArgs) Handles TimReadData.Tick
        Dim SendBuf As Byte()
        Try
            ' The flag lets a tick that is already queued stop the timer after BtnStopGather_Click
            ' has run.
            If IsStopGather Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked Then
                ' Wraps back to the first meter if the index has passed the array end. Together
                ' with the Mod step at the end of the tick, three meters are polled in the order
                ' 0, 1, 2, 0.
                If LoopModNum > UBound(LocalData.ModAddr) Then
                    LoopModNum = 0
                End If
                CmbDtAddr.SelectedIndex = LoopModNum
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
            End If
            ' The label shows the address from the array at LoopModNum, not the combo box text.
            LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim DS = New DDSD11380
                    SendBuf = DS.ReadData(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(SendBuf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(SendBuf) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendBuf, 0, SendBuf.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendBuf)
                        Case "TCP"
                            TCP.Send(SelectedID, SendBuf)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
                    SendBuf = DS.ReadElec(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(SendBuf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendBuf, 0, SendBuf.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendBuf)
                        Case "TCP"
                            TCP.Send(SelectedID, SendBuf)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
            '轮询下一台
            If CheckXunHuan.Checked Then LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The manual read, loop box, history link and save settings are disabled while polling, so the
    ''' meter choice and save settings stay fixed during a run. IsStopGather must be cleared, or the
    ''' first tick would disable the timer again.
    ''' </summary>
    Private Sub BtnStartGather_Click(sender As System.Object, e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        TimReadData.Enabled = True
        IsStopGather = False
        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub
    ''' <summary>
    ''' Mirrors BtnStartGather_Click; it is also called on every switch to a tab other than the
    ''' first.
    ''' </summary>
    Private Sub BtnStopGather_Click(sender As System.Object, e As System.EventArgs) Handles BtnStopGather.Click
        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        IsStopGather = True
        CheckXunHuan.Enabled = True
        BtnQuery.Enabled = True
        GSave.Enabled = True
    End Sub
    ''' <summary>
    ''' The history form opens modally, so this form waits until it closes.
    ''' </summary>
    Private Sub BtnQuery_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub
    ''' <summary>
    ''' Writes the current type and span onto every row of the settings table and saves them through
    ''' Logic.Edit. If the table has no rows, nothing is stored and no message appears.
    ''' </summary>
    Private Sub BtnSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnSet.Click
        Dim sqlstr As String
        sqlstr = "select * from 存储设置 "
        Dim dt As DataTable
        dt = Logic.GetDataTable(sqlstr)
        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                ' The hour type is stored only under the same test TimerSave_Tick uses, so the
                ' stored type matches the mode the timer applies.
                If RbtnHour.Checked And RbtnMinute.Checked = False Then
                    row("存储类型") = "小时"
                Else
                    row("存储类型") = "分钟"
                End If
                row("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(dt)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the span at 1 or more; for example, "0" or a blank box becomes "1".
    ''' </summary>
    Private Sub TxtSaveSpan_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' Replaces the address at the selected position with TxtSetAddr, then reopens the serial port
    ''' with the chosen baud rate and "parity,databits,stopbits" setting. For example, "e,8,1" gives
    ''' even parity, 8 data bits and one stop bit. A setting without exactly three parts leaves
    ''' parity, data bits and stop bits unchanged, and an unknown letter leaves parity unchanged.
    ''' </summary>
    Private Sub SetParaDeal()
        Dim temp As Double = CmbDtAddr.SelectedIndex
        LocalData.ModAddr(temp) = Val(TxtSetAddr.Text)
        ' The list is rebuilt because its items hold the old address. Clearing it resets the
        ' selection, so the saved index is restored afterward.
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = temp
        If LocalData.SerialPort1.IsOpen = True Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            .BaudRate = CmbSetBTL.Text.Trim
            Dim arr() As String = CmbSetVerfy.Text.Trim.Split(",")
            Dim temp_a As String
            If arr.Length = 3 Then
                temp_a = arr(0)
                Select Case temp_a
                    Case "n"
                        .Parity = IO.Ports.Parity.None
                    Case "e"
                        .Parity = IO.Ports.Parity.Even
                    Case "o"
                        .Parity = IO.Ports.Parity.Odd
                End Select
                .DataBits = CInt(arr(1))
                temp_a = arr(2)
                Select Case temp_a
                    Case "1"
                        .StopBits = IO.Ports.StopBits.One
                    Case "1.5"
                        .StopBits = IO.Ports.StopBits.OnePointFive
                    Case "2"
                        .StopBits = IO.Ports.StopBits.Two
                End Select
            End If
        End With
        LocalData.SerialPort1.Open()
        ' The applied settings are stored in LocalData and shown in the status line.
        LocalData.P_BTL = Val(CmbSetBTL.Text)
        LocalData.ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim

    End Sub
    ''' <summary>
    ''' Sends one frame on the current link without waiting for a reply. Any pause before the next
    ''' frame is left to the caller. In serial mode, mSendLength and mWaitValue are refreshed from
    ''' this frame and TxtPause.
    ''' </summary>
    Private Sub SendCmd(ByVal cmd() As Byte, ByVal StateStr As String)
        LocalData.AddArr(cmd, True)
        Select Case CmbCommModel.Text
            Case "串口"
                If LocalData.IsHongWai Then
                    mSendLength = UBound(cmd) + 1
                End If
                mSendLength = UBound(cmd) + 1
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                TL2.Text = "通讯状态：" & StateStr & "..."
            Case "UDP"
                UDP.Send(Val(SelectedID), cmd)
            Case "TCP"
                TCP.Send(SelectedID, cmd)
        End Select

    End Sub
    ''' <summary>
    ''' Fills the clock boxes with two-digit text. The year keeps its last two digits. Month 3
    ''' becomes "00" &amp; "3" = "003", and its right two characters give "03". DayOfWeek gives "00"
    ''' for Sunday through "06" for Saturday.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        TxtYear.Text = Strings.Right(Now.Year.ToString.Trim, 2)
        TxtMonth.Text = Strings.Right("00" & Now.Month.ToString.Trim, 2)
        TxtDay.Text = Strings.Right("00" & Now.Day.ToString.Trim, 2)
        TxtHour.Text = Strings.Right("00" & Now.Hour.ToString.Trim, 2)
        TxtMinute.Text = Strings.Right("00" & Now.Minute.ToString.Trim, 2)
        TxtSecond.Text = Strings.Right("00" & Now.Second.ToString.Trim, 2)
        TxtWeek.Text = Strings.Right("00" & CInt(Now.DayOfWeek).ToString.Trim, 2)
    End Sub

End Class
