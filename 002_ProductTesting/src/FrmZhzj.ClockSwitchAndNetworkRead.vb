' Button handlers for one form that build ZHZJ device frames and send them over the chosen link:
' reading and setting the clock, reading status, and reading network settings. Each handler
' follows the same path. It asks Modzhzj for a frame addressed by CmbDtAddr and passes the frame
' to LocalData.AddArr. It then routes the frame by CmbCommModel to the serial port, the GPRS, TCP
' server or TCP client link, or UDP. All handlers share the form fields mWaitValue, SelectedID,
' mSelectIP and mSelectPort, and any send failure is turned into a link-specific message and
' logged through LocalData.RecordError.
Imports System.IO.Ports
Imports System.Net.Sockets

Partial Public Class FrmZhzj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends a clock-read frame and then waits; any reply is handled outside this method.
    ''' </summary>
    Private Sub BtnReadTime208_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        Try
            Dim arr() As Byte
            LocalData.CommandName = "读时钟"
            ' Only the ZHZJ model has a frame builder, so any other model leaves the method
            ' silently, before anything is recorded or sent.
            Select Case LocalData.EquipData.ModName.Trim
                Case "ZHZJ"
                    arr = New Modzhzj().ReadTime(Val(CmbDtAddr.Text))
                Case Else
                    Exit Sub
            End Select
            ' The frame goes to AddArr before the link is chosen, so it is recorded even when a
            ' later check exits without sending.
            LocalData.AddArr(arr, True)
            Me.TL2.Text = "通讯状态: 正在读取设备时钟..."

            Select Case CmbCommModel.Text
                Case "串口"
                    ' TxtPause is read as seconds and stored as milliseconds: for example "2"
                    ' becomes 2000, and the wait after sending becomes 3000 ms.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing, so stale bytes from an earlier
                    ' exchange cannot be mistaken for this reply.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(arr, 0, arr.Length)
                Case "GPRS_TCP"
                    ' A SelectedID of 0 is the code's "no GPRS ID chosen" state.
                    If SelectedID = 0 Then
                        MessageBox.Show("请选择GPRSID号!")
                        Exit Sub
                    End If
                    Gprs_Tcp.Send(SelectedID, arr)
                Case "TCP_Server"
                    If mSelectIP = "" Then
                        MessageBox.Show("请选择客户端!")
                        Exit Sub
                    End If
                    Tcp_Server.Send(mSelectIP, mSelectPort, arr)
                Case "TCP_Client"
                    Tcp_Client.Client.Send(arr)
                ' Unlike the TCP server branch, the UDP branch sends without checking that
                ' mSelectIP is set.
                Case "UDP"
                    UDP.Send(mSelectIP, mSelectPort, arr)
            End Select

            ' mWaitValue is reassigned only in the serial branch, so on the network links this
            ' uses whatever value the field last held.
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            ' The message assumes the cause from the link type: a serial error is reported as an
            ' unopened port, and a network error as a dropped peer. Only an unlisted mode shows
            ' the real exception text.
            Select Case CmbCommModel.Text
                Case "串口"
                    MessageBox.Show("请先打开串口")
                Case "GPRS_TCP"
                    MessageBox.Show("远程客户端已断开连接")
                Case "TCP_Server"
                    MessageBox.Show("远程客户端已断开连接")
                Case "TCP_Client"
                    MessageBox.Show("远程服务器端已断开连接")
                Case Else
                    MessageBox.Show(ex.Message)
            End Select
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the date and time fields, builds a clock-set frame from them, and sends it the
    ''' same way as the clock read.
    ''' </summary>
    Private Sub BtnSetTime208_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        Try
            ' Every field except the week must be numeric before any range is checked. An empty or
            ' non-numeric week reads as 0 through Val and passes.
            If IsNumeric(TxtYear.Text.Trim) = False Then
                MsgBox("年必须为数值", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If IsNumeric(TxtMonth.Text.Trim) = False Then
                MsgBox("月必须为数值", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If IsNumeric(TxtDay.Text.Trim) = False Then
                MsgBox("日必须为数值", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If IsNumeric(TxtHour.Text.Trim) = False Then
                MsgBox("时必须为数值", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If IsNumeric(TxtMinute.Text.Trim) = False Then
                MsgBox("分必须为数值", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If IsNumeric(TxtSecond.Text.Trim) = False Then
                MsgBox("秒必须为数值", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            ' Each range check exits at the first failure, in the order minute, second, hour,
            ' month, year, week.
            If (Val(TxtMinute.Text) < 0 Or Val(TxtMinute.Text.Trim) > 59) Then
                MsgBox("设备时钟分超出范围(0-59)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If (Val(TxtSecond.Text) < 0 Or Val(TxtSecond.Text.Trim) > 59) Then
                MsgBox("设备时钟秒超出范围(0-59)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If (Val(TxtHour.Text) < 0 Or Val(TxtHour.Text.Trim) > 23) Then
                MsgBox("设备时钟时超出范围(0-23)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            ' A month of 0 passes this check and is later held to the 1-30 day limit in the final
            ' Else branch.
            If (Val(TxtMonth.Text) < 0 Or Val(TxtMonth.Text.Trim) > 12) Then
                MsgBox("设备时钟月超出范围(0-12)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            ' Only a negative year is rejected here, so four-digit years also pass despite the
            ' 0-99 text in the message.
            If (Val(TxtYear.Text.Trim) < 0) Then
                MsgBox("设备时钟年超出范围(0-99)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If (Val(txtWeek.Text.Trim) < 0 Or Val(txtWeek.Text.Trim) > 6) Then
                MsgBox("设备时钟星期超出范围(0-6)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If

            ' The day limit depends on the month: 31 for the months listed here, 28 or 29 for
            ' February, and 30 for every other month.
            If (Val(TxtMonth.Text) = 1 Or Val(TxtMonth.Text) = 3 Or Val(TxtMonth.Text) = 5 Or Val(TxtMonth.Text) = 7 Or Val(TxtMonth.Text) = 8 Or Val(TxtMonth.Text) = 10 Or Val(TxtMonth.Text) = 12) Then
                If (Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31) Then
                    MsgBox("设备时钟日超出范围(1-31)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                    Exit Sub
                End If
            ElseIf (Val(TxtMonth.Text) = 2) Then
                ' The year is added to 2000 before the leap test, so a two-digit year reads as 20xx
                ' and a four-digit year keeps its leap status. VB's And binds tighter than Or, so this
                ' is (not a century And divisible by 4) Or divisible by 400. For example, "24" gives
                ' 2024 (2024 Mod 100 = 24, 2024 Mod 4 = 0), so the limit is 29 days, and "0" gives
                ' 2000 (2000 Mod 400 = 0), which is also leap.
                If ((((2000 + Val(TxtYear.Text)) Mod 100) <> 0) And ((2000 + Val(TxtYear.Text)) Mod 4 = 0) Or ((2000 + Val(TxtYear.Text)) Mod 400 = 0)) Then
                    ' For example, year "23" gives 2023, which is not leap, so day 29 is rejected
                    ' by the 28-day branch below.
                    If (Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 29) Then
                        MsgBox("设备时钟日超出范围(1-29)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                        Exit Sub
                    End If
                Else
                    If (Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 28) Then
                        MsgBox("设备时钟日超出范围(1-28)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                        Exit Sub
                    End If
                End If
            Else
                If (Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 30) Then
                    MsgBox("设备时钟日超出范围(1-30)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "警告")
                    Exit Sub
                End If
            End If

            '设置时钟
            Dim arr() As Byte
            Dim Param As Modzhzj.ModuleValue
            LocalData.CommandName = "设置时钟"
            Select Case LocalData.EquipData.ModName.Trim
                Case "ZHZJ"
                    Param = New Modzhzj.ModuleValue
                    ' The fields receive the trimmed text as entered, while the week is converted
                    ' with Val, so "3" and " 3 " both give 3.
                    Param.Year = TxtYear.Text.Trim
                    Param.Month = TxtMonth.Text.Trim
                    Param.Day = TxtDay.Text.Trim
                    Param.Hour = TxtHour.Text.Trim
                    Param.Minute = TxtMinute.Text.Trim
                    Param.Second = TxtSecond.Text.Trim
                    Param.Week = Val(txtWeek.Text)
                    ' The frame is built only after every check has passed, so an invalid field
                    ' never produces a frame.
                    arr = New Modzhzj().SetTime(Val(CmbDtAddr.Text), Param)
                Case Else
                    Exit Sub
            End Select
            LocalData.AddArr(arr, True)
            Me.TL2.Text = "通讯状态: 正在设置设备的时钟参数..."
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(arr, 0, arr.Length)
                Case "GPRS_TCP"
                    If SelectedID = 0 Then
                        MessageBox.Show("请选择GPRSID号!")
                        Exit Sub
                    End If
                    Gprs_Tcp.Send(SelectedID, arr)
                Case "TCP_Server"
                    If mSelectIP = "" Then
                        MessageBox.Show("请选择客户端!")
                        Exit Sub
                    End If
                    Tcp_Server.Send(mSelectIP, mSelectPort, arr)
                Case "TCP_Client"
                    Tcp_Client.Client.Send(arr)
                Case "UDP"
                    UDP.Send(mSelectIP, mSelectPort, arr)
            End Select
            ' This is the same wait as in the clock read: the pause from the serial branch plus
            ' one second.
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            Select Case CmbCommModel.Text
                Case "串口"
                    MessageBox.Show("请先打开串口")
                Case "GPRS_TCP"
                    MessageBox.Show("远程客户端已断开连接")
                Case "TCP_Server"
                    MessageBox.Show("远程客户端已断开连接")
                Case "TCP_Client"
                    MessageBox.Show("远程服务器端已断开连接")
                Case Else
                    MessageBox.Show(ex.Message)
            End Select
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置设备的时钟参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a status-read frame with no wait afterwards. It does not set CommandName, so that
    ''' field keeps the name of the previous command.
    ''' </summary>
    Private Sub BtnReadKG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            Dim arr() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "ZHZJ"
                    arr = New Modzhzj().ReadState(Val(CmbDtAddr.Text))
                    Exit Select
                Case Else
                    Exit Sub
            End Select
            LocalData.AddArr(arr, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(arr, 0, arr.Length)
                    ' The status text is updated only on the serial link, so the other links leave
                    ' the previous status showing.
                    Me.TL2.Text = "通讯状态: 正在状态及相序数据..."
                Case "GPRS_TCP"
                    If SelectedID = 0 Then
                        MessageBox.Show("请选择GPRSID号!")
                        Exit Sub
                    End If
                    Gprs_Tcp.Send(SelectedID, arr)
                Case "TCP_Server"
                    If mSelectIP = "" Then
                        MessageBox.Show("请选择客户端!")
                        Exit Sub
                    End If
                    Tcp_Server.Send(mSelectIP, mSelectPort, arr)
                Case "TCP_Client"
                    Tcp_Client.Client.Send(arr)
                Case "UDP"
                    UDP.Send(mSelectIP, mSelectPort, arr)
            End Select
        Catch ex As Exception
            Select Case CmbCommModel.Text
                Case "串口"
                    MessageBox.Show("请先打开串口")
                Case "GPRS_TCP"
                    MessageBox.Show("远程客户端已断开连接")
                Case "TCP_Server"
                    MessageBox.Show("远程客户端已断开连接")
                Case "TCP_Client"
                    MessageBox.Show("远程服务器端已断开连接")
                Case Else
                    MessageBox.Show(ex.Message)
            End Select
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取冻结数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Any change of the radio button, whether checked or unchecked, turns Timer2 on. Nothing here
    ''' turns it off.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Timer2.Enabled = True
    End Sub
    ''' <summary>
    ''' Requests the network configuration in the same way as the other reads, but returns right
    ''' after sending without the timed wait.
    ''' </summary>
    Private Sub BtnReadNet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReadNet.Click
        Try
            LocalData.CommandName = "读取网络配置参数"
            Dim arr As Byte()
            Select Case LocalData.EquipData.ModName.Trim
                Case "ZHZJ"
                    ' As in the other handlers, the numeric value of the address box is passed to
                    ' the frame builder. Non-numeric text reads as 0 through Val.
                    arr = New Modzhzj().ReadNet(Val(CmbDtAddr.Text))
                    Exit Select
                Case Else
                    Exit Sub
            End Select

            LocalData.AddArr(arr, True)
            Me.TL2.Text = "通讯状态: 正在读取网络配置参数..."

            Select Case CmbCommModel.Text
                Case "串口"
                    ' This sets the pause value for later use, but this handler does not wait on
                    ' it itself.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(arr, 0, arr.Length)
                Case "GPRS_TCP"
                    If SelectedID = 0 Then
                        MessageBox.Show("请选择GPRSID号!")
                        Exit Sub
                    End If
                    Gprs_Tcp.Send(SelectedID, arr)
                Case "TCP_Server"
                    If mSelectIP = "" Then
                        MessageBox.Show("请选择客户端!")
                        Exit Sub
                    End If
                    Tcp_Server.Send(mSelectIP, mSelectPort, arr)
                Case "TCP_Client"
                    Tcp_Client.Client.Send(arr)
                Case "UDP"
                    UDP.Send(mSelectIP, mSelectPort, arr)
            End Select
        Catch ex As Exception
            Select Case CmbCommModel.Text
                Case "串口"
                    MessageBox.Show("请先打开串口")
                Case "GPRS_TCP"
                    MessageBox.Show("远程客户端已断开连接")
                Case "TCP_Server"
                    MessageBox.Show("远程客户端已断开连接")
                Case "TCP_Client"
                    MessageBox.Show("远程服务器端已断开连接")
                Case Else
                    MessageBox.Show(ex.Message)
            End Select
            ' The log entry joins the model name, the operation, the exception message and the
            ' current local time into one string.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取网络配置参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
End Class
