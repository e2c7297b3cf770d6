Imports System.IO.Ports
Imports System.Threading
Imports ProductTesting.LocalData

Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

#Region "搜索"

    Private Function SearchCmd(ByVal Addr As Integer) As Byte()
        CommandName = "单台搜索"
        Select Case EquipData.ModName.Trim
            Case "EX833I"
                Return New EX833IDriver().SingleSearch(Addr)
            Case "EX833II"
                Return New EX833IIDriver().SingleSearch(Addr)
            Case "EX833III"
                Return New EX833IIIDriver().SingleSearch(Addr)
            Case "EX833IV"
                Return New EX833IVDriver().SingleSearch(Addr)
            Case "EX833V"
                Return New EX836Driver().SingleSearch(Addr)
            Case Else
                Return New EX4610Driver().SingleSearch(Addr)
        End Select
    End Function

    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            IsStopSingleSearch = False
            IsFindMod = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            Dim P_CMD() As Byte = SearchCmd(0)
            Select Case CmbCommModel.Text
                Case "串口"
                    Dim strBtl() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim strSettings() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For x1 = 0 To strSettings.Length - 1
                        For K11 = 0 To strBtl.Length - 1
                            If IsStopSingleSearch Or IsFindMod Then Exit Sub
                            SerialPort1.Close()
                            SerialPort1.BaudRate = strBtl(K11).Trim
                            Lblinf.Text = "正在检测:" & strBtl(K11).Trim & "," & strSettings(x1).Trim
                            Dim strP11() As String = strSettings(x1).Trim.Split(",")
                            Select Case strP11(0)
                                Case "n"
                                    SerialPort1.Parity = Parity.None
                                Case "e"
                                    SerialPort1.Parity = Parity.Even
                                Case "o"
                                    SerialPort1.Parity = Parity.Odd
                            End Select
                            SerialPort1.DataBits = strP11(1).Trim
                            Select Case strP11(2)
                                Case "1"
                                    SerialPort1.StopBits = StopBits.One
                                Case "2"
                                    SerialPort1.StopBits = StopBits.Two
                            End Select
                            SerialPort1.Open()
                            P_BTL = strBtl(K11).Trim
                            ComSettings = strSettings(x1).Trim
                            CommandName = "单台搜索"
                            SendCmd(P_CMD, "正在搜索设备...")
                            Delay(mWaitValue + 200)
                        Next
                    Next
                    If IsFindMod = False Then
                        Delay(2000)
                        If IsFindMod = False Then
                            Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                            BtnStopZNJC_Click(sender, e)
                        End If
                    End If
                Case Else
                    SendCmd(P_CMD, "正在搜索设备...")
            End Select
        Catch ex As Exception
            If SerialPort1 Is Nothing OrElse SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            End If
        End Try
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True
        If IsFindMod = False Then Lblinf.Text = "已停止搜索"
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        GSingle.Visible = RadioButton1.Checked
        GMax.Visible = RadioButton2.Checked
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        For Each l_Item As ListViewItem In LVAddr.SelectedItems
            TxtAddr.Text = l_Item.SubItems(1).Text.Trim
            TxtU0.Text = l_Item.SubItems(3).Text.Trim
            TxtI0.Text = l_Item.SubItems(4).Text.Trim
            TxtUbb.Text = l_Item.SubItems(5).Text.Trim
            TxtIbb.Text = l_Item.SubItems(6).Text.Trim
        Next
    End Sub

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        LVAddr.Items.Clear()
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        SearchAddr = StartAddr
        TimSearchData.Enabled = True
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub BtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click
        TimSearchData.Enabled = False
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    Private Sub TimSearchData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            ' The search ends on the tick after StopAddr was probed, so its reply has had the wait.
            If SearchAddr > StopAddr Then
                BtnStopSearch_Click(sender, e)
                MessageBox.Show("搜索完毕")
                Exit Sub
            End If
            LblSearchAddr.Text = SearchAddr
            SendCmd(SearchCmd(SearchAddr), "正在搜索设备...")
            ' The wait sets the timer interval, so the next address is probed after it
            ' without blocking the UI thread. SendCmd reads the pause in every mode.
            TimSearchData.Interval = mWaitValue + 200
            SearchAddr = SearchAddr + 1
        Catch ex As Exception
            BtnStopSearch_Click(sender, e)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex <> 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            BtnStopGather_Click(sender, e)
            If IsFirstSelectTab Then
                IsFirstSelectTab = False
                If RadioButton2.Checked = True And LVAddr.Items.Count > 0 Then
                    Dim n As Integer = LVAddr.Items.Count
                    ReDim ModAddr(n - 1), ModU0(n - 1), ModI0(n - 1), Modubb(n - 1), ModIbb(n - 1)
                    CmbDtAddr.Items.Clear()
                    For P1 As Integer = 0 To n - 1
                        ModAddr(P1) = Val(LVAddr.Items(P1).SubItems(1).Text)
                        ModU0(P1) = Val(LVAddr.Items(P1).SubItems(3).Text)
                        ModI0(P1) = Val(LVAddr.Items(P1).SubItems(4).Text)
                        Modubb(P1) = Val(LVAddr.Items(P1).SubItems(5).Text)
                        ModIbb(P1) = Val(LVAddr.Items(P1).SubItems(6).Text)
                        CmbDtAddr.Items.Add(ModAddr(P1))
                    Next
                Else
                    ReDim ModAddr(0), ModU0(0), ModI0(0), Modubb(0), ModIbb(0)
                    ModAddr(0) = Val(TxtAddr.Text)
                    ModU0(0) = Val(TxtU0.Text)
                    ModI0(0) = Val(TxtI0.Text)
                    Modubb(0) = Val(TxtUbb.Text)
                    ModIbb(0) = Val(TxtIbb.Text)
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(ModAddr(0))
                End If
                CmbDtAddr.SelectedIndex = 0
            End If
        End If
    End Sub

