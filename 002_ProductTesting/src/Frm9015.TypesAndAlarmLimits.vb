' These handlers let an operator manually read and write component types and the upper and lower
' alarm limits of a module whose name is "IXTETOR9018". Each click builds one command frame from
' an IXTETOR9018 builder chosen by EquipData.ProtocolType: 0 gives an ASCII string, 1 a hex byte
' array, and any other value a plain byte array. The frame goes to AddArr and is then sent over
' the link named in CmbCommModel.Text (serial, UDP or TCP), after which the handler blocks in
' Delay. LocalData.CommandName, mSendLength and mWaitValue are form-level fields that these
' handlers set and that outlive the click. Each handler catches its own errors: with the serial
' link chosen and the port closed it asks the user to open the port, and otherwise it passes a
' timestamped message to RecordError.
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

#Region "     手动测试"
    ''' <summary>
    ''' Sends a read-component-types command to the device address typed in CmbDtAddr. Val reads
    ''' only the leading number of that text, so "3abc" gives 3 and non-numeric text gives 0. No
    ''' reply is parsed here: the handler sends the frame and then waits.
    ''' </summary>
    Private Sub BtnReadYQJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadYQJ.Click
        Try
            Dim mstr As String
            Dim mvalue() As Byte
            ' Starting mstr as an empty string gives the protocol-0 path below a string to measure
            ' and send even when no builder ran.
            mstr = ""
            ' Only "IXTETOR9018" builds a command. For any other module name, mstr stays empty and
            ' mvalue is never assigned.
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9018"
                    LocalData.CommandName = "读元器件"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    ' ProtocolType picks the frame encoding. The same field is tested again after
                    ' the Select, so the send branch matches the kind of frame built here.
                    If EquipData.ProtocolType = 0 Then
                        mstr = mIXTETOR9018.ReadYQJAsc(Val(CmbDtAddr.Text))
                    ElseIf EquipData.ProtocolType = 1 Then
                        mvalue = mIXTETOR9018.ReadYQJHex(Val(CmbDtAddr.Text))
                    Else
                        mvalue = mIXTETOR9018.ReadYQJ(Val(CmbDtAddr.Text))
                    End If


            End Select
            If EquipData.ProtocolType = 0 Then
                ' AddArr is called before the write, so it has already run even if the write then
                ' throws.
                AddArr(mstr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        ' On the serial path mSendLength is the frame length in characters. For
                        ' byte frames it is set from the array bounds instead.
                        mSendLength = mstr.Length
                        ' TxtPause is read as seconds and scaled to milliseconds, so "1.5" gives
                        ' 1500 and non-numeric text gives 0. mWaitValue is updated only on the
                        ' serial path, so UDP and TCP sends reuse whatever value the field already
                        ' holds when Delay runs.
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        ' Both buffers are emptied before writing so that bytes left over from an
                        ' earlier exchange are not mixed with the reply to this command.
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        ' The char overload of SerialPort.Write converts the characters to bytes
                        ' with the port's Encoding before sending.
                        SerialPort1.Write(mstr.ToCharArray(), 0, mstr.Length)
                        TL2.Text = "通讯状态: 正在读取元器件类型..."
                    Case "UDP"
                        ' UDP receives SelectedID converted to a number by Val, while TCP receives
                        ' the same value unchanged.
                        UDP.Send(Val(SelectedID), mstr)
                    Case "TCP"
                        TCP.Send(SelectedID, mstr)
                End Select
                ' The wait adds one second to the pause. A pause of 2 gives mWaitValue 2000 and a
                ' Delay of 3000 ms. The Delay runs whichever link was chosen.
                Delay(mWaitValue + 1000)
            Else
                AddArr(mvalue, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        ' UBound gives the last index, so an 8-byte frame has UBound 7 and
                        ' mSendLength 8, which equals mvalue.Length.
                        mSendLength = UBound(mvalue) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        ' The whole array is written from offset 0 with no further framing.
                        SerialPort1.Write(mvalue, 0, mvalue.Length)
                        TL2.Text = "通讯状态: 正在读取元器件类型..."    '正在读取
                    Case "UDP"
                        ' Byte frames go through the same UDP and TCP Send names used for strings,
                        ' but with the byte-array argument.
                        UDP.Send(Val(SelectedID), mvalue)
                    Case "TCP"
                        TCP.Send(SelectedID, mvalue)
                End Select
                Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            ' An exception with the serial link selected and the port closed only shows the prompt
            ' and is not logged. All other errors reach RecordError.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log line joins the module name, a fixed label, the exception text and
            ' Now.ToString. The time therefore follows the current culture's date format.
            RecordError(EquipData.ModName.Trim() + "手动读取元器件类型 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the six component types chosen in the CmbYQJ combo boxes to the device in a single
    ''' command.
    ''' </summary>
    Private Sub BtnSetYQJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetYQJ.Click
        Try
            Dim mstr As String
            Dim mvalue() As Byte
            mstr = ""
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9018"
                    LocalData.CommandName = "设置元器件"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    Dim mModuleValue As New IXTETOR9018.ModuleValue
                    Dim tCmb As ComboBox
                    Dim i As Integer

                    ' The controls are looked up by the names "CmbYQJ0" to "CmbYQJ5".
                    ' Controls.Item with a key searches only the direct children of GroupBox1, so
                    ' the boxes must sit directly in that group box. Each SelectedIndex is stored
                    ' at the same position in YQJTypeindex, and a box with nothing selected
                    ' contributes -1.
                    For i = 0 To 5
                        ' Assigning the returned Control to a ComboBox variable relies on an
                        ' implicit narrowing conversion.
                        tCmb = GroupBox1.Controls.Item("CmbYQJ" & i.ToString.Trim)
                        mModuleValue.YQJTypeindex(i) = tCmb.SelectedIndex
                    Next

                    ' All three builders take the same filled ModuleValue. Only the encoding of
                    ' the frame differs.
                    If EquipData.ProtocolType = 0 Then
                        mstr = mIXTETOR9018.SetYQJAsc(Val(CmbDtAddr.Text), mModuleValue)
                    ElseIf EquipData.ProtocolType = 1 Then
                        mvalue = mIXTETOR9018.SetYQJHex(Val(CmbDtAddr.Text), mModuleValue)
                    Else
                        mvalue = mIXTETOR9018.SetYQJ(Val(CmbDtAddr.Text), mModuleValue)
                    End If

            End Select
            If EquipData.ProtocolType = 0 Then
                AddArr(mstr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        ' The frame length is recorded before the write, as in the read handlers.
                        mSendLength = mstr.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mstr.ToCharArray(), 0, mstr.Length)
                        TL2.Text = "通讯状态: 正在设置元器件类型..."  '正在设置
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mstr)
                    Case "TCP"
                        TCP.Send(SelectedID, mstr)
                End Select
                Delay(mWaitValue + 1000)
            Else
                ' A byte frame from SetYQJHex or SetYQJ is logged and sent through the same steps
                ' as in the read handler.
                AddArr(mvalue, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(mvalue) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mvalue, 0, mvalue.Length)
                        TL2.Text = "通讯状态: 正在设置元器件类型..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mvalue)
                    Case "TCP"
                        TCP.Send(SelectedID, mvalue)
                End Select
                ' The handler still blocks for the pause plus one second after a set command, even
                ' though nothing in it reads a reply.
                Delay(mWaitValue + 1000)
            End If

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim + "手动设置元器件类型 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads an alarm limit using selector 0. The set handlers pair selector 0 with the upper flag
    ''' "H".
    ''' </summary>
    Private Sub BtnReadWarnUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadWarnUP.Click
        Try
            Dim mstr As String
            Dim mvalue() As Byte
            mstr = ""
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9018"
                    ' The lower-limit read sets the same CommandName, so this value alone does not
                    ' tell an upper read from a lower one.
                    LocalData.CommandName = "读报警"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    If EquipData.ProtocolType = 0 Then
                        ' Unlike SetWarnAsc, the ASCII read builder takes the upper/lower selector
                        ' as an explicit argument.
                        mstr = mIXTETOR9018.ReadWarnAsc(Val(CmbDtAddr.Text), 0)
                    ElseIf EquipData.ProtocolType = 1 Then
                        mvalue = mIXTETOR9018.ReadWarnHex(Val(CmbDtAddr.Text), 0)
                    Else
                        mvalue = mIXTETOR9018.ReadWarn(Val(CmbDtAddr.Text), 0)
                    End If

            End Select
            If EquipData.ProtocolType = 0 Then
                AddArr(mstr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = mstr.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mstr.ToCharArray(), 0, mstr.Length)
                        TL2.Text = "通讯状态: 正在读取报警..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mstr)
                    Case "TCP"
                        TCP.Send(SelectedID, mstr)
                End Select
                ' As in every handler, control returns only after Delay, so the click blocks for
                ' the full wait.
                Delay(mWaitValue + 1000)
            Else
                AddArr(mvalue, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(mvalue) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mvalue, 0, mvalue.Length)
                        TL2.Text = "通讯状态: 正在读取报警..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mvalue)
                    Case "TCP"
                        TCP.Send(SelectedID, mvalue)
                End Select
                Delay(mWaitValue + 1000)
            End If


        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim() + "手动读取报警 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the upper-limit read but passes selector 1 to each builder, and that value is the
    ''' only difference between the two handlers.
    ''' </summary>
    Private Sub BtnReadWarnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadWarnDown.Click
        Try

            Dim mstr As String
            Dim mvalue() As Byte
            mstr = ""
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9018"
                    LocalData.CommandName = "读报警"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    If EquipData.ProtocolType = 0 Then
                        ' Selector 1 is passed here as well, so all three encodings ask for the
                        ' same limit.
                        mstr = mIXTETOR9018.ReadWarnAsc(Val(CmbDtAddr.Text), 1)
                    ElseIf EquipData.ProtocolType = 1 Then
                        mvalue = mIXTETOR9018.ReadWarnHex(Val(CmbDtAddr.Text), 1)
                    Else
                        mvalue = mIXTETOR9018.ReadWarn(Val(CmbDtAddr.Text), 1)
                    End If
            End Select
            If EquipData.ProtocolType = 0 Then
                AddArr(mstr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = mstr.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mstr.ToCharArray(), 0, mstr.Length)
                        TL2.Text = "通讯状态: 正在读取报警..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mstr)
                    Case "TCP"
                        TCP.Send(SelectedID, mstr)
                End Select
                ' The wait is the same as for the upper read, so a slow device needs the same
                ' TxtPause setting for both.
                Delay(mWaitValue + 1000)
            Else
                AddArr(mvalue, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(mvalue) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mvalue, 0, mvalue.Length)
                        TL2.Text = "通讯状态: 正在读取报警..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mvalue)
                    Case "TCP"
                        TCP.Send(SelectedID, mvalue)
                End Select
                Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then

                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim() + "手动读取报警 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the upper alarm limit. TxtWarnUP.Text is copied unchanged into WarnData, with no
    ''' parsing or range check here.
    ''' </summary>
    Private Sub BtnSetWarnUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetWarnUP.Click
        Try
            Dim mstr As String
            Dim mvalue() As Byte
            mstr = ""
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9018"
                    LocalData.CommandName = "设置报警"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    Dim mModuleValue As New IXTETOR9018.ModuleValue
                    ' The raw text, spaces included, is handed to the builder.
                    mModuleValue.WarnData = TxtWarnUP.Text
                    ' Upper limit is flag "H" (index 0 for the hex and plain builders); the alarm
                    ' type is the one chosen in CmbWarnType.
                    mModuleValue.WarnTypeIndex = CmbWarnType.SelectedIndex
                    mModuleValue.WarnUpOrDown = "H"

                    If EquipData.ProtocolType = 0 Then
                        ' SetWarnAsc takes no index argument. It gets the direction only from
                        ' WarnUpOrDown, so the flag must be set before this call.
                        mstr = mIXTETOR9018.SetWarnAsc(Val(CmbDtAddr.Text), mModuleValue)
                    ElseIf EquipData.ProtocolType = 1 Then
                        ' Index 0 here and "H" above must stay in step. The hex and plain builders
                        ' use the index, while the ASCII builder uses the flag.
                        mvalue = mIXTETOR9018.SetWarnHex(Val(CmbDtAddr.Text), 0, mModuleValue)
                    Else
                        mvalue = mIXTETOR9018.SetWarn(Val(CmbDtAddr.Text), 0, mModuleValue)
                    End If
            End Select
            If EquipData.ProtocolType = 0 Then
                AddArr(mstr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = mstr.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mstr.ToCharArray(), 0, mstr.Length)
                        TL2.Text = "通讯状态: 正在设置报警..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mstr)
                    Case "TCP"
                        TCP.Send(SelectedID, mstr)
                End Select
                ' The wait runs whether or not a write happened on the serial path.
                Delay(mWaitValue + 1000)
            Else
                AddArr(mvalue, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(mvalue) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mvalue, 0, mvalue.Length)
                        TL2.Text = "通讯状态: 正在设置报警..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mvalue)
                    Case "TCP"
                        TCP.Send(SelectedID, mvalue)
                End Select
                Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim() + "手动设置报警 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the upper-limit write with TxtWarnDown, the flag "L" and index 1. Any change to one
    ''' of the two set handlers should be made to the other as well.
    ''' </summary>
    Private Sub BtnSetWarnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetWarnDown.Click
        Try
            Dim mstr As String
            Dim mvalue() As Byte
            mstr = ""
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9018"
                    LocalData.CommandName = "设置报警"
                    Dim mIXTETOR9018 As New IXTETOR9018
                    Dim mModuleValue As New IXTETOR9018.ModuleValue
                    mModuleValue.WarnData = TxtWarnDown.Text
                    mModuleValue.WarnTypeIndex = CmbWarnType.SelectedIndex
                    ' "L" is read by SetWarnAsc, and index 1 below carries the same choice for the
                    ' other two encodings.
                    mModuleValue.WarnUpOrDown = "L"

                    If EquipData.ProtocolType = 0 Then
                        mstr = mIXTETOR9018.SetWarnAsc(Val(CmbDtAddr.Text), mModuleValue)
                    ElseIf EquipData.ProtocolType = 1 Then
                        ' Index 1 selects the lower limit for the hex builder, matching selector 1
                        ' in the lower-limit read.
                        mvalue = mIXTETOR9018.SetWarnHex(Val(CmbDtAddr.Text), 1, mModuleValue)
                    Else
                        mvalue = mIXTETOR9018.SetWarn(Val(CmbDtAddr.Text), 1, mModuleValue)
                    End If
            End Select
            If EquipData.ProtocolType = 0 Then
                AddArr(mstr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = mstr.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mstr.ToCharArray(), 0, mstr.Length)
                        TL2.Text = "通讯状态: 正在设置报警..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mstr)
                    Case "TCP"
                        TCP.Send(SelectedID, mstr)
                End Select
                ' Delay is again based on mWaitValue, which this handler sets only on the serial
                ' path.
                Delay(mWaitValue + 1000)
            Else
                AddArr(mvalue, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(mvalue) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(mvalue, 0, mvalue.Length)
                        TL2.Text = "通讯状态: 正在设置报警..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), mvalue)
                    Case "TCP"
                        TCP.Send(SelectedID, mvalue)
                End Select
                Delay(mWaitValue + 1000)
            End If

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Upper and lower set errors are logged with the same label, so only the module name
            ' and the exception text tell them apart.
            RecordError(EquipData.ModName.Trim() + "手动设置报警 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Opens the message window when the link label is clicked.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' TopMost is set before Show so the window opens above other windows. Show is modeless, so
        ' this form stays usable while the message window is open.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    ''' <summary>
    ''' Calls the stop-gather handler whenever the tab selection changes to a page other than the first.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
        ' BtnStopGather_Click receives TabControl2's sender and arguments, not the button's. It
        ' runs on every change to a non-first page, including moves between two non-first pages.
        If TabControl2.SelectedIndex <> 0 Then
            BtnStopGather_Click(sender, e)
        End If
    End Sub

End Class
