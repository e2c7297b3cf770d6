' Saves the storage-interval setting and decodes replies from three module parsers (IXTETOR9015,
' IXTETOR9017, IXTETOR9018) into the form's controls and the shared LocalData store. Each DataDeal
' method creates a parser, calls DealData on the raw reply and branches on the returned
' ModuleValue's DataType; a Nothing result is shown as a communication failure in Lblinf. Search
' replies set the IsFirstSelectTab, IsStopSingleSearch and IsFindMod flags. RadioButton1 means a
' single-device search and RadioButton2 a list scan. LoopModNum selects the current module in
' LocalData.ModAddr and LocalData.ModU0. The 9015 decoders both write ModU0 on a range reply and
' read it when decoding, so the range last read is what scales later 9015 replies for that module.
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

#Region "主窗体查询"
    ''' <summary>
    ''' The history form opens modally, so this handler does not return until FrmHis is closed.
    ''' </summary>
    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub
#End Region
    ''' <summary>
    ''' Writes the chosen mode and interval into every row of the 存储设置 table, then saves the whole
    ''' table at once through Logic.Edit. If the table has no rows, nothing is written and no
    ''' confirmation appears.
    ''' </summary>
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim sql As String = "select * from 存储设置 "
        Dim tb As DataTable = Logic.GetDataTable(sql)
        If tb.Rows.Count > 0 Then
            For Each r As DataRow In tb.Rows
                ' Hour mode is stored only when RbtnHour is checked and RbtnMinute is not; any
                ' other combination, including neither checked, stores minute mode.
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    r.Item("存储类型") = "小时"
                Else
                    r.Item("存储类型") = "分钟"
                End If
                ' The interval is stored as trimmed text rather than a number, so its lower bound
                ' comes only from TxtSaveSpan_TextChanged.
                r.Item("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(tb)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        ' Val reads only the leading numeric part, so empty or non-numeric text gives 0 and
        ' becomes "1", as does "0.5". Setting Text raises TextChanged again, but "1" passes the
        ' check, so it recurses only once.
        If Val(TxtSaveSpan.Text) < 1 Then TxtSaveSpan.Text = 1
    End Sub

    ''' <summary>
    ''' String-reply decoder for 9015 modules. DealData gets the stored range for the module at
    ''' LoopModNum, so a ReadData reply is scaled by whatever the last readUI reply saved for that
    ''' slot.
    ''' </summary>
    Private Sub DataDeal9015(ByVal Data As String)
        Dim m9015 As New IXTETOR9015
        Dim Mv9015 As New IXTETOR9015.ModuleValue
        Dim U As Double = 1
        Mv9015 = m9015.DealData(Data, LocalData.ModU0(LoopModNum))
        ' A Nothing result from DealData is treated as a failed exchange and goes to the Else
        ' branch.
        If Mv9015 IsNot Nothing Then
            If Mv9015.DataType = IXTETOR9015.CommandType.SearchData Then
                IsFirstSelectTab = True
                ' Single-search mode: the search stops, the search buttons and mode radios are
                ' re-enabled, and the address combo is reduced to just the found address.
                If RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Mv9015.Addr
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Mv9015.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    LabelModeName.Text = Mv9015.ModType
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    ' P_BTL is compared as text, so only exactly "1200" gets the longer 0.8 pause;
                    ' every other baud text gets 0.5.
                    If LocalData.P_BTL = "1200" Then
                        TxtPause.Text = 0.8
                    Else
                        TxtPause.Text = 0.5
                    End If
                ElseIf RadioButton2.Checked Then
                    Dim item As ListViewItem
                    LVAddr.BeginUpdate()
                    item = New ListViewItem("")
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(Mv9015.Addr)
                    item.SubItems.Add(Mv9015.ModType)
                    LVAddr.EndUpdate()
                End If
            ElseIf Mv9015.DataType = IXTETOR9015.CommandType.ReadData Then
                ' The readings go through the mChangeText delegate via Invoke, which runs it on
                ' the form's UI thread.
                Invoke(mChangeText, LVDCS, Mv9015.ValueHsh)
                ' The two calls differ only in the fifth argument. It is True when the logged-in
                ' user name is exactly "CheckTest" and False for everyone else.
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9015.ValueHsh, CmbCommModel.Text.Trim, True, CmbProtocol.Text.Trim)
                Else
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9015.ValueHsh, CmbCommModel.Text.Trim, False, CmbProtocol.Text.Trim)
                End If
                TL2.Text = "读电参数成功"
            ElseIf Mv9015.DataType = IXTETOR9015.CommandType.readUI Then
                LblDW.Text = Mv9015.LCUnit
                TxtU0.Text = Mv9015.U0
                ' The range is kept per module in ModU0(LoopModNum), which is the scale passed to
                ' DealData on the next decode.
                LocalData.ModU0(LoopModNum) = Mv9015.U0
                TL2.Text = "读基本参数成功"
            ElseIf Mv9015.DataType = IXTETOR9015.CommandType.Readpara Then
                TxtSetAddr.Text = Mv9015.Addr
                CmbDtAddr.Text = Mv9015.Addr.ToString.Trim
                CmbSetBTL.SelectedIndex = Mv9015.Btlindex
                TxtUpdateTime.Text = Mv9015.UpdateTime
                TL2.Text = "读配置成功"
            ElseIf Mv9015.DataType = IXTETOR9015.CommandType.Setpara Then
                ' The follow-up work after a set-parameters acknowledgement is left to
                ' SetParaDeal9015.
                SetParaDeal9015()
                TL2.Text = "设置基本参数成功"
            End If
        Else
            Lblinf.Text = "通讯失败"
        End If
    End Sub
    ''' <summary>
    ''' Byte-array overload of the 9015 decoder, with the same flow as the string version. The
    ''' differences: a Readpara reply also selects the parity option in CmbSetVerfy, and a readUI
    ''' reply reports 读量程成功.
    ''' </summary>
    Private Sub DataDeal9015(ByVal Data() As Byte)
        Dim m9015 As New IXTETOR9015
        Dim Mv9015 As New IXTETOR9015.ModuleValue
        Dim U As Double = 1
        Mv9015 = m9015.DealData(Data, LocalData.ModU0(LoopModNum))
        If Mv9015 IsNot Nothing Then
            If Mv9015.DataType = IXTETOR9015.CommandType.SearchData Then
                IsFirstSelectTab = True
                If RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Mv9015.Addr
                    LabelModeName.Text = Mv9015.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Mv9015.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    If LocalData.P_BTL = "1200" Then
                        TxtPause.Text = 0.8
                    Else
                        TxtPause.Text = 0.5
                    End If
                ElseIf RadioButton2.Checked Then
                    Dim item As ListViewItem
                    LVAddr.BeginUpdate()
                    item = New ListViewItem("")
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(Mv9015.Addr)
                    item.SubItems.Add(Mv9015.ModType)
                    LVAddr.EndUpdate()
                End If
            ElseIf Mv9015.DataType = IXTETOR9015.CommandType.Readpara Then
                TxtSetAddr.Text = Mv9015.Addr
                CmbDtAddr.Text = Mv9015.Addr.ToString.Trim
                CmbSetBTL.SelectedIndex = Mv9015.Btlindex
                ' VerfyIndex must be a valid index in CmbSetVerfy, as must Btlindex in CmbSetBTL;
                ' SelectedIndex rejects out-of-range values.
                CmbSetVerfy.SelectedIndex = Mv9015.VerfyIndex
                TxtUpdateTime.Text = Mv9015.UpdateTime
                TL2.Text = "读配置成功"
            ElseIf Mv9015.DataType = IXTETOR9015.CommandType.readUI Then
                LblDW.Text = Mv9015.LCUnit
                TxtU0.Text = Mv9015.U0
                LocalData.ModU0(LoopModNum) = Mv9015.U0
                TL2.Text = "读量程成功"
            ElseIf Mv9015.DataType = IXTETOR9015.CommandType.ReadData Then
                Invoke(mChangeText, LVDCS, Mv9015.ValueHsh)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9015.ValueHsh, CmbCommModel.Text.Trim, True, CmbProtocol.Text.Trim)
                Else
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9015.ValueHsh, CmbCommModel.Text.Trim, False, CmbProtocol.Text.Trim)
                End If
                TL2.Text = "读电参数成功"
            ElseIf Mv9015.DataType = IXTETOR9015.CommandType.Setpara Then
                SetParaDeal9015()
                TL2.Text = "设置基本参数成功"
            End If
        Else
            Lblinf.Text = "通讯失败"
        End If
    End Sub
    ''' <summary>
    ''' String-reply decoder for 9017 modules. DealData always gets a fixed scale of 1.0, so ModU0
    ''' plays no part here.
    ''' </summary>
    Private Sub DataDeal9017(ByVal Data As String)
        Dim m9017 As New IXTETOR9017
        Dim Mv9017 As New IXTETOR9017.ModuleValue
        Dim U As Double = 1
        Mv9017 = m9017.DealData(Data, 1.0)
        If Mv9017 IsNot Nothing Then
            If Mv9017.DataType = IXTETOR9017.CommandType.SearchData Then
                IsFirstSelectTab = True
                If RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Mv9017.Addr
                    LabelModeName.Text = Mv9017.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Mv9017.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    If LocalData.P_BTL = "1200" Then
                        TxtPause.Text = 0.8
                    Else
                        TxtPause.Text = 0.5
                    End If
                ElseIf RadioButton2.Checked Then
                    Dim item As ListViewItem
                    LVAddr.BeginUpdate()
                    item = New ListViewItem("")
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(Mv9017.Addr)
                    item.SubItems.Add(Mv9017.ModType)
                    LVAddr.EndUpdate()
                End If
            ElseIf Mv9017.DataType = IXTETOR9017.CommandType.ReadData07 Then
                Invoke(mChangeText, LVDCS, Mv9017.ValueHsh)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9017.ValueHsh, CmbCommModel.Text.Trim, True, CmbProtocol.Text.Trim)
                Else
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9017.ValueHsh, CmbCommModel.Text.Trim, False, CmbProtocol.Text.Trim)
                End If
                TL2.Text = "读电参数成功"
            ElseIf Mv9017.DataType = IXTETOR9017.CommandType.ReadData Then
                Invoke(mChangeText, LVDCS, Mv9017.ValueHsh)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal9017(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9017.ValueHsh, CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal9017(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9017.ValueHsh, CmbCommModel.Text.Trim, False)
                End If
                TL2.Text = "读电参数成功"
            ElseIf Mv9017.DataType = IXTETOR9017.CommandType.Readpara Then
                TxtSetAddr.Text = Mv9017.Addr
                CmbDtAddr.Text = Mv9017.Addr
                CmbSetBTL.SelectedIndex = Mv9017.Btlindex
                TxtUpdateTime.Text = Mv9017.UpdateTime
                CmbSetVerfy.SelectedIndex = Mv9017.VerfyIndex
                TL2.Text = "读配置成功"
            ElseIf Mv9017.DataType = IXTETOR9017.CommandType.Setpara Then
                ' The set-parameters acknowledgement is handled by the same SetParaDeal9015
                ' routine as the 9015 decoders.
                SetParaDeal9015()
                TL2.Text = "设置基本参数成功"
            End If
        Else
            Lblinf.Text = "通讯失败"
        End If
    End Sub
    ''' <summary>
    ''' Byte-array overload of the 9017 decoder. Unlike the string version, ReadData here goes
    ''' through UpdateRealP, and the set-parameters follow-up depends on the selected protocol. It
    ''' also recognises a SetUpdateTime acknowledgement.
    ''' </summary>
    Private Sub DataDeal9017(ByVal Data() As Byte)
        Dim m9017 As New IXTETOR9017
        Dim Mv9017 As New IXTETOR9017.ModuleValue
        Dim U As Double = 1
        Mv9017 = m9017.DealData(Data, 1.0)
        If Mv9017 IsNot Nothing Then
            If Mv9017.DataType = IXTETOR9017.CommandType.SearchData Then
                IsFirstSelectTab = True
                If RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Mv9017.Addr
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Mv9017.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    LabelModeName.Text = Mv9017.ModType
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    If LocalData.P_BTL = "1200" Then
                        TxtPause.Text = 0.8
                    Else
                        TxtPause.Text = 0.5
                    End If
                ElseIf RadioButton2.Checked Then
                    Dim item As ListViewItem
                    LVAddr.BeginUpdate()
                    item = New ListViewItem("")
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(Mv9017.Addr)
                    item.SubItems.Add(Mv9017.ModType)
                    LVAddr.EndUpdate()
                End If
            ElseIf Mv9017.DataType = IXTETOR9017.CommandType.Readpara Then
                TxtSetAddr.Text = Mv9017.Addr
                CmbDtAddr.Text = Mv9017.Addr
                CmbSetBTL.SelectedIndex = Mv9017.Btlindex
                TxtUpdateTime.Text = Mv9017.UpdateTime
                CmbSetVerfy.SelectedIndex = Mv9017.VerfyIndex
                TL2.Text = "读配置成功"
            ElseIf Mv9017.DataType = IXTETOR9017.CommandType.ReadData Then
                Invoke(mChangeText, LVDCS, Mv9017.ValueHsh)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9017.ValueHsh, CmbCommModel.Text.Trim, True, CmbProtocol.Text.Trim)
                Else
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9017.ValueHsh, CmbCommModel.Text.Trim, False, CmbProtocol.Text.Trim)
                End If
                TL2.Text = "读电参数成功"
            ElseIf Mv9017.DataType = IXTETOR9017.CommandType.Setpara Then
                ' Protocol index 2 uses SetParaDeal; every other selection, including none (-1),
                ' uses SetParaDeal9015.
                If CmbProtocol.SelectedIndex = 2 Then
                    SetParaDeal()
                Else
                    SetParaDeal9015()
                End If

                TL2.Text = "设置基本参数成功"
            ElseIf Mv9017.DataType = IXTETOR9017.CommandType.SetUpdateTime Then
                TL2.Text = "设置数据刷新周期成功"
            End If
        Else
            Lblinf.Text = "通讯失败"
        End If
    End Sub
    ''' <summary>
    ''' Decoder for 9018 modules, which only has a byte-array form. DealData takes the reply alone,
    ''' with no scale. It adds channel base values, component types and alarm limits to the usual
    ''' search, config and data replies. Its search branch leaves TxtPause unchanged.
    ''' </summary>
    Private Function DataDeal9018(ByVal Data() As Byte)
        Dim m9018 As New IXTETOR9018
        Dim Mv9018 As New IXTETOR9018.ModuleValue
        Dim U As Double = 1
        Mv9018 = m9018.DealData(Data)
        If Mv9018 IsNot Nothing Then
            If Mv9018.DataType = IXTETOR9018.CommandType.SearchData Then
                IsFirstSelectTab = True
                If RadioButton1.Checked Then
                    IsStopSingleSearch = True
                    IsFindMod = True
                    BtnZNJC.Enabled = True
                    BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    TxtAddr.Text = Mv9018.Addr
                    LabelModeName.Text = Mv9018.ModType
                    CmbDtAddr.Items.Clear()
                    CmbDtAddr.Items.Add(Mv9018.Addr.ToString.Trim)
                    CmbDtAddr.SelectedIndex = 0
                    Lblinf.Text = "设备搜索成功"
                    TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim

                ElseIf RadioButton2.Checked Then
                    Dim item As ListViewItem
                    LVAddr.BeginUpdate()
                    item = New ListViewItem("")
                    LVAddr.Items.Add(item)
                    item.SubItems.Add(Mv9018.Addr)
                    item.SubItems.Add(Mv9018.ModType)
                    LVAddr.EndUpdate()
                End If
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.Readpara Then
                TxtSetAddr.Text = Mv9018.Addr
                CmbSetBTL.SelectedIndex = Mv9018.Btlindex
                CmbSetVerfy.SelectedIndex = Mv9018.VerfyIndex
                TL2.Text = "读配置成功"
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.ReadData Then
                Invoke(mChangeText, LVDCS, Mv9018.ValueHsh)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9018.ValueHsh, CmbCommModel.Text.Trim, True, CmbProtocol.Text.Trim)
                Else
                    LocalData.UpdateRealP(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Mv9018.ValueHsh, CmbCommModel.Text.Trim, False, CmbProtocol.Text.Trim)
                End If
                TL2.Text = "读通道数据成功"
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.Setpara Then
                SetParaDeal9015()
                TL2.Text = "设置基本参数成功"
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.ReadTDDS Then
                ' CmbTD shows which channel the returned base values belong to.
                CmbTD.SelectedIndex = Mv9018.TDIndex
                ' GTD must hold TxtTDDS0 through TxtTDDS5 as direct children, because
                ' Controls(key) searches only that container's immediate controls. TDDataAll must
                ' have at least six entries.
                For i = 0 To 5
                    Dim TXT As TextBox = GTD.Controls("TxtTDDS" & i.ToString.Trim)
                    TXT.Text = Mv9018.TDDataAll(i)
                Next
                TL2.Text = "读通道底数成功"
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.SetTDDS Then
                TL2.Text = "设置通道底数成功"
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.ReadYQJ Then
                ' The same name lookup applies here: GroupBox1 must hold CmbYQJ0 through CmbYQJ5
                ' directly. Each YQJTypeindex(i) must be a valid index in its combo.
                For i = 0 To 5
                    Dim cmb As ComboBox = GroupBox1.Controls("CmbYQJ" & i.ToString.Trim)
                    cmb.SelectedIndex = Mv9018.YQJTypeindex(i)
                Next
                TL2.Text = "读元器件类型成功"
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.SetYQJ Then
                TL2.Text = "设置元器件类型成功"
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.ReadWarn Then
                CmbWarnType.SelectedIndex = Mv9018.WarnTypeIndex
                ' A single reply carries one limit. "H" routes it to the upper box and any other
                ' marker to the lower box, so filling both boxes takes two replies.
                If Mv9018.WarnUpOrDown = "H" Then
                    TxtWarnUP.Text = Mv9018.WarnData
                Else
                    TxtWarnDown.Text = Mv9018.WarnData
                End If

                TL2.Text = "读报警上下限成功"
            ElseIf Mv9018.DataType = IXTETOR9018.CommandType.SetWarn Then
                TL2.Text = "设置报警上下限成功"
            End If
        Else
            ' As in the other decoders, only a Nothing parse result is reported as a failure. A
            ' recognised reply whose DataType matches no branch changes nothing.
            Lblinf.Text = "通讯失败"
        End If
    End Function


End Class
