' Reads and writes an LCPDM48A device's outgoing current ratios and matching voltages, switches
' its relay output, clears its energy count and reads its clock, each from a button on this form.
' Every handler follows one path: it takes a byte frame from a Modbus48 method for the address in
' CmbDtAddr, passes it to AddArr, then sends it over the serial port, UDP or TCP according to
' CmbCommModel. The read handlers set the shared CommandName first, and the ratio and voltage
' reads also empty OutBBhsh or OutUhsh and unbind their grids. The write handlers run EditDT and
' then gather their values from the 量程变比48 table. A failure shows a prompt to open the port only
' when serial is chosen and the port is closed; otherwise it goes to RecordError.
Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

#Region "模块层 对象声明  483"

    '服务器


    '模块层 声明
    '电流变比
    '电压定值

#End Region

#Region "读取出线电压"

    '' 读出线电流变比
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        '先清空之前的数据,即保证读到的是当前的实际数据
        If OutBBhsh IsNot Nothing Then OutBBhsh.Clear()
        ' The grid is unbound as well, so until a reply arrives it shows no rows rather than the
        ' previous ones.
        DataGridView2.DataSource = Nothing

        Try

            ' CommandName is assigned before the frame is sent; the ratio, voltage,
            ' relay-switching and energy-clearing handlers assign none, so after them it keeps its
            ' last value.
            CommandName = "读出线变比"
            ' Only the LCPDM48A model is handled; for any other model name nothing is built or
            ' sent and no message appears.
            Select Case EquipData.ModName.Trim
                Case "LCPDM48A"

                    Dim g As New Modbus48
                    ' Val reads only the leading number of the address box, so "3" and "3abc" both
                    ' give 3, and an empty or non-numeric box gives 0.
                    Dim bteDZ() As Byte = g.ReadOutBB(Val(CmbDtAddr.Text))
                    AddArr(bteDZ, True)
                    ' The transport is chosen by the exact text of CmbCommModel; any text other
                    ' than these three cases sends nothing and raises no error.
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' The pause box is scaled by 1000 into mWaitValue, so 0.5 becomes 500;
                            ' only the serial path updates it.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                            SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                            SerialPort1.Write(bteDZ, 0, bteDZ.Length)
                            ' Only the serial path updates the status label; UDP and TCP sends
                            ' leave it as it was.
                            TL2.Text = "通讯状态: 正在读取出线电流变比..."
                        Case "UDP"
                            ' UDP takes the selected ID through Val as a number, while TCP on the
                            ' next branch receives SelectedID unchanged.
                            UDP.Send(Val(SelectedID), bteDZ)
                        Case "TCP"
                            TCP.Send(SelectedID, bteDZ)
                    End Select

            End Select

        Catch ex As Exception
            ' A closed serial port is reported to the user when the serial transport was chosen;
            ' any other failure only goes to the error log.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                ' Each log entry joins the model name, the action, the exception message and the
                ' current time as text.
                RecordError(EquipData.ModName.Trim & "读取出线电流变比 报错:" & ex.Message & "时间:" & Now.ToString)
            End If

            Exit Sub
        End Try

    End Sub

    ''读出对应电压 
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Same read pattern as the ratio button: clear OutUhsh, unbind DataGridView3, then send
        ' one frame built by ReadOutU.
        If Not OutUhsh Is Nothing Then OutUhsh.Clear()
        DataGridView3.DataSource = Nothing

        Try
            CommandName = "读出线电压"
            Select Case EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim g As New Modbus48
                    Dim bteVBBH() As Byte = g.ReadOutU(Val(CmbDtAddr.Text))
                    AddArr(bteVBBH, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                            SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                            SerialPort1.Write(bteVBBH, 0, bteVBBH.Length)
                            TL2.Text = "通讯状态: 正在读取出线电流对应的电压..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bteVBBH)
                        Case "TCP"
                            TCP.Send(SelectedID, bteVBBH)
                    End Select


            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取出线电流对应的电压 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
            Exit Sub
        End Try

    End Sub
#End Region

#Region "设置出线电压"

    '设置出线电流变比
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' With ChkAllBB checked, the text in TxtOutBB goes to EditDT with the flag True and the
        ' change record is then cleared; an empty box stops the handler before anything is edited
        ' or sent.
        If ChkAllBB.Checked = True Then
            If TxtOutBB.Text.Trim = "" Then
                MessageBox.Show("请输入需要设置的电流变比")
                Exit Sub
            Else

                '赋值
                EditDT(DataGridView2, "电流变比", OutBBhsh, True, TxtOutBB.Text.Trim)
                If OutBBhsh IsNot Nothing Then OutBBhsh.Clear() '清空变色记录
            End If
        Else
            ' Unchecked, an empty OutBBhsh means no cell was recorded as changed, so the user must
            ' confirm before the frame is still built from every table row; answering No ends the
            ' handler.
            If OutBBhsh.Count = 0 Then
                If MsgBox("未做任何更改，是否继续设置？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If

            End If
            '赋值
            EditDT(DataGridView2, "电流变比", OutBBhsh, False, "")
        End If

        Try
            Dim bteCJValue() As Byte
            Select Case EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim Modbus48 As New Modbus48
                    Dim ModuleValue As New Modbus48.ModuleValue

                    ' EditDT has already run when this query is made, and the frame is built only
                    ' from the query result, not from the grid itself.
                    Dim SqlStr As String = "select * from 量程变比48"
                    Dim DT As DataTable = LogicLL.GetDataTable(SqlStr)

                    If DT.Rows.Count > 0 Then
                        ' Row Hh fills slot Hh of OutIbb in table order, so three rows fill slots
                        ' 0, 1 and 2; an empty table leaves ModuleValue as newly constructed.
                        For Hh As Integer = 0 To DT.Rows.Count - 1
                            ModuleValue.OutIbb(Hh) = DT.Rows(Hh)("电流变比").ToString.Trim
                        Next Hh
                    End If

                    ' The address goes through Val as in the read handlers, and the frame then
                    ' takes the same AddArr and transport path.
                    bteCJValue = Modbus48.SetOutBB(Val(CmbDtAddr.Text), ModuleValue)
            End Select

            AddArr(bteCJValue, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                    SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                    SerialPort1.Write(bteCJValue, 0, bteCJValue.Length)
                    TL2.Text = "通讯状态: 正在设置出线电流变比..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bteCJValue)
                Case "TCP"
                    TCP.Send(SelectedID, bteCJValue)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "设置出线电流变比 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
          
            ' Leaving here skips the clear at the end, so after a failed send OutBBhsh still holds
            ' the changed-cell record for another attempt.
            Exit Sub
        End Try

        '清空数据 每次发送完毕后使用
        If OutBBhsh IsNot Nothing Then OutBBhsh.Clear()

    End Sub

    '设置电压
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        ' Mirrors the ratio setter, using ChkAllU, TxtOutU, OutUhsh and DataGridView3 and writing
        ' the "电压" column.
        If ChkAllU.Checked = True Then
            If TxtOutU.Text.Trim = "" Then
                MessageBox.Show("请输入需要设置的电压")
                Exit Sub
            Else

                EditDT(DataGridView3, "电压", OutUhsh, True, TxtOutU.Text.Trim)
                If OutUhsh IsNot Nothing Then OutUhsh.Clear() '清空变色记录
            End If
        Else
            If OutUhsh.Count = 0 Then
                If MsgBox("未做任何更改，是否继续设置？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If

            End If

            EditDT(DataGridView3, "电压", OutUhsh, False, "")
        End If

        Try
            Dim bteCJValue() As Byte
            Select Case EquipData.ModName.Trim
                Case "LCPDM48A"

                    Dim Modbus48 As New Modbus48
                    Dim ModuleValue As New Modbus48.ModuleValue


                    Dim SqlStr As String = "select * from 量程变比48"
                    Dim DT As DataTable = LogicLL.GetDataTable(SqlStr)

                    If DT.Rows.Count > 0 Then
                        For Hh As Integer = 0 To DT.Rows.Count - 1
                            ' Voltages come from the same 量程变比48 table as the ratios, read from
                            ' its "电压" column into OutU by row index.
                            ModuleValue.OutU(Hh) = DT.Rows(Hh)("电压").ToString.Trim
                        Next Hh
                    End If

                    ' SetOutU builds the frame for the address; the send and error handling below
                    ' match the ratio setter.
                    bteCJValue = Modbus48.SetOutU(Val(CmbDtAddr.Text), ModuleValue)

            End Select

            AddArr(bteCJValue, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                    SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                    SerialPort1.Write(bteCJValue, 0, bteCJValue.Length)
                    TL2.Text = "通讯状态: 正在设置出线电压..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bteCJValue)
                Case "TCP"
                    TCP.Send(SelectedID, bteCJValue)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "设置出线电压 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
            ' As in the ratio setter, an exception skips the final clear, so OutUhsh keeps its
            ' record.
            Exit Sub
        End Try

        '清空数据 每次发送完毕后使用
        If OutUhsh IsNot Nothing Then OutUhsh.Clear()


    End Sub

#End Region

#Region "DO控制"

    '读继电器输出状态
    Private Sub BtnJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJDQ.Click

        Try
            ' Labels the relay-state read before sending, as the other read handlers do; unlike
            ' them, no grid or record is cleared here.
            CommandName = "读继电器状态"
            Select Case EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim g As New Modbus48
                    Dim bteDOCtrl() As Byte = g.ReadSwitchState(Val(CmbDtAddr.Text))
                    AddArr(bteDOCtrl, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                            SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                            SerialPort1.Write(bteDOCtrl, 0, bteDOCtrl.Length)
                            TL2.Text = "通讯状态: 正在读取继电器输出状态..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bteDOCtrl)
                        Case "TCP"
                            TCP.Send(SelectedID, bteDOCtrl)
                    End Select

            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取继电器输出状态 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
          
            Exit Sub
        End Try
    End Sub

    '合
    Private Sub POutOn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOn0.Click

        Try

            ' The prompt assumes the relay is currently 合 and offers to switch it to 分; only Yes
            ' builds and sends a frame, and No does nothing.
            Dim regResult = MsgBox("当前状态为'合'闸，选择 '是'控制为'分'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If regResult = MsgBoxResult.Yes Then
                Dim bteCJValue() As Byte
                Select Case EquipData.ModName.Trim
                    Case "LCPDM48A"
                        Dim Modbus48 As New Modbus48
                        ' SetSwitchState gets 0 as its second argument and False here, while the 分
                        ' button passes True with the same 0.
                        bteCJValue = Modbus48.SetSwitchState(Val(CmbDtAddr.Text), 0, False)
                End Select

                AddArr(bteCJValue, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                        SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                        SerialPort1.Write(bteCJValue, 0, bteCJValue.Length)
                        TL2.Text = "通讯状态: 正在控制继电器输出..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), bteCJValue)
                    Case "TCP"
                        TCP.Send(SelectedID, bteCJValue)
                End Select
            End If

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "控制继电器输出 报错:" & ex.Message & "时间:" & Now.ToString)
            End If

            Exit Sub
        End Try

    End Sub

    '分
    Private Sub POutOff0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOff0.Click

        Try
            ' The mirror of the button above: the prompt assumes 分 and offers 合, and only Yes
            ' sends.
            Dim regResult = MsgBox("当前状态为'分'闸，选择 '是'控制为'合'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If regResult = MsgBoxResult.Yes Then
                Dim bteCJValue() As Byte
                Select Case EquipData.ModName.Trim
                    Case "LCPDM48A"
                        Dim Modbus48 As New Modbus48
                        bteCJValue = Modbus48.SetSwitchState(Val(CmbDtAddr.Text), 0, True)
                End Select

                AddArr(bteCJValue, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                        SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                        SerialPort1.Write(bteCJValue, 0, bteCJValue.Length)
                        TL2.Text = "通讯状态: 正在控制继电器输出..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), bteCJValue)
                    Case "TCP"
                        TCP.Send(SelectedID, bteCJValue)
                End Select
            End If

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "控制继电器输出 报错:" & ex.Message & "时间:" & Now.ToString)
            End If

            Exit Sub
        End Try


    End Sub

    '密码
    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click

        ' UCase upper-cases the typed text before it is compared with the fixed string, so letter
        ' case in the box doesn't matter; a match enables Panel1, and any other entry disables it
        ' again even if an earlier attempt had enabled it.
        If UCase(TxtPWD.Text) = "PASSWORD_PLACEHOLDER" Then
            Panel1.Enabled = True
        Else
            Panel1.Enabled = False
        End If
    End Sub

#End Region

#Region "电能清零"
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Try
            ' The same fixed string guards energy clearing; any entry that differs after
            ' upper-casing ends the handler before a frame is built.
            Dim Pwd = InputBox("请正确输入密码：", "密码输入", "")
            If UCase(Pwd) <> "PASSWORD_PLACEHOLDER" Then Exit Sub

            Dim bteCJValue() As Byte
            Select Case EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim Modbus48 As New Modbus48
                    ' ClearElec supplies the frame; this handler sets no CommandName and sends
                    ' through the same transport switch as the others.
                    bteCJValue = Modbus48.ClearElec(Val(CmbDtAddr.Text))

                    AddArr(bteCJValue, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                            SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                            SerialPort1.Write(bteCJValue, 0, bteCJValue.Length)
                            TL2.Text = "通讯状态: 正在进行电能清零..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bteCJValue)
                        Case "TCP"
                            TCP.Send(SelectedID, bteCJValue)
                    End Select

            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "进行电能清零 报错:" & ex.Message & "时间:" & Now.ToString)
            End If

            Exit Sub
        End Try

    End Sub

#End Region

#Region "设置时钟"
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Each box shows two digits: the year keeps its last two, and the others get "00" prefixed
        ' and keep the right two, so month 7 gives "007" then "07", while 12 gives "0012" then
        ' "12".
        TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim, 2)
        TxtMonth.Text = Microsoft.VisualBasic.Right("00" & Now.Month.ToString.Trim, 2)
        TxtDay.Text = Microsoft.VisualBasic.Right("00" & Now.Day.ToString.Trim, 2)
        TxtHour.Text = Microsoft.VisualBasic.Right("00" & Now.Hour.ToString.Trim, 2)
        TxtMinute.Text = Microsoft.VisualBasic.Right("00" & Now.Minute.ToString.Trim, 2)
        TxtSecond.Text = Microsoft.VisualBasic.Right("00" & Now.Second.ToString.Trim, 2)
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ' CheckedChanged fires both when the option is checked and when it is unchecked, and
        ' either way stops Timer2, so the time boxes stop following the PC clock; nothing in this
        ' class restarts it.
        Timer2.Enabled = False
    End Sub

    '读时钟
    Private Sub BtnReadTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadTime208.Click

        Try
            CommandName = "读时钟"
            Select Case EquipData.ModName.Trim
                Case "LCPDM48A"
                    Dim g As New Modbus48
                    ' ReadTime builds the clock-read frame for the address, after CommandName is
                    ' set to 读时钟.
                    Dim bteDOCtrl() As Byte = g.ReadTime(Val(CmbDtAddr.Text))
                    AddArr(bteDOCtrl, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()  ' 先清空缓冲区
                            SerialPort1.DiscardOutBuffer() ' 先清空缓冲区 
                            SerialPort1.Write(bteDOCtrl, 0, bteDOCtrl.Length)
                            TL2.Text = "通讯状态: 正在读取设备时钟..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bteDOCtrl)
                        Case "TCP"
                            TCP.Send(SelectedID, bteDOCtrl)
                    End Select

                    ' The handler then waits for the pause plus 1000 more, so a pause of 2 gives
                    ' Delay(3000); on UDP or TCP mWaitValue is not refreshed here, so the wait
                    ' uses whatever value it last held.
                    Delay(mWaitValue + 1000)

            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取设备时钟 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
          
            Exit Sub
        End Try

    End Sub

#End Region

End Class
