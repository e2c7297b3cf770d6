' Polls power meters on a timer and sends three request frames for each address: electrical
' parameters, forward energy and reverse energy. On each tick the target address comes either from
' a rotating index into ModAddr (loop mode) or from the address combo, and the channel comes from
' CmbReadDatals. HBDMSD60Driver builds each frame, AddArr records it, and the frame goes out over
' the serial port, UDP or TCP as CmbCommModel chooses, with a Delay call after each send. The
' start and stop buttons switch the timer and the IsStopGather flag together and lock or unlock
' the controls that shape a poll. The remaining handlers save the storage-interval settings and
' keep the interval at 1 or more.
Partial Public Class FrmHBDMSD60
    Inherits System.Windows.Forms.Form



    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            ' Checked first, so a tick that still fires after stop turns the timer off and sends
            ' nothing.
            If IsStopGather = True Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked Then

                ' Wraps the index before it is used, which also covers the Catch path that
                ' increments without wrapping. With three addresses UBound is 2, so an index of 3
                ' becomes 0.
                If LoopModNum > UBound(ModAddr) Then
                    LoopModNum = 0
                End If
                ' Moves the address combo to the polled entry. Manual mode reads this same
                ' SelectedIndex as the ModAddr index, so both lists are used in the same order.
                CmbDtAddr.SelectedIndex = LoopModNum
                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                ' Only the HBDMSD60 model sends anything. For any other name the tick does
                ' nothing, and in loop mode the index does not advance.
                Select Case LocalData.EquipData.ModName.Trim
                    Case "HBDMSD60"
                        Dim ModDriver As New HBDMSD60Driver
                        ' The channel is the combo index plus one, so the first entry polls
                        ' channel 1.
                        LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址" & (CmbReadDatals.SelectedIndex + 1).ToString.Trim & "路"
                        Dim bData() As Byte = ModDriver.ReadData(ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)
                        AddArr(bData, True)

                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' TxtPause holds seconds, so "2" gives 2000 ms. mWaitValue is set
                                ' only on the serial path, so UDP and TCP reuse whatever value it
                                ' last held.
                                mWaitValue = (Val(TxtPause.Text.Trim)) * 1000
                                ' Both buffers are cleared before writing, so bytes left from an
                                ' earlier exchange don't mix into this one.
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(bData, 0, bData.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(CLng(Val(SelectedID)), bData)
                            Case "TCP"
                                TCP.Send(CLng(SelectedID), bData)
                        End Select

                        ' The three waits add 900, 730 and 1000 ms to the pause. With a 2 s pause,
                        ' a tick passes 2900 + 2730 + 3000 = 8630 ms to Delay in total.
                        Delay((mWaitValue + 900))
                        LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址" & (CmbReadDatals.SelectedIndex + 1).ToString.Trim & "路"
                        bData = ModDriver.ReadElecZ(ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)
                        ' CommandName is set only for the two energy requests. The parameter
                        ' request leaves the previous value in place, which is the reverse-energy
                        ' name from the last cycle.
                        CommandName = "读正向电量"

                        AddArr(bData, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = (Val(TxtPause.Text.Trim)) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(bData, 0, bData.Length)
                                TL2.Text = "通讯状态: 正在采集正向电能..."
                            Case "UDP"
                                UDP.Send(CLng(Val(SelectedID)), bData)
                            Case "TCP"
                                TCP.Send(CLng(SelectedID), bData)
                        End Select

                        Delay((mWaitValue + 730))
                        LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址" & (CmbReadDatals.SelectedIndex + 1).ToString.Trim & "路"
                        bData = ModDriver.ReadElecF(ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)
                        CommandName = "读反向电量"
                        AddArr(bData, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = (Val(TxtPause.Text.Trim)) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(bData, 0, bData.Length)
                                TL2.Text = "通讯状态: 正在采集反向电能..."
                            Case "UDP"
                                UDP.Send(CLng(Val(SelectedID)), bData)
                            Case "TCP"
                                TCP.Send(CLng(SelectedID), bData)
                        End Select
                        Delay((mWaitValue + 1000))
                        ' The index moves on after all three requests. When one fails, the Catch
                        ' below moves it on instead, so the next tick polls the next address.
                        LoopModNum += 1
                        If LoopModNum > UBound(ModAddr) Then LoopModNum = 0

                End Select
            Else
                ' Manual mode polls the selected address on every tick. With no selection the
                ' index is -1, and ModAddr(-1) throws into the Catch, which shows the error, so
                ' nothing is sent.
                LoopModNum = CmbDtAddr.SelectedIndex
                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"

                ' This runs the same three-frame sequence as loop mode. Because LoopModNum is
                ' overwritten from the combo here, switching back to loop mode resumes from the
                ' last manually chosen address.
                Select Case LocalData.EquipData.ModName.Trim
                    Case "HBDMSD60"
                        Dim ModDriver As New HBDMSD60Driver
                        LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址" & (CmbReadDatals.SelectedIndex + 1).ToString.Trim & "路"

                        Dim bData() As Byte = ModDriver.ReadData(ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)
                        AddArr(bData, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = (Val(TxtPause.Text.Trim)) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(bData, 0, bData.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(CLng(Val(SelectedID)), bData)
                            Case "TCP"
                                TCP.Send(CLng(SelectedID), bData)
                        End Select
                        Delay((mWaitValue + 900))




                        LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址" & (CmbReadDatals.SelectedIndex + 1).ToString.Trim & "路"
                        bData = ModDriver.ReadElecZ(ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)
                        CommandName = "读正向电量"
                        AddArr(bData, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = (Val(TxtPause.Text.Trim)) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(bData, 0, bData.Length)
                                TL2.Text = "通讯状态: 正在采集正向电能..."
                            Case "UDP"
                                UDP.Send(CLng(Val(SelectedID)), bData)
                            Case "TCP"

                                TCP.Send(CLng(SelectedID), bData)
                        End Select

                        Delay((mWaitValue + 730))
                        LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址" & (CmbReadDatals.SelectedIndex + 1).ToString.Trim & "路"
                        bData = ModDriver.ReadElecF(ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)

                        CommandName = "读反向电量"
                        AddArr(bData, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = (Val(TxtPause.Text.Trim)) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(bData, 0, bData.Length)
                                TL2.Text = "通讯状态: 正在采集反向电能..."
                            Case "UDP"
                                UDP.Send(CLng(Val(SelectedID)), bData)
                            Case "TCP"
                                TCP.Send(CLng(SelectedID), bData)
                        End Select
                        Delay((mWaitValue + 1000))
                End Select
            End If
        Catch ee As Exception
            ' Any failure, such as a port error or an invalid address index, ends the tick at that
            ' point, so the remaining frames of that cycle are not sent. The incremented index is
            ' wrapped by the check at the top of the next tick.
            TL2.Text = "通讯状态: " & ee.Message
            If CheckXunHuan.Checked Then
                LoopModNum += 1
            End If
        End Try
    End Sub

    ''' <summary>
    ''' IsStopGather is cleared in the same step that the timer starts. The loop toggle, channel
    ''' combo, history link and storage settings are locked so they can't change while polling runs.
    ''' </summary>
    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        TimReadData.Enabled = True
        IsStopGather = False
        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        CmbReadDatals.Enabled = False
        GSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Reverses every change made by start. IsStopGather is set as well, so any tick that still
    ''' fires exits at its first check.
    ''' </summary>
    Private Sub BtnStopGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopGather.Click
        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        IsStopGather = True
        CheckXunHuan.Enabled = True
        BtnQuery.Enabled = True
        CmbReadDatals.Enabled = True
        GSave.Enabled = True
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        ' Writes the same storage type and interval into every row of 存储设置 and saves the table
        ' through Logic.Edit. When the table has no rows, nothing is saved and no message appears.
        Dim slc As String = "select * from 存储设置 "
        Dim dt As DataTable = Logic.GetDataTable(slc)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' Hour is stored only when the hour button is checked and the minute button is
                ' not. Every other combination stores minutes.
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    dr("存储类型") = "小时"
                Else
                    dr("存储类型") = "分钟"
                End If
                ' The interval is stored as trimmed text. TxtSaveSpan_TextChanged keeps its
                ' numeric value at 1 or more.
                dr("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(dt)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub


    ''' <summary>
    ''' Val reads the leading number, so "" and "abc" give 0 and "0.5" gives 0.5, and all three are
    ''' replaced by "1". Setting Text fires this handler again, but Val is then 1, so it stops
    ''' there.
    ''' </summary>
    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If

    End Sub

End Class
