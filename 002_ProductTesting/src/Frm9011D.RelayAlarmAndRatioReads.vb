' Form code that builds read commands for the device model in LocalData.EquipData, sends them over
' the chosen link and waits for replies. Button4 reads relay state for the address in CmbDtAddr
' through SendCmd. Button5 stops any address search, then sends a ratio read to each address
' listed in LVAddr in turn. Both handlers share mWaitValue (milliseconds), LocalData and the
' CmbCommModel link choice.
Imports System.IO.Ports
Imports System.Collections.Generic
Imports System.Windows.Forms
Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each pair of delegates has one signature per module value type, IXTETOR9133AT1 and
    ''' IXTETOR9133A.
    ''' </summary>
    Delegate Sub AddWarnYX(ByVal mv As IXTETOR9133AT1.ModuleValue)
    Delegate Sub AddWarnYX3(ByVal mv As IXTETOR9133A.ModuleValue)

    Delegate Sub AddWarnJDQ(ByVal MV As IXTETOR9133AT1.ModuleValue)
    Delegate Sub AddWarnJDQ3(ByVal MV As IXTETOR9133A.ModuleValue)

    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))

    ''' <summary>
    ''' Only IXTETOR9133A and IXTETOR9133AT1 are handled here; any other model sends nothing. Val returns 0
    ''' for non-numeric address text.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Dim ModName As String = LocalData.EquipData.ModName.Trim
            Dim CMD() As Byte
            Select Case ModName
                Case "IXTETOR9133A"
                    Dim mIxtetor = New IXTETOR9133A
                    LocalData.CommandName = "读取继电器状态"
                    CMD = mIxtetor.ReadJdqZt(Val(CmbDtAddr.Text))
                    SendCmd(CMD, "正在读取越限报警")
                    ' mWaitValue is in milliseconds and is set by the serial branch of Button5 as
                    ' TxtPause times 1000, so a pause of 2 makes this wait 3000 ms.
                    LocalData.Delay(mWaitValue + 1000)
                Case "IXTETOR9133AT1"
                    Dim mIxtetor = New IXTETOR9133AT1
                    LocalData.CommandName = "读取继电器状态"
                    CMD = mIxtetor.ReadJdqZt(Val(CmbDtAddr.Text))
                    SendCmd(CMD, "正在读取越限报警")
                    LocalData.Delay(mWaitValue + 1000)
            End Select

        Catch ex As Exception
            ' In serial mode, an exception with a closed port is reported to the user instead of
            ' being logged; otherwise the error is logged with the current time.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取越限报警" & " 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Any running address search is stopped before the per-address sends begin.
        BtnStopSearch_Click(sender, e)
        For i = 0 To LVAddr.Items.Count - 1
            ' SelLItem is a form field, so after the loop it still holds the last listed item;
            ' SubItems(1) supplies the device address.
            SelLItem = LVAddr.Items(i)
            Try
                Dim ModName As String = LocalData.EquipData.ModName.Trim
                Dim CMD() As Byte
                Select Case ModName
                    ' Only this model name sends anything; for other models the loop runs without
                    ' sending.
                    Case "IXTETOR9133DP"
                        Dim mIxtetor = New IXTETOR9133ADP
                        CMD = mIxtetor.ReadBB(Val(SelLItem.SubItems(1).Text))
                        LocalData.AddArr(CMD, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' mWaitValue is recomputed only for serial, so UDP and TCP reuse
                                ' the last value; a pause of "1.5" gives 1500.
                                mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                                ' Both serial buffers are cleared so bytes left from the previous
                                ' address are dropped before the new command goes out.
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(CMD, 0, CMD.Length)
                                TL2.Text = "通讯状态: 正在读取设备变比..."
                            Case "UDP"
                                ' UDP takes the numeric value of SelectedID, while TCP receives
                                ' SelectedID unchanged.
                                UDP.Send(Val(SelectedID), CMD)
                            Case "TCP"
                                TCP.Send(SelectedID, CMD)
                        End Select
                        ' The wait per address is mWaitValue plus 200, so 1500 gives 1700 ms
                        ' before the next item.
                        LocalData.Delay(mWaitValue + 200)
                End Select
            Catch ex As Exception
                ' A closed serial port ends the whole loop; any other error is logged and the loop
                ' goes on to the next address.
                If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                    MessageBox.Show("请先打开串口")
                    Exit Sub
                Else
                    LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备变比" & " 报错:" & ex.Message & "时间:" & Now.ToString)
                End If
            End Try
        Next
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ReadBB()
    End Sub
    ''' <summary>
    ''' Checking sets TxtFWYS to "0" and locks it; unchecking only unlocks it and keeps the "0".
    ''' </summary>
    Private Sub ChkFW_CheckedChanged(sender As Object, e As EventArgs)
        If Me.ChkFW.Checked Then
            Me.TxtFWYS.Text = 0
            Me.TxtFWYS.Enabled = False
        Else
            Me.TxtFWYS.Enabled = True
        End If
    End Sub

    Private Sub CmbJDQ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbJDQ.SelectedIndexChanged
    End Sub
    Private Sub CmbAOO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAOO.SelectedIndexChanged
        Dim ModName As String = LocalData.EquipData.ModName.Trim
        Select Case ModName
            ' Models other than IXTETOR9033D leave TxtYTOutInit in its current state.
            Case "IXTETOR9011D"
            Case "IXTETOR9033D"
                ' Only IXTETOR9033D reacts; TxtYTOutInit is editable only for the "遥调输出" mode.
                Select Case CmbAOO.Text.Trim
                    Case "遥调输出"
                        TxtYTOutInit.Enabled = True
                    Case Else
                        TxtYTOutInit.Enabled = False
                End Select
            Case "IXTETOR9133A"
            Case "IXTETOR9133AT1"
        End Select
    End Sub

    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte)
    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes() As Byte)

End Class
