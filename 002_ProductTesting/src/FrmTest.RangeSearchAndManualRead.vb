' Runs the test form's history-save switch, the device address search, the move into the
' meter-reading tab and a manual two-step read of one device. The model name in
' LocalData.EquipData.ModName chooses both the CSV column header and the driver that builds each
' command, and the text of CmbCommModel chooses whether bytes go out on the serial port, over UDP
' or over TCP. BtnStartSearch_Click sets StartAddr, StopAddr and SearchAddr and starts
' TimSearchData; each tick then probes one address, and the stop handler or the end of the range
' ends the search. The first switch to another tab fills the LocalData.Mod* arrays and CmbDtAddr,
' and BtnManual_Click then reads the address chosen there.
Partial Public Class FrmTest
    Inherits System.Windows.Forms.Form


#Region "参数定义"

#End Region

#Region "窗体初始化"

#End Region

#Region "状态栏初始化"

#End Region

#Region "保存数据"

    ''' <summary>
    ''' Checking the box builds a comma-separated header whose columns depend on the model, passes
    ''' it to LocalData.CreateTestSaveTable and enables TimerSave. Unchecking only hides GSave:
    ''' TimerSave keeps running, but its tick saves nothing while the box is clear. For a model not
    ''' listed here, HeaderName stays empty and is still passed on.
    ''' </summary>
    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged

        If ChkSave.Checked = True Then
            GSave.Visible = True
            Try
                Dim HeaderName As String = "" '数据头

                ' Every header starts with the same four columns: link type, link mode, address
                ' and time. The first three models share 33 columns, LCDGDTSD208 has 41 and
                ' LCDGDZS4L has 38. Each piece ends in a comma except the last, so the joined
                ' string has no empty column at either end.
                Select Case LocalData.EquipData.ModName.Trim
                    Case "LCDGDTSD106", "LCDGDTSD206", "LCDGDTSD207"

                        HeaderName = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
                        HeaderName = HeaderName + "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"

                        HeaderName = HeaderName + "A相功率因数,B相功率因数,C相功率因数,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能"

                    Case "LCDGDTSD208"

                        HeaderName = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,瞬时总有功功率,A相有功功率,B相有功功率,C相有功功率,"
                        HeaderName = HeaderName + "瞬时总无功功率,A相无功功率,B相无功功率,C相无功功率,瞬时总视在功率,A相视在功率,B相视在功率,C相视在功率,总功率因数,A相功率因数,B相功率因数,C相功率因数,"

                        HeaderName = HeaderName + "A相相角,B相相角,C相相角,频率,"
                        HeaderName = HeaderName + "组合有功总电能,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,A相正向有功电能,A相反向有功电能,"


                        HeaderName = HeaderName + "B相正向有功电能,B相反向有功电能,C相正向有功电能,C相反向有功电能"

                    Case "LCDGDZS4L"
                        HeaderName = "通讯类型,通讯方式,地址,采集时间,第1路电压,第2路电压,第3路电压,第4路电压,第5路电压,第6路电压,总电流,第1路电流,第2路电流,第3路电流,第4路电流,第5路电流,"
                        HeaderName = HeaderName + "第6路电流,总功率,第1路功率,第2路功率,第3路功率,第4路功率,第5路功率,第6路功率,"


                        HeaderName = HeaderName + "总正向有功电能,第1路正向有功电能,第2路正向有功电能,第3路正向有功电能,第4路正向有功电能,第5路正向有功电能,第6路正向有功电能,"
                        HeaderName = HeaderName + "总反向有功电能,第1路反向有功电能,第2路反向有功电能,第3路反向有功电能,第4路反向有功电能,第5路反向有功电能,第6路反向有功电能"

                End Select


                ' The timer is enabled only after the table call returns, so a failed call never
                ' starts periodic saving.
                LocalData.CreateTestSaveTable(HeaderName)
                TimerSave.Enabled = True
            Catch ex As Exception
                ' The error reaches the caller as a new Exception that carries only the original
                ' message.
                Throw New Exception(ex.Message)
            End Try
        Else
            GSave.Visible = False

        End If

    End Sub

#End Region

