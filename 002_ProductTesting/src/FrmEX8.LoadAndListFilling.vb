' Prepares the product-testing form for one module and supplies the helpers that later fill its
' lists. Load gives module 0 default settings, then fills the selectors from the equipment's
' comma-separated option strings and from the first row of the 存储设置 query. It picks a serial port
' and 9600 "n,8,1" before starting the service, then starts the AnylizeData background thread over
' a fresh queue and reset event. The delegates built in Load wrap ShowMsg, ChangeTabFun, AddXBFun
' and AddWarnFun. Their rows depend on the column layouts that Load builds. Closing stops
' gathering first and then the service, through their click handlers.
Imports System.Threading
Imports System.IO.Ports

Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form

    '定义一个 “消息事件” 处理器
    '关闭窗体，释放内存
    Private Sub FrmEX8_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub
#Region "窗体初始化"

    ''' <summary>
    ''' Runs both stop handlers directly, with the closing arguments passed on as their event
    ''' arguments, so gathering and the service both stop however the form is closed.
    ''' </summary>
    Private Sub FrmEX8_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)

    End Sub
    ''' <summary>
    ''' 窗体初始化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FrmEX8_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'LocalData.CurLoop,目前没有检测的模块，检测模块的配置数据
        LoopModNum = 0

        ' ReDim without Preserve discards any earlier contents and leaves each of the five
        ' parallel arrays with only index 0, so exactly one module is configured.
        ReDim LocalData.ModAddr(0), LocalData.ModU0(0), LocalData.ModI0(0), LocalData.Modubb(0), LocalData.ModIbb(0)

        ' Index 0 is used across all five arrays, so these defaults together describe the single
        ' module: address 1, 250 and 5 for U0 and I0, and 1 for both bb factors.
        LocalData.ModAddr(0) = 1
        LocalData.ModU0(0) = 250
        LocalData.ModI0(0) = 5
        LocalData.Modubb(0) = 1
        LocalData.ModIbb(0) = 1

        LblModName.Text = LocalData.EquipData.ModRealName.Trim & "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim & "产品测试"
        ' Places this form 80 pixels below the top edge of FrmDetails.
        Me.Top = FrmDetails.Top + 80

        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
        ' Turns off the WinForms cross-thread check for every control in the process, not only for
        ' this form. Control access from a non-UI thread then raises no InvalidOperationException.
        Control.CheckForIllegalCrossThreadCalls = False
        '控制某一个控件线程安全访问
        Control.CheckForIllegalCrossThreadCalls = False
        '-----------------------------------------------------------
        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
        TabControl3.SelectedIndex = 0

        Dim STR As String = LocalData.EquipData.ModProtrolstr.Trim
        Dim DT As System.Data.DataTable
        ' Split always returns at least one element, so the Length test always passes; an empty
        ' protocol string yields one empty item. ModProtrolIndex must be below the item count, or
        ' setting SelectedIndex throws.
        Dim SPSTR() As String = STR.Split(",")
        Dim SQLSTR As String, SS As String
        If SPSTR.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each SS In SPSTR
                CmbCommModel.Items.Add(SS)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If
        ' Only device address 1 is offered, matching ModAddr(0) above.
        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        SQLSTR = "select * from 存储设置 "
        ' Only the first row of the storage settings is read; with no rows the radio buttons and
        ' TxtSaveSpan keep their designer values.
        DT = Logic.DataQuery(SQLSTR)
        If DT.Rows.Count > 0 Then
            ' A null storage type falls back to minute storage. A value other than 小时 or 分钟 leaves
            ' both radio buttons as they were.
            If IsDBNull(DT.Rows(0).Item("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If DT.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf DT.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If
            ' A null interval defaults to "5"; any other value is copied as trimmed text with no
            ' numeric check here.
            If IsDBNull(DT.Rows(0).Item("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = DT.Rows(0).Item("存储间隔").ToString.Trim
            End If

        End If
        '---------------------------------------------------------------------------
        '初始化通讯波特率
        If LocalData.EquipData.ModBtlstr.Trim <> "" Then
            CmbSetBTL.Items.Clear()
            ' The same baud list fills CmbSetBTL and CmbSetVerfy, and ModbtlIndex selects the same
            ' position in both, so it must be within the list.
            Dim S() As String = LocalData.EquipData.ModBtlstr.Trim().Split(",")
            If S.Length > 0 Then
                For K As Integer = 0 To S.Length - 1
                    CmbSetBTL.Items.Add(S(K))
                    CmbSetVerfy.Items.Add(S(K))
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
                CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If

        End If

        Dim I As Integer
        '初始化清零菜单
        '如模块允许，可以添加其他清零菜单
        For I = 0 To 7
            ' Looks up LblClearDN0 to LblClearDN7 by name inside GclearDN; a missing name returns
            ' Nothing and AddHandler then throws. Load runs once, so each label gets the shared
            ' handler only once.
            Dim LInkLabel1 As LinkLabel = CType(GclearDN.Controls("LblClearDN" & I.ToString.Trim), LinkLabel)
            AddHandler LInkLabel1.LinkClicked, AddressOf Chklbl_LinkClicked
        Next

        '初始化控件
        InitControl()
        '----------------------------------------------
        Dim i1 As Integer
        '初始化串口通讯
        For I = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            ' Each pass assigns item 0, so PortName ends as the first listed port. With no ports
            ' the loop never runs and PortName keeps its earlier value.
            LocalData.PortName = My.Computer.Ports.SerialPortNames.Item(0)
        Next

        ' These settings are assigned before ButnStartServe_Click so the service starts with 9600
        ' baud and no parity, 8 data bits, 1 stop bit.
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        ButnStartServe_Click(sender, e)
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf ChangeTextFun)
        mChangeTab = New ChangeTab(AddressOf ChangeTabFun)
        mAddmax2 = New AddMAX2(AddressOf AddMAX2Fun)
        mAddMAX4 = New AddMAX4(AddressOf AddMAX4Fun)
        mAddXB = New AddXB(AddressOf AddXBFun)
        mAddWarn = New AddWarn(AddressOf AddWarnFun)
        ' The queue and the unsignalled reset event exist before the thread starts, so AnylizeData
        ' finds them on its first pass.
        RealDataQueue = New Queue
        ManualReset = New ManualResetEvent(False)
        ComPortThread = New System.Threading.Thread(AddressOf AnylizeData)
        ' As a background thread it does not keep the process alive once the form has closed.
        ComPortThread.IsBackground = True
        ComPortThread.Start()

        CmbDNType.Items.Add("电能数据")
        CmbDNType.Items.Add("开关量控制电能数据")
        CmbDNType.SelectedIndex = 0
        Dim i2 As Integer
        ' Nine alarm groups, suffixes 0 to 8. Each has five combos found by name in Panel1: start,
        ' two switch links, parameter and limit type.
        For i1 = 0 To 8
            Dim Cmb2 As ComboBox = CType(Panel1.Controls("CmbWarnStart" & i1.ToString.Trim), ComboBox)
            Cmb2.Items.Add("禁止")
            Cmb2.Items.Add("启动")
            Cmb2.SelectedIndex = 0

            Dim Cmbs1 As ComboBox = CType(Panel1.Controls("CmbWarnKG2" & i1.ToString.Trim), ComboBox)
            Cmbs1.Items.Add("无关")
            Cmbs1.Items.Add("关联")
            Cmbs1.SelectedIndex = 0

            Cmbs1 = CType(Panel1.Controls("CmbWarnKG3" & i1.ToString.Trim), ComboBox)
            Cmbs1.Items.Add("无关")
            Cmbs1.Items.Add("关联")
            Cmbs1.SelectedIndex = 0

            ' The list order fixes each parameter's index: F is 0, Psum is 17, PF is 29 and REV is
            ' 35, making 36 entries.
            Cmbs1 = CType(Panel1.Controls("CmbWarnPara" & i1.ToString.Trim), ComboBox)
            Cmbs1.Items.Add("F")
            Cmbs1.Items.Add("V1")
            Cmbs1.Items.Add("V2")
            Cmbs1.Items.Add("V3")
            Cmbs1.Items.Add("Vlnavg")
            Cmbs1.Items.Add("V12")
            Cmbs1.Items.Add("V23")
            Cmbs1.Items.Add("V31")
            Cmbs1.Items.Add("Vllavg")
            Cmbs1.Items.Add("I1")
            Cmbs1.Items.Add("I2")
            Cmbs1.Items.Add("I3")
            Cmbs1.Items.Add("Iavg")
            Cmbs1.Items.Add("In")
            Cmbs1.Items.Add("P1")
            Cmbs1.Items.Add("P2")
            Cmbs1.Items.Add("P3")
            Cmbs1.Items.Add("Psum")
            Cmbs1.Items.Add("Q1")
            Cmbs1.Items.Add("Q2")
            Cmbs1.Items.Add("Q3")
            Cmbs1.Items.Add("Qsum")
            Cmbs1.Items.Add("S1")
            Cmbs1.Items.Add("S2")
            Cmbs1.Items.Add("S3")
            Cmbs1.Items.Add("Ssum")
            Cmbs1.Items.Add("PF1")
            Cmbs1.Items.Add("PF2")
            Cmbs1.Items.Add("PF3")
            Cmbs1.Items.Add("PF")
            Cmbs1.Items.Add("U_unbl")
            Cmbs1.Items.Add("I_unbl")
            Cmbs1.Items.Add("Dmd_P")
            Cmbs1.Items.Add("Dmd_Q")
            Cmbs1.Items.Add("Dmd_S")
            Cmbs1.Items.Add("REV")

            Cmbs1.SelectedIndex = 0

            Cmbs1 = CType(Panel1.Controls("CmbWarnSX" & i1.ToString.Trim), ComboBox)
            Cmbs1.Items.Add("下限")
            Cmbs1.Items.Add("上限")
            Cmbs1.Items.Add("反相序")
            Cmbs1.SelectedIndex = 0
        Next
        ' Produces the labels 第1时段 through 第8时段.
        For i2 = 1 To 8
            CmbTime.Items.Add("第" & i2 & "时段")
        Next

        CmbTime.SelectedIndex = 0

        CmbRate.Items.Add("波")
        CmbRate.Items.Add("峰")
        CmbRate.Items.Add("谷")
        CmbRate.Items.Add("平")
        CmbRate.SelectedIndex = 0
        ' Hours 0 to 23 and minutes 0 to 59 are added in order, so each SelectedIndex equals the
        ' numeric value shown.
        For i2 = 0 To 23
            CmbRateHour.Items.Add(CStr(i2))
        Next
        CmbRateHour.SelectedIndex = 0
        For i2 = 0 To 59
            CmbRateMinute.Items.Add(CStr(i2))
        Next
        CmbRateMinute.SelectedIndex = 0
        '谐波数据状态
        LVXBU.Items.Clear()
        ' A zero-width first column hides the item text; the fill helpers create items with empty
        ' text and put every value in subitems.
        LVXBU.Columns.Add("", 0, HorizontalAlignment.Center)
        LVXBU.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        ' i2 + 1 labels harmonics 2 to 31: i2 = 1 gives "2次谐波" and i2 = 30 gives "31次谐波". With the
        ' name column and four trailing columns, LVXBU has 36 columns.
        For i2 = 1 To 30
            LVXBU.Columns.Add(i2 + 1 & "次谐波", 80, HorizontalAlignment.Center)
        Next
        LVXBU.Columns.Add("奇谐波畸变率", 100, HorizontalAlignment.Center)
        LVXBU.Columns.Add("偶谐波畸变率", 100, HorizontalAlignment.Center)
        LVXBU.Columns.Add("波峰系数", 100, HorizontalAlignment.Center)
        LVXBU.Columns.Add("电话谐波波形因数", 120, HorizontalAlignment.Center)

        LVXBI.Items.Clear()
        LVXBI.Columns.Add("", 0, HorizontalAlignment.Center)
        LVXBI.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        ' Same harmonic range as the voltage list, but only three trailing columns, so LVXBI has
        ' 35 columns.
        For i2 = 1 To 30
            LVXBI.Columns.Add(i2 + 1 & "次谐波", 80, HorizontalAlignment.Center)
        Next
        LVXBI.Columns.Add("奇谐波畸变率", 100, HorizontalAlignment.Center)
        LVXBI.Columns.Add("偶谐波畸变率", 100, HorizontalAlignment.Center)
        LVXBI.Columns.Add("K系数", 100, HorizontalAlignment.Center)

        LVMax.Items.Clear()
        LVMax.Columns.Add("", 0, HorizontalAlignment.Center)
        LVMax.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVMax.Columns.Add("最大值", 100, HorizontalAlignment.Center)
        LVMax.Columns.Add("年", 60, HorizontalAlignment.Center)
        LVMax.Columns.Add("月", 60, HorizontalAlignment.Center)
        LVMax.Columns.Add("日", 60, HorizontalAlignment.Center)
        LVMax.Columns.Add("时", 60, HorizontalAlignment.Center)
        LVMax.Columns.Add("分", 60, HorizontalAlignment.Center)
        LVMax.Columns.Add("秒", 60, HorizontalAlignment.Center)
        LVMin.Items.Clear()

        LVMin.Columns.Add("", 0, HorizontalAlignment.Center)
        LVMin.Columns.Add("参数名称", 80, HorizontalAlignment.Center)
        LVMin.Columns.Add("最小值", 100, HorizontalAlignment.Center)
        LVMin.Columns.Add("年", 60, HorizontalAlignment.Center)
        LVMin.Columns.Add("月", 60, HorizontalAlignment.Center)
        LVMin.Columns.Add("日", 60, HorizontalAlignment.Center)
        LVMin.Columns.Add("时", 60, HorizontalAlignment.Center)
        LVMin.Columns.Add("分", 60, HorizontalAlignment.Center)
        LVMin.Columns.Add("秒", 60, HorizontalAlignment.Center)

        LVBJ.Items.Clear()
        ' Hidden column plus ten visible ones; AddWarnFun rows carry a label plus nine values,
        ' which fills these ten columns.
        LVBJ.Columns.Add("", 0, HorizontalAlignment.Center)
        LVBJ.Columns.Add("报警记录", 100, HorizontalAlignment.Center)
        LVBJ.Columns.Add("报警参量", 100, HorizontalAlignment.Center)
        LVBJ.Columns.Add("报警值", 100, HorizontalAlignment.Center)
        LVBJ.Columns.Add("年", 60, HorizontalAlignment.Center)
        LVBJ.Columns.Add("月", 60, HorizontalAlignment.Center)
        LVBJ.Columns.Add("日", 60, HorizontalAlignment.Center)
        LVBJ.Columns.Add("时", 60, HorizontalAlignment.Center)
        LVBJ.Columns.Add("分", 60, HorizontalAlignment.Center)
        LVBJ.Columns.Add("秒", 60, HorizontalAlignment.Center)
        LVBJ.Columns.Add("报警恢复", 120, HorizontalAlignment.Center)

        LVCS.Items.Clear()
        LVCS.Columns.Add("", 0, HorizontalAlignment.Center)
        ' The step of 3 runs for 1, 4 and 7, adding three sets of record, parameter and status
        ' columns. These line up with the three groups AddWarnFun places in each LVCS row.
        For I4 As Integer = 1 To 7 Step 3
            LVCS.Columns.Add("报警记录", 100, HorizontalAlignment.Center)
            LVCS.Columns.Add("报警参量", 100, HorizontalAlignment.Center)
            LVCS.Columns.Add("报警状态", 100, HorizontalAlignment.Center)
        Next

        CmbUJX.Items.Add("3LN")
        CmbUJX.Items.Add("2LN")
        CmbUJX.Items.Add("2LL")
        CmbUJX.SelectedIndex = 0


        CmbIJX.Items.Add("3CT")
        CmbIJX.Items.Add("1CT")
        CmbIJX.Items.Add("2CT")
        CmbIJX.SelectedIndex = 0
        For I3 As Integer = 1 To 2
            ' Fills CmbMCOut1 and CmbMCOut2 from Gpara with the same nine choices, defaulting to
            ' 无输出.
            Dim S1 As ComboBox = CType(Gpara.Controls("CmbMCOut" & I3.ToString.Trim), ComboBox)
            S1.Items.Add("无输出")
            S1.Items.Add("有功电度Ep_imp")
            S1.Items.Add("有功电度Ep_exp")
            S1.Items.Add("无功电度Eq_imp")
            S1.Items.Add("无功电度Eq_exp")
            S1.Items.Add("绝对值和有功电度Ep_total")
            S1.Items.Add("净有功电度Ep_net")
            S1.Items.Add("绝对值和无功电度Eq_total")
            S1.Items.Add("净无功电度Eq_net")
            S1.SelectedIndex = 0
        Next
    End Sub
    ''' <summary>
    ''' Writes nine alarm records into LV from Warn rows 1 to 9, columns 1 to 9, so both bounds of
    ''' Warn must reach 9. It then rebuilds LVCS from the alarm group combos and WarnCS rows 1 to 3.
    ''' </summary>
    Private Sub AddWarnFun(ByVal LV As ListView, ByVal Warn(,) As String, ByVal WarnCS(,) As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        Dim ListItem1 As ListViewItem
        Dim I, J As Integer
        For I = 1 To 9
            ListItem1 = New ListViewItem("")
            LV.Items.Add(ListItem1)
            ListItem1.SubItems.Add("第" & I & "条报警记录")
            For J = 1 To 9
                ListItem1.SubItems.Add(Warn(I, J))
            Next
        Next
        LV.EndUpdate()
        ' LVCS is rebuilt here whatever list was passed as LV.
        LVCS.Items.Clear()
        LVCS.BeginUpdate()
        ' Row r of LVCS lists groups r, r+3 and r+6, with statuses from WarnCS columns 2, 5 and 8.
        ' Row 2, for example, shows groups 2, 5 and 8 with WarnCS(2,2), WarnCS(2,5) and
        ' WarnCS(2,8).
        ListItem1 = New ListViewItem("")
        LVCS.Items.Add(ListItem1)
        ListItem1.SubItems.Add("第一组")
        ' The parameter name appears only while that group's start combo reads 启动; otherwise 无 is
        ' shown.
        If CmbWarnStart0.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara0.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(1, 2))
        ListItem1.SubItems.Add("第四组")
        If CmbWarnStart3.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara3.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(1, 5))
        ListItem1.SubItems.Add("第七组")
        If CmbWarnStart6.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara6.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(1, 8))

        ListItem1 = New ListViewItem("")
        LVCS.Items.Add(ListItem1)
        ListItem1.SubItems.Add("第二组")
        If CmbWarnStart1.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara1.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(2, 2))
        ListItem1.SubItems.Add("第五组")
        If CmbWarnStart4.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara4.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(2, 5))
        ListItem1.SubItems.Add("第八组")
        If CmbWarnStart7.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara7.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(2, 8))

        ListItem1 = New ListViewItem("")
        LVCS.Items.Add(ListItem1)
        ListItem1.SubItems.Add("第三组")
        If CmbWarnStart2.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara2.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(3, 2))
        ListItem1.SubItems.Add("第六组")
        If CmbWarnStart5.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara5.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(3, 5))
        ListItem1.SubItems.Add("第九组")
        If CmbWarnStart8.Text = "启动" Then
            ListItem1.SubItems.Add(CmbWarnPara8.Text)
        Else
            ListItem1.SubItems.Add("无")
        End If
        ListItem1.SubItems.Add(WarnCS(3, 8))
        LVCS.EndUpdate()

    End Sub
    ''' <summary>
    ''' Replaces LV's contents with three rows, one per ArrayList, each array's elements becoming
    ''' that row's subitems in order. The empty item text falls into the hidden first column.
    ''' </summary>
    Private Sub AddXBFun(ByVal LV As ListView, ByVal Arr1 As ArrayList, ByVal Arr2 As ArrayList, ByVal Arr3 As ArrayList)
        LV.Items.Clear()
        LV.BeginUpdate()
        Dim LI As New ListViewItem("")
        LV.Items.Add(LI)
        Dim I As Integer
        For I = 0 To Arr1.Count - 1
            LI.SubItems.Add(Arr1(I))
        Next
        LI = New ListViewItem("")
        LV.Items.Add(LI)
        For I = 0 To Arr2.Count - 1
            LI.SubItems.Add(Arr2(I))
        Next
        LI = New ListViewItem("")
        LV.Items.Add(LI)
        For I = 0 To Arr3.Count - 1
            LI.SubItems.Add(Arr3(I))
        Next
        LV.EndUpdate()
    End Sub
    ''' <summary>
    ''' Only an exact trimmed match of "EX8增强型" gives the five-page layout, including TabPage6 and
    ''' TabPage8, and shows the XL and Gtime208 controls. Any other text gives three pages and hides
    ''' them.
    ''' </summary>
    Private Sub ChangeTabFun(ByVal STR As String)
        If STR.Trim = "EX8增强型" Then
            ' Clearing only detaches the pages from the control; the page objects stay in their
            ' fields, so they can be added back on a later call.
            TabControl3.TabPages.Clear()
            TabControl3.TabPages.Add(TabPage5)
            TabControl3.TabPages.Add(TabPage13)
            TabControl3.TabPages.Add(TabPage6)
            TabControl3.TabPages.Add(TabPage7)
            TabControl3.TabPages.Add(TabPage8)
            TabControl3.SelectedIndex = 0
            LblXL.Visible = True
            TxtXLCL.Visible = True
            Gtime208.Visible = True
        Else
            TabControl3.TabPages.Clear()
            TabControl3.TabPages.Add(TabPage5)
            TabControl3.TabPages.Add(TabPage13)
            TabControl3.TabPages.Add(TabPage7)
            TabControl3.SelectedIndex = 0
            LblXL.Visible = False
            TxtXLCL.Visible = False
            Gtime208.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Formats a received frame as spaced hex, appends it with a HH:mm:ss stamp to FrmMsg's text
    ''' box, and keeps the same text in LocalData.BWa.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        ' BWa is reset first, so afterwards it holds only this frame, or stays empty when the
        ' frame is empty or formatting fails.
        LocalData.BWa = ""
        Dim I As Long
        Dim STR As String = ""
        Try
            ' A zero-length array has UBound -1 and exits here; a Nothing array makes UBound
            ' throw, and the empty Catch swallows it.
            Dim L As Long = UBound(Adddata)
            If L < 0 Then
                Exit Sub
            End If

            For I = 0 To UBound(Adddata)
                ' Prefixing "0" and keeping the right two characters pads each byte to two hex
                ' digits: 10 gives "A", then "0A"; 255 gives "0FF", then "FF".
                STR = STR & Strings.Right("0" & Hex(Adddata(I)), 2) & " "
            Next
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & STR & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & STR & "  "
        Catch ex As Exception

        End Try

    End Sub
#End Region

End Class
