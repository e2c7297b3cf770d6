Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

#Region "进线量程变比、脉冲、开关模块状态、需量、零点屏蔽值、冻结数据2"
    ''' <summary>
    ''' 按通讯方式发送一帧
    ''' </summary>
    Private Sub SendData(ByVal b_array() As Byte, ByVal Msg As String)
        LocalData.AddArr(b_array, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(b_array, 0, b_array.Length)
                TL2.Text = Msg
            Case "UDP"
                UDP.Send(Val(SelectedID), b_array)
            Case "TCP"
                TCP.Send(SelectedID, b_array)
        End Select
    End Sub

    Private Sub SendError(ByVal What As String, ByVal ex As Exception)
        If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
            MessageBox.Show("请先打开串口")
            Exit Sub
        End If
        LocalData.RecordError(LocalData.EquipData.ModName.Trim & What & " 报错:" & ex.Message & "时间:" & Now.ToString)
    End Sub

    Private Sub CmdReadU0_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadU0_Set.Click
        Try
            LocalData.CommandName = "读进线电压量程电流量程"
            If EquipData.ModName.Trim = "MODBUS84" Then
                SendData(New Modbus84().ReadInU0(Val(CmbDtAddr.Text)), "通讯状态: 正在读进线电压量程电流量程...")
            Else
                SendData(New Modbus60().ReadInU0(Val(CmbDtAddr.Text)), "通讯状态: 正在读进线电压量程电流量程...")
            End If
        Catch ex As Exception
            SendError("读进线电压量程电流量程", ex)
        End Try
    End Sub

    Private Sub CmdSetU0_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetU0_Set.Click
        Try
            ' 量程按0.1单位写入寄存器，故不能超过6553
            If Val(TxtU0_Set.Text) < 1 Or Val(TxtU0_Set.Text) > 6553 Then
                MessageBox.Show("电压设定值超出1～6553")
                Exit Sub
            End If
            If Val(TxtI0_Set.Text) < 1 Or Val(TxtI0_Set.Text) > 6553 Then
                MessageBox.Show("电流设定值超出1～6553")
                Exit Sub
            End If
            If EquipData.ModName.Trim = "MODBUS84" Then
                Dim mv As New Modbus84.ModuleValue
                mv.U0 = Val(TxtU0_Set.Text) * 10
                mv.I0 = Val(TxtI0_Set.Text) * 10
                SendData(New Modbus84().SetInU0(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置进线电压量程电流量程...")
            Else
                Dim mv As New Modbus60.ModuleValue
                mv.U0 = Val(TxtU0_Set.Text) * 10
                mv.I0 = Val(TxtI0_Set.Text) * 10
                SendData(New Modbus60().SetInU0(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置进线电压量程电流量程...")
            End If
        Catch ex As Exception
            SendError("设置进线电压量程电流量程", ex)
        End Try
    End Sub

    Private Sub CmdReadUbb_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadUbb_Set.Click
        Try
            LocalData.CommandName = "读进线电压变比电流变比"
            If EquipData.ModName.Trim = "MODBUS84" Then
                SendData(New Modbus84().ReadInUbb(Val(CmbDtAddr.Text)), "通讯状态: 正在读进线电压变比电流变比...")
            Else
                SendData(New Modbus60().ReadInUbb(Val(CmbDtAddr.Text)), "通讯状态: 正在读进线电压变比电流变比...")
            End If
        Catch ex As Exception
            SendError("读进线电压变比电流变比", ex)
        End Try
    End Sub

    Private Sub CmdSetUbb_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetUbb_Set.Click
        Try
            If Val(TxtUbb_Set.Text) < 1 Or Val(TxtUbb_Set.Text) > 65535 Then
                MessageBox.Show("电压变比设定值超出1～65535")
                Exit Sub
            End If
            If Val(TxtIbb_Set.Text) < 1 Or Val(TxtIbb_Set.Text) > 65535 Then
                MessageBox.Show("电流变比设定值超出1～65535")
                Exit Sub
            End If
            If EquipData.ModName.Trim = "MODBUS84" Then
                Dim mv As New Modbus84.ModuleValue
                mv.Ubb = Val(TxtUbb_Set.Text)
                mv.Ibb = Val(TxtIbb_Set.Text)
                SendData(New Modbus84().SetInUbb(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置进线电压变比电流变比...")
            Else
                Dim mv As New Modbus60.ModuleValue
                mv.Ubb = Val(TxtUbb_Set.Text)
                mv.Ibb = Val(TxtIbb_Set.Text)
                SendData(New Modbus60().SetInUbb(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置进线电压变比电流变比...")
            End If
        Catch ex As Exception
            SendError("设置进线电压变比电流变比", ex)
        End Try
    End Sub

    Private Sub CmdReadMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadMC.Click
        Try
            LocalData.CommandName = "读脉冲"
            If EquipData.ModName.Trim = "MODBUS84" Then
                SendData(New Modbus84().ReadMC(Val(CmbDtAddr.Text)), "通讯状态: 正在读脉冲参数...")
            Else
                SendData(New Modbus60().ReadMC(Val(CmbDtAddr.Text)), "通讯状态: 正在读脉冲参数...")
            End If
        Catch ex As Exception
            SendError("读脉冲参数", ex)
        End Try
    End Sub

    Private Sub CmdSetMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetMC.Click
        Try
            If EquipData.ModName.Trim = "MODBUS84" Then
                Dim mv As New Modbus84.ModuleValue
                mv.MCtypeIndex = CmbMC.SelectedIndex
                SendData(New Modbus84().SetMC(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置脉冲参数...")
            Else
                Dim mv As New Modbus60.ModuleValue
                mv.MCtypeIndex = CmbMC.SelectedIndex
                SendData(New Modbus60().SetMC(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置脉冲参数...")
            End If
        Catch ex As Exception
            SendError("设置脉冲参数", ex)
        End Try
    End Sub

    Private Sub CmdReadZT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadZT.Click
        Try
            LocalData.CommandName = "读取开关模块通讯状态"
            If EquipData.ModName.Trim = "MODBUS84" Then
                SendData(New Modbus84().ReadState_ZT(Val(CmbDtAddr.Text)), "通讯状态: 正在读取开关模块通讯状态...")
            Else
                SendData(New Modbus60().ReadState_ZT(Val(CmbDtAddr.Text)), "通讯状态: 正在读取开关模块通讯状态...")
            End If
        Catch ex As Exception
            SendError("读取开关模块通讯状态", ex)
        End Try
    End Sub

    Private Sub CmdReadXL_In_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadXL_In.Click
        Try
            LVXL.Items.Clear()
            SendData(New Modbus60().ReadXLData_In(Val(CmbDtAddr.Text)), "通讯状态: 正在读取进线需量...")
        Catch ex As Exception
            SendError("读取进线需量", ex)
        End Try
    End Sub

    Private Sub CmdReadXL_Out_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadXL_Out.Click
        Try
            LVXL.Items.Clear()
            SendData(New Modbus60().ReadXLData_Out(Val(CmbDtAddr.Text)), "通讯状态: 正在读取出线需量...")
        Catch ex As Exception
            SendError("读取出线需量", ex)
        End Try
    End Sub

    Private Sub BntReadZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntReadZero.Click
        Try
            If Not IZeroHsh Is Nothing Then IZeroHsh.Clear()
            SendData(New Modbus60().ReadZero(Val(CmbDtAddr.Text)), "通讯状态: 正在读取电流零点屏蔽值...")
        Catch ex As Exception
            SendError("读取电流零点屏蔽值", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 屏蔽值按电流量程的万分之一写入：原始值 = 屏蔽值 ÷ 电流量程 × 10000；第0个为总屏蔽值，按第1路的量程。
    ''' </summary>
    Private Sub BntWriteZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntWriteZero.Click
        If ChkAllZero.Checked Then
            If txtZero.Text.Trim() = "" Then Call MessageBox.Show("请输入需要设置的屏蔽值") : Exit Sub
            EditDT(DataGridView4, "屏蔽值", IZeroHsh, True, txtZero.Text.Trim())
        Else
            EditDT(DataGridView4, "屏蔽值", IZeroHsh, False, "")
        End If
        If Not IZeroHsh Is Nothing Then IZeroHsh.Clear()
        Try
            If Not IsNumeric(txtZZero.Text) Then
                MessageBox.Show("总屏蔽值必须为数字")
                Exit Sub
            End If
            Dim mv As New Modbus60.ModuleValue
            Dim dt As DataTable = LogicLL.GetDataTable("select * from 量程变比 where 路数< 31 order by 路数 asc")
            mv.IZero(0) = Val(txtZZero.Text) / Val(dt.Rows(0).Item("电流量程").ToString) * 10000
            For i As Integer = 0 To dt.Rows.Count - 1
                mv.IZero(i + 1) = Val(dt.Rows(i).Item("屏蔽值").ToString) / Val(dt.Rows(i).Item("电流量程").ToString) * 10000
            Next
            SendData(New Modbus60().SetIZero(Val(CmbDtAddr.Text), mv), "通讯状态: 正在设置电流零点屏蔽值...")
        Catch ex As Exception
            SendError("设置电流零点屏蔽值", ex)
        End Try
    End Sub

    Private Sub ChkAllZero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllZero.CheckedChanged
        If ChkAllZero.Checked Then
            txtZero.Enabled = True
        Else
            txtZero.Enabled = False
        End If
    End Sub

    Private Sub BtnReadCold2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadCold2.Click
        Try
            ListView1.Items.Clear()
            ' 年月日时取两位数，按BCD发送
            If EquipData.ModName.Trim = "MODBUS84" Then
                SendData(New Modbus84().ReadColdData2(Val(CmbDtAddr.Text), CmbYear.Text, CmbMonth.Text, CmbDay.Text, CmbHour.Text), "通讯状态: 正在读取冻结数据...")
            Else
                SendData(New Modbus60().ReadColdData2(Val(CmbDtAddr.Text), CmbYear.Text, CmbMonth.Text, CmbDay.Text, CmbHour.Text), "通讯状态: 正在读取冻结数据...")
            End If
        Catch ex As Exception
            SendError("读取冻结数据", ex)
        End Try
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Timer2.Enabled = True
    End Sub
#End Region

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

End Class
