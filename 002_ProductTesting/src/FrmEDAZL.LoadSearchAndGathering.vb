Imports System.IO.Ports

''' <summary>
''' The link, search, list, storage and settings handlers of the form.
''' </summary>
Partial Public Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After the DDSD113 module acknowledged new basic parameters: the new address goes into the
    ''' selected ModAddr slot and the port reopens at the baud rate and framing just written.
    ''' </summary>
    Private Sub SetParaDealDDSD()
        SetParaReopen(TxtsetAddrD.Text, CmbSetBtld.Text, CmbSetVerfyD.Text)
    End Sub

    ''' <summary>
    ''' After the DDSD114 acknowledged the baud rate: in infrared mode the port follows the infrared
    ''' settings, otherwise the wired ones.
    ''' </summary>
    Private Sub SetParaDeal114()
        If ChkHW.Checked Then
            SetParaReopen(TxtsetAddrD.Text, CmbSetBTLHW.Text, CmbSetVerfyHW.Text)
        Else
            SetParaReopen(TxtsetAddrD.Text, CmbSetBtld.Text, CmbSetVerfyD.Text)
        End If
    End Sub

    Private Sub SetParaDeal115()
        SetParaReopen(TxtSetAddr115.Text, CmbSetBTL115.Text, CmbSetVerfy115.Text)
    End Sub

    ''' <summary>
    ''' The body of SetParaDeal with the model's own address, baud and framing boxes.
    ''' </summary>
    Private Sub SetParaReopen(ByVal AddrText As String, ByVal BtlText As String, ByVal VerfyText As String)
        Dim SelIndex As Double = CmbDtAddr.SelectedIndex
        LocalData.ModAddr(SelIndex) = Val(AddrText)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = SelIndex
        If LocalData.SerialPort1.IsOpen Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            .BaudRate = BtlText.Trim
            Dim sArray() As String = VerfyText.Trim.Split(",")
            If sArray.Length = 3 Then
                Select Case sArray(0)
                    Case "n"
                        .Parity = System.IO.Ports.Parity.None
                    Case "e"
                        .Parity = System.IO.Ports.Parity.Even
                    Case "o"
                        .Parity = System.IO.Ports.Parity.Odd
                End Select
                .DataBits = CInt(sArray(1))
                Select Case sArray(2)
                    Case "1"
                        .StopBits = System.IO.Ports.StopBits.One
                    Case "1.5"
                        .StopBits = System.IO.Ports.StopBits.OnePointFive
                    Case "2"
                        .StopBits = System.IO.Ports.StopBits.Two
                End Select
            End If
        End With
        LocalData.SerialPort1.Open()
        LocalData.P_BTL = Val(BtlText)
        LocalData.ComSettings = VerfyText.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub

    Private Sub FrmEDAZL_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmEDAZL_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    Private Sub FrmEDAZL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Strs() As String
        LoopModNum = 0
        ReDim LocalData.ModAddr(0)
        ReDim LocalData.ModU0(0)
        ReDim LocalData.ModI0(0)
        ReDim LocalData.Modubb(0)
        ReDim LocalData.ModIbb(0)
        LocalData.ModAddr(0) = 1
        LocalData.ModU0(0) = 250
        LocalData.ModI0(0) = 5
        LocalData.Modubb(0) = 1
        LocalData.ModIbb(0) = 1

        Me.LblModName.Text = LocalData.EquipData.ModRealName.Trim + "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim + "产品测试"
        Me.Top = FrmDetails.Top + 80
        Me.SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"
        Control.CheckForIllegalCrossThreadCalls = False
        Me.TabControl1.TabIndex = 0
        Me.TabControl2.TabIndex = 0
        Me.TabControl3.TabIndex = 0

        Strs = LocalData.EquipData.ModProtrolstr.Trim.Split(",")
        If Strs.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each Str As String In Strs
                CmbCommModel.Items.Add(Str)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If
        Me.CmbDtAddr.Items.Add(1)
        Me.CmbDtAddr.SelectedIndex = 0

        Dim DT As DataTable = Logic.DataQuery("select * from 存储设置 ")
        If DT.Rows.Count > 0 Then
            If IsDBNull(DT.Rows(0).Item("存储类型")) Then
                Me.RbtnHour.Checked = False
                Me.RbtnMinute.Checked = True
            ElseIf (DT.Rows(0).Item("存储类型").ToString.Trim = "小时") Then
                Me.RbtnHour.Checked = True
                Me.RbtnMinute.Checked = False
            ElseIf (DT.Rows(0).Item("存储类型").ToString.Trim = "分钟") Then
                Me.RbtnHour.Checked = False
                Me.RbtnMinute.Checked = True
            End If
            If IsDBNull(DT.Rows(0).Item("存储间隔")) Then
                Me.TxtSaveSpan.Text = "5"
            Else
                Me.TxtSaveSpan.Text = DT.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If
        ' Every model's baud and line-setting boxes take the product's lists.
        For Each Cmb As ComboBox In New ComboBox() {CmbSetBTL, CmbSetBtld, CmbSetBTLHW, CmbSetBTL115}
            Cmb.Items.Clear()
            For Each Str As String In LocalData.EquipData.ModBtlstr.Trim.Split(",")
                Cmb.Items.Add(Str)
            Next
            If LocalData.EquipData.ModBtlstr.Trim <> "" Then Cmb.SelectedIndex = LocalData.EquipData.ModbtlIndex
        Next
        For Each Cmb As ComboBox In New ComboBox() {CmbSetVerfy, CmbSetVerfyD, CmbSetVerfyHW, CmbSetVerfy115}
            Cmb.Items.Clear()
            For Each Str As String In LocalData.EquipData.ModVerfyStr.Split(";")
                Cmb.Items.Add(Str)
            Next
            Cmb.SelectedIndex = LocalData.EquipData.ModVerfyIndex
        Next
        Call InitControl()

        For I As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        Call ButnStartServe_Click(sender, e)

        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf AddDCS)

        RealDataQueue = New Queue
        ManualReset = New Threading.ManualResetEvent(False)
        ComPortThread = New Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()
    End Sub

    ''' <summary>
    ''' Tabs per model: EDAZL settings (5, 6, 9), DDSD113/114 (7), DDSY115 (8); the list columns,
    ''' combos, and the real-time table with the model's value names.
    ''' </summary>
    Private Sub InitControl()
        Dim ModName As String = LocalData.EquipData.ModName.Trim
        Dim FieldStr As String = "通讯类型,通讯方式,地址,采集时间,"
        TabControl3.TabPages.Clear()
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        For Each LV As ListView In New ListView() {LVDCS, LvDN}
            LV.Items.Clear()
            LV.Columns.Add("", 0, HorizontalAlignment.Center)
            LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
            LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
            LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
            LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
        Next
        Select Case ModName
            Case "EDAZL4B", "EDAZL5B", "EDAZL6B", "EDAZL2B"
                TabControl3.TabPages.Add(TabPage5)
                TabControl3.TabPages.Add(TabPage6)
                TabControl3.TabPages.Add(TabPage9)
                Pbbh.Visible = False
                BtnReadType.Visible = False
                Button3.Visible = False
                Dim Ls As Integer = IIf(ModName = "EDAZL2B", 2, IIf(ModName = "EDAZL4B", 4, 6))
                Dim Pre As String = IIf(ModName = "EDAZL2B", "", "第")
                Dim DcsStr As String = "", DnStr As String = ""
                For n As Integer = 1 To Ls
                    FieldStr &= Pre & n & "路电压," & Pre & n & "路电流," & Pre & n & "路有功功率," & Pre & n & "路正向有功电能," & Pre & n & "路反向有功电能,"
                    DcsStr &= Pre & n & "路电压," & Pre & n & "路电流," & Pre & n & "路有功功率,"
                    DnStr &= Pre & n & "路正向有功电能," & Pre & n & "路反向有功电能,"
                Next
                AddDCS(LVDCS, DcsStr.TrimEnd(","))
                AddDCS(LvDN, DnStr.TrimEnd(","))
                For n As Integer = 1 To 6
                    CmbLS.Items.Add(CStr(n))
                Next
                CmbLS.SelectedIndex = Ls - 1
                For n As Integer = 1 To 8
                    CmbGroupNum.Items.Add(CStr(n))
                Next
                CmbGroupNum.SelectedIndex = 0
                For n As Integer = 0 To Ls
                    CmbMCData.Items.Add(CStr(n))
                Next
                CmbMCData.SelectedIndex = 0
            Case "DDSD113", "LCDGDDSD114"
                TabControl3.TabPages.Add(TabPage7)
                LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
                BtnSetParaD.Visible = (ModName = "DDSD113")
                Panel3.Visible = (ModName = "LCDGDDSD114")
                Panel4.Visible = (ModName = "LCDGDDSD114")
                ChkHW.Visible = (ModName = "LCDGDDSD114")
                FieldStr &= "相电压,相电流,有功功率,无功功率,视在功率,功率因数,频率,正向有功电能,反向有功电能,正向无功电能,反向无功电能,总有功电能,总无功电能,"
                AddDCS(LVDCS, "相电压,相电流,有功功率,无功功率,视在功率,功率因数,频率")
                AddDCS(LvDN, "正向有功电能,反向有功电能,正向无功电能,反向无功电能,总有功电能,总无功电能")
            Case "DDSY115"
                TabControl3.TabPages.Add(TabPage8)
                LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
                FieldStr &= "相电压,相电流,有功功率,无功功率,视在功率,功率因数,频率,电流2,正向有功电能,反向有功电能,正向无功电能,反向无功电能,总有功电能,总无功电能,预付费剩余电量,"
                AddDCS(LVDCS, "相电压,相电流,有功功率,无功功率,视在功率,功率因数,频率,电流2")
                AddDCS(LvDN, "正向有功电能,反向有功电能,正向无功电能,反向无功电能,总有功电能,总无功电能,预付费剩余电量")
        End Select
        RealFields = FieldStr.TrimEnd(",")
        LocalData.CreateTestRealTable(RealFields)
    End Sub

    ''' <summary>
    ''' Columns of the real-time table InitControl made; the history table takes the same.
    ''' </summary>
    Private RealFields As String = ""

    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata As Byte())
        LocalData.BWa = ""
        Try
            If UBound(Adddata) < 0 Then Exit Sub
            Dim Tempstr As String = ""
            For Loopi As Long = 0 To UBound(Adddata)
                Tempstr = Tempstr & Strings.Right("0" & Hex(Adddata(Loopi)), 2) & " "
            Next
            With FrmMsg.RichTextBox1
                .Text = .Text & "RX:" & Tempstr & "      " & Now().ToString("HH:mm:ss").Trim & vbCrLf
            End With
            LocalData.BWa = LocalData.BWa + "RX:" + Tempstr + "  "
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AnylizeData()
        Do
            ManualReset.WaitOne()
            Dim TempList As New ArrayList
            SyncLock (RealDataQueue.SyncRoot)
                Do While (RealDataQueue.Count > 0)
                    TempList.Add(RealDataQueue.Dequeue())
                Loop
            End SyncLock
            For Each ByteData As Byte() In TempList
                Call DataDeal("", ByteData)
            Next
            ManualReset.Reset()
        Loop
    End Sub

    ''' <summary>
    ''' In infrared mode the reply comes after the echo of the request: HongWArr drops the sent
    ''' length, HongWArrDDSD114 everything up to the request's check bytes.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            SyncLock (RealDataQueue.SyncRoot)
                If LocalData.IsHongWai Then
                    Data = HongWArr(Data, mSendLength, LocalData.IsHongWai)
                End If
                If LocalData.IsHongWaiDDSD114 Then
                    Data = HongWArrDDSD114(Data, m114crc1, m114crc2, LocalData.IsHongWaiDDSD114)
                End If
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            Select Case LocalData.EquipData.ModName.Trim
                Case "EDAZL4B", "EDAZL5B", "EDAZL6B", "EDAZL2B"
                    DataDealEDAZL(data)
                Case "DDSD113"
                    DataDealDDSD113(data)
                Case "LCDGDDSD114"
                    DealDDSD114(data)
                Case "DDSY115"
                    DealDDSY115(data)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' EDAZL4B/5B/6B (EDAZL4BDriver) and EDAZL2B (EDAZL2BDriver) replies; both drivers number the
    ''' shared reply kinds alike.
    ''' </summary>
    Private Sub DataDealEDAZL(ByVal Data As Byte())
        Dim Drv As Object
        If LocalData.EquipData.ModName.Trim = "EDAZL2B" Then
            Drv = New EDAZL2BDriver
        Else
            Drv = New EDAZL4BDriver
        End If
        Dim MV As Object = Drv.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If MV Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Select Case CInt(MV.DataType)
            Case EDAZL4BDriver.CommandType.SearchData
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    Me.TxtAddr.Text = MV.Addr
                    Me.TxtU0.Text = MV.U0
                    Me.TxtI0.Text = MV.I0
                    Me.TxtUbb.Text = MV.Ubb
                    Me.TxtIbb.Text = MV.Ibb
                    Me.LblModType.Text = MV.ModType
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(MV.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked = True Then
                    Me.LVAddr.BeginUpdate()
                    Dim lvi1 As New ListViewItem("")
                    Me.LVAddr.Items.Add(lvi1)
                    lvi1.SubItems.Add(MV.Addr)
                    lvi1.SubItems.Add(MV.ModType)
                    lvi1.SubItems.Add(MV.U0)
                    lvi1.SubItems.Add(MV.I0)
                    lvi1.SubItems.Add(MV.Ubb)
                    lvi1.SubItems.Add(MV.Ibb)
                    Me.LVAddr.EndUpdate()
                End If
            Case EDAZL4BDriver.CommandType.ReadDCS4, EDAZL4BDriver.CommandType.ReadDCS6, EDAZL4BDriver.CommandType.ReadElec
                Dim LV As ListView = IIf(CInt(MV.DataType) = EDAZL4BDriver.CommandType.ReadElec, LvDN, LVDCS)
                Me.Invoke(mChangeText, New Object() {LV, MV.ValueHsh})
                LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, MV.ValueHsh, CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest")
                If CInt(MV.DataType) = EDAZL4BDriver.CommandType.ReadElec Then
                    ' The same values on the password-protected energy panels, whose boxes go route
                    ' by route (forward, reverse) as SetElec numbers them; the 2B lists both forward
                    ' energies before both reverse ones.
                    For i As Integer = 0 To MV.Dnarr.Count - 1
                        Dim Box As Integer = i
                        If LocalData.EquipData.ModName.Trim = "EDAZL2B" Then
                            Box = (i Mod 2) * 2 + i \ 2
                        End If
                        If Box < 4 Then Panel1.Controls.Find("TxtDN" & Box.ToString, True)(0).Text = MV.Dnarr(i)
                        If Box < 12 Then TabPage9.Controls.Find("TxtSetDN" & Box.ToString, True)(0).Text = MV.Dnarr(i)
                    Next
                    TL2.Text = "读电能成功"
                Else
                    TL2.Text = "读电参数成功"
                End If
            Case EDAZL4BDriver.CommandType.ReadPara
                TxtSetAddr.Text = MV.Addr
                CmbSetBTL.SelectedIndex = MV.BtlIndex
                CmbSetVerfy.SelectedIndex = MV.VerfyIndex
                TxtAddr645.Text = MV.Addr645
                TxtSaveTime.Text = MV.SaveTime
                TxtLXTime.Text = MV.LXTime
                TxtCRC.Text = MV.DataCRC
                TxtErr.Text = MV.TimeErrorCount
                TL2.Text = "读参数成功"
            Case EDAZL4BDriver.CommandType.SetPara
                SetParaDeal()
                TL2.Text = "设置参数成功"
            Case EDAZL4BDriver.CommandType.ReadLS
                CmbLS.Text = LocalData.EquipData.Lushu
                TL2.Text = "读路数成功"
            Case EDAZL4BDriver.CommandType.SetLS
                TL2.Text = "设置路数成功"
            Case EDAZL4BDriver.CommandType.ReadI0
                TxtSetI0.Text = MV.I0
                TxtSetIBB.Text = MV.Ibb
                TL2.Text = "读量程成功"
            Case EDAZL4BDriver.CommandType.SetI0
                LocalData.ModI0(LoopModNum) = Val(TxtSetI0.Text)
                If LocalData.EquipData.ModName.Trim <> "EDAZL2B" Then
                    LocalData.ModIbb(LoopModNum) = Val(TxtSetIBB.Text)
                End If
                TL2.Text = "设置量程成功"
            Case EDAZL4BDriver.CommandType.ReadTime
                TxtYear.Text = MV.Years
                TxtMonth.Text = MV.Months
                TxtDay.Text = MV.Days
                TxtHour.Text = MV.Hours
                TxtMinute.Text = MV.Minutes
                TxtSecond.Text = MV.Seconds
                TL2.Text = "读时钟成功"
            Case EDAZL4BDriver.CommandType.SetTime
                TL2.Text = "设置时钟成功"
            Case EDAZL4BDriver.CommandType.ReadErrorTime
                TxtErrorCount.Text = MV.ErrorCount
                For i As Integer = 0 To 6
                    GroupBox6.Controls.Find("LblWlz" & i, True)(0).Text = MV.LZOut(i)
                    GroupBox6.Controls.Find("LblWP" & i, True)(0).Text = MV.PBOut(i)
                    GroupBox6.Controls.Find("LblNlz" & i, True)(0).Text = MV.LZIn(i)
                Next
                For i As Integer = 0 To 4
                    Dim P As Control = GroupBox6.Controls.Find("P" & i, True)(0)
                    P.BackColor = IIf(Mid(MV.ErrorID, 8 - i, 1) = "1", Color.Red, Color.Green)
                Next
                TL2.Text = "读错误时钟成功"
            Case EDAZL4BDriver.CommandType.SetElec
                TL2.Text = "设置电能成功"
            Case EDAZL4BDriver.CommandType.ReadMC
                CmbMCData.SelectedIndex = Val(MV.MCData)
                TL2.Text = "读脉冲输出成功"
            Case EDAZL4BDriver.CommandType.SetMC
                TL2.Text = "设置脉冲输出成功"
        End Select
    End Sub

    ''' <summary>
    ''' Shared send path, as SendCmd in FrmDDSD113; keeps the sent length and check bytes for the
    ''' infrared echo.
    ''' </summary>
    Private Sub SendCmd(ByVal cmd() As Byte, ByVal StateStr As String)
        Try
            LocalData.AddArr(cmd, True)
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在" & StateStr & "..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), cmd)
                Case "TCP"
                    TCP.Send(SelectedID, cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & StateStr & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The model's search frame for an address (0 asks whoever is on the line).
    ''' </summary>
    Private Function SearchCmd(ByVal Addr As Integer) As Byte()
        ' The DDSD113 and DDSY115 drivers decode a search reply only under this name.
        LocalData.CommandName = "单台搜索"
        Select Case LocalData.EquipData.ModName.Trim
            Case "EDAZL2B"
                Return New EDAZL2BDriver().SearchSingleCmd(Addr)
            Case "DDSD113"
                Return New MIVOTIX_DDSD113Driver().SearchSingle(Addr)
            Case "LCDGDDSD114"
                Return New MIVOTIX_DDSD114Driver().SingleSearch(Addr)
            Case "DDSY115"
                Return New MIVOTIX_DDSY115Driver().SearchSingle(Addr)
            Case Else
                Return New EDAZL4BDriver().SearchSingleCmd(Addr)
        End Select
    End Function

    Private Function EDAZL() As Object
        If LocalData.EquipData.ModName.Trim = "EDAZL2B" Then
            Return New EDAZL2BDriver
        Else
            Return New EDAZL4BDriver
        End If
    End Function

    Private Function EDAZLValue() As Object
        If LocalData.EquipData.ModName.Trim = "EDAZL2B" Then
            Return New EDAZL2BDriver.ModuleValue
        Else
            Return New EDAZL4BDriver.ModuleValue
        End If
    End Function

#Region "实时采集"
    ''' <summary>
    ''' One reading of the meter at LoopModNum: the data, then the energy, as each model's
    ''' driver has them.
    ''' </summary>
    Private Sub ReadOnce()
        Dim Addr As Integer = LocalData.ModAddr(LoopModNum)
        LblDCS.Text = "电参数信息：" & CStr(Addr).Trim & "号地址"
        LblDN.Text = "电能信息：" & CStr(Addr).Trim & "号地址"
        Select Case LocalData.EquipData.ModName.Trim
            Case "DDSD113"
                LocalData.CommandName = "读取基本电参数"
                SendCmd(New MIVOTIX_DDSD113Driver().ReadPara(Addr), "采集电参数")
                Delay(mWaitValue + 1000)
                SendCmd(New MIVOTIX_DDSD113Driver().ReadElec(Addr), "采集电能")
            Case "LCDGDDSD114"
                LocalData.CommandName = "读取基本电参数"
                SendCmd(New MIVOTIX_DDSD114Driver().ReadPara(Addr), "采集电参数")
                Delay(mWaitValue + 1000)
                SendCmd(New MIVOTIX_DDSD114Driver().ReadElec(Addr), "采集电能")
            Case "DDSY115"
                LocalData.CommandName = "读取基本参数"
                SendCmd(New MIVOTIX_DDSY115Driver().ReadBasicPara(Addr), "采集电参数")
                Delay(mWaitValue + 1000)
                SendCmd(New MIVOTIX_DDSY115Driver().ReadELec(Addr), "采集电能")
            Case "EDAZL5B", "EDAZL6B"
                SendCmd(EDAZL.ReadData(Addr), "采集电参数")
                Delay(mWaitValue + 1000)
                SendCmd(EDAZL.ReadData6(Addr), "采集电参数")
                Delay(mWaitValue + 1000)
                SendCmd(EDAZL.ReadElec(Addr), "采集电能")
            Case Else
                SendCmd(EDAZL.ReadData(Addr), "采集电参数")
                Delay(mWaitValue + 1000)
                SendCmd(EDAZL.ReadElec(Addr), "采集电能")
        End Select
        Delay(mWaitValue + 1000)
    End Sub

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            LoopModNum = CmbDtAddr.SelectedIndex
            ReadOnce()
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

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
                ReadOnce()
                LoopModNum = LoopModNum + 1
                If LoopModNum > UBound(LocalData.ModAddr) Then LoopModNum = 0
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
                ReadOnce()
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

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked = True Then
            GSave.Visible = True
            CreateTestSaveTable(RealFields)
            TimerSave.Enabled = True
        Else
            GSave.Visible = False
        End If
    End Sub
#End Region

#Region "搜索"
    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
            Try
                LocalData.SerialPort1.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If
        If (Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text)) Or (Val(TxtStartAddr.Text) < 0) Or (Val(TxtStopAddr.Text) > 247) Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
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
            SendCmd(SearchCmd(SearchAddr), "搜索设备")
            Lblinf.Text = "通讯状态: 正在搜索设备..."
            ' SendCmd reads the pause in every mode. The wait sets the timer interval, so the next
            ' address is probed after it without blocking the UI thread. A pause of "0.5" gives
            ' 1800 ms per address.
            TimSearchData.Interval = mWaitValue + 1300
            SearchAddr = SearchAddr + 1
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            End If
        End Try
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

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then
            If (Val(TxtAddr.Text) < 1) Or (Val(TxtAddr.Text) > 247) Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            If IsFirstSelectTab = True Then
                IsFirstSelectTab = False
                If RadioButton1.Checked = True Then
                    ReDim LocalData.ModAddr(0)
                    ReDim LocalData.ModU0(0)
                    ReDim LocalData.ModI0(0)
                    ReDim LocalData.Modubb(0)
                    ReDim LocalData.ModIbb(0)
                    LocalData.ModAddr(0) = Val(TxtAddr.Text)
                    LocalData.ModU0(0) = Val(TxtU0.Text)
                    LocalData.ModI0(0) = Val(TxtI0.Text)
                    LocalData.Modubb(0) = Val(TxtUbb.Text)
                    LocalData.ModIbb(0) = Val(TxtIbb.Text)
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0
                ElseIf RadioButton2.Checked = True Then
                    Dim Count As Integer = LVAddr.Items.Count
                    ReDim LocalData.ModAddr(Count - 1)
                    ReDim LocalData.ModU0(Count - 1)
                    ReDim LocalData.ModI0(Count - 1)
                    ReDim LocalData.Modubb(Count - 1)
                    ReDim LocalData.ModIbb(Count - 1)
                    CmbDtAddr.Items.Clear()
                    For i As Integer = 0 To Count - 1
                        LocalData.ModAddr(i) = LVAddr.Items(i).SubItems(1).Text.Trim
                        LocalData.ModU0(i) = LVAddr.Items(i).SubItems(3).Text.Trim
                        LocalData.ModI0(i) = LVAddr.Items(i).SubItems(4).Text.Trim
                        LocalData.Modubb(i) = LVAddr.Items(i).SubItems(5).Text.Trim
                        LocalData.ModIbb(i) = LVAddr.Items(i).SubItems(6).Text.Trim
                        CmbDtAddr.Items.Add(LVAddr.Items(i).SubItems(1).Text.Trim)
                    Next
                    If CmbDtAddr.Items.Count > 0 Then CmbDtAddr.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Version read of the address in TxtAddr (DDSD113: ReadBBH; the others report it in the
    ''' search reply).
    ''' </summary>
    Private Sub BtnReadType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadType.Click
        LblVersion.Text = ""
        If LocalData.EquipData.ModName.Trim = "DDSD113" Then
            SendCmd(New MIVOTIX_DDSD113Driver().ReadBBH(Val(TxtAddr.Text)), "读取版本号")
        Else
            SendCmd(SearchCmd(Val(TxtAddr.Text)), "读取版本号")
        End If
    End Sub

    ''' <summary>
    ''' The version of every listed device in turn, each written into its row (SelLItem).
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        BtnStopSearch_Click(sender, e)
        For I As Integer = 0 To LVAddr.Items.Count - 1
            SelLItem = LVAddr.Items.Item(I)
            If LocalData.EquipData.ModName.Trim = "DDSD113" Then
                SendCmd(New MIVOTIX_DDSD113Driver().ReadBBH(Val(SelLItem.SubItems(1).Text)), "读取设备版本号")
            End If
            Delay(mWaitValue + 200)
        Next
    End Sub
#End Region

#Region "红外"
    Private Sub ChkHW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkHW.CheckedChanged
        If LocalData.EquipData.ModName.Trim = "LCDGDDSD114" Then
            LocalData.IsHongWaiDDSD114 = ChkHW.Checked
        Else
            LocalData.IsHongWai = ChkHW.Checked
        End If
    End Sub
#End Region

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

            Dim Cmd() As Byte = SearchCmd(0)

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
    ''' Columns: 1 address, 2 type, 3 U0, 4 I0, 5 Ubb, 6 Ibb (7 version).
    ''' </summary>
    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For i As Integer = 0 To LVAddr.SelectedItems.Count - 1
                SelLItem = LVAddr.SelectedItems.Item(i)
                TxtAddr.Text = SelLItem.SubItems.Item(1).Text.Trim
                LblModType.Text = SelLItem.SubItems.Item(2).Text.Trim
                TxtU0.Text = SelLItem.SubItems.Item(3).Text.Trim
                TxtI0.Text = SelLItem.SubItems.Item(4).Text.Trim
                TxtUbb.Text = SelLItem.SubItems.Item(5).Text.Trim
                TxtIbb.Text = SelLItem.SubItems.Item(6).Text.Trim
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' DDSD114 has its own port dialog (FrmSetPortDDSD114), the others the common one.
    ''' </summary>
    Private Sub BtnPort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        If LocalData.EquipData.ModName.Trim = "LCDGDDSD114" Then
            FrmSetPortDDSD114.ShowDialog()
        Else
            frmSetPort.ShowDialog()
        End If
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


