Imports System.Threading

''' <summary>
''' FrmEX2's link (serial, TCP, UDP), the search, the list, gathering and storage, and the
''' handlers of the parameter, limit and switch commands.
''' </summary>
Partial Public Class FrmEX2
    Inherits System.Windows.Forms.Form

#Region "通讯连接"

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    LocalData.SerialPort1 = New System.IO.Ports.SerialPort
                    If Not LocalData.SerialPort1.IsOpen Then
                        Try
                            LocalData.SerialPort1.PortName = LocalData.PortName
                            LocalData.SerialPort1.Open()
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
                            ButnStop.Enabled = False
                            ButnStartServe.Enabled = True
                            Exit Sub
                        End Try
                    Else
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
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
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A module that registers with the server becomes the one the commands go to.
    ''' </summary>
    Private Sub GPRSOnLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            SelectedID = ID.ToString.Trim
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
                If LocalData.SerialPort1 IsNot Nothing Then
                    LocalData.SerialPort1.Close()
                    TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经关闭."
                End If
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

    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then
                    LocalData.Delay(mWaitValue)
                    Dim Num As Integer = CType(Com, SerialPort).BytesToRead
                    Dim ComBuf(Num - 1) As Byte
                    CType(Com, SerialPort).Read(ComBuf, 0, ComBuf.Length)
                    Invoke(mShowMsgStr, 0, ComBuf)
                    RaiseEvent ReceiveD(0, ComBuf)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    ''' <summary>
    ''' Common send path, as in the sibling forms.
    ''' </summary>
    Private Sub SendCmd(ByVal cmd() As Byte, ByVal StateStr As String)
        LocalData.AddArr(cmd, True)
        mWaitValue = Val(TxtPause.Text.Trim) * 1000
        Select Case CmbCommModel.Text
            Case "串口"
                mSendLength = UBound(cmd) + 1
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                TL2.Text = "通讯状态: " & StateStr & "..."
            Case "UDP"
                UDP.Send(Val(SelectedID), cmd)
            Case "TCP"
                TCP.Send(SelectedID, cmd)
        End Select
    End Sub

    Private Sub SendError(ByVal ex As Exception, ByVal JobStr As String)
        If LocalData.SerialPort1 Is Nothing OrElse LocalData.SerialPort1.IsOpen = False Then
            MessageBox.Show("请先打开串口")
            Exit Sub
        End If
        LocalData.RecordError(LocalData.EquipData.ModName.Trim & JobStr & " 报错:" & ex.Message & "时间:" & Now.ToString)
    End Sub

#End Region

#Region "列表"

    Private Sub DoChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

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

#End Region

