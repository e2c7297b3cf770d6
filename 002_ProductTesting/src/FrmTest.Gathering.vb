' Polls meters for electrical parameters and energy, and sends one-off manual reads. A driver
' picked by LocalData.EquipData.ModName builds each request frame, which goes to LocalData.AddArr
' and is then sent over the link named in CmbCommModel (serial, UDP or TCP), followed by a wait in
' LocalData.Delay. TimReadData_Tick and Interval send two frames per address, ReadData first and
' then ReadElec. In loop mode (CheckXunHuan) the shared index LoopModNum steps through
' LocalData.ModAddr; otherwise it follows the selection in CmbDtAddr. The start and stop buttons
' drive TimReadData and the shared IsStopGather flag.
Imports System.Threading

Partial Public Class FrmTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when count is a multiple of AcqInterval. For example, with AcqInterval 5, counts
    ''' 5, 10 and 15 send requests and every other count returns at once. An AcqInterval of 0 makes
    ''' Mod throw, and the Catch then ends the call silently. Each active call sends a ReadData
    ''' frame and then a ReadElec frame for the address at LoopModNum, waiting after each one.
    ''' </summary>
    Private Sub Interval(ByVal count As Integer)
        Try
            If count Mod AcqInterval = 0 Then
                ' The loop branch increments LoopModNum after each address, so it can sit one past
                ' the end here. With three addresses (UBound 2), a value of 3 is reset to 0 before
                ' ModAddr is indexed for the labels.
                If CheckXunHuan.Checked AndAlso LoopModNum > UBound(LocalData.ModAddr) Then LoopModNum = 0
                Me.LblDCS.Text = "电参数信息：" & Trim(LocalData.ModAddr(LoopModNum)) & "号地址"
                Me.LblDN.Text = "电能信息：" & Trim(LocalData.ModAddr(LoopModNum)) & "号地址"
                If CheckXunHuan.Checked Then
                    If LoopModNum > UBound(LocalData.ModAddr) Then
                        LoopModNum = 0
                    End If
                    ' Moves the address combo to the address being polled, so the display follows
                    ' the loop.
                    Me.CmbDtAddr.SelectedIndex = LoopModNum
                    Dim mData() As Byte = Nothing
                    ' Declared as Object, so the ReadData and ReadElec calls below are resolved at
                    ' run time on whichever driver type was created.
                    Dim MIVOTIXDrive As Object = Nothing
                    Select Case LocalData.EquipData.ModName.Trim()
                        Case "LCDGDTSD206", "LCDGDTSD207"
                            MIVOTIXDrive = New MIVOTIX_DTSD206Driver()
                        Case "LCDGDTSD106"
                            MIVOTIXDrive = New MIVOTIX_DTSD106Driver()
                    End Select
                    mData = MIVOTIXDrive.ReadData(LocalData.ModAddr(LoopModNum))
                    ' Each outgoing frame is handed to LocalData.AddArr before it is written to
                    ' the link.
                    LocalData.AddArr(mData, True)
                    Select Case Me.CmbCommModel.Text
                        Case "串口"
                            ' Val reads the pause box as seconds, so "1.5" gives 1500 ms and
                            ' non-numeric text gives 0. mWaitValue changes only on the serial
                            ' path, so UDP and TCP reuse the last value it held.
                            mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                            ' Clearing both buffers drops bytes left from an earlier exchange, so
                            ' they cannot mix with the reply to this frame.
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(mData, 0, mData.Length)
                            Me.TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"

                            ' UDP receives SelectedID as a number through Val, while TCP below
                            ' receives it unchanged.
                            UDP.Send(Val(SelectedID), mData)
                        Case "TCP"

                            TCP.Send(SelectedID, mData)
                    End Select
                    ' The wait before the energy request is the pause plus 1000 ms, e.g. a pause
                    ' of 2 gives 3000 ms.
                    LocalData.Delay(mWaitValue + 1000)

                    ' A stop requested during the wait disables the timer, but this call still
                    ' goes on to send the energy frame.
                    If IsStopGather Then
                        TimReadData.Enabled = False
                    End If

                    mData = MIVOTIXDrive.ReadElec(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(mData, True)
                    Select Case Me.CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(mData, 0, mData.Length)
                            Me.TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"

                            UDP.Send(Val(SelectedID), mData)
                        Case "TCP"

                            TCP.Send(SelectedID, mData)
                    End Select
                    ' Moves to the next address; the check at the top of the next active call
                    ' wraps it back to 0 past the end.
                    LoopModNum = LoopModNum + 1

                    LocalData.Delay(mWaitValue + 1000)
                Else
                    ' Outside loop mode the address comes from the combo. If nothing is selected,
                    ' SelectedIndex is -1, indexing ModAddr throws, and the Catch ends the call.
                    LoopModNum = Me.CmbDtAddr.SelectedIndex
                    Dim mData() As Byte = Nothing
                    Dim MIVOTIXDrive As Object = Nothing
                    Select Case LocalData.EquipData.ModName.Trim()
                        Case "LCDGDTSD206", "LCDGDTSD207"
                            MIVOTIXDrive = New MIVOTIX_DTSD206Driver()
                        Case "LCDGDTSD106"
                            MIVOTIXDrive = New MIVOTIX_DTSD106Driver()
                    End Select
                    mData = MIVOTIXDrive.ReadData(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(mData, True)
                    Select Case Me.CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(mData, 0, mData.Length)
                            Me.TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"

                            UDP.Send(Val(SelectedID), mData)
                        Case "TCP"

                            TCP.Send(SelectedID, mData)
                    End Select

                    ' In this branch the gap between the two frames is only the pause plus 200 ms.
                    LocalData.Delay(mWaitValue + 200)

                    mData = MIVOTIXDrive.ReadElec(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(mData, True)
                    Select Case Me.CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(mData, 0, mData.Length)
                            Me.TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"

                            UDP.Send(Val(SelectedID), mData)
                        Case "TCP"

                            TCP.Send(SelectedID, mData)
                    End Select

                    LocalData.Delay(mWaitValue + 1000)
                End If

            End If

        Catch ex As Exception
            ' Any exception ends the call with no message and no log entry.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Handles one full poll of one address per tick, with the parameter frame, a wait, the energy
    ''' frame and a second wait. Unlike Interval it also accepts the LCDGDTSD208 model, and it
    ''' creates a separately typed driver for each request.
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            ' Checking the flag first means a tick that arrives after a stop sends nothing and
            ' keeps the timer off.
            If IsStopGather Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked Then
                If LoopModNum > UBound(LocalData.ModAddr) Then
                    LoopModNum = 0
                End If
                Me.CmbDtAddr.SelectedIndex = LoopModNum
                Me.LblDCS.Text = "电参数信息：" & Trim(LocalData.ModAddr(LoopModNum)) & "号地址"
                Me.LblDN.Text = "电能信息：" & Trim(LocalData.ModAddr(LoopModNum)) & "号地址"
                Dim mData() As Byte = Nothing
                Select Case LocalData.EquipData.ModName.Trim()
                    Case "LCDGDTSD206", "LCDGDTSD207"
                        ' Each case declares its own typed local, so the driver call here is bound
                        ' at compile time.
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD206Driver()
                        mData = MIVOTIXDrive.ReadData(LocalData.ModAddr(LoopModNum))
                    Case "LCDGDTSD106"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD106Driver()
                        mData = MIVOTIXDrive.ReadData(LocalData.ModAddr(LoopModNum))
                    Case "LCDGDTSD208"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD208Driver
                        mData = MIVOTIXDrive.ReadData(LocalData.ModAddr(LoopModNum))
                End Select
                ' If ModName matches none of the three cases, mData is still Nothing here. Any
                ' exception from this point on, as a closed port's, ends the tick in the Catch.
                LocalData.AddArr(mData, True)
                Select Case Me.CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(mData, 0, mData.Length)
                        Me.TL2.Text = "通讯状态: 正在采集电参数..."
                    Case "UDP"

                        UDP.Send(Val(SelectedID), mData)
                    Case "TCP"

                        TCP.Send(SelectedID, mData)
                End Select
                ' Waits the pause plus 800 ms before asking the same address for energy.
                LocalData.Delay(mWaitValue + 800)

                ' A stop during the wait disables the timer, yet the energy frame for this address
                ' is still sent below.
                If IsStopGather Then
                    TimReadData.Enabled = False
                End If

                Select Case LocalData.EquipData.ModName.Trim()
                    Case "LCDGDTSD206", "LCDGDTSD207"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD206Driver()
                        mData = MIVOTIXDrive.ReadElec(LocalData.ModAddr(LoopModNum))
                    Case "LCDGDTSD106"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD106Driver()
                        mData = MIVOTIXDrive.ReadElec(LocalData.ModAddr(LoopModNum))
                    Case "LCDGDTSD208"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD208Driver()
                        mData = MIVOTIXDrive.ReadElec(LocalData.ModAddr(LoopModNum))
                End Select

                LocalData.AddArr(mData, True)
                Select Case Me.CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(mData, 0, mData.Length)
                        ' The status text now names the energy read rather than the parameter
                        ' read.
                        Me.TL2.Text = "通讯状态: 正在采集电能..."
                    Case "UDP"

                        UDP.Send(Val(SelectedID), mData)
                    Case "TCP"

                        TCP.Send(SelectedID, mData)
                End Select
                ' The longest wait in the cycle, pause plus 1500 ms, comes after the energy frame
                ' and before the address advances.
                LocalData.Delay(mWaitValue + 1500)
                ' The modulo keeps the index in range. With three addresses (UBound 2), index 2
                ' becomes (2+1) Mod 3 = 0, so the next tick starts over at the first address.
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            Else
                ' Manual mode never advances LoopModNum, so every tick polls the address currently
                ' selected in the combo.
                LoopModNum = Me.CmbDtAddr.SelectedIndex
                Me.LblDCS.Text = "电参数信息：" & Trim(LocalData.ModAddr(LoopModNum)) & "号地址"
                Me.LblDN.Text = "电能信息：" & Trim(LocalData.ModAddr(LoopModNum)) & "号地址"
                Dim mData() As Byte = Nothing
                Select Case LocalData.EquipData.ModName.Trim()
                    Case "LCDGDTSD206", "LCDGDTSD207"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD206Driver()
                        mData = MIVOTIXDrive.ReadData(LocalData.ModAddr(LoopModNum))
                    Case "LCDGDTSD106"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD106Driver()
                        mData = MIVOTIXDrive.ReadData(LocalData.ModAddr(LoopModNum))
                    Case "LCDGDTSD208"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD208Driver()
                        mData = MIVOTIXDrive.ReadData(LocalData.ModAddr(LoopModNum))
                End Select
                LocalData.AddArr(mData, True)
                Select Case Me.CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(mData, 0, mData.Length)
                        Me.TL2.Text = "通讯状态: 正在采集电参数..."
                    Case "UDP"

                        UDP.Send(Val(SelectedID), mData)
                    Case "TCP"

                        TCP.Send(SelectedID, mData)
                End Select
                ' Same spacing as loop mode: pause plus 800 ms between the parameter and energy
                ' frames.
                LocalData.Delay(mWaitValue + 800)

                Select Case LocalData.EquipData.ModName.Trim()
                    Case "LCDGDTSD206", "LCDGDTSD207"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD206Driver()
                        mData = MIVOTIXDrive.ReadElec(LocalData.ModAddr(LoopModNum))
                    Case "LCDGDTSD106"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD106Driver()
                        mData = MIVOTIXDrive.ReadElec(LocalData.ModAddr(LoopModNum))
                    Case "LCDGDTSD208"
                        Dim MIVOTIXDrive As New MIVOTIX_DTSD208Driver()
                        mData = MIVOTIXDrive.ReadElec(LocalData.ModAddr(LoopModNum))
                End Select
                LocalData.AddArr(mData, True)
                Select Case Me.CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(mData, 0, mData.Length)
                        Me.TL2.Text = "通讯状态: 正在采集电能..."
                    Case "UDP"

                        UDP.Send(Val(SelectedID), mData)
                    Case "TCP"

                        TCP.Send(SelectedID, mData)
                End Select
                ' The final wait is pause plus 1000 ms, shorter than the 1500 ms used in loop
                ' mode.
                LocalData.Delay(mWaitValue + 1000)

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' 启动采集
    ''' </summary>
    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        ' Turns off the manual, query, save and loop-mode controls while polling runs, so the mode
        ' and address source stay fixed until Stop.
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        TimReadData.Enabled = True
        ' Clears the flag that TimReadData_Tick and Interval check, so the next tick goes ahead
        ' instead of disabling the timer again.
        IsStopGather = False
        CheckXunHuan.Enabled = False

        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub
    ''' <summary>
    ''' 停止采集
    ''' </summary>
    Private Sub BtnStopGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopGather.Click
        ' Reverses every change made by BtnStartGather_Click. Setting IsStopGather also makes a
        ' tick already in its waits turn the timer off.
        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        IsStopGather = True
        CheckXunHuan.Enabled = True

        BtnQuery.Enabled = True
        GSave.Enabled = True
    End Sub

    ''' <summary>
    ''' 数据查询
    ''' </summary>
    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked

        ' Opens the history form modally, so this form waits until it is closed.
        FrmHis.ShowDialog()
    End Sub
    ''' <summary>
    ''' 设置存储周期
    ''' </summary>
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        ' Every row of the storage settings table gets the same type and interval, and the whole
        ' table is saved through Logic.Edit. If the table has no rows, nothing is written and no
        ' message appears.
        Dim sql As String = "select * from 存储设置 "
        Dim dt As DataTable = Logic.GetDataTable(sql)
        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                ' The hour type is stored only when the hour option is checked and the minute
                ' option is not; every other combination stores the minute type.
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    row.Item("存储类型") = "小时"
                Else
                    row.Item("存储类型") = "分钟"
                End If
                ' The interval is stored as trimmed text; its only check is the lower bound kept
                ' by TxtSaveSpan_TextChanged.
                row.Item("存储间隔") = TxtSaveSpan.Text.Trim()
            Next
            Logic.Edit(dt)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        ' Forces the interval to at least 1, so "0", "" and "abc" all become "1". Setting Text
        ' fires this handler again, but Val("1") is 1, so it stops there.
        If Val(Me.TxtSaveSpan.Text) < 1 Then
            Me.TxtSaveSpan.Text = 1
        End If
    End Sub
    ''' <summary>
    ''' 读取实际值电参数
    ''' </summary>
    Private Sub BtnReadDCSSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDCSSJ.Click
        ' Sends a single real-value parameter frame, and only for the LCDGDTSD206 and LCDGDTSD207
        ' models; other models send nothing. The address is LoopModNum as the timer last left it,
        ' so after a loop-mode tick it is the next address rather than the one just polled.
        Try
            Me.LblSearchAddr.Text = SearchAddr
            Dim mData() As Byte = Nothing
            Select Case LocalData.EquipData.ModName.Trim()

                Case "LCDGDTSD206", "LCDGDTSD207"
                    Dim MIVOTIXDrive As New MIVOTIX_DTSD206Driver()
                    ' LoopModNum is not range-checked here. A value past the end of ModAddr
                    ' throws, and the exception goes to the Catch.
                    mData = MIVOTIXDrive.ReadDataSJ(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(mData, True)
                    Select Case Me.CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(mData, 0, mData.Length)
                            Me.TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"

                            UDP.Send(Val(SelectedID), mData)
                        Case "TCP"

                            TCP.Send(SelectedID, mData)
                    End Select
            End Select
        Catch ex As Exception
            ' Any failure while the serial link is chosen and its port closed shows this prompt
            ' instead of being logged; other failures, also on UDP or TCP, are logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log entry combines the model name, the operation, the exception message and the
            ' current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "手动读取实际值电参数 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' 读取实际值电能
    ''' </summary>
    Private Sub BtnReadDNSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDNSJ.Click
        ' Works like BtnReadDCSSJ_Click but asks for the energy type chosen in CmbDNType, again
        ' only for the LCDGDTSD206 and LCDGDTSD207 models.
        Try
            Me.LblSearchAddr.Text = SearchAddr
            Dim mData() As Byte = Nothing
            Select Case LocalData.EquipData.ModName.Trim()

                Case "LCDGDTSD206", "LCDGDTSD207"
                    Dim MIVOTIXDrive As New MIVOTIX_DTSD206Driver()
                    ' LocalData.CommandName is set from the energy-type box before the frame is
                    ' built, and it keeps that value even if the send then fails.
                    LocalData.CommandName = CmbDNType.Text.Trim()
                    mData = MIVOTIXDrive.ReadElecSJ(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(mData, True)
                    Select Case Me.CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '串口待机时间 
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(mData, 0, mData.Length)
                            ' The status line names the chosen energy type, e.g. the box's current
                            ' text followed by "...".
                            Me.TL2.Text = "通讯状态: 正在采集" & CmbDNType.Text.Trim() & "..."
                        Case "UDP"

                            UDP.Send(Val(SelectedID), mData)
                        Case "TCP"

                            TCP.Send(SelectedID, mData)
                    End Select
            End Select
        Catch ex As Exception
            ' Same handling as the parameter read: with the serial link chosen and its port
            ' closed, the user is prompted instead of the error being logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "手动读取实际值电能 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Sub
End Class