#Region "EDAZL 参数设置"
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        LocalData.CommandName = "读参数"
        SendCmd(EDAZL.ReadPara(Val(CmbDtAddr.Text)), "读取参数")
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
            MessageBox.Show("地址设定值超出1～247")
            Exit Sub
        End If
        Dim MV As Object = EDAZLValue()
        MV.Addr = Val(TxtSetAddr.Text)
        MV.BtlIndex = CmbSetBTL.SelectedIndex
        MV.VerfyIndex = CmbSetVerfy.SelectedIndex
        MV.Addr645 = TxtAddr645.Text.Trim
        MV.SaveTime = TxtSaveTime.Text.Trim
        MV.LXTime = TxtLXTime.Text.Trim
        SendCmd(EDAZL.SetPara(Val(CmbDtAddr.Text), MV), "设置参数")
    End Sub

    Private Sub BtnReadLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadLS.Click
        SendCmd(EDAZL.ReadLS(Val(CmbDtAddr.Text)), "读取路数")
    End Sub

    ''' <summary>
    ''' SetLS sends EquipData.Lushu and LSDZJ; the route count comes from CmbLS.
    ''' </summary>
    Private Sub BtnSetLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetLS.Click
        LocalData.EquipData.Lushu = CmbLS.Text.Trim
        SendCmd(EDAZL.SetLS(Val(CmbDtAddr.Text)), "设置路数")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LocalData.CommandName = "读量程"
        If LocalData.EquipData.ModName.Trim = "EDAZL2B" Then
            SendCmd(New EDAZL2BDriver().ReadI0(Val(CmbDtAddr.Text)), "读取量程")
        Else
            SendCmd(New EDAZL4BDriver().ReadI0BB(Val(CmbDtAddr.Text)), "读取量程")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Val(TxtSetI0.Text) < 50 Or Val(TxtSetI0.Text) > 1000 Then
            MessageBox.Show("电流量程设定值超出50～1000A")
            Exit Sub
        End If
        Dim MV As Object = EDAZLValue()
        MV.I0 = Val(TxtSetI0.Text)
        MV.Ibb = Val(TxtSetIBB.Text)
        SendCmd(EDAZL.SetI0(Val(CmbDtAddr.Text), MV), "设置量程")
    End Sub

    ''' <summary>
    ''' Only EDAZL4B has a pulse output read, as BtnSetMC sets it only there.
    ''' </summary>
    Private Sub BtnReadMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadMC.Click
        Select Case LocalData.EquipData.ModName.Trim
            Case "EDAZL4B"
                LocalData.CommandName = "读脉冲"
                SendCmd(New EDAZL4BDriver().ReadMCData(Val(CmbDtAddr.Text)), "读取脉冲输出")
        End Select
    End Sub

    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        SendCmd(EDAZL.ReadTime(Val(CmbDtAddr.Text)), "读取时钟")
    End Sub

    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        Dim MV As Object = EDAZLValue()
        MV.Years = TxtYear.Text.Trim
        MV.Months = TxtMonth.Text.Trim
        MV.Days = TxtDay.Text.Trim
        MV.Hours = TxtHour.Text.Trim
        MV.Minutes = TxtMinute.Text.Trim
        MV.Seconds = TxtSecond.Text.Trim
        SendCmd(EDAZL.SetTime(Val(CmbDtAddr.Text), MV), "设置时钟")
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
        Timer2.Enabled = RadioButton3.Checked
    End Sub

    Private Sub BtnReadErrorTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadErrorTime.Click
        LocalData.CommandName = "读错误时钟"
        SendCmd(EDAZL.ReadErrorTime(Val(CmbDtAddr.Text), Val(CmbGroupNum.Text)), "读取错误时钟")
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "PELBEVAN9033" Then
            Panel1.Enabled = True
        Else
            Panel1.Enabled = False
        End If
    End Sub

    Private Sub BtnReadDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDN.Click
        SendCmd(EDAZL.ReadElec(Val(CmbDtAddr.Text)), "读取电能")
    End Sub

    ''' <summary>
    ''' Writes one energy register (index = the last digit(s) of the control's name): the value
    ''' in kWh as raw counts, as SetDN does in FrmDDSD113; a clear link writes 0.
    ''' </summary>
    Private Sub SetDN(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN0.Click, BtnSetDN1.Click, BtnSetDN2.Click, BtnSetDN3.Click, _
        LblClearDN0.LinkClicked, LblClearDN1.LinkClicked, LblClearDN2.LinkClicked, LblClearDN3.LinkClicked, _
        BtnDN0.Click, BtnDN1.Click, BtnDN2.Click, BtnDN3.Click, BtnDN4.Click, BtnDN5.Click, BtnDN6.Click, BtnDN7.Click, BtnDN8.Click, BtnDN9.Click, BtnDN10.Click, BtnDN11.Click, _
        LClearElec0.LinkClicked, LClearElec1.LinkClicked, LClearElec2.LinkClicked, LClearElec3.LinkClicked, LClearElec4.LinkClicked, LClearElec5.LinkClicked, _
        LClearElec6.LinkClicked, LClearElec7.LinkClicked, LClearElec8.LinkClicked, LClearElec9.LinkClicked, LClearElec11.LinkClicked
        Dim Name As String = CType(sender, Control).Name
        Dim Index As Integer = Val(System.Text.RegularExpressions.Regex.Match(Name, "\d+$").Value)
        Dim Value As Double = 0
        If Not TypeOf sender Is LinkLabel Then
            If Name.StartsWith("BtnSetDN") Then
                Value = Val(Panel1.Controls.Find("TxtDN" & Index, True)(0).Text)
            Else
                Value = Val(TabPage9.Controls.Find("TxtSetDN" & Index, True)(0).Text)
            End If
        End If
        LoopModNum = CmbDtAddr.SelectedIndex
        Dim MV As Object = EDAZLValue()
        MV.ElecData = (Value * 10800000) / (LocalData.ModU0(LoopModNum) * LocalData.Modubb(LoopModNum) * LocalData.ModI0(LoopModNum) * LocalData.ModIbb(LoopModNum))
        If MV.ElecData > 4294967295.0# Then
            MsgBox("电能值超出范围,请重新输入!", MsgBoxStyle.Information, "电量设定")
            Exit Sub
        End If
        SendCmd(EDAZL.SetElec(Val(CmbDtAddr.Text), MV, Index), "设置电能")
    End Sub
#End Region

#Region "DDSD113/114"
    Private Sub BtnReadParaD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadParaD.Click
        ' The drivers tell the replies of equal length apart by these names.
        If LocalData.EquipData.ModName.Trim = "DDSD113" Then
            LocalData.CommandName = "读取基本参数设置"
            SendCmd(New MIVOTIX_DDSD113Driver().ReadBasicPara(Val(CmbDtAddr.Text)), "读取所有参数")
        Else
            LocalData.CommandName = "读取所有参数"
            SendCmd(New MIVOTIX_DDSD114Driver().ReadAllPara(Val(CmbDtAddr.Text)), "读取所有参数")
        End If
    End Sub

    Private Sub BtnSet645Addr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet645Addr.Click
        If LocalData.EquipData.ModName.Trim = "DDSD113" Then
            Dim MV As New MIVOTIX_DDSD113Driver.ModuleValue With {.Addr645 = TxtAddr645DDSD.Text.Trim}
            SendCmd(New MIVOTIX_DDSD113Driver().Set645Addr(Val(CmbDtAddr.Text), MV), "设置645地址")
        Else
            Dim MV As New MIVOTIX_DDSD114Driver.ModuleValue With {.Addr645 = TxtAddr645DDSD.Text.Trim}
            SendCmd(New MIVOTIX_DDSD114Driver().Set645Addr(Val(CmbDtAddr.Text), MV), "设置645地址")
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        TxtYearddsd.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim(), 2)
        TxtMonthDDSD.Text = Microsoft.VisualBasic.Right("00" + Now.Month.ToString.Trim(), 2)
        TxtDayDDSD.Text = Microsoft.VisualBasic.Right("00" + Now.Day.ToString.Trim(), 2)
        TxtHourDDSD.Text = Microsoft.VisualBasic.Right("00" + Now.Hour.ToString.Trim(), 2)
        TxtMinuteDDSD.Text = Microsoft.VisualBasic.Right("00" + Now.Minute.ToString.Trim(), 2)
        TxtSecondDDSD.Text = Microsoft.VisualBasic.Right("00" + Now.Second.ToString.Trim(), 2)
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged, RadioButton6.CheckedChanged
        Timer3.Enabled = RadioButton6.Checked
    End Sub
#End Region

#Region "DDSY115"
    Private Function DY() As MIVOTIX_DDSY115Driver
        Return New MIVOTIX_DDSY115Driver
    End Function

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        SendCmd(DY.ReadAllPara(Val(CmbDtAddr.Text)), "读取所有参数")
    End Sub

    Private Sub BtnReadDN115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDN115.Click
        SendCmd(DY.ReadELec(Val(CmbDtAddr.Text)), "读取电能")
    End Sub

    Private Sub BtnClearDN115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearDN115.Click
        SendCmd(DY.ClearElec(Val(CmbDtAddr.Text)), "清除电能")
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        If UCase(TxtDNPwd115.Text.Trim) = "PELBEVAN9033" Then
            Panel6.Enabled = True
        Else
            Panel6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 充值: the prepaid energy in TxtSetDN1156, in hundredths, as eight hex digits.
    ''' </summary>
    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        Dim MV As New MIVOTIX_DDSY115Driver.ModuleValue
        MV.Yffsydl = Strings.Right("00000000" & Hex(CLng(Val(TxtSetDN1156.Text) * 100)), 8)
        SendCmd(DY.Reacharge(Val(CmbDtAddr.Text), MV), "充值")
    End Sub

    Private Sub BtnCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCC.Click
        Dim MV As New MIVOTIX_DDSY115Driver.ModuleValue With {.Yffsydl = "00000000"}
        SendCmd(DY.Reacharge(Val(CmbDtAddr.Text), MV), "恢复出厂预付费")
    End Sub

    Private Sub BtnReadKG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadKG.Click
        SendCmd(DY.ReadSwitchState(Val(CmbDtAddr.Text)), "读取开关")
    End Sub

    ''' <summary>
    ''' 手动点击开关可改变开关输出状态: a click on the shown state asks for the other one.
    ''' </summary>
    Private Sub Pon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pon.Click, Poff.Click
        Dim MV As New MIVOTIX_DDSY115Driver.ModuleValue With {.IsSwitchOn = (sender Is Poff)}
        SendCmd(DY.SetSwitchState(Val(CmbDtAddr.Text), MV), "设置开关")
    End Sub

    Private Sub BtnReadDianBiao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDianBiao.Click
        SendCmd(DY.ReadMeterAccount(Val(CmbDtAddr.Text)), "读取电表账号")
    End Sub

    Private Sub BtnSetDianBiao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDianBiao.Click
        Dim MV As New MIVOTIX_DDSY115Driver.ModuleValue With {.MeterAccount = TxtDianBiao.Text.Trim}
        SendCmd(DY.SetMeterAccount(Val(CmbDtAddr.Text), MV), "设置电表账号")
    End Sub

    Private Sub BtnRead645Addr115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead645Addr115.Click
        SendCmd(DY.Read645Addr(Val(CmbDtAddr.Text)), "读取645地址")
    End Sub

    Private Sub BtnSet645Addr115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet645Addr115.Click
        Dim MV As New MIVOTIX_DDSY115Driver.ModuleValue With {.Addr645 = Txt645Addr115.Text.Trim}
        SendCmd(DY.Set645Addr(Val(CmbDtAddr.Text), MV), "设置645地址")
    End Sub

    Private Sub BtnSetBTL115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetBTL115.Click
        If Val(TxtSetAddr115.Text) < 1 Or Val(TxtSetAddr115.Text) > 247 Then
            MessageBox.Show("地址设定值超出1～247")
            Exit Sub
        End If
        Dim MV As New MIVOTIX_DDSY115Driver.ModuleValue
        MV.Addr = Val(TxtSetAddr115.Text)
        MV.BtlIndex = CmbSetBTL115.SelectedIndex
        MV.ParityIndex = CmbSetVerfy115.SelectedIndex
        SendCmd(DY.SetBtl(Val(CmbDtAddr.Text), MV), "设置波特率")
    End Sub

    Private Sub BtnSetYFF115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetYFF115.Click
        Dim MV As New MIVOTIX_DDSY115Driver.ModuleValue With {.Yffsn = ChkYFF.Checked, .Glbhsn = ChkGLBB.Checked}
        SendCmd(DY.SetEnable(Val(CmbDtAddr.Text), MV), "设置使能")
    End Sub

    Private Sub BtnSetGL115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetGL115.Click
        Dim MV As New MIVOTIX_DDSY115Driver.ModuleValue With {.Glbhmxz = TxtGLData.Text.Trim}
        SendCmd(DY.SetGlbhmxz(Val(CmbDtAddr.Text), MV), "设置过流保护门限值")
    End Sub
#End Region

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub
End Class
