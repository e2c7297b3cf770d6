Imports System.IO.Ports

''' <summary>
''' The link, search, gathering, storage and settings handlers of the form, and the receive chain
''' that hands each reply to its decoder; the requests come from the ZIGBEE driver's builders.
''' </summary>
Partial Public Class FrmLCDGDTSDZIGBEE
    Inherits System.Windows.Forms.Form

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Dim isbl As String = ""
            Select Case CmbCommModel.SelectedItem
                Case "串口"

                    ' A new SerialPort is built on every start, so the handler added further down
                    ' is attached to this instance only.
                    SerialPort1 = New IO.Ports.SerialPort()
                    If SerialPort1.IsOpen = False Then
                        Dim m_option As String
                        Try
                            SerialPort1.PortName = PortName
                            SerialPort1.Open()
                            SerialPort1.BaudRate = P_BTL
                            ' ComSettings is read by position: char 1 is the parity letter, char 3
                            ' the data bits, char 5 the stop bits, e.g. "n,8,1" gives no parity, 8
                            ' data bits, one stop bit.
                            m_option = Mid(ComSettings, 1, 1)
                            Select Case m_option
                                Case "n"
                                    SerialPort1.Parity = IO.Ports.Parity.None
                                Case "e"
                                    SerialPort1.Parity = IO.Ports.Parity.Even
                                Case "o"
                                    SerialPort1.Parity = IO.Ports.Parity.Odd
                            End Select
                            SerialPort1.DataBits = CInt(Mid(ComSettings, 3, 1))
                            m_option = Mid(ComSettings, 5)
                            Select Case m_option
                                Case 1
                                    SerialPort1.StopBits = IO.Ports.StopBits.One
                                Case 2
                                    SerialPort1.StopBits = IO.Ports.StopBits.Two
                                Case 1.5
                                    SerialPort1.StopBits = IO.Ports.StopBits.OnePointFive
                            End Select

                        Catch ex As Exception
                            MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Exit Sub
                        End Try

                    Else
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End If
                    AddHandler SerialPort1.DataReceived, AddressOf ComReceive
                    ' ReceiveD is subscribed only on the first start, so stopping and starting
                    ' again does not deliver each frame to DataReceiveEvent twice.
                    If isFirstRun Then
                        AddHandler ReceiveD, AddressOf DataReceiveEvent
                        isFirstRun = False
                    End If

                    ServerStarted = True

                    TL1.Text = "串口状态: 串口" + SerialPort1.PortName.Trim() + "已经打开," + CStr(P_BTL) + "," + ComSettings.Trim()
                Case "TCP"
                    TCP = New TCPServer()
                    TCP.IP = TxtServerIP.Text.Trim()
                    TCP.Port = CInt(Val(TxtPort.Text.Trim()))
                    If TCP.StartServe() = True Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    ' The handlers are attached whether or not StartServe succeeded.
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim(), CInt(Val(TxtPort.Text.Trim())))
                    If UDP.StartServe() = True Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler UDP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler UDP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler UDP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
            End Select
            BtnPort.Enabled = False
            TabControl1.Enabled = True
            ' The mode box stays locked while the service runs, so ButnStop_Click closes the same
            ' channel that was opened here.
            CmbCommModel.Enabled = False

        Catch ex As Exception
            RecordError(EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim() & "服务报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub
    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)

        ' Online and offline events may be raised from the server's own threads, hence the locks
        ' on both lists.
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            Dim t As String = "ID:" + ID.ToString().Trim() + "IP:" + IP.Trim() + "Port:" + Port.ToString().Trim()
        End SyncLock

    End Sub
    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)

        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock

    End Sub
    Private Sub ButnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStop.Click
        ServerStarted = False
        ' Stopping goes by the mode text; for UDP or TCP nothing is closed unless that server
        ' object was created.
        Select Case CmbCommModel.Text
            Case "串口"
                SerialPort1.Close()

                TL1.Text = "串口状态: 串口" + SerialPort1.PortName.Trim() + "已经关闭."
            Case "UDP"
                If UDP IsNot Nothing Then
                    UDP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If
            Case "TCP"
                If TCP IsNot Nothing Then
                    TCP.StopServe()
                    TL1.Text = "服务状态: 服务已经关闭."
                End If
        End Select
        TabControl1.Enabled = False
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False

        TabControl1.Enabled = False

        TabControl1.Enabled = False

    End Sub

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked Then
            GSave.Visible = True
            Try
                Dim sndStr As String = ""
                ' Only these two models get column headers; any other model passes an empty string
                ' to CreateTestSaveTable.
                Select Case EquipData.ModName.Trim()
                    Case "LCDGDTSDZIGBEE"
                        ' The header is one comma-separated list, and its order is the column
                        ' order of the save table.
                        sndStr = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
                        sndStr &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
                        sndStr += "A相功率因数,B相功率因数,C相功率因数,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能"
                End Select
                CreateTestSaveTable(sndStr)
                TimerSave.Enabled = True
            Catch ex As Exception
                Throw New System.Exception(ex.Message)
            End Try
        Else
            GSave.Visible = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked And (Not RadioButton2.Checked) Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf (Not RadioButton1.Checked) And RadioButton2.Checked Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim SaveNow As Boolean = False
            If Me.ChkSave.Checked Then
                ' Hour mode saves on the hour when the hour divides by the span, e.g. span 2 saves
                ' at 00:00, 02:00, 04:00; otherwise minute mode saves when the minute divides by
                ' the span, e.g. span 15 saves at :00, :15, :30, :45.
                If Me.RbtnHour.Checked And Not Me.RbtnMinute.Checked Then
                    ' A span of 0 gives NaN from Mod, which never equals 0, so nothing is saved;
                    ' non-numeric text throws.
                    If ((Now.Hour Mod CDbl(TxtSaveSpan.Text)) = 0) And Now.Minute = 0 Then SaveNow = True
                ElseIf (Now.Minute Mod CDbl(TxtSaveSpan.Text)) = 0 Then
                    SaveNow = True
                End If
                ' Every tick that falls in a matching minute saves, so the timer interval decides
                ' how many rows one minute gets.
                If SaveNow Then
                    SaveNow = False
                    SaveHis()
                End If

            End If
        Catch ex As Exception
            ' A span that is not a number stops the saving (ChkSave cleared) and the error is shown.
            ChkSave.Checked = False
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" + Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub
    ''' <summary>
    ''' Each tick probes one address; the reply is handled by the receive events, not here.
    ''' </summary>
    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            ' StopAddr itself is probed; the search ends on the next tick, after the wait for its
            ' reply.
            If SearchAddr > StopAddr Then
                TimSearchData.Enabled = False '停止搜索
                TxtStartAddr.Enabled = True
                TxtStopAddr.Enabled = True
                BtnStartSearch.Enabled = True
                BtnStopSearch.Enabled = False
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                MessageBox.Show("搜索完毕")
                Exit Sub
            End If
            LblSearchAddr.Text = CStr(SearchAddr)
            Dim Sendcmd1 As Byte()
            Select Case EquipData.ModName.Trim()
                Case "LCDGDTSDZIGBEE"
                    Dim driverTmp As New LCDGDTSDZIGBEEDriver()
                    Sendcmd1 = driverTmp.SearchSingleCmd(SearchAddr)
            End Select
            AddArr(Sendcmd1, True)
            ' TxtPause is in seconds, e.g. 0.5 gives 500 ms.
            mWaitValue = Val(TxtPause.Text.Trim()) * 1000
            Select Case CmbCommModel.Text
                Case "串口"
                    ' Old bytes are discarded first so a late reply from the previous address is
                    ' not read as this one's.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(Sendcmd1, 0, Sendcmd1.Length)
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), Sendcmd1)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), Sendcmd1)
            End Select
            ' The wait sets the timer interval, so the next address is probed after the pause plus
            ' 1000 ms, or 1800 ms for LCDGDTSD208, without blocking the UI thread.
            If EquipData.ModName = "LCDGDTSD208" Then
                TimSearchData.Interval = CInt(mWaitValue + 1800)
            Else
                TimSearchData.Interval = CInt(mWaitValue + 1000)
            End If
            SearchAddr += 1
        Catch ex As Exception
            ' A failed send stops the search and is logged; in serial mode with the port closed
            ' the user is also told to open it.
            BtnStopSearch_Click(sender, e)
            RecordError(EquipData.ModName.Trim & "搜索设备 报错:" & ex.Message & "时间:" & Now.ToString)
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If

        End Try
    End Sub

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        ' Start must not exceed stop and the range must lie within 0 to 254; Val turns non-numeric
        ' text into 0.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 254 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
            Try
                SerialPort1.Open()
            Catch ex As Exception
                MessageBox.Show("串口已经被占用,请重新选择串口!")
                Exit Sub
            End Try
        End If
        LVAddr.Items.Clear()
        TimSearchData.Enabled = True
        StartAddr = CInt(Val(TxtStartAddr.Text))
        StopAddr = CInt(Val(TxtStopAddr.Text))
        SearchAddr = StartAddr
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab 0 needs no device address, so it is always allowed.
        If TabControl1.SelectedIndex = 0 Then Return
        If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 254 Then
            MessageBox.Show("请正确填写设备地址，地址应该为1-254")
            TabControl1.SelectedIndex = 0
            Return
        End If
        ' Any running gathering is stopped before the device arrays are rebuilt.
        BtnStopGather_Click(sender, e)
        ' The arrays are filled only on the first switch away from tab 0; later edits to the boxes
        ' or the search list are not picked up.
        If IsFirstSelectTab Then
            If RadioButton1.Checked Then
                ' Single mode holds exactly one device, taken from the text boxes.
                ReDim ModAddr(0), ModU0(0), ModI0(0), Modubb(0), ModIbb(0)
                ' A box that is not a number shows the error and keeps the first tab; the arrays
                ' are built on the next switch.
                Try
                    ModAddr(0) = CInt(TxtAddr.Text)
                    ModU0(0) = CInt(TxtU0.Text)
                    ModI0(0) = CInt(TxtI0.Text)
                    Modubb(0) = CInt(TxtUbb.Text)
                    ModIbb(0) = CInt(TxtIbb.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    TabControl1.SelectedIndex = 0
                    Return
                End Try
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf RadioButton2.Checked Then
                ' Columns 1, 3, 4, 5 and 6 of the search list hold the address, U0, I0, Ubb and
                ' Ibb; an empty list gives empty arrays and leaves the address box with no
                ' selection.
                Dim mNum As Integer = LVAddr.Items.Count
                ReDim ModAddr(mNum - 1), ModU0(mNum - 1), ModI0(mNum - 1), Modubb(mNum - 1), ModIbb(mNum - 1)
                CmbDtAddr.Items.Clear()
                For i As Integer = 0 To mNum - 1
                    ModAddr(i) = CInt(LVAddr.Items(i).SubItems(1).Text.Trim())
                    ModU0(i) = CInt(LVAddr.Items(i).SubItems(3).Text.Trim())
                    ModI0(i) = CInt(LVAddr.Items(i).SubItems(4).Text.Trim())
                    Modubb(i) = CInt(LVAddr.Items(i).SubItems(5).Text.Trim())
                    ModIbb(i) = CInt(LVAddr.Items(i).SubItems(6).Text.Trim())
                    CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim())
                Next i
                If CmbDtAddr.Items.Count > 0 Then
                    CmbDtAddr.SelectedIndex = 0
                End If
            End If
            IsFirstSelectTab = False
        End If
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        ' This only raises the stop flag for the single-device search.
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    Private Sub BtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            ' CommandName carries the model name only during the first read and is cleared before
            ' the energy read.
            CommandName = EquipData.ModName.Trim() '第一次把设备的类型标识传送过去。
            ' With no address selected the index is -1, the array access throws, and the catch
            ' logs it.
            LoopModNum = CmbDtAddr.SelectedIndex
            LblDCS.Text = "电参数信息：" + ModAddr(LoopModNum).ToString().Trim() + "号地址"
            LblDN.Text = "电能信息：" + ModAddr(LoopModNum).ToString().Trim() + "号地址"
            Dim Sendcmd1 As Byte() = Nothing
            Select Case EquipData.ModName.Trim()
                Case "LCDGDTSDZIGBEE"
                    Dim driverTmp As New LCDGDTSDZIGBEEDriver()
                    ' Electrical parameters are read first, then energy, each followed by its own
                    ' wait.
                    Sendcmd1 = driverTmp.ReadData(ModAddr(LoopModNum))
                    AddArr(Sendcmd1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Sendcmd1, 0, Sendcmd1.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(CLng(Val(SelectedID)), Sendcmd1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Sendcmd1)
                    End Select

                    ' At 1200 baud the frame takes longer on the line, so the wait is 3500 ms
                    ' instead of 1000 ms on top of the pause.
                    If P_BTL = 1200 Then
                        Delay(mWaitValue + 3500)
                    Else
                        Delay(mWaitValue + 1000)
                    End If

                    CommandName = ""

                    Sendcmd1 = CType(driverTmp.ReadElec(ModAddr(LoopModNum)), Byte())
                    AddArr(Sendcmd1, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Sendcmd1, 0, Sendcmd1.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."
                        Case "UDP"
                            UDP.Send(CLng(Val(SelectedID)), Sendcmd1)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Sendcmd1)
                    End Select

                    If P_BTL = 1200 Then
                        Delay(mWaitValue + 3500)
                    Else
                        Delay(mWaitValue + 1000)
                    End If
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the serial port's own thread: reads what has arrived, logs it and raises ReceiveD.
    ''' </summary>
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then  '返回数据类型
                    Delay(mWaitValue)
                    Dim Num As Integer = CType(Com, SerialPort).BytesToRead
                    Dim ComBuf(Num - 1) As Byte
                    CType(Com, SerialPort).Read(ComBuf, 0, ComBuf.Length)
                    Invoke(mShowMsgStr, 0, ComBuf)
                    RaiseEvent ReceiveD(0, ComBuf)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ChangeComSelectText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

    Private Function AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim Item As ListViewItem
        Dim str As String = ""
        If LV.Items.Count > 0 Then
            For Each LItem As ListViewItem In LV.Items
                For i As Integer = 0 To Hsh.Count - 1
                    If LItem.SubItems(1).Text = Hsh.Keys(i).Trim Then
                        str = Hsh.Values(i).ToString.Trim
                        Dim Values$() = str.Trim.Split(",")
                        If Values.Length > 0 Then
                            If LItem.SubItems.Count > 2 Then
                                For j As Integer = 0 To Values.Length - 1
                                    LItem.SubItems(j + 2).Text = Values(j)
                                Next
                            Else
                                For j As Integer = 0 To Values.Length - 1
                                    LItem.SubItems.Add(Values(j))
                                Next
                            End If
                        End If
                        Exit For
                    End If
                Next
            Next
        Else
            For i As Integer = 0 To Hsh.Count - 1
                Item = New ListViewItem("")
                LV.Items.Add(Item)
                Item.SubItems.Add(Hsh.Keys(i).ToString.Trim)
                str = Hsh.Values(i).ToString.Trim
                Dim NewValues$() = str.Trim.Split(",")
                If NewValues.Length > 0 Then
                    For Each v As String In NewValues
                        Item.SubItems.Add(v)
                    Next
                End If
            Next
            Item = New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add("")
        End If
    End Function

    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        Dim Values$()
        Values = ColStr.Split(",")
        For i As Integer = 0 To Values.Length - 1
            Dim Item As New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add(Values(i).Trim)
        Next
        Dim Item1 As New ListViewItem("")
        LV.Items.Add(Item1)
        Item1.SubItems.Add("")
        LV.EndUpdate()
    End Sub

    ''' <summary>
    ''' Auto-detection: sends the address-0 search at every listed baud rate and line setting until
    ''' a reply sets IsFindMod or the stop button sets IsStopSingleSearch.
    ''' </summary>
    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False

            If LocalData.SerialPort1.IsOpen = False Then
                LocalData.SerialPort1.Open()
            End If
            IsFindMod = False

            Dim Cmd() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSDZIGBEE"
                    Dim dtinfo As New LCDGDTSDZIGBEEDriver
                    Cmd = dtinfo.SearchSingleCmd(0)
            End Select

            AddArr(Cmd, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    Lblinf.Text = "通讯状态: 正在搜索设备..."

                    '自动检测波特率
                    Dim TempArr() As String = LocalData.EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim UartArr() As String = LocalData.EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For i As Integer = 0 To UartArr.Length - 1
                        For j As Integer = 0 To TempArr.Length - 1
                            If IsStopSingleSearch = True Then
                                Exit Sub
                            End If
                            If IsFindMod = False Then
                                LocalData.SerialPort1.Close()
                                LocalData.SerialPort1.BaudRate = TempArr(j).Trim
                                Lblinf.Text = "正在检测:" & TempArr(j).Trim & "," & UartArr(i).Trim
                                Dim Temp1() As String = UartArr(i).Trim.Split(",")
                                Select Case Temp1(0)
                                    Case "n"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.None
                                    Case "e"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Even
                                    Case "o"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Odd
                                End Select
                                LocalData.SerialPort1.DataBits = Temp1(1).Trim
                                Select Case Temp1(2)
                                    Case "1"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.One
                                    Case "1.5"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.OnePointFive
                                    Case "2"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                                End Select
                                LocalData.SerialPort1.Open()
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                                LocalData.P_BTL = TempArr(j).Trim
                                LocalData.ComSettings = UartArr(i).Trim
                                If LocalData.P_BTL = 2400 Then
                                    Delay(mWaitValue + 990)
                                ElseIf LocalData.P_BTL = 1200 Then
                                    Delay(mWaitValue + 1700)
                                ElseIf LocalData.P_BTL = 600 Then
                                    Delay(mWaitValue + 2300)
                                Else
                                    Delay(mWaitValue + 530)
                                End If
                            Else
                                Exit Sub
                            End If
                        Next
                    Next
                    If IsFindMod = False Then
                        Delay(2000)
                        If IsFindMod = False Then
                            Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        End If
                    End If
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Columns: 1 address, 2 type, 3 U0, 4 I0, 5 Ubb, 6 Ibb.
    ''' </summary>
    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For i As Integer = 0 To LVAddr.SelectedItems.Count - 1
                SelLItem = LVAddr.SelectedItems.Item(i)
                TxtAddr.Text = SelLItem.SubItems.Item(1).Text.Trim
                TxtU0.Text = SelLItem.SubItems.Item(3).Text.Trim
                TxtI0.Text = SelLItem.SubItems.Item(4).Text.Trim
                TxtUbb.Text = SelLItem.SubItems.Item(5).Text.Trim
                TxtIbb.Text = SelLItem.SubItems.Item(6).Text.Trim
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub








    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim(), 2)
        TxtMonth.Text = Microsoft.VisualBasic.Right("00" + Now.Month.ToString.Trim(), 2)
        TxtDay.Text = Microsoft.VisualBasic.Right("00" + Now.Day.ToString.Trim(), 2)
        TxtHour.Text = Microsoft.VisualBasic.Right("00" + Now.Hour.ToString.Trim(), 2)
        TxtMinute.Text = Microsoft.VisualBasic.Right("00" + Now.Minute.ToString.Trim(), 2)
        TxtSecond.Text = Microsoft.VisualBasic.Right("00" + Now.Second.ToString.Trim(), 2)
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        If RadioButton3.Checked = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
    End Sub

    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl2.SelectedIndexChanged
        If TabControl2.SelectedIndex <> 0 Then
            BtnStopGather_Click(sender, e)
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    ''' <summary>
    ''' Sends over the link CmbCommModel names and logs the frame, as SendCmd does in FrmDDSD113.
    ''' </summary>
    Private Sub SendData(ByVal cmd() As Byte)
        LocalData.AddArr(cmd, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
            Case "UDP"
                UDP.Send(Val(SelectedID), cmd)
            Case "TCP"
                TCP.Send(SelectedID, cmd)
        End Select
    End Sub

    ''' <summary>
    ''' One request built by Build for the meter in CmbDtAddr; a closed port asks to open it first.
    ''' </summary>
    Private Sub ReadCmd(ByVal StateStr As String, ByVal Build As Func(Of LCDGDTSDZIGBEEDriver, Integer, Byte()))
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSDZIGBEE"
                    SendData(Build(New LCDGDTSDZIGBEEDriver, Val(CmbDtAddr.Text)))
                    TL2.Text = "通讯状态: 正在" & StateStr & "..."
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & StateStr & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

#Region "实时采集"
    ''' <summary>
    ''' Every 6 s: the data read, then the energy read, of the selected meter, or of each listed
    ''' meter in turn when 循环 is checked.
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            If IsStopGather = True Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked = True Then
                If LoopModNum > UBound(LocalData.ModAddr) Then
                    LoopModNum = 0
                End If
                CmbDtAddr.SelectedIndex = LoopModNum
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
            End If
            LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSDZIGBEE"
                    Dim dtinfo As New LCDGDTSDZIGBEEDriver
                    SendData(dtinfo.ReadData(ModAddr(LoopModNum)))
                    TL2.Text = "通讯状态: 正在采集电参数..."
                    Delay(mWaitValue + 1000)
                    CommandName = ""
                    SendData(dtinfo.ReadElec(ModAddr(LoopModNum)))
                    TL2.Text = "通讯状态: 正在采集电能..."
                    Delay(mWaitValue + 1000)
            End Select
            If CheckXunHuan.Checked = True Then
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        IsStopGather = False
        TimReadData.Enabled = True
        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub

    Private Sub BtnStopGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopGather.Click
        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        IsStopGather = True
        CheckXunHuan.Enabled = True
        BtnQuery.Enabled = True
        GSave.Enabled = True
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim dt As DataTable = Logic.GetDataTable("select * from 存储设置 ")
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    dr("存储类型") = "小时"
                Else
                    dr("存储类型") = "分钟"
                End If
                dr("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(dt)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If
    End Sub

    Private Sub BtnReadDCSSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDCSSJ.Click
        ReadCmd("读取实际值电参数", Function(d, a) d.ReadDataSJ(a))
    End Sub

    Private Sub BtnReadDNSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDNSJ.Click
        ReadCmd("读取实际值电能", Function(d, a) d.ReadElecSJ(a))
    End Sub
#End Region



#Region "基本参数和电能"
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        LocalData.CommandName = "读参数配置"
        ReadCmd("读取基本配置参数", Function(d, a) d.ReadPara(a))
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Dim objData As New LCDGDTSDZIGBEEDriver.ModuleValue
        If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
            MessageBox.Show("地址设定值超出1～247") : Exit Sub
        End If
        If Not IsNumeric(TxtSetAddr.Text) Then
            MessageBox.Show("地址设定值必须为数字")
            Exit Sub
        End If
        If Val(TxtSetIbb.Text) < 1 Or Val(TxtSetIbb.Text) > 5000 Then
            MessageBox.Show("电流变比设定值超出1～5000") : Exit Sub
        End If
        If CmbSetBTL.SelectedIndex < 0 Then
            MessageBox.Show("请从下拉列表中选择波特率") : Exit Sub
        End If
        If CmbSetVerfy.SelectedIndex < 0 Then
            MessageBox.Show("请从下拉列表中选择校验方式和数据位") : Exit Sub
        End If
        objData.Addr = TxtSetAddr.Text.Trim
        objData.BtlIndex = CmbSetBTL.SelectedIndex
        objData.VerfyIndex = CmbSetVerfy.SelectedIndex
        objData.Ubb = TxtSetUbb.Text.Trim
        objData.Ibb = TxtSetIbb.Text.Trim
        objData.IAfx = RA0.Checked
        objData.IBfx = RB0.Checked
        objData.ICfx = RC0.Checked
        objData.ZXStr = ""
        For j As Integer = 0 To 5
            Dim Chk As CheckBox = CType(Gpara.Controls("ChkZX" & j.ToString.Trim), CheckBox)
            objData.ZXStr &= IIf(Chk.Checked, "1", "0")
        Next
        objData.MCData = Val(TxtSetMC.Text.Trim)
        objData.PANID = TxtPANID.Text.Trim
        objData.SC = CmbSC.Text.Trim
        ReadCmd("设置基本参数项", Function(d, a) d.SetPara(a, objData))
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "PASSWORD_PLACEHOLDER" Then
            Panel4.Enabled = True
        Else
            Panel4.Enabled = False
        End If
    End Sub

    Private Sub BtnReadDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDN.Click
        Dim Index As Integer = CmbDNType.SelectedIndex
        LocalData.CommandName = CmbDNType.Text.Trim
        Select Case Index
            Case 0 To 4
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecSJ(a, Index))
            Case 5
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecSJ4xx(a))
            Case 6
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecSJWG(a))
            Case 7
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecSJYG(a))
        End Select
    End Sub

    ''' <summary>
    ''' Writes the shown values of the chosen energy kind; the label text before the colon names
    ''' each value, as ClearDN hands them on.
    ''' </summary>
    Private Sub BtnSetDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN.Click
        Dim mv As New LCDGDTSDZIGBEEDriver.ModuleValue
        Dim hs As New Dictionary(Of String, String)
        For i As Integer = 0 To 5
            Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
            Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
            If Txt.Visible Then
                hs.Add(Lbl.Text.Split(":")(0), Val(Txt.Text.Trim))
            End If
        Next
        mv.ValueHsh = hs
        Dim Index As Integer = CmbDNType.SelectedIndex
        ReadCmd("设置" & CmbDNType.Text.Trim, Function(d, a) d.SetDN(a, mv, Index))
    End Sub



    Private Sub CmbDNType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDNType.SelectedIndexChanged
        Dim Names() As String
        Dim Unit As String = "kWh"
        Select Case CmbDNType.Text
            Case "组合有功电能", "正向有功电能", "反向有功电能"
                Dim Kind As String = CmbDNType.Text.Replace("电能", "")
                Names = New String() {Kind & "总电能", Kind & "费率1电能", Kind & "费率2电能", Kind & "费率3电能", Kind & "费率4电能"}
            Case "组合无功1电能", "组合无功2电能"
                Dim Kind As String = CmbDNType.Text.Replace("电能", "")
                Names = New String() {Kind & "总电能", Kind & "费率1电能", Kind & "费率2电能", Kind & "费率3电能", Kind & "费率4电能"}
                Unit = "kvarh"
            Case "4象限无功总电能"
                Names = New String() {"第1象限无功总电能", "第2象限无功总电能", "第3象限无功总电能", "第4象限无功总电能"}
                Unit = "kvarh"
            Case "无功总电能"
                Names = New String() {"正向无功总电能", "反向无功总电能"}
                Unit = "kvarh"
            Case "单相有功电能"
                Names = New String() {"A相正向有功电能", "B相正向有功电能", "C相正向有功电能", "A相反向有功电能", "B相反向有功电能", "C相反向有功电能"}
            Case "组合无功电能"
                Names = New String() {"A相组合无功1电能", "A相组合无功2电能", "B相组合无功1电能", "B相组合无功2电能", "C相组合无功1电能", "C相组合无功2电能"}
                Unit = "kvarh"
            Case Else
                Exit Sub
        End Select
        For i As Integer = 0 To 5
            Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
            Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
            Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
            Txt.Text = ""
            Txt.Visible = i < Names.Length : Lbl.Visible = i < Names.Length : Lbl1.Visible = i < Names.Length
            If i < Names.Length Then
                Lbl.Text = Names(i) & ":"
                Lbl1.Text = Unit
            End If
        Next
    End Sub
