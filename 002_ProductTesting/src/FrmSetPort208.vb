''' <summary>
''' A serial-port settings dialog that lists the machine's ports and fills the baud-rate, parity,
''' data-bit and stop-bit choices from strings held in LocalData.EquipData. Selection-change
''' handlers write the port name, baud rate and a "parity,data,stop" string into LocalData as soon
''' as they change, so those values stick even when the dialog is cancelled, and the OK button
''' writes them once more before closing. InstallSerialPort maps the same choices, plus the Flow
''' field set by the radio buttons, onto LocalData.SerialPort1.
''' </summary>
Public Class FrmSetPort208
    Private Flow As String 'RTS 流控制
    Private s As System.IO.Stream
    Private Sub FrmSetPort208_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化属性
        InitializeProperty()
        ' Flow is assigned after InitializeProperty, so the form always finishes loading with
        ' "RTS" whatever happened during initialization.
        Flow = "RTS"
    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        ' Any other button text leaves Flow unchanged; the values assigned here must match the
        ' Case strings in InstallSerialPort exactly, spaces included.
        Select Case CType(sender, RadioButton).Text
            Case "Non"
                Flow = "None"
            Case "Xon/Xoff"
                Flow = "Xon / Xoff" '软件流管理
            Case "RTX"
                Flow = "RTS"
            Case "Xon/RTX"
                Flow = " Xon / RTS"
        End Select
    End Sub
#Region "初始化属性"
    Private Sub InitializeProperty()
        '清空控件
        Me.CmbBTL.Items.Clear()
        Me.CmbParity.Items.Clear()
        Me.Cmb_Ports.Items.Clear()
        Dim COM1Exist = False
        Cmb_Ports.Items.Clear()
        '添加控件
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            Cmb_Ports.Items.Add(My.Computer.Ports.SerialPortNames(i))
            If My.Computer.Ports.SerialPortNames(i) = "COM1" Then
                COM1Exist = True
            End If
        Next i
        '假设有端口默认COM1
        If COM1Exist = True Then
            ' COM1 is preferred when present, otherwise the first listed port is used; with no
            ' ports the box stays empty and no selection event fires.
            Cmb_Ports.Text = "COM1"
        ElseIf Cmb_Ports.Items.Count > 0 Then
            Cmb_Ports.SelectedIndex = 0
        End If

        '从数组中分离出波特率,将分离出来的波特率添加到控件中
        If LocalData.EquipData.ModBtlstr.Trim <> "" Then
            Me.CmbBTL.Items.Clear()
            ' Only the whole string is trimmed, so "9600,19200" gives two items but "9600, 19200"
            ' keeps the leading space on the second.
            Dim StrBtlItems() As String = LocalData.EquipData.ModBtlstr.Trim.Split(",")
            If StrBtlItems.Length > 0 Then
                For i As Integer = 0 To StrBtlItems.Length - 1
                    CmbBTL.Items.Add(StrBtlItems(i))
                Next i
                ' ModbtlIndex must lie between 0 and the item count minus 1, or this assignment
                ' throws.
                CmbBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex '选定先前的波特率
            End If
        End If

        '从包含校验位，数据位,停止位的数组中分离出这些数据并添加到相应的控件中
        Dim Str() As String = LocalData.EquipData.ModVerfyStr.Split(";")  '去点;
        Me.CmbParity.Items.Clear()
        Me.CmbDataBits.Items.Clear()
        Me.CmbStopBits.Items.Clear()
        Dim Al1 As New System.Collections.ArrayList '用于存校验位(去重)
        Dim Al2 As New System.Collections.ArrayList '用于存数据位(去重)
        Dim Al3 As New System.Collections.ArrayList '用于存停止位(去重)
        ' Each ";" entry is read by fixed 1-based positions: character 1 is parity, 3 is data
        ' bits, 5 is stop bits, so "e,8,1" gives e, 8 and 1. Mid returns "" past the end, so a
        ' short entry adds an empty choice, and only one character is taken for stop bits. The
        ' lists drop repeats and keep first-seen order.
        For Each s As String In Str
            If Not Al1.Contains(Mid(s, 1, 1)) Then
                Al1.Add(Mid(s, 1, 1))
            End If
            If Not Al2.Contains(Mid(s, 3, 1)) Then
                Al2.Add(Mid(s, 3, 1))
            End If
            If Not Al3.Contains(Mid(s, 5, 1)) Then
                Al3.Add(Mid(s, 5, 1))
            End If
        Next
        If Al1.Count > 0 Then
            For i As Integer = 0 To Al1.Count - 1
                CmbParity.Items.Add(Al1.Item(i))
            Next i
            ' Each SelectedIndex assignment raises CmbVerfy_SelectedIndexChanged, so
            ' LocalData.ComSettings is rewritten during loading while the other boxes may still be
            ' empty.
            CmbParity.SelectedIndex = 0
        End If
        If Al2.Count > 0 Then
            For i As Integer = 0 To Al2.Count - 1
                CmbDataBits.Items.Add(Al2.Item(i))
            Next i
            CmbDataBits.SelectedIndex = 0
        End If
        If Al3.Count > 0 Then
            For i As Integer = 0 To Al3.Count - 1
                CmbStopBits.Items.Add(Al3.Item(i))
            Next i
            CmbStopBits.SelectedIndex = 0
        End If
        RadioButton1.Select()
    End Sub
