' Manual reads, timed polling and one-shot parameter queries for the meter form. Each handler
' picks a driver by the configured model name, builds a request frame for a meter address, passes
' it to LocalData.AddArr and sends it over the serial port, UDP or TCP according to the
' communication mode combo. LoopModNum holds the current index into LocalData.ModAddr and is
' shared by the manual button, the timer tick, Interval and the outgoing-line read. The start and
' stop buttons switch TimReadData and IsStopGather together and lock or unlock the controls that
' must not change while polling runs. Storage settings are written back to the 存储设置 table, and the
' save interval box is held at one or more.
Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

    '循环策略
    '停止采集

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            Dim Cmd As Byte()
            '记录当前选中的地址
            LoopModNum = CmbDtAddr.SelectedIndex
            LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
            LblDN.Text = "电能信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
            ' Only the LCPDM48A model is handled here; for any other model name nothing is sent
            ' and the handler returns without waiting.
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim sa As New Modbus48
                    Cmd = sa.ReadData(LocalData.ModAddr(LoopModNum))
                    ' The frame goes to LocalData.AddArr with True before any transport is used,
                    ' whichever communication mode is chosen.
                    LocalData.AddArr(Cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' TxtPause is read as seconds: "0.5" gives mWaitValue 500, so the wait
                            ' after sending becomes 1500 ms; non-numeric text gives 0 through Val,
                            ' leaving only the fixed 1000 ms.
                            mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                            ' Both buffers are emptied before writing so that bytes left from an
                            ' earlier exchange are not read as part of this reply; every serial
                            ' send in this class follows the same order.
                            LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                            LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            TL2.Text = "通讯状态: 正在采集参数..."
                        Case "UDP"
                            ' UDP addresses the peer by the numeric value of SelectedID while TCP
                            ' receives SelectedID unchanged; neither branch updates mWaitValue, so
                            ' the wait below reuses whatever value the last serial send left.
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)                                          '延时
            End Select
        Catch ex As Exception
            ' In serial mode a closed port is reported to the user; any other failure is logged with
            ' the model name and time.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim + "手动读取参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs one polling step for the DTSD206/DTSD106 drivers only when count is a multiple of
    ''' AcqInterval; with AcqInterval 5, counts 0, 5 and 10 send and 6 to 9 do nothing. A step sends
    ''' a parameter read and then an energy read to one address, either walking through all
    ''' addresses or staying on the selected one.
    ''' </summary>
    Private Sub Interval(ByVal count As Integer)
        Try
            Dim Cmd As Byte()
            ' Sa is declared Object because two unrelated driver classes are assigned to it, so
            ' ReadData and ReadElec are resolved by late binding at run time; a model name
            ' matching neither case leaves it Nothing and the first call throws into the catch.
            Dim Sa As Object
            If (count Mod AcqInterval) = 0 Then             '间隔发送命令
                LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                LblDN.Text = "电能信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                ' In loop mode the index wraps to 0 once it passes the last entry of
                ' LocalData.ModAddr, and the combo is moved to match so the display follows the
                ' meter being polled.
                If CheckXunHuan.Checked = True Then
                    '遍历所有地址
                    If LoopModNum > UBound(LocalData.ModAddr) Then LoopModNum = 0
                    CmbDtAddr.SelectedIndex = LoopModNum
                    Select Case LocalData.EquipData.ModName.Trim
                        Case "LCDGDTSD206"
                            Sa = New MIVOTIX_DTSD206Driver
                        Case "LCDGDTSD106"
                            Sa = New MIVOTIX_DTSD106Driver
                    End Select
                    Cmd = Sa.ReadData(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(Cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                            LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                            LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)                  '延时
                    ' A stop request seen after the parameter read turns the timer off, but this
                    ' step still sends the energy read below before it returns.
                    If IsStopGather = True Then TimReadData.Enabled = False
                    ' The energy request goes to the same address as the parameter read and is
                    ' sent only after that read's wait has passed.
                    Cmd = Sa.ReadElec(LocalData.ModAddr(LoopModNum))                                       '读电能（第三步）
                    LocalData.AddArr(Cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                            LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                            LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
                    ' The index advances only after both reads, so each address gets the full pair
                    ' before the next one; the wrap back to 0 happens at the start of the
                    ' following step.
                    LoopModNum += 1
                    LocalData.Delay(mWaitValue + 1000)                  '延时
                Else
                    '记录当前选中的地址
                    LoopModNum = CmbDtAddr.SelectedIndex
                    ' Without loop mode the combo index is read again on every step, so changing
                    ' the selection while polling switches the target meter at the next step.
                    Select Case LocalData.EquipData.ModName.Trim
                        Case "LCDGDTSD206"
                            Sa = New MIVOTIX_DTSD206Driver
                        Case "LCDGDTSD106"
                            Sa = New MIVOTIX_DTSD106Driver
                    End Select
                    Cmd = Sa.ReadData(LocalData.ModAddr(LoopModNum))                    '读电参数（第二步）
                    LocalData.AddArr(Cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                            LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                            LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
                    ' Here the gap between the two reads is mWaitValue + 200 ms, shorter than the
                    ' 1000 ms margin used in loop mode and after the energy read.
                    LocalData.Delay(mWaitValue + 200)                                          '延时
                    Cmd = Sa.ReadElec(LocalData.ModAddr(LoopModNum))                                       '读电能（第三步）
                    LocalData.AddArr(Cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                            LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                            LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)                                          '延时
                End If
            End If
        Catch ex As Exception
            ' Any exception, from a closed port, a missing driver or a bad index, ends the step
            ' with nothing logged or shown.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Each tick polls one LCPDM48A meter with a single ReadData request; unlike Interval, it sends
    ''' no energy read and applies no AcqInterval gating.
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            Dim Cmd As Byte()
            Dim Sa As Object
            ' Because IsStopGather is checked before any send, a tick that still arrives after a
            ' stop request turns the timer off and sends nothing.
            If IsStopGather = True Then                                     '停止采集
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked = True Then                         '轮询测试
                ' The wrap happens before the combo, labels and ModAddr lookup use the index, so
                ' those accesses stay inside the address array.
                If LoopModNum > UBound(LocalData.ModAddr) Then LoopModNum = 0
                CmbDtAddr.SelectedIndex = LoopModNum
                LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                LblDN.Text = "电能信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                Select Case LocalData.EquipData.ModName.Trim
                    Case "LCPDM48A"
                        Sa = New Modbus48
                        Cmd = Sa.ReadData(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(Cmd, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                                LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                                LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                                LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                                TL2.Text = "通讯状态: 正在采集参数..."
                            Case "UDP"                                          '轮循时发送数据
                                UDP.Send(Val(SelectedID), Cmd)
                            Case "TCP"
                                TCP.Send(SelectedID, Cmd)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)                                          '延时
                End Select
                ' The index advances with wrap-around: with three addresses (UBound 2), index 2
                ' becomes (2 + 1) Mod 3 = 0, so the next tick starts again at the first meter.
                ' This runs even when the model name matched no case and nothing was sent.
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            Else
                ' Without loop mode each tick reads the meter currently selected in the combo and
                ' leaves the index there.
                LoopModNum = CmbDtAddr.SelectedIndex
                LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                LblDN.Text = "电能信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                Select Case LocalData.EquipData.ModName.Trim
                    Case "LCPDM48A"
                        Sa = New Modbus48
                        Cmd = Sa.ReadData(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(Cmd, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                                LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                                LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                                LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                                TL2.Text = "通讯状态: 正在采集参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Cmd)
                            Case "TCP"
                                TCP.Send(SelectedID, Cmd)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)                                          '延时
                End Select
            End If
        Catch ex As Exception
            ' Failures inside a tick are dropped silently, and the timer keeps running for the
            ' next tick.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Starts timed polling and locks the manual read, loop checkbox, history and save controls so
    ''' the polling mode cannot change during a run; BtnStopGather_Click reverses each of these
    ''' eight settings.
    ''' </summary>
    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        TimReadData.Enabled = True
        ' IsStopGather must be cleared here; otherwise the first tick would see the old stop
        ' request and switch the timer straight back off.
        IsStopGather = False
        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Besides stopping the timer, setting IsStopGather lets a step in Interval notice the stop
    ''' between its parameter and energy reads.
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
        ' The history form is shown modally, so this form waits until it is closed.
        FrmHis.ShowDialog()
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        ' Every row of 存储设置 receives the same type and interval, then the whole table is written
        ' back through Logic.Edit. If the table has no rows, nothing is saved and no confirmation
        ' appears.
        Dim SqlSelect As String = "select * from 存储设置 "
        Dim dt As DataTable = Logic.GetDataTable(SqlSelect)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' Hour is stored only when RbtnHour is checked and RbtnMinute is not; any other
                ' combination stores minute. The interval is stored as the trimmed text of
                ' TxtSaveSpan.
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    dr("存储类型") = "小时"
                Else
                    dr("存储类型") = "分钟"
                End If
                dr("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(dt)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        ' Val reads empty or non-numeric text as 0, so "" or "abc" becomes "1", and "0.5" is
        ' raised to 1 as well; assigning the text raises this event again, where Val("1") = 1 ends
        ' the repetition.
        If Val(TxtSaveSpan.Text) < 1 Then TxtSaveSpan.Text = 1
    End Sub

    ''' <summary>
    ''' Builds a ranged read for one group of outgoing-line values chosen in CmbParaType and sends
    ''' it to the meter at LoopModNum. Unlike the manual read, it clears LV first and does not wait
    ''' after sending.
    ''' </summary>
    Private Sub BtnReadDCSSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDCSSJ.Click
        Try
            Dim Cmd As Byte()
            LV.Items.Clear()
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim Sa As New Modbus48
                    Dim ParaAddr As String = ""
                    Dim NumPara As Integer
                    ' Each index sets LocalData.CommandName, a four-digit hex start register and a
                    ' register count. Right("0000" + Hex(...), 4) pads to four digits: Hex(&H12C)
                    ' is "12C", padding gives "000012C", and the right four characters are "012C".
                    ' An index outside 0 to 12, such as -1 with nothing selected, leaves ParaAddr
                    ' empty and NumPara 0.
                    Select Case CmbParaType.SelectedIndex
                        Case 0
                            LocalData.CommandName = "读出线电流"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H12C), 4)
                            NumPara = 48
                        Case 1
                            LocalData.CommandName = "读出线功率"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H15C), 4)
                            NumPara = 48
                        Case 2
                            LocalData.CommandName = "读出线电能"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H190), 4)
                            NumPara = 96
                        Case 3
                            LocalData.CommandName = "读出线视在"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H278), 4)
                            NumPara = 84
                        Case 4
                            LocalData.CommandName = "读出线功率因数"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H2CC), 4)
                            NumPara = 84
                        Case 5
                            LocalData.CommandName = "读出线有功电能"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H352), 4)
                            NumPara = 168
                        Case 6
                            LocalData.CommandName = "读出线无功电能"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H3FA), 4)
                            NumPara = 168
                        Case 7
                            LocalData.CommandName = "读出线总有功"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H4B0), 4)
                            NumPara = 56
                        Case 8
                            LocalData.CommandName = "读出线总无功"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H4E8), 4)
                            NumPara = 56
                        Case 9
                            LocalData.CommandName = "读出线总视在"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H520), 4)
                            NumPara = 56
                        Case 10
                            LocalData.CommandName = "读出线总功率因数"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H558), 4)
                            NumPara = 28
                        Case 11
                            LocalData.CommandName = "读出线总有功电能"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H578), 4)
                            NumPara = 56
                        Case 12
                            LocalData.CommandName = "读出线总无功电能"
                            ParaAddr = Microsoft.VisualBasic.Right("0000" + Hex(&H5B0), 4)
                            NumPara = 56
                    End Select
                    ' The address comes from LoopModNum, the meter last chosen by a manual read or
                    ' reached by polling. After a loop-mode tick has advanced the index, this is
                    ' not the one shown in CmbDtAddr.
                    Cmd = Sa.ReadOutData(LocalData.ModAddr(LoopModNum), ParaAddr, NumPara)
                    LocalData.AddArr(Cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                            LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                            LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            ' The status text names the parameter group taken from the combo, so
                            ' the user can see which request is pending.
                            TL2.Text = "通讯状态: 正在采集" & CmbParaType.Text.Trim & "出线参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                ' The error log includes the parameter-type text, so failures can be told apart by
                ' group.
                LocalData.RecordError(LocalData.EquipData.ModName.Trim + "读出线参数" + CmbParaType.Text.Trim + " 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
            Exit Sub
        End Try
    End Sub

    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Try
            Dim Cmd As Byte()
            ' CommandName is set before the model check, so it changes even when no request is
            ' sent for a model other than LCPDM48A.
            LocalData.CommandName = "读参数配置"
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim sa As New Modbus48
                    ' This read gets the address by parsing the combo text with Val rather than
                    ' indexing LocalData.ModAddr with LoopModNum, so it uses the displayed
                    ' address; text that is not a number gives address 0.
                    Cmd = sa.ReadPara(Val(CmbDtAddr.Text))
                    LocalData.AddArr(Cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = 1000 * Val(TxtPause.Text.Trim)
                            LocalData.SerialPort1.DiscardInBuffer()                             '清空接收缓冲区
                            LocalData.SerialPort1.DiscardOutBuffer()                            '清空发送缓冲区
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            TL2.Text = "通讯状态: 正在读取基本配置参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim + "读取基本配置参数" + " 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
            Exit Sub
        End Try
    End Sub

End Class
