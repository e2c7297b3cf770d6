' Runs the meter address search, fixes which meters will be polled when the user leaves the first
' tab, and sends read commands to those meters over serial, UDP or TCP. The search buttons start
' and stop TimSearchData and lock the range boxes and mode radio buttons while it runs. StartAddr,
' StopAddr and SearchAddr are the search state shared with the timer handler. On the first switch
' away from the first tab, the LocalData.ModAddr, ModU0, ModI0, Modubb and ModIbb arrays are
' rebuilt from the single-device boxes or from the LVAddr rows, and CmbDtAddr gets the same
' addresses in the same order, so a combo index is also an array index. BtnManual_Click and
' Interval use LoopModNum as that index: they build each command with a driver, pass it to
' LocalData.AddArr, send it on the chosen channel and wait with LocalData.Delay before the next
' one.
Partial Public Class FrmHBDMSD60
    Inherits System.Windows.Forms.Form

    Private Sub BtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        ' The IsOpen test matters because SerialPort.Open throws if the port is already open, so a
        ' second search in serial mode would otherwise fail here.
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
            LocalData.SerialPort1.Open()                        '后面这个是打开串口的代码，串口号可在系统属性中查看
        End If

        ' Val turns non-numeric text into 0, so an empty start box passes as address 0. Examples:
        ' start 250 and stop 10 is rejected because start exceeds stop, and start 1 with stop 300
        ' is rejected because stop is above 247.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
            Exit Sub
        End If
        ' The list holds only this run's hits, and in RadioButton2 mode those rows later become
        ' the meter list.
        LVAddr.Items.Clear()
        TimSearchData.Enabled = True
        ''开始搜索后 禁止再手动发生数据报文   其余操作
        StartAddr = Val(TxtStartAddr.Text)
        StopAddr = Val(TxtStopAddr.Text)
        SearchAddr = StartAddr
        ' BtnStopSearch_Click re-enables exactly these six controls, so the range and the
        ' single/list mode stay fixed for the whole search.
        TxtStartAddr.Enabled = False
        TxtStopAddr.Enabled = False
        BtnStartSearch.Enabled = False
        BtnStopSearch.Enabled = True
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim TotalNum As Integer
        Dim k As Integer
        ' Leaving the first tab requires TxtAddr in 1 to 247. Resetting SelectedIndex to 0 raises
        ' this event again, but index 0 skips the check.
        If TabControl1.SelectedIndex <> 0 Then
            If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
                MessageBox.Show("请正确填写设备地址，地址应该为1-247")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            ' Gathering is stopped through its own button handler before the meter arrays may be
            ' rebuilt below.
            BtnStopGather_Click(sender, e)      '选择开始采集的时候也停止采集
            ' IsFirstSelectTab makes the rebuild run once. Later tab switches keep the arrays and
            ' combo as they are, and LoopModNum is reset so polling starts at the first meter.
            If IsFirstSelectTab = True Then
                IsFirstSelectTab = False
                LoopModNum = 0
                If RadioButton1.Checked = True Then
                    '1. 单个设置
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
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(LocalData.ModAddr(0))
                    CmbDtAddr.SelectedIndex = 0
                ElseIf RadioButton2.Checked = True Then
                    '2. 修改表地址后设置
                    TotalNum = LVAddr.Items.Count
                    ' The upper bound is the row count minus one. With an empty list, ReDim to -1
                    ' gives zero-length arrays, the loop body never runs and the combo stays
                    ' empty, which is why the Count check below guards SelectedIndex.
                    ReDim LocalData.ModAddr(TotalNum - 1)
                    ReDim LocalData.ModU0(TotalNum - 1)
                    ReDim LocalData.ModI0(TotalNum - 1)
                    ReDim LocalData.Modubb(TotalNum - 1)
                    ReDim LocalData.ModIbb(TotalNum - 1)
                    CmbDtAddr.Items.Clear()
                    For k = 0 To TotalNum - 1
                        ' List columns used are 1 = address, 2 = U0, 3 = first I0, 9 = Ubb and
                        ' 10 = first Ibb.
                        LocalData.ModAddr(k) = LVAddr.Items(k).SubItems(1).Text.Trim
                        ' U0 and I0 pass through Val, so a cell like "220V" stores 220 and text
                        ' with no leading number stores 0. Address, Ubb and Ibb are stored as
                        ' trimmed text.
                        LocalData.ModU0(k) = Val(LVAddr.Items(k).SubItems(2).Text.Trim)
                        LocalData.ModI0(k) = Val(LVAddr.Items(k).SubItems(3).Text.Trim)
                        LocalData.Modubb(k) = LVAddr.Items(k).SubItems(9).Text.Trim
                        LocalData.ModIbb(k) = LVAddr.Items(k).SubItems(10).Text.Trim
                        CmbDtAddr.Items.Add(LVAddr.Items(k).SubItems(1).Text.Trim)
                    Next
                    If CmbDtAddr.Items.Count > 0 Then
                        CmbDtAddr.SelectedIndex = 0
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        ' Stopping works through a flag: this only sets IsStopSingleSearch and restores the
        ' buttons, and no timer is touched here.
        IsStopSingleSearch = True
        Lblinf.Text = "已停止搜索"
    End Sub

    Private Sub BtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        ' Disabling TimSearchData ends the search. StartAddr, StopAddr and SearchAddr keep their
        ' values until the next start sets them again.
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    '手动读取电参数
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            Dim SerialOrder As Byte()
            ' Nothing is sent unless the trimmed model name is exactly "HBDMSD60".
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    '1. 测量数据
                    Dim HBDMSD60DeviceA As New HBDMSD60Driver

                    ' The channel number is SelectedIndex + 1, so the first combo entry is channel
                    ' 1. The meter is ModAddr at the index selected in CmbDtAddr; LoopModNum is set
                    ' to it, as the timer's manual branch does, so the replies are stored for it.
                    LoopModNum = CmbDtAddr.SelectedIndex
                    LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址" & CStr(CmbReadDatals.SelectedIndex + 1).Trim & "路"
                    ' Each of the three reads repeats the same steps: build the command for this
                    ' meter and channel, pass it to AddArr, send it, then wait.
                    SerialOrder = HBDMSD60DeviceA.ReadData(LocalData.ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)
                    LocalData.AddArr(SerialOrder, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' The pause box is in seconds and mWaitValue is in milliseconds: "0.5"
                            ' gives 500, so the Delay after the send is 1500. In UDP and TCP mode
                            ' mWaitValue is not set here and keeps its last value.
                            mWaitValue = (Val(TxtPause.Text.Trim) * 1000)
                            ' Clearing both buffers before writing keeps bytes left over from an
                            ' earlier reply from being taken as the answer to this command.
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SerialOrder, 0, SerialOrder.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            ' UDP gets SelectedID converted through Val, while TCP gets it
                            ' unchanged.
                            UDP.Send(Val(SelectedID), SerialOrder)
                        Case "TCP"
                            TCP.Send(SelectedID, SerialOrder)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)

                    LblDN.Text = "正向电能信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址" & CStr(CmbReadDatals.SelectedIndex + 1).Trim & "路"
                    SerialOrder = HBDMSD60DeviceA.ReadElecZ(LocalData.ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)
                    ' CommandName is set before the command is passed to AddArr and sent, and the
                    ' reverse-energy read below does the same with its own name.
                    LocalData.CommandName = "读正向电量"
                    LocalData.AddArr(SerialOrder, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = (Val(TxtPause.Text.Trim) * 1000)
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SerialOrder, 0, SerialOrder.Length)
                            TL2.Text = "通讯状态: 正在采集正向电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SerialOrder)

                        Case "TCP"
                            TCP.Send(SelectedID, SerialOrder)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)

                    LblDN.Text = "反向电能信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址" & CStr(CmbReadDatals.SelectedIndex + 1).Trim & "路"
                    SerialOrder = HBDMSD60DeviceA.ReadElecF(LocalData.ModAddr(LoopModNum), CmbReadDatals.SelectedIndex + 1)
                    LocalData.CommandName = "读反向电量"
                    LocalData.AddArr(SerialOrder, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = (Val(TxtPause.Text.Trim) * 1000)
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SerialOrder, 0, SerialOrder.Length)
                            TL2.Text = "通讯状态: 正在采集反向电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SerialOrder)
                        Case "TCP"
                            TCP.Send(SelectedID, SerialOrder)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            ' A closed port in serial mode only shows a message; any other error is logged with the
            ' module name.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Every other failure is written through RecordError with the model name, the
            ' exception text and the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "手动读取电参数和电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' count is the tick count. A read cycle runs only when count is a multiple of AcqInterval;
    ''' with AcqInterval 5 that is ticks 5, 10, 15 and so on.
    ''' </summary>
    Private Sub Interval(ByVal count As Integer)
        Dim SerialOrder As Byte()
        Dim objHBDMSD60 As Object   '根据选择选择具体类
        Try
            If count Mod AcqInterval = 0 Then       '2011/11/24 12:41:31秒为单位转化为定时器间隔数
                ' LoopModNum is raised after each cycle, so it can pass the last index. With three
                ' meters it goes 0, 1, 2, then 3 is above UBound 2 and wraps to 0.
                If LoopModNum > UBound(LocalData.ModAddr) Then
                    LoopModNum = 0      '达到数组边界了是从最开始
                End If
                LblDCS.Text = "电参数信息：" & CStr(LocalData.ModAddr(LoopModNum)).Trim & "号地址"
                If CheckXunHuan.Checked = True Then
                    ' Setting the combo works because the combo and ModAddr share the same order,
                    ' so the combo shows the meter being read.
                    CmbDtAddr.SelectedIndex = LoopModNum        '动态修改选择地址
                    ' Both model names create the same driver class. Because objHBDMSD60 is
                    ' declared Object, ReadData and ReadElec are bound late, at run time.
                    Select Case LocalData.EquipData.ModName.Trim()
                        Case "LCDGDTSD206"
                            objHBDMSD60 = New MIVOTIX_DMSD60Driver()
                        Case "LCDGDTSD106"
                            objHBDMSD60 = New MIVOTIX_DMSD60Driver()
                    End Select
                    SerialOrder = objHBDMSD60.ReadData(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(SerialOrder, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = (Val(TxtPause.Text.Trim) * 1000)
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SerialOrder, 0, SerialOrder.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SerialOrder)
                        Case "TCP"
                            TCP.Send(SelectedID, SerialOrder)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
                    '判断是否停止    窗体关闭的时候停止定时器。不再判断
                    If IsStopGather = True Then
                        TimReadData.Enabled = False
                    End If

                    '如果有电能
                    SerialOrder = objHBDMSD60.ReadElec(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(SerialOrder, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = (Val(TxtPause.Text.Trim) * 1000)
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SerialOrder, 0, SerialOrder.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SerialOrder)
                        Case "TCP"
                            TCP.Send(SelectedID, SerialOrder)
                    End Select
                    ' The index moves on before the delay, so the next due tick reads the next
                    ' meter. The check at the top of the cycle wraps it back to 0.
                    LoopModNum = LoopModNum + 1   '循环体
                    LocalData.Delay(mWaitValue + 1000)
                Else
                    ' Without cycling, every due tick reads only the meter selected in the combo,
                    ' and LoopModNum follows that selection.
                    LoopModNum = CmbDtAddr.SelectedIndex
                    Select Case LocalData.EquipData.ModName.Trim()
                        Case "LCDGDTSD206"
                            objHBDMSD60 = New MIVOTIX_DMSD60Driver()
                        Case "LCDGDTSD106"
                            objHBDMSD60 = New MIVOTIX_DMSD60Driver()
                    End Select
                    SerialOrder = objHBDMSD60.ReadData(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(SerialOrder, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = (Val(TxtPause.Text.Trim) * 1000)
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SerialOrder, 0, SerialOrder.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SerialOrder)
                        Case "TCP"
                            TCP.Send(SelectedID, SerialOrder)
                    End Select
                    '延时
                    LocalData.Delay(mWaitValue + 200)
                    SerialOrder = objHBDMSD60.ReadElec(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(SerialOrder, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = (Val(TxtPause.Text.Trim) * 1000)
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SerialOrder, 0, SerialOrder.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), SerialOrder)
                        Case "TCP"
                            TCP.Send(SelectedID, SerialOrder)
                    End Select
                    LocalData.Delay(mWaitValue + 1000)
                End If
            End If
        Catch ex As Exception
            '不用记录 等号太多
        End Try
    End Sub
End Class
