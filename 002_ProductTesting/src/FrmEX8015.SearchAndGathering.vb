' Runs the device address search, the manual and timed reading of electrical data and energy, and
' the periodic history saving for EX8015 and EX8016 modules. A search is started by
' BtnStartSearch_Click, and each TimSearchData tick then sends one search command over serial, UDP
' or TCP and advances SearchAddr until it passes StopAddr. The first switch away from the first
' tab builds the LocalData.Mod* arrays from either the single-address boxes or the LVAddr rows and
' fills CmbDtAddr; TimReadData and BtnManual then send a data command and an energy command for an
' address from those. None of these methods reads replies; they only set mSendLength and
' mWaitValue in form state.
Imports System.Threading

Partial Public Class FrmEX8015
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking builds the column list for the save table and starts TimerSave. Unchecking only
    ''' hides GSave and leaves TimerSave running, but TimerSave_Tick tests ChkSave first, so no
    ''' saving happens.
    ''' </summary>
    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If (ChkSave.Checked) Then
            GSave.Visible = True
            Try
                ' Any module name other than EX8015, EX8016 included, gets only these four
                ' communication columns.
                Dim str As String = "通讯类型,通讯方式,地址,采集时间,"

                Select Case LocalData.EquipData.ModName.Trim
                    Case "EX8015" '多参一体化电力智能模块
                        ' Each piece ends with a comma so the += concatenations join into one
                        ' list. The last piece has no trailing comma, so no empty column follows
                        ' the final energy field.
                        str = "通讯类型,通讯方式,地址,采集时间,路数,A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,"
                        str += "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,"
                        str += "正向有功总电能,反向有功总电能,总有功电能,正向无功总电能,反向无功总电能,总无功电能"
                End Select


                LocalData.CreateTestSaveTable(str)

                TimerSave.Enabled = True

            Catch ex As Exception
                ' The new exception carries only the message text of the failure from building the
                ' table.
                Throw New Exception(ex.Message)
            End Try

        Else
            GSave.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Only a state with exactly one of them checked changes
    ''' the panels; with both or neither checked, GSingle and GMax keep their visibility.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If (RadioButton1.Checked And (Not RadioButton2.Checked)) Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf ((Not RadioButton1.Checked) And RadioButton2.Checked) Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Saving is decided from the wall clock alone, not from elapsed time. So how many saves happen
    ''' inside one matching minute depends on TimerSave's interval.
    ''' </summary>
    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick

        Try

            Dim IsTimeToSave As Boolean = False

            If (ChkSave.Checked) Then

                If (RbtnHour.Checked And (Not RbtnMinute.Checked)) Then
                    ' Hour mode needs the hour to be a multiple of the span and the minute to be
                    ' zero. With span 2, 14:00 saves (14 Mod 2 = 0), but 15:00 and 14:01 do not.
                    If ((Now.Hour Mod CDbl(TxtSaveSpan.Text)) = 0) And (Now.Minute = 0) Then
                        IsTimeToSave = True
                    End If
                Else
                    ' Minute mode ignores the hour. With span 15, minutes 0, 15, 30 and 45 of
                    ' every hour match. With span 1, every minute matches.
                    If ((Now.Minute Mod CDbl(TxtSaveSpan.Text)) = 0) Then
                        IsTimeToSave = True
                    End If
                End If

                If (IsTimeToSave) Then
                    IsTimeToSave = False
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
    ''' Refreshes the clock label on each Timer1 tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")

    End Sub

    ''' <summary>
    ''' 搜索设备所在地址
    ''' </summary>
    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick

        Try
            ' StopAddr itself is probed; the search ends on the next tick, after the wait for its
            ' reply.
            If SearchAddr > StopAddr Then
                ' Restores the controls that BtnStartSearch_Click disabled, so the range and the
                ' mode can be edited again.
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

            Dim SendData() As Byte
            ' Shown before sending, so until the next tick the label names the address being
            ' probed.
            LblSearchAddr.Text = SearchAddr

            ' Only EX8015 and EX8016 have a search command here. The module object is created
            ' fresh for each probe.
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX8015"
                    Dim Ex8015 As New EX8015
                    SendData = Ex8015.SearchSingleCmd(SearchAddr) '组织指令代码
                Case "EX8016"
                    Dim Ex8016 As New EX8016
                    SendData = Ex8016.SearchSingleCmd(SearchAddr) '组织指令代码
            End Select

            '合并数组，加入帧头
            LocalData.AddArr(SendData, True)

            ' TxtPause holds seconds. 0.5 gives 500 ms, and after the send the interval becomes
            ' 700 ms. A pause of 0 still leaves 200 ms. A negative pause such as -1 gives -800,
            ' which Timer.Interval rejects, so the Catch ends the search.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            Select Case CmbCommModel.Text
                Case "串口"
                    ' mSendLength is recorded only in serial mode. The UDP and TCP branches leave
                    ' it unchanged.
                    mSendLength = UBound(SendData) + 1
                    ' Both buffers are discarded so that bytes left over from the previous probe
                    ' cannot mix with the reply to this address.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                Case "UDP"
                    ' UDP takes the numeric value of SelectedID, while TCP is given SelectedID as
                    ' it is.
                    UDP.Send(Val(SelectedID), SendData)
                Case "TCP"
                    TCP.Send(SelectedID, SendData)
            End Select

            ' The next tick comes after the reply window plus 200 ms, so the module can answer
            ' before the next address is probed, without blocking the UI thread. The pause is
            ' read in every mode.
            TimSearchData.Interval = mWaitValue + 200

            ' Advanced after the send. If the send throws, the address is not skipped past, but
            ' the search ends anyway.
            SearchAddr += 1

        Catch ex As Exception
            ' Any error ends the search. A closed serial port is reported as such; other errors
            ' are logged and shown.
            BtnStopSearch_Click(sender, e)
            ' The search is stopped first, so the port check only chooses which message is shown.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "搜索设备 报错:" & ex.Message & "时间:" & Now.ToString)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click

        ' The serial port is opened before the range is checked, so it stays open even when the
        ' range is rejected.
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
            LocalData.SerialPort1.Open()
        End If

        ' The accepted range here is 0 to 247 with start not above stop. For example, 1 to 10
        ' probes ten addresses, and an eleventh tick ends the search.
        If (Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text)) Or (Val(TxtStartAddr.Text) < 0) Or (Val(TxtStopAddr.Text) > 247) Then
            MessageBox.Show("搜索的地址范围不对")
        Else
            ' Old results are cleared because LVAddr's rows later become the module list for
            ' multi-address gathering.
            LVAddr.Items.Clear()

            '初始化地址
            TimSearchData.Enabled = True
            StartAddr = Val(TxtStartAddr.Text)
            StopAddr = Val(TxtStopAddr.Text)
            SearchAddr = StartAddr '初始化起始地址

            TxtStartAddr.Enabled = False
            TxtStopAddr.Enabled = False
            BtnStartSearch.Enabled = False
            BtnStopSearch.Enabled = True
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False

        End If

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Leaving the first tab needs TxtAddr in 1 to 247 in both modes, even though the
        ' multi-address list does not use it.
        If TabControl1.SelectedIndex <> 0 Then

            If (Val(TxtAddr.Text) < 1) Or (Val(TxtAddr.Text) > 247) Then

                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0

                Exit Sub
            End If


            Dim ModNum As Integer

            '停止采集
            BtnStopGather_Click(sender, e)

            ' The arrays are built only on the first switch. Later switches keep them, so edits to
            ' the address boxes or a new search after that are not picked up here.
            If IsFirstSelectTab Then '第一次选择,
                IsFirstSelectTab = False

                If RadioButton1.Checked Then
                    ' ReDim without Preserve replaces each array with a single fresh element.
                    ReDim LocalData.ModAddr(0 To 0)
                    ReDim LocalData.ModU0(0 To 0)
                    ReDim LocalData.ModI0(0 To 0)
                    ReDim LocalData.Modubb(0 To 0)
                    ReDim LocalData.ModIbb(0 To 0)

                    ' A box that is not a number shows the error and keeps the first tab; the arrays
                    ' are built on the next switch.
                    Try
                        LocalData.ModAddr(0) = TxtAddr.Text
                        LocalData.ModU0(0) = TxtU0.Text
                        LocalData.ModI0(0) = TxtI0.Text
                        LocalData.Modubb(0) = TxtUbb.Text
                        LocalData.ModIbb(0) = TxtIbb.Text
                    Catch ex As Exception
                        ' Resetting the flag makes the next tab switch try the conversion again.
                        ' The arrays keep whatever values were assigned before the failure.
                        IsFirstSelectTab = True
                        MessageBox.Show(ex.Message)
                        TabControl1.SelectedIndex = 0
                        Exit Sub
                    End Try

                    CmbDtAddr.Items.Clear()

                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0

                ElseIf RadioButton2.Checked Then

                    ' With no rows, the arrays become empty (0 To -1), CmbDtAddr stays empty and
                    ' nothing is selected. A later gather tick then fails in its Catch and stops
                    ' gathering.
                    ModNum = LVAddr.Items.Count

                    ReDim LocalData.ModAddr(0 To ModNum - 1)
                    ReDim LocalData.ModU0(0 To ModNum - 1)
                    ReDim LocalData.ModI0(0 To ModNum - 1)
                    ReDim LocalData.Modubb(0 To ModNum - 1)
                    ReDim LocalData.ModIbb(0 To ModNum - 1)

                    CmbDtAddr.Items.Clear()

                    For i As Integer = 0 To ModNum - 1

                        ' SubItems 1, 3, 4, 5 and 6 feed the five arrays; column 2 is not read.
                        ' Row i, array index i and CmbDtAddr item i stay aligned, and TimReadData
                        ' relies on that when it uses the combo index to read ModAddr.
                        LocalData.ModAddr(i) = LVAddr.Items(i).SubItems(1).Text.Trim
                        LocalData.ModU0(i) = LVAddr.Items(i).SubItems(3).Text.Trim
                        LocalData.ModI0(i) = LVAddr.Items(i).SubItems(4).Text.Trim
                        LocalData.Modubb(i) = LVAddr.Items(i).SubItems(5).Text.Trim
                        LocalData.ModIbb(i) = LVAddr.Items(i).SubItems(6).Text.Trim

                        CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim)
                    Next

                    If CmbDtAddr.Items.Count > 0 Then
                        CmbDtAddr.SelectedIndex = 0
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Only sets IsStopSingleSearch and resets the buttons. No timer is stopped here.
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
    ''' Also called from the Catch blocks of the search tick. SearchAddr is left as it is;
    ''' BtnStartSearch_Click sets it again.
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

    ''' <summary>
    ''' Reads one address once: the data command, then the energy command, each followed by a delay
    ''' of the pause plus 1000 ms. A pause of 0.5 s waits 1500 ms after each command, about 3 s in
    ''' all.
    ''' </summary>
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click

        Try

            Dim SendData() As Byte
            ' Clamping -1 to 0 means a later looping gather starts from the selected address, or
            ' from the first one when nothing is selected.
            LoopModNum = Math.Max(CmbDtAddr.SelectedIndex, 0)
            LocalData.CommandName = "读取基本电参数"
            ' The address comes from the combo text through Val, so a typed address works even if
            ' it is not in the list.
            LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址"

            '采集基本电参数
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX8015"
                    Dim Ex8015 As New EX8015
                    ' CmbReadLS.SelectedIndex is passed as it is, so it is -1 when nothing is
                    ' selected.
                    SendData = Ex8015.ReadData(Val(CmbDtAddr.Text), CmbReadLS.SelectedIndex)
                    LocalData.AddArr(SendData, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(SendData) + 1
                            ' mWaitValue is refreshed only in serial mode. With UDP or TCP the
                            ' delay uses whatever value an earlier serial send or search tick left
                            ' in it.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendData)
                        Case "TCP"
                            TCP.Send(SelectedID, SendData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                    ' The same address and the same CmbReadLS index are used for the energy
                    ' command. mSendLength still holds the length of the first command.
                    SendData = Ex8015.ReadElec(Val(CmbDtAddr.Text), CmbReadLS.SelectedIndex)
                    LocalData.AddArr(SendData, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendData)
                        Case "TCP"
                            TCP.Send(SelectedID, SendData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)
                ' Same two-command sequence as the EX8015 branch, built with the EX8016 command
                ' set.
                Case "EX8016"
                    Dim Ex8016 As New EX8016
                    SendData = Ex8016.ReadData(Val(CmbDtAddr.Text), CmbReadLS.SelectedIndex)
                    LocalData.AddArr(SendData, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(SendData) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendData)
                        Case "TCP"
                            TCP.Send(SelectedID, SendData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                    SendData = Ex8016.ReadElec(Val(CmbDtAddr.Text), CmbReadLS.SelectedIndex)
                    LocalData.AddArr(SendData, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendData)
                        Case "TCP"
                            TCP.Send(SelectedID, SendData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)
            End Select

        Catch ex As Exception
            ' In serial mode with the port closed only a message is shown. Otherwise the error is
            ' logged with the module name and time.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            ' Errors other than a closed port are only logged here, with no message box, unlike
            ' the timed read.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电参数和电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' 读取数据
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick

        Try

            ' IsStopGather is checked first, so a tick already queued after a stop does not send
            ' anything.
            If IsStopGather Then
                TimReadData.Enabled = False
                Exit Sub
            End If

            Dim SendData() As Byte


            If CheckXunHuan.Checked Then
                ' Wraps to the first module when the index has run past the list, for example
                ' after BtnManual set it from a longer list.
                If LoopModNum > UBound(LocalData.ModAddr) Then
                    LoopModNum = 0
                End If

                ' Setting SelectedIndex keeps the combo showing the address being read in loop
                ' mode.
                CmbDtAddr.SelectedIndex = LoopModNum

            Else
                ' SelectedIndex is -1 when nothing is selected. The ModAddr lookup below then
                ' throws, and the Catch stops gathering and reports the error.
                LoopModNum = CmbDtAddr.SelectedIndex

            End If

            ' The address comes from ModAddr at the combo index, not from the combo text as in
            ' BtnManual.
            LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"

            Select Case LocalData.EquipData.ModName.Trim
                Case "EX8015"
                    Dim Ex8015 As New EX8015
                    ' ReadData and then ReadElec go to the same address in one tick, each followed
                    ' by the pause plus 1000 ms.
                    SendData = Ex8015.ReadData(LocalData.ModAddr(LoopModNum), CmbReadLS.SelectedIndex)
                    LocalData.AddArr(SendData, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(SendData) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendData)
                        Case "TCP"
                            TCP.Send(SelectedID, SendData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                    SendData = Ex8015.ReadElec(LocalData.ModAddr(LoopModNum), CmbReadLS.SelectedIndex)
                    LocalData.AddArr(SendData, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendData)
                        Case "TCP"
                            TCP.Send(SelectedID, SendData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)
                ' Same sequence as the EX8015 branch, built with the EX8016 command set.
                Case "EX8016"
                    Dim Ex8016 As New EX8016
                    SendData = Ex8016.ReadData(LocalData.ModAddr(LoopModNum), CmbReadLS.SelectedIndex)
                    LocalData.AddArr(SendData, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(SendData) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendData)
                        Case "TCP"
                            TCP.Send(SelectedID, SendData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                    SendData = Ex8016.ReadElec(LocalData.ModAddr(LoopModNum), CmbReadLS.SelectedIndex)
                    LocalData.AddArr(SendData, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendData, 0, SendData.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SendData)
                        Case "TCP"
                            TCP.Send(SelectedID, SendData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)
            End Select


            ' The next tick reads the next address of the list.
            If CheckXunHuan.Checked Then
                ' With three modules, the index goes 0, 1, 2 and then (2 + 1) Mod 3 = 0.
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            End If
        Catch ex As Exception
            ' Any failure stops gathering, logs the error with the module name and time, and shows
            ' it.
            BtnStopGather_Click(sender, e)
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "定时读取电参数和电能 报错:" & ex.Message & "时间:" & Now.ToString)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click

        ' Manual reading, loop-mode change, history query and the save settings are locked while
        ' gathering runs, so the loop mode cannot change under TimReadData.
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
    ''' Also called by the tab change and by TimReadData's Catch to end gathering and restore the
    ''' controls.
    ''' </summary>
    Private Sub BtnStopGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopGather.Click

        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        IsStopGather = True
        CheckXunHuan.Enabled = True
        BtnQuery.Enabled = True
        GSave.Enabled = True
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        ' Opens the history form modally, so this form waits until it is closed.
        FrmHis.ShowDialog()
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click

        ' Every row of the settings table gets the same type and span.
        Dim Strsql As String = "select * from 存储设置 "
        Dim Dtable As DataTable = Logic.GetDataTable(Strsql)

        ' With no rows, nothing is written and no message appears.
        If Dtable.Rows.Count > 0 Then
            For Each ROW As DataRow In Dtable.Rows
                If ((RbtnHour.Checked) And (Not RbtnMinute.Checked)) Then
                    ROW("存储类型") = "小时"

                Else
                    ROW("存储类型") = "分钟"
                End If

                ' The span is stored as typed. Only TxtSaveSpan_TextChanged holds it to at least
                ' 1.
                ROW("存储间隔") = TxtSaveSpan.Text.Trim

            Next

            Logic.Edit(Dtable)

            MessageBox.Show("存储间隔设置成功！")

        End If

    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        ' Val reads the leading number, so empty text, "abc", "0" and "0.5" all become "1".
        ' Assigning "1" raises TextChanged once more, and Val then gives 1, so it stops there.
        ' Text like "2x" passes because Val gives 2, and CDbl in TimerSave_Tick later rejects it.
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If
    End Sub

End Class
