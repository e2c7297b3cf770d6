Imports System.IO.Ports
Imports System.Threading
Imports ProductTesting.LocalData

Partial Public Class FrmEX833I4G
    Inherits System.Windows.Forms.Form

#Region "窗体"

    Private Sub FrmEX833I4G_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        Me.Text = LocalData.EquipData.ModRealName.Trim & "产品测试"
        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
        Control.CheckForIllegalCrossThreadCalls = False

        Dim Str As String
        Dim Dt As DataTable
        Dim ArrStr(), s As String
        Str = LocalData.EquipData.ModProtrolstr.Trim
        ArrStr = Str.Split(",")
        CmbCommModel.Items.Clear()
        For Each s In ArrStr
            CmbCommModel.Items.Add(s)
        Next
        CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex

        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        Str = "select * from 存储设置 "
        Dt = Logic.DataQuery(Str)
        If Dt.Rows.Count > 0 Then
            If Dt.Rows(0)("存储类型").ToString.Trim = "小时" Then
                RbtnHour.Checked = True
                RbtnMinute.Checked = False
            Else
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            End If
            If IsDBNull(Dt.Rows(0)("存储间隔")) = False Then
                TxtSaveSpan.Text = Dt.Rows(0)("存储间隔").ToString.Trim
            End If
        End If

        CmbSetBTL.Items.Clear()
        For Each s In LocalData.EquipData.ModBtlstr.Trim.Split(",")
            CmbSetBTL.Items.Add(s)
        Next
        CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
        CmbSetVerfy.Items.Clear()
        For Each s In LocalData.EquipData.ModVerfyStr.Trim.Split(";")
            CmbSetVerfy.Items.Add(s)
        Next
        CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex

        CmbGNM.Items.Add("03")
        CmbGNM.Items.Add("04")
        CmbGNM.SelectedIndex = 0

        InitSearchListView()
        InitListViewDCS(LVDCS)
        CmbWorkType.Items.Add("主动上报")
        CmbWorkType.Items.Add("查询")
        CmbWorkType.SelectedIndex = 0

        Dim mTitle As String = ""
        Select Case EquipData.ModName.Trim
            Case "EX833I4G"
                GBJ.Visible = False
                mTitle = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,AB线电压,BC线电压,AC线电压,有功功率,A相电流,B相电流,C相电流,"
                mTitle = mTitle + "正向有功总电能"
            Case "EX8013"
                mTitle = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,第一路有功,第二路有功,第三路有功,"
                mTitle = mTitle + "第一路功率因数,第二路功率因数,第三路功率因数,频率,第一路正向有功总电能,第二路正向有功总电能,第三路正向有功总电能"
        End Select
        LocalData.CreateTestRealTable(mTitle)

        For I As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        TabControl1.Enabled = False

        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf AddDCS)
        RealDataQueue = New Queue
        ManualReset = New System.Threading.ManualResetEvent(False)
        ComPortThread = New System.Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()
    End Sub

    Private Sub FrmEX833I4G_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        If ServerStarted Then ButnStop_Click(sender, e)
    End Sub

    Private Sub FrmEX833I4G_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub InitSearchListView()
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 250, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
    End Sub

    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub

#End Region

#Region "接收数据"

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
        End Try
    End Sub

    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        LocalData.BWa = ""
        Dim I As Long
        Dim s As String = ""
        Try
            I = UBound(Adddata, 1)
            If I < 0 Then Exit Sub
            For I = 0 To UBound(Adddata, 1)
                s = s & Strings.Right("0" & Hex(Adddata(I)), 2) & " "
            Next
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & s & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & s & "  "
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        '这里启动的线程无法操作ID和数据，只能加入队列，然后激活数据处理线程Thread
        Try
            SyncLock (RealDataQueue.SyncRoot)
                RealDataQueue.Enqueue(Data)           '把收到的数据加入队列
            End SyncLock
            ManualReset.Set()           '激活线程
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AnylizeData()
        Dim DDATA(), DATA() As Byte
        Dim RealArr As ArrayList
        While (True)
            ManualReset.WaitOne()
            RealArr = New ArrayList
            SyncLock (RealDataQueue.SyncRoot)
                While (RealDataQueue.Count > 0)
                    DDATA = RealDataQueue.Dequeue()
                    RealArr.Add(DDATA)
                End While
            End SyncLock
            For Each DATA In RealArr
                DataDeal("", DATA)
            Next
            ManualReset.Reset()
        End While
    End Sub

