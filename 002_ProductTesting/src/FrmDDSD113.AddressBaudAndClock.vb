' Button handlers that read or write a device's address, baud rate and clock. Each one checks its
' text-box input, asks a DDSD11380 object for the request bytes, records them through
' LocalData.AddArr, and sends them over the serial port, UDP or TCP, as chosen in CmbCommModel.
' Every handler acts only when LocalData.EquipData.ModName is "DDSD11380"; any other model name
' matches no case and nothing is sent. The serial path writes the form fields mSendLength and
' mWaitValue, and every send is followed by LocalData.Delay of mWaitValue plus 1000. Exceptions
' are caught in each handler: a closed serial port is reported to the user, and anything else goes
' to LocalData.RecordError.
Partial Public Class FrmDDSD113
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 读地址串口发送数组
    ''' </summary>
#Region "读地址串口发送数组"
    ''' <summary>
    ''' Sends two requests in order to the device at the address in CmbDtAddr: first an address
    ''' read, then a baud-rate read. The second frame is built only after the first has been sent
    ''' and its delay has passed. Val of empty or non-numeric CmbDtAddr text gives 0.
    ''' </summary>
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Try
            ' Only the trimmed model name "DDSD11380" is handled; for any other name the click
            ' does nothing.
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim device As New DDSD11380
                    Dim Arr() As Byte = device.ReadAddr(Val(CmbDtAddr.Text))
                    ' CommandName is set before the frame is recorded and sent, and it is
                    ' overwritten with "读波特率" before the second frame below.
                    LocalData.CommandName = "读地址"
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' UBound plus one is the frame length, so an 8-byte frame has UBound 7
                            ' and gives 8. This value and mWaitValue are updated only on the
                            ' serial path.
                            mSendLength = UBound(Arr) + 1
                            ' TxtPause is read in seconds and scaled to milliseconds: "0.5" gives
                            ' 500, and text that Val cannot parse gives 0.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Both buffers are cleared before writing, so bytes left from an
                            ' earlier exchange are not mixed with this request and its reply.
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在读取设备地址..."
                        Case "UDP"
                            ' The UDP path passes SelectedID through Val, while the TCP path
                            ' passes it unchanged.
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
                    ' Waits mWaitValue plus 1000 ms, so a pause of 0.5 s gives 1500. In UDP or TCP
                    ' mode, mWaitValue still holds whatever was last stored in it.
                    LocalData.Delay(mWaitValue + 1000)

                    ' Reuses the same device object and the same Arr variable to build the
                    ' baud-rate request for the same address.
                    Arr = device.ReadBTL(Val(CmbDtAddr.Text))
                    LocalData.CommandName = "读波特率"
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(Arr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在读取设备波特率..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, the exception is put down to that: the user is
            ' prompted and nothing is logged. Any other failure is logged with the model name, the
            ' operation and the current time.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备配置 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "读时钟串口发送数组"
    ''' <summary>
    ''' Sends one clock-read request to the address in CmbDtAddr. CommandName is set to "读时钟" before
    ''' the frame is built.
    ''' </summary>
    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim device As New DDSD11380
                    LocalData.CommandName = "读时钟"
                    Dim Arr() As Byte = device.ReadTime(Val(CmbDtAddr.Text))
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(Arr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在读取设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
                    ' Uses the same delay rule as the other handlers, so a click does not return
                    ' until the wait has passed.
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            ' Handles a closed port the same way as the address read; only the logged operation
            ' text differs.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "设置设备的时钟参数"
    ''' <summary>
    ''' Checks every clock field before anything is built. It first tests that each field is
    ''' numeric, then the ranges of minute, second, hour, month and year, and finally the day
    ''' against the month. It stops at the first failure and shows a message.
    ''' </summary>
    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        Try
            If Not IsNumeric(TxtYear.Text.Trim) Then
                MsgBox("年必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Not IsNumeric(TxtMonth.Text.Trim) Then
                MsgBox("月必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Not IsNumeric(TxtDay.Text.Trim) Then
                MsgBox("日必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Not IsNumeric(TxtHour.Text.Trim) Then
                MsgBox("时必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Not IsNumeric(TxtMinute.Text.Trim) Then
                MsgBox("分必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Not IsNumeric(TxtSecond.Text.Trim) Then
                MsgBox("秒必须为数值", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Val(TxtMinute.Text) < 0 Or Val(TxtMinute.Text.Trim) > 59 Then
                MsgBox("设备时钟分超出范围(0-59)", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Val(TxtSecond.Text) < 0 Or Val(TxtSecond.Text.Trim) > 59 Then
                MsgBox("设备时钟秒超出范围(0-59)", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Val(TxtHour.Text) < 0 Or Val(TxtHour.Text.Trim) > 23 Then
                MsgBox("设备时钟时超出范围(0-23)", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Val(TxtMonth.Text) < 0 Or Val(TxtMonth.Text.Trim) > 12 Then
                MsgBox("设备时钟月超出范围(0-12)", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Val(TxtYear.Text.Trim) < 0 Or Val(TxtYear.Text.Trim) > 99 Then
                MsgBox("设备时钟年超出范围(0-99)", MsgBoxStyle.Information, "警告")
                Exit Sub
            ElseIf Val(TxtMonth.Text) = 1 Or Val(TxtMonth.Text) = 3 Or Val(TxtMonth.Text) = 5 Or Val(TxtMonth.Text) = 7 Or Val(TxtMonth.Text) = 8 Or Val(TxtMonth.Text) = 10 Or Val(TxtMonth.Text) = 12 Then
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31 Then
                    MsgBox("设备时钟日超出范围(1-31)", MsgBoxStyle.Information, "警告")
                    Exit Sub
                End If
            ElseIf Val(TxtMonth.Text) = 2 Then
                ' The two-digit year gets "20" in front to make a full year. Because And binds
                ' tighter than Or, the test reads (not a century and divisible by 4) or divisible
                ' by 400. For example, "24" gives 2024, a leap year allowing 29 days, while "23"
                ' gives 2023 and allows 28.
                If (Val("20" & TxtYear.Text) Mod 100) <> 0 And Val("20" & TxtYear.Text) Mod 4 = 0 Or Val("20" & TxtYear.Text) Mod 400 = 0 Then '闰年时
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
            ' Only after all checks pass is a ModuleValue filled with the trimmed text of each
            ' field. This includes TxtWeek, which none of the checks above examine.
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim device As New DDSD11380
                    Dim mduleval As New DDSD11380.ModuleValue
                    mduleval.Years = TxtYear.Text.Trim
                    mduleval.Months = TxtMonth.Text.Trim
                    mduleval.Days = TxtDay.Text.Trim
                    mduleval.Weeks = TxtWeek.Text.Trim
                    mduleval.Hours = TxtHour.Text.Trim
                    mduleval.Minutes = TxtMinute.Text.Trim
                    mduleval.Seconds = TxtSecond.Text.Trim
                    ' Unlike the read handlers, this handler does not assign CommandName, so it
                    ' keeps the value left by the previous command.
                    Dim Arr() As Byte = device.SetTime(Val(CmbDtAddr.Text), mduleval)
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(Arr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在设置设备的时钟参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置设备的时钟参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' 设置地址串口发送数组
    ''' </summary>
#Region "设置地址串口发送数组"
    ''' <summary>
    ''' Sends a new address, from 1 to 247, to the device currently addressed by CmbDtAddr.
    ''' TxtSetAddr holds the new value and CmbDtAddr holds the target.
    ''' </summary>
    Private Sub BtnSet0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet0.Click
        Try
            ' Text that Val cannot parse gives 0 and is rejected here, as are 0 and 248. Text such
            ' as "12abc" parses as 12 and passes.
            If Val(TxtSetAddr.Text.Trim) < 1 Or Val(TxtSetAddr.Text.Trim) > 247 Then
                MessageBox.Show("地址范围为1-247")
                Exit Sub
            End If
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim device As New DDSD11380
                    Dim mduleval As New DDSD11380.ModuleValue
                    ' The untrimmed text is stored here, while the range check above used the
                    ' trimmed text.
                    mduleval.Addr = TxtSetAddr.Text
                    Dim Arr() As Byte = device.Setaddr06(Val(CmbDtAddr.Text), mduleval)
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(Arr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在设置设备地址..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "06功能码设置设备地址 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' 设置波特率串口发送数组
    ''' </summary>
#Region "设置波特率串口发送数组"
    ''' <summary>
    ''' Sends the selected list position of CmbSetBTL, not the displayed rate text, so what each
    ''' value means depends on the order of the combo items. With nothing selected, SelectedIndex is
    ''' -1, and that value is passed on unchanged.
    ''' </summary>
    Private Sub BtnSet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet1.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim device As New DDSD11380
                    Dim mduleval As New DDSD11380.ModuleValue
                    mduleval.BtlIndex = CmbSetBTL.SelectedIndex
                    Dim Arr() As Byte = device.Setbtl06(Val(CmbDtAddr.Text), mduleval)
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(Arr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在设置设备波特率..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "06功能码设置设备波特率 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' 设置年份串口发送数组
    ''' </summary>
#Region "设置时钟串口发送数组"
    ''' <summary>
    ''' Sends only the year field, calling SetTime06 with 8 as its third argument; the month handler
    ''' below uses 7 instead.
    ''' </summary>
    Private Sub BtnSet8_Click(sender As Object, e As EventArgs) Handles BtnSet8.Click
        Try
            ' The range test runs first. Non-numeric text gives Val 0, so it passes the range test
            ' and is then caught by the IsNumeric test below. "100" fails the range test.
            If Val(TxtYear.Text) < 0 Or Val(TxtYear.Text) > 99 Then
                MsgBox("年份设定值超出00～99", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            ElseIf Not IsNumeric(TxtYear.Text) Then
                MsgBox("年份设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            ' CommandName is set before the model check, so it changes even when the model name
            ' matches no case.
            LocalData.CommandName = "读年"
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim device As New DDSD11380
                    Dim mduleval As New DDSD11380.ModuleValue
                    mduleval.Years = TxtYear.Text.Trim
                    Dim Arr() As Byte = device.SetTime06(Val(CmbDtAddr.Text), mduleval, 8)
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(Arr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在设置设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "06功能码设置设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' 设置日期串口发送数组
    ''' </summary>
#Region "设置时钟串口发送数组"
    ''' <summary>
    ''' Sends the month field alone. Here the IsNumeric test comes before the 1 to 12 range test, so
    ''' non-numeric text gets the "must be a number" message.
    ''' </summary>
    Private Sub BtnSet7_Click(sender As Object, e As EventArgs) Handles BtnSet7.Click
        Try
            If Not IsNumeric(TxtMonth.Text) Then
                MsgBox("月份设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            ElseIf Val(TxtMonth.Text) < 1 Or Val(TxtMonth.Text) > 12 Then
                MsgBox("月份设定值超出1～12", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            ' As in the year handler, CommandName changes before the model name is checked.
            LocalData.CommandName = "读月"
            Select Case LocalData.EquipData.ModName.Trim
                Case "DDSD11380"
                    Dim device As New DDSD11380
                    Dim mduleval As New DDSD11380.ModuleValue
                    mduleval.Months = TxtMonth.Text.Trim
                    ' Only Months is filled in the ModuleValue; the other fields stay at whatever
                    ' a new ModuleValue holds.
                    Dim Arr() As Byte = device.SetTime06(Val(CmbDtAddr.Text), mduleval, 7)
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(Arr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在设置设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Logs the same operation text as the year handler, so a log entry does not show which
            ' of the two failed.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "06功能码设置设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region
End Class
