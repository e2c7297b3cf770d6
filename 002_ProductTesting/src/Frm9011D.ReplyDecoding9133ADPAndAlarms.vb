' Turns decoded replies from serial-port modules into what the form shows. DataDeal9133ADP decodes
' one IXTETOR9133ADP reply and branches on its command type to fill text boxes, combo boxes, list
' views and status text. It reads the per-module arrays ModU0, ModI0, Modubb, ModIbb and ModAddr
' at LoopModNum, so LoopModNum must index the module that sent the bytes. The DealWarn methods
' each clear LVWarn and rebuild it from one module type's decoded flag arrays, so only the most
' recent call's rows remain. In each rebuilt list a row has a blank first column, a check name,
' and a state column; a True flag gives pink, a False flag gives white.
Imports System.Threading.Thread
Imports System.IO.Ports

Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    '9133ADP
    Private Function DataDeal9133ADP(Data() As Byte)
        ' Decodes one reply from an IXTETOR9133ADP module and routes it by command type to the
        ' controls that show it. A Nothing result from DealData is reported as a communication
        ' failure. Any exception ends the handling and its message is shown in Lblinf, and controls
        ' already updated keep their new values.
        Try
            Dim myTmp As Double = 1
            Dim myIXTETOR9133ADP As New IXTETOR9133ADP
            Dim myModValue As New IXTETOR9133ADP.ModuleValue
            ' DealData gets the raw reply together with the stored U0, I0, Ubb and Ibb of the
            ' current module, so the decoded values depend on those per-module settings as well as
            ' on the bytes. If LoopModNum is outside any of these arrays, the exception message
            ' goes to Lblinf and no control changes.
            myModValue = myIXTETOR9133ADP.DealData(Data, ModU0(LoopModNum), ModI0(LoopModNum), Modubb(LoopModNum), ModIbb(LoopModNum))
            If Not myModValue Is Nothing Then
                ' Each ElseIf compares DataType with one CommandType member. A reply whose type
                ' matches none of them falls through with no visible change.
                If myModValue.DataType = IXTETOR9133ADP.CommandType.SingleSearch Then
                    '自动搜索命令
                    IsFirstSelectTab = True
                    ' Which mode button is checked decides where a search reply goes. In single
                    ' mode it fills the detail boxes and ends the search. In list mode
                    ' (RadioButton2) it adds one LVAddr row per reply, so several modules can be
                    ' collected.
                    If RadioButton1.Checked = True Then
                        '自动搜索下的哪个按钮按下
                        IsStopSingleSearch = True
                        IsFindMod = True
                        BtnZNJC.Enabled = True
                        BtnStopZNJC.Enabled = False
                        RadioButton1.Enabled = True
                        RadioButton2.Enabled = True
                        TxtAddr.Text = myModValue.Addr
                        TxtU0.Text = myModValue.U0
                        TxtUbb.Text = myModValue.Ubb
                        TxtI0.Text = myModValue.I0
                        TxtIbb.Text = myModValue.Ibb
                        LabelBBH.Text = myModValue.BBH
                        LabelModeName.Text = myModValue.ModelName
                        '设置界面的数据地址
                        CmbDtAddr.Items.Clear()
                        CmbDtAddr.Items.Add(myModValue.Addr.ToString.Trim)
                        CmbDtAddr.SelectedIndex = 0

                        Lblinf.Text = "设备搜索成功"
                        ' Builds the port line from the trimmed port name, the baud rate and the
                        ' trimmed settings. For example, "COM3 ", 9600 and "N,8,1" give
                        ' "串口COM3打开，9600,N,8,1".
                        TL1.Text = "串口" & PortName.Trim & "打开，" & P_BTL & "," & ComSettings.Trim
                        ' P_BTL is compared in text form, so a numeric 1200 and the string "1200"
                        ' both match. The pause box then shows 1.2; any other rate gives 1, each
                        ' converted from a Double to text.
                        If CStr(P_BTL) = "1200" Then
                            TxtPause.Text = 1.2
                        Else
                            TxtPause.Text = 1
                        End If
                    ElseIf RadioButton2.Checked = True Then
                        ' BeginUpdate with EndUpdate in Finally stops a repaint after each subitem
                        ' and makes sure drawing resumes even if a conversion below throws.
                        LVAddr.BeginUpdate()
                        Try
                        Dim Litems As ListViewItem
                        ' The item text is blank, so subitems fill the later columns in order:
                        ' address (SubItems 1), fixed model text (2), U0 (3), I0 (4), two blanks
                        ' (5 and 6), BBH (7) and model name (8). The ReadBB branch later writes
                        ' Ubb and Ibb into the two blank columns.
                        Litems = New ListViewItem("")
                        LVAddr.Items.Add(Litems)
                        Litems.SubItems.Add(CStr(myModValue.Addr))
                        ' The model column is a fixed string and is not taken from the decoded
                        ' reply.
                        Litems.SubItems.Add("IXTETOR9133DP")
                        Litems.SubItems.Add(CStr(myModValue.U0))
                        Litems.SubItems.Add(CStr(myModValue.I0))
                        Litems.SubItems.Add("")
                        Litems.SubItems.Add("")
                        Litems.SubItems.Add(myModValue.BBH)
                        Litems.SubItems.Add(myModValue.ModelName)
                        Finally
                        LVAddr.EndUpdate()
                        End Try
                    End If
                ElseIf myModValue.DataType = IXTETOR9133ADP.CommandType.ReadBB Then
                    '读标定参数
                    If RadioButton1.Checked = True Then '自动搜索下的哪个按钮按下
                        ' Single mode puts the calibration values in the detail boxes. Otherwise
                        ' they go into columns 5 and 6 of SelLItem, the blanks left by the search
                        ' row. SelLItem must be a row with at least seven subitems, or the
                        ' exception message goes to Lblinf.
                        TxtUbb.Text = myModValue.Ubb
                        TxtIbb.Text = myModValue.Ibb
                    Else
                        SelLItem.SubItems(5).Text = myModValue.Ubb
                        SelLItem.SubItems(6).Text = myModValue.Ibb
                    End If
                    TL2.Text = "读基本参数成功"
                ElseIf myModValue.DataType = IXTETOR9133ADP.CommandType.ReadBasicPara Then
                    ' The two-element array holds the target list view and the decoded value
                    ' table. Invoke runs mChangeText on the form's UI thread with them as its two
                    ' arguments in that order, so the delegate's parameters must match.
                    Dim myObjs(1) As Object
                    myObjs(0) = LVDCS
                    myObjs(1) = myModValue.ValueHsh

                    Invoke(mChangeText, myObjs)
                    ' UserName is trimmed and compared case-sensitively with "CheckTest"; only an
                    ' exact match passes True as the last argument. The address comes from
                    ' ModAddr(LoopModNum), not from the reply.
                    If UserName.Trim = "CheckTest" Then
                        UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, myModValue.ValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, myModValue.ValueHsh, CmbCommModel.Text.Trim, False)
                    End If

                    TL2.Text = "读参数成功"
                ElseIf myModValue.DataType = IXTETOR9133ADP.CommandType.ReadElec Then
                    ' The four boxes are found by name, TxtSetDND0 to TxtSetDND3, inside Panel1,
                    ' and DNArr must have at least four entries. A missing box yields Nothing;
                    ' assigning its Text then throws, the message goes to Lblinf, and LvDN is not
                    ' updated.
                    Dim i As Integer = 0
                    For i = 0 To 3
                        Dim mTextBox As TextBox = Panel1.Controls("TxtSetDND" & i.ToString.Trim)
                        ' FormatNumber with 3 keeps three decimals, so 12.3456 shows as 12.346.
                        mTextBox.Text = FormatNumber(myModValue.DNArr(i), 3)
                    Next
                    ' Same hand-off as the basic-parameter branch, but the target is LvDN.
                    Dim myObjs(1) As Object
                    myObjs(0) = LvDN
                    myObjs(1) = myModValue.ValueHsh

                    Invoke(mChangeText, myObjs)
                    If UserName.Trim = "CheckTest" Then
                        UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, myModValue.ValueHsh, CmbCommModel.Text.Trim, True)
                    Else
                        UpdateReal(ModAddr(LoopModNum), EquipData.ModName.Trim, myModValue.ValueHsh, CmbCommModel.Text.Trim, False)
                    End If

                    TL2.Text = "读取电能成功"
                ElseIf myModValue.DataType = IXTETOR9133ADP.CommandType.ReadModelBasicPara Then
                    '基本参数的中的哪些参数
                    TxtSetAddr.Text = myModValue.Addr
                    ' The address appears both in the settings box and in the address combo box
                    ' text.
                    CmbDtAddr.Text = myModValue.Addr
                    ' BtlIndex and ParityIndex are used directly as list positions, so they must
                    ' follow the item order of CmbSetBTL and CmbSetVerfy. An out-of-range index
                    ' throws, its message goes to Lblinf, and the boxes after it keep their old
                    ' values.
                    CmbSetBTL.SelectedIndex = myModValue.BtlIndex
                    CmbSetVerfy.SelectedIndex = myModValue.ParityIndex

                    TxtSetUbb.Text = myModValue.Ubb
                    TxtSetIbb.Text = myModValue.Ibb
                    TxtUpdateTime.Text = myModValue.DataUpdateTime
                    TxtDemandMeterTime.Text = myModValue.DemandMeterTimer
                    TL2.Text = "读基本参数配置成功"
                ElseIf myModValue.DataType = IXTETOR9133ADP.CommandType.SetModelBasicPara Then
                    ' SetParaDeal runs before the success text is set. If it throws, TL2 is not
                    ' updated and the message goes to Lblinf.
                    SetParaDeal()
                    TL2.Text = "设置基本参数配置成功"
                ElseIf myModValue.DataType = IXTETOR9133ADP.CommandType.SetElec Then
                    ' Set and clear replies only change the status text; no values are shown.
                    TL2.Text = "电量设置成功"
                ElseIf myModValue.DataType = IXTETOR9133ADP.CommandType.ClearElec Then
                    TL2.Text = "电量清零成功"
                End If
            Else
                ' A Nothing result from DealData is the only case in this method that shows the
                ' failure text.
                Lblinf.Text = "通讯失败"
            End If

        Catch ex As Exception
            ' The exception message goes to Lblinf and the exception is not rethrown, so the
            ' caller sees a normal return.
            Lblinf.Text = ex.Message
        End Try
    End Function
    '处理报警的信息
    Private Sub DealWarn9011D(ModValue As IXTETOR9011D.ModuleValue)
        ' Rebuilds LVWarn for an IXTETOR9011D module, 30 rows in all. The first 14 rows come from
        ' ArrIsOutLimitCheck(0 to 13): upper limits at 0 to 6 and lower limits at 7 to 13, with
        ' the same seven quantities in the same order. The next 16 rows come from ArrWarnRecord(0
        ' to 15): DO0 at 0 to 7 and DO1 at 8 to 15, each group ending with the status bit. A
        ' shorter array throws, the exception is discarded, and the rows added so far stay in the
        ' list.
        Try
            Dim Litems As ListViewItem
            LVWarn.BeginUpdate()
            ' The list is cleared first so that each call replaces the rows instead of appending
            ' to those of an earlier call or another module type.
            LVWarn.Items.Clear()
            For i = 0 To 13
                Litems = New ListViewItem("")
                LVWarn.Items.Add(Litems)
                Select Case i
                    Case 0
                        Litems.SubItems.Add("频率越上限检测")
                    Case 1
                        Litems.SubItems.Add("功率因数越上限检测")
                    Case 2
                        Litems.SubItems.Add("视在功率越上限检测")
                    Case 3
                        Litems.SubItems.Add("总无功功率越上限检测")
                    Case 4
                        Litems.SubItems.Add("总有功功率越上限检测")
                    Case 5
                        Litems.SubItems.Add("电流越上限检测")
                    Case 6
                        Litems.SubItems.Add("电压越上限检测")
                    Case 7
                        Litems.SubItems.Add("频率越下限检测")
                    Case 8
                        Litems.SubItems.Add("功率因数越下限检测")
                    Case 9
                        Litems.SubItems.Add("视在功率越下限检测")
                    Case 10
                        Litems.SubItems.Add("总无功功率越下限检测")
                    Case 11
                        Litems.SubItems.Add("总有功功率越下限检测")
                    Case 12
                        Litems.SubItems.Add("电流越下限检测")
                    Case 13
                        Litems.SubItems.Add("电压越下限检测")
                End Select

                ' A True flag writes the alarm text with a pink background, and a False flag
                ' writes the normal text with white. The same rule applies to every row built in
                ' this file.
                If ModValue.ArrIsOutLimitCheck(i) = True Then
                    Litems.SubItems.Add("报警")
                    Litems.BackColor = Color.LightPink
                Else
                    Litems.SubItems.Add("正常")
                    Litems.BackColor = Color.White
                End If
            Next

            ' DO rows continue in the same list, but the array index starts again at 0, so list
            ' row 14 + i shows ArrWarnRecord(i). For example, ArrWarnRecord(8) True turns row 22,
            ' DO1 frequency, pink.
            For i = 0 To 15
                Litems = New ListViewItem("")
                LVWarn.Items.Add(Litems)
                Select Case i
                    Case 0
                        Litems.SubItems.Add("频率DO0报警检测")
                    Case 1
                        Litems.SubItems.Add("功率因数DO0报警检测")
                    Case 2
                        Litems.SubItems.Add("视在功率DO0报警检测")
                    Case 3
                        Litems.SubItems.Add("总无功功率DO0报警检测")
                    Case 4
                        Litems.SubItems.Add("总有功功率DO0报警检测")
                    Case 5
                        Litems.SubItems.Add("电流DO0报警检测")
                    Case 6
                        Litems.SubItems.Add("电压DO0报警检测")
                    Case 7
                        Litems.SubItems.Add("状态位DO0报警检测")
                    Case 8
                        Litems.SubItems.Add("频率DO1报警检测")
                    Case 9
                        Litems.SubItems.Add("功率因数DO1报警检测")
                    Case 10
                        Litems.SubItems.Add("视在功率DO1报警检测")
                    Case 11
                        Litems.SubItems.Add("总无功功率DO1报警检测")
                    Case 12
                        Litems.SubItems.Add("总有功功率DO1报警检测")
                    Case 13
                        Litems.SubItems.Add("电流DO1报警检测")
                    Case 14
                        Litems.SubItems.Add("电压DO1报警检测")
                    Case 15
                        Litems.SubItems.Add("状态位DO1报警检测")
                End Select

                If ModValue.ArrWarnRecord(i) = True Then
                    Litems.SubItems.Add("报警")
                    Litems.BackColor = Color.LightPink
                Else
                    Litems.SubItems.Add("正常")
                    Litems.BackColor = Color.White
                End If
            Next
            ' All 30 rows are drawn in one repaint here.
            LVWarn.EndUpdate()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as the IXTETOR9011D list but for a three-phase module: 22 limit rows followed by 24
    ''' DO rows.
    ''' </summary>
    Private Sub DealWarn9033D(ModValue As IXTETOR9033D.ModuleValue)
        ' The list has 46 rows. Limit flag i is shown in row i; for example,
        ' ArrIsOutLimitCheck(18) True turns row 18, the Ia lower limit, pink. A short array
        ' throws, the exception is discarded, and the rows added so far stay in the list.
        Try
            Dim Litems As ListViewItem
            LVWarn.BeginUpdate()
            LVWarn.Items.Clear()
            ' ArrIsOutLimitCheck needs at least 22 entries. Upper limits are 0 to 10 and lower
            ' limits are 11 to 21, each group in the bit order of the relay flags read backwards
            ' (frequency first, A-phase voltage last).
            For i = 0 To 21
                Litems = New ListViewItem("")
                LVWarn.Items.Add(Litems)
                Select Case i
                    Case 0
                        Litems.SubItems.Add("频率越上限检测")
                    Case 1
                        Litems.SubItems.Add("功率因数越上限检测")
                    Case 2
                        Litems.SubItems.Add("视在功率越上限检测")
                    Case 3
                        Litems.SubItems.Add("总无功功率越上限检测")
                    Case 4
                        Litems.SubItems.Add("总有功功率越上限检测")
                    Case 5
                        Litems.SubItems.Add("电流Ic越上限检测")
                    Case 6
                        Litems.SubItems.Add("电流Ib越上限检测")
                    Case 7
                        Litems.SubItems.Add("电流Ia越上限检测")
                    Case 8
                        Litems.SubItems.Add("电压Uc越上限检测")
                    Case 9
                        Litems.SubItems.Add("电压Ub越上限检测")
                    Case 10
                        Litems.SubItems.Add("电压Ua越上限检测")
                    Case 11
                        Litems.SubItems.Add("频率越下限检测")
                    Case 12
                        Litems.SubItems.Add("功率因数越下限检测")
                    Case 13
                        Litems.SubItems.Add("视在功率越下限检测")
                    Case 14
                        Litems.SubItems.Add("总无功功率越下限检测")
                    Case 15
                        Litems.SubItems.Add("总有功功率越下限检测")
                    Case 16
                        Litems.SubItems.Add("电流Ic越下限检测")
                    Case 17
                        Litems.SubItems.Add("电流Ib越下限检测")
                    Case 18
                        Litems.SubItems.Add("电流Ia越下限检测")
                    Case 19
                        Litems.SubItems.Add("电压Uc越下限检测")
                    Case 20
                        Litems.SubItems.Add("电压Ub越下限检测")
                    Case 21
                        Litems.SubItems.Add("电压Ua越下限检测")
                End Select

                If ModValue.ArrIsOutLimitCheck(i) = True Then
                    Litems.SubItems.Add("报警")
                    Litems.BackColor = Color.LightPink
                Else
                    Litems.SubItems.Add("正常")
                    Litems.BackColor = Color.White
                End If
            Next

            ' ArrWarnRecord needs at least 24 entries: DO0 at 0 to 11 and DO1 at 12 to 23. Each
            ' group lists the five totals, then Ic, Ib, Ia, Uc, Ub and Ua, then the status bit. DO
            ' flag i is shown in list row 22 + i.
            For i = 0 To 23
                Litems = New ListViewItem("")
                LVWarn.Items.Add(Litems)
                Select Case i
                    Case 0
                        Litems.SubItems.Add("频率DO0报警检测")
                    Case 1
                        Litems.SubItems.Add("功率因数DO0报警检测")
                    Case 2
                        Litems.SubItems.Add("视在功率DO0报警检测")
                    Case 3
                        Litems.SubItems.Add("总无功功率DO0报警检测")
                    Case 4
                        Litems.SubItems.Add("总有功功率DO0报警检测")
                    Case 5
                        Litems.SubItems.Add("电流IcDO0报警检测")
                    Case 6
                        Litems.SubItems.Add("电流IbDO0报警检测")
                    Case 7
                        Litems.SubItems.Add("电流IaDO0报警检测")
                    Case 8
                        Litems.SubItems.Add("电压UcDO0报警检测")
                    Case 9
                        Litems.SubItems.Add("电压UbDO0报警检测")
                    Case 10
                        Litems.SubItems.Add("电压UaDO0报警检测")
                    Case 11
                        Litems.SubItems.Add("状态位DO0报警检测")
                    Case 12
                        Litems.SubItems.Add("频率DO1报警检测")
                    Case 13
                        Litems.SubItems.Add("功率因数DO1报警检测")
                    Case 14
                        Litems.SubItems.Add("视在功率DO1报警检测")
                    Case 15
                        Litems.SubItems.Add("总无功功率DO1报警检测")
                    Case 16
                        Litems.SubItems.Add("总有功功率DO1报警检测")
                    Case 17
                        Litems.SubItems.Add("电流IcDO1报警检测")
                    Case 18
                        Litems.SubItems.Add("电流IbDO1报警检测")
                    Case 19
                        Litems.SubItems.Add("电流IaDO1报警检测")
                    Case 20
                        Litems.SubItems.Add("电压UcDO1报警检测")
                    Case 21
                        Litems.SubItems.Add("电压UbDO1报警检测")
                    Case 22
                        Litems.SubItems.Add("电压UaDO1报警检测")
                    Case 23
                        Litems.SubItems.Add("状态位DO1报警检测")
                End Select

                If ModValue.ArrWarnRecord(i) = True Then
                    Litems.SubItems.Add("报警")
                    Litems.BackColor = Color.LightPink
                Else
                    Litems.SubItems.Add("正常")
                    Litems.BackColor = Color.White
                End If
            Next
            ' All 46 rows are drawn in one repaint here.
            LVWarn.EndUpdate()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the IXTETOR9133A alarm list. It uses only ArrIsOutLimitCheck, so this list has no DO
    ''' rows.
    ''' </summary>
    Public Sub DealWarnAlarmIXTETOR9133A(ModValue As IXTETOR9133A.ModuleValue)
        ' ArrIsOutLimitCheck needs at least 46 entries. Upper limits are 0 to 22 and lower limits
        ' are 23 to 45, with the same 23 checks in the same order, so a lower-limit index is its
        ' upper-limit index plus 23. For example, Ia upper is 14 and Ia lower is 37. A short array
        ' throws, the exception is discarded, and the rows added so far stay in the list.
        Try
            Dim Litems As ListViewItem
            LVWarn.BeginUpdate()
            LVWarn.Items.Clear()
            For i = 0 To 45
                Litems = New ListViewItem("")
                LVWarn.Items.Add(Litems)
                Select Case i
                    Case 0
                        Litems.SubItems.Add("谐波分量UA上限报警")
                    Case 1
                        Litems.SubItems.Add("谐波分量UB上限报警")
                    Case 2
                        Litems.SubItems.Add("谐波分量UC上限报警")
                    Case 3
                        Litems.SubItems.Add("谐波分量IA上限报警")
                    Case 4
                        Litems.SubItems.Add("谐波分量IB上限报警")
                    Case 5
                        Litems.SubItems.Add("谐波分量IC上限报警")
                    Case 6
                        Litems.SubItems.Add("相序REV上限报警")
                    Case 7
                        Litems.SubItems.Add("电压Ublk上限报警")
                    Case 8
                        Litems.SubItems.Add("电压Uan上限报警")
                    Case 9
                        Litems.SubItems.Add("电压Ubn上限报警")
                    Case 10
                        Litems.SubItems.Add("电压Ucn上限报警")
                    Case 11
                        Litems.SubItems.Add("电压Uab上限报警")
                    Case 12
                        Litems.SubItems.Add("电压Ubc上限报警")
                    Case 13
                        Litems.SubItems.Add("电压Uca上限报警")
                    Case 14
                        Litems.SubItems.Add("电流Ia上限报警")
                    Case 15
                        Litems.SubItems.Add("电流Ib上限报警")
                    Case 16
                        Litems.SubItems.Add("电流Ic上限报警")
                    Case 17
                        Litems.SubItems.Add("电流In上限报警")
                    Case 18
                        Litems.SubItems.Add("总有功上限报警")
                    Case 19
                        Litems.SubItems.Add("总无功上限报警")
                    Case 20
                        Litems.SubItems.Add("视在功率上限报警")
                    Case 21
                        Litems.SubItems.Add("功率因数上限报警")
                    Case 22
                        Litems.SubItems.Add("频率上限报警")
                    Case 23
                        Litems.SubItems.Add("谐波分量UA下限报警")
                    Case 24
                        Litems.SubItems.Add("谐波分量UB下限报警")
                    Case 25
                        Litems.SubItems.Add("谐波分量UC下限报警")
                    Case 26
                        Litems.SubItems.Add("谐波分量IA下限报警")
                    Case 27
                        Litems.SubItems.Add("谐波分量IB下限报警")
                    Case 28
                        Litems.SubItems.Add("谐波分量IC下限报警")
                    Case 29
                        Litems.SubItems.Add("相序REV下限报警")
                    Case 30
                        Litems.SubItems.Add("电压Ublk下限报警")
                    Case 31
                        Litems.SubItems.Add("电压Uan下限报警")
                    Case 32
                        Litems.SubItems.Add("电压Ubn下限报警")
                    Case 33
                        Litems.SubItems.Add("电压Ucn下限报警")
                    Case 34
                        Litems.SubItems.Add("电压Uab下限报警")
                    Case 35
                        Litems.SubItems.Add("电压Ubc下限报警")
                    Case 36
                        Litems.SubItems.Add("电压Uca下限报警")
                    Case 37
                        Litems.SubItems.Add("电流Ia下限报警")
                    Case 38
                        Litems.SubItems.Add("电流Ib下限报警")
                    Case 39
                        Litems.SubItems.Add("电流Ic下限报警")
                    Case 40
                        Litems.SubItems.Add("电流In下限报警")
                    Case 41
                        Litems.SubItems.Add("总有功下限报警")
                    Case 42
                        Litems.SubItems.Add("总无功下限报警")
                    Case 43
                        Litems.SubItems.Add("视在功率下限报警")
                    Case 44
                        Litems.SubItems.Add("功率因数下限报警")
                    Case 45
                        Litems.SubItems.Add("频率下限报警")
                End Select

                ' The state column follows the same True-is-pink rule as the other lists, one row
                ' per flag, 46 rows in all.
                If ModValue.ArrIsOutLimitCheck(i) = True Then
                    Litems.SubItems.Add("报警")
                    Litems.BackColor = Color.LightPink
                Else
                    Litems.SubItems.Add("正常")
                    Litems.BackColor = Color.White
                End If
            Next
            LVWarn.EndUpdate()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the IXTETOR9133AT1 alarm list. It uses the IXTETOR9133A layout with three phase-angle checks
    ''' added at the end of each group.
    ''' </summary>
    Public Sub DealWarnAlarmIXTETOR9133AT1(ModValue As IXTETOR9133AT1.ModuleValue)
        ' ArrIsOutLimitCheck needs at least 52 entries. Upper limits are 0 to 25 and lower limits
        ' are 26 to 51, so the offset is 26 instead of 23. Because the three angle checks sit at
        ' the end of the upper group, every lower-limit index is three higher than in the
        ' IXTETOR9133A list: frequency lower is 48 here and 45 there. A short array throws, the
        ' exception is discarded, and the rows added so far stay in the list.
        Try
            Dim Litems As ListViewItem
            LVWarn.BeginUpdate()
            LVWarn.Items.Clear()
            For i = 0 To 51
                Litems = New ListViewItem("")
                LVWarn.Items.Add(Litems)
                Select Case i
                    Case 0
                        Litems.SubItems.Add("谐波分量UA上限报警")
                    Case 1
                        Litems.SubItems.Add("谐波分量UB上限报警")
                    Case 2
                        Litems.SubItems.Add("谐波分量UC上限报警")
                    Case 3
                        Litems.SubItems.Add("谐波分量IA上限报警")
                    Case 4
                        Litems.SubItems.Add("谐波分量IB上限报警")
                    Case 5
                        Litems.SubItems.Add("谐波分量IC上限报警")
                    Case 6
                        Litems.SubItems.Add("相序REV上限报警")
                    Case 7
                        Litems.SubItems.Add("电压Ublk上限报警")
                    Case 8
                        Litems.SubItems.Add("电压Uan上限报警")
                    Case 9
                        Litems.SubItems.Add("电压Ubn上限报警")
                    Case 10
                        Litems.SubItems.Add("电压Ucn上限报警")
                    Case 11
                        Litems.SubItems.Add("电压Uab上限报警")
                    Case 12
                        Litems.SubItems.Add("电压Ubc上限报警")
                    Case 13
                        Litems.SubItems.Add("电压Uca上限报警")
                    Case 14
                        Litems.SubItems.Add("电流Ia上限报警")
                    Case 15
                        Litems.SubItems.Add("电流Ib上限报警")
                    Case 16
                        Litems.SubItems.Add("电流Ic上限报警")
                    Case 17
                        Litems.SubItems.Add("电流In上限报警")
                    Case 18
                        Litems.SubItems.Add("总有功上限报警")
                    Case 19
                        Litems.SubItems.Add("总无功上限报警")
                    Case 20
                        Litems.SubItems.Add("视在功率上限报警")
                    Case 21
                        Litems.SubItems.Add("功率因数上限报警")
                    Case 22
                        Litems.SubItems.Add("频率上限报警")
                    Case 23
                        ' Rows 23 to 25 are the upper-limit angle checks; their lower-limit
                        ' counterparts are at 49 to 51, which is 26 higher.
                        Litems.SubItems.Add("ΦUAB上限报警")
                    Case 24
                        Litems.SubItems.Add("ΦUBC上限报警")
                    Case 25
                        Litems.SubItems.Add("ΦUCA上限报警")
                    Case 26
                        Litems.SubItems.Add("谐波分量UA下限报警")
                    Case 27
                        Litems.SubItems.Add("谐波分量UB下限报警")
                    Case 28
                        Litems.SubItems.Add("谐波分量UC下限报警")
                    Case 29
                        Litems.SubItems.Add("谐波分量IA下限报警")
                    Case 30
                        Litems.SubItems.Add("谐波分量IB下限报警")
                    Case 31
                        Litems.SubItems.Add("谐波分量IC下限报警")
                    Case 32
                        Litems.SubItems.Add("相序REV下限报警")
                    Case 33
                        Litems.SubItems.Add("电压Ublk下限报警")
                    Case 34
                        Litems.SubItems.Add("电压Uan下限报警")
                    Case 35
                        Litems.SubItems.Add("电压Ubn下限报警")
                    Case 36
                        Litems.SubItems.Add("电压Ucn下限报警")
                    Case 37
                        Litems.SubItems.Add("电压Uab下限报警")
                    Case 38
                        Litems.SubItems.Add("电压Ubc下限报警")
                    Case 39
                        Litems.SubItems.Add("电压Uca下限报警")
                    Case 40
                        Litems.SubItems.Add("电流Ia下限报警")
                    Case 41
                        Litems.SubItems.Add("电流Ib下限报警")
                    Case 42
                        Litems.SubItems.Add("电流Ic下限报警")
                    Case 43
                        Litems.SubItems.Add("电流In下限报警")
                    Case 44
                        Litems.SubItems.Add("总有功下限报警")
                    Case 45
                        Litems.SubItems.Add("总无功下限报警")
                    Case 46
                        Litems.SubItems.Add("视在功率下限报警")
                    Case 47
                        Litems.SubItems.Add("功率因数下限报警")
                    Case 48
                        Litems.SubItems.Add("频率下限报警")
                    Case 49
                        Litems.SubItems.Add("ΦUAB下限报警")
                    Case 50
                        Litems.SubItems.Add("ΦUBC下限报警")
                    Case 51
                        Litems.SubItems.Add("ΦUCA下限报警")
                End Select

                ' One row per flag with the same alarm and normal coloring, 52 rows in all.
                If ModValue.ArrIsOutLimitCheck(i) = True Then
                    Litems.SubItems.Add("报警")
                    Litems.BackColor = Color.LightPink
                Else
                    Litems.SubItems.Add("正常")
                    Litems.BackColor = Color.White
                End If
            Next
            ' All rows are drawn in one repaint here, after the last angle check.
            LVWarn.EndUpdate()
        Catch ex As Exception
        End Try
    End Sub
End Class
