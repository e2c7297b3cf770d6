' Polls measuring modules for data on a timer. Each read frame is built by the protocol class
' chosen from the equipment's module name and sent over the serial port, UDP or TCP, as picked in
' CmbCommModel. On each tick, TimReadData_Tick either walks LocalData.ModAddr one address per tick
' through LoopModNum (loop mode) or reads the address selected in CmbDtAddr. Each sent frame is
' logged through LocalData.AddArr and followed by LocalData.Delay before the tick returns.
' BtnStartGather_Click and BtnStopGather_Click switch the timer and the IsStopGather flag
' together, and lock or unlock the controls that must not change while gathering runs.
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one read cycle per tick. For ProtocolType 0 with IXTETOR9015 or IXTETOR9017 it sends
    ''' two frames, Asc1 then Asc2, each followed by its own delay, so one tick holds for twice the
    ''' wait. A module name other than the three listed sends nothing, though loop mode still
    ''' advances LoopModNum afterwards.
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        ' Holds the text frame for ProtocolType 0; it stays unassigned on the byte paths.
        Dim SendStr As String
        ' Holds the byte frame, from ReadDataHex for ProtocolType 1 or from ReadData for any other
        ' ProtocolType value.
        Dim SendByte() As Byte
        ' Every exception inside the tick, from a bad index, a closed port or a failed send, is
        ' caught and dropped with no message. The tick just ends, and the timer, still enabled,
        ' tries again on its next tick.
        Try
            '设置了命令名称
            LocalData.CommandName = "读取数据"
            '停止采集，不执行函数，直接退出
            If IsStopGather = True Then
                ' The timer is also turned off here, not only in BtnStopGather_Click, so a tick
                ' that runs with the flag already set sends nothing and stops further ticks.
                TimReadData.Enabled = False
                Exit Sub
            End If
            ' In loop mode each address in LocalData.ModAddr is polled in turn, one per tick.
            ' After the send, LoopModNum steps on modulo the list size: with three addresses
            ' (UBound 2), index 2 goes back to 0. Otherwise the selected address is read on every
            ' tick.
            If CheckXunHuan.Checked = True Then
                ' Resets the index when it lies past the end of ModAddr, for instance after the
                ' address list got shorter. With UBound 2 and LoopModNum 3, it goes back to 0.
                If LoopModNum > UBound(LocalData.ModAddr) Then
                    LoopModNum = 0
                End If
                ' Selecting the index moves CmbDtAddr's Text to that entry, and
                ' Val(CmbDtAddr.Text) below turns that text into the frame's address. Val gives 0
                ' for empty text and reads only leading digits, so "12abc" gives 12.
                CmbDtAddr.SelectedIndex = LoopModNum
                ' Shows the address being polled, taken trimmed from ModAddr at the same index.
                LblDCS.Text = "参数信息：" & CType(LocalData.ModAddr(LoopModNum), String).Trim & "号地址"
                ' ModName is trimmed before matching, so a padded name still selects its protocol
                ' class.
                Select Case LocalData.EquipData.ModName.Trim
                    Case "IXTETOR9015"
                        ' A new protocol object is built on each tick and is used only to produce
                        ' the frame for the given address.
                        Dim MODE_LIB As New IXTETOR9015()
                        '返回数据 ASC格式
                        If LocalData.EquipData.ProtocolType = 0 Then
                            '根据设置的设备地址获取数据帧
                            SendStr = MODE_LIB.ReadDataAsc1(Val(CmbDtAddr.Text))
                            ' Logs the Asc1 frame before it goes out; the True flag is passed the
                            ' same way for every sent frame in this file.
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' mSendLength and mWaitValue are set only on the serial path.
                                    ' With UDP or TCP, the Delay below uses whatever mWaitValue
                                    ' last held.
                                    mSendLength = SendStr.Length
                                    ' The pause text is multiplied by 1000, and the Delay call
                                    ' adds 1000 more: a pause of 2 gives Delay(3000).
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    ' Both buffers are cleared before the write, so bytes left
                                    ' from an earlier exchange do not mix with the reply to this
                                    ' frame.
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    ' The status label is updated only on the serial path; UDP and
                                    ' TCP sends leave it as it was.
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                ' UDP.Send takes SelectedID converted through Val, while TCP.Send
                                ' below gets SelectedID unchanged.
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                ' The TCP path neither clears buffers nor records a send length;
                                ' it only hands the frame over.
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                            '延时
                            LocalData.Delay(mWaitValue + 1000)
                            ' Replaces SendStr with the second frame; the first one has already
                            ' been sent and waited for.
                            SendStr = MODE_LIB.ReadDataAsc2(Val(CmbDtAddr.Text))
                            ' ReadDataAsc2 is sent once by the shared block below, as for the single-address branch.
                        ElseIf LocalData.EquipData.ProtocolType = 1 Then '返回数 HEX格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadDataHex(Val(CmbDtAddr.Text))
                        Else   '返回数 BYTE格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadData(Val(CmbDtAddr.Text))
                        End If
                        ' Sends the frame built above: the second ASCII frame for ProtocolType 0,
                        ' otherwise the byte frame from ReadDataHex or ReadData.
                        If LocalData.EquipData.ProtocolType = 0 Then
                            ' The second ASCII frame gets its own entry in the send record, after
                            ' the Asc1 entry.
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    ' Recomputed from the same pause text, so both sends of a
                                    ' two-frame tick wait the same time.
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                        Else
                            ' Byte frames are logged through the byte-array form of AddArr, before
                            ' any transport is chosen.
                            LocalData.AddArr(SendByte, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' UBound plus one equals the byte count: for an 8-byte frame,
                                    ' UBound is 7 and mSendLength is 8.
                                    mSendLength = UBound(SendByte) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    ' Buffers are cleared here too, just before the byte frame is
                                    ' written.
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendByte)
                                ' SelectedID goes to TCP.Send unconverted, as on the text path.
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendByte)
                            End Select
                        End If
                        '延时
                        LocalData.Delay(mWaitValue + 1000)
                    ' Same sequence as IXTETOR9015, with frames built by the IXTETOR9017 class;
                    ' the three module cases differ only in the frames they build.
                    Case "IXTETOR9017"
                        ' As for IXTETOR9015, ProtocolType 0 sends Asc1 here with its own delay. The
                        ' Asc2 frame built after it is sent by the shared block below.
                        Dim MODE_LIB As New IXTETOR9017()
                        '返回数据 ASC格式
                        If LocalData.EquipData.ProtocolType = 0 Then
                            '根据设置的设备地址获取数据帧
                            SendStr = MODE_LIB.ReadDataAsc1(Val(CmbDtAddr.Text))
                            ' Logging, buffer clearing and sending follow the same order as for
                            ' IXTETOR9015.
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                            '延时
                            LocalData.Delay(mWaitValue + 1000)
                            '根据设置的设备地址获取数据帧
                            SendStr = MODE_LIB.ReadDataAsc2(Val(CmbDtAddr.Text))
                        ElseIf LocalData.EquipData.ProtocolType = 1 Then '返回数 HEX格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadDataHex(Val(CmbDtAddr.Text))
                        Else   '返回数 BYTE格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadData(Val(CmbDtAddr.Text))
                        End If
                        If LocalData.EquipData.ProtocolType = 0 Then
                            ' Second send of the tick for ProtocolType 0, carrying the Asc2 frame
                            ' built just above.
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                        Else
                            LocalData.AddArr(SendByte, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' Byte count taken as UBound plus one, the same as
                                    ' SendByte.Length.
                                    mSendLength = UBound(SendByte) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendByte)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendByte)
                            End Select
                        End If
                        '延时
                        LocalData.Delay(mWaitValue + 1000)
                    ' IXTETOR9018 builds a single ASCII frame through ReadDataAsc, so every
                    ' protocol type sends exactly one frame and waits once per tick.
                    Case "IXTETOR9018"
                        Dim MODE_LIB As New IXTETOR9018()
                        '返回数据 ASC格式
                        If LocalData.EquipData.ProtocolType = 0 Then
                            '根据设置的设备地址获取数据帧
                            SendStr = MODE_LIB.ReadDataAsc(Val(CmbDtAddr.Text))
                        ElseIf LocalData.EquipData.ProtocolType = 1 Then '返回数 HEX格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadDataHex(Val(CmbDtAddr.Text))
                        Else   '返回数 BYTE格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadData(Val(CmbDtAddr.Text))
                        End If
                        ' Shared send block, in the same order as the ones above: log, then the
                        ' serial, UDP or TCP send.
                        If LocalData.EquipData.ProtocolType = 0 Then
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' Serial sends record the frame's character count in
                                    ' mSendLength.
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                        Else
                            ' Byte frames for IXTETOR9018 are logged the same way as for the other
                            ' two modules.
                            LocalData.AddArr(SendByte, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' UBound plus one again gives the frame's byte count.
                                    mSendLength = UBound(SendByte) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendByte)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendByte)
                            End Select
                        End If
                        '延时
                        LocalData.Delay(mWaitValue + 1000)
                End Select
                '轮询下一台
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            Else
                ' Non-loop mode takes the index from the combo. If nothing is selected, the index
                ' is -1, ModAddr(-1) throws, and the Catch ends the tick with nothing sent.
                ' Writing LoopModNum here also means loop mode, when next started, begins from
                ' this index.
                LoopModNum = CmbDtAddr.SelectedIndex
                ' Same label text as in loop mode, built from ModAddr at the selected index.
                LblDCS.Text = "参数信息：" & CType(LocalData.ModAddr(LoopModNum), String).Trim & "号地址"
                ' In this branch, frames take their address straight from ModAddr rather than
                ' through the combo text; only the Asc2 frames still use Val(CmbDtAddr.Text).
                Select Case LocalData.EquipData.ModName.Trim
                    Case "IXTETOR9015"
                        ' Built anew on each tick, as in loop mode.
                        Dim MODE_LIB As New IXTETOR9015()
                        '返回数据 ASC格式
                        If LocalData.EquipData.ProtocolType = 0 Then
                            '根据设置的设备地址获取数据帧
                            SendStr = MODE_LIB.ReadDataAsc1(LocalData.ModAddr(LoopModNum))
                            ' The Asc1 frame is logged and sent first and then held for the delay,
                            ' before Asc2 is built.
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    ' Same conversion as in loop mode: pause text times 1000, with
                                    ' 1000 more added in the Delay call.
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                            '延时
                            LocalData.Delay(mWaitValue + 1000)
                            ' The second frame replaces SendStr and goes out through the shared
                            ' block below.
                            SendStr = MODE_LIB.ReadDataAsc2(Val(CmbDtAddr.Text))
                        ElseIf LocalData.EquipData.ProtocolType = 1 Then '返回数 HEX格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadDataHex(LocalData.ModAddr(LoopModNum))
                        Else   '返回数 BYTE格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadData(LocalData.ModAddr(LoopModNum))
                        End If
                        ' Shared send for the second ASCII frame or the byte frame, with the same
                        ' steps as in loop mode.
                        If LocalData.EquipData.ProtocolType = 0 Then
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                        Else
                            ' Byte frame logged before the transport switch, as in every other
                            ' case.
                            LocalData.AddArr(SendByte, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' mSendLength counts bytes as UBound plus one.
                                    mSendLength = UBound(SendByte) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendByte)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendByte)
                            End Select
                        End If
                        '延时
                        LocalData.Delay(mWaitValue + 1000)
                    ' IXTETOR9017 in single-address mode follows the IXTETOR9015 steps.
                    ' ProtocolType 0 gives two ASCII sends with a delay after each; other types
                    ' give one send.
                    Case "IXTETOR9017"
                        Dim MODE_LIB As New IXTETOR9017()
                        '返回数据 ASC格式
                        If LocalData.EquipData.ProtocolType = 0 Then
                            '根据设置的设备地址获取数据帧
                            SendStr = MODE_LIB.ReadDataAsc1(LocalData.ModAddr(LoopModNum))
                            ' Asc1 is logged first and sent before its delay, as in loop mode.
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                            '延时
                            LocalData.Delay(mWaitValue + 1000)
                            '根据设置的设备地址获取数据帧
                            SendStr = MODE_LIB.ReadDataAsc2(Val(CmbDtAddr.Text))
                        ElseIf LocalData.EquipData.ProtocolType = 1 Then '返回数 HEX格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadDataHex(LocalData.ModAddr(LoopModNum))
                        Else   '返回数 BYTE格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadData(LocalData.ModAddr(LoopModNum))
                        End If
                        ' Sends Asc2 for ProtocolType 0, or the single byte frame otherwise.
                        If LocalData.EquipData.ProtocolType = 0 Then
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                        Else
                            LocalData.AddArr(SendByte, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' The length of the byte frame is recorded only when the
                                    ' serial port is used.
                                    mSendLength = UBound(SendByte) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendByte)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendByte)
                            End Select
                        End If
                        '延时
                        LocalData.Delay(mWaitValue + 1000)
                    ' IXTETOR9018 in single-address mode sends one frame per tick, for every
                    ' protocol type.
                    Case "IXTETOR9018"
                        Dim MODE_LIB As New IXTETOR9018()
                        '返回数据 ASC格式
                        If LocalData.EquipData.ProtocolType = 0 Then
                            '根据设置的设备地址获取数据帧
                            SendStr = MODE_LIB.ReadDataAsc(LocalData.ModAddr(LoopModNum))
                        ElseIf LocalData.EquipData.ProtocolType = 1 Then '返回数 HEX格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadDataHex(LocalData.ModAddr(LoopModNum))
                        Else   '返回数 BYTE格式
                            '根据设置的设备地址获取数据帧
                            SendByte = MODE_LIB.ReadData(LocalData.ModAddr(LoopModNum))
                        End If
                        ' Shared send block for the one IXTETOR9018 frame.
                        If LocalData.EquipData.ProtocolType = 0 Then
                            LocalData.AddArr(SendStr, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendStr, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                        Else
                            LocalData.AddArr(SendByte, True) '加入发送记录
                            '选择了串口
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' UBound plus one gives the byte count for the serial record.
                                    mSendLength = UBound(SendByte) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    '清空缓冲区
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    '通过串口发送数据
                                    LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                                    Lblinf.Text = "通讯状态: 正在读取数据..."
                                Case "UDP"
                                    '选择了UDP
                                    UDP.Send(Val(SelectedID), SendByte)
                                Case "TCP"
                                    '选择了TCP
                                    TCP.Send(SelectedID, SendByte)
                            End Select
                        End If
                        '延时
                        LocalData.Delay(mWaitValue + 1000)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts gathering by enabling the timer that runs TimReadData_Tick. The manual, query and
    ''' save controls and the loop checkbox are locked while ticks run, and BtnStopGather_Click
    ''' unlocks them again.
    ''' </summary>
    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        TimReadData.Enabled = True
        ' The flag must be cleared: if it stayed True from an earlier stop, the first tick would
        ' turn the timer off again at once.
        IsStopGather = False
        ' CheckXunHuan is locked because each tick reads its Checked state to choose loop or
        ' single-address mode.
        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Undoes every control change made by BtnStartGather_Click, one for one, and stops the timer.
    ''' </summary>
    Private Sub BtnStopGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopGather.Click
        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        ' These two handlers always change IsStopGather and TimReadData.Enabled together, so the
        ' tick's flag check agrees with the timer state.
        IsStopGather = True
        CheckXunHuan.Enabled = True
        BtnQuery.Enabled = True
        GSave.Enabled = True
    End Sub
End Class
