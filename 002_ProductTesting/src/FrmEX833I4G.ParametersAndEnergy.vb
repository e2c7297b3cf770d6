' Event handlers for a power-meter test form that build command frames and send them to the
' selected device over a serial port, UDP or TCP. Each send handler picks a driver by the model
' name in LocalData.EquipData, asks it for a byte frame addressed with the numeric value of
' CmbDtAddr, and passes the frame to LocalData.AddArr. It then sends the frame by the transport
' named in CmbCommModel. Serial sends also set the shared fields mSendLength and mWaitValue, empty
' both port buffers and show a status message. Any exception is shown in a message box. The
' work-type selector rebuilds the measurement list in LVDCS and switches which groups are visible.
Imports System
Imports System.Data.Sql
Imports System.Data.OleDb

Partial Public Class FrmEX833I4G
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Delegate signatures for callbacks that take a list view with a string-to-string dictionary,
	''' an integer tab value, or a device ID with received bytes.
	''' </summary>
	Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
	Private Delegate Sub DealTab(ByVal Str As Integer)
	Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte)
	Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes() As Byte)

    '设置参数
    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        ' Both model branches copy the same form fields into their driver's ModuleValue. The
        ' branches differ only in the driver type that encodes the frame.
        Try
            Dim Cmd() As Byte
            '需要进行判断
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim EXObj As New EX833_I_4G
                    Dim DRIVER As New EX833_I_4G.ModuleValue
                    DRIVER.Addr = TxtSetAddr.Text.Trim

                    DRIVER.BtlIndex = CmbSetBTL.SelectedIndex
                    DRIVER.ParityIndex = CmbSetVerfy.SelectedIndex
                    DRIVER.Ubb = TxtSetUbb.Text.Trim
                    DRIVER.Ibb = TxtSetIbb.Text.Trim
                    DRIVER.CurDataUpdateCyc = TxtUpdateTime.Text.Trim
                    DRIVER.BgLightTime = TxtBGLight.Text.Trim
                    ' A phase counts as positive only when its first radio button is checked and
                    ' its second is not. Any other combination, including neither checked, stores
                    ' False.
                    If RA0.Checked = True And RA1.Checked = False Then
                        DRIVER.Is_I_Positive_A = True
                    Else
                        DRIVER.Is_I_Positive_A = False
                    End If
                    If RB0.Checked = True And RB1.Checked = False Then
                        DRIVER.Is_I_Positive_B = True
                    Else
                        DRIVER.Is_I_Positive_B = False
                    End If
                    If RC0.Checked = True And RC1.Checked = False Then
                        DRIVER.Is_I_Positive_C = True
                    Else
                        DRIVER.Is_I_Positive_C = False
                    End If
                    ' Val turns the address text into a number and yields 0 for non-numeric text,
                    ' so a blank address combo sends to address 0.
                    Cmd = EXObj.SetPara(Val(CmbDtAddr.Text), DRIVER)
                Case "EX8013"
                    Dim EXObj As New EX8013Driver
                    Dim DRIVER As New EX8013Driver.ModuleValue
                    DRIVER.Addr = TxtSetAddr.Text.Trim
                    DRIVER.BtlIndex = CmbSetBTL.SelectedIndex
                    DRIVER.ParityIndex = CmbSetVerfy.SelectedIndex
                    DRIVER.Ubb = TxtSetUbb.Text.Trim
                    DRIVER.Ibb = TxtSetIbb.Text.Trim
                    DRIVER.CurDataUpdateCyc = TxtUpdateTime.Text.Trim
                    DRIVER.BgLightTime = TxtBGLight.Text.Trim
                    If RA0.Checked = True And RA1.Checked = False Then
                        DRIVER.Is_I_Positive_A = True
                    Else
                        DRIVER.Is_I_Positive_A = False
                    End If
                    If RB0.Checked = True And RB1.Checked = False Then
                        DRIVER.Is_I_Positive_B = True
                    Else
                        DRIVER.Is_I_Positive_B = False
                    End If
                    If RC0.Checked = True And RC1.Checked = False Then
                        DRIVER.Is_I_Positive_C = True
                    Else
                        DRIVER.Is_I_Positive_C = False
                    End If
                    Cmd = EXObj.SetPara(Val(CmbDtAddr.Text), DRIVER)
            End Select

            ' The same send sequence follows in every command handler below. Changing how frames
            ' are sent means editing each copy.
            LocalData.AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' UBound gives the last index, so adding 1 gives the byte count. An 8-byte
                    ' frame has UBound 7, so mSendLength is 8.
                    mSendLength = UBound(Cmd) + 1
                    ' The pause box holds seconds, stored here as milliseconds. For example, "1.5"
                    ' becomes 1500, and non-numeric text becomes 0.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing, so leftover bytes from an earlier
                    ' exchange are not read as the reply to this command.
                    LocalData.SerialPort1.DiscardInBuffer()     '清空接收缓冲区
                    LocalData.SerialPort1.DiscardOutBuffer()    '清空发送缓存区
                    LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                    Lblinf.Text = "通讯状态: 正在设置参数..."
                Case "UDP"
                    ' UDP sends take the numeric value of SelectedID, while TCP sends take
                    ' SelectedID unchanged.
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


	Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
		' UCase and Trim make the check ignore case and surrounding spaces. A wrong entry disables
		' Panel1 again, even if it was enabled before.
		If UCase(TxtPWD.Text.Trim) = "PELBEVAN9033" Then
			Panel1.Enabled = True
		Else
			Panel1.Enabled = False
		End If
	End Sub


    '读取电量
    Private Sub BtnReadDND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        Try
            Dim Cmd() As Byte
            ' Only this handler and the range-ratio read set CommandName before sending. The other
            ' handlers leave its previous value in place.
            CommandName = "读取电能"
            '需要进行判断
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim EXObj As New EX833_I_4G
                    Cmd = EXObj.ReadElec(Val(CmbDtAddr.Text))
                Case "EX8013"
                    Dim EXObj As New EX8013Driver
                    Cmd = EXObj.ReadElec(Val(CmbDtAddr.Text))
            End Select

            LocalData.AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(Cmd) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()     '清空接收缓冲区
                    LocalData.SerialPort1.DiscardOutBuffer()    '清空发送缓存区
                    LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                    Lblinf.Text = "通讯状态: 正在读取电量..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    '清除电量
    Private Sub BtnClearDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearDN.Click
        Try
            Dim Cmd() As Byte
            '需要进行判断
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX833I4G"
                    Dim EXObj As New EX833_I_4G
                    Cmd = EXObj.ClearElec(Val(CmbDtAddr.Text))
                Case "EX8013"
                    Dim EXObj As New EX8013Driver
                    Cmd = EXObj.ClearElec(Val(CmbDtAddr.Text))
            End Select

            LocalData.AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(Cmd) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()     '清空接收缓冲区
                    LocalData.SerialPort1.DiscardOutBuffer()    '清空发送缓存区
                    LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                    Lblinf.Text = "通讯状态: 正在清除电量..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    '链接标签
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' TopMost keeps the message form above other windows while it is open.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub


	Private Sub CmbWorkType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbWorkType.SelectedIndexChanged
		Dim Discriber As String
		' Index 0 and every other index each pick a comma-separated list of measurement names per
		' model. The chosen list is passed to AddDCS to fill LVDCS.
		If CmbWorkType.SelectedIndex = 0 Then
            Select Case LocalData.EquipData.ModName
                Case "EX833I4G"
                    Discriber = "A相电压,B相电压,C相电压,AB线电压,BC线电压,AC线电压,有功功率,A相电流,B相电流,C相电流,正向有功总电能"
                Case "EX8013"
                    ' The EX8013 list is built in two parts joined with &. The first part ends in
                    ' a comma, so the second part continues the same comma-separated sequence.
                    Discriber = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,第一路有功,第二路有功,第三路有功,第一路功率因数,第二路功率因数,第三路功率因数,"
                    Discriber = Discriber & "频率,第一路正向有功总电能,第二路正向有功总电能,第三路正向有功总电能"
                    ' For EX8013 in work type 0, the parameter and energy groups are hidden and
                    ' the GBJ group is shown. The other work type reverses all three.
                    Gpara.Visible = False
                    GDN.Visible = False
                    GBJ.Visible = True
            End Select

		Else
            Select Case LocalData.EquipData.ModName
                Case "EX833I4G"
                    Discriber = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,功率因数,频率,正向有功总电能,反向有功总电能"
                Case "EX8013"
                    Discriber = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,第一路有功,第二路有功,第三路有功,第一路功率因数,第二路功率因数,第三路功率因数,"
                    Discriber = Discriber & "第一路正向有功总电能,第二路正向有功总电能,第三路正向有功总电能"
                    Gpara.Visible = True
                    GDN.Visible = True
                    GBJ.Visible = False
            End Select

            ' Only work types other than 0 make ChkSave and BtnQuery visible. Selecting index 0
            ' does not hide them again.
            ChkSave.Visible = True
            BtnQuery.Visible = True
        End If
        Call AddDCS(LVDCS, Discriber)
    End Sub


    Private Sub BtnReadIWarn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReadIWarn.Click
        Try
            Dim Cmd() As Byte
            ' Only the EX8013 model has a branch here, so the alarm-parameter read is built by
            ' EX8013Driver alone.
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX8013"
                    Dim EXObj As New EX8013Driver
                    Cmd = EXObj.ReadIWarn(Val(CmbDtAddr.Text))
            End Select

            LocalData.AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(Cmd) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()     '清空接收缓冲区
                    LocalData.SerialPort1.DiscardOutBuffer()    '清空发送缓存区
                    LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                    Lblinf.Text = "通讯状态: 正在读取报警参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    '读取量程变比
    Private Sub CmbReadBB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbReadBB.Click
        Try
            Dim Cmd() As Byte
            ' This handler always uses the EX833_I_4G driver, whatever model is selected. It
            ' builds a single-search frame for address 0 rather than the address in CmbDtAddr.
            Dim EXObj As New EX833_I_4G
            CommandName = "单台搜索"
            Cmd = EXObj.SingleSearch(0)

            LocalData.AddArr(Cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(Cmd) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()     '清空接收缓冲区
                    LocalData.SerialPort1.DiscardOutBuffer()    '清空发送缓存区
                    LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                    ' As in the other handlers, the status label changes only on the serial path.
                    Lblinf.Text = "通讯状态: 正在读取量程变比..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
