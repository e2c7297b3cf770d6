' Button and timer handlers that build EX8610 command frames for the module whose address is in
' CmbDtAddr, and send them over the link chosen in CmbCommModel: the serial port, UDP or TCP. Each
' sender creates a new EX8610 to build the bytes, passes them to AddArr, then sends them. In
' serial mode a sender first stores the frame length in mSendLength and the reply wait in
' milliseconds in mWaitValue, then empties both port buffers. Handlers that send several frames
' pause with Delay after each one. A failure either shows a prompt to open the serial port or is
' written through RecordError.
Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Packs the three rate combo indexes into a ModuleValue and sends a time-rate setting frame.
    ''' Each index is -1 when its combo has no selection, and that -1 is passed on unchecked.
    ''' CmbTime's index goes to SetTimeRate as a separate argument.
    ''' </summary>
    Private Sub BtnSetRateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetRateTime.Click
        Try
            Dim mSendBytes() As Byte
            Dim bcu As New EX8610
            Dim M As New EX8610.ModuleValue
            M.TimeRateNum = CmbRate.SelectedIndex
            M.TimeRateHour = CmbRateHour.SelectedIndex
            M.TimeRateMinute = CmbRateMinute.SelectedIndex

            ' Val reads only the leading number of the address text, so "12A" gives 12 and an
            ' empty box gives 0.
            mSendBytes = bcu.SetTimeRate(Val(CmbDtAddr.Text), M, CmbTime.SelectedIndex)

            AddArr(mSendBytes, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    ' UBound plus one is the frame length. mWaitValue turns the pause from seconds
                    ' into milliseconds, so "1.5" gives 1500.
                    mSendLength = UBound(mSendBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    '向串行发送数据
                    SerialPort1.DiscardInBuffer()
                    ' Both buffers are emptied before writing, so leftover bytes from an earlier
                    ' exchange stay out of the reply data.
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                    TL2.Text = "通讯状态: 正在设置费率时段..."
                Case "UDP"
                    ' UDP takes the numeric value of SelectedID, while TCP takes SelectedID
                    ' unchanged. In both network modes mSendLength and mWaitValue are not touched.
                    UDP.Send(Val(SelectedID), mSendBytes)
                Case "TCP"
                    TCP.Send(SelectedID, mSendBytes)
            End Select

        Catch ex As Exception

            ' In serial mode, any exception while the port is closed only shows the prompt and is
            ' not logged.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log line joins the trimmed module name, the operation label, the exception text
            ' and the current time.
            RecordError(EquipData.ModName.Trim & "设置费率时段 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sends a single SetRatePara frame built from the address alone. No other input is read.
    ''' </summary>
    Private Sub BtnClearRateElec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearRateElec.Click
        Try
            Dim mSendBytes() As Byte
            Dim bcu As New EX8610

            mSendBytes = bcu.SetRatePara(Val(CmbDtAddr.Text))
            AddArr(mSendBytes, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(mSendBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    '向串行发送数据
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                    TL2.Text = "通讯状态: 正在设置费率参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), mSendBytes)
                Case "TCP"
                    TCP.Send(SelectedID, mSendBytes)
            End Select

        Catch ex As Exception

            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "设置费率参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' TopMost is set before Show so FrmMsg opens above other windows.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnSetPWD.Click
        ' UCase makes the comparison case-insensitive. Any other text, including an empty box,
        ' disables the four controls, so a wrong entry also locks them again.
        If UCase(TxtPWD.Text) = "PASSWORD_PLACEHOLDER" Then '设置参数密码
            PElec.Enabled = True
            GclearDN.Enabled = True
            LblClearDN0.Enabled = True
            LblClearDN1.Enabled = True
        Else
            PElec.Enabled = False
            GclearDN.Enabled = False
            LblClearDN0.Enabled = False
            LblClearDN1.Enabled = False
        End If
    End Sub
    Private Sub cmdYaoXin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYaoXin.Click
        ' The button caption doubles as the on/off state. Its exact text decides whether a click
        ' starts or stops the timer, so both captions must match the strings tested here.
        If cmdYaoXin.Text = "进行开关量测试通讯" Then
            IsStopReadYaoXin = False
            TimeReadYaoXin.Enabled = True
            cmdYaoXin.Text = "停止开关量测试通讯"
        Else
            ' The flag is set as well as disabling the timer, so a tick that is already queued
            ' sees it and stops.
            IsStopReadYaoXin = True
            TimeReadYaoXin.Enabled = False
            cmdYaoXin.Text = "进行开关量测试通讯"
        End If
    End Sub
    Private Sub TimeReadYaoXin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeReadYaoXin.Tick
        Try
            If IsStopReadYaoXin = True Then
                TimeReadYaoXin.Enabled = False
                Exit Sub
            End If
            ' In loop mode each tick selects the next address index and wraps to 0 once LoopModNum
            ' passes UBound(ModAddr). With UBound 2, ticks select 0, 1, 2, 0. CmbDtAddr must hold
            ' at least that many items, or setting SelectedIndex throws into the Catch. Otherwise
            ' LoopModNum just follows the current selection.
            If CheckXunHuan.Checked = True Then
                If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                CmbDtAddr.SelectedIndex = LoopModNum
                LoopModNum = LoopModNum + 1
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
            End If
            ' Each tick reuses Button3_Click with the timer's own sender and arguments.
            Button3_Click(sender, e)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "开关量测试通讯 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    Private Sub BtnReadElec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadElec.Click
        Try
            ' CommandName is assigned before the frame is built or sent.
            CommandName = "读取费率电能"
            Dim mSendBytes() As Byte
            Dim bcu As New EX8610

            mSendBytes = bcu.ReadRatePara(Val(CmbDtAddr.Text))
            AddArr(mSendBytes, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(mSendBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    '向串行发送数据
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                    TL2.Text = "通讯状态: 正在读取费率参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), mSendBytes)
                Case "TCP"
                    TCP.Send(SelectedID, mSendBytes)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取费率参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    Private Sub CmdClearSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClearSwitch.Click
        Try
            Dim mSendBytes() As Byte
            Dim bcu As New EX8610

            ' ClearYXSwitch builds the frame from the address alone.
            mSendBytes = bcu.ClearYXSwitch(Val(CmbDtAddr.Text))
            AddArr(mSendBytes, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(mSendBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    '向串行发送数据
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                    TL2.Text = "通讯状态: 正在清除越限标志及开光量输出标志..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), mSendBytes)
                Case "TCP"
                    TCP.Send(SelectedID, mSendBytes)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "设置费率参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends seven frames in order: one ReadElecQ1 frame, then six ReadElecQ frames, one for each
    ''' value of start. After each frame it waits mWaitValue plus 1000 ms. CommandName is reassigned
    ''' before every frame, so it always names the latest request. An exception skips all remaining
    ''' frames.
    ''' </summary>
    Private Sub BtnReadElecQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadElecQ.Click
        Try
            Dim mSendBytes() As Byte, start As Integer
            CommandName = "读取总谐波畸变率"
            Dim N As New EX8610

            mSendBytes = N.ReadElecQ1(Val(CmbDtAddr.Text))
            AddArr(mSendBytes, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(mSendBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    '向串行发送数据
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                    TL2.Text = "通讯状态: 正在采集总谐波畸变率..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), mSendBytes)
                Case "TCP"
                    TCP.Send(SelectedID, mSendBytes)
            End Select
            ' mWaitValue is set only in the serial branch. In UDP or TCP mode it keeps whatever
            ' value an earlier serial send left.
            Delay(mWaitValue + 1000)

            For start = 0 To 5
                '修改指令名
                Select Case start
                    Case 0
                        CommandName = "读V1或V12谐波含有率"
                    Case 1
                        CommandName = "读I1谐波含有率"
                    Case 2
                        CommandName = "读V2或V23谐波含有率"
                    Case 3
                        CommandName = "读I2谐波含有率"
                    Case 4
                        CommandName = "读V3或V31谐波含有率"
                    Case 5
                        CommandName = "读I3谐波含有率"
                End Select

                ' Addresses step by &H33 from &H106. Start 0 gives 0106, start 3 gives &H19F as
                ' 019F, and start 5 gives &H205 as 0205. The leading "0" plus Right pads a
                ' three-digit hex result to four characters.
                Dim mAddr As String = Strings.Right("0" & Hex(&H106 + start * &H33), 4)
                mSendBytes = N.ReadElecQ(Val(CmbDtAddr.Text), mAddr)
                AddArr(mSendBytes, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(mSendBytes) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        '向串行发送数据
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                        ' start + 1 numbers the six frames 1 to 6 in the status text.
                        TL2.Text = "通讯状态: 正在采集第" & start + 1 & "次谐波含有率..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mSendBytes)
                    Case "TCP"
                        TCP.Send(SelectedID, mSendBytes)
                End Select
                Delay(mWaitValue + 1000)

            Next start

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "手动读取电能质量 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    Private Sub BtnReadRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadRange.Click
        Try
            CommandName = "读取模拟输入模块量程"
            Dim mSendBytes() As Byte
            Dim bcu As New EX8610

            mSendBytes = bcu.ReadRange(Val(CmbDtAddr.Text))
            AddArr(mSendBytes, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(mSendBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    '向串行发送数据
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                    TL2.Text = "通讯状态: 正在读取模拟输入模块量程..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), mSendBytes)
                Case "TCP"
                    TCP.Send(SelectedID, mSendBytes)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取模拟输入模块量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Every input is validated before anything is built. The handler returns at the first warning,
    ''' so no frame is sent on bad data.
    ''' </summary>
    Private Sub BtnSetRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetRange.Click
        Try
            If cmbCyc.SelectedIndex < 0 Then
                MsgBox("更新周期设置错误", , "警告") : Exit Sub
            End If

            ' Or evaluates both tests, and either combo without a selection stops here.
            If cmbType0.SelectedIndex < 0 Or cmbType1.SelectedIndex < 0 Then
                MsgBox("信号类型设置错误", , "警告") : Exit Sub
            End If

            Dim i As Integer, cmb As ComboBox, txt As TextBox
            For i = 0 To 5
                ' Controls are looked up by name among GroupBox20's direct children, so txtRange0
                ' to txtRange5, cmbType0 and cmbType1 must sit there. A missing one yields
                ' Nothing, and the next property access throws into the Catch.
                txt = DirectCast(GroupBox20.Controls("txtRange" & i.ToString), TextBox)
                If Not IsNumeric(txt.Text) Then
                    MsgBox(i + 1 & "路数据格式错误", , "警告") : Exit Sub
                End If

                ' Int(i / 3) maps channels 1 to 3 (i = 0 to 2) to cmbType0 and channels 4 to 6 (i
                ' = 3 to 5) to cmbType1. For example, i = 4 gives Int(1.33) = 1.
                cmb = DirectCast(GroupBox20.Controls("cmbType" & Int(i / 3).ToString), ComboBox)
                ' Only the exact text 电压信号 selects the 0 to 35 V limit. Any other type is checked
                ' against 0 to 20 mA, and both bounds are inclusive.
                If cmb.Text = "电压信号" Then
                    If Val(txt.Text) < 0 Or Val(txt.Text) > 35 Then
                        MsgBox(i + 1 & "路量程设定值超出0～35V", , "警告") : Exit Sub
                    End If
                Else
                    If Val(txt.Text) < 0 Or Val(txt.Text) > 20 Then
                        MsgBox(i + 1 & "路量程设定值超出0～20mA", , "警告") : Exit Sub
                    End If
                End If
            Next i

            Dim mSendBytes() As Byte
            Dim bcu As New EX8610
            Dim M As New EX8610.ModuleValue

            ' AnRange holds the two signal-type indexes at 0 and 1, the update-cycle index at 2,
            ' and the six channel ranges at 3 to 8.
            M.AnRange(0) = cmbType0.SelectedIndex
            M.AnRange(1) = cmbType1.SelectedIndex
            M.AnRange(2) = cmbCyc.SelectedIndex

            For i = 0 To 5
                txt = DirectCast(GroupBox20.Controls("txtRange" & i.ToString), TextBox)
                ' Each range is scaled by 100, so 12.5 becomes 1250. The text already passed
                ' IsNumeric in the loop above.
                M.AnRange(i + 3) = txt.Text * 100
            Next i

            mSendBytes = bcu.SetRange(Val(CmbDtAddr.Text), M)
            AddArr(mSendBytes, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(mSendBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    '向串行发送数据
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                    TL2.Text = "通讯状态: 正在设置模拟模块输入信号量程..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), mSendBytes)
                Case "TCP"
                    TCP.Send(SelectedID, mSendBytes)
            End Select
            ' Waits the reply time plus one second before the handler returns.
            Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "设置模拟模块输入信号量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    Private Sub CmdReadModPz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadModPz.Click
        Try
            ' Sends one ReadPara frame built from the address alone. CommandName is assigned
            ' before the frame is built.
            CommandName = "读取基本配置参数"
            Dim mSendBytes() As Byte
            Dim bcu As New EX8610

            mSendBytes = bcu.ReadPara(Val(CmbDtAddr.Text))
            AddArr(mSendBytes, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(mSendBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    '向串行发送数据
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(mSendBytes, 0, mSendBytes.Length)
                    TL2.Text = "通讯状态: 正在读取基本配置参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), mSendBytes)
                Case "TCP"
                    TCP.Send(SelectedID, mSendBytes)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

End Class
