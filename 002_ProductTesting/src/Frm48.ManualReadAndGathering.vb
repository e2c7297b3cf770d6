' Sends read requests to metering modules from this form, manually from buttons or repeatedly from
' the TimReadData timer and the Interval routine. Each read builds a request frame from a driver
' chosen by LocalData.EquipData.ModName, passes it to AddArr, then writes it to SerialPort1 or
' sends it over UDP or TCP, depending on CmbCommModel. LoopModNum is the shared index into
' LocalData.ModAddr that picks the address being read, and CheckXunHuan makes successive reads
' step through every address. The start and stop buttons set IsStopGather and TimReadData
' together, and each serial send refreshes mWaitValue from TxtPause, which sizes the Delay after
' the request. The form also saves storage interval settings to the 存储设置 table and opens the
' history dialog.
Imports System.Threading.Thread
Partial Public Class Frm48
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the address chosen in CmbDtAddr once. It stores that index in LoopModNum, which the
    ''' outgoing-line read below also uses as its address.
    ''' </summary>
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            ' With nothing selected the index is -1, so ModAddr(-1) throws and the Catch handles
            ' it before any frame is built.
            LoopModNum = CmbDtAddr.SelectedIndex
            LblDCS.Text = "电参数信息：" + CStr(LocalData.ModAddr(LoopModNum)).Trim + "号地址"
            LblDN.Text = "电能信息：" + CStr(LocalData.ModAddr(LoopModNum)).Trim + "号地址"
            Dim Buf() As Byte
            ' Only MODBUS48 builds and sends a frame. For any other module name, only the two
            ' labels change.
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim Model As New Modbus48
                    Buf = Model.ReadData(LocalData.ModAddr(LoopModNum))
                    AddArr(Buf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' The pause box is scaled by 1000. A pause of 1.5 gives mWaitValue
                            ' 1500, and the Delay below then gets 2500.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Both serial buffers are emptied first, so bytes left from an earlier
                            ' exchange are not mixed into the reply to this request.
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Buf, 0, Buf.Length)
                            TL2.Text = "通讯状态: 正在采集参数..."
                        Case "UDP"
                            ' UDP takes the numeric Val of SelectedID, while TCP gets SelectedID
                            ' as it stands.
                            UDP.Send(Val(SelectedID), Buf)
                        Case "TCP"
                            TCP.Send(SelectedID, Buf)
                    End Select
                    ' mWaitValue is only updated on the serial path, so for UDP and TCP this Delay
                    ' uses whatever value the last serial send left.
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            ' In serial mode, any exception is shown as a closed-port message while SerialPort1 is
            ' closed. Otherwise it is logged with the module name and time.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim + "手动读取参数 报错:" + ex.Message + "时间:" + Now.ToString)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sends two requests, ReadData then ReadElec, for one address, but only on calls where count
    ''' is a multiple of AcqInterval.
    ''' </summary>
    Private Sub Interval(ByVal count As Integer)
        Try
            ' With AcqInterval at 5, reads go out only when count is 0, 5, 10 and so on. An
            ' AcqInterval of 0 raises DivideByZeroException, which the Catch below logs.
            If count Mod AcqInterval = 0 Then
                ' Wraps the index back to the first address once it passes the last entry of
                ' ModAddr. Labels are then set for the address that will be read.
                If CheckXunHuan.Checked = True AndAlso LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                LblDCS.Text = "电参数信息：" + CStr(LocalData.ModAddr(LoopModNum)).Trim + "号地址"
                LblDN.Text = "电能信息：" + CStr(LocalData.ModAddr(LoopModNum)).Trim + "号地址"
                Dim Buf() As Byte
                If CheckXunHuan.Checked = True Then
                    If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                    ' Selecting the combo entry keeps the visible address in step with the one
                    ' being read.
                    CmbDtAddr.SelectedIndex = LoopModNum
                    ' Model is late-bound. If ModName is neither driver, it stays Nothing, the
                    ' ReadData call throws and the whole tick is dropped and logged.
                    Dim Model As Object = Nothing
                    Select Case LocalData.EquipData.ModName.Trim
                        Case "LCDGDTSD206"
                            Model = New MIVOTIX_DTSD206Driver
                        Case "LCDGDTSD106"
                            Model = New MIVOTIX_DTSD106Driver
                    End Select
                    ' ReadData and ReadElec are resolved at run time on whichever driver object
                    ' was created above.
                    Buf = Model.ReadData(LocalData.ModAddr(LoopModNum))
                    AddArr(Buf, True)
                    '读表地址
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Buf, 0, Buf.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Buf)
                        Case "TCP"
                            TCP.Send(SelectedID, Buf)
                    End Select
                    Delay(mWaitValue + 1000)
                    ' Disabling the timer stops later ticks, but this call still goes on to send
                    ' the ReadElec request below.
                    If IsStopGather = True Then
                        TimReadData.Enabled = False
                    End If
                    '读校准系数 读取脉冲常数
                    Buf = Model.ReadElec(LocalData.ModAddr(LoopModNum))
                    AddArr(Buf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Buf, 0, Buf.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Buf)
                        Case "TCP"
                            TCP.Send(SelectedID, Buf)
                    End Select
                    ' The index advances only after both requests. With three addresses,
                    ' successive loop calls read indexes 0, 1, 2, 0 and so on.
                    LoopModNum += 1
                    Delay(mWaitValue + 1000)
                Else

                    ' Without looping, the address always follows the combo selection, and
                    ' LoopModNum is not advanced.
                    LoopModNum = CmbDtAddr.SelectedIndex
                    Dim Model As Object = Nothing
                    Select Case LocalData.EquipData.ModName.Trim
                        Case "LCDGDTSD206"
                            Model = New MIVOTIX_DTSD206Driver
                        Case "LCDGDTSD106"
                            Model = New MIVOTIX_DTSD106Driver
                    End Select
                    Buf = Model.ReadData(LocalData.ModAddr(LoopModNum))
                    AddArr(Buf, True)
                    '读表地址
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Buf, 0, Buf.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Buf)
                        Case "TCP"
                            TCP.Send(SelectedID, Buf)
                    End Select
                    ' The gap between the two requests is 200 here instead of 1000. A pause of 1
                    ' gives Delay(1200) here and Delay(2000) after the second request.
                    Delay(mWaitValue + 200)

                    '读校准系数 读取脉冲常数
                    Buf = Model.ReadElec(LocalData.ModAddr(LoopModNum))
                    AddArr(Buf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Buf, 0, Buf.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Buf)
                        Case "TCP"
                            TCP.Send(SelectedID, Buf)
                    End Select
                    Delay(mWaitValue + 1000)
                End If
            End If
        Catch ex As Exception
            RecordError(EquipData.ModName.Trim + "循环读取参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Runs one MODBUS48 ReadData request per timer tick, either cycling through addresses or
    ''' repeating the selected one.
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            ' A tick that arrives after stopping turns the timer off and sends nothing.
            If IsStopGather = True Then
                TimReadData.Enabled = False
                Exit Sub
            End If

            If CheckXunHuan.Checked = True Then
                ' Each tick moves on to the next address, back to the first after the last.
                LoopModNum += 1
                If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                CmbDtAddr.SelectedIndex = LoopModNum
                LblDCS.Text = "电参数信息：" + CStr(LocalData.ModAddr(LoopModNum)).Trim + "号地址"
                LblDN.Text = "电能信息：" + CStr(LocalData.ModAddr(LoopModNum)).Trim + "号地址"
                ' Only MODBUS48 sends on a tick. Other module names just advance the index and
                ' update the labels.
                Select Case LocalData.EquipData.ModName.Trim
                    Case "MODBUS48"
                        Dim Model As Object = New Modbus48
                        Dim Buf() As Byte

                        Buf = Model.ReadData(LocalData.ModAddr(LoopModNum))
                        AddArr(Buf, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(Buf, 0, Buf.Length)
                                TL2.Text = "通讯状态: 正在采集参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Buf)
                            Case "TCP"
                                TCP.Send(SelectedID, Buf)
                        End Select
                        Delay(mWaitValue + 1000)
                End Select
            Else

                ' In single-address mode, each tick re-reads the combo selection, so changing it
                ' while gathering redirects the next read.
                LoopModNum = CmbDtAddr.SelectedIndex
                LblDCS.Text = "电参数信息：" + CStr(LocalData.ModAddr(LoopModNum)).Trim + "号地址"
                LblDN.Text = "电能信息：" + CStr(LocalData.ModAddr(LoopModNum)).Trim + "号地址"
                Select Case LocalData.EquipData.ModName.Trim
                    Case "MODBUS48"
                        Dim Model As Object = New Modbus48
                        Dim Buf() As Byte

                        Buf = Model.ReadData(LocalData.ModAddr(LoopModNum))
                        AddArr(Buf, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(Buf, 0, Buf.Length)
                                TL2.Text = "通讯状态: 正在采集参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Buf)
                            Case "TCP"
                                TCP.Send(SelectedID, Buf)
                        End Select
                        Delay(mWaitValue + 1000)
                End Select
            End If
        Catch ex As Exception
            RecordError(EquipData.ModName.Trim + "定时采集参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Starts timed gathering. It locks manual reads, the loop checkbox, the history link and the
    ''' save group, so LoopModNum and CheckXunHuan stay fixed while ticks run.
    ''' </summary>
    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        ' The timer is enabled and IsStopGather is cleared in the same handler, so a tick does not
        ' see a stale stop flag left from a previous stop.
        TimReadData.Enabled = True
        IsStopGather = False
        CheckXunHuan.Enabled = False

        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub
    ''' <summary>
    ''' Reverses every change made when gathering started. IsStopGather is set so the tick handler
    ''' also turns the timer off if it runs again.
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

    ''' <summary>
    ''' Opens the history form modally, so this form waits until it is closed.
    ''' </summary>
    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the chosen storage unit and interval into every row of 存储设置, then hands the edited
    ''' table to Logic.Edit.
    ''' </summary>
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim strSQL As String = "select * from 存储设置 "
        Dim myDT As DataTable = Logic.GetDataTable(strSQL)

        ' If the table has no rows, nothing is written and no confirmation is shown.
        If myDT.Rows.Count > 0 Then
            For Each DR As DataRow In myDT.Rows
                ' Hour is stored only when the hour button is checked and the minute button is
                ' not. Any other combination stores minute.
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    DR("存储类型") = "小时"
                Else
                    DR("存储类型") = "分钟"
                End If
                ' The interval is stored as the trimmed text. TxtSaveSpan_TextChanged keeps its
                ' numeric value from falling below 1.
                DR("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(myDT)

            MessageBox.Show("存储间隔设置成功！")

        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        ' Val reads empty or non-numeric text as 0, so "", "abc" and "0.5" are all replaced by 1.
        ' Setting the text fires this handler again, but "1" passes the check, so it does not
        ' repeat.
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' Sends one MODBUS48 request for an outgoing-line parameter group chosen in CmbParaType, after
    ''' clearing LV.
    ''' </summary>
    Private Sub BtnReadDCSSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDCSSJ.Click
        Try
            LV.Items.Clear()
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim Model As New Modbus48
                    Dim Strs As String = "", Rlengths As Integer
                    ' Each case sets CommandName, a four-digit hex start value and a length for
                    ' ReadOutData. Indexes outside 0 to 12, including -1, leave Strs empty and
                    ' Rlengths 0.
                    Select Case CmbParaType.SelectedIndex
                        Case 0 '读出线电流
                            LocalData.CommandName = "读出线电流"
                            ' Hex(300) is "12C", and padding with "0000" then keeping the
                            ' rightmost four characters gives "012C". In the same way, 1456
                            ' becomes "05B0".
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(300), 4) '低16位
                            Rlengths = 48
                        Case 1 '读出线功率
                            LocalData.CommandName = "读出线功率"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(348), 4) '低16位
                            Rlengths = 48
                        Case 2 '读出线电能
                            LocalData.CommandName = "读出线电能"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(400), 4) '低16位
                            Rlengths = 96
                        Case 3 '读出线视在
                            LocalData.CommandName = "读出线视在"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(632), 4) '低16位
                            Rlengths = 84
                        Case 4 '读出线功率因数
                            LocalData.CommandName = "读出线功率因数"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(716), 4) '低16位
                            Rlengths = 84
                        Case 5 '读出线有功电能
                            LocalData.CommandName = "读出线有功电能"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(850), 4) '低16位
                            Rlengths = 168
                        Case 6 '读出线无功电能
                            LocalData.CommandName = "读出线无功电能"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(1018), 4) '低16位
                            Rlengths = 168
                        Case 7 '读出线总有功
                            LocalData.CommandName = "读出线总有功"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(1200), 4) '低16位
                            Rlengths = 56
                        Case 8 '读出线总无功
                            LocalData.CommandName = "读出线总无功"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(1256), 4) '低16位
                            Rlengths = 56
                        Case 9 '读出线总视在
                            LocalData.CommandName = "读出线总视在"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(1312), 4) '低16位
                            Rlengths = 56
                        Case 10 '读出线总功率因数
                            LocalData.CommandName = "读出线总功率因数"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(1368), 4) '低16位
                            Rlengths = 28
                        Case 11 '读出线总有功电能
                            LocalData.CommandName = "读出线总有功电能"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(1400), 4) '低16位
                            Rlengths = 56
                        Case 12 '读出线总无功电能
                            LocalData.CommandName = "读出线总无功电能"
                            Strs = Microsoft.VisualBasic.Right("0000" & Hex(1456), 4) '低16位
                            Rlengths = 56
                    End Select
                    ' The address comes from LoopModNum, the index used by the last manual or
                    ' timed read, not directly from the current combo selection. No Delay follows
                    ' this send.
                    Dim Buf() As Byte = Model.ReadOutData(LocalData.ModAddr(LoopModNum), Strs, Rlengths)
                    AddArr(Buf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Buf, 0, Buf.Length)
                            TL2.Text = "通讯状态: 正在采集" & CmbParaType.Text.Trim & "出线参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Buf)
                        Case "TCP"
                            TCP.Send(SelectedID, Buf)
                    End Select

            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim + "读出线参数" + CmbParaType.Text.Trim + " 报错:" + ex.Message + "时间:" + Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sends a MODBUS48 configuration read for the address shown in CmbDtAddr, labelled 读参数配置 in
    ''' LocalData.CommandName.
    ''' </summary>
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Try
            LocalData.CommandName = "读参数配置"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim Model As New Modbus48
                    ' Unlike the other reads, the address is the Val of the combo's displayed text
                    ' rather than an entry of ModAddr taken by index.
                    Dim Buf() As Byte = Model.ReadPara(Val(CmbDtAddr.Text))
                    AddArr(Buf, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Buf, 0, Buf.Length)
                            TL2.Text = "通讯状态: 正在读取基本配置参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Buf)
                        Case "TCP"
                            TCP.Send(SelectedID, Buf)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim + "读取基本配置参数 报错:" + ex.Message + "时间:" + Now.ToString)
            End If
        End Try
    End Sub

End Class
