' Drives the form's timed history saving, its clock label, a device address search and the reading
' of electrical parameters. A search starts when BtnStartSearch checks the range and enables
' TimSearchData. Each tick then builds a search command for SearchAddr from the model name, passes
' it to AddArr and sends it over serial, UDP or TCP, as CmbCommModel selects. Leaving the first
' tab builds ModAddr and the rating arrays, either from the text boxes (RadioButton1) or from the
' LVAddr rows (RadioButton2), and fills CmbDtAddr in the same order. Interval then uses ModAddr,
' LoopModNum and CmbDtAddr to send a ReadData and a ReadElec request, with waits taken from
' TxtPause.
Imports System.Threading

Partial Public Class FrmEX8017
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs SaveHis on every tick that falls in a matching minute, so how often it saves within
    ''' that minute depends on TimerSave's interval.
    ''' </summary>
    Private Sub TimerSave_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim Saved As Boolean = False
            If ChkSave.Checked Then
                ' The hour rule applies only when RbtnHour is checked and RbtnMinute is not; with
                ' neither checked the minute rule is used.
                If RbtnHour.Checked And RbtnMinute.Checked = False Then
                    ' With a span of 2, 14:00 matches and 15:00 does not; in hour mode only minute
                    ' 0 counts.
                    If Now.Hour Mod CDbl(TxtSaveSpan.Text) = 0 And Now.Minute = 0 Then
                        Saved = True
                    End If
                Else
                    ' With a span of 15, minutes 0, 15, 30 and 45 match, in every hour.
                    If Now.Minute Mod CDbl(TxtSaveSpan.Text) = 0 Then
                        Saved = True
                    End If
                End If
                If Saved = True Then
                    Saved = False
                    SaveHis()
                End If
            End If
        Catch ex As Exception
            ' A non-numeric span makes CDbl throw here: saving stops (ChkSave cleared) and the
            ' error is shown.
            ChkSave.Checked = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The clock label refreshes on each Timer1 tick.
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Each tick probes one address and sets the wait as the timer interval. The address only
    ''' advances after a successful send; an error ends the search.
    ''' </summary>
    Private Sub TimSearchData_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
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
            ' The label shows the address before its command is sent.
            LblSearchAddr.Text = SearchAddr
            Dim ss() As Byte
            ' Any other model name leaves ss as Nothing, and in serial mode ss.Length then throws
            ' and the catch ends the search.
            Select Case EquipData.ModName.Trim
                Case "EX8017"
                    Dim cEX8017 As New EX8017
                    ss = cEX8017.SearchSingleCmd(CInt(SearchAddr))
                Case "EX8018"
                    Dim cEX8018 As New EX8018
                    ss = cEX8018.SearchSingleCmd(CInt(SearchAddr))
            End Select
            AddArr(ss, True)
            ' TxtPause is read in seconds and turned into milliseconds; Val gives 0 for text that
            ' is not a number, which leaves a 200 ms interval.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            Select Case CmbCommModel.Text
                Case "串口"
                    '串口模式
                    ' Both buffers are cleared before writing so the next reply read belongs to
                    ' this request.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ss, 0, ss.Length)
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                Case "UDP"
                    '="UDP模式"
                    UDP.Send(Val(SelectedID), ss)
                Case "TCP"
                    '="TCP模式"
                    TCP.Send(SelectedID, ss)
            End Select
            ' For example, a pause of 0.5 s gives 700 ms until the next tick.
            TimSearchData.Interval = mWaitValue + 200
            ' SearchAddr advances only after the send and the interval update succeed.
            SearchAddr += 1
        Catch ex As Exception
            ' Any error ends the search. A closed serial port is reported as such; other errors
            ' are logged and shown.
            BtnStopSearch_Click(sender, e)
            ' The search is already stopped by the call above, before any message is shown.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "搜索设备 报错:" & ex.Message & "时间:" & Now.ToString)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The port is opened outside any Try, so a failing Open leaves this handler with nothing
    ''' changed.
    ''' </summary>
    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        ' In serial mode the port is opened before the range is checked.
        If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then SerialPort1.Open()
        ' Accepted ranges keep start ≤ stop, start ≥ 0 and stop ≤ 247; for example 1 to 10 passes,
        ' while 10 to 5 is refused. Val reads only the leading number, so "abc" counts as 0.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        LVAddr.Items.Clear()
        TimSearchData.Enabled = True
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        ' The first tick probes StartAddr once the timer's current interval has passed.
        SearchAddr = StartAddr
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        ' The radio buttons stay locked during the search, so the source of the address list
        ' cannot change midway.
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Switching back to tab 0 changes nothing; leaving it needs an address from 1 to 247 in
        ' TxtAddr in either mode.
        If TabControl1.SelectedIndex = 0 Then Exit Sub
        If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
            MessageBox.Show("请正确填写设备地址，地址应该为1-247")
            TabControl1.SelectedIndex = 0
            Exit Sub
        End If
        ' Any running gathering is stopped before the arrays may be rebuilt.
        BtnStopGather_Click(sender, e)
        ' The arrays are built only on the first switch away from tab 0; later switches keep them
        ' until IsFirstSelectTab is True again.
        If IsFirstSelectTab = True Then
            IsFirstSelectTab = False

            If RadioButton1.Checked = True Then
                ReDim ModAddr(0)
                ReDim ModU0(0)
                ReDim ModI0(0)
                ReDim Modubb(0)
                ReDim ModIbb(0)
                ' A box that is not a number shows the error and keeps the first tab; the arrays
                ' are built on the next switch.
                Try
                    ' Each text is converted to the array's element type, and a failed conversion
                    ' jumps to the catch.
                    ModAddr(0) = TxtAddr.Text     '地址
                    ModU0(0) = TxtU0.Text       '额定电压U0,
                    ModI0(0) = TxtI01.Text       '额定电流I0,
                    Modubb(0) = TxtUbb.Text      '额定线电压Ubb,
                    ModIbb(0) = TxtIbb1.Text      '额定线电流Ibb，
                Catch ex As Exception
                    IsFirstSelectTab = True
                    MessageBox.Show(ex.Message)
                    TabControl1.SelectedIndex = 0
                    Exit Sub
                End Try
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf RadioButton2.Checked = True Then
                Dim i, n As Integer
                n = LVAddr.Items.Count
                ' With an empty list n is 0, so the arrays have no elements and CmbDtAddr stays
                ' empty; Interval then fails on ModAddr(0) and does nothing.
                ReDim ModAddr(0 To n - 1)
                ReDim ModU0(0 To n - 1)
                ReDim ModI0(0 To n - 1)
                ReDim Modubb(0 To n - 1)
                ReDim ModIbb(0 To n - 1)
                CmbDtAddr.Items.Clear()
                For i = 0 To n - 1
                    ' Column 1 holds the address, columns 3 and 4 the voltage range and ratio, 5 and
                    ' 6 route 1's current range and ratio. The combo is filled in the same order, so
                    ' its indexes match ModAddr.
                    ModAddr(i) = LVAddr.Items(i).SubItems(1).Text.Trim
                    ModU0(i) = LVAddr.Items(i).SubItems(3).Text.Trim      '额定电压U0
                    ModI0(i) = LVAddr.Items(i).SubItems(5).Text.Trim      '额定电流I0
                    Modubb(i) = LVAddr.Items(i).SubItems(4).Text.Trim      '额定线电压Ubb
                    ModIbb(i) = LVAddr.Items(i).SubItems(6).Text.Trim      '额定线电流Ibb
                    CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim)
                Next
                If CmbDtAddr.Items.Count > 0 Then
                    CmbDtAddr.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the buttons and the IsStopSingleSearch flag change here; whatever reads that flag does
    ''' the stopping.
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
    ''' Also called from the search tick's catch; disabling TimSearchData stops further probes, and
    ''' a new start resets SearchAddr from StartAddr.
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
    ''' Sends a single ReadData request for the address in CmbDtAddr and the route in CmbReadLS,
    ''' with no following ReadElec.
    ''' </summary>
    Private Sub BtnManual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnManual.Click
        Try
            Dim ss() As Byte
            Select Case EquipData.ModName.Trim
                Case "EX8017"
                    Dim cEX8017 As New EX8017
                    ' SelectedIndex is zero-based, so index 0 is shown as route 1.
                    LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址第" & CStr(CmbReadLS.SelectedIndex + 1).Trim & "路"
                    ' An empty or non-numeric address box gives address 0.
                    ss = cEX8017.ReadData(CInt(Val(CmbDtAddr.Text)), CmbReadLS.SelectedIndex)
                Case "EX8018"
                    Dim cEX8018 As New EX8018
                    LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址第" & CStr(CmbReadLS.SelectedIndex + 1).Trim & "路"
                    ss = cEX8018.ReadData(CInt(Val(CmbDtAddr.Text)), CmbReadLS.SelectedIndex)

            End Select

            AddArr(ss, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    '串口模式
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ss, 0, ss.Length)
                    TL2.Text = "通讯状态: 正在采集电参数..."
                Case "UDP"
                    '="UDP模式"
                    UDP.Send(Val(SelectedID), ss)
                Case "TCP"
                    '="TCP模式"
                    TCP.Send(SelectedID, ss)
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, only a prompt is shown; other errors are logged
            ' with the time.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Unlike the search tick, the error is logged without a message box.
            RecordError(EquipData.ModName.Trim + "手动读取电参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a read cycle only when count is a multiple of AcqInterval; with AcqInterval 5, counts
    ''' 0, 5 and 10 do. An AcqInterval of 0 throws in Mod, and the empty catch leaves nothing done.
    ''' </summary>
    Private Sub Interval(ByVal count As Integer)
        Try
            If count Mod AcqInterval = 0 Then
                ' LoopModNum wraps to 0 past the last address, so the loop cycles through ModAddr.
                If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                ' In loop mode each cycle reads the next address; otherwise the address selected
                ' in CmbDtAddr is read.
                If CheckXunHuan.Checked = True Then
                    If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                    ' The combo follows the loop, because its items were added in the same order
                    ' as ModAddr.
                    CmbDtAddr.SelectedIndex = LoopModNum
                    Dim s() As Byte
                    Dim m17 As Object
                    ' Any name not listed leaves m17 as Nothing, and the late-bound call below
                    ' throws and is swallowed.
                    Select Case EquipData.ModName.Trim
                        Case "LCDGDTSD206"
                            m17 = New MIVOTIX_DMSD60Driver
                        Case "LCDGDTSD106"
                            m17 = New MIVOTIX_DMSD60Driver
                        Case "EX8017"
                            m17 = New EX8017
                        Case "EX8018"
                            m17 = New EX8018
                    End Select
                    ' Each address gets two requests: ReadData first, then ReadElec, both for the
                    ' same route.
                    s = m17.ReadData(ModAddr(LoopModNum), CmbReadLS.SelectedIndex)
                    AddArr(s, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            '串口模式
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(s, 0, s.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), s)
                        Case "TCP"
                            TCP.Send(SelectedID, s)
                    End Select
                    ' The gap between the two requests is the pause plus 1000 ms; a 0.5 s pause
                    ' gives 1500 ms.
                    Delay(mWaitValue + 1000)
                    ' IsStopGather only stops later ticks; this cycle still sends ReadElec.
                    If IsStopGather = True Then TimReadData.Enabled = False
                    s = m17.ReadElec(ModAddr(LoopModNum), CmbReadLS.SelectedIndex)
                    AddArr(s, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(s, 0, s.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), s)
                        Case "TCP"
                            TCP.Send(SelectedID, s)
                    End Select
                    ' The next module is chosen only after both requests have been sent.
                    LoopModNum += 1
                    Delay(mWaitValue + 1000)
                Else
                    ' With nothing selected, SelectedIndex is -1 and ModAddr(-1) throws into the
                    ' empty catch.
                    LoopModNum = CmbDtAddr.SelectedIndex

                    Dim m17 As Object
                    Select Case EquipData.ModName.Trim
                        Case "LCDGDTSD206"
                            m17 = New MIVOTIX_DMSD60Driver
                        Case "LCDGDTSD106"
                            m17 = New MIVOTIX_DMSD60Driver
                        Case "EX8017"
                            m17 = New EX8017
                        Case "EX8018"
                            m17 = New EX8018
                    End Select
                    Dim s() As Byte = m17.ReadData(ModAddr(LoopModNum), CmbReadLS.SelectedIndex)
                    AddArr(s, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            '串口模式
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(s, 0, s.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), s)
                        Case "TCP"
                            TCP.Send(SelectedID, s)
                    End Select
                    ' In single-address mode the gap before ReadElec is shorter: the pause plus
                    ' 200 ms.
                    Delay(mWaitValue + 200)

                    s = m17.ReadElec(ModAddr(LoopModNum), CmbReadLS.SelectedIndex)
                    AddArr(s, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(s, 0, s.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), s)
                        Case "TCP"
                            TCP.Send(SelectedID, s)
                    End Select
                    ' The closing wait holds this cycle for the pause plus 1000 ms before Interval
                    ' returns.
                    Delay(mWaitValue + 1000)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
