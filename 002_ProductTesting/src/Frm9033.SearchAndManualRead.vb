' Scans a range of device addresses on a timer, sending one search frame per address over serial,
' UDP or TCP. The same form builds the per-address arrays in LocalData when the user first leaves
' tab 0, and sends read frames by hand to the address picked in CmbDtAddr. BtnStartSearch_Click
' sets StartAddr, StopAddr and SearchAddr. Each tick probes SearchAddr and advances it, and
' BtnStopSearch_Click or the end of the range disables the timer. These methods only send and
' wait: no reply is read here. mWaitValue and mSendLength are shared by the scan and the manual
' read.
Partial Public Class Frm9033
    Inherits System.Windows.Forms.Form

    '---等待回应的相关变量------------------------------------------

    '循环搜索数据
    Private Sub TimSearchData_Tick(sender As Object, e As EventArgs) Handles TimSearchData.Tick
        Dim SendByt() As Byte
        Dim SendStr As String
        Dim IXTETOR9033A As IXTETOR9033A
        Try
            ' StopAddr itself is probed; the search ends on the next tick, after the wait for its
            ' reply.
            If SearchAddr > StopAddr Then
                ' The timer is disabled before the message box, because MessageBox.Show keeps
                ' pumping messages and an enabled timer would tick again behind it. The control
                ' restore matches BtnStopSearch_Click. Example: StartAddr 1 and StopAddr 3 probe
                ' 1, 2 and 3, then the fourth tick sees 4 > 3 and lands here.
                TimSearchData.Enabled = False
                TxtStartAddr.Enabled = True
                TxtStopAddr.Enabled = True
                BtnStartSearch.Enabled = True
                BtnStopSearch.Enabled = False
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                MessageBox.Show("搜索完毕")
                Exit Sub
            End If
            ' The label shows the address about to be probed, not the last one answered.
            LblSearchAddr.text = SearchAddr
            ' A tick that is already queued after the search was stopped leaves here without
            ' sending or advancing.
            If Not TimSearchData.Enabled Then Exit Sub
            SendStr = ""
            ' Only model IXTETOR9033A sends anything. Any other model still waits and moves on to the
            ' next address, so the scan runs through the range sending nothing.
            ' The pause box is in seconds and is read in every mode. "0.5" becomes 500 ms.
            mWaitValue = Val(TxtPause.Text.Trim()) * 1000
            ' A new IXTETOR9033A is created on every tick. ProtocolType then picks the frame: 0
            ' gives an ASCII string, 1 gives hex bytes, and any other value gives a Modbus byte
            ' frame.
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033A"
                    IXTETOR9033A = New IXTETOR9033A
                    Select Case LocalData.EquipData.ProtocolType
                        Case 0
                            SendStr = IXTETOR9033A.SearchCmdAsc(SearchAddr)
                            LocalData.AddArr(SendStr, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' mSendLength is set only for serial. It counts the characters
                                    ' written, so UDP and TCP leave it at its earlier value.
                                    mSendLength = SendStr.Length
                                    ' Dropping unread input before the write keeps bytes left from
                                    ' the previous address out of this probe's reply window.
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendStr.ToCharArray, 0, SendStr.Length)
                                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                                Case "UDP"
                                    ' UDP gets SelectedID through Val as a number, while TCP gets
                                    ' SelectedID unchanged.
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                        Case 1
                            SendByt = IXTETOR9033A.SearchCMDHex(SearchAddr)
                            LocalData.AddArr(SendByt, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    ' UBound + 1 is the frame length. An 8-byte frame has UBound
                                    ' 7, which gives 8.
                                    mSendLength = UBound(SendByt) + 1
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendByt, 0, SendByt.Length)
                                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), SendByt)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendByt)
                            End Select
                        Case Else
                            SendByt = IXTETOR9033A.SearchCmdModBus(SearchAddr)
                            LocalData.AddArr(SendByt, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = UBound(SendByt) + 1
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendByt, 0, SendByt.Length)
                                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), SendByt)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendByt)
                            End Select
                    End Select
            End Select
            ' The wait sets the timer interval, so the next address is probed after it without
            ' blocking the UI thread. A pause of "0.5" gives 800 ms per address.
            TimSearchData.Interval = mWaitValue + 300
            ' The address advances here only after a send that did not throw. A failed send
            ' advances it in the Catch instead, where Interval keeps its previous value.
            SearchAddr = SearchAddr + 1
        Catch ex As Exception
            ' In serial mode a closed port stops the scan. Other errors are logged and the scan
            ' moves on to the next address, or ends after StopAddr.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                ' BtnStopSearch_Click disables the timer and re-enables the range boxes, so the
                ' user can open the port and start again.
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "搜索设备 报错:" & ex.Message & "时间:" & Now().ToString)
            ' When the failing address is StopAddr itself, the search stops here. This path ends
            ' without the completion message that the normal end shows.
            If SearchAddr < StopAddr Then
                SearchAddr = SearchAddr + 1
            Else
                BtnStopSearch_Click(sender, e)
            End If
        End Try
    End Sub

    '开始搜索设备
    Private Sub BtnStartSearch_Click(sender As Object, e As EventArgs) Handles BtnStartSearch.Click
        ' The serial port is opened only in serial mode. If Open fails, the search does not start.
        If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
            Try
                LocalData.SerialPort1.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If
        ' Protocol indexes 0 and 1 accept addresses up to 255, and the others up to 247. Example:
        ' 10 to 5 is rejected because start > stop, and 0 to 255 passes only for index 0 or 1. Or
        ' evaluates every test, which is harmless here.
        If CmbProtocol.SelectedIndex = 0 Or CmbProtocol.SelectedIndex = 1 Then
            If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 255 Then
                MessageBox.Show("搜索的地址范围不对")
                Exit Sub
            End If
        Else
            If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
                MessageBox.Show("搜索的地址范围不对")
                Exit Sub
            End If
        End If
        ' Results of an earlier search are cleared, so LVAddr lists only what this search finds.
        LVAddr.Items.Clear()
        ' The Windows Forms timer raises Tick on the UI thread, so no tick can run before this
        ' handler returns. This means the fields set below are ready first. The first tick waits
        ' whatever Interval was last set.
        TimSearchData.Enabled = True
        ' Val reads the leading number of the text, so "12abc" becomes 12. This is the same parse
        ' used by the range check above.
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        SearchAddr = StartAddr
        ' The range boxes and mode radio buttons stay locked until the search stops or completes.
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    ''' <summary>
    ''' Entering any tab other than 0 validates TxtAddr, stops gathering, and on the first entry
    ''' fills the LocalData arrays from either the single-device boxes or the search results.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then
            ' Leaving tab 0 needs an address from 1 to 247. Setting SelectedIndex back to 0 raises
            ' this event again, and index 0 does nothing.
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            ' Gathering is stopped on every switch away from tab 0, not only the first.
            BtnStopGather_Click(sender, e)
            ' The arrays are built only while IsFirstSelectTab is True. Later switches keep the
            ' arrays from the first build.
            If IsFirstSelectTab Then
                IsFirstSelectTab = False
                If RadioButton1.Checked = True Then
                    ' Single mode sizes all five arrays to one element, which holds the typed
                    ' address and the range and ratios from the boxes.
                    ReDim LocalData.ModAddr(0)
                    ReDim LocalData.ModU0(0)
                    ReDim LocalData.ModI0(0)
                    ReDim LocalData.Modubb(0)
                    ReDim LocalData.ModIbb(0)
                    ' An address that is not a number shows the error and keeps the first tab; the
                    ' arrays are built on the next switch.
                    Try
                        LocalData.ModAddr(0) = TxtAddr.Text
                        LocalData.ModU0(0) = Val(TxtU0.Text)
                        LocalData.ModI0(0) = Val(TxtI0.Text)
                        LocalData.Modubb(0) = Val(TxtUbb.Text)
                        LocalData.ModIbb(0) = Val(TxtIbb.Text)
                    Catch ex As Exception
                        ' The flag is put back so that the next switch away from tab 0 retries the
                        ' build.
                        IsFirstSelectTab = True
                        MessageBox.Show(ex.Message)
                        TabControl1.SelectedIndex = 0
                        Exit Sub
                    End Try
                    ' In single mode the combo holds just the one typed address, and that address
                    ' is selected for manual reads.
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0
                ElseIf RadioButton2.Checked = True Then
                    Dim Count As Integer
                    Count = LVAddr.Items.Count
                    ' With an empty LVAddr, Count - 1 is -1 and ReDim gives zero-length arrays, so
                    ' the loop below does not run.
                    ReDim LocalData.ModAddr(Count - 1)
                    ReDim LocalData.ModU0(Count - 1)
                    ReDim LocalData.ModI0(Count - 1)
                    ReDim LocalData.Modubb(Count - 1)
                    ReDim LocalData.ModIbb(Count - 1)
                    CmbDtAddr.Items.Clear()
                    For i As Integer = 0 To Count - 1
                        ' Column 1 holds the address and columns 3 to 6 hold the four values, in
                        ' the same order as single mode. Column 2 is not read. Index i matches
                        ' across all five arrays and the combo.
                        LocalData.ModAddr(i) = LVAddr.Items(i).SubItems(1).text.Trim
                        LocalData.ModU0(i) = Val(LVAddr.Items(i).SubItems(3).Text)
                        LocalData.ModI0(i) = Val(LVAddr.Items(i).SubItems(4).Text)
                        LocalData.Modubb(i) = Val(LVAddr.Items(i).SubItems(5).Text)
                        LocalData.ModIbb(i) = Val(LVAddr.Items(i).SubItems(6).Text)
                        CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).text.Trim)
                    Next
                    ' The guard is needed because setting SelectedIndex 0 on an empty combo
                    ' throws.
                    If CmbDtAddr.Items.Count > 0 Then CmbDtAddr.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    '停止搜索-单个搜索
    Private Sub BtnStopZNJC_Click(sender As Object, e As EventArgs) Handles BtnStopZNJC.Click
        ' Only the buttons and the IsStopSingleSearch flag change here, and no timer is touched.
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    '停止搜索
    Private Sub BtnStopSearch_Click(sender As Object, e As EventArgs) Handles BtnStopSearch.Click
        ' Both the stop button and the tick's error path call this. SearchAddr is left as it was,
        ' and the next start resets it from TxtStartAddr.
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    '手动读取电参数
    Private Sub BtnManual_Click(sender As Object, e As EventArgs) Handles BtnManual.Click
        Dim SendByt() As Byte
        Dim SendStr As String
        Dim IXTETOR9033A As IXTETOR9033A
        Try
            SendStr = ""
            ' The label uses Val of the combo text, so an entry such as "12 " shows as 12, the
            ' same number sent in the frames below.
            LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址"
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9033A"
                    IXTETOR9033A = New IXTETOR9033A
                    Select Case LocalData.EquipData.ProtocolType
                        Case 0
                            ' The ASCII protocol sends three requests in turn: data, then power,
                            ' then energy. Each is followed by LocalData.Delay(mWaitValue + 1000).
                            ' With a pause of "0.5", each wait is 1500 ms, which gives 4.5 s in
                            ' total.
                            SendStr = IXTETOR9033A.ReadDataASC(Val(CmbDtAddr.Text))
                            LocalData.AddArr(SendStr, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    ' mWaitValue is re-read only in the serial branch. In UDP or
                                    ' TCP mode the delay uses the value last stored, for example
                                    ' by a search tick, or 0, which gives 1000 ms.
                                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendStr.ToCharArray, 0, SendStr.Length)
                                    TL2.Text = "通讯状态: 正在采集电参数..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                            LocalData.Delay(mWaitValue + 1000)
                            ' The power frame is built only after the delay call returns, so the
                            ' requests go out in a fixed order.
                            SendStr = IXTETOR9033A.ReadPASC(Val(CmbDtAddr.Text))
                            LocalData.AddArr(SendStr, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendStr.ToCharArray, 0, SendStr.Length)
                                    TL2.Text = "通讯状态: 正在采集功率..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                            LocalData.Delay(mWaitValue + 1000)
                            SendStr = IXTETOR9033A.ReadZFElecAsc(Val(CmbDtAddr.Text))
                            LocalData.AddArr(SendStr, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = SendStr.Length
                                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendStr.ToCharArray, 0, SendStr.Length)
                                    TL2.Text = "通讯状态: 正在采集电能..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), SendStr)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendStr)
                            End Select
                            LocalData.Delay(mWaitValue + 1000)
                        ' The hex protocol sends one data frame and calls no delay after it.
                        Case 1
                            SendByt = IXTETOR9033A.ReadDataHex(Val(CmbDtAddr.Text))
                            LocalData.AddArr(SendByt, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = UBound(SendByt) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendByt, 0, SendByt.Length)
                                    TL2.Text = "通讯状态: 正在采集电参数..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), SendByt)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendByt)
                            End Select
                        ' Modbus sends a data frame, then an energy frame, with one delay between
                        ' them and none after the last.
                        Case Else
                            SendByt = IXTETOR9033A.ReadData(Val(CmbDtAddr.Text))
                            LocalData.AddArr(SendByt, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = UBound(SendByt) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendByt, 0, SendByt.Length)
                                    TL2.Text = "通讯状态: 正在采集电参数..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), SendByt)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendByt)
                            End Select
                            LocalData.Delay(mWaitValue + 1000)
                            ' ReadElec takes the same address as ReadData, Val of the combo text.
                            ' An empty combo gives address 0.
                            SendByt = IXTETOR9033A.ReadElec(Val(CmbDtAddr.Text))
                            LocalData.AddArr(SendByt, True)
                            Select Case CmbCommModel.Text
                                Case "串口"
                                    mSendLength = UBound(SendByt) + 1
                                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                                    LocalData.SerialPort1.DiscardInBuffer()
                                    LocalData.SerialPort1.DiscardOutBuffer()
                                    LocalData.SerialPort1.Write(SendByt, 0, SendByt.Length)
                                    TL2.Text = "通讯状态: 正在采集电能..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), SendByt)
                                Case "TCP"
                                    TCP.Send(SelectedID, SendByt)
                            End Select
                    End Select
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, only a message is shown. Other errors are logged.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log line carries the model name and the current time, like the search error log,
            ' but with its own label.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now().ToString)
        End Try
    End Sub

End Class
