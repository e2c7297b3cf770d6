' Polls a meter module for readings on each tick of TimReadData. In loop mode it steps through the
' addresses in LocalData.ModAddr. Otherwise it uses the address picked in CmbDtAddr. For that
' address it builds a fixed series of request frames with a fresh IXTETOR9033F, hands each frame
' to LocalData.AddArr, and sends it over the serial port, UDP or TCP, chosen by the text of
' CmbCommModel. LocalData.EquipData.ProtocolType picks the builders: types 0 and 2 give string
' frames, type 1 gives byte arrays, and any other type sends four byte-array requests. After each
' request the handler blocks in LocalData.Delay, and the serial path leaves mSendLength and
' mWaitValue set on the form.
Imports System.IO.Ports


Partial Public Class Frm9033F
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' One tick sends three requests for protocol types 0 to 2, or four for any other type. Each
    ''' request is followed by Delay(mWaitValue + 1000). With a pause text of "2", mWaitValue is
    ''' 2000 and each wait is 3000, so a three-request tick waits 9000 in total. In loop mode one
    ''' more 3000 wait follows the address step.
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick

        ' Any exception ends the tick and shows its message in TL2. TimReadData stays enabled, so
        ' the next tick starts the whole sequence again. A failed send skips the rest of that
        ' tick's requests, and in loop mode LoopModNum moves on to the next address.
        Try

            ' IsStopGather is read only here, at the start of a tick. A tick that has already
            ' passed this point still sends all of its requests before the timer is turned off on
            ' a later tick.
            If IsStopGather Then
                TimReadData.Enabled = False
                Return
            End If

            ' The check box decides where the address index comes from. Loop mode keeps its own
            ' running LoopModNum and pushes it into the combo box. Otherwise the combo box's
            ' selection is read into LoopModNum.
            If CheckXunHuan.Checked = True Then
                ' A negative value is not caught by this check.
                If LoopModNum > UBound(LocalData.ModAddr) Then LoopModNum = 0
                ' The same index is used for CmbDtAddr and for LocalData.ModAddr. The code
                ' therefore relies on the combo box listing the addresses in the same order as
                ' ModAddr. Otherwise the label and the requests would name different modules.
                CmbDtAddr.SelectedIndex = LoopModNum
                ' The label shows the address value from ModAddr, trimmed after CStr, not the
                ' index. With ModAddr(0) = 5 it reads "电参数信息：5号地址".
                LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                Dim ModName, k As String
                ModName = LocalData.EquipData.ModName.Trim
                ' Only the exact model name "IXTETOR9033F", after trimming, sends anything. For any
                ' other name the tick just updates the label.
                If ModName = "IXTETOR9033F" Then
                    ' A new IXTETOR9033F is created on each tick. No state carries over between ticks
                    ' through this object.
                    Dim TTcdx1 As New IXTETOR9033F
                    Dim sendBuf() As Byte

                    ' ProtocolType picks both the frame builders and whether frames are strings (0
                    ' and 2) or byte arrays (1 and any other value). The send code in each branch
                    ' is otherwise the same.
                    If LocalData.EquipData.ProtocolType = 0 Then
                        ' Each builder takes the module address from ModAddr at the current index
                        ' and returns a complete frame ready to send. The reply is not read in
                        ' this handler.
                        k = TTcdx1.ReadDataASC(LocalData.ModAddr(LoopModNum))
                        ' AddArr is given every frame before the send is tried. It therefore runs
                        ' even when the write that follows throws.
                        LocalData.AddArr(k, True)
                        ' The match is on the exact display text of CmbCommModel. Any other text
                        ' sends nothing, but the Delay below still runs. The tick then takes the
                        ' same time without any traffic.
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                ' For a string frame the length is its character count.
                                ' mSendLength and mWaitValue are refreshed only on the serial
                                ' path. On UDP and TCP they keep whatever values they already
                                ' held.
                                mSendLength = k.Length
                                ' Val reads the leading number of the pause text. Empty or
                                ' non-numeric text gives 0, so mWaitValue is 0 and each wait is
                                ' 1000. A text of "1.5" gives 1500 before any conversion to the
                                ' field's type.
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                ' Both buffers are cleared just before the write, so leftover
                                ' bytes from the previous exchange do not mix with this request or
                                ' its reply. Any reply must therefore be consumed during the wait
                                ' below, because the next request discards whatever is still in
                                ' the input buffer.
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                ' Writing a string through SerialPort encodes the characters with
                                ' the port's Encoding. The byte count on the wire can therefore
                                ' differ from k.Length if the encoding is multi-byte.
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                ' UDP takes SelectedID through Val, so non-numeric text becomes 0.
                                ' TCP receives SelectedID unchanged.
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        ' On UDP and TCP, mWaitValue keeps its last serial value, or the field's
                        ' starting value. The wait over a network link therefore follows the pause
                        ' field only after at least one serial send.
                        LocalData.Delay(mWaitValue + 1000)

                        ' The second request of the string series goes to the same address. It
                        ' repeats the discard, write and wait steps, so its reply has a window of
                        ' its own.
                        k = TTcdx1.ReadPASC(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集功率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The third and last string request of type 0. After its wait the branch
                        ' ends and control reaches the address step in loop mode.
                        k = TTcdx1.ReadElecAsc(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集电能..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)


                    ElseIf LocalData.EquipData.ProtocolType = 1 Then

                        ' Type 1 builds byte-array frames. The send path is the same as for
                        ' strings, but the byte overload of SerialPort.Write sends the bytes
                        ' exactly as built.
                        sendBuf = TTcdx1.ReadDataHex(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(sendBuf, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                ' UBound + 1 equals the array length. For an 8-byte frame, UBound
                                ' is 7 and mSendLength becomes 8.
                                mSendLength = UBound(sendBuf) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(sendBuf, 0, sendBuf.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), sendBuf)
                            Case "TCP"
                                TCP.Send(SelectedID, sendBuf)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The second byte-array request for the same address, with the same
                        ' discard, write and wait steps.
                        sendBuf = TTcdx1.ReadPHex(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(sendBuf, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(sendBuf) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(sendBuf, 0, sendBuf.Length)
                                TL2.Text = "通讯状态: 正在采集单相功率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), sendBuf)
                            Case "TCP"
                                TCP.Send(SelectedID, sendBuf)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The last byte-array request of type 1. The branch then ends after its
                        ' wait.
                        sendBuf = TTcdx1.ReadElechex(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(sendBuf, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(sendBuf) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(sendBuf, 0, sendBuf.Length)
                                TL2.Text = "通讯状态: 正在采集电能..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), sendBuf)
                            Case "TCP"
                                TCP.Send(SelectedID, sendBuf)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)


                    ElseIf LocalData.EquipData.ProtocolType = 2 Then

                        ' Type 2 builds string frames from a separate set of builders. Length and
                        ' encoding behave as in the type 0 branch.
                        k = TTcdx1.ReadDataModasc(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The second type-2 request, sent after the first one's wait has passed.
                        k = TTcdx1.ReadPModAsc(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在读功率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The third type-2 request. The branch ends after its wait.
                        k = TTcdx1.ReadElecModAsc(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集电能..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                    Else
                        ' Any ProtocolType other than 0, 1 or 2 lands here and sends four
                        ' byte-array requests instead of three. A type-3 tick therefore waits one
                        ' period longer than the other branches.
                        Dim t() As Byte
                        t = TTcdx1.ReadData(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(t, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(t) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(t, 0, t.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), t)
                            Case "TCP"
                                TCP.Send(SelectedID, t)
                        End Select

                        LocalData.Delay(mWaitValue + 1000)

                        ' The second request reuses t. The first frame has already been handed to
                        ' AddArr and written by then.
                        t = TTcdx1.ReadData1(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(t, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(t) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(t, 0, t.Length)
                                TL2.Text = "通讯状态: 正在采集单相功率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), t)
                            Case "TCP"
                                TCP.Send(SelectedID, t)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        'M 读视在，S 读视在
                        LocalData.CommandName = "读视在"

                        ' LocalData.CommandName is set only before this request, and only in this
                        ' branch. Nothing here resets it, so the value stays set for the requests
                        ' after it and for later ticks.
                        t = TTcdx1.ReadS(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(t, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(t) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(t, 0, t.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), t)
                            Case "TCP"
                                TCP.Send(SelectedID, t)
                        End Select

                        LocalData.Delay(mWaitValue + 1000)

                        ' The fourth and last request of this branch. After its wait, loop mode
                        ' steps to the next address.
                        t = TTcdx1.ReadElec(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(t, True)


                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(t) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(t, 0, t.Length)
                                TL2.Text = "通讯状态: 正在采集电能..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), t)
                            Case "TCP"
                                TCP.Send(SelectedID, t)
                        End Select

                        LocalData.Delay(mWaitValue + 1000)
                    End If
                    ' LoopModNum only moves on inside the IXTETOR9033F branch. If ModName is anything
                    ' else, loop mode re-selects the same address on every tick and sends nothing.
                    LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
                    ' The step above wraps the index. With three addresses, index 2 becomes (2 +
                    ' 1) Mod 3 = 0. This extra wait adds one more period per loop-mode tick, so
                    ' the last reply can arrive before the next tick discards the input buffer.
                    LocalData.Delay(mWaitValue + 1000)
                End If

            Else
                ' Single mode takes the index from the combo box and never advances it. A later
                ' switch to loop mode therefore starts from this selection. With no selection,
                ' SelectedIndex is -1, indexing ModAddr throws, and the Catch shows the message in
                ' TL2.
                LoopModNum = CmbDtAddr.SelectedIndex
                ' The label is updated the same way as in loop mode, before the model name is
                ' checked. It changes even when nothing is sent.
                LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                Dim ModName, k As String
                ModName = LocalData.EquipData.ModName.Trim
                ' As in loop mode, only the exact trimmed name sends requests. This block repeats
                ' the loop-mode requests one by one, so any change to a frame, status text or wait
                ' must be made in both places.
                If ModName = "IXTETOR9033F" Then
                    Dim TTcdx1 As New IXTETOR9033F
                    Dim sendBuf() As Byte

                    ' Type 0 in single mode sends the same three string requests as in loop mode,
                    ' to the selected address.
                    If LocalData.EquipData.ProtocolType = 0 Then
                        k = TTcdx1.ReadDataASC(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The second string request, with its own discard, write and wait.
                        k = TTcdx1.ReadPASC(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集功率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The third string request. After its wait the tick ends, with no address
                        ' step.
                        k = TTcdx1.ReadElecAsc(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集电能..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)


                    ElseIf LocalData.EquipData.ProtocolType = 1 Then

                        ' Type 1 in single mode sends byte arrays. mSendLength is the array
                        ' length, taken from UBound + 1.
                        sendBuf = TTcdx1.ReadDataHex(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(sendBuf, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(sendBuf) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(sendBuf, 0, sendBuf.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), sendBuf)
                            Case "TCP"
                                TCP.Send(SelectedID, sendBuf)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The second byte-array request for the selected address.
                        sendBuf = TTcdx1.ReadPHex(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(sendBuf, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(sendBuf) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(sendBuf, 0, sendBuf.Length)
                                TL2.Text = "通讯状态: 正在采集单相功率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), sendBuf)
                            Case "TCP"
                                TCP.Send(SelectedID, sendBuf)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The last type-1 request. The tick ends after its wait.
                        sendBuf = TTcdx1.ReadElechex(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(sendBuf, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(sendBuf) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(sendBuf, 0, sendBuf.Length)
                                TL2.Text = "通讯状态: 正在采集电能..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), sendBuf)
                            Case "TCP"
                                TCP.Send(SelectedID, sendBuf)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                    ElseIf LocalData.EquipData.ProtocolType = 2 Then

                        ' Type 2 in single mode uses the same string builders as the loop-mode
                        ' type-2 branch.
                        k = TTcdx1.ReadDataModasc(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The second type-2 request, sent once the first wait has passed.
                        k = TTcdx1.ReadPModAsc(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在读功率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        ' The third type-2 request. Nothing follows it but the wait.
                        k = TTcdx1.ReadElecModAsc(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(k, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = k.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(k, 0, k.Length)
                                TL2.Text = "通讯状态: 正在采集电能..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), k)
                            Case "TCP"
                                TCP.Send(SelectedID, k)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                    Else
                        ' Any other ProtocolType sends four byte-array requests here, matching the
                        ' loop-mode branch.
                        Dim t() As Byte
                        t = TTcdx1.ReadData(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(t, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(t) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(t, 0, t.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), t)
                            Case "TCP"
                                TCP.Send(SelectedID, t)
                        End Select

                        LocalData.Delay(mWaitValue + 1000)

                        ' The second of four requests, built for the selected address.
                        t = TTcdx1.ReadData1(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(t, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(t) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(t, 0, t.Length)
                                TL2.Text = "通讯状态: 正在采集单相功率..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), t)
                            Case "TCP"
                                TCP.Send(SelectedID, t)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                        'M 读视在，S 读视在
                        LocalData.CommandName = "读视在"

                        ' CommandName has just been set before this request, as in the loop-mode
                        ' branch. It stays set after the tick.
                        t = TTcdx1.ReadS(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(t, True)
                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(t) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(t, 0, t.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), t)
                            Case "TCP"
                                TCP.Send(SelectedID, t)
                        End Select

                        LocalData.Delay(mWaitValue + 1000)

                        ' The final request of the tick. Unlike loop mode, no extra wait follows
                        ' the last Delay.
                        t = TTcdx1.ReadElec(LocalData.ModAddr(LoopModNum))
                        LocalData.AddArr(t, True)


                        Select Case CmbCommModel.Text
                            Case "串口" 'SerialPort1
                                mSendLength = UBound(t) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(t, 0, t.Length)
                                TL2.Text = "通讯状态: 正在采集电能..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), t)
                            Case "TCP"
                                TCP.Send(SelectedID, t)
                        End Select

                        LocalData.Delay(mWaitValue + 1000)
                    End If
                End If
            End If

        Catch ex As Exception
            ' The exception message replaces the status text. Any frame already written or sent
            ' before the failure stays sent.
            TL2.Text = "通讯状态: " & ex.Message
            ' In loop mode the index is raised by one without wrapping. The bound check at the
            ' start of the next tick sets it back to 0 once it passes the last index. In single
            ' mode the failed address is retried on the next tick.
            If CheckXunHuan.Checked = True Then LoopModNum = LoopModNum + 1
        End Try
    End Sub

End Class
