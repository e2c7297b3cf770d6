Imports ProductTesting.LocalData

Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

#Region "电流越限(EX833I)和越限控制(EX833V)"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim EX833I As New EX833IDriver
        CommandName = "读取电流报警上限值"
        SendOrShow(EX833I.ReadIWarnUpper(Val(CmbDtAddr.Text)), "正在读取电流上限值...", "读取电流上限值")
        Delay(mWaitValue + 1000)
        CommandName = "读取电流报警下限值"
        SendOrShow(EX833I.ReadIWarnLower(Val(CmbDtAddr.Text)), "正在读取电流下限值...", "读取电流下限值")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim EX833I As New EX833IDriver
        Dim mv As New EX833IDriver.ModuleValue
        mv.I0 = ModI0(LoopModNum)
        mv.Ibb = ModIbb(LoopModNum)
        mv.I_Warn_UpperLimit_A = Val(TxtWarn0.Text)
        mv.I_Warn_UpperLimit_B = Val(TxtWarn1.Text)
        mv.I_Warn_UpperLimit_C = Val(TxtWarn2.Text)
        mv.I_Warn_LowerLimit_A = Val(TxtWarnX0.Text)
        mv.I_Warn_LowerLimit_B = Val(TxtWarnX1.Text)
        mv.I_Warn_LowerLimit_C = Val(TxtWarnX2.Text)
        SendOrShow(EX833I.SetIWarnUpper(Val(CmbDtAddr.Text), mv), "正在设置电流上限值...", "设置电流上限值")
        Delay(mWaitValue + 1000)
        SendOrShow(EX833I.SetIWarnLower(Val(CmbDtAddr.Text), mv), "正在设置电流下限值...", "设置电流下限值")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim EX836 As New EX836Driver
        CommandName = "读取上下限报警"
        SendOrShow(EX836.ReadWarn(Val(CmbDtAddr.Text)), "正在读取上下限报警...", "读取上下限报警")
        Delay(mWaitValue + 1000)
        CommandName = "读取开关量"
        SendOrShow(EX836.ReadSwitchStateInfo(Val(CmbDtAddr.Text)), "正在读取开关量状态...", "读取开关量状态")
    End Sub

    Private Sub BtnReadJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadJDQ.Click
        Dim EX836 As New EX836Driver
        If CmbJDQ.SelectedIndex = 1 Then
            CommandName = "读取继电器1输出控制及延时值"
            SendOrShow(EX836.ReadRelay1(Val(CmbDtAddr.Text)), "正在读取继电器状态...", "读取继电器状态")
        Else
            CommandName = "读取继电器0输出控制及延时值"
            SendOrShow(EX836.ReadRelay0(Val(CmbDtAddr.Text)), "正在读取继电器状态...", "读取继电器状态")
        End If
    End Sub

    Private Sub BtnSetJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetJDQ.Click
        Dim EX836 As New EX836Driver
        Dim mv As New EX836Driver.ModuleValue
        mv.ElecLevelType = ChkDP.Checked
        mv.McTimer = Val(TxtMC.Text)
        mv.FwTimer = Val(TxtFWYS.Text)
        mv.CfTimer = Val(TxtCFYS.Text)
        mv.IsYxControlSn = ChkYX.Checked
        mv.IsP = ChkData0.Checked
        mv.IsUA = ChkData1.Checked
        mv.IsUB = ChkData2.Checked
        mv.IsUC = ChkData3.Checked
        mv.IsIA = ChkData4.Checked
        mv.IsIB = ChkData5.Checked
        mv.IsIC = ChkData6.Checked
        If CmbJDQ.SelectedIndex = 1 Then
            SendOrShow(EX836.SetRelay1(Val(CmbDtAddr.Text), mv), "正在设置继电器...", "设置继电器")
        Else
            SendOrShow(EX836.SetRelay0(Val(CmbDtAddr.Text), mv), "正在设置继电器...", "设置继电器")
        End If
    End Sub

    Private Sub BtnReadSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadSX.Click
        Dim EX836 As New EX836Driver
        CommandName = "读取上限报警"
        SendOrShow(EX836.ReadUpperWarn(Val(CmbDtAddr.Text)), "正在读取报警上限...", "读取报警上限")
        Delay(mWaitValue + 1000)
        CommandName = "读取下限报警"
        SendOrShow(EX836.ReadLowerWarn(Val(CmbDtAddr.Text)), "正在读取报警下限...", "读取报警下限")
    End Sub

    Private Sub BtnSetSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSX.Click
        Dim EX836 As New EX836Driver
        Dim mv As New EX836Driver.ModuleValue
        mv.U0 = ModU0(LoopModNum)
        mv.I0 = ModI0(LoopModNum)
        For i As Integer = 0 To 6
            mv.ArrUpper.Add(Val(GroupBox5.Controls("TxtWarns5" & i).Text))
            mv.ArrLower.Add(Val(GroupBox5.Controls("TxtWarnx5" & i).Text))
        Next
        SendOrShow(EX836.SetUpperWarn(Val(CmbDtAddr.Text), mv), "正在设置报警上限...", "设置报警上限")
        Delay(mWaitValue + 1000)
        SendOrShow(EX836.SetLowerVarn(Val(CmbDtAddr.Text), mv), "正在设置报警下限...", "设置报警下限")
    End Sub

    Private Sub CmbDNType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDNType.SelectedIndexChanged
        Dim Pre As String = If(CmbDNType.SelectedIndex = 1, "油机", "")
        LblDN0.Text = Pre & "正向有功电能："
        LblDN1.Text = Pre & "反向有功电能："
        LblDN2.Text = Pre & "正向无功电能："
        LblDN3.Text = Pre & "反向无功电能："
        LblDN4.Text = Pre & "总有功电能："
        LblDN5.Text = Pre & "总无功电能："
    End Sub

#End Region

End Class
