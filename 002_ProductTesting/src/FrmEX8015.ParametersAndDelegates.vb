' Lets a test form edit the parameters of an EX8015 or EX8016 module and send commands to it over
' a serial port, UDP or TCP, chosen by CmbCommModel. Each button handler has EX8015 or EX8016
' build the command bytes and passes them to AddArr. It then sends them on the chosen channel and
' calls LocalData.Delay. On the serial path the handlers also set the shared fields mSendLength
' and mWaitValue. SetParaDeal copies the edited values into the ModAddr, Modubb and ModIbb arrays
' at the selected slot, and on the serial path it reopens SerialPort1 with the new baud rate and
' framing.
Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports System.Net.Sockets
Partial Public Class FrmEX8015
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the edited address and ratios into ModAddr, Modubb and ModIbb at the selected slot,
    ''' rebuilds the address list, then on 串口 closes, reconfigures and reopens the serial port
    ''' with the chosen settings.
    ''' </summary>
    Private Sub SetParaDeal()
        ' This is a Double only because Option Strict Off converts SelectedIndex silently. A slot
        ' must be selected, because an index of -1 cannot address the arrays.
        Dim Index As Double
        Index = CmbDtAddr.SelectedIndex
        ModAddr(Index) = Val(TxtSetAddr.Text)
        Modubb(Index) = Val(TxtSetUbb.Text)
        ModIbb(Index) = Val(TxtSetIbb.Text)
        CmbDtAddr.Items.Clear()
        For I As Integer = 0 To UBound(ModAddr)
            CmbDtAddr.Items.Add(ModAddr(I))
        Next
        CmbDtAddr.SelectedIndex = Index
        ' For UDP or TCP only the local arrays change, and the port is left as it is.
        If CmbCommModel.Text <> "串口" Then Exit Sub
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
        With SerialPort1
            ' The baud text is converted implicitly, so text that is not a number throws here,
            ' after the port has already been closed.
            .BaudRate = CmbSetBTL.Text.Trim
            ' The text must be "parity,databits,stopbits" in lowercase. For example, "e,8,1" gives
            ' Even parity, 8 data bits and One stop bit. Any other number of fields leaves parity,
            ' data bits and stop bits as they were.
            Dim Ver() As String = CmbSetVerfy.Text.Trim.Split(","c)
            If Ver.Length = 3 Then
                Select Case Ver(0)
                    Case "n"
                        .Parity = IO.Ports.Parity.None
                    Case "e"
                        .Parity = IO.Ports.Parity.Even
                    Case "o"
                        .Parity = IO.Ports.Parity.Odd
                End Select
                .DataBits = Ver(1)
                Select Case Ver(2)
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
        ' Val keeps only the leading number, so "9600" gives 9600 for the status text.
        P_BTL = Val(CmbSetBTL.Text)
        ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim
    End Sub
    ''' <summary>
    ''' 读取设备参数
    ''' </summary>
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        Dim ReceBytes() As Byte
        Try
            CommandName = "读配置参数"
            ' Only EX8015 and EX8016 build a command. Any other ModName leaves ReceBytes
            ' unassigned.
            Select Case EquipData.ModName.Trim
                Case "EX8015"
                    Dim Mod8015 As New EX8015
                    ReceBytes = Mod8015.SearchSingleCmd(Val(CmbDtAddr.Text))
                Case "EX8016"
                    Dim Mod8016 As New EX8016
                    ReceBytes = Mod8016.SearchSingleCmd(Val(CmbDtAddr.Text))
            End Select
            AddArr(ReceBytes, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' The sent frame length is kept, so an 8-byte command gives mSendLength = 8.
                    mSendLength = UBound(ReceBytes) + 1
                    ' TxtPause is in seconds and is scaled by 1000, so "0.5" gives 500.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied first, so bytes left from an earlier exchange are
                    ' not read as the reply.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ReceBytes, 0, ReceBytes.Length)
                    TL2.Text = "通讯状态: 正在读取设备配置..."
                Case "UDP"
                    Me.UDP.Send(Val(Me.SelectedID), ReceBytes)
                Case "TCP"
                    Me.TCP.Send(Me.SelectedID, ReceBytes)
            End Select
            ' UDP and TCP never set mWaitValue, so they reuse its last value. With a 0.5 pause the
            ' delay argument is 500 + 1000 = 1500.
            Call LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            ' On the serial channel with the port closed, the failure is reported as "open the
            ' port first"; other failures are recorded.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取设备配置 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' 设置设备的配置参数
    ''' </summary>
    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Dim ReceBytes() As Byte
        Try
            ' Both settings must come from the drop-down lists, because their indexes are sent,
            ' not their text.
            If CmbSetBTL.SelectedIndex < 0 Or CmbSetVerfy.SelectedIndex < 0 Then
                MsgBox("请从下拉列表中选择通讯设置", MsgBoxStyle.Information, "错误提示")
                Exit Sub
            End If
            ' Val turns text that is not a number into 0, so "abc" fails the 1–1000 ratio check.
            ' The same text would pass the 0–120 time checks below as 0.
            If Val(TxtSetUbb.Text) < 1 Or Val(TxtSetUbb.Text) > 1000 Then
                MsgBox("电压变比超出1～1000范围", MsgBoxStyle.Information, "错误提示")
                Exit Sub
            End If
            If Val(TxtSetIbb.Text) < 1 Or Val(TxtSetIbb.Text) > 1000 Then
                MsgBox("电流变比超出1～1000范围", MsgBoxStyle.Information, "错误提示")
                Exit Sub
            End If
            If Val(TxtUpdateTime.Text) < 0 Or Val(TxtUpdateTime.Text) > 120 Then
                MsgBox("循环显示时间超出范围(0-120)", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            If Val(TxtBGLight.Text) < 0 Or Val(TxtBGLight.Text) > 120 Then
                MsgBox("背光点亮时间超出范围(0-120)", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            ' The frame goes to the address currently selected in CmbDtAddr. ModValue.Addr carries
            ' the new address that the module is to take.
            Select Case EquipData.ModName.Trim
                Case "EX8015"
                    Dim Mod8015 As New EX8015
                    Dim ModValue As New EX8015.ModuleValue
                    ModValue.Addr = TxtSetAddr.Text.Trim
                    ModValue.BtlIndex = CmbSetBTL.SelectedIndex
                    ModValue.ParityIndex = CmbSetVerfy.SelectedIndex
                    ModValue.Ubb = TxtSetUbb.Text.Trim
                    ModValue.Ibb = TxtSetIbb.Text.Trim
                    ModValue.UpdateDataTime = TxtUpdateTime.Text.Trim
                    ModValue.BGlightTime = TxtBGLight.Text.Trim
                    ReceBytes = Mod8015.SetPara(Val(CmbDtAddr.Text), ModValue)
                Case "EX8016"
                    Dim Mod8016 As New EX8016
                    Dim ModValue As New EX8016.ModuleValue
                    ModValue.Addr = TxtSetAddr.Text.Trim
                    ModValue.BtlIndex = CmbSetBTL.SelectedIndex
                    ModValue.ParityIndex = CmbSetVerfy.SelectedIndex
                    ModValue.Ubb = TxtSetUbb.Text.Trim
                    ModValue.Ibb = TxtSetIbb.Text.Trim
                    ModValue.UpdateDataTime = TxtUpdateTime.Text.Trim
                    ModValue.BGlightTime = TxtBGLight.Text.Trim
                    ReceBytes = Mod8016.SetPara(Val(CmbDtAddr.Text), ModValue)
            End Select
            ' After the frame is built, it is sent the same way as the read command, with the same
            ' buffer discards and the same wait.
            AddArr(ReceBytes, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(ReceBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ReceBytes, 0, ReceBytes.Length)
                    TL2.Text = "通讯状态: 正在设置设备的配置参数..."
                Case "UDP"
                    Me.UDP.Send(Val(Me.SelectedID), ReceBytes)
                Case "TCP"
                    Me.TCP.Send(Me.SelectedID, ReceBytes)
            End Select
            Call LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "设置设备的配置参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        ' Panel1 is enabled only when the trimmed input, uppercased, equals the fixed string. Any
        ' other input disables it again.
        If UCase(TxtPWD.Text.Trim) = "IXTETOR9033A" Then
            Panel1.Enabled = True
        Else
            Me.Panel1.Enabled = False
        End If
    End Sub

    Private Sub BtnReadDND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        Dim ReceBytes() As Byte
        Try
            ' With no slot selected, SelectedIndex is -1, and Math.Max clamps LoopModNum to 0.
            LoopModNum = Math.Max(CmbDtAddr.SelectedIndex, 0)
            Select Case EquipData.ModName.Trim
                Case "EX8015"
                    Dim Mod8015 As New EX8015
                    ' CmbDNLS.SelectedIndex is passed through as the second argument, so an empty
                    ' selection passes -1.
                    ReceBytes = Mod8015.ReadElec(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex)
                Case "EX8016"
                    Dim Mod8016 As New EX8016
                    ReceBytes = Mod8016.ReadElec(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex)
            End Select
            AddArr(ReceBytes, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(ReceBytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ReceBytes, 0, ReceBytes.Length)
                    TL2.Text = "通讯状态: 正在读取设备电量..."
                Case "UDP"
                    Me.UDP.Send(Val(Me.SelectedID), ReceBytes)
                Case "TCP"
                    Me.TCP.Send(Me.SelectedID, ReceBytes)
            End Select
            ' Like the other senders, this blocks the click handler for mWaitValue + 1000 after
            ' the frame goes out.
            Call LocalData.Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取设备电量 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' ShowMsgStr takes the same Long id and byte array as ReceiveDEventHandler.
    ''' </summary>
    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes() As Byte)

    ''' <summary>
    ''' ChangeText takes the ListView to update and a string-to-string dictionary.
    ''' </summary>
    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))

    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte)
End Class
