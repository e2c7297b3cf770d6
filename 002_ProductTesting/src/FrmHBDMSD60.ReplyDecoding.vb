' Sends read and set commands to an HBDMSD60 meter and turns its decoded replies into form
' updates, stored values and serial-port changes. Each button handler builds a frame with
' HBDMSD60Driver, records it with LocalData.AddArr, and sends it over the serial port, UDP or TCP
' depending on CmbCommModel. A reply's bytes go to DataDealHBDMSD60, which decodes them and
' branches on the reply's DataType. A confirmed set command then runs SetParaDealBTL or
' SetParaDeal, which store the new values and reopen the port with the new settings. Commands are
' addressed with LocalData.ModAddr(LoopModNum), while stored values are indexed by
' CmbDtAddr.SelectedIndex.
Imports System.IO.Ports
Partial Public Class FrmHBDMSD60
    Inherits System.Windows.Forms.Form

#Region "电表数据处理"
    ''' <summary>
    ''' Decodes a reply with a fresh driver; DealData returns Nothing when the bytes can't be
    ''' decoded, which only shows 通讯失败 on Lblinf.
    ''' </summary>
    Private Sub DataDealHBDMSD60(ByVal Data As Byte())
        Dim U0Idex As Double = 1.0
        Dim vDrv As New HBDMSD60Driver
        Dim V As New HBDMSD60Driver.ModuleValue
        V = vDrv.DealData(Data)
        If Not V Is Nothing Then
            Select Case V.DataType
                ' A search reply is handled by radio mode: RadioButton1 fills the single-device
                ' boxes and resets CmbDtAddr to just this address, while RadioButton2 appends one
                ' row per reply to LVAddr. If neither is checked, only IsFirstSelectTab changes.
                Case HBDMSD60Driver.CommandType.SearchData
                    IsFirstSelectTab = True
                    If RadioButton1.Checked Then
                        IsStopSingleSearch = True
                        IsFindMod = True
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = V.Addr
                        TxtUbb.Text = V.Ubb
                        CmbDtAddr.Items.Clear()
                        CmbDtAddr.Items.Add(V.Addr.ToString.Trim)
                        CmbDtAddr.SelectedIndex = 0
                        ' Control names run TxtIbb1..TxtIbb6 but V.Ibb is zero-based, hence I - 1;
                        ' a name not found in PUI gives Nothing and the assignment throws.
                        For I As Integer = 1 To 6
                            Dim TxtIbb As TextBox = PUI.Controls("TxtIbb" + I.ToString.Trim)
                            TxtIbb.Text = V.Ibb(I - 1)
                        Next
                        Lblinf.Text = "设备搜索成功"
                        TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    ElseIf RadioButton2.Checked Then
                        LVAddr.BeginUpdate()
                        ' Row layout: column 0 blank, 1 address, 2 U0, 3..8 the six I0 values
                        ' (left blank until a SearchBasicPara reply fills them), 9 Ubb, 10..15 the
                        ' six Ibb values.
                        Dim Item As New ListViewItem("")
                        LVAddr.Items.Add(Item)
                        Item.SubItems.Add(V.Addr)
                        Item.SubItems.Add("")  'U0
                        Item.SubItems.Add("")  'I0
                        Item.SubItems.Add("")  'I0
                        Item.SubItems.Add("")  'I0
                        Item.SubItems.Add("")  'I0
                        Item.SubItems.Add("")  'I0
                        Item.SubItems.Add("")  'I0
                        Item.SubItems.Add(V.Ubb) 'Ubb
                        Item.SubItems.Add(V.Ibb(0)) 'Ibb
                        Item.SubItems.Add(V.Ibb(1)) 'Ibb
                        Item.SubItems.Add(V.Ibb(2)) 'Ibb
                        Item.SubItems.Add(V.Ibb(3)) 'Ibb
                        Item.SubItems.Add(V.Ibb(4)) 'Ibb
                        Item.SubItems.Add(V.Ibb(5)) 'Ibb
                        LVAddr.EndUpdate()
                    End If
                ' Outside RadioButton1 mode the values go into SelLItem, using the column layout
                ' built by the search reply: U0 in subitem 2 and I0(0..5) in subitems 3..8;
                ' SelLItem must already point at a row.
                Case HBDMSD60Driver.CommandType.SearchBasicPara
                    If RadioButton1.Checked Then
                        TxtU0.Text = V.U0
                        For I As Integer = 1 To 6
                            Dim TxtI0 As TextBox = PUI.Controls("TxtI0" + I.ToString.Trim)
                            TxtI0.Text = V.I0(I - 1)
                        Next
                    Else
                        SelLItem.SubItems(2).Text = V.U0
                        For I As Integer = 0 To 5
                            SelLItem.SubItems(3 + I).Text = V.I0(I)
                        Next
                    End If
                    TL2.Text = "读基本参数成功"

                ' The list view and value table are handed to mChangeText through Invoke, then
                ' stored. In the key, + binds tighter than &, so address 3 with CmbReadDatals
                ' index 0 gives "3,1". The last argument is True only for the CheckTest user.
                Case HBDMSD60Driver.CommandType.ReadData
                    Dim pstr() As Object = {LVDCS, V.ValueHsh}
                    Me.Invoke(mChangeText, pstr)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.ValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.ValueHsh, CmbCommModel.Text.Trim, False)
                    End If
                    TL2.Text = "读电参数成功"
                ' Both ReadElec replies go to LvDN: the Z variant passes ElecValueHsh, the F
                ' variant FXElecValueHsh, with the same key and CheckTest flag as ReadData.
                Case HBDMSD60Driver.CommandType.ReadElecZ
                    Dim pstr() As Object = {LvDN, V.ElecValueHsh}
                    Me.Invoke(mChangeText, pstr)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.ElecValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.ElecValueHsh, CmbCommModel.Text.Trim, False)
                    End If
                    TL2.Text = "读正向电能成功"
                Case HBDMSD60Driver.CommandType.ReadElecF
                    Dim pstr() As Object = {LvDN, V.FXElecValueHsh}
                    Me.Invoke(mChangeText, pstr)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.FXElecValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.FXElecValueHsh, CmbCommModel.Text.Trim, False)
                    End If
                    TL2.Text = "读反向电能成功"
                ' The set variants show the same tables in LVElec instead of LvDN.
                Case HBDMSD60Driver.CommandType.ReadElecZset
                    Dim pstr() As Object = {LVElec, V.ElecValueHsh}
                    Me.Invoke(mChangeText, pstr)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.ElecValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.ElecValueHsh, CmbCommModel.Text.Trim, False)
                    End If
                    TL2.Text = "读正向电能成功"
                Case HBDMSD60Driver.CommandType.ReadElecFset
                    Dim pstr() As Object = {LVElec, V.FXElecValueHsh}
                    Me.Invoke(mChangeText, pstr)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.FXElecValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum) & "," & CmbReadDatals.SelectedIndex + 1, LocalData.EquipData.ModName.Trim, V.FXElecValueHsh, CmbCommModel.Text.Trim, False)
                    End If
                    TL2.Text = "读反向电能成功"
                Case HBDMSD60Driver.CommandType.ClearElec
                    TL2.Text = "电量清零成功"
                ' Fills the normal-parameter setting boxes from the meter's reply.
                Case HBDMSD60Driver.CommandType.ReadNormalPara
                    TxtSetAddr.Text = V.Addr
                    ' The meter's rate codes 5 and 6 map back to combo entries 4 and 5, the
                    ' inverse of the shift in BtnSetBtl208_Click; lower codes are used as indexes
                    ' unchanged.
                    If V.BtlIndex >= 4 Then
                        V.BtlIndex -= 1
                    End If
                    CmbSetBTL.SelectedIndex = V.BtlIndex
                    TxtSetUbb.Text = V.Ubb
                    For I As Integer = 0 To 5
                        ' These setting boxes are named from 0 (TxtSetIbb0..TxtSetIbb5), unlike
                        ' the search boxes.
                        Dim Txt As TextBox = GroupBox1.Controls("TxtSetIbb" + I.ToString.Trim)
                        Txt.Text = V.Ibb(I)
                    Next
                    TL2.Text = "读取常规参数成功"
                Case HBDMSD60Driver.CommandType.ReadBasicPara
                    ' ParityIndex picks the CmbSetVerfy entry directly; SetParaDeal later parses
                    ' that entry's text.
                    CmbSetVerfy.SelectedIndex = V.ParityIndex
                    TxtSetU0.Text = V.U0
                    For I As Integer = 0 To 5
                        Dim Txt As TextBox = GroupBox6.Controls("TxtSetI0" + I.ToString.Trim)
                        Txt.Text = V.I0(I)
                    Next
                    TL2.Text = "读取基本参数成功"
                ' The local table and serial port change only after the meter confirms the set, so
                ' the host and meter switch settings together.
                Case HBDMSD60Driver.CommandType.SetNormalPara
                    SetParaDealBTL()
                    TL2.Text = "设置常规参数成功"
                Case HBDMSD60Driver.CommandType.SetBasicPara
                    SetParaDeal()
                    TL2.Text = "设置基本参数成功"
                Case HBDMSD60Driver.CommandType.ReadKZZ
                    For I As Integer = 0 To 3
                        Dim Chk As CheckBox = GMC.Controls("ChkZX" & I.ToString.Trim)
                        ' Mid is 1-based, so checkbox ChkZXn reads character n+1 of ZXStr: "1010"
                        ' checks ChkZX0 and ChkZX2. CDbl throws if that character isn't numeric.
                        If CDbl(Mid(V.ZXStr, I + 1, 1)) = 1 Then
                            Chk.Checked = True
                        Else
                            Chk.Checked = False
                        End If
                    Next
                    TL2.Text = "读取控制字成功"
                Case HBDMSD60Driver.CommandType.SetKZZ
                    TL2.Text = "设置控制字成功"
            End Select
        Else
            Lblinf.Text = "通讯失败"
        End If
    End Sub

    ''' <summary>
    ''' Runs after a confirmed SetNormalPara. It writes the new address and Ubb into slot
    ''' CmbDtAddr.SelectedIndex of LocalData, rebuilds the address list, and reopens the port at the
    ''' new baud rate.
    ''' </summary>
    Private Sub SetParaDealBTL()
        Dim ModId As Double
        ModId = CmbDtAddr.SelectedIndex
        LocalData.ModAddr(ModId) = Val(TxtSetAddr.Text)
        LocalData.Modubb(ModId) = Val(TxtSetUbb.Text)
        ' Clearing the items resets SelectedIndex to -1, which is why ModId is read first and
        ' restored below.
        CmbDtAddr.Items.Clear()

        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = ModId

        ' The port is closed before its settings change and reopened afterwards.
        If LocalData.SerialPort1.IsOpen Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            ' The combo text becomes the baud rate by implicit conversion; non-numeric text throws
            ' before the port is reopened, leaving it closed.
            .BaudRate = CmbSetBTL.Text.Trim

        End With
        LocalData.SerialPort1.Open()
        ' P_BTL is updated only after Open succeeds, so the status line shows the rate actually in
        ' use.
        LocalData.P_BTL = Val(CmbSetBTL.Text)
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub
    ''' <summary>
    ''' Runs after a confirmed SetBasicPara: stores the new address and U0, rebuilds CmbDtAddr as
    ''' SetParaDealBTL does, then reopens the port with the framing from CmbSetVerfy.
    ''' </summary>
    Private Sub SetParaDeal()
        Dim ModId As Double
        ModId = CmbDtAddr.SelectedIndex
        LocalData.ModAddr(ModId) = Val(TxtSetAddr.Text)
        LocalData.ModU0(ModId) = Val(TxtSetU0.Text)
        CmbDtAddr.Items.Clear()

        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = ModId

        If LocalData.SerialPort1.IsOpen Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            ' The text is expected as parity,databits,stopbits, e.g. "e,8,1" gives Even, 8, One.
            ' Matching is case-sensitive, and an unknown token leaves that setting unchanged. With
            ' other than three parts the port reopens with its previous framing, yet ComSettings
            ' still takes the text.
            Dim TVerfy() As String = CmbSetVerfy.Text.Trim.Split(",")
            If TVerfy.Length = 3 Then
                Select Case TVerfy(0)
                    Case "n"
                        .Parity = IO.Ports.Parity.None
                    Case "e"
                        .Parity = IO.Ports.Parity.Even
                    Case "o"
                        .Parity = IO.Ports.Parity.Odd
                End Select
                .DataBits = TVerfy(1)
                Select Case TVerfy(2)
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
        LocalData.ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub
#End Region

#Region "电表采集"
    ''' <summary>
    ''' Asks the current module for its normal parameters using SearchSingleCmd. Only the HBDMSD60
    ''' module name sends anything.
    ''' </summary>
    Private Sub BtnReadBTL208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadBTL208.Click
        Try
            LocalData.CommandName = "读常规参数"
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim vDrv As New HBDMSD60Driver
                    Dim Arr() As Byte = vDrv.SearchSingleCmd(LocalData.ModAddr(LoopModNum))
                    LocalData.AddArr(Arr, True)

                    ' In serial mode the reply wait is TxtPause seconds times 1000 ("2" gives
                    ' 2000). Both buffers are discarded first so stale bytes can't mix into the
                    ' reply. UDP takes the numeric value of SelectedID, while TCP takes it as is.
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在采集常规参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
            End Select
        Catch ex As Exception
            ' A closed port in serial mode is reported to the user and not logged; any other
            ' failure is logged with module name, message and time.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "读取常规参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same send pattern for the basic parameters, except that CommandName is set after the frame
    ''' is built.
    ''' </summary>
    Private Sub BtnReadUI208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUI208.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim vDrv As New HBDMSD60Driver
                    Dim Arr() As Byte = vDrv.ReadBasicPara(LocalData.ModAddr(LoopModNum))
                    LocalData.CommandName = "读基本参数"
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在采集基本参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "读取基本参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the new address, rate, Ubb and Ibb values from the setting controls. The frame is
    ''' sent to the module's current address, while V carries the new values.
    ''' </summary>
    Private Sub BtnSetBtl208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetBtl208.Click
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "HBDMSD60"
                    Dim vDrv As New HBDMSD60Driver
                    Dim V As New HBDMSD60Driver.ModuleValue
                    V.Addr = TxtSetAddr.Text.Trim
                    ' Combo entries 4 and 5 are sent as rate codes 5 and 6, the reverse of the
                    ' shift applied to ReadNormalPara replies; lower entries are sent as their
                    ' index.
                    If (CmbSetBTL.SelectedIndex = 4) Or (CmbSetBTL.SelectedIndex = 5) Then
                        V.BtlIndex = CmbSetBTL.SelectedIndex + 1
                    Else
                        V.BtlIndex = CmbSetBTL.SelectedIndex
                    End If
                    V.Ubb = TxtSetUbb.Text.Trim
                    For I As Integer = 0 To 5
                        Dim Txt As TextBox = GroupBox1.Controls("TxtSetIbb" + I.ToString.Trim)
                        V.Ibb(I) = Txt.Text.Trim
                    Next

                    ' Nothing local changes here; the stored address and the port's baud rate are
                    ' updated by SetParaDealBTL only when the meter's SetNormalPara reply arrives.
                    Dim Arr() As Byte = vDrv.SetNormalPara(LocalData.ModAddr(LoopModNum), V)
                    LocalData.AddArr(Arr, True)
                    Select Case CmbCommModel.Text
                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                            TL2.Text = "通讯状态: 正在设置常规参数..."
                        Case "UDP"
                            UDP.Send(Val(SelectedID), Arr)
                        Case "TCP"
                            TCP.Send(SelectedID, Arr)
                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "设置常规参数 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Sub
#End Region

End Class
