Imports System.IO.Ports

''' <summary>
''' The link, search, gathering, storage, settings and history handlers of the form, and its reply
''' decoder.
''' </summary>
Partial Public Class FrmDTSD2063000
    Inherits System.Windows.Forms.Form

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
                Case "LCDGDTSD206_3000"
                    Dim dtinfo As New MIVOTIX_DTSD206_3000Driver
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
        If ChkSave.Checked = True Then
            GSave.Visible = True
            Dim CreatTableStr As String = ""
            '创建测试数据数据表，与实时表同列
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD206_3000"
                    CreatTableStr = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
                    CreatTableStr &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
                    CreatTableStr &= "A相功率因数,B相功率因数,C相功率因数,电压不平衡度,电流不平衡度,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能,组合无功2总电能"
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
    Private Sub ReadCmd(ByVal StateStr As String, ByVal Build As Func(Of MIVOTIX_DTSD206_3000Driver, Integer, Byte()))
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD206_3000"
                    SendData(Build(New MIVOTIX_DTSD206_3000Driver, Val(CmbDtAddr.Text)))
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
                Case "LCDGDTSD206_3000"
                    Dim dtinfo As New MIVOTIX_DTSD206_3000Driver
                    SendData(dtinfo.ReadData(ModAddr(LoopModNum)))
                    TL2.Text = "通讯状态: 正在采集电参数..."
                    Delay(mWaitValue + 1000)
                    CommandName = ""
                    SendData(dtinfo.ReadElec(ModAddr(LoopModNum)))
                    TL2.Text = "通讯状态: 正在采集电能..."
                    Delay(mWaitValue + 1000)
            End Select
            If CheckXunHuan.Checked = True Then
                LoopModNum = LoopModNum + 1
                If LoopModNum > UBound(LocalData.ModAddr) Then LoopModNum = 0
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

