' Sends configuration, read and control commands for a multi-channel metering device from button
' clicks on this form. Every handler follows the same path: it picks a frame builder from
' LocalData.EquipData.ModName (Modbus84 for "MODBUS84", Modbus60 for "MODBUS60" or "MODBUS30"),
' builds a byte frame addressed by CmbDtAddr, passes it to LocalData.AddArr, then sends it over
' the serial port, UDP or TCP as chosen in CmbCommModel. The two set handlers first push grid
' edits through EditDT, then load per-channel values from the 量程变比 table into a ModuleValue. The
' pending-edit sets OutUhsh and OutBBhsh are shared with the read handlers, which empty them and
' unbind the grids. No handler waits for a reply here: the serial path only stores a wait time in
' mWaitValue, and the read handlers record the command in LocalData.CommandName.
Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

#Region "公共变量"

#End Region


#Region "设置出线电压"
    ''' <summary>
    ''' Writes outgoing-line voltages in one frame that carries the 电压 column of every row read from
    ''' 量程变比, not only the rows edited in the grid.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim CtValue() As Byte

        ' blnAll first means "apply TxtOutU to every channel"; in the other branch it is reused to
        ' hold whether the user declined the prompt.
        Dim blnAll As Boolean = Me.ChkAllU.Checked
        If blnAll = True Then
            ' In apply-to-all mode an empty box stops here, before anything is edited or sent.
            If Me.TxtOutU.Text.Trim = "" Then MessageBox.Show("请输入需要设置的电压") : Exit Sub
            ' EditDT runs before the table is queried below, so the grid update always comes
            ' first; in this mode OutUhsh is emptied right after.
            Call EditDT(Me.DataGridView3, "电压", OutUhsh, True, Me.TxtOutU.Text.Trim)
            If OutUhsh IsNot Nothing Then OutUhsh.Clear()
        Else
            ' With nothing recorded in OutUhsh the user may still resend the current values;
            ' answering No sets blnAll to True and exits before any frame is built.
            If OutUhsh.Count = 0 Then
                blnAll = MsgBox("未做任何更改，是否继续设置？", vbYesNo) = vbNo
                If blnAll Then Exit Sub
            End If
            Call EditDT(Me.DataGridView3, "电压", OutUhsh, False, "")
        End If

        Try
            ' The model name is trimmed before matching, so trailing spaces in the stored name
            ' still select a builder; "MODBUS60" and "MODBUS30" share the Modbus60 builder.
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim MB As New Modbus84
                    Dim MV As New Modbus84.ModuleValue
                    ' Row i of the result fills channel slot i, so the order in which the rows
                    ' come back decides which channel gets which voltage, and the query gives no
                    ' ORDER BY. An empty table leaves MV as freshly created.
                    Dim StrSQL As String = "select * from 量程变比 "
                    Dim Dt As DataTable = LogicLL.GetDataTable(StrSQL)
                    If Dt.Rows.Count > 0 Then
                        For i As Integer = 0 To Dt.Rows.Count - 1
                            MV.OutU(i) = Dt.Rows(i)("电压").ToString.Trim
                        Next
                    End If
                    ' The device address comes from CmbDtAddr through Val, so an empty or
                    ' non-numeric entry becomes address 0.
                    CtValue = MB.SetOutU(Val(Me.CmbDtAddr.Text), MV)
                Case "MODBUS60", "MODBUS30"
                    Dim MB As New Modbus60
                    Dim MV As New Modbus60.ModuleValue
                    ' Rows whose 路数 is above 60 are left out, for MODBUS30 as well as MODBUS60.
                    Dim StrSQL As String = "select * from 量程变比 where 路数<=60"
                    Dim Dt As DataTable = LogicLL.GetDataTable(StrSQL)
                    If Dt.Rows.Count > 0 Then
                        For i As Integer = 0 To Dt.Rows.Count - 1
                            MV.OutU(i) = Dt.Rows(i)("电压").ToString.Trim
                        Next
                    End If
                    CtValue = MB.SetOutU(Val(Me.CmbDtAddr.Text), MV)
            End Select
            ' The frame is handed to LocalData.AddArr before transmission, whichever transport is
            ' selected.
            LocalData.AddArr(CtValue, True)
            Select Case Me.CmbCommModel.Text
                Case "串口"
                    ' TxtPause holds seconds and is turned into milliseconds; Val reads only the
                    ' leading number, so "1.5" gives 1500 and non-numeric text gives 0.
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied first, so bytes left over from an earlier exchange
                    ' are not read as part of the reply to this frame.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CtValue, 0, CtValue.Length)
                    Me.TL2.Text = "通讯状态: 正在设置出线电压..."
                Case "UDP"
                    ' UDP receives SelectedID converted with Val, while TCP gets it unconverted.
                    UDP.Send(Val(SelectedID), CtValue)
                Case "TCP"
                    TCP.Send(SelectedID, CtValue)
            End Select
        Catch ex As Exception
            ' On the serial transport with the port closed, any failure shows this prompt and
            ' leaves without logging.
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            ' The log entry joins the model name, the operation name, the exception message and
            ' the current time into one string.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置出线电压 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
        ' Reached only when the Try completes or the error has been logged; the early exit in the
        ' Catch for a closed serial port leaves OutUhsh as it was.
        If OutUhsh IsNot Nothing Then OutUhsh.Clear()
    End Sub
#End Region

#Region "设置出线电流变比"
    ''' <summary>
    ''' Same flow as the voltage setter, but for the 电流变比 column, with checkbox ChkAllBB, text
    ''' TxtOutBB, grid DataGridView2 and pending set OutBBhsh.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim CtValue() As Byte
        Dim blnAll As Boolean = Me.ChkAllBB.Checked

        If blnAll = True Then
            If Me.TxtOutBB.Text.Trim = "" Then MessageBox.Show("请输入需要设置的电流变比") : Exit Sub
            Call EditDT(Me.DataGridView2, "电流变比", OutBBhsh, True, Me.TxtOutBB.Text.Trim)
            If OutBBhsh IsNot Nothing Then OutBBhsh.Clear()
        Else
            ' Declining the prompt exits before EditDT runs, so the grid and OutBBhsh stay
            ' untouched.
            If OutBBhsh.Count = 0 Then
                blnAll = MsgBox("未做任何更改，是否继续设置？", vbYesNo) = vbNo
                If blnAll Then Exit Sub
            End If
            Call EditDT(Me.DataGridView2, "电流变比", OutBBhsh, False, "")
        End If
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim MB As New Modbus84
                    Dim MV As New Modbus84.ModuleValue
                    Dim StrSQL As String = "select * from 量程变比"
                    Dim Dt As DataTable = LogicLL.GetDataTable(StrSQL)
                    If Dt.Rows.Count > 0 Then
                        For i As Integer = 0 To Dt.Rows.Count - 1
                            MV.OutIbb(i) = Dt.Rows(i)("电流变比").ToString.Trim
                        Next
                    End If
                    CtValue = MB.SetOutBB(Val(Me.CmbDtAddr.Text), MV)
                Case "MODBUS60", "MODBUS30"
                    Dim MB As New Modbus60
                    Dim MV As New Modbus60.ModuleValue
                    ' Same 60-channel filter as the voltage setter, so ratios for channels above
                    ' 60 are not sent to MODBUS60 or MODBUS30 devices.
                    Dim StrSQL As String = "select * from 量程变比 where 路数<=60"
                    Dim Dt As DataTable = LogicLL.GetDataTable(StrSQL)
                    If Dt.Rows.Count > 0 Then
                        For i As Integer = 0 To Dt.Rows.Count - 1
                            MV.OutIbb(i) = Dt.Rows(i)("电流变比").ToString.Trim
                        Next
                    End If
                    CtValue = MB.SetOutBB(Val(Me.CmbDtAddr.Text), MV)
            End Select
            LocalData.AddArr(CtValue, True)
            Select Case Me.CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CtValue, 0, CtValue.Length)
                    Me.TL2.Text = "通讯状态: 正在设置出线电流变比..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), CtValue)
                Case "TCP"
                    TCP.Send(SelectedID, CtValue)
            End Select
        Catch ex As Exception
            ' As in the voltage setter, this early exit also skips the OutBBhsh.Clear after the
            ' Try.
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置出线电流变比 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
        If OutBBhsh IsNot Nothing Then OutBBhsh.Clear()
    End Sub
