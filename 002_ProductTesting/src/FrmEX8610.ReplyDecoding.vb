Imports ProductTesting.LocalData

Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

#Region "处理数据"
    Private Sub DataDealEX8610(ByVal data() As Byte)
        Dim EXC As New EX8610
        Dim Mv As EX8610.ModuleValue
        If LoopModNum < 0 Or LoopModNum > UBound(ModAddr) Then LoopModNum = 0
        Mv = EXC.DealData(data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum), ISzxPara, ISzxDl)
        If Mv Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
        Dim o(1) As Object
        Select Case Mv.DataType
            Case EX8610.CommandType.SearchData
                IsFirstSelectTab = True
                ISzxPara = Mv.ISzxPara
                ISzxDl = Mv.ISzxDl
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Mv.Addr
                    TxtU0.Text = Mv.U0
                    TxtI0.Text = Mv.I0
                    TxtUbb.Text = Mv.Ubb
                    TxtIbb.Text = Mv.Ibb
                    LblModType.Text = Mv.ModType
                    LblSbLx.Text = Mv.ModType
                    LblVersion.Text = Mv.Version
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Mv.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & PortName.Trim & "打开，" & P_BTL & "," & ComSettings.Trim
                Else
                    LVAddr.BeginUpdate()
                    Dim itemX As New ListViewItem("")
                    LVAddr.Items.Add(itemX)
                    itemX.SubItems.Add(Mv.Addr)
                    itemX.SubItems.Add(Mv.ModType)
                    itemX.SubItems.Add(Mv.U0)
                    itemX.SubItems.Add(Mv.I0)
                    itemX.SubItems.Add(Mv.Ubb)
                    itemX.SubItems.Add(Mv.Ibb)
                    itemX.SubItems.Add(Mv.Version)
                    LVAddr.EndUpdate()
                End If
                o(0) = Mv.ModType
                MyBase.Invoke(mChangeTab, o)
            Case EX8610.CommandType.ReadDcs
                o(0) = LVDCS
                o(1) = Mv.ValueHsh
                MyBase.Invoke(mChangeText, o)
                UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, Mv.ValueHsh, CmbCommModel.Text.Trim, UserName.Trim = "CheckTest")
                TL2.Text = "通讯状态: 采集电参数成功"
            Case EX8610.CommandType.ReadElec
                o(0) = LvDN
                o(1) = Mv.ValueHsh
                MyBase.Invoke(mChangeText, o)
                UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, Mv.ValueHsh, CmbCommModel.Text.Trim, UserName.Trim = "CheckTest")
                For i As Integer = 0 To Math.Min(5, Mv.DNArr.Count - 1)
                    PElec.Controls("TxtSetDND" & i).Text = Format(Mv.DNArr(i), "0.000")
                Next
                TL2.Text = "读取电能成功"
            Case EX8610.CommandType.ReadKGLElec
                For i As Integer = 0 To Math.Min(5, Mv.DNKGLArr.Count - 1)
                    PElec.Controls("TxtSetDND" & i).Text = Format(Mv.DNKGLArr(i), "0.000")
                Next
                TL2.Text = "读取开关量控制电能成功"
            Case EX8610.CommandType.ReadPara
                TxtSetAddr.Text = Mv.Addr
                CmbSetBTL.SelectedIndex = Mv.Btl485
                CmbSetVerfy.SelectedIndex = Mv.Seting485
                TxtSetUbb.Text = Mv.Ubb
                TxtSetIbb.Text = Mv.Ibb
                TxtBGLight.Text = Mv.BgLightTime
                TxtVer.Text = Mv.Version
                RA0.Checked = Mv.IAfx
                RA1.Checked = Not Mv.IAfx
                RB0.Checked = Mv.IBfx
                RB1.Checked = Not Mv.IBfx
                RC0.Checked = Mv.ICfx
                RC1.Checked = Not Mv.ICfx
                TL2.Text = "读取基本配置参数成功"
            Case EX8610.CommandType.SetPara
                Dim i As Integer = CmbDtAddr.SelectedIndex
                ModAddr(i) = Val(TxtSetAddr.Text)
                Modubb(i) = Val(TxtSetUbb.Text)
                ModIbb(i) = Val(TxtSetIbb.Text)
                CmbDtAddr.Items.Clear()
                For j As Integer = 0 To UBound(ModAddr)
                    CmbDtAddr.Items.Add(ModAddr(j))
                Next
                CmbDtAddr.SelectedIndex = i
                TL2.Text = "设置基本配置参数成功"
            Case EX8610.CommandType.ReadTime
                TxtYear.Text = Mv.Years
                TxtMonth.Text = Mv.Months
                TxtDay.Text = Mv.Days
                TxtHour.Text = Mv.Hours
                TxtMinute.Text = Mv.Minutes
                TxtSecond.Text = Mv.Seconds
                TL2.Text = "读取时钟成功"
            Case EX8610.CommandType.SetTime
                TL2.Text = "设置时钟成功"
            Case EX8610.CommandType.ReadXBHYL
                For i As Integer = 0 To 5
                    Dim L As Label = FindCtl(Me, "Lblxb" & i)
                    If L IsNot Nothing Then L.Text = Mv.VIHYL(i)
                Next
                TL2.Text = "读取总谐波畸变率成功"
            Case EX8610.CommandType.Readxb
                Dim LV As ListView = Nothing
                Select Case CommandName
                    Case "读V1或V12谐波含有率"
                        LV = LVXBU1
                    Case "读I1谐波含有率"
                        LV = LVXBI1
                    Case "读V2或V23谐波含有率"
                        LV = LVXBU2
                    Case "读I2谐波含有率"
                        LV = LVXBI2
                    Case "读V3或V31谐波含有率"
                        LV = LVXBU3
                    Case "读I3谐波含有率"
                        LV = LVXBI3
                End Select
                If LV IsNot Nothing Then
                    o(0) = LV
                    o(1) = Mv.Varr
                    MyBase.Invoke(mAddXB, o)
                End If
                TL2.Text = "读取谐波含有率成功"
            Case EX8610.CommandType.ReadTimeRate
                CmbRate.SelectedIndex = Mv.TimeRateNum
                CmbRateHour.SelectedIndex = Mv.TimeRateHour
                CmbRateMinute.SelectedIndex = Mv.TimeRateMinute
                TL2.Text = "读取费率时段成功"
            Case EX8610.CommandType.SetTimeRate
                TL2.Text = "设置费率时段成功"
            Case EX8610.CommandType.ReadRatePara
                For i As Integer = 0 To 15
                    Dim T As Control = FindCtl(Me, If(CommandName = "费率时段", "TxtRateElec", "TxtElec") & i)
                    If T IsNot Nothing Then T.Text = Mv.RatePara(i)
                Next
                TL2.Text = "读取费率电能成功"
            Case EX8610.CommandType.SetRatePara
                TL2.Text = "费率电能清零成功"
            Case EX8610.CommandType.ReadSwitchIn, EX8610.CommandType.ReadJDQOut
                Dim N As String = If(Mv.DataType = EX8610.CommandType.ReadSwitchIn, "PIN", "POut")
                For i As Integer = 0 To Mv.ArrSwitchState.Length - 1
                    Dim POn As Control = FindCtl(Me, N & "On" & i)
                    Dim POff As Control = FindCtl(Me, N & "Off" & i)
                    If POn IsNot Nothing And POff IsNot Nothing Then
                        POn.Visible = Mv.ArrSwitchState(i) > 0
                        POff.Visible = Mv.ArrSwitchState(i) < 1
                    End If
                Next
                TL2.Text = "读取开关量成功"
            Case EX8610.CommandType.SetSwitchout, EX8610.CommandType.SetJDQOUT
                TL2.Text = "设置开关量成功"
            Case EX8610.CommandType.ReadMaxMin
                o(0) = If(CommandName = "读取最小值", LVMin, LVMax)
                o(1) = Mv
                If Mv.U1Marr.Count > 0 Then
                    MyBase.Invoke(mAddmax2, o)
                Else
                    MyBase.Invoke(mAddMAX4, o)
                End If
                TL2.Text = "读取最大值最小值成功"
            Case EX8610.CommandType.ClearMaxMin
                TL2.Text = "清除最大最小值成功"
            Case EX8610.CommandType.ReadZX
                ISzxPara = Mv.ISzxPara
                ISzxDl = Mv.ISzxDl
                Check5.Checked = Mv.ISzxPara
                Check6.Checked = Mv.ISzxDl
                rad0.Checked = Mv.Yuan = 0
                rad1.Checked = Mv.Yuan <> 0
                txtDMDSWin.Text = Mv.DMDSWin
                TL2.Text = "读取电量直显功能成功"
            Case EX8610.CommandType.SetZX
                ISzxPara = Check5.Checked
                ISzxDl = Check6.Checked
                TL2.Text = "设置电量直显功能成功"
            Case EX8610.CommandType.SetYuan
                TL2.Text = "设置开关量控制状态成功"
            Case EX8610.CommandType.ReadAnRange
                cmbType0.SelectedIndex = Mv.AnRange(0)
                cmbType1.SelectedIndex = Mv.AnRange(1)
                If Mv.AnRange(2) >= 0 And Mv.AnRange(2) < cmbCyc.Items.Count Then cmbCyc.SelectedIndex = Mv.AnRange(2)
                For i As Integer = 0 To 5
                    FindCtl(Me, "txtRange" & i).Text = Mv.AnRange(i + 3) / 100
                Next
                TL2.Text = "读取模拟输入模块量程成功"
            Case EX8610.CommandType.SetAnRange
                TL2.Text = "设置模拟输入模块量程成功"
            Case EX8610.CommandType.ReadAnalog
                For i As Integer = 0 To 5
                    FindCtl(Me, "txtAnalog" & i).Text = Mv.AnSignal(i)
                Next
                TL2.Text = "读取模拟模块输入信号成功"
            Case EX8610.CommandType.ReadRelay
                TL2.Text = "读取继电器参数成功"
                ShowRelay(Mv.Relevancy)
            Case EX8610.CommandType.SetRelay
                TL2.Text = "设置继电器参数成功"
            Case EX8610.CommandType.ReadWarnUD
                For i As Integer = 0 To 16
                    FindCtl(Me, If(CommandName = "读取下限", "TxtWarnx", "TxtWarn") & i).Text = Mv.WarnUDLimit(i)
                Next
                TL2.Text = "读取越限值成功"
            Case EX8610.CommandType.SetWarnUD
                TL2.Text = "设置越限值成功"
            Case EX8610.CommandType.ReadWarn
                For i As Integer = 0 To 3
                    Dim T As Control = FindCtl(Me, "TextBox" & (i + 1))
                    If T IsNot Nothing Then T.Text = Mv.Warn(i)
                Next
                TL2.Text = "读取越限标志成功"
            Case EX8610.CommandType.ClearYXSwitch
                TL2.Text = "清除越限标志成功"
            Case EX8610.CommandType.SetElec
                TL2.Text = "设置电能成功"
            Case EX8610.CommandType.ClearElec
                TL2.Text = "电能清零成功"
        End Select
    End Sub

    ''' <summary>
    ''' 继电器参数：关联项、状态、延时
    ''' </summary>
    Private Sub ShowRelay(ByVal R() As Byte)
        Dim Bits As Integer = CInt(R(0)) * 256 + R(1)
        For i As Integer = 0 To 15
            Dim C As CheckBox = FindCtl(Me, "Reg30Bit" & i)
            If C IsNot Nothing Then C.Checked = (Bits And (1 << i)) <> 0
        Next
        For i As Integer = 0 To 7
            Dim C As CheckBox = FindCtl(Me, "Reg2FBit" & i)
            If C IsNot Nothing Then C.Checked = (R(3) And (1 << i)) <> 0
        Next
        TxtMCtimer0.Text = R(4)
        TxtFWtimer0.Text = R(6)
        TxtCFtimer0.Text = R(8)
    End Sub

    ''' <summary>
    ''' 按名称在各层容器中找控件
    ''' </summary>
    Private Function FindCtl(ByVal Parent As Control, ByVal Name As String) As Control
        Dim Found() As Control = Parent.Controls.Find(Name, True)
        If Found.Length > 0 Then Return Found(0)
        Return Nothing
    End Function
#End Region

End Class
