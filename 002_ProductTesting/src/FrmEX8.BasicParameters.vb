' Reads and writes the basic configuration of EX82 and EX84 modules on this form, and refreshes
' the local address list and serial port after a change. Both button handlers pick a driver by the
' trimmed LocalData.EquipData.ModName, build a command frame, pass it to AddArr, and send it over
' serial, UDP or TCP according to the text of CmbCommModel. Serial sends also record the frame
' length in mSendLength and the wait value in mWaitValue, which the write handler reuses for its
' Delay. Writing validates every input first, then sends two frames in order, SetPara and then
' SetKGL, with a pause between them. SetParaDeal copies the entered address and ratios into the
' LocalData arrays, rebuilds CmbDtAddr, and reopens SerialPort1 at the chosen baud rate.
Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form

#Region "4.基本设置"

    '读取基本参数按钮
    ''' <summary>
    ''' 4.基本设置 读取数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        ' msg holds the request frame built by whichever driver matches the module name.
        Dim msg() As Byte
        Try
            '获取检验命令
            LocalData.CommandName = "读取参数"
            '获取对象
            Select Case LocalData.EquipData.ModName.Trim   '获取模块名称
                Case "EX82"
                    Dim mtEX82 As EX8SwitchOut2Driver = New EX8SwitchOut2Driver
                    ' Val reads the leading number of the selected station address, so "3" gives 3
                    ' and empty text gives 0.
                    msg = mtEX82.ReadPara(Val(CmbDtAddr.Text))
                Case "EX84"
                    Dim mtEX84 As EX8SwitchIn4Driver = New EX8SwitchIn4Driver
                    msg = mtEX84.ReadPara(Val(CmbDtAddr.Text))
                Case Else

            End Select
            '获取校验码
            AddArr(msg, True)
            '发送串口
            Select Case CmbCommModel.Text   '串口设置
                ' mSendLength is UBound + 1, which equals msg.Length, taken after AddArr has run;
                ' mWaitValue is the pause box times 1000, so "0.5" gives 500.
                Case "串口"
                    '赋值 发送字节数
                    mSendLength = UBound(msg) + 1
                    '赋值 等待时间
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    '清空数据缓存
                    LocalData.SerialPort1.DiscardInBuffer()
                    ' Both buffers are emptied before writing, so bytes left from an earlier
                    ' exchange are not read as part of this reply.
                    LocalData.SerialPort1.DiscardOutBuffer()
                    '发送数据
                    LocalData.SerialPort1.Write(msg, 0, msg.Length)
                    '显示正在发送
                    TL2.Text = "通讯状态: 正在读取基本配置参数..."
                Case "UDP"
                    ' UDP receives SelectedID as a number through Val, while TCP receives
                    ' SelectedID as it stands.
                    UDP.Send(Val(SelectedID), msg)
                Case "TCP"
                    TCP.Send(SelectedID, msg)
                Case Else

            End Select
        Catch ex As Exception
            ' In serial mode, any exception while the serial port is closed only shows this
            ' prompt and is not logged.
            If CmbCommModel.Text = "串口" AndAlso Not (LocalData.SerialPort1.IsOpen) Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log line joins the module name, the action label, the exception message and the
            ' current time.
            RecordError(LocalData.EquipData.ModName.Trim & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '设置基本参数按钮
    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click

        Dim msg() As Byte
        Try
            ' This range test runs before the numeric test: "abc" gives Val 0 and shows the range
            ' message, while "12a" gives Val 12, passes the range test, and is stopped by
            ' IsNumeric below.
            If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                MsgBox("地址设定值超出1～247", , "警告")
                Exit Sub
            End If
            If Not IsNumeric(TxtSetAddr.Text) Then
                MsgBox("地址设定值必须为数字", , "警告")
                Exit Sub
            End If
            ' Each check below stops at the first value out of range, so the user sees one warning
            ' per click.
            If Val(TxtSetUbb.Text) < 1 Or Val(TxtSetUbb.Text) > 1000 Then
                MsgBox("电压变比设定值超出1～1000", , "警告")
                Exit Sub
            End If
            If Val(TxtSetIbb.Text) < 1 Or Val(TxtSetIbb.Text) > 2000 Then
                MsgBox("电流变比设定值超出1～2000", , "警告")
                Exit Sub
            End If
            ' The update period is in seconds with fractions allowed, so 0.5 passes and 0.05 is
            ' rejected.
            If Val(TxtUpdateTime.Text) < 0.1 Or Val(TxtUpdateTime.Text) > 1 Then
                MsgBox("实时数据更新周期设定值超出0.1～1秒", , "警告")
                Exit Sub
            End If
            If Val(TxtCRCTime.Text) < 0 Or Val(TxtCRCTime.Text) > 120 Then
                MsgBox("循环显示设定值超出0～120秒", , "警告")
                Exit Sub
            End If
            If Val(TxtBGLight.Text) < 0 Or Val(TxtBGLight.Text) > 120 Then
                MsgBox("背光点亮时间设定值超出0～120分钟", , "警告")
                Exit Sub
            End If
            If Val(TxtCRCTime.Text) < 0 Or Val(TxtCRCTime.Text) > 120 Then
                MsgBox("循环显示设定值超出0～120秒", , "警告")
                Exit Sub
            End If
            ' The protection password is range-checked as a number from 0 to 9999, while the code
            ' further down stores the trimmed text.
            If Val(TxtProtectPWD.Text) < 0 Or Val(TxtProtectPWD.Text) > 9999 Then
                MsgBox("保护密码设定值超出0～9999", , "警告")
                Exit Sub
            End If
            If Val(TxtXLCL.Text) < 1 Or Val(TxtXLCL.Text) > 900 Then
                MsgBox("需量测量周期1～900", , "警告")
                Exit Sub
            End If
            ' The 50 to 3000 pulse range is checked for all four relay and switch boxes before the
            ' module type is looked at, for both EX82 and EX84.
            If Val(TxtMCData0.Text) < 50 Or Val(TxtMCData0.Text) > 3000 Then
                MsgBox("继电器1脉冲时间设定值超出50～3000秒", , "警告")
                Exit Sub
            End If
            If Val(TxtMCData1.Text) < 50 Or Val(TxtMCData1.Text) > 3000 Then
                MsgBox("继电器2脉冲时间设定值超出50～3000秒", , "警告")
                Exit Sub
            End If
            If Val(TxtMCData2.Text) < 50 Or Val(TxtMCData2.Text) > 3000 Then
                MsgBox("开关量2脉冲时间设定值超出50～3000秒", , "警告")
                Exit Sub
            End If
            If Val(TxtMCData3.Text) < 50 Or Val(TxtMCData3.Text) > 3000 Then
                MsgBox("开关量3脉冲时间设定值超出50～3000秒", , "警告")
                Exit Sub
            End If
            Select Case LocalData.EquipData.ModName.Trim        '获取模块名称
                Case "EX82"
                    Dim mtEX82 As EX8SwitchOut2Driver = New EX8SwitchOut2Driver
                    ' mtPara is a fresh ModuleValue on each click; every field sent comes from the
                    ' controls below.
                    Dim mtPara As EX8SwitchOut2Driver.ModuleValue = New EX8SwitchOut2Driver.ModuleValue
                    '判断类型 输入
                    If mtPara.ModType <> "EX8+增强型" Then
                        '需量测量周期
                        If Val(TxtXLCL.Text) < 1 Or Val(TxtXLCL.Text) > 900 Then
                            ' This check runs only when mtPara.ModType differs from "EX8+增强型".
                            MsgBox("需量测量周期设定值超出1～900分钟", , "警告")
                            Exit Sub
                        End If
                    End If
                    ''获取基本电参数
                    '地址
                    mtPara.Addr = CInt(TxtSetAddr.Text.Trim())
                    '波特率 RS485
                    mtPara.BtlIndex485 = CmbSetBTL.SelectedIndex
                    '波特率 RS232
                    mtPara.BtlIndex232 = CmbSetVerfy.SelectedIndex
                    '电压变比
                    mtPara.Ubb = CInt(TxtSetUbb.Text)
                    '电流变比
                    mtPara.Ibb = CInt(TxtSetIbb.Text)
                    '电压接线方式
                    mtPara.VLNindex = CmbUJX.SelectedIndex
                    '电流接线方式
                    mtPara.ICTindex = CmbIJX.SelectedIndex
                    '负序性质位
                    If RA0.Checked = True And RA1.Checked = False Then
                        mtPara.IAfx = True
                    Else : mtPara.IAfx = False
                    End If
                    If RB0.Checked And Not (RB1.Checked) Then
                        mtPara.IBfx = True
                    Else : mtPara.IBfx = False
                    End If
                    If RC0.Checked And Not (RC1.Checked) Then
                        mtPara.ICfx = True
                    Else : mtPara.ICfx = False
                    End If
                    '实时数据更新周期
                    mtPara.UpdateTime = CStr(Val(TxtUpdateTime.Text))
                    '电脉冲输出1
                    mtPara.ElecMC1index = CmbMCOut1.SelectedIndex
                    '电脉冲输出2
                    mtPara.ElecMC2index = CmbMCOut2.SelectedIndex
                    '继电器1输出控制 继电器2输出控制
                    For i = 0 To 1
                        Dim ChekMC As CheckBox = CType(GMC.Controls("ChkMC" & i.ToString.Trim), CheckBox)
                        Dim TxtMC As TextBox = CType(GMC.Controls("TxtMCData" & i.ToString.Trim), TextBox)
                        '定义控制类型
                        If ChekMC.Checked = True Then
                            mtPara.JDQMC(i) = True
                        Else
                            mtPara.JDQMC(i) = False
                        End If
                        '定义控制类型参数
                        mtPara.JDQMCData(i) = TxtMC.Text.Trim()
                    Next
                    '循环显示时间
                    mtPara.CrcTime = TxtCRCTime.Text.Trim()
                    '背光点亮时间
                    mtPara.BgLightTime = TxtBGLight.Text.Trim()
                    '保护密码
                    mtPara.ProtectPWD = TxtProtectPWD.Text.Trim()
                    '需量周期
                    mtPara.TestTime = TxtXLCL.Text.Trim()
                    '获取指令
                    msg = mtEX82.SetPara(Val(CmbDtAddr.Text), mtPara)
                    'CRC
                    AddArr(msg, True)
                    '发送串口
                    Select Case CmbCommModel.Text   '串口设置
                        Case "串口"
                            '赋值 发送字节数
                            mSendLength = UBound(msg) + 1
                            '赋值 等待时间
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            '清空数据缓存
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            '发送数据
                            LocalData.SerialPort1.Write(msg, 0, msg.Length)
                            '显示正在发送
                            TL2.Text = "通讯状态: 正在设置基本参数项..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), msg)
                        Case "TCP"
                            TCP.Send(SelectedID, msg)
                        Case Else
                    End Select

                    '再设置 其他开关量输出设置
                    Delay(mWaitValue + 1000)
                    '继电器2输出控制 继电器3输出控制
                    For i = 2 To 3
                        Dim ChekMC As CheckBox = CType(GMC.Controls("ChkMC" & i.ToString.Trim), CheckBox)
                        Dim TxtMC As TextBox = CType(GMC.Controls("TxtMCData" & i.ToString.Trim), TextBox)
                        '定义控制类型
                        If ChekMC.Checked = True Then
                            mtPara.JDQMC(i) = True
                        Else
                            mtPara.JDQMC(i) = False
                        End If
                        '定义控制类型参数
                        mtPara.JDQMCData(i) = TxtMC.Text.Trim()
                    Next
                    ' SetKGL uses the same mtPara and the same station address as the first frame,
                    ' but produces a separate command.
                    msg = mtEX82.SetKGL(Val(CmbDtAddr.Text), mtPara)
                    '获取校验码
                    AddArr(msg, True)
                    '发送串口
                    Select Case CmbCommModel.Text   '串口设置
                        Case "串口"
                            '赋值 发送字节数
                            mSendLength = UBound(msg) + 1
                            '赋值 等待时间
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            '清空数据缓存
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            '发送数据
                            LocalData.SerialPort1.Write(msg, 0, msg.Length)
                            '显示正在发送
                            TL2.Text = "通讯状态: 正在设置第二路第三路开关量..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), msg)
                        Case "TCP"
                            TCP.Send(SelectedID, msg)
                        Case Else
                    End Select
                ' EX84 follows the same two-frame flow as EX82, using the input driver.
                Case "EX84" '4路开关量输入
                    Dim mtEX84 As EX8SwitchIn4Driver = New EX8SwitchIn4Driver
                    Dim mtPara As EX8SwitchIn4Driver.ModuleValue = New EX8SwitchIn4Driver.ModuleValue
                    '判断类型 输入
                    If mtPara.ModType <> "EX8+增强型" Then
                        '需量测量周期
                        If Val(TxtXLCL.Text) < 1 Or Val(TxtXLCL.Text) > 900 Then
                            MsgBox("需量测量周期设定值超出1～900分钟", , "警告")
                            Exit Sub
                        End If
                    End If
                    ''获取基本电参数
                    '地址
                    mtPara.Addr = CInt(TxtSetAddr.Text.Trim())
                    '波特率 RS485
                    mtPara.BtlIndex485 = CmbSetBTL.SelectedIndex
                    '波特率 RS232
                    mtPara.BtlIndex232 = CmbSetVerfy.SelectedIndex
                    '电压变比
                    mtPara.Ubb = CInt(TxtSetUbb.Text)
                    '电流变比
                    mtPara.Ibb = CInt(TxtSetIbb.Text)
                    '电压接线方式
                    mtPara.VLNindex = CmbUJX.SelectedIndex
                    '电流接线方式
                    mtPara.ICTindex = CmbIJX.SelectedIndex
                    '负序性质位
                    If RA0.Checked = True And RA1.Checked = False Then
                        mtPara.IAfx = True
                    Else : mtPara.IAfx = False
                    End If
                    If RB0.Checked And Not (RB1.Checked) Then
                        mtPara.IBfx = True
                    Else : mtPara.IBfx = False
                    End If
                    If RC0.Checked And Not (RC1.Checked) Then
                        mtPara.ICfx = True
                    Else : mtPara.ICfx = False
                    End If
                    '实时数据更新周期
                    mtPara.UpdateTime = CStr(Val(TxtUpdateTime.Text))
                    '电脉冲输出1
                    mtPara.ElecMC1index = CmbMCOut1.SelectedIndex
                    '电脉冲输出2
                    mtPara.ElecMC2index = CmbMCOut2.SelectedIndex
                    '继电器输出控制
                    For i = 0 To 3
                        Dim ChekMC As CheckBox = CType(GMC.Controls("ChkMC" & i.ToString.Trim), CheckBox)
                        Dim TxtMC As TextBox = CType(GMC.Controls("TxtMCData" & i.ToString.Trim), TextBox)
                        '定义控制类型
                        If ChekMC.Checked = True Then
                            mtPara.JDQMC(i) = True
                        Else
                            mtPara.JDQMC(i) = False
                        End If
                        '定义控制类型参数
                        mtPara.JDQMCData(i) = TxtMC.Text.Trim()
                    Next
                    '循环显示时间
                    mtPara.CrcTime = TxtCRCTime.Text.Trim()
                    '背光点亮时间
                    mtPara.BgLightTime = TxtBGLight.Text.Trim()
                    '保护密码
                    mtPara.ProtectPWD = TxtProtectPWD.Text.Trim()
                    '需量周期
                    mtPara.TestTime = TxtXLCL.Text.Trim()
                    '获取指令
                    msg = mtEX84.SetPara(Val(CmbDtAddr.Text), mtPara)
                    'CRC
                    AddArr(msg, True)
                    '发送串口
                    Select Case CmbCommModel.Text   '串口设置
                        Case "串口"
                            '赋值 发送字节数
                            mSendLength = UBound(msg) + 1
                            '赋值 等待时间
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            '清空数据缓存
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            '发送数据
                            LocalData.SerialPort1.Write(msg, 0, msg.Length)
                            '显示正在发送
                            TL2.Text = "通讯状态: 正在设置基本参数项..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), msg)
                        Case "TCP"
                            TCP.Send(SelectedID, msg)
                        Case Else
                    End Select

                    '再设置 其他开关量输出设置
                    Delay(mWaitValue + 1000)
                    '继电器2输出控制 继电器3输出控制
                    For i = 2 To 3
                        Dim ChekMC As CheckBox = CType(GMC.Controls("ChkMC" & i.ToString.Trim), CheckBox)
                        Dim TxtMC As TextBox = CType(GMC.Controls("TxtMCData" & i.ToString.Trim), TextBox)
                        '定义控制类型
                        If ChekMC.Checked = True Then
                            mtPara.JDQMC(i) = True
                        Else
                            mtPara.JDQMC(i) = False
                        End If
                        '定义控制类型参数
                        mtPara.JDQMCData(i) = TxtMC.Text.Trim()
                    Next
                    ' As with EX82, the switch frame is built only after the Delay, so it is sent
                    ' after the first frame.
                    msg = mtEX84.SetKGL(Val(CmbDtAddr.Text), mtPara)
                    '获取校验码
                    AddArr(msg, True)
                    '发送串口
                    Select Case CmbCommModel.Text   '串口设置
                        Case "串口"
                            '赋值 发送字节数
                            mSendLength = UBound(msg) + 1
                            '赋值 等待时间
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            '清空数据缓存
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            '发送数据
                            LocalData.SerialPort1.Write(msg, 0, msg.Length)
                            '显示正在发送
                            TL2.Text = "通讯状态: 正在设置第二路第三路开关量..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), msg)
                        Case "TCP"
                            TCP.Send(SelectedID, msg)
                        Case Else
                    End Select
                Case Else

            End Select
        Catch ex As Exception
            ' As in the read handler, a serial-mode failure with the port closed shows only the
            ' open-port prompt and leaves the handler without logging.
            If CmbCommModel.Text = "串口" AndAlso Not (LocalData.SerialPort1.IsOpen) Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Other failures are logged with the module name and the time, and no message is shown
            ' to the user.
            RecordError(LocalData.EquipData.ModName.Trim & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' 处理地址
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetParaDeal()
        ' idx is the position of the selected address and is used as the index into ModAddr,
        ' Modubb and ModIbb.
        Dim idx As Double = CmbDtAddr.SelectedIndex        '获取下拉框地址
        Dim sPort As String
        ' Val stores the numeric part of each box, so " 5" gives 5 and empty text gives 0.
        LocalData.ModAddr(idx) = Val(TxtSetAddr.Text)    ' 获取下拉框地址
        LocalData.Modubb(idx) = Val(TxtSetUbb.Text)    '获取下拉框电压变比
        LocalData.ModIbb(idx) = Val(TxtSetIbb.Text)   '获取下拉框电流变比
        '清空地址下拉框
        CmbDtAddr.Items.Clear()

        For i = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        ' The selection is put back on the same position, so the list now shows the new address
        ' selected.
        CmbDtAddr.SelectedIndex = idx
        '如果串口没开，先给串口塞个波特率 防止值类型为空
        If Chk232.Checked = True Then   '如果选择了232
            sPort = CmbSetVerfy.Text.Trim
        End If
        If Chk485.Checked = True Then
            sPort = CmbSetBTL.Text.Trim
        End If
        ' The rate text is converted implicitly from the string to the port's numeric BaudRate.
        LocalData.SerialPort1.BaudRate = sPort
        ' An open port is closed first, so that Open always follows and the port ends up open with
        ' the rate just set.
        If LocalData.SerialPort1.IsOpen Then LocalData.SerialPort1.Close()
        LocalData.SerialPort1.Open()                        '打开串口
        ' P_BTL is taken from the rate chosen above.
        LocalData.P_BTL = Val(sPort)     '获取波特率 保护波特率 当接收串口的时候 恢复波特率，一个ARM软件用 避免冲突
        ' The status line shows the port name, the P_BTL rate and LocalData.ComSettings.
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub

#End Region

End Class
