' Decodes replies from the 4A module into form controls and module state, and sends the
' set-baud-rate and read-range commands over serial, UDP or TCP. The reply decoder reads the
' per-module range and ratio arrays at LoopModNum, and the SetUI and SetBB replies write those
' arrays, so later replies are scaled with the new values. The set-type replies do not use values
' from the reply. They copy whatever is still in the settings text boxes and combos into ModAddr,
' the range and ratio arrays, or the serial port. Those controls must therefore keep the values
' that were sent until the acknowledgment arrives.
Imports System.Math
Imports Aspose.Cells
Imports System.IO.Ports
Partial Public Class FrmDMSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes one reply from an MIVOTIX4A module. The range and ratio values stored for the module at
    ''' LoopModNum are passed in so the readings come back scaled.
    ''' </summary>
    Private Sub DataDealMIVOTIX4A(ByVal Data() As Byte)
        Dim MIVOTIX4A As New MIVOTIX_4ADriver
        Dim MV As New MIVOTIX_4ADriver.ModuleValue
        ' DealData returns Nothing when the reply cannot be decoded. Nothing sends control to the
        ' failure branch at the end, so no Select case runs.
        MV = MIVOTIX4A.DealData(Data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum))
        If Not MV Is Nothing Then
            Select Case MV.DataType
                Case MIVOTIX_4ADriver.CommandType.SearchData
                    IsFirstSelectTab = True
                    ' In single-search mode the first reply ends the search, restores the buttons
                    ' and fills the edit fields. In list mode each reply adds another row, so
                    ' repeated replies from the same address give repeated rows.
                    If RadioButton1.Checked Then
                        IsStopSingleSearch = True
                        IsFindMod = True
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = MV.Addr
                        TxtU0.Text = MV.U0
                        TxtUbb.Text = MV.Ubb
                        TxtI01.Text = MV.I01
                        TxtIbb1.Text = MV.Ibb1
                        TxtI02.Text = MV.I02
                        TxtIbb2.Text = MV.Ibb2
                        TxtI03.Text = MV.I03
                        TxtIbb3.Text = MV.Ibb3
                        TxtI04.Text = MV.I04
                        TxtIbb4.Text = MV.Ibb4
                        Lblinf.Text = "设备搜索成功"
                        ' The status line is rebuilt from PortName, P_BTL and ComSettings. Those
                        ' values come from the last successful port setup, not from this reply.
                        TL1.Text = "串口" & PortName.Trim & "打开，" & P_BTL & "," & ComSettings.Trim
                    ElseIf RadioButton2.Checked Then
                        LVAddr.BeginUpdate()
                        ' The first column has empty text. The subitems must stay in this order
                        ' (address, type, U0, Ubb, then the range and ratio pairs for channels 1
                        ' to 4) to line up with the LVAddr columns.
                        Dim Lvc As ListViewItem = New ListViewItem("")
                        LVAddr.Items.Add(Lvc)
                        Lvc.SubItems.Add(MV.Addr)
                        Lvc.SubItems.Add(MV.ModType)
                        Lvc.SubItems.Add(MV.U0)
                        Lvc.SubItems.Add(MV.Ubb)
                        Lvc.SubItems.Add(MV.I01)
                        Lvc.SubItems.Add(MV.Ibb1)
                        Lvc.SubItems.Add(MV.I02)
                        Lvc.SubItems.Add(MV.Ibb2)
                        Lvc.SubItems.Add(MV.I03)
                        Lvc.SubItems.Add(MV.Ibb3)
                        Lvc.SubItems.Add(MV.I04)
                        Lvc.SubItems.Add(MV.Ibb4)
                        LVAddr.EndUpdate()
                    End If
                Case MIVOTIX_4ADriver.CommandType.ReadDcs
                    ' mChangeText is run through Invoke, so the list view is filled on the form's
                    ' UI thread from the decoded value table.
                    Me.Invoke(mChangeText, LVDCS, MV.ValueHsh)
                    ' The UpdateReal key is the module address plus the 1-based CmbReadDatals
                    ' index. For example, address 3 with index 0 gives "3,1". The last argument is
                    ' True only for the user "CheckTest".
                    If UserName.Trim = "CheckTest" Then
                        UpdateReal(ModAddr(LoopModNum) & "," & (CmbReadDatals.SelectedIndex + 1).ToString.Trim, EquipData.ModName.Trim, MV.ValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        UpdateReal(ModAddr(LoopModNum) & "," & (CmbReadDatals.SelectedIndex + 1).ToString.Trim, EquipData.ModName.Trim, MV.ValueHsh, CmbCommModel.Text.Trim, False)
                    End If

                    TL2.Text = "读电参数成功"
                Case MIVOTIX_4ADriver.CommandType.ReadDcsKZ
                    Me.Invoke(mChangeText, LVkz, MV.ValueHsh)
                    TL2.Text = "读扩展电参数成功"
                Case MIVOTIX_4ADriver.CommandType.ReadColdDataDay
                    TxtColdday.Text = MV.ColdTimeDay
                    Me.Invoke(mChangeText, LVDay0, MV.ValueHsh)
                    TL2.Text = "读日冻结数据成功"
                Case MIVOTIX_4ADriver.CommandType.ReadColdDataMonth
                    TxtColdMonth.Text = MV.ColdTimeMonth
                    Me.Invoke(mChangeText, LvDay1, MV.ValueHsh)
                    TL2.Text = "读月冻结数据成功"
                Case MIVOTIX_4ADriver.CommandType.ReadDCSSingle
                    Me.Invoke(mChangeText, LVSingle, MV.ValueHsh)
                    TL2.Text = "读单相数据成功"
                Case MIVOTIX_4ADriver.CommandType.ReadEvent
                    TxtDDCOUNT.Text = MV.DdCount
                    Dim Str As String = ""
                    Str = MV.WarnStr
                    ' WarnStr is scanned from character 16 down to 1, and character i colours
                    ' panel "P" & (16 - i). So character 16 drives P0 and character 1 drives P15.
                    ' GroupBox1 must contain P0 to P15, or m is Nothing and setting BackColor
                    ' throws.
                    Dim i As Integer = 16
                    Dim m As Panel
                    Do While i >= 1
                        m = GroupBox1.Controls.Item("P" & (16 - i).ToString.Trim)
                        ' Val of a missing or non-numeric character is 0, so a short WarnStr turns
                        ' the remaining panels green. Only digits other than 0 and 1 leave a
                        ' panel's colour as it was.
                        If Val(Mid(Str, i, 1)) = 1 Then
                            m.BackColor = Color.Red
                        ElseIf Val(Mid(Str, i, 1)) = 0 Then
                            m.BackColor = Color.Green
                        End If
                        i = i - 1
                    Loop
                    TL2.Text = "读取事件记录成功"

                Case MIVOTIX_4ADriver.CommandType.ReadElecSingle
                    Me.Invoke(mChangeText, LVDNSingle, MV.ValueHsh)
                    TL2.Text = "读单相电能成功"
                Case MIVOTIX_4ADriver.CommandType.ReadAddr
                    TxtSetAddr.Text = MV.Addr
                    TL2.Text = "读地址成功"
                Case MIVOTIX_4ADriver.CommandType.SetAddr
                    ' The new address comes from TxtSetAddr, not from the reply. It is stored at
                    ' the row selected in CmbDtAddr. The combo is then rebuilt from ModAddr and
                    ' the same row is selected again.
                    Dim Row As Double = CmbDtAddr.SelectedIndex
                    ModAddr(Row) = Val(TxtSetAddr.Text)
                    CmbDtAddr.Items.Clear()
                    For i As Integer = 0 To UBound(ModAddr)
                        CmbDtAddr.Items.Add(ModAddr(i))
                    Next
                    CmbDtAddr.SelectedIndex = Row
                    TL2.Text = "设置地址成功"
                Case MIVOTIX_4ADriver.CommandType.ReadBtl
                    ' The reply indexes are used directly as combo positions. An index outside a
                    ' combo's item count throws here.
                    CmbSetBTL.SelectedIndex = MV.BtlIndex
                    CmbSetParity.SelectedIndex = MV.ParityIndex
                    CmbSetDataBit.SelectedIndex = MV.DataBitsIndex
                    CmbSetStopBit.SelectedIndex = MV.StopBitsIndex
                    TL2.Text = "读波特率和校验位通讯成功"
                Case MIVOTIX_4ADriver.CommandType.SetBTL
                    ' The port is closed and reopened with the combo values, so the PC side
                    ' follows the settings the module has just acknowledged.
                    If SerialPort1.IsOpen() Then
                        SerialPort1.Close()
                    End If
                    With SerialPort1
                        ' BaudRate and DataBits take the combo text through implicit conversion.
                        ' Non-numeric text throws.
                        .BaudRate = CmbSetBTL.Text.Trim
                        ' Only lowercase "n", "e" and "o" are matched. Any other text keeps the
                        ' port's previous parity. The stop-bit match below works the same way.
                        Select Case CmbSetParity.Text.Trim
                            Case "n"
                                .Parity = Parity.None
                            Case "e"
                                .Parity = Parity.Even
                            Case "o"
                                .Parity = Parity.Odd
                        End Select
                        .DataBits = CmbSetDataBit.Text.Trim
                        ComSettings = CmbSetParity.Text & "," & CmbSetDataBit.Text
                        Select Case CmbSetStopBit.Text.Trim
                            Case "1"
                                .StopBits = StopBits.One
                            Case "1.5"
                                .StopBits = StopBits.OnePointFive
                            Case "2"
                                .StopBits = StopBits.Two
                        End Select

                    End With
                    ' If Open fails, the exception leaves this method before P_BTL and the status
                    ' texts are updated.
                    SerialPort1.Open()
                    P_BTL = Val(CmbSetBTL.Text)
                    ' ComSettings ends up as parity, data bits and stop bits, for example "n,8,1".
                    ' This is the form the status line shows.
                    ComSettings = CmbSetParity.Text & "," & CmbSetDataBit.Text & "," & CmbSetStopBit.Text
                    TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
                    TL2.Text = "设置基本波特率及通讯方式成功"
                ' The names are shifted by one: reply I01 to I04 fill TxtSetI00 to TxtSetI03.
                Case MIVOTIX_4ADriver.CommandType.ReadUI
                    TxtSetU0.Text = MV.U0
                    TxtSetI00.Text = MV.I01
                    TxtSetI01.Text = MV.I02
                    TxtSetI02.Text = MV.I03
                    TxtSetI03.Text = MV.I04
                    TL2.Text = "量程读取成功"
                Case MIVOTIX_4ADriver.CommandType.SetUI
                    ' Only the voltage range and the first current range are stored, both taken
                    ' from the text boxes. The next DealData call for this row uses them.
                    Dim Row As Double = CmbDtAddr.SelectedIndex
                    ModU0(Row) = Val(TxtSetU0.Text)
                    ModI0(Row) = Val(TxtSetI00.Text)
                    TL2.Text = "量程设置成功"
                Case MIVOTIX_4ADriver.CommandType.ReadBB
                    TxtSetUbb.Text = MV.Ubb
                    TxtSetIbb0.Text = MV.Ibb1
                    TxtSetIbb1.Text = MV.Ibb2
                    TxtSetIbb2.Text = MV.Ibb3
                    TxtSetIbb3.Text = MV.Ibb4
                    TL2.Text = "变比读取成功"
                Case MIVOTIX_4ADriver.CommandType.SetBB
                    ' As with the ranges, only the voltage ratio and the first current ratio are
                    ' saved for the selected row.
                    Dim Row As Double = CmbDtAddr.SelectedIndex
                    Modubb(Row) = Val(TxtSetUbb.Text)
                    ModIbb(Row) = Val(TxtSetIbb0.Text)
                    TL2.Text = "变比设置成功"
                Case MIVOTIX_4ADriver.CommandType.ReadTime
                    TxtYear.Text = MV.Years
                    TxtMonth.Text = MV.Months
                    TxtDay.Text = MV.Days
                    TxtHour.Text = MV.Hours
                    TxtMinute.Text = MV.Minutes
                    TxtSecond.Text = MV.Seconds
                    TL2.Text = "时钟读取成功"
                Case MIVOTIX_4ADriver.CommandType.SetTime
                    TL2.Text = "时钟设置成功"
                Case MIVOTIX_4ADriver.CommandType.ReadZX
                    Dim i As Integer
                    Dim m As CheckBox
                    ' ChkZX0 to ChkZX5 follow characters 3 to 8 of ZXStr. For example, i = 0 reads
                    ' character 3. Anything other than 1, including a missing character, unchecks
                    ' the box.
                    For i = 0 To 5
                        m = GMC.Controls.Item("ChkZX" & i.ToString.Trim)
                        If Val(Mid(MV.ZXStr, 3 + i, 1)) = 1 Then
                            m.Checked = True
                        Else
                            m.Checked = False
                        End If
                    Next
                    TL2.Text = "读取直显成功"
                Case MIVOTIX_4ADriver.CommandType.SetZX
                    TL2.Text = "设置直显成功"
                Case MIVOTIX_4ADriver.CommandType.ReadSetElec
                    Dim i As Integer
                    Dim m As TextBox
                    For i = 0 To 4
                        m = GroupBox5.Controls.Item("TxtSetDN" & i.ToString.Trim)
                        ' A non-empty DNArr must hold at least five values, because indexes 0 to 4
                        ' are read.
                        If MV.DNArr.Count > 0 Then
                            m.Text = MV.DNArr(i)
                        End If
                    Next
                    TL2.Text = "读电能成功"
                Case MIVOTIX_4ADriver.CommandType.setElec
                    TL2.Text = "单路电量设置成功"
                Case MIVOTIX_4ADriver.CommandType.ClearElec
                    TL2.Text = "电量清零成功"
            End Select
        Else
            ' A failed decode changes only Lblinf. TL2 keeps its previous status text.
            Lblinf.Text = "通讯失败"
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds the set-baud-rate frame with the driver for the current module name and sends it over
    ''' the chosen transport. For the 4A module the acknowledgment is handled by DataDealMIVOTIX4A,
    ''' which then reopens the local port.
    ''' </summary>
    Private Sub BtnSetBtl208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetBtl208.Click
        Dim Insend() As Byte
        Try
            Select Case EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    Dim MIVOTIX208 As New MIVOTIX_DMSD60Driver
                    Dim M208 As New MIVOTIX_DMSD60Driver.ModuleValue
                    M208.BtlIndex = CmbSetBTL.SelectedIndex
                    M208.ParityIndex = CmbSetParity.SelectedIndex
                    ' Data-bit combo positions map to bit counts: 0 gives 8, 1 gives 7, 2 gives 6
                    ' and 3 gives 5. Any other position leaves DataBitsIndex unset.
                    Select Case CmbSetDataBit.SelectedIndex
                        Case 0
                            M208.DataBitsIndex = 8
                        Case 1
                            M208.DataBitsIndex = 7
                        Case 2
                            M208.DataBitsIndex = 6
                        Case 3
                            M208.DataBitsIndex = 5
                    End Select
                    M208.StopBitsIndex = CmbSetStopBit.SelectedIndex
                    ' The target address is Val of the CmbDtAddr text, so non-numeric text sends
                    ' to address 0.
                    Insend = MIVOTIX208.SetBTL(Val(CmbDtAddr.Text), M208)
                Case "MIVOTIX4A"
                    Dim MIVOTIX4A As New MIVOTIX_4ADriver
                    Dim MV As New MIVOTIX_4ADriver.ModuleValue
                    MV.BtlIndex = CmbSetBTL.SelectedIndex
                    MV.ParityIndex = CmbSetParity.SelectedIndex
                    Select Case CmbSetDataBit.SelectedIndex
                        Case 0
                            MV.DataBitsIndex = 8
                        Case 1
                            MV.DataBitsIndex = 7
                        Case 2
                            MV.DataBitsIndex = 6
                        Case 3
                            MV.DataBitsIndex = 5
                    End Select
                    MV.StopBitsIndex = CmbSetStopBit.SelectedIndex
                    Insend = MIVOTIX4A.SetBTL(Val(CmbDtAddr.Text), MV)
            End Select
            AddArr(Insend, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' The TxtPause value is multiplied by 1000. For example, "1.5" gives 1500.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing, so bytes left over from an earlier
                    ' exchange are not read as part of this reply.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(Insend, 0, Insend.Length)
                    TL2.Text = "通讯状态: 正在设置波特率及通讯方式..."
                Case "UDP"
                    ' UDP gets SelectedID as a number and TCP gets it as it stands. Any other
                    ' CmbCommModel text sends nothing.
                    UDP.Send(Val(SelectedID), Insend)
                Case "TCP"
                    TCP.Send(SelectedID, Insend)
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, a failure only prompts the user to open the
            ' port. All other failures are logged.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(EquipData.ModName.Trim & "设置波特率及通讯方式 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the range boxes before sending, so old values are not taken for the new reply. The 4A
    ''' decoder fills only TxtSetU0 and TxtSetI00 to TxtSetI03, so TxtSetI04 and TxtSetI05 stay
    ''' empty for that module.
    ''' </summary>
    Private Sub BtnReadUI208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUI208.Click
        Dim Insend() As Byte
        Try
            TxtSetU0.Text = ""
            TxtSetI00.Text = ""
            TxtSetI01.Text = ""
            TxtSetI02.Text = ""
            TxtSetI03.Text = ""
            TxtSetI04.Text = ""
            TxtSetI05.Text = ""
            Dim StrModName As Object
            Select Case EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    StrModName = New MIVOTIX_DMSD60Driver
                Case "MIVOTIX4A"
                    StrModName = New MIVOTIX_4ADriver
            End Select
            ' StrModName is declared As Object, so ReadUI is bound at run time on whichever driver
            ' was created above.
            Insend = StrModName.ReadUI(Val(CmbDtAddr.Text))
            AddArr(Insend, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(Insend, 0, Insend.Length)
                    TL2.Text = "通讯状态: 正在读取量程..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Insend)
                Case "TCP"
                    TCP.Send(SelectedID, Insend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log entry combines the module name, the exception message and the current time.
            RecordError(EquipData.ModName.Trim & "读取量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

End Class
