' Scans a range of bus addresses for devices, saves test data on a clock schedule, and stops the
' selected transport. BtnStartSearch_Click checks the range, sets SearchAddr and starts
' TimSearchData. Each tick then builds a search frame for the module and protocol type in
' LocalData.EquipData, sends it over the serial port, UDP or TCP, and moves to the next address.
' The search ends when the range runs out, on BtnStopSearch_Click, or on an error. ChkSave creates
' the save table and starts TimerSave, which calls SaveHis when the clock matches the chosen span.
' The first switch away from tab 0 fills LocalData.ModAddr and CmbDtAddr from either the single
' address or the search results, guarded by IsFirstSelectTab.
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

    '--------------------------搜索------------------------------
    '-------------------------------------------
    '--------------------------------------------------
#Region "通讯与设置"
    ''' <summary>
    ''' Shuts down whichever transport CmbCommModel names. For UDP and TCP the Nothing checks mean
    ''' that stopping before a server object exists only resets the controls.
    ''' </summary>
    Private Sub ButnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStop.Click
        ServerStarted = False
        '-----------------------------------
        Select Case CmbCommModel.Text
            Case "串口"
                SerialPort1.Close() '关闭串口
                ' PortName can still be read after Close, so the label names the port that was
                ' just closed.
                TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经关闭."
            Case "UDP"
                If UDP IsNot Nothing Then
                    UDP.StopServe() '停止UDP服务
                    TL2.Text = "服务状态: 服务已经关闭."
                End If
            Case "TCP"
                If TCP IsNot Nothing Then
                    TCP.StopServe() '停止TCP服务
                    TL2.Text = "服务状态: 服务已经关闭."
                End If
        End Select
        '------------------------------------------
        TabControl1.Enabled = False
        ' TabControl1 is disabled so no page can send while the transport is down, and the mode
        ' combo and start buttons are enabled again so a new transport can be chosen.
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked = True Then
            GSave.Visible = True
            ' The table is created each time the box is checked, before TimerSave is enabled, so a
            ' failed creation never turns on the timer.
            Try '初始化测试数据保存到数据库
                Dim FieldStr As String = ""
                ' Field list depends on module: IXTETOR9015 and IXTETOR9017 add a protocol column and 12
                ' channels, IXTETOR9018 a protocol column and 6 channels. Any other name passes an empty list.
                Select Case LocalData.EquipData.ModName.Trim
                    Case "IXTETOR9015", "IXTETOR9017"
                        FieldStr = "通讯类型,通讯方式,地址,采集时间,协议类型,通道0,通道1,通道2,通道3,通道4,通道5,通道6,通道7,通道8,通道9,通道10,通道11"
                    Case "IXTETOR9018"
                        FieldStr = "通讯类型,通讯方式,地址,采集时间,协议类型,通道0,通道1,通道2,通道3,通道4,通道5"
                End Select
                LocalData.CreateTestSaveTable(FieldStr)
                TimerSave.Enabled = True
            Catch ex As Exception
                ' The rethrown exception carries only the message, and ChkSave stays checked with
                ' GSave visible.
                Throw New Exception(ex.Message)
            End Try
        Else '停止保存
            ' TimerSave is not disabled here; its tick saves nothing while ChkSave is unchecked.
            GSave.Visible = False
        End If
    End Sub

    '设置单选/多选
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Each combination is tested explicitly, so if neither or both buttons are checked the
        ' group visibility is left unchanged.
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim flag As Boolean = False
            If ChkSave.Checked Then
                ' The hour rule runs only when RbtnHour is checked and RbtnMinute is not; every
                ' other state, including neither checked, falls to the minute rule.
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    ' With span 2, 14:00 gives 14 Mod 2 = 0 and saves, while 15:00 does not. A
                    ' span of 0 gives NaN from Mod with a Double, which never equals 0, so nothing
                    ' is saved and no error is raised.
                    If Now.Hour Mod CDbl(TxtSaveSpan.Text) = 0 And Now.Minute = 0 Then
                        flag = True
                    End If
                Else
                    ' With span 15 the save fires in minutes 0, 15, 30 and 45. Every tick inside a
                    ' matching minute saves, so the number of saves per minute depends on
                    ' TimerSave's interval.
                    If Now.Minute Mod CDbl(TxtSaveSpan.Text) = 0 Then
                        flag = True
                    End If
                End If
                If flag = True Then
                    flag = False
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
        ' Refreshes the clock label on each Timer1 tick.
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub
#End Region
   
    ''''''''''''''''''''''''''''''''''''''''''搜索数据轮询操作''''''''''''''''''''''
    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        ' Each tick sends one probe and returns without waiting for the reply, so the UI thread
        ' stays free to receive it.
        Try
            ' StopAddr itself is probed; the search ends on the next tick, after the wait for its
            ' reply.
            If SearchAddr > StopAddr Then
                ' The timer is stopped before the modal message box so no further ticks fire while
                ' the box is open.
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
            ' Shows the address about to be probed.
            LblSearchAddr.Text = SearchAddr
            ' CommandName is set before the frame is written, so it is already in place when a
            ' reply can arrive.
            CommandName = "搜索设备"
            Dim AscStr As String = "" '十进制数
            Dim HexArr() As Byte '十六进制数
            ' Val of an empty or non-numeric pause gives 0, which leaves only the fixed 300 ms
            ' between probes.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            ' A module name with no case here sends nothing, yet the interval is still set and
            ' SearchAddr still advances, so the scan runs through the range silently.
            Select Case LocalData.EquipData.ModName.Trim '通过模块名判断
                Case "IXTETOR9015"
                    Dim Hnd As New IXTETOR9015
                    ' ProtocolType 0 sends an ASCII string from SearchDataAsc, 1 sends bytes from
                    ' SearchDataHex, and any other value sends bytes from SearchData.
                    If LocalData.EquipData.ProtocolType = 0 Then
                        AscStr = Hnd.SearchDataAsc(SearchAddr)
                        ' Each outgoing frame is passed to LocalData.AddArr before it is sent.
                        LocalData.AddArr(AscStr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' mSendLength is set only in serial mode. It holds the character
                                ' count for ASCII frames and the byte count for binary ones, where
                                ' UBound + 1 equals Length.
                                mSendLength = AscStr.Length
                                ' Discarding both buffers stops bytes left over from the previous
                                ' address being read as this address's reply.
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(AscStr, 0, AscStr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                ' UDP converts SelectedID with Val, while TCP passes it unchanged.
                                ' Neither network branch updates Lblinf.
                                UDP.Send(Val(SelectedID), AscStr)
                            Case "TCP"
                                TCP.Send(SelectedID, AscStr)
                        End Select
                    ElseIf LocalData.EquipData.ProtocolType = 1 Then
                        HexArr = Hnd.SearchDataHex(SearchAddr)
                        LocalData.AddArr(HexArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(HexArr) + 1
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(HexArr, 0, HexArr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), HexArr)
                            Case "TCP"
                                TCP.Send(SelectedID, HexArr)
                        End Select
                    Else
                        HexArr = Hnd.SearchData(SearchAddr)
                        LocalData.AddArr(HexArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(HexArr) + 1
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(HexArr, 0, HexArr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), HexArr)
                            Case "TCP"
                                TCP.Send(SelectedID, HexArr)
                        End Select
                    End If
                ' IXTETOR9017 follows the same three protocol branches as IXTETOR9015. Any change
                ' to sending must be repeated in all nine send blocks.
                Case "IXTETOR9017"
                    Dim Hnd As New IXTETOR9017
                    If LocalData.EquipData.ProtocolType = 0 Then
                        AscStr = Hnd.SearchDataAsc(SearchAddr)
                        LocalData.AddArr(AscStr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = AscStr.Length
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(AscStr, 0, AscStr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), AscStr)
                            Case "TCP"
                                TCP.Send(SelectedID, AscStr)
                        End Select
                    ElseIf LocalData.EquipData.ProtocolType = 1 Then
                        HexArr = Hnd.SearchDataHex(SearchAddr)
                        LocalData.AddArr(HexArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(HexArr) + 1
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(HexArr, 0, HexArr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), HexArr)
                            Case "TCP"
                                TCP.Send(SelectedID, HexArr)
                        End Select
                    Else
                        HexArr = Hnd.SearchData(SearchAddr)
                        LocalData.AddArr(HexArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(HexArr) + 1
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(HexArr, 0, HexArr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), HexArr)
                            Case "TCP"
                                TCP.Send(SelectedID, HexArr)
                        End Select
                    End If
                ' IXTETOR9018 repeats the same protocol and transport branches.
                Case "IXTETOR9018"
                    Dim Hnd As New IXTETOR9018
                    If LocalData.EquipData.ProtocolType = 0 Then
                        AscStr = Hnd.SearchDataAsc(SearchAddr)
                        LocalData.AddArr(AscStr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = AscStr.Length
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(AscStr, 0, AscStr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), AscStr)
                            Case "TCP"
                                TCP.Send(SelectedID, AscStr)
                        End Select
                    ElseIf LocalData.EquipData.ProtocolType = 1 Then
                        HexArr = Hnd.SearchDataHex(SearchAddr)
                        LocalData.AddArr(HexArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(HexArr) + 1
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(HexArr, 0, HexArr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), HexArr)
                            Case "TCP"
                                TCP.Send(SelectedID, HexArr)
                        End Select
                    Else
                        HexArr = Hnd.SearchData(SearchAddr)
                        LocalData.AddArr(HexArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(HexArr) + 1
                                SerialPort1.DiscardInBuffer() '清空线程，准备通讯
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(HexArr, 0, HexArr.Length)
                                Lblinf.Text = "通讯状态: 正在搜索设备..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), HexArr)
                            Case "TCP"
                                TCP.Send(SelectedID, HexArr)
                        End Select
                    End If
            End Select
             
            ' TxtPause is in seconds, so "0.5" waits 500 + 300 = 800 ms before the next address.
            ' The pause is read in every mode. The wait sets the timer interval, so the next
            ' address is probed after it without blocking the UI thread.
            TimSearchData.Interval = mWaitValue + 300
            ' With start 1 and stop 3, the ticks probe 1, 2 and 3, and the fourth tick sees 4 > 3
            ' and ends the search.
            SearchAddr += 1
        Catch ex As Exception
            ' Any error stops the search, so the timer sends no more and shows one message.
            BtnStopSearch_Click(sender, e)
            ' A closed port in serial mode is reported with a specific hint instead of the
            ' exception text, and only one message is shown because the timer was stopped first.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Starts a scan of the address range; the timer sends the probes.
    ''' </summary>
    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        ' Opens the serial port in serial mode only, and before the range check, so a rejected
        ' range still leaves it open.
        If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then SerialPort1.Open()
        ' A range such as 0 to 247 passes, while start 10 with stop 5 or a stop of 248 fails.
        ' Non-numeric text converts to 0 through Val, so an unreadable start is treated as address
        ' 0.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        '''''''''''''''''''''''''''''''''''''''''''
        LVAddr.Items.Clear()
        ' Enabling the timer before SearchAddr is set is harmless, because ticks run on the UI
        ' thread only after this handler returns. The first tick waits for whatever interval the
        ' timer last had.
        TimSearchData.Enabled = True
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        ' The scan begins at the start address; StopAddr is the last address probed.
        SearchAddr = StartAddr
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Validation and array setup happen only when leaving page 0.
        If TabControl1.SelectedIndex <> 0 Then '不是页面一则没有执行该页面的代码
            ' Val of empty text is 0, so an empty address fails this check.
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                ' Setting the index back to 0 raises this event again, and the check above makes
                ' that call do nothing.
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            '-----------------------停止单通道---------------
            BtnStopGather_Click(sender, e)
            '-----------------------------------------------
            If IsFirstSelectTab = True Then
                ' Cleared so the arrays are built once; while it stays False, later tab switches
                ' reuse the existing ModAddr and CmbDtAddr contents.
                IsFirstSelectTab = False
                If RadioButton1.Checked = True Then
                    ' Single-device mode uses one-element arrays holding the typed address.
                    ReDim LocalData.ModAddr(0)
                    ' An address that is not a number shows the error and keeps the first tab; the
                    ' arrays are built on the next switch.
                    Try
                        LocalData.ModAddr(0) = TxtAddr.Text
                    Catch ex As Exception
                        IsFirstSelectTab = True
                        MessageBox.Show(ex.Message)
                        TabControl1.SelectedIndex = 0
                        Exit Sub
                    End Try
                    ' U0 is kept only for modules other than IXTETOR9017 and IXTETOR9015.
                    If LocalData.EquipData.ModName <> "IXTETOR9017" And LocalData.EquipData.ModName <> "IXTETOR9015" Then
                        ' For IXTETOR9015 and IXTETOR9017, ModU0 is not resized here and keeps its
                        ' earlier contents.
                        ReDim LocalData.ModU0(0)
                        LocalData.ModU0(0) = Val(TxtU0.Text)
                    End If

                    '刷新地址
                    CmbDtAddr.Items.Clear()
                    ' The combo gets the single address and selects it, so the data pages start on
                    ' that device.
                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0
                ElseIf RadioButton2.Checked = True Then
                    ' Multi-device mode takes its addresses from the search results in LVAddr.
                    Dim Len As Integer = LVAddr.Items.Count '获取搜索到的设备总数
                    ' With no search results, Len is 0 and ReDim with an upper bound of -1 creates
                    ' empty arrays, which leaves CmbDtAddr empty.
                    ReDim LocalData.ModAddr(Len - 1) '重定义长度
                    ' ModU0 is sized to match but is not filled in this mode, so each element
                    ' keeps its default value.
                    ReDim LocalData.ModU0(Len - 1) '重定义长度
                    '刷新地址
                    CmbDtAddr.Items.Clear()
                    For i As Integer = 0 To Len - 1
                        ' The address is read from the second column of each search-result row.
                        LocalData.ModAddr(i) = LVAddr.Items(i).SubItems(1).Text.Trim
                        CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim)
                    Next
                    ' The guard avoids selecting index 0 in an empty combo, which would throw.
                    If CmbDtAddr.Items.Count > 0 Then CmbDtAddr.SelectedIndex = 0
                End If
            End If
        End If
    End Sub
    '---------------------停止搜索采集---------------------------------
    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        ' Stopping only raises IsStopSingleSearch and resets the buttons; the running search must
        ' check that flag to stop.
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        ' Set after the buttons are reset, so the controls are usable again before the search sees
        ' the flag.
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub
    ''' <summary>
    ''' Called by the user and by the search timer's error handler. It stops the timer but leaves
    ''' the serial port open, so a new search can reuse it.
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
