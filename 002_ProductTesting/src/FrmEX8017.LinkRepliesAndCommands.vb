Imports System.Threading

''' <summary>
''' FrmEX8017's delegates and reply handling (EX8017 and EX8018), its link (serial, TCP, UDP),
''' search, gathering and storage, and the handlers of the energy, parameter, relay, control-word
''' and alarm commands of the EX8018 driver.
''' Bit lists (alarm words, control words, current directions, inputs) are read low bit first:
''' item k of a list is bit k Mod 16 of word k \ 16.
''' </summary>
Partial Public Class FrmEX8017
    Inherits System.Windows.Forms.Form

    Private Delegate Sub SetKZZ(ByVal Kzzstr() As String)
    Private Delegate Sub ChangeTextElec(ByVal LV As ListView, ByVal Elec() As String)
    Private Delegate Sub AddWarnAuto(ByVal WarnInfo() As String)
    Private Delegate Sub Addwarn(ByVal WarnInfo() As String)
    Private Delegate Sub AddWarnAuto17(ByVal WarnInfo() As String)
    Private Delegate Sub Addwarn17(ByVal WarnInfo() As String)

    ''' <summary>
    ''' Set by BtnReadDNZ1, whose consumption read comes back in the same 149-byte frame as the
    ''' consumption tab's.
    ''' </summary>
    Private IsReadDNZ1 As Boolean = False
    Private mSendLength As Long = 8

    Private Function NewDrive() As EX8018
        If LocalData.EquipData.ModName.Trim = "EX8017" Then
            Return New EX8017
        End If
        Return New EX8018
    End Function

    ''' <summary>
    ''' Bit k of the words, low bit first in each 16-bit word. The words are the 16-character
    ''' binary strings the driver makes.
    ''' </summary>
    Private Function WordBit(ByVal Words() As String, ByVal k As Integer) As Boolean
        Dim w As String = Words(k \ 16)
        If w Is Nothing OrElse w.Length < 16 Then Return False
        Return Mid(w, 16 - (k Mod 16), 1) = "1"
    End Function

    ''' <summary>
    ''' The other way round: bit k of word (k \ 16) set for each checked item, as four hex digits.
    ''' </summary>
    Private Function BitsToHex(ByVal Lst As CheckedListBox, ByVal Word As Integer) As String
        Dim v As Integer = 0
        For b As Integer = 0 To 15
            Dim k As Integer = Word * 16 + b
            If k < Lst.Items.Count AndAlso Lst.GetItemChecked(k) Then v = v Or (1 << b)
        Next
        Return Microsoft.VisualBasic.Right("0000" & Hex(v), 4)
    End Function

