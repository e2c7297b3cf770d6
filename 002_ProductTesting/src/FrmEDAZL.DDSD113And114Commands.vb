' Button handlers on this form each build a device command frame with a driver picked by the
' trimmed EquipData.ModName, record it through LocalData.AddArr, and send it over the transport
' named in CmbCommModel. The target device address for every frame comes from Val(CmbDtAddr.Text).
' With the serial option, a handler stores the frame length, the frame's last two bytes and a
' pause value in form fields, clears both port buffers, writes the frame and updates the status
' label TL2. The UDP and TCP options pass the frame to their Send methods, keyed by SelectedID.
' Each handler catches its own failures and logs them with the model name, an action label and the
' current time.
Imports ProductTesting.MIVOTIX_DDSD113Driver
Imports ProductTesting.LocalData
Imports ProductTesting.MIVOTIX_DDSD114Driver

Imports ProductTesting.MIVOTIX_DPJ71BDriver
Imports ProductTesting.MIVOTIX_DPJ71BDriver.ModuleValue


Partial Public Class FrmEDAZL
    Inherits System.Windows.Forms.Form

#Region "整定DDSD113_D"
    ''' <summary>
    ''' Copies the address, baud and parity selections, the voltage and current values and two
    ''' timing values into a ModuleValue, then has SetBasicPara build the frame from them. Only the
    ''' DDSD113 model name builds a frame in this handler.
    ''' </summary>
    Private Sub BtnSetParaD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetParaD.Click
        Try
            Dim cmd() As Byte
            Select Case EquipData.ModName.Trim
                Case "DDSD113"
                    Dim mDriver As New MIVOTIX_DDSD113Driver
                    Dim mModuleValue As New MIVOTIX_DDSD113Driver.ModuleValue

                    ' CInt throws InvalidCastException on non-numeric text, so nothing is sent and
                    ' the Catch logs the message. It also rounds to even, so "2.5" becomes 2.
                    mModuleValue.Addr = CInt(TxtsetAddrD.Text)
                    ' SelectedIndex passes the list position, not the shown text, and is -1 when
                    ' nothing is selected. Reordering the combo items therefore changes the index
                    ' sent.
                    mModuleValue.BtlIndex = CmbSetBtld.SelectedIndex
                    mModuleValue.ParityIndex = CmbSetVerfyD.SelectedIndex
                    mModuleValue.U0 = CInt(TxtSetU0D.Text)
                    mModuleValue.Ubb = CInt(TxtSetUbbD.Text)
                    mModuleValue.I0 = CInt(TxtSetI0D.Text)
                    mModuleValue.Ibb = CInt(TxtSetIbbD.Text)
                    ' CDbl keeps fractions, unlike the CInt fields above. For example, "0.5" stays
                    ' 0.5.
                    mModuleValue.UpdateDataTime = CDbl(TxtSaveTimeD.Text)
                    mModuleValue.XxTime = CDbl(TxtXXTimeD.Text)
                    ' Val reads only the leading numeric part of the text and never throws:
                    ' "12abc" gives 12 and a blank box gives 0.
                    cmd = mDriver.SetBasicPara(Val(CmbDtAddr.Text), mModuleValue)
            End Select

            ' The frame is recorded before the transport is chosen, so it is logged even when
            ' sending fails later.
            LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' For an 8-byte frame, UBound is 7, so mSendLength is 8 and the next two lines
                    ' take cmd(6) and cmd(7), the last two bytes.
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    ' Val("1.5") * 1000 gives 1500. A blank pause box gives 0.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Clearing both buffers before the write drops stale bytes, so bytes read
                    ' afterwards follow this request.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    ' Write throws InvalidOperationException when the port is closed; that case
                    ' reaches the open-port prompt in the Catch.
                    SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在设置基本参数项..."
                Case "UDP"
                    ' UDP runs SelectedID through Val, so non-numeric text becomes 0. The TCP
                    ' branch's plain CLng throws on the same text instead.
                    UDP.Send(CLng(Val(SelectedID)), cmd)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), cmd)
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, the exception is shown as the open-port prompt
            ' and is then not logged. Every other exception reaches RecordError.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log line joins the trimmed model name, an action label, the exception message
            ' and Now in local format.
            LocalData.RecordError(EquipData.ModName.Trim & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try


    End Sub
#End Region
#Region "读取时钟"
    ''' <summary>
    ''' Only this handler and the 645 address handler set LocalData.CommandName. The other handlers
    ''' leave whatever value it last held.
    ''' </summary>
    Private Sub BtnReadTimeD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnReadTimeD.Click
        Try
            LocalData.CommandName = "读时钟"

            Dim cmd() As Byte
            Select Case EquipData.ModName.Trim
                Case "DDSD113"
                    Dim mDriver As New ProductTesting.MIVOTIX_DDSD113Driver
                    ' ReadTime needs only the device address, so no ModuleValue is built.
                    cmd = mDriver.ReadTime(Val(CmbDtAddr.Text))
            End Select

            LocalData.AddArr(cmd, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在读取设备时钟..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), cmd)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), cmd)
            End Select
        Catch ex As Exception
            ' Same handling as in the basic-parameter handler: a closed serial port shows the
            ' prompt and skips RecordError.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(EquipData.ModName.Trim & "读取设备时钟 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try

    End Sub
#End Region
#Region "读取645地址"
    ''' <summary>
    ''' Both supported model names are handled here, each by its own driver's Read645Addr with the
    ''' same address argument.
    ''' </summary>
    Private Sub BtnRead645Addr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRead645Addr.Click
        Try
            LocalData.CommandName = "读645地址"

            Dim cmd() As Byte
            Select Case EquipData.ModName.Trim
                Case "DDSD113"
                    Dim mDriver As New ProductTesting.MIVOTIX_DDSD113Driver
                    ' Each Case declares its own mDriver, which is scoped to that Case block, so
                    ' the two declarations do not clash.
                    cmd = mDriver.Read645Addr(Val(CmbDtAddr.Text))
                Case "LCDGDDSD114"
                    Dim mDriver As New MIVOTIX_DDSD114Driver
                    cmd = mDriver.Read645Addr(Val(CmbDtAddr.Text))
            End Select

            LocalData.AddArr(cmd, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在读取设备645地址..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), cmd)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(EquipData.ModName.Trim & "读取设备645地址 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try

    End Sub

#End Region
#Region "DDSD113,DDSD114读取电能"
    ''' <summary>
    ''' Reads energy from either model, choosing the driver's ReadElec by model name.
    ''' </summary>
    Private Sub BtnReadDND_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnReadDND.Click
        Try
            Dim cmd() As Byte
            Select Case EquipData.ModName.Trim
                Case "DDSD113"
                    Dim mDriver As New MIVOTIX_DDSD113Driver
                    cmd = mDriver.ReadElec(Val(CmbDtAddr.Text))
                Case "LCDGDDSD114"
                    Dim mDriver As New MIVOTIX_DDSD114Driver
                    cmd = mDriver.ReadElec(Val(CmbDtAddr.Text))
            End Select

            ' Recorded before sending, as in the other handlers.
            LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在读取设备电能..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), cmd)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(EquipData.ModName.Trim & "读取设备电能 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub

#End Region
#Region "解锁密码"
    ''' <summary>
    ''' Enables Panel2 only when the upper-cased password text equals a fixed string, so the
    ''' comparison ignores letter case. Any other input disables the panel again, even if it was
    ''' enabled before.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button12.Click
        '解锁密码
        If UCase(TxtDNPWD.Text) = "PELBEVAN9033" Then
            Panel2.Enabled = True
        Else
            Panel2.Enabled = False
        End If
    End Sub
#End Region
#Region "设置DDSD113、设置DDSD114扩频时，起始时间/年月日"
    ''' <summary>
    ''' Despite the region title, only the DDSD113 model name builds a frame here. The six date and
    ''' time text boxes go into ModuleValue as their raw Text.
    ''' </summary>
    Private Sub BtnSetTimeD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSetTimeD.Click
        Try
            Dim cmd() As Byte
            Select Case EquipData.ModName.Trim
                Case "DDSD113"
                    Dim mDriver As New MIVOTIX_DDSD113Driver
                    Dim mModuleValue As New MIVOTIX_DDSD113Driver.ModuleValue
                    mModuleValue.Years = TxtYearddsd.Text
                    mModuleValue.Months = TxtMonthDDSD.Text
                    mModuleValue.Days = TxtDayDDSD.Text
                    mModuleValue.Hours = TxtHourDDSD.Text
                    mModuleValue.Minutes = TxtMinuteDDSD.Text
                    mModuleValue.Seconds = TxtSecondDDSD.Text
                    ' SetTime takes the device address plus the ModuleValue holding the six time
                    ' parts.
                    cmd = mDriver.SetTime(Val(CmbDtAddr.Text), mModuleValue)
            End Select

            LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在设置时钟..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), cmd)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(EquipData.ModName.Trim & "设置时钟 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub
#End Region
#Region "清零ddsd113 ddsd114"
    ''' <summary>
    ''' Clears energy on either model. The two drivers expose ClearElec and ClearELec, which VB
    ''' resolves without regard to case.
    ''' </summary>
    Private Sub BtnClearDND_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnClearDND.Click

        Try
            Dim cmd() As Byte
            Select Case EquipData.ModName.Trim
                Case "DDSD113"
                    Dim mDriver As New MIVOTIX_DDSD113Driver
                    cmd = mDriver.ClearElec(Val(CmbDtAddr.Text))
                Case "LCDGDDSD114"
                    Dim mDriver As New ProductTesting.MIVOTIX_DDSD114Driver
                    cmd = mDriver.ClearELec(Val(CmbDtAddr.Text))
            End Select

            ' Recorded before sending, whichever transport is selected.
            LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在设置基本参数项..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), cmd)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(EquipData.ModName.Trim & "设置基本电参数 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try

    End Sub
#End Region

#Region "设置波特率 ddsd_114"
    ''' <summary>
    ''' Only the LCDGDDSD114 model name builds a frame here. TxtsetAddrD, CmbSetBtld and
    ''' CmbSetVerfyD are the same controls that feed BtnSetParaD, so changing them affects both
    ''' commands.
    ''' </summary>
    Private Sub BtnSetBTL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSetBTL.Click

        Try
            Dim cmd() As Byte
            Select Case EquipData.ModName.Trim
                Case "LCDGDDSD114"
                    Dim mDriver As New MIVOTIX_DDSD114Driver
                    Dim mModuleValue As New MIVOTIX_DDSD114Driver.ModuleValue
                    mModuleValue.Addr = CInt(TxtsetAddrD.Text)
                    mModuleValue.BtlIndex = CmbSetBtld.SelectedIndex
                    mModuleValue.ParityIndex = CmbSetVerfyD.SelectedIndex
                    ' The two HW combos also pass list positions, with -1 when nothing is
                    ' selected.
                    mModuleValue.HwBtlIndex = CmbSetBTLHW.SelectedIndex
                    mModuleValue.HwParityIndex = CmbSetVerfyHW.SelectedIndex
                    ' SetBtl receives the current device address from CmbDtAddr, while the new
                    ' address travels inside mModuleValue.Addr.
                    cmd = mDriver.SetBtl(Val(CmbDtAddr.Text), mModuleValue)

            End Select

            LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在设置波特率..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), cmd)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(EquipData.ModName.Trim & "设置波特率 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try

    End Sub

#End Region

#Region "set 114 Para"
    ''' <summary>
    ''' Sends two timing values to the LCDGDDSD114 model through SetUpdateTimer.
    ''' </summary>
    Private Sub BtnSetPara114_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSetPara114.Click

        Try
            Dim cmd() As Byte
            Select Case EquipData.ModName.Trim
                Case "LCDGDDSD114"
                    Dim mDriver As New MIVOTIX_DDSD114Driver
                    Dim mModuleValue As New MIVOTIX_DDSD114Driver.ModuleValue
                    mModuleValue.XxTime = CDbl(TxtXXTimeD.Text)
                    ' TxtSaveTimeD fills BgLightTime here but UpdateDataTime in BtnSetParaD.
                    ' TxtXXTimeD fills XxTime in both handlers.
                    mModuleValue.BgLightTime = CDbl(TxtSaveTimeD.Text)
                    cmd = mDriver.SetUpdateTimer(Val(CmbDtAddr.Text), mModuleValue)
            End Select

            ' Recorded before sending, as in every handler.
            LocalData.AddArr(cmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(cmd) + 1
                    m114crc1 = cmd(UBound(cmd) - 1)
                    m114crc2 = cmd(UBound(cmd))
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(cmd, 0, cmd.Length)
                    TL2.Text = "通讯状态: 正在设置循显时间和背光点亮时间..."
                Case "UDP"
                    UDP.Send(CLng(Val(SelectedID)), cmd)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), cmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The action label in this log line matches the status text set on the serial path.
            LocalData.RecordError(EquipData.ModName.Trim & "设置循显时间和背光点亮时间 报错:" & ex.Message & "时间:" & Now.ToString())

        End Try
    End Sub

#End Region

End Class
