' Drives the device-testing form's address search, data gathering and address commands. Starting a
' search stores the address range, and leaving the first tab builds the LocalData.Mod* arrays from
' either the single-device text boxes or the search result list. Manual reads, the TimReadData
' tick, and the read and set address buttons share one pattern: choose a driver by
' LocalData.EquipData.ModName, build a frame, call LocalData.AddArr, then send it by serial port,
' UDP or TCP according to CmbCommModel. The start and stop handlers enable and disable matching
' control sets and the flags IsStopGather and IsStopSingleSearch.
Partial Public Class FrmDMSD
    Inherits System.Windows.Forms.Form

    '搜索地址

    '根据采集的装置顺序 确定采集数据的下标

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click

        ' In serial mode the port is opened before the range is checked, so it stays open even when
        ' the range is rejected.
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then LocalData.SerialPort1.Open()

        ' Val turns any non-numeric text into 0, and Or evaluates all three tests. For example,
        ' start 5 and stop 3 is rejected, and so is stop 248. Start 0 and stop 247 passes, so 0 is
        ' accepted here even though the device address box needs 1 to 247.
        If Val(Me.TxtStartAddr.Text) > Val(Me.TxtStopAddr.Text) Or Val(Me.TxtStartAddr.Text) < 0 Or Val(Me.TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If

        ' Results of any earlier search are cleared before the new search begins.
        Me.LVAddr.Items.Clear()
        Me.TimSearchData.Enabled = True

        ' StartAddr and StopAddr hold the accepted range, and SearchAddr is the current address,
        ' starting at the first one.
        Me.StartAddr = Val(Me.TxtStartAddr.Text)
        Me.StopAddr = Val(Me.TxtStopAddr.Text)
        Me.SearchAddr = Me.StartAddr
        '禁用文本控件
        TxtStartAddr.Enabled = False
        Me.TxtStopAddr.Enabled = False
        '禁用开始搜索按钮
        Me.BtnStartSearch.Enabled = False
        Me.BtnStopSearch.Enabled = True
        Me.RadioButton1.Enabled = False
        Me.RadioButton2.Enabled = False


    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged


        Dim m As Integer
        Dim j As Integer

        ' Index 0 is the setup tab and needs no checks. Any other tab first needs a valid address.
        If Me.TabControl1.SelectedIndex = 0 Then
        Else
            ' Val("0") and Val("abc") both give 0, so these inputs fail, as does 248. Setting
            ' SelectedIndex back to 0 raises this event again and falls into the empty first
            ' branch.
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                Me.TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            '给控制码与地址等初始化
            BtnStopGather_Click(sender, e)
            ' Arrays are built only on the first switch away from tab 0. Later switches keep them
            ' until IsFirstSelectTab is set True again, as the Catch below does. If neither radio
            ' button is checked, the flag is still cleared and the arrays are left as they were.
            If IsFirstSelectTab = True Then
                IsFirstSelectTab = False

                ' With RadioButton1, exactly one device comes from the text boxes, so every array
                ' has one element at index 0.
                If Me.RadioButton1.Checked = True Then
                    ReDim LocalData.ModAddr(0)
                    ReDim LocalData.ModU0(0)
                    ReDim LocalData.ModI0(0)
                    ReDim LocalData.Modubb(0)
                    ReDim LocalData.ModIbb(0)


                    ' A box that is not a number shows the error and keeps the first tab; the arrays
                    ' are built on the next switch.
                    Try
                        LocalData.ModAddr(0) = TxtAddr.Text
                        LocalData.ModU0(0) = TxtU0.Text
                        LocalData.ModI0(0) = TxtI01.Text
                        LocalData.Modubb(0) = TxtUbb.Text
                        LocalData.ModIbb(0) = TxtIbb1.Text
                    Catch ex As Exception
                        IsFirstSelectTab = True
                        MessageBox.Show(ex.Message)
                        TabControl1.SelectedIndex = 0
                        Exit Sub
                    End Try

                    ' CmbDtAddr lists the same addresses in the same order as ModAddr, so a combo
                    ' index is also an array index (LoopModNum relies on this).
                    CmbDtAddr.Items.Clear()

                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0

                ElseIf Me.RadioButton2.Checked = True Then
                    ' With RadioButton2, every row of the search list becomes one device. With 0
                    ' rows, ReDim(-1) makes empty arrays, the loop does not run, and no combo item
                    ' is selected.
                    m = LVAddr.Items.Count
                    ReDim LocalData.ModAddr(m - 1)
                    ReDim LocalData.ModU0(m - 1)
                    ReDim LocalData.ModI0(m - 1)
                    ReDim LocalData.Modubb(m - 1)
                    ReDim LocalData.ModIbb(m - 1)

                    CmbDtAddr.Items.Clear()
                    For j = 0 To m - 1

                        ' Each row must have at least seven columns: 1 address, 3 U0, 4 Ubb, 5 I0,
                        ' 6 Ibb. Column 2 is not copied.
                        LocalData.ModAddr(j) = LVAddr.Items(j).SubItems.Item(1).Text.Trim()
                        LocalData.ModU0(j) = LVAddr.Items(j).SubItems.Item(3).Text.Trim()
                        LocalData.ModI0(j) = LVAddr.Items(j).SubItems.Item(5).Text.Trim()
                        LocalData.Modubb(j) = LVAddr.Items(j).SubItems.Item(4).Text.Trim()
                        LocalData.ModIbb(j) = LVAddr.Items(j).SubItems.Item(6).Text.Trim()
                        CmbDtAddr.Items.Add(LVAddr.Items(j).SubItems.Item(1).Text.Trim())
                    Next
                    ' Guards the empty case, where setting SelectedIndex to 0 would throw.
                    If CmbDtAddr.Items.Count > 0 Then
                        CmbDtAddr.SelectedIndex = 0
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        ' Re-enables the radio buttons and sets IsStopSingleSearch, the flag that tells the
        ' single-search process to stop.
        Me.BtnZNJC.Enabled = True
        Me.BtnStopZNJC.Enabled = False
        Me.RadioButton1.Enabled = True
        Me.RadioButton2.Enabled = True
        Me.IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    Private Sub BtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click

        ' Reverses BtnStartSearch_Click and turns off TimSearchData. LVAddr is not cleared, so
        ' found rows stay available for the RadioButton2 path.
        TxtStartAddr.Enabled = True
        Me.TxtStopAddr.Enabled = True
        Me.BtnStartSearch.Enabled = True
        Me.BtnStopSearch.Enabled = False
        Me.TimSearchData.Enabled = False
        Me.RadioButton1.Enabled = True
        Me.RadioButton2.Enabled = True
    End Sub

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click

        Dim mSendInfo() As Byte '要发送的信息
        Dim mMIVOTIX_DMSD60Driver As MIVOTIX_DMSD60Driver
        Dim mMIVOTIX_4ADriver As MIVOTIX_4ADriver

        Try

            ' The meter is the one selected in CmbDtAddr, as in the timer's manual branch.
            Me.LoopModNum = Me.CmbDtAddr.SelectedIndex
            Dim ModuName As String
            ModuName = LocalData.EquipData.ModName.Trim()
            ' If ModName matches neither name, no frame is built before AddArr.
            If ModuName = "LCDGDMSD60" Then
                mMIVOTIX_DMSD60Driver = New MIVOTIX_DMSD60Driver
                ' The label shows the device address and the channel index from CmbReadDatals. For
                ' example, address 3 with the third entry selected shows index 2.
                Me.LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(Me.LoopModNum)).Trim() & "号地址" & CStr(CmbReadDatals.SelectedIndex).Trim() & "路"
                mSendInfo = mMIVOTIX_DMSD60Driver.ReadData(LocalData.ModAddr(Me.LoopModNum), CmbReadDatals.SelectedIndex)
            ElseIf ModuName = "MIVOTIX4A" Then
                mMIVOTIX_4ADriver = New MIVOTIX_4ADriver
                Me.LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(Me.LoopModNum)).Trim() & "号地址" & CStr(CmbReadDatals.SelectedIndex).Trim() & "路"
                mSendInfo = mMIVOTIX_4ADriver.ReadData(LocalData.ModAddr(Me.LoopModNum), CmbReadDatals.SelectedIndex)
            End If
            Call LocalData.AddArr(mSendInfo, True) '增加检验码


            Dim Model As String = Me.CmbCommModel.Text                    '通讯方式

            Select Case Model
                Case Is = "串口"
                    ' TxtPause is read in seconds. For example, "2" gives 2000 ms and a total wait
                    ' of 3000 ms below. For UDP and TCP, mWaitValue keeps whatever the last serial
                    ' send left in it.
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '毫秒
                    ' Both buffers are emptied before writing, so leftover bytes from an earlier
                    ' exchange do not mix with this request or its reply.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(mSendInfo, 0, mSendInfo.Length)
                    TL2.Text = "通讯状态: 正在采集电参数..."
                Case Is = "UDP"
                    UDP.Send(Val(SelectedID), mSendInfo)

                Case Is = "TCP"
                    TCP.Send(SelectedID, mSendInfo)

            End Select


            ' Always waits one second more than the pause, so the device has time to answer before
            ' another command can be sent.
            Call LocalData.Delay(mWaitValue + 1000)

        Catch ex As Exception
            ' A closed port in serial mode is reported to the user and not logged. Other failures
            ' are logged with the device name and the time.
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                '没打开串口就采集肯定会报错
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log line holds the device name, the exception message and the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "手动读取电参数 报错:" & ex.Message & "时间:" & Now().ToString)
        End Try

    End Sub

    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick

        Dim mSendInfo() As Byte '要发送的信息
        Dim mDriver As Object
        Dim mMIVOTIX_DMSD60Driver As MIVOTIX_DMSD60Driver
        Dim mMIVOTIX_4ADriver As MIVOTIX_4ADriver

        Try
            ' BtnStopGather_Click sets this flag. A tick that is already queued sees the flag and
            ' turns the timer off itself.
            If Me.IsStopGather = True Then
                Me.TimReadData.Enabled = False
                Exit Sub
            End If

            '确定装置编号
            If Me.CheckXunHuan.Checked = True Then '循环遍历所有装置
                ' Wraps before use in case the arrays were rebuilt smaller since the last tick.
                ' For example, if LoopModNum is 4 and ModAddr now has 3 elements, it restarts at
                ' 0.
                If Me.LoopModNum > UBound(LocalData.ModAddr) Then
                    Me.LoopModNum = 0
                End If
                ' Moves the combo selection to the device being polled, so the operator can see
                ' which meter is read.
                Me.CmbDtAddr.SelectedIndex = Me.LoopModNum
                Me.LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(Me.LoopModNum)).Trim() & "号地址"

                Dim ModuName As String
                ModuName = LocalData.EquipData.ModName.Trim()
                If ModuName = "LCDGDMSD60" Then
                    ' mDriver is declared As Object, so ReadData is late-bound here, while the
                    ' other branch uses typed variables.
                    mDriver = New MIVOTIX_DMSD60Driver
                    Me.LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(Me.LoopModNum)).Trim() & "号地址" & CStr(CmbReadDatals.SelectedIndex).Trim() & "路"
                    mSendInfo = mDriver.ReadData(LocalData.ModAddr(Me.LoopModNum), CmbReadDatals.SelectedIndex)
                ElseIf ModuName = "MIVOTIX4A" Then
                    mDriver = New MIVOTIX_4ADriver
                    Me.LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(Me.LoopModNum)).Trim() & "号地址" & CStr(CmbReadDatals.SelectedIndex).Trim() & "路"
                    mSendInfo = mDriver.ReadData(LocalData.ModAddr(Me.LoopModNum), CmbReadDatals.SelectedIndex)
                End If
                Call LocalData.AddArr(mSendInfo, True) '增加检验码


                Dim Model As String = Me.CmbCommModel.Text                    '通讯方式

                Select Case Model
                    Case Is = "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '毫秒
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(mSendInfo, 0, mSendInfo.Length)
                        TL2.Text = "通讯状态: 正在采集电参数..."
                    Case Is = "UDP"
                        UDP.Send(Val(SelectedID), mSendInfo)

                    Case Is = "TCP"
                        TCP.Send(SelectedID, mSendInfo)
                End Select


                ' The wait runs inside the tick, so each device gets its pause plus one second
                ' before the index moves on.
                Call LocalData.Delay(mWaitValue + 1000)
                ' Advances round-robin. With three devices the order is 0, 1, 2, and after 2 the
                ' value 3 exceeds UBound 2, so it returns to 0.
                Me.LoopModNum = Me.LoopModNum + 1
                If Me.LoopModNum > UBound(LocalData.ModAddr) Then Me.LoopModNum = 0

            Else

                ' Without cycling, every tick polls the device selected in CmbDtAddr, so changing
                ' the selection changes the target on the next tick.
                Me.LoopModNum = Me.CmbDtAddr.SelectedIndex
                Me.LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(Me.LoopModNum)).Trim() & "号地址"
                Dim ModuName As String
                ModuName = LocalData.EquipData.ModName.Trim()
                If ModuName = "LCDGDMSD60" Then
                    mMIVOTIX_DMSD60Driver = New MIVOTIX_DMSD60Driver
                    Me.LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(Me.LoopModNum)).Trim() & "号地址" & CStr(CmbReadDatals.SelectedIndex).Trim() & "路"
                    mSendInfo = mMIVOTIX_DMSD60Driver.ReadData(LocalData.ModAddr(Me.LoopModNum), CmbReadDatals.SelectedIndex)
                ElseIf ModuName = "MIVOTIX4A" Then
                    mMIVOTIX_4ADriver = New MIVOTIX_4ADriver
                    Me.LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(Me.LoopModNum)).Trim() & "号地址" & CStr(CmbReadDatals.SelectedIndex).Trim() & "路"
                    mSendInfo = mMIVOTIX_4ADriver.ReadData(LocalData.ModAddr(Me.LoopModNum), CmbReadDatals.SelectedIndex)
                End If
                Call LocalData.AddArr(mSendInfo, True) '增加检验码


                Dim Model As String = Me.CmbCommModel.Text                    '通讯方式

                Select Case Model
                    Case Is = "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '毫秒
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(mSendInfo, 0, mSendInfo.Length)
                        TL2.Text = "通讯状态: 正在采集电参数..."
                    Case Is = "UDP"
                        UDP.Send(Val(SelectedID), mSendInfo)

                    Case Is = "TCP"
                        TCP.Send(SelectedID, mSendInfo)
                End Select


                Call LocalData.Delay(mWaitValue + 1000)

            End If

        Catch ex As Exception
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "定时采集电参数 报错:" & ex.Message & "时间:" & Now().ToString)
        End Try


    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        ' Locks the manual read, cycle option, history link, channel choice and storage settings,
        ' so none of them change during timed gathering. BtnStopGather_Click restores them all.
        Me.BtnManual.Enabled = False
        Me.BtnStartGather.Enabled = False
        Me.BtnStopGather.Enabled = True
        Me.TimReadData.Enabled = True
        ' Cleared after the timer is enabled. Both happen in this handler, so a tick cannot see
        ' the old True value.
        IsStopGather = False
        Me.CheckXunHuan.Enabled = False

        '禁用链接label
        Me.BtnQuery.Enabled = False
        '禁用类型
        CmbReadDatals.Enabled = False
        '禁用存储设置
        Me.GSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Also called from the tab change handler, so switching tabs always stops gathering.
    ''' </summary>
    Private Sub BtnStopGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopGather.Click
        Me.BtnManual.Enabled = True
        Me.BtnStartGather.Enabled = True
        Me.BtnStopGather.Enabled = False
        Me.TimReadData.Enabled = False
        IsStopGather = True '表示停止采集
        Me.CheckXunHuan.Enabled = True

        '启用链接label
        Me.BtnQuery.Enabled = True
        '启用类型
        CmbReadDatals.Enabled = True
        '启用存储设置
        Me.GSave.Enabled = True

    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        ' Opens the history form modally, so the user must close it before using this form again.
        FrmHis.ShowDialog()
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click

        ' Every row of the storage settings table gets the same type and interval. If the table is
        ' empty, nothing is saved and no message is shown.
        Dim sq As String = "select * from 存储设置 "
        Dim dt As DataTable = Logic.GetDataTable(sq)

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' Hour is chosen only when RbtnHour is checked and RbtnMinute is not. Every other
                ' combination stores minute.
                If Me.RbtnHour.Checked = True And Me.RbtnMinute.Checked = False Then
                    dr("存储类型") = "小时"
                Else
                    dr("存储类型") = "分钟"
                End If

                dr("存储间隔") = Me.TxtSaveSpan.Text.Trim
            Next
            ' Changes are made on the DataTable rows first and written back together through
            ' Logic.Edit.
            Logic.Edit(dt)
            System.Windows.Forms.MessageBox.Show("存储间隔设置成功！")
        End If

    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        ' Keeps the interval at 1 or more. For example, "", "0" or "abc" give Val 0 and become
        ' "1", and "5x" gives 5 and is kept. Setting Text raises this event again, but Val("1") is
        ' 1, so it stops.
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If
    End Sub

    Private Sub BtnReadAddr208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadAddr208.Click

        Dim mSendInfo() As Byte '要发送的信息

        Dim mMIVOTIX_DMSD60Driver As MIVOTIX_DMSD60Driver
        Dim mMIVOTIX_4ADriver As MIVOTIX_4ADriver

        Try

            ' Records in LocalData which command was sent last, before the frame goes out.
            LocalData.CommandName = "读地址"

            Dim ModuName As String
            ModuName = LocalData.EquipData.ModName.Trim()
            If ModuName = "LCDGDMSD60" Then
                mMIVOTIX_DMSD60Driver = New MIVOTIX_DMSD60Driver
                ' The target comes from the combo's text, not from the ModAddr arrays, so an
                ' address typed into CmbDtAddr is used directly.
                mSendInfo = mMIVOTIX_DMSD60Driver.ReadAddr(Val(Me.CmbDtAddr.Text))

            ElseIf ModuName = "MIVOTIX4A" Then
                mMIVOTIX_4ADriver = New MIVOTIX_4ADriver
                mSendInfo = mMIVOTIX_4ADriver.ReadAddr(Val(Me.CmbDtAddr.Text))
            End If
            Call LocalData.AddArr(mSendInfo, True) '增加检验码

            Dim Model As String = Me.CmbCommModel.Text                    '通讯方式

            ' Unlike the manual read, no delay follows the send, so the button returns right away.
            Select Case Model
                Case Is = "串口"
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '毫秒
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(mSendInfo, 0, mSendInfo.Length)
                    TL2.Text = "通讯状态: 正在读取地址..."
                Case Is = "UDP"
                    UDP.Send(Val(SelectedID), mSendInfo)
                Case Is = "TCP"
                    TCP.Send(SelectedID, mSendInfo)
            End Select

        Catch ex As Exception
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                '没打开串口就采集肯定会报错
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "读取地址 报错:" & ex.Message & "时间:" & Now().ToString)
        End Try

    End Sub

    Private Sub BtnSetAddr208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetAddr208.Click
        Dim mSendInfo() As Byte '要发送的信息
        Dim mModuleValue As MIVOTIX_DMSD60Driver.ModuleValue
        Dim mMIVOTIX_DMSD60Driver As MIVOTIX_DMSD60Driver
        Dim mModuleValue2 As MIVOTIX_4ADriver.ModuleValue
        Dim mMIVOTIX_4ADriver As MIVOTIX_4ADriver

        Try

            '检验设置的地址范围是否有效
            If Val(TxtSetAddr.Text) > 0 And Val(TxtSetAddr.Text) < 248 Then
            Else
                MessageBox.Show("地址超出允许范围")
                Exit Sub
            End If

            Dim ModuName As String
            ModuName = LocalData.EquipData.ModName.Trim()
            If ModuName = "LCDGDMSD60" Then
                mMIVOTIX_DMSD60Driver = New MIVOTIX_DMSD60Driver
                mModuleValue = New MIVOTIX_DMSD60Driver.ModuleValue
                mModuleValue.Addr = Val(TxtSetAddr.Text)
                ' The frame goes to the current address in CmbDtAddr and carries the new address
                ' in mModuleValue.Addr. ModAddr and the combo are not updated afterwards, so they
                ' still hold the old address.
                mSendInfo = mMIVOTIX_DMSD60Driver.SetAddr(Val(Me.CmbDtAddr.Text), mModuleValue)

            ElseIf ModuName = "MIVOTIX4A" Then
                mMIVOTIX_4ADriver = New MIVOTIX_4ADriver
                mModuleValue2 = New MIVOTIX_4ADriver.ModuleValue
                mModuleValue2.Addr = Val(TxtSetAddr.Text)
                mSendInfo = mMIVOTIX_4ADriver.SetAddr(Val(Me.CmbDtAddr.Text), mModuleValue2)
            End If
            Call LocalData.AddArr(mSendInfo, True) '增加检验码


            Dim Model As String = Me.CmbCommModel.Text                    '通讯方式

            Select Case Model
                Case Is = "串口"
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000 '毫秒
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(mSendInfo, 0, mSendInfo.Length)
                    TL2.Text = "通讯状态: 正在设置地址..."
                Case Is = "UDP"
                    UDP.Send(Val(SelectedID), mSendInfo)
                Case Is = "TCP"
                    TCP.Send(SelectedID, mSendInfo)
            End Select

        Catch ex As Exception
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                '没打开串口就采集肯定会报错
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Same handling as the other senders: a closed serial port prompts the user, and any
            ' other failure is logged with the device name and time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim() & "设置地址 报错:" & ex.Message & "时间:" & Now().ToString)
        End Try
    End Sub


End Class
