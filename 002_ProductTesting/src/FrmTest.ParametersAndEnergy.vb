' Builds Modbus-style command frames for the basic-settings and energy-reading panels of the meter
' test form and sends them to the meter selected in CmbDtAddr. Each send handler follows the same
' steps: it picks a driver by LocalData.EquipData.ModName, gets the raw frame from it, appends the
' check code with LocalData.AddArr, and then writes the frame over the channel named in
' CmbCommModel (serial, UDP or TCP). The serial path also sets the shared mWaitValue and clears
' the port buffers before writing. BtnSetPWD enables or disables the settings panel. The
' energy-type combo relabels and shows or hides the six display rows to suit the chosen register
' group.
Imports System.IO.Ports

Partial Public Class FrmTest
    Inherits System.Windows.Forms.Form

#Region "Panel4 基本设置面板"
    ''' <summary>
    ''' Requests the meter's basic configuration. This handler only sends the frame and updates the
    ''' status text; it does not read a reply.
    ''' </summary>
    Private Sub BtnReadPara_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadPara.Click
        '"读取基本配置参数"
        Try
            Dim ArrayCommand() As Byte      '命令数组

            ' The request name goes into the shared LocalData before the frame is built. BtnReadDN
            ' stores the chosen energy type there instead.
            LocalData.CommandName = "读参数配置"
            LblSearchAddr.Text = SearchAddr

            ' Models 206 and 207 share one driver. A model name that matches no case leaves
            ' ArrayCommand unassigned.
            Select Case LocalData.EquipData.ModName.Trim

                Case "LCDGDTSD206", "LCDGDTSD207"
                    Dim objDriver As New MIVOTIX_DTSD206Driver
                    ' Val reads only the leading digits of the address text, so "12abc" gives 12
                    ' and text with no leading digits gives 0.
                    ArrayCommand = objDriver.ReadPara(Val(CmbDtAddr.Text))
                Case "LCDGDTSD106"
                    Dim objDriver As New MIVOTIX_DTSD106Driver
                    ArrayCommand = objDriver.ReadPara(Val(CmbDtAddr.Text))
            End Select

            '给数组最后加校验码
            LocalData.AddArr(ArrayCommand, True)

            '通过串口、网口发送数据
            Select Case CmbCommModel.Text

                Case "串口"
                    ' The pause box is scaled by 1000 into the shared mWaitValue, so "0.5" becomes
                    ' 500.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are cleared before writing, so bytes left over from an earlier
                    ' exchange are not mistaken for the reply to this frame.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(ArrayCommand, 0, ArrayCommand.Length)
                    TL2.Text = "通讯状态: 正在读取基本配置参数..."

                Case "UDP"
                    ' UDP is given the numeric value of SelectedID, while TCP is given SelectedID
                    ' unchanged.
                    UDP.Send(Val(SelectedID), ArrayCommand)

                Case "TCP"
                    TCP.Send(SelectedID, ArrayCommand)

            End Select

        Catch ex As Exception
            '没有打开串口
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Other failures are logged with the model name, the operation, the exception message
            ' and the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取基本配置参数 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Checks the form's settings against each model's limits and packs them into the driver's
    ''' ModuleValue. It then sends a write-parameters frame over the same channels as the read
    ''' handler. Any failed check shows a message and returns before anything is sent.
    ''' </summary>
    Private Sub BtnSetPara_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetPara.Click
        '设置基本参数 
        Try
            Dim ArrayCommand() As Byte      '命令数组
            LblSearchAddr.Text = SearchAddr

            Select Case LocalData.EquipData.ModName.Trim

                Case "LCDGDTSD206", "LCDGDTSD207"
                    Dim objDriver As New MIVOTIX_DTSD206Driver
                    Dim objData As New MIVOTIX_DTSD206Driver.ModuleValue

                    ' The range check runs before the numeric check. Text with no leading digits
                    ' gives 0 and fails here first. Text such as "12abc" passes the range check as
                    ' 12 and is then rejected by IsNumeric.
                    If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                        MessageBox.Show("地址设定值超出1～247") : Exit Sub
                    End If
                    If Not IsNumeric(TxtSetAddr.Text) Then
                        MessageBox.Show("地址设定值必须为数字")
                        Exit Sub
                    End If
                    ' For 206/207, the current ratio and range must each lie in 1 to 5000. The
                    ' voltage ratio and the MC text are passed to the driver without a range check
                    ' here.
                    If Val(TxtSetIbb.Text) < 1 Or Val(TxtSetIbb.Text) > 5000 Then
                        MessageBox.Show("电流变比设定值超出1～5000") : Exit Sub
                    End If
                    If Val(TxtSetI0.Text) < 1 Or Val(TxtSetI0.Text) > 5000 Then
                        MessageBox.Show("电流l量程设定值超出1～5000") : Exit Sub
                    End If
                    ' A SelectedIndex of -1 means nothing was chosen. The index itself is what the
                    ' driver receives, so the list order matters.
                    If CmbSetBTL.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择波特率") : Exit Sub
                    End If
                    If CmbSetVerfy.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择校验方式和数据位") : Exit Sub
                    End If

                    ' These fields are assigned from trimmed text, not from parsed numbers.
                    objData.I0 = TxtSetI0.Text.Trim
                    objData.Addr = TxtSetAddr.Text.Trim
                    objData.BtlIndex = CmbSetBTL.SelectedIndex
                    objData.VerfyIndex = CmbSetVerfy.SelectedIndex
                    objData.Ubb = TxtSetUbb.Text.Trim
                    objData.Ibb = TxtSetIbb.Text.Trim
                    ' A phase direction flag is True only when its "0" button is checked and its
                    ' "1" button is not. Any other combination, including neither checked, gives
                    ' False.
                    If RA0.Checked = True And RA1.Checked = False Then
                        objData.IAfx = True
                    Else
                        objData.IAfx = False
                    End If
                    If RB0.Checked = True And RB1.Checked = False Then
                        objData.IBfx = True
                    Else
                        objData.IBfx = False
                    End If
                    If RC0.Checked = True And RC1.Checked = False Then
                        objData.ICfx = True
                    Else
                        objData.ICfx = False
                    End If
                    ' ChkZX0 to ChkZX5 are looked up by name directly under Gpara, and one
                    ' character is added per box in index order. With boxes 0 and 2 checked the
                    ' string is "101000". A missing box would make Chk Nothing and throw.
                    Dim StrTemp As String = ""
                    For j As Integer = 0 To 5
                        Dim Chk As CheckBox = CType(Gpara.Controls("ChkZX" & j.ToString.Trim), CheckBox)
                        If Chk.Checked Then
                            StrTemp += "1"
                        Else
                            StrTemp += "0"
                        End If
                    Next
                    objData.ZXStr = StrTemp
                    objData.MCData = TxtSetMC.Text.Trim
                    ' The first argument is the address the meter answers on now. objData.Addr
                    ' carries the new address to be written.
                    ArrayCommand = objDriver.SetPara(Val(CmbDtAddr.Text), objData)
                ' The 106 model uses tighter limits: current ratio 1 to 2000 and voltage ratio 1
                ' to 1000. It sends the MC box as UpdateDataTime, and it has no I0 or ZX string.
                Case "LCDGDTSD106"
                    Dim objDriver As New MIVOTIX_DTSD106Driver
                    Dim objData As New MIVOTIX_DTSD106Driver.ModuleValue

                    If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
                        MessageBox.Show("地址设定值超出1～247") : Exit Sub
                    End If
                    If Not IsNumeric(TxtSetAddr.Text) Then
                        MessageBox.Show("地址设定值必须为数字")
                        Exit Sub
                    End If
                    If Val(TxtSetIbb.Text) < 1 Or Val(TxtSetIbb.Text) > 2000 Then
                        MessageBox.Show("电流变比设定值超出1～2000") : Exit Sub
                    End If
                    If Val(TxtSetUbb.Text) < 1 Or Val(TxtSetUbb.Text) > 1000 Then
                        MessageBox.Show("电压变比设定值超出1～1000") : Exit Sub
                    End If
                    If CmbSetBTL.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择波特率") : Exit Sub
                    End If
                    If CmbSetVerfy.SelectedIndex < 0 Then
                        MessageBox.Show("请从下拉列表中选择校验方式和数据位") : Exit Sub
                    End If
                    ' The update period must lie in 40 to 1000. For example, 30 is rejected and
                    ' 500 is accepted.
                    If Val(TxtSetMC.Text) < 40 Or Val(TxtSetMC.Text.Trim) > 1000 Then
                        MsgBox("实时数据更新周期设定值超出40～1000毫秒", MsgBoxStyle.OkOnly, "警告") : Exit Sub
                    End If

                    objData.Addr = TxtSetAddr.Text.Trim
                    objData.BtlIndex = CmbSetBTL.SelectedIndex
                    objData.VerfyIndex = CmbSetVerfy.SelectedIndex
                    objData.Ubb = TxtSetUbb.Text.Trim
                    objData.Ibb = TxtSetIbb.Text.Trim
                    objData.UpdateDataTime = TxtSetMC.Text.Trim
                    If RA0.Checked = True And RA1.Checked = False Then
                        objData.IAfx = True
                    Else
                        objData.IAfx = False
                    End If
                    If RB0.Checked = True And RB1.Checked = False Then
                        objData.IBfx = True
                    Else
                        objData.IBfx = False
                    End If
                    If RC0.Checked = True And RC1.Checked = False Then
                        objData.ICfx = True
                    Else
                        objData.ICfx = False
                    End If
                    ArrayCommand = objDriver.SetPara(Val(CmbDtAddr.Text), objData)
            End Select

            '给数组最后加校验码
            LocalData.AddArr(ArrayCommand, True)

            '通过串口、网口发送数据
            Select Case CmbCommModel.Text

                ' The serial path matches the read handler. Only the status text differs.
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(ArrayCommand, 0, ArrayCommand.Length)
                    TL2.Text = "通讯状态: 正在设置基本参数项..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), ArrayCommand)

                Case "TCP"
                    TCP.Send(SelectedID, ArrayCommand)

            End Select

        Catch ex As Exception
            '没有打开串口
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Settings panel 4 is enabled only when the trimmed text, upper-cased so that letter case is
    ''' ignored, equals the fixed code. Any other entry disables the panel again.
    ''' </summary>
    Private Sub BtnSetPWD_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "PASSWORD_PLACEHOLDER" Then
            Panel4.Enabled = True
        Else
            Panel4.Enabled = False
        End If
    End Sub
#End Region
#Region "panel8 历史统计"
    ''' <summary>
    ''' Sends an energy-read frame for the register group chosen in CmbDNType. The group is selected
    ''' by list position for 206/207, while model 106 always uses a single ReadElec request.
    ''' </summary>
    Private Sub BtnReadDN_Click(sender As System.Object, e As System.EventArgs) Handles BtnReadDN.Click
        Try
            Dim ArrayCommand() As Byte      '命令数组
            Select Case LocalData.EquipData.ModName.Trim

                Case "LCDGDTSD206", "LCDGDTSD207"
                    Dim objDriver As New MIVOTIX_DTSD206Driver
                    LocalData.CommandName = CmbDNType.Text.Trim
                    ' Indexes 0 to 4 are passed straight to ReadElecSJ as the group number.
                    ' Indexes 5, 6 and 7 each call their own driver method. Any other index,
                    ' including -1 when nothing is selected, leaves ArrayCommand unassigned.
                    If CmbDNType.SelectedIndex >= 0 And CmbDNType.SelectedIndex <= 4 Then
                        ArrayCommand = objDriver.ReadElecSJ(Val(CmbDtAddr.Text), CmbDNType.SelectedIndex)
                    ElseIf CmbDNType.SelectedIndex = 5 Then
                        ArrayCommand = objDriver.ReadElecSJ4xx(Val(CmbDtAddr.Text))
                    ElseIf CmbDNType.SelectedIndex = 6 Then
                        ArrayCommand = objDriver.ReadElecSJWG(Val(CmbDtAddr.Text))
                    ElseIf CmbDNType.SelectedIndex = 7 Then
                        ArrayCommand = objDriver.ReadElecSJYG(Val(CmbDtAddr.Text))
                    End If

                ' For 106, the combo selection does not affect the frame, and CommandName is not
                ' written in this branch.
                Case "LCDGDTSD106"
                    Dim objDriver As New MIVOTIX_DTSD106Driver
                    ArrayCommand = objDriver.ReadElec(Val(CmbDtAddr.Text))
            End Select

            ' The check code is appended after the driver builds the frame, the same way as in the
            ' parameter handlers.
            LocalData.AddArr(ArrayCommand, True)
            '通过串口、网口发送数据
            Select Case CmbCommModel.Text

                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(ArrayCommand, 0, ArrayCommand.Length)
                    ' The status line names the selected energy group, taken from the combo text.
                    TL2.Text = "通讯状态: 正在采集" & CmbDNType.Text.Trim & "..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), ArrayCommand)

                Case "TCP"
                    TCP.Send(SelectedID, ArrayCommand)

            End Select

        Catch ex As Exception
            '没有打开串口
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取电能 报错:" & ex.Message & "时间:" & Now.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Fits the six TxtDN/LblDN/LblDNDW rows in Panel4 to the chosen energy group. The rows are
    ''' looked up by name, so they must be direct children of Panel4.
    ''' </summary>
    Private Sub CmbDNType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbDNType.SelectedIndexChanged
        ' All six value boxes are cleared first, so figures from the previous group never sit
        ' under the new labels.
        For i As Integer = 0 To 5
            Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
            Txt.Text = ""
        Next

        ' The case is chosen by the displayed text, not the index. Text matching no case leaves
        ' the rows cleared but keeps their old labels and visibility.
        Select Case CmbDNType.Text

            Case "组合有功电能"
                For i As Integer = 0 To 5
                    Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
                    Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
                    ' For the four tariff-based groups, rows 0 to 4 show the total and tariffs 1
                    ' to 4, and row 5 is hidden.
                    If i = 5 Then
                        Txt.Visible = False : Lbl.Visible = False : Lbl1.Visible = False
                    Else
                        Txt.Visible = True : Lbl.Visible = True : Lbl1.Visible = True
                        Lbl1.Text = "kWh"
                        If i = 0 Then Lbl.Text = "组合有功总电能:"
                        If i = 1 Then Lbl.Text = "组合有功费率1电能:"
                        If i = 2 Then Lbl.Text = "组合有功费率2电能:"
                        If i = 3 Then Lbl.Text = "组合有功费率3电能:"
                        If i = 4 Then Lbl.Text = "组合有功费率4电能:"
                    End If
                Next

            Case "正向有功电能"
                For i As Integer = 0 To 5
                    Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
                    Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
                    If i = 5 Then
                        Txt.Visible = False : Lbl.Visible = False : Lbl1.Visible = False
                    Else
                        Txt.Visible = True : Lbl.Visible = True : Lbl1.Visible = True
                        Lbl1.Text = "kWh"
                        If i = 0 Then Lbl.Text = "正向有功总电能:"
                        If i = 1 Then Lbl.Text = "正向有功费率1电能:"
                        If i = 2 Then Lbl.Text = "正向有功费率2电能:"
                        If i = 3 Then Lbl.Text = "正向有功费率3电能:"
                        If i = 4 Then Lbl.Text = "正向有功费率4电能:"
                    End If
                Next

            Case "反向有功电能"
                For i As Integer = 0 To 5
                    Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
                    Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
                    If i = 5 Then
                        Txt.Visible = False : Lbl.Visible = False : Lbl1.Visible = False
                    Else
                        Txt.Visible = True : Lbl.Visible = True : Lbl1.Visible = True
                        Lbl1.Text = "kWh"
                        If i = 0 Then Lbl.Text = "反向有功总电能:"
                        If i = 1 Then Lbl.Text = "反向有功费率1电能:"
                        If i = 2 Then Lbl.Text = "反向有功费率2电能:"
                        If i = 3 Then Lbl.Text = "反向有功费率3电能:"
                        If i = 4 Then Lbl.Text = "反向有功费率4电能:"
                    End If
                Next

            Case "组合无功1电能"
                For i As Integer = 0 To 5
                    Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
                    Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
                    If i = 5 Then
                        Txt.Visible = False : Lbl.Visible = False : Lbl1.Visible = False
                    Else
                        Txt.Visible = True : Lbl.Visible = True : Lbl1.Visible = True
                        ' Reactive groups use kvarh as the unit, while active groups use kWh.
                        Lbl1.Text = "kvarh"
                        If i = 0 Then Lbl.Text = "组合无功1总电能:"
                        If i = 1 Then Lbl.Text = "组合无功1费率1电能:"
                        If i = 2 Then Lbl.Text = "组合无功1费率2电能:"
                        If i = 3 Then Lbl.Text = "组合无功1费率3电能:"
                        If i = 4 Then Lbl.Text = "组合无功1费率4电能:"
                    End If
                Next

            Case "组合无功2电能"
                For i As Integer = 0 To 5
                    Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
                    Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
                    If i = 5 Then
                        Txt.Visible = False : Lbl.Visible = False : Lbl1.Visible = False
                    Else
                        Txt.Visible = True : Lbl.Visible = True : Lbl1.Visible = True
                        Lbl1.Text = "kvarh"
                        If i = 0 Then Lbl.Text = "组合无功2总电能:"
                        If i = 1 Then Lbl.Text = "组合无功2费率1电能:"
                        If i = 2 Then Lbl.Text = "组合无功2费率2电能:"
                        If i = 3 Then Lbl.Text = "组合无功2费率3电能:"
                        If i = 4 Then Lbl.Text = "组合无功2费率4电能:"
                    End If
                Next

            ' The quadrant group uses four rows, one per quadrant, and hides rows 4 and 5.
            Case "4象限无功总电能"
                For i As Integer = 0 To 5
                    Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
                    Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
                    If i = 4 Or i = 5 Then
                        Txt.Visible = False : Lbl.Visible = False : Lbl1.Visible = False
                    Else
                        Txt.Visible = True : Lbl.Visible = True : Lbl1.Visible = True
                        Lbl1.Text = "kvarh"
                        If i = 0 Then Lbl.Text = "第1象限无功总电能:"
                        If i = 1 Then Lbl.Text = "第2象限无功总电能:"
                        If i = 2 Then Lbl.Text = "第3象限无功总电能:"
                        If i = 3 Then Lbl.Text = "第4象限无功总电能:"
                    End If
                Next

            ' The reactive total group shows only forward and reverse in rows 0 and 1, and hides
            ' rows 2 to 5.
            Case "无功总电能"
                For i As Integer = 0 To 5
                    Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
                    Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
                    If i = 2 Or i = 3 Or i = 4 Or i = 5 Then
                        Txt.Visible = False : Lbl.Visible = False : Lbl1.Visible = False
                    Else
                        Txt.Visible = True : Lbl.Visible = True : Lbl1.Visible = True
                        Lbl1.Text = "kvarh"
                        If i = 0 Then Lbl.Text = "正向无功总电能:"
                        If i = 1 Then Lbl.Text = "反向无功总电能:"

                    End If
                Next
            ' The single-phase group is the only one that uses all six rows. It pairs forward and
            ' reverse for A, B and C in that order, so row 5 becomes visible again here.
            Case "单相有功电能"
                For i As Integer = 0 To 5
                    Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
                    Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
                    Txt.Visible = True : Lbl.Visible = True : Lbl1.Visible = True
                    Lbl1.Text = "kWh"
                    If i = 0 Then Lbl.Text = "A相正向有功电能:"
                    If i = 1 Then Lbl.Text = "A相反向有功电能:"
                    If i = 2 Then Lbl.Text = "B相正向有功电能:"
                    If i = 3 Then Lbl.Text = "B相反向有功电能:"
                    If i = 4 Then Lbl.Text = "C相正向有功电能:"
                    If i = 5 Then Lbl.Text = "C相反向有功电能:"
                Next
        End Select
    End Sub
#End Region

End Class
