' Sets up the device-test form for the equipment model named in LocalData.EquipData.ModName by
' filling shared tabs, list views and combo boxes with that model's measurements and showing or
' hiding its settings controls. A few common steps run first, and then the trimmed model name
' picks one of five branches; a name matching none of them gets only those common steps. Each
' branch builds a comma-separated field list for LocalData.CreateTestRealTable, calls
' InitSearchListView, and passes matching captions to AddDCS so that the list-view rows follow the
' same measurement order as the table fields. The same controls (CmbAOO, CmbJDQ, CBWarn, TabPage9,
' LvDlzz, LblMC, LblSetMC) are reused in every branch with different contents or captions.
Partial Public Class Frm9011D
    Inherits Form

    ''' <summary>
    ''' Only TabControl2 and CmbAOO are cleared before filling. CmbJDQ, CBWarn, CbParaColType and
    ''' CbXw are only appended to, so a second call adds their items again after the existing ones.
    ''' </summary>
    Private Function InitControl()
        ' After this, TabPage4 is the only page in TabControl2, and the model branches append
        ' TabPage9 when they need it, so the page order is always TabPage4 then TabPage9.
        TabControl2.TabPages.Clear()
        TabControl2.TabPages.Add(TabPage4)
        ' On a Windows Forms control, TabIndex is the keyboard tab-order position, so this line
        ' does not choose which page is shown.
        TabControl2.TabIndex = 0
        ' InitListViewDCS sets up each list view's columns before AddDCS adds rows to it, and each
        ' branch below keeps this order for LvDlzz and LvXwj too.
        Call InitListViewDCS(LVDCS)
        Call InitListViewDCS(LvDN)
        Me.CmbAOO.Items.Clear()
        ' These four energy totals are common to every model, and every RealFieldsList below ends
        ' with the same four names in the same order.
        Dim DCS As String = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
        Call AddDCS(LvDN, DCS)
        Call InitWarnList()
        ' The trimmed name must equal a case label exactly. Any other value skips every branch and
        ' leaves LVDCS, CBWarn and CmbJDQ without model rows.
        Select Case LocalData.EquipData.ModName.Trim
            Case "IXTETOR9011D"
                ' Button5 is shown only for IXTETOR9133ADP. Every other case hides it.
                Me.Button5.Visible = False  '电能走字读
                Me.Button6.Visible = False '暂停刷新
                ' The first entry is a general heading. Entries 1 to 10 follow the same order as
                ' the ten measurement captions added to LVDCS below, so index n of CmbAOO
                ' corresponds to the nth measurement.
                Me.CmbAOO.Items.Add("遥调输出")
                Me.CmbAOO.Items.Add("电压遥调输出")
                Me.CmbAOO.Items.Add("电流遥调输出")
                Me.CmbAOO.Items.Add("有功功率遥调输出")
                Me.CmbAOO.Items.Add("无功功率遥调输出")
                Me.CmbAOO.Items.Add("视在功率遥调输出")
                Me.CmbAOO.Items.Add("功率因数遥调输出")
                Me.CmbAOO.Items.Add("频率遥调输出")
                Me.CmbAOO.Items.Add("基波有功功率遥调输出")
                Me.CmbAOO.Items.Add("谐波有功功率遥调输出")
                Me.CmbAOO.Items.Add("基波无功功率遥调输出")
                Dim RealFieldsList As String = ""
                ' The list has four header fields (communication type, mode, address, collection
                ' time), then the ten measurements in LVDCS order, then the four energy totals: 18
                ' fields in all.
                RealFieldsList = "通讯类型,通讯方式,地址,采集时间,电压,电流,有功功率,无功功率,视在功率,功率因数,频率,基波有功功率,谐波有功功率,基波无功功率,"
                RealFieldsList = RealFieldsList + "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                ' In every branch, the real-time table is created from the finished field list
                ' before InitSearchListView and AddDCS run.
                LocalData.CreateTestRealTable(RealFieldsList)
                ' This single-phase branch is the only one that passes False. Every other branch
                ' passes True.
                Call InitSearchListView(False)
                DCS = "电压,电流,有功功率,无功功率,视在功率,功率因数,频率,基波有功功率,谐波有功功率,基波无功功率"
                Call AddDCS(LVDCS, DCS)
                ' Setting SelectedIndex to 0 needs at least one item in the list, which is why it
                ' comes after the two Add calls.
                CmbJDQ.Items.Add("开关量输出0")
                CmbJDQ.Items.Add("开关量输出1")
                CmbJDQ.SelectedIndex = 0
                ' CBWarn gets only the first seven LVDCS measurements, from voltage through
                ' frequency. The fundamental and harmonic power entries are not offered as alarm
                ' sources.
                CBWarn.Items.Add("电压")
                CBWarn.Items.Add("电流")
                CBWarn.Items.Add("有功功率")
                CBWarn.Items.Add("无功功率")
                CBWarn.Items.Add("视在功率")
                CBWarn.Items.Add("功率因数")
                CBWarn.Items.Add("频率")
                ' Button4 (pulse output) is shown only for IXTETOR9133A and IXTETOR9133AT1.
                Me.Button4.Visible = False
            Case "IXTETOR9033D"
                ' This caption is replaced near the end of the branch, so the label ends up
                ' showing the 0.1 to 25 second range.
                Me.LblMC.Text = "脉冲宽度(0.1～1秒)"
                Me.Button5.Visible = False  '电能走字读
                Me.Button6.Visible = False '暂停刷新
                ' After the heading come 35 entries in the same order as the 35 LVDCS captions
                ' below: seven phase and total quantities, seven aggregate power values, then
                ' seven per-phase power groups of three.
                Me.CmbAOO.Items.Add("遥调输出")
                Me.CmbAOO.Items.Add("A相相电压遥调输出")
                Me.CmbAOO.Items.Add("B相相电压遥调输出")
                Me.CmbAOO.Items.Add("C相相电压遥调输出")
                Me.CmbAOO.Items.Add("A相电流遥调输出")
                Me.CmbAOO.Items.Add("B相电流遥调输出")
                Me.CmbAOO.Items.Add("C相电流遥调输出")
                Me.CmbAOO.Items.Add("有功功率遥调输出")
                Me.CmbAOO.Items.Add("无功功率遥调输出")
                Me.CmbAOO.Items.Add("视在功率遥调输出")
                Me.CmbAOO.Items.Add("功率因数遥调输出")
                Me.CmbAOO.Items.Add("频率遥调输出")
                Me.CmbAOO.Items.Add("基波有功功率遥调输出")
                Me.CmbAOO.Items.Add("谐波有功功率遥调输出")
                Me.CmbAOO.Items.Add("基波无功功率遥调输出")
                Me.CmbAOO.Items.Add("A相有功功率遥调输出")
                Me.CmbAOO.Items.Add("B相有功功率遥调输出")
                Me.CmbAOO.Items.Add("C相有功功率遥调输出")
                Me.CmbAOO.Items.Add("A相无功功率遥调输出")
                Me.CmbAOO.Items.Add("B相无功功率遥调输出")
                Me.CmbAOO.Items.Add("C相无功功率遥调输出")
                Me.CmbAOO.Items.Add("A相视在功率遥调输出")
                Me.CmbAOO.Items.Add("B相视在功率遥调输出")
                Me.CmbAOO.Items.Add("C相视在功率遥调输出")
                Me.CmbAOO.Items.Add("A相功率因数遥调输出")
                Me.CmbAOO.Items.Add("B相功率因数遥调输出")
                Me.CmbAOO.Items.Add("C相功率因数遥调输出")
                Me.CmbAOO.Items.Add("A相基波有功功率遥调输出")
                Me.CmbAOO.Items.Add("B相基波有功功率遥调输出")
                Me.CmbAOO.Items.Add("C相基波有功功率遥调输出")
                Me.CmbAOO.Items.Add("A相谐波有功功率遥调输出")
                Me.CmbAOO.Items.Add("B相谐波有功功率遥调输出")
                Me.CmbAOO.Items.Add("C相谐波有功功率遥调输出")
                Me.CmbAOO.Items.Add("A相基波无功功率遥调输出")
                Me.CmbAOO.Items.Add("B相基波无功功率遥调输出")
                Me.CmbAOO.Items.Add("C相基波无功功率遥调输出")
                ' The same TabPage9 shows current extremes for this model and harmonic components
                ' for the IXTETOR9133 models. Only its caption and list contents change.
                Me.TabPage9.Text = "电流最值"
                Me.TabControl2.TabPages.Add(Me.TabPage9)
                Dim RealFieldsList As String = ""
                ' This three-phase table has four header fields, 35 measurements and four energy
                ' totals, 43 fields in all. Its measurement order matches the DCS string passed to
                ' LVDCS.
                RealFieldsList = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,频率,基波有功功率,谐波有功功率,基波无功功率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,A相基波有功功率,B相基波有功功率,C相基波有功功率,A相谐波有功功率,B相谐波有功功率,C相谐波有功功率,A相基波无功功率,B相基波无功功率,C相基波无功功率,"
                RealFieldsList = RealFieldsList + "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                LocalData.CreateTestRealTable(RealFieldsList)

                ' LvDlzz sits on TabPage9, so it is set up only in branches that add that page.
                ' Here it gets three rows: maximum current, minimum current and total three-phase
                ' current.
                Call InitListViewDCS(LvDlzz)
                Call InitSearchListView(True)
                DCS = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,频率,基波有功功率,谐波有功功率,基波无功功率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,A相基波有功功率,B相基波有功功率,C相基波有功功率,A相谐波有功功率,B相谐波有功功率,C相谐波有功功率,A相基波无功功率,B相基波无功功率,C相基波无功功率"
                Call AddDCS(LVDCS, DCS)
                DCS = "电流最大值,电流最小值,三相总电流"
                Call AddDCS(LvDlzz, DCS)
                CmbJDQ.Items.Add("开关量输出0")
                CmbJDQ.Items.Add("开关量输出1")
                CmbJDQ.SelectedIndex = 0
                ' The 11 alarm sources are the per-phase voltages and currents, followed by the
                ' totals up to frequency.
                CBWarn.Items.Add("A相电压")
                CBWarn.Items.Add("B相电压")
                CBWarn.Items.Add("C相电压")
                CBWarn.Items.Add("A相电流")
                CBWarn.Items.Add("B相电流")
                CBWarn.Items.Add("C相电流")
                CBWarn.Items.Add("有功功率")
                CBWarn.Items.Add("无功功率")
                CBWarn.Items.Add("视在功率")
                CBWarn.Items.Add("功率因数")
                CBWarn.Items.Add("频率")
                ' Settings this model uses are made visible here: the current-average calculation
                ' time, three checkboxes, and the per-phase group boxes GbA, GbB and GbC.
                ' GroupBox6 takes the place of GroupBox5.
                Me.LblBBH.Visible = True
                Me.LabelBBH.Visible = True
                Me.LblIAveCalTime.Visible = True
                Me.TxtIAveCalTime.Visible = True
                Me.Cbjzyxbjzdsc.Visible = True
                Me.Cbbjsxxsjclfs.Visible = True
                Me.Cbjzkglbwzdsc.Visible = True
                Me.GbA.Visible = True
                Me.GbB.Visible = True
                Me.GbC.Visible = True
                Me.ChkFX.Visible = False
                Me.GroupBox6.Visible = True
                Me.GroupBox5.Visible = False
                Me.Button4.Visible = False
                Me.LblMC.Text = "脉冲宽度(0.1～25秒)"
            Case "IXTETOR9133A"
                Me.Button5.Visible = False  '电能走字读
                Me.Button6.Visible = True '暂停刷新
                ' After the heading come 40 entries in the same order as the 40 LVDCS captions
                ' below, from voltage unbalance through C-phase current harmonic component.
                Me.CmbAOO.Items.Add("遥调输出")
                Me.CmbAOO.Items.Add("电压不平衡度遥调输出")
                Me.CmbAOO.Items.Add("A相相电压遥调输出")
                Me.CmbAOO.Items.Add("B相相电压遥调输出")
                Me.CmbAOO.Items.Add("C相相电压遥调输出")
                Me.CmbAOO.Items.Add("AB相线电压遥调输出")
                Me.CmbAOO.Items.Add("BC相线电压遥调输出")
                Me.CmbAOO.Items.Add("CA相线电压遥调输出")
                Me.CmbAOO.Items.Add("A相电流遥调输出")
                Me.CmbAOO.Items.Add("B相电流遥调输出")
                Me.CmbAOO.Items.Add("C相电流遥调输出")
                Me.CmbAOO.Items.Add("零序电流遥调输出")
                Me.CmbAOO.Items.Add("有功功率遥调输出")
                Me.CmbAOO.Items.Add("无功功率遥调输出")
                Me.CmbAOO.Items.Add("视在功率遥调输出")
                Me.CmbAOO.Items.Add("功率因数遥调输出")
                Me.CmbAOO.Items.Add("频率遥调输出")
                Me.CmbAOO.Items.Add("A相有功功率遥调输出")
                Me.CmbAOO.Items.Add("B相有功功率遥调输出")
                Me.CmbAOO.Items.Add("C相有功功率遥调输出")
                Me.CmbAOO.Items.Add("A相无功功率遥调输出")
                Me.CmbAOO.Items.Add("B相无功功率遥调输出")
                Me.CmbAOO.Items.Add("C相无功功率遥调输出")
                Me.CmbAOO.Items.Add("A相视在功率遥调输出")
                Me.CmbAOO.Items.Add("B相视在功率遥调输出")
                Me.CmbAOO.Items.Add("C相视在功率遥调输出")
                Me.CmbAOO.Items.Add("A相功率因数遥调输出")
                Me.CmbAOO.Items.Add("B相功率因数遥调输出")
                Me.CmbAOO.Items.Add("C相功率因数遥调输出")
                Me.CmbAOO.Items.Add("A相电压K值遥调输出")
                Me.CmbAOO.Items.Add("B相电压K值遥调输出")
                Me.CmbAOO.Items.Add("C相电压K值遥调输出")
                Me.CmbAOO.Items.Add("A相电流K值遥调输出")
                Me.CmbAOO.Items.Add("B相电流K值遥调输出")
                Me.CmbAOO.Items.Add("C相电流K值遥调输出")
                Me.CmbAOO.Items.Add("A相电压谐波分量遥调输出")
                Me.CmbAOO.Items.Add("B相电压谐波分量遥调输出")
                Me.CmbAOO.Items.Add("C相电压谐波分量遥调输出")
                Me.CmbAOO.Items.Add("A相电流谐波分量遥调输出")
                Me.CmbAOO.Items.Add("B相电流谐波分量遥调输出")
                Me.CmbAOO.Items.Add("C相电流谐波分量遥调输出")
                ' Here TabPage9 is added before its caption is set. Text is an ordinary property,
                ' so the other order used elsewhere in this method has the same result.
                Me.TabControl2.TabPages.Add(Me.TabPage9)
                Me.TabPage9.Text = "谐波分量"
                Me.LblDlzz.Text = "谐波分量:"
                Dim RealFieldsList As String = ""
                ' Unlike the other models, this list has six header fields: it adds parameter type
                ' and harmonic type before collection time. With 40 measurements and four energy
                ' totals, the table has 50 fields.
                RealFieldsList = "通讯类型,通讯方式,地址,参数类型,谐波类型,采集时间,"
                RealFieldsList = RealFieldsList & "电压不平衡度,A相电压,B相电压,C相电压,AB相电压,BC相电压,CA相电压,A相电流,B相电流,C相电流,零序电流,有功功率,无功功率,视在功率,功率因数,频率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,A相电压K值,B相电压K值,C相电压K值,A相电流K值,B相电流K值,C相电流K值,A相电压谐波分量,B相电压谐波分量,C相电压谐波分量,A相电流谐波分量,B相电流谐波分量,C相电流谐波分量,"
                RealFieldsList = RealFieldsList + "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                LocalData.CreateTestRealTable(RealFieldsList)

                Call InitListViewDCS(LvDlzz)
                Call InitListViewDCS(LvXwj)
                Call InitSearchListView(True)
                DCS = "电压不平衡度,A相电压,B相电压,C相电压,AB相电压,BC相电压,CA相电压,A相电流,B相电流,C相电流,零序电流,有功功率,无功功率,视在功率,功率因数,频率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,A相电压K值,B相电压K值,C相电压K值,A相电流K值,B相电流K值,C相电流K值,A相电压谐波分量,B相电压谐波分量,C相电压谐波分量,A相电流谐波分量,B相电流谐波分量,C相电流谐波分量"
                Call AddDCS(LVDCS, DCS)
                ' This builds 64 captions: "0次分量" to "31次分量", then "0次相位" to "31次相位". Each loop
                ' pass appends a caption followed by a comma.
                DCS = ""
                For I = 0 To 31
                    DCS = DCS & CStr(I) & "次分量,"
                Next
                For I = 0 To 31
                    DCS = DCS & CStr(I) & "次相位,"
                Next
                ' The string ends in a comma after the last "31次相位," is appended. Cutting the
                ' final character keeps AddDCS from getting an empty 65th item.
                DCS = DCS.Substring(0, DCS.Length - 1)
                Call AddDCS(LvDlzz, DCS)
                ' LvXwj on the phase-angle group gets these six captions, one row each.
                DCS = "фUab,фUbc,фUca,фUIa,фUIb,фUIc"
                Call AddDCS(LvXwj, DCS)
                ' These models number their relay outputs 1 and 2, while IXTETOR9011D and IXTETOR9033D use
                ' 0 and 1.
                CmbJDQ.Items.Add("开关量输出1")
                CmbJDQ.Items.Add("开关量输出2")
                CmbJDQ.SelectedIndex = 0
                ' This family's alarm sources use short symbols instead of Chinese names: six THD
                ' entries, REV, Ublk, then voltages, currents, power, PF and FREQ, 23 items before
                ' the model-specific additions.
                CBWarn.Items.Add("THD_Ua")
                CBWarn.Items.Add("THD_Ub")
                CBWarn.Items.Add("THD_Uc")
                CBWarn.Items.Add("THD_Ia")
                CBWarn.Items.Add("THD_Ib")
                CBWarn.Items.Add("THD_Ic")
                CBWarn.Items.Add("REV")
                CBWarn.Items.Add("Ublk")
                CBWarn.Items.Add("Uan")
                CBWarn.Items.Add("Ubn")
                CBWarn.Items.Add("Ucn")
                CBWarn.Items.Add("Uab")
                CBWarn.Items.Add("Ubc")
                CBWarn.Items.Add("Uca")
                CBWarn.Items.Add("Ia")
                CBWarn.Items.Add("Ib")
                CBWarn.Items.Add("Ic")
                CBWarn.Items.Add("In")
                CBWarn.Items.Add("P")
                CBWarn.Items.Add("Q")
                CBWarn.Items.Add("S")
                CBWarn.Items.Add("PF")
                CBWarn.Items.Add("FREQ")
                If LocalData.EquipData.ModName.Trim = "IXTETOR9133AT1" Then
                    CBWarn.Items.Add("ΦUCA")
                    CBWarn.Items.Add("ΦUBC")
                    CBWarn.Items.Add("ΦUAB")
                End If
                ' The demand meter time, the parameter collection type and the clear-demand button
                ' are shown together, because they apply only to models with demand values.
                Me.LblBBH.Visible = True
                Me.LabelBBH.Visible = True
                Me.LblDemandMeterTime.Visible = True
                Me.TxtDemandMeterTime.Visible = True
                Me.LblParaColType.Visible = True
                Me.CbParaColType.Visible = True
                Me.BtnCLearDemand.Visible = True
                ' Index 0 makes instantaneous values the default collection type, ahead of
                ' average, maximum and minimum.
                Me.CbParaColType.Items.Add("瞬时值")
                Me.CbParaColType.Items.Add("平均值")
                Me.CbParaColType.Items.Add("最大值")
                Me.CbParaColType.Items.Add("最小值")
                Me.CbParaColType.SelectedIndex = 0
                Me.LblXw.Visible = True
                Me.CbXw.Visible = True
                ' CbXw chooses one of six voltage or current channels, and the first, A-phase
                ' voltage, is selected by default.
                Me.CbXw.Items.Add("A相电压")
                Me.CbXw.Items.Add("B相电压")
                Me.CbXw.Items.Add("C相电压")
                Me.CbXw.Items.Add("A相电流")
                Me.CbXw.Items.Add("B相电流")
                Me.CbXw.Items.Add("C相电流")
                Me.CbXw.SelectedIndex = 0
                Me.GbXwj.Visible = True
                ' The auto-related label and text box are hidden for the IXTETOR9133 family, and
                ' the IXTETOR9133DP branch hides them the same way.
                Me.Label27.Visible = False
                Me.TxtAuto.Visible = False
                Me.Label26.Visible = False
                Me.GbSysConType.Visible = True
                Me.GbYxkz.Visible = True
                Me.GbDnmckz0.Visible = True
                Me.GbDnmckz1.Visible = True
                ' At most one of GroupBox7 and GroupBox8 becomes visible, chosen by comparing the
                ' full trimmed model name again.
                If LocalData.EquipData.ModName.Trim = "IXTETOR9133A" Then
                    Me.GroupBox7.Visible = True
                ElseIf LocalData.EquipData.ModName.Trim = "IXTETOR9133AT1" Then
                    Me.GroupBox8.Visible = True
                End If
                Me.GroupBox5.Visible = False
                Me.Button1.Visible = False
                Me.BtnSetDN.Visible = True
                Me.Button4.Visible = True ' 脉冲输出
                Me.LblMC.Text = "脉冲宽度(0.1～25秒)"
                ' These labels are shared with other models. In this family they are renamed to
                ' the real-time update period (0.1 to 1 second) and the slave serial baud rate.
                Me.LblSetMC.Text = "实时数据更新周期(0.1～1秒)："
                Me.LblSetVerfy.Text = "从串口波特率:"
            ' This case repeats the IXTETOR9133A setup almost line for line. The differences are the
            ' three ΦUCA/ΦUBC/ΦUAB alarm items, GroupBox8 in place of GroupBox7, and no LblMC
            ' text. A change to one case usually has to be made in the other too.
            Case "IXTETOR9133AT1"
                Me.Button5.Visible = False  '电能走字读
                Me.Button6.Visible = True '暂停刷新
                Me.CmbAOO.Items.Add("遥调输出")
                Me.CmbAOO.Items.Add("电压不平衡度遥调输出")
                Me.CmbAOO.Items.Add("A相相电压遥调输出")
                Me.CmbAOO.Items.Add("B相相电压遥调输出")
                Me.CmbAOO.Items.Add("C相相电压遥调输出")
                Me.CmbAOO.Items.Add("AB相线电压遥调输出")
                Me.CmbAOO.Items.Add("BC相线电压遥调输出")
                Me.CmbAOO.Items.Add("CA相线电压遥调输出")
                Me.CmbAOO.Items.Add("A相电流遥调输出")
                Me.CmbAOO.Items.Add("B相电流遥调输出")
                Me.CmbAOO.Items.Add("C相电流遥调输出")
                Me.CmbAOO.Items.Add("零序电流遥调输出")
                Me.CmbAOO.Items.Add("有功功率遥调输出")
                Me.CmbAOO.Items.Add("无功功率遥调输出")
                Me.CmbAOO.Items.Add("视在功率遥调输出")
                Me.CmbAOO.Items.Add("功率因数遥调输出")
                Me.CmbAOO.Items.Add("频率遥调输出")
                Me.CmbAOO.Items.Add("A相有功功率遥调输出")
                Me.CmbAOO.Items.Add("B相有功功率遥调输出")
                Me.CmbAOO.Items.Add("C相有功功率遥调输出")
                Me.CmbAOO.Items.Add("A相无功功率遥调输出")
                Me.CmbAOO.Items.Add("B相无功功率遥调输出")
                Me.CmbAOO.Items.Add("C相无功功率遥调输出")
                Me.CmbAOO.Items.Add("A相视在功率遥调输出")
                Me.CmbAOO.Items.Add("B相视在功率遥调输出")
                Me.CmbAOO.Items.Add("C相视在功率遥调输出")
                Me.CmbAOO.Items.Add("A相功率因数遥调输出")
                Me.CmbAOO.Items.Add("B相功率因数遥调输出")
                Me.CmbAOO.Items.Add("C相功率因数遥调输出")
                Me.CmbAOO.Items.Add("A相电压K值遥调输出")
                Me.CmbAOO.Items.Add("B相电压K值遥调输出")
                Me.CmbAOO.Items.Add("C相电压K值遥调输出")
                Me.CmbAOO.Items.Add("A相电流K值遥调输出")
                Me.CmbAOO.Items.Add("B相电流K值遥调输出")
                Me.CmbAOO.Items.Add("C相电流K值遥调输出")
                Me.CmbAOO.Items.Add("A相电压谐波分量遥调输出")
                Me.CmbAOO.Items.Add("B相电压谐波分量遥调输出")
                Me.CmbAOO.Items.Add("C相电压谐波分量遥调输出")
                Me.CmbAOO.Items.Add("A相电流谐波分量遥调输出")
                Me.CmbAOO.Items.Add("B相电流谐波分量遥调输出")
                Me.CmbAOO.Items.Add("C相电流谐波分量遥调输出")
                ' TabPage9 and the two retitled labels get the same contents as in the
                ' IXTETOR9133A branch, only in a different statement order.
                Me.TabControl2.TabPages.Add(Me.TabPage9)
                Me.LblSetVerfy.Text = "从串口波特率:"
                Me.LblSetMC.Text = "实时数据更新周期(0.1～1秒)："
                Me.TabPage9.Text = "谐波分量"
                Me.LblDlzz.Text = "谐波分量:"
                Dim RealFieldsList As String = ""
                RealFieldsList = "通讯类型,通讯方式,地址,参数类型,谐波类型,采集时间,"
                RealFieldsList = RealFieldsList & "电压不平衡度,A相电压,B相电压,C相电压,AB相电压,BC相电压,CA相电压,A相电流,B相电流,C相电流,零序电流,有功功率,无功功率,视在功率,功率因数,频率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,A相电压K值,B相电压K值,C相电压K值,A相电流K值,B相电流K值,C相电流K值,A相电压谐波分量,B相电压谐波分量,C相电压谐波分量,A相电流谐波分量,B相电流谐波分量,C相电流谐波分量,"
                RealFieldsList = RealFieldsList + "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                LocalData.CreateTestRealTable(RealFieldsList)
                Call InitListViewDCS(LvDlzz)
                Call InitListViewDCS(LvXwj)
                Call InitSearchListView(True)
                DCS = "电压不平衡度,A相电压,B相电压,C相电压,AB相电压,BC相电压,CA相电压,A相电流,B相电流,C相电流,零序电流,有功功率,无功功率,视在功率,功率因数,频率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,A相电压K值,B相电压K值,C相电压K值,A相电流K值,B相电流K值,C相电流K值,A相电压谐波分量,B相电压谐波分量,C相电压谐波分量,A相电流谐波分量,B相电流谐波分量,C相电流谐波分量"
                Call AddDCS(LVDCS, DCS)
                DCS = ""
                For I = 0 To 31
                    DCS = DCS & CStr(I) & "次分量,"
                Next
                For I = 0 To 31
                    DCS = DCS & CStr(I) & "次相位,"
                Next
                DCS = DCS.Substring(0, DCS.Length - 1)
                Call AddDCS(LvDlzz, DCS)
                DCS = "фUab,фUbc,фUca,фUIa,фUIb,фUIc"
                Call AddDCS(LvXwj, DCS)
                CmbJDQ.Items.Add("开关量输出1")
                CmbJDQ.Items.Add("开关量输出2")
                CmbJDQ.SelectedIndex = 0
                CBWarn.Items.Add("THD_Ua")
                CBWarn.Items.Add("THD_Ub")
                CBWarn.Items.Add("THD_Uc")
                CBWarn.Items.Add("THD_Ia")
                CBWarn.Items.Add("THD_Ib")
                CBWarn.Items.Add("THD_Ic")
                CBWarn.Items.Add("REV")
                CBWarn.Items.Add("Ublk")
                CBWarn.Items.Add("Uan")
                CBWarn.Items.Add("Ubn")
                CBWarn.Items.Add("Ucn")
                CBWarn.Items.Add("Uab")
                CBWarn.Items.Add("Ubc")
                CBWarn.Items.Add("Uca")
                CBWarn.Items.Add("Ia")
                CBWarn.Items.Add("Ib")
                CBWarn.Items.Add("Ic")
                CBWarn.Items.Add("In")
                CBWarn.Items.Add("P")
                CBWarn.Items.Add("Q")
                CBWarn.Items.Add("S")
                CBWarn.Items.Add("PF")
                CBWarn.Items.Add("FREQ")
                ' In this branch the three phase-angle alarm sources are added unconditionally,
                ' bringing CBWarn to 26 items.
                CBWarn.Items.Add("ΦUCA")
                CBWarn.Items.Add("ΦUBC")
                CBWarn.Items.Add("ΦUAB")
                Me.LblBBH.Visible = True
                Me.LabelBBH.Visible = True
                Me.LblDemandMeterTime.Visible = True
                Me.TxtDemandMeterTime.Visible = True
                Me.LblParaColType.Visible = True
                Me.CbParaColType.Visible = True
                Me.BtnCLearDemand.Visible = True
                Me.CbParaColType.Items.Add("瞬时值")
                Me.CbParaColType.Items.Add("平均值")
                Me.CbParaColType.Items.Add("最大值")
                Me.CbParaColType.Items.Add("最小值")
                Me.CbParaColType.SelectedIndex = 0
                Me.LblXw.Visible = True
                Me.CbXw.Visible = True
                Me.CbXw.Items.Add("A相电压")
                Me.CbXw.Items.Add("B相电压")
                Me.CbXw.Items.Add("C相电压")
                Me.CbXw.Items.Add("A相电流")
                Me.CbXw.Items.Add("B相电流")
                Me.CbXw.Items.Add("C相电流")
                Me.CbXw.SelectedIndex = 0
                Me.GbXwj.Visible = True
                Me.Label27.Visible = False
                Me.TxtAuto.Visible = False
                Me.Label26.Visible = False
                Me.GbSysConType.Visible = True
                Me.GbYxkz.Visible = True
                Me.GbDnmckz0.Visible = True
                Me.GbDnmckz1.Visible = True
                ' Only GroupBox8 is shown here, and GroupBox7 keeps whatever visibility it already
                ' has.
                Me.GroupBox8.Visible = True
                Me.GroupBox5.Visible = False
                Me.Button1.Visible = False
                Me.BtnSetDN.Visible = True
                Me.Button4.Visible = True ' 脉冲输出
            ' This branch adds no CmbAOO, CmbJDQ or CBWarn items and no TabPage9, so CmbAOO stays
            ' empty after the clear at the top.
            Case "IXTETOR9133DP"
                Me.Button5.Visible = True  '电能走字读
                Me.Button6.Visible = True '暂停刷新
                ' This is the only branch that rebuilds TabControl3, leaving it with TabPage5 then
                ' TabPage10. Other models keep that control's existing pages.
                Me.TabControl3.TabPages.Clear()
                Me.TabControl3.TabPages.Add(TabPage5)
                Me.TabControl3.TabPages.Add(TabPage10)
                Me.TabControl3.TabIndex = 0
                Me.LblSetVerfy.Text = "从串口波特率:"
                Me.LblSetMC.Text = "实时数据更新周期(0.1～1秒)："
                Dim RealFieldsList As String = ""
                ' Four header fields, 28 measurements (no K-value or harmonic entries) and four
                ' energy totals make a 36-field table. Its measurement order matches the DCS
                ' string passed to LVDCS.
                RealFieldsList = "通讯类型,通讯方式,地址,采集时间,"
                RealFieldsList = RealFieldsList & "电压不平衡度,A相电压,B相电压,C相电压,AB相电压,BC相电压,CA相电压,A相电流,B相电流,C相电流,零序电流,有功功率,无功功率,视在功率,功率因数,频率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,"
                RealFieldsList = RealFieldsList + "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                LocalData.CreateTestRealTable(RealFieldsList)
                Call InitSearchListView(True)
                DCS = "电压不平衡度,A相电压,B相电压,C相电压,AB相电压,BC相电压,CA相电压,A相电流,B相电流,C相电流,零序电流,有功功率,无功功率,视在功率,功率因数,频率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数"
                RealFieldsList = RealFieldsList + "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                Call AddDCS(LVDCS, DCS)
                Me.LblBBH.Visible = True
                Me.LabelBBH.Visible = True
                ' The model-name label pair is made visible only for this model.
                Me.LblModeName.Visible = True
                Me.LabelModeName.Visible = True
                Me.LblDemandMeterTime.Visible = True
                Me.TxtDemandMeterTime.Visible = True
                Me.Label27.Visible = False
                Me.TxtAuto.Visible = False
                Me.Label26.Visible = False
                Me.BtnSetDN.Visible = True
                ' This model hides the pulse-output button, leaving it visible only in the two
                ' IXTETOR9133A-family branches.
                Me.Button4.Visible = False
        End Select
    End Function

End Class
