' Builds Modbus request frames for a meter module and sends them over the link chosen in
' CmbCommModel: serial port, UDP or TCP. All three button handlers follow one path: pick the frame
' builder from LocalData.EquipData.ModName (Modbus84 for MODBUS84, Modbus60 for both MODBUS60 and
' MODBUS30), build the frame, record it with LocalData.AddArr, then write or send it. Reading
' outline data picks a start register and length from CmbParaType, while reading and setting basic
' parameters address the device named in CmbDtAddr. No handler here reads the reply; the serial
' path only clears the port buffers and sets mWaitValue and the TL2 status text before writing.
' Each handler catches its own errors, showing a prompt for a closed serial port and logging
' everything else through LocalData.RecordError.
Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    '声明一个UDP类的变量
    '声明一个TCP类的变量

    Private Sub BtnReadDCSSJ_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadDCSSJ.Click
        '采集回路参数
        Try
            ' Holds the request frame returned by the Modbus builder; the same bytes are recorded
            ' and then sent.
            Dim Buffer() As Byte
            ' LV is emptied before anything is built or sent, so it is already empty even if the
            ' send below fails.
            LV.Items.Clear()
            ' Only these module names build a frame; any other ModName falls through with nothing
            ' recorded or sent and no message shown.
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"


                    Dim Modbus84 As New Modbus84
                    Dim PAddr As String = ""
                    Dim CommandLen As Integer

                    ' The combo index alone selects register and length. With no selection (index
                    ' -1) no case matches, so ReadOutData still gets an empty PAddr and a
                    ' CommandLen of 0.
                    Select Case CmbParaType.SelectedIndex
                        Case 0
                            LocalData.CommandName = "读出线电流"
                            ' The start register becomes four hex digits. Example: Hex(380) is
                            ' "17C", "0000" & "17C" is "000017C", and Right(…, 4) gives "017C".
                            ' Any value above 65535 would keep only its low four digits.
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(380), 4)
                            ' For MODBUS84 each length equals the gap to the next start:
                            ' 380+84=464, 464+84=548, and so on up to 716. The blocks therefore
                            ' sit end to end.
                            CommandLen = 84
                        Case 1
                            LocalData.CommandName = "读出线有功"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(464), 4)
                            CommandLen = 84
                        Case 2
                            LocalData.CommandName = "读出线无功"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(548), 4)
                            CommandLen = 84
                        Case 3
                            LocalData.CommandName = "读出线视在"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(632), 4)
                            CommandLen = 84
                        Case 4
                            LocalData.CommandName = "读出线功率因数"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(716), 4)
                            CommandLen = 84
                        Case 5
                            LocalData.CommandName = "读出线有功电能"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(850), 4)
                            ' The energy blocks are twice as long: 850+168=1018, and
                            ' 1018+168=1186, which ends below the next start at 1200.
                            CommandLen = 168
                        Case 6
                            LocalData.CommandName = "读出线无功电能"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1018), 4)
                            CommandLen = 168
                        Case 7
                            LocalData.CommandName = "读出线总有功"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1200), 4)
                            ' The total blocks also abut: 1200+56=1256, 1256+56=1312 and
                            ' 1312+56=1368. The power-factor total is shorter, 1368+28=1396, which
                            ' leaves a gap before 1400.
                            CommandLen = 56
                        Case 8
                            LocalData.CommandName = "读出线总无功"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1256), 4)
                            CommandLen = 56
                        Case 9
                            LocalData.CommandName = "读出线总视在"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1312), 4)
                            CommandLen = 56
                        Case 10
                            LocalData.CommandName = "读出线总功率因数"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1368), 4)
                            CommandLen = 28
                        Case 11
                            LocalData.CommandName = "读出线总有功电能"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1400), 4)
                            CommandLen = 56
                        Case 12
                            LocalData.CommandName = "读出线总无功电能"
                            PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1456), 4)
                            CommandLen = 56
                    End Select

                    ' The device address comes from LocalData.ModAddr(LoopModNum), not from
                    ' CmbDtAddr as in the other two handlers. The chosen module's address
                    ' therefore has to be current before this is clicked.
                    Buffer = Modbus84.ReadOutData(LocalData.ModAddr(LoopModNum), PAddr, CommandLen)
                    ' The frame is recorded before it goes out, so it is logged even when the
                    ' write or send below throws.
                    LocalData.AddArr(Buffer, True)
                    ' The link is chosen by the combo's exact text. Any other text leaves a frame
                    ' that is built and recorded but never sent.
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' The TxtPause value is scaled by 1000, e.g. "1.5" gives 1500. Val
                            ' yields 0 for non-numeric text, and this is set only on the serial
                            ' path.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Clearing both buffers first drops bytes still pending from an
                            ' earlier exchange, so whatever arrives next starts with the reply to
                            ' this frame.
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            ' SerialPort.Write throws if the port is closed; the catch block
                            ' checks for that case.
                            LocalData.SerialPort1.Write(Buffer, 0, Buffer.Length)
                            ' The status text repeats the combo text as shown, so it follows
                            ' whatever list the combo holds.
                            TL2.Text = "通讯状态: 正在采集" & Me.CmbParaType.Text.Trim & "出线参数..."
                        Case "UDP"
                            ' UDP.Send gets SelectedID converted with Val, while TCP.Send below
                            ' gets the raw SelectedID. Neither network path sets mWaitValue or
                            ' TL2.
                            UDP.Send(Val(SelectedID), Buffer)
                        Case "TCP"
                            TCP.Send(SelectedID, Buffer)
                    End Select
                ' MODBUS30 shares the Modbus60 frame builder but uses its own index table below.
                Case "MODBUS60", "MODBUS30"


                    ' The same start registers as MODBUS84 are used here. Every length is 1.4
                    ' times smaller than its MODBUS84 counterpart (84→60, 168→120, 56→40, 28→20),
                    ' so these blocks leave gaps between starts.
                    Dim Modbus60 As New Modbus60
                    Dim PAddr As String = ""
                    Dim CommandLen As Integer

                    ' ModName is read a second time here because the case above merged the two
                    ' names.
                    If LocalData.EquipData.ModName.Trim = "MODBUS60" Then
                        Select Case Me.CmbParaType.SelectedIndex
                            Case 0
                                LocalData.CommandName = "读出线电流"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(380), 4)
                                CommandLen = 60
                            Case 1
                                LocalData.CommandName = "读出线有功"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(464), 4)
                                CommandLen = 60
                            Case 2
                                LocalData.CommandName = "读出线无功"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(548), 4)
                                CommandLen = 60
                            Case 3
                                LocalData.CommandName = "读出线视在"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(632), 4)
                                CommandLen = 60
                            Case 4
                                LocalData.CommandName = "读出线功率因数"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(716), 4)
                                CommandLen = 60
                            Case 5
                                LocalData.CommandName = "读出线有功电能"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(850), 4)
                                CommandLen = 120
                            Case 6
                                LocalData.CommandName = "读出线无功电能"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1018), 4)
                                CommandLen = 120
                            Case 7
                                LocalData.CommandName = "读出线总有功"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1200), 4)
                                CommandLen = 40
                            Case 8
                                LocalData.CommandName = "读出线总无功"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1256), 4)
                                CommandLen = 40
                            Case 9
                                LocalData.CommandName = "读出线总视在"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1312), 4)
                                CommandLen = 40
                            Case 10
                                LocalData.CommandName = "读出线总功率因数"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1368), 4)
                                CommandLen = 20
                            Case 11
                                LocalData.CommandName = "读出线总有功电能"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1400), 4)
                                CommandLen = 40
                            Case 12
                                LocalData.CommandName = "读出线总无功电能"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1456), 4)
                                CommandLen = 40
                        End Select
                    Else '如果是30表
                        ' The MODBUS30 table adds index 0 at register 1900 and shifts every other
                        ' entry up by one. Indices 1–13 repeat the MODBUS60 indices 0–12 with the
                        ' same registers and lengths, so the CmbParaType list must match the
                        ' selected model.
                        Select Case Me.CmbParaType.SelectedIndex
                            Case 0
                                LocalData.CommandName = "读出线电压"
                                ' Example: Hex(1900) is "76C", padded and cut to "076C".
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1900), 4)
                                CommandLen = 60
                            Case 1
                                LocalData.CommandName = "读出线电流"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(380), 4)
                                CommandLen = 60
                            Case 2
                                LocalData.CommandName = "读出线有功"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(464), 4)
                                CommandLen = 60
                            Case 3
                                LocalData.CommandName = "读出线无功"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(548), 4)
                                CommandLen = 60
                            Case 4
                                LocalData.CommandName = "读出线视在"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(632), 4)
                                CommandLen = 60
                            Case 5
                                LocalData.CommandName = "读出线功率因数"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(716), 4)
                                CommandLen = 60
                            Case 6
                                LocalData.CommandName = "读出线有功电能"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(850), 4)
                                CommandLen = 120
                            Case 7
                                LocalData.CommandName = "读出线无功电能"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1018), 4)
                                CommandLen = 120
                            Case 8
                                LocalData.CommandName = "读出线总有功"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1200), 4)
                                CommandLen = 40
                            Case 9
                                LocalData.CommandName = "读出线总无功"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1256), 4)
                                CommandLen = 40
                            Case 10
                                LocalData.CommandName = "读出线总视在"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1312), 4)
                                CommandLen = 40
                            Case 11
                                LocalData.CommandName = "读出线总功率因数"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1368), 4)
                                CommandLen = 20
                            Case 12
                                LocalData.CommandName = "读出线总有功电能"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1400), 4)
                                CommandLen = 40
                            Case 13
                                LocalData.CommandName = "读出线总无功电能"
                                PAddr = Microsoft.VisualBasic.Right("0000" & Hex(1456), 4)
                                CommandLen = 40
                        End Select
                    End If

                    ' The device address is again taken from LocalData.ModAddr(LoopModNum).
                    Buffer = Modbus60.ReadOutData(LocalData.ModAddr(LoopModNum), PAddr, CommandLen)
                    ' Recording, buffer clearing and sending repeat the MODBUS84 branch step for
                    ' step.
                    LocalData.AddArr(Buffer, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Buffer, 0, Buffer.Length)
                            TL2.Text = "通讯状态: 正在采集" & Me.CmbParaType.Text.Trim & "出线参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Buffer)
                        Case "TCP"
                            TCP.Send(SelectedID, Buffer)
                    End Select

            End Select

        Catch ex As Exception
            ' This check runs only when the serial link is chosen. While the serial port is
            ' closed there, the message is shown and nothing is logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log line joins the module name, the combo text, the exception message and the
            ' current time. Failures on the UDP and TCP paths always reach this line.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读出线参数" & Me.CmbParaType.Text.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Sends one read-basic-configuration frame to the device address typed in CmbDtAddr.
    ''' </summary>
    Private Sub BtnReadPara_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadPara.Click
        '读基本配置参数
        Try
            Dim Buffer() As Byte
            ' The command name is set before the model check, so it is updated even when no frame
            ' is built.
            LocalData.CommandName = "读参数配置"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim Modbus84 As New Modbus84
                    ' Val turns CmbDtAddr text into the device address; text that is not numeric
                    ' gives 0.
                    Buffer = Modbus84.ReadPara(Val(CmbDtAddr.Text))

                Case "MODBUS60", "MODBUS30"
                    Dim Modbus60 As New Modbus60
                    ' MODBUS60 and MODBUS30 build the same frame here, with no per-model
                    ' difference.
                    Buffer = Modbus60.ReadPara(Val(CmbDtAddr.Text))
            End Select

            ' Recording and sending follow the same order as the outline read.
            LocalData.AddArr(Buffer, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Buffer, 0, Buffer.Length)
                    TL2.Text = "通讯状态: 正在读取基本配置参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Buffer)
                Case "TCP"
                    TCP.Send(SelectedID, Buffer)
            End Select
        Catch ex As Exception
            ' A closed serial port gets a prompt and no log entry; any other error is logged
            ' below.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Validates the new address and the four baud-rate/verify selections, then sends one
    ''' set-parameter frame to the address in CmbDtAddr.
    ''' </summary>
    Private Sub BtnSetPara_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetPara.Click
        '设置基本参数
        Try
            Dim Buffer() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim Modbus84 As New Modbus84
                    Dim ModuleValue As New Modbus84.ModuleValue

                    ' The range test runs before the numeric test. "abc" gives Val 0 and gets the
                    ' range message; "12abc" gives Val 12, passes, and is then stopped by
                    ' IsNumeric.
                    If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                        MessageBox.Show("地址设定值超出1～247")
                        Exit Sub
                    End If
                    If Not IsNumeric(TxtSetAddr.Text) Then
                        MessageBox.Show("地址设定值必须为数字")
                        Exit Sub
                    End If
                    ' All four baud-rate combos need a selection. Or evaluates every operand, and
                    ' any index of -1 blocks the send.
                    If CmbSetBTL0.SelectedIndex < 0 Or CmbSetBTL1.SelectedIndex < 0 Or CmbSetBTL2.SelectedIndex < 0 Or CmbSetBTL3.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择波特率")
                        Exit Sub
                    End If
                    ' The four verify combos pair with the baud combos by position 0–3 and are
                    ' checked the same way.
                    If CmbSetVerfy0.SelectedIndex < 0 Or CmbSetVerfy1.SelectedIndex < 0 Or CmbSetVerfy2.SelectedIndex < 0 Or CmbSetVerfy3.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择校验方式和数据位")
                        Exit Sub
                    End If
                    ' Addr receives the text itself, which the checks above have limited to a
                    ' number from 1 to 247.
                    ModuleValue.Addr = TxtSetAddr.Text
                    ' Slot n of BtlIndex and VerfyIndex takes the pair of combos numbered n,
                    ' passing the list positions rather than the displayed values.
                    ModuleValue.BtlIndex(0) = Me.CmbSetBTL0.SelectedIndex
                    ModuleValue.VerfyIndex(0) = Me.CmbSetVerfy0.SelectedIndex
                    ModuleValue.BtlIndex(1) = Me.CmbSetBTL1.SelectedIndex
                    ModuleValue.VerfyIndex(1) = Me.CmbSetVerfy1.SelectedIndex
                    ModuleValue.BtlIndex(2) = Me.CmbSetBTL2.SelectedIndex
                    ModuleValue.VerfyIndex(2) = Me.CmbSetVerfy2.SelectedIndex
                    ModuleValue.BtlIndex(3) = Me.CmbSetBTL3.SelectedIndex
                    ModuleValue.VerfyIndex(3) = Me.CmbSetVerfy3.SelectedIndex
                    ' The frame is addressed to the current address in CmbDtAddr, while
                    ' ModuleValue.Addr carries the new one.
                    Buffer = Modbus84.SetPara(Val(CmbDtAddr.Text), ModuleValue)

                Case "MODBUS60", "MODBUS30"
                    Dim Modbus60 As New Modbus60
                    Dim ModuleValue As New Modbus60.ModuleValue

                    ' MODBUS60 and MODBUS30 go through the same checks in the same order as the
                    ' MODBUS84 branch.
                    If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                        MessageBox.Show("地址设定值超出1～247")
                        Exit Sub
                    End If
                    If Not IsNumeric(TxtSetAddr.Text) Then
                        MessageBox.Show("地址设定值必须为数字")
                        Exit Sub
                    End If
                    If CmbSetBTL0.SelectedIndex < 0 Or CmbSetBTL1.SelectedIndex < 0 Or CmbSetBTL2.SelectedIndex < 0 Or CmbSetBTL3.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择波特率")
                        Exit Sub
                    End If
                    If CmbSetVerfy0.SelectedIndex < 0 Or CmbSetVerfy1.SelectedIndex < 0 Or CmbSetVerfy2.SelectedIndex < 0 Or CmbSetVerfy3.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择校验方式和数据位")
                        Exit Sub
                    End If
                    ' Fields are filled in the same slot order as for MODBUS84.
                    ModuleValue.Addr = TxtSetAddr.Text
                    ModuleValue.BtlIndex(0) = Me.CmbSetBTL0.SelectedIndex
                    ModuleValue.VerfyIndex(0) = Me.CmbSetVerfy0.SelectedIndex
                    ModuleValue.BtlIndex(1) = Me.CmbSetBTL1.SelectedIndex
                    ModuleValue.VerfyIndex(1) = Me.CmbSetVerfy1.SelectedIndex
                    ModuleValue.BtlIndex(2) = Me.CmbSetBTL2.SelectedIndex
                    ModuleValue.VerfyIndex(2) = Me.CmbSetVerfy2.SelectedIndex
                    ModuleValue.BtlIndex(3) = Me.CmbSetBTL3.SelectedIndex
                    ModuleValue.VerfyIndex(3) = Me.CmbSetVerfy3.SelectedIndex
                    ' As above, the frame goes to the CmbDtAddr address and carries the new
                    ' settings.
                    Buffer = Modbus60.SetPara(Val(CmbDtAddr.Text), ModuleValue)

            End Select

            ' This handler does not set LocalData.CommandName, so the recorded frame keeps
            ' whatever command name the previous operation left.
            LocalData.AddArr(Buffer, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' The pause value is applied only for the serial link, as in the read
                    ' handlers.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Buffer, 0, Buffer.Length)

                    ' TL2 changes only after Write returns, so a failed write leaves the previous
                    ' status text.
                    TL2.Text = "通讯状态: 正在设置基本参数项..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Buffer)
                Case "TCP"
                    TCP.Send(SelectedID, Buffer)
            End Select
        Catch ex As Exception
            ' The same closed-port prompt is shown; here too it replaces logging.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Errors are logged under this handler's own label with the time attached.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try


    End Sub


End Class
