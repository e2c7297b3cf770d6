' Decodes reply frames from two meter drivers (206 and 106 protocols) and writes the results into
' the test form's controls and into LocalData. Each handler builds a new driver and passes it the
' raw bytes together with the U0, I0, ubb and Ibb scaling values that LocalData holds for the
' module at LoopModNum. It then branches on the DataType of the returned ModuleValue: search
' replies, live readings, parameter reads, and acknowledgements of set commands. Readings shown in
' list views go through Invoke with mChangeText, and electrical-parameter readings are also stored
' with LocalData.UpdateReal. A Nothing result is reported as a communication failure.
Partial Public Class FrmTest
    Inherits System.Windows.Forms.Form

    '处理05协议返回的数据
    Private Sub DataDeal206(ByVal Data() As Byte)
        ' DealData is handed the scaling values of the module at LoopModNum, so LoopModNum must
        ' already point at the module this reply came from, or the values will be scaled with
        ' another module's settings.
        Dim Dc05 As New MIVOTIX_DTSD206Driver
        ' The object created here is thrown away at once, because the next line replaces it with
        ' whatever DealData returns.
        Dim Dr05 As New MIVOTIX_DTSD206Driver.ModuleValue
        Dr05 = Dc05.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        ' DealData returning Nothing is the only case that falls through to the
        ' communication-failure branch at the end of the method.
        If Not Dr05 Is Nothing Then
            If Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SearchData Then
                ' IsFirstSelectTab is set for every search reply, in both single and batch search
                ' mode.
                Me.IsFirstSelectTab = True
                If Me.RadioButton1.Checked Then
                    ' Single-search mode: the first reply ends the search, so the stop flag is
                    ' raised and the start, stop and mode controls go back to their idle state.
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    Me.RadioButton1.Enabled = True
                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = Dr05.Addr
                    Me.TxtU0.Text = Dr05.U0
                    Me.TxtI0.Text = Dr05.I0
                    Me.TxtUbb.Text = Dr05.Ubb
                    Me.TxtIbb.Text = Dr05.Ibb
                    Me.IsFindMod = True
                    ' The address combo is emptied and refilled with only the found address, so
                    ' SelectedIndex 0 is always that address.
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(Dr05.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                    Me.BtnZNJC.Enabled = True
                    ' The pause depends on the baud rate compared as text. For example, a P_BTL of
                    ' 1200 gives "1.4", and 9600 gives "1". The Double is turned into the Text
                    ' string by implicit conversion.
                    If CStr(LocalData.P_BTL) = "1200" Then
                        Me.TxtPause.Text = 1.4
                    Else
                        Me.TxtPause.Text = 1
                    End If
                ElseIf Me.RadioButton2.Checked Then
                    ' Batch-search mode: each reply adds one row. The first column is blank,
                    ' followed by Addr, ModType, U0, I0, Ubb and Ibb as sub-items. BeginUpdate and
                    ' EndUpdate hold back redrawing while the row is built.
                    Me.LVAddr.BeginUpdate()
                    Dim Itm As New ListViewItem("")
                    Me.LVAddr.Items.Add(Itm)
                    Itm.SubItems.Add(Dr05.Addr)
                    Itm.SubItems.Add(Dr05.ModType)
                    Itm.SubItems.Add(Dr05.U0)
                    Itm.SubItems.Add(Dr05.I0)
                    Itm.SubItems.Add(Dr05.Ubb)
                    Itm.SubItems.Add(Dr05.Ibb)
                    Me.LVAddr.EndUpdate()
                End If
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadDcs Then
                ' Invoke runs the mChangeText delegate on the UI thread with two arguments: the
                ' target list view first and the decoded value table second. The delegate's
                ' parameters must match that order.
                Dim Obj(1) As Object
                Obj(0) = Me.LVDCS
                Obj(1) = Dr05.ValueHsh
                Me.Invoke(Me.mChangeText, Obj)
                ' Both calls are the same except for the last argument, which is True only when
                ' the logged-in user name is CheckTest.
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr05.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr05.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadElec Then
                Dim Obj(1) As Object
                Obj(0) = Me.LvDN
                Obj(1) = Dr05.ValueHsh
                Me.Invoke(Me.mChangeText, Obj)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr05.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr05.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadDCSSJ Then
                ' The "actual value" reads are only displayed; unlike ReadDcs and ReadElec they
                ' are not passed to UpdateReal.
                Dim Obj(1) As Object
                Obj(0) = Me.Lv1
                Obj(1) = Dr05.ValueHsh
                Me.Invoke(Me.mChangeText, Obj)
                Me.TL2.Text = "读实际值电参数成功"
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadElecSJ Then
                Dim Obj(1) As Object
                Obj(0) = Me.LV2
                Obj(1) = Dr05.ValueHsh
                Me.Invoke(Me.mChangeText, Obj)
                Me.TL2.Text = "读实际值电能成功"
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadPara Then
                ' BtlIndex and VerfyIndex are used directly as combo indexes, so they must lie
                ' within each combo's item count, or setting SelectedIndex raises an exception.
                Me.TxtSetI0.Text = Dr05.I0
                Me.TxtSetAddr.Text = Dr05.Addr
                Me.CmbDtAddr.Text = Dr05.Addr
                Me.CmbSetBTL.SelectedIndex = Dr05.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = Dr05.VerfyIndex
                Me.TxtSetUbb.Text = Dr05.Ubb
                Me.TxtSetIbb.Text = Dr05.Ibb
                Me.TxtSetMC.Text = Dr05.MCData
                ' Each phase flag selects one of a pair of radio buttons: True checks the 0 button
                ' and False checks the 1 button, so exactly one of each pair ends up checked.
                If Dr05.IAfx Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If
                If Dr05.IBfx Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If
                If Dr05.ICfx Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If
                ' Characters 1 to 6 of ZXStr drive ChkZX0 to ChkZX5 inside Gpara; a 1 checks the
                ' box and any other digit clears it. For example, "101000" checks ChkZX0 and
                ' ChkZX2. A non-blank ZXStr therefore needs at least six numeric characters for
                ' CDbl to succeed.
                If Not Dr05.ZXStr.Trim = "" Then
                    For i As Integer = 0 To 5
                        Dim Chk As CheckBox = DirectCast(Me.Gpara.Controls("ChkZX" & i), CheckBox)
                        If CDbl(Mid(Dr05.ZXStr, i + 1, 1)) = 1 Then
                            Chk.Checked = True
                        Else
                            Chk.Checked = False
                        End If
                    Next
                End If
                Me.TL2.Text = "读基本电参数成功"
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetPara Then
                ' SetParaDeal runs before the success text is shown.
                SetParaDeal()
                Me.TL2.Text = "设置基本电参数成功"
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadSJEelcZHYG Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadSJElecZXYG Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadSJElecFXYG Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadSJElecZHWG1 Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadSJElecZHWG2 Then
                If Dr05.DNArr.Count = 5 Then
                    For i As Integer = 0 To 4
                        Dim Txt As TextBox = DirectCast(Me.Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = Dr05.DNArr(i)
                    Next
                    Me.TL2.Text = "读电能成功"
                Else
                    Me.TL2.Text = "读电能失败"
                End If

            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadSJElec4XX Then
                ' This read expects four values, filling TxtDN0 to TxtDN3; TxtDN4 and above keep
                ' their earlier text.
                If Dr05.DNArr.Count = 4 Then
                    For i As Integer = 0 To 3
                        Dim Txt As TextBox = DirectCast(Me.Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = Dr05.DNArr(i)
                    Next
                    Me.TL2.Text = "读电能成功"
                Else
                    Me.TL2.Text = "读电能失败"
                End If

            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadSJElecWG Then
                ' This read expects two values, filling TxtDN0 and TxtDN1 only.
                If Dr05.DNArr.Count = 2 Then
                    For i As Integer = 0 To 1
                        Dim Txt As TextBox = DirectCast(Me.Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = Dr05.DNArr(i)
                    Next
                    Me.TL2.Text = "读电能成功"
                Else
                    Me.TL2.Text = "读电能失败"
                End If
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.ReadSJElecYG Then
                ' This read expects six values, so Panel4 must contain text boxes TxtDN0 to TxtDN5
                ' for the casts to succeed.
                If Dr05.DNArr.Count = 6 Then
                    For i As Integer = 0 To 5
                        Dim Txt As TextBox = DirectCast(Me.Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = Dr05.DNArr(i)
                    Next
                    Me.TL2.Text = "读电能成功"
                Else
                    Me.TL2.Text = "读电能失败"
                End If
            ElseIf Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetSJEelcZHYG Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetSJElecZXYG Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetSJElecFXYG Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetSJElecZHWG1 Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetSJElecZHWG2 Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetSJElecWG Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetSJElecYG Or Dr05.DataType = MIVOTIX_DTSD206Driver.CommandType.SetSJElec4XX Then
                Me.TL2.Text = "设置电能成功"
            End If
        Else
            ' On failure both status labels show the message.
            Me.Lblinf.Text = "通讯失败"
            Me.TL2.Text = "通讯失败"
        End If
    End Sub
    '处理06协议返回的数据
    Private Sub DataDeal106(ByVal data() As Byte)
        ' Follows the same decode-and-dispatch pattern as DataDeal206, using the 106 driver's
        ' ModuleValue and CommandType.
        Dim Dc06 As New MIVOTIX_DTSD106Driver
        Dim Dr06 As New MIVOTIX_DTSD106Driver.ModuleValue
        Dr06 = Dc06.DealData(data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Not Dr06 Is Nothing Then
            If Dr06.DataType = MIVOTIX_DTSD106Driver.CommandType.SearchData Then
                Me.IsFirstSelectTab = True
                If Me.RadioButton1.Checked Then
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    Me.RadioButton1.Enabled = True
                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = Dr06.Addr
                    Me.TxtU0.Text = Dr06.U0
                    Me.TxtI0.Text = Dr06.I0
                    Me.TxtUbb.Text = Dr06.Ubb
                    Me.TxtIbb.Text = Dr06.Ibb
                    ' The 106 search reply also carries a version, shown here. Unlike the 206
                    ' path, this branch does not change TxtPause.
                    Me.LblVersion.Text = Dr06.Version
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(Dr06.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf Me.RadioButton2.Checked Then
                    Me.LVAddr.BeginUpdate()
                    Dim Itm As New ListViewItem("")
                    Me.LVAddr.Items.Add(Itm)
                    Itm.SubItems.Add(Dr06.Addr)
                    Itm.SubItems.Add(Dr06.ModType)
                    Itm.SubItems.Add(Dr06.U0)
                    Itm.SubItems.Add(Dr06.I0)
                    Itm.SubItems.Add(Dr06.Ubb)
                    Itm.SubItems.Add(Dr06.Ibb)
                    ' Rows from the 106 protocol have one more column than 206 rows, holding the
                    ' version.
                    Itm.SubItems.Add(Dr06.Version)
                    Me.LVAddr.EndUpdate()
                End If
            ElseIf Dr06.DataType = MIVOTIX_DTSD106Driver.CommandType.ReadDcs Then
                Dim Obj(1) As Object
                Obj(0) = Me.LVDCS
                Obj(1) = Dr06.ValueHsh
                Me.Invoke(Me.mChangeText, Obj)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr06.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr06.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf Dr06.DataType = MIVOTIX_DTSD106Driver.CommandType.ReadElec Then
                ' What a ReadElec reply does depends on the active tab. Tab 2 writes DNArr items 0
                ' to 5 into TxtDN0 to TxtDN5 without checking the count, so DNArr must hold at
                ' least six items. Tab 1 sends the value table to LvDN and UpdateReal. On any
                ' other tab only the status text changes.
                If Me.TabControl1.SelectedIndex = 2 Then   '如果显示结果为1档方案，则显示这种结果值
                    Dim Del As ArrayList = Dr06.DNArr
                    For i As Integer = 0 To 5
                        Dim Txt As TextBox = DirectCast(Me.Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                        Txt.Text = Del(i)
                    Next
                ElseIf Me.TabControl1.SelectedIndex = 1 Then
                    Dim Obj(1) As Object
                    Obj(0) = Me.LvDN
                    Obj(1) = Dr06.ValueHsh
                    Me.Invoke(Me.mChangeText, Obj)
                    If LocalData.UserName.Trim = "CheckTest" Then
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr06.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                    Else
                        LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr06.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                    End If
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf Dr06.DataType = MIVOTIX_DTSD106Driver.CommandType.ReadPara Then
                ' The 106 parameter reply does not set TxtSetI0 or the ChkZX boxes, and TxtSetMC
                ' shows UpdateDataTime instead of MCData.
                Me.TxtSetAddr.Text = Dr06.Addr
                Me.CmbDtAddr.Text = Dr06.Addr
                Me.CmbSetBTL.SelectedIndex = Dr06.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = Dr06.VerfyIndex
                Me.TxtSetUbb.Text = Dr06.Ubb
                Me.TxtSetIbb.Text = Dr06.Ibb
                Me.TxtSetMC.Text = Dr06.UpdateDataTime
                If Dr06.IAfx Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If
                If Dr06.IBfx Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If
                If Dr06.ICfx Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If
                Me.TL2.Text = "读基本电参数成功"
            ElseIf Dr06.DataType = MIVOTIX_DTSD106Driver.CommandType.SetPara Then
                ' As in the 206 path, SetParaDeal runs before the success text is shown.
                Call SetParaDeal()
                Me.TL2.Text = "设置基本电参数成功"
            ElseIf Dr06.DataType = MIVOTIX_DTSD106Driver.CommandType.setElec Then
                ' The 106 protocol has a single set-energy command type, so one acknowledgement
                ' branch covers it.
                Me.TL2.Text = "设置电能成功"
            End If
        Else
            ' Only Lblinf is set on failure here, so TL2 keeps whatever text it showed before.
            Me.Lblinf.Text = "通讯失败"
        End If
    End Sub

End Class
