' Turns a raw reply frame from an EX833I, EX833II or EX833III device into form updates, with one
' routine per model. Each routine passes the bytes and the LocalData values at index LoopModNum to
' that model's driver DealData, then branches on the returned ModuleValue.DataType. Search replies
' fill the address fields or the LVAddr list. Measurement replies go to a list view through the
' mChangeText delegate and are stored with LocalData.UpdateReal. Parameter reads fill the settings
' controls, and write confirmations only set TL2. LoopModNum must already point at the module that
' sent the reply, because both the DealData inputs and the stored address are read at that index.
Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

#Region "处理数据"
    ''' <summary>
    ''' Decodes one EX833I reply. Of the three routines, only this one handles the current-limit
    ''' alarm commands (IWarn, ReadIWarnUpper, ReadIWarnLower, SetIWarnUpper, SetIWarnLower).
    ''' </summary>
    Private Function DataDealEX833I(ByVal Data() As Byte)
        Dim mDrive As New EX833IDriver
        Dim mModuleValue As EX833IDriver.ModuleValue = New EX833IDriver.ModuleValue()
        Dim mintNumber As Double = 1

        ' DealData receives the current module's U0, I0, Ubb and Ibb entries along with the bytes.
        ' The ModuleValue created on the declaration line is replaced by whatever DealData
        ' returns. A Nothing result skips every branch and ends in the communication-failure
        ' message at the bottom.
        mModuleValue = mDrive.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))

        If mModuleValue Is Nothing = False Then
            ' Only the first matching DataType branch runs. A DataType that matches none of the
            ' branches leaves the form unchanged without any message.
            If mModuleValue.DataType = EX833IDriver.CommandType.SingleSearch Then
                ' Set for both search modes, and also when neither radio button is checked.
                IsFirstSelectTab = True
                ' With RadioButton1 the first reply ends the search: it sets the stop flags,
                ' re-enables the search button and radio buttons, and shows this one device. With
                ' RadioButton2 each reply only appends a row to LVAddr and touches none of those
                ' flags or buttons.
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    Me.TxtAddr.Text = mModuleValue.Addr
                    Me.TxtU0.Text = mModuleValue.U0
                    Me.TxtUbb.Text = mModuleValue.Ubb
                    Me.TxtI0.Text = mModuleValue.I0
                    Me.TxtIbb.Text = mModuleValue.Ibb
                    Me.LblModType.Text = mModuleValue.Sblx

                    ' The list is cleared before adding, so after a single search CmbDtAddr holds
                    ' exactly this one address, selected at index 0.
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(mModuleValue.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    ' Example: with PortName "COM3" and P_BTL 9600, the label reads 串口COM3打开，9600,
                    ' followed by a comma and the trimmed ComSettings text.
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked = True Then

                    ' BeginUpdate/EndUpdate hold repainting while the row is built. The row has a
                    ' blank first cell, then Addr, Sblx, U0, I0, Ubb and Ibb. This column order
                    ' differs from the text-box order above, which is U0, Ubb, I0, Ibb.
                    Me.LVAddr.BeginUpdate()
                    Dim itemX As New ListViewItem("")
                    ' The item is added before its subitems are filled. The full row appears when
                    ' EndUpdate repaints.
                    Me.LVAddr.Items.Add(itemX)
                    itemX.SubItems.Add(mModuleValue.Addr)
                    itemX.SubItems.Add(CStr(mModuleValue.Sblx))
                    itemX.SubItems.Add(mModuleValue.U0)
                    itemX.SubItems.Add(mModuleValue.I0)
                    itemX.SubItems.Add(mModuleValue.Ubb)
                    itemX.SubItems.Add(mModuleValue.Ibb)
                    Me.LVAddr.EndUpdate()
                End If
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.ReadBasic Then
                ' o(0) is the target list view and o(1) the decoded value table. Invoke runs
                ' mChangeText synchronously on the thread that owns the form's handle, passing
                ' these two arguments. The list view is therefore filled before UpdateReal runs.
                Dim o(1) As Object
                o(0) = Me.LVDCS
                o(1) = mModuleValue.ValueHsh
                MyBase.Invoke(mChangeText, o)
                ' The two UpdateReal calls differ only in the last flag, which is True when the
                ' trimmed UserName equals "CheckTest". The record is keyed by
                ' LocalData.ModAddr(LoopModNum) and the equipment ModName, and carries the current
                ' CmbCommModel text.
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.ReadElec Then
                ' On this model only the single value Zxygzdn goes to a text box (TxtSetDND0). The
                ' whole value table still goes to LvDN.
                Me.TxtSetDND0.Text = mModuleValue.Zxygzdn
                Dim o(1) As Object
                o(0) = Me.LvDN
                o(1) = mModuleValue.ValueHsh
                MyBase.Invoke(mChangeText, o)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.ReadModelBasicPara Then
                ' The device address is written both to the settings field and to the
                ' target-address combo text.
                Me.TxtSetAddr.Text = mModuleValue.Addr
                Me.CmbDtAddr.Text = mModuleValue.Addr
                ' BtlIndex and ParityIndex are used directly as list positions. They must lie
                ' within the item counts of CmbSetBTL and CmbSetVerfy, or setting SelectedIndex
                ' throws ArgumentOutOfRangeException.
                Me.CmbSetBTL.SelectedIndex = mModuleValue.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = mModuleValue.ParityIndex
                Me.TxtSetUbb.Text = mModuleValue.Ubb
                Me.TxtSetIbb.Text = mModuleValue.Ibb
                Me.TxtUpdateTime.Text = mModuleValue.CurDataUpdateCyc
                Me.TxtBGLight.Text = mModuleValue.BgLightTime

                ' Each phase flag drives a pair of radio buttons. Both buttons of a pair are set
                ' explicitly, so each pair ends with exactly one checked whether or not they share
                ' a container.
                If mModuleValue.Is_I_Positive_A = True Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If

                If mModuleValue.Is_I_Positive_B = True Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If

                If mModuleValue.Is_I_Positive_C = True Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If

                Me.TL2.Text = "读取设备基本参数配置成功"

            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.SetModelBasicPara Then
                ' SetParaDeal runs before the status text changes. This reply type fills no fields
                ' from ModuleValue.
                SetParaDeal()
                Me.TL2.Text = "设备参数配置成功"
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.IWarn Then

                ' Each alarm string is read one character per phase starting at character 2,
                ' because Mid is 1-based. For i = 0, 1, 2 the characters at positions 2, 3, 4
                ' colour panels P0, P1, P2. A 0 turns the panel green and a 1 turns it red. Any
                ' other digit leaves its colour as it was, and a missing or non-numeric character
                ' makes CDbl throw.
                Dim ppanel As Panel
                Dim i As Integer
                For i = 0 To 2
                    ' The panel is looked up by name among TableLayoutPanel1's direct children. If
                    ' no such child exists the lookup gives Nothing and the BackColor assignment
                    ' fails.
                    ppanel = Me.TableLayoutPanel1.Controls("P" & i.ToString.Trim)
                    If CDbl(Mid(mModuleValue.I_Warn_Upper, 2 + i, 1)) = 0 Then
                        ppanel.BackColor = Color.Green
                    ElseIf CDbl(Mid(mModuleValue.I_Warn_Upper, 2 + i, 1)) = 1 Then
                        ppanel.BackColor = Color.Red
                    End If
                Next
                ' The lower-limit string uses the same scheme, shifted by three panels. Characters
                ' 2 to 4 map to panels P3 to P5, so phase index i lands on panel i + 3.
                For i = 0 To 2
                    ppanel = Me.TableLayoutPanel1.Controls("P" & (i + 3).ToString.Trim)
                    If CDbl(Mid(mModuleValue.I_Warn_Lower, 2 + i, 1)) = 0 Then
                        ppanel.BackColor = Color.Green
                    ElseIf CDbl(Mid(mModuleValue.I_Warn_Lower, 2 + i, 1)) = 1 Then
                        ppanel.BackColor = Color.Red
                    End If
                Next
                Me.TL2.Text = "读取电流越限报警成功"
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.ReadIWarnUpper Then
                ' Upper limits for phases A, B and C fill TxtWarn0 to TxtWarn2. The lower-limit
                ' branch below fills TxtWarnX0 to TxtWarnX2 the same way.
                Me.TxtWarn0.Text = mModuleValue.I_Warn_UpperLimit_A
                Me.TxtWarn1.Text = mModuleValue.I_Warn_UpperLimit_B
                Me.TxtWarn2.Text = mModuleValue.I_Warn_UpperLimit_C
                Me.TL2.Text = "读电流上限值成功"
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.ReadIWarnLower Then
                Me.TxtWarnX0.Text = mModuleValue.I_Warn_LowerLimit_A
                Me.TxtWarnX1.Text = mModuleValue.I_Warn_LowerLimit_B
                Me.TxtWarnX2.Text = mModuleValue.I_Warn_LowerLimit_C
                Me.TL2.Text = "读电流下限值成功"
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.SetIWarnUpper Then
                ' Set and clear confirmations carry no values, so only the TL2 status text
                ' changes.
                Me.TL2.Text = "设置电流上限值成功"
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.SetIWarnLower Then
                Me.TL2.Text = "设置电流下限值成功"
            ElseIf mModuleValue.DataType = EX833IDriver.CommandType.ClearElec Then
                Me.TL2.Text = "电量清零成功"
            End If
        Else
            ' Failure is reported in Lblinf, the same label that shows search success. Successful
            ' command replies report in TL2 instead.
            Me.Lblinf.Text = "通讯失败"
        End If
    End Function
    ''' <summary>
    ''' Follows the same flow as DataDealEX833I, but with EX833IIDriver types, the
    ''' ReadBasicPara/ReadElecPara command names and six energy values instead of one. This model
    ''' has no alarm-limit branches.
    ''' </summary>
    Private Function DataDealEX833II(ByVal Data() As Byte)
        Dim mDrive As New EX833IIDriver
        Dim mModuleValue As EX833IIDriver.ModuleValue = New EX833IIDriver.ModuleValue()
        Dim mintNumber As Double = 1
        ' Takes the same LoopModNum-indexed LocalData inputs as the other two routines.
        mModuleValue = mDrive.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Not mModuleValue Is Nothing Then
            If mModuleValue.DataType = EX833IIDriver.CommandTYpe.SingleSearch Then
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    Me.TxtAddr.Text = mModuleValue.Addr
                    Me.TxtU0.Text = mModuleValue.U0
                    Me.TxtUbb.Text = mModuleValue.Ubb
                    Me.TxtI0.Text = mModuleValue.I0
                    Me.TxtIbb.Text = mModuleValue.Ibb
                    Me.LblModType.Text = mModuleValue.Sblx

                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(mModuleValue.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked = True Then

                    Me.LVAddr.BeginUpdate()
                    Dim itemX As New ListViewItem("")
                    Me.LVAddr.Items.Add(itemX)
                    itemX.SubItems.Add(mModuleValue.Addr)
                    itemX.SubItems.Add(CStr(mModuleValue.Sblx))
                    itemX.SubItems.Add(mModuleValue.U0)
                    itemX.SubItems.Add(mModuleValue.I0)
                    itemX.SubItems.Add(mModuleValue.Ubb)
                    itemX.SubItems.Add(mModuleValue.Ibb)
                    Me.LVAddr.EndUpdate()
                End If
            ElseIf mModuleValue.DataType = EX833IIDriver.CommandTYpe.ReadBasicPara Then
                Dim o(1) As Object
                o(0) = Me.LVDCS
                o(1) = mModuleValue.ValueHsh
                MyBase.Invoke(mChangeText, o)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf mModuleValue.DataType = EX833IIDriver.CommandTYpe.ReadElecPara Then
                ' DNArr must hold at least six entries. Index 0 goes to TxtSetDND0 inside Panel1
                ' and indices 1 to 5 go to TxtSetDND1 to TxtSetDND5 inside PDN.
                Dim ii As Integer
                For ii = 0 To 5
                    Dim mtextbox As TextBox
                    ' The text boxes are looked up by name among the direct children of those two
                    ' containers. If one is moved to another container the lookup gives Nothing
                    ' and the Text assignment fails.
                    If ii = 0 Then
                        mtextbox = Me.Panel1.Controls("TxtSetDND" & ii.ToString.Trim)
                    Else
                        mtextbox = Me.PDN.Controls("TxtSetDND" & ii.ToString.Trim)
                    End If
                    mtextbox.Text = mModuleValue.DNArr(ii)
                Next
                Dim o(1) As Object
                o(0) = Me.LvDN
                o(1) = mModuleValue.ValueHsh
                ' The value table reaches LvDN only through the delegate, after the six text boxes
                ' are filled directly.
                MyBase.Invoke(mChangeText, o)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf mModuleValue.DataType = EX833IIDriver.CommandTYpe.ReadModelBasicPara Then
                Me.TxtSetAddr.Text = mModuleValue.Addr
                Me.CmbDtAddr.Text = mModuleValue.Addr
                Me.CmbSetBTL.SelectedIndex = mModuleValue.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = mModuleValue.ParityIndex
                Me.TxtSetUbb.Text = mModuleValue.Ubb
                Me.TxtSetIbb.Text = mModuleValue.Ibb
                Me.TxtUpdateTime.Text = mModuleValue.CurDataUpdateCyc
                Me.TxtBGLight.Text = mModuleValue.BgLightTime

                If mModuleValue.Is_I_Positive_A = True Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If

                If mModuleValue.Is_I_Positive_B = True Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If

                If mModuleValue.Is_I_Positive_C = True Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If

                Me.TL2.Text = "读取设备基本参数配置成功"

            ElseIf mModuleValue.DataType = EX833IIDriver.CommandTYpe.SetModelBasicPara Then
                SetParaDeal()
                Me.TL2.Text = "设备参数配置成功"
            ElseIf mModuleValue.DataType = EX833IIDriver.CommandTYpe.ClarElec Then
                Me.TL2.Text = "电量清零成功"
            End If
        Else
            ' Reached only when DealData returned Nothing.
            Me.Lblinf.Text = "通讯失败"
        End If

    End Function
    ''' <summary>
    ''' Matches DataDealEX833II in structure but is bound to EX833IIIDriver types. Here the energy
    ''' array member is spelled DNarr.
    ''' </summary>
    Private Function DataDealEX833III(ByVal Data() As Byte)
        Dim mDrive As New EX833IIIDriver
        Dim mModuleValue As EX833IIIDriver.ModuleValue = New EX833IIIDriver.ModuleValue()
        Dim mintNumber As Double = 1

        ' Receives the same LocalData entries at LoopModNum as the other two models' DealData
        ' calls.
        mModuleValue = mDrive.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Not mModuleValue Is Nothing Then

            ' The search branch matches the other models: RadioButton1 ends a single search, while
            ' RadioButton2 appends one LVAddr row per reply.
            If mModuleValue.DataType = EX833IIIDriver.CommandTYpe.SingleSearch Then
                IsFirstSelectTab = True
                If RadioButton1.Checked = True Then
                    IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    RadioButton1.Enabled = True
                    RadioButton2.Enabled = True
                    Me.TxtAddr.Text = mModuleValue.Addr
                    Me.TxtU0.Text = mModuleValue.U0
                    Me.TxtUbb.Text = mModuleValue.Ubb
                    Me.TxtI0.Text = mModuleValue.I0
                    Me.TxtIbb.Text = mModuleValue.Ibb
                    Me.LblModType.Text = mModuleValue.Sblx

                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(mModuleValue.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf RadioButton2.Checked = True Then

                    Me.LVAddr.BeginUpdate()
                    Dim itemX As New ListViewItem("")
                    Me.LVAddr.Items.Add(itemX)
                    itemX.SubItems.Add(mModuleValue.Addr)
                    itemX.SubItems.Add(CStr(mModuleValue.Sblx))
                    itemX.SubItems.Add(mModuleValue.U0)
                    itemX.SubItems.Add(mModuleValue.I0)
                    itemX.SubItems.Add(mModuleValue.Ubb)
                    itemX.SubItems.Add(mModuleValue.Ibb)
                    Me.LVAddr.EndUpdate()
                End If
            ElseIf mModuleValue.DataType = EX833IIIDriver.CommandTYpe.ReadBasicPara Then
                Dim o(1) As Object
                o(0) = Me.LVDCS
                o(1) = mModuleValue.ValueHsh
                ' Invoke completes before UpdateReal stores the same ValueHsh table.
                MyBase.Invoke(mChangeText, o)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf mModuleValue.DataType = EX833IIIDriver.CommandTYpe.ReadElecPara Then
                ' Uses the same six-slot layout as the EX833II branch, with slot 0 in Panel1 and
                ' slots 1 to 5 in PDN.
                Dim ii As Integer
                For ii = 0 To 5
                    Dim mtextbox As TextBox
                    If ii = 0 Then
                        mtextbox = Me.Panel1.Controls("TxtSetDND" & ii.ToString.Trim)
                    Else
                        mtextbox = Me.PDN.Controls("TxtSetDND" & ii.ToString.Trim)
                    End If
                    mtextbox.Text = mModuleValue.DNarr(ii)
                Next
                Dim o(1) As Object
                o(0) = Me.LvDN
                o(1) = mModuleValue.ValueHsh
                MyBase.Invoke(mChangeText, o)
                If LocalData.UserName.Trim = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, mModuleValue.ValueHsh, Me.CmbCommModel.Text.Trim, False)
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf mModuleValue.DataType = EX833IIIDriver.CommandTYpe.ReadModelBasicPara Then
                Me.TxtSetAddr.Text = mModuleValue.Addr
                Me.CmbDtAddr.Text = mModuleValue.Addr
                ' The same index-range rule applies: BtlIndex and ParityIndex must fit the two
                ' combos' item counts.
                Me.CmbSetBTL.SelectedIndex = mModuleValue.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = mModuleValue.ParityIndex
                Me.TxtSetUbb.Text = mModuleValue.Ubb
                Me.TxtSetIbb.Text = mModuleValue.Ibb
                Me.TxtUpdateTime.Text = mModuleValue.CurDataUpdateCyc
                Me.TxtBGLight.Text = mModuleValue.BgLightTime

                If mModuleValue.Is_I_Positive_A = True Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If

                If mModuleValue.Is_I_Positive_B = True Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If

                If mModuleValue.Is_I_Positive_C = True Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If

                Me.TL2.Text = "读取设备基本参数配置成功"

            ElseIf mModuleValue.DataType = EX833IIIDriver.CommandTYpe.SetModelBasicPara Then
                SetParaDeal()
                Me.TL2.Text = "设备参数配置成功"
            ElseIf mModuleValue.DataType = EX833IIIDriver.CommandTYpe.ClarElec Then
                Me.TL2.Text = "电量清零成功"
            End If
        Else
            ' Reached only when DealData returned Nothing.
            Me.Lblinf.Text = "通讯失败"
        End If
    End Function
#End Region

End Class
