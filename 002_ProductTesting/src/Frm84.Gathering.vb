' Collects meter readings on this form in three ways: a manual read, a timer-driven read and a
' count-driven read. Each builds a request frame for the chosen meter address, using a protocol
' driver picked by the module name. The frame is then sent over the serial port, UDP or TCP,
' according to the communication mode box. LoopModNum is the shared cursor into ModAddr: in loop
' mode it walks every address and wraps to 0, otherwise it follows the address combo. The start
' and stop buttons switch IsStopGather and the TimReadData timer together. The remaining handlers
' stop searches, save the storage interval and open the history dialog.
Imports Aspose.Cells
Imports Common.SoftKeyWin

Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

#Region "变量"
    '工作逻辑

    '当前选择的ID
    '等待时间
    '是否停止搜索

    '是否暂停采集
    '采集间隔时间
#End Region

#Region "搜索面板"
    ''' <summary>
    ''' Ends the single search by raising IsStopSingleSearch and restores the start button and both
    ''' radio buttons so the search mode can be picked again.
    ''' </summary>
    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False

        RadioButton1.Enabled = True
        RadioButton2.Enabled = True

        IsStopSingleSearch = True

        Lblinf.Text = "已停止搜索"
    End Sub
    ''' <summary>
    ''' Stops the range search by disabling TimSearchData and unlocks the start and stop address
    ''' boxes for editing.
    ''' </summary>
    Private Sub BtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        TimSearchData.Enabled = False

        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub
