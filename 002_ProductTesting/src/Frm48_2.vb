' Builds MODBUS48 command frames with Modbus48, records each frame through LocalData.AddArr and
' sends it over the transport picked in CmbCommModel: serial port, UDP or TCP to the SelectedID
' target. One handler writes a zero-point mask value to the address typed in CmbDtAddr, and the
' other requests current and power demand data from LocalData.ModAddr(LoopModNum). Serial sends
' set mWaitValue and update the status label, while exceptions go to LocalData.RecordError.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Net.Sockets

Partial Public Class Frm48
    Inherits System.Windows.Forms.Form

    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte) '定义事件委托

    ''' <summary>
    ''' The delegate signatures below take a ListView with key/value text, or a sender ID with raw
    ''' bytes, or a Modbus48.ModuleValue.
    ''' </summary>
    Private Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes() As Byte)
    Private Delegate Sub ShowOutData(ByVal mv As Modbus48.ModuleValue)
    Private Delegate Sub ShowXLData(ByVal mv As Modbus48.ModuleValue)

    '设置屏蔽值
    Private Sub CmdSetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetAll.Click
        Try
            If Not IsNumeric(Me.CmbDtAddr.Text) Then
                MessageBox.Show("地址设定值必须为数字")
                Exit Sub
            End If
            ' Val returns 0 for non-numeric text, so an empty or non-numeric box fails the lower
            ' bound; for example "0.00005" is rejected and "20" is accepted.
            If Val(Me.TxtAllZero.Text) < 0.0001 Or Val(Me.TxtAllZero.Text) > 20 Then
                MessageBox.Show("零点屏蔽值超出0.0001%～20%")
                Exit Sub
            End If
            Dim SendByte() As Byte = Nothing
            ' Only the "MODBUS48" module name builds a frame here.
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mb48 As New Modbus48

                    ' CSng is stricter than Val, so text such as "5abc" passes the range check at
                    ' 5 but throws here and ends in the Catch block.
                    SendByte = mb48.SetDataAllPB(CInt(Val(Me.CmbDtAddr.Text)), CSng(Me.TxtAllZero.Text))
            End Select
            LocalData.AddArr(SendByte, True)

            Select Case Me.CmbCommModel.Text
                Case "串口"
                    ' TxtPause is in seconds, so "1.5" gives an mWaitValue of 1500.
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing so leftover bytes are not mixed with
                    ' the reply to this frame.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                    Me.TL2.Text = "通讯状态: 正在设置屏蔽值..."
                Case "UDP"
                    ' Val turns a non-numeric SelectedID into 0 for UDP, while the TCP branch's
                    ' CLng throws and the exception is logged.
                    UDP.Send(CLng(Val(SelectedID)), SendByte)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), SendByte)
            End Select
        Catch ex As Exception
            ' In serial mode with the serial port closed the operator is prompted and nothing is logged.
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置屏蔽值" & _
                                   " 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub


    '采集需量数据
    Private Sub CmdReadXL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadXL.Click
        Try
            ' The list is emptied before the request is sent, so rows from an earlier read are
            ' gone.
            Me.LVXL.Items.Clear()
            Select Case LocalData.EquipData.ModName.Trim
                Case "MODBUS48"
                    Dim mb48 As New Modbus48
                    Dim SerialAddress As String = ""

                    LocalData.CommandName = "读电流功率需量"

                    ' The target address comes from the module at LoopModNum, not from CmbDtAddr.
                    Dim SendByte() As Byte = mb48.ReadXLData(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(SendByte, True)
                    Select Case Me.CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                            Me.TL2.Text = "通讯状态: 正在采集" & Me.CmbParaType.Text.Trim & "电流功率需量参数..."

                        Case "UDP"
                            UDP.Send(CLng(Val(SelectedID)), SendByte)

                        Case "TCP"
                            TCP.Send(CLng(SelectedID), SendByte)
                    End Select

            End Select
        Catch ex As Exception
            ' In serial mode with the serial port closed the operator is prompted and nothing is logged.
            If Me.CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The logged text names the reading with the CmbParaType selection, as the serial
            ' status text does.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读出线参数" & Me.CmbParaType.Text.Trim & _
                                   " 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub

End Class
