' Handles the HBDMSD60 buttons of this testing form: each sending handler runs only when
' LocalData.EquipData.ModName trims to "HBDMSD60", builds a request frame with HBDMSD60Driver from
' form controls and a module address, records it with AddArr and sends it by the channel chosen in
' CmbCommModel (serial port, UDP or TCP to SelectedID). No handler here reads a reply. The shared
' field mWaitValue holds the pause box value in milliseconds, and Delay waits on it when one click
' sends several frames in a row. A code entry gates Panel1, and the read-mode combo rebuilds the
' measurement and energy column lists.
Partial Public Class FrmHBDMSD60
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ChangeText(ByVal lv As System.Windows.Forms.ListView, ByVal Hsh As Dictionary(Of String, String))
    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte)
    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes() As Byte)

#Region "HBDMSD60"
    ''' <summary>
    ''' Fills ModuleValue from the parity combo index, U0 and six I0 values taken from TxtSetI00 to
    ''' TxtSetI05 in GroupBox6, then sends the basic-parameter frame for ModAddr(LoopModNum). CInt
    ''' throws on empty or non-numeric text, so a blank box ends the click in the Catch block and
    ''' nothing is sent.
    ''' </summary>
    Private Sub BtnSetUI208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetUI208.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver, MV As New HBDMSD60Driver.ModuleValue
                    MV.ParityIndex = CmbSetVerfy.SelectedIndex
                    MV.U0 = CInt(TxtSetU0.Text.Trim)
                    Dim I As Integer
                    Dim TxtI0 As TextBox
                    For I = 0 To 5
                        ' The control is found by its built name, for example I = 3 gives
                        ' TxtSetI03 and feeds MV.I0(3). A missing name returns Nothing, so the
                        ' next line throws and the Catch handles it.
                        TxtI0 = GroupBox6.Controls("TxtSetI0" & I.ToString.Trim)
                        MV.I0(I) = CInt(TxtI0.Text.Trim)
                    Next
                    Dim Data() As Byte = HB.SetBasicPara(ModAddr(LoopModNum), MV)
                    AddArr(Data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            ' Val reads only the leading number, so "1.5" gives 1500 ms and an
                            ' empty box gives 0.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            ' Both buffers are emptied before writing, so bytes left in the port
                            ' from an earlier exchange are not read as part of this request's
                            ' reply.
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Data, 0, Data.Length)
                            TL2.Text = "通讯状态: 正在设置基本参数..."
                        Case "UDP"
                            ' UDP takes Val(SelectedID), which yields 0 for non-numeric text,
                            ' while TCP takes CLng, which throws and reaches the Catch.
                            UDP.Send(Val(SelectedID), Data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Data)
                    End Select
            End Select
        Catch ex As Exception
            ' In serial mode, errors are logged only while the serial port is open. If it is
            ' closed, every failure shows the open-port prompt and nothing is recorded.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim & "设置基本参数" & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the read-control-word frame for the current module address. It takes no values from
    ''' the form beyond the channel and pause settings.
    ''' </summary>
    Private Sub BtnRead208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead208.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver
                    Dim Data() As Byte = HB.ReadZX(ModAddr(LoopModNum))
                    AddArr(Data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Data, 0, Data.Length)
                            TL2.Text = "通讯状态: 正在读取控制字..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Data)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim & "读取控制字" & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds ZXStr as six characters, one per checkbox ChkZX0 to ChkZX5 in GMC and in that order.
    ''' For example, with only boxes 0 and 2 checked it becomes "101000", which SetZX turns into the
    ''' frame.
    ''' </summary>
    Private Sub BtnSet208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet208.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver, MV As New HBDMSD60Driver.ModuleValue
                    MV.ZXStr = ""
                    Dim I As Integer
                    Dim ChkZX As CheckBox
                    For I = 0 To 5
                        ChkZX = GMC.Controls("ChkZX" & I.ToString.Trim)
                        If ChkZX.Checked Then
                            MV.ZXStr += "1"
                        Else
                            MV.ZXStr += "0"
                        End If
                    Next
                    Dim Data() As Byte = HB.SetZX(ModAddr(LoopModNum), MV)
                    AddArr(Data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Data, 0, Data.Length)
                            TL2.Text = "通讯状态: 正在设置控制字..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Data)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim & "设置控制字" & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Enables Panel1 only when the entry, trimmed and upper-cased, equals the fixed code, so
    ''' letter case in the entry does not matter. Any other entry, empty included, disables the
    ''' panel again.
    ''' </summary>
    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "SDLC9033" Then
            Panel1.Enabled = True
        Else
            Panel1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sends two requests for the loop CmbClearElecLS.SelectedIndex + 1 (index 0 gives loop 1):
    ''' forward energy first, then reverse. CommandName is set to the matching label before each
    ''' frame is recorded and sent.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver
                    Dim Data() As Byte
                    Data = HB.ReadElecZ(ModAddr(LoopModNum), CmbClearElecLS.SelectedIndex + 1)
                    CommandName = "读正向电量设置"
                    AddArr(Data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Data, 0, Data.Length)
                            TL2.Text = "通讯状态: 正在读取正向电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Data)
                    End Select
                    ' Waits mWaitValue + 1000 ms before the second request, for example 3000 ms
                    ' with a 2 s pause. In UDP or TCP mode mWaitValue is not refreshed in this
                    ' handler, so the value left by the last serial send is used.
                    Delay(mWaitValue + 1000)
                    ' A failure in the first send skips this second request, because both share
                    ' the one Try block.
                    Data = HB.ReadElecF(ModAddr(LoopModNum), CmbClearElecLS.SelectedIndex + 1)
                    CommandName = "读反向电量设置"
                    AddArr(Data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Data, 0, Data.Length)
                            TL2.Text = "通讯状态: 正在读取反向电能..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Data)
                    End Select
                    ' Waits again after the reverse request, so the click returns only after both
                    ' exchanges have had their time.
                    Delay(mWaitValue + 1000)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim & "读取电能" & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the energy-clear frame for the loop picked in CmbClearElecLS, its index plus one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver
                    Dim Data() As Byte = HB.SetElec(ModAddr(LoopModNum), CmbClearElecLS.SelectedIndex + 1)
                    AddArr(Data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Data, 0, Data.Length)
                            TL2.Text = "通讯状态: 正在清除电量..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Data)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim & "清除电量" & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Stops any running search, then sends a basic-parameter read to each address listed in
    ''' LVAddr, one row at a time. SelLItem is left pointing at each row in turn and at the last row
    ''' when the loop ends.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        BtnStopSearch_Click(sender, e)
        For I As Integer = 0 To LVAddr.Items.Count - 1
            SelLItem = LVAddr.Items.Item(I)
            Try
                Select Case LocalData.EquipData.ModName.Trim
                    Case "HBDMSD60"
                        Dim HB As New HBDMSD60Driver
                        ' The address comes from the row's second column: "12" gives 12 and
                        ' non-numeric text gives 0. The frame carries this address, but UDP and
                        ' TCP still send it to SelectedID.
                        Dim Data() As Byte = HB.ReadBasicPara(CInt(Val(SelLItem.SubItems(1).Text)))
                        AddArr(Data, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                SerialPort1.Write(Data, 0, Data.Length)
                                TL2.Text = "通讯状态: 正在读取设备量程..."
                            Case "UDP"
                                UDP.Send(Val(SelectedID), Data)
                            Case "TCP"
                                TCP.Send(CLng(SelectedID), Data)
                        End Select
                        ' Paces the rows by mWaitValue + 200 ms, so with a 1 s pause ten rows take
                        ' about 12 s.
                        Delay(mWaitValue + 200)
                End Select
            Catch ex As Exception
                ' Exit Sub here ends the whole loop, so later rows are skipped. Any other error is
                ' logged and the loop goes on with the next row.
                If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                    MessageBox.Show("请先打开串口")
                    Exit Sub
                End If
                RecordError(LocalData.EquipData.ModName.Trim & "读取设备量程" & " 报错:" & ex.Message & "时间:" & Now.ToString)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Clears the seven range boxes first, so values from an earlier read do not stay on screen if
    ''' no reply comes.
    ''' </summary>
    Private Sub BtnReadType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadType.Click
        Try
            TxtU0.Text = ""
            TxtI01.Text = ""
            TxtI02.Text = ""
            TxtI03.Text = ""
            TxtI04.Text = ""
            TxtI05.Text = ""
            TxtI06.Text = ""
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver
                    ' Unlike the other senders, the address comes from TxtAddr rather than
                    ' ModAddr(LoopModNum). Non-numeric text gives address 0.
                    Dim Data() As Byte = HB.ReadBasicPara(CInt(Val(TxtAddr.Text.Trim)))
                    AddArr(Data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Data, 0, Data.Length)
                            TL2.Text = "通讯状态: 正在读取设备量程..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Data)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim & "读取设备量程" & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows FrmMsg without blocking this form and keeps it above other windows.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    ''' <summary>
    ''' Same clear-energy send as Button1, but passes 0 as the loop argument instead of a value from
    ''' the combo.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim HB As New HBDMSD60Driver
                    Dim Data() As Byte = HB.SetElec(ModAddr(LoopModNum), 0)
                    AddArr(Data, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            SerialPort1.DiscardInBuffer()
                            SerialPort1.DiscardOutBuffer()
                            SerialPort1.Write(Data, 0, Data.Length)
                            TL2.Text = "通讯状态: 正在清除电量..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Data)
                        Case "TCP"
                            TCP.Send(CLng(SelectedID), Data)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim & "清除电量" & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens FrmTool modally, so this form waits until it is closed.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        FrmTool.ShowDialog()
    End Sub

    ''' <summary>
    ''' Chooses the measurement column names by read mode. Index 0 gives 30 names (voltages,
    ''' currents, powers, power factors and frequency), and any other index drops voltages and
    ''' frequency, leaving 21. AddDCS then loads them into LVDCS.
    ''' </summary>
    Private Sub CmbReadDatals_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbReadDatals.SelectedIndexChanged
        Dim DS As String
        If CmbReadDatals.SelectedIndex = 0 Then
            ' Each piece but the last ends with a comma, so joining the pieces keeps one separator
            ' between names.
            DS = "A相电压,B相电压,C相电压,平均相电压,AB线电压,BC线电压,CA线电压,平均线电压,A相电流,B相电流,C相电流,平均电流,零线电流,"
            DS += "A相有功功率,B相有功功率,C相有功功率,总有功功率,A相无功功率,B相无功功率,C相无功功率,总无功功率,A相视在功率,B相视在功率,C相视在功率,总视在功率,"
            DS += "A相功率因数,B相功率因数,C相功率因数,总功率因数,频率"
        Else
            DS = "A相电流,B相电流,C相电流,平均电流,零线电流,"
            DS += "A相有功功率,B相有功功率,C相有功功率,总有功功率,A相无功功率,B相无功功率,C相无功功率,总无功功率,A相视在功率,B相视在功率,C相视在功率,总视在功率,"
            DS += "A相功率因数,B相功率因数,C相功率因数,总功率因数"
        End If
        AddDCS(LVDCS, DS)

        ' The 16 energy names (forward and reverse, active and reactive, per phase and total) do
        ' not depend on the read mode. They are reloaded into LvDN on every change.
        DS = "A相正向有功电能,B相正向有功电能,C相正向有功电能,正向总有功电能,A相正向无功电能,B相正向无功电能,C相正向无功电能,正向总无功电能,"
        DS += "A相反向有功电能,B相反向有功电能,C相反向有功电能,反向总有功电能,A相反向无功电能,B相反向无功电能,C相反向无功电能,反向总无功电能"
        AddDCS(LvDN, DS)
    End Sub
#End Region

End Class