#End Region

    '处理返回的数据

    Private Function DataQuery(ByVal Sql As String) As DataTable
        Return Logic.DataQuery(Sql)
    End Function


    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            LocalData.AddArr(data, False)
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSDZIGBEE"
                    DataDealZIGBEE(data)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub


    Private Sub InitSearchListView(ByVal IsBBH As Boolean)
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 250, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        If IsBBH Then LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        RadioButton2_CheckedChanged(sender, e)
    End Sub


    ''' <summary>
    ''' Stores the new address and ratios in the slot chosen in CmbDtAddr, refills that combo and
    ''' reopens the port with the baud rate and line format just written to the device.
    ''' </summary>
    Private Sub SetParaDeal()
        Dim TmpIndex As Integer = CmbDtAddr.SelectedIndex
        If TmpIndex < 0 Then TmpIndex = 0
        LocalData.ModAddr(TmpIndex) = Val(TxtSetAddr.Text)
        LocalData.Modubb(TmpIndex) = Val(TxtSetUbb.Text)
        LocalData.ModIbb(TmpIndex) = Val(TxtSetIbb.Text)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = TmpIndex
        If CmbCommModel.Text <> "串口" Then Exit Sub
        If LocalData.SerialPort1.IsOpen = True Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            .BaudRate = CInt(CmbSetBTL.Text.Trim)
            Dim cosparaarr() As String = CmbSetVerfy.Text.Trim.Split(",")
            If cosparaarr.Length = 3 Then
                Select Case cosparaarr(0)
                    Case "n" : .Parity = Parity.None
                    Case "e" : .Parity = Parity.Even
                    Case "o" : .Parity = Parity.Odd
                End Select
                .DataBits = CInt(cosparaarr(1))
                Select Case cosparaarr(2)
                    Case "1" : .StopBits = StopBits.One
                    Case "2" : .StopBits = StopBits.Two
                End Select
            End If
        End With
        LocalData.SerialPort1.Open()
        LocalData.P_BTL = Val(Me.CmbSetBTL.Text)
        LocalData.ComSettings = Me.CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub
End Class