#Region "电能质量和历史"
    Private Sub CmdReadXB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadXB.Click
        ReadCmd("读取谐波", Function(d, a) d.ReadXB1(a))
    End Sub

    Private Sub CmdReadXB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadXB2.Click
        ReadCmd("读取谐波", Function(d, a) d.ReadXB2(a))
    End Sub

    Private Sub ReadLostNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLostNum.Click
        LocalData.CommandName = "读掉电次数"
        ReadCmd("读取掉电次数", Function(d, a) d.ReadLostNum(a))
    End Sub

    ''' <summary>
    ''' Event record n: 7 registers from &amp;H2600 + n - 1 (the start register is named nowhere
    ''' in the code; it follows the five freeze blocks below).
    ''' </summary>
    Private Sub CmdReadHisSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadHisSJ.Click
        Dim Num As Integer = Val(CmbHisNum_SJ.Text)
        LvHis_SJ.Items.Clear()
        LocalData.CommandName = "事件记录"
        ReadCmd("读取事件记录", Function(d, a) d.ReadHistory_DayDJ(a, &H2600, Num, 7))
    End Sub

    ''' <summary>
    ''' A new history kind starts an empty list, so its own names fill the rows, and offers the
    ''' record numbers 1 to 100, as CmbHisNum_SJ has them.
    ''' </summary>
    Private Sub CmbHisType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbHisType.SelectedIndexChanged
        LVHis.Items.Clear()
        If CmbHisNum.Items.Count = 0 Then
            For i As Integer = 1 To 100
                CmbHisNum.Items.Add(i)
            Next
        End If
        CmbHisNum.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Load records from &amp;H1000, harmonic load records from &amp;H1500 (the driver's own); the five
    ''' freeze kinds read 101 registers from &amp;H2000, &amp;H2100 … &amp;H2400 (named nowhere in the code)
    ''' plus the record number less one.
    ''' </summary>
    Private Sub CmdReadHis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadHis.Click
        Dim Num As Integer = Val(CmbHisNum.Text)
        Dim Kind As Integer = CmbHisType.SelectedIndex
        LVHis.Items.Clear()
        LocalData.CommandName = CmbHisType.Text.Trim
        Select Case Kind
            Case 0
                ReadCmd("读取" & CmbHisType.Text, Function(d, a) d.ReadHistory(a, Num))
            Case 1
                ReadCmd("读取" & CmbHisType.Text, Function(d, a) d.ReadHistory_XB(a, Num))
            Case 2 To 6
                ReadCmd("读取" & CmbHisType.Text, Function(d, a) d.ReadHistory_DayDJ(a, &H2000 + (Kind - 2) * &H100, Num, 101))
        End Select
    End Sub
#End Region

#Region "基本参数和电能"
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        LocalData.CommandName = "读参数配置"
        ReadCmd("读取基本配置参数", Function(d, a) d.ReadPara(a))
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Dim objData As New MIVOTIX_DTSD206_3000Driver.ModuleValue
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
        objData.I0 = Val(TxtSetI0.Text.Trim)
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
        ReadCmd("设置基本参数项", Function(d, a) d.SetPara(a, objData))
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "SDLC9033" Then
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
            Case 8
                LocalData.CommandName = "读组合无功电能"
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecZHWG(a))
        End Select
    End Sub

    ''' <summary>
    ''' Writes the shown values of the chosen energy kind; the label text before the colon names
    ''' each value, as ClearDN hands them on.
    ''' </summary>
    Private Sub BtnSetDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN.Click
        Dim mv As New MIVOTIX_DTSD206_3000Driver.ModuleValue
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

#Region "费率时段"
    ''' <summary>
    ''' The row a ReadTimeRate reply belongs to (the periods are read one after another).
    ''' </summary>
    Private FLIndex As Integer

    ''' <summary>
    ''' 确定: one grid row per tariff period (1-14); 99 marks a period not configured.
    ''' </summary>
    Private Sub CmdFLSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFLSD.Click
        If Val(TxtFLNum.Text) < 1 Or Val(TxtFLNum.Text) > 14 Then
            MessageBox.Show("费率时段数应为1-14")
            Exit Sub
        End If
        DataGridView1.Rows.Clear()
        For i As Integer = 1 To Val(TxtFLNum.Text)
            DataGridView1.Rows.Add("第" & i & "时段", "99", "99", "99")
        Next
    End Sub

    Private Sub CmdReadFL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadFL.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).IsNewRow Then Exit For
            FLIndex = i
            LocalData.CommandName = "读费率时段"
            Dim Index As Integer = i
            ReadCmd("读取费率时段", Function(d, a) d.ReadTimeRate(a, Index))
            Delay(mWaitValue + 500)
        Next
    End Sub

    Private Sub CmdSetFL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetFL.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).IsNewRow Then Exit For
            Dim R As DataGridViewRow = DataGridView1.Rows(i)
            If Val(R.Cells(1).Value) < 1 Or Val(R.Cells(1).Value) > 4 Or Val(R.Cells(2).Value) > 23 Or Val(R.Cells(3).Value) > 59 Then
                MessageBox.Show("费率:1-4  时:0-23  分:0-59")
                Exit Sub
            End If
        Next
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).IsNewRow Then Exit For
            Dim R As DataGridViewRow = DataGridView1.Rows(i)
            Dim mv As New MIVOTIX_DTSD206_3000Driver.ModuleValue
            mv.TimeRateNum = Val(R.Cells(1).Value) - 1
            mv.TimeRateHour = Val(R.Cells(2).Value)
            mv.TimeRateMinute = Val(R.Cells(3).Value)
            Dim Index As Integer = i
            ReadCmd("设置费率时段", Function(d, a) d.SetTimeRate(a, mv, Index))
            Delay(mWaitValue + 500)
        Next
    End Sub
#End Region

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
                Names = New String() {"A相正向有功电能", "A相反向有功电能", "B相正向有功电能", "B相反向有功电能", "C相正向有功电能", "C相反向有功电能"}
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
    Private Sub DataDeal206(ByVal Data() As Byte)
        Dim Dc As New MIVOTIX_DTSD206_3000Driver
        Dim Dr As MIVOTIX_DTSD206_3000Driver.ModuleValue
        Dr = Dc.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Dr Is Nothing Then
            Me.Lblinf.Text = "通讯失败"
            Me.TL2.Text = "通讯失败"
            Exit Sub
        End If
        Select Case Dr.DataType
            Case MIVOTIX_DTSD206_3000Driver.CommandType.SearchData
                Me.IsFirstSelectTab = True
                If Me.RadioButton1.Checked Then
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    Me.RadioButton1.Enabled = True
                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = Dr.Addr
                    Me.TxtU0.Text = Dr.U0
                    Me.TxtI0.Text = Dr.I0
                    Me.TxtUbb.Text = Dr.Ubb
                    Me.TxtIbb.Text = Dr.Ibb
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(Dr.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf Me.RadioButton2.Checked Then
                    Me.LVAddr.BeginUpdate()
                    Dim Itm As New ListViewItem("")
                    Me.LVAddr.Items.Add(Itm)
                    Itm.SubItems.Add(Dr.Addr)
                    Itm.SubItems.Add(Dr.ModType)
                    Itm.SubItems.Add(Dr.U0)
                    Itm.SubItems.Add(Dr.I0)
                    Itm.SubItems.Add(Dr.Ubb)
                    Itm.SubItems.Add(Dr.Ibb)
                    Me.LVAddr.EndUpdate()
                End If
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadDcs, MIVOTIX_DTSD206_3000Driver.CommandType.ReadElec
                Dim Obj() As Object = {IIf(Dr.DataType = MIVOTIX_DTSD206_3000Driver.CommandType.ReadDcs, Me.LVDCS, Me.LvDN), Dr.ValueHsh}
                Me.Invoke(Me.mChangeText, Obj)
                LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr.ValueHsh, Me.CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest")
                Me.TL2.Text = IIf(Dr.DataType = MIVOTIX_DTSD206_3000Driver.CommandType.ReadDcs, "读电参数成功", "读电能成功")
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadDCSSJ
                Me.Invoke(Me.mChangeText, New Object() {Me.Lv1, Dr.ValueHsh})
                Me.TL2.Text = "读实际值电参数成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadElecSJ
                Me.Invoke(Me.mChangeText, New Object() {Me.LV2, Dr.ValueHsh})
                Me.TL2.Text = "读实际值电能成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadXB1
                Me.Invoke(Me.mChangeText, New Object() {Me.LVXB1, Dr.ValueHsh})
                Me.TL2.Text = "读谐波成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadXB2
                Me.Invoke(Me.mChangeText, New Object() {Me.LVXB2, Dr.ValueHsh})
                Me.TL2.Text = "读谐波成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadHis_FH, MIVOTIX_DTSD206_3000Driver.CommandType.ReadHis_FHXB, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.ReadHis_DayDJ, MIVOTIX_DTSD206_3000Driver.CommandType.ReadHis_DayJS, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.ReadHis_DSDJ, MIVOTIX_DTSD206_3000Driver.CommandType.ReadHis_SSDJ, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.ReadHis_ZDDJ
                Me.Invoke(Me.mChangeText, New Object() {Me.LVHis, Dr.ValueHsh})
                Me.TL2.Text = "读历史记录成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadHis_SJ
                Me.Invoke(Me.mChangeText, New Object() {Me.LvHis_SJ, Dr.ValueHsh})
                Me.TL2.Text = "读事件记录成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadTimeRate
                If FLIndex < DataGridView1.Rows.Count Then
                    DataGridView1.Rows(FLIndex).Cells(1).Value = Dr.TimeRateNum + 1
                    DataGridView1.Rows(FLIndex).Cells(2).Value = Dr.TimeRateHour
                    DataGridView1.Rows(FLIndex).Cells(3).Value = Dr.TimeRateMinute
                End If
                Me.TL2.Text = "读费率时段成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.SetTimeRate
                Me.TL2.Text = "设置费率时段成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadLostNum
                Me.TxtElecLost.Text = Dr.LostNum
                Me.TL2.Text = "读掉电次数成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadPara
                Me.TxtSetI0.Text = Dr.I0
                Me.TxtSetAddr.Text = Dr.Addr
                Me.CmbDtAddr.Text = Dr.Addr
                Me.CmbSetBTL.SelectedIndex = Dr.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = Dr.VerfyIndex
                Me.TxtSetUbb.Text = Dr.Ubb
                Me.TxtSetIbb.Text = Dr.Ibb
                Me.TxtSetMC.Text = Dr.MCData
                Me.RA0.Checked = Dr.IAfx : Me.RA1.Checked = Not Dr.IAfx
                Me.RB0.Checked = Dr.IBfx : Me.RB1.Checked = Not Dr.IBfx
                Me.RC0.Checked = Dr.ICfx : Me.RC1.Checked = Not Dr.ICfx
                If Not Dr.ZXStr Is Nothing AndAlso Not Dr.ZXStr.Trim = "" Then
                    For i As Integer = 0 To 5
                        Dim Chk As CheckBox = DirectCast(Me.Gpara.Controls("ChkZX" & i), CheckBox)
                        Chk.Checked = (CDbl(Mid(Dr.ZXStr, i + 1, 1)) = 1)
                    Next
                End If
                Me.TL2.Text = "读基本电参数成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.SetPara
                SetParaDeal()
                Me.TL2.Text = "设置基本电参数成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.ReadSJEelcZHYG, MIVOTIX_DTSD206_3000Driver.CommandType.ReadSJElecZXYG, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.ReadSJElecFXYG, MIVOTIX_DTSD206_3000Driver.CommandType.ReadSJElecZHWG1, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.ReadSJElecZHWG2, MIVOTIX_DTSD206_3000Driver.CommandType.ReadSJElec4XX, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.ReadSJElecWG, MIVOTIX_DTSD206_3000Driver.CommandType.ReadSJElecYG, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.ReadZHWG
                For i As Integer = 0 To Dr.DNArr.Count - 1
                    Dim Txt As TextBox = DirectCast(Me.Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Txt.Text = Dr.DNArr(i)
                Next
                Me.TL2.Text = "读电能成功"
            Case MIVOTIX_DTSD206_3000Driver.CommandType.SetSJEelcZHYG, MIVOTIX_DTSD206_3000Driver.CommandType.SetSJElecZXYG, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.SetSJElecFXYG, MIVOTIX_DTSD206_3000Driver.CommandType.SetSJElecZHWG1, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.SetSJElecZHWG2, MIVOTIX_DTSD206_3000Driver.CommandType.SetSJElec4XX, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.SetSJElecWG, MIVOTIX_DTSD206_3000Driver.CommandType.SetSJElecYG, _
                 MIVOTIX_DTSD206_3000Driver.CommandType.SetZHWG
                Me.TL2.Text = "设置电能成功"
        End Select
    End Sub
End Class
