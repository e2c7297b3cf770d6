' Frm9015 handles replies from the IXTETOR9018 module and sends the read-range request to an
' IXTETOR9015 module. DataDeal9018 passes raw reply text to IXTETOR9018.DealData and routes the
' parsed result, by command type, into the form's controls, status labels and LocalData. A
' successful set-parameter reply calls SetParaDeal9015, which stores the new address in
' LocalData.ModAddr, reopens LocalData.SerialPort1 at the chosen baud rate and picks the reply
' pause. BtnReadUI_Click builds the request as ASCII, hex or an electrical-parameter frame and
' sends it over the serial port, UDP or TCP, waiting for a time derived from TxtPause.
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

#Region "9018电参量量模块处理"
    ''' <summary>
    ''' Parses one reply and updates the UI for its command type. When parsing returns Nothing,
    ''' Lblinf shows a failure message, and a command type that matches no branch changes nothing.
    ''' </summary>
    Private Function DataDeal9018(ByVal Data As String)
        Dim IXTETOR9018Cla As IXTETOR9018
        Dim IXTETOR9018ModData As IXTETOR9018.ModuleValue
        Dim ListItem As ListViewItem
        Dim rate As Double = 1.0
        IXTETOR9018Cla = New IXTETOR9018
        IXTETOR9018ModData = New IXTETOR9018.ModuleValue

        IXTETOR9018ModData = IXTETOR9018Cla.DealData(Data)

        If IXTETOR9018ModData IsNot Nothing Then
            If IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.SearchData Then '搜索
                IsFirstSelectTab = True
                ' With RadioButton1 (single search), the first reply ends the search: the flags
                ' are set, the buttons are restored and the address list is reduced to the found
                ' address. With RadioButton2, each reply adds a row of blank, address and type to
                ' LVAddr. With neither checked, only IsFirstSelectTab changes.
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = IXTETOR9018ModData.Addr
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(IXTETOR9018ModData.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    LabelModeName.Text = IXTETOR9018ModData.ModType
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim

                ElseIf RadioButton2.Checked = True Then
                    LVAddr.BeginUpdate()
                    ListItem = New ListViewItem("")
                    LVAddr.Items.Add(ListItem)
                    ListItem.SubItems.Add(IXTETOR9018ModData.Addr)
                    ListItem.SubItems.Add(IXTETOR9018ModData.ModType)
                    LVAddr.EndUpdate()
                End If

            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.Readpara Then
                TxtSetAddr.Text = IXTETOR9018ModData.Addr
                CmbDtAddr.Text = IXTETOR9018ModData.Addr
                ' The module's indexes go straight into SelectedIndex, so they must fall within
                ' each combo's item range or the assignment throws.
                CmbSetBTL.SelectedIndex = IXTETOR9018ModData.Btlindex
                CmbSetVerfy.SelectedIndex = IXTETOR9018ModData.VerfyIndex
                TL2.Text = "读配置成功"

            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.ReadData Then '读数据
                ' The value table is passed to mChangeText through Invoke, so that call runs on
                ' the form's UI thread.
                Me.Invoke(mChangeText, LVDCS, IXTETOR9018ModData.ValueHsh)


                ' Both calls are the same except for the fifth argument, which is True only for
                ' the user "CheckTest". The address comes from ModAddr at position LoopModNum.
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, IXTETOR9018ModData.ValueHsh, CmbCommModel.Text.Trim, True, CmbProtocol.Text.Trim)
                Else
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, IXTETOR9018ModData.ValueHsh, CmbCommModel.Text.Trim, False, CmbProtocol.Text.Trim)
                End If

                TL2.Text = "读通道数据成功"

            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.Setpara Then

                ' After the module accepts new parameters, the local port is reopened to match
                ' them before the next request is sent.
                SetParaDeal9015()
                TL2.Text = "设置基本参数成功"

            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.ReadTDDS Then
                CmbTD.SelectedIndex = IXTETOR9018ModData.TDIndex
                Dim Txt As TextBox
                ' The text box is found by name, e.g. TDIndex 3 looks up "TxtTDDS3" inside GTD. A
                ' name that is not there gives Nothing, and setting Txt.Text then throws.
                Txt = GTD.Controls("TxtTDDS" & IXTETOR9018ModData.TDIndex.ToString.Trim)
                Txt.Text = IXTETOR9018ModData.TDData
                TL2.Text = "读通道底数成功"

            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.SetTDDS Then

                TL2.Text = "设置通道底数成功"

            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.ReadYQJ Then
                Dim Cmb As ComboBox
                ' Fills the six combos CmbYQJ0 to CmbYQJ5, each from the YQJTypeindex entry at the
                ' same position.
                For i As Integer = 0 To 5
                    Cmb = GroupBox1.Controls("CmbYQJ" & i.ToString.Trim)
                    Cmb.SelectedIndex = IXTETOR9018ModData.YQJTypeindex(i)
                Next
                TL2.Text = "读元器件类型成功"

            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.SetYQJ Then

                TL2.Text = "设置元器件类型成功"


            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.ReadWarn Then

                CmbWarnType.SelectedIndex = IXTETOR9018ModData.WarnTypeIndex

                ' Only "H" fills the upper limit. Any other value, including an empty one, fills
                ' the lower limit.
                If IXTETOR9018ModData.WarnUpOrDown = "H" Then
                    TxtWarnUP.Text = IXTETOR9018ModData.WarnData
                Else
                    TxtWarnDown.Text = IXTETOR9018ModData.WarnData
                End If

                TL2.Text = "读报警上下限成功"

            ElseIf IXTETOR9018ModData.DataType = IXTETOR9018.CommandType.SetWarn Then

                TL2.Text = "设置报警上下限成功"

            End If
        Else
            Lblinf.Text = "通讯失败"
        End If
    End Function

    Private Sub SetParaDeal()
        Dim Index As Double = CmbDtAddr.SelectedIndex
        ' Writes the typed address into ModAddr at the selected position. Val turns empty or
        ' non-numeric text into 0.
        LocalData.ModAddr(Index) = Val(TxtSetAddr.Text)
        ' The list is rebuilt so it shows the new address, then the same position is selected
        ' again.
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = Index
        ' The port is closed before its settings change and opened again after them.
        If LocalData.SerialPort1.IsOpen = True Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            .BaudRate = CmbSetBTL.Text.Trim
            ' CmbSetVerfy holds "parity,databits,stopbits", e.g. "e,8,1" gives Even, 8 and One.
            ' Any other part count changes only the baud rate, and parity or stop-bit text not
            ' listed below keeps the port's current value.
            Dim SetPara() As String = CmbSetVerfy.Text.Trim.Split(",")
            If SetPara.Length = 3 Then
                Select Case SetPara(0)
                    Case "n"
                        .Parity = IO.Ports.Parity.None
                    Case "e"
                        .Parity = IO.Ports.Parity.Even
                    Case "o"
                        .Parity = IO.Ports.Parity.Odd
                End Select

                .DataBits = SetPara(1)
                Select Case SetPara(2)
                    Case "1"
                        .StopBits = IO.Ports.StopBits.One
                    Case "1.5"
                        .StopBits = IO.Ports.StopBits.OnePointFive
                    Case "2"
                        .StopBits = IO.Ports.StopBits.Two
                End Select
            End If

        End With

        LocalData.SerialPort1.Open()

        LocalData.P_BTL = Val(CmbSetBTL.Text)
        LocalData.ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim

    End Sub

    ''' <summary>
    ''' Like SetParaDeal, but only the baud rate is applied to the port, and LocalData.ComSettings
    ''' keeps its old value.
    ''' </summary>
    Private Sub SetParaDeal9015()
        Dim Index As Double = CmbDtAddr.SelectedIndex
        LocalData.ModAddr(Index) = Val(TxtSetAddr.Text)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = Index
        If LocalData.SerialPort1.IsOpen = True Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            .BaudRate = CmbSetBTL.Text.Trim

        End With

        LocalData.SerialPort1.Open()

        LocalData.P_BTL = Val(CmbSetBTL.Text)
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
        ' The pause is in seconds: 1200 baud gives 0.8, any other rate 0.5. BtnReadUI_Click
        ' multiplies it by 1000, so 0.5 becomes a 500 ms wait and a 1500 ms delay.
        If CStr(LocalData.P_BTL) = "1200" Then
            TxtPause.Text = 0.8
        Else
            TxtPause.Text = 0.5
        End If
    End Sub
