' Turns reply frames read from the serial link into form updates for three meter module families,
' and reconfigures the serial port after an address or settings change. Each decoder builds its
' driver, passes the raw bytes to the driver's DealData, and branches on the command type the
' driver reports. Each branch writes the decoded values into the matching text boxes, combo boxes,
' list views and status labels. A Nothing result from DealData is the only failure path, and it
' shows the communication-failed text in Lblinf. Electric parameter and energy reads are also
' passed to LocalData.UpdateReal for the module at LoopModNum.
Imports System.IO.Ports
Partial Public Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes one DDSD113 reply. Unlike the other two decoders, this driver also receives U0, I0,
    ''' Ubb and Ibb from LocalData at index LoopModNum, so LoopModNum must point at the module that
    ''' sent the frame when this runs.
    ''' </summary>
    Private Sub DataDealDDSD113(Data As Byte())
        Dim MDriver As New MIVOTIX_DDSD113Driver
        Dim ModuleV As New MIVOTIX_DDSD113Driver.ModuleValue
        Dim i As Double = 1

        ModuleV = MDriver.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))

        If (ModuleV IsNot Nothing) Then
            ' A search reply with RadioButton1 checked fills the single-module fields and ends the
            ' single search. With RadioButton2 checked, each reply adds one more row to LVAddr, so
            ' repeated replies from one address give duplicate rows.
            If (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.SearchSingle) Then
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then
                    ' These flags and the re-enabled buttons close the search session, and the
                    ' address combo is reset to hold only the found address, selected at index 0.
                    IsStopSingleSearch = True
                    IsFindMod = True

                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    Me.TxtAddr.Text = ModuleV.Addr
                    Me.TxtU0.Text = ModuleV.U0
                    Me.TxtI0.Text = ModuleV.I0
                    Me.TxtUbb.Text = ModuleV.Ubb
                    Me.TxtIbb.Text = ModuleV.Ibb
                    Me.LblModType.Text = ModuleV.Sblx
                    Me.LblVersion.Text = ModuleV.Version
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(ModuleV.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    ' P_BTL and ComSettings are the values SetParaDeal stores after it
                    ' reconfigures the port, so this line reports the current framing.
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked = True Then
                    Me.LVAddr.BeginUpdate()
                    Dim lvi1 As New ListViewItem("")  '创建第一项  
                    Me.LVAddr.Items.Add(lvi1)  '添加第一项  
                    ' Column 0 stays blank. The row carries address, type, U0, I0, Ubb and Ibb in
                    ' columns 1 to 6, and the version in column 7.
                    lvi1.SubItems.Add(ModuleV.Addr)
                    lvi1.SubItems.Add(ModuleV.Sblx)
                    lvi1.SubItems.Add(ModuleV.U0)
                    lvi1.SubItems.Add(ModuleV.I0)
                    lvi1.SubItems.Add(ModuleV.Ubb)
                    lvi1.SubItems.Add(ModuleV.Ibb)
                    lvi1.SubItems.Add(ModuleV.Version)
                    Me.LVAddr.EndUpdate() '结束数据处理，UI界面一次性绘制。 
                End If
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.ReadBBH) Then
                If RadioButton1.Checked = True Then
                    LblVersion.Text = ModuleV.Version
                Else
                    ' In list mode, the version goes into column 7 of SelLItem, the column that
                    ' holds the version when a search row is created. SelLItem must be a row that
                    ' already has those columns.
                    SelLItem.SubItems(7).Text = ModuleV.Version
                End If

            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.ReadPara) Then
                ' Me.Invoke runs mChangeText on the thread that owns the form and passes two
                ' arguments: the target list view and the decoded value table.
                Dim jll(0 To 1) As Object
                jll(0) = Me.LVDCS
                jll(1) = ModuleV.ValueHsh
                Me.Invoke(mChangeText, jll)
                ' The last UpdateReal argument is True only when the trimmed user name is exactly
                ' CheckTest. Both branches pass the same module address, module name, values and
                ' CmbCommModel text.
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读电参数成功"


            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.ReadElec) Then


                ' The six energy values go to text boxes found by name, TxtSetDND0 to TxtSetDND5,
                ' which must sit directly in Panel2's control collection. FormatNumber with 4
                ' gives four decimal places, so 12.3 shows as 12.3000.
                For index As Integer = 0 To 5
                    Dim TxtBox As TextBox = Panel2.Controls("TxtSetDND" & index.ToString.Trim)

                    TxtBox.Text = FormatNumber(ModuleV.dnarr(index), 4)
                Next

                Dim ln(0 To 1) As Object
                ln(0) = Me.LvDN
                ln(1) = ModuleV.ValueHsh
                Me.Invoke(mChangeText, ln)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读电能成功"

            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.ReadBasicPara) Then
                Me.TxtsetAddrD.Text = ModuleV.Addr
                Me.CmbDtAddr.Text = ModuleV.Addr
                Me.TxtSetU0D.Text = ModuleV.U0
                Me.TxtSetI0D.Text = ModuleV.I0
                Me.TxtSetUbbD.Text = ModuleV.Ubb
                Me.TxtSetIbbD.Text = ModuleV.Ibb
                ' BtlIndex and ParityIndex are used directly as list positions, so they must fall
                ' within the items of CmbSetBtld and CmbSetVerfyD. Setting SelectedIndex outside
                ' that range throws.
                Me.CmbSetBtld.SelectedIndex = ModuleV.BtlIndex
                Me.CmbSetVerfyD.SelectedIndex = ModuleV.ParityIndex
                Me.TxtSaveTimeD.Text = ModuleV.UpdateDataTime
                Me.TxtXXTimeD.Text = ModuleV.XxTime
                TL2.Text = "读基本参数成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.SetBasicPara) Then
                ' The follow-up routine runs before the status text is set, so the success message
                ' appears only if it returns without an exception.
                SetParaDealDDSD()
                TL2.Text = "设置基本参数成功"


            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.ReadTime) Then
                Me.TxtYearddsd.Text = ModuleV.Years
                Me.TxtMonthDDSD.Text = ModuleV.Months
                Me.TxtDayDDSD.Text = ModuleV.Days
                Me.TxtHourDDSD.Text = ModuleV.Hours
                Me.TxtMinuteDDSD.Text = ModuleV.Minutes
                Me.TxtSecondDDSD.Text = ModuleV.Seconds
                TL2.Text = "时钟读取成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.SetTime) Then
                ' Set replies for time, 645 address and energy carry nothing to display, so each
                ' one only sets a status message.
                TL2.Text = "时钟设置成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.Read645Addr) Then
                Me.TxtAddr645DDSD.Text = ModuleV.Addr645
                TL2.Text = "读取645地址成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.Set645Addr) Then
                TL2.Text = "设置645地址成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD113Driver.CommandType.ClearElec) Then
                TL2.Text = "电能设置成功"

            End If

        Else
            ' Only a Nothing result from DealData counts as a failed exchange. A command type that
            ' matches no branch falls through and changes nothing on the form.
            Lblinf.Text = "通讯失败"
        End If

    End Sub


    ''' <summary>
    ''' Decodes one DDSD114 reply. Its driver takes only the bytes, and the form is updated only
    ''' through controls and LocalData. Its full parameter read also carries a second pair of baud
    ''' and parity indexes, shown in CmbSetBTLHW and CmbSetVerfyHW.
    ''' </summary>
    Private Function DealDDSD114(Data As Byte())
        Dim MDriver As New MIVOTIX_DDSD114Driver
        Dim ModuleV As New MIVOTIX_DDSD114Driver.ModuleValue
        Dim i As Double = 1

        ModuleV = MDriver.DealData(Data)
        If (ModuleV IsNot Nothing) Then
            If (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.SingleSearch) Then
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then

                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    Me.TxtAddr.Text = ModuleV.Addr
                    Me.TxtU0.Text = ModuleV.U0
                    Me.TxtI0.Text = ModuleV.I0
                    Me.TxtUbb.Text = ModuleV.Ubb
                    Me.TxtIbb.Text = ModuleV.Ibb
                    Me.LblModType.Text = ModuleV.Sblx
                    Me.LblVersion.Text = ModuleV.Version
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(ModuleV.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked = True Then

                    Me.LVAddr.BeginUpdate()
                    Dim lvi1 As New ListViewItem("")  '创建第一项  
                    Me.LVAddr.Items.Add(lvi1)  '添加第一项  
                    lvi1.SubItems.Add(ModuleV.Addr)
                    lvi1.SubItems.Add(ModuleV.Sblx)
                    lvi1.SubItems.Add(ModuleV.U0)
                    lvi1.SubItems.Add(ModuleV.I0)
                    lvi1.SubItems.Add(ModuleV.Ubb)
                    lvi1.SubItems.Add(ModuleV.Ibb)
                    lvi1.SubItems.Add(ModuleV.Version)
                    Me.LVAddr.EndUpdate() '结束数据处理，UI界面一次性绘制。 
                End If
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.ReadPara) Then
                Dim jll(0 To 1) As Object
                jll(0) = Me.LVDCS
                jll(1) = ModuleV.ValueHsh
                Me.Invoke(mChangeText, jll)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读电参数成功"

            ElseIf (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.ReadElec) Then


                ' These are the same six name-based boxes in Panel2 that the DDSD113 energy read
                ' fills, with the same four-decimal formatting.
                For index As Integer = 0 To 5
                    Dim TxtBox As TextBox = Panel2.Controls("TxtSetDND" & index.ToString.Trim)

                    TxtBox.Text = FormatNumber(ModuleV.DNarr(index), 4)
                Next

                Dim ln(0 To 1) As Object
                ln(0) = Me.LvDN
                ln(1) = ModuleV.ValueHsh
                Me.Invoke(mChangeText, ln)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读电能成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.ReadAllPara) Then
                Me.TxtsetAddrD.Text = ModuleV.Addr
                Me.CmbDtAddr.Text = ModuleV.Addr
                Me.CmbSetBtld.SelectedIndex = ModuleV.BtlIndex
                Me.CmbSetVerfyD.SelectedIndex = ModuleV.ParityIndex
                ' HwBtlIndex and HwParityIndex must also lie within the item ranges of their
                ' combos, or setting SelectedIndex throws.
                Me.CmbSetBTLHW.SelectedIndex = ModuleV.HwBtlIndex
                Me.CmbSetVerfyHW.SelectedIndex = ModuleV.HwParityIndex
                Me.TxtSetU0D.Text = ModuleV.U0
                Me.TxtSetUbbD.Text = ModuleV.Ubb
                Me.TxtSetI0D.Text = ModuleV.I0
                Me.TxtSetIbbD.Text = ModuleV.Ibb
                ' BgLightTime is shown in TxtSaveTimeD, the box that holds UpdateDataTime for the
                ' DDSD113.
                Me.TxtSaveTimeD.Text = ModuleV.BgLightTime
                Me.TxtXXTimeD.Text = ModuleV.XxTime
                TL2.Text = "读基本参数成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.SetBtl) Then
                ' A baud rate set reply runs SetParaDeal114 before the status text is set, so an
                ' exception there suppresses the success message.
                SetParaDeal114()
                TL2.Text = "设置波特率成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.SetUpdateTimer) Then
                TL2.Text = "设置参数成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.Read645Addr) Then
                Me.TxtAddr645DDSD.Text = ModuleV.Addr645
                TL2.Text = "读取645地址成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.Set645Addr) Then
                TL2.Text = "设置645地址成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSD114Driver.CommandType.ClearELec) Then
                TL2.Text = "电能设置成功"
            End If

        Else
            Lblinf.Text = "通讯失败"
        End If

    End Function

    ''' <summary>
    ''' Decodes one DDSY115 reply. This family uses its own controls, with names ending in 115 and
    ''' energy boxes in Panel6. It adds meter account, switch state and over-current limit commands,
    ''' and it treats ReadBasicPara as the electric parameter read.
    ''' </summary>
    Private Function DealDDSY115(Data As Byte())
        Dim MDriver As New MIVOTIX_DDSY115Driver
        Dim ModuleV As New MIVOTIX_DDSY115Driver.ModuleValue
        Dim i As Double = 1

        ModuleV = MDriver.DealData(Data)
        If (ModuleV IsNot Nothing) Then
            If (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.SearchSingle) Then
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then

                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    Me.TxtAddr.Text = ModuleV.Addr
                    Me.TxtU0.Text = ModuleV.U0
                    Me.TxtI0.Text = ModuleV.I0
                    Me.TxtUbb.Text = ModuleV.Ubb
                    Me.TxtIbb.Text = ModuleV.Ibb
                    Me.LblModType.Text = ModuleV.Sblx
                    Me.LblVersion.Text = ModuleV.Version
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(ModuleV.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked = True Then

                    Me.LVAddr.BeginUpdate()
                    Dim lvi1 As New ListViewItem("")  '创建第一项  
                    Me.LVAddr.Items.Add(lvi1)  '添加第一项  
                    lvi1.SubItems.Add(ModuleV.Addr)
                    lvi1.SubItems.Add(ModuleV.Sblx)
                    lvi1.SubItems.Add(ModuleV.U0)
                    lvi1.SubItems.Add(ModuleV.I0)
                    lvi1.SubItems.Add(ModuleV.Ubb)
                    lvi1.SubItems.Add(ModuleV.Ibb)
                    lvi1.SubItems.Add(ModuleV.Version)
                    Me.LVAddr.EndUpdate() '结束数据处理，UI界面一次性绘制。 
                End If
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.ReadBasicPara) Then
                ' For this family, ReadBasicPara carries the electric parameters, which go to
                ' LVDCS and UpdateReal just as ReadPara does for the other two families.
                Dim jll(0 To 1) As Object
                jll(0) = Me.LVDCS
                jll(1) = ModuleV.ValueHsh
                Me.Invoke(mChangeText, jll)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读电参数成功"

            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.ReadELec) Then


                ' Seven energy values go unformatted into TxtSetDN1150 to TxtSetDN1156 in Panel6.
                ' For example, index 0 builds the name TxtSetDN1150.
                For index As Integer = 0 To 6
                    Dim TxtBox As TextBox = Panel6.Controls("TxtSetDN115" & index.ToString.Trim)

                    TxtBox.Text = ModuleV.DNArr(index)
                Next

                Dim ln(0 To 1) As Object
                ln(0) = Me.LvDN
                ln(1) = ModuleV.ValueHsh
                Me.Invoke(mChangeText, ln)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, ModuleV.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读电能成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.ReadAllPara) Then
                Me.TxtSetAddr115.Text = ModuleV.Addr
                Me.CmbDtAddr.Text = ModuleV.Addr
                Me.CmbSetBTL115.SelectedIndex = ModuleV.BtlIndex
                Me.CmbSetVerfy115.SelectedIndex = ModuleV.ParityIndex
                Me.TxtU0115.Text = ModuleV.U0
                Me.TxtUbb115.Text = ModuleV.Ubb
                Me.TxtI0115.Text = ModuleV.I0
                Me.TxtIbb115.Text = ModuleV.Ibb
                ' Yffsn and Glbhsn are assigned straight to check box states, while the
                ' over-current limit value is shown as text.
                Me.ChkYFF.Checked = ModuleV.Yffsn
                Me.ChkGLBB.Checked = ModuleV.Glbhsn
                Me.TxtGLData.Text = ModuleV.Glbhmxz
                TL2.Text = "读基本参数成功"


            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.SetBtl) Then
                ' A baud rate set reply runs SetParaDeal115 first, so the status text changes only
                ' after that routine completes.
                SetParaDeal115()
                TL2.Text = "设置波特率成功"

            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.SetEnable) Then
                TL2.Text = "设置参数成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.SetGlbhmxz) Then
                TL2.Text = "设置过流保护门限值成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.Read645Addr) Then
                Me.Txt645Addr115.Text = ModuleV.Addr645
                TL2.Text = "读取645地址成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.Set645Addr) Then
                TL2.Text = "设置645地址成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.ReadMeterAccount) Then
                Me.TxtDianBiao.Text = ModuleV.MeterAccount
                TL2.Text = "读电表账号成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.SetMeterAccount) Then
                TL2.Text = "设置电表账号成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.ClearElec) Then
                TL2.Text = "电能设置成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.Reacharge) Then
                TL2.Text = "充值或恢复出厂设置成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.ReadSwitchState) Then
                ' Exactly one of Pon and Poff is left visible, matching the switch state in the
                ' reply.
                If ModuleV.IsSwitchOn Then
                    Pon.Visible = True
                    Poff.Visible = False
                Else
                    Pon.Visible = False
                    Poff.Visible = True
                End If
                TL2.Text = "读取开关成功"
            ElseIf (ModuleV.DataType = MIVOTIX_DDSY115Driver.CommandType.SetSwitchState) Then
                TL2.Text = "设置开关成功"
            End If

        Else
            Lblinf.Text = "通讯失败"
        End If

    End Function
    ''' <summary>
    ''' Applies the new address and port settings. It stores the address from TxtSetAddr at the
    ''' selected combo position and rebuilds the address list. It then closes, reconfigures and
    ''' reopens SerialPort1, and finally records the baud and framing text in LocalData.
    ''' </summary>
    Private Sub SetParaDeal()
        ' An address must be selected, since a SelectedIndex of -1 would index ModAddr out of
        ' range. For example, with index 2 selected and TxtSetAddr holding 5, ModAddr(2) becomes
        ' 5, and index 2 is reselected after the rebuild, now showing 5.
        Dim SelIndex As Double = CmbDtAddr.SelectedIndex
        ' Val reads leading digits only, so 5a gives 5 and an empty box gives 0.
        LocalData.ModAddr(SelIndex) = Val(TxtSetAddr.Text)
        CmbDtAddr.Items.Clear()

        ' Every ModAddr entry is re-added in order, so combo positions keep matching array
        ' indexes.
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next

        CmbDtAddr.SelectedIndex = SelIndex

        ' The port is closed before its baud, parity, data bits and stop bits are changed, and it
        ' is reopened with them below.
        If LocalData.SerialPort1.IsOpen Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            ' The baud text is converted to an integer implicitly, so a non-numeric entry throws
            ' here while the port is already closed.
            .BaudRate = CmbSetBTL.Text.Trim
            Dim comSettings As String = CmbSetVerfy.Text.Trim
            Dim c() As Char = {","}
            Dim sArray() As String
            sArray = comSettings.Split(c)
            ' The framing text must be parity, data bits and stop bits separated by commas. For
            ' example, e,8,1 gives Even parity, 8 data bits and one stop bit. Any other part count
            ' leaves all three settings unchanged. A parity letter other than lowercase n, e or o,
            ' or stop-bit text other than 1, 1.5 or 2, keeps the previous value.
            If sArray.Length = 3 Then

                Dim Parity As String = sArray(0)
                If Parity = "n" Then
                    .Parity = System.IO.Ports.Parity.None
                ElseIf Parity = "e" Then
                    .Parity = System.IO.Ports.Parity.Even
                ElseIf Parity = "o" Then
                    .Parity = System.IO.Ports.Parity.Odd
                End If

                .DataBits = CInt(sArray(1))

                Dim Stopbite As String = sArray(2)
                If Stopbite = "1" Then
                    .StopBits = System.IO.Ports.StopBits.One
                ElseIf Stopbite = "1.5" Then
                    .StopBits = System.IO.Ports.StopBits.OnePointFive
                ElseIf Stopbite = "2" Then
                    .StopBits = System.IO.Ports.StopBits.Two
                End If

            End If

        End With


        ' P_BTL and ComSettings are updated only after Open returns, so a failed open leaves the
        ' stored values and the status line unchanged.
        LocalData.SerialPort1.Open()
        ' Val turns the baud text into a number, so 9600 is stored as 9600 and shown in TL1 with
        ' the framing text.
        LocalData.P_BTL = Val(CmbSetBTL.Text)
        LocalData.ComSettings = CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub
End Class
