Imports System.IO.Ports
Imports System.Threading

Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ShowOutData(ByVal mv As Modbus84.ModuleValue)
    Private Delegate Sub ShowXLData_In(ByVal mv As Modbus60.ModuleValue)
    Private Delegate Sub ShowXLData_Out(ByVal mv As Modbus60.ModuleValue)

    Private isSerialPortOpen As Boolean = False '串口是否打开

    Private Sub Frm84_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Control.CheckForIllegalCrossThreadCalls = False

        Dim dt As DataTable
        Dim strArr() As String
        '串口设置
        LoopModNum = 0
        ReDim LocalData.ModAddr(0), LocalData.ModU0(0), LocalData.ModI0(0), LocalData.Modubb(0), LocalData.ModIbb(0)
        ModAddr(0) = 1
        ModU0(0) = 250
        ModI0(0) = 5
        Modubb(0) = 1
        ModIbb(0) = 1
        LblModName.Text = EquipData.ModRealName.Trim + "产品检测--设备搜索"
        Me.Text = EquipData.ModRealName.Trim + "   产品测试"
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        '-----------------------------------------添加通讯方式
        strArr = EquipData.ModProtrolstr.Trim.Split(",")
        If strArr.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each item As String In strArr
                CmbCommModel.Items.Add(item)
            Next
            CmbCommModel.SelectedIndex = EquipData.ModProtrolIndex
        End If
        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        dt = Logic.GetDataTable("select * from 存储设置 ")
        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0).Item("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf dt.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If
            If IsDBNull(dt.Rows(0).Item("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = dt.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If
        '------------------------------------------设置波特率、校验(4个端口)
        For k As Integer = 0 To 3
            Dim CmbBtl As ComboBox = Gpara.Controls.Item("CmbSetBTL" & k.ToString.Trim)
            Dim CmbVerfy As ComboBox = Gpara.Controls.Item("CmbSetVerfy" & k.ToString.Trim)
            If EquipData.ModBtlstr.Trim <> "" Then
                CmbBtl.Items.Clear()
                For Each s As String In EquipData.ModBtlstr.Trim.Split(",")
                    CmbBtl.Items.Add(s)
                Next
                CmbBtl.SelectedIndex = EquipData.ModbtlIndex
            End If
            CmbVerfy.Items.Clear()
            For Each s As String In EquipData.ModVerfyStr.Split(";")
                CmbVerfy.Items.Add(s)
            Next
            CmbVerfy.SelectedIndex = EquipData.ModVerfyIndex
        Next
        '------------------------------------------冻结数据时间
        For i As Integer = 10 To 99
            CmbYear.Items.Add(i)
        Next
        For i As Integer = 1 To 12
            CmbMonth.Items.Add(i)
        Next
        For i As Integer = 1 To 31
            CmbDay.Items.Add(i)
        Next
        For i As Integer = 0 To 23
            CmbHour.Items.Add(i)
        Next
        CmbYear.Text = Now.ToString("yy")
        CmbMonth.Text = Now.Month
        CmbDay.Text = Now.Day
        CmbHour.Text = Now.Hour

        InitControl()
        RealDataQueue = New Queue
        '初始化用于线程同步的事件
        ManualReset = New System.Threading.ManualResetEvent(False)
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf AddDCS)
        mShowOutData = New ShowOutData(AddressOf AddOutData)
        mShowXLData_In = New ShowXLData_In(AddressOf AddXLData_In)
        mShowXLData_Out = New ShowXLData_Out(AddressOf AddXLData_Out)

        '初始化线程
        ComPortThread = New System.Threading.Thread(New ThreadStart(AddressOf AnylizeData))
        '设定该线程为后台线程。当程序退出时，该线程将被强行终止。
        ComPortThread.IsBackground = True
        ComPortThread.Start()
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        P_BTL = 9600
        ComSettings = "n,8,1"
        Call ButnStartServe_Click(sender, e)
    End Sub

    Private Sub InitControl()
        InitCbdl()
        Dim ParaTypes As String = "出线电流,出线有功,出线无功,出线视在,出线功率因数,出线有功电能,出线无功电能,出线总有功,出线总无功,出线总视在,出线总功率因数,出线总有功电能,出线总无功电能"
        If EquipData.ModName.Trim = "MODBUS30" Then ParaTypes = "出线电压," & ParaTypes
        For Each s As String In ParaTypes.Split(",")
            CmbParaType.Items.Add(s)
        Next
        CmbParaType.SelectedIndex = 0
        CmbMC.Items.Add("有功")
        CmbMC.Items.Add("秒脉冲")
        CmbMC.SelectedIndex = 0
        InitSearchListView()
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        InitListViewDCS(LV)
        InitListViewDCS(ListView1)
        InitListViewDCS(LVXL)
        Dim ColStr As String = ""
        If EquipData.ModName.Trim = "MODBUS84" Then
            ColStr = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,频率,进线A相电流,进线B相电流,进线C相电流,进线N相电流,"
        Else
            ColStr = "通讯类型,通讯方式,地址,采集时间,A相电压总谐波,B相电压总谐波,C相电压总谐波,进线A相电流总谐波,进线B相电流总谐波,进线C相电流总谐波,A相电压,B相电压,C相电压,AB线电压,BC线电压,CA线电压,频率,进线A相电流,进线B相电流,进线C相电流,进线N相电流,"
        End If
        ColStr &= "进线总有功功率,进线总无功功率,进线总功率因数,进线A相有功功率,进线B相有功功率,进线C相有功功率,进线A相无功功率,进线B相无功功率,"
        ColStr &= "进线C相无功功率,进线A相视在功率,进线B相视在功率,进线C相视在功率,进线A相功率因数,进线B相功率因数,进线C相功率因数,"
        ColStr &= "进线总有功电能,进线总无功电能,进线A相有功电能,进线B相有功电能,进线C相有功电能,进线A相无功电能,进线B相无功电能,进线C相无功电能"
        CreateTestRealTable(ColStr)
        '需量、零点屏蔽值只有60、30表有
        If EquipData.ModName.Trim = "MODBUS84" Then
            TabControl2.TabPages.Remove(TabPage10)
            TabControl3.TabPages.Remove(TabPage11)
        End If
    End Sub

    ''' <summary>
    ''' 0-1 进线开关量, then the outgoing switches, the switch-module links, the incoming power and
    ''' the outgoing line powers, in the order DataDeal84/DataDeal60 read State.
    ''' </summary>
    Private Sub InitCbdl()
        Select Case EquipData.ModName.Trim
            Case "MODBUS84"
                CBDL.Items.Add("进线开关量1")
                CBDL.Items.Add("进线开关量2")
                For i As Integer = 0 To 83
                    CBDL.Items.Add("出线开关量" & (i + 1).ToString.Trim)
                Next
                For i As Integer = 0 To 3
                    CBDL.Items.Add("开关量" & (i + 1).ToString.Trim & "路通讯")
                Next
                CBDL.Items.Add("进线功率")
                For i As Integer = 0 To 83
                    CBDL.Items.Add((i + 1).ToString.Trim & "路出线功率")
                Next
            Case "MODBUS60"
                For i As Integer = 0 To 2
                    CBDL.Items.Add("进线开关量" & (i + 1).ToString.Trim)
                Next
                For i As Integer = 0 To 3
                    CBDL.Items.Add("开关量" & (i + 1).ToString.Trim & "路通讯")
                Next
                CBDL.Items.Add("进线功率")
                For i As Integer = 0 To 59
                    CBDL.Items.Add((i + 1).ToString.Trim & "路出线功率")
                Next
            Case "MODBUS30"
                For i As Integer = 0 To 2
                    CBDL.Items.Add("进线开关量" & (i + 1).ToString.Trim)
                Next
                For i As Integer = 0 To 29
                    CBDL.Items.Add("出线开关量" & (i + 1).ToString.Trim)
                Next
                For i As Integer = 0 To 29
                    CBDL.Items.Add((i + 1).ToString.Trim & "路出线功率")
                Next
        End Select
    End Sub

    Private Sub InitSearchListView()
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
    End Sub

    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub

    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then  '返回数据类型
                    Delay(mWaitValue)
                    Dim Num As Integer = CType(Com, SerialPort).BytesToRead
                    Dim ComBuf(Num - 1) As Byte
                    CType(Com, SerialPort).Read(ComBuf, 0, ComBuf.Length)
                    RaiseEvent ReceiveD(0, ComBuf)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        '将数据16进制显示到消息显示窗口
        BWa = ""
        Dim a As String = ""
        Try
            If UBound(Adddata) < 0 Then Exit Sub
            For i As Long = 0 To UBound(Adddata)
                a &= Microsoft.VisualBasic.Right("0" & Hex(Adddata(i)), 2) & " "
            Next
            FrmMsg.RichTextBox1.Text &= "RX:" & a & "      " & Now().ToString("HH:mm:ss").Trim & vbCrLf
            BWa &= "RX:" & a & "  "
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data As Byte())
        Try
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AnylizeData()
        Dim ThreadData As Byte()
        While True
            '得到数据
            ManualReset.WaitOne()
            ManualReset.Reset()
            Dim ListData As New ArrayList
            SyncLock RealDataQueue.SyncRoot
                While RealDataQueue.Count > 0
                    ThreadData = RealDataQueue.Dequeue
                    ListData.Add(ThreadData)
                End While
            End SyncLock
            For Each bData As Byte() In ListData
                Try
                    Invoke(New Action(Of String, Byte())(AddressOf DataDeal), "", bData)
                Catch ex As Exception
                End Try
            Next
        End While
    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            AddArr(data, False)
            Select Case EquipData.ModName.Trim
                Case "MODBUS84"
                    DataDeal84(data)
                Case "MODBUS60", "MODBUS30"
                    DataDeal60(data)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim Item As ListViewItem
        Dim str As String = ""
        If LV.Items.Count > 0 Then
            For Each LItem As ListViewItem In LV.Items
                For i As Integer = 0 To Hsh.Count - 1
                    If LItem.SubItems(1).Text = Hsh.Keys(i).Trim Then
                        str = Hsh.Values(i).ToString.Trim
                        Dim Values$() = str.Trim.Split(",")
                        If LItem.SubItems.Count > 2 Then
                            For j As Integer = 0 To Values.Length - 1
                                LItem.SubItems(j + 2).Text = Values(j)
                            Next
                        Else
                            For j As Integer = 0 To Values.Length - 1
                                LItem.SubItems.Add(Values(j))
                            Next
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
                For Each v As String In str.Trim.Split(",")
                    Item.SubItems.Add(v)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' 出线参数名称与单位，按读取类型
    ''' </summary>
    Private Sub AddOutRows(ByVal Count As Integer, ByVal Name As String, ByVal Unit As String, ByVal OutData() As String)
        LV.BeginUpdate()
        For n As Integer = 0 To Count - 1
            Dim Item As New ListViewItem
            LV.Items.Add(Item)
            Item.SubItems.Add("出线第" & CStr(n + 1) & "路" & Name)
            Item.SubItems.Add(OutData(n))
            Item.SubItems.Add(Unit)
            Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
        Next
        LV.EndUpdate()
    End Sub

    Private Sub AddOutData(ByVal mv As Modbus84.ModuleValue)
        Try
            Select Case mv.DataType
                Case Modbus84.CommandType.ReadOutDataI : AddOutRows(84, "电流", "A", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataP : AddOutRows(84, "有功功率", "kW", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataQ : AddOutRows(84, "无功功率", "kvar", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataS : AddOutRows(84, "视在功率", "kVA", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataPF : AddOutRows(84, "功率因数", "", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataYG : AddOutRows(84, "有功电能", "kWh", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataWG : AddOutRows(84, "无功电能", "kvarh", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataZP : AddOutRows(28, "三相总有功功率", "kW", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataZQ : AddOutRows(28, "三相总无功功率", "kvar", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataZS : AddOutRows(28, "三相总视在功率", "kVA", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataZPF : AddOutRows(28, "三相总功率因数", "", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataZYG : AddOutRows(28, "三相总有功电能", "kWh", mv.OutData)
                Case Modbus84.CommandType.ReadOutDataZWG : AddOutRows(28, "三相总无功电能", "kvarh", mv.OutData)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AddOutData(ByVal mv As Modbus60.ModuleValue)
        Try
            '60表60路、30表30路；三相总为其三分之一
            Dim Num As Integer = 60
            If EquipData.ModName.Trim = "MODBUS30" Then Num = 30
            Select Case mv.DataType
                Case Modbus60.CommandType.ReadOutDataU : AddOutRows(Num, "电压", "V", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataI : AddOutRows(Num, "电流", "A", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataP : AddOutRows(Num, "有功功率", "kW", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataQ : AddOutRows(Num, "无功功率", "kvar", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataS : AddOutRows(Num, "视在功率", "kVA", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataPF : AddOutRows(Num, "功率因数", "", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataYG : AddOutRows(Num, "有功电能", "kWh", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataWG : AddOutRows(Num, "无功电能", "kvarh", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataZP : AddOutRows(Num \ 3, "三相总有功功率", "kW", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataZQ : AddOutRows(Num \ 3, "三相总无功功率", "kvar", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataZS : AddOutRows(Num \ 3, "三相总视在功率", "kVA", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataZPF : AddOutRows(Num \ 3, "三相总功率因数", "", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataZYG : AddOutRows(Num \ 3, "三相总有功电能", "kWh", mv.OutData)
                Case Modbus60.CommandType.ReadOutDataZWG : AddOutRows(Num \ 3, "三相总无功电能", "kvarh", mv.OutData)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AddXLData_In(ByVal mv As Modbus60.ModuleValue)
        Try
            Dim Names() As String = {"进线A相电流需量", "进线B相电流需量", "进线C相电流需量", "进线总有功功率需量", "进线A相有功功率需量", "进线B相有功功率需量", "进线C相有功功率需量"}
            LVXL.BeginUpdate()
            LVXL.Items.Clear()
            For n As Integer = 0 To 6
                Dim Item As New ListViewItem
                LVXL.Items.Add(Item)
                Item.SubItems.Add(Names(n))
                Item.SubItems.Add(mv.XLData_In(n))
                Item.SubItems.Add(IIf(n < 3, "A", "kW"))
                Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
            Next
            LVXL.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AddXLData_Out(ByVal mv As Modbus60.ModuleValue)
        Try
            LVXL.BeginUpdate()
            LVXL.Items.Clear()
            For n As Integer = 0 To 119
                Dim Item As New ListViewItem
                LVXL.Items.Add(Item)
                If n < 60 Then
                    Item.SubItems.Add("出线第" & CStr(n + 1) & "路电流需量")
                Else
                    Item.SubItems.Add("出线第" & CStr(n - 59) & "路功率需量")
                End If
                Item.SubItems.Add(mv.XLData_Out(n))
                Item.SubItems.Add(IIf(n < 60, "A", "kW"))
                Item.SubItems.Add(Now().ToString("yyyy-MM-dd HH:mm:ss"))
            Next
            LVXL.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub

End Class