#End Region
#Region "确认"
    ''' <summary>
    ''' Val returns 0 for empty or non-numeric baud text, and that 0 is stored as is.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '确定端口
        LocalData.PortName = Cmb_Ports.Text.Trim
        '确定波特率
        LocalData.P_BTL = Val(CmbBTL.Text.Trim)
        '确定串口
        LocalData.ComSettings = CmbParity.Text.Trim & "," & CmbDataBits.Text.Trim & "," & CmbStopBits.Text.Trim
        Me.Close()
    End Sub
#End Region
#Region "安装"
    Private Sub InstallSerialPort()
        With LocalData.SerialPort1
            ' The old name is kept so it can be restored if the new one is rejected.
            Dim PortNeworg As String = .PortName '获取旧端口
            Dim portnew As String
            portnew = Cmb_Ports.SelectedItem
            '如果串口类型改变那么这一段代码允许设置新的端口号
            If PortNeworg <> portnew Then
                ' SerialPort does not allow its name to change while open, so the port is closed
                ' first, and only when the name actually differs.
                If .IsOpen = True Then .Close()
            End If

            Try
                .PortName = portnew
            Catch ex As Exception
                .PortName = PortNeworg
                MsgBox(ex.Message)
            End Try
            '设置波特率
            .BaudRate = Val(CmbBTL.Text)
            '设置数据位
            .DataBits = CmbDataBits.Text.Trim

            '设置校验位
            Dim j As String = CmbParity.Text.Trim
            ' Only the lowercase letters e, o and n are recognized; any other text leaves Parity
            ' as it was.
            Select Case j
                Case "e"
                    .Parity = IO.Ports.Parity.Even
                Case "o"
                    .Parity = IO.Ports.Parity.Odd
                Case "n"
                    .Parity = IO.Ports.Parity.None
            End Select

            '设置停止位
            Dim k As String = CmbStopBits.Text.Trim
            ' The string is compared with numeric Case values, so "1.5" matches OnePointFive; text
            ' that cannot be converted to a number fails here.
            Select Case k
                Case 1
                    .StopBits = IO.Ports.StopBits.One
                Case 1.5
                    .StopBits = IO.Ports.StopBits.OnePointFive
                Case 2
                    .StopBits = IO.Ports.StopBits.Two
            End Select

            '流管理
            Dim r As String = Flow
            ' Any Flow value not listed leaves Handshake unchanged.
            Select Case r
                Case "None"
                    .Handshake = IO.Ports.Handshake.None
                Case "Xon / Xoff" '软件流管理
                    .Handshake = IO.Ports.Handshake.XOnXOff
                Case "RTS"
                    .Handshake = IO.Ports.Handshake.RequestToSend
                Case " Xon / RTS"
                    .Handshake = IO.Ports.Handshake.RequestToSendXOnXOff
            End Select
        End With
    End Sub
#End Region
#Region "取消"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
#End Region
#Region "更新端口"
    Private Sub Cmb_Ports_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Ports.SelectedIndexChanged
        ' Takes effect at once, before OK is pressed.
        LocalData.PortName = Cmb_Ports.Text.Trim
    End Sub
#End Region
#Region "更新波特率"
    Private Sub Cmb_Baud_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBTL.SelectedIndexChanged
        ' Same Val conversion as Button1, so a blank box stores 0.
        LocalData.P_BTL = Val(CmbBTL.Text.Trim)
    End Sub
#End Region
#Region "更新校验参数"
    ''' <summary>
    ''' Stores "parity,data,stop" as Button1 does, so cancelling keeps a string the forms can split.
    ''' </summary>
    Private Sub CmbVerfy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbParity.SelectedIndexChanged, CmbDataBits.SelectedIndexChanged, CmbStopBits.SelectedIndexChanged
        LocalData.ComSettings = CmbParity.Text.Trim & "," & CmbDataBits.Text.Trim & "," & CmbStopBits.Text.Trim
    End Sub

#End Region
End Class
