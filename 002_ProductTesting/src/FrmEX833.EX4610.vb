Imports ProductTesting.LocalData

Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

#Region "EX4610"
    ''' <summary>
    ''' EX4610 的回复：搜索、电参数、电能、参数、型号、电流限值
    ''' </summary>
    Private Function DataDealEX4610(ByVal Data() As Byte)
        Dim mDrive As New EX4610Driver
        Dim mv As EX4610Driver.ModuleValue
        mv = mDrive.DealData(Data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum))
        If mv Is Nothing Then
            Lblinf.Text = "通讯失败"
            Exit Function
        End If
        Select Case mv.DataType
            Case EX4610Driver.CommandType.SingleSearch
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = mv.Addr
                    TxtU0.Text = mv.U0
                    TxtI0.Text = mv.I0
                    TxtUbb.Text = mv.Ubb
                    TxtIbb.Text = mv.Ibb
                    LblModType.Text = "EX4610"
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(mv.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & PortName.Trim & "打开，" & P_BTL & "," & ComSettings.Trim
                Else
                    LVAddr.BeginUpdate()
                    Dim itemX As New ListViewItem("")
                    LVAddr.Items.Add(itemX)
                    itemX.SubItems.Add(mv.Addr)
                    itemX.SubItems.Add("EX4610")
                    itemX.SubItems.Add(mv.U0)
                    itemX.SubItems.Add(mv.I0)
                    itemX.SubItems.Add(mv.Ubb)
                    itemX.SubItems.Add(mv.Ibb)
                    LVAddr.EndUpdate()
                End If
            Case EX4610Driver.CommandType.ReadRealBasicPara, EX4610Driver.CommandType.ReadLCBasicPara, EX4610Driver.CommandType.ReadStandardBasicPara,
                 EX4610Driver.CommandType.ReadRealElec, EX4610Driver.CommandType.ReadLCElec, EX4610Driver.CommandType.ReadStandardElec, EX4610Driver.CommandType.ReadElecBeforeClear
                Dim IsDN As Boolean = mv.DataType = EX4610Driver.CommandType.ReadRealElec Or mv.DataType = EX4610Driver.CommandType.ReadLCElec Or
                                      mv.DataType = EX4610Driver.CommandType.ReadStandardElec Or mv.DataType = EX4610Driver.CommandType.ReadElecBeforeClear
                MyBase.Invoke(mChangeText, New Object() {If(IsDN, LvDN, LVDCS), mv.ValueHsh})
                UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, mv.ValueHsh, CmbCommModel.Text.Trim, UserName.Trim = "CheckTest")
                If IsDN Then
                    Dim i As Integer = 0
                    For Each v As String In mv.ValueHsh.Values
                        If i <= 3 Then PDN.Controls("TxtSetDND" & i).Text = v.Split(",")(0)
                        i += 1
                    Next
                End If
                TL2.Text = "通讯状态: 采集成功"
            Case EX4610Driver.CommandType.ReadPara
                TxtSetAddr.Text = mv.Addr
                CmbSetBTL.SelectedIndex = mv.BtlIndex
                CmbSetVerfy.SelectedIndex = mv.ParityIndex
                TxtSetUbb.Text = mv.Ubb
                TxtSetIbb.Text = mv.Ibb
                ChkZX.Checked = Not mv.IsParaZx
                TxtBGLight.Text = mv.XxTime
                TxtUpdateTime.Text = mv.ScreenLockTime
                If mv.ElecMeasureIndex < CmbDNJL.Items.Count Then CmbDNJL.SelectedIndex = mv.ElecMeasureIndex
                TL2.Text = "读取设备基本参数配置成功"
            Case EX4610Driver.CommandType.SetPara
                TxtSetAddr.Text = CmbDtAddr.Text
                SetParaDeal()
                TL2.Text = "设备参数配置成功"
            Case EX4610Driver.CommandType.ReadModelBasicPara
                If mv.McIndex < CmbMC.Items.Count Then CmbMC.SelectedIndex = mv.McIndex
                TxtMcPwd.Text = mv.pwd
                TL2.Text = "读取脉冲输出选择成功"
            Case EX4610Driver.CommandType.SetModelBasicPara
                TL2.Text = "设置脉冲输出选择成功"
            Case EX4610Driver.CommandType.ReadILimit
                For i As Integer = 0 To Math.Min(5, mv.ArrIWarnLimit.Count - 1)
                    GIwarn4610.Controls("TxtWarns4" & i).Text = mv.ArrIWarnLimit(i)
                Next
                TL2.Text = "读取电流越限值成功"
            Case EX4610Driver.CommandType.SetIlimit
                TL2.Text = "设置电流越限值成功"
            Case EX4610Driver.CommandType.ClearLCElec
                TL2.Text = "电量清零成功"
        End Select
    End Function

    Private Sub BtnReadMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadMC.Click
        CommandName = "读取设备基本参数"
        SendOrShow(New EX4610Driver().ReadModelBasicPara(Val(CmbDtAddr.Text)), "正在读取参数...", "读取参数")
    End Sub

    Private Sub BtnReadWarn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadWarn.Click
        CommandName = "读取电流越限值"
        SendOrShow(New EX4610Driver().ReadILimit(Val(CmbDtAddr.Text)), "正在读取电流越限值...", "读取电流越限值")
    End Sub

    Private Sub BtnSetWarn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetWarn.Click
        Dim mv As New EX4610Driver.ModuleValue
        For i As Integer = 0 To 5
            mv.ArrIWarnLimit.Add(Val(GIwarn4610.Controls("TxtWarns4" & i).Text))
        Next
        SendOrShow(New EX4610Driver().SetIlimit(Val(CmbDtAddr.Text), mv), "正在设置电流越限值...", "设置电流越限值")
    End Sub
#End Region

End Class