#End Region

#Region "读出线变比"
    ''' <summary>
    ''' Requests the outgoing current ratios; only the request is sent here, and the grid's previous
    ''' contents are dropped first.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim CtValue() As Byte
        ' Pending ratio edits are discarded and DataGridView2 is unbound before the request, so
        ' edits made before a read must be made again before the next set.
        If OutBBhsh IsNot Nothing Then OutBBhsh.Clear()
        Me.DataGridView2.DataSource = Nothing

        Try
            ' Stored before the frame is built, so it stays recorded even if building or sending
            ' then fails; the set handlers and the switch and clear commands do not change
            ' CommandName.
            LocalData.CommandName = "读出线变比"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim MB As New Modbus84
                    CtValue = MB.ReadOutBB(Val(Me.CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim MB As New Modbus60
                    CtValue = MB.ReadOutBB(Val(Me.CmbDtAddr.Text))
            End Select
            LocalData.AddArr(CtValue, True)
            Select Case Me.CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CtValue, 0, CtValue.Length)
                    Me.TL2.Text = "通讯状态: 正在读取出线电流变比..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), CtValue)
                Case "TCP"
                    TCP.Send(SelectedID, CtValue)
            End Select
        Catch ex As Exception
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取出线电流变比 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "读出线电压"
    ''' <summary>
    ''' Same as the ratio read, but for the voltage values, with OutUhsh and DataGridView3.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim CtValue() As Byte

        If OutUhsh IsNot Nothing Then OutUhsh.Clear()
        Me.DataGridView3.DataSource = Nothing

        Try
            LocalData.CommandName = "读出线电压"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim MB As New Modbus84
                    CtValue = MB.ReadOutU(Val(Me.CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim MB As New Modbus60
                    CtValue = MB.ReadOutU(Val(Me.CmbDtAddr.Text))
            End Select
            LocalData.AddArr(CtValue, True)
            Select Case Me.CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CtValue, 0, CtValue.Length)
                    Me.TL2.Text = "通讯状态: 正在读取出线电流对应的电压..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), CtValue)
                Case "TCP"
                    TCP.Send(SelectedID, CtValue)
            End Select
        Catch ex As Exception
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取出线电流对应的电压 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "分合闸控制"
    ''' <summary>
    ''' Builds and sends a switch-state frame only after confirmation; the prompt states the current
    ''' state is closed and offers opening it.
    ''' </summary>
    Private Sub POutOn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POutOn0.Click

        Dim myYesNo As Object


        Dim CtValue() As Byte
        Try
            ' Any answer other than Yes leaves the handler without building or sending a frame.
            myYesNo = MsgBox("当前状态为'合'闸，选择 '是'控制为'分'闸；'否'则取消", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "分合闸控制")
            If myYesNo = MsgBoxResult.Yes Then
                Select Case LocalData.EquipData.ModName.Trim
                    Case "MODBUS84"
                        Dim MB As New Modbus84
                        ' Both builders receive the same arguments 0 and False, so the model only
                        ' changes how the frame is encoded.
                        CtValue = MB.SetSwitchState(Val(Me.CmbDtAddr.Text), 0, False)
                    Case "MODBUS60", "MODBUS30"
                        Dim MB As New Modbus60
                        CtValue = MB.SetSwitchState(Val(Me.CmbDtAddr.Text), 0, False)
                End Select
                LocalData.AddArr(CtValue, True)
                Select Case Me.CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(CtValue, 0, CtValue.Length)
                        Me.TL2.Text = "通讯状态: 正在控制继电器输出..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), CtValue)
                    Case "TCP"
                        TCP.Send(SelectedID, CtValue)
                End Select
            End If
        Catch ex As Exception
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "控制继电器输出 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "读继电器状态"
    ''' <summary>
    ''' Requests the relay output state and records the command name first, like the other read
    ''' handlers.
    ''' </summary>
    Private Sub BtnJDQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJDQ.Click
        Dim CtValue() As Byte
        Try
            LocalData.CommandName = "读继电器状态"
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim MB As New Modbus84
                    CtValue = MB.ReadSwitchState(Val(Me.CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim MB As New Modbus60
                    CtValue = MB.ReadSwitchState(Val(Me.CmbDtAddr.Text))
            End Select
            LocalData.AddArr(CtValue, True)
            Select Case Me.CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CtValue, 0, CtValue.Length)
                    Me.TL2.Text = "通讯状态: 正在读取继电器输出状态..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), CtValue)
                Case "TCP"
                    TCP.Send(SelectedID, CtValue)
            End Select
        Catch ex As Exception
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取继电器输出状态 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "设置电能清零"
    ''' <summary>
    ''' Sends the energy-clear frame immediately: unlike the switch control, there is no
    ''' confirmation prompt.
    ''' </summary>
    Private Sub BtnSetDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN.Click
        Dim CtValue() As Byte
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim MB As New Modbus84
                    CtValue = MB.ClearElec(Val(Me.CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim MB As New Modbus60
                    CtValue = MB.ClearElec(Val(Me.CmbDtAddr.Text))
            End Select
            LocalData.AddArr(CtValue, True)
            Select Case Me.CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CtValue, 0, CtValue.Length)
                    Me.TL2.Text = "通讯状态: 正在进行电能清零..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), CtValue)
                Case "TCP"
                    TCP.Send(SelectedID, CtValue)
            End Select
        Catch ex As Exception
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then MessageBox.Show("请先打开串口") : Exit Sub
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "进行电能清零 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region


End Class
