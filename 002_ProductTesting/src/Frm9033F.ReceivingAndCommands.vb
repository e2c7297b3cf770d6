Imports System.IO.Ports
Imports System.Threading

Partial Public Class Frm9033F
    Inherits System.Windows.Forms.Form

    '协议类型(与CmbProtocol的顺序一致)
    Enum Protocol
        ASCII = 0
        Hex = 1
        MOdBusASCII = 2
        MOdBusRTU = 3
    End Enum

#Region "初始化本地搜索的控件"
    Private Sub InitSearchListView(ByVal IsModbus As Boolean)
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("U0", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("I0", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("Ubb", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("Ibb", 40, HorizontalAlignment.Center)
    End Sub
#End Region

#Region "初始化创建表格"
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub
#End Region

    '显示一个列表地址，把字典里一组数据填充到ListView
    Private Function AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim mValue As String = ""
        Dim mItem As ListViewItem
        Dim i As Integer, arr() As String, k As Integer
        For Each mItem In LV.Items
            For i = 0 To Hsh.Count - 1
                If mItem.SubItems(1).Text = Hsh.Keys(i).Trim() Then
                    mValue = Hsh.Values(i).ToString.Trim()
                    arr = mValue.Trim.Split(",")
                    If mItem.SubItems.Count > 2 Then
                        For k = 0 To arr.Length - 1
                            mItem.SubItems(k + 2).Text = arr(k)
                        Next
                    Else
                        For k = 0 To arr.Length - 1
                            mItem.SubItems.Add(arr(k))
                        Next
                    End If
                    Exit For
                End If
            Next
        Next
    End Function

    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        Dim tItem As ListViewItem, tColValues() As String
        LV.Items.Clear()
        LV.BeginUpdate()
        tColValues = ColStr.Split(",")
        For c As Integer = 0 To tColValues.Length - 1
            tItem = New ListViewItem("")
            LV.Items.Add(tItem)
            tItem.SubItems.Add(tColValues(c).Trim)
        Next c
        LV.EndUpdate()
    End Sub

    '刷新列表(mChangeText)
    Private Sub ChangeControlValue(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

#Region "串口接收"
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Dim mDStr As String
        Dim mReceiveLen As Integer
        Dim mData() As Byte
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then
                    Delay(mWaitValue)
                    If (LocalData.EquipData.ProtocolType = Protocol.ASCII Or LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII) And LocalData.CommandName <> "读广播" And LocalData.CommandName <> "设置广播" Then
                        mDStr = CType(Com, SerialPort).ReadExisting()
                        RaiseEvent ReceiveStr(0, mDStr)
                    Else
                        mReceiveLen = CType(Com, SerialPort).BytesToRead()
                        ReDim mData(mReceiveLen - 1)
                        CType(Com, SerialPort).Read(mData, 0, mData.Length)
                        RaiseEvent ReceiveD(0, mData)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            ' The network servers hand every frame over as bytes; ASCII protocols parse text, a broadcast answer (head 6C 63) stays bytes.
            If LocalData.EquipData.ProtocolType = Protocol.ASCII Or LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                If Data.Length > 1 AndAlso Data(0) = &H6C AndAlso Data(1) = &H63 Then
                    Me.Invoke(New ReceiveDEventHandler(AddressOf DataDeal), ID, Data)
                    Exit Sub
                End If
                DataReceiveEventASC(ID, System.Text.Encoding.ASCII.GetString(Data))
                Exit Sub
            End If
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set() '通知分析线程
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataReceiveEventASC(ByVal ID As Long, ByVal Data As String)
        Try
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set() '通知分析线程
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "数据处理"
    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            LocalData.AddArr(data, False)
            Dim cls As New IXTETOR9033F
            DataDeal9033F(cls.DealData(data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum)))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data As String)
        Try
            If data = "" Then Exit Sub
            LocalData.AddArr(data, False)
            Dim cls As New IXTETOR9033F
            DataDeal9033F(cls.DealData(data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum)))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataDeal9033F(ByVal mv As IXTETOR9033F.ModuleValue)
        If mv Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Select Case mv.DataType
            Case IXTETOR9033F.CommandType.SearchData
                If TabControl1.SelectedIndex <> 0 Then
                    '配置页读参数: 设备在应答的串口线路和协议上
                    TxtSetAddr.Text = mv.Addr
                    If CmbCommModel.Text = "串口" Then
                        CmbSetBTL.Text = LocalData.P_BTL
                        CmbSetVerfy.Text = LocalData.ComSettings.Trim
                    End If
                    CmbSetProtocol.SelectedIndex = LocalData.EquipData.ProtocolType
                    TL2.Text = "读配置成功"
                ElseIf RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = mv.Addr
                    TxtU0.Text = mv.U0
                    TxtI0.Text = mv.I0
                    TxtUbb.Text = mv.Ubb
                    TxtIbb.Text = mv.Ibb
                    LabelModeName.Text = mv.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(mv.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                Else
                    Dim item As ListViewItem
                    LVAddr.BeginUpdate()
                    item = New ListViewItem("")
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(mv.Addr)
                    item.SubItems.Add(mv.ModType)
                    item.SubItems.Add(mv.U0)
                    item.SubItems.Add(mv.I0)
                    item.SubItems.Add(mv.Ubb)
                    item.SubItems.Add(mv.Ibb)
                    LVAddr.EndUpdate()
                End If
            Case IXTETOR9033F.CommandType.ReadUI
                '读量程和变比: Button8 单台(TxtAddr), Button9 列表中的每一台(SelLItem)
                If SelLItem IsNot Nothing Then
                    SelLItem.SubItems(3).Text = mv.U0
                    SelLItem.SubItems(4).Text = mv.I0
                    SelLItem.SubItems(5).Text = mv.Ubb
                    SelLItem.SubItems(6).Text = mv.Ibb
                Else
                    TxtU0.Text = mv.U0
                    TxtI0.Text = mv.I0
                    TxtUbb.Text = mv.Ubb
                    TxtIbb.Text = mv.Ibb
                End If
                TxtSetUbb.Text = mv.Ubb
                TxtSetIbb.Text = mv.Ibb
                TL2.Text = "读量程和变比成功"
            Case IXTETOR9033F.CommandType.ReadData, IXTETOR9033F.CommandType.ReadPAsc
                Invoke(mChangeText, LVDCS, mv.ValueHsh)
                LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mv.ValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest", CmbProtocol.Text.Trim)
                TL2.Text = "读电参数成功"
            Case IXTETOR9033F.CommandType.ReadElec
                If mv.ValueHsh IsNot Nothing AndAlso mv.ValueHsh.Count > 0 Then
                    Invoke(mChangeText, LvDN, mv.ValueHsh)
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mv.ValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest", CmbProtocol.Text.Trim)
                End If
                mDnArr = mv.DnArr
                For i As Integer = 0 To mv.DnArr.Count - 1
                    If Panel1.Controls.ContainsKey("TxtDN" & i) Then Panel1.Controls("TxtDN" & i).Text = Format(mv.DnArr(i), "0.000")
                Next
                TL2.Text = "读电能成功"
            Case IXTETOR9033F.CommandType.ReadPara, IXTETOR9033F.CommandType.ReadParaGB
                TxtSetAddr.Text = mv.Addr
                If Val(mv.Btlindex) - 3 >= 0 And Val(mv.Btlindex) - 3 < CmbSetBTL.Items.Count Then CmbSetBTL.SelectedIndex = Val(mv.Btlindex) - 3
                If Val(mv.VerfyIndex) < CmbSetVerfy.Items.Count Then CmbSetVerfy.SelectedIndex = Val(mv.VerfyIndex)
                CmbSetProtocol.SelectedIndex = mv.ProtocolIndex
                TL2.Text = "读配置成功"
            Case IXTETOR9033F.CommandType.ReadKG
                '开关量输入和继电器输出
                PINOn0.Visible = (mv.KGIn0 = "1")
                PINOff0.Visible = Not PINOn0.Visible
                PINOn1.Visible = (mv.KGIn1 = "1")
                PINOff1.Visible = Not PINOn1.Visible
                POutOn0.Visible = (mv.KGOut = "1")
                POutOff0.Visible = Not POutOn0.Visible
                If Val(mv.AlarmPara) < CmbPara.Items.Count Then CmbPara.SelectedIndex = Val(mv.AlarmPara)
                TxtWarnUP.Text = mv.AlarmUP
                TxtWarnDown.Text = mv.AlarmDown
                TL2.Text = "读开关成功"
            Case IXTETOR9033F.CommandType.ReadComputeWG
                ROpen.Checked = mv.WGCompute
                Rclose.Checked = Not mv.WGCompute
                TL2.Text = "读无功功率算法成功"
            Case IXTETOR9033F.CommandType.SetPara, IXTETOR9033F.CommandType.SetParaGB
                TL2.Text = "设置基本参数成功"
            Case IXTETOR9033F.CommandType.SetBB
                TL2.Text = "设置变比成功"
            Case IXTETOR9033F.CommandType.SetKG
                TL2.Text = "设置开关成功"
            Case IXTETOR9033F.CommandType.SetAlarm
                TL2.Text = "设置报警成功"
            Case IXTETOR9033F.CommandType.SetComputeWG
                TL2.Text = "设置无功功率算法成功"
            Case IXTETOR9033F.CommandType.ClearElec
                TL2.Text = "清除电能成功"
        End Select
    End Sub
#End Region

    '发送命令
    Private Sub SendCmd(ByVal cmd() As Byte, ByVal StateStr As String)
        LocalData.AddArr(cmd, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mSendLength = UBound(cmd) + 1
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                TL2.Text = "通讯状态：" & StateStr & "..."
            Case "UDP"
                UDP.Send(Val(SelectedID), cmd)
            Case "TCP"
                TCP.Send(SelectedID, cmd)
        End Select
        LocalData.Delay(mWaitValue + 1000)
    End Sub

    Private Sub SendCmd(ByVal cmd As String, ByVal StateStr As String)
        LocalData.AddArr(cmd, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mSendLength = cmd.Length
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                TL2.Text = "通讯状态：" & StateStr & "..."
            Case "UDP"
                UDP.Send(Val(SelectedID), cmd)
            Case "TCP"
                TCP.Send(SelectedID, cmd)
        End Select
        LocalData.Delay(mWaitValue + 1000)
    End Sub

    '按当前协议发送: ASCII、MODBUS-ASCII 发字符串，十六进制、MODBUS-RTU 发字节
    Private Sub SendCmd(ByVal buf As String, ByVal bufHex() As Byte, ByVal StateStr As String)
        If LocalData.EquipData.ProtocolType = Protocol.ASCII Or LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
            SendCmd(buf, StateStr)
        Else
            SendCmd(bufHex, StateStr)
        End If
    End Sub

    Private Sub CmbProtocol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbProtocol.SelectedIndexChanged
        LocalData.EquipData.ProtocolType = CmbProtocol.SelectedIndex
        ' As in Frm9015 and Frm9033: a new event and parse thread for each protocol, since
        ' AnylizeData takes strings or bytes by the protocol it was waiting under.
        ManualReset = New ManualResetEvent(False)
        ComPortThread = New Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start() '开始线程
    End Sub

    Private Sub ChkGB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkGB.CheckedChanged
        '校验位和协议只有广播指令才发送
        CmbSetVerfy.Enabled = ChkGB.Checked
        CmbSetProtocol.Enabled = ChkGB.Checked
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
            GSingle.Visible = False
            GMax.Visible = True
        End If
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For Each mSelectItem As ListViewItem In LVAddr.SelectedItems
                TxtAddr.Text = mSelectItem.SubItems(1).Text.Trim()
                TxtU0.Text = mSelectItem.SubItems(3).Text.Trim()
                TxtI0.Text = mSelectItem.SubItems(4).Text.Trim()
                TxtUbb.Text = mSelectItem.SubItems(5).Text.Trim()
                TxtIbb.Text = mSelectItem.SubItems(6).Text.Trim()
            Next
        Catch ex As Exception
        End Try
    End Sub

    '串口用端口设置；TCP、UDP 显示服务器地址和端口
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim sql As String = "select * from 存储设置 "
        Dim tb As DataTable = Logic.GetDataTable(sql)
        If tb.Rows.Count > 0 Then
            For Each r As DataRow In tb.Rows
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    r.Item("存储类型") = "小时"
                Else
                    r.Item("存储类型") = "分钟"
                End If
                r.Item("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(tb)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then TxtSaveSpan.Text = 1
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

    '手动读取一次: 与周期采集的一次相同
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        BtnManual.Enabled = False
        IsStopGather = False
        TimReadData_Tick(sender, e)
        IsStopGather = True
        BtnManual.Enabled = True
    End Sub

    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            Dim cls As New IXTETOR9033F
            Dim buf As String = ""
            Dim bufHex() As Byte = Nothing
            CommandName = "搜索设备"
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                buf = cls.SearchCmdAsc(0)
            ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                bufHex = cls.SearchCMDHex(0)
            ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                buf = cls.SearchCMDModAsc(0)
            Else
                bufHex = cls.SearchCmdModBus(0)
            End If
            IsFindMod = False
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                    Dim ValueArr() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim ProValueArr() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For m As Integer = 0 To ProValueArr.Length - 1
                        For k As Integer = 0 To ValueArr.Length - 1
                            If IsStopSingleSearch = True Or IsFindMod = True Then Exit Sub
                            SerialPort1.Close()
                            SerialPort1.BaudRate = CInt(ValueArr(k).Trim())
                            Lblinf.Text = "正在检测:" & ValueArr(k).Trim() & "," & ProValueArr(m).Trim
                            Dim ProValues() As String = ProValueArr(m).Trim.Split(",")
                            Select Case ProValues(0)
                                Case "n"
                                    SerialPort1.Parity = Parity.None
                                Case "e"
                                    SerialPort1.Parity = Parity.Even
                                Case "o"
                                    SerialPort1.Parity = Parity.Odd
                            End Select
                            SerialPort1.DataBits = CInt(ProValues(1).Trim())
                            Select Case ProValues(2)
                                Case "1"
                                    SerialPort1.StopBits = StopBits.One
                                Case "2"
                                    SerialPort1.StopBits = StopBits.Two
                            End Select
                            SerialPort1.Open()
                            P_BTL = CInt(ValueArr(k).Trim())
                            ComSettings = ProValueArr(m).Trim()
                            SendCmd(buf, bufHex, "正在搜索设备")
                        Next
                    Next
                    If IsFindMod = False Then
                        Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        BtnStopZNJC_Click(sender, e)
                    End If
                Case Else
                    SendCmd(buf, bufHex, "正在搜索设备")
            End Select
        Catch ex As Exception
        End Try
    End Sub

    '清除电能(LblClearDN0..4), 先用密码解锁
    Private Sub LblClearDN0_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim LinkBtnName As String = CType(sender, LinkLabel).Name.Trim
        Dim ChtNum As Integer = Val(Strings.Right(LinkBtnName, 1)) '通道号
        Try
            Dim cls As New IXTETOR9033F
            Dim mv As New IXTETOR9033F.ModuleValue
            Dim buf As String = ""
            Dim bufHex() As Byte = Nothing
            LoopModNum = IIf(CmbDtAddr.SelectedIndex < 0, 0, CmbDtAddr.SelectedIndex)
            mv.U0 = ModU0(LoopModNum)
            mv.I0 = ModI0(LoopModNum)
            mv.Ubb = Modubb(LoopModNum)
            mv.Ibb = ModIbb(LoopModNum)
            mv.TDindex = ChtNum
            '只清除所选通道(4 为全部)，其余通道保持读到的值
            BtnReadDN_Click(sender, e)
            For i As Integer = 0 To 3
                If i <> ChtNum And ChtNum <> 4 Then mv.SetElecArr(i) = mDnArr(i)
            Next
            LocalData.CommandName = "清除电能"
            If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                buf = cls.ClearElecAsc(Val(CmbDtAddr.Text), mv)
            ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                bufHex = cls.ClearElecHex(Val(CmbDtAddr.Text), mv)
            ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                buf = cls.ClearElecModAsc(Val(CmbDtAddr.Text), mv)
            Else
                bufHex = cls.ClearElec(Val(CmbDtAddr.Text), mv)
            End If
            SendCmd(buf, bufHex, "正在清除电量")
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "清除" + LinkBtnName + " 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "SDLC9033" Then Panel1.Enabled = True Else Panel1.Enabled = False
    End Sub

    Private Sub BtnReadDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDN.Click
        Try
            Dim cls As New IXTETOR9033F
            LoopModNum = IIf(CmbDtAddr.SelectedIndex < 0, 0, CmbDtAddr.SelectedIndex)
            LocalData.CommandName = ""
            If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                SendCmd(cls.ReadElecAsc(Val(CmbDtAddr.Text)), "正在读取电能")
            ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                SendCmd(cls.ReadElechex(Val(CmbDtAddr.Text)), "正在读取电能")
            ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                SendCmd(cls.ReadElecModAsc(Val(CmbDtAddr.Text)), "正在读取电能")
            Else
                SendCmd(cls.ReadElec(Val(CmbDtAddr.Text)), "正在读取电能")
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Try
            Dim cls As New IXTETOR9033F
            If ChkGB.Checked Then
                LocalData.CommandName = "读广播"
                SendCmd(cls.ReadParaGB(), "正在读取配置")
            Else
                LocalData.CommandName = "读配置"
                If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                    SendCmd(cls.ReadBTLASC(Val(CmbDtAddr.Text)), "正在读取配置")
                ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                    SendCmd(cls.SearchCMDHex(Val(CmbDtAddr.Text)), "正在读取配置")
                ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                    SendCmd(cls.SearchCMDModAsc(Val(CmbDtAddr.Text)), "正在读取配置")
                Else
                    SendCmd(cls.SearchCmdModBus(Val(CmbDtAddr.Text)), "正在读取配置")
                End If
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取配置 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Try
            If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                Exit Sub
            End If
            Dim cls As New IXTETOR9033F
            Dim mv As New IXTETOR9033F.ModuleValue
            mv.Addr = Val(TxtSetAddr.Text)
            mv.Btlindex = CmbSetBTL.SelectedIndex
            mv.VerfyIndex = CmbSetVerfy.SelectedIndex
            mv.ProtocolIndex = CmbSetProtocol.SelectedIndex
            If ChkGB.Checked Then
                LocalData.CommandName = "设置广播"
                SendCmd(cls.SetParaGB(mv), "正在设置基本参数")
            Else
                LocalData.CommandName = "设置地址波特率"
                If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                    SendCmd(cls.SetAddrBtlAsc(Val(CmbDtAddr.Text), mv), "正在设置基本参数")
                ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                    SendCmd(cls.SetParaHex(Val(CmbDtAddr.Text), mv), "正在设置基本参数")
                ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                    SendCmd(cls.SetParaModAsc(Val(CmbDtAddr.Text), mv), "正在设置基本参数")
                Else
                    SendCmd(cls.SetPara(Val(CmbDtAddr.Text), mv), "正在设置基本参数")
                End If
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置基本参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '设置变比
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim cls As New IXTETOR9033F
            Dim mv As New IXTETOR9033F.ModuleValue
            mv.Ubb = Val(TxtSetUbb.Text)
            mv.Ibb = Val(TxtSetIbb.Text)
            LocalData.CommandName = "设置变比"
            If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                SendCmd(cls.SetBBasc(Val(CmbDtAddr.Text), mv), "正在设置变比")
            ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                SendCmd(cls.SetBBHex(Val(CmbDtAddr.Text), mv), "正在设置变比")
            ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                SendCmd(cls.SetBBModAsc(Val(CmbDtAddr.Text), mv), "正在设置变比")
            Else
                SendCmd(cls.SetBB(Val(CmbDtAddr.Text), mv), "正在设置变比")
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置变比 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '读取变比
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SelLItem = Nothing
        TxtAddr.Text = CmbDtAddr.Text
        Button8_Click(sender, e)
    End Sub

    '设置报警上下限
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim cls As New IXTETOR9033F
            Dim mv As New IXTETOR9033F.ModuleValue
            LoopModNum = IIf(CmbDtAddr.SelectedIndex < 0, 0, CmbDtAddr.SelectedIndex)
            mv.U0 = ModU0(LoopModNum)
            mv.I0 = ModI0(LoopModNum)
            mv.Ubb = Modubb(LoopModNum)
            mv.Ibb = ModIbb(LoopModNum)
            mv.AlarmPara = CmbPara.SelectedIndex
            mv.AlarmUP = Val(TxtWarnUP.Text)
            mv.AlarmDown = Val(TxtWarnDown.Text)
            LocalData.CommandName = "设置报警"
            If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                SendCmd(cls.SetAlarmasc(Val(CmbDtAddr.Text), mv), "正在设置报警")
            ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                SendCmd(cls.SetAlarmHex(Val(CmbDtAddr.Text), mv), "正在设置报警")
            ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                SendCmd(cls.SetAlarmModAsc(Val(CmbDtAddr.Text), mv), "正在设置报警")
            Else
                SendCmd(cls.SetAlarm(Val(CmbDtAddr.Text), mv), "正在设置报警")
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置报警 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '读取报警上下限(与开关状态同一条读命令)
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button7_Click(sender, e)
    End Sub

    '设置无功功率算法
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            Dim cls As New IXTETOR9033F
            Dim mv As New IXTETOR9033F.ModuleValue
            mv.WGCompute = ROpen.Checked
            LocalData.CommandName = "设置无功功率算法"
            SendCmd(cls.SetWGCompute(Val(CmbDtAddr.Text), mv), "正在设置无功功率算法")
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置无功功率算法 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '读取无功功率算法
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Dim cls As New IXTETOR9033F
            LocalData.CommandName = "无功算法"
            SendCmd(cls.ReadWGCompute(Val(CmbDtAddr.Text)), "正在读取无功功率算法")
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取无功功率算法 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    '控制分闸(KGOut=0), 对应 POutOff0 的合闸
    Private Sub POutOn0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles POutOn0.Click
        Try
            If MsgBox("当前状态为'合'闸，选择 '是'控制为'分'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制") <> MsgBoxResult.Yes Then Exit Sub
            Dim cls As New IXTETOR9033F
            Dim cla As New IXTETOR9033F.ModuleValue
            cla.TDindex = CmbTD.SelectedIndex
            cla.KGOut = 0
            LocalData.CommandName = "设置开关"
            If LocalData.EquipData.ProtocolType = Protocol.ASCII Then
                SendCmd(cls.SetKGasc(Val(CmbDtAddr.Text), cla), "正在设置开关为分闸")
            ElseIf LocalData.EquipData.ProtocolType = Protocol.Hex Then
                SendCmd(cls.SetKGHex(Val(CmbDtAddr.Text), cla), "正在设置开关为分闸")
            ElseIf LocalData.EquipData.ProtocolType = Protocol.MOdBusASCII Then
                SendCmd(cls.SetKGModAsc(Val(CmbDtAddr.Text), cla), "正在设置开关为分闸")
            Else
                SendCmd(cls.SetKG(Val(CmbDtAddr.Text), cla), "正在设置开关为分闸")
            End If
            Button7_Click(sender, e)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置开关为分闸 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
End Class
