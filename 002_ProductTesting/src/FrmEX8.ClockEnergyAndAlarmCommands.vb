' Builds request frames for an EX82 or EX84 module and sends them over the link chosen in
' CmbCommModel, which can be serial, UDP or TCP. Each button handler picks a driver class by
' EquipData.ModName, asks it for a byte frame addressed to CmbDtAddr, hands the frame to AddArr,
' and then writes it out. In serial mode the handlers also set the shared mWaitValue, set
' mSendLength (except the clock setter), and update the status text in TL2. Timer2 keeps the clock
' fields showing the current time while RadioButton3 is checked. Errors are either a prompt to
' open the serial port or an entry passed to RecordError.
Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form

#Region "模块相关"

    ''' <summary>
    ''' Runs on every Timer2 tick but only overwrites the clock fields while RadioButton3 is
    ''' checked, so the user can edit them freely otherwise.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If RadioButton3.Checked = True Then
            ' The year is kept to two digits, for example 2024 gives "24", which matches the 0 to
            ' 99 range checked when setting the time.
            TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim, 2)
            ' Prefixing "00" and taking the right two characters zero-pads the value, for example
            ' month 7 gives "007" and then "07", while 12 gives "0012" and then "12".
            TxtMonth.Text = Microsoft.VisualBasic.Right("00" + Now.Month.ToString.Trim, 2)
            TxtDay.Text = Microsoft.VisualBasic.Right("00" + Now.Day.ToString.Trim, 2)
            TxtHour.Text = Microsoft.VisualBasic.Right("00" + Now.Hour.ToString.Trim, 2)

            TxtMinute.Text = Microsoft.VisualBasic.Right("00" + Now.Minute.ToString.Trim, 2)
            TxtSecond.Text = Microsoft.VisualBasic.Right("00" + Now.Second.ToString.Trim, 2)

        End If

    End Sub

    ''' <summary>
    ''' Checks every clock field before building a frame, and each failed check shows a warning and
    ''' leaves without sending anything.
    ''' </summary>
    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        Try
            If Val(TxtYear.Text) < 0 Or Val(TxtYear.Text) > 99 Then
                MsgBox("年份设定值超出2000～2099", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtYear.Text) Then
                MsgBox("年份设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtMonth.Text) Then
                MsgBox("月份设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtHour.Text) Then
                MsgBox("小时设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtMinute.Text) Then
                MsgBox("分钟设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtSecond.Text) Then
                MsgBox("秒设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtDay.Text) Then
                MsgBox("日期设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If

            ' The allowed day range depends on the month, which is why the day check is nested
            ' under the month check rather than done on its own.
            If Val(TxtMonth.Text) < 1 Or Val(TxtMonth.Text) > 12 Then
                MsgBox("月份设定值超出1～12", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            Else
                If Val(TxtMonth.Text) = 1 Or Val(TxtMonth.Text) = 3 Or Val(TxtMonth.Text) = 5 Or Val(TxtMonth.Text) = 7 Or Val(TxtMonth.Text) = 8 Or Val(TxtMonth.Text) = 10 Or Val(TxtMonth.Text) = 12 Then
                    If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31 Then
                        MsgBox("日期设定值超出1～31", MsgBoxStyle.OkOnly, "警告")
                        Exit Sub
                    End If
                ElseIf Val(TxtMonth.Text) = 2 Then
                    ' Uses the Gregorian leap rule on the two-digit year. "24" passes because 24
                    ' Mod 4 = 0 and 24 Mod 100 <> 0, and "00" passes through the Mod 400 test, so
                    ' February 29 is accepted in both.
                    If ((Val(TxtYear.Text) Mod 100 <> 0) And (Val(TxtYear.Text) Mod 4 = 0)) Or (Val(TxtYear.Text) Mod 400 = 0) Then
                        If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 29 Then
                            MsgBox("日期设定值超出1～29", MsgBoxStyle.OkOnly, "警告")
                            Exit Sub
                        End If
                    Else
                        If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 28 Then
                            MsgBox("日期设定值超出1～28", MsgBoxStyle.OkOnly, "警告")
                            Exit Sub
                        End If
                    End If
                Else
                    If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 30 Then
                        MsgBox("日期设定值超出1～30", MsgBoxStyle.OkOnly, "警告")
                        Exit Sub
                    End If
                End If
            End If

            ' The hour, minute and second checks run only after the date is known to be valid.
            If Val(TxtHour.Text) < 0 Or Val(TxtHour.Text) > 23 Then
                MsgBox("小时设定值超出0～23小时", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If

            If Val(TxtMinute.Text) < 0 Or Val(TxtMinute.Text) > 59 Then
                MsgBox("分钟设定值超出0～59分", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If

            If Val(TxtSecond.Text) < 0 Or Val(TxtSecond.Text) > 59 Then
                MsgBox("秒设定值超出0～59秒", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If

            ' Drive and md have no declared type, so SetTime and the time fields are bound at run
            ' time on whichever driver class the model name selects.
            Dim S As Byte(), Drive, md
            Select Case EquipData.ModName.Trim
                Case Is = "EX82"
                    Drive = New EX8SwitchOut2Driver()
                    md = New EX8SwitchOut2Driver.ModuleValue
                Case Is = "EX84"
                    Drive = New EX8SwitchIn4Driver()
                    md = New EX8SwitchIn4Driver.ModuleValue

            End Select

            ' The fields receive the trimmed text exactly as typed, so a zero-padded "07" and an
            ' unpadded "7" are both passed on unchanged.
            md.Years = TxtYear.Text.Trim
            md.Months = TxtMonth.Text.Trim
            md.Days = TxtDay.Text.Trim
            md.Hours = TxtHour.Text.Trim
            md.Minutes = TxtMinute.Text.Trim
            md.Seconds = TxtSecond.Text.Trim

            ' The station address comes from Val of the address combo text, so non-numeric text
            ' becomes 0.
            S = Drive.SetTime(Val(CmbDtAddr.Text), md)
            AddArr(S, True)
            Select Case CmbCommModel.Text
                Case Is = "串口"
                    ' TxtPause is read as seconds and stored in milliseconds, so "1.5" gives 1500.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both serial buffers are emptied before the write, so leftover bytes from an
                    ' earlier exchange are not mixed with this command or its reply.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(S, 0, S.Length)
                    TL2.Text = "通讯状态: 正在设置时钟..."
                Case Is = "UDP"
                    ' UDP.Send receives the numeric value of SelectedID, while TCP.Send below
                    ' receives SelectedID as it is.
                    UDP.Send(Val(SelectedID), S)
                Case Is = "TCP"
                    TCP.Send(SelectedID, S)
            End Select

        Catch ex As Exception
            ' In serial mode, any error raised while the serial port is closed is reported as "open
            ' the serial port first".
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                RecordError(EquipData.ModName.Trim + "设置时钟 报错:" + ex.Message + "时间:" + Now.ToString)
                Exit Sub
            End If
        End Try


    End Sub

    ''' <summary>
    ''' CmbDNType chooses the request type: index 0 reads the energy values with ReadElec, and any
    ''' other index reads switch energy with ReadKGLElec.
    ''' </summary>
    Private Sub BtnReadDND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        Try
            Dim S As Byte(), Drive As EX8SwitchOut2Driver
            Dim Drive2 As EX8SwitchIn4Driver
            Select Case EquipData.ModName.Trim
                Case Is = "EX82"
                    Drive = New EX8SwitchOut2Driver()
                    ' Records in the form-level CommandName which kind of read was sent, empty for
                    ' index 0 and the switch-energy label otherwise. IIf evaluates both values,
                    ' but both are constants here.
                    CommandName = IIf(CmbDNType.SelectedIndex = 0, "", "读开关电能")
                    If CmbDNType.SelectedIndex = 0 Then
                        S = Drive.ReadElec(Val(CmbDtAddr.Text))
                    Else
                        S = Drive.ReadKGLElec(Val(CmbDtAddr.Text))
                    End If

                Case Is = "EX84"
                    Drive2 = New EX8SwitchIn4Driver()
                    CommandName = IIf(CmbDNType.SelectedIndex = 0, "", "读开关电能")
                    If CmbDNType.SelectedIndex = 0 Then
                        S = Drive2.ReadElec(Val(CmbDtAddr.Text))
                    Else
                        S = Drive2.ReadKGLElec(Val(CmbDtAddr.Text))
                    End If

            End Select
            AddArr(S, True)
            Select Case CmbCommModel.Text
                Case Is = "串口"
                    ' UBound(S) + 1 equals the frame length in bytes, which is stored in the
                    ' shared mSendLength before the write.
                    mSendLength = UBound(S) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(S, 0, S.Length)
                    TL2.Text = "通讯状态: 正在读取电能参数..."
                Case Is = "UDP"
                    UDP.Send(Val(SelectedID), S)
                Case Is = "TCP"
                    TCP.Send(SelectedID, S)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                RecordError(EquipData.ModName.Trim + "读取电能参数 报错:" + ex.Message + "时间:" + Now.ToString)
                Exit Sub
            End If
        End Try
    End Sub

    '设置电能参数
    Private Sub BtnClearElec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearElec.Click
        Try
            Dim S As Byte(), Drive As EX8SwitchOut2Driver
            Dim QMax(7) As Double
            ' Qx is 1, so every multiplication by it below leaves the value unchanged.
            Dim Qx As Double = 1
            Dim j As Integer = CmbDtAddr.SelectedIndex
            Dim mValue As String = ""
            Dim TempText As TextBox
            Select Case EquipData.ModName.Trim
                Case Is = "EX82"
                    Drive = New EX8SwitchOut2Driver()
                    Dim ModValue As New EX8SwitchOut2Driver.ModuleValue
                    For i = 0 To 7
                        ' The limit is the largest entered value that still scales to a 32-bit
                        ' count, which is (2^32 - 1) × U0 × I0 × Ubb × Ibb / 6000000. With all
                        ' four ratios set to 1 the limit is about 715.83. If any ratio is 0 the
                        ' limit is 0, so only zero entries pass.
                        QMax(i) = (2 ^ 32 - 1) * (Qx * Val(TxtU0.Text)) * (Qx * Val(TxtI0.Text)) * (Qx * Val(TxtUbb.Text) * Val(TxtIbb.Text)) / 6000000
                        ' Looks up the eight entry boxes TxtSetDND0 to TxtSetDND7 by name inside
                        ' the PElec panel.
                        TempText = PElec.Controls("TxtSetDND" & i.ToString.Trim)
                        ' Math.Abs applies the same limit to negative entries, and the first entry
                        ' that exceeds it stops the whole command before anything is sent.
                        If Math.Abs(Val(TempText.Text)) > QMax(i) Then
                            MsgBox("输入电量数据超出范围", MsgBoxStyle.OkOnly, "系统提示：")
                            Exit Sub
                        End If
                    Next
                    For i = 0 To 7
                        TempText = PElec.Controls("TxtSetDND" & i.ToString.Trim)
                        ' Applies the inverse of the limit formula to turn an entered value into a
                        ' raw count, for example 100 with all ratios 1 gives 100 × 6000000 =
                        ' 600000000. An entry exactly at the limit maps to 2^32 - 1.
                        QMax(i) = (Qx * Val(TempText.Text)) / Val(TxtU0.Text) / Val(TxtI0.Text) / Val(TxtUbb.Text) / Val(TxtIbb.Text) * 6000000
                        ' Each count is left-padded to eight hex characters, and the eight
                        ' channels are joined in order 0 to 7 into one 64-character string.
                        mValue = mValue & Microsoft.VisualBasic.Right("00000000" & (QHex(QMax(i))), 8)
                    Next
                    ModValue.SetElecStr = mValue
                    If CmbDNType.SelectedIndex = 0 Then
                        ' The final argument 8 matches the eight eight-character groups built into
                        ' SetElecStr.
                        S = Drive.SetElec(Val(CmbDtAddr.Text), ModValue, 8)
                    Else
                        S = Drive.ClearKGElec(Val(CmbDtAddr.Text))
                    End If
                ' Repeats the EX82 steps using the EX8SwitchIn4Driver types, with the same limit,
                ' scaling and padding.
                Case Is = "EX84"
                    Dim Drive2 As New EX8SwitchIn4Driver()
                    Dim ModValue As New EX8SwitchIn4Driver.ModuleValue
                    For i = 0 To 7
                        QMax(i) = (2 ^ 32 - 1) * (Qx * Val(TxtU0.Text)) * (Qx * Val(TxtI0.Text)) * (Qx * Val(TxtUbb.Text) * Val(TxtIbb.Text)) / 6000000
                        TempText = PElec.Controls("TxtSetDND" & i.ToString.Trim)
                        If Math.Abs(Val(TempText.Text)) > QMax(i) Then
                            MsgBox("输入电量数据超出范围", MsgBoxStyle.OkOnly, "系统提示：")
                            Exit Sub
                        End If
                    Next
                    For i = 0 To 7
                        TempText = PElec.Controls("TxtSetDND" & i.ToString.Trim)
                        QMax(i) = (Qx * Val(TempText.Text)) / Val(TxtU0.Text) / Val(TxtI0.Text) / Val(TxtUbb.Text) / Val(TxtIbb.Text) * 6000000
                        mValue = mValue & Microsoft.VisualBasic.Right("00000000" & (QHex(QMax(i))), 8)
                    Next
                    ModValue.SetElecStr = mValue
                    If CmbDNType.SelectedIndex = 0 Then
                        S = Drive2.SetElec(Val(CmbDtAddr.Text), ModValue, 8)
                    Else
                        S = Drive2.ClearKGElec(Val(CmbDtAddr.Text))
                    End If
            End Select
            AddArr(S, True)
            Select Case CmbCommModel.Text
                Case Is = "串口"
                    ' Stores the frame length in mSendLength, as the energy read does.
                    mSendLength = UBound(S) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(S, 0, S.Length)
                    TL2.Text = "通讯状态: 正在设置电能参数..."
                Case Is = "UDP"
                    UDP.Send(Val(SelectedID), S)
                Case Is = "TCP"
                    TCP.Send(SelectedID, S)
            End Select

        Catch ex As Exception
            ' The same error split as the other handlers: a closed serial port in serial mode only
            ' prompts the user, and every other failure is logged with the model name, the action
            ' and the time.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                RecordError(EquipData.ModName.Trim + "设置电能参数 报错:" + ex.Message + "时间:" + Now.ToString)
                Exit Sub
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sends a single request for the alarm settings. The frame is built from only the station
    ''' address, and nothing on the form is validated first.
    ''' </summary>
    Private Sub BtnReadWarnPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadWarnPara.Click
        Try
            Dim S As Byte(), Drive As EX8SwitchOut2Driver
            Dim Drive2 As EX8SwitchIn4Driver
            Select Case EquipData.ModName.Trim
                Case Is = "EX82"
                    Drive = New EX8SwitchOut2Driver()
                    S = Drive.ReadWarnSet(Val(CmbDtAddr.Text))

                Case Is = "EX84"
                    Drive2 = New EX8SwitchIn4Driver()
                    S = Drive2.ReadWarnSet(Val(CmbDtAddr.Text))

            End Select
            AddArr(S, True)
            Select Case CmbCommModel.Text
                Case Is = "串口"
                    mSendLength = UBound(S) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(S, 0, S.Length)
                    ' The status text shows that the alarm-parameter read is in progress.
                    TL2.Text = "通讯状态: 正在读取报警参数..."
                Case Is = "UDP"
                    UDP.Send(Val(SelectedID), S)
                Case Is = "TCP"
                    TCP.Send(SelectedID, S)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                RecordError(EquipData.ModName.Trim + "读取报警参数 报错:" + ex.Message + "时间:" + Now.ToString)
                Exit Sub
            End If
        End Try
    End Sub

#End Region

End Class