#End Region

    ''' <summary>
    ''' Sends one read request for the address selected in the combo, with no loop and no timer.
    ''' </summary>
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            Dim b_array() As Byte = Nothing

            ' A combo with no selection gives index -1, so indexing ModAddr throws and control
            ' goes to the Catch.
            LoopModNum = CmbDtAddr.SelectedIndex

            LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"

            ' Only MODBUS84, MODBUS60 and MODBUS30 send anything; any other module name falls
            ' through and the handler returns without a request. Modbus60 builds the frame for
            ' both MODBUS60 and MODBUS30.
            Select Case EquipData.ModName.Trim
                Case "MODBUS84"
                    Dim lhg As New Modbus84
                    b_array = lhg.ReadData(ModAddr(LoopModNum))
                    AddArr(b_array, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' The pause box is in seconds: "2" gives 2000, and a non-numeric entry
                            ' gives 0 through Val. UDP and TCP do not set mWaitValue, so they
                            ' reuse the value left by the last serial send.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Both buffers are cleared first so bytes left from an earlier
                            ' exchange are not read as part of this reply.
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(b_array, 0, b_array.Length)
                            TL2.Text = "通讯状态: 正在采集参数..."
                        Case "UDP"
                            ' UDP takes the selected ID as a number through Val, while TCP is
                            ' passed SelectedID unchanged.
                            Me.UDP.Send(Val(Me.SelectedID), b_array)
                        Case "TCP"
                            Me.TCP.Send(Me.SelectedID, b_array)
                    End Select
                    ' With a pause of 2 seconds, Delay receives 3000; the extra 1000 applies on
                    ' every link.
                    Delay(mWaitValue + 1000)
                Case "MODBUS60", "MODBUS30"
                    Dim lhg As New Modbus60
                    b_array = lhg.ReadData(ModAddr(LoopModNum))
                    AddArr(b_array, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(b_array, 0, b_array.Length)
                            TL2.Text = "通讯状态: 正在采集参数..."
                        Case "UDP"
                            Me.UDP.Send(Val(Me.SelectedID), b_array)
                        Case "TCP"
                            Me.TCP.Send(Me.SelectedID, b_array)
                    End Select
                    Delay(mWaitValue + 1000)
            End Select

        Catch ex As Exception
            ' On the serial link, any failure shows this prompt when the serial port is closed, and
            ' in that case nothing is logged.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "手动读取参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a pass only when count is a multiple of AcqInterval. With AcqInterval 5, counts 5 and
    ''' 10 run and count 7 does nothing. Each pass sends two frames to one address, ReadData and
    ''' then ReadElec, using a DTSD206 or DTSD106 driver.
    ''' </summary>
    Private Sub Interval(ByVal count As Integer)
        Try
            Dim b_array() As Byte = Nothing
            ' lhg is late-bound so that either driver can be called through ReadData and ReadElec.
            ' Any other module name leaves it Nothing, so the call throws and the Catch ends
            ' this pass without sending.
            Dim lhg
            If count Mod AcqInterval = 0 Then
                ' This check is needed here too, because the two labels below index ModAddr before
                ' the inner loop-mode check runs.
                If CheckXunHuan.Checked AndAlso LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                If CheckXunHuan.Checked Then
                    ' LoopModNum is increased after each pass and can run one past the end. With
                    ' three addresses (0..2), it reaches 3 after index 2 and is reset to 0
                    ' before ModAddr is indexed.
                    If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                    ' Moves the combo to the address being read, so the selection shows the
                    ' current meter during the loop.
                    CmbDtAddr.SelectedIndex = LoopModNum

                    Select Case EquipData.ModName.Trim
                        Case "LCDGDTSD206"
                            lhg = New MIVOTIX_DTSD206Driver
                        Case "LCDGDTSD106"
                            lhg = New MIVOTIX_DTSD106Driver
                    End Select
                    b_array = lhg.ReadData(ModAddr(LoopModNum))
                    AddArr(b_array, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(b_array, 0, b_array.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            Me.UDP.Send(Val(Me.SelectedID), b_array)
                        Case "TCP"
                            Me.TCP.Send(Me.SelectedID, b_array)
                    End Select

                    Delay(mWaitValue + 1000)
                    ' Stopping only disables the timer; the ReadElec frame below is still sent in
                    ' this pass.
                    If IsStopGather Then TimReadData.Enabled = False
                    b_array = lhg.ReadElec(ModAddr(LoopModNum))
                    AddArr(b_array, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(b_array, 0, b_array.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            Me.UDP.Send(Val(Me.SelectedID), b_array)
                        Case "TCP"
                            Me.TCP.Send(Me.SelectedID, b_array)
                    End Select
                    ' The cursor advances only after both frames are sent, so the next pass reads
                    ' the next address.
                    LoopModNum = LoopModNum + 1
                    Delay(mWaitValue + 1000)
                Else
                    ' Without loop mode, each pass rereads the combo, so changing the selection
                    ' changes the target of the next pass.
                    LoopModNum = CmbDtAddr.SelectedIndex

                    Select Case EquipData.ModName.Trim
                        Case "LCDGDTSD206"
                            lhg = New MIVOTIX_DTSD206Driver
                        Case "LCDGDTSD106"
                            lhg = New MIVOTIX_DTSD106Driver
                    End Select
                    b_array = lhg.ReadData(ModAddr(LoopModNum))
                    AddArr(b_array, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(b_array, 0, b_array.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            Me.UDP.Send(Val(Me.SelectedID), b_array)
                        Case "TCP"
                            Me.TCP.Send(Me.SelectedID, b_array)
                    End Select

                    ' Only 200 ms are added between the two frames here, against 1000 in loop
                    ' mode, so the second request follows the first more closely.
                    Delay(mWaitValue + 200)

                    b_array = lhg.ReadElec(ModAddr(LoopModNum))
                    AddArr(b_array, True)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(b_array, 0, b_array.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            Me.UDP.Send(Val(Me.SelectedID), b_array)
                        Case "TCP"
                            Me.TCP.Send(Me.SelectedID, b_array)
                    End Select
                    Delay(mWaitValue + 1000)
                End If
            End If
        Catch ex As Exception
            TL2.Text = "通讯状态: " & ex.Message
            RecordError(EquipData.ModName.Trim & "循环读取参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#Region "电参数信息"
    ''' <summary>
    ''' Each tick sends one ReadData frame; no ReadElec frame is sent here.
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            ' The flag is tested before anything is sent, so a tick that fires after a stop ends
            ' the timer without a request.
            If IsStopGather Then
                TimReadData.Enabled = False
                Exit Sub
            End If

            Dim b_array() As Byte = Nothing
            If CheckXunHuan.Checked Then
                ' This guards against ModAddr shrinking while the cursor still points past its new
                ' end.
                If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                CmbDtAddr.SelectedIndex = LoopModNum

                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                ' Any other module name leaves b_array as Nothing; on the serial link, reading its
                ' Length then throws into the Catch.
                Select Case EquipData.ModName.Trim
                    Case "MODBUS84"
                        Dim lhg As New Modbus84
                        b_array = lhg.ReadData(ModAddr(LoopModNum))

                    Case "MODBUS60", "MODBUS30"
                        Dim lhg As New Modbus60
                        b_array = lhg.ReadData(ModAddr(LoopModNum))
                End Select
                AddArr(b_array, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(b_array, 0, b_array.Length)
                        TL2.Text = "通讯状态: 正在采集参数..."
                    Case "UDP"
                        Me.UDP.Send(Val(Me.SelectedID), b_array)
                    Case "TCP"
                        Me.TCP.Send(Me.SelectedID, b_array)
                End Select
                Delay(mWaitValue + 1000)
                ' The cursor wraps with Mod: with three addresses, after index 2 it becomes (2 +
                ' 1) Mod 3 = 0.
                LoopModNum = (LoopModNum + 1) Mod (UBound(ModAddr) + 1)
            Else
                LoopModNum = CmbDtAddr.SelectedIndex

                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"

                Select Case EquipData.ModName.Trim
                    Case "MODBUS84"
                        Dim lhg As New Modbus84
                        b_array = lhg.ReadData(ModAddr(LoopModNum))
                    Case "MODBUS60", "MODBUS30"
                        Dim lhg As New Modbus60
                        b_array = lhg.ReadData(ModAddr(LoopModNum))
                End Select
                AddArr(b_array, True)

                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(b_array, 0, b_array.Length)
                        TL2.Text = "通讯状态: 正在采集参数..."
                    Case "UDP"
                        Me.UDP.Send(Val(Me.SelectedID), b_array)
                    Case "TCP"
                        Me.TCP.Send(Me.SelectedID, b_array)
                End Select
                Delay(mWaitValue + 1000)
            End If
        Catch ex As Exception
            TL2.Text = "通讯状态: " & ex.Message
            RecordError(EquipData.ModName.Trim & "定时读取参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Starts timed collection and locks the manual read, loop checkbox, history link and save
    ''' group, so loop mode and stored settings stay fixed while the timer runs.
    ''' </summary>
    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True

        TimReadData.Enabled = True
        IsStopGather = False

        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub
    ''' <summary>
    ''' Reverses every change made when collection starts, so the two handlers must be kept in step
    ''' when controls are added.
    ''' </summary>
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
    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub
    ''' <summary>
    ''' Writes the chosen unit and the interval text into every row of the storage settings table,
    ''' then saves the table through Logic.Edit.
    ''' </summary>
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim Sql As String = "select * from 存储设置 "
        Dim Dt As DataTable = Logic.GetDataTable(Sql)
        ' An empty table saves nothing and shows no message.
        If Dt.Rows.Count > 0 Then
            For Each Dr As DataRow In Dt.Rows
                ' Hour is stored only when hour is checked and minute is not; every other
                ' combination stores minute.
                If RbtnHour.Checked And RbtnMinute.Checked = False Then
                    Dr("存储类型") = "小时"
                Else
                    Dr("存储类型") = "分钟"
                End If
                Dr("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(Dt)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub
    ''' <summary>
    ''' Clamps the interval to at least 1: an empty box, "abc" or "0.5" all give a Val below 1 and
    ''' become "1". The resulting second TextChanged then sees 1 and leaves it.
    ''' </summary>
    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then TxtSaveSpan.Text = 1
    End Sub
#End Region

End Class
