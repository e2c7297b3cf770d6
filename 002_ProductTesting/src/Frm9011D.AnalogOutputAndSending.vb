' Handlers on the form build a command byte array chosen by the trimmed
' LocalData.EquipData.ModName, record it with LocalData.AddArr, and send it over the serial port,
' UDP or TCP as picked in CmbCommModel. The station address always comes from CmbDtAddr through
' Val. Serial sends set the shared fields mSendLength and mWaitValue and clear both port buffers
' before writing, and read handlers then block with LocalData.Delay so a reply can arrive.
' LocalData.CommandName is set before each read command is sent. Each handler catches every
' exception: a closed serial port gets a prompt, and anything else is logged through
' LocalData.RecordError.
Imports System.IO.Ports
Imports Aspose.Cells
Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the remote-adjust output. IXTETOR9011D and IXTETOR9033D send two reads in turn, the initial
    ''' value and then the current value. The IXTETOR9133A models send one read. A module name matching
    ''' no case sends nothing.
    ''' </summary>
    Private Sub BtnReadYTOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadYTOut.Click
        ' CommandName set here holds for the first read of 9011D and 9033D; the two 9133A cases
        ' replace it before their only send.
        Try
            '回读遥调输出初始值
            LocalData.CommandName = "回读遥调输出初始值"

            '清空输出框
            TxtYTOut.Text = ""
            TxtYTOutInit.Text = ""
            Dim cmd() As Byte
            ' The match is exact and case-sensitive after trimming; a name matching no case sends
            ' nothing and skips every delay.
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim IXTETOR9011D As New IXTETOR9011D
                    ' Val takes leading digits only, so "12" gives 12, "3x" gives 3 and an empty
                    ' box gives 0.
                    cmd = IXTETOR9011D.HdYaoTiaoInitValue(Val(Me.CmbDtAddr.Text))
                    Call LocalData.AddArr(cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' UBound plus one is the array length: an 8-byte command has UBound 7,
                            ' so mSendLength is 8.
                            mSendLength = UBound(cmd) + 1
                            ' The pause box is in seconds; "0.5" gives 500 ms and an empty box
                            ' gives 0.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Clearing both buffers keeps stale bytes from an earlier exchange out
                            ' of the reply to this command.
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                            Me.TL2.Text = "通讯状态: 正在读取遥调初始值..."
                        Case "UDP"
                            ' The UDP and TCP branches leave mWaitValue and mSendLength unchanged,
                            ' so the delay below uses whatever mWaitValue last held.
                            UDP.Send(Val(SelectedID), cmd)
                        Case "TCP"
                            TCP.Send((SelectedID), cmd)
                    End Select
                    ' With a pause of 2 this waits 3500 ms; CommandName changes right after, so
                    ' the wait separates the initial-value exchange from the current-value one.
                    LocalData.Delay(mWaitValue + 1500)
                    '回读遥调输出值
                    LocalData.CommandName = "回读遥调输出值"
                    cmd = IXTETOR9011D.HdYaoTiaoValue(Val(CmbDtAddr.Text))
                    Call LocalData.AddArr(cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mSendLength = UBound(cmd) + 1
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                            Me.TL2.Text = "通讯状态: 正在读取遥调输出初始值..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), cmd)
                        Case "TCP"
                            TCP.Send((SelectedID), cmd)
                    End Select
                    ' This second wait is 1000 ms beyond the pause, 500 ms shorter than the first.
                    LocalData.Delay(mWaitValue + 1000)
                Case "IXTETOR9033D"
                    Dim IXTETOR9033D As New IXTETOR9033D
                    cmd = IXTETOR9033D.HdYaoTiaoInitValue(Val(CmbDtAddr.Text))
                    ' SendCmd sets mWaitValue on every transport, so for this model the delays
                    ' also follow the pause box under UDP and TCP.
                    SendCmd(cmd, "正在回读遥调初始值")
                    LocalData.Delay(mWaitValue + 1500)
                    '回读遥调输出值
                    LocalData.CommandName = "回读遥调输出值"
                    cmd = IXTETOR9033D.HdYaoTiaoValue(Val(CmbDtAddr.Text))
                    SendCmd(cmd, "正在回读遥调输出值")
                    LocalData.Delay(mWaitValue + 1500)
                Case "IXTETOR9133A"
                    Dim IXTETOR9133A As New IXTETOR9133A
                    '回读遥调输出初始值
                    LocalData.CommandName = "读取遥调输出值"
                    ' The 9133A models have one read command, so there is a single send and a
                    ' single wait.
                    cmd = IXTETOR9133A.ReadYaoTiaoValue(Val(CmbDtAddr.Text))
                    SendCmd(cmd, "正在回读遥值")
                    LocalData.Delay(mWaitValue + 1000)
                Case "IXTETOR9133AT1"
                    Dim IXTETOR9133AT1 As New IXTETOR9133AT1
                    '回读遥调输出初始值
                    LocalData.CommandName = "读取遥调输出值"
                    cmd = IXTETOR9133AT1.ReadYaoTiaoValue(Val(CmbDtAddr.Text))
                    SendCmd(cmd, "正在回读遥值")
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            ' A closed serial port gets only a prompt and no log entry; every other exception is
            ' logged with the module name, message and time.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen = True Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取遥调初始值 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Sends the parameter values for 4 mA (AMin) and 20 mA (AMax). Only IXTETOR9033D gets range and
    ''' order checks before the command is built.
    ''' </summary>
    Private Sub BtnSetMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetMode.Click

        Try
            Dim cmd() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim IXTETOR9011D As New IXTETOR9011D
                    Dim Value1 As New IXTETOR9011D.ModuleValue
                    ' CDbl throws on text that is not a number, unlike Val; the exception goes to
                    ' the Catch and is logged, and nothing is sent.
                    Value1.AMax = CDbl(TxtAMAX.Text.Trim)
                    Value1.AMin = CDbl(TxtAMIN.Text.Trim)
                    cmd = IXTETOR9011D.SetAOOValue(Val(CmbDtAddr.Text), Value1)
                Case "IXTETOR9033D"
                    ' The index is shifted down by one before matching: SelectedIndex 1 gives case
                    ' 0 (limit 250), and SelectedIndex 0 gives -1, which matches no case and skips
                    ' the range check.
                    Select Case CmbAOO.SelectedIndex - 1
                        Case 0, 1, 2
                            If Val(Me.TxtAMAX.Text) > 250 Or Val(Me.TxtAMAX.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～250")
                                Exit Sub
                            End If
                            If Val(Me.TxtAMIN.Text) > 250 Or Val(Me.TxtAMIN.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～250")
                                Exit Sub
                            End If
                        Case 3, 4, 5
                            If Val(Me.TxtAMAX.Text) > 300 Or Val(Me.TxtAMAX.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～5")
                                Exit Sub
                            End If
                            If Val(Me.TxtAMIN.Text) > 300 Or Val(Me.TxtAMIN.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～5")
                                Exit Sub
                            End If
                        ' These indexes share the widest range check, 0 to 75000, for both boxes.
                        Case 6, 7, 8, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22 _
                        , 26, 27, 28, 29, 30, 31, 32, 33, 34
                            If Val(Me.TxtAMAX.Text) > 75000 Or Val(Me.TxtAMAX.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～1250")
                                Exit Sub
                            End If
                            If Val(Me.TxtAMIN.Text) > 75000 Or Val(Me.TxtAMIN.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～1250")
                                Exit Sub
                            End If
                        Case 9, 23, 24, 25
                            If Val(Me.TxtAMAX.Text) > 1 Or Val(Me.TxtAMAX.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～1")
                                Exit Sub
                            End If
                            If Val(Me.TxtAMIN.Text) > 1 Or Val(Me.TxtAMIN.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～1")
                                Exit Sub
                            End If
                        Case 10
                            If Val(Me.TxtAMAX.Text) > 50 Or Val(Me.TxtAMAX.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～50")
                                Exit Sub
                            End If
                            If Val(Me.TxtAMIN.Text) > 50 Or Val(Me.TxtAMIN.Text) < 0 Then
                                MessageBox.Show("输入数据范围应为0～50")
                                Exit Sub
                            End If

                    End Select
                    ' The 20 mA value must be strictly greater; equal entries such as 100 and 100
                    ' are rejected and nothing is sent.
                    If Val(Me.TxtAMAX.Text) <= Val(Me.TxtAMIN.Text) Then
                        MsgBox("20MA对应的参数值应比4MA对应的参数值大", 0, "警告")
                        Exit Sub
                    End If
                    Dim IXTETOR9033D As New IXTETOR9033D
                    Dim Value As New IXTETOR9033D.ModuleValue
                    ' AOOModeIndex gets the unshifted SelectedIndex, while the range checks above
                    ' used SelectedIndex minus one.
                    Value.AOOModeIndex = CmbAOO.SelectedIndex
                    Value.AMax = CDbl(TxtAMAX.Text.Trim)
                    Value.AMin = CDbl(TxtAMIN.Text.Trim)
                    cmd = IXTETOR9033D.SetAOOValue(Val(CmbDtAddr.Text), Value)
                Case "IXTETOR9133A"
                    Dim IXTETOR9133A As New IXTETOR9133A
                    Dim Value As New IXTETOR9133A.ModuleValue
                    Value.AMax = CDbl(TxtAMAX.Text.Trim)
                    Value.AMin = CDbl(TxtAMIN.Text.Trim)
                    cmd = IXTETOR9133A.SetAOCSV(Val(CmbDtAddr.Text), Value)
                Case "IXTETOR9133AT1"
                    Dim IXTETOR9133AT1 As New IXTETOR9133AT1
                    Dim Value As New IXTETOR9133AT1.ModuleValue
                    Value.AMax = CDbl(TxtAMAX.Text.Trim)
                    Value.AMin = CDbl(TxtAMIN.Text.Trim)
                    cmd = IXTETOR9133AT1.SetAOCSV(Val(CmbDtAddr.Text), Value)
            End Select
            ' When the module name matches no case, cmd is still Nothing here, and any exception
            ' from these send steps ends in the Catch.
            Call LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                    Me.TL2.Text = "通讯状态: 正在设置参数值..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), cmd)
                Case "TCP"
                    TCP.Send((SelectedID), cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen = True Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置参数值 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Reads back the 4 mA and 20 mA parameter values; each module name picks its own read command,
    ''' and the send and wait follow the same steps as the other reads.
    ''' </summary>
    Private Sub BtnReadMODE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadMODE.Click
        Try
            '清空输出框
            TxtAMAX.Text = ""
            TxtAMIN.Text = ""
            Dim cmd() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    Dim IXTETOR9011D As New IXTETOR9011D
                    ' The 9011D and 9033D use ReadAOOSetValue, while the two 9133A models use
                    ' ReadAOCSV.
                    cmd = IXTETOR9011D.ReadAOOSetValue(Val(CmbDtAddr.Text))
                Case "IXTETOR9033D"
                    Dim IXTETOR9033D As New IXTETOR9033D
                    cmd = IXTETOR9033D.ReadAOOSetValue(Val(CmbDtAddr.Text))
                Case "IXTETOR9133A"
                    Dim IXTETOR9133A As New IXTETOR9133A
                    cmd = IXTETOR9133A.ReadAOCSV(Val(CmbDtAddr.Text))
                Case "IXTETOR9133AT1"
                    Dim IXTETOR9133AT1 As New IXTETOR9133AT1
                    cmd = IXTETOR9133AT1.ReadAOCSV(Val(CmbDtAddr.Text))
            End Select
            Call LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                    Me.TL2.Text = "通讯状态: 正在读取参数值..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), cmd)
                Case "TCP"
                    TCP.Send((SelectedID), cmd)
            End Select
            ' The handler blocks for the pause plus 1000 ms; with UDP or TCP mWaitValue is not
            ' updated in this method, so an earlier value applies.
            LocalData.Delay(mWaitValue + 1000)

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen = True Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取遥调初始值 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Common send path. It sets the wait from the pause box on every transport. On serial it also
    ''' records the length, clears the buffers and shows StateStr in the status bar. On UDP and TCP
    ''' it only sends.
    ''' </summary>
    Private Sub SendCmd(ByVal cmd() As Byte, ByVal StateStr As String)
        ' The command is recorded before the transport is chosen, so it is recorded on every
        ' transport, even one matching no case.
        LocalData.AddArr(cmd, True)
        ' Setting mWaitValue before the switch lets callers' Delay calls follow the pause box
        ' whatever the transport.
        mWaitValue = Val(TxtPause.Text.Trim) * 1000
        Select Case CmbCommModel.Text
            Case "串口"
                If LocalData.IsHongWai Then
                    mSendLength = UBound(cmd) + 1
                End If
                ' Only the serial branch sets mSendLength; UDP and TCP sends leave it as it was.
                mSendLength = UBound(cmd) + 1
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                ' StateStr gets a prefix and a trailing "...", so "正在读取报警上下限值" shows as that text
                ' followed by "...".
                Me.TL2.Text = "通讯状态：" & StateStr & "..."
            Case "UDP"
                UDP.Send(Val(SelectedID), cmd)
            Case "TCP"
                TCP.Send((SelectedID), cmd)
        End Select
    End Sub
    ''' <summary>
    ''' Reads the alarm upper and lower limits. The command is always built with IXTETOR9033D, whatever
    ''' module name is selected.
    ''' </summary>
    Private Sub BtnReadSX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadSX1.Click
        Try
            Dim IXTETOR9033D As New IXTETOR9033D
            Dim cmd As Byte()
            ' Only the station address from CmbDtAddr changes the command; the selected module
            ' name is not read before sending.
            cmd = IXTETOR9033D.ReadSwitchLimit(Val(CmbDtAddr.Text))
            SendCmd(cmd, "正在读取报警上下限值")
            ' The wait uses mWaitValue as just set by SendCmd.
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            ' A closed serial port gets only a prompt; other exceptions are logged with the
            ' selected module name, even though the command always came from IXTETOR9033D.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen = True Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取报警上下限 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
End Class
