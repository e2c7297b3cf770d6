' Builds configuration-read and channel-base-value commands for IXTETOR9015, IXTETOR9017 and
' IXTETOR9018 modules and sends them over serial, UDP or TCP. The trimmed module name picks the
' command builder, and LocalData.EquipData.ProtocolType picks the encoding: 0 gives a string, 1 a
' byte array from the Hex builders, and 2 a byte array from the plain builders. CmbProtocol's
' handler sets ProtocolType, so it must run before any send. Each send sets LocalData.CommandName,
' hands the outgoing data to LocalData.AddArr, writes to the chosen transport and then blocks in
' LocalData.Delay. Changing the protocol also starts a background thread on AnylizeData, with a
' fresh ManualResetEvent.
Imports System.Threading

Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

#Region "接收数据内容"

#End Region

    ''' <summary>
    ''' Sends the read-configuration command for the current module, address and protocol. If the
    ''' module name matches none of the three cases, nothing is built or sent and no message is
    ''' shown.
    ''' </summary>
    Private Sub BtnReadPara_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Try
            Dim Str As String
            Dim Hex_DataArr() As Byte
            ' CommandName is set before anything is sent, so it already names the pending command
            ' when the reply arrives.
            LocalData.CommandName = "读配置参数"
            Str = ""

            ' ModName is trimmed before matching, so padding around the stored name does not stop
            ' a case from matching.
            Select Case (LocalData.EquipData.ModName.Trim)
                Case "IXTETOR9015"
                    Dim mIXTETOR9015 As New IXTETOR9015
                    ' The device address comes from Val(CmbDtAddr.Text). Val reads only the
                    ' leading number, so "12abc" gives 12 and non-numeric text gives 0.
                    If LocalData.EquipData.ProtocolType = 0 Then
                        Str = mIXTETOR9015.ReadParaAsc(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Str, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' mSendLength and mWaitValue are assigned only on the serial path.
                                ' UDP and TCP sends keep whatever values an earlier serial send
                                ' left in these fields.
                                mSendLength = Str.Length
                                ' TxtPause holds seconds and is converted to milliseconds. For
                                ' example, "0.5" gives 500, and the Delay below then waits 500 +
                                ' 1000 = 1500 ms.
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                ' Both serial buffers are cleared before writing, so leftover
                                ' bytes from an earlier exchange are not taken as part of this
                                ' command's reply.
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                ' Writing a string sends its characters through the serial port's
                                ' configured text encoding, and mSendLength counts characters, not
                                ' bytes.
                                LocalData.SerialPort1.Write(Str, 0, Str.Length)
                                Lblinf.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"

                                ' UDP.Send gets the selected peer ID converted with Val, while the
                                ' TCP branch passes SelectedID unchanged.
                                UDP.Send(Val(SelectedID), Str)
                            Case "TCP"
                                TCP.Send(SelectedID, Str)
                        End Select
                        ' The Delay runs on every transport and waits the pause plus one extra
                        ' second, so the handler does not return until the reply window has
                        ' passed.
                        LocalData.Delay(mWaitValue + 1000)

                    ElseIf LocalData.EquipData.ProtocolType = 1 Then

                        ' Protocol 1 uses the SearchDataHex builder and protocol 2 uses
                        ' SearchData. Both return byte arrays, and the same send steps follow.
                        Hex_DataArr = mIXTETOR9015.SearchDataHex(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Hex_DataArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' UBound + 1 is the array length; for example, an 8-byte frame has
                                ' UBound 7 and gives mSendLength 8. The binary paths report status
                                ' on TL2, while the string paths use Lblinf.
                                mSendLength = UBound(Hex_DataArr) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Hex_DataArr, 0, Hex_DataArr.Length)
                                TL2.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Hex_DataArr)
                            Case "TCP"
                                TCP.Send(SelectedID, Hex_DataArr)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    ElseIf LocalData.EquipData.ProtocolType = 2 Then
                        Hex_DataArr = mIXTETOR9015.SearchData(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Hex_DataArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(Hex_DataArr) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Hex_DataArr, 0, Hex_DataArr.Length)
                                TL2.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Hex_DataArr)
                            Case "TCP"
                                TCP.Send(SelectedID, Hex_DataArr)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    End If
                ' Same sequence as IXTETOR9015, with the IXTETOR9017 builders: ReadParaAsc,
                ' SearchDataHex and SearchData for protocols 0, 1 and 2.
                Case "IXTETOR9017"
                    Dim mIXTETOR9017 As New IXTETOR9017
                    If LocalData.EquipData.ProtocolType = 0 Then
                        Str = mIXTETOR9017.ReadParaAsc(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Str, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = Str.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Str, 0, Str.Length)
                                Lblinf.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"

                                UDP.Send(Val(SelectedID), Str)
                            Case "TCP"
                                TCP.Send(SelectedID, Str)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                    ElseIf LocalData.EquipData.ProtocolType = 1 Then

                        Hex_DataArr = mIXTETOR9017.SearchDataHex(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Hex_DataArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(Hex_DataArr) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Hex_DataArr, 0, Hex_DataArr.Length)
                                TL2.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Hex_DataArr)
                            Case "TCP"
                                TCP.Send(SelectedID, Hex_DataArr)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    ElseIf LocalData.EquipData.ProtocolType = 2 Then
                        Hex_DataArr = mIXTETOR9017.SearchData(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Hex_DataArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(Hex_DataArr) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Hex_DataArr, 0, Hex_DataArr.Length)
                                TL2.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Hex_DataArr)
                            Case "TCP"
                                TCP.Send(SelectedID, Hex_DataArr)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    End If

                ' Same sequence again, with the IXTETOR9018 builders.
                Case "IXTETOR9018"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    If LocalData.EquipData.ProtocolType = 0 Then
                        Str = mIXTETOR9018.ReadParaAsc(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Str, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = Str.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Str, 0, Str.Length)
                                Lblinf.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"

                                UDP.Send(Val(SelectedID), Str)
                            Case "TCP"
                                TCP.Send(SelectedID, Str)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)

                    ElseIf LocalData.EquipData.ProtocolType = 1 Then

                        Hex_DataArr = mIXTETOR9018.SearchDataHex(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Hex_DataArr, True)

                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(Hex_DataArr) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Hex_DataArr, 0, Hex_DataArr.Length)
                                TL2.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Hex_DataArr)
                            Case "TCP"
                                TCP.Send(SelectedID, Hex_DataArr)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    ElseIf LocalData.EquipData.ProtocolType = 2 Then
                        Hex_DataArr = mIXTETOR9018.SearchData(Val(CmbDtAddr.Text))
                        LocalData.AddArr(Hex_DataArr, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(Hex_DataArr) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Hex_DataArr, 0, Hex_DataArr.Length)
                                TL2.Text = "通讯状态: 正在读取设备配置..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Hex_DataArr)
                            Case "TCP"
                                TCP.Send(SelectedID, Hex_DataArr)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    End If

            End Select

        Catch ex As Exception

            ' This check runs only for the serial transport, so while the serial port is closed a
            ' serial exception here shows this message and is not logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Any other exception, including failures on the UDP and TCP paths, is only logged.
            ' The log entry holds the module name, the exception message and the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备配置 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Maps the protocol selection into LocalData.EquipData.ProtocolType and shows or hides the
    ''' module-specific controls. Every selection change then starts the parsing thread again.
    ''' </summary>
    Private Sub CmbProtocol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbProtocol.SelectedIndexChanged

        If (CmbProtocol.SelectedIndex = 2) Then  '选择校验和协议，针对 9015 9017增加主动发送循环设置及发送间隔设置

            ' For every module except IXTETOR9017 the checksum choice shows the verify setting here;
            ' for IXTETOR9017 the block below shows the same controls, so all modules end up showing
            ' it.
            If (LocalData.EquipData.ModName = "IXTETOR9017") Then
            Else
                LblVerfy.Visible = True
                CmbSetVerfy.Visible = True

            End If
            ' Index 2 is stored explicitly as ProtocolType 2. The send handlers use it to choose
            ' the plain byte-array builders.
            LocalData.EquipData.ProtocolType = 2

            If (LocalData.EquipData.ModName = "IXTETOR9017") Then
                LblVerfy.Visible = True
                CmbSetVerfy.Visible = True
            ElseIf (LocalData.EquipData.ModName = "IXTETOR9015") Then
                LblUpdateTime.Visible = True
                TxtUpdateTime.Visible = True

            End If

        Else
            ' Any other index is stored as is: 0 selects the string builders and 1 the Hex
            ' byte-array builders. With no selection, SelectedIndex is -1, and the send handlers
            ' then match none of their protocol branches.
            LocalData.EquipData.ProtocolType = CmbProtocol.SelectedIndex

            ' Outside the checksum protocol, the verify setting is hidden for IXTETOR9017 and
            ' IXTETOR9015, and the update-time field stays visible for IXTETOR9015. IXTETOR9018
            ' controls are left as they were.
            If (LocalData.EquipData.ModName = "IXTETOR9017") Then
                LblVerfy.Visible = False
                CmbSetVerfy.Visible = False
            ElseIf (LocalData.EquipData.ModName = "IXTETOR9015") Then
                LblVerfy.Visible = False
                CmbSetVerfy.Visible = False
                LblUpdateTime.Visible = True
                TxtUpdateTime.Visible = True


            End If

        End If
        ' A new unsignaled event is assigned before the thread starts, so the new AnylizeData
        ' thread sees this event and not an older one.
        ManualReset = New ManualResetEvent(False)
        ' Each selection change creates another thread and overwrites ComPortThread with it. This
        ' handler does not stop the earlier thread.
        ComPortThread = New Thread(AddressOf AnylizeData)
        ' Background threads do not keep the process alive, so closing the application does not
        ' wait for AnylizeData.
        ComPortThread.IsBackground = True
        ComPortThread.Start() '开始线程
    End Sub

    ''' <summary>
    ''' Builds and sends the read-channel-base-value command for the selected channel; only IXTETOR9018
    ''' builds a command here.
    ''' </summary>
    Private Sub BtnReadDS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDS.Click
        Try
            Dim Str As String
            Dim Hex_DataArr() As Byte
            Str = ""
            Select Case (LocalData.EquipData.ModName.Trim)
                Case "IXTETOR9018"
                    ' Only IXTETOR9018 sets a command name and builds a command here. The send
                    ' block below still runs for every module name.
                    LocalData.CommandName = "读通道底数"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    Dim mValue As New IXTETOR9018.ModuleValue

                    ' TDIndex is the zero-based position in CmbTD, or -1 when no channel is
                    ' selected.
                    mValue.TDIndex = CmbTD.SelectedIndex
                    ' Protocol 0 uses ReadDSAsc (string), 1 uses ReadTDDSHex and any other value
                    ' uses ReadTDDS; both of those return byte arrays.
                    If LocalData.EquipData.ProtocolType = 0 Then
                        Str = mIXTETOR9018.ReadDSAsc(Val(CmbDtAddr.Text), mValue)
                    ElseIf (LocalData.EquipData.ProtocolType = 1) Then
                        Hex_DataArr = mIXTETOR9018.ReadTDDSHex(Val(CmbDtAddr.Text), mValue)
                    Else
                        Hex_DataArr = mIXTETOR9018.ReadTDDS(Val(CmbDtAddr.Text), mValue)
                    End If

            End Select
            ' The transport step is shared, so the branch depends only on ProtocolType: the string
            ' goes out for 0, and the byte array for every other value.
            If LocalData.EquipData.ProtocolType = 0 Then
                LocalData.AddArr(Str, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = Str.Length
                        ' As in the configuration read, the pause is seconds times 1000. It is set
                        ' only on the serial path, so UDP and TCP reuse the last serial value in
                        ' the Delay below.
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Str, 0, Str.Length)
                        TL2.Text = "通讯状态: 正在读通道底数..."
                    Case "UDP"

                        ' UDP takes the peer ID through Val, and TCP takes SelectedID as text.
                        UDP.Send(Val(SelectedID), Str)
                    Case "TCP"
                        TCP.Send(SelectedID, Str)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            Else
                LocalData.AddArr(Hex_DataArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        ' UBound + 1 gives the frame length in bytes. The status text on TL2 names
                        ' the base-value read in progress.
                        mSendLength = UBound(Hex_DataArr) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Hex_DataArr, 0, Hex_DataArr.Length)
                        TL2.Text = "通讯状态: 正在读通道底数..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), Hex_DataArr)
                    Case "TCP"
                        TCP.Send(SelectedID, Hex_DataArr)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception

            ' Same rule as the configuration read: on the serial transport with the port closed,
            ' the user is prompted to open the port and the error is not logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Other failures are logged with the module name, a manual base-value read tag, the
            ' message and the time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取通道底数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the base value typed in the selected channel's text box to an IXTETOR9018 module, in the
    ''' current protocol.
    ''' </summary>
    Private Sub BtnSetDS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDS.Click
        Try
            Dim Str As String
            Dim Hex_DataArr() As Byte
            Str = ""
            Select Case (LocalData.EquipData.ModName.Trim)
                Case "IXTETOR9018"
                    LocalData.CommandName = "设置通道底数"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    Dim mValue As New IXTETOR9018.ModuleValue
                    mValue.TDIndex = CmbTD.SelectedIndex
                    ' The value box is found by name inside the GTD container: channel index 3
                    ' looks up "TxtTDDS3". If no control has that name (for example "TxtTDDS-1"
                    ' when no channel is selected), the lookup returns Nothing, reading Text
                    ' throws, and the Catch handles it.
                    Dim TxtTDDS As TextBox = GTD.Controls.Item("TxtTDDS" & CmbTD.SelectedIndex.ToString.Trim)
                    ' The box text is passed to the builder unchanged; this handler neither parses
                    ' nor range-checks it.
                    mValue.TDData = TxtTDDS.Text
                    ' Protocol 0 uses SetDSAsc, 1 uses SetTDDSHex and any other value uses
                    ' SetTDDS, each receiving the address and the filled ModuleValue.
                    If LocalData.EquipData.ProtocolType = 0 Then
                        Str = mIXTETOR9018.SetDSAsc(Val(CmbDtAddr.Text), mValue)
                    ElseIf (LocalData.EquipData.ProtocolType = 1) Then
                        Hex_DataArr = mIXTETOR9018.SetTDDSHex(Val(CmbDtAddr.Text), mValue)
                    Else
                        Hex_DataArr = mIXTETOR9018.SetTDDS(Val(CmbDtAddr.Text), mValue)
                    End If


            End Select
            ' Uses the same shared send block as the base-value read, differing only in the status
            ' text.
            If LocalData.EquipData.ProtocolType = 0 Then
                LocalData.AddArr(Str, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = Str.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Str, 0, Str.Length)
                        TL2.Text = "通讯状态: 正在设置通道底数..."
                    Case "UDP"

                        UDP.Send(Val(SelectedID), Str)
                    Case "TCP"
                        TCP.Send(SelectedID, Str)
                End Select
                ' The pause plus one second blocks the UI thread before the handler returns.
                LocalData.Delay(mWaitValue + 1000)
            Else
                LocalData.AddArr(Hex_DataArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(Hex_DataArr) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Hex_DataArr, 0, Hex_DataArr.Length)
                        TL2.Text = "通讯状态: 正在设置通道底数..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), Hex_DataArr)
                    Case "TCP"
                        TCP.Send(SelectedID, Hex_DataArr)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            End If

        Catch ex As Exception
            ' If the serial port is closed, the user is asked to open it and the handler exits
            ' without logging.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log entry names the module and a manual base-value set, followed by the message
            ' and the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动设置通道底数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

End Class