#End Region

#Region "处理数据"

    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            Select Case EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim mDrive As New EX833_I_4G
                    Dim mv As EX833_I_4G.ModuleValue
                    mv = mDrive.DealData(data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
                    If mv Is Nothing Then
                        Me.Lblinf.Text = "通讯失败"
                        Exit Sub
                    End If
                    Select Case mv.DataType
                        Case EX833_I_4G.CommandType.SingleSearch
                            ShowSearch(mv.Addr, mv.Sblx, mv.U0, mv.I0, mv.Ubb, mv.Ibb)
                        Case EX833_I_4G.CommandType.ReadWrokType
                            CmbWorkType.SelectedIndex = mv.WorkTypeIndex
                            Lblinf.Text = "读取工作模式成功"
                        Case EX833_I_4G.CommandType.SetWorkType
                            Lblinf.Text = "设置工作模式成功"
                        Case EX833_I_4G.CommandType.ReadBasicPara, EX833_I_4G.CommandType.ReadExpandPara
                            ShowReal(mv.ValueHsh)
                        Case EX833_I_4G.CommandType.ReadElec
                            ShowReal(mv.ValueHsh)
                            TxtSetDND0.Text = mv.DNarr(0)
                            Lblinf.Text = "读取电量成功"
                        Case EX833_I_4G.CommandType.ReadPara
                            ShowPara(mv.Addr, mv.BtlIndex, mv.ParityIndex, mv.Ubb, mv.Ibb, mv.CurDataUpdateCyc, mv.BgLightTime, mv.Is_I_Positive_A, mv.Is_I_Positive_B, mv.Is_I_Positive_C)
                        Case EX833_I_4G.CommandType.SetPara
                            SetParaDeal()
                            Lblinf.Text = "设备参数配置成功"
                        Case EX833_I_4G.CommandType.ClearElec
                            Lblinf.Text = "电量清零成功"
                    End Select
                Case "EX8013"
                    Dim mDrive As New EX8013Driver
                    Dim mv As EX8013Driver.ModuleValue
                    mv = mDrive.DealData(data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
                    If mv Is Nothing Then
                        Me.Lblinf.Text = "通讯失败"
                        Exit Sub
                    End If
                    Select Case mv.DataType
                        Case EX8013Driver.CommandType.SingleSearch
                            ShowSearch(mv.Addr, mv.Sblx, mv.U0, mv.I0, mv.Ubb, mv.Ibb)
                        Case EX8013Driver.CommandType.ReadWrokType
                            CmbWorkType.SelectedIndex = mv.WorkTypeIndex
                            Lblinf.Text = "读取工作模式成功"
                        Case EX8013Driver.CommandType.SetWorkType
                            Lblinf.Text = "设置工作模式成功"
                        Case EX8013Driver.CommandType.ReadBasicPara, EX8013Driver.CommandType.ReadExpandPara
                            ShowReal(mv.ValueHsh)
                        Case EX8013Driver.CommandType.ReadElec
                            TxtSetDND0.Text = mv.ValueHsh("第一路正向有功总电能").Split(",")(0)
                            TxtSetDND1.Text = mv.ValueHsh("第二路正向有功总电能").Split(",")(0)
                            TxtSetDND2.Text = mv.ValueHsh("第三路正向有功总电能").Split(",")(0)
                            Lblinf.Text = "读取电量成功"
                        Case EX8013Driver.CommandType.ReadPara
                            ShowPara(mv.Addr, mv.BtlIndex, mv.ParityIndex, mv.Ubb, mv.Ibb, mv.CurDataUpdateCyc, mv.BgLightTime, mv.Is_I_Positive_A, mv.Is_I_Positive_B, mv.Is_I_Positive_C)
                        Case EX8013Driver.CommandType.SetPara
                            SetParaDeal()
                            Lblinf.Text = "设备参数配置成功"
                        Case EX8013Driver.CommandType.ClearElec
                            Lblinf.Text = "电量清零成功"
                        Case EX8013Driver.CommandType.ReadIWarn
                            Dim ppanel As Panel
                            For i As Integer = 0 To mv.ArrIsIWarn.Count - 1
                                ppanel = Me.TableLayoutPanel1.Controls("P" & i.ToString.Trim)
                                If mv.ArrIsIWarn(i) = 0 Then
                                    ppanel.BackColor = Color.Green
                                Else
                                    ppanel.BackColor = Color.Red
                                End If
                            Next
                            Lblinf.Text = "读取电流越限报警成功"
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 搜索的回复：在搜索页上是设备搜索，在参数页上是读取量程变比(CmbReadBB)
    ''' </summary>
    Private Sub ShowSearch(ByVal Addr As Integer, ByVal Sblx As String, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double)
        IsFirstSelectTab = True
        If TabControl1.SelectedIndex <> 0 Then
            TxtU01.Text = U0
            TxtI01.Text = I0
            TxtUbb1.Text = Ubb
            TxtIbb1.Text = Ibb
            Lblinf.Text = "读取量程变比成功"
        ElseIf RadioButton1.Checked = True Then
            IsStopSingleSearch = True
            Me.IsFindMod = True
            Me.BtnZNJC.Enabled = True
            Me.BtnStopZNJC.Enabled = False
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            Me.TxtAddr.Text = Addr
            Me.TxtU0.Text = U0
            Me.TxtUbb.Text = Ubb
            Me.TxtI0.Text = I0
            Me.TxtIbb.Text = Ibb
            Me.LblModType.Text = Sblx
            Me.CmbDtAddr.Items.Clear()
            Me.CmbDtAddr.Items.Add(Addr.ToString.Trim)
            Me.CmbDtAddr.SelectedIndex = 0
            Me.Lblinf.Text = "设备搜索成功"
            Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
        ElseIf RadioButton2.Checked = True Then
            Me.LVAddr.BeginUpdate()
            Dim itemX As New ListViewItem("")
            Me.LVAddr.Items.Add(itemX)
            itemX.SubItems.Add(Addr)
            itemX.SubItems.Add(CStr(Sblx))
            itemX.SubItems.Add(U0)
            itemX.SubItems.Add(I0)
            itemX.SubItems.Add(Ubb)
            itemX.SubItems.Add(Ibb)
            Me.LVAddr.EndUpdate()
        End If
    End Sub

    Private Sub ShowReal(ByVal Hsh As Dictionary(Of String, String))
        Dim o(1) As Object
        o(0) = Me.LVDCS
        o(1) = Hsh
        MyBase.Invoke(mChangeText, o)
        If LocalData.UserName.Trim = "CheckTest" Then
            LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Hsh, Me.CmbCommModel.Text.Trim, True)
        Else
            LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Hsh, Me.CmbCommModel.Text.Trim, False)
        End If
        Me.TL2.Text = "通讯状态: 采集电参数成功"
    End Sub

    Private Sub ShowPara(ByVal Addr As Integer, ByVal BtlIndex As Integer, ByVal ParityIndex As Integer, ByVal Ubb As Integer, ByVal Ibb As Integer,
                         ByVal UpdateCyc As Double, ByVal BgLight As Double, ByVal PA As Boolean, ByVal PB As Boolean, ByVal PC As Boolean)
        Me.TxtSetAddr.Text = Addr
        Me.CmbSetBTL.SelectedIndex = BtlIndex
        Me.CmbSetVerfy.SelectedIndex = ParityIndex
        Me.TxtSetUbb.Text = Ubb
        Me.TxtSetIbb.Text = Ibb
        Me.TxtUpdateTime.Text = UpdateCyc
        Me.TxtBGLight.Text = BgLight
        Me.RA0.Checked = PA
        Me.RA1.Checked = Not PA
        Me.RB0.Checked = PB
        Me.RB1.Checked = Not PB
        Me.RC0.Checked = PC
        Me.RC1.Checked = Not PC
        Me.Lblinf.Text = "读取设备基本参数配置成功"
    End Sub

    ''' <summary>
    ''' 按名称把数值填到已列出的参数行(参数值,单位,采集时间)
    ''' </summary>
    Private Sub AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        LV.BeginUpdate()
        For Each LItem As ListViewItem In LV.Items
            If Hsh.ContainsKey(LItem.SubItems(1).Text.Trim) Then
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
        LV.EndUpdate()
    End Sub

    ''' <summary>
    ''' 按逗号分隔的参数名称重建参数列表
    ''' </summary>
    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        For Each Name As String In ColStr.Split(",")
            Dim Item As New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add(Name.Trim)
        Next
        LV.EndUpdate()
    End Sub

#End Region

End Class