#End Region

#Region "采集与存储"

    ''' <summary>
    ''' 读一次电参数(EX4610 按采集类型再读电能)
    ''' </summary>
    Private Sub ReadOnce(ByVal Addr As Integer)
        Select Case EquipData.ModName.Trim
            Case "EX833I"
                CommandName = "读取基本电参数"
                SendCmd(New EX833IDriver().ReadBasic(Addr), "正在采集电参数...")
            Case "EX833II"
                SendCmd(New EX833IIDriver().ReadBasicPara(Addr), "正在采集电参数...")
            Case "EX833III"
                SendCmd(New EX833IIIDriver().ReadBasicPara(Addr), "正在采集电参数...")
            Case "EX833IV"
                SendCmd(New EX833IVDriver().ReadBasicPara(Addr), "正在采集电参数...")
            Case "EX833V"
                SendCmd(New EX836Driver().ReadBasicPara(Addr), "正在采集电参数...")
            Case "EX4610"
                Dim EX4610 As New EX4610Driver
                Select Case CmbGatherType.SelectedIndex
                    Case 0
                        CommandName = "读取实际基本电参数"
                        SendCmd(EX4610.ReadRealBasicPara(Addr), "正在采集电参数...")
                        Delay(mWaitValue + 1000)
                        CommandName = "读取实际电能"
                        SendCmd(EX4610.ReadRealElec(Addr), "正在采集电能...")
                    Case 1
                        CommandName = "读取LC格式基本电参数"
                        SendCmd(EX4610.ReadLCBasicPara(Addr), "正在采集电参数...")
                        Delay(mWaitValue + 1000)
                        CommandName = "读取LC格式电能"
                        SendCmd(EX4610.ReadLCElec(Addr), "正在采集电能...")
                    Case Else
                        CommandName = "读取标准基本电参数"
                        SendCmd(EX4610.ReadStandardBasicPara(Addr), "正在采集电参数...")
                        Delay(mWaitValue + 1000)
                        CommandName = "读取标准电能"
                        SendCmd(EX4610.ReadStandardElec(Addr), "正在采集电能...")
                End Select
        End Select
        Delay(mWaitValue + 1000)
    End Sub

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            LoopModNum = CmbDtAddr.SelectedIndex
            LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址"
            ReadOnce(Val(CmbDtAddr.Text))
        Catch ex As Exception
            If SerialPort1 Is Nothing OrElse SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            If IsStopGather = True Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked = True Then
                If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                CmbDtAddr.SelectedIndex = LoopModNum
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
            End If
            LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            ReadOnce(ModAddr(LoopModNum))
            If CheckXunHuan.Checked = True Then LoopModNum = (LoopModNum + 1) Mod ModAddr.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        IsStopGather = False
        LoopModNum = 0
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

    Private Sub ChkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSave.CheckedChanged
        If ChkSave.Checked Then
            GSave.Visible = True
            Dim DNNames As String = ""
            Dim Names As String = ModParaNames(DNNames)
            CreateTestSaveTable("通讯类型,通讯方式,地址,采集时间," & Names & "," & DNNames)
            TimerSave.Enabled = True
        Else
            GSave.Visible = False
        End If
    End Sub

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        Try
            Dim IsSave As Boolean = False
            If ChkSave.Checked = True Then
                If RbtnHour.Checked = True Then
                    If Now.Hour Mod Val(TxtSaveSpan.Text) = 0 And Now.Minute = 0 Then IsSave = True
                Else
                    If Now.Minute Mod Val(TxtSaveSpan.Text) = 0 Then IsSave = True
                End If
                If IsSave Then SaveHis()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim tb As DataTable = Logic.GetDataTable("select * from 存储设置 ")
        If tb.Rows.Count > 0 Then
            For Each dr As DataRow In tb.Rows
                If RbtnHour.Checked = True Then
                    dr("存储类型") = "小时"
                Else
                    dr("存储类型") = "分钟"
                End If
                dr("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(tb)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then TxtSaveSpan.Text = 1
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub

#End Region

#Region "参数配置和电能"

    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Dim Addr As Integer = Val(CmbDtAddr.Text)
        CommandName = "读取设备基本参数"
        Select Case EquipData.ModName.Trim
            Case "EX833I"
                SendOrShow(New EX833IDriver().ReadModelBasicPara(Addr), "正在读取基本配置参数...", "读取基本配置参数")
            Case "EX833II"
                SendOrShow(New EX833IIDriver().ReadModelBasicPara(Addr), "正在读取基本配置参数...", "读取基本配置参数")
            Case "EX833III"
                SendOrShow(New EX833IIIDriver().ReadModelBasicPara(Addr), "正在读取基本配置参数...", "读取基本配置参数")
            Case "EX833IV"
                SendOrShow(New EX833IVDriver().ReadModelBasicPara(Addr), "正在读取基本配置参数...", "读取基本配置参数")
            Case "EX833V"
                SendOrShow(New EX836Driver().ReadModelBasicPara(Addr), "正在读取基本配置参数...", "读取基本配置参数")
            Case "EX4610"
                CommandName = "读取参数"
                SendOrShow(New EX4610Driver().ReadPara(Addr), "正在读取基本配置参数...", "读取基本配置参数")
        End Select
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
            MessageBox.Show("设备地址为1-247")
            Exit Sub
        End If
        Dim Addr As Integer = Val(CmbDtAddr.Text)
        Dim Cmd() As Byte = Nothing
        Select Case EquipData.ModName.Trim
            Case "EX833I"
                Dim mv As New EX833IDriver.ModuleValue
                FillPara(mv)
                Cmd = New EX833IDriver().SetModelBasicPara(Addr, mv)
            Case "EX833II"
                Dim mv As New EX833IIDriver.ModuleValue
                FillPara(mv)
                Cmd = New EX833IIDriver().SetModelBasicPara(Addr, mv)
            Case "EX833III"
                Dim mv As New EX833IIIDriver.ModuleValue
                FillPara(mv)
                Cmd = New EX833IIIDriver().SetModelBasicPara(Addr, mv)
            Case "EX833IV"
                Dim mv As New EX833IVDriver.ModuleValue
                FillPara(mv)
                Cmd = New EX833IVDriver().SetModelBasicPara(Addr, mv)
            Case "EX833V"
                Dim mv As New EX836Driver.ModuleValue
                mv.Addr = Val(TxtSetAddr.Text)
                mv.BtlIndex = CmbSetBTL.SelectedIndex
                mv.ParityIndex = CmbSetVerfy.SelectedIndex
                mv.Ubb = Val(TxtSetUbb.Text)
                mv.Ibb = Val(TxtSetIbb.Text)
                mv.XxTime = Val(TxtUpdateTime.Text)
                mv.BgLightTime = Val(TxtBGLight.Text)
                mv.IsOilEngineCheck = ChkYJ.Checked
                mv.Is_I_Positive_A = RA0.Checked
                mv.Is_I_Positive_B = RB0.Checked
                mv.Is_I_Positive_C = RC0.Checked
                Cmd = New EX836Driver().SetModelBasicPara(Addr, mv)
            Case "EX4610"
                Dim mv As New EX4610Driver.ModuleValue
                mv.BtlIndex = CmbSetBTL.SelectedIndex
                mv.ParityIndex = CmbSetVerfy.SelectedIndex
                mv.Ubb = Val(TxtSetUbb.Text)
                mv.Ibb = Val(TxtSetIbb.Text)
                mv.IsParaZx = Not ChkZX.Checked
                mv.XxTime = Val(TxtBGLight.Text)
                mv.ScreenLockTime = Val(TxtUpdateTime.Text)
                mv.ElecMeasureIndex = CmbDNJL.SelectedIndex
                Cmd = New EX4610Driver().SetPara(Addr, mv)
        End Select
        CommandName = "设置设备基本参数"
        SendOrShow(Cmd, "正在设置参数...", "设置参数")
    End Sub

    Private Sub FillPara(ByVal mv As Object)
        mv.Addr = Val(TxtSetAddr.Text)
        mv.BtlIndex = CmbSetBTL.SelectedIndex
        mv.ParityIndex = CmbSetVerfy.SelectedIndex
        mv.Ubb = Val(TxtSetUbb.Text)
        mv.Ibb = Val(TxtSetIbb.Text)
        mv.CurDataUpdateCyc = Val(TxtUpdateTime.Text)
        mv.BgLightTime = Val(TxtBGLight.Text)
        mv.Is_I_Positive_A = RA0.Checked
        mv.Is_I_Positive_B = RB0.Checked
        mv.Is_I_Positive_C = RC0.Checked
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "PELBEVAN9033" Then
            Panel1.Enabled = True
            GclearDN.Enabled = True
        Else
            Panel1.Enabled = False
            GclearDN.Enabled = False
        End If
    End Sub

    Private Sub LblClearDN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblClearDN0.LinkClicked, LblClearDN1.LinkClicked, LblClearDN2.LinkClicked, LblClearDN3.LinkClicked, LblClearDN4.LinkClicked
        Dim I As Integer = Val(Strings.Right(CType(sender, Control).Name, 1))
        Dim Addr As Integer = Val(CmbDtAddr.Text)
        Dim Cmd() As Byte = Nothing
        Select Case EquipData.ModName.Trim
            Case "EX833I"
                Cmd = New EX833IDriver().ClearElec(Addr)
            Case "EX833II"
                Cmd = New EX833IIDriver().ClarElec(Addr, I)
            Case "EX833III"
                Cmd = New EX833IIIDriver().ClarElec(Addr, I)
            Case "EX833IV"
                Cmd = New EX833IVDriver().ClarElec(Addr, I)
            Case "EX833V"
                If CmbDNType.SelectedIndex = 0 Then
                    Cmd = New EX836Driver().ClearNormalElec(Addr)
                Else
                    Cmd = New EX836Driver().ClearOilEngine(Addr)
                End If
            Case "EX4610"
                Cmd = New EX4610Driver().ClearLCElec(Addr)
        End Select
        SendOrShow(Cmd, "正在清除电能...", "清除电能")
    End Sub

#End Region

End Class
