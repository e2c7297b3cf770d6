' Sends commands to an LCPDM48A device from this form: setting its clock, reading two kinds of
' frozen data, reading switch state, reading the incoming-line range and ratio parameters, and
' writing U0/I0. Each button handler checks the form inputs and switches on
' LocalData.EquipData.ModName. A new Modbus48 then builds the request frame, which goes to
' LocalData.AddArr and is sent over the serial port, UDP or TCP as chosen in CmbCommModel. The
' serial branch clears both port buffers before writing, stores the TxtPause seconds in mWaitValue
' as milliseconds and shows progress in TL2. Each handler catches its own exceptions: in serial
' mode with a closed port the user is asked to open it, otherwise the message goes to
' LocalData.RecordError.
Imports Aspose.Cells
Imports System.Math

Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

    '#######设置时钟#############
    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click

        ' Holds the request frame; it is only assigned inside the LCPDM48A case.
        Dim cmd() As Byte
        Try

            ' The six numeric checks must run before the range checks, because Val reads
            ' non-numeric text such as "ab" as 0, which would pass the 0-59 minute test.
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
            ' Val skips leading blanks, so comparing untrimmed and trimmed text gives the same
            ' number here.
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
            ' Month 0 passes this range test; it matches neither the 31-day list nor February, so
            ' it falls into the 30-day branch below.
            If Val(TxtMonth.Text) < 0 Or Val(TxtMonth.Text.Trim) > 12 Then
                MsgBox("设备时钟月超出范围(0-12)", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            If Val(TxtYear.Text.Trim) < 0 Or Val(TxtYear.Text.Trim) > 99 Then
                MsgBox("设备时钟年超出范围(0-99)", MsgBoxStyle.Information, "警告")
                Exit Sub
            End If
            ' The day limit depends on the month, so month 4 with day 31 is rejected, while month
            ' 5 with day 31 passes.
            If Val(TxtMonth.Text) = 1 Or Val(TxtMonth.Text) = 3 Or Val(TxtMonth.Text) = 5 Or Val(TxtMonth.Text) = 7 Or Val(TxtMonth.Text) = 8 Or Val(TxtMonth.Text) = 10 Or Val(TxtMonth.Text) = 12 Then
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31 Then
                    MsgBox("设备时钟日超出范围(1-31)", MsgBoxStyle.Information, "警告")
                    Exit Sub
                End If
            ElseIf Val(TxtMonth.Text) = 2 Then
                ' And binds tighter than Or here, so this reads (year Mod 100 <> 0 And year Mod 4
                ' = 0) Or year Mod 400 = 0. The two-digit year is added to 2000, so "24" becomes
                ' 2024 and allows February 29, while "23" becomes 2023 and stops at 28.
                If ((2000 + Val(TxtYear.Text.Trim)) Mod 100) <> 0 And (2000 + Val(TxtYear.Text.Trim)) Mod 4 = 0 Or (2000 + Val(TxtYear.Text.Trim)) Mod 400 = 0 Then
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
            Else '其他月
                ' Reached for months 4, 6, 9, 11 and for month 0.
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 30 Then
                    MsgBox("设备时钟日超出范围(1-30)", MsgBoxStyle.Information, "警告")
                    Exit Sub
                End If
            End If

            ' CommandName is set before the model switch, so it changes even when the model is not
            ' LCPDM48A and nothing is sent.
            LocalData.CommandName = "设置时钟"

            '*****以下是代码，禁止修改*****
            Select Case LocalData.EquipData.ModName.Trim
                '*****以上是代码，禁止修改*****


                Case "LCPDM48A"
                    Dim M48 As Modbus48
                    Dim DeviceValue As Modbus48.ModuleValue
                    M48 = New Modbus48
                    DeviceValue = New Modbus48.ModuleValue
                    ' The trimmed text, not a Val result, is assigned to each field.
                    DeviceValue.Year = TxtYear.Text.Trim()
                    DeviceValue.Month = TxtMonth.Text.Trim()   '设备时为月（0-12）
                    DeviceValue.Day = TxtDay.Text.Trim()
                    DeviceValue.Hour = TxtHour.Text.Trim
                    DeviceValue.Minute = TxtMinute.Text.Trim()
                    DeviceValue.Second = TxtSecond.Text.Trim
                    ' Val turns a non-numeric device address into 0.
                    cmd = M48.SetTime(Val(CmbDtAddr.Text), DeviceValue)
                    '--------------------------------------------------------
                    LocalData.AddArr(cmd, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' TxtPause is entered in seconds; "2" gives mWaitValue = 2000.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Both buffers are emptied first so bytes left from an earlier
                            ' exchange are not read together with the reply to this frame.
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                            TL2.Text = "通讯状态: 正在设置设备的时钟参数..."
                        Case "UDP"
                            ' UDP receives SelectedID as a number through Val, while TCP receives
                            ' SelectedID unchanged.
                            UDP.Send(Val(SelectedID), cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, cmd)
                    End Select
                    ' This wait runs in every mode, but mWaitValue is only refreshed in the serial
                    ' branch; for UDP or TCP it keeps its previous value. With a pause of 2 the
                    ' wait is 2000 + 1000 = 3000 ms.
                    LocalData.Delay(mWaitValue + 1000)   '一般设置参数等待时间
            End Select
        Catch ex As Exception
            ' Any exception in serial mode while the serial port is closed shows only the
            ' open-port message and is not logged. Other errors go to the error
            ' log.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                ' The handler then leaves without writing to the error log.
                MessageBox.Show("请先打开串口")

                Exit Sub
            End If
            ' The log line joins the model name, the action, the exception message and the current
            ' time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置设备的时钟参数 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    '###########冻结量一#############
    Private Sub BtnReadCold1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadCold1.Click

        ' Receives the frame for the frozen-data request; only assigned for LCPDM48A.
        Dim bytes() As Byte
        Try

            ' All three count checks show the same message, so the user is not told which rule
            ' failed.
            If Not IsNumeric(TxtCount.Text.Trim) Then
                MessageBox.Show("读取数据条数1～8784")
                Exit Sub
            End If
            If Val(TxtCount.Text) < 1 Or Val(TxtCount.Text) > 8784 Then
                MessageBox.Show("读取数据条数1～8784")
                Exit Sub
            End If
            ' Rejects fractional counts: for "12.5", Int gives 12, which differs from 12.5, so the
            ' read is refused; "12" passes.
            If Int(TxtCount.Text) <> TxtCount.Text Then
                MessageBox.Show("读取数据条数1～8784")
                Exit Sub
            End If

            ' The list is emptied before the request goes out, even if sending then fails.
            ListView1.Items.Clear()
            '*********以下是代码，禁止修改**********
            Select Case LocalData.EquipData.ModName.Trim
                '*********以上是代码，禁止修改**********

                Case "LCPDM48A"
                    Dim mdb As New Modbus48

                    ' The count, already checked to be a whole number from 1 to 8784, is passed as
                    ' a Double.
                    bytes = mdb.ReadColdData1(Val(CmbDtAddr.Text), CDbl(TxtCount.Text.Trim()))
                    '-------------------------------------------
                    LocalData.AddArr(bytes, True)
                    '******以下是代码，禁止修改*******
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(bytes, 0, bytes.Length)
                            TL2.Text = "通讯状态: 正在读取冻结数据..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytes)
                        Case "TCP"
                            TCP.Send(SelectedID, bytes)
                    End Select
                    '******以上是代码，禁止修改*******
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")

                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取冻结数据 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    '########读取开关量########
    Private Sub BtnReadKG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadKG.Click
        Dim bytes() As Byte
        Try


            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim mdb As Modbus48
                    mdb = New Modbus48
                    ' The switch-state request needs only the device address.
                    bytes = mdb.ReadState(Val(CmbDtAddr.Text))
                    LocalData.AddArr(bytes, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(bytes, 0, bytes.Length)
                            TL2.Text = "通讯状态: 正在状态及相序数据..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytes)
                        Case "TCP"
                            TCP.Send(SelectedID, bytes)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")

                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取冻结数据 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    '#######读取冻结量二#########
    Private Sub BtnReadCold2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadCold2.Click
        Dim bytes() As Byte
        Try
            ' Clears the list before any input is checked or sent.
            ListView1.Items.Clear()
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim mdb As Modbus48
                    mdb = New Modbus48
                    ' The year, month, day and hour combo texts are passed through as strings,
                    ' with no checks in this handler.
                    bytes = mdb.ReadColdData2(Val(CmbDtAddr.Text), CmbYear.Text, CmbMonth.Text, CmbDay.Text, CmbHour.Text)
                    LocalData.AddArr(bytes, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(bytes, 0, bytes.Length)
                            TL2.Text = "通讯状态: 正在读取冻结数据..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytes)
                        Case "TCP"
                            TCP.Send(SelectedID, bytes)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")

                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取冻结数据 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    '#########读进线电压量程电流量程#########
    Private Sub CmdReadU0_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadU0_Set.Click
        Dim bytes() As Byte
        Try
            ' Set before the model switch, so it changes even if no frame is built.
            LocalData.CommandName = "读进线电压量程电流量程"

            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim mdb As Modbus48
                    mdb = New Modbus48
                    ' Only the device address is needed to build this read frame.
                    bytes = mdb.ReadInU0(Val(CmbDtAddr.Text))
                    LocalData.AddArr(bytes, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(bytes, 0, bytes.Length)
                            TL2.Text = "通讯状态: 正在读进线电压量程电流量程..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytes)
                        Case "TCP"
                            TCP.Send(SelectedID, bytes)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")

                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    '########读进线电压变比电流变比########
    Private Sub CmdReadUbb_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadUbb_Set.Click
        Dim bytes() As Byte
        Try
            LocalData.CommandName = "读进线电压变比电流变比"

            Select Case LocalData.EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim mdb As Modbus48
                    mdb = New Modbus48
                    ' Like the range read, this ratio read takes only the device address.
                    bytes = mdb.ReadInUbb(Val(CmbDtAddr.Text))
                    LocalData.AddArr(bytes, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(bytes, 0, bytes.Length)
                            TL2.Text = "通讯状态: 正在读取基本配置参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytes)
                        Case "TCP"
                            TCP.Send(SelectedID, bytes)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")

                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    '############ 设置U0I0 ##########
    Private Sub CmdSetU0_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetU0_Set.Click
        ' Starts as Nothing because it is used after the model Select, outside the case that
        ' assigns it.
        Dim bytes() As Byte = Nothing
        Try
            Select Case LocalData.EquipData.ModName.Trim
                '*****以下是代码，禁止修改*****
                Case "LCPDM48A"
                    Dim dl As Modbus48
                    Dim ModuleValue As Modbus48.ModuleValue
                    dl = New Modbus48
                    ModuleValue = New Modbus48.ModuleValue
                    ' Val of non-numeric text is 0, which already fails the lower bound, so no
                    ' separate IsNumeric check is needed here. Each value is multiplied by 10
                    ' below, so the upper bound 6553 keeps the result at most 65530, which fits in
                    ' one 16-bit register.
                    If Val(TxtU0_Set.Text) < 1 Or Val(TxtU0_Set.Text) > 6553 Then
                        MessageBox.Show("电压设定值超出1～6553")
                        Exit Sub
                    End If
                    If Val(TxtI0_Set.Text) < 1 Or Val(TxtI0_Set.Text) > 6553 Then
                        MessageBox.Show("电流设定值超出1～6553")
                        Exit Sub
                    End If
                    ' Only the address gets an explicit IsNumeric check, because it has no range
                    ' test that would catch text read as 0.
                    If Not IsNumeric(TxtSetAddr.Text) Then
                        MessageBox.Show("地址设定值必须为数字")
                        Exit Sub
                    End If
                    ' The checked address text is stored as is; it is separate from the CmbDtAddr
                    ' address the frame is sent to.
                    ModuleValue.Addr = TxtSetAddr.Text

                    '40104	U0
                    ModuleValue.U0 = Val(TxtU0_Set.Text) * 10
                    '40105	I0
                    ModuleValue.I0 = Val(TxtI0_Set.Text) * 10
                    ' SetInU0 takes the target device address and the filled ModuleValue with the
                    ' scaled U0 and I0.
                    bytes = dl.SetInU0(Val(CmbDtAddr.Text), ModuleValue)
                    '-------------------------------------------------------------
            End Select
            ' This send step sits outside the model Select, so it runs for every model name, not
            ' only for LCPDM48A.
            LocalData.AddArr(bytes, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' Only the serial branch updates the pause, and this handler does not wait
                    ' after sending.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bytes, 0, bytes.Length)
                    TL2.Text = "通讯状态: 正在设置基本参数项..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bytes)
                Case "TCP"
                    TCP.Send(SelectedID, bytes)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")

                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
End Class
