' Buttons on this device-test form build command frames for EX4610 or EX833V modules and send them
' over the transport chosen in CmbCommModel. Each handler picks a driver from
' LocalData.EquipData.ModName and builds the frame for the station address in CmbDtAddr. It passes
' the frame to LocalData.AddArr, then sends it through LocalData.SerialPort1, UDP or TCP. Only the
' serial path stores the frame length and wait time in mSendLength and mWaitValue, clears the port
' buffers and updates TL2. Any exception goes to the same catch pattern: a prompt when the serial
' port is closed, otherwise a LocalData.RecordError entry.
Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handlers of this type take a numeric ID and the raw bytes for that ID.
    ''' </summary>
    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte)

    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes As Byte())
    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
    Private Delegate Sub AddGPRS(ByVal ID As String)


    Private Sub BtnSetMC_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetMC.Click
        Try
            Dim Order() As Byte
            ' Only the "EX4610" model has a frame builder here, and ModName is trimmed so trailing
            ' spaces still match.
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX4610"
                    Dim EX4610 As New EX4610Driver
                    Dim Value As New EX4610Driver.ModuleValue
                    ' SelectedIndex is the position in CmbMC, or -1 when nothing is selected; the
                    ' trimmed TxtMcPwd text is packed into the same frame.
                    Value.McIndex = CmbMC.SelectedIndex
                    Value.pwd = TxtMcPwd.Text.Trim
                    ' Val reads the leading number of the address text, so "12" becomes 12 and
                    ' text with no leading digits becomes 0.
                    Order = EX4610.SetModelBasicPara(Val(CmbDtAddr.Text), Value)
            End Select
            ' The frame goes to AddArr before it is sent, whichever transport is chosen.
            LocalData.AddArr(Order, True)

            ' The branch is chosen by the visible combo text, so "串口" (serial port), "UDP" and
            ' "TCP" must match the combo items exactly.
            Select Case CmbCommModel.Text
                Case "串口"
                    ' UBound is the last index, so adding 1 gives the frame length, for example 8
                    ' for an 8-byte frame.
                    mSendLength = UBound(Order) + 1
                    ' TxtPause is read as seconds and stored in milliseconds, for example "1.5"
                    ' gives 1500.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are cleared before the write so bytes left from an earlier
                    ' exchange are not mixed with the reply to this frame.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Order, 0, Order.Length)
                    TL2.Text = "通讯状态: 正在设置参数..."
                Case "UDP"
                    ' The UDP sender gets SelectedID as a number through Val, while the TCP sender
                    ' gets the same value as text.
                    UDP.Send(Val(SelectedID), Order)
                Case "TCP"
                    TCP.Send(SelectedID, Order)
            End Select
        Catch ex As Exception
            ' When the serial transport is chosen and the port is closed, this prompt is shown
            ' instead of the error log entry.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log entry joins the model name, a fixed action label, the exception message and
            ' the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    Private Sub BtnClearElec_Click(sender As System.Object, e As System.EventArgs) Handles BtnClearElec.Click
        Dim strpwd = InputBox("请正确输入密码：", "密码输入")
        ' UCase makes the check case-insensitive, and any other input leaves before a frame is
        ' built.
        If UCase(strpwd) <> "YOUR_PASSWORD" Then
            Exit Sub
        End If


        Try
            Dim Order() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX4610"
                    Dim EX4610 As New EX4610Driver
                    Dim Value As New EX4610Driver.ModuleValue
                    ' The clear-energy frame needs only the station address, so no ModuleValue
                    ' fields are set.
                    Order = EX4610.ClearLCElec(Val(CmbDtAddr.Text))
            End Select
            LocalData.AddArr(Order, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(Order) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Order, 0, Order.Length)
                    ' The status text says energy is being cleared under the LC data format.
                    TL2.Text = "通讯状态: 正在进行LC数据格式下的电能清零..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Order)
                Case "TCP"
                    TCP.Send(SelectedID, Order)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "清除电能  报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' TopMost is set before Show so FrmMsg opens above the other windows.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    Private Sub ChkDP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkDP.CheckedChanged
        ' The label and text box are enabled together and follow the checkbox state in both
        ' directions.
        If ChkDP.Checked Then
            LblMC.Enabled = True
            TxtMC.Enabled = True
        Else
            LblMC.Enabled = False
            TxtMC.Enabled = False
        End If
    End Sub

    Private Sub CmdReadZX_Click(sender As System.Object, e As System.EventArgs) Handles CmdReadZX.Click
        Try
            ' Only the read handlers set CommandName. The set handlers leave the value from the
            ' last read in place.
            LocalData.CommandName = "读取电量直显功能"
            Dim curOrder() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                ' Both EX833V handlers build their frames with EX836Driver.
                Case "EX833V"
                    Dim EX833 As New EX836Driver
                    ' The direct-display read frame needs only the station address.
                    curOrder = EX833.ReadElecZx(Val(CmbDtAddr.Text))

            End Select
            LocalData.AddArr(curOrder, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(curOrder) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(curOrder, 0, curOrder.Length)
                    TL2.Text = "通讯状态: 正在读取电量直显功能..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), curOrder)
                Case "TCP"
                    TCP.Send(SelectedID, curOrder)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' This handler reuses the same error label as the password read.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取基本配置参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    Private Sub CmdSetZX_Click(sender As System.Object, e As System.EventArgs) Handles CmdSetZX.Click
        Try
            Dim Order() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX833V"
                    Dim EX833 As New EX836Driver
                    Dim Value As New EX836Driver.ModuleValue
                    ' Each checkbox maps straight to one Boolean field of the module value, so
                    ' both settings are sent in a single frame.
                    If Me.ChkJBDCSBB.Checked = True Then
                        Value.Jbdcscbb = True
                    Else
                        Value.Jbdcscbb = False
                    End If
                    If Me.ChkDNBB.Checked = True Then
                        Value.Dncbb = True
                    Else
                        Value.Dncbb = False
                    End If
                    ' SetELecZx builds one frame from the address and both flags.
                    Order = EX833.SetELecZx(Val(CmbDtAddr.Text), Value)
            End Select
            LocalData.AddArr(Order, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(Order) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Order, 0, Order.Length)
                    TL2.Text = "通讯状态: 正在设置电量直显功能..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Order)
                Case "TCP"
                    TCP.Send(SelectedID, Order)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' This log label is shared with the password-set handler.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置基本电参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Try
            ' CommandName is set before anything is built or sent, so it is updated even when the
            ' send then fails.
            LocalData.CommandName = "读取密码"
            Dim curOrder() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX833V"
                    Dim EX833 As New EX836Driver
                    ' The password read also needs only the station address.
                    curOrder = EX833.ReadPwd(Val(CmbDtAddr.Text))

            End Select
            LocalData.AddArr(curOrder, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(curOrder) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(curOrder, 0, curOrder.Length)
                    ' Only the serial branch changes the status label. UDP and TCP sends leave TL2
                    ' as it was.
                    TL2.Text = "通讯状态: 正在读取密码..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), curOrder)
                Case "TCP"
                    TCP.Send(SelectedID, curOrder)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取基本配置参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Try
            Dim Order() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX833V"
                    Dim EX833 As New EX836Driver
                    Dim Value As New EX836Driver.ModuleValue
                    ' The password text is trimmed first, so spaces around it are not sent.
                    Value.pwd = Me.TxtPassWord.Text.Trim
                    ' SetPwd takes the same address parsing as the other handlers, so an
                    ' unreadable address text becomes 0.
                    Order = EX833.SetPwd(Val(CmbDtAddr.Text), Value)
            End Select
            LocalData.AddArr(Order, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(Order) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Order, 0, Order.Length)
                    TL2.Text = "通讯状态: 正在设置密码..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Order)
                Case "TCP"
                    TCP.Send(SelectedID, Order)
            End Select
        Catch ex As Exception
            ' When the serial port is closed, the prompt replaces the log entry and the handler
            ' returns.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置基本电参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub
End Class
