' Drives manual and timed reading of electrical parameters, and reading or writing of work mode
' and configuration, for EX833I4G and EX8013 modules from this form. Each handler picks a driver
' by EquipData.ModName, asks it for a request frame built for the address in CmbDtAddr or ModAddr,
' passes the frame to AddArr, then sends it over SerialPort1, UDP or TCP according to
' CmbCommModel. BtnStartGather and BtnStopGather switch TimReadData and the IsStopGather flag
' together. Each tick either walks ModAddr through the shared LoopModNum index or reads only the
' selected address. SetParaDeal rewrites one address and reopens the serial port, and the TxtPause
' value it sets becomes the wait, times 1000, that the read handlers use.
Partial Public Class FrmEX833I4G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads once from the address shown in CmbDtAddr. With an EX833I4G in work type 0, two frames
    ''' go out in turn: ReadBasicPara is sent and waited on inside the Select, then the ReadElec
    ''' frame is left in strOrder for the common send below. Every other case builds one frame and
    ''' only the common send runs.
    ''' </summary>
    Private Sub BtnManual_Click(sender As System.Object, e As System.EventArgs) Handles BtnManual.Click
        Dim strOrder() As Byte
        Try
            CommandName = "读取基本电参数"
            ' LoopModNum is shared with the timer, so a manual read also moves the point where a
            ' looped gather picks up.
            LoopModNum = Me.CmbDtAddr.SelectedIndex
            ' Val strips the text to its number, so an entry such as "03" is shown as 3.
            LblDCS.Text = "电参数信息：" & CStr(Val(CmbDtAddr.Text)).Trim & "号地址"
            Select Case EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim EX833_I_4G As New EX833_I_4G
                    Dim Value As New EX833_I_4G.ModuleValue
                    If Me.CmbWorkType.SelectedIndex = 0 Then
                        strOrder = EX833_I_4G.ReadBasicPara(CInt(Val(Me.CmbDtAddr.Text)))
                        AddArr(strOrder, True)
                        Select Case Me.CmbCommModel.Text
                            Case "串口"
                                ' mSendLength is the byte count of the frame, since UBound is one
                                ' less than the length.
                                mSendLength = UBound(strOrder) + 1
                                ' TxtPause holds seconds; for example 1 gives mWaitValue 1000, and
                                ' the Delay below then waits 1000 + 1300 = 2300. On UDP and TCP
                                ' mWaitValue is not touched and keeps the value from the last
                                ' serial send.
                                mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                                ' Both buffers are emptied before writing so bytes left over from
                                ' an earlier exchange are not mixed with the reply to this frame.
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(strOrder, 0, strOrder.Length)
                                Me.TL2.Text = "通讯状态: 正在采集电参数..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), strOrder)
                            Case "TCP"
                                TCP.Send(SelectedID, strOrder)
                        End Select
                        ' The extra 1300 gives the first request time before the ReadElec frame
                        ' built next is sent by the common block.
                        Delay(mWaitValue + 1300)
                        ' strOrder is replaced here and the common block below sends this second
                        ' frame.
                        strOrder = EX833_I_4G.ReadElec(CInt(Val(Me.CmbDtAddr.Text.Trim)))
                    ElseIf CmbWorkType.SelectedIndex = 1 Then
                        ' For work type 1 the CmbGNM selection is passed to the driver through
                        ' ModuleValue.GnmIndex, and the driver builds the frame from it.
                        Value.GnmIndex = Me.CmbGNM.SelectedIndex
                        strOrder = EX833_I_4G.ReadExpandPara(CInt(Val(Me.CmbDtAddr.Text)), Value)
                    End If
                Case "EX8013"

                    Dim EX8013Driver As New EX8013Driver
                    Dim ModuleValue As New EX8013Driver.ModuleValue
                    If Me.CmbWorkType.SelectedIndex = 0 Then
                        strOrder = EX8013Driver.ReadBasicPara(CInt(Val(Me.CmbDtAddr.Text)))
                    ElseIf CmbWorkType.SelectedIndex = 1 Then
                        ModuleValue.GnmIndex = Me.CmbGNM.SelectedIndex
                        strOrder = EX8013Driver.ReadExpandPara(CInt(Val(Me.CmbDtAddr.Text)), ModuleValue)
                    End If
            End Select

            ' The shared send path for whatever frame the Select left in strOrder.
            AddArr(strOrder, True)
            Select Case Me.CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(strOrder) + 1
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(strOrder, 0, strOrder.Length)
                    Me.TL2.Text = "通讯状态: 正在采集电参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strOrder)
                Case "TCP"
                    TCP.Send(SelectedID, strOrder)
            End Select
            ' After the final send the handler waits the pause plus 1000 before returning.
            Delay(mWaitValue + 1000)
        Catch ex As Exception
            ' In serial mode with the port closed, the error becomes a prompt to open it and is not
            ' logged.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The logged line carries the module name, the exception message and the current time.
            RecordError(EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on each TimReadData tick while gathering. The IsStopGather check comes first, so a tick
    ''' that arrives after a stop turns the timer off and sends nothing. Any exception is swallowed,
    ''' so a failed send only skips that tick.
    ''' </summary>
    Private Sub TimReadData_Tick(sender As System.Object, e As System.EventArgs) Handles TimReadData.Tick
        Dim strOrder() As Byte

        Try
            If IsStopGather = True Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked = True Then
                ' Resets an index that has run past the end of ModAddr back to 0 before it is used
                ' to index the array or the combo.
                If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                ' Selecting the entry keeps CmbDtAddr and the label in step with the address being
                ' polled.
                Me.CmbDtAddr.SelectedIndex = LoopModNum
                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"

                Select Case EquipData.ModName.Trim
                    Case "EX833I4G"
                        Dim EX833_I_4G As New EX833_I_4G
                        Dim Value As New EX833_I_4G.ModuleValue
                        If Me.CmbWorkType.SelectedIndex = 0 Then
                            ' The loop branch addresses the module by ModAddr(LoopModNum), not by
                            ' the combo text.
                            strOrder = EX833_I_4G.ReadBasicPara(ModAddr(LoopModNum))
                            AddArr(strOrder, True)
                            Select Case Me.CmbCommModel.Text
                                Case "串口"
                                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                                    SerialPort1.DiscardInBuffer()
                                    SerialPort1.DiscardOutBuffer()
                                    SerialPort1.Write(strOrder, 0, strOrder.Length)
                                    Me.TL2.Text = "通讯状态: 正在采集电参数..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), strOrder)
                                Case "TCP"
                                    TCP.Send(SelectedID, strOrder)
                            End Select
                            Delay(mWaitValue + 1000)
                            ' As in the manual read, the basic read is sent and waited on here,
                            ' and the ReadElec frame goes out through the common block.
                            strOrder = EX833_I_4G.ReadElec(ModAddr(LoopModNum))
                        ElseIf CmbWorkType.SelectedIndex = 1 Then
                            Value.GnmIndex = Me.CmbGNM.SelectedIndex
                            strOrder = EX833_I_4G.ReadExpandPara(ModAddr(LoopModNum), Value)
                        End If
                    Case "EX8013"

                        Dim EX8013Driver As New EX8013Driver
                        Dim ModuleValue As New EX8013Driver.ModuleValue
                        If Me.CmbWorkType.SelectedIndex = 0 Then
                            strOrder = EX8013Driver.ReadBasicPara(CInt(Val(Me.CmbDtAddr.Text)))
                        ElseIf CmbWorkType.SelectedIndex = 1 Then
                            ModuleValue.GnmIndex = Me.CmbGNM.SelectedIndex
                            strOrder = EX8013Driver.ReadExpandPara(ModAddr(LoopModNum), ModuleValue)
                        End If
                End Select


                AddArr(strOrder, True)
                Select Case Me.CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(strOrder, 0, strOrder.Length)
                        Me.TL2.Text = "通讯状态: 正在采集电参数..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), strOrder)
                    Case "TCP"
                        TCP.Send(SelectedID, strOrder)
                End Select
                Delay(mWaitValue + 1000)
                ' Advances to the next address and wraps with Mod; with three addresses, index 2
                ' becomes 0, so each tick polls the next module in turn.
                LoopModNum = (LoopModNum + 1) Mod ModAddr.Length

            Else
                ' Without looping, every tick re-reads the current combo selection and polls that
                ' one address again.
                LoopModNum = Me.CmbDtAddr.SelectedIndex
                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                Select Case EquipData.ModName.Trim
                    Case "EX833I4G"
                        Dim EX833_I_4G As New EX833_I_4G
                        Dim Value As New EX833_I_4G.ModuleValue
                        If Me.CmbWorkType.SelectedIndex = 0 Then
                            strOrder = EX833_I_4G.ReadBasicPara(ModAddr(LoopModNum))
                            AddArr(strOrder, True)
                            Select Case Me.CmbCommModel.Text
                                Case "串口"
                                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                                    SerialPort1.DiscardInBuffer()
                                    SerialPort1.DiscardOutBuffer()
                                    SerialPort1.Write(strOrder, 0, strOrder.Length)
                                    Me.TL2.Text = "通讯状态: 正在采集电参数..."
                                Case "UDP"
                                    UDP.Send(Val(SelectedID), strOrder)
                                Case "TCP"
                                    TCP.Send(SelectedID, strOrder)
                            End Select
                            Delay(mWaitValue + 1000)
                            strOrder = EX833_I_4G.ReadElec(ModAddr(LoopModNum))
                        ElseIf CmbWorkType.SelectedIndex = 1 Then
                            Value.GnmIndex = Me.CmbGNM.SelectedIndex
                            strOrder = EX833_I_4G.ReadExpandPara(ModAddr(LoopModNum), Value)
                        End If
                    Case "EX8013"

                        Dim EX8013Driver As New EX8013Driver
                        Dim ModuleValue As New EX8013Driver.ModuleValue
                        If Me.CmbWorkType.SelectedIndex = 0 Then
                            strOrder = EX8013Driver.ReadBasicPara(CInt(Val(Me.CmbDtAddr.Text)))
                        ElseIf CmbWorkType.SelectedIndex = 1 Then
                            ModuleValue.GnmIndex = Me.CmbGNM.SelectedIndex
                            strOrder = EX8013Driver.ReadExpandPara(ModAddr(LoopModNum), ModuleValue)
                        End If
                End Select

                AddArr(strOrder, True)
                Select Case Me.CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        SerialPort1.Write(strOrder, 0, strOrder.Length)
                        Me.TL2.Text = "通讯状态: 正在采集电参数..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), strOrder)
                    Case "TCP"
                        TCP.Send(SelectedID, strOrder)
                End Select
                Delay(mWaitValue + 1000)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts timed gathering. The controls that would send their own frames or change the loop
    ''' choice are disabled, so CheckXunHuan cannot be switched mid-gather.
    ''' </summary>
    Private Sub BtnStartGather_Click(sender As System.Object, e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        TimReadData.Enabled = True
        ' Clearing the flag matters because the tick handler turns the timer back off while
        ' IsStopGather is True.
        IsStopGather = False
        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub


    ''' <summary>
    ''' Stops gathering. It disables the timer and also sets IsStopGather, so a tick already queued
    ''' stops itself. The controls disabled at start are enabled again.
    ''' </summary>
    Private Sub BtnStopGather_Click(sender As System.Object, e As System.EventArgs) Handles BtnStopGather.Click
        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        IsStopGather = True
        CheckXunHuan.Enabled = True
        BtnQuery.Enabled = True
        GSave.Enabled = True
    End Sub

    Private Sub BtnQuery_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the storage type and interval into every row of 存储设置 and saves them through
    ''' Logic.Edit. When the table has no rows nothing is saved and no message appears.
    ''' </summary>
    Private Sub BtnSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnSet.Click
        Dim sql As String = "select * from 存储设置 "
        Dim tb As DataTable = Logic.GetDataTable(sql)
        If tb.Rows.Count > 0 Then
            For Each dr As DataRow In tb.Rows
                ' 小时 is stored only when RbtnHour is checked and RbtnMinute is not; every other
                ' combination stores 分钟.
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    dr("存储类型") = "小时"
                Else
                    dr("存储类型") = "分钟"
                End If
                ' The interval is stored as the trimmed text, which TxtSaveSpan_TextChanged keeps
                ' at a value of 1 or more.
                dr("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(tb)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        ' Val returns 0 for empty or non-numeric text, so such input, like "0.5", becomes 1.
        ' Setting Text raises this event again, but then Val is 1 and it stops.
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If
    End Sub


#Region "工作模式"

    ''' <summary>
    ''' Stores the new address for the selected entry, rebuilds the address list, and on 串口
    ''' reopens SerialPort1 with the baud rate and line settings from the setup combos. It has no
    ''' Try, so a non-numeric baud rate or a port that fails to open throws to the caller.
    ''' </summary>
    Private Sub SetParaDeal()
        ' The selected index picks which ModAddr entry gets the new address from TxtSetAddr.
        Dim Index As Double = CmbDtAddr.SelectedIndex
        ModAddr(Index) = Val(Me.TxtSetAddr.Text)
        ' Clear drops the selection, so the list is rebuilt from ModAddr and the same index is
        ' selected again.
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(ModAddr)
            CmbDtAddr.Items.Add(ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = Index
        ' Only the serial mode goes on to reconfigure the port; UDP and TCP stop after the address
        ' change.
        If CmbCommModel.Text <> "串口" Then Exit Sub
        '模块确认，开始设置串口
        If SerialPort1.IsOpen = True Then
            ' The port is closed first so the new settings are applied when it is opened again
            ' below.
            SerialPort1.Close()
        End If
        With SerialPort1
            .BaudRate = CmbSetBTL.Text.Trim
            ' CmbSetVerfy is read as parity, data bits, stop bits, for example "n,8,1" gives no
            ' parity, 8 data bits and one stop bit. Any text that does not split into three parts
            ' leaves parity, data bits and stop bits unchanged.
            Dim c() As String = Me.CmbSetVerfy.Text.Trim.Split(",")
            If c.Length = 3 Then
                ' Only lower-case n, e and o are matched; any other letter keeps the parity the
                ' port already had.
                Select Case c(0)
                    Case "n"
                        .Parity = IO.Ports.Parity.None
                    Case "e"
                        .Parity = IO.Ports.Parity.Even
                    Case "o"
                        .Parity = IO.Ports.Parity.Odd
                End Select
                .DataBits = c(1)
                Select Case c(2)
                    Case "1"
                        .StopBits = IO.Ports.StopBits.One
                    Case "1.5"
                        .StopBits = IO.Ports.StopBits.OnePointFive
                    Case "2"
                        .StopBits = IO.Ports.StopBits.Two
                End Select
            End If
        End With
        SerialPort1.Open()
        P_BTL = Val(CmbSetBTL.Text)
        ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL &
                    "," & ComSettings.Trim

        ' At 1200 baud the pause is set to 1.2 seconds, otherwise to 1. The read handlers turn
        ' this into mWaitValue.
        If CStr(P_BTL) = "1200" Then
            Me.TxtPause.Text = 1.2
        Else
            Me.TxtPause.Text = 1
        End If
    End Sub

#End Region

#Region "读取工作模式"

    ''' <summary>
    ''' Sends a request to read the work mode of the module at the CmbDtAddr address. No wait
    ''' follows the send, and any exception is swallowed.
    ''' </summary>
    Private Sub BtnReadType_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadType.Click
        Dim strOrder() As Byte

        Try
            ' CommandName is a shared field that each handler here overwrites just before building
            ' and sending its frame.
            CommandName = "读取工作模式"
            Select Case EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim EX833I4G As New EX833_I_4G
                    strOrder = EX833I4G.ReadWrokType(CInt(Val(Me.CmbDtAddr.Text)))
                Case "EX8013"
                    Dim EX8013Driver As New EX8013Driver
                    strOrder = EX8013Driver.ReadWrokType(CInt(Val(Me.CmbDtAddr.Text)))
            End Select

            AddArr(strOrder, True)

            Select Case Me.CmbCommModel.Text
                Case "串口"
                    ' As in the other handlers, the frame length and pause are recorded only for
                    ' the serial path.
                    mSendLength = UBound(strOrder) + 1
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(strOrder, 0, strOrder.Length)
                    Lblinf.Text = "通讯状态: 正在读取工作模式..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strOrder)
                Case "TCP"
                    TCP.Send(SelectedID, strOrder)
            End Select


        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "设置工作模式"

    ''' <summary>
    ''' Sends the work type chosen in CmbWorkType to the module at the CmbDtAddr address. That combo
    ''' also chooses between the basic and the GnmIndex-based reads in gathering.
    ''' </summary>
    Private Sub BtnSetType_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetType.Click
        Dim strOrder() As Byte

        Try
            CommandName = "设置工作模式"
            Select Case EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim EX833I4G As New EX833_I_4G
                    Dim Value As New EX833_I_4G.ModuleValue
                    ' The driver builds the frame from WorkTypeIndex, so the combo's index order
                    ' must match what the driver expects.
                    Value.WorkTypeIndex = Me.CmbWorkType.SelectedIndex
                    strOrder = EX833I4G.SetWorkType(CInt(Val(Me.CmbDtAddr.Text)), Value)
                Case "EX8013"
                    Dim EX8013Driver As New EX8013Driver
                    Dim ModuleValue As New EX8013Driver.ModuleValue
                    ModuleValue.WorkTypeIndex = Me.CmbWorkType.SelectedIndex
                    strOrder = EX8013Driver.SetWorkType(CInt(Val(Me.CmbDtAddr.Text)), ModuleValue)
            End Select

            AddArr(strOrder, True)

            Select Case Me.CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(strOrder) + 1
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(strOrder, 0, strOrder.Length)
                    Lblinf.Text = "通讯状态: 正在设置工作模式..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strOrder)
                Case "TCP"
                    TCP.Send(SelectedID, strOrder)
            End Select
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "读取参数"

    ''' <summary>
    ''' Requests the configuration of the module at the CmbDtAddr address. No wait follows the send,
    ''' and any exception is swallowed.
    ''' </summary>
    Private Sub BtnReadPara_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadPara.Click
        Dim strOrder() As Byte

        Try
            CommandName = "读取参数配置"

            ' The five setup fields are emptied before the request, so values from an earlier read
            ' or from a different module are not left on screen.
            Me.TxtSetAddr.Text = ""
            Me.TxtSetUbb.Text = ""
            Me.TxtSetIbb.Text = ""
            Me.TxtUpdateTime.Text = ""
            Me.TxtBGLight.Text = ""

            Select Case EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim EX833I4G As New EX833_I_4G
                    ' Each driver supplies its own ReadPara frame; only the address from the combo
                    ' is passed in.
                    strOrder = EX833I4G.ReadPara(CInt(Val(Me.CmbDtAddr.Text)))
                Case "EX8013"
                    Dim EX8013Driver As New EX8013Driver
                    strOrder = EX8013Driver.ReadPara(CInt(Val(Me.CmbDtAddr.Text)))
            End Select

            AddArr(strOrder, True)

            Select Case Me.CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(strOrder) + 1
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(strOrder, 0, strOrder.Length)
                    Lblinf.Text = "通讯状态: 正在读取配置参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strOrder)
                Case "TCP"
                    TCP.Send(SelectedID, strOrder)
            End Select
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
