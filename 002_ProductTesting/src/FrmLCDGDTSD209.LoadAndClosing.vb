' Prepares this test form when it opens and shuts down its background work when it closes. Load
' seeds one module entry, fills the combo boxes from the equipment data's separated lists, reads
' the saved storage settings from the database and builds the tabs and list views through
' InitControl. It then starts a background thread running AnylizeData before starting the serial
' service. AnylizeData sleeps on ManualReset, empties RealDataQueue and hands each packet to
' DataDeal on the UI thread. On closing, gathering and the service are stopped, then mStopAnalyze
' and a final signal let the worker loop end.
Imports System.IO.Ports
Imports System.Threading


Partial Public Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shared by the UI thread and the analysis thread. It is set only in FormClosed and read by
    ''' AnylizeData each time it wakes.
    ''' </summary>
    Private mStopAnalyze As Boolean

    Private Sub FrmLCDGDTSD209_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The flag is set before the event is signalled, so the woken worker sees it and leaves
        ' its loop instead of waiting again. The null check covers a close before Load has created
        ' the event.
        mStopAnalyze = True
        If ManualReset IsNot Nothing Then ManualReset.Set()
    End Sub

    Private Sub FrmLCDGDTSD209_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Both stop handlers are called directly with the closing arguments, so gathering and the
        ' serial service stop before the form goes away.
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)

    End Sub

    Private Sub FrmLCDGDTSD209_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resets to a single module. ReDim with upper bound 0 gives each array exactly one
        ' element, at index 0.
        LoopModNum = 0


        ReDim LocalData.ModAddr(0)
        ReDim LocalData.ModU0(0)
        ReDim LocalData.ModI0(0)


        ReDim LocalData.Modubb(0)
        ReDim LocalData.ModIbb(0)

        LocalData.ModAddr(0) = 1


        ' Defaults for that one module: voltage range 250, current range 5, and both ratios 1.
        LocalData.ModU0(0) = 250
        LocalData.ModI0(0) = 5

        LocalData.Modubb(0) = 1
        LocalData.ModIbb(0) = 1

        LblModName.Text = LocalData.EquipData.ModRealName.Trim & "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim & "产品测试"

        Me.Top = FrmDetails.Top + 80
        ' 加载皮肤


        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"

        ' With this check off, controls can be touched from other threads without an exception.
        ' AnylizeData still marshals its work through Invoke.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0

        Dim ModProtocls() As String
        Dim Sql As String
        Dim dt As DataTable
        Dim deviceTypeStr() As String
        Dim ModProtrolstr As String
        ModProtrolstr = LocalData.EquipData.ModProtrolstr.Trim

        ' Split on an empty string returns one empty element, so Length is never 0 here and the
        ' combo can receive a blank item. The stored index must be below the item count, or
        ' setting SelectedIndex throws.
        ModProtocls = ModProtrolstr.Split(",")
        If ModProtocls.Length > 0 Then

            CmbCommModel.Items.Clear()

            For Each ModProtocl As String In ModProtocls
                CmbCommModel.Items.Add(ModProtocl)

            Next

            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex


        End If

        CmbDtAddr.Items.Add(1)

        CmbDtAddr.SelectedIndex = 0

        '//////////////////////读取数据库中的存储设置//////////////////////////////
        Sql = "select * from 存储设置 "

        ' Only the first row of 存储设置 is used. A null type selects minutes, "小时" selects hours and
        ' "分钟" selects minutes. Any other text leaves both radio buttons as they were. A null
        ' interval becomes "5". With no rows, none of these controls is touched.
        dt = DataQuery(Sql)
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


        ' The baud-rate list is replaced only when the stored string is non-blank; otherwise the
        ' combo keeps its existing items.
        If LocalData.EquipData.ModBtlstr.Trim <> "" Then
            CmbSetBTL.Items.Clear()
            deviceTypeStr = LocalData.EquipData.ModBtlstr.Trim.Split(",")
            If deviceTypeStr.Length > 0 Then
                For i As Integer = 0 To deviceTypeStr.Length - 1


                    CmbSetBTL.Items.Add(deviceTypeStr(i))

                Next

                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If


        End If


        ' Unlike the baud list, the verify list is separated by ";" and is cleared
        ' unconditionally. An empty string still yields one blank item, and ModVerfyIndex must be
        ' in range.
        deviceTypeStr = LocalData.EquipData.ModVerfyStr.Split(";")
        CmbSetVerfy.Items.Clear()
        If deviceTypeStr.Length > 0 Then
            For i As Integer = 0 To deviceTypeStr.Length - 1


                CmbSetVerfy.Items.Add(deviceTypeStr(i))

            Next

            CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex


        End If

        InitControl()


        ' The queue and event must exist before the thread starts, because AnylizeData waits on
        ' the event and locks the queue right away. As a background thread, it does not keep the
        ' process alive after the forms close.
        RealDataQueue = New Queue
        ManualReset = New ManualResetEvent(False)
        ComPortThread = New System.Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()

        ' Each pass assigns the first listed port. PortName therefore ends as the first port name
        ' when any port exists and is left unchanged when none does.
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next

        LocalData.P_BTL = 9600

        ' Parity none, 8 data bits, 1 stop bit, at the 9600 baud set above. These values are in
        ' place before the service is started.
        LocalData.ComSettings = "n,8,1"
        ButnStartServe_Click(sender, e)

        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mChangeText = New ChangeText(AddressOf DoChangeText)

    End Sub


    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        ' BWa is cleared first, so afterwards it holds only this packet's text.
        LocalData.BWa = ""
        Dim i As Long

        Dim S As String = ""
        Try
            ' UBound of an empty array is -1, which exits early. A Nothing array throws, and the
            ' empty Catch swallows it.
            Dim z1 As Long = UBound(Adddata)

            If z1 < 0 Then
                Exit Sub
            End If

            For i = 0 To UBound(Adddata)
                ' Right("0" & Hex(b), 2) pads to two digits. For example, bytes {&H1, &HAB} give
                ' "01 AB ".
                S = S & Microsoft.VisualBasic.Right("0" & Hex(Adddata(i)), 2) & " "
            Next

            FrmMsg.RichTextBox1.Text &= "RX:" & S & "      " & Now.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & S & "  "


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Runs until the form closes. After each signal it drains the whole queue under the
    ''' lock, then parses outside it, so producers are not blocked while DataDeal runs.
    ''' </summary>
    Private Sub AnylizeData()
        Do
            ManualReset.WaitOne()
            ' The event is reset before the queue is drained. Any packet enqueued before the drain
            ' is therefore picked up now, and a later Set just causes another pass.
            ManualReset.Reset()
            If mStopAnalyze Then Exit Do
            Dim proArr As Byte()
            Dim proArrList As New ArrayList
            SyncLock RealDataQueue.SyncRoot
                If RealDataQueue.Count > 0 Then
                    Do While RealDataQueue.Count > 0
                        proArr = RealDataQueue.Dequeue()
                        proArrList.Add(proArr)
                    Loop
                End If
            End SyncLock
            If proArrList IsNot Nothing Then
                For Each C As Byte() In proArrList

                    ' Invoke is synchronous, so the lambda runs before C moves on. Packets reach
                    ' DataDeal one at a time, in dequeue order, and the worker waits while each is
                    ' handled.
                    Me.Invoke(New Action(Sub() DataDeal("", C)))


                Next
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Rebuilds TabControl2 and TabControl3 from their base pages. Extra pages and device-type
    ''' choices are added only for "LCDGDTSD6000"; the "LCDGDTSD209" case adds nothing.
    ''' </summary>
    Private Function InitControl()
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0

        TabControl2.TabPages.Clear()
        TabControl2.TabPages.Add(TabPage4)
        TabControl2.TabPages.Add(TabPage6)


        TabControl3.TabPages.Clear()
        TabControl3.TabPages.Add(TabPage5)
        TabControl3.TabPages.Add(TabPage7)


        Select Case LocalData.EquipData.ModName.Trim
            Case "LCDGDTSD6000"

                TabControl2.TabPages.Add(TabPage10)
                TabControl2.TabPages.Add(TabPage12)
                TabControl2.TabPages.Add(TabPage14)



                TabControl3.TabPages.Add(TabPage11)
                TabControl3.TabPages.Add(TabPage13)



                cmbDevType1.Items.Add("六路模拟量、4路温度模块")
                cmbDevType1.Items.Add("未定")
                cmbDevType1.SelectedIndex = 0

                cmbDevType2.Items.Add("六路模拟量、4路温度模块")
                cmbDevType2.Items.Add("未定")
                cmbDevType2.SelectedIndex = 0

                cmbDevType3.Items.Add("六路模拟量、4路温度模块")
                cmbDevType3.Items.Add("未定")
                cmbDevType3.SelectedIndex = 0


                cmbDevType4.Items.Add("六路模拟量、4路温度模块")
                cmbDevType4.Items.Add("未定")
                cmbDevType4.SelectedIndex = 0

            Case "LCDGDTSD209"


        End Select


        TxtPause.Text = 0.5

        Lblu0.Text = "电压量程(V)："
        Lblu0.Left = 21
        PAddr.Visible = True
        PUI.Visible = True
        PModType.Visible = True


        LabSetI0.Visible = True
        TxtPassword.Visible = True
        LblSJDCS.Visible = True
        LblSJDCS.Text = "电参数信息"
        LblSJDN.Visible = True
        LblSJDN.Text = "电能信息"
        BtnReadDCSSJ.Visible = True
        BtnReadDNSJ.Visible = True


        '采集初始化
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        InitListViewDCS(Lv1)
        InitListViewDCS(LV2)
        InitListViewDCS(LVXB1)
        InitListViewDCS(LVXB2)
        InitlstAnalog(lstAnalog)
        InitlstAnalog(lstTemp)


        ' Items are cleared but columns are only appended, so this setup relies on one call per
        ' form instance. The first column has width 0 and stays hidden.
        LVHis.Items.Clear()
        LVHis.Columns.Add("", 0, HorizontalAlignment.Center)
        LVHis.Columns.Add("参数名称", 100, HorizontalAlignment.Center)
        LVHis.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LVHis.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LVHis.Columns.Add("采集时间", 140, HorizontalAlignment.Center)


        LvHis_SJ.Items.Clear()
        LvHis_SJ.Columns.Add("", 0, HorizontalAlignment.Center)
        LvHis_SJ.Columns.Add("参数名称", 100, HorizontalAlignment.Center)
        LvHis_SJ.Columns.Add("是否报警", 80, HorizontalAlignment.Center)
        LvHis_SJ.Columns.Add("是否变位", 80, HorizontalAlignment.Center)


        Gpara.Visible = True
        GI.Visible = True


        CmbDNType.Visible = True
        LblSetDN.Visible = True
        BtnSetDN.Visible = True
        GclearDN.Visible = False


        CmbDNType.Items.Add("组合有功电能")
        CmbDNType.Items.Add("正向有功电能")
        CmbDNType.Items.Add("反向有功电能")
        CmbDNType.Items.Add("组合无功1电能")
        CmbDNType.Items.Add("组合无功2电能")
        CmbDNType.Items.Add("4象限无功总电能")
        CmbDNType.Items.Add("无功总电能")
        CmbDNType.Items.Add("单相有功电能")
        CmbDNType.Items.Add("组合无功电能")
        CmbDNType.SelectedIndex = 0

        CmbHisType.Items.Clear()
        CmbHisType.Items.Add("负荷记录")
        CmbHisType.Items.Add("负荷记录分次谐波")
        CmbHisType.Items.Add("日冻结数据")
        CmbHisType.Items.Add("结算日数据")
        CmbHisType.Items.Add("定时冻结数据")
        CmbHisType.Items.Add("瞬时冻结数据")
        CmbHisType.Items.Add("整点冻结数据")
        CmbHisType.SelectedIndex = 0


        '读取电能和最大需量
        Panel4.Enabled = False

        Pbbh.Visible = True


        InitSearchListView(False)
        Dim i As Integer
        ' Controls are looked up by name, TxtDN0–5, LblDN0–5 and LblDNDW0–5. A missing name
        ' returns Nothing, and the following property access would throw.
        For i = 0 To 5
            '从控件集合中找出对应名称为 TextBoxName 的控件：
            Dim TxtDN As TextBox = Panel4.Controls("TxtDN" & i.ToString.Trim)

            Dim LblDN As Label = Panel4.Controls("LblDN" & i.ToString.Trim)
            Dim Lbl1 As Label = Panel4.Controls("LblDNDW" & i.ToString.Trim)

            TxtDN.Visible = True
            LblDN.Visible = True

            Lbl1.Visible = True
            Lbl1.Text = "kWh"

            ' Index 5 is hidden. Index 0 shows the total, and indexes 1 to 4 show rates 1 to 4.
            If i = 5 Then
                TxtDN.Visible = False
                LblDN.Visible = False
                Lbl1.Visible = False
            End If

            If i = 0 Then

                LblDN.Text = "组合有功总电能:"

            ElseIf i = 1 Then
                LblDN.Text = "组合有功费率1电能:"



            ElseIf i = 2 Then
                LblDN.Text = "组合有功费率2电能:"


            ElseIf i = 3 Then
                LblDN.Text = "组合有功费率3电能:"

            ElseIf i = 4 Then
                LblDN.Text = "组合有功费率4电能:"

            End If

        Next

        BtnReadDN.Left = 311
        BtnReadDN.Top = 14


        ChkZX2.Visible = True
        ChkZX3.Visible = True
        ChkZX4.Visible = True
        ChkZX5.Visible = True


        Dim ColNames As String = ""


        ''''''历史记录
        ColNames = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"

        ColNames = ColNames & "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"

        ColNames = ColNames & "A相功率因数,B相功率因数,C相功率因数,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能,组合无功2总电能"



        ' The comma-separated list is passed whole as the column names of the test data table,
        ' headed by the communication type, mode, address and time.
        LocalData.CreateTestRealTable(ColNames)


        ColNames = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"

        ColNames = ColNames & "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,"

        ColNames = ColNames & "C相视在功率,A相功率因数,B相功率因数,C相功率因数"

        ' Only LCDGDTSD6000 adds the two unbalance rows to the electrical-parameter list.
        If LocalData.EquipData.ModName.Trim = "LCDGDTSD6000" Then


            ColNames = ColNames & ",电压不平衡度,电流不平衡度"
        End If


        AddDCS(LVDCS, ColNames)


        ColNames = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能,组合无功2总电能"

        AddDCS(LvDN, ColNames)


        BtnReadType.Visible = False



        Button3.Visible = False


        CmbHisNum_SJ.Items.Clear()

        ' The items are the numbers 1 to 100, and index 0 selects 1.
        For i = 1 To 100
            CmbHisNum_SJ.Items.Add(i)
        Next
        CmbHisNum_SJ.SelectedIndex = 0

    End Function


End Class
