' Manual reading builds a request frame for the selected module model and protocol, sends it over
' the serial port, UDP or TCP link chosen in CmbCommModel, and then waits for the pause time plus
' one second. The model branches mostly only build frames; for protocol 0 on 9015 and 9017 they
' also send a first frame. The shared block after the Select sends the final frame, as a string
' for protocol 0 and as a byte array otherwise. The handler shares mWaitValue, mSendLength, TL2
' and the LocalData port and error log with the rest of the form. Any exception ends in the Catch,
' which either prompts to open the serial port or records the error.
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

#Region "定义变量"

    '定义一个变量，记录是UDP还是TCP

#End Region
#Region "手动读取参数"
    ''' <summary>
    ''' The address comes from CmbDtAddr through Val, so a blank or non-numeric entry becomes
    ''' address 0 and the label then shows "0号地址".
    ''' </summary>
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Dim buf() As Byte
        Dim StrRecData As String
        Try
            LocalData.CommandName = "读取数据"
            StrRecData = ""
            ' Val turns the pause text into seconds, so "2" gives 2000 ms and each later Delay
            ' call gets 3000; blank text gives 0, so the Delay calls get 1000.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000

            LblDCS.Text = "参数信息：" + CStr(Val(CmbDtAddr.Text)).Trim + "号地址"

            ' A model matching no case leaves StrRecData empty and buf Nothing, and the shared
            ' block below still tries to send one of them.
            Select Case LocalData.EquipData.ModName.Trim '模块型号
                Case "IXTETOR9015" '9015模块
                    Dim casemodel9015 As New IXTETOR9015
                    ' For protocol 0, 9015 and 9017 exchange two frames: the ReadDataAsc1 frame is
                    ' logged and sent here, and after the wait the ReadDataAsc2 frame is left in
                    ' StrRecData for the shared block to log and send.
                    If LocalData.EquipData.ProtocolType = 0 Then  '协议格式为ASC码
                        StrRecData = casemodel9015.ReadDataAsc1(Val(CmbDtAddr.Text))
                        LocalData.AddArr(StrRecData, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' mSendLength is set only on the serial path, and holds the length
                                ' of the frame just written.
                                mSendLength = StrRecData.Length
                                ' mWaitValue is also set at the start of each read, so UDP and
                                ' TCP follow the same pause setting.
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write((StrRecData), 0, StrRecData.Length) '写入数据
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP" '在使用UDP通讯时必须得选择一个ID
                                ' UDP parses SelectedID through Val, so a non-numeric ID becomes
                                ' 0, while TCP applies CLng directly, so a non-numeric ID throws
                                ' into the Catch.
                                UDP.Send(CLng(Val(SelectedID)), StrRecData)
                            Case "TCP"
                                TCP.Send(CLng(SelectedID), StrRecData)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                        StrRecData = casemodel9015.ReadDataAsc2(Val(CmbDtAddr.Text)) '在这里已经获取到表格中的数据
                    ElseIf LocalData.EquipData.ProtocolType = 1 Then '协议格式为Hex码
                        buf = casemodel9015.ReadDataHex(Val(CmbDtAddr.Text))
                    Else   '这种协议出现于9015的485模式、232得模式和422模式
                        buf = casemodel9015.ReadData(Val(CmbDtAddr.Text))
                    End If
                Case "IXTETOR9017" '9017模块
                    Dim casemodel9017 As New IXTETOR9017
                    If LocalData.EquipData.ProtocolType = 0 Then  '协议格式为ASC码
                        StrRecData = casemodel9017.ReadDataAsc1(Val(CmbDtAddr.Text))
                        LocalData.AddArr(StrRecData, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = StrRecData.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write((StrRecData), 0, StrRecData.Length) '写入数据
                                TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP" '在使用UDP通讯时必须得选择一个ID
                                UDP.Send(CLng(Val(SelectedID)), StrRecData)
                            Case "TCP"
                                TCP.Send(CLng(SelectedID), StrRecData)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                        StrRecData = casemodel9017.ReadDataAsc2(Val(CmbDtAddr.Text)) '在这里已经获取到表格中的数据
                    ElseIf LocalData.EquipData.ProtocolType = 1 Then '协议格式为Hex码
                        buf = casemodel9017.ReadDataHex(Val(CmbDtAddr.Text))
                    Else
                        buf = casemodel9017.ReadData(Val(CmbDtAddr.Text))
                    End If
                Case "IXTETOR9018" '9018模块
                    Dim casemodel9018 As New IXTETOR9018
                    ' 9018 builds a single ASCII frame, so on protocol 0 it is sent once, by the
                    ' shared block.
                    If LocalData.EquipData.ProtocolType = 0 Then  '协议格式为ASC码
                        StrRecData = casemodel9018.ReadDataAsc(Val(CmbDtAddr.Text))
                    ElseIf LocalData.EquipData.ProtocolType = 1 Then '协议格式为Hex码
                        buf = casemodel9018.ReadDataHex(Val(CmbDtAddr.Text))
                    Else
                        buf = casemodel9018.ReadData(Val(CmbDtAddr.Text))
                    End If
            End Select

            ' Protocol 0 sends the string frame and every other protocol sends buf, so each
            ' ProtocolType branch above must fill the matching variable.
            If LocalData.EquipData.ProtocolType = 0 Then
                LocalData.AddArr(StrRecData, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = StrRecData.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write((StrRecData), 0, StrRecData.Length) '写入数据
                        TL2.Text = "通讯状态: 正在采集电参数..."
                    Case "UDP" '在使用UDP通讯时必须得选择一个ID
                        UDP.Send(CLng(Val(SelectedID)), StrRecData)
                    Case "TCP"
                        TCP.Send(CLng(SelectedID), StrRecData)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            Else
                LocalData.AddArr(buf, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        ' UBound plus one equals buf.Length; if buf is Nothing, UBound throws and
                        ' the Catch handles it.
                        mSendLength = UBound(buf) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(buf, 0, buf.Length) '写入数据
                        TL2.Text = "通讯状态: 正在采集电参数..."

                    Case "UDP" '在使用UDP通讯时必须得选择一个ID
                        UDP.Send(CLng(Val(SelectedID)), buf)
                    Case "TCP"
                        TCP.Send(CLng(SelectedID), buf)
                End Select
                LocalData.Delay(mWaitValue + 1000)

            End If
        Catch ex As Exception
            ' On the serial path, any exception raised while the serial port is closed only shows
            ' this prompt and is not recorded.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Return
            End If
            ' Every other failure, including serial errors while the port is open, is recorded
            ' with the model name, the exception message and the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

End Class
