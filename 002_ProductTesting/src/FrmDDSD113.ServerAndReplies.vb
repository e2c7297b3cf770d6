Imports System.IO.Ports

Partial Public Class FrmDDSD113
    Inherits System.Windows.Forms.Form

    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            ButnStop.Enabled = True
            ButnStartServe.Enabled = False
            Select Case CmbCommModel.SelectedItem
                Case "串口"
                    LocalData.SerialPort1 = New SerialPort
                    Try
                        LocalData.SerialPort1.PortName = LocalData.PortName
                        LocalData.SerialPort1.Open()
                        LocalData.SerialPort1.BaudRate = LocalData.P_BTL
                        Select Case Mid(LocalData.ComSettings, 1, 1)
                            Case "n"
                                LocalData.SerialPort1.Parity = Parity.None
                            Case "e"
                                LocalData.SerialPort1.Parity = Parity.Even
                            Case "o"
                                LocalData.SerialPort1.Parity = Parity.Odd
                        End Select
                        LocalData.SerialPort1.DataBits = Mid(LocalData.ComSettings, 3, 1)
                        Select Case Mid(LocalData.ComSettings, 5, 1)
                            Case "1"
                                LocalData.SerialPort1.StopBits = StopBits.One
                            Case "2"
                                LocalData.SerialPort1.StopBits = StopBits.Two
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End Try
                    AddHandler LocalData.SerialPort1.DataReceived, AddressOf ComReceive
                    If isFirstRun = True Then
                        AddHandler Me.ReceiveD, AddressOf DataReceiveEvent
                        isFirstRun = False
                    End If
                    ServerStarted = True
                    TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim()
                Case "TCP"
                    TCP = New TCPServer
                    TCP.IP = TxtServerIP.Text.Trim()
                    TCP.Port = Val(TxtPort.Text.Trim)
                    If TCP.StartServe Then
                        TL1.Text = "服务状态: 服务启动成功."
                    Else
                        TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case "UDP"
                    UDP = New UDPServer(TxtServerIP.Text.Trim(), Val(TxtPort.Text.Trim()))
                    If UDP.StartServe Then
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

    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)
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

    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Dim mData() As Byte
        Try
            If mIsUpLoad = True And e.EventType = SerialData.Chars Then
                LocalData.Delay(mWaitValue)
                ReDim mData(CType(Com, SerialPort).BytesToRead() - 1)
                CType(Com, SerialPort).Read(mData, 0, mData.Length)
                RaiseEvent ReceiveD(0, mData)
            End If
        Catch ex As Exception
        End Try
    End Sub

    '显示一个列表地址，把字典里一组数据填充到ListView
    Private Function AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim mItem As ListViewItem, arr() As String
        For Each mItem In LV.Items
            For i As Integer = 0 To Hsh.Count - 1
                If mItem.SubItems(1).Text = Hsh.Keys(i).Trim() Then
                    arr = Hsh.Values(i).ToString.Trim().Split(",")
                    If mItem.SubItems.Count > 2 Then
                        For k As Integer = 0 To arr.Length - 1
                            mItem.SubItems(k + 2).Text = arr(k)
                        Next
                    Else
                        For k As Integer = 0 To arr.Length - 1
                            mItem.SubItems.Add(arr(k))
                        Next
                    End If
                    Exit For
                End If
            Next
        Next
    End Function

    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        Dim tItem As ListViewItem
        LV.Items.Clear()
        LV.BeginUpdate()
        For Each c As String In ColStr.Split(",")
            tItem = New ListViewItem("")
            LV.Items.Add(tItem)
            tItem.SubItems.Add(c.Trim)
        Next
        LV.EndUpdate()
    End Sub

    '刷新列表(mChangeText)
    Private Sub ChangeControlValue(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

    Private Sub DealDataDDSD113(ByVal Data() As Byte)
        Dim cls As New DDSD11380
        Dim mv As DDSD11380.ModuleValue = cls.DealData(Data)
        If mv Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Select Case mv.DataType
            Case DDSD11380.CommandType.SearchSingle
                mv.Addr = Data(0)
                If RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = mv.Addr
                    LabelModeName.Text = mv.ModType
                    LabelBBH.Text = mv.Version
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(mv.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                Else
                    Dim item As New ListViewItem("")
                    LVAddr.BeginUpdate()
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(mv.Addr)
                    item.SubItems.Add(mv.ModType)
                    item.SubItems.Add(mv.Version)
                    LVAddr.EndUpdate()
                End If
            Case DDSD11380.CommandType.ReadData
                Invoke(mChangeText, LVDCS, mv.ValueHsh)
                LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mv.ValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest")
                TL2.Text = "读电参数成功"
            Case DDSD11380.CommandType.ReadElec
                Invoke(mChangeText, LvDN, mv.ValueHsh)
                LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mv.ValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest")
                If mv.dnarr.Count > 2 Then
                    TxtSetDND0.Text = mv.dnarr(0)
                    TxtSetDND1.Text = mv.dnarr(1)
                    TxtSetDND2.Text = mv.dnarr(2)
                End If
                TL2.Text = "读电能成功"
            Case DDSD11380.CommandType.ReadTime
                RadioButton4.Checked = True
                TxtYear.Text = mv.Years
                TxtMonth.Text = mv.Months
                TxtDay.Text = mv.Days
                TxtWeek.Text = mv.Weeks
                TxtHour.Text = mv.Hours
                TxtMinute.Text = mv.Minutes
                TxtSecond.Text = mv.Seconds
                TL2.Text = "读时钟成功"
            Case DDSD11380.CommandType.ReadYear
                RadioButton4.Checked = True
                TxtYear.Text = mv.Years
                TL2.Text = "读年成功"
            Case DDSD11380.CommandType.ReadMonth
                RadioButton4.Checked = True
                TxtMonth.Text = mv.Months
                TL2.Text = "读月成功"
            Case DDSD11380.CommandType.ReadDay
                RadioButton4.Checked = True
                TxtDay.Text = mv.Days
                TL2.Text = "读日成功"
            Case DDSD11380.CommandType.ReadWeek
                RadioButton4.Checked = True
                TxtWeek.Text = mv.Weeks
                TL2.Text = "读周成功"
            Case DDSD11380.CommandType.ReadHour
                RadioButton4.Checked = True
                TxtHour.Text = mv.Hours
                TL2.Text = "读时成功"
            Case DDSD11380.CommandType.ReadMinute
                RadioButton4.Checked = True
                TxtMinute.Text = mv.Minutes
                TL2.Text = "读分成功"
            Case DDSD11380.CommandType.ReadSecond
                RadioButton4.Checked = True
                TxtSecond.Text = mv.Seconds
                TL2.Text = "读秒成功"
            Case DDSD11380.CommandType.ReadAddr
                TxtSetAddr.Text = mv.Addr
                TL2.Text = "读地址成功"
            Case DDSD11380.CommandType.ReadBTL
                If mv.BtlIndex < CmbSetBTL.Items.Count Then CmbSetBTL.SelectedIndex = mv.BtlIndex
                TL2.Text = "读波特率成功"
            Case DDSD11380.CommandType.SetAddr, DDSD11380.CommandType.SetBtl
                SetParaDeal()
                TL2.Text = "设置基本参数成功"
            Case DDSD11380.CommandType.SetTime
                TL2.Text = "设置时钟成功"
            Case DDSD11380.CommandType.ClearElec
                TL2.Text = "清除电能成功"
        End Select
    End Sub

    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            Dim cls As New DDSD11380
            Dim Result2() As Byte = cls.SearchSingle(0)
            LocalData.CommandName = "搜索设备"
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            IsFindMod = False
            Select Case CmbCommModel.Text
                Case "串口"
                    Lblinf.Text = "通讯状态: 正在搜索设备..."
                    Dim ValueArr() As String = LocalData.EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim ProValueArr() As String = LocalData.EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For m As Integer = 0 To ProValueArr.Length - 1
                        For k As Integer = 0 To ValueArr.Length - 1
                            If IsStopSingleSearch = True Or IsFindMod = True Then Exit Sub
                            LocalData.SerialPort1.Close()
                            LocalData.SerialPort1.BaudRate = CInt(ValueArr(k).Trim())
                            Lblinf.Text = "正在检测:" & ValueArr(k).Trim() & "," & ProValueArr(m).Trim
                            Dim ProValues() As String = ProValueArr(m).Trim.Split(",")
                            Select Case ProValues(0)
                                Case "n"
                                    LocalData.SerialPort1.Parity = Parity.None
                                Case "e"
                                    LocalData.SerialPort1.Parity = Parity.Even
                                Case "o"
                                    LocalData.SerialPort1.Parity = Parity.Odd
                            End Select
                            LocalData.SerialPort1.DataBits = CInt(ProValues(1).Trim())
                            Select Case ProValues(2)
                                Case "1"
                                    LocalData.SerialPort1.StopBits = StopBits.One
                                Case "2"
                                    LocalData.SerialPort1.StopBits = StopBits.Two
                            End Select
                            LocalData.SerialPort1.Open()
                            LocalData.P_BTL = CInt(ValueArr(k).Trim())
                            LocalData.ComSettings = ProValueArr(m).Trim()
                            SendCmd(Result2, "正在搜索设备")
                            LocalData.Delay(mWaitValue + 500)
                        Next
                    Next
                    If IsFindMod = False Then
                        Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        BtnStopZNJC_Click(sender, e)
                    End If
                Case Else
                    SendCmd(Result2, "正在搜索设备")
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        IsFirstSelectTab = True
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
                LabelModeName.Text = mSelectItem.SubItems(2).Text.Trim()
                LabelBBH.Text = mSelectItem.SubItems(3).Text.Trim()
            Next
        Catch ex As Exception
        End Try
    End Sub

    '自定义时间: 停止 Timer2, 时钟框保留输入或读到的值
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            Timer2.Enabled = False
        Else
            Timer2.Enabled = True
        End If
    End Sub

    '串口用端口设置；TCP、UDP 显示服务器地址和端口
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub
End Class