#End Region

    '读9015指令
#Region "读量程"

    Private Sub BtnReadUI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUI.Click
        Try
            LocalData.CommandName = "读量程"
            Dim msgData As String
            msgData = ""
            ' Only IXTETOR9015 sends anything. Any other module name leaves the handler without
            ' sending.
            Select Case LocalData.EquipData.ModName.Trim

                Case "IXTETOR9015"
                    Dim IXTETOR9015Cla As IXTETOR9015
                    Dim SendByte() As Byte
                    IXTETOR9015Cla = New IXTETOR9015
                    ' ProtocolType 0 sends an ASCII string and 1 sends hex bytes. Any other value
                    ' sends the SearchData frame. Each request goes through LocalData.AddArr with
                    ' True before it is sent.
                    If LocalData.EquipData.ProtocolType = 0 Then
                        msgData = IXTETOR9015Cla.ReadUIAsc(Val(CmbDtAddr.Text))
                        LocalData.AddArr(msgData, True)
                        Select Case CmbCommModel.Text
                            Case "串口"
                                ' mSendLength keeps the character or byte count of the request
                                ' just sent.
                                mSendLength = msgData.Length
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                ' Both buffers are cleared so that leftover bytes do not mix with
                                ' this reply.
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(msgData.ToCharArray, 0, msgData.Length)
                                TL2.Text = "通讯状态: 正在采集电参数..."
                                ' In the ASCII branch only the serial case waits. UDP and TCP
                                ' return at once.
                                LocalData.Delay(mWaitValue + 1000)
                            Case "UDP"
                                UDP.Send(Val(SelectedID), msgData)
                            Case "TCP"
                                TCP.Send(SelectedID, msgData)
                        End Select

                    ElseIf LocalData.EquipData.ProtocolType = 1 Then
                        SendByte = IXTETOR9015Cla.ReadUIHex(Val(CmbDtAddr.Text))
                        LocalData.AddArr(SendByte, True)


                        Select Case CmbCommModel.Text
                            Case "串口"

                                ' UBound plus one is the byte count, e.g. an 8-byte frame gives 8.
                                mSendLength = UBound(SendByte) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                                TL2.Text = "通讯状态: 正在读量程..."

                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendByte)
                            Case "TCP"
                                TCP.Send(SelectedID, SendByte)

                        End Select
                        ' Here the delay runs after every transport. For UDP and TCP, mWaitValue
                        ' still holds the value set by the last serial send.
                        LocalData.Delay(mWaitValue + 1000)

                    Else '电参数协议
                        SendByte = IXTETOR9015Cla.SearchData(Val(CmbDtAddr.Text))
                        LocalData.AddArr(SendByte, True)


                        Select Case CmbCommModel.Text
                            Case "串口"
                                mSendLength = UBound(SendByte) + 1
                                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(SendByte, 0, SendByte.Length)
                                TL2.Text = "通讯状态: 正在读量程..."

                            Case "UDP"
                                UDP.Send(Val(SelectedID), SendByte)
                            Case "TCP"
                                TCP.Send(SelectedID, SendByte)

                        End Select
                        LocalData.Delay(mWaitValue + 1000)
                    End If

            End Select

        Catch ex As Exception
            ' In serial mode with the port closed, any exception only shows a prompt to open it and
            ' is not recorded. Otherwise it is logged with the module name and time.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log entry holds the module name, the exception message and the current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

#End Region

End Class
