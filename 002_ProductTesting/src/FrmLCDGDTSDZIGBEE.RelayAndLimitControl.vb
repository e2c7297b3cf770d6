''' <summary>
''' The per-model setup, display and the relay, limit and remote-control handlers of the form,
''' sending the ZIGBEE driver's requests; the replies go to the form's decoders.
''' </summary>
Partial Public Class FrmLCDGDTSDZIGBEE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ChangeText target: each "value,unit,time" entry goes into the row of its name.
    ''' </summary>
    Private Sub changeName(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

    Private Sub InitControl()
        TabControl2.TabPages.Clear()
        TabControl2.TabPages.Add(TabPage4)
        TabControl2.TabPages.Add(TabPage6)
        遥信遥控.TabPages.Clear()
        遥信遥控.TabPages.Add(TabPage5)
        遥信遥控.TabPages.Add(TabPage7)
        遥信遥控.TabPages.Add(TabPage9)
        遥信遥控.TabPages.Add(TabPage10)
        PModType.Visible = False
        BtnReadType.Visible = False
        Button3.Visible = False
        Panel4.Enabled = False
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        InitListViewDCS(Lv1)
        InitListViewDCS(LV2)
        InitSearchListView(False)
        CmbDNType.Items.Clear()
        CmbDNType.Items.AddRange(New String() {"组合有功电能", "正向有功电能", "反向有功电能", "组合无功1电能", "组合无功2电能", "4象限无功总电能", "无功总电能", "单相有功电能"})
        CmbDNType.SelectedIndex = 0
        ' ZigBee channels 11-26, as the two hex digits ReadPara shows
        CmbSC.Items.Clear()
        For i As Integer = 11 To 26
            CmbSC.Items.Add(Microsoft.VisualBasic.Right("00" & Hex(i), 2))
        Next
        CmbJDQ.Items.Clear()
        CmbJDQ.Items.AddRange(New String() {"继电器1", "继电器2"})
        CmbJDQ.SelectedIndex = 0
        ' One flag per limit slot 0-10, in the order of the limit boxes TxtWarnS10..S110.
        CBWarn.Items.Clear()
        CBWarn.Items.AddRange(New String() {"A相电压", "B相电压", "C相电压", "A相电流", "B相电流", "C相电流", "有功功率", "无功功率", "视在功率", "功率因数", "频率"})
        Dim ColNames As String
        ColNames = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
        ColNames &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
        ColNames &= "A相功率因数,B相功率因数,C相功率因数,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能"
        LocalData.CreateTestRealTable(ColNames)
        ColNames = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
        ColNames &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
        ColNames &= "A相功率因数,B相功率因数,C相功率因数"
        AddDCS(LVDCS, ColNames)
        AddDCS(LvDN, "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能")
    End Sub

#Region "继电器控制"
    Private Sub BtnReadJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadJDQ.Click
        If CmbJDQ.SelectedIndex = 0 Then
            LocalData.CommandName = "读取开关量输出0"
            ReadCmd("读取继电器1", Function(d, a) d.ReadSwitchState0(a))
        Else
            LocalData.CommandName = "读取开关量输出1"
            ReadCmd("读取继电器2", Function(d, a) d.ReadSwitchState1(a))
        End If
    End Sub

    Private Sub BtnSetJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetJDQ.Click
        If Not IsNumeric(TxtCFYS.Text) Or Not IsNumeric(TxtFWYS.Text) Or Not IsNumeric(TxtMC.Text) Then
            MessageBox.Show("延时值必须为数值")
            Exit Sub
        End If
        Dim mv As New LCDGDTSDZIGBEEDriver.ModuleValue
        mv.DpType = ChkDP.Checked
        mv.Yxkzsn = ChkYX.Checked
        For i As Integer = 0 To 10
            mv.IsAllowParaSwitch(i) = CBWarn.GetItemChecked(i)
        Next
        mv.CfTimer = Val(TxtCFYS.Text)
        mv.FwTimer = Val(TxtFWYS.Text)
        mv.McTimer = Val(TxtMC.Text) * 10
        If CmbJDQ.SelectedIndex = 0 Then
            ReadCmd("设置继电器1", Function(d, a) d.SetSwitchState0(a, mv))
        Else
            ReadCmd("设置继电器2", Function(d, a) d.SetSwitchState1(a, mv))
        End If
    End Sub

    Private Sub ChkDP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkDP.CheckedChanged
        TxtMC.Enabled = ChkDP.Checked
        LblMC.Enabled = ChkDP.Checked
    End Sub

    Private Sub ChkFW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFW.CheckedChanged
        TxtFWYS.Enabled = ChkFW.Checked
    End Sub
#End Region

#Region "越限报警"
    Private Sub BtnReadSX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadSX1.Click
        ReadCmd("读取报警限值", Function(d, a) d.ReadSwitchLimit(a))
    End Sub

    ''' <summary>
    ''' Upper limits, then lower limits, each its own write; values in the meter's primary units.
    ''' </summary>
    Private Sub BtnSetSX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSX1.Click
        Dim mv As New LCDGDTSDZIGBEEDriver.ModuleValue
        For i As Integer = 0 To 10
            Dim S As TextBox = CType(GroupBox6.Controls("TxtWarnS1" & i), TextBox)
            Dim X As TextBox = CType(GroupBox6.Controls("TxtWarnX1" & i), TextBox)
            If Not IsNumeric(S.Text) Or Not IsNumeric(X.Text) Then
                MessageBox.Show("报警限值必须为数值")
                Exit Sub
            End If
            mv.SwitchParaWarnUpperLimit(i) = Val(S.Text)
            mv.SwitchParaWarnLowerLimit(i) = Val(X.Text)
        Next
        mv.U0 = LocalData.ModU0(LoopModNum) : mv.I0 = LocalData.ModI0(LoopModNum)
        mv.Ubb = LocalData.Modubb(LoopModNum) : mv.Ibb = LocalData.ModIbb(LoopModNum)
        ReadCmd("设置报警上限", Function(d, a) d.SetSwitchUpperLimit(a, mv))
        Delay(mWaitValue + 800)
        ReadCmd("设置报警下限", Function(d, a) d.SetSwitchLowerLimit(a, mv))
    End Sub
