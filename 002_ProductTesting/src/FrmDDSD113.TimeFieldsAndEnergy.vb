' Builds and sends clock-setting, energy-reading and energy-clearing commands for a DDSD11380
' meter from this test form. Each button handler checks its input, gets a request frame from a new
' DDSD11380 object, passes the frame to AddArr, and sends it over the serial port, UDP or TCP
' depending on CmbCommModel. Before a serial write the handler sets the shared fields CommandName,
' mSendLength and mWaitValue and clears both port buffers. Every handler then blocks through
' Delay. In serial mode a failure on a closed port is shown to the user; any other failure goes to
' RecordError.
Partial Public Class FrmDDSD113
    Inherits System.Windows.Forms.Form

    '串口中收到的数据
    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte)



    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))

    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes() As Byte)


    Private Sub BtnSet6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet6.Click
        Try
            '判断日期设定值是否正确 
            Dim prder As Boolean
            ' Months 1, 3, 5, 7, 8, 10 and 12 accept days up to 31. Or does not short-circuit
            ' here, so every comparison is evaluated, which changes nothing because Val has no
            ' side effects.
            prder = Val(TxtMonth.Text) = 1 Or Val(TxtMonth.Text) = 3 Or Val(TxtMonth.Text) = 5 Or Val(TxtMonth.Text) = 7 _
                    Or Val(TxtMonth.Text) = 8 Or Val(TxtMonth.Text) = 10 Or Val(TxtMonth.Text) = 12
            If prder = True Then
                ' The day field gets no IsNumeric check. Val turns text such as "ab" into 0, which
                ' fails the lower bound, so non-numeric days are still rejected.
                prder = Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31
                If prder = True Then
                    MsgBox("日期设定值超出1～31", vbOKOnly, "警告")
                    Exit Sub
                End If
            Else
                ' February's limit depends on the year, so only month 2 reaches the leap-year
                ' test.
                prder = Val(TxtMonth.Text) = 2
                If prder = True Then
                    ' The two-digit year gets "20" in front before the Gregorian rule is applied.
                    ' For example, "24" gives 2024, which is divisible by 4 and not by 100, so it
                    ' is leap. "00" gives 2000, which is divisible by 400, so it is also leap.
                    prder = ((Val("20" & TxtYear.Text) Mod 100 <> 0) And (Val("20" & TxtYear.Text) Mod 4 = 0)) Or (Val("20" & TxtYear.Text) Mod 400 = 0)
                    If prder = True Then
                        prder = Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 29
                        If prder = True Then
                            MsgBox("日期设定值超出1～29", vbOKOnly, "警告")
                            Exit Sub
                        End If
                    Else
                        prder = Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 28
                        If prder = True Then
                            MsgBox("日期设定值超出1～28", vbOKOnly, "警告")
                            Exit Sub
                        End If
                    End If
                Else
                    ' Any month value other than 2 and the seven 31-day months lands here,
                    ' including 4, 6, 9 and 11, and is capped at 30 days.
                    prder = Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 30
                    If prder = True Then
                        MsgBox("日期设定值超出1～30", vbOKOnly, "警告")
                        Exit Sub
                    End If
                End If
            End If

            Dim V1() As Byte
            ' CommandName is a form-level field that holds a label for the pending command and is
            ' assigned before the frame is built. Each time button stores its own label.
            CommandName = "读日"
            ' Only the DDSD11380 model has a case. Any other ModName matches nothing, so the click
            ' sends nothing and shows no message.
            Select Case EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim Tml As New DDSD11380
                    Dim TmlV As New DDSD11380.ModuleValue
                    TmlV.Days = TxtDay.Text.Trim
                    ' The third argument picks the time field: 6 with Days set here, then 5, 4, 3
                    ' and 2 for week, hour, minute and second in the other buttons. Only the
                    ' matching ModuleValue member is filled in each time.
                    V1 = Tml.SetTime06(Val(CmbDtAddr.Text), TmlV, 6)
                    ' AddArr gets the frame before any transmission, so it runs even when the
                    ' later write throws.
                    AddArr(V1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' UBound is the last index, so adding one gives the frame length in
                            ' bytes. An 8-byte frame has UBound 7, which gives 8.
                            mSendLength = UBound(V1) + 1
                            ' TxtPause is read as seconds and stored as milliseconds. "2" becomes
                            ' 2000, and non-numeric text becomes 0.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Both buffers are emptied before writing, so bytes left over from an
                            ' earlier exchange don't mix with the reply to this frame.
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(V1, 0, V1.Length)
                            TL2.Text = "通讯状态: 正在设置设备时钟..."
                        Case "UDP"
                            ' The network paths address the device by SelectedID rather than by
                            ' port. UDP receives it through Val and TCP through CLng.
                            UDP.Send(Val(SelectedID), V1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), V1)
                    End Select
                    ' The wait is the pause plus one second. With a pause of 2 that is 3000 ms. In
                    ' UDP and TCP modes mWaitValue is not recomputed, so the delay uses whatever
                    ' value it last held.
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            ' SerialPort.Write on a closed port throws, so in serial mode that case is shown to the
            ' user and is not written to the error log. All other failures are logged with the model name and
            ' the time.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "06功能码设置设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the weekday, where 0 means Sunday and 6 means Saturday. The flow is the same as the day
    ''' button, with field selector 5.
    ''' </summary>
    Private Sub BtnSet5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet5.Click
        Try
            ' IsNumeric must come first: Val("x") returns 0, which would pass the 0 to 6 range
            ' check below.
            If Not IsNumeric(TxtWeek.Text) Then MsgBox("周设定值必须为数字", vbOKOnly, "警告") : Exit Sub
            If Val(TxtWeek.Text) < 0 Or Val(TxtWeek.Text) > 6 Then MsgBox("周设定值超出0～6,0表示星期天", vbOKOnly, "警告") : Exit Sub
            Dim V1() As Byte
            CommandName = "读周"
            Select Case EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim Tml As New DDSD11380
                    Dim TmlV As New DDSD11380.ModuleValue
                    TmlV.Weeks = TxtWeek.Text.Trim
                    ' Only Weeks is filled; selector 5 tells SetTime06 which time field the frame
                    ' writes.
                    V1 = Tml.SetTime06(Val(CmbDtAddr.Text), TmlV, 5)
                    AddArr(V1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(V1) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(V1, 0, V1.Length)
                            TL2.Text = "通讯状态: 正在设置设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), V1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), V1)
                    End Select
                    ' The Delay rule is the same as in the day handler: pause in milliseconds plus
                    ' 1000, and the last mWaitValue is reused outside serial mode.
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            ' Same failure split as the day button: a closed port in serial mode gets a prompt and
            ' skips RecordError.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "06功能码设置设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the hour (0 to 23) with field selector 4. It follows the same send, wait and error path
    ''' as the other time buttons.
    ''' </summary>
    Private Sub BtnSet4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet4.Click
        Try
            ' Without this check, non-numeric text would become 0 through Val and pass as
            ' midnight.
            If Not IsNumeric(TxtHour.Text) Then MsgBox("小时设定值必须为数字", vbOKOnly, "警告") : Exit Sub
            If Val(TxtHour.Text) < 0 Or Val(TxtHour.Text) > 23 Then MsgBox("小时设定值超出0～23小时", vbOKOnly, "警告") : Exit Sub
            Dim V1() As Byte
            CommandName = "读时"
            Select Case EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim Tml As New DDSD11380
                    Dim TmlV As New DDSD11380.ModuleValue
                    TmlV.Hours = TxtHour.Text.Trim
                    ' Only Hours is filled; selector 4 makes SetTime06 build the hour frame.
                    V1 = Tml.SetTime06(Val(CmbDtAddr.Text), TmlV, 4)
                    AddArr(V1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(V1) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(V1, 0, V1.Length)
                            TL2.Text = "通讯状态: 正在设置设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), V1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), V1)
                    End Select
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "06功能码设置设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the minute (0 to 59) with field selector 3. Its IsNumeric guard keeps text from
    ''' becoming minute 0 through Val.
    ''' </summary>
    Private Sub BtnSet3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet3.Click
        Try
            If Not IsNumeric(TxtMinute.Text) Then MsgBox("分钟设定值必须为数字", vbOKOnly, "警告") : Exit Sub
            If Val(TxtMinute.Text) < 0 Or Val(TxtMinute.Text) > 59 Then MsgBox("分钟设定值超出0～59分", vbOKOnly, "警告") : Exit Sub
            Dim V1() As Byte
            CommandName = "读分"
            Select Case EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim Tml As New DDSD11380
                    Dim TmlV As New DDSD11380.ModuleValue
                    TmlV.Minutes = TxtMinute.Text.Trim
                    ' Only Minutes is filled, paired with selector 3.
                    V1 = Tml.SetTime06(Val(CmbDtAddr.Text), TmlV, 3)
                    AddArr(V1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(V1) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(V1, 0, V1.Length)
                            TL2.Text = "通讯状态: 正在设置设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), V1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), V1)
                    End Select
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "06功能码设置设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the second (0 to 59) with field selector 2. As with the other time fields, IsNumeric
    ''' runs before the range check so text isn't read as 0.
    ''' </summary>
    Private Sub BtnSet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet2.Click
        Try
            If Not IsNumeric(TxtSecond.Text) Then MsgBox("秒设定值必须为数字", vbOKOnly, "警告") : Exit Sub
            If Val(TxtSecond.Text) < 0 Or Val(TxtSecond.Text) > 59 Then MsgBox("秒设定值超出0～59秒", vbOKOnly, "警告") : Exit Sub
            Dim V1() As Byte
            CommandName = "读秒"
            Select Case EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim Tml As New DDSD11380
                    Dim TmlV As New DDSD11380.ModuleValue
                    TmlV.Seconds = TxtSecond.Text.Trim
                    ' Only Seconds is filled, paired with selector 2.
                    V1 = Tml.SetTime06(Val(CmbDtAddr.Text), TmlV, 2)
                    AddArr(V1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(V1) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(V1, 0, V1.Length)
                            TL2.Text = "通讯状态: 正在设置设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), V1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), V1)
                    End Select
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "06功能码设置设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
   
    ''' <summary>
    ''' Asks the meter for its energy reading. ReadElec needs only the device address, so there is
    ''' no input to check.
    ''' </summary>
    Private Sub BtnReadDND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        Try
            Select Case EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim model As New DDSD11380
                    Dim data() As Byte
                    ' A non-numeric CmbDtAddr value becomes address 0 through Val, and that frame
                    ' is still sent.
                    data = model.ReadElec(Val(CmbDtAddr.Text))
                    AddArr(data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' Same serial bookkeeping as the time buttons: the frame length goes
                            ' to mSendLength and the pause is converted to milliseconds.
                            mSendLength = UBound(data) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(data, 0, data.Length)
                            TL2.Text = "通讯状态: 正在读取电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), data)
                    End Select
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取设备电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the meter's stored energy using the frame from ClearElec06. The status text and error
    ''' prefix are the same as BtnClear10_Click.
    ''' </summary>
    Private Sub BtnClear06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear06.Click
        Try
            Select Case EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim model As New DDSD11380
                    Dim data() As Byte
                    ' The only difference from BtnClear10_Click is this builder call, ClearElec06
                    ' instead of ClearElec. Both take only the address.
                    data = model.ClearElec06(Val(CmbDtAddr.Text))
                    AddArr(data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(data) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(data, 0, data.Length)
                            TL2.Text = "通讯状态: 正在清除电量..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), data)
                    End Select
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "清除电量 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Also clears stored energy, but builds the frame with ClearElec. The rest of the path matches
    ''' BtnClear06_Click step for step.
    ''' </summary>
    Private Sub BtnClear10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear10.Click
        Try
            Select Case EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim model As New DDSD11380
                    Dim data() As Byte
                    ' ClearElec receives the same single address argument as ClearElec06.
                    data = model.ClearElec(Val(CmbDtAddr.Text))
                    AddArr(data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(data) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(data, 0, data.Length)
                            TL2.Text = "通讯状态: 正在清除电量..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), data)
                    End Select
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "清除电量 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        ' Panel1 is enabled only when the trimmed, upper-cased entry equals a fixed literal, so
        ' letter case and surrounding spaces in the entry don't matter. Any other input disables
        ' the panel again, even if it was enabled before.
        If UCase(TxtPWD.Text.Trim) = "SDLC9033" Then Panel1.Enabled = True Else Panel1.Enabled = False
    End Sub

End Class
