' Builds a configuration-write frame for the selected device model and sends it over the serial
' port, UDP or TCP, and also declares delegate types for byte and string payloads tagged with a
' Long ID. The click handler reads the address, baud-rate index, update time and parity from the
' form into a model-specific ModuleValue. It encodes that through the class chosen by
' EquipData.ModName, in the format chosen by EquipData.ProtocolType. Each frame goes to AddArr and
' out on the transport named in CmbCommModel, then Delay blocks. The form-level fields
' CommandName, mSendLength and mWaitValue are written here, and SelectedID is read.
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

#Region "控件和字段定义"

    ''' <summary>
    ''' The ListView plus Dictionary signature fits a call that fills list items from key/value
    ''' pairs, so a matching method can be passed through a delegate.
    ''' </summary>
    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
    ''' <summary>
    ''' The two public handler types differ only in payload: raw bytes or text, each tagged with a
    ''' Long ID, matching the byte-frame and string-frame send paths below.
    ''' </summary>
    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data As Byte())
    Public Delegate Sub ReceiveStrEventHandler(ByVal ID As Long, ByVal Str As String)
    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes As Byte())
    Private Delegate Sub ShowMsgStrASC(ByVal GPRSID As Long, ByVal ReceBytes As String)

    '设置设备配置
    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Try
            ' CommandName is set before any frame is built, so it already holds this command when
            ' the first send starts.
            CommandName = "写配置参数"
            Dim SendBody() As Byte, SendValue As String
            SendValue = ""
            ' Model names other than the three cases fall through silently: nothing is sent,
            ' nothing is logged and no message is shown.
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9015"
                    Dim IXTETOR9015I As New IXTETOR9015, PS As New IXTETOR9015.ModuleValue
                    ' Val returns 0 for empty or non-numeric text and stops at the first
                    ' non-digit, so "12abc" becomes address 12 and a blank box becomes 0.
                    PS.Addr = Val(TxtSetAddr.Text)
                    ' SelectedIndex is -1 when no baud rate is chosen, and that value is passed
                    ' into the frame unchanged.
                    PS.Btlindex = CmbSetBTL.SelectedIndex
                    PS.UpdateTime = TxtUpdateTime.Text
                    ' ProtocolType 0 builds a string frame with SetParaAsc, 1 builds a byte frame
                    ' with SetParaHex, and any other value uses SetPara, the only branch where
                    ' this model's parity is set.
                    If EquipData.ProtocolType = 0 Then
                        SendValue = IXTETOR9015I.SetParaAsc(Val(CmbDtAddr.Text), PS)
                        ' Every branch records the outgoing frame with AddArr(…, True) before
                        ' handing it to the transport.
                        AddArr(SendValue, True)
                        ' If the transport text matches none of the three cases, the frame is not
                        ' sent, but the Delay after this block still runs.
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' For the string frame, mSendLength is a character count; the byte
                                ' branches store UBound + 1, which equals the array length.
                                mSendLength = SendValue.Length
                                ' The pause box holds seconds and mWaitValue milliseconds, so "2"
                                ' gives 2000. Only the serial branch updates it; UDP and TCP sends
                                ' reuse whatever value an earlier serial send left.
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                ' Both buffers are cleared so leftover bytes from an earlier
                                ' exchange are not mixed into the reply to this frame.
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                ' Writing a char array makes SerialPort encode the characters with
                                ' the port's Encoding before sending.
                                SerialPort1.Write(SendValue.ToCharArray, 0, SendValue.Length)
                                ' The string-frame branches report progress in Lblinf, while the
                                ' byte-frame branches use TL2.
                                Lblinf.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                ' UDP receives the target ID converted with Val, whereas TCP
                                ' receives SelectedID as it is.
                                UDP.Send(Val(SelectedID), SendValue)
                            Case "TCP"
                                TCP.Send(SelectedID, SendValue)
                        End Select
                        ' The wait is the pause plus one extra second; a pause of 2 blocks for
                        ' 3000 ms. The handler blocks here until the wait ends.
                        Delay(mWaitValue + 1000)
                    ElseIf EquipData.ProtocolType = 1 Then
                        SendBody = IXTETOR9015I.SetParaHex(Val(CmbDtAddr.Text), PS)
                        AddArr(SendBody, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(SendBody) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendBody, 0, SendBody.Length)
                                TL2.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendBody)
                            Case "TCP"
                                TCP.Send(SelectedID, SendBody)
                        End Select
                        Delay(mWaitValue + 1000)
                    Else
                        ' Parity is mapped from the combo text, so a string outside these four
                        ' leaves VerfyIndex at its default.
                        Select Case CmbSetVerfy.Text.Trim
                            Case "n,8,1"
                                PS.VerfyIndex = 0
                            Case "e,8,1"
                                PS.VerfyIndex = 1
                            Case "o,8,1"
                                PS.VerfyIndex = 2
                            Case "n,8,2"
                                PS.VerfyIndex = 3
                        End Select
                        SendBody = IXTETOR9015I.SetPara(Val(CmbDtAddr.Text), PS)
                        AddArr(SendBody, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(SendBody) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendBody, 0, SendBody.Length)
                                TL2.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendBody)
                            Case "TCP"
                                TCP.Send(SelectedID, SendBody)
                        End Select
                        Delay(mWaitValue + 1000)
                    End If
                Case "IXTETOR9017"
                    ' The 9017 path matches 9015 except in its third protocol branch, which sends
                    ' two frames.
                    Dim IXTETOR9017I As New IXTETOR9017, PS As New IXTETOR9017.ModuleValue
                    PS.Addr = Val(TxtSetAddr.Text)
                    PS.Btlindex = CmbSetBTL.SelectedIndex
                    PS.UpdateTime = TxtUpdateTime.Text
                    If EquipData.ProtocolType = 0 Then
                        SendValue = IXTETOR9017I.SetParaAsc(Val(CmbDtAddr.Text), PS)
                        AddArr(SendValue, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = SendValue.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendValue.ToCharArray, 0, SendValue.Length)
                                Lblinf.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendValue)
                            Case "TCP"
                                TCP.Send(SelectedID, SendValue)
                        End Select
                        Delay(mWaitValue + 1000)
                    ElseIf EquipData.ProtocolType = 1 Then
                        SendBody = IXTETOR9017I.SetParaHex(Val(CmbDtAddr.Text), PS)
                        AddArr(SendBody, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(SendBody) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendBody, 0, SendBody.Length)
                                TL2.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendBody)
                            Case "TCP"
                                TCP.Send(SelectedID, SendBody)
                        End Select
                        Delay(mWaitValue + 1000)
                    Else
                        '先设置数据更新时间
                        SendBody = IXTETOR9017I.SetUpdateTime06(Val(CmbDtAddr.Text), PS)
                        ' The update-time frame is recorded and sent exactly like a single-frame
                        ' write.
                        AddArr(SendBody, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(SendBody) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendBody, 0, SendBody.Length)
                                TL2.Text = "通讯状态: 正在设置设备数据刷新周期..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendBody)
                            Case "TCP"
                                TCP.Send(SelectedID, SendBody)
                        End Select
                        ' This full wait must finish before the second frame is built, so the
                        ' first exchange completes; the discard calls for the next serial write
                        ' then drop its reply.
                        Delay(mWaitValue + 1000)
                        ' Unlike 9015, parity here comes from the combo's position, so reordering
                        ' its items changes the index sent.
                        PS.VerfyIndex = CmbSetVerfy.SelectedIndex
                        SendBody = IXTETOR9017I.SetPara(Val(CmbDtAddr.Text), PS)
                        AddArr(SendBody, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(SendBody) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendBody, 0, SendBody.Length)
                                TL2.Text = "通讯状态: 正在设置设备参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendBody)
                            Case "TCP"
                                TCP.Send(SelectedID, SendBody)
                        End Select
                        Delay(mWaitValue + 1000)
                    End If
                Case "IXTETOR9018"
                    ' For 9018, parity is taken from the combo position for all three protocol
                    ' branches, and UpdateTime is never set.
                    Dim IXTETOR9018I As New IXTETOR9018, PS As New IXTETOR9018.ModuleValue
                    PS.Addr = Val(TxtSetAddr.Text)
                    PS.Btlindex = CmbSetBTL.SelectedIndex
                    PS.VerfyIndex = CmbSetVerfy.SelectedIndex
                    If EquipData.ProtocolType = 0 Then
                        SendValue = IXTETOR9018I.SetParaAsc(Val(CmbDtAddr.Text), PS)
                        AddArr(SendValue, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = SendValue.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendValue.ToCharArray, 0, SendValue.Length)
                                Lblinf.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendValue)
                            Case "TCP"
                                TCP.Send(SelectedID, SendValue)
                        End Select
                        Delay(mWaitValue + 1000)
                    ElseIf EquipData.ProtocolType = 1 Then
                        SendBody = IXTETOR9018I.SetParaHex(Val(CmbDtAddr.Text), PS)
                        AddArr(SendBody, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(SendBody) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendBody, 0, SendBody.Length)
                                TL2.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendBody)
                            Case "TCP"
                                TCP.Send(SelectedID, SendBody)
                        End Select
                        Delay(mWaitValue + 1000)
                    Else
                        ' With a ProtocolType other than 0 or 1, 9018 sends a single SetPara
                        ' frame.
                        SendBody = IXTETOR9018I.SetPara(Val(CmbDtAddr.Text), PS)
                        AddArr(SendBody, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(SendBody) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(SendBody, 0, SendBody.Length)
                                TL2.Text = "通讯状态: 正在设置设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendBody)
                            Case "TCP"
                                TCP.Send(SelectedID, SendBody)
                        End Select
                        Delay(mWaitValue + 1000)
                    End If
            End Select
        Catch ex As Exception
            ' In serial mode, any exception raised while the serial port is closed shows this
            ' prompt and is not logged. UDP and TCP errors are logged.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                ' Exit Sub returns before RecordError, so only the prompt is seen.
                MessageBox.Show("请先打开串口") : Exit Sub
            End If
            ' Errors in serial mode while the port is open are logged too; each entry carries the
            ' model name, the exception message and the local time.
            RecordError(EquipData.ModName.Trim + "设置设备配置 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub
#End Region

End Class
