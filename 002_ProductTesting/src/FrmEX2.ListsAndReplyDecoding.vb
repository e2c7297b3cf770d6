' Builds the alarm and parameter list views, takes raw reply frames from the link, and decodes
' replies from an EX25463 module into the form's controls. DataReceiveEvent only queues each frame
' in RealDataQueue and signals ManualReset. DataDeal handles one frame: it stores it through
' LocalData.AddArr and passes it to DealWarnEX25463 when the configured module name is EX25463.
' DealWarnEX25463 decodes the frame with EX25463.DealData, using per-module values that LocalData
' holds at index LoopModNum, then branches on the reply's DataType to fill text boxes, check
' boxes, status labels and list rows. InitWarnList has to run before any ReadYX reply arrives,
' because that branch writes to its rows by fixed index. AddDCS lays name/value rows into list
' views whose columns InitListViewDCS creates.
Partial Public Class FrmEX2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills LVWarn with 30 fixed rows whose positions are a contract with the ReadYX branch of
    ''' DealWarnEX25463. Rows 0 to 6 are upper limits, 7 to 13 lower limits, 14 to 21 the DO0
    ''' records and 22 to 29 the DO1 records. Inserting, removing or reordering a row shifts every
    ''' index that branch uses.
    ''' </summary>
    Private Sub InitWarnList()
        LVWarn.Items.Clear()
        ' The zero-width first column hides each item's own text, so the visible name and status
        ' start at SubItems(1). Columns.Add appends, so each further call adds another set of
        ' three headers.
        LVWarn.Columns.Add("", 0, HorizontalAlignment.Center)
        LVWarn.Columns.Add("名称", 200, HorizontalAlignment.Center)
        LVWarn.Columns.Add("是否报警", 100, HorizontalAlignment.Center)
        LVWarn.Items.Clear()
        ' BeginUpdate and EndUpdate hold off repainting until all rows are in.
        LVWarn.BeginUpdate()

        ' Each row gets a blank item text, a name in SubItems(1) and an empty SubItems(2), which a
        ' ReadYX reply later sets to 报警 or 正常. Every group lists the quantities as 频率, 功率因数, 视在功率,
        ' 无功功率, 有功功率, 电流, 电压, which is the reverse of the bit order the decoder walks.
        Dim li As ListViewItem = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("频率越上限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("功率因数越上限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("视在功率越上限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("无功功率越上限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("有功功率越上限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("电流越上限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("电压越上限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("频率越下限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("功率因数越下限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("视在功率越下限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("无功功率越下限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("有功功率越下限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("电流越下限")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("电压越下限")
        li.SubItems.Add("")


        ' The DO0 group starts at row 14 with its 状态位 row. The same seven quantities follow in the
        ' same order as the limit rows, ending at row 21.
        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("状态位DO0报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("频率DO0报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("功率因数DO0报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("视在功率DO0报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("无功功率DO0报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("有功功率DO0报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("电流DO0报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("电压DO0报警记录")
        li.SubItems.Add("")

        ' The DO1 group mirrors DO0 at rows 22 to 29, with 状态位 at row 22.
        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("状态位DO1报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("频率DO1报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("功率因数DO1报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("视在功率DO1报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("无功功率DO1报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("有功功率DO1报警记录")
        li.SubItems.Add("")


        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("电流DO1报警记录")
        li.SubItems.Add("")

        li = New ListViewItem("")
        LVWarn.Items.Add(li)
        li.SubItems.Add("电压DO1报警记录")
        li.SubItems.Add("")
        LVWarn.EndUpdate()
    End Sub

    ''' <summary>
    ''' Sets up the five-column layout that AddDCS fills: hidden item text, name, value, unit and
    ''' time. A comma-separated value of three parts therefore lands in 参数值, 单位 and 采集时间. Only the
    ''' rows are cleared; existing columns stay and the new ones are appended after them.
    ''' </summary>
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub

    ''' <summary>
    ''' Does no decoding. The frame goes into RealDataQueue under its SyncRoot, so the enqueue is
    ''' serialised with any other code locking the same object. ManualReset is set after the lock is
    ''' released, to wake whatever waits for frames. ID is not used, and an exception here is
    ''' swallowed, which drops that frame.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data As Byte())
        Try
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For links other than 串口, the bytes first go to the mShowMsgStr delegate on the UI thread via
    ''' Invoke; then LocalData.AddArr records them. Decoding happens only when the configured module
    ''' name, trimmed, is exactly EX25463; any other name leaves the frame stored but undecoded.
    ''' Every exception on this path, including those from DealWarnEX25463, ends in the empty Catch,
    ''' so a failed decode leaves the controls as they were up to the failing line.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            LocalData.AddArr(data, True)
            Dim LastModeNum As Double = 1.0
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX25463"
                    DealWarnEX25463(data)
                Case Else
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Decodes one frame into a ModuleValue and writes it to the form. A new EX25463 is created per
    ''' frame, so the decoder keeps nothing between replies. The four per-module values passed along
    ''' with the frame come from LocalData at index LoopModNum.
    ''' </summary>
    Private Sub DealWarnEX25463(ByVal Data As Byte())
        Dim LastModeNum As Double = 1.0
        Dim EX As New EX25463
        Dim ModItem As New EX25463.ModuleValue
        Dim ChildName As String = ""
        Dim ParentName As String = ""
        Dim lNode As ListViewItem
        ModItem = EX.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If (Not ModItem Is Nothing) Then
            '处理收到的事件
            If ModItem.DataType = EX25463.CommandType.SearchData Then
                IsFirstSelectTab = True
                ' RadioButton1 is single-module search. The first reply ends the search and
                ' restores the start/stop buttons and both radio buttons. It also replaces
                ' CmbDtAddr's items with just this address, selected.
                If (RadioButton1.Checked = True) Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = ModItem.Addr
                    TxtU0.Text = ModItem.U0
                    TxtUbb.Text = ModItem.Ubb
                    TxtI0.Text = ModItem.I0
                    TxtIbb.Text = ModItem.Ibb
                    LabelModeName.Text = ModItem.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(ModItem.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    ' Builds the TL1 status from the trimmed port name and the P_BTL and
                    ' ComSettings values held in LocalData.
                    TL1.Text = "串口" & LocalData.PortName.Trim() & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim()
                ElseIf (RadioButton2.Checked = True) Then
                    ' Every reply is appended, so a module that answers twice appears twice.
                    ' Columns are Addr, type, U0, I0, Ubb, Ibb.
                    LVAddr.BeginUpdate()
                    lNode = New ListViewItem("")
                    LVAddr.Items.Add(lNode)
                    lNode.SubItems.Add(ModItem.Addr)
                    lNode.SubItems.Add(ModItem.ModType)
                    lNode.SubItems.Add(ModItem.U0)
                    lNode.SubItems.Add(ModItem.I0)
                    lNode.SubItems.Add(ModItem.Ubb)
                    lNode.SubItems.Add(ModItem.Ibb)
                    LVAddr.EndUpdate()
                End If
            ElseIf (ModItem.DataType = EX25463.CommandType.ReadData) Then

                ' Invoke runs the mChangeText delegate on the UI thread with LVDCS and the decoded
                ' ValueHsh dictionary.
                Invoke(mChangeText, LVDCS, ModItem.ValueHsh)
                ' Both UpdateReal calls pass the same module address, module name, values and link
                ' type. The last argument is True only for the trimmed user name CheckTest.
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModItem.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModItem.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读参数成功"

            ElseIf (ModItem.DataType = EX25463.CommandType.ReadElec) Then
                ' Fills TxtSetDND0 to TxtSetDND5 from DNArr(0) to DNArr(5), looked up by name
                ' inside Panel1. A missing box yields Nothing, and the resulting exception
                ' abandons the rest of the branch. Unlike ReadData, this branch sets no TL2
                ' message.
                For i As Integer = 0 To 5
                    Dim TXt As TextBox = Panel1.Controls.Item("TxtSetDND" & i.ToString.Trim)
                    TXt.Text = ModItem.DNArr(i)
                Next

                Invoke(mChangeText, LvDN, ModItem.ValueHsh)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModItem.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModItem.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
            ElseIf (ModItem.DataType = EX25463.CommandType.ReadYX) Then
                ' Bit n of each alarm byte goes with the n-th value counted from 电压, so rows 6 to
                ' 0 take the upper limits, 13 to 7 the lower ones, and the DO0 and DO1 records
                ' follow their 状态位 row (bit 7). The status goes in the 是否报警 column.
                For i As Integer = 7 To 1 Step -1
                    ' Trace: i = 7 reads WarnSX(0) into row 6 (电压越上限), and i = 1 reads WarnSX(6)
                    ' into row 0 (频率越上限). Any value other than "1" shows 正常.
                    Dim lSubItem As ListViewItem = LVWarn.Items(i - 1)
                    If (ModItem.WarnSX(7 - i) = "1") Then
                        lSubItem.SubItems(2).Text = "报警"
                    Else
                        lSubItem.SubItems(2).Text = "正常"
                    End If
                Next

                For i As Integer = 7 To 1 Step -1
                    ' Same pattern offset by 7: i = 7 writes WarnXX(0) to row 13, and i = 1 writes
                    ' WarnXX(6) to row 7.
                    Dim lSubItem As ListViewItem = LVWarn.Items(i + 6)
                    If (ModItem.WarnXX(7 - i) = "1") Then
                        lSubItem.SubItems(2).Text = "报警"
                    Else
                        lSubItem.SubItems(2).Text = "正常"
                    End If
                Next

                For i As Integer = 7 To 1 Step -1
                    ' DO0 records: i = 7 writes DI0SX(0) to row 21 (电压DO0), and i = 1 writes
                    ' DI0SX(6) to row 15 (频率DO0).
                    Dim lSubItem As ListViewItem = LVWarn.Items(i + 14)
                    If (ModItem.DI0SX(7 - i) = "1") Then
                        lSubItem.SubItems(2).Text = "报警"
                    Else
                        lSubItem.SubItems(2).Text = "正常"
                    End If
                Next

                ' Bit 7 of each DO value is handled separately: DI0SX(7) goes to row 14 and
                ' DI0XX(7) to row 22, the two 状态位 rows.
                Dim lSubItem1 As ListViewItem = LVWarn.Items(14)
                If (ModItem.DI0SX(7) = "1") Then
                    lSubItem1.SubItems(2).Text = "报警"
                Else
                    lSubItem1.SubItems(2).Text = "正常"
                End If
                lSubItem1 = LVWarn.Items(22)
                If (ModItem.DI0XX(7) = "1") Then
                    lSubItem1.SubItems(2).Text = "报警"
                Else
                    lSubItem1.SubItems(2).Text = "正常"
                End If


                For i As Integer = 7 To 1 Step -1
                    ' DO1 records come from DI0XX: i = 7 writes DI0XX(0) to row 29, and i = 1
                    ' writes DI0XX(6) to row 23.
                    Dim lSubItem As ListViewItem = LVWarn.Items(i + 22)
                    If (ModItem.DI0XX(7 - i) = "1") Then
                        lSubItem.SubItems(2).Text = "报警"
                    Else
                        lSubItem.SubItems(2).Text = "正常"
                    End If
                Next
                TL2.Text = "读越限显示成功"
            ElseIf (ModItem.DataType = EX25463.CommandType.ClearYX) Then
                TL2.Text = "清除越限显示成功"
            ElseIf ModItem.DataType = EX25463.CommandType.ReadYaoXinOut Then
                ' Each of the two relay outputs has an on panel and an off panel in GKGOut named
                ' with its index, e.g. POutOn1 and POutOff1 for i = 1. Together the two tests
                ' cover every number, so exactly one panel of each pair ends up visible. A state
                ' below 1, such as 0, shows the off panel; 1 or more shows the on panel.
                For i As Integer = 0 To 1
                    Dim POn As Control = GKGOut.Controls.Item("POutOn" & i.ToString.Trim)
                    Dim POff As Control = GKGOut.Controls.Item("POutOff" & i.ToString.Trim)
                    If ModItem.ArrSwitchState(i) < 1 Then
                        POff.Visible = True
                        POn.Visible = False
                    ElseIf ModItem.ArrSwitchState(i) > 0 Then
                        POff.Visible = False
                        POn.Visible = True
                    End If
                Next
                TL2.Text = "读继电器输出状态成功"

            ElseIf ModItem.DataType = EX25463.CommandType.ReadYaoXinIn Then
                ' Same on/off panel switching for the two switch inputs, using the PINOn and
                ' PINOff panels in GKGIN.
                For i As Integer = 0 To 1
                    Dim POn As Control = GKGIN.Controls.Item("PINOn" & i.ToString.Trim)
                    Dim POff As Control = GKGIN.Controls.Item("PINOff" & i.ToString.Trim)
                    If ModItem.ArrSwitchState(i) < 1 Then
                        POff.Visible = True
                        POn.Visible = False
                    ElseIf ModItem.ArrSwitchState(i) > 0 Then
                        POff.Visible = False
                        POn.Visible = True
                    End If
                Next
                TL2.Text = "读开关量输入状态成功"
            ElseIf ModItem.DataType = EX25463.CommandType.SetJDQ Then
                TL2.Text = "设置继电器输出状态成功"
            ElseIf ModItem.DataType = EX25463.CommandType.ReadPara Then
                ' The read address goes to both the setting box and the target-address combo text.
                TxtSetAddr.Text = ModItem.Addr
                CmbDtAddr.Text = ModItem.Addr
                ' BtlIndex and ParityIndex are used directly as combo indices, so they must lie
                ' within the item counts of CmbSetBTL and CmbSetVerfy. An index outside that range
                ' throws, and the fields below stay unfilled.
                CmbSetBTL.SelectedIndex = ModItem.BtlIndex
                CmbSetVerfy.SelectedIndex = ModItem.ParityIndex
                ' Fields whose control is disabled are skipped, so they keep whatever they showed
                ' before this reply.
                If TxtSetUbb.Enabled Then
                    TxtSetUbb.Text = ModItem.Ubb
                End If
                If TxtSetIbb.Enabled Then
                    TxtSetIbb.Text = ModItem.Ibb
                End If
                TxtUpdateTime.Text = ModItem.UpdateTime
                If TxtBGLight.Enabled Then
                    TxtBGLight.Text = ModItem.BGlightTime
                End If
                If ChkLX.Enabled Then
                    ChkLX.Checked = ModItem.IsLX
                    ' TxtLX is editable only while ChkLX is unchecked; its text is refreshed
                    ' either way.
                    If ChkLX.Checked Then
                        TxtLX.Enabled = False
                    End If
                    If Not ChkLX.Checked Then
                        TxtLX.Enabled = True
                    End If
                    TxtLX.Text = ModItem.LXTime
                End If
                If ChkShow.Enabled Then
                    ChkShow.Checked = ModItem.ISXSPQ
                End If
                If ChkWarn.Enabled Then
                    ChkWarn.Checked = ModItem.IsBJEnable
                End If
                If ChkWarnKG.Enabled Then
                    ChkWarnKG.Checked = ModItem.ISkglWarn
                End If
                If ChkWarnData.Enabled Then
                    ChkWarnData.Checked = ModItem.IsYfh
                End If
                If ChkZX.Enabled Then
                    ChkZX.Checked = ModItem.IsDLZX
                End If

                TL2.Text = "读基本参数配置成功"
            ElseIf ModItem.DataType = EX25463.CommandType.SetPara Then
                TL2.Text = "设置基本电参数成功"
            ElseIf ModItem.DataType = EX25463.CommandType.Read645Addr Then
                ' Addr645 goes into Txt645Addr as returned, without trimming.
                Txt645Addr.Text = ModItem.Addr645
                TL2.Text = "读645地址成功"
            ElseIf ModItem.DataType = EX25463.CommandType.Set645Addr Then
                TL2.Text = "设置645地址成功"
            ElseIf ModItem.DataType = EX25463.CommandType.ReadYaoXinIn Then
                For i As Integer = 0 To 1
                    Dim POff As Panel = GKGIN.Controls.Item("PINOff" & i.ToString.Trim)
                    Dim POn As Control = GKGIN.Controls.Item("PINOn" & i.ToString.Trim)
                    If ModItem.ArrSwitchState(i) < 1 Then
                        POff.Visible = True
                        POn.Visible = False
                    ElseIf ModItem.ArrSwitchState(i) > 0 Then
                        POff.Visible = False
                        POn.Visible = True
                    End If
                Next
                TL2.Text = "读开关量输入成功"
            ElseIf ModItem.DataType = EX25463.CommandType.ReadYaoXinOut Then
                For i As Integer = 0 To 1
                    Dim POff As Panel = GKGIN.Controls.Item("POutOff" & i.ToString.Trim)
                    Dim POn As Control = GKGOut.Controls.Item("POutOn" & i.ToString.Trim)
                    If ModItem.ArrSwitchState(i) < 1 Then
                        POff.Visible = True
                        POn.Visible = False
                    ElseIf ModItem.ArrSwitchState(i) > 0 Then
                        POff.Visible = False
                        POn.Visible = True
                    End If
                Next
                TL2.Text = "读开关量输出成功"
            ElseIf ModItem.DataType = EX25463.CommandType.SetYaoXinOut Then
                TL2.Text = "设置继电器输出成功"
            ElseIf ModItem.DataType = EX25463.CommandType.ReadTime Then
                ' Fills the six clock boxes from the decoded year, month, day, hour, minute and
                ' second fields.
                TxtYear.Text = ModItem.Years
                TxtMonth.Text = ModItem.Months
                TxtDay.Text = ModItem.Days
                TxtHour.Text = ModItem.Hours
                TxtMinute.Text = ModItem.Minutes
                TxtSecond.Text = ModItem.Seconds
                TL2.Text = "读时钟成功"
            ElseIf ModItem.DataType = EX25463.CommandType.SetTime Then
                TL2.Text = "时钟设置成功"
            ElseIf ModItem.DataType = EX25463.CommandType.ReadJDQ Then
                ' CBWarn must hold at least seven items, since each of items 0 to 6 is checked or
                ' cleared to match ChkPara(i).
                ChkDP.Checked = ModItem.MCType
                ChkYX.Checked = ModItem.YXEnabled
                For i As Integer = 0 To 6
                    If ModItem.ChkPara(i) = True Then
                        CBWarn.SetItemChecked(i, True)
                    Else
                        CBWarn.SetItemChecked(i, False)
                    End If

                Next
                TxtCFYS.Text = ModItem.CFTime
                TxtFWYS.Text = ModItem.FWTime
                ChkFW.Checked = ModItem.FWEnabled
                TxtMC.Text = ModItem.MCTime
                TL2.Text = "读开关量数据成功"
            ElseIf ModItem.DataType = EX25463.CommandType.SetJDQ Then
                TL2.Text = "设置开关量数据成功"
            ElseIf ModItem.DataType = EX25463.CommandType.ReadWarnData Then
                For i As Integer = 0 To 6
                    ' Limit boxes are found by name in GroupBox5. For i = 3 the pair is
                    ' TxtWarns53, filled from WarnDataUp(3), and TxtWarnx53, filled from
                    ' WarnDataDown(3).
                    Dim TxtUp As TextBox = GroupBox5.Controls.Item("TxtWarns5" & i.ToString.Trim)
                    Dim TxtDown As TextBox = GroupBox5.Controls.Item("TxtWarnx5" & i.ToString.Trim)
                    TxtUp.Text = ModItem.WarnDataUp(i)
                    TxtDown.Text = ModItem.WarnDataDown(i)
                Next
                TL2.Text = "读电量限值成功"
            ElseIf ModItem.DataType = EX25463.CommandType.SetWarnData Then
                TL2.Text = "设置电量限值成功"
            ElseIf ModItem.DataType = EX25463.CommandType.ClearElec Then
                TL2.Text = "电量清零成功"
            End If

        Else
            ' A Nothing from DealData changes only Lblinf; TL2 keeps its previous message.
            Lblinf.Text = "通讯失败"
        End If
    End Sub

    ''' <summary>
    ''' Merges a name-to-value dictionary into a list laid out by InitListViewDCS. Rows are matched
    ''' on SubItems(1), and each value is split on commas into the cells from index 2 onward. An
    ''' empty list is built from the dictionary. A list that already has rows is only updated, so
    ''' keys with no matching row are then ignored. Nothing is returned.
    ''' </summary>
    Private Function AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim Value As String = ""
        If (LV.Items.Count > 0) Then
            For Each lNode As ListViewItem In LV.Items
                For i As Integer = 0 To Hsh.Count - 1
                    ' Row names were stored trimmed when the list was built, so the key is trimmed
                    ' before comparing. Values are paired with keys by the same position i.
                    If lNode.SubItems.Item(1).Text = Hsh.Keys(i).Trim Then
                        Value = Hsh.Values(i).ToString.Trim
                        Dim Values As String() = Value.Trim().Split(",")
                        If Values.Length > 0 Then
                            ' A row with cells past index 1 is overwritten in place from index 2.
                            ' That requires the new value to have no more comma parts than the row
                            ' has cells there. A row holding only the name gets the parts appended
                            ' instead.
                            If lNode.SubItems.Count > 2 Then
                                For j As Integer = 0 To Values.Length - 1
                                    lNode.SubItems.Item(j + 2).Text = Values(j)
                                Next
                            Else
                                For j As Integer = 0 To Values.Length - 1
                                    lNode.SubItems.Add(Values(j))
                                Next
                            End If
                        End If
                        ' Stops at the first key matching this row and moves on to the next row.
                        Exit For
                    End If
                Next


            Next
        Else
            Dim lNode As ListViewItem
            ' Example: key 电压 with value "220.1,V,12:00:01" gives a row with blank item text, 电压,
            ' 220.1, V and 12:00:01, filling all five columns.
            For i As Integer = 0 To Hsh.Count - 1
                lNode = New ListViewItem("")
                LV.Items.Add(lNode)
                lNode.SubItems.Add(Hsh.Keys(i).ToString.Trim)
                Value = Hsh.Values(i).ToString.Trim
                Dim Values As String() = Value.Trim().Split(",")
                If Values.Length > 0 Then
                    For Each strValue As String In Values
                        lNode.SubItems.Add(strValue)
                    Next
                End If

            Next
            ' After the entries, one extra row is appended with blank item text and an empty name
            ' cell, so the list ends with a blank line.
            lNode = New ListViewItem("")
            LV.Items.Add(lNode)
            lNode.SubItems.Add("")
        End If
    End Function

End Class
