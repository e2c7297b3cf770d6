' Builds EDAZL4B module commands and sends them over the serial port, UDP or TCP, chosen by the
' text of CmbCommModel. Each button handler builds the frame with EDAZL4BDriver and passes it to
' LocalData.AddArr before sending. In serial mode it also stores the frame length, its last two
' bytes and a wait time in form fields before writing. Failures are logged through
' LocalData.RecordError, except in serial mode with the port closed, which only shows a prompt.
Partial Public Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    '发送给串口的内容的长度

#Region "通讯"
    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Int64, ByVal ReceBytes As Byte())
    Private Delegate Sub MsgInf(ByVal Str As String)  '声明一个委托  
#End Region

#Region "网络管理服务器"
    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Int64, ByVal data() As Byte)
    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))      '声明一个委托
#End Region

    Private Sub BtnSetMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetMC.Click
        Try
            Dim CMDBytes() As Byte = Nothing
            ' Only the "EDAZL4B" module name builds a frame, and any other name leaves CMDBytes as
            ' Nothing.
            Select Case LocalData.EquipData.ModName.Trim
                Case "EDAZL4B"
                    Dim m As New EDAZL4BDriver
                    '设置脉冲读取的模式
                    Dim mv As New EDAZL4BDriver.ModuleValue With {.MCData = CStr(CmbMCData.SelectedIndex)}
                    ' Val reads the leading number of the address text, so "12abc" gives 12 and
                    ' empty text gives 0.
                    CMDBytes = m.SetMC(CInt(Val(CmbDtAddr.Text)), mv)
            End Select
            LocalData.AddArr(CMDBytes, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(CMDBytes) + 1
                    ' The last two bytes are treated as the CRC, so an 8-byte frame stores bytes 6
                    ' and 7.
                    m114crc1 = CMDBytes(UBound(CMDBytes) - 1)
                    m114crc2 = CMDBytes(UBound(CMDBytes))
                    ' The pause is entered in seconds and kept in milliseconds, so "1.5" gives
                    ' 1500.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    ' Clearing both buffers first keeps bytes left from an earlier exchange out of
                    ' this reply.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CMDBytes, 0, CMDBytes.Length)
                    '设置文字
                    TL2.Text = "通讯状态: 正在读取脉冲输出..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), CMDBytes)
                Case "TCP"
                    ' Unlike Val in the UDP branch, CLng throws on non-numeric IDs, which the
                    ' handler then logs.
                    TCP.Send(CLng(SelectedID), CMDBytes)
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, only the prompt is shown and nothing is logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取脉冲输出 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' The check trims and upper-cases the text, so case does not matter, and any other text
        ' disables the panel again.
        If UCase(TextBox5.Text.Trim) = "PELBEVAN9033" Then
            Panel5.Enabled = True
        Else
            Panel5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same send path as BtnSetMC_Click, but the read-energy frame needs only the address.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            Dim CMDBytes() As Byte = Nothing
            Select Case LocalData.EquipData.ModName.Trim
                Case "EDAZL4B"
                    Dim m As New EDAZL4BDriver
                    CMDBytes = m.ReadElec(CInt(Val(CmbDtAddr.Text)))
            End Select
            LocalData.AddArr(CMDBytes, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(CMDBytes) + 1
                    m114crc1 = CMDBytes(UBound(CMDBytes) - 1)
                    m114crc2 = CMDBytes(UBound(CMDBytes))
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CMDBytes, 0, CMDBytes.Length)
                    '设置文字
                    TL2.Text = "通讯状态: 正在读取电能..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), CMDBytes)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), CMDBytes)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub LClearElec10_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LClearElec10.LinkClicked
        ' Hands the click to SetDN with the original sender and arguments.
        SetDN(sender, e)
    End Sub
End Class
