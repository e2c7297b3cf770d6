' Turns a raw reply frame from the serial link into on-screen results for the module at LocalData
' position LoopModNum. DataDealEX833IV uses EX833IVDriver and DataDealEX833V uses EX836Driver.
' Each hands the bytes and that module's U0/I0/Ubb/Ibb values to the driver's DealData, then
' branches on the decoded DataType. It fills text boxes, list views, picture pairs or coloured
' panels and writes a success message to TL2. Real-time and energy readings are also passed to
' LocalData.UpdateReal. The V variant also stores two display flags from a single search in form
' fields, and every later DealData call reads them back.
Imports System.IO.Ports
Imports IrisSkin4

Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Neither branch assigns a return value, so the function always yields Nothing. Callers learn
    ''' the outcome only from the controls and LocalData it changes. A Nothing result from DealData
    ''' means the frame could not be decoded, and that only writes "通讯失败" to Lblinf.
    ''' </summary>
    Private Function DataDealEX833IV(ByVal Data As Byte()) As Object
        Dim BackData As EX833IVDriver = New EX833IVDriver
        Dim BD As EX833IVDriver.ModuleValue = New EX833IVDriver.ModuleValue
        Dim LBI As Double = 1
        ' The module's U0, I0, Ubb and Ibb are all taken at index LoopModNum, so that index must
        ' point at the module that sent this reply. The fresh ModuleValue created on the line
        ' above is replaced by this result.
        BD = BackData.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        '处理数据
        If Not BD Is Nothing Then
            If BD.DataType = EX833IVDriver.CommandTYpe.SingleSearch Then
                Me.IsFirstSelectTab = True
                ' RadioButton1 means one device is being searched for. A reply ends the search,
                ' re-enables the search controls, and leaves CmbDtAddr holding only the found
                ' address, selected at index 0. RadioButton2 instead appends one row per reply to
                ' LVAddr.
                If Me.RadioButton1.Checked = True Then
                    'è®¾å¤‡æœç´¢
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False

                    Me.RadioButton1.Enabled = True

                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = BD.Addr
                    Me.TxtU0.Text = BD.U0
                    Me.TxtUbb.Text = BD.Ubb
                    Me.TxtI0.Text = BD.I0
                    Me.TxtIbb.Text = BD.Ibb
                    Me.LblModType.Text = BD.Sblx
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(BD.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim() & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim()
                ElseIf Me.RadioButton2.Checked = True Then
                    'æžšä¸¾æœç´¢
                    Me.LVAddr.BeginUpdate()
                    ' The first column holds an empty text, so the subitems that follow fill the
                    ' remaining columns in order: address, type, U0, I0, Ubb, Ibb.
                    Dim lstTemp As ListViewItem = New ListViewItem("")
                    Me.LVAddr.Items.Add(lstTemp)
                    lstTemp.SubItems.Add(BD.Addr)
                    lstTemp.SubItems.Add(BD.Sblx)
                    lstTemp.SubItems.Add(BD.U0)
                    lstTemp.SubItems.Add(BD.I0)
                    lstTemp.SubItems.Add(BD.Ubb)
                    lstTemp.SubItems.Add(BD.Ibb)
                    Me.LVAddr.EndUpdate()
                End If
            ElseIf BD.DataType = EX833IVDriver.CommandTYpe.ReadBasicPara Then
                '读取实时数据
                Me.Invoke(Me.mChangeText, New Object() {Me.LVDCS, BD.ValueHsh})
                ' Both calls are identical except for the last argument, which is True only when
                ' the logged-in user name is exactly "CheckTest" after trimming.
                If LocalData.UserName.Trim() = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(Me.LoopModNum), LocalData.EquipData.ModName.Trim(), BD.ValueHsh, CmbCommModel.Text.Trim(), True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(Me.LoopModNum), LocalData.EquipData.ModName.Trim(), BD.ValueHsh, CmbCommModel.Text.Trim(), False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf BD.DataType = EX833IVDriver.CommandTYpe.ReadElecPara Then '读电能
                Dim Tb As TextBox
                ' The six energy boxes are looked up by name. Box 0 lives in Panel1 and boxes 1 to
                ' 5 in PDN, so TxtSetDND1 is searched for only in PDN. A lookup that finds no
                ' control returns Nothing, so each of these names must exist in its container.
                For B = 0 To 5
                    If B = 0 Then
                        Tb = Me.Panel1.Controls("TxtSetDND" & B.ToString.Trim())
                    Else
                        Tb = Me.PDN.Controls("TxtSetDND" & B.ToString.Trim())
                    End If
                    ' The decoded value is written unformatted here. The EX836 branch instead
                    ' rounds to four decimals.
                    Tb.Text = BD.DNArr(B)
                Next
                Me.Invoke(Me.mChangeText, New Object() {Me.LvDN, BD.ValueHsh})
                If LocalData.UserName.Trim() = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(Me.LoopModNum), LocalData.EquipData.ModName.Trim(), BD.ValueHsh, CmbCommModel.Text.Trim(), True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(Me.LoopModNum), LocalData.EquipData.ModName.Trim(), BD.ValueHsh, CmbCommModel.Text.Trim(), False)
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf BD.DataType = EX833IVDriver.CommandTYpe.ReadModelBasicPara Then
                Me.TxtSetAddr.Text = BD.Addr
                Me.CmbDtAddr.Text = BD.Addr
                Me.CmbSetBTL.SelectedIndex = BD.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = BD.ParityIndex
                Me.TxtSetUbb.Text = BD.Ubb
                Me.TxtSetIbb.Text = BD.Ibb
                Me.TxtUpdateTime.Text = BD.CurDataUpdateCyc
                Me.TxtBGLight.Text = BD.BgLightTime
                ' LBI holds the combo's index as it stands after Text was set to the reply
                ' address. The arrays are updated only when that index is 0 or more, so a value of
                ' -1 leaves ModAddr, Modubb and ModIbb unchanged.
                LBI = Me.CmbDtAddr.SelectedIndex

                If LBI >= 0 Then
                    LocalData.ModAddr(LBI) = Val(Me.TxtSetAddr.Text)
                    LocalData.Modubb(LBI) = Val(Me.TxtSetUbb.Text)
                    LocalData.ModIbb(LBI) = Val(Me.TxtSetIbb.Text)
                End If
                Me.CmbDtAddr.Items.Clear()
                ' The list is rebuilt from every ModAddr entry, indexes 0 through UBound, so an
                ' address just changed above appears in its place. The earlier index is then
                ' reselected; assigning -1 leaves nothing selected.
                For R = 0 To UBound(LocalData.ModAddr)
                    Me.CmbDtAddr.Items.Add(LocalData.ModAddr(R))
                Next
                Me.CmbDtAddr.SelectedIndex = LBI
                ' Each phase has a pair of radio buttons, and both members are set explicitly. For
                ' phase A, True checks RA0 and False checks RA1; phases B and C follow the same
                ' pattern.
                If BD.Is_I_Positive_A = True Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If
                If BD.Is_I_Positive_B = True Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If
                If BD.Is_I_Positive_C = True Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If
                Me.TL2.Text = "读取设备基本参数配置成功"
            ElseIf BD.DataType = EX833IVDriver.CommandTYpe.SetModelBasicPara Then
                ' SetParaDeal runs before the status text is set, so any state it changes is in
                ' place before the success message is shown.
                Me.SetParaDeal()
                Me.TL2.Text = "设备参数配置成功"
            ElseIf BD.DataType = EX833IVDriver.CommandTYpe.ClarElec Then
                '清电量
                Me.TL2.Text = "电量清零成功"
            ElseIf BD.DataType = EX833IVDriver.CommandTYpe.ReadSwitchStateIn Then
                Dim PicON As PictureBox
                Dim PicOff As PictureBox
                Dim DO0 As Integer
                ' Four inputs are handled, and input n maps to the picture pair PINOnn/PINOffn
                ' inside GKGIN. A value above 0 shows the On picture, and a value below 1 shows
                ' the Off picture.
                For DO0 = 0 To 3
                    PicON = Me.GKGIN.Controls("PINOn" & DO0.ToString.Trim())
                    PicOff = Me.GKGIN.Controls("PINOff" & DO0.ToString.Trim())
                    If BD.SwitchStateArr(DO0) > 0 Then
                        PicOff.Visible = False
                        PicON.Visible = True
                    ElseIf BD.SwitchStateArr(DO0) < 1 Then
                        PicOff.Visible = True
                        PicON.Visible = False
                    End If
                Next
                Me.TL2.Text = "读开关量输入状态成功"
            ElseIf BD.DataType = EX833IVDriver.CommandTYpe.ReadSwitchStateOut Then
                Dim PicON As PictureBox
                Dim PicOff As PictureBox
                Dim DO0 As Integer
                ' Only two outputs exist here: POutOn0/POutOff0 and POutOn1/POutOff1 in GKGOut.
                ' The comparisons are tested in the reverse order from the input branch, with the
                ' same result.
                For DO0 = 0 To 1
                    PicON = Me.GKGOut.Controls("POutOn" & DO0.ToString.Trim())
                    PicOff = Me.GKGOut.Controls("POutOff" & DO0.ToString.Trim())
                    If BD.SwitchStateArr(DO0) < 1 Then
                        PicOff.Visible = True
                        PicON.Visible = False
                    ElseIf BD.SwitchStateArr(DO0) > 0 Then
                        PicOff.Visible = False
                        PicON.Visible = True
                    End If
                Next
                Me.TL2.Text = "读开关量输出状态成功"
            ElseIf BD.DataType = EX833IVDriver.CommandTYpe.SetSwitchState Then
                '继电器状态设置成功
                Me.TL2.Text = "继电器输出设置成功"
            End If
        Else
            Me.Lblinf.Text = "通讯失败"
        End If
    End Function

    Private Function DataDealEX833V(ByVal Data As Byte()) As Object

        ' The reply is decoded with EX836Driver, and its own CommandTYpe values are used in every
        ' comparison below.
        Dim BackData As EX836Driver = New EX836Driver
        Dim BD As EX836Driver.ModuleValue = New EX836Driver.ModuleValue
        Dim LBI As Double = 1
        ' Jbdcscbb and Dncbb are form fields set by the single-search branch, and they are passed
        ' to every decode. Until a single search has succeeded, they hold whatever value they had
        ' before.
        BD = BackData.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum), Jbdcscbb, Dncbb)
        '处理数据
        If Not BD Is Nothing Then
            If BD.DataType = EX836Driver.CommandTYpe.SingleSearch Then
                Me.IsFirstSelectTab = True
                If Me.RadioButton1.Checked = True Then
                    'è®¾å¤‡æœç´¢
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False

                    Me.RadioButton1.Enabled = True

                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = BD.Addr
                    Me.TxtU0.Text = BD.U0
                    Me.TxtUbb.Text = BD.Ubb
                    Me.TxtI0.Text = BD.I0
                    Me.TxtIbb.Text = BD.Ibb
                    Me.LblModType.Text = BD.Sblx
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(BD.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim() & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim()
                    ' These two flags from the searched device are kept on the form so that later
                    ' replies decode with the same settings.
                    Me.Jbdcscbb = BD.Jbdcscbb
                    Me.Dncbb = BD.Dncbb
                ElseIf Me.RadioButton2.Checked = True Then
                    'æžšä¸¾æœç´¢
                    Me.LVAddr.BeginUpdate()
                    Dim lstTemp As ListViewItem = New ListViewItem("")
                    Me.LVAddr.Items.Add(lstTemp)
                    lstTemp.SubItems.Add(BD.Addr)
                    lstTemp.SubItems.Add(BD.Sblx)
                    lstTemp.SubItems.Add(BD.U0)
                    lstTemp.SubItems.Add(BD.I0)
                    lstTemp.SubItems.Add(BD.Ubb)
                    lstTemp.SubItems.Add(BD.Ibb)
                    ' The enumeration row has one more column than the IV variant, holding the
                    ' Jbdcscbb flag.
                    lstTemp.SubItems.Add(BD.Jbdcscbb)
                    Me.LVAddr.EndUpdate()
                End If
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadBasicPara Then
                '读取实时数据
                Me.Invoke(Me.mChangeText, New Object() {Me.LVDCS, BD.ValueHsh})
                If LocalData.UserName.Trim() = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(Me.LoopModNum), LocalData.EquipData.ModName.Trim(), BD.ValueHsh, CmbCommModel.Text.Trim(), True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(Me.LoopModNum), LocalData.EquipData.ModName.Trim(), BD.ValueHsh, CmbCommModel.Text.Trim(), False)
                End If
                Me.TL2.Text = "读电参数成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadElecParaNormal Or BD.DataType = EX836Driver.CommandTYpe.ReadElecParaOilEngine Then '读电能
                Dim Tb As TextBox
                For B = 0 To 5
                    If B = 0 Then
                        Tb = Me.Panel1.Controls("TxtSetDND" & B.ToString.Trim())
                    Else
                        Tb = Me.PDN.Controls("TxtSetDND" & B.ToString.Trim())
                    End If
                    ' FormatNumber with 4 gives four decimal places, so a reading of 12.5 is shown
                    ' as "12.5000".
                    Tb.Text = FormatNumber(BD.DNArr(B), 4)
                Next
                Me.Invoke(Me.mChangeText, New Object() {Me.LvDN, BD.ValueHsh})
                If LocalData.UserName.Trim() = "CheckTest" Then
                    LocalData.UpdateReal(LocalData.ModAddr(Me.LoopModNum), LocalData.EquipData.ModName.Trim(), BD.ValueHsh, CmbCommModel.Text.Trim(), True)
                Else
                    LocalData.UpdateReal(LocalData.ModAddr(Me.LoopModNum), LocalData.EquipData.ModName.Trim(), BD.ValueHsh, CmbCommModel.Text.Trim(), False)
                End If
                Me.TL2.Text = "读电能成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadModelBasicPara Then
                Me.TxtSetAddr.Text = BD.Addr
                Me.CmbDtAddr.Text = BD.Addr
                Me.CmbSetBTL.SelectedIndex = BD.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = BD.ParityIndex
                Me.TxtSetUbb.Text = BD.Ubb
                Me.TxtSetIbb.Text = BD.Ibb
                ' Unlike the IV branch, this one takes the update time from XxTime, sets the
                ' oil-engine checkbox, and does not rewrite LocalData.ModAddr or the CmbDtAddr
                ' list.
                Me.TxtUpdateTime.Text = BD.XxTime
                Me.TxtBGLight.Text = BD.BgLightTime
                Me.ChkYJ.Checked = BD.IsOilEngineCheck

                If BD.Is_I_Positive_A = True Then
                    Me.RA0.Checked = True
                    Me.RA1.Checked = False
                Else
                    Me.RA0.Checked = False
                    Me.RA1.Checked = True
                End If

                If BD.Is_I_Positive_B = True Then
                    Me.RB0.Checked = True
                    Me.RB1.Checked = False
                Else
                    Me.RB0.Checked = False
                    Me.RB1.Checked = True
                End If
                If BD.Is_I_Positive_C = True Then
                    Me.RC0.Checked = True
                    Me.RC1.Checked = False
                Else
                    Me.RC0.Checked = False
                    Me.RC1.Checked = True
                End If
                Me.TL2.Text = "读取设备基本参数配置成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.SetModelBasicPara Then
                Me.SetParaDeal()
                Me.TL2.Text = "设备参数配置成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ClearNormalElec Or BD.DataType = EX836Driver.CommandTYpe.ClearOilEngine Then
                '清电量
                Me.TL2.Text = "电量清零成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadSwitchStateIn Then '读开关量输入状态
                Dim PicON As PictureBox
                Dim PicOff As PictureBox
                Dim DO0 As Integer
                For DO0 = 0 To 3
                    PicON = Me.GKGIN.Controls("PINOn" & DO0.ToString.Trim())
                    PicOff = Me.GKGIN.Controls("PINOff" & DO0.ToString.Trim())
                    If BD.ArrSwitchState(DO0) > 0 Then
                        PicOff.Visible = False
                        PicON.Visible = True
                    ElseIf BD.ArrSwitchState(DO0) < 1 Then
                        PicOff.Visible = True
                        PicON.Visible = False
                    End If
                Next
                Me.TL2.Text = "读开关量输入状态成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadSwitchStateOUT Then '读开关量输出状态
                Dim PicON As PictureBox
                Dim PicOff As PictureBox
                Dim DO0 As Integer
                For DO0 = 0 To 1
                    PicON = Me.GKGOut.Controls("POutOn" & DO0.ToString.Trim())
                    PicOff = Me.GKGOut.Controls("POutOff" & DO0.ToString.Trim())
                    If BD.ArrSwitchState(DO0) < 1 Then
                        PicOff.Visible = True
                        PicON.Visible = False
                    ElseIf BD.ArrSwitchState(DO0) > 0 Then
                        PicOff.Visible = False
                        PicON.Visible = True
                    End If
                Next
                Me.TL2.Text = "读开关量输出状态成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadWarn Then
                Dim kk As Panel
                Dim KS As Panel
                ' k runs from 2 to 8, and the arrays are read at k-2, giving seven channels
                ' numbered 0 to 6. Upper alarms go to panels P50 to P56. For k=2 the name is "P5"
                ' & 0, which is P50, and for k=8 it is P56. Red marks an active alarm and green a
                ' clear one.
                For k = 2 To 8
                    kk = TableLayoutPanel2.Controls("P5" & (k - 2).ToString.Trim())
                    If BD.ArrIsUpperWarn(k - 2) = True Then
                        kk.BackColor = Color.Red
                    Else
                        kk.BackColor = Color.Green
                    End If
                Next
                For k = 2 To 8
                    ' Lower alarms use k+21, so k=2 gives P523 and k=8 gives P529. The array index
                    ' is still k-2, from 0 to 6.
                    KS = TableLayoutPanel2.Controls("P5" & (k + 21).ToString.Trim())
                    If BD.ArrIsLowerWarn(k - 2) = True Then
                        KS.BackColor = Color.Red
                    Else
                        KS.BackColor = Color.Green
                    End If
                Next
                Me.TL2.Text = "读取上下限报警成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadSwitchStateInfo Then
                Dim kk As Panel
                Dim KS As Panel
                For k = 2 To 8
                    ' DO0 states for the seven channels go to panels P546 to P552, since k+44 runs
                    ' from 46 to 52.
                    kk = TableLayoutPanel2.Controls("P5" & (k + 44).ToString.Trim())
                    If BD.ArrIsOnDO0(k - 2) = True Then
                        kk.BackColor = Color.Red
                    Else
                        kk.BackColor = Color.Green
                    End If
                Next
                For k = 2 To 8
                    ' DO1 states use k+67, so they go to P569 to P575. Red means the output is on
                    ' for that channel.
                    KS = TableLayoutPanel2.Controls("P5" & (k + 67).ToString.Trim())
                    If BD.ArrIsOnDO1(k - 2) = True Then
                        KS.BackColor = Color.Red
                    Else
                        KS.BackColor = Color.Green
                    End If
                Next
                Me.TL2.Text = "读取开关量状态成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadRelay0 Or BD.DataType = EX836Driver.CommandTYpe.ReadRelay1 Then
                ' ElecLevelType selects which timer is editable. When it is True, ChkDP is checked
                ' and the TxtMC timer is enabled while the TxtFWYS timer is disabled. When it is
                ' False, the enabled states are swapped. TxtMC is loaded from McTimer in both
                ' cases.
                If BD.ElecLevelType = True Then
                    Me.ChkDP.Checked = True
                    Me.LblMC.Enabled = True
                    Me.TxtMC.Enabled = True
                    Me.TxtFWYS.Enabled = False
                    Me.LblFWYS.Enabled = False
                    Me.TxtMC.Text = BD.McTimer
                Else
                    Me.ChkDP.Checked = False
                    Me.ChkData0.Checked = False
                    Me.LblMC.Enabled = False
                    Me.TxtMC.Enabled = False
                    Me.TxtFWYS.Enabled = True
                    Me.LblFWYS.Enabled = True
                    Me.TxtMC.Text = BD.McTimer
                End If
                Me.ChkYX.Checked = BD.IsYxControlSn
                ' The seven checkboxes, ChkData0 through ChkData6, map in order to P, UA, UB, UC,
                ' IA, IB and IC.
                Me.ChkData0.Checked = BD.IsP
                Me.ChkData1.Checked = BD.IsUA
                Me.ChkData2.Checked = BD.IsUB
                Me.ChkData3.Checked = BD.IsUC
                Me.ChkData4.Checked = BD.IsIA
                Me.ChkData5.Checked = BD.IsIB
                Me.ChkData6.Checked = BD.IsIC
                Me.TxtFWYS.Text = BD.FwTimer
                Me.TxtCFYS.Text = BD.CfTimer
                Me.TL2.Text = "读继电器状态及控制使能成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.SetRelay0 Or BD.DataType = EX836Driver.CommandTYpe.SetRelay1 Then
                Me.TL2.Text = "设置继电器状态及控制使能成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadUpperWarn Then
                Dim tbn As TextBox
                ' The seven upper limits go to TxtWarns50 to TxtWarns56 in GroupBox5, in the same
                ' order as ArrUpper.
                For TBNK = 0 To 6
                    tbn = Me.GroupBox5.Controls("TxtWarns5" & TBNK.ToString.Trim())
                    tbn.Text = BD.ArrUpper(TBNK)
                Next
                Me.TL2.Text = "读报警上限成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadLowerWarn Then
                Dim tbn As TextBox
                ' The lower limits use the TxtWarnx prefix, with an x where the upper limits use
                ' s. Otherwise this matches the upper-limit loop.
                For TBNK = 0 To 6
                    tbn = Me.GroupBox5.Controls("TxtWarnx5" & TBNK.ToString.Trim())
                    tbn.Text = BD.ArrLower(TBNK)
                Next
                Me.TL2.Text = "读报警下限成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.SetUpperWarn Or BD.DataType = EX836Driver.CommandTYpe.SetLowerVarn Then
                Me.TL2.Text = "设置报警上下限成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.SetSwitchState Then
                '继电器状态设置成功
                Me.TL2.Text = "继电器输出设置成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadElecZx Then '读电能直显：
                ' Only the checkboxes are updated here. The Jbdcscbb and Dncbb form fields used by
                ' DealData change only through a single search.
                Me.ChkJBDCSBB.Checked = BD.Jbdcscbb
                Me.ChkDNBB.Checked = BD.Dncbb
                Me.TL2.Text = "读取电能直显成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.SetELecZx Then '设置电能直显：
                Me.TL2.Text = "设置电能直显成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.ReadPwd Then '读取密码：
                ' The decoded password is shown as plain text in TxtPassWord.
                Me.TxtPassWord.Text = BD.pwd
                Me.TL2.Text = "读取密码成功"
            ElseIf BD.DataType = EX836Driver.CommandTYpe.SetPwd Then
                Me.TL2.Text = "设置密码成功"
            End If
        Else
            ' Any reply that EX836Driver cannot decode lands here. The branch touches only Lblinf
            ' and leaves TL2 unchanged.
            Me.Lblinf.Text = "通讯失败"
        End If
    End Function

End Class
