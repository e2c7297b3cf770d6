' Builds request frames for the connected module and sends them over the chosen link: range
' setting, clock read and write, direct-display reads, and daily or monthly frozen-data reads.
' Each button handler follows the same path. It picks a driver from LocalData.EquipData.ModName
' ("LCDGDMSD60" or "MIVOTIX4A"), asks that driver for a frame addressed to Val(CmbDtAddr.Text),
' and passes the frame to AddArr. It then sends the frame by serial port, UDP or TCP, according to
' CmbCommModel. Timer2 copies the PC clock into the six time boxes while it is enabled, and
' RadioButton3 and RadioButton4 switch it on or off. Errors are passed to RecordError, except on
' the serial path when the port is closed, where the user is shown a prompt instead.
Partial Public Class FrmDMSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the range (voltage and current) settings. The text boxes are read with Val, so
    ''' non-numeric text becomes 0 and trailing junk is dropped: "12abc" gives 12, "abc" gives 0. No
    ''' range check is made here before the frame is built.
    ''' </summary>
    Private Sub BtnSetUI208_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetUI208.Click
        Try
            Dim txFrame As Byte()

            '-- 装载缓冲区
            Select Case LocalData.EquipData.ModName.Trim
                ' ModName is compared after Trim, so padded names still match. A name matching
                ' neither case leaves txFrame as Nothing.
                Case "LCDGDMSD60"
                    Dim tMIVOTIX_DMSD60Driver As New MIVOTIX_DMSD60Driver
                    Dim tMIVOTIX_DMSD60_ModuleValue As New MIVOTIX_DMSD60Driver.ModuleValue
                    ' TxtSetI00 to TxtSetI05 feed I01 to I06, one position higher, so the box
                    ' numbering and the field numbering differ by one.
                    tMIVOTIX_DMSD60_ModuleValue.U0 = Val(TxtSetU0.Text)
                    tMIVOTIX_DMSD60_ModuleValue.I01 = Val(TxtSetI00.Text)
                    tMIVOTIX_DMSD60_ModuleValue.I02 = Val(TxtSetI01.Text)
                    tMIVOTIX_DMSD60_ModuleValue.I03 = Val(TxtSetI02.Text)
                    tMIVOTIX_DMSD60_ModuleValue.I04 = Val(TxtSetI03.Text)
                    tMIVOTIX_DMSD60_ModuleValue.I05 = Val(TxtSetI04.Text)
                    tMIVOTIX_DMSD60_ModuleValue.I06 = Val(TxtSetI05.Text)
                    ' The address combo text also goes through Val, so "3" gives 3 and empty text
                    ' gives 0.
                    txFrame = tMIVOTIX_DMSD60Driver.SetUI(Val(CmbDtAddr.Text), tMIVOTIX_DMSD60_ModuleValue)
                Case "MIVOTIX4A"
                    Dim tMIVOTIX_4ADriver As New MIVOTIX_4ADriver
                    Dim tMIVOTIX_4A_ModuleValue As New MIVOTIX_4ADriver.ModuleValue
                    tMIVOTIX_4A_ModuleValue.U0 = Val(TxtSetU0.Text)
                    tMIVOTIX_4A_ModuleValue.I01 = Val(TxtSetI00.Text)
                    tMIVOTIX_4A_ModuleValue.I02 = Val(TxtSetI01.Text)
                    tMIVOTIX_4A_ModuleValue.I03 = Val(TxtSetI02.Text)
                    tMIVOTIX_4A_ModuleValue.I04 = Val(TxtSetI03.Text)
                    ' MIVOTIX4A takes only four currents, so TxtSetI04 and TxtSetI05 are not sent for
                    ' this model.
                    txFrame = tMIVOTIX_4ADriver.SetUI(Val(CmbDtAddr.Text), tMIVOTIX_4A_ModuleValue)
            End Select
            ' AddArr is called before any send, so the frame is handed to it even when the send
            ' that follows throws.
            AddArr(txFrame, True)

            '-- 发送数据
            Select Case CmbCommModel.Text
                Case "串口"
                    ' TxtPause is multiplied by 1000, so "1.5" stores 1500 in mWaitValue. It is
                    ' set only on the serial path.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing, so bytes left over from an earlier
                    ' exchange are not read back as part of this reply.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(txFrame, 0, txFrame.Length)
                    TL2.Text = "通讯状态: 正在设置量程..."
                Case "UDP"
                    ' UDP receives Val(SelectedID), while TCP receives SelectedID unchanged.
                    UDP.Send(Val(SelectedID), txFrame)
                Case "TCP"
                    TCP.Send(SelectedID, txFrame)
            End Select

        Catch ex As Exception
            ' An exception raised on the serial path while the port is closed shows this prompt
            ' and is not logged.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            ' The log line joins the trimmed model name, the operation label, the exception
            ' message and the local time.
            RecordError(LocalData.EquipData.ModName.Trim() + "设置量程 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Requests the device clock. The six time boxes are cleared first, so values shown from an
    ''' earlier read or from Timer2 do not stay visible while the request is in flight.
    ''' </summary>
    Private Sub BtnReadTime208_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadTime208.Click
        Try
            TxtYear.Text = ""
            TxtMonth.Text = ""
            TxtDay.Text = ""
            TxtHour.Text = ""
            TxtMinute.Text = ""
            TxtSecond.Text = ""

            Dim txFrame As Byte()

            '-- 装载缓冲区
            Select Case LocalData.EquipData.ModName.Trim
                ' Only the address is needed here. Apart from the driver type, both branches are
                ' identical.
                Case "LCDGDMSD60"
                    Dim tMIVOTIX_DMSD60Driver As New MIVOTIX_DMSD60Driver
                    txFrame = tMIVOTIX_DMSD60Driver.ReadTime(Val(CmbDtAddr.Text))
                Case "MIVOTIX4A"
                    Dim tMIVOTIX_4ADriver As New MIVOTIX_4ADriver
                    txFrame = tMIVOTIX_4ADriver.ReadTime(Val(CmbDtAddr.Text))
            End Select
            AddArr(txFrame, True)

            '-- 发送数据
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(txFrame, 0, txFrame.Length)
                    TL2.Text = "通讯状态: 正在读取时钟..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), txFrame)
                Case "TCP"
                    TCP.Send(SelectedID, txFrame)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            RecordError(LocalData.EquipData.ModName.Trim() + "读取时钟 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Sub


    ''' <summary>
    ''' Validates the clock fields, then sends them. Each check exits with a warning at the first
    ''' failure, so only one message is shown per click.
    ''' </summary>
    Private Sub BtnSetTime208_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetTime208.Click
        Try
            Dim txFrame As Byte()
            ' objValue and objMIVOTIX are untyped, so the member accesses below are resolved at
            ' run time. Both drivers' ModuleValue types must expose Years through Seconds, and
            ' both drivers must offer SetTime with the same parameters.
            Dim objValue
            Dim objMIVOTIX
            ' The year is a two-digit value (0 to 99) standing for 2000 to 2099. This range test
            ' runs before IsNumeric, so text such as "ab" becomes 0 and passes it, and is rejected
            ' only by the next check.
            If Val(TxtYear.Text) < 0 Or Val(TxtYear.Text) > 99 Then
                MsgBox("年份设定值超出2000～2099", , "警告")
                Exit Sub
            End If

            If Not IsNumeric(TxtYear.Text) Then
                MsgBox("年份设定值必须为数字", , "警告")
                Exit Sub
            End If

            If Not IsNumeric(TxtMonth.Text) Then
                MsgBox("月份设定值必须为数字", , "警告")
                Exit Sub
            End If

            If Not IsNumeric(TxtDay.Text) Then
                MsgBox("日期设定值必须为数字", , "警告")
                Exit Sub
            End If

            If Not IsNumeric(TxtHour.Text) Then
                MsgBox("小时设定值必须为数字", , "警告")
                Exit Sub
            End If

            If Not IsNumeric(TxtMinute.Text) Then
                MsgBox("分钟设定值必须为数字", , "警告")
                Exit Sub
            End If

            If Not IsNumeric(TxtSecond.Text) Then
                MsgBox("秒设定值必须为数字", , "警告")
                Exit Sub
            End If

            If Val(TxtMonth.Text) < 1 Or Val(TxtMonth.Text) > 12 Then
                MsgBox("月份设定值超出1～12", , "警告")
                Exit Sub
            End If

            ' The day limit depends on the month: months 1, 3, 5, 7, 8, 10 and 12 allow 31 days,
            ' month 2 depends on leap year, and all other months allow 30.
            If Val(TxtMonth.Text) = 1 Or Val(TxtMonth.Text) = 3 Or Val(TxtMonth.Text) = 5 Or Val(TxtMonth.Text) = 7 Or Val(TxtMonth.Text) = 8 Or Val(TxtMonth.Text) = 10 Or Val(TxtMonth.Text) = 12 Then
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31 Then
                    MsgBox("日期设定值超出1～31", , "警告")
                    Exit Sub
                End If
            ElseIf Val(TxtMonth.Text) = 2 Then
                ' The leap rule is applied to the two-digit year. 24 gives 24 Mod 100 = 24 and 24
                ' Mod 4 = 0, so it is a leap year and day 29 is allowed. 23 allows only 28 days. 0
                ' passes through Mod 400 = 0, which matches 2000.
                If (Val(TxtYear.Text) Mod 100 <> 0 And Val(TxtYear.Text) Mod 4 = 0) Or (Val(TxtYear.Text) Mod 400 = 0) Then
                    If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 29 Then
                        MsgBox("日期设定值超出1～29", , "警告")
                        Exit Sub
                    End If
                Else
                    If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 28 Then
                        MsgBox("日期设定值超出1～28", , "警告")
                        Exit Sub
                    End If
                End If
            Else
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 30 Then
                    MsgBox("日期设定值超出1～30", , "警告")
                    Exit Sub
                End If
            End If

            ' Hour, minute and second are checked last, after the date is known to be valid.
            If Val(TxtHour.Text) < 0 Or Val(TxtHour.Text) > 23 Then
                MsgBox("小时设定值超出0～23小时", , "警告")
                Exit Sub
            End If

            If Val(TxtMinute.Text) < 0 Or Val(TxtMinute.Text) > 59 Then
                MsgBox("分钟设定值超出0～59分", , "警告")
                Exit Sub
            End If

            If Val(TxtSecond.Text) < 0 Or Val(TxtSecond.Text) > 59 Then
                MsgBox("秒设定值超出0～59秒", , "警告")
                Exit Sub
            End If

            '-- 装载缓冲区
            Select Case LocalData.EquipData.ModName.Trim
                ' Without a matching model, both objects stay Nothing when the late-bound
                ' assignments below run.
                Case "LCDGDMSD60"
                    objMIVOTIX = New MIVOTIX_DMSD60Driver
                    objValue = New MIVOTIX_DMSD60Driver.ModuleValue
                Case "MIVOTIX4A"
                    objMIVOTIX = New MIVOTIX_4ADriver
                    objValue = New MIVOTIX_4ADriver.ModuleValue
            End Select
            ' The trimmed text is assigned unchanged. Any conversion to the property's type
            ' happens in the late-bound setter.
            objValue.Years = TxtYear.Text.Trim
            objValue.Months = TxtMonth.Text.Trim
            objValue.Days = TxtDay.Text.Trim
            objValue.Hours = TxtHour.Text.Trim
            objValue.Minutes = TxtMinute.Text.Trim
            objValue.Seconds = TxtSecond.Text.Trim
            ' SetTime receives the same Val-converted address as the other handlers.
            txFrame = objMIVOTIX.SetTime(Val(CmbDtAddr.Text), objValue)
            AddArr(txFrame, True)

            '-- 发送数据
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(txFrame, 0, txFrame.Length)
                    TL2.Text = "通讯状态: 正在设置时钟..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), txFrame)
                Case "TCP"
                    TCP.Send(SelectedID, txFrame)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            RecordError(LocalData.EquipData.ModName.Trim() + "设置时钟 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Requests the direct-display data. CommandName is set before the frame is built, so it
    ''' already holds the new value even if building or sending the frame fails.
    ''' </summary>
    Private Sub BtnRead208_Click(sender As System.Object, e As System.EventArgs) Handles BtnRead208.Click
        Try
            CommandName = "读直显"
            Dim txFrame As Byte()
            Dim objMIVOTIX
            ' The model chooses only the driver object. ReadZX is then called late-bound on
            ' whichever driver was chosen.
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    objMIVOTIX = New MIVOTIX_DMSD60Driver
                Case "MIVOTIX4A"
                    objMIVOTIX = New MIVOTIX_4ADriver
            End Select

            '-- 装载缓冲区
            txFrame = objMIVOTIX.ReadZX(Val(CmbDtAddr.Text))
            AddArr(txFrame, True)

            '-- 发送数据
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(txFrame, 0, txFrame.Length)
                    TL2.Text = "通讯状态: 正在读取直显等..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), txFrame)
                Case "TCP"
                    TCP.Send(SelectedID, txFrame)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            RecordError(LocalData.EquipData.ModName.Trim() + "读取直显和密码 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Fills the clock boxes from the PC time in two-digit form. Prefixing "00" and keeping the
    ''' last two characters pads a value: month 7 gives "007", which becomes "07". The year keeps
    ''' its last two digits, so 2024 shows as "24", the same form that BtnSetTime208 validates.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim(), 2)
        TxtMonth.Text = Microsoft.VisualBasic.Right("00" + Now.Month.ToString.Trim(), 2)
        TxtDay.Text = Microsoft.VisualBasic.Right("00" + Now.Day.ToString.Trim(), 2)
        TxtHour.Text = Microsoft.VisualBasic.Right("00" + Now.Hour.ToString.Trim(), 2)
        TxtMinute.Text = Microsoft.VisualBasic.Right("00" + Now.Minute.ToString.Trim(), 2)
        TxtSecond.Text = Microsoft.VisualBasic.Right("00" + Now.Second.ToString.Trim(), 2)
    End Sub

    ''' <summary>
    ''' When RadioButton4 is checked, Timer2 stops, so the time boxes keep whatever values they hold
    ''' and can be edited without being overwritten.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            Timer2.Enabled = False
        Else
            Timer2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' When RadioButton3 is checked, Timer2 runs and keeps overwriting the time boxes with the PC
    ''' time. This handler and the RadioButton4 handler both set Timer2.Enabled, and whichever runs
    ''' last decides its state.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Requests daily frozen data. True selects the daily form, and CmbDay.SelectedIndex selects
    ''' the record. An empty selection passes -1 unchanged to the driver.
    ''' </summary>
    Private Sub BtnReadCold_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadCold.Click
        Try
            CommandName = "日冻结数据"
            Dim txFrame As Byte()

            '-- 装载缓冲区
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    Dim tMIVOTIX_DMSD60Driver As New MIVOTIX_DMSD60Driver
                    ' Apart from the driver type, the two model branches build the request from
                    ' the same arguments.
                    txFrame = tMIVOTIX_DMSD60Driver.ReadColdData(Val(CmbDtAddr.Text), True, CmbDay.SelectedIndex)
                Case "MIVOTIX4A"
                    Dim tMIVOTIX_4ADriver As New MIVOTIX_4ADriver
                    txFrame = tMIVOTIX_4ADriver.ReadColdData(Val(CmbDtAddr.Text), True, CmbDay.SelectedIndex)
            End Select
            ' The frame is passed to AddArr here, before the transport is chosen.
            AddArr(txFrame, True)

            '-- 发送数据
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(txFrame, 0, txFrame.Length)
                    TL2.Text = "通讯状态: 正在读取日冻结数据..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), txFrame)
                Case "TCP"
                    TCP.Send(SelectedID, txFrame)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            RecordError(LocalData.EquipData.ModName.Trim() + "读取日冻结数据 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Requests monthly frozen data. It mirrors BtnReadCold_Click, but passes False and uses
    ''' CmbMonth.SelectedIndex, which is -1 when nothing is selected.
    ''' </summary>
    Private Sub BtnReadColdMonth_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadColdMonth.Click
        Try
            CommandName = "月冻结数据"
            Dim txFrame As Byte()

            '-- 装载缓冲区
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    Dim tMIVOTIX_DMSD60Driver As New MIVOTIX_DMSD60Driver
                    ' The flag False is what separates this request from the daily read.
                    txFrame = tMIVOTIX_DMSD60Driver.ReadColdData(Val(CmbDtAddr.Text), False, CmbMonth.SelectedIndex)
                Case "MIVOTIX4A"
                    Dim tMIVOTIX_4ADriver As New MIVOTIX_4ADriver
                    txFrame = tMIVOTIX_4ADriver.ReadColdData(Val(CmbDtAddr.Text), False, CmbMonth.SelectedIndex)
            End Select
            ' As in the other handlers, AddArr receives the frame before it is sent.
            AddArr(txFrame, True)

            '-- 发送数据
            Select Case CmbCommModel.Text
                Case "串口"
                    ' The wait value is again TxtPause scaled by 1000, and the serial buffers are
                    ' flushed before the write.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(txFrame, 0, txFrame.Length)
                    TL2.Text = "通讯状态: 正在读取月冻结数据..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), txFrame)
                Case "TCP"
                    TCP.Send(SelectedID, txFrame)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            RecordError(LocalData.EquipData.ModName.Trim() + "读取月冻结数据 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Sub


End Class
