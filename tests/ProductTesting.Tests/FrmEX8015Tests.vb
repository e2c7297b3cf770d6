Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmEX8015 (EX8015, EX8016) as the program opens it (FrmDetails.InitEquip → FrmEX8015.Show), one
''' test per job, against the device stand-in (9600 n,8,1 unless a test says otherwise).
''' </summary>
<Collection("LocalData")>
Public Class FrmEX8015Tests

    Private Shared Function Open(model As String) As FrmEX8015
        F.OpenProduct(model)
        Dim frm As New FrmEX8015
        frm.Show()
        C(Of TextBox)(frm, "TxtPause").Text = "0.2"
        Return frm
    End Function

    Private Shared Function C(Of T)(frm As Form, name As String) As T
        Return F.Ctl(Of T)(frm, name)
    End Function

    Private Shared Sub Click(frm As Form, name As String)
        F.Fire(C(Of Object)(frm, name), "Click")
    End Sub

    Private Shared Function Status(frm As Form) As String
        Return C(Of ToolStripStatusLabel)(frm, "TL2").Text
    End Function

    Private Shared Function Value(lv As ListView, name As String) As String
        For Each it As ListViewItem In lv.Items
            If it.SubItems.Count > 2 AndAlso it.SubItems(1).Text = name Then Return it.SubItems(2).Text
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub SingleSearchSweepsBaudAndParity()
        Using dev As New F("EX8015@3:4800:e")
            Dim frm = Open("EX8015")
            Try
                Assert.EndsWith("已经打开,9600,n,8,1", C(Of ToolStripStatusLabel)(frm, "TL1").Text)
                Click(frm, "BtnZNJC")
                Assert.True(F.WaitFor(Function() C(Of Label)(frm, "Lblinf").Text = "设备搜索成功", 20000))
                Assert.Equal("3", C(Of TextBox)(frm, "TxtAddr").Text)
                Assert.Equal("EX8-015", C(Of Label)(frm, "LabelModeName").Text)
                Assert.Equal("e,8,1", LocalData.ComSettings)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AddressRangeSearchListsEachDeviceAndAPickFillsTheFields()
        Using dev As New F("EX8016@2", "EX8016@4")
            Dim frm = Open("EX8016")
            Try
                C(Of RadioButton)(frm, "RadioButton2").Checked = True
                Assert.True(C(Of GroupBox)(frm, "GMax").Visible)
                C(Of TextBox)(frm, "TxtStartAddr").Text = "2"
                C(Of TextBox)(frm, "TxtStopAddr").Text = "4"
                Click(frm, "BtnStartSearch")
                Assert.True(F.WaitFor(Function() F.Messages.Contains("搜索完毕"), 20000))
                Dim lv = C(Of ListView)(frm, "LVAddr")
                Assert.Equal({"2", "4"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
                lv.Items(1).Selected = True
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtAddr").Text = "4"))
                Assert.Equal("5", C(Of TextBox)(frm, "TxtI0").Text)
                Assert.Equal("1", C(Of TextBox)(frm, "TxtUbb").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadByRouteShowsAndStoresTheValues()
        Using dev As New F("EX8015@1", "EX8015@2")
            Dim frm = Open("EX8015")
            Try
                C(Of RadioButton)(frm, "RadioButton2").Checked = True
                C(Of ListView)(frm, "LVAddr").Items.Add(New ListViewItem({"", "1", "EX8-015", "250", "5", "1", "1"}))
                C(Of ListView)(frm, "LVAddr").Items.Add(New ListViewItem({"", "2", "EX8-015", "250", "5", "2", "3"}))
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                C(Of ComboBox)(frm, "CmbReadLS").SelectedIndex = 1
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "总有功电能") IsNot Nothing))
                Assert.Equal("221", Value(C(Of ListView)(frm, "LVDCS"), "A相电压"))
                Assert.Equal("3.1", Value(C(Of ListView)(frm, "LVDCS"), "A相电流"))
                Assert.Equal("1235.5000", Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能"))
                Assert.Equal("1247.8000", Value(C(Of ListView)(frm, "LvDN"), "总有功电能"))
                Dim row = New WorkLogicTest().DataQuery("select * from EX8015Real where 地址='1'").Rows(0)
                Assert.Equal("221", row("A相电压").ToString)
                Assert.Equal("1235.5000", row("正向有功总电能").ToString)
                ' the second listed device is scaled by its own ratios (2 × 3)
                C(Of ComboBox)(frm, "CmbDtAddr").SelectedIndex = 1
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能") = "7413.0000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GatheringRotatesThroughTheAddresses()
        Using dev As New F("EX8016@2", "EX8016@4")
            Dim frm = Open("EX8016")
            Try
                C(Of RadioButton)(frm, "RadioButton2").Checked = True
                For Each a In {"2", "4"}
                    C(Of ListView)(frm, "LVAddr").Items.Add(New ListViewItem({"", a, "EX8-016", "250", "5", "1", "1"}))
                Next
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                C(Of CheckBox)(frm, "CheckXunHuan").Checked = True
                Click(frm, "BtnStartGather")
                Dim lbl = C(Of Label)(frm, "LblDCS")
                Assert.True(F.WaitFor(Function() lbl.Text.Contains("2号地址"), 15000))
                Assert.True(F.WaitFor(Function() lbl.Text.Contains("4号地址"), 15000))
                Click(frm, "BtnStopGather")
                Assert.Equal("220", Value(C(Of ListView)(frm, "LVDCS"), "A相电压"))
                Assert.Equal("1234.6234", Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能"))
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "读基本参数配置成功"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub HistoryIsStoredAtTheIntervalAndShownInFrmHis()
        Using dev As New F("EX8015@1")
            F.OpenProduct("EX8015")
            For Each t In {"EX8015", "EX8015Real"}
                Call New WorkLogicTest().CmdExecute("drop table if exists " & t)
            Next
            Dim frm = Open("EX8015")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "总有功电能") IsNot Nothing))
                C(Of CheckBox)(frm, "ChkSave").Checked = True
                C(Of RadioButton)(frm, "RbtnMinute").Checked = True
                C(Of TextBox)(frm, "TxtSaveSpan").Text = "1"
                F.Fire(C(Of Timer)(frm, "TimerSave"), "Tick")
                Dim shown As String = Nothing
                F.OnModal = Sub(m)
                                If TypeOf m Is FrmHis Then
                                    F.Ctl(Of CheckBox)(m, "CheckBox1").Checked = False
                                    F.Ctl(Of Button)(m, "BtnQuery").PerformClick()
                                    Dim g = F.Ctl(Of DataGridView)(m, "DataGridView1")
                                    shown = g.Rows(0).Cells("地址").Value & "," & g.Rows(0).Cells("A相电压").Value
                                End If
                            End Sub
                F.Fire(C(Of LinkLabel)(frm, "BtnQuery"), "LinkClicked")
                Assert.Equal("1,220", shown)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ParametersAreReadAndSetAndAnOutOfRangeRatioIsRefused()
        Using dev As New F("EX8015@1:2400:e")
            Dim frm = Open("EX8015")
            Try
                F.Reopen(frm, 2400, "e,8,1")
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "读基本参数配置成功"))
                Assert.Equal("1", C(Of TextBox)(frm, "TxtSetAddr").Text)
                Assert.Equal("2400 e,8,1", C(Of ComboBox)(frm, "CmbSetBTL").Text & " " & C(Of ComboBox)(frm, "CmbSetVerfy").Text)
                C(Of TextBox)(frm, "TxtSetUbb").Text = "0"
                Click(frm, "BtnSetPara")
                Assert.Contains("电压变比超出1～1000范围", F.Messages)
                C(Of TextBox)(frm, "TxtSetUbb").Text = "10"
                C(Of TextBox)(frm, "TxtSetAddr").Text = "5"
                C(Of ComboBox)(frm, "CmbSetBTL").SelectedItem = "9600"
                C(Of ComboBox)(frm, "CmbSetVerfy").SelectedItem = "o,8,1"
                Click(frm, "BtnSetPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置基本电参数成功"))
                ' the device moves to 5, 9600 o,8,1 and the port and the address follow it
                Assert.Equal("5", C(Of ComboBox)(frm, "CmbDtAddr").Text)
                C(Of TextBox)(frm, "TxtSetUbb").Text = ""
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetUbb").Text = "10"))
                Assert.Equal("9600 o,8,1", C(Of ComboBox)(frm, "CmbSetBTL").Text & " " & C(Of ComboBox)(frm, "CmbSetVerfy").Text)
                ' and a reading is scaled by the new ratio
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能") IsNot Nothing))
                Assert.Equal("12345.0000", Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData("EX8015", "18547.5000", "284.5000")>
    <InlineData("EX8016", "1236.6234", "112.3000")>
    Public Sub EnergyIsReadAndSetPerRouteBehindThePassword(model As String, before As String, total As String)
        Using dev As New F(model & "@1")
            Dim frm = Open(model)
            Try
                C(Of TextBox)(frm, "TxtUbb").Text = "15" ' EX8015 scales its energies by the ratios
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Dim panel = C(Of Panel)(frm, "Panel1")
                C(Of TextBox)(frm, "TxtPWD").Text = "wrong"
                Click(frm, "BtnSetPWD")
                Assert.False(panel.Enabled)
                C(Of TextBox)(frm, "TxtPWD").Text = "IXTETOR9033A"
                Click(frm, "BtnSetPWD")
                Assert.True(panel.Enabled)
                C(Of ComboBox)(frm, "CmbDNLS").SelectedIndex = 2
                Click(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetDND0").Text = before))
                C(Of TextBox)(frm, "TxtSetDND0").Text = "100"
                Click(frm, "BtnSetElec0")
                Assert.True(F.WaitFor(Function() Status(frm) = "电能设置成功"))
                Click(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetDND0").Text = "100.0000"))
                Assert.Equal(total, C(Of TextBox)(frm, "TxtSetDND4").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AReplyQueuedWhileTheLastIsDecodedIsDecodedToo()
        Using dev As New F("EX8016@1")
            Dim frm = Open("EX8016")
            Try
                Click(frm, "ButnStop")
                C(Of ComboBox)(frm, "CmbCommModel").SelectedItem = "TCP"
                Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                Dim receive = GetType(FrmEX8015).GetMethod("DataReceiveEvent", flags)
                Dim queue = CType(GetType(FrmEX8015).GetField("RealDataQueue", flags).GetValue(frm), Queue)
                ' the first reply is taken and its decoding waits on this thread, which is not pumping yet
                receive.Invoke(frm, New Object() {0L, New Byte() {1, 3, 0}})
                Dim sw = Stopwatch.StartNew()
                Do While queue.Count > 0 AndAlso sw.ElapsedMilliseconds < 5000
                    Threading.Thread.Sleep(20)
                Loop
                Assert.Equal(0, queue.Count)
                receive.Invoke(frm, New Object() {0L, New Byte() {1, 3, 0}})
                Assert.True(F.WaitFor(Function() queue.Count = 0, 3000))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData("TCP")>
    <InlineData("UDP")>
    Public Sub NetworkModuleIsReadOverTheServer(mode As String)
        Dim port As Integer = F.FreePort()
        Using dev As New F("EX8016@1", "--" & mode.ToLower, "127.0.0.1:" & port)
            Dim frm = Open("EX8016")
            Try
                Click(frm, "ButnStop")
                C(Of ComboBox)(frm, "CmbCommModel").SelectedItem = mode
                C(Of TextBox)(frm, "TxtServerIP").Text = "127.0.0.1"
                C(Of TextBox)(frm, "TxtPort").Text = port.ToString
                Click(frm, "ButnStartServe")
                Assert.Equal("服务状态: 服务启动成功.", C(Of ToolStripStatusLabel)(frm, "TL1").Text)
                Dim selected = GetType(FrmEX8015).GetField("SelectedID", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Assert.True(F.WaitFor(Function() Val(CStr(selected.GetValue(frm))) <> 0, 8000))
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text = ""
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LVDCS"), "A相电压") = "220"))
                Assert.Matches("^(TX:[^\n]*\nRX:[^\n]*\n){2}$", ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text)
                ' a set over the server ends in its message and moves the address, also where this
                ' machine has no serial line
                Environment.SetEnvironmentVariable("SerialDeviceHost", Nothing)
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                C(Of TextBox)(frm, "TxtSetAddr").Text = "7"
                Click(frm, "BtnSetPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置基本电参数成功"))
                Assert.Equal("7", C(Of ComboBox)(frm, "CmbDtAddr").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Using dev As New F("EX8015@1")
            Dim frm = Open("EX8015")
            Try
                F.Ctl(Of CheckBox)(frm, "ChkSave").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtSaveSpan").Text = "5x"
                F.Messages.Clear()
                F.Fire(F.Ctl(Of Timer)(frm, "TimerSave"), "Tick")
                Assert.Single(F.Messages)
                Assert.False(F.Ctl(Of CheckBox)(frm, "ChkSave").Checked)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Using dev As New F("EX8015@1")
            Dim frm = Open("EX8015")
            Try
                F.Ctl(Of TextBox)(frm, "TxtU0").Text = ""
                F.Messages.Clear()
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Assert.Single(F.Messages)
                Assert.Equal(0, F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex)
                F.Ctl(Of TextBox)(frm, "TxtU0").Text = "100"
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Assert.Equal(100, LocalData.ModU0(0))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

End Class
