Imports System.Threading

''' <summary>
''' FrmEX8's delegates and list refreshes, its link (serial, TCP, UDP), search, gathering and
''' storage, and the handlers of the parameter, rate, switch and alarm commands. The EX82 and EX84
''' drivers share their method names, so the driver is taken late-bound, as BtnSetTime208_Click
''' does.
''' </summary>
Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ChangeTab(ByVal STR As String)
    Private Delegate Sub AddXB(ByVal LV As ListView, ByVal Arr1 As ArrayList, ByVal Arr2 As ArrayList, ByVal Arr3 As ArrayList)
    Private Delegate Sub AddMAX2(ByVal Lv As ListView, ByVal MV As EX8SwitchOut2Driver.ModuleValue)
    Private Delegate Sub AddMAX4(ByVal Lv As ListView, ByVal MV As EX8SwitchIn4Driver.ModuleValue)
    Private Delegate Sub AddWarn(ByVal LV As ListView, ByVal Warn(,) As String, ByVal WarnCS(,) As String)

    Private Function NewDrive() As Object
        If LocalData.EquipData.ModName.Trim = "EX84" Then
            Return New EX8SwitchIn4Driver
        End If
        Return New EX8SwitchOut2Driver
    End Function

    Private Function NewValue() As Object
        If LocalData.EquipData.ModName.Trim = "EX84" Then
            Return New EX8SwitchIn4Driver.ModuleValue
        End If
        Return New EX8SwitchOut2Driver.ModuleValue
    End Function

#Region "列表"

    ''' <summary>
    ''' Fills or refreshes a parameter list from name to "value,unit,time" pairs, as FrmEX2's AddDCS.
    ''' </summary>
    Private Sub ChangeTextFun(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim Value As String = ""
        If (LV.Items.Count > 0) Then
            For Each lNode As ListViewItem In LV.Items
                For i As Integer = 0 To Hsh.Count - 1
                    If lNode.SubItems.Item(1).Text = Hsh.Keys(i).Trim Then
                        Value = Hsh.Values(i).ToString.Trim
                        Dim Values As String() = Value.Trim().Split(",")
                        If lNode.SubItems.Count > 2 Then
                            For j As Integer = 0 To Values.Length - 1
                                lNode.SubItems.Item(j + 2).Text = Values(j)
                            Next
                        Else
                            For j As Integer = 0 To Values.Length - 1
                                lNode.SubItems.Add(Values(j))
                            Next
                        End If
                        Exit For
                    End If
                Next
            Next
        Else
            Dim lNode As ListViewItem
            For i As Integer = 0 To Hsh.Count - 1
                lNode = New ListViewItem("")
                LV.Items.Add(lNode)
                lNode.SubItems.Add(Hsh.Keys(i).ToString.Trim)
                For Each strValue As String In Hsh.Values(i).ToString.Trim.Split(",")
                    lNode.SubItems.Add(strValue)
                Next
            Next
            lNode = New ListViewItem("")
            LV.Items.Add(lNode)
            lNode.SubItems.Add("")
        End If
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

    Private Sub AddMAX2Fun(ByVal Lv As ListView, ByVal MV As EX8SwitchOut2Driver.ModuleValue)
        AddMaxOrMin(Lv, MV)
    End Sub

    ''' <summary>
    ''' The EX84 value class has the same seventeen lists as the EX82 one, in the same row order.
    ''' </summary>
    Private Sub AddMAX4Fun(ByVal Lv As ListView, ByVal MV As EX8SwitchIn4Driver.ModuleValue)
        Lv.Items.Clear()
        Lv.BeginUpdate()
        For Each Arr As ArrayList In New ArrayList() {MV.U1Marr, MV.U2Marr, MV.U3Marr, MV.U12Marr, MV.U23Marr, MV.U31Marr, MV.I1Marr, MV.I2Marr, MV.I3Marr, MV.PMarr, MV.QMarr, MV.SMarr, MV.PFMarr, MV.FMarr, MV.Dmd_PMarr, MV.Dmd_QMarr, MV.Dmd_SMarr}
            Dim Lvi As ListViewItem = New ListViewItem("")
            Lv.Items.Add(Lvi)
            For i As Integer = 0 To Arr.Count - 1
                Lvi.SubItems.Add(Arr(i))
            Next
        Next
        Lv.EndUpdate()
    End Sub

    Private Sub Chklbl_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        ClearDN(sender, e)
    End Sub

