' Five button handlers each build one command frame through a new EX25463 object, pass it to
' LocalData.AddArr with True, and send it over the transport named in CmbCommModel: serial port,
' UDP or TCP. A handler does nothing unless the trimmed model name in LocalData.EquipData is
' exactly "EX25463". Serial sends clear both port buffers first and refresh the form fields
' mSendLength and mWaitValue. UDP and TCP sends leave those fields alone, so the closing wait
' reuses whatever mWaitValue an earlier serial send stored. Every handler blocks in
' LocalData.Delay after sending, and any exception becomes either an open-the-port prompt or a
' LocalData.RecordError entry.
Partial Public Class FrmEX2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sends the address typed in Txt645Addr to the device whose address is in CmbDtAddr; Val turns
    ''' a blank or non-numeric device address into 0.
    ''' </summary>
    Private Sub BtnSet645Addr115_Click(sender As Object, e As EventArgs) Handles BtnSet645Addr115.Click
        '设置115设备的645地址
        Dim Data() As Byte
        Try
            If LocalData.EquipData.ModName.Trim = "EX25463" Then
                Dim Exx As New EX25463
                Dim JDQ As New EX25463.ModuleValue
                ' Only Addr645 is filled on the new ModuleValue, and the other members keep their
                ' defaults when it goes to Set645Addr.
                JDQ.Addr645 = Txt645Addr.Text.Trim
                Data = Exx.Set645Addr(Val(CmbDtAddr.Text), JDQ)
                LocalData.AddArr(Data, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        ' UBound plus one equals Data.Length, kept in a form-level field shared
                        ' with the rest of the form.
                        mSendLength = UBound(Data) + 1
                        ' TxtPause is read as seconds: "2" gives 2000, and the Delay call below
                        ' then receives 3000. Blank or non-numeric text gives 0, so the wait is
                        ' 1000.
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        ' Drops bytes left over from earlier exchanges before the new frame goes
                        ' out. On a closed port this call throws, and the catch turns that into
                        ' the prompt to open the port.
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Data, 0, Data.Length)
                        TL2.Text = "通讯状态: 正在设置设备的645地址..."
                    Case "UDP"
                        ' UDP gets the numeric value of SelectedID, while TCP gets SelectedID
                        ' unconverted.
                        UDP.Send(Val(SelectedID), Data)
                    Case "TCP"
                        TCP.Send(SelectedID, Data)
                End Select
                ' Runs for all three transports. After a UDP or TCP send, mWaitValue still holds
                ' the value from the last serial send.
                LocalData.Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            ' In serial mode, any exception while the serial port is closed only prompts the user and
            ' is not recorded. Otherwise the error is logged with the model name and the time.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置设备的645地址 报错:" & ex.Message & "时间:" & Now.ToString)

            Exit Sub
        End Try
    End Sub

    Private Sub BtnReadDND_Click(sender As Object, e As EventArgs) Handles BtnReadDND.Click
        '读取电能
        Dim Data() As Byte
        Try
            If LocalData.EquipData.ModName.Trim = "EX25463" Then
                Dim Exx As New EX25463
                ' The energy read needs only the device address, with no other input from the
                ' form.
                Data = Exx.ReadElec(Val(CmbDtAddr.Text))
                LocalData.AddArr(Data, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(Data) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Data, 0, Data.Length)
                        TL2.Text = "通讯状态: 正在读取设备电能..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), Data)
                    Case "TCP"
                        TCP.Send(SelectedID, Data)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备电能 报错:" & ex.Message & "时间:" & Now.ToString)

            Exit Sub
        End Try
    End Sub

    Private Sub BtnReadJDQ_Click(sender As Object, e As EventArgs) Handles BtnReadJDQ.Click
        '读取继电器状态
        Dim Data() As Byte
        Try
            If LocalData.EquipData.ModName.Trim = "EX25463" Then
                Dim Exx As New EX25463
                ' Of the five handlers, only this one sets CommandName. It is set before the frame
                ' is built and stays set after the handler returns.
                LocalData.CommandName = "读开关量"
                ' The relay is chosen by list position. With nothing selected in CmbJDQ,
                ' SelectedIndex is -1 and is passed unchanged.
                Data = Exx.ReadJDQState(Val(CmbDtAddr.Text), CmbJDQ.SelectedIndex)
                LocalData.AddArr(Data, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(Data) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Data, 0, Data.Length)
                        TL2.Text = "通讯状态: 正在读取开关量..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), Data)
                    Case "TCP"
                        TCP.Send(SelectedID, Data)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取开关量 报错:" & ex.Message & "时间:" & Now.ToString)

            Exit Sub
        End Try
    End Sub

    Private Sub BtnSetJDQ_Click(sender As Object, e As EventArgs) Handles BtnSetJDQ.Click
        '设置继电器状态
        Dim Data() As Byte
        Try
            ' Every check runs before anything is built, so one bad value stops the handler with a
            ' message and nothing is sent. Val gives 0 for blank text, so an empty trigger delay
            ' passes as 0.
            If Val(TxtCFYS.Text.Trim) < 0 Or Val(TxtCFYS.Text.Trim) > 255 Then
                MsgBox("触发延时设定值超出0～255范围", vbInformation, "系统提示")
                Exit Sub
            End If
            If ChkFW.Checked = True Then
                ' The reset delay is range-checked only when reset is enabled. Otherwise the driver
                ' sends 0 in its place.
                If Val(TxtFWYS.Text.Trim) < 1 Or Val(TxtFWYS.Text.Trim) > 255 Then
                    MsgBox("复位延时设定值超出1～255范围", vbInformation, "系统提示")
                    Exit Sub
                End If
            End If
            ' Worked values: "50" and "25501" are rejected, while "100" and "25500" pass. A blank
            ' field gives 0 and fails the lower bound.
            If Val(TxtMC.Text.Trim) < 100 Or Val(TxtMC.Text) > 25500 Then
                MsgBox("脉冲宽度设定值超出100～25500范围", vbInformation, "系统提示")
                Exit Sub
            End If

            If LocalData.EquipData.ModName.Trim = "EX25463" Then
                Dim Exx As New EX25463
                Dim JDQ As New EX25463.ModuleValue
                JDQ.MCType = ChkDP.Checked
                JDQ.YXEnabled = ChkYX.Checked
                JDQ.FWEnabled = ChkFW.Checked
                ' The ModuleValue receives the trimmed text, not the Val result checked above. For
                ' example, "12.5" passes the range check and is assigned as that text.
                JDQ.FWTime = TxtFWYS.Text.Trim
                JDQ.CFTime = TxtCFYS.Text.Trim
                JDQ.MCTime = TxtMC.Text.Trim
                ' Copies exactly seven checked states from CBWarn by index. If the list has fewer
                ' than seven items, GetItemChecked throws ArgumentOutOfRangeException, the catch
                ' logs it, and nothing is sent.
                For intI As Integer = 0 To 6
                    JDQ.ChkPara(intI) = CBWarn.GetItemChecked(intI)
                Next

                ' The relay index from CmbJDQ goes in alongside the filled ModuleValue, so one
                ' call builds the frame for that single relay.
                Data = Exx.SetJDQState(Val(CmbDtAddr.Text), JDQ, CmbJDQ.SelectedIndex)
                LocalData.AddArr(Data, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(Data) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Data, 0, Data.Length)
                        TL2.Text = "通讯状态: 正在设置继电器状态..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), Data)
                    Case "TCP"
                        TCP.Send(SelectedID, Data)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            ' The log line joins the model name, the action text, the exception message and the
            ' current time. With the port open or another transport chosen, nothing is shown to
            ' the user.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置继电器状态 报错:" & ex.Message & "时间:" & Now.ToString)

            Exit Sub
        End Try
    End Sub

    Private Sub BtnReadSX_Click(sender As Object, e As EventArgs) Handles BtnReadSX.Click
        '读取报警参数上下限
        Dim Data() As Byte
        Try
            If LocalData.EquipData.ModName.Trim = "EX25463" Then
                Dim Exx As New EX25463
                ' Like the energy read, this frame needs only the device address. The handler
                ' itself does nothing with a reply beyond waiting.
                Data = Exx.ReadWarnData(Val(CmbDtAddr.Text))
                LocalData.AddArr(Data, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(Data) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(Data, 0, Data.Length)
                        TL2.Text = "通讯状态: 正在读取报警上下限..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), Data)
                    Case "TCP"
                        TCP.Send(SelectedID, Data)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取报警上下限 报错:" & ex.Message & "时间:" & Now.ToString)

            Exit Sub
        End Try
    End Sub

End Class
