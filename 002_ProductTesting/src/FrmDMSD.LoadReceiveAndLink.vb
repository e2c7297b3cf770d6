Imports System.IO.Ports

''' <summary>
''' FrmDMSD's Load and receive chain, the LCDGDMSD60 reply decoder, the link, search and storage
''' handlers, and the handlers of the remaining buttons.
''' </summary>
Partial Public Class FrmDMSD
    Inherits System.Windows.Forms.Form

    Private SelLItem As ListViewItem

    Private Sub FrmDMSD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    Private Sub FrmDMSD_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmDMSD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        Dim Str() As String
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

        LblModName.Text = LocalData.EquipData.ModRealName.Trim & "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim & "产品测试  V1.0"
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
        Control.CheckForIllegalCrossThreadCalls = False
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0
        Str = LocalData.EquipData.ModProtrolstr.Trim.Split(","c)
        '通讯协议
        If Str.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each Item As String In Str
                CmbCommModel.Items.Add(Item)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If
        CmbDtAddr.Items.Add("1")
        CmbDtAddr.SelectedIndex = 0

        dt = Logic.DataQuery("select * from 存储设置 ")
        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0).Item("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            ElseIf dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                RbtnHour.Checked = True
                RbtnMinute.Checked = False
            ElseIf dt.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            End If
            If IsDBNull(dt.Rows(0).Item("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = dt.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If

        If Not LocalData.EquipData.ModBtlstr.Trim = "" Then
            CmbSetBTL.Items.Clear()
            For Each Item As String In LocalData.EquipData.ModBtlstr.Trim.Split(","c)
                CmbSetBTL.Items.Add(Item)
            Next
            CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
        End If
        InitControl()
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        ButnStartServe_Click(sender, e)

        mShowMsgStr = AddressOf ShowMsg
        mChangeText = AddressOf AddDCS

        RealDataQueue = New Queue
        ManualReset = New Threading.ManualResetEvent(False)
        ComPortThread = New Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()
    End Sub

    ''' <summary>
    ''' Lists and combos per model: LCDGDMSD60 has six current channels, MIVOTIX4A four.
    ''' </summary>
    Private Sub InitControl()
        Dim Ls As Integer = IIf(LocalData.EquipData.ModName.Trim = "LCDGDMSD60", 6, 4)
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 120, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 80, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 80, HorizontalAlignment.Center)
        For i As Integer = 1 To Ls
            LVAddr.Columns.Add(CStr(i) & "路电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add(CStr(i) & "路电流变比", 100, HorizontalAlignment.Center)
        Next
        For Each LV As ListView In New ListView() {LVDCS, LVDay0, LvDay1, LVDNSingle, LVSingle, LVkz}
            LV.Items.Clear()
            LV.Columns.Add("", 0, HorizontalAlignment.Center)
            LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
            LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
            LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
            LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
        Next
        For Each Cmb As ComboBox In New ComboBox() {CmbReadDatals, CmbLS, CmbDNLS, CmbKZLS, CmbLSDX}
            Cmb.Items.Clear()
            For i As Integer = 1 To Ls
                Cmb.Items.Add(CStr(i))
            Next
            Cmb.SelectedIndex = 0
        Next
        For i As Integer = 1 To 31
            CmbDay.Items.Add(CStr(i))
        Next
        CmbDay.SelectedIndex = 0
        For i As Integer = 1 To 12
            CmbMonth.Items.Add(CStr(i))
        Next
        CmbMonth.SelectedIndex = 0
        CmbSetParity.Items.AddRange(New Object() {"n", "e", "o"})
        CmbSetParity.SelectedIndex = 0
        CmbSetDataBit.Items.AddRange(New Object() {"8", "7", "6", "5"})
        CmbSetDataBit.SelectedIndex = 0
        CmbSetStopBit.Items.AddRange(New Object() {"1", "2"})
        CmbSetStopBit.SelectedIndex = 0
        For i As Integer = Ls + 1 To 6
            PUI.Controls("TxtI0" & i.ToString).Visible = False
            PUI.Controls("LblI0" & i.ToString).Visible = False
            PUI.Controls("TxtIbb" & i.ToString).Visible = False
            PUI.Controls("LblIbb" & i.ToString).Visible = False
        Next
        ' The readings are stored per address and channel (路数).
        LocalData.CreateTestRealTable(RealColumns())
    End Sub

    ''' <summary>
    ''' Columns of the real-time and history tables: the header fields, 路数, then the value names
    ''' the driver reports for a channel.
    ''' </summary>
    Private Function RealColumns() As String
        Dim ColStr As String = "通讯类型,通讯方式,地址,采集时间,路数,电表工作状态,当前时间,频率,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,"
        ColStr &= "总视在功率,A相视在功率,B相视在功率,C相视在功率,总有功功率,A相有功功率,B相有功功率,C相有功功率,总无功功率,A相无功功率,B相无功功率,C相无功功率,"
        ColStr &= "组合有功总电能,正向有功总电能,反向有功总电能,组合无功1总电能,组合无功2总电能,总功率因数,A相功率因数,B相功率因数,C相功率因数"
        Return ColStr
    End Function

    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        Dim bTxt As String = ""
        LocalData.BWa = ""
        Try
            If UBound(Adddata) < 0 Then
                Exit Sub
            End If
            For I As Integer = 0 To UBound(Adddata)
                bTxt = bTxt & Microsoft.VisualBasic.Right("0" & Hex(Adddata(I)), 2) & " "
            Next I
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & bTxt & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & bTxt & "  "
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AnylizeData()
        While True
            ManualReset.WaitOne()
            ManualReset.Reset()
            Dim datList As New ArrayList
            SyncLock RealDataQueue.SyncRoot
                While RealDataQueue.Count > 0
                    datList.Add(CType(RealDataQueue.Dequeue(), Byte()))
                End While
            End SyncLock
            For Each Data() As Byte In datList
                DataDeal("", Data)
            Next
        End While
    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            SyncLock RealDataQueue.SyncRoot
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
                Case "LCDGDMSD60"
                    DataDealDMSD60(data)
                Case "MIVOTIX4A"
                    DataDealMIVOTIX4A(data)
            End Select
        Catch ex As Exception
        End Try
    End Sub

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
    ''' LCDGDMSD60 replies, as DataDealMIVOTIX4A handles the 4A ones; six channels, and the
    ''' extended data and energy lists.
    ''' </summary>
    Private Sub DataDealDMSD60(ByVal Data() As Byte)
        Dim DMSD As New MIVOTIX_DMSD60Driver
        Dim MV As MIVOTIX_DMSD60Driver.ModuleValue
        MV = DMSD.DealData(Data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum))
        If MV Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Select Case MV.DataType
            Case MIVOTIX_DMSD60Driver.CommandType.SearchData
                IsFirstSelectTab = True
                Dim I0() As Integer = {MV.I01, MV.I02, MV.I03, MV.I04, MV.I05, MV.I06}
                Dim Ibb() As Integer = {MV.Ibb1, MV.Ibb2, MV.Ibb3, MV.Ibb4, MV.Ibb5, MV.Ibb6}
                If RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = MV.Addr
                    TxtU0.Text = MV.U0
                    TxtUbb.Text = MV.Ubb
                    For i As Integer = 1 To 6
                        PUI.Controls("TxtI0" & i.ToString).Text = I0(i - 1)
                        PUI.Controls("TxtIbb" & i.ToString).Text = Ibb(i - 1)
                    Next
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & PortName.Trim & "打开，" & P_BTL & "," & ComSettings.Trim
                ElseIf RadioButton2.Checked Then
                    LVAddr.BeginUpdate()
                    Dim Lvc As ListViewItem = New ListViewItem("")
                    LVAddr.Items.Add(Lvc)
                    Lvc.SubItems.Add(MV.Addr)
                    Lvc.SubItems.Add(MV.ModType)
                    Lvc.SubItems.Add(MV.U0)
                    Lvc.SubItems.Add(MV.Ubb)
                    For i As Integer = 0 To 5
                        Lvc.SubItems.Add(I0(i))
                        Lvc.SubItems.Add(Ibb(i))
                    Next
                    LVAddr.EndUpdate()
                End If
            Case MIVOTIX_DMSD60Driver.CommandType.ReadDcs
                Me.Invoke(mChangeText, LVDCS, MV.ValueHsh)
                UpdateReal(ModAddr(LoopModNum) & "," & (CmbReadDatals.SelectedIndex + 1).ToString.Trim, EquipData.ModName.Trim, MV.ValueHsh, CmbCommModel.Text.Trim, UserName.Trim = "CheckTest")
                TL2.Text = "读电参数成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadDataKZ, MIVOTIX_DMSD60Driver.CommandType.ReadDNKZ
                Me.Invoke(mChangeText, LVkz, MV.ValueHsh)
                TL2.Text = "读扩展电参数成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadColdDataDay
                TxtColdday.Text = MV.ColdTimeDay
                Me.Invoke(mChangeText, LVDay0, MV.ValueHsh)
                TL2.Text = "读日冻结数据成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadColdDataMonth
                TxtColdMonth.Text = MV.ColdTimeMonth
                Me.Invoke(mChangeText, LvDay1, MV.ValueHsh)
                TL2.Text = "读月冻结数据成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadEvent
                TxtDDCOUNT.Text = MV.DDCount
                For i As Integer = 16 To 1 Step -1
                    Dim m As Panel = GroupBox1.Controls.Item("P" & (16 - i).ToString.Trim)
                    If Val(Mid(MV.WarnStr, i, 1)) = 1 Then
                        m.BackColor = Color.Red
                    Else
                        m.BackColor = Color.Green
                    End If
                Next
                TL2.Text = "读取事件记录成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadElecSingle
                Me.Invoke(mChangeText, LVDNSingle, MV.ValueHsh)
                TL2.Text = "读单相电能成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadAddr
                TxtSetAddr.Text = MV.Addr
                TL2.Text = "读地址成功"
            Case MIVOTIX_DMSD60Driver.CommandType.SetAddr
                Dim Row As Double = CmbDtAddr.SelectedIndex
                ModAddr(Row) = Val(TxtSetAddr.Text)
                CmbDtAddr.Items.Clear()
                For i As Integer = 0 To UBound(ModAddr)
                    CmbDtAddr.Items.Add(ModAddr(i))
                Next
                CmbDtAddr.SelectedIndex = Row
                TL2.Text = "设置地址成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadBtl
                CmbSetBTL.SelectedIndex = MV.BtlIndex
                CmbSetParity.SelectedIndex = MV.ParityIndex
                CmbSetDataBit.SelectedIndex = MV.DataBitsIndex
                CmbSetStopBit.SelectedIndex = MV.StopBitsIndex
                TL2.Text = "读波特率和校验位通讯成功"
            Case MIVOTIX_DMSD60Driver.CommandType.SetBTL, MIVOTIX_DMSD60Driver.CommandType.SetMClist
                ' The module now answers at the new line settings; the port follows them.
                If SerialPort1.IsOpen() Then
                    SerialPort1.Close()
                End If
                With SerialPort1
                    .BaudRate = CmbSetBTL.Text.Trim
                    Select Case CmbSetParity.Text.Trim
                        Case "n"
                            .Parity = Parity.None
                        Case "e"
                            .Parity = Parity.Even
                        Case "o"
                            .Parity = Parity.Odd
                    End Select
                    .DataBits = CmbSetDataBit.Text.Trim
                    .StopBits = IIf(CmbSetStopBit.Text.Trim = "2", StopBits.Two, StopBits.One)
                End With
                SerialPort1.Open()
                P_BTL = Val(CmbSetBTL.Text)
                ComSettings = CmbSetParity.Text & "," & CmbSetDataBit.Text & "," & CmbSetStopBit.Text
                TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
                TL2.Text = "设置基本波特率及通讯方式成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadUI
                TxtSetU0.Text = MV.U0
                Dim I0() As Integer = {MV.I01, MV.I02, MV.I03, MV.I04, MV.I05, MV.I06}
                For i As Integer = 0 To 5
                    GUI208.Controls("TxtSetI0" & i.ToString).Text = I0(i)
                Next
                TL2.Text = "量程读取成功"
            Case MIVOTIX_DMSD60Driver.CommandType.SetUI
                Dim Row As Double = CmbDtAddr.SelectedIndex
                ModU0(Row) = Val(TxtSetU0.Text)
                ModI0(Row) = Val(TxtSetI00.Text)
                TL2.Text = "量程设置成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadBB
                TxtSetUbb.Text = MV.Ubb
                Dim Ibb() As Integer = {MV.Ibb1, MV.Ibb2, MV.Ibb3, MV.Ibb4, MV.Ibb5, MV.Ibb6}
                For i As Integer = 0 To 5
                    GroupBox2.Controls("TxtSetIbb" & i.ToString).Text = Ibb(i)
                Next
                TL2.Text = "变比读取成功"
            Case MIVOTIX_DMSD60Driver.CommandType.SetBB
                Dim Row As Double = CmbDtAddr.SelectedIndex
                Modubb(Row) = Val(TxtSetUbb.Text)
                ModIbb(Row) = Val(TxtSetIbb0.Text)
                TL2.Text = "变比设置成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadTime
                TxtYear.Text = MV.Years
                TxtMonth.Text = MV.Months
                TxtDay.Text = MV.Days
                TxtHour.Text = MV.Hours
                TxtMinute.Text = MV.Minutes
                TxtSecond.Text = MV.Seconds
                TL2.Text = "时钟读取成功"
            Case MIVOTIX_DMSD60Driver.CommandType.SetTime
                TL2.Text = "时钟设置成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadZX
                For i As Integer = 0 To 5
                    Dim m As CheckBox = GMC.Controls.Item("ChkZX" & i.ToString.Trim)
                    m.Checked = (Val(Mid(MV.ZXStr, 3 + i, 1)) = 1)
                Next
                TL2.Text = "读取直显成功"
            Case MIVOTIX_DMSD60Driver.CommandType.SetZX
                TL2.Text = "设置直显成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ReadSetElec
                For i As Integer = 0 To Math.Min(4, MV.DNArr.Count - 1)
                    GroupBox5.Controls.Item("TxtSetDN" & i.ToString.Trim).Text = MV.DNArr(i)
                Next
                TL2.Text = "读电能成功"
            Case MIVOTIX_DMSD60Driver.CommandType.setElec
                TL2.Text = "单路电量设置成功"
            Case MIVOTIX_DMSD60Driver.CommandType.ClearElec
                TL2.Text = "电量清零成功"
        End Select
    End Sub

    ''' <summary>
    ''' Shared send path, as SendCmd in FrmDDSD113: logs the frame and writes it to the link.
    ''' </summary>
    Private Sub SendCmd(ByVal cmd() As Byte, ByVal StateStr As String)
        Try
            LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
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

    Private Function Driver() As Object
        If LocalData.EquipData.ModName.Trim = "LCDGDMSD60" Then
            Return New MIVOTIX_DMSD60Driver
        Else
            Return New MIVOTIX_4ADriver
        End If
    End Function

    Private Sub BtnReadBTL208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadBTL208.Click
        LocalData.CommandName = "读波特率"
        SendCmd(Driver.ReadBTL(Val(CmbDtAddr.Text)), "读取波特率")
    End Sub

    Private Sub BtnReadDataKZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDataKZ.Click
        LVkz.Items.Clear()
        SendCmd(Driver.ReadDataKZ(Val(CmbDtAddr.Text), CmbKZLS.SelectedIndex), "读取扩展电参数")
    End Sub

    ''' <summary>
    ''' Single-phase data of a channel; only the MIVOTIX4A driver has it.
    ''' </summary>
    Private Sub BtnReadDataDX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDataDX.Click
        If LocalData.EquipData.ModName.Trim = "MIVOTIX4A" Then
            LVSingle.Items.Clear()
            SendCmd(New MIVOTIX_4ADriver().ReadDataDX(Val(CmbDtAddr.Text), CmbLSDX.SelectedIndex), "读取单相数据")
        End If
    End Sub

    ''' <summary>
    ''' BtnSetBB0..5 write the current ratio of channel 1..6 alone (SetBB06).
    ''' </summary>
    Private Sub BtnSetBB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetBB0.Click, BtnSetBB1.Click, BtnSetBB2.Click, BtnSetBB3.Click, BtnSetBB4.Click, BtnSetBB5.Click
        Dim Index As Integer = CInt(Strings.Right(CType(sender, Button).Name, 1))
        Dim Mv As Object
        If LocalData.EquipData.ModName.Trim = "LCDGDMSD60" Then
            Mv = New MIVOTIX_DMSD60Driver.ModuleValue
        Else
            Mv = New MIVOTIX_4ADriver.ModuleValue
        End If
        Mv.BB = Val(GroupBox2.Controls("TxtSetIbb" & Index.ToString).Text)
        SendCmd(Driver.SetBB06(Val(CmbDtAddr.Text), Mv, Index), "设置变比")
    End Sub

    ''' <summary>
    ''' 单路电量设置: the five energies shown for the channel in CmbDNLS, in hundredths as read.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Mv As Object
        If LocalData.EquipData.ModName.Trim = "LCDGDMSD60" Then
            Mv = New MIVOTIX_DMSD60Driver.ModuleValue
        Else
            Mv = New MIVOTIX_4ADriver.ModuleValue
        End If
        For i As Integer = 0 To 4
            Mv.SetElec.Add(Val(GroupBox5.Controls("TxtSetDN" & i.ToString).Text) * 100)
        Next
        SendCmd(Driver.SetElecSingle(Val(CmbDtAddr.Text), Mv, CmbDNLS.SelectedIndex + 1), "设置单路电量")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        SendCmd(Driver.SetElec(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex + 1), "单路电量清零")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        SendCmd(Driver.SetElec(Val(CmbDtAddr.Text), 0), "清除全部电量")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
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

            Dim Cmd() As Byte = Driver.SearchSingleCmd(0)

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
    ''' Columns: 1 address, 2 type, 3 U0, 4 Ubb, then I0 and Ibb of each channel.
    ''' </summary>
    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For i As Integer = 0 To LVAddr.SelectedItems.Count - 1
                SelLItem = LVAddr.SelectedItems.Item(i)
                TxtAddr.Text = SelLItem.SubItems.Item(1).Text.Trim
                TxtU0.Text = SelLItem.SubItems.Item(3).Text.Trim
                TxtUbb.Text = SelLItem.SubItems.Item(4).Text.Trim
                For j As Integer = 1 To (SelLItem.SubItems.Count - 5) \ 2
                    PUI.Controls("TxtI0" & j.ToString).Text = SelLItem.SubItems.Item(3 + 2 * j).Text.Trim
                    PUI.Controls("TxtIbb" & j.ToString).Text = SelLItem.SubItems.Item(4 + 2 * j).Text.Trim
                Next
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
        If ChkSave.Checked = True Then '需要保存历史数据
            GSave.Visible = True
            CreateTestSaveTable(RealColumns())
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
                Case "LCDGDMSD60", "MIVOTIX4A"
                    Dim Cmd As Byte() = Driver.SearchSingleCmd(SearchAddr)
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
