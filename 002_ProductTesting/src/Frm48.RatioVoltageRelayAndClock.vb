' Builds device request frames and sends them, driven by the buttons on this form. When the device
' module name is MODBUS48, a Modbus48 instance builds the frame, AddArr receives it, and it is
' sent over the serial port, UDP or TCP according to the selected communication mode. The read
' handlers set CommandName, which is shared state naming the request in flight, and then return
' without parsing any answer. Every serial send stores the pause field times 1000 in mWaitValue,
' the same value the clock read later waits on. The ratio and voltage setters apply grid edits
' before reading table 量程变比48 and sending every row in one frame, while a timer mirrors the PC
' clock into the time fields.
Partial Public Class Frm48
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Requests the line voltage. The pending voltage changes in OutUhsh are emptied and the
    ''' voltage grid is unbound before the frame goes out, so edits made before a read are dropped
    ''' rather than sent later.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim TempArr() As Byte
        If Not OutUhsh Is Nothing Then OutUhsh.Clear()
        DataGridView3.DataSource = Nothing
        Try
            CommandName = "读出线电压"
            ' Only MODBUS48 builds a frame; any other module name falls through and nothing is
            ' sent.
            Select Case EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim IniDevice As New Modbus48
                    TempArr = IniDevice.ReadOutU(Val(CmbDtAddr.Text))
                    AddArr(TempArr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' The pause field is in seconds: "2" gives 2000, "0.5" gives 500, and
                            ' text with no leading number gives 0 because Val stops at the first
                            ' character it cannot parse.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Both buffers are emptied before the write so bytes left from an
                            ' earlier exchange are not taken as part of this reply.
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(TempArr, 0, TempArr.Length)
                            TL2.Text = "通讯状态: 正在读取出线电流对应的电压..."
                        Case "UDP"
                            ' UDP is given the numeric value of SelectedID, while TCP receives
                            ' SelectedID unchanged.
                            UDP.Send(Val(SelectedID), TempArr)
                        Case "TCP"
                            TCP.Send(SelectedID, TempArr)
                    End Select
            End Select
        Catch ex As Exception
            ' In serial mode, any failure while the serial port is closed shows this prompt and is
            ' not logged.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取出线电流对应的电压 " & "报错:" & ex.Message & "时间:" & Now.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Sets the current ratios. With the "all" box checked, the typed value goes to EditDT with
    ''' True. Otherwise the per-row changes collected in OutBBhsh are applied, after a Yes/No prompt
    ''' when there are none.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TempArr() As Byte
        If ChkAllBB.Checked Then
            ' An empty value aborts before any frame is built or sent.
            If TxtOutBB.Text.Trim = "" Then
                MessageBox.Show("请输入需要设置的电流变比")
                Exit Sub
            Else
                EditDT(DataGridView2, "电流变比", OutBBhsh, True, TxtOutBB.Text.Trim)
                ' Cleared right after the bulk edit so per-row edits gathered earlier are not
                ' applied on top of it.
                If Not OutBBhsh Is Nothing Then OutBBhsh.Clear()
            End If
        Else
            ' With zero pending changes the frame would only resend the stored ratios, so the user
            ' must confirm; answering No returns.
            If OutBBhsh.Count = 0 Then
                If MsgBox("未做任何更改，是否继续设置？", vbYesNo) = vbNo Then
                    Exit Sub
                End If
            End If
            EditDT(DataGridView2, "电流变比", OutBBhsh, False, "")
        End If

        Try
            Select Case EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim IniDevice As New Modbus48
                    Dim IniMV As New Modbus48.ModuleValue
                    ' The table is queried after EditDT has run, so whatever EditDT stored is what
                    ' gets sent.
                    Dim SelectSQL As String = "select * from 量程变比48"
                    Dim DT As DataTable = LogicLL.GetDataTable(SelectSQL)
                    Dim j As Integer
                    If DT.Rows.Count > 0 Then
                        ' Row j fills slot j of OutIbb, so the table's row order decides where
                        ' each ratio lands; for example, three rows fill OutIbb(0) to OutIbb(2).
                        ' With no rows, IniMV keeps its initial values and a frame is still built.
                        For j = 0 To DT.Rows.Count - 1
                            IniMV.OutIbb(j) = DT.Rows(j)!电流变比.ToString.Trim
                        Next
                    End If
                    TempArr = IniDevice.SetOutBB(Val(CmbDtAddr.Text), IniMV)
            End Select
            AddArr(TempArr, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(TempArr, 0, TempArr.Length)
                    TL2.Text = "通讯状态: 正在设置出线电流变比..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), TempArr)
                Case "TCP"
                    TCP.Send(SelectedID, TempArr)
            End Select

        Catch ex As Exception
            ' A serial-mode failure with the port closed returns here, before the clearing step
            ' after End Try, so pending edits survive for a retry once the port is opened.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Every other failure is logged with the module name, the action, the exception
            ' message and the current time, and the handler then continues to the clearing step.
            RecordError(EquipData.ModName.Trim & "设置出线电流变比 " & "报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
        ' Runs after a successful send or a logged failure, so the next click starts with no
        ' pending edits and triggers the confirmation prompt.
        If Not OutBBhsh Is Nothing Then OutBBhsh.Clear()

    End Sub

    ''' <summary>
    ''' Follows the same flow as the ratio setter but for voltages, using DataGridView3, OutUhsh and
    ''' the 电压 column, with SetOutU building the frame.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim TempArr() As Byte
        If ChkAllU.Checked Then
            If TxtOutU.Text.Trim = "" Then
                MessageBox.Show("请输入需要设置的电压")
                Exit Sub
            Else
                EditDT(DataGridView3, "电压", OutUhsh, True, TxtOutU.Text.Trim)
                If Not OutUhsh Is Nothing Then OutUhsh.Clear()
            End If
        Else
            If OutUhsh.Count = 0 Then
                If MsgBox("未做任何更改，是否继续设置？", vbYesNo) = vbNo Then
                    Exit Sub
                End If
            End If
            EditDT(DataGridView3, "电压", OutUhsh, False, "")
        End If

        Try
            Select Case EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim IniDevice As New Modbus48
                    Dim IniMV As New Modbus48.ModuleValue
                    Dim SelectSQL As String = "select * from 量程变比48"
                    Dim DT As DataTable = LogicLL.GetDataTable(SelectSQL)
                    Dim j As Integer
                    If DT.Rows.Count > 0 Then
                        For j = 0 To DT.Rows.Count - 1
                            ' As with the ratios, row order maps each voltage to the same OutU
                            ' index.
                            IniMV.OutU(j) = DT.Rows(j)!电压.ToString.Trim
                        Next
                    End If
                    TempArr = IniDevice.SetOutU(Val(CmbDtAddr.Text), IniMV)
            End Select
            AddArr(TempArr, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(TempArr, 0, TempArr.Length)
                    TL2.Text = "通讯状态: 正在设置出线电压..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), TempArr)
                Case "TCP"
                    TCP.Send(SelectedID, TempArr)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "设置出线电压 " & "报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
        If Not OutUhsh Is Nothing Then OutUhsh.Clear()

    End Sub

    ''' <summary>
    ''' Requests the relay output state; like the voltage read, it only tags CommandName and sends.
    ''' </summary>
    Private Sub BtnJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJDQ.Click
        Dim TempArr() As Byte
        Try
            CommandName = "读继电器状态"
            Select Case EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim IniDevice As New Modbus48
                    TempArr = IniDevice.ReadSwitchState(Val(CmbDtAddr.Text))
                    AddArr(TempArr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(TempArr, 0, TempArr.Length)
                            TL2.Text = "通讯状态: 正在读取继电器输出状态..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), TempArr)
                        Case "TCP"
                            TCP.Send(SelectedID, TempArr)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取继电器输出状态 " & "报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then passes 0 and False to SetSwitchState; the prompt says the
    ''' current state is closed and Yes switches to open. Answering No leaves the handler without
    ''' building or sending anything.
    ''' </summary>
    Private Sub POutOn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOn0.Click
        Dim TempArr() As Byte
        Try
            Dim msOP
            msOP = MsgBox("当前状态为'合'闸，选择 '是'控制为'分'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If msOP = MsgBoxResult.Yes Then
                Select Case EquipData.ModName.Trim
                    Case "MODBUS48"
                        Dim IniDevice As New Modbus48
                        TempArr = IniDevice.SetSwitchState(Val(CmbDtAddr.Text), 0, False)
                End Select
                AddArr(TempArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(TempArr, 0, TempArr.Length)
                        TL2.Text = "通讯状态: 正在控制继电器输出..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), TempArr)
                    Case "TCP"
                        TCP.Send(SelectedID, TempArr)
                End Select
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "控制继电器输出 " & "报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors POutOn0: here the prompt says the state is open, and Yes passes True to close.
    ''' </summary>
    Private Sub POutOff0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOff0.Click
        Dim TempArr() As Byte
        Try
            Dim msOP
            msOP = MsgBox("当前状态为'分'闸，选择 '是'控制为'合'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If msOP = MsgBoxResult.Yes Then
                Select Case EquipData.ModName.Trim
                    Case "MODBUS48"
                        Dim IniDevice As New Modbus48
                        TempArr = IniDevice.SetSwitchState(Val(CmbDtAddr.Text), 0, True)
                End Select
                AddArr(TempArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(TempArr, 0, TempArr.Length)
                        TL2.Text = "通讯状态: 正在控制继电器输出..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), TempArr)
                    Case "TCP"
                        TCP.Send(SelectedID, TempArr)
                End Select
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "控制继电器输出 " & "报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Panel1 is enabled only while the upper-cased entry equals the fixed string, so letter case
    ''' in the entry does not matter. Any other entry, including a later wrong one, disables the
    ''' panel again.
    ''' </summary>
    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text) = "<PASSWORD>" Then
            Panel1.Enabled = True
        Else
            Panel1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Energy clearing requires the same fixed string from an input box; any mismatch exits with no
    ''' message and nothing sent.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim TempArr() As Byte
        Try
            Dim strip As Object
            strip = InputBox("请正确输入密码：", "密码输入")
            If UCase(strip) <> "<PASSWORD>" Then
                Exit Sub
            End If
            Select Case EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim IniDevice As New Modbus48
                    TempArr = IniDevice.ClearElec(Val(CmbDtAddr.Text))
                    AddArr(TempArr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(TempArr, 0, TempArr.Length)
                            TL2.Text = "通讯状态: 正在进行电能清零..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), TempArr)
                        Case "TCP"
                            TCP.Send(SelectedID, TempArr)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "进行电能清零 " & "报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the PC clock into six fields as two-digit text. A four-digit year keeps its last two
    ''' digits, and "00" is prefixed before Right takes two characters, so month 7 shows "07" while
    ''' month 12 shows "12".
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim, 2)
        TxtMonth.Text = Microsoft.VisualBasic.Right("00" & Now.Month.ToString.Trim, 2)
        TxtDay.Text = Microsoft.VisualBasic.Right("00" & Now.Day.ToString.Trim, 2)
        TxtHour.Text = Microsoft.VisualBasic.Right("00" & Now.Hour.ToString.Trim, 2)
        TxtMinute.Text = Microsoft.VisualBasic.Right("00" & Now.Minute.ToString.Trim, 2)
        TxtSecond.Text = Microsoft.VisualBasic.Right("00" & Now.Second.ToString.Trim, 2)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when RadioButton4 becomes checked and when it becomes unchecked,
    ''' so either change stops the live clock display.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Reading the clock is the only request here that pauses after sending.
    ''' </summary>
    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        Dim TempArr() As Byte
        Try
            CommandName = "读时钟"
            Select Case EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim IniDevice As New Modbus48
                    TempArr = IniDevice.ReadTime(Val(CmbDtAddr.Text))
                    AddArr(TempArr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(TempArr, 0, TempArr.Length)
                            TL2.Text = "通讯状态: 正在读取设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), TempArr)
                        Case "TCP"
                            TCP.Send(SelectedID, TempArr)
                    End Select

                    ' Called for every mode with mWaitValue plus 1000; for example, a pause of 2
                    ' gives 3000. Under UDP or TCP this handler does not reassign mWaitValue, so
                    ' the wait reuses whatever the last serial send stored.
                    Delay(mWaitValue + 1000)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取设备时钟 " & "报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

End Class
