Imports System.IO.Ports

''' <summary>
''' The link, search, list, storage and settings handlers of the form that no file held, written
''' as the sibling forms (FrmDDSD113, Frm48, FrmEX8610) have them.
''' </summary>
Partial Public Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After the DDSD113 module acknowledged new basic parameters: the new address goes into the
    ''' selected ModAddr slot and the port reopens at the baud rate and framing just written.
    ''' </summary>
    Private Sub SetParaDealDDSD()
        SetParaReopen(TxtsetAddrD.Text, CmbSetBtld.Text, CmbSetVerfyD.Text)
    End Sub

    ''' <summary>
    ''' After the DDSD114 acknowledged the baud rate: in infrared mode the port follows the infrared
    ''' settings, otherwise the wired ones.
    ''' </summary>
    Private Sub SetParaDeal114()
        If ChkHW.Checked Then
            SetParaReopen(TxtsetAddrD.Text, CmbSetBTLHW.Text, CmbSetVerfyHW.Text)
        Else
            SetParaReopen(TxtsetAddrD.Text, CmbSetBtld.Text, CmbSetVerfyD.Text)
        End If
    End Sub

    Private Sub SetParaDeal115()
        SetParaReopen(TxtSetAddr115.Text, CmbSetBTL115.Text, CmbSetVerfy115.Text)
    End Sub

    ''' <summary>
    ''' The body of SetParaDeal with the model's own address, baud and framing boxes.
    ''' </summary>
    Private Sub SetParaReopen(ByVal AddrText As String, ByVal BtlText As String, ByVal VerfyText As String)
        Dim SelIndex As Double = CmbDtAddr.SelectedIndex
        LocalData.ModAddr(SelIndex) = Val(AddrText)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = SelIndex
        If LocalData.SerialPort1.IsOpen Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            .BaudRate = BtlText.Trim
            Dim sArray() As String = VerfyText.Trim.Split(",")
            If sArray.Length = 3 Then
                Select Case sArray(0)
                    Case "n"
                        .Parity = System.IO.Ports.Parity.None
                    Case "e"
                        .Parity = System.IO.Ports.Parity.Even
                    Case "o"
                        .Parity = System.IO.Ports.Parity.Odd
                End Select
                .DataBits = CInt(sArray(1))
                Select Case sArray(2)
                    Case "1"
                        .StopBits = System.IO.Ports.StopBits.One
                    Case "1.5"
                        .StopBits = System.IO.Ports.StopBits.OnePointFive
                    Case "2"
                        .StopBits = System.IO.Ports.StopBits.Two
                End Select
            End If
        End With
        LocalData.SerialPort1.Open()
        LocalData.P_BTL = Val(BtlText)
        LocalData.ComSettings = VerfyText.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub
End Class