#Region "单个地址连续采集和地址段搜索"
    ''' <summary>
    ''' Only RadioButton2's event is wired. The two tests show GSingle when RadioButton1 alone is
    ''' checked and GMax when RadioButton2 alone is checked; any other combination leaves both
    ''' panels as they are.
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
    ''' Decides on each tick whether the wall clock sits on a save boundary, and if so calls
    ''' LocalData.SaveHis once. The check runs per tick, so the number of saves inside one matching
    ''' minute depends on TimerSave's interval.
    ''' </summary>
    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim CanSave As Boolean = False
            If ChkSave.Checked = True Then
                ' Hour mode needs RbtnHour checked and RbtnMinute clear; every other state falls
                ' through to minute mode.
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then

                    ' With a span of "2" in hour mode, 14:00 gives 14 Mod 2 = 0 and minute 0, so
                    ' it saves. At 15:00 the remainder is 1, and at 14:05 the minute is not 0, so
                    ' neither saves.
                    If (Now.Hour Mod CDbl(TxtSaveSpan.Text)) = 0 And Now.Minute = 0 Then
                        CanSave = True
                    End If
                Else

                    ' With a span of "15" in minute mode, 10:30 gives 30 Mod 15 = 0 and saves,
                    ' while 10:31 does not. The hour is ignored here.
                    If Now.Minute Mod CDbl(TxtSaveSpan.Text) = 0 Then
                        CanSave = True
                    End If

                End If

                If CanSave = True Then
                    CanSave = False
                    LocalData.SaveHis()
                End If

            End If

        Catch ex As Exception
            ' Non-numeric span text makes CDbl throw, and that error is logged here along with any
            ' failure from SaveHis, so the timer keeps running.
            LocalData.RecordError("保存数据 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' A one-line clock in the status bar, refreshed on every Timer1 tick.
        TL3.Text = "当前时间：" + Now.ToString("yyyy-MM-dd HH:mm:ss")

    End Sub

    ''' <summary>
    ''' Sends a probe to one address on each tick and then advances SearchAddr. The reply is not
    ''' read in this method.
    ''' </summary>
    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            ' The range is inclusive: StopAddr itself is probed, and the search ends on the next
            ' tick, after the wait for its reply, when the controls are re-enabled.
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

            ' The label shows the address before the increment, so it names the device currently
            ' being probed.
            LblSearchAddr.Text = SearchAddr   '显示搜索的地址

            Dim cmd() As Byte

            ' The drivers differ only in the method that builds the probe: LCDGDZS4L uses
            ' SearchSingle, the other models SearchSingleCmd. LCDGDTSD206 and LCDGDTSD207 share
            ' one driver.
            Select Case LocalData.EquipData.ModName.Trim

                Case "LCDGDTSD206", "LCDGDTSD207"
                    Dim MIVOTIX_DTSD206 As New MIVOTIX_DTSD206Driver()
                    cmd = MIVOTIX_DTSD206.SearchSingleCmd(SearchAddr)
                Case "LCDGDTSD106"
                    Dim MIVOTIX_DTSD106 As New MIVOTIX_DTSD106Driver()
                    cmd = MIVOTIX_DTSD106.SearchSingleCmd(SearchAddr)

                Case "LCDGDTSD208"
                    Dim MIVOTIX_DTSD208 As New MIVOTIX_DTSD208Driver()
                    cmd = MIVOTIX_DTSD208.SearchSingleCmd(SearchAddr)
                Case "LCDGDZS4L"
                    Dim MIVOTIX_DZS4L As New MIVOTIX_DZS4LDriver()
                    cmd = MIVOTIX_DZS4L.SearchSingle(SearchAddr)

            End Select

            ' The command goes to LocalData.AddArr before it is sent, in every transport mode.
            LocalData.AddArr(cmd, True)
            ' TxtPause holds seconds; Val accepts a fraction and returns 0 for text it cannot
            ' parse, which leaves only the fixed extra wait.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            Select Case CmbCommModel.Text
                Case "串口"

                    ' Bytes left over from an earlier exchange are discarded in both directions,
                    ' so the reply to this probe is not mixed with stale data.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                Case "UDP"
                    ' UDP takes SelectedID converted with Val, while TCP gets SelectedID
                    ' unchanged.
                    UDP.Send(Val(SelectedID), cmd)

                Case "TCP"
                    TCP.Send(SelectedID, cmd)

            End Select

            If LocalData.EquipData.ModName = "LCDGDTSD208" Then
                ' The wait sets the timer interval, so the next address is probed after it
                ' without blocking the UI thread. The pause is read in every mode. A pause of
                ' "0.5" gives 1500 ms per address, or 2300 ms for LCDGDTSD208.
                TimSearchData.Interval = mWaitValue + 1800
            Else
                TimSearchData.Interval = mWaitValue + 1000
            End If

            ' The address advances only after a successful send; an exception skips this line and
            ' goes to the catch block, which stops the search.
            SearchAddr = SearchAddr + 1
        Catch ex As Exception
            ' An exception stops the search. The port message shows only in serial mode with
            ' the port closed; other errors are logged with the model name and time.
            BtnStopSearch_Click(sender, e)
            ' The port test is made after BtnStopSearch_Click has already reset the controls, so
            ' both branches leave the search stopped.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim + "搜索地址 报错:" + ex.Message + "时间:" + Now.ToString)

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Validates the typed range, fixes the search state and locks the inputs until the search ends
    ''' or is stopped.
    ''' </summary>
    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click

        ' The serial port is opened only when serial mode is selected.
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
            ' The port is opened before the range is checked, so it stays open even when the range
            ' is rejected.
            LocalData.SerialPort1.Open()
        End If

        ' Start must not exceed stop, start must be at least 0 and stop at most 247. For example,
        ' 1 to 10 is accepted and probes ten addresses, while 20 to 10 is rejected. Text that Val
        ' cannot parse counts as 0.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
        Else
            ' Previous results are cleared only for an accepted range; a rejected one leaves
            ' LVAddr as it was.
            LVAddr.Items.Clear()
            TimSearchData.Enabled = True
            StartAddr = Val(TxtStartAddr.Text)     '搜索开始时、结束时的地址
            StopAddr = Val(TxtStopAddr.Text)
            ' SearchAddr restarts from StartAddr on every start, so a search that was stopped
            ' earlier begins again from the first address.
            SearchAddr = StartAddr
            TxtStartAddr.Enabled = False
            TxtStopAddr.Enabled = False
            BtnStartSearch.Enabled = False
            BtnStopSearch.Enabled = True
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
        End If

    End Sub

#End Region

#Region "窗体初始化"

#End Region

#Region "智能抄表"

    ''' <summary>
    ''' Leaving the first tab requires a device address of 1 to 247 in TxtAddr, checked even in
    ''' range mode. The Mod* arrays are then built, but only on the first such switch.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        If TabControl1.SelectedIndex <> 0 Then
            ' Val gives 0 for non-numeric text, which fails this range check.
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            Dim LvCount As Integer, I As Integer
            ' Any gathering in progress is stopped through BtnStopGather_Click before the shared
            ' arrays are touched.
            BtnStopGather_Click(sender, e)

            ' The flag is cleared before the arrays are filled. Later tab switches keep the old
            ' arrays even if TxtAddr or LVAddr has changed since. If neither radio button is
            ' checked, the flag is still cleared and nothing is built.
            If IsFirstSelectTab = True Then
                IsFirstSelectTab = False
                If RadioButton1.Checked = True Then
                    ' ReDim without Preserve drops the previous contents, leaving one fresh slot
                    ' per array for the single address.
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
                        ' The flag is set back so the arrays are built again on the next switch,
                        ' after the user fixes the box.
                        IsFirstSelectTab = True
                        MessageBox.Show(ex.Message)
                        TabControl1.SelectedIndex = 0
                        Exit Sub
                    End Try

                    ' The combo holds only this address, and index 0 is selected so
                    ' BtnManual_Click has a valid index.
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0

                ElseIf RadioButton2.Checked = True Then
                    LvCount = LVAddr.Items.Count
                    ' An empty list gives bounds of -1, so the arrays are empty and the combo gets
                    ' no items. The check below then leaves SelectedIndex at -1.
                    ReDim LocalData.ModAddr(LvCount - 1)
                    ReDim LocalData.ModU0(LvCount - 1)
                    ReDim LocalData.ModI0(LvCount - 1)
                    ReDim LocalData.Modubb(LvCount - 1)
                    ReDim LocalData.ModIbb(LvCount - 1)

                    CmbDtAddr.Items.Clear()

                    For I = 0 To LvCount - 1
                        LocalData.ModAddr(I) = LVAddr.Items(I).SubItems(1).Text.Trim
                        LocalData.ModU0(I) = LVAddr.Items(I).SubItems(3).Text.Trim
                        LocalData.ModI0(I) = LVAddr.Items(I).SubItems(4).Text.Trim
                        LocalData.Modubb(I) = LVAddr.Items(I).SubItems(5).Text.Trim
                        LocalData.ModIbb(I) = LVAddr.Items(I).SubItems(6).Text.Trim
                        CmbDtAddr.Items.Add(LVAddr.Items(I).SubItems(1).Text.Trim)
                    Next

                    If CmbDtAddr.Items.Count > 0 Then
                        CmbDtAddr.SelectedIndex = 0
                    End If

                End If
            End If


        End If
    End Sub

#End Region

#Region "窗体变量"

#End Region

#Region "停止搜索"

    ''' <summary>
    ''' Only restores the buttons and sets IsStopSingleSearch; no loop or timer is stopped directly
    ''' in this handler.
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
    ''' Also called from TimSearchData_Tick's catch block. Disabling the timer ends the search at
    ''' once and leaves SearchAddr as it is; a new start resets it.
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

#End Region

#Region "手动操作通讯"

    ''' <summary>
    ''' Reads the selected device in two steps, electrical parameters then energy, each sent and
    ''' then followed by LocalData.Delay. This blocks the handler for roughly twice the pause plus
    ''' two seconds.
    ''' </summary>
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try


            ' The combo index is used directly as the array index, which works only because the
            ' tab switch filled both in the same order. With nothing selected the index is -1, the
            ' array access throws, and the catch block handles it.
            LoopModNum = CmbDtAddr.SelectedIndex

            LblDCS.Text = "电参数信息：" + LocalData.ModAddr(LoopModNum).ToString.Trim + "号地址"
            LblDN.Text = "电能信息：" + LocalData.ModAddr(LoopModNum).ToString.Trim + "号地址"

            Dim cmd() As Byte

            ' LCDGDZS4L builds its two requests with ReadParaData and ReadElecData; the other
            ' models use ReadData and ReadElec. LCDGDTSD206 and LCDGDTSD207 share one driver.
            Select Case LocalData.EquipData.ModName.Trim

                Case "LCDGDTSD206", "LCDGDTSD207"
                    Dim MIVOTIX_DTSD206 As New MIVOTIX_DTSD206Driver()

                    cmd = MIVOTIX_DTSD206.ReadData(LocalData.ModAddr(LoopModNum))

                    LocalData.AddArr(cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)

                        Case "TCP"
                            TCP.Send(SelectedID, cmd)

                    End Select

                    ' The delay lets the first reply arrive before the second request's
                    ' DiscardInBuffer runs; without it, bytes still unread would be thrown away. A
                    ' pause of "1" gives 2000 ms here and 2000 ms after the second request.
                    LocalData.Delay(mWaitValue + 1000)

                    LocalData.CommandName = ""
                    '读取能量

                    cmd = MIVOTIX_DTSD206.ReadElec(LocalData.ModAddr(LoopModNum))


                    LocalData.AddArr(cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)

                        Case "TCP"
                            TCP.Send(SelectedID, cmd)

                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                ' Same sequence as the branch above, with the LCDGDTSD106 driver.
                Case "LCDGDTSD106"

                    Dim MIVOTIX_DTSD106 As New MIVOTIX_DTSD106Driver()

                    cmd = MIVOTIX_DTSD106.ReadData(LocalData.ModAddr(LoopModNum))

                    LocalData.AddArr(cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)

                        Case "TCP"
                            TCP.Send(SelectedID, cmd)

                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                    '读取能量

                    cmd = MIVOTIX_DTSD106.ReadElec(LocalData.ModAddr(LoopModNum))


                    LocalData.AddArr(cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)

                        Case "TCP"
                            TCP.Send(SelectedID, cmd)

                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                ' Same two-step sequence with the LCDGDTSD208 driver, keeping the same one-second
                ' margin even though the search gives this model a longer wait.
                Case "LCDGDTSD208"
                    Dim MIVOTIX_DTSD208 As New MIVOTIX_DTSD208Driver()

                    cmd = MIVOTIX_DTSD208.ReadData(LocalData.ModAddr(LoopModNum))

                    LocalData.AddArr(cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)

                        Case "TCP"
                            TCP.Send(SelectedID, cmd)

                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                    '读取能量

                    cmd = MIVOTIX_DTSD208.ReadElec(LocalData.ModAddr(LoopModNum))


                    LocalData.AddArr(cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)

                        Case "TCP"
                            TCP.Send(SelectedID, cmd)

                    End Select

                    LocalData.Delay(mWaitValue + 1000)

                ' Same two-step sequence, using the LCDGDZS4L driver's separate parameter and
                ' energy requests.
                Case "LCDGDZS4L"
                    Dim MIVOTIX_DZS4L As New MIVOTIX_DZS4LDriver()

                    cmd = MIVOTIX_DZS4L.ReadParaData(LocalData.ModAddr(LoopModNum))

                    LocalData.AddArr(cmd, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)

                        Case "TCP"
                            TCP.Send(SelectedID, cmd)

                    End Select

                    LocalData.Delay(mWaitValue + 1000)


                    cmd = MIVOTIX_DZS4L.ReadElecData(LocalData.ModAddr(LoopModNum))

                    LocalData.AddArr(cmd, True)

                    Select Case CmbCommModel.Text
                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length) '发送命令
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)

                        Case "TCP"
                            TCP.Send(SelectedID, cmd)

                    End Select

                    LocalData.Delay(mWaitValue + 1000)


            End Select


        Catch ex As Exception
            ' Unless the serial link is chosen and its port closed, the error is logged with the
            ' model name and time.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                ' The log entry names the model and the manual read step, so it can be told apart
                ' from search errors.
                LocalData.RecordError(LocalData.EquipData.ModName.Trim + "手动读取电参数 报错:" + ex.Message + "时间:" + Now.ToString)
            End If
        End Try

    End Sub

#End Region

End Class
