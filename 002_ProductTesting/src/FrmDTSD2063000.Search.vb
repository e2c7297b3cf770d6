' Finds meters by probing a range of bus addresses and reads electrical data and energy from the
' chosen meters over a serial port, UDP or TCP. A search runs on TimSearchData:
' BtnStartSearch_Click sets SearchAddr and StopAddr, and each tick sends one probe and moves
' SearchAddr on. The first switch away from tab 0 copies either the single address boxes or the
' rows of LVAddr into the parallel arrays ModAddr, ModU0, ModI0, Modubb and ModIbb, and fills
' CmbDtAddr. BtnManual_Click and Interval then use LoopModNum as an index into ModAddr, and each
' sends a data request, waits, then sends an energy request. In list mode the search must
' therefore finish before the first tab switch, because the arrays are not rebuilt on later
' switches.
Partial Public Class FrmDTSD2063000
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick probes one address and then sets the timer interval to the wait before the next
    ''' probe. The wait is the pause in seconds * 1000 + 1000 ms, so a pause of 0.5 gives 1500 ms.
    ''' </summary>
    Private Sub TimSearchData_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimSearchData.Tick
        Try
            ' StopAddr itself is probed; the search ends on the next tick, after the wait for its
            ' reply.
            If SearchAddr > StopAddr Then
                TimSearchData.Enabled = False
                TxtStartAddr.Enabled = True
                TxtStopAddr.Enabled = True
                BtnStartSearch.Enabled = True
                BtnStopSearch.Enabled = False
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                MessageBox.Show("搜索完毕")
                Exit Sub
            End If

            ' If ModName is not LCDGDTSD206_3000, str stays Nothing, so the write below throws and
            ' the Catch ends the search.
            Dim str() As Byte
            Dim dtinfo As MIVOTIX_DTSD206_3000Driver
            LblSearchAddr.Text = SearchAddr
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD206_3000"
                    dtinfo = New MIVOTIX_DTSD206_3000Driver

                    str = dtinfo.SearchSingleCmd(SearchAddr)
                Case Else
            End Select


            AddArr(str, 1)

            ' Val reads the leading number of the box, so "0.5" gives 500 and text that is not a
            ' number gives 0.
            mWaitValue = Val(TxtPause.Text.Trim) * 1000
            Select Case CmbCommModel.Text
                Case "串口"
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    ' Old input is discarded first, so whatever arrives next is the reply to this
                    ' probe only.
                    SerialPort1.Write(str, 0, str.Length)
                    Lblinf.Text = "通讯状态: 正在搜索设备..."

                Case "UDP"
                    ' UDP takes SelectedID converted by Val, while TCP takes it as it stands.
                    UDP.Send(Val(SelectedID), str)

                Case "TCP"
                    TCP.Send(SelectedID, str)
            End Select
            ' LCDGDTSD208 gets 1800 ms on top of the pause instead of 1000 ms, for example 2300 ms
            ' with a pause of 0.5.
            If LocalData.EquipData.ModName = "LCDGDTSD208" Then
                TimSearchData.Interval = mWaitValue + 1800
            Else
                TimSearchData.Interval = mWaitValue + 1000
            End If
            ' SearchAddr moves on only after a send succeeds; if the send throws, the Catch stops
            ' the timer, so that address is not skipped.
            SearchAddr = SearchAddr + 1
        Catch ex As Exception
            ' Any error ends the search. A closed port and other errors are reported.
            BtnStopSearch_Click(sender, e)
            ' The message about opening the port is only for serial mode with
            ' LocalData.SerialPort1 closed; that case is not logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else
                LocalData.RecordError(LocalData.EquipData.ModName.Trim & "搜索地址 报错:" & ex.Message & "时间:" & Now.ToString)
                MessageBox.Show(ex.Message)
            End If
        End Try
    End Sub

    Private Sub BtnStartSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStartSearch.Click
        ' A closed port is opened before the range check, so it stays open even if the range is
        ' then rejected.
        If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
            LocalData.SerialPort1.Open()
        End If
        ' The range must satisfy 0 <= start <= stop <= 247. For example, start 5 and stop 3 is
        ' rejected, and so is stop 250. Because Val gives 0 for empty text, empty boxes pass as
        ' the range 0 to 0.
        If Val(TxtStartAddr.Text) > Val(TxtStopAddr.Text) Or Val(TxtStartAddr.Text) < 0 Or Val(TxtStopAddr.Text) > 247 Then
            MessageBox.Show("搜索的地址范围不对")
        Else
            LVAddr.Items.Clear()
            ' The timer is enabled before SearchAddr is set. This works because the first tick can
            ' only run after this handler returns on the UI thread.
            TimSearchData.Enabled = True
            StartAddr = Val(TxtStartAddr.Text)
            StopAddr = Val(TxtStopAddr.Text)
            SearchAddr = StartAddr
            ' The range boxes, the start button and the mode radio buttons stay locked until the
            ' last address has been probed or the search is stopped.
            TxtStartAddr.Enabled = False
            TxtStopAddr.Enabled = False
            BtnStartSearch.Enabled = False
            BtnStopSearch.Enabled = True
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
        End If

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Returning to tab 0 needs no checks, so the user can always go back to edit the address.
        Select Case TabControl1.SelectedIndex
            Case 0
                Exit Sub
            Case Else
        End Select
        ' Leaving tab 0 needs an address from 1 to 247. Anything else sends the user back to tab
        ' 0.
        If Val(TxtAddr.Text) < 1 Or Val(TxtAddr.Text) > 247 Then
            MessageBox.Show("请正确填写设备地址，地址应该为1-247")
            TabControl1.SelectedIndex = 0
            Exit Sub
        Else
            ' Any running gather is stopped whenever the user moves to another tab with a valid
            ' address.
            BtnStopGather_Click(sender, e)
        End If

        ' The arrays are built once only. Later switches keep them, even if the boxes or the
        ' search list change.
        If IsFirstSelectTab = True Then '记录第一次选择tab的选项
            IsFirstSelectTab = False
            If RadioButton1.Checked = True Then
                ' In single mode each array has exactly one element, taken from the text boxes.
                ReDim ModAddr(0)
                ReDim ModU0(0)
                ReDim ModI0(0)
                ReDim Modubb(0)
                ReDim ModIbb(0)
                ' A box that is not a number shows the error and keeps the first tab; the arrays
                ' are built on the next switch.
                Try
                    ModAddr(0) = TxtAddr.Text
                    ModU0(0) = TxtU0.Text
                    ModI0(0) = TxtI0.Text
                    Modubb(0) = TxtUbb.Text
                    ModIbb(0) = TxtIbb.Text
                Catch ex As Exception
                    IsFirstSelectTab = True
                    MessageBox.Show(ex.Message)
                    TabControl1.SelectedIndex = 0
                    Exit Sub
                End Try
                CmbDtAddr.Items.Clear()
                CmbDtAddr.Items.Add(ModAddr(0))
                CmbDtAddr.SelectedIndex = 0
            ElseIf RadioButton2.Checked = True Then
                ' With an empty list, Count - 1 is -1, so each ReDim gives an empty array and
                ' CmbDtAddr stays empty. That is why the selection below is guarded.
                Dim Count As Integer = LVAddr.Items.Count
                ReDim ModAddr(Count - 1)
                ReDim ModU0(Count - 1)
                ReDim ModI0(Count - 1)
                ReDim Modubb(Count - 1)
                ReDim ModIbb(Count - 1)
                CmbDtAddr.Items.Clear()
                For i As Integer = 0 To Count - 1
                    ' Column 1 of each row holds the address; columns 3 to 6 fill the other arrays
                    ' at the same index, so index i refers to the same meter in every array.
                    ModAddr(i) = LVAddr.Items.Item(i).SubItems(1).Text.Trim()
                    ModU0(i) = LVAddr.Items.Item(i).SubItems(3).Text.Trim()
                    ModI0(i) = LVAddr.Items.Item(i).SubItems(4).Text.Trim()
                    Modubb(i) = LVAddr.Items.Item(i).SubItems(5).Text.Trim()
                    ModIbb(i) = LVAddr.Items.Item(i).SubItems(6).Text.Trim()

                    CmbDtAddr.Items.Add(LVAddr.Items.Item(i).SubItems(1).Text.Trim())
                Next
                If CmbDtAddr.Items.Count > 0 Then CmbDtAddr.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' This handler only resets the buttons and sets IsStopSingleSearch to True; it does not touch
    ''' any timer.
    ''' </summary>
    Private Sub BtnStopZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopZNJC.Click
        BtnZNJC.Enabled = True
        BtnStopZNJC.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        IsStopSingleSearch = True '停止智能搜索
        Lblinf.Text = "已停止搜索"

    End Sub

    ''' <summary>
    ''' The tick's Catch also calls this to unlock the controls, so it must not depend on sender or
    ''' e.
    ''' </summary>
    Private Sub BtnStopSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStopSearch.Click
        TxtStartAddr.Enabled = True
        TxtStopAddr.Enabled = True
        BtnStartSearch.Enabled = True
        BtnStopSearch.Enabled = False
        TimSearchData.Enabled = False
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    '读取电参数
    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        Try
            Dim bytArr() As Byte
            ' With nothing selected, SelectedIndex is -1, ModAddr(-1) throws, and the Catch logs
            ' the error.
            LoopModNum = CmbDtAddr.SelectedIndex
            Dim dtinfo As MIVOTIX_DTSD206_3000Driver

            LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"

            '读取电参数
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD206_3000"
                    dtinfo = New MIVOTIX_DTSD206_3000Driver

                    bytArr = dtinfo.ReadData(ModAddr(LoopModNum))
                    AddArr(bytArr, 1)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' mWaitValue is recomputed only in serial mode; UDP and TCP keep the
                            ' value from the last serial send or search tick.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(bytArr, 0, bytArr.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."

                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytArr)

                        Case "TCP"
                            TCP.Send(SelectedID, bytArr)
                    End Select

                    ' The wait lets the data reply arrive before the energy request is sent, which
                    ' is needed because a serial send clears pending input.
                    Delay(mWaitValue + 1000)
                    '发读电能命令
                    CommandName = ""
                    ' The same driver object builds both frames for the same address index.
                    bytArr = dtinfo.ReadElec(ModAddr(LoopModNum))
                    AddArr(bytArr, 1)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(bytArr, 0, bytArr.Length)
                            TL2.Text = "通讯状态: 正在采集电能..."

                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytArr)

                        Case "TCP"
                            TCP.Send(SelectedID, bytArr)
                    End Select
                    Delay(mWaitValue + 1000)
                Case Else
            End Select
        Catch ex As Exception
            ' As in the search tick, a closed serial port shows a message and is not logged.
            ' Unlike the tick, other errors here are logged without a message box.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            Else

                ' Other errors are logged with the model name and time.
                LocalData.RecordError(EquipData.ModName.Trim & "手动读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Sends a data request and then an energy request for one meter, but only on calls where count
    ''' is a multiple of AcqInterval. For example, with AcqInterval 3 it acts on counts 0, 3 and 6.
    ''' If AcqInterval is 0, Mod throws and the Catch logs it, so nothing is read.
    ''' </summary>
    Private Sub Interval(ByVal count As Integer)
        Try
            Dim bytArr() As Byte
            ' dtinfo is late bound. Any ModName other than LCDGDTSD206_3000 leaves it Nothing, so
            ' the ReadData call throws and the call ends with the error logged.
            Dim dtinfo
            If count Mod AcqInterval = 0 Then '判断采集间隔
                ' In loop mode LoopModNum wraps to 0 once it passes the last index, before ModAddr
                ' is used in the labels.
                If CheckXunHuan.Checked = True AndAlso LoopModNum > UBound(ModAddr) Then LoopModNum = 0

                LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
                LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"

                If CheckXunHuan.Checked = True Then '判断是否循环采集
                    If LoopModNum > UBound(ModAddr) Then LoopModNum = 0
                    ' Changing the selection keeps CmbDtAddr on the meter now being read.
                    CmbDtAddr.SelectedIndex = LoopModNum '界面地址改变

                    '读取电参数
                    Select Case LocalData.EquipData.ModName.Trim
                        Case "LCDGDTSD206_3000"
                            dtinfo = New MIVOTIX_DTSD206_3000Driver
                    End Select


                    ' Any exception from the driver or the send lands in the Catch, which only
                    ' logs, so a timer-driven read never opens a dialog.
                    bytArr = dtinfo.ReadData(ModAddr(LoopModNum))
                    AddArr(bytArr, 1)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(bytArr, 0, bytArr.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."

                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytArr)

                        Case "TCP"
                            TCP.Send(SelectedID, bytArr)
                    End Select

                    Delay(mWaitValue + 1000)
                    ' A stop seen during the wait disables TimReadData, but this round still sends
                    ' the energy request.
                    If IsStopGather = True Then
                        TimReadData.Enabled = False
                    End If
                    '发读电能命令

                    bytArr = dtinfo.ReadElec(ModAddr(LoopModNum))
                    AddArr(bytArr, 1)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(bytArr, 0, bytArr.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."

                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytArr)

                        Case "TCP"
                            TCP.Send(SelectedID, bytArr)
                    End Select
                    ' The index moves on before the last wait. For example, with three addresses
                    ' and LoopModNum 2, it becomes 3 here and the next call resets it to 0.
                    LoopModNum = LoopModNum + 1 '次数自加1
                    Delay(mWaitValue + 1000)

                Else
                    ' Outside loop mode each call rereads the meter currently selected in
                    ' CmbDtAddr, so the user can change the meter between rounds.
                    LoopModNum = CmbDtAddr.SelectedIndex

                    '读取电参数
                    Select Case LocalData.EquipData.ModName.Trim
                        Case "LCDGDTSD206_3000"
                            dtinfo = New MIVOTIX_DTSD206_3000Driver
                    End Select

                    bytArr = dtinfo.ReadData(ModAddr(LoopModNum))
                    AddArr(bytArr, 1)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(bytArr, 0, bytArr.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytArr)
                        Case "TCP"
                            TCP.Send(SelectedID, bytArr)
                    End Select

                    ' This branch waits only 200 ms extra between the two requests, compared with
                    ' 1000 ms in loop mode.
                    Delay(mWaitValue + 200)

                    '发读电能命令
                    bytArr = dtinfo.ReadElec(ModAddr(LoopModNum))
                    AddArr(bytArr, 1)

                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(bytArr, 0, bytArr.Length)
                            TL2.Text = "通讯状态: 正在采集电参数..."

                        Case "UDP"
                            UDP.Send(Val(SelectedID), bytArr)

                        Case "TCP"
                            TCP.Send(SelectedID, bytArr)
                    End Select

                    ' The full wait after the energy request keeps the next round from clearing
                    ' input before this reply is read.
                    Delay(mWaitValue + 1000)

                End If
            End If

        Catch ex As Exception
            ' The log line holds the model name, the error message and the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "定时读取电参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

End Class
