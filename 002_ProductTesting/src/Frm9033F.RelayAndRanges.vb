' Sends relay and range commands to an IXTETOR9033F module from the test form. Each handler builds
' a frame in the encoding set by LocalData.EquipData.ProtocolType and records it with
' LocalData.AddArr. It then sends the frame over serial, UDP or TCP, as CmbCommModel.Text selects,
' and blocks in LocalData.Delay for a wait derived from the pause box. mSendLength, mWaitValue and
' LocalData.CommandName are shared fields that each send rewrites. Setting the relay chains into
' the relay read handler, and the batch range read polls every address-list row in turn.
Imports System.IO.Ports
Imports System.Text
Imports System.Math
Imports Aspose.Cells
Partial Public Class Frm9033F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ChangeText pairs a ListView with a string-to-string dictionary, and the two Show delegates
    ''' take a connection ID with either received bytes or received text.
    ''' </summary>
    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))

    ''' <summary>
    ''' Public handler shapes carry a Long connection ID with either a byte array or a string, the
    ''' same two frame forms the handlers below send.
    ''' </summary>
    Public Delegate Sub ReceiveDEventHandler(ID As Long, data As Byte())
    Public Delegate Sub ReceiveStrEventHandler(ID As Long, Str As String)
    Private Delegate Sub ShowMsgStr(GPRSID As Long, ReceBytes As Byte())
    Private Delegate Sub ShowMsgStrASC(GPRSID As Long, ReceBytes As String)

