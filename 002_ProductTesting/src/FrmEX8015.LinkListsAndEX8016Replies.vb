Imports System.Threading

''' <summary>
''' FrmEX8015's link (serial, TCP, UDP), search and list handlers, and the EX8016 reply handling,
''' the same as DealWarnEX8015 with the EX8016 driver.
''' </summary>
Partial Public Class FrmEX8015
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


#End Region

#Region "搜索与列表"

    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            IsFindMod = False
            Dim Cmd() As Byte
            If LocalData.EquipData.ModName.Trim = "EX8016" Then
                Cmd = New EX8016().SearchSingleCmd(0)
            Else
                Cmd = New EX8015().SearchSingleCmd(0)
            End If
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

    Private Sub ChangeTextUpdatedata(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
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

#End Region

    Private Sub DealWarnEX8016(ByVal Data() As Byte)
        Dim LoopValue As Double = 1
        Dim Ex8016Obj As New EX8016
        Dim Ex8016MoudleValue As New EX8016.ModuleValue
        Dim ShowMsg As String = ""
        Dim UpdateSQLText As String = ""
        Ex8016MoudleValue = Ex8016Obj.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Not Ex8016MoudleValue Is Nothing Then
            If Ex8016MoudleValue.DataType = EX8016.CommandType.SearchData Then
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Ex8016MoudleValue.Addr
                    TxtU0.Text = Ex8016MoudleValue.U0
                    TxtUbb.Text = Ex8016MoudleValue.Ubb
                    TxtI0.Text = Ex8016MoudleValue.I0
                    TxtIbb.Text = Ex8016MoudleValue.Ibb
                    LabelModeName.Text = Ex8016MoudleValue.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Ex8016MoudleValue.Addr.ToString.Trim())
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim() & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim()
                ElseIf RadioButton2.Checked = True Then    '单步搜索
                    LVAddr.BeginUpdate()
                    Dim newItem As ListViewItem = New ListViewItem("")
                    LVAddr.Items.Add(newItem)
                    newItem.SubItems.Add(Ex8016MoudleValue.Addr)
                    newItem.SubItems.Add(Ex8016MoudleValue.ModType)
                    newItem.SubItems.Add(Ex8016MoudleValue.U0)
                    newItem.SubItems.Add(Ex8016MoudleValue.I0)
                    newItem.SubItems.Add(Ex8016MoudleValue.Ubb)
                    newItem.SubItems.Add(Ex8016MoudleValue.Ibb)
                    LVAddr.EndUpdate()
                End If
            ElseIf Ex8016MoudleValue.DataType = EX8016.CommandType.ReadDcs Then
                Invoke(mChangeText, New Object() {LVDCS, Ex8016MoudleValue.ValueHsh})
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim(), Ex8016MoudleValue.ValueHsh, CmbCommModel.Text.Trim(), True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim(), Ex8016MoudleValue.ValueHsh, CmbCommModel.Text.Trim(), False)
                End If
                TL2.Text = "读参数成功"
            ElseIf Ex8016MoudleValue.DataType = EX8016.CommandType.ReadElec Then
                For k As Integer = 0 To 5           '电能--各路正反向有功无功电能
                    Dim SetDnTxt As TextBox = Panel1.Controls("TxtSetDND" & k.ToString.Trim())
                    SetDnTxt.Text = Ex8016MoudleValue.DNArr(k)
                Next
                Invoke(mChangeText, New Object() {LvDN, Ex8016MoudleValue.ValueHsh})
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim(), Ex8016MoudleValue.ValueHsh, CmbCommModel.Text.Trim(), True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim(), Ex8016MoudleValue.ValueHsh, CmbCommModel.Text.Trim(), False)
                End If
            ElseIf Ex8016MoudleValue.DataType = EX8016.CommandType.ReadPara Then
                TxtSetAddr.Text = Ex8016MoudleValue.Addr
                CmbDtAddr.Text = Ex8016MoudleValue.Addr
                CmbSetBTL.SelectedIndex = Ex8016MoudleValue.BtlIndex
                CmbSetVerfy.SelectedIndex = Ex8016MoudleValue.ParityIndex
                TxtSetUbb.Text = Ex8016MoudleValue.Ubb
                TxtSetIbb.Text = Ex8016MoudleValue.Ibb
                TxtUpdateTime.Text = Ex8016MoudleValue.UpdateDataTime
                TxtBGLight.Text = Ex8016MoudleValue.BGlightTime
                TL2.Text = "读基本参数配置成功"
            ElseIf Ex8016MoudleValue.DataType = EX8016.CommandType.SetPara Then
                SetParaDeal()
                TL2.Text = "设置基本电参数成功"
            ElseIf Ex8016MoudleValue.DataType = EX8016.CommandType.setElec Then
                TL2.Text = "电能设置成功"
            End If
        Else
            Lblinf.Text = "通讯失败"
        End If
    End Sub

End Class
