' Sends read requests and relay-control commands to the selected EX833-series device from this
' form's buttons. Each handler picks a driver by the trimmed LocalData.EquipData.ModName and asks
' it for a command frame addressed to the number in CmbDtAddr. It passes the frame to
' LocalData.AddArr, then sends it over the transport named in CmbCommModel: the serial port, UDP
' or TCP. Serial sends also set the shared fields mSendLength and mWaitValue and clear both port
' buffers before writing. The relay-control handlers ask for confirmation, send one switch
' command, wait, and then call Button3_Click so the relay and input states are read back.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

#Region "网络、通讯及其他变量"
#End Region

#Region "OK"
#Region " 控制信号量输出"
    ''' <summary>
    ''' Builds the current-alarm request. Only the EX833I model has a frame built here, through
    ''' EX833IDriver.IWarn.
    ''' </summary>
    Private Sub BtnReadIWarn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReadIWarn.Click
        ' CommandName is set to this request's label before the frame is built, so it already
        ' holds that label when the frame goes out.
        LocalData.CommandName = "电流报警"
        Dim btArr As Byte()
        Try
            If LocalData.EquipData.ModName.Trim() = "EX833I" Then
                Dim EX833I As New EX833IDriver
                btArr = EX833I.IWarn(Val(CmbDtAddr.Text))
            End If
            ' Every handler in this form passes the outgoing frame to AddArr, with True as the
            ' second argument, before it is transmitted.
            LocalData.AddArr(btArr, True)
            ' The transport is chosen by the combo box's exact text. Any other text sends nothing,
            ' although AddArr has already received the frame.
            Select Case CmbCommModel.Text
                Case "串口"
                    ' mSendLength is the frame length in bytes, because UBound gives the last
                    ' index. For an 8-byte frame UBound is 7, so 8 is stored.
                    mSendLength = UBound(btArr) + 1
                    ' TxtPause holds seconds and mWaitValue holds milliseconds. "2" gives 2000,
                    ' "0.5" gives 500, and text that Val cannot parse gives 0.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied so that bytes left from an earlier exchange are not
                    ' mixed with what arrives after this write.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    ' Write throws if the port is closed, and the Catch below then shows the
                    ' open-port prompt instead of logging the error.
                    LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                    TL2.Text = "通讯状态: 正在读取电流报警..."
                Case "UDP"
                    ' UDP receives SelectedID converted with Val, while TCP receives SelectedID
                    ' unchanged.
                    UDP.Send(Val(SelectedID), btArr)
                Case "TCP"
                    TCP.Send(SelectedID, btArr)
            End Select
        Catch ex As Exception
            ' A failure on the serial transport while that port is closed is only shown as a
            ' prompt to open the serial port. Any other failure is written to the error log.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                ' Exit Sub only ends the handler. CommandName and any field set before the failure
                ' keep the values this request gave them.
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                ' The logged line joins the trimmed model name, an operation label, the exception
                ' message and the current time from Now.
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads energy parameters, with the driver call chosen by model. EX833I uses ReadElec, EX833II
    ''' to EX833IV use their own ReadElecPara, and EX833V uses EX836Driver with one of two read
    ''' methods.
    ''' </summary>
    Private Sub BtnReadDND_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        Dim btArr As Byte()
        Try
            LocalData.CommandName = "读取电能参数"
            Select Case LocalData.EquipData.ModName.Trim()
                Case "EX833I"
                    Dim EX833I As New EX833IDriver
                    btArr = EX833I.ReadElec(Val(CmbDtAddr.Text))
                Case "EX833II"
                    Dim EX833II As New EX833IIDriver
                    btArr = EX833II.ReadElecPara(Val(CmbDtAddr.Text))
                Case "EX833III"
                    Dim EX833III As New EX833IIIDriver
                    btArr = EX833III.ReadElecPara(Val(CmbDtAddr.Text))
                Case "EX833IV"
                    Dim EX833IV As New EX833IVDriver
                    btArr = EX833IV.ReadElecPara(Val(CmbDtAddr.Text))
                Case "EX833V"
                    Dim EX836 As New EX836Driver
                    ' For EX833V, index 0 of CmbDNType selects ReadElecParaNormal. Any other
                    ' index, including -1 when nothing is selected, selects ReadElecParaOilEngine,
                    ' and CommandName is overwritten to match the choice.
                    If CmbDNType.SelectedIndex = 0 Then
                        LocalData.CommandName = "常规电能"
                        btArr = EX836.ReadElecParaNormal(Val(CmbDtAddr.Text))
                    Else
                        LocalData.CommandName = "油机电能"
                        btArr = EX836.ReadElecParaOilEngine(Val(CmbDtAddr.Text))
                    End If
            End Select
            LocalData.AddArr(btArr, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(btArr) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                    TL2.Text = "通讯状态: 正在读取电能量..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), btArr)
                Case "TCP"
                    TCP.Send(SelectedID, btArr)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取电能量 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads switch states for EX833IV and EX833V with two requests in sequence: ReadSwitchState
    ''' with arguments 1, 2 and then with 2, 4. The handler waits after each request. For any other
    ''' model nothing is built or sent.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim btArr As Byte()
            Dim Delay As Double
            Select Case LocalData.EquipData.ModName.Trim()
                Case "EX833IV"
                    Dim EX833IV As New EX833IVDriver
                    ' The first frame's status text reports reading the relay outputs, and the
                    ' second frame's status text reports reading the switch inputs.
                    btArr = EX833IV.ReadSwitchState(Val(CmbDtAddr.Text), 1, 2)
                    LocalData.AddArr(btArr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(btArr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                            TL2.Text = "通讯状态: 正在读取继电器输出状态..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), btArr)
                        Case "TCP"
                            TCP.Send(SelectedID, btArr)
                    End Select
                    ' The wait is the pause plus one second: with TxtPause "2", Delay is 2000 +
                    ' 1000 = 3000. On UDP or TCP this handler does not assign mWaitValue, so it
                    ' still holds the value from the most recent serial send.
                    Delay = mWaitValue + 1000
                    LocalData.Delay(Delay)
                    ' The second request is built and sent only after LocalData.Delay returns for
                    ' the first one.
                    btArr = EX833IV.ReadSwitchState(Val(CmbDtAddr.Text.Trim), 2, 4)
                    LocalData.AddArr(btArr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                            TL2.Text = "通讯状态: 正在读取开关量输入状态..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), btArr)
                        Case "TCP"
                            TCP.Send(SelectedID, btArr)
                    End Select
                    Delay = mWaitValue + 1000
                    LocalData.Delay(Delay)
                ' Runs the same two-request sequence as the EX833IV branch, with EX836Driver
                ' building the frames.
                Case "EX833V"
                    Dim EX833V As New EX836Driver
                    btArr = EX833V.ReadSwitchState(Val(CmbDtAddr.Text), 1, 2)
                    LocalData.AddArr(btArr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(btArr) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                            TL2.Text = "通讯状态: 正在读取继电器输出状态..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), btArr)
                        Case "TCP"
                            TCP.Send(SelectedID, btArr)
                    End Select
                    Delay = mWaitValue + 1000
                    LocalData.Delay(Delay)
                    btArr = EX833V.ReadSwitchState(Val(CmbDtAddr.Text.Trim), 2, 4)
                    LocalData.AddArr(btArr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                            TL2.Text = "通讯状态: 正在读取开关量输入状态..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), btArr)
                        Case "TCP"
                            TCP.Send(SelectedID, btArr)
                    End Select
                    ' When the relay handlers call this method, this wait adds to their own. With
                    ' a 2-second pause, the total after a relay command is 3000 + 3000 + 3000 =
                    ' 9000 ms.
                    Delay = mWaitValue + 1000
                    LocalData.Delay(Delay)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取继电器状态 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sends SetSwitchState with 0 and False. The prompt says the
    ''' current state is closed and that Yes switches it open.
    ''' </summary>
    Private Sub POutOn0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles POutOn0.Click
        Try
            ' MsgBox returns a MsgBoxResult boxed in Object, so the comparison below is
            ' late-bound. Choosing No sends nothing and skips the read-back.
            Dim Response As Object = MsgBox("当前状态为'合'闸，选择 '是'控制为'分'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If Response = MsgBoxResult.Yes Then
                Dim btArr As Byte()
                Dim Delay As Double
                Select Case LocalData.EquipData.ModName.Trim()
                    Case "EX833IV"
                        Dim EX833IV As New EX833IVDriver
                        ' Only EX833IV and EX833V build a switch frame in the relay handlers, each
                        ' with the same arguments.
                        btArr = EX833IV.SetSwitchState(Val(CmbDtAddr.Text), 0, False)
                    Case "EX833V"
                        Dim EX833V As New EX836Driver
                        btArr = EX833V.SetSwitchState(Val(CmbDtAddr.Text), 0, False)
                End Select
                LocalData.AddArr(btArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(btArr) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                        TL2.Text = "通讯状态: 正在控制继电器输出..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), btArr)
                    Case "TCP"
                        TCP.Send(SelectedID, btArr)
                End Select
                ' Waits mWaitValue + 1000 ms so that the read-back requests go out only after this
                ' command's pause.
                Delay = mWaitValue + 1000
                LocalData.Delay(Delay)
                ' Reuses the switch-state read handler, passing this button's sender and event
                ' arguments. Failures during the read-back are handled by that handler's own Try
                ' block.
                Button3_Click(sender, e)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "控制继电器输出 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as POutOn0_Click but sends True for output 0. Its prompt says the
    ''' current state is open and that Yes closes it.
    ''' </summary>
    Private Sub POutOff0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles POutOff0.Click
        Try
            Dim Response As Object = MsgBox("当前状态为'分'闸，选择 '是'控制为'合'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If Response = MsgBoxResult.Yes Then
                Dim btArr As Byte()
                Dim Delay As Double
                Select Case LocalData.EquipData.ModName.Trim()
                    Case "EX833IV"
                        Dim EX833IV As New EX833IVDriver
                        ' The only difference from POutOn0_Click's frame is the True state
                        ' argument.
                        btArr = EX833IV.SetSwitchState(Val(CmbDtAddr.Text), 0, True)
                    Case "EX833V"
                        Dim EX833V As New EX836Driver
                        btArr = EX833V.SetSwitchState(Val(CmbDtAddr.Text), 0, True)
                End Select
                LocalData.AddArr(btArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(btArr) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                        TL2.Text = "通讯状态: 正在控制继电器输出..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), btArr)
                    Case "TCP"
                        TCP.Send(SelectedID, btArr)
                End Select
                Delay = mWaitValue + 1000
                LocalData.Delay(Delay)
                ' The read-back runs after the wait, so the states shown reflect the device after
                ' this command's pause.
                Button3_Click(sender, e)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "控制继电器输出 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Output 1 counterpart of POutOff0_Click: sends SetSwitchState with 1 and True, then does the
    ''' same wait and read-back.
    ''' </summary>
    Private Sub POutOff1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles POutOff1.Click
        Try
            Dim Response As Object = MsgBox("当前状态为'分'闸，选择 '是'控制为'合'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If Response = MsgBoxResult.Yes Then
                Dim btArr As Byte()
                Dim Delay As Double
                Select Case LocalData.EquipData.ModName.Trim()
                    Case "EX833IV"
                        Dim EX833IV As New EX833IVDriver
                        ' The second argument 1 selects the other output from the one used by the
                        ' output-0 handlers.
                        btArr = EX833IV.SetSwitchState(Val(CmbDtAddr.Text), 1, True)
                    Case "EX833V"
                        Dim EX833V As New EX836Driver
                        btArr = EX833V.SetSwitchState(Val(CmbDtAddr.Text), 1, True)
                End Select
                LocalData.AddArr(btArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(btArr) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                        TL2.Text = "通讯状态: 正在设置继电器输出状态..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), btArr)
                    Case "TCP"
                        TCP.Send(SelectedID, btArr)
                End Select
                Delay = mWaitValue + 1000
                LocalData.Delay(Delay)
                Button3_Click(sender, e)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置继电器输出状态 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Output 1 counterpart of POutOn0_Click: sends SetSwitchState with 1 and False after the same
    ''' confirmation.
    ''' </summary>
    Private Sub POutOn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles POutOn1.Click
        Try
            Dim Response As Object = MsgBox("当前状态为'合'闸，选择 '是'控制为'分'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If Response = MsgBoxResult.Yes Then
                Dim btArr As Byte()
                Dim Delay As Double
                Select Case LocalData.EquipData.ModName.Trim()
                    Case "EX833IV"
                        Dim EX833IV As New EX833IVDriver
                        btArr = EX833IV.SetSwitchState(Val(CmbDtAddr.Text), 1, False)
                    Case "EX833V"
                        Dim EX833V As New EX836Driver
                        btArr = EX833V.SetSwitchState(Val(CmbDtAddr.Text), 1, False)
                End Select
                LocalData.AddArr(btArr, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(btArr) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(btArr, 0, btArr.Length)
                        TL2.Text = "通讯状态: 正在设置继电器输出状态..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), btArr)
                    Case "TCP"
                        TCP.Send(SelectedID, btArr)
                End Select
                Delay = mWaitValue + 1000
                LocalData.Delay(Delay)
                ' As in the other relay handlers, Button3_Click adds its own two waits after this
                ' one, so the button takes several seconds to return.
                Button3_Click(sender, e)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置继电器输出状态 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub
#End Region
#End Region
End Class
