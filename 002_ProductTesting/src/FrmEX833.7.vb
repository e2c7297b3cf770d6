Imports System.IO.Ports
Imports System.Threading
Imports ProductTesting.LocalData

Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

#Region "设置参数"
    '设置参数
    Private Sub SetParaDeal()
        Dim Index As Double = CmbDtAddr.SelectedIndex
        ModAddr(Index) = Val(Me.TxtSetAddr.Text)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(ModAddr)
            CmbDtAddr.Items.Add(ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = Index
        '模块确认，开始设置串口
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
        With SerialPort1
            .BaudRate = CmbSetBTL.Text.Trim
            Dim c() As String = Me.CmbSetVerfy.Text.Trim.Split(",")
            If c.Length = 3 Then
                Select Case c(0)
                    Case "n"
                        .Parity = IO.Ports.Parity.None
                    Case "e"
                        .Parity = IO.Ports.Parity.Even
                    Case "o"
                        .Parity = IO.Ports.Parity.Odd
                End Select
                .DataBits = c(1)
                Select Case c(2)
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
        P_BTL = Val(CmbSetBTL.Text)
        ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL &
                    "," & ComSettings.Trim
        If CStr(P_BTL) = "1200" Then
            Me.TxtPause.Text = 1.2
        Else
            Me.TxtPause.Text = 1
        End If
    End Sub
#End Region

End Class