#End Region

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

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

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
            Dim Cmd() As Byte = NewDrive().SearchSingleCmd(0)
            LocalData.AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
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
            SendCmd(NewDrive().SearchSingleCmd(SearchAddr), "正在搜索设备")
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
            Dim Drive As Object = NewDrive()
            LoopModNum = Math.Max(CmbDtAddr.SelectedIndex, 0)
            LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址"
            SendCmd(Drive.ReadData(Val(CmbDtAddr.Text)), "正在采集电参数")
            LocalData.Delay(mWaitValue + 1000)
            LocalData.CommandName = ""
            SendCmd(Drive.ReadElec(Val(CmbDtAddr.Text)), "正在采集电能")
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
            Dim Drive As Object = NewDrive()
            SendCmd(Drive.ReadData(LocalData.ModAddr(LoopModNum)), "正在采集电参数")
            LocalData.Delay(mWaitValue + 1000)
            LocalData.CommandName = ""
            SendCmd(Drive.ReadElec(LocalData.ModAddr(LoopModNum)), "正在采集电能")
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

    ''' <summary>
    ''' The history table takes the columns of the real-time table InitControl made.
    ''' </summary>
    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked Then
            GSave.Visible = True
            Dim str As String = "通讯类型,通讯方式,地址,采集时间,相电压V1,相电压V2,相电压V3,相电压平均值,线电压V12,线电压V23,线电压V31,线电压平均值,"
            str &= "相电流I1,相电流I2,相电流I3,三相电流平均值,中线电流,分相有功功率P1,分相有功功率P2,分相有功功率P3,系统有功功率,"
            str &= "分相无功功率Q1,分相无功功率Q2,分相无功功率Q3,系统无功功率,分相视在功率S1,分相视在功率S2,分相视在功率S3,系统视在功率,"
            str &= "分相功率因数PF1,分相功率因数PF2,分相功率因数PF3,系统功率因数,电压不平衡度,电流不平衡度,相序,负载性质,有功功率需量,"
            str &= "无功功率需量,视在功率需量,"
            str &= "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,绝对值和有功电能,净有功电能,绝对值和无功电能,净无功电能"
            If LocalData.EquipData.ModName.Trim = "EX82" Then
                str &= ",开关输入断开正向有功总电能,开关输入断开反向有功总电能,开关输入断开正向无功总电能,开关输入断开反向无功总电能,"
                str &= "开关输入闭合正向有功总电能,开关输入闭合反向有功总电能,开关输入闭合正向无功总电能,开关输入闭合反向无功总电能"
            End If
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

#Region "参数、时钟与电能"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim Mv As Object = NewValue()
            For i As Integer = 0 To 3
                Mv.JDQMC(i) = CType(GMC.Controls("ChkMC" & i.ToString.Trim), CheckBox).Checked
                Mv.JDQMCData(i) = GMC.Controls("TxtMCData" & i.ToString.Trim).Text.Trim
            Next
            SendCmd(NewDrive().SetKGL(Val(CmbDtAddr.Text), Mv), "正在设置二三路开关量")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置二三路开关量")
        End Try
    End Sub

    Private Sub ChkMC0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMC0.CheckedChanged, ChkMC1.CheckedChanged, ChkMC2.CheckedChanged, ChkMC3.CheckedChanged
        Dim Chk As CheckBox = CType(sender, CheckBox)
        GMC.Controls("TxtMCData" & Microsoft.VisualBasic.Right(Chk.Name, 1)).Enabled = Chk.Checked
    End Sub

    Private Sub Chk232_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk232.CheckedChanged
        If Chk232.Checked Then Chk485.Checked = False
    End Sub

    Private Sub Chk485_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk485.CheckedChanged
        If Chk485.Checked Then Chk232.Checked = False
    End Sub

    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        Try
            SendCmd(NewDrive().ReadTime(Val(CmbDtAddr.Text)), "正在读取时钟")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取时钟")
        End Try
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "IXTETOR9033A" Then
            PElec.Enabled = True
            GclearDN.Enabled = True
        Else
            PElec.Enabled = False
            GclearDN.Enabled = False
        End If
    End Sub

    Private Sub BtnSetWarnPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetWarnPara.Click
        Try
            Dim Mv As Object = NewValue()
            Dim j As Integer = Math.Max(CmbDtAddr.SelectedIndex, 0)
            Mv.U0 = LocalData.ModU0(j)
            Mv.I0 = LocalData.ModI0(j)
            Mv.Ubb = LocalData.Modubb(j)
            Mv.Ibb = LocalData.ModIbb(j)
            Mv.WarnTime = TxtWarnTime.Text.Trim
            For i As Integer = 0 To 8
                Mv.WarnStart(i) = CType(Panel1.Controls("CmbWarnStart" & i.ToString.Trim), ComboBox).SelectedIndex
                Mv.WarnKG2(i) = CType(Panel1.Controls("CmbWarnKG2" & i.ToString.Trim), ComboBox).SelectedIndex
                Mv.WarnKG3(i) = CType(Panel1.Controls("CmbWarnKG3" & i.ToString.Trim), ComboBox).SelectedIndex
                Mv.WarnPara(i) = CType(Panel1.Controls("CmbWarnPara" & i.ToString.Trim), ComboBox).SelectedIndex
                Mv.WarnSX(i) = CType(Panel1.Controls("CmbWarnSX" & i.ToString.Trim), ComboBox).SelectedIndex
                Mv.WarnData(i) = Panel1.Controls("TxtWarnData" & i.ToString.Trim).Text.Trim
            Next
            Dim S() As Byte = NewDrive().SetWarnSet(Val(CmbDtAddr.Text), Mv)
            ' SetWarnSet has already told the user what is wrong when it returns nothing.
            If S Is Nothing Then Exit Sub
            SendCmd(S, "正在设置报警参数")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置报警参数")
        End Try
    End Sub

#End Region

#Region "费率"

    Private Sub BtnReadRateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadRateTime.Click
        Try
            SendCmd(NewDrive().ReadTimeRate(Val(CmbDtAddr.Text), CmbTime.SelectedIndex), "正在读取费率时段")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取费率时段")
        End Try
    End Sub

    Private Sub BtnSetRateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetRateTime.Click
        Try
            Dim M As Object = NewValue()
            M.TimeRateNum = CmbRate.SelectedIndex
            M.TimeRateHour = CmbRateHour.SelectedIndex
            M.TimeRateMinute = CmbRateMinute.SelectedIndex
            SendCmd(NewDrive().SetTimeRate(Val(CmbDtAddr.Text), M, CmbTime.SelectedIndex), "正在设置费率时段")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置费率时段")
        End Try
    End Sub

    Private Sub BtnReadRateElec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadRateElec.Click
        Try
            LocalData.CommandName = ""
            SendCmd(NewDrive().ReadRatePara(Val(CmbDtAddr.Text)), "正在读取费率参数")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取费率参数")
        End Try
    End Sub

    Private Sub BtnClearRateElec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearRateElec.Click
        Try
            SendCmd(NewDrive().SetRatePara(Val(CmbDtAddr.Text)), "正在设置费率参数")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置费率参数")
        End Try
    End Sub

#End Region

#Region "开关量、电能质量、统计与报警"

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            LocalData.CommandName = "读开关"
            SendCmd(NewDrive().ReadSwitch(Val(CmbDtAddr.Text), 0), "正在读取开关量输出")
            LocalData.Delay(mWaitValue + 1000)
            LocalData.CommandName = "读开关"
            SendCmd(NewDrive().ReadSwitch(Val(CmbDtAddr.Text), 1), "正在读取开关量输入")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取开关量")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking an output picture asks for the other state: the Off picture switches it on, the On
    ''' picture off. The picture name ends with the output number.
    ''' </summary>
    Private Sub POut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOn0.Click, POutOn1.Click, POutOff0.Click, POutOff1.Click, PINOn2.Click, PINOn3.Click, PINOff2.Click, PINOff3.Click
        Try
            Dim Pic As PictureBox = CType(sender, PictureBox)
            If Pic.Name.StartsWith("PIN") And LocalData.EquipData.ModName.Trim <> "EX82" Then Exit Sub
            Dim Index As Integer = CInt(Microsoft.VisualBasic.Right(Pic.Name, 1))
            LocalData.CommandName = "设置开关"
            SendCmd(NewDrive().SetSwitchState(Val(CmbDtAddr.Text), Index, Pic.Name.Contains("Off")), "正在设置开关量输出")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "设置开关量输出")
        End Try
    End Sub

    Private Sub BtnReadElecQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadElecQ.Click
        Try
            Dim Drive As Object = NewDrive()
            SendCmd(Drive.ReadElecQ1(Val(CmbDtAddr.Text)), "正在读取电能质量")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(Drive.ReadElecQ2(Val(CmbDtAddr.Text)), "正在读取电压谐波")
            LocalData.Delay(mWaitValue + 1000)
            SendCmd(Drive.ReadElecQ3(Val(CmbDtAddr.Text)), "正在读取电流谐波")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取电能质量")
        End Try
    End Sub

    Private Sub BtnReadXWJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadXWJ.Click
        Try
            Dim Drive As Object = NewDrive()
            LocalData.CommandName = "读相角显示"
            SendCmd(Drive.ReadXJXS(Val(CmbDtAddr.Text)), "正在读取相位角显示")
            LocalData.Delay(mWaitValue + 1000)
            LocalData.CommandName = "读相位角"
            SendCmd(Drive.ReadXWJ(Val(CmbDtAddr.Text)), "正在读取相位角")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取相位角")
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            Dim Drive As Object = NewDrive()
            LocalData.CommandName = "读最大值"
            SendCmd(Drive.ReadMAX(Val(CmbDtAddr.Text)), "正在读取最大值")
            LocalData.Delay(mWaitValue + 1000)
            LocalData.CommandName = "读最小值"
            SendCmd(Drive.ReadMin(Val(CmbDtAddr.Text)), "正在读取最小值")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取最大值最小值")
        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            SendCmd(NewDrive().ClearMaxOrMin(Val(CmbDtAddr.Text)), "正在清除最大最小值")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "清除最大最小值")
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            SendCmd(NewDrive().ReadWarn(Val(CmbDtAddr.Text)), "正在读取报警记录")
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            SendError(ex, "读取报警记录")
        End Try
    End Sub

#End Region

End Class
