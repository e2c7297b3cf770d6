' Builds IXTETOR9033A command frames for setting the baud rate and for a read request, logs each
' one through AddArr, and sends it over the serial port, UDP or TCP, depending on CmbCommModel.
' The serial path clears both port buffers and writes the frame. It also sets the form-level
' mSendLength and mWaitValue fields, which other code can use while waiting for the reply. Each
' button handler then blocks in Delay for mWaitValue plus one second.
Imports System.IO.Ports
Partial Public Class Frm9033
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
    ''' <summary>
    ''' Both receive signatures carry a link ID with either a string or raw bytes, matching the
    ''' ASCII and byte send paths below.
    ''' </summary>
    Public Delegate Sub ReceiveStrEventHandler(ByVal ID As Long, ByVal Str As String)
    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte)
    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes As Byte())
    Private Delegate Sub ShowMsgStrASC(ByVal GPRSID As Long, ByVal ReceBytes As String)


    ''' <summary>
    ''' A frame is sent only when the model is IXTETOR9033A with ProtocolType 1. Any other
    ''' combination sends nothing and skips the delay.
    ''' </summary>
    Private Sub BtnSetBTL_Click_1(sender As Object, e As EventArgs) Handles BtnSetBTL.Click
        Try

            Dim EDAstr As String = ""

            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033A"
                    Dim IXTETORDeviceModel As New IXTETOR9033A
                    Dim EDAMV As New IXTETOR9033A.ModuleValue
                    ' The combo box position is passed unchanged as the baud-rate index, so the
                    ' list order must match the index that SetBtlHex expects.
                    EDAMV.Btlindex = Me.CmbSetBTL.SelectedIndex

                    If LocalData.EquipData.ProtocolType = 1 Then
                        Dim arr() As Byte = IXTETORDeviceModel.SetBtlHex(Val(CmbDtAddr.Text), EDAMV)
                        AddArr(arr, True)


                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' UBound plus one equals the frame length, so a 0-to-7 byte array
                                ' gives 8.
                                mSendLength = UBound(arr) + 1
                                ' TxtPause holds seconds and is scaled to milliseconds, so "1.5"
                                ' gives 1500. Non-numeric text gives 0 through Val.
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                ' Stale bytes are dropped before writing, so leftovers from an
                                ' earlier exchange are not mixed with this reply.
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(arr, 0, arr.Length)
                                TL2.Text = "通讯状态: 正在设置设备波特率..."
                            Case "UDP"
                                ' UDP takes the ID converted with Val, while TCP gets SelectedID
                                ' as it is.
                                UDP.Send(Val(SelectedID), arr)
                            Case "TCP"
                                TCP.Send(SelectedID, arr)
                        End Select
                        ' mWaitValue is only refreshed on the serial path, so UDP and TCP wait on
                        ' whatever value was last stored. With a pause of 2, the wait is 3000 ms.
                        Delay(mWaitValue + 1000)
                    End If

            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, any exception shows the open-port prompt.
            ' Otherwise it is logged with the model name.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(LocalData.EquipData.ModName.Trim & "设置设备波特率 报错:" & ex.Message & "时间:" & Now.ToString())
            End If
        End Try
    End Sub


    Private Sub BtnReadDN_Click_1(sender As Object, e As EventArgs) Handles BtnReadDN.Click
        Try
            ' The three result boxes are cleared first, so earlier values do not stay visible
            ' while the new reply is awaited.
            TxtDN0.Text = ""
            TxtDN1.Text = ""
            TxtDN2.Text = ""
            Dim EDAstr As String = ""
            Dim arr() As Byte = Nothing
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033A"
                    Dim IXTETORDeviceModel As New IXTETOR9033A
                    If LocalData.EquipData.ProtocolType = 0 Then
                        EDAstr = IXTETORDeviceModel.ReadZFElecAsc(Val(CmbDtAddr.Text))
                    ElseIf LocalData.EquipData.ProtocolType = 1 Then
                        arr = IXTETORDeviceModel.ReadDataHex(Val(CmbDtAddr.Text))
                    ElseIf LocalData.EquipData.ProtocolType = 2 Then
                        arr = IXTETORDeviceModel.ReadElec(Val(CmbDtAddr.Text))
                    End If
            End Select

            ' Protocol 0 sends an ASCII string, and protocols 1 and 2 send bytes. arr stays
            ' Nothing unless the model is IXTETOR9033A with ProtocolType 1 or 2.
            If LocalData.EquipData.ProtocolType = 0 Then
                AddArr(EDAstr, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        ' For the ASCII frame, the send length is the character count of the
                        ' command string.
                        mSendLength = EDAstr.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(EDAstr, 0, EDAstr.Length)
                        Lblinf.Text = "通讯状态: 正在读取设备电量..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), EDAstr)
                    Case "TCP"
                        TCP.Send(SelectedID, EDAstr)
                End Select
            Else
                AddArr(arr, True)


                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(arr) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(arr, 0, arr.Length)
                        Lblinf.Text = "通讯状态: 正在读取设备电量..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), arr)
                    Case "TCP"
                        TCP.Send(SelectedID, arr)
                End Select
            End If

            ' The wait runs after both the string and byte paths, using the current mWaitValue.
            Delay(mWaitValue + 1000)
        Catch ex As Exception
            ' Errors are handled the same way as in the baud-rate handler.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(LocalData.EquipData.ModName.Trim & "读取设备电量 报错:" & ex.Message & "时间:" & Now.ToString())
            End If
        End Try
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' TopMost is set before Show, so the message form appears above this window.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

End Class