''' <summary>
''' 控制分
''' </summary>
''' <param name="sender"></param>
''' <param name="e"></param>
''' <remarks></remarks>
    Private Sub POutOff0_Click(sender As Object, e As EventArgs) Handles POutOff0.Click
        ' Holds the MsgBox result as an Object, so the comparison with MsgBoxResult.Yes below is
        ' resolved at run time.
        Dim bFlag As Object
        Dim buf As String, bufHex As Byte()
        Try
            ' Set before the frame is built, so LocalData.CommandName names this request while the
            ' send and wait below run.
            LocalData.CommandName = "设置开关"
            ' Only a Yes answer sends anything; No returns without touching the port or the
            ' network.
            bFlag = MsgBox("当前状态为'分'闸，选择 '是'控制为'合'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If bFlag = MsgBoxResult.Yes Then
                buf = ""
                ' Only "IXTETOR9033F" is handled; for any other module name nothing is sent and no
                ' read-back follows.
                Select Case LocalData.EquipData.ModName.Trim
                    ' The module name is trimmed first, so padding in the stored name still
                    ' matches this case.
                    Case "IXTETOR9033F"
                        Dim cls As IXTETOR9033F = New IXTETOR9033F
                        Dim cla As IXTETOR9033F.ModuleValue = New IXTETOR9033F.ModuleValue
                        ' The channel is the CmbTD selection index, and KGOut is fixed at 1, the
                        ' closing request the prompt offers.
                        cla.TDindex = CmbTD.SelectedIndex
                        cla.KGOut = 1
                        ' ASCII and Modbus ASCII build a string frame, while Hex and every other
                        ' protocol build a byte array; that choice decides which send branch runs
                        ' below.
                        If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                            ' Val reads the leading number of the address box, so "5" gives 5 and
                            ' an empty box gives 0.
                            buf = cls.SetKGasc(Val(CmbDtAddr.Text), cla)
                        ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                            bufHex = cls.SetKGHex(Val(CmbDtAddr.Text), cla)
                        ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                            buf = cls.SetKGModAsc(Val(CmbDtAddr.Text), cla)
                        Else
                            ' Any protocol not matched above falls through to SetKG.
                            bufHex = cls.SetKG(Val(CmbDtAddr.Text), cla)
                        End If
                        If LocalData.EquipData.ProtocolType = Protocol.ASCII Or LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                            LocalData.AddArr(buf, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' mSendLength holds the frame length in characters here and in
                                    ' bytes in the byte branch.
                                    mSendLength = buf.Length
                                    ' The pause box is in seconds: "0.5" gives 500 ms, and the
                                    ' Delay below then waits 1500 ms; a blank box gives 0 and a
                                    ' 1000 ms wait.
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    ' Clearing both buffers drops bytes left from an earlier
                                    ' exchange, so data arriving after this write belongs to this
                                    ' request.
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(buf, 0, buf.Length)
                                    ' The status text is set only on the serial path; UDP and TCP
                                    ' sends leave it as it was.
                                    TL2.Text = "通讯状态: 正在设置开关为合闸..."
                                Case "UDP"
                                    ' UDP takes the selected ID through Val, while TCP gets
                                    ' SelectedID as it stands.
                                    UDP.Send(Val(SelectedID), buf)
                                Case "TCP"
                                    TCP.Send(SelectedID, buf)
                            End Select
                            ' Blocks for the pause plus one second on every channel; on UDP and
                            ' TCP mWaitValue is not recomputed, so the wait uses the value it last
                            ' held.
                            LocalData.Delay(mWaitValue + 1000)
                        Else
                            LocalData.AddArr(bufHex, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' UBound is the last index, so an 8-byte frame gives 7 + 1 =
                                    ' 8.
                                    mSendLength = UBound(bufHex) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(bufHex, 0, bufHex.Length)
                                    TL2.Text = "通讯状态: 正在设置开关为合闸..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), bufHex)
                                Case "TCP"
                                    TCP.Send(SelectedID, bufHex)
                            End Select
                            LocalData.Delay(mWaitValue + 1000)
                        End If
                        ' Runs only after the wait has passed, then sends a relay read so the new
                        ' state can be read back; it reuses the same sender and event arguments.
                        Button7_Click(sender, e)
                End Select
            End If
        Catch ex As Exception
            ' A closed port in serial mode shows a prompt and is not logged. Every other failure,
            ' including UDP or TCP errors, is written to the error log.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置开关为合闸 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' 超链接查看功能码
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' TopMost is set before Show, so the message form opens above other windows; Show does not
        ' block, so this form stays usable.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub
    ''' <summary>
    ''' 读量程和变比
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim Cls As IXTETOR9033F, buf As String, bufHex As Byte()
        Try
            LocalData.CommandName = "读量程"
            ' The four range and ratio boxes are blanked first, so earlier readings are not left
            ' on screen while this request is pending.
            TxtU0.Text = ""
            TxtI0.Text = ""
            TxtUbb.Text = ""
            TxtIbb.Text = ""
            buf = ""
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033F"
                    Cls = New IXTETOR9033F
                    If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                        ' This handler takes its station address from TxtAddr, whereas the relay
                        ' handlers use CmbDtAddr.
                        buf = Cls.ReadUIasc(Val(TxtAddr.Text))
                    ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                        bufHex = Cls.ReadUIHex(Val(TxtAddr.Text))
                    ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                        buf = Cls.ReadUIModAsc(Val(TxtAddr.Text))
                    Else
                        ' For any remaining protocol the frame comes from SearchCmdModBus.
                        bufHex = Cls.SearchCmdModBus(Val(TxtAddr.Text))
                    End If
            End Select
            ' The send sits after the module check, outside its Select block, so the branch taken
            ' depends only on the protocol type.
            If LocalData.EquipData.ProtocolType = Protocol.ASCII Or LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                LocalData.AddArr(buf, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = buf.Length
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(buf, 0, buf.Length)
                        TL2.Text = "通讯状态: 正在采集电参数..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), buf)
                    Case "TCP"
                        TCP.Send(SelectedID, buf)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            Else
                LocalData.AddArr(bufHex, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mSendLength = UBound(bufHex) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(bufHex, 0, bufHex.Length)
                        TL2.Text = "通讯状态: 正在采集电参数..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), bufHex)
                    Case "TCP"
                        TCP.Send(SelectedID, bufHex)
                End Select
                LocalData.Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            ' Same closed-port rule as the relay command: a prompt and no log entry.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' 读取继电器状态
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim buf As String, bufHex As Byte()
        Try
            LocalData.CommandName = "读开关"
            buf = ""
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033F"
                    Dim cls As IXTETOR9033F = New IXTETOR9033F
                    If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                        ' Reads the relay state of the CmbDtAddr station; POutOff0_Click also
                        ' calls this handler to read the state back after setting it.
                        buf = cls.ReadKGasc(Val(CmbDtAddr.Text))
                    ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                        bufHex = cls.ReadKGHex(Val(CmbDtAddr.Text))
                    ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                        buf = cls.ReadKGModAsc(Val(CmbDtAddr.Text))
                    Else
                        bufHex = cls.ReadKG(Val(CmbDtAddr.Text))
                    End If
                    If LocalData.EquipData.ProtocolType = Protocol.ASCII Or LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                        LocalData.AddArr(buf, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = buf.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(buf, 0, buf.Length)
                                TL2.Text = "通讯状态: 正在读取继电器..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), buf)
                            Case "TCP"
                                TCP.Send(SelectedID, buf)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    Else
                        LocalData.AddArr(bufHex, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(bufHex) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(bufHex, 0, bufHex.Length)
                                TL2.Text = "通讯状态: 正在读取继电器..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), bufHex)
                            Case "TCP"
                                TCP.Send(SelectedID, bufHex)
                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    End If
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取变比 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '读单相电表的量程和变比

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim i As Integer, buf As String, bufHex As Byte()
        ' Runs the stop-search handler first. Rows are then polled in order, one at a time,
        ' because each Delay blocks until its wait ends before the next row starts.
        BtnStopSearch_Click(sender, e)
        For i = 0 To LVAddr.Items.Count - 1
            ' SelLItem is a form field, so after the loop it still holds the last row polled.
            SelLItem = LVAddr.Items(i)
            LocalData.CommandName = "读量程"
            Try
                buf = ""
                Select Case LocalData.EquipData.ModName.Trim
                    Case "IXTETOR9033F"
                        Dim cls As IXTETOR9033F = New IXTETOR9033F
                        If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                            ' The station address is the numeric value of the row's second column.
                            buf = cls.ReadUIasc(Val(SelLItem.SubItems(1).Text))
                        ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                            bufHex = cls.ReadUIHex(Val(SelLItem.SubItems(1).Text))
                        ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                            buf = cls.ReadUIModAsc(Val(SelLItem.SubItems(1).Text))
                        Else
                            bufHex = cls.SearchCmdModBus(Val(SelLItem.SubItems(1).Text))
                        End If
                        If LocalData.EquipData.ProtocolType = Protocol.ASCII Or LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                            LocalData.AddArr(buf, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = buf.Length
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(buf, 0, buf.Length)
                                    TL2.Text = "通讯状态: 正在采集量程和变比..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), buf)
                                Case "TCP"
                                    TCP.Send(SelectedID, buf)
                            End Select
                            LocalData.Delay(mWaitValue + 1000)
                        Else
                            LocalData.AddArr(bufHex, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' In this byte branch mSendLength is not set, so it keeps the
                                    ' value from the previous serial send.
                                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(bufHex, 0, bufHex.Length)
                                    TL2.Text = "通讯状态: 正在读取设备量程和变比..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), bufHex)
                                Case "TCP"
                                    TCP.Send(SelectedID, bufHex)
                            End Select
                            ' Byte frames wait the pause plus 200 ms and string frames the pause
                            ' plus 1000 ms, so a 1 s pause gives 1200 ms against 2000 ms.
                            LocalData.Delay(mWaitValue + 200)
                        End If
                End Select
            Catch ex As Exception
                ' A closed serial port ends the whole method, so the remaining rows are not
                ' polled; any other error is logged and the loop moves on to the next row.
                If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                    MessageBox.Show("请先打开串口")
                    Exit Sub
                End If
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取设备量程 报错:" & ex.Message & "时间:" & Now.ToString)
            End Try
        Next
    End Sub
End Class
