' Handles Frm9033's command buttons for reading and configuring a meter. Each handler picks a
' command builder from the model name in LocalData.EquipData.ModName and the protocol in
' LocalData.EquipData.ProtocolType, then calls LocalData.AddArr on the frame. It sends the result
' over the serial port, UDP or TCP, depending on the text of CmbCommModel. Changing the protocol
' sets which buttons are visible, the address range and the measurement list, and starts a
' background thread running AnylizeData. Serial sends store the frame length in mSendLength and
' the pause in mWaitValue; the multi-step handlers then wait mWaitValue plus 1000 ms between and
' after sends.
Imports System.Threading
Imports System.IO.Ports

Partial Public Class Frm9033
    Inherits System.Windows.Forms.Form

#Region "变量定义"
    '新的自动刷新表 变量
    '延时等待
    '串口通讯答回数据长度
#End Region

#Region "读电能"
    ''' <summary>
    ''' 读取电能
    ''' </summary>
    Private Sub BtnReadDN_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim mCmd() As Byte
        Try
            ' Only the EDAZL2B model builds a frame here. The meter address goes through Val,
            ' which reads the leading number and gives 0 for text with no number, so "3 " becomes
            ' 3.
            Select Case LocalData.EquipData.ModName.Trim
                Case "EDAZL2B" '类型转换
                    Dim mData As New EDAZL2BDriver
                    '查询命令
                    mCmd = mData.ReadElec(CInt(Val(CmbDtAddr.Text)))
            End Select
            '追加校验
            LocalData.AddArr(mCmd, True)
            '串口
            Select Case CmbCommModel.Text
                Case "串口"
                    ' The frame length in bytes is UBound plus one; for example, an 8-byte frame
                    ' has UBound 7, so mSendLength becomes 8.
                    mSendLength = UBound(mCmd) + 1 '定义读串口数据长度
                    ' TxtPause is read as seconds: Val("0.5") * 1000 gives 500 ms in the shared
                    ' mWaitValue.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                    ' Both buffers are cleared before the write so that leftover bytes from an
                    ' earlier exchange are not mixed with the reply to this command.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(mCmd, 0, mCmd.Length) '写入命令  
                    TL2.Text = "通讯状态: 正在读取电能..."
                Case "UDP"
                    ' UDP takes SelectedID converted by Val, while TCP takes SelectedID unchanged.
                    UDP.Send(Val(SelectedID), mCmd) '发送数据
                Case "TCP"
                    TCP.Send(SelectedID, mCmd) '发送数据
            End Select
        Catch ex As Exception
            ' Checked only in serial mode: with SerialPort1 closed there, the open-port prompt is
            ' shown and nothing is logged; UDP and TCP errors are always logged.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            ' The log line joins the model name, the operation, the exception message and the
            ' current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub
#End Region

#Region "功能"
    ''' <summary>
    ''' Selection index 0 is the ASCII command set, 1 is the hexadecimal one and 2 is Modbus, as the
    ''' ProtocolType branches in BtnReadPara_Click_1 show.
    ''' </summary>
    Private Sub CmbProtocol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbProtocol.SelectedIndexChanged

        If CmbProtocol.SelectedIndex = 0 Then
            ' ProtocolType is set from the same index that BtnSetAddrHex_Click later checks, so
            ' the two stay in step.
            LocalData.EquipData.ProtocolType = CmbProtocol.SelectedIndex
            BtnReadPara.Visible = True '读取设备基本配置
            BtnReadUI.Visible = False
            Pmodbus.Visible = False
            BtnSetPara.Visible = True '设置设备基本配置
            BtnSetAddrHex.Visible = False
            BtnSetBTL.Visible = False
            LblClearDN0.Visible = False
            LblClearDN1.Visible = False '清零电能
            LblClearDN2.Visible = True
            ' A semicolon-separated list of parity, data-bit and stop-bit combinations; all three
            ' branches assign the same list.
            LocalData.EquipData.ModVerfyStrSearch = "n,8,1;e,8,1;o,8,1;n,8,2" '默认查询波特率校验

            ' The stop address follows the protocol's upper address limit: 255 here and for hex,
            ' 247 for Modbus.
            TxtStopAddr.Text = "255"
            LblSetAddr.Text = "设备地址(1～255)："
            Dim mString As String = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,功率因数,"
            mString = mString & "A相有功功率,B相有功功率,C相有功功率"
            ' AddDCS receives the measurement names as one comma-separated string; the trailing
            ' comma on the first part joins it to the second.
            AddDCS(LVDCS, mString)
        ElseIf CmbProtocol.SelectedIndex = 1 Then
            BtnReadPara.Visible = False
            LocalData.EquipData.ProtocolType = CmbProtocol.SelectedIndex '自定义的协议
            BtnReadUI.Visible = False
            Pmodbus.Visible = False '隐藏modbus设置
            ' The hex protocol shows only the address and baud setting buttons; the configuration
            ' read and set buttons are hidden.
            BtnSetAddrHex.Visible = True
            BtnSetBTL.Visible = True
            BtnSetPara.Visible = False '设置设备基本配置
            LblClearDN0.Visible = False
            LblClearDN1.Visible = False '清零电能
            LblClearDN2.Visible = True
            LocalData.EquipData.ModVerfyStrSearch = "n,8,1;e,8,1;o,8,1;n,8,2" '默认查询波特率校验
            LblSetAddr.Text = "设备地址(1～255)："
            TxtStopAddr.Text = "255"
            Dim mString As String = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,功率因数,"
            mString = mString & "A相有功功率,B相有功功率,C相有功功率"
            AddDCS(LVDCS, mString)
        ElseIf CmbProtocol.SelectedIndex = 2 Then
            LocalData.EquipData.ProtocolType = 2
            BtnReadPara.Visible = True '读取设备基本配置
            BtnReadUI.Visible = True
            ' Only Modbus shows the Pmodbus panel, the range read button and all three
            ' energy-clear labels.
            Pmodbus.Visible = True
            BtnSetPara.Visible = True '设置设备基本配置
            BtnSetAddrHex.Visible = False
            BtnSetBTL.Visible = False
            LblClearDN0.Visible = True
            LblClearDN1.Visible = True '清零电能
            LblClearDN2.Visible = True
            LocalData.EquipData.ModVerfyStrSearch = "n,8,1;e,8,1;o,8,1;n,8,2" '默认查询波特率校验
            TxtStopAddr.Text = "247"
            LblSetAddr.Text = "设备地址(1～247)："
            ' The Modbus list adds apparent power between reactive power and power factor, so it
            ' has one more column than the other two lists.
            Dim mString As String = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,"
            mString = mString & "A相有功功率,B相有功功率,C相有功功率"
            AddDCS(LVDCS, mString)
        End If

        ' This runs on every selection change, including index -1 where no branch matches. Each
        ' time it creates a new ManualResetEvent and starts one more thread running AnylizeData.
        ManualReset = New ManualResetEvent(False) '接收数据法人通知
        ComPortThread = New Thread(AddressOf AnylizeData) '接收数据
        ' As a background thread, it does not keep the process alive after the form closes.
        ComPortThread.IsBackground = True '退出窗口的时候，该线程放弃对comport的占用
        ComPortThread.Start()
    End Sub

#End Region

#Region "读取电压电流量程"
    ''' <summary>
    ''' Only IXTETOR9033A in Modbus mode builds a frame here; the button is visible only for
    ''' ProtocolType 2.
    ''' </summary>
    Private Sub BtnReadUI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUI.Click
        Dim mCmd() As Byte
        Dim MCmdStr As String = ""
        Try

            ' With any other model or protocol, no builder is called here.
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033A"
                    Dim mData As New IXTETOR9033A
                    If LocalData.EquipData.ProtocolType = 2 Then
                        '查询命令
                        mCmd = mData.SearchCmdModBus(CInt(Val(CmbDtAddr.Text)))
                    End If

            End Select
            '追加校验
            LocalData.AddArr(mCmd, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(mCmd) + 1 '定义读串口数据长度
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(mCmd, 0, mCmd.Length) '写入命令  
                    TL2.Text = "通讯状态: 正在读电压电流量程..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), mCmd) '发送数据
                Case "TCP"
                    TCP.Send(SelectedID, mCmd) '发送数据
            End Select
            ' The delay also runs in UDP and TCP mode. There mWaitValue still holds the value from
            ' the last serial send; a 0.5 s pause gives 1500 ms.
            LocalData.Delay(mWaitValue + 1000)

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The operation name in the log distinguishes this manual range read from the other
            ' handlers.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电压电流量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Reads the IXTETOR9033A configuration using the command set chosen by ProtocolType. ASCII
    ''' sends two queries in turn; hex and Modbus send one.
    ''' </summary>
    Private Sub BtnReadPara_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Dim mCmd() As Byte
        Dim MCmdStr As String = ""
        Try

            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033A"
                    Dim mData As New IXTETOR9033A
                    If LocalData.EquipData.ProtocolType = 0 Then
                        ' Only the ASCII branch sets LocalData.CommandName, which labels the
                        ' pending command in shared state.
                        LocalData.CommandName = "读地址"
                        '查询命令
                        MCmdStr = mData.SearchCmdAsc(Val(CmbDtAddr.Text))
                        '追加校验
                        LocalData.AddArr(MCmdStr, True)

                        '串口
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' For string frames, the length is counted in characters rather
                                ' than array bounds.
                                mSendLength = MCmdStr.Length '定义读串口数据长度
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(MCmdStr, 0, MCmdStr.Length) '写入命令  
                                Lblinf.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), MCmdStr) '发送数据
                            Case "TCP"
                                TCP.Send(SelectedID, MCmdStr) '发送数据
                        End Select

                        '读取波特率和校验
                        LocalData.Delay(mWaitValue + 1000)
                        ' The baud and parity query goes out only after the delay. Its own send
                        ' clears the input buffer, so the wait gives the address reply time to
                        ' arrive first.
                        MCmdStr = mData.ReadBTLASC(CInt(Val(CmbDtAddr.Text)))
                        '追加校验
                        LocalData.AddArr(MCmdStr, True)

                        '串口
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = MCmdStr.Length '定义读串口数据长度
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(MCmdStr, 0, MCmdStr.Length) '写入命令  
                                Lblinf.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), MCmdStr) '发送数据
                            Case "TCP"
                                TCP.Send(SelectedID, MCmdStr) '发送数据
                        End Select

                        ' The second wait uses the mWaitValue just recomputed from TxtPause.
                        LocalData.Delay(mWaitValue + 1000)

                    ElseIf LocalData.EquipData.ProtocolType = 1 Then '十六进制版本

                        '查询命令
                        mCmd = mData.SearchCMDHex(CInt(Val(CmbDtAddr.Text)))
                        '追加校验
                        LocalData.AddArr(mCmd, True)
                        ' The hex branch sends a single byte frame built by SearchCMDHex and then
                        ' waits.
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(mCmd) + 1 '定义读串口数据长度
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(mCmd, 0, mCmd.Length) '写入命令  
                                TL2.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), mCmd) '发送数据
                            Case "TCP"
                                TCP.Send(SelectedID, mCmd) '发送数据
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    ElseIf LocalData.EquipData.ProtocolType = 2 Then
                        '查询命令
                        mCmd = mData.SearchCmdModBus2(CInt(Val(CmbDtAddr.Text)))
                        '追加校验
                        LocalData.AddArr(mCmd, True)
                        ' The Modbus branch uses SearchCmdModBus2, not the SearchCmdModBus used by
                        ' the range read.
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(mCmd) + 1 '定义读串口数据长度
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(mCmd, 0, mCmd.Length) '写入命令  
                                TL2.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), mCmd) '发送数据
                            Case "TCP"
                                TCP.Send(SelectedID, mCmd) '发送数据
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    End If

            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备配置 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a ModuleValue from the setting controls and sends it to the address in CmbDtAddr. The
    ''' new address goes into the value, not into the target.
    ''' </summary>
    Private Sub BtnSetPara_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Dim mCmd() As Byte
        Dim MCmdStr As String = ""
        Dim mHeartData As IXTETOR9033A.ModuleValue
        Try


            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033A"
                    Dim mData As New IXTETOR9033A
                    mHeartData = New IXTETOR9033A.ModuleValue
                    ' These defaults use Val and the baud combo's index. The ASCII branch replaces
                    ' both.
                    mHeartData.Addr = CInt(Val(TxtSetAddr.Text))
                    mHeartData.Btlindex = CStr(CmbSetBTL.SelectedIndex)


                    If LocalData.EquipData.ProtocolType = 0 Then
                        LocalData.CommandName = "设置地址波特率"
                        ' CInt on raw text throws for non-numeric input, where Val would give 0.
                        ' The exception goes to the Catch block.
                        mHeartData.Addr = CInt(TxtSetAddr.Text)
                        ' ASCII carries the baud rate's text rather than its index.
                        mHeartData.Btlindex = CmbSetBTL.Text.Trim
                        '查询命令
                        MCmdStr = mData.SetAddrBtlAsc(CInt(Val(CmbDtAddr.Text)), mHeartData)
                        '追加校验
                        LocalData.AddArr(MCmdStr, True)

                        ' Unlike the read handlers, the set handler returns right after sending,
                        ' with no delay.
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = MCmdStr.Length '定义读串口数据长度
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(MCmdStr, 0, MCmdStr.Length) '写入命令  
                                Lblinf.Text = "通讯状态: 正在设置地址波特率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), MCmdStr) '发送数据
                            Case "TCP"
                                TCP.Send(SelectedID, MCmdStr) '发送数据
                        End Select
                    ElseIf LocalData.EquipData.ProtocolType = 2 Then


                        ' Empty or non-numeric range and update-time fields make CInt throw, so
                        ' nothing is sent.
                        mHeartData.Ubb = CInt(TxtSetUbb.Text)
                        mHeartData.Ibb = CInt(TxtSetIbb.Text)
                        ' The round trip through CInt normalizes the text; for example, "05" is
                        ' stored as "5".
                        mHeartData.UpdateTime = CStr(CInt(TxtUpdateTime.Text))
                        ' The parity text maps to indexes 0 to 3 in the same order as
                        ' ModVerfyStrSearch. Any other text leaves VerfyIndex as this code never
                        ' sets it.
                        Select Case CmbSetVerfy.Text.Trim
                            Case "n,8,1"
                                mHeartData.VerfyIndex = CStr(0)
                            Case "e,8,1"
                                mHeartData.VerfyIndex = CStr(1)
                            Case "o,8,1"
                                mHeartData.VerfyIndex = CStr(2)
                            Case "n,8,2"
                                mHeartData.VerfyIndex = CStr(3)
                        End Select


                        '设置设备基本配置
                        mCmd = mData.SetPara(CInt(Val(CmbDtAddr.Text)), mHeartData)
                        '追加校验
                        LocalData.AddArr(mCmd, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' The same serial pattern as the reads: record the length and
                                ' pause, clear the buffers, then write.
                                mSendLength = UBound(mCmd) + 1 '定义读串口数据长度
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(mCmd, 0, mCmd.Length) '写入命令  
                                TL2.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), mCmd) '发送数据
                            Case "TCP"
                                TCP.Send(SelectedID, mCmd) '发送数据
                        End Select

                    End If

            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置设备配置 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Checks the new address typed in TxtSetAddr, then sends it to the device at the current
    ''' address in CmbDtAddr. Only the hex protocol sends anything.
    ''' </summary>
    Private Sub BtnSetAddrHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetAddrHex.Click
        Dim mCmd() As Byte
        Dim MCmdStr As String = ""
        Dim mHeartData As IXTETOR9033A.ModuleValue

        Try

            ' An empty field is rejected before IsNumeric, so each case gets its own message.
            If TxtSetAddr.Text = "" Then
                MsgBox("地址不能为空", MsgBoxStyle.OkOnly, "系统提示")
                Exit Sub
            End If
            If Not IsNumeric(TxtSetAddr.Text) Then
                MsgBox("地址必须为数字", MsgBoxStyle.OkOnly, "系统提示")
                Exit Sub
            End If
            ' The limit depends on the protocol: for example, 250 passes for indexes 0 and 1 but
            ' is rejected with the 1-247 message under Modbus.
            If CmbProtocol.SelectedIndex = 0 Or CmbProtocol.SelectedIndex = 1 Then
                If Val(TxtSetAddr.Text) < 1.0 Or Val(TxtSetAddr.Text.Trim) > 255.0 Then
                    MsgBox("地址范围错误，应该为1-255", MsgBoxStyle.OkOnly, "系统提示")
                    Exit Sub
                End If
            Else
                If Val(TxtSetAddr.Text) < 1.0 Or Val(TxtSetAddr.Text.Trim) > 247.0 Then
                    MsgBox("地址范围错误，应该为1-247", MsgBoxStyle.OkOnly, "系统提示")
                    Exit Sub
                End If
            End If
            If Val(TxtSetAddr.Text) < 0.0 Or Val(TxtSetAddr.Text.Trim) > 255.0 Then
                MsgBox("地址范围错误", MsgBoxStyle.OkOnly, "系统提示")
                Exit Sub
            End If

            MCmdStr = ""
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033A"
                    Dim mData As New IXTETOR9033A
                    mHeartData = New IXTETOR9033A.ModuleValue

                    ' IsNumeric accepts fractions, and CInt rounds half to even: "1.5" passes the
                    ' range check and becomes address 2.
                    mHeartData.Addr = CInt(Val(TxtSetAddr.Text))
                    ' For ProtocolType 0 or 2, the address is checked but no frame is sent.
                    If LocalData.EquipData.ProtocolType = 1 Then

                        '设置设备地址
                        mCmd = mData.SetAddrHex(CInt(Val(CmbDtAddr.Text)), mHeartData)
                        '追加校验
                        LocalData.AddArr(mCmd, True)
                        ' The hex address frame goes out through the same transport choice as the
                        ' other commands.
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(mCmd) + 1 '定义读串口数据长度
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000 '按照ms=1000单位乘以单位时间
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(mCmd, 0, mCmd.Length) '写入命令
                                TL2.Text = "通讯状态: 正在设置设备地址..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), mCmd) '发送数据
                            Case "TCP"
                                TCP.Send(SelectedID, mCmd) '发送数据
                        End Select
                        ' Waits for the reply time plus one second before returning.
                        LocalData.Delay(mWaitValue + 1000)

                    End If
            End Select


        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' In serial mode with the port closed, the prompt is shown and no error is logged.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置设备地址 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

End Class
