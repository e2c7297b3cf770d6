Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmEX8017 (EX8017, EX8018) as the program opens it (FrmDetails.InitEquip → FrmEX8017.Show), one
''' test per job, against the device stand-in (9600 n,8,1 unless a test says otherwise).
''' </summary>
<Collection("LocalData")>
Public Class FrmEX8017Tests

    Private Shared Function Open(model As String) As FrmEX8017
        F.OpenProduct(model)
        Dim frm As New FrmEX8017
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

    Private Shared Sub ToConfig(frm As Form, page As String)
        C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
        C(Of TabControl)(frm, "TabControl3").SelectedTab = C(Of TabPage)(frm, page)
    End Sub

    <Fact>
    Public Sub SingleSearchSweepsBaudAndParity()
        Using dev As New F("EX8018@4:4800:e")
            Dim frm = Open("EX8018")
            Try
                Click(frm, "BtnZNJC")
                Assert.True(F.WaitFor(Function() C(Of Label)(frm, "Lblinf").Text = "设备搜索成功", 30000))
                Assert.Equal("4", C(Of TextBox)(frm, "TxtAddr").Text)
                Assert.Equal("EX8-018", C(Of Label)(frm, "LabelModeName").Text)
                Assert.Equal("100", C(Of TextBox)(frm, "TxtI01").Text)
                Assert.Equal("e,8,1", LocalData.ComSettings)
                Assert.EndsWith("打开，4800,e,8,1", C(Of ToolStripStatusLabel)(frm, "TL1").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadAndGatheringShowAndStoreTheValues()
        Using dev As New F("EX8017@1")
            Dim frm = Open("EX8017")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能") = "1234.6234"))
                Assert.Equal("220", Value(C(Of ListView)(frm, "LVDCS"), "A相电压"))
                Dim q = "select * from EX8017Real where 地址='1'"
                Assert.True(F.WaitFor(Function() New WorkLogicTest().DataQuery(q).Rows.Count > 0))
                Dim row = New WorkLogicTest().DataQuery(q).Rows(0)
                Assert.Equal("220", row("A相电压").ToString)
                C(Of ComboBox)(frm, "CmbReadLS").SelectedIndex = 1
                Click(frm, "BtnStartGather")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LVDCS"), "A相电压") = "221", 10000))
                Click(frm, "BtnStopGather")
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OtherConsumptionAndEnergyBehindThePassword()
        Using dev As New F("EX8018@1")
            Dim frm = Open("EX8018")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnRead1")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "Lv1"), "正向有功电能") = "200.000"))
                Assert.Equal("200.100", Value(C(Of ListView)(frm, "Lv1"), "反向有功电能"))
                ToConfig(frm, "TabPage5")
                C(Of TextBox)(frm, "TxtPWD").Text = "IXTETOR9033A"
                Click(frm, "BtnSetPWD")
                Assert.True(C(Of GroupBox)(frm, "GroupBox14").Enabled And C(Of GroupBox)(frm, "g1").Enabled)
                Click(frm, "BtnReadDN")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetDL5").Text = "100.600"))
                C(Of TextBox)(frm, "TxtSetDL5").Text = "abc"
                Click(frm, "BtnSetDN")
                Assert.Contains("电能设定值必须为不小于0的数字", F.Messages)
                C(Of TextBox)(frm, "TxtSetDL5").Text = "150"
                Click(frm, "BtnSetDN")
                Assert.True(F.WaitFor(Function() Status(frm) = "电能设置成功"))
                Click(frm, "BtnReadDN")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetDL5").Text = "150.000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ParametersAreReadAndAWrongAddressIsRefused()
        Using dev As New F("EX8018@1:4800:e")
            Dim frm = Open("EX8018")
            Try
                F.Reopen(frm, 4800, "e,8,1")
                ToConfig(frm, "TabPage8")
                Click(frm, "BtnReadAll")
                Assert.True(F.WaitFor(Function() Status(frm) = "读取所有配置成功"))
                Assert.Equal("100", C(Of TextBox)(frm, "TxtLCBB0").Text)
                Assert.True(C(Of RadioButton)(frm, "R1").Checked)
                C(Of TextBox)(frm, "TxtDYBB").Text = "20"
                Click(frm, "CmdSetBB")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置电压变比成功"))
                C(Of TextBox)(frm, "TxtDYBB").Text = ""
                Click(frm, "CmdReadBB")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtDYBB").Text = "20"))
                Assert.Equal("4800 e,8,1", C(Of ComboBox)(frm, "CmbSetBTL").Text & " " & C(Of ComboBox)(frm, "CmbSetVerfy").Text)
                C(Of TextBox)(frm, "TxtSetAddr").Text = "300"
                Click(frm, "BtnSetBtl208")
                Assert.Contains("地址设定值超出1～247", F.Messages)
                C(Of TextBox)(frm, "TxtSetAddr").Text = "1"
                C(Of ComboBox)(frm, "CmbSetBTL").SelectedItem = "9600"
                C(Of ComboBox)(frm, "CmbSetVerfy").SelectedItem = "o,8,1"
                Click(frm, "BtnSetBtl208")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置地址波特率成功"))
                F.Reopen(frm, 9600, "o,8,1")
                Click(frm, "BtnReadBTL208")
                Assert.True(F.WaitFor(Function() Status(frm) = "读地址波特率成功"))
                Assert.Equal("9600 o,8,1", C(Of ComboBox)(frm, "CmbSetBTL").Text & " " & C(Of ComboBox)(frm, "CmbSetVerfy").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RelaysControlWordLimitsAndAlarmsAreRead()
        Using dev As New F("EX8018@1")
            Dim frm = Open("EX8018")
            Try
                ToConfig(frm, "TabPage7")
                Click(frm, "BtnReadJDQ1")
                Assert.True(F.WaitFor(Function() Status(frm) = "读继电器功能成功"))
                Assert.Equal("5", C(Of TextBox)(frm, "TxtMC0").Text)
                Assert.True(C(Of RadioButton)(frm, "RXH11").Checked)
                C(Of RadioButton)(frm, "Rmc11").Checked = True
                C(Of TextBox)(frm, "TxtMC0").Text = "7"
                Click(frm, "BtnSetJDQ1")
                Click(frm, "BtnReadJDQ1")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtMC0").Text = "7"))
                Assert.True(C(Of RadioButton)(frm, "Rmc11").Checked And C(Of RadioButton)(frm, "RXH11").Checked)
                Click(frm, "BtnReadKG")
                Assert.True(F.WaitFor(Function() Status(frm) = "读继电器状态成功"))
                F.Fire(C(Of PictureBox)(frm, "PicFen2"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置继电器成功"))
                Click(frm, "BtnReadKZ")
                Dim cb = C(Of CheckedListBox)(frm, "CB")
                Assert.True(F.WaitFor(Function() Status(frm) = "读控制字成功"))
                Assert.True(cb.GetItemChecked(0) And cb.GetItemChecked(2) And Not cb.GetItemChecked(3))
                Click(frm, "BtnReadBJ")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtBJ0").Text = "264"))
                Click(frm, "Button13")
                Dim lv = C(Of ListView)(frm, "ListView2")
                Assert.True(F.WaitFor(Function() lv.Items.Count > 2))
                Assert.Equal("报警", lv.Items(0).SubItems(2).Text)
                Assert.Equal("正常", lv.Items(1).SubItems(2).Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SwitchInputsControlWordAndReportsOfEX8017AreShown()
        Using dev As New F("EX8017@1")
            Dim frm = Open("EX8017")
            Try
                ToConfig(frm, "TabPage12")
                Click(frm, "Button2")
                Assert.True(F.WaitFor(Function() Status(frm) = "读开关量输入成功"))
                Assert.True(C(Of CheckBox)(frm, "ChkData0").Checked)
                Assert.False(C(Of CheckBox)(frm, "ChkData2").Checked)
                ToConfig(frm, "TabPage10")
                Dim kzz = C(Of ComboBox)(frm, "CmbKZZ")
                kzz.SelectedIndex = kzz.Items.Count - 1
                Click(frm, "BtnReadKZ")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtTimeJG").Text = "10"))
                Assert.Equal("3", C(Of TextBox)(frm, "TxtCS").Text)
                dev.Report()
                Dim lbj = C(Of ListView)(frm, "LBJ")
                Assert.True(F.WaitFor(Function() lbj.Items.Count > 2))
                Assert.Equal({"SPD失效告警", "变位", "报警"}, {lbj.Items(1).SubItems(1).Text, lbj.Items(1).SubItems(2).Text, lbj.Items(1).SubItems(3).Text})
                dev.Report()
                Assert.True(F.WaitFor(Function() lbj.Items.Count > 2 AndAlso lbj.Items(1).SubItems(2).Text = ""))
                Assert.Equal("报警", lbj.Items(1).SubItems(3).Text)
                Assert.True(F.WaitFor(Function() Text.RegularExpressions.Regex.IsMatch(ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text, "RX:[^\n]*\nTX:[^\n]*\n$")))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AddressRangeSearchListsEachDeviceAndWaitsByTheTimer()
        Using dev As New F("EX8018@2", "EX8018@4")
            Dim frm = Open("EX8018")
            Try
                C(Of RadioButton)(frm, "RadioButton2").Checked = True
                C(Of TextBox)(frm, "TxtStartAddr").Text = "2"
                C(Of TextBox)(frm, "TxtStopAddr").Text = "4"
                Click(frm, "BtnStartSearch")
                Dim lv = C(Of ListView)(frm, "LVAddr")
                Assert.True(F.WaitFor(Function() F.Messages.Contains("搜索完毕") AndAlso lv.Items.Count = 2, 20000))
                Assert.Equal({"2", "4"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
                ' the pause of 0.2 s plus 200 ms sets the time to the next probe
                Assert.Equal(400, C(Of System.Windows.Forms.Timer)(frm, "TimSearchData").Interval)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Using dev As New F("EX8017@1")
            Dim frm = Open("EX8017")
            Try
                C(Of CheckBox)(frm, "ChkSave").Checked = True
                C(Of TextBox)(frm, "TxtSaveSpan").Text = "5x"
                F.Messages.Clear()
                F.Fire(C(Of Timer)(frm, "TimerSave"), "Tick")
                Assert.Single(F.Messages)
                Assert.False(C(Of CheckBox)(frm, "ChkSave").Checked)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Using dev As New F("EX8017@1")
            Dim frm = Open("EX8017")
            Try
                C(Of TextBox)(frm, "TxtU0").Text = ""
                F.Messages.Clear()
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Assert.Single(F.Messages)
                Assert.Equal(0, C(Of TabControl)(frm, "TabControl1").SelectedIndex)
                C(Of TextBox)(frm, "TxtU0").Text = "100"
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Assert.Equal(100, LocalData.ModU0(0))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

End Class