#Region "列表与报警"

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
    ''' Fills or refreshes a parameter list from name to "value,unit,time" pairs.
    ''' </summary>
    Private Sub bw(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        If (LV.Items.Count > 0) Then
            For Each lNode As ListViewItem In LV.Items
                For i As Integer = 0 To Hsh.Count - 1
                    If lNode.SubItems.Item(1).Text = Hsh.Keys(i).Trim Then
                        Dim Values As String() = Hsh.Values(i).ToString.Trim.Split(",")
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
        End If
    End Sub

    ''' <summary>
    ''' The 24 consumption values of one route: the totals, then phases A, B and C, each as
    ''' forward, reverse and total active energy, then forward, reverse and total reactive energy.
    ''' </summary>
    Private Sub bx(ByVal LV As ListView, ByVal Elec() As String)
        Dim Hsh As New Dictionary(Of String, String)
        Dim Phase() As String = {"", "A相", "B相", "C相"}
        Dim Names() As String = {"正向有功电能", "反向有功电能", "有功总电能", "正向无功电能", "反向无功电能", "无功总电能"}
        Dim GatherTime As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        For p As Integer = 0 To 3
            For n As Integer = 0 To 5
                Hsh.Add(Phase(p) & Names(n), Elec(p * 6 + n) & IIf(n < 3, ",kWh,", ",kvarh,") & GatherTime)
            Next
        Next
        bw(LV, Hsh)
    End Sub

    ''' <summary>
    ''' One row per alarm named in CB (the model's alarm list). Changed marks whether the device
    ''' reports the alarm as newly raised or cleared.
    ''' </summary>
    Private Sub FillWarn(ByVal LV As ListView, ByVal State() As String, ByVal Changed() As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        For k As Integer = 0 To CB.Items.Count - 1
            Dim lNode As New ListViewItem("")
            LV.Items.Add(lNode)
            lNode.SubItems.Add(CB.Items(k).ToString)
            If Changed IsNot Nothing Then
                lNode.SubItems.Add(IIf(WordBit(Changed, k), "变位", ""))
            End If
            lNode.SubItems.Add(IIf(WordBit(State, k), "报警", "正常"))
        Next
        LV.EndUpdate()
    End Sub

    ''' <summary>
    ''' A report the device sends by itself (function 0x67): words 0-2 mark the changed alarms,
    ''' words 3-5 hold the alarm states.
    ''' </summary>
    Private Sub DealAutoWarn(ByVal WarnInfo() As String)
        FillWarn(LBJ, New String() {WarnInfo(3), WarnInfo(4), WarnInfo(5)}, New String() {WarnInfo(0), WarnInfo(1), WarnInfo(2)})
        TL2.Text = "收到设备自动上报的报警信息"
    End Sub

    Private Sub DealAutoWarn1(ByVal WarnInfo() As String)
        FillWarn(ListView2, WarnInfo, Nothing)
        TL2.Text = "读报警信息成功"
    End Sub

    Private Sub DealAutoWarn17(ByVal WarnInfo() As String)
        DealAutoWarn(WarnInfo)
    End Sub

    Private Sub DealAutoWarn117(ByVal WarnInfo() As String)
        DealAutoWarn1(WarnInfo)
    End Sub

    Private Sub DealSetKZZ(ByVal Kzzstr() As String)
        For k As Integer = 0 To CB.Items.Count - 1
            CB.SetItemChecked(k, WordBit(Kzzstr, k))
        Next
    End Sub

    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        LBJ.Items.Clear()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ListView2.Items.Clear()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

#End Region

#Region "数据处理"

    Private Sub DataDealEX8017(ByVal Data() As Byte)
        DataDealEX8018(Data)
    End Sub

    ''' <summary>
    ''' Decodes one reply and fills the controls for its command type. The EX8017 family member
    ''' differs only in its switch inputs (ChkData0-13) and its automatic alarm delegates.
    ''' </summary>
    Private Sub DataDealEX8018(ByVal Data() As Byte)
        Dim Is17 As Boolean = LocalData.EquipData.ModName.Trim = "EX8017"
        Dim Mv As EX8018.ModuleValue = NewDrive().DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Mv Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Select Case Mv.DataType
            Case EX8018.CommandType.SearchData
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Mv.Addr
                    TxtU0.Text = Mv.U0
                    TxtUbb.Text = Mv.Ubb
                    TxtI01.Text = Mv.I01
                    TxtIbb1.Text = Mv.Ibb1
                    TxtI02.Text = Mv.I02
                    TxtIbb2.Text = Mv.Ibb2
                    TxtI03.Text = Mv.I03
                    TxtIbb3.Text = Mv.Ibb3
                    TxtI04.Text = Mv.I04
                    TxtIbb4.Text = Mv.Ibb4
                    LabelModeName.Text = Mv.ModType
                    LabelBBH.Text = Mv.Version
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Mv.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked = True Then
                    LVAddr.BeginUpdate()
                    Dim lNode As New ListViewItem("")
                    LVAddr.Items.Add(lNode)
                    For Each s As Object In New Object() {Mv.Addr, Mv.ModType, Mv.U0, Mv.Ubb, Mv.I01, Mv.Ibb1, Mv.I02, Mv.Ibb2, Mv.I03, Mv.Ibb3, Mv.I04, Mv.Ibb4, Mv.Version}
                        lNode.SubItems.Add(s.ToString)
                    Next
                    LVAddr.EndUpdate()
                End If
            Case EX8018.CommandType.ReadAllPara
                TxtSetAddr.Text = Mv.Addr
                CmbSetBTL.SelectedIndex = Mv.BtlIndex
                CmbSetVerfy.SelectedIndex = Mv.ParityIndex
                TxtDYBB.Text = Mv.Ubb
                TxtXHTime.Text = Mv.UpdateDataTime
                TxtBGTime.Text = Mv.BGlightTime
                ShowCXFX(Mv)
                ShowI(Mv)
                R1.Checked = (Mv.GDZS = 1)
                R2.Checked = (Mv.GDZS <> 1)
                TL2.Text = "读取所有配置成功"
            Case EX8018.CommandType.ReadData
                Invoke(mChangeText, LVDCS, Mv.ValueHsh)
                Invoke(mChangeText, LvDN, Mv.ElecValueHsh)
                LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv.ValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest")
                LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv.ElecValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest")
                TL2.Text = "读电参数成功"
            Case EX8018.CommandType.ReadElec
                For i As Integer = 1 To 6
                    g1.Controls("TxtDL" & i).Text = Mv.Elec(i - 1)
                Next
                TL2.Text = "读电能成功"
            Case EX8018.CommandType.ReadElecSX, EX8018.CommandType.ReadElecSD, EX8018.CommandType.ReadElecYJ
                Dim Elec() As String = Mv.ElecSX
                Dim LV As ListView = LV0
                If Mv.DataType = EX8018.CommandType.ReadElecSD Then
                    Elec = Mv.ElecSD
                    LV = Lv1
                ElseIf Mv.DataType = EX8018.CommandType.ReadElecYJ Then
                    Elec = Mv.ElecYJ
                    LV = Lv2
                End If
                If IsReadDNZ1 Then
                    IsReadDNZ1 = False
                    TxtSetDL1.Text = Elec(0)
                    TxtSetDL2.Text = Elec(1)
                    TxtSetDLz.Text = Elec(2)
                    TxtSetDL3.Text = Elec(3)
                    TxtSetDL4.Text = Elec(4)
                    TxtSetDLZZ.Text = Elec(5)
                Else
                    Invoke(mChangeTextElec, LV, Elec)
                End If
                TL2.Text = "读消耗电能成功"
            Case EX8018.CommandType.ReadElecDX
                For i As Integer = 0 To 11
                    GroupBox14.Controls("TxtSetDL" & (i + 5)).Text = Mv.ElecDX(i)
                Next
                TL2.Text = "读分相电能成功"
            Case EX8018.CommandType.setElec
                TL2.Text = "电能设置成功"
            Case EX8018.CommandType.ReadAddrbtl
                TxtSetAddr.Text = Mv.Addr
                CmbSetBTL.SelectedIndex = Mv.BtlIndex
                CmbSetVerfy.SelectedIndex = Mv.ParityIndex
                TL2.Text = "读地址波特率成功"
            Case EX8018.CommandType.SetAddrBtl
                TL2.Text = "设置地址波特率成功"
            Case EX8018.CommandType.ReadI
                ShowI(Mv)
                TL2.Text = "读电流量程变比成功"
            Case EX8018.CommandType.SetI
                TL2.Text = "设置电流量程变比成功"
            Case EX8018.CommandType.ReadUbb
                TxtDYBB.Text = Mv.Ubb
                TL2.Text = "读电压变比成功"
            Case EX8018.CommandType.SetUbb
                TL2.Text = "设置电压变比成功"
            Case EX8018.CommandType.ReadCXFX
                TxtXHTime.Text = Mv.UpdateDataTime
                TxtBGTime.Text = Mv.BGlightTime
                ShowCXFX(Mv)
                TL2.Text = "读显示时间等参数成功"
            Case EX8018.CommandType.SetCXFX
                TL2.Text = "设置显示时间等参数成功"
            Case EX8018.CommandType.ReadGD
                R1.Checked = (Mv.GDZS = 1)
                R2.Checked = (Mv.GDZS <> 1)
                TL2.Text = "读供电指示成功"
            Case EX8018.CommandType.ReadJDQfun
                TxtMC0.Text = Mv.MCData
                Rmc11.Checked = Mv.McType
                Rdp01.Checked = Not Mv.McType
                RXH11.Checked = Mv.XHorDK
                RDK01.Checked = Not Mv.XHorDK
                RLock11.Checked = Mv.IsLock
                RnoLOCK01.Checked = Not Mv.IsLock
                TxtYS1.Text = Mv.YsTime
                TxtFW.Text = Mv.FwTime
                TL2.Text = "读继电器功能成功"
            Case EX8018.CommandType.SetJDQfun
                TL2.Text = "设置继电器功能成功"
            Case EX8018.CommandType.ReadJDQ
                PicHe.Visible = Mv.IsOn
                PicFen.Visible = Not Mv.IsOn
                PicHe2.Visible = Mv.Ison1
                PicFen2.Visible = Not Mv.Ison1
                TL2.Text = "读继电器状态成功"
            Case EX8018.CommandType.SetJDQ
                TL2.Text = "设置继电器成功"
            Case EX8018.CommandType.ReadKZZ
                Invoke(mSetKZZ, New Object() {Mv.Kzzstr})
                If LocalData.KZZIndex = 2 Then
                    TxtTimeJG.Text = Mv.SCJG
                    TxtCS.Text = Mv.SCCS
                End If
                TL2.Text = "读控制字成功"
            Case EX8018.CommandType.SetKZZ
                TL2.Text = "设置控制字成功"
            Case EX8018.CommandType.ReadWarnData
                For i As Integer = 0 To 26
                    TabPage11.Controls.Find("TxtBJ" & i, True)(0).Text = Mv.WarnData(i)
                Next
                TL2.Text = "读报警上下限成功"
            Case EX8018.CommandType.SetWarnData
                TL2.Text = "设置报警上下限成功"
            Case EX8018.CommandType.ReadKGL
                If Is17 Then
                    For i As Integer = 0 To 13
                        CType(TabPage12.Controls.Find("ChkData" & i, True)(0), CheckBox).Checked = (Mid(Mv.KGLStr, 16 - i, 1) = "1")
                    Next
                Else
                    For i As Integer = 0 To 4
                        Dim IsOn As Boolean = (Mid(Mv.KGLStr, 16 - i, 1) = "1")
                        GroupBox19.Controls("Ph" & i).Visible = IsOn
                        GroupBox19.Controls("Pf" & i).Visible = Not IsOn
                    Next
                End If
                TL2.Text = "读开关量输入成功"
            Case EX8018.CommandType.ReadAuto
                If Is17 Then
                    Invoke(mAddWarnAuto17, New Object() {Mv.WarnInfo})
                Else
                    Invoke(mAddWarnAuto, New Object() {Mv.WarnInfo})
                End If
                ' The device waits for its report to be answered with the frame DealData built.
                Invoke(New Action(Of Byte(), String)(AddressOf SendCmd), Mv.AutoWarnData, "应答自动上报")
            Case EX8018.CommandType.ReadWarnInfo
                If Is17 Then
                    Invoke(mAddWarn17, New Object() {Mv.WarnInfoRead})
                Else
                    Invoke(mAddWarn, New Object() {Mv.WarnInfoRead})
                End If
        End Select
    End Sub

    Private Sub ShowI(ByVal Mv As EX8018.ModuleValue)
        Dim Vals() As Integer = {Mv.I01, Mv.Ibb1, Mv.I02, Mv.Ibb2, Mv.I03, Mv.Ibb3, Mv.I04, Mv.Ibb4}
        For i As Integer = 0 To 7
            GroupBox2.Controls("TxtLCBB" & i).Text = Vals(i)
        Next
    End Sub

    Private Sub ShowCXFX(ByVal Mv As EX8018.ModuleValue)
        R3.Checked = (Mv.JXfs = 0)
        R4.Checked = (Mv.JXfs <> 0)
        Dim v As Integer = Val("&H" & Mv.CXStr)
        For k As Integer = 0 To CBDL.Items.Count - 1
            CBDL.SetItemChecked(k, (v >> k And 1) = 1)
        Next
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

    Private Sub SendCmd(ByVal cmd() As Byte, ByVal StateStr As String)
        LocalData.AddArr(cmd, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mSendLength = UBound(cmd) + 1
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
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

    ''' <summary>
    ''' Sends one command and waits for its reply, as every read and set button of the form does.
    ''' </summary>
    Private Sub SendJob(ByVal cmd() As Byte, ByVal JobStr As String)
        Try
            SendCmd(cmd, "正在" & JobStr)
            LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If LocalData.SerialPort1 Is Nothing OrElse LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & JobStr & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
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
            LocalData.CommandName = ""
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

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For i As Integer = 0 To LVAddr.SelectedItems.Count - 1
                Dim Row As ListViewItem = LVAddr.SelectedItems.Item(i)
                TxtAddr.Text = Row.SubItems(1).Text.Trim
                LabelModeName.Text = Row.SubItems(2).Text.Trim
                TxtU0.Text = Row.SubItems(3).Text.Trim
                TxtUbb.Text = Row.SubItems(4).Text.Trim
                For k As Integer = 1 To 4
                    PUI.Controls("TxtI0" & k).Text = Row.SubItems(3 + 2 * k).Text.Trim
                    PUI.Controls("TxtIbb" & k).Text = Row.SubItems(4 + 2 * k).Text.Trim
                Next
                LabelBBH.Text = Row.SubItems(13).Text.Trim
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "采集与存储"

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
            LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址第" & CStr(CmbReadLS.SelectedIndex + 1).Trim & "路"
            SendCmd(NewDrive().ReadData(LocalData.ModAddr(LoopModNum), CmbReadLS.SelectedIndex), "正在采集电参数")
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
            Dim str As String = "通讯类型,通讯方式,地址,采集时间,路数,A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,"
            str &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,频率,"
            str &= "正向有功总电能,反向有功总电能,总有功电能,正向无功总电能,反向无功总电能,总无功电能"
            LocalData.CreateTestSaveTable(str)
            TimerSave.Enabled = True
        Else
            GSave.Visible = False
        End If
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

#End Region

#Region "消耗电能与电量设置"

    Private Sub BtnRead0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead0.Click, BtnRead1.Click, BtnRead2.Click
        Dim Dntype As Integer = CInt(Microsoft.VisualBasic.Right(CType(sender, Button).Name, 1))
        LocalData.CommandName = New String() {"读三相消耗", "读市电消耗", "读油机消耗"}(Dntype)
        SendJob(NewDrive().ReadElecOther(Val(CmbDtAddr.Text), Cmbls.SelectedIndex, Dntype), "读取消耗电能")
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        Panel3.Enabled = (UCase(TxtPWD.Text.Trim) = "IXTETOR9033A")
        GroupBox14.Enabled = Panel3.Enabled
        GroupBox16.Enabled = Panel3.Enabled
        g1.Enabled = Panel3.Enabled
    End Sub

    Private Sub BtnReadDNZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDNZ.Click
        SendJob(NewDrive().ReadElec(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex), "读取电参数电能")
    End Sub

    Private Sub BtnReadDNZ1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDNZ1.Click
        IsReadDNZ1 = True
        LocalData.CommandName = New String() {"读三相消耗", "读市电消耗", "读油机消耗"}(CmbDN.SelectedIndex)
        SendJob(NewDrive().ReadElecOther(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex, CmbDN.SelectedIndex), "读取总电能")
    End Sub

    Private Sub BtnReadDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDN.Click
        SendJob(NewDrive().ReadElecDX(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex, CmbDN1.SelectedIndex), "读取分相电能")
    End Sub

    Private Sub BtnSetDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN.Click
        Dim Mv As New EX8018.ModuleValue
        For i As Integer = 0 To 11
            Dim Txt As Control = GroupBox14.Controls("TxtSetDL" & (i + 5))
            If Not IsNumeric(Txt.Text) OrElse Val(Txt.Text) < 0 Then
                MsgBox("电能设定值必须为不小于0的数字", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            Mv.ElecDX(i) = Txt.Text.Trim
        Next
        SendJob(NewDrive().SetElec(Val(CmbDtAddr.Text), Mv, CmbDNLS.SelectedIndex, CmbDN1.SelectedIndex), "设置电能")
    End Sub

    Private Sub BtnClearDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearDN.Click
        SendJob(NewDrive().ClearElec(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex, CmbDN1.SelectedIndex), "清除电能")
    End Sub

#End Region

#Region "参数设置"

    Private Sub BtnReadAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadAll.Click
        LocalData.CommandName = "读配置"
        SendJob(NewDrive().SearchSingleCmd(Val(CmbDtAddr.Text)), "读取所有配置")
    End Sub

    Private Sub BtnReadBTL208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadBTL208.Click
        LocalData.CommandName = "读地址波特率"
        SendJob(NewDrive().ReadAddrBtl(Val(CmbDtAddr.Text)), "读取地址波特率")
    End Sub

    Private Sub BtnSetBtl208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetBtl208.Click
        If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
            MsgBox("地址设定值超出1～247", MsgBoxStyle.OkOnly, "警告")
            Exit Sub
        End If
        Dim Mv As New EX8018.ModuleValue
        Mv.Addr = Val(TxtSetAddr.Text)
        Mv.BtlIndex = CmbSetBTL.SelectedIndex
        Mv.ParityIndex = CmbSetVerfy.SelectedIndex
        SendJob(NewDrive().SetAddrBtl(Val(CmbDtAddr.Text), Mv), "设置地址波特率")
    End Sub

    Private Sub BtnReadDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDL.Click
        SendJob(NewDrive().ReadI(Val(CmbDtAddr.Text)), "读取电流量程变比")
    End Sub

    Private Sub BtnSetDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDL.Click
        Dim Mv As New EX8018.ModuleValue
        Mv.I01 = Val(TxtLCBB0.Text)
        Mv.Ibb1 = Val(TxtLCBB1.Text)
        Mv.I02 = Val(TxtLCBB2.Text)
        Mv.Ibb2 = Val(TxtLCBB3.Text)
        Mv.I03 = Val(TxtLCBB4.Text)
        Mv.Ibb3 = Val(TxtLCBB5.Text)
        Mv.I04 = Val(TxtLCBB6.Text)
        Mv.Ibb4 = Val(TxtLCBB7.Text)
        SendJob(NewDrive().SetI(Val(CmbDtAddr.Text), Mv), "设置电流量程变比")
    End Sub

    Private Sub CmdReadBB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadBB.Click
        LocalData.CommandName = "读电压变比"
        SendJob(NewDrive().ReadUBB(Val(CmbDtAddr.Text)), "读取电压变比")
    End Sub

    Private Sub CmdSetBB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetBB.Click
        If Val(TxtDYBB.Text) < 1 Or Val(TxtDYBB.Text) > 1000 Then
            MsgBox("电压变比设定值超出1～1000", MsgBoxStyle.OkOnly, "警告")
            Exit Sub
        End If
        Dim Mv As New EX8018.ModuleValue
        Mv.Ubb = Val(TxtDYBB.Text)
        SendJob(NewDrive().SetUbb(Val(CmbDtAddr.Text), Mv), "设置电压变比")
    End Sub

    Private Sub CmdReadTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadTime.Click
        LocalData.CommandName = ""
        SendJob(NewDrive().ReadCXFX(Val(CmbDtAddr.Text)), "读取显示时间等参数")
    End Sub

    Private Sub CmdSetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetTime.Click
        Dim Mv As New EX8018.ModuleValue
        Mv.UpdateDataTime = Val(TxtXHTime.Text)
        Mv.BGlightTime = Val(TxtBGTime.Text)
        Mv.JXfs = IIf(R3.Checked, 0, 1)
        Mv.CXStr = BitsToHex(CBDL, 0)
        SendJob(NewDrive().SetCXFX(Val(CmbDtAddr.Text), Mv), "设置显示时间等参数")
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        LocalData.CommandName = "读供电指示"
        SendJob(NewDrive().ReadGDZS(Val(CmbDtAddr.Text)), "读取供电指示")
    End Sub

#End Region

#Region "继电器与控制字"

    Private Sub BtnReadJDQ1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadJDQ1.Click
        SendJob(NewDrive().ReadJDQFun(Val(CmbDtAddr.Text), Math.Max(CmbJDQ.SelectedIndex, 0)), "读取继电器功能")
    End Sub

    Private Sub BtnSetJDQ1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetJDQ1.Click
        For Each Txt As TextBox In New TextBox() {TxtMC0, TxtYS1, TxtFW}
            If Val(Txt.Text) < 0 Or Val(Txt.Text) > 25 Then
                MsgBox("时间设定值超出0～25秒", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
        Next
        Dim Mv As New EX8018.ModuleValue
        Mv.McType = Rmc11.Checked
        Mv.MCData = TxtMC0.Text.Trim
        Mv.XHorDK = RXH11.Checked
        Mv.IsLock = RLock11.Checked
        Mv.YsTime = TxtYS1.Text.Trim
        Mv.FwTime = TxtFW.Text.Trim
        SendJob(NewDrive().SetJDQFun(Val(CmbDtAddr.Text), Mv, Math.Max(CmbJDQ.SelectedIndex, 0)), "设置继电器功能")
    End Sub

    ''' <summary>
    ''' The pulse width only applies to pulse output.
    ''' </summary>
    Private Sub Rmc11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rmc11.CheckedChanged
        TxtMC0.Enabled = Rmc11.Checked
    End Sub

    Private Sub BtnReadKG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadKG.Click
        SendJob(NewDrive().ReadJDQ(Val(CmbDtAddr.Text)), "读取继电器状态")
    End Sub

    ''' <summary>
    ''' Clicking the open picture closes the relay, the closed picture opens it; the names ending
    ''' in 2 are relay 2 (coil 1).
    ''' </summary>
    Private Sub PicFen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFen.Click, PicHe.Click, PicFen2.Click, PicHe2.Click
        Dim Pic As PictureBox = CType(sender, PictureBox)
        Dim Mv As New EX8018.ModuleValue
        Mv.IsOn = Pic.Name.StartsWith("PicFen")
        SendJob(NewDrive().SetJDQ(Val(CmbDtAddr.Text), Mv, IIf(Pic.Name.EndsWith("2"), 1, 0)), "设置继电器")
    End Sub

    Private Sub CmbKZZ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbKZZ.SelectedIndexChanged
        ' Read only once the link is up; Load fills the list before it opens.
        If ServerStarted Then BtnReadKZ_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The last entry of CmbKZZ is the report-upload word (register block 0x010A) with its
    ''' interval and count; the others are the relay words.
    ''' </summary>
    Private Function KZZIndexOf() As Integer
        If CmbKZZ.SelectedIndex = CmbKZZ.Items.Count - 1 Then Return 2
        Return CmbKZZ.SelectedIndex
    End Function

    Private Sub BtnReadKZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadKZ.Click
        LocalData.KZZIndex = KZZIndexOf()
        LocalData.CommandName = "读控制字"
        SendJob(NewDrive().ReadKZZ(Val(CmbDtAddr.Text), LocalData.KZZIndex), "读取控制字")
    End Sub

    Private Sub BtnSetKZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetKZ.Click
        If Val(TxtTimeJG.Text) < 1 Or Val(TxtTimeJG.Text) > 250 Then
            MsgBox("上传间隔设定值超出1～250秒", MsgBoxStyle.OkOnly, "警告")
            Exit Sub
        End If
        LocalData.KZZIndex = KZZIndexOf()
        Dim Mv As New EX8018.ModuleValue
        For w As Integer = 0 To 2
            Mv.Kzzstr(w) = BitsToHex(CB, w)
        Next
        Mv.SCJG = Val(TxtTimeJG.Text)
        Mv.SCCS = Val(TxtCS.Text)
        SendJob(NewDrive().SetKZZ(Val(CmbDtAddr.Text), Mv), "设置控制字")
    End Sub

#End Region

#Region "报警"

    Private Sub BtnReadBJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadBJ.Click
        SendJob(NewDrive().ReadWarnData(Val(CmbDtAddr.Text)), "读取报警上下限")
    End Sub

    Private Sub BtnSetBJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetBJ.Click
        Dim Mv As New EX8018.ModuleValue
        For i As Integer = 0 To 26
            Dim Txt As Control = TabPage11.Controls.Find("TxtBJ" & i, True)(0)
            If Not IsNumeric(Txt.Text) OrElse Val(Txt.Text) < 0 Or Val(Txt.Text) > 65535 Then
                MsgBox("报警上下限设定值超出0～65535", MsgBoxStyle.OkOnly, "警告")
                Exit Sub
            End If
            Mv.WarnData(i) = Val(Txt.Text)
        Next
        SendJob(NewDrive().SetWarnData(Val(CmbDtAddr.Text), Mv), "设置报警上下限")
    End Sub

    Private Sub BtnReadKGSR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadKGSR.Click, Button2.Click
        SendJob(NewDrive().ReadKGL(Val(CmbDtAddr.Text)), "读取开关量输入")
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        LocalData.CommandName = "读报警信息"
        SendJob(NewDrive().ReadAutoWarn(Val(CmbDtAddr.Text)), "读取报警信息")
    End Sub

#End Region

End Class
