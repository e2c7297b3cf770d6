Imports System.IO.Ports

''' <summary>
''' The link, search, list and storage handlers of the form, and the list fillers its decoder
''' calls.
''' </summary>
Partial Public Class FrmHBDMSD60
    Inherits System.Windows.Forms.Form

    Private Function DataQuery(ByVal SelectCmd As String) As DataTable
        Return Logic.DataQuery(SelectCmd)
    End Function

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

    Private Sub co(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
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
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver
                    Cmd = HB.SearchSingleCmd(0)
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

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the picked row in the single-device boxes and keeps it as SelLItem, the row the
    ''' range read (SearchBasicPara) writes into. Columns: 1 address, 2 U0, 3-8 I0, 9 Ubb, 10-15 Ibb.
    ''' The search leaves U0 and I0 empty until the range read fills them; a box keeps its value
    ''' where the row's cell is empty.
    ''' </summary>
    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For i As Integer = 0 To LVAddr.SelectedItems.Count - 1
                SelLItem = LVAddr.SelectedItems.Item(i)
                ShowCell(TxtAddr, 1)
                ShowCell(TxtU0, 2)
                ShowCell(TxtUbb, 9)
                For j As Integer = 1 To 6
                    ShowCell(PUI.Controls("TxtI0" & j.ToString), 2 + j)
                    ShowCell(PUI.Controls("TxtIbb" & j.ToString), 9 + j)
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowCell(ByVal Box As Control, ByVal Col As Integer)
        If SelLItem.SubItems.Item(Col).Text.Trim <> "" Then
            Box.Text = SelLItem.SubItems.Item(Col).Text.Trim
        End If
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            Me.ButnStop.Enabled = True
            Me.ButnStartServe.Enabled = False
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    LocalData.SerialPort1 = New System.IO.Ports.SerialPort
                    If Not LocalData.SerialPort1.IsOpen Then '判断串口是否打开
                        Try
                            LocalData.SerialPort1.PortName = LocalData.PortName
                            LocalData.SerialPort1.Open() '打开串口
                            LocalData.SerialPort1.BaudRate = LocalData.P_BTL
                            Select Case Mid(LocalData.ComSettings, 1, 1)
                                Case "n"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.None
                                Case "e"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Even
                                Case "o"
                                    LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Odd
                            End Select
                            LocalData.SerialPort1.DataBits = Mid(LocalData.ComSettings, 3, 1)
                            Select Case Mid(LocalData.ComSettings, 5, 1)
                                Case 1
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.One
                                Case 2
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                            End Select
                        Catch ex As Exception
                            MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Me.ButnStop.Enabled = False
                            Me.ButnStartServe.Enabled = True
                            Exit Sub
                        End Try
                    End If
                    AddHandler LocalData.SerialPort1.DataReceived, AddressOf ComReceive
                    If isFirstRun = True Then
                        AddHandler ReceiveD, AddressOf DataReceiveEvent
                        isFirstRun = False
                    End If
                    ServerStarted = True
                    TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                Case "TCP"
                    TCP = New TCPServer
                    TCP.IP = TxtServerIP.Text.Trim
                    TCP.Port = Val(TxtPort.Text.Trim)
                    If TCP.StartServe() = True Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim, Val(TxtPort.Text.Trim))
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
            CmbCommModel.Enabled = False
        Catch ex As Exception
            RecordError(LocalData.EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub GPRSOnLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            ' The module that came online is the one the requests go to (as Frm48 joins it).
            If Val(ID) <> 0 Then SelectedID = ID
        End SyncLock
    End Sub

    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock
    End Sub

    Private Sub ButnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStop.Click
        ServerStarted = False
        Select Case CmbCommModel.Text
            Case "串口"
                LocalData.SerialPort1.Close()
                TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经关闭."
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
    End Sub

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked = True Then '需要保存历史数据
            GSave.Visible = True
            Dim CreatTableStr As String = ""
            '创建测试数据数据表，与实时表同列
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    CreatTableStr = "通讯类型,通讯方式,地址,采集时间,路数,A相电压,B相电压,C相电压,平均相电压,AB线电压,BC线电压,CA线电压,平均线电压,A相电流,B相电流,C相电流,平均电流,零线电流,"
                    CreatTableStr &= "A相有功功率,B相有功功率,C相有功功率,总有功功率,A相无功功率,B相无功功率,C相无功功率,总无功功率,A相视在功率,B相视在功率,C相视在功率,总视在功率,"
                    CreatTableStr &= "A相功率因数,B相功率因数,C相功率因数,总功率因数,"
                    CreatTableStr &= "A相正向有功电能,B相正向有功电能,C相正向有功电能,正向总有功电能,"
                    CreatTableStr &= "A相正向无功电能,B相正向无功电能,C相正向无功电能,正向总无功电能,"
                    CreatTableStr &= "A相反向有功电能,B相反向有功电能,C相反向有功电能,反向总有功电能,"
                    CreatTableStr &= "A相反向无功电能,B相反向无功电能,C相反向无功电能,反向总无功电能"
            End Select
            CreateTestSaveTable(CreatTableStr)
            TimerSave.Enabled = True
        Else
            GSave.Visible = False
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim state As Boolean = False
            If ChkSave.Checked = True Then
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    If ((Now.Hour Mod TxtSaveSpan.Text) = 0 And Now.Minute = 0) Then
                        state = True
                    End If
                Else
                    If (Now.Minute Mod TxtSaveSpan.Text) = 0 Then
                        state = True
                    End If
                End If
                If state = True Then
                    SaveHis()
                End If
            End If
        Catch ex As Exception
            RecordError(LocalData.EquipData.ModName.Trim & "存储历史数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Range search: one search command per tick to SearchAddr, stepping up to StopAddr. The
    ''' next tick comes after the pause plus 1300 ms; an error ends the search.
    ''' </summary>
    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            ' StopAddr itself is probed; the search ends on the next tick, after the wait for its
            ' reply.
            If SearchAddr > StopAddr Then
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("搜索完毕")
                Exit Sub
            End If
            LblSearchAddr.Text = SearchAddr
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver
                    Dim Cmd As Byte() = HB.SearchSingleCmd(SearchAddr)
                    AddArr(Cmd, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            Lblinf.Text = "通讯状态: 正在搜索设备..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Cmd)
                        Case "TCP"
                            TCP.Send(SelectedID, Cmd)
                    End Select
                    TimSearchData.Interval = mWaitValue + 1300
                    SearchAddr = SearchAddr + 1
            End Select
        Catch ex As Exception
            BtnStopSearch_Click(sender, e)
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "搜索地址 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub
End Class
