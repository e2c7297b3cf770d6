Imports System.IO.Ports
Imports System.Threading

Partial Public Class FrmJMPD
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ShowOutData(ByVal mv As JMPD.ModuleValue)

#Region "通讯"
    Private Function DataQuery(ByVal Sql As String) As DataTable
        Return Logic.DataQuery(Sql)
    End Function

    ''' <summary>
    ''' 按通讯方式发送一帧
    ''' </summary>
    Private Sub SendData(ByVal b_array() As Byte, ByVal Msg As String)
        AddArr(b_array, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                SerialPort1.DiscardInBuffer()
                SerialPort1.DiscardOutBuffer()
                SerialPort1.Write(b_array, 0, b_array.Length)
                TL2.Text = Msg
            Case "UDP"
                UDP.Send(Val(SelectedID), b_array)
            Case "TCP"
                TCP.Send(SelectedID, b_array)
        End Select
    End Sub

    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then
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

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    SerialPort1 = New SerialPort
                    Try
                        SerialPort1.PortName = PortName
                        SerialPort1.Open()
                        SerialPort1.BaudRate = P_BTL
                        Select Case Mid(ComSettings, 1, 1)
                            Case "n"
                                SerialPort1.Parity = Parity.None
                            Case "e"
                                SerialPort1.Parity = Parity.Even
                            Case "o"
                                SerialPort1.Parity = Parity.Odd
                        End Select
                        SerialPort1.DataBits = CInt(Mid(ComSettings, 3, 1))
                        Select Case Mid(ComSettings, 5)
                            Case "1"
                                SerialPort1.StopBits = StopBits.One
                            Case "2"
                                SerialPort1.StopBits = StopBits.Two
                            Case "1.5"
                                SerialPort1.StopBits = StopBits.OnePointFive
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End Try
                    AddHandler SerialPort1.DataReceived, AddressOf ComReceive
                    If isFirstRun Then
                        AddHandler ReceiveD, AddressOf DataReceiveEvent
                        isFirstRun = False
                    End If
                    ServerStarted = True
                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
                Case "TCP"
                    TCP = New TCPServer()
                    TCP.IP = TxtServerIP.Text.Trim
                    TCP.Port = Val(TxtPort.Text.Trim)
                    If TCP.StartServe() Then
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
                    If UDP.StartServe() Then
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
            RecordError(EquipData.ModName.Trim & "启动" & CmbCommModel.Text.Trim & "服务报错:" + ex.Message + "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub GPRSOnLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOnLineList
            GPRSOnLineList.Add(ID)
            ' The module that came online is the one the requests go to.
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
                If SerialPort1 IsNot Nothing Then
                    SerialPort1.Close()
                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim() & "已经关闭."
                End If
            Case "UDP"
                If Not UDP Is Nothing Then
                    UDP.StopServe()
                    TL2.Text = "服务状态: 服务已经关闭."
                End If
            Case "TCP"
                If Not TCP Is Nothing Then
                    TCP.StopServe()
                    TL2.Text = "服务状态: 服务已经关闭."
                End If
        End Select
        TabControl1.Enabled = False
        CmbCommModel.Enabled = True
        ButnStartServe.Enabled = True
        BtnPort.Enabled = True
        ButnStop.Enabled = False
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TL3.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub
#End Region

#Region "搜索"
    Private Function SearchCmd(ByVal Addr As Integer) As Byte()
        Select Case EquipData.ModName.Trim
            Case "JMPDKGL"
                Return New JMPD().SearchSingleCmd(Addr)
            Case "LCPU48"
                Return New LCPU48().SearchSingleCmd(Addr)
        End Select
        Return Nothing
    End Function

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If RadioButton1.Checked = True And RadioButton2.Checked = False Then
            GSingle.Visible = True
            GMax.Visible = False
        ElseIf RadioButton1.Checked = False And RadioButton2.Checked = True Then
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
            Dim Cmd() As Byte = SearchCmd(0)
            AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    If Not SerialPort1.IsOpen Then SerialPort1.Open()
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                    Dim btlStrs() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim verfys() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
                    ' 每种校验方式下试遍所有波特率，收到回应即停止
                    For i As Integer = 0 To verfys.Length - 1
                        For j As Integer = 0 To btlStrs.Length - 1
                            If IsStopSingleSearch Or IsFindMod Then Exit Sub
                            SerialPort1.Close()
                            SerialPort1.BaudRate = CInt(btlStrs(j).Trim)
                            Lblinf.Text = "正在检测:" & btlStrs(j).Trim & "," & verfys(i).Trim
                            Dim strs() As String = verfys(i).Trim.Split(",")
                            Select Case strs(0)
                                Case "n"
                                    SerialPort1.Parity = Parity.None
                                Case "e"
                                    SerialPort1.Parity = Parity.Even
                                Case "o"
                                    SerialPort1.Parity = Parity.Odd
                            End Select
                            SerialPort1.DataBits = CInt(strs(1).Trim)
                            Select Case strs(2)
                                Case "1"
                                    SerialPort1.StopBits = StopBits.One
                                Case "1.5"
                                    SerialPort1.StopBits = StopBits.OnePointFive
                                Case "2"
                                    SerialPort1.StopBits = StopBits.Two
                            End Select
                            SerialPort1.Open()
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Cmd, 0, Cmd.Length)
                            P_BTL = CInt(btlStrs(j).Trim)
                            ComSettings = verfys(i).Trim
                            Delay(mWaitValue + 600)
                        Next
                    Next
                    If Not IsFindMod Then
                        Delay(2000)
                        If Not IsFindMod Then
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
        End Try
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
    End Sub

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        LVAddr.Items.Clear()
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        SearchAddr = StartAddr
        TimSearchData.Enabled = True
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub BtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click
        TimSearchData.Enabled = False
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            LblSearchAddr.Text = SearchAddr
            SendData(SearchCmd(SearchAddr), "通讯状态: 正在搜索设备...")
            Delay(mWaitValue + 600)
            If SearchAddr < StopAddr Then
                SearchAddr = SearchAddr + 1
            Else
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("搜索完毕")
            End If
        Catch ex As Exception
            BtnStopSearch_Click(sender, e)
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
            End If
        End Try
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVAddr.SelectedIndexChanged
        For Each sitem As ListViewItem In LVAddr.SelectedItems
            TxtAddr.Text = sitem.SubItems(1).Text.Trim
        Next
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' 离开搜索页时按搜索结果生成地址列表
        If Not TabControl1.SelectedIndex = 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            If RadioButton1.Checked Then
                ReDim ModAddr(0)
                ModAddr(0) = Val(TxtAddr.Text)
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf RadioButton2.Checked Then
                Dim MaxI As Integer = LVAddr.Items.Count
                ReDim ModAddr(MaxI - 1)
                CmbDtAddr.Items.Clear()
                For i As Integer = 0 To MaxI - 1
                    ModAddr(i) = Val(LVAddr.Items(i).SubItems(1).Text.Trim)
                    CmbDtAddr.Items.Add(ModAddr(i))
                Next
                If CmbDtAddr.Items.Count > 0 Then CmbDtAddr.SelectedIndex = 0
            End If
        End If
    End Sub
#End Region

#Region "采集与存储"
    Private Function ReadCmd(ByVal Addr As Integer) As Byte()
        Select Case EquipData.ModName.Trim
            Case "JMPDKGL"
                Return New JMPD().ReadData(Addr)
            Case "LCPU48"
                Return New LCPU48().ReadData(Addr)
        End Select
        Return Nothing
    End Function

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            LoopModNum = CmbDtAddr.SelectedIndex
            LblDCS.Text = "开关量信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            SendData(ReadCmd(ModAddr(LoopModNum)), "通讯状态: 正在采集开关量...")
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "手动读取参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            If IsStopGather Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            ' 循环采集时依次轮换地址，否则采集所选地址
            If CheckXunHuan.Checked Then
                LoopModNum = LoopModNum + 1
                If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                CmbDtAddr.SelectedIndex = LoopModNum
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
            End If
            LblDCS.Text = "开关量信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            SendData(ReadCmd(ModAddr(LoopModNum)), "通讯状态: 正在采集开关量...")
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
            Dim strField As String = "通讯类型,通讯方式,地址,采集时间"
            Dim Num As Integer = 42
            If EquipData.ModName.Trim = "LCPU48" Then Num = 48
            For i As Integer = 1 To Num
                strField &= ",第" & i & "路开关量"
            Next
            CreateTestSaveTable(strField)
            TimerSave.Enabled = True
        Else
            GSave.Visible = False
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            If ChkSave.Checked Then
                Dim isSave As Boolean = False
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    If Now.Hour Mod CDbl(TxtSaveSpan.Text) = 0 And Now.Minute = 0 Then isSave = True
                Else
                    If Now.Minute Mod CDbl(TxtSaveSpan.Text) = 0 Then isSave = True
                End If
                If isSave Then SaveHis()
            End If
        Catch ex As Exception
            RecordError(EquipData.ModName.Trim & "保存历史数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim Dt As DataTable = Logic.GetDataTable("select * from 存储设置 ")
        If Dt.Rows.Count > 0 Then
            For Each Dr As DataRow In Dt.Rows
                If RbtnHour.Checked And RbtnMinute.Checked = False Then
                    Dr("存储类型") = "小时"
                Else
                    Dr("存储类型") = "分钟"
                End If
                Dr("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(Dt)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then TxtSaveSpan.Text = 1
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub
#End Region

#Region "参数与继电器"
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Try
            Dim b_array() As Byte = Nothing
            Select Case EquipData.ModName.Trim
                Case "JMPDKGL"
                    b_array = New JMPD().ReadPara(Val(CmbDtAddr.Text))
                Case "LCPU48"
                    b_array = New LCPU48().ReadPara(Val(CmbDtAddr.Text))
            End Select
            SendData(b_array, "通讯状态: 正在读取基本参数...")
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取基本参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Try
            If Not IsNumeric(TxtSetAddr.Text) OrElse Val(TxtSetAddr.Text) < 1 OrElse Val(TxtSetAddr.Text) > 247 Then
                MessageBox.Show("地址设定值必须为1-247的数字")
                Exit Sub
            End If
            Dim b_array() As Byte = Nothing
            Select Case EquipData.ModName.Trim
                Case "JMPDKGL"
                    Dim mv As New JMPD.ModuleValue
                    mv.Addr = Val(TxtSetAddr.Text)
                    mv.BtlIndex(0) = CmbSetBTL0.SelectedIndex
                    mv.BtlIndex(1) = CmbSetBTL1.SelectedIndex
                    mv.VerfyIndex(0) = CmbSetVerfy0.SelectedIndex
                    mv.VerfyIndex(1) = CmbSetVerfy1.SelectedIndex
                    b_array = New JMPD().SetPara(Val(CmbDtAddr.Text), mv)
                Case "LCPU48"
                    Dim mv As New LCPU48.ModuleValue
                    mv.Addr = Val(TxtSetAddr.Text)
                    mv.BtlIndex(0) = CmbSetBTL0.SelectedIndex
                    mv.BtlIndex(1) = CmbSetBTL1.SelectedIndex
                    mv.VerfyIndex(0) = CmbSetVerfy0.SelectedIndex
                    mv.VerfyIndex(1) = CmbSetVerfy1.SelectedIndex
                    b_array = New LCPU48().SetPara(Val(CmbDtAddr.Text), mv)
            End Select
            SendData(b_array, "通讯状态: 正在设置基本参数...")
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "设置基本参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' 设置成功后，地址列表和串口按新参数改过来
    ''' </summary>
    Private Sub SetParaDeal()
        Dim i As Integer = CmbDtAddr.SelectedIndex
        ModAddr(i) = Val(TxtSetAddr.Text)
        CmbDtAddr.Items.Clear()
        For j As Integer = 0 To UBound(ModAddr)
            CmbDtAddr.Items.Add(ModAddr(j))
        Next
        CmbDtAddr.SelectedIndex = i
        If CmbCommModel.Text = "串口" Then
            P_BTL = Val(CmbSetBTL0.Text)
            ComSettings = CmbSetVerfy0.Text.Trim
            SerialPort1.Close()
            SerialPort1.BaudRate = P_BTL
            Select Case Mid(ComSettings, 1, 1)
                Case "n"
                    SerialPort1.Parity = Parity.None
                Case "e"
                    SerialPort1.Parity = Parity.Even
                Case "o"
                    SerialPort1.Parity = Parity.Odd
            End Select
            SerialPort1.Open()
            TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
        End If
    End Sub

    Private Sub BtnJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJDQ.Click
        Try
            LocalData.CommandName = "读继电器状态"
            SendData(New LCPU48().ReadSwitchState(Val(CmbDtAddr.Text)), "通讯状态: 正在读取继电器状态...")
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "读取继电器状态 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub POutOn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOn0.Click, POutOff0.Click
        Try
            ' 点击合闸图片则分闸，点击分闸图片则合闸
            SendData(New LCPU48().SetSwitchState(Val(CmbDtAddr.Text), 0, sender Is POutOff0), "通讯状态: 正在设置继电器状态...")
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "设置继电器状态 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "数据处理"
    Private Sub cr(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        For Each LItem As ListViewItem In LV.Items
            If LItem.SubItems.Count > 1 AndAlso Hsh.ContainsKey(LItem.SubItems(1).Text.Trim) Then
                Dim Values$() = Hsh(LItem.SubItems(1).Text.Trim).Trim.Split(",")
                For j As Integer = 0 To Values.Length - 1
                    If LItem.SubItems.Count > j + 2 Then
                        LItem.SubItems(j + 2).Text = Values(j)
                    Else
                        LItem.SubItems.Add(Values(j))
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        For Each s As String In ColStr.Split(",")
            Dim Item As New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add(s.Trim)
        Next
        LV.EndUpdate()
    End Sub

    Private Sub SearchDeal(ByVal Addr As Integer, ByVal ModType As String, ByVal Version As String)
        If RadioButton1.Checked Then
            IsStopSingleSearch = True
            IsFindMod = True
            BtnZNJC.Enabled = True
            BtnStopZNJC.Enabled = False
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            TxtAddr.Text = Addr
            LabelBBH.Text = Version
            CmbDtAddr.Items.Clear()
            CmbDtAddr.Items.Add(Addr)
            CmbDtAddr.SelectedIndex = 0
            Lblinf.Text = "设备搜索成功"
            TL1.Text = "串口" & PortName.Trim & "打开，" & P_BTL & "," & ComSettings.Trim
        ElseIf RadioButton2.Checked Then
            Dim lvt As New ListViewItem("")
            LVAddr.Items.Add(lvt)
            lvt.SubItems.Add(Addr)
            lvt.SubItems.Add(ModType)
            lvt.SubItems.Add(Version)
        End If
    End Sub

    Private Sub KGLDeal(ByVal ValueHsh As Dictionary(Of String, String))
        Invoke(mChangeText, New Object() {LVDCS, ValueHsh})
        UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, ValueHsh, CmbCommModel.Text.Trim, UserName.Trim = "CheckTest")
        TL2.Text = "读开关量成功"
    End Sub

    Private Sub DataDealJMPDKGL(ByVal data() As Byte)
        Dim mv As JMPD.ModuleValue = New JMPD().DealData(data, 0, 0, 1, 1)
        If mv Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Select Case mv.DataType
            Case JMPD.CommandType.SearchData
                SearchDeal(mv.Addr, mv.ModType, mv.Version)
            Case JMPD.CommandType.ReadKGL
                KGLDeal(mv.ValueHsh)
            Case JMPD.CommandType.ReadPara
                TxtSetAddr.Text = mv.Addr
                CmbSetBTL0.SelectedIndex = mv.BtlIndex(0)
                CmbSetBTL1.SelectedIndex = mv.BtlIndex(1)
                CmbSetVerfy0.SelectedIndex = mv.VerfyIndex(0)
                CmbSetVerfy1.SelectedIndex = mv.VerfyIndex(1)
                TL2.Text = "读基本参数配置成功"
            Case JMPD.CommandType.SetAddr
                SetParaDeal()
                TL2.Text = "设置地址成功"
            Case JMPD.CommandType.SetPara
                SetParaDeal()
                TL2.Text = "基本参数设置成功"
        End Select
    End Sub

    Private Sub DataDealLCPU48(ByVal data() As Byte)
        Dim mv As LCPU48.ModuleValue = New LCPU48().DealData(data, 0, 0, 1, 1)
        If mv Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Select Case mv.DataType
            Case LCPU48.CommandType.SearchData
                SearchDeal(mv.Addr, mv.ModType, mv.Version)
            Case LCPU48.CommandType.ReadKGL
                KGLDeal(mv.ValueHsh)
            Case LCPU48.CommandType.ReadPara
                TxtSetAddr.Text = mv.Addr
                CmbSetBTL0.SelectedIndex = mv.BtlIndex(0)
                CmbSetBTL1.SelectedIndex = mv.BtlIndex(1)
                CmbSetVerfy0.SelectedIndex = mv.VerfyIndex(0)
                CmbSetVerfy1.SelectedIndex = mv.VerfyIndex(1)
                TL2.Text = "读基本参数配置成功"
            Case LCPU48.CommandType.SetAddr
                SetParaDeal()
                TL2.Text = "设置地址成功"
            Case LCPU48.CommandType.SetPara
                SetParaDeal()
                TL2.Text = "基本参数设置成功"
            Case LCPU48.CommandType.ReadSwitchStateOUT
                ' 第一路继电器：1为合闸
                POutOn0.Visible = (mv.ArrSwitchState(0) = 1)
                POutOff0.Visible = Not POutOn0.Visible
                TL2.Text = "读继电器状态成功"
            Case LCPU48.CommandType.SetSwitchStateOut
                POutOn0.Visible = Not POutOn0.Visible
                POutOff0.Visible = Not POutOn0.Visible
                TL2.Text = "设置继电器输出状态成功"
        End Select
    End Sub
#End Region

End Class
