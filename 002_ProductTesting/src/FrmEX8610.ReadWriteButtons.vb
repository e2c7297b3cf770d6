Imports ProductTesting.LocalData

Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

#Region "读写按钮"

    Private Sub SendOrShow(ByVal Cmd() As Byte, ByVal Info As String, ByVal What As String)
        Try
            SendCmd(Cmd, Info)
        Catch ex As Exception
            If SerialPort1 Is Nothing OrElse SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & What & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click
        CommandName = "读取时钟"
        SendOrShow(New EX8610().ReadTime(Val(CmbDtAddr.Text)), "正在读取时钟...", "读取时钟")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim EXC As New EX8610
        Dim Blocks() As String = {"0300", "0324", "0344", "0368"}
        Dim Lens() As Integer = {36, 32, 36, 32}
        For i As Integer = 0 To 3
            CommandName = If(i < 2, "读取最大值", "读取最小值")
            SendOrShow(EXC.ReadMaxMin(Val(CmbDtAddr.Text), Blocks(i), Lens(i)), "正在读取最大值最小值...", "读取最大值最小值")
            Delay(mWaitValue + 1000)
        Next
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim EXC As New EX8610
        For Each B As String In New String() {"0300", "0322", "0344", "0366"}
            SendOrShow(EXC.ClearMaxOrMin(Val(CmbDtAddr.Text), B), "正在清除最大最小值...", "清除最大最小值")
            Delay(mWaitValue + 1000)
        Next
    End Sub

    Private Sub CmbDNType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDNType.SelectedIndexChanged
        If CmbDNType.SelectedIndex = 0 Then
            LblDN0.Text = "正向有功电能(kWh)："
            LblDN1.Text = "反向有功电能(kWh)："
            LblDN2.Text = "正向无功电能(kvarh)："
            LblDN3.Text = "反向无功电能(kvarh)："
        Else
            LblDN0.Text = "开关量1有功电能(kWh)："
            LblDN1.Text = "开关量1无功电能(kvarh)："
            LblDN2.Text = "开关量2有功电能(kWh)："
            LblDN3.Text = "开关量2无功电能(kvarh)："
        End If
    End Sub

    Private Sub CmdReadYX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadYX.Click
        CommandName = "读取越限标志"
        SendOrShow(New EX8610().ReadWarn(Val(CmbDtAddr.Text)), "正在读取越限标志...", "读取越限标志")
    End Sub

    Private Sub CmdReadZX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadZX.Click
        CommandName = "读取电量直显功能"
        SendOrShow(New EX8610().ReadZX(Val(CmbDtAddr.Text)), "正在读取电量直显功能...", "读取电量直显功能")
    End Sub

    Private Sub CmdSetZX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetZX.Click
        Dim M As New EX8610.ModuleValue
        M.ISzxPara = Check5.Checked
        M.ISzxDl = Check6.Checked
        SendOrShow(New EX8610().SetZX(Val(CmbDtAddr.Text), M), "正在设置电量直显功能...", "设置电量直显功能")
    End Sub

    Private Sub CmdSetYuan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetYuan.Click
        If Val(txtDMDSWin.Text) < 1 Or Val(txtDMDSWin.Text) > 30 Then
            MessageBox.Show("需量滑动窗时间为1-30分钟")
            Exit Sub
        End If
        Dim M As New EX8610.ModuleValue
        M.Yuan = If(rad0.Checked, 0, 1)
        M.DMDSWin = Val(txtDMDSWin.Text)
        SendOrShow(New EX8610().SetYuan(Val(CmbDtAddr.Text), M), "正在设置开关量控制状态...", "设置开关量控制状态")
    End Sub

    Private Sub CmdWriteModPz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWriteModPz.Click
        If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
            MessageBox.Show("设备地址为1-247")
            Exit Sub
        End If
        Dim M As New EX8610.ModuleValue
        M.Addr = Val(TxtSetAddr.Text)
        M.Btl485 = CmbSetBTL.SelectedIndex
        M.Seting485 = CmbSetVerfy.SelectedIndex
        M.Ubb = Val(TxtSetUbb.Text)
        M.Ibb = Val(TxtSetIbb.Text)
        M.IAfx = RA0.Checked
        M.IBfx = RB0.Checked
        M.ICfx = RC0.Checked
        M.BgLightTime = Val(TxtBGLight.Text)
        M.CrcTime = Val(TxtCRCTime.Text)
        M.Version = TxtVer.Text.Trim
        CommandName = "设置基本配置参数"
        SendOrShow(New EX8610().SetPara(Val(CmbDtAddr.Text), M), "正在设置基本配置参数...", "设置基本配置参数")
    End Sub

    Private Sub TxtVer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtVer.TextChanged

    End Sub

    Private Sub cmbType0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType0.SelectedIndexChanged, cmbType1.SelectedIndexChanged
        Dim N As Integer = If(sender Is cmbType0, 0, 3)
        Dim Cmb As ComboBox = sender
        For i As Integer = N To N + 2
            FindCtl(Me, "lblRange" & i).Text = If(Cmb.SelectedIndex = 0, "(0-35V)", "(0-20mA)")
        Next
    End Sub

    Private Sub cmdAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalog.Click
        CommandName = "读取模拟模块输入信号"
        SendOrShow(New EX8610().ReadAnRange(Val(CmbDtAddr.Text)), "正在读取模拟模块输入信号...", "读取模拟模块输入信号")
    End Sub

    Private Function RelayJCQ() As String
        Return If(CmbJDQ.SelectedIndex = 1, "002F", "002A")
    End Function

    Private Sub BtnReadJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadJDQ.Click
        CommandName = "读取继电器"
        SendOrShow(New EX8610().ReadRelay(Val(CmbDtAddr.Text), RelayJCQ()), "正在读取继电器参数...", "读取继电器参数")
    End Sub

    Private Sub BtnSetJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetJDQ.Click
        Dim M As New EX8610.ModuleValue
        Dim Bits As Integer = 0
        For i As Integer = 0 To 15
            Dim C As CheckBox = FindCtl(Me, "Reg30Bit" & i)
            If C IsNot Nothing AndAlso C.Checked Then Bits = Bits Or (1 << i)
        Next
        M.Relevancy(0) = Bits \ 256
        M.Relevancy(1) = Bits Mod 256
        For i As Integer = 0 To 7
            Dim C As CheckBox = FindCtl(Me, "Reg2FBit" & i)
            If C IsNot Nothing AndAlso C.Checked Then M.Relevancy(3) = M.Relevancy(3) Or CByte(1 << i)
        Next
        M.Relevancy(4) = Val(TxtMCtimer0.Text) Mod 256
        M.Relevancy(6) = Val(TxtFWtimer0.Text) Mod 256
        M.Relevancy(8) = Val(TxtCFtimer0.Text) Mod 256
        SendOrShow(New EX8610().SetRelay(Val(CmbDtAddr.Text), RelayJCQ(), M), "正在设置继电器参数...", "设置继电器参数")
    End Sub

    Private Sub BtnReadSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadSX.Click
        Dim EXC As New EX8610
        CommandName = "读取上限"
        SendOrShow(EXC.ReadWarnUD(Val(CmbDtAddr.Text), "0080"), "正在读取上限值...", "读取上限值")
        Delay(mWaitValue + 1000)
        CommandName = "读取下限"
        SendOrShow(EXC.ReadWarnUD(Val(CmbDtAddr.Text), "00A0"), "正在读取下限值...", "读取下限值")
    End Sub

    Private Sub BtnSetSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSX.Click
        Dim EXC As New EX8610
        Dim N As Integer = If(LoopModNum >= 0 And LoopModNum <= UBound(ModAddr), LoopModNum, 0)
        For Each Pair As String() In New String()() {New String() {"0080", "TxtWarn"}, New String() {"00A0", "TxtWarnx"}}
            Dim M As New EX8610.ModuleValue
            For i As Integer = 0 To 16
                M.WarnUDLimit(i) = Val(FindCtl(Me, Pair(1) & i).Text)
            Next
            SendOrShow(EXC.SetWarnUD(Val(CmbDtAddr.Text), Pair(0), ModU0(N), ModI0(N), M), "正在设置越限值...", "设置越限值")
            Delay(mWaitValue + 1000)
        Next
    End Sub

    Private Sub POut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOn0.Click, POutOff0.Click, POutOn1.Click, POutOff1.Click
        Dim P As Control = sender
        CommandName = "设置开关"
        ' POutOn 点击后断开，POutOff 点击后闭合
        SendOrShow(New EX8610().SetSwitchState(Val(CmbDtAddr.Text), Val(Strings.Right(P.Name, 1)), P.Name.StartsWith("POutOff")), "正在设置开关量...", "设置开关量")
        Delay(mWaitValue + 1000)
        Button3_Click(sender, e)
    End Sub

#End Region

End Class