#End Region

#Region "遥信遥控"
    Private Sub CmdReadJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadJDQ.Click
        ReadCmd("读取继电器输出状态", Function(d, a) d.ReadYaoXin(a, 0))
    End Sub

    ''' <summary>
    ''' Clicking the off picture of relay i switches it on, the on picture switches it off.
    ''' </summary>
    Private Sub POutOff_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim i As Integer = CInt(Strings.Right(CType(sender, PictureBox).Name, 1))
        ReadCmd("打开继电器", Function(d, a) d.SetSwitchState(a, i, True))
    End Sub

    Private Sub POutOn_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim i As Integer = CInt(Strings.Right(CType(sender, PictureBox).Name, 1))
        ReadCmd("关闭继电器", Function(d, a) d.SetSwitchState(a, i, False))
    End Sub
#End Region

    ''' <summary>
    ''' The 208 page and the model buttons are a leftover of the FrmTest layout: InitControl never
    ''' shows them and the ZIGBEE driver has no builder for them.
    ''' </summary>
    Private Sub Unused208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead208.Click, BtnReadAddr208.Click, BtnReadBTL208.Click, BtnReadMC208.Click, BtnReadPB.Click, BtnReadTime208.Click, BtnReadType.Click, BtnReadUI208.Click, BtnReadXZ.Click, BtnSet208.Click, BtnSetAddr208.Click, BtnSetBtl208.Click, BtnSetMC20810.Click, BtnSetMC2086.Click, BtnSetTime208.Click, BtnSetUI208.Click, BtnSetXZ.Click, BtnSetZLZX.Click, BtnSetpb.Click, Button1.Click, Button2.Click, Button3.Click, Lbli0.Click
    End Sub
End Class