#Region "搜索"

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If RadioButton1.Checked And (Not RadioButton2.Checked) Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf (Not RadioButton1.Checked) And RadioButton2.Checked Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            IsFindMod = False

            Dim Exx As New EX25463
            Dim Cmd() As Byte = Exx.SingleSearch(0)
            LocalData.AddArr(Cmd, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    If LocalData.SerialPort1.IsOpen = False Then
                        LocalData.SerialPort1.Open()
                    End If
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                    '自动检测波特率
                    Dim TempArr() As String = LocalData.EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim UartArr() As String = LocalData.EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For i As Integer = 0 To UartArr.Length - 1
                        For j As Integer = 0 To TempArr.Length - 1
                            If IsStopSingleSearch = True Or IsFindMod = True Then
                                Exit Sub
                            End If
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
                                Case "2"
                                    LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                            End Select
                            LocalData.SerialPort1.Open()
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                            LocalData.P_BTL = TempArr(j).Trim
                            LocalData.ComSettings = UartArr(i).Trim
                            LocalData.Delay(mWaitValue + 530)
                        Next
                    Next
                    If IsFindMod = False Then
                        LocalData.Delay(2000)
                        If IsFindMod = False Then
                            Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                            BtnStopZNJC_Click(sender, e)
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

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
            LocalData.SerialPort1.Open()
        End If
        If (Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text)) Or (Val(TxtStartAddr.Text) < 0) Or (Val(TxtStopAddr.Text) > 247) Then
            MessageBox.Show("搜索的地址范围不对")
        Else
            LVAddr.Items.Clear()
            TimSearchData.Enabled = True
            StartAddr = Val(TxtStartAddr.Text)
            StopAddr = Val(TxtStopAddr.Text)
            SearchAddr = StartAddr
            TxtStartAddr.Enabled = False
            TxtStopAddr.Enabled = False
            BtnStartSearch.Enabled = False
            BtnStopSearch.Enabled = True
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
        End If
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
            Dim Exx As New EX25463
            SendCmd(Exx.SingleSearch(SearchAddr), "正在搜索设备")
            TimSearchData.Interval = mWaitValue + 200
            SearchAddr += 1
        Catch ex As Exception
            ' Any error ends the search. A closed serial port is reported as such; other errors
            ' are logged.
            BtnStopSearch_Click(sender, e)
            If CmbCommModel.Text = "串口" AndAlso (LocalData.SerialPort1 Is Nothing OrElse Not LocalData.SerialPort1.IsOpen) Then
                MessageBox.Show("请先打开串口")
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "搜索设备 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For i As Integer = 0 To LVAddr.SelectedItems.Count - 1
                Dim TempItems As ListViewItem = LVAddr.SelectedItems.Item(i)
                TxtAddr.Text = TempItems.SubItems.Item(1).Text.Trim
                LabelModeName.Text = TempItems.SubItems.Item(2).Text.Trim
                TxtU0.Text = TempItems.SubItems.Item(3).Text.Trim
                TxtI0.Text = TempItems.SubItems.Item(4).Text.Trim
                TxtUbb.Text = TempItems.SubItems.Item(5).Text.Trim
                TxtIbb.Text = TempItems.SubItems.Item(6).Text.Trim
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then
            If (Val(TxtAddr.Text) < 1) Or (Val(TxtAddr.Text) > 247) Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            If IsFirstSelectTab Then
                IsFirstSelectTab = False
                If RadioButton1.Checked Then
                    ReDim LocalData.ModAddr(0 To 0)
                    ReDim LocalData.ModU0(0 To 0)
                    ReDim LocalData.ModI0(0 To 0)
                    ReDim LocalData.Modubb(0 To 0)
                    ReDim LocalData.ModIbb(0 To 0)
                    LocalData.ModAddr(0) = Val(TxtAddr.Text)
                    LocalData.ModU0(0) = Val(TxtU0.Text)
                    LocalData.ModI0(0) = Val(TxtI0.Text)
                    LocalData.Modubb(0) = Val(TxtUbb.Text)
                    LocalData.ModIbb(0) = Val(TxtIbb.Text)
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0
                ElseIf RadioButton2.Checked Then
                    Dim ModNum As Integer = LVAddr.Items.Count
                    ReDim LocalData.ModAddr(0 To ModNum - 1)
                    ReDim LocalData.ModU0(0 To ModNum - 1)
                    ReDim LocalData.ModI0(0 To ModNum - 1)
                    ReDim LocalData.Modubb(0 To ModNum - 1)
                    ReDim LocalData.ModIbb(0 To ModNum - 1)
                    CmbDtAddr.Items.Clear()
                    For i As Integer = 0 To ModNum - 1
                        LocalData.ModAddr(i) = LVAddr.Items(i).SubItems(1).Text.Trim
                        LocalData.ModU0(i) = LVAddr.Items(i).SubItems(3).Text.Trim
                        LocalData.ModI0(i) = LVAddr.Items(i).SubItems(4).Text.Trim
                        LocalData.Modubb(i) = LVAddr.Items(i).SubItems(5).Text.Trim
                        LocalData.ModIbb(i) = LVAddr.Items(i).SubItems(6).Text.Trim
                        CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim)
                    Next
                    If CmbDtAddr.Items.Count > 0 Then
                        CmbDtAddr.SelectedIndex = 0
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "采集与存储"

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            Dim Exx As New EX25463
            LoopModNum = Math.Max(CmbDtAddr.SelectedIndex, 0)
            LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址"
            SendCmd(Exx.ReadData(Val(CmbDtAddr.Text)), "正在采集电参数")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(Exx.ReadElec(Val(CmbDtAddr.Text)), "正在采集电能")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "手动读取电参数和电能")
        End Try
    End Sub

    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            If IsStopGather Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked Then
                If LoopModNum > UBound(LocalData.ModAddr) Then
                    LoopModNum = 0
                End If
                CmbDtAddr.SelectedIndex = LoopModNum
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
            End If
            LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
            Dim Exx As New EX25463
            SendCmd(Exx.ReadData(LocalData.ModAddr(LoopModNum)), "正在采集电参数")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(Exx.ReadElec(LocalData.ModAddr(LoopModNum)), "正在采集电能")
            LocalData.Delay(mWaitValue + 1000)
            If CheckXunHuan.Checked Then
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        TimReadData.Enabled = True
        IsStopGather = False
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

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked Then
            GSave.Visible = True
            Dim str As String = "通讯类型,通讯方式,地址,采集时间,电压,电流,有功功率,无功功率,视在功率,功率因数,频率,"
            str &= "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电能,总无功电能"
            LocalData.CreateTestSaveTable(str)
            TimerSave.Enabled = True
        Else
            GSave.Visible = False
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim IsTimeToSave As Boolean = False
            If ChkSave.Checked Then
                If RbtnHour.Checked And (Not RbtnMinute.Checked) Then
                    If ((Now.Hour Mod CDbl(TxtSaveSpan.Text)) = 0) And (Now.Minute = 0) Then
                        IsTimeToSave = True
                    End If
                Else
                    If (Now.Minute Mod CDbl(TxtSaveSpan.Text)) = 0 Then
                        IsTimeToSave = True
                    End If
                End If
                If IsTimeToSave Then
                    LocalData.SaveHis()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim Dtable As DataTable = Logic.GetDataTable("select * from 存储设置 ")
        If Dtable.Rows.Count > 0 Then
            For Each ROW As DataRow In Dtable.Rows
                If RbtnHour.Checked And (Not RbtnMinute.Checked) Then
                    ROW("存储类型") = "小时"
                Else
                    ROW("存储类型") = "分钟"
                End If
                ROW("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(Dtable)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

#End Region

#Region "设备参数"

    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Try
            Dim Exx As New EX25463
            SendCmd(Exx.ReadPara(Val(CmbDtAddr.Text)), "正在读取基本参数")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取基本参数")
        End Try
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Try
            If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                MsgBox("设备地址超出1～247范围", vbInformation, "系统提示")
                Exit Sub
            End If
            Dim Exx As New EX25463
            Dim Mv As New EX25463.ModuleValue
            Mv.Addr = Val(TxtSetAddr.Text)
            Mv.BtlIndex = CmbSetBTL.SelectedIndex
            Mv.ParityIndex = CmbSetVerfy.SelectedIndex
            Mv.Ubb = Val(TxtSetUbb.Text)
            Mv.Ibb = Val(TxtSetIbb.Text)
            Mv.UpdateTime = TxtUpdateTime.Text.Trim
            Mv.BGlightTime = TxtBGLight.Text.Trim
            Mv.IsLX = ChkLX.Checked
            Mv.LXTime = TxtLX.Text.Trim
            Mv.ISXSPQ = ChkShow.Checked
            Mv.IsBJEnable = ChkWarn.Checked
            Mv.ISkglWarn = ChkWarnKG.Checked
            Mv.IsYfh = ChkWarnData.Checked
            Mv.IsDLZX = ChkZX.Checked
            SendCmd(Exx.SetPara(Val(CmbDtAddr.Text), Mv), "正在设置基本参数")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置基本参数")
        End Try
    End Sub

    Private Sub BtnRead645Addr115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead645Addr115.Click
        Try
            Dim Exx As New EX25463
            LocalData.CommandName = "读645地址"
            SendCmd(Exx.Read645Addr(Val(CmbDtAddr.Text)), "正在读取设备的645地址")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取设备的645地址")
        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If RadioButton3.Checked = True Then
            TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim, 2)
            TxtMonth.Text = Microsoft.VisualBasic.Right("00" + Now.Month.ToString.Trim, 2)
            TxtDay.Text = Microsoft.VisualBasic.Right("00" + Now.Day.ToString.Trim, 2)
            TxtHour.Text = Microsoft.VisualBasic.Right("00" + Now.Hour.ToString.Trim, 2)
            TxtMinute.Text = Microsoft.VisualBasic.Right("00" + Now.Minute.ToString.Trim, 2)
            TxtSecond.Text = Microsoft.VisualBasic.Right("00" + Now.Second.ToString.Trim, 2)
        End If
    End Sub

    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        Try
            Dim Exx As New EX25463
            LocalData.CommandName = "读时钟"
            SendCmd(Exx.ReadTime(Val(CmbDtAddr.Text)), "正在读取时钟")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取时钟")
        End Try
    End Sub

    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        Try
            If Not IsNumeric(TxtYear.Text) Or Not IsNumeric(TxtMonth.Text) Or Not IsNumeric(TxtDay.Text) Or Not IsNumeric(TxtHour.Text) Or Not IsNumeric(TxtMinute.Text) Or Not IsNumeric(TxtSecond.Text) Then
                MsgBox("时间设定值必须为数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Val(TxtMonth.Text) < 1 Or Val(TxtMonth.Text) > 12 Then
                MsgBox("月份设定值超出1～12", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31 Then
                MsgBox("日期设定值超出1～31", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Val(TxtHour.Text) < 0 Or Val(TxtHour.Text) > 23 Then
                MsgBox("小时设定值超出0～23小时", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            If Val(TxtMinute.Text) < 0 Or Val(TxtMinute.Text) > 59 Or Val(TxtSecond.Text) < 0 Or Val(TxtSecond.Text) > 59 Then
                MsgBox("分钟或秒设定值超出0～59", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            Dim Exx As New EX25463
            Dim Mv As New EX25463.ModuleValue
            ' The clock registers hold BCD, as the read side shows them in hex.
            Mv.Years = Val("&H" & TxtYear.Text.Trim)
            Mv.Months = Val("&H" & TxtMonth.Text.Trim)
            Mv.Days = Val("&H" & TxtDay.Text.Trim)
            Mv.Hours = Val("&H" & TxtHour.Text.Trim)
            Mv.Minutes = Val("&H" & TxtMinute.Text.Trim)
            Mv.Seconds = Val("&H" & TxtSecond.Text.Trim)
            SendCmd(Exx.SetTime(Val(CmbDtAddr.Text), Mv), "正在设置时钟")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置时钟")
        End Try
    End Sub

#End Region

#Region "越限与开关量"

    Private Sub BtnReadWarn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadWarn.Click
        Try
            Dim Exx As New EX25463
            LocalData.CommandName = ""
            SendCmd(Exx.ReadYX(Val(CmbDtAddr.Text)), "正在读取越限显示")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取越限显示")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim Exx As New EX25463
            SendCmd(Exx.ClearYX(Val(CmbDtAddr.Text)), "正在清除越限显示")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "清除越限显示")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        For Each lNode As ListViewItem In LVWarn.Items
            lNode.SubItems(2).Text = ""
        Next
    End Sub

    Private Sub BtnSetSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSX.Click
        Try
            Dim Exx As New EX25463
            Dim Mv As New EX25463.ModuleValue
            LoopModNum = Math.Max(CmbDtAddr.SelectedIndex, 0)
            Mv.U0 = LocalData.ModU0(LoopModNum)
            Mv.I0 = LocalData.ModI0(LoopModNum)
            Mv.Ubb = LocalData.Modubb(LoopModNum)
            Mv.Ibb = LocalData.ModIbb(LoopModNum)
            Mv.IsYfh = ChkWarnData.Checked
            For i As Integer = 0 To 6
                Mv.WarnDataUp(i) = GroupBox5.Controls.Item("TxtWarns5" & i.ToString.Trim).Text.Trim
                Mv.WarnDataDown(i) = GroupBox5.Controls.Item("TxtWarnx5" & i.ToString.Trim).Text.Trim
            Next
            SendCmd(Exx.SetWarnData(Val(CmbDtAddr.Text), Mv, True), "正在设置报警上限")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(Exx.SetWarnData(Val(CmbDtAddr.Text), Mv, False), "正在设置报警下限")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置报警上下限")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim Exx As New EX25463
            SendCmd(Exx.ReadYaoXin(Val(CmbDtAddr.Text), 0), "正在读取继电器输出状态")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(Exx.ReadYaoXin(Val(CmbDtAddr.Text), 1), "正在读取开关量输入状态")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取开关量状态")
        End Try
    End Sub

    ''' <summary>
    ''' POutOff0/1 are shown while the output is open: clicking one closes it (FF 00). POutOn0/1
    ''' open it again.
    ''' </summary>
    Private Sub CloseGKG(ByVal sender As Object, ByVal e As System.EventArgs)
        SetGKG(sender, 0)
    End Sub

    Private Sub OpenGKG(ByVal sender As Object, ByVal e As System.EventArgs)
        SetGKG(sender, 1)
    End Sub

    Private Sub SetGKG(ByVal sender As Object, ByVal State As Byte)
        Try
            Dim Index As Integer = CInt(Microsoft.VisualBasic.Right(CType(sender, PictureBox).Name.Trim, 1))
            Dim Exx As New EX25463
            Dim Mv As New EX25463.ModuleValue
            Mv.ArrSwitchState(Index) = State
            SendCmd(Exx.SetYaoxin(Val(CmbDtAddr.Text), Index, Mv), "正在设置继电器输出")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置继电器输出")
        End Try
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "IXTETOR9033A" Then
            Panel1.Enabled = True
        Else
            Panel1.Enabled = False
        End If
    End Sub

#End Region

End Class
