' Handles the form's buttons that build one command frame for the connected device and send it
' over the chosen link: switch output, energy clearing, clock read and set, freeze-data reading
' and phase state reading. Each handler picks a Modbus84 or Modbus60 builder from
' LocalData.EquipData.ModName and passes the frame to LocalData.AddArr. It then writes the frame
' to LocalData.SerialPort1 or hands it to UDP or TCP, depending on CmbCommModel. The serial path
' empties both port buffers and stores TxtPause seconds as milliseconds in mWaitValue, which the
' two clock handlers pass to LocalData.Delay. Timer2 keeps the clock fields on the current time
' until RadioButton4 changes, and failures end in either an open-port prompt or
' LocalData.RecordError.
Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    Private Sub POutOff0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOff0.Click
        Try
            Dim bt() As Byte
            Dim x
            ' Only a Yes answer sends anything; No closes the prompt and the handler ends without
            ' building a frame.
            x = MsgBox("当前状态为'分'闸，选择 '是'控制为'合'闸；'否'则取消", MsgBoxStyle.Information + vbYesNo, "分合闸控制")
            If x = MsgBoxResult.Yes Then

                ' MODBUS60 and MODBUS30 share the Modbus60 builder. For any other model name, bt
                ' stays Nothing when it reaches AddArr and the send step.
                Select Case LocalData.EquipData.ModName.Trim
                    Case "MODBUS84"
                        Dim objMeter84 As New Modbus84
                        ' Val turns the address text into a number from its leading digits, so
                        ' "12A" gives 12 and text with no leading digits gives 0.
                        bt = objMeter84.SetSwitchState(Val(CmbDtAddr.Text), 0, True)
                    Case "MODBUS60", "MODBUS30"
                        Dim objMeter60 As New Modbus60
                        bt = objMeter60.SetSwitchState(Val(CmbDtAddr.Text), 0, True)
                End Select

                LocalData.AddArr(bt, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        ' TxtPause is read in seconds and stored in milliseconds, so "1.5" gives
                        ' 1500. Only the serial path updates mWaitValue; UDP and TCP leave the
                        ' previous value in place.
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        ' Both buffers are emptied before writing so leftover bytes from an
                        ' earlier exchange neither sit ahead of this command's reply nor go out
                        ' with it.
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(bt, 0, bt.Length)
                        TL2.Text = "通讯状态: 正在控制继电器输出..."
                    Case "UDP"
                        ' UDP.Send takes SelectedID through Val, while TCP.Send receives it
                        ' unchanged.
                        UDP.Send(Val(SelectedID), bt)
                    Case "TCP"
                        TCP.Send(SelectedID, bt)
                End Select
            End If

        Catch exp As Exception
            ' On the serial path, while SerialPort1 is closed, any failure shows this prompt and
            ' is not logged.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "控制继电器输出 报错:" & exp.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '设置密码
    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        ' UCase makes the comparison case-insensitive. A match unlocks Panel1, and any other text
        ' locks it again even if it was unlocked before.
        If UCase(TxtPWD.Text) = "PASSWORD_PLACEHOLDER" Then
            Panel1.Enabled = True
        Else
            Panel1.Enabled = False
            Return
        End If
    End Sub

    '电能清零
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            Dim bt() As Byte
            Dim str
            str = InputBox("请正确输入密码：", "密码输入")
            ' Every clear asks for the same fixed string again, compared case-insensitively;
            ' anything else ends the handler before a frame is built.
            If UCase(str) <> "PASSWORD_PLACEHOLDER" Then Exit Sub

            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim objMeter84 As New Modbus84
                    bt = objMeter84.ClearElec(Val(CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim objMeter60 As New Modbus60
                    bt = objMeter60.ClearElec(Val(CmbDtAddr.Text))
            End Select

            LocalData.AddArr(bt, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bt, 0, bt.Length)
                    TL2.Text = "通讯状态: 正在进行电能清零..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bt)
                Case "TCP"
                    TCP.Send(SelectedID, bt)
            End Select

        Catch exp As Exception
            ' As in the other handlers, a closed serial port takes precedence over logging, so
            ' such failures only show the open-port prompt.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "进行电能清零 报错:" & exp.Message & "时间:" & Now.ToString)
        End Try

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The year keeps only its last two digits, so 2024 shows as 24, matching the 0-99 range
        ' BtnSetTime208 accepts.
        TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim, 2) '当前年份
        ' Prefixing "00" and keeping the right two characters pads to two digits: month 3 becomes
        ' "003" and then "03", while 11 stays "11".
        TxtMonth.Text = Microsoft.VisualBasic.Right("00" & Now.Month.ToString.Trim, 2) '当前月
        TxtDay.Text = Microsoft.VisualBasic.Right("00" & Now.Day.ToString.Trim, 2) '当前日
        TxtHour.Text = Microsoft.VisualBasic.Right("00" & Now.Hour.ToString.Trim, 2) '当前小时
        TxtMinute.Text = Microsoft.VisualBasic.Right("00" & Now.Minute.ToString.Trim, 2) '当前分钟
        TxtSecond.Text = Microsoft.VisualBasic.Right("00" & Now.Second.ToString.Trim, 2) '当前秒
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ' CheckedChanged fires both when RadioButton4 is checked and when it is cleared, so either
        ' change stops the clock fields from following the current time.
        Timer2.Enabled = False
    End Sub

    '读设备时钟
    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        Try
            Dim bt() As Byte
            ' Only the two clock handlers set CommandName; the other commands are sent without
            ' changing it, so it keeps the last label assigned.
            LocalData.CommandName = "读时钟"

            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim objMeter84 As New Modbus84
                    bt = objMeter84.ReadTime(Val(CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim objMeter60 As New Modbus60
                    bt = objMeter60.ReadTime(Val(CmbDtAddr.Text))
            End Select

            LocalData.AddArr(bt, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bt, 0, bt.Length)
                    TL2.Text = "通讯状态: 正在读取设备时钟..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bt)
                Case "TCP"
                    TCP.Send(SelectedID, bt)
            End Select

            ' Delay receives the pause plus one second, so a pause of 2 gives 3000. Over UDP or
            ' TCP, mWaitValue is not refreshed here and carries the last serial setting.
            LocalData.Delay(mWaitValue + 1000)

        Catch exp As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备时钟 报错:" & exp.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '设置设备时钟
    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        Try
            Dim bt() As Byte
            ' All six fields must pass IsNumeric before any range check, so the Val calls below
            ' read real numbers rather than silently turning letters into 0.
            If Not IsNumeric(TxtYear.Text.Trim) Then
                MsgBox("年必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtMonth.Text.Trim) Then
                MsgBox("月必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtDay.Text.Trim) Then
                MsgBox("日必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtHour.Text.Trim) Then
                MsgBox("时必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtMinute.Text.Trim) Then
                MsgBox("分必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtSecond.Text.Trim) Then
                MsgBox("秒必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            ' Val ignores surrounding spaces, so mixing trimmed and untrimmed text within one
            ' check yields the same number.
            If Val(TxtMinute.Text) < 0 Or Val(TxtMinute.Text.Trim) > 59 Then
                MsgBox("设备时钟分超出范围(0-59)", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Val(TxtSecond.Text) < 0 Or Val(TxtSecond.Text.Trim) > 59 Then
                MsgBox("设备时钟秒超出范围(0-59)", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Val(TxtHour.Text) < 0 Or Val(TxtHour.Text.Trim) > 23 Then
                MsgBox("设备时钟时超出范围(0-23)", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Val(TxtMonth.Text) < 1 Or Val(TxtMonth.Text.Trim) > 12 Then
                MsgBox("设备时钟月超出范围(1-12)", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Val(TxtYear.Text.Trim) < 0 Or Val(TxtYear.Text.Trim) > 99 Then
                MsgBox("设备时钟年超出范围(0-99)", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            ' The day check comes last because its limit depends on the month and year checked
            ' above. Months 4, 6, 9 and 11 fall to the 1-30 branch.
            If Val(TxtMonth.Text) = 1 Or Val(TxtMonth.Text) = 3 Or Val(TxtMonth.Text) = 5 Or Val(TxtMonth.Text) = 7 Or Val(TxtMonth.Text) = 8 Or Val(TxtMonth.Text) = 10 Or Val(TxtMonth.Text) = 12 Then
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31 Then
                    MsgBox("设备时钟日超出范围(1-31)", MsgBoxStyle.Information, "警告")
                    Exit Sub
                End If
            ElseIf Val(TxtMonth.Text) = 2 Then
                ' And binds tighter than Or, so this reads (not a century and divisible by 4) or
                ' divisible by 400. The two-digit year gets a "20" prefix: "24" gives 2024, a leap
                ' year allowing day 29; "23" gives 2023 with a 28-day limit; "00" gives 2000,
                ' which is leap by the 400 rule.
                If Val("20" + TxtYear.Text) Mod 100 <> 0 And Val("20" + TxtYear.Text) Mod 4 = 0 Or Val("20" + TxtYear.Text) Mod 400 = 0 Then
                    If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 29 Then
                        MsgBox("设备时钟日超出范围(1-29)", MsgBoxStyle.Information, "警告")
                        Exit Sub
                    End If
                Else
                    If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 28 Then
                        MsgBox("设备时钟日超出范围(1-28)", MsgBoxStyle.Information, "警告")
                        Exit Sub
                    End If
                End If
            Else
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 30 Then
                    MsgBox("设备时钟日超出范围(1-30)", MsgBoxStyle.Information, "警告")
                    Exit Sub
                End If
            End If

            LocalData.CommandName = "设置时钟"

            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim objMeter84 As New Modbus84
                    ' The six validated fields are passed as trimmed text. MODBUS84 fills
                    ' Modbus84.ModuleValue, and the other two models fill Modbus60.ModuleValue the
                    ' same way.
                    Dim objModuleValue As New Modbus84.ModuleValue
                    objModuleValue.Year = TxtYear.Text.Trim
                    objModuleValue.Month = TxtMonth.Text.Trim
                    objModuleValue.Day = TxtDay.Text.Trim
                    objModuleValue.Hour = TxtHour.Text.Trim
                    objModuleValue.Minute = TxtMinute.Text.Trim
                    objModuleValue.Second = TxtSecond.Text.Trim
                    bt = objMeter84.SetTime(Val(CmbDtAddr.Text), objModuleValue)
                Case "MODBUS60", "MODBUS30"
                    Dim objMeter60 As New Modbus60
                    Dim objModuleValue60 As New Modbus60.ModuleValue
                    objModuleValue60.Year = TxtYear.Text.Trim
                    objModuleValue60.Month = TxtMonth.Text.Trim
                    objModuleValue60.Day = TxtDay.Text.Trim
                    objModuleValue60.Hour = TxtHour.Text.Trim
                    objModuleValue60.Minute = TxtMinute.Text.Trim
                    objModuleValue60.Second = TxtSecond.Text.Trim
                    bt = objMeter60.SetTime(Val(CmbDtAddr.Text), objModuleValue60)
            End Select

            LocalData.AddArr(bt, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bt, 0, bt.Length)
                    TL2.Text = "通讯状态: 正在设置设备的时钟参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bt)
                Case "TCP"
                    TCP.Send(SelectedID, bt)
            End Select

            LocalData.Delay(mWaitValue + 1000)

        Catch exp As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置设备的时钟参数 报错:" & exp.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '读冻结数据1
    Private Sub BtnReadCold1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadCold1.Click
        Try
            Dim bt() As Byte
            ' The list is cleared before the model check, so for any model other than MODBUS84 the
            ' click only empties it and sends nothing.
            ListView1.Items.Clear()

            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim objMeter84 As New Modbus84
                    ' TxtCount is parsed with CDbl and then rounded by CInt, so "3.6" gives 4 and
                    ' "2.5" gives 2 under banker's rounding. Text that is not a number throws and
                    ' goes to the Catch.
                    bt = objMeter84.ReadColdData1(Val(CmbDtAddr.Text), CInt(CDbl(TxtCount.Text.Trim)))
                    LocalData.AddArr(bt, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(bt, 0, bt.Length)
                            TL2.Text = "通讯状态: 正在读取冻结数据..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bt)
                        Case "TCP"
                            TCP.Send(SelectedID, bt)
                    End Select
            End Select

        Catch exp As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取冻结数据 报错:" & exp.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '读每相状态及相序
    Private Sub BtnReadKG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadKG.Click
        Try
            Dim bt() As Byte
            ' The builder choice matches the other handlers. Unlike the clock handlers, this one
            ' returns right after sending without calling Delay.
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim objMeter84 As New Modbus84
                    bt = objMeter84.ReadState(Val(CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim objMeter60 As New Modbus60
                    bt = objMeter60.ReadState(Val(CmbDtAddr.Text))
            End Select

            LocalData.AddArr(bt, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bt, 0, bt.Length)
                    TL2.Text = "通讯状态: 正在状态及相序数据..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bt)
                Case "TCP"
                    TCP.Send(SelectedID, bt)
            End Select
        Catch exp As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取冻结数据 报错:" & exp.Message & "时间:" & Now.ToString)
        End Try
    End Sub

End Class
