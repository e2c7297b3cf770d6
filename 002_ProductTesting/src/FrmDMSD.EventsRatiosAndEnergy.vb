' Button handlers on the form that each build one command frame for the selected meter model and
' send it over the chosen link. Each handler picks a driver by the trimmed
' LocalData.EquipData.ModName ("LCDGDMSD60" or "MIVOTIX4A") and asks it for a byte frame addressed
' to Val(CmbDtAddr.Text). The frame goes to LocalData.AddArr and is then sent by serial port, UDP
' or TCP according to CmbCommModel.Text. The four read handlers clear the controls they display
' into before sending, and no handler here reads the reply. Exceptions are caught in each handler
' and logged through LocalData.RecordError with the model name, the operation and the time.
Partial Public Class FrmDMSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the event record: clears the count box and the sixteen indicator panels, then sends
    ''' the driver's ReadEvent frame.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click  '读取事件记录
        Dim strSend() As Byte
        Dim obj As Object
        Dim pan As Panel
        Try
            TxtDDCOUNT.Text = ""
            ' i counts from 16 down to 1 and the panel name uses 16 - i, so i = 16 gives "P0" and
            ' i = 1 gives "P15"; every panel from P0 to P15 in GroupBox1 is greyed.
            For i As Integer = 16 To 1 Step -1
                pan = CType(GroupBox1.Controls.Item("P" & (16 - i).ToString.Trim), Panel)
                pan.BackColor = Color.LightGray
            Next i
            ' obj is declared As Object, so ReadEvent is bound at run time to whichever driver
            ' class is created here, and both drivers need a method of that name taking these
            ' arguments.
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    obj = New MIVOTIX_DMSD60Driver
                Case "MIVOTIX4A"
                    obj = New MIVOTIX_4ADriver
            End Select
            ' Val reads only the leading number of the address text, so "12" gives 12 and "3A"
            ' gives 3.
            strSend = obj.ReadEvent(Val(CmbDtAddr.Text))
            LocalData.AddArr(strSend, True)
            ' Any CmbCommModel text other than the three listed cases sends nothing and raises no
            ' error.
            Select Case CmbCommModel.Text
                Case "串口"

                    ' The pause is entered in seconds and stored in milliseconds, so "1.5" becomes
                    ' 1500; it is set only on the serial path.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing, so bytes left from an earlier
                    ' exchange are not mixed with this frame or read back as its reply.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(strSend, 0, strSend.Length)
                    ' The status text is updated only on the serial path; the UDP and TCP branches
                    ' send without touching TL2.
                    TL2.Text = "通讯状态: 正在读取事件记录..."
                Case "UDP"
                    ' UDP receives the numeric value of SelectedID, while the TCP branch receives
                    ' SelectedID unchanged.
                    UDP.Send(Val(SelectedID), strSend)
                Case "TCP"
                    TCP.Send(SelectedID, strSend)
            End Select
        Catch ex As Exception
            ' With the serial transport chosen and the port closed, any failure shows this prompt
            ' and is not written to the error log.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log entry joins the model name, the operation, the exception message and the
            ' current time; the exception is not rethrown.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取事件记录 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads per-phase energy for the circuit picked in CmbLS after emptying the list view.
    ''' SelectedIndex goes to the driver unchanged, so the first entry is 0 and no selection is -1.
    ''' </summary>
    Private Sub BtnReadElecDX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadElecDX.Click  '多功能表读取各路分相电能
        Dim strSend() As Byte
        Dim obj As Object

        Try
            LVDNSingle.Items.Clear()

            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    obj = New MIVOTIX_DMSD60Driver
                Case "MIVOTIX4A"
                    obj = New MIVOTIX_4ADriver
            End Select
            strSend = obj.ReadElecSingle(Val(CmbDtAddr.Text), CmbLS.SelectedIndex)
            ' Every handler passes its frame to LocalData.AddArr with True before sending it,
            ' whatever the transport.
            LocalData.AddArr(strSend, True)
            Select Case CmbCommModel.Text
                Case "串口"

                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(strSend, 0, strSend.Length)
                    TL2.Text = "通讯状态: 正在读取各路分相电能..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strSend)
                Case "TCP"
                    TCP.Send(SelectedID, strSend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取各路分相电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the baud rate: the driver's ModuleValue carries only BtlIndex, the position picked in
    ''' CmbSetBTL, and SetBTL06 builds the frame from it.
    ''' </summary>
    Private Sub BtnSetBTL06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetBTL06.Click
        Dim strSend() As Byte
        Dim obj As Object
        Dim objModule As Object

        Try
            ' CommandName is set before the frame is built; the event, energy, display and charge
            ' handlers here leave it unchanged.
            LocalData.CommandName = "单独设置波特率"
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    obj = New MIVOTIX_DMSD60Driver
                    objModule = New MIVOTIX_DMSD60Driver.ModuleValue
                Case "MIVOTIX4A"
                    obj = New MIVOTIX_4ADriver
                    objModule = New MIVOTIX_4ADriver.ModuleValue
            End Select
            ' objModule is late-bound like obj, so BtlIndex is resolved at run time on whichever
            ' ModuleValue type was created.
            objModule.BtlIndex = CmbSetBTL.SelectedIndex
            strSend = obj.SetBTL06(Val(CmbDtAddr.Text), objModule)

            LocalData.AddArr(strSend, True)

            Select Case CmbCommModel.Text
                Case "串口"

                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(strSend, 0, strSend.Length)
                    TL2.Text = "通讯状态: 正在设置波特率..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strSend)
                Case "TCP"
                    TCP.Send(SelectedID, strSend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置波特率 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the ratios after clearing the seven ratio boxes. Here the drivers are held in typed
    ''' variables, so ReadBB is bound at compile time rather than at run time.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click  '读取变比
        Dim strSend() As Byte
        Dim objDMSD As MIVOTIX_DMSD60Driver
        Dim objGW As MIVOTIX_4ADriver
        Try
            TxtSetUbb.Text = ""
            TxtSetIbb0.Text = ""
            TxtSetIbb1.Text = ""
            TxtSetIbb2.Text = ""
            TxtSetIbb3.Text = ""
            TxtSetIbb4.Text = ""
            TxtSetIbb5.Text = ""
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    LocalData.CommandName = "读变比"
                    objDMSD = New MIVOTIX_DMSD60Driver
                    strSend = objDMSD.ReadBB(Val(CmbDtAddr.Text))
                Case "MIVOTIX4A"
                    LocalData.CommandName = "读变比"
                    objGW = New MIVOTIX_4ADriver
                    strSend = objGW.ReadBB(Val(CmbDtAddr.Text))
            End Select
            LocalData.AddArr(strSend, True)

            Select Case CmbCommModel.Text
                Case "串口"

                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(strSend, 0, strSend.Length)
                    TL2.Text = "通讯状态: 正在读取变比..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strSend)
                Case "TCP"
                    TCP.Send(SelectedID, strSend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取变比 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the ratios from the text boxes, each converted with Val. Box numbers run one below
    ''' field numbers: TxtSetIbb0 feeds Ibb1 and TxtSetIbb5 feeds Ibb6.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click  '设置变比
        Dim strSend() As Byte
        Dim objModule_DMSD As MIVOTIX_DMSD60Driver.ModuleValue
        Dim objDMSD As MIVOTIX_DMSD60Driver

        Dim objModule_GW As MIVOTIX_4ADriver.ModuleValue
        Dim objGW As MIVOTIX_4ADriver

        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    objDMSD = New MIVOTIX_DMSD60Driver
                    objModule_DMSD = New MIVOTIX_DMSD60Driver.ModuleValue
                    objModule_DMSD.Ubb = Val(TxtSetUbb.Text)
                    objModule_DMSD.Ibb1 = Val(TxtSetIbb0.Text)
                    objModule_DMSD.Ibb2 = Val(TxtSetIbb1.Text)
                    objModule_DMSD.Ibb3 = Val(TxtSetIbb2.Text)
                    objModule_DMSD.Ibb4 = Val(TxtSetIbb3.Text)
                    objModule_DMSD.Ibb5 = Val(TxtSetIbb4.Text)
                    objModule_DMSD.Ibb6 = Val(TxtSetIbb5.Text)
                    strSend = objDMSD.SetBB(Val(CmbDtAddr.Text), objModule_DMSD)
                ' The 4A module takes Ubb and four current ratios only, so TxtSetIbb4 and
                ' TxtSetIbb5 are not read for this model.
                Case "MIVOTIX4A"
                    objGW = New MIVOTIX_4ADriver
                    objModule_GW = New MIVOTIX_4ADriver.ModuleValue
                    objModule_GW.Ubb = Val(TxtSetUbb.Text)
                    objModule_GW.Ibb1 = Val(TxtSetIbb0.Text)
                    objModule_GW.Ibb2 = Val(TxtSetIbb1.Text)
                    objModule_GW.Ibb3 = Val(TxtSetIbb2.Text)
                    objModule_GW.Ibb4 = Val(TxtSetIbb3.Text)
                    strSend = objGW.SetBB(Val(CmbDtAddr.Text), objModule_GW)
            End Select

            LocalData.AddArr(strSend, True)

            Select Case CmbCommModel.Text
                Case "串口"

                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(strSend, 0, strSend.Length)
                    TL2.Text = "通讯状态: 正在设置变比..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strSend)
                Case "TCP"
                    TCP.Send(SelectedID, strSend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置变比 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the direct-display options by building a six-character flag string from the checkboxes
    ''' ChkZX0 to ChkZX5 in GMC, one character per box in that order.
    ''' </summary>
    Private Sub BtnSet208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet208.Click  '设置直显等参数()
        Dim strSend() As Byte
        Dim obj As Object
        Dim objModule As Object
        Dim StrZXSET As String
        Dim chk As CheckBox

        Try
            StrZXSET = ""
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    obj = New MIVOTIX_DMSD60Driver
                    objModule = New MIVOTIX_DMSD60Driver.ModuleValue
                Case "MIVOTIX4A"
                    obj = New MIVOTIX_4ADriver
                    objModule = New MIVOTIX_4ADriver.ModuleValue
            End Select

            ' With ChkZX0 and ChkZX3 checked and the other boxes clear, StrZXSET becomes "100100".
            For i As Integer = 0 To 5
                chk = CType(GMC.Controls.Item("ChkZX" & i.ToString.Trim), CheckBox)
                If chk.Checked = True Then
                    StrZXSET &= "1"
                Else : StrZXSET &= "0"
                End If
            Next

            ' The flag string reaches the driver through ZXStr; the loop always makes it exactly
            ' six characters long.
            objModule.ZXStr = StrZXSET
            strSend = obj.SetZX(Val(CmbDtAddr.Text), objModule)

            LocalData.AddArr(strSend, True)

            Select Case CmbCommModel.Text
                Case "串口"

                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(strSend, 0, strSend.Length)
                    TL2.Text = "通讯状态: 正在设置直显等参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strSend)
                Case "TCP"
                    TCP.Send(SelectedID, strSend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置直显参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads stored energy for the channel chosen in CmbDNLS after clearing the five result boxes
    ''' TxtSetDN0 to TxtSetDN4.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click  '读取电量
        Dim strSend() As Byte

        Dim objDMSD As MIVOTIX_DMSD60Driver
        Dim objGW As MIVOTIX_4ADriver
        Try
            TxtSetDN0.Text = ""
            TxtSetDN1.Text = ""
            TxtSetDN2.Text = ""
            TxtSetDN3.Text = ""
            TxtSetDN4.Text = ""
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDMSD60"
                    objDMSD = New MIVOTIX_DMSD60Driver
                    ' Both models call ReadElec with the same address and channel index; only the
                    ' driver class differs.
                    strSend = objDMSD.ReadElec(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex)
                Case "MIVOTIX4A"
                    objGW = New MIVOTIX_4ADriver
                    strSend = objGW.ReadElec(Val(CmbDtAddr.Text), CmbDNLS.SelectedIndex)
            End Select

            LocalData.AddArr(strSend, True)
            Select Case CmbCommModel.Text
                Case "串口"

                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(strSend, 0, strSend.Length)
                    TL2.Text = "通讯状态: 正在读取电量..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), strSend)
                Case "TCP"
                    TCP.Send(SelectedID, strSend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取电量 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
End Class
