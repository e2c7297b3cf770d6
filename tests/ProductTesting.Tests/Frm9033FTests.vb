Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' Frm9033F (IXTETOR9033F) as FrmDetails.InitEquip opens it, against the device stand-in: one
''' IXTETOR9033F at address 1, 9600 n,8,1, in the form's default framing (MODBUS-RTU).
''' </summary>
<Collection("LocalData")>
Public Class Frm9033FTests

    Private Shared Function Open() As Frm9033F
        F.OpenProduct("IXTETOR9033F")
        Dim frm As New Frm9033F
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub SearchFindsTheMeterAndLogsItsFrames()
        Using dev As New F("IXTETOR9033F@35")
            Dim frm = Open()
            Try
                Dim log = ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1
                log.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = "IXTETOR9033F"))
                Assert.Equal("35", F.Ctl(Of TextBox)(frm, "TxtAddr").Text)
                F.Fire(F.Ctl(Of LinkLabel)(frm, "LinkLabel1"), "LinkClicked")
                Assert.Single(Split(log.Text, "RX:23 03 04 7D 05 01 01").Skip(1))
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(0).SubItems.Count > 2 AndAlso lv.Items(0).SubItems(2).Text = "220.000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheReadings()
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(10).SubItems.Count > 2 AndAlso lv.Items(10).SubItems(2).Text = "50.000"))
                Assert.Equal("220.000", lv.Items(0).SubItems(2).Text)
                Dim row = New WorkLogicTest().DataQuery("select * from IXTETOR9033FReal where 地址='1'").Rows(0)
                Assert.Equal("1567.500", row("有功功率").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(2)>
    Public Sub OtherFramingsSearchAndRead(protocol As Integer)
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
            Try
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = protocol
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = "IXTETOR9033F"))
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(10).SubItems.Count > 2 AndAlso lv.Items(10).SubItems(2).Text = "50.000"))
                Assert.Equal("220.000", lv.Items(0).SubItems(2).Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RatiosAreSetAndReadForEveryFoundMeter()
        Using dev As New F("IXTETOR9033F@1", "IXTETOR9033F@2")
            Dim frm = Open()
            Try
                Dim tabs = F.Ctl(Of TabControl)(frm, "TabControl1")
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtStartAddr").Text = "1"
                F.Ctl(Of TextBox)(frm, "TxtStopAddr").Text = "3"
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartSearch"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVAddr")
                Assert.True(F.WaitFor(Function() lv.Items.Count = 2, 15000))
                F.Fire(F.Ctl(Of Button)(frm, "BtnStopSearch"), "Click")
                tabs.SelectedIndex = 1
                Dim meter = F.Ctl(Of ComboBox)(frm, "CmbDtAddr")
                Assert.True(meter.Enabled)
                meter.SelectedIndex = 1
                tabs.SelectedIndex = 2
                F.Ctl(Of TextBox)(frm, "TxtSetUbb").Text = "3"
                F.Ctl(Of TextBox)(frm, "TxtSetIbb").Text = "2"
                F.Fire(F.Ctl(Of Button)(frm, "Button1"), "Click")
                F.WaitFor(Function() False, 1500)
                tabs.SelectedIndex = 0
                F.Fire(F.Ctl(Of Button)(frm, "Button9"), "Click")
                Assert.True(F.WaitFor(Function() lv.Items(1).SubItems(5).Text = "3" AndAlso lv.Items(0).SubItems(5).Text = "1"))
                Assert.Equal("2", lv.Items(1).SubItems(6).Text)
                Assert.Equal(2, lv.Items.Count)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub StoredHistoryKeepsEachReadingInItsColumn()
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                F.Ctl(Of TextBox)(frm, "TxtSaveSpan").Text = "1"
                F.Ctl(Of CheckBox)(frm, "ChkSave").Checked = True
                Dim logic As New WorkLogicTest
                F.Fire(F.Ctl(Of Timer)(frm, "TimerSave"), "Tick")
                Dim row = logic.DataQuery("select * from IXTETOR9033F order by 编号 desc").Rows(0)
                Assert.Equal("50.000", row("频率").ToString)
                Assert.Equal("171.625", row("A相无功功率").ToString)
                Assert.Equal("123.450", row("正向有功总电能").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BroadcastParameterReadFillsTheSettings()
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
            Try
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = 0
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Assert.True(F.Ctl(Of CheckBox)(frm, "ChkGB").Checked)
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "1"))
                Assert.Equal("9600", F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text)
                Assert.Equal("MODBUS-RTU协议", F.Ctl(Of ComboBox)(frm, "CmbSetProtocol").Text)
                F.Reopen(frm, 4800, "n,8,1")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                F.Reopen(frm, 9600, "n,8,1")
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(0).SubItems.Count > 2 AndAlso lv.Items(0).SubItems(2).Text = "220.000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AddressedParameterReadShowsTheLineAndProtocolTheMeterAnswersOn()
        Using dev As New F("IXTETOR9033F@1:4800:e")
            Dim frm = Open()
            Try
                F.Reopen(frm, 4800, "e,8,1")
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = 2
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                F.Ctl(Of CheckBox)(frm, "ChkGB").Checked = False
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Dim proto = F.Ctl(Of ComboBox)(frm, "CmbSetProtocol")
                Assert.False(proto.Enabled Or F.Ctl(Of ComboBox)(frm, "CmbSetVerfy").Enabled)
                Assert.True(F.WaitFor(Function() proto.Text = "MODBUS-ASCII协议"))
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text)
                Assert.Equal("4800", F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text)
                Assert.Equal("e,8,1", F.Ctl(Of ComboBox)(frm, "CmbSetVerfy").Text)
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = 3
                F.Ctl(Of CheckBox)(frm, "ChkGB").Checked = True
                Assert.True(proto.Enabled And F.Ctl(Of ComboBox)(frm, "CmbSetVerfy").Enabled)
                proto.SelectedIndex = 0
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() proto.Text = "MODBUS-ASCII协议"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(3)>
    Public Sub ModbusAsciiReadAfterAParameterReadInAnotherFramingIsTakenAsWhatItIs(protocol As Integer)
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
            Try
                Dim proto = F.Ctl(Of ComboBox)(frm, "CmbProtocol")
                Dim addr = F.Ctl(Of TextBox)(frm, "TxtSetAddr")
                proto.SelectedIndex = protocol
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                F.Ctl(Of CheckBox)(frm, "ChkGB").Checked = False
                addr.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() addr.Text = "1"))
                proto.SelectedIndex = 2
                addr.Text = "77"
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(0).SubItems.Count > 2 AndAlso lv.Items(0).SubItems(2).Text = "220.000"))
                Assert.Equal("77", addr.Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AlarmLimitsAndReactiveAlgorithmAreRead()
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                F.Fire(F.Ctl(Of Button)(frm, "Button4"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtWarnUP").Text = "225"))
                Assert.Equal("25", F.Ctl(Of TextBox)(frm, "TxtWarnDown").Text)
                F.Ctl(Of RadioButton)(frm, "ROpen").Checked = True
                F.Fire(F.Ctl(Of Button)(frm, "Button5"), "Click")
                F.Ctl(Of RadioButton)(frm, "Rclose").Checked = True
                F.Fire(F.Ctl(Of Button)(frm, "Button6"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of RadioButton)(frm, "ROpen").Checked))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EnergyClearOpensOnlyWithThePassword()
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Dim pwd = F.Ctl(Of TextBox)(frm, "TxtPWD")
                Dim panel = F.Ctl(Of Panel)(frm, "Panel1")
                pwd.Text = "sdlc9034"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                Assert.False(panel.Enabled)
                pwd.Text = "sdlc9033"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                Assert.True(panel.Enabled)
                Dim dn0 = F.Ctl(Of TextBox)(frm, "TxtDN0")
                F.Fire(F.Ctl(Of LinkLabel)(frm, "LblClearDN0"), "LinkClicked")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDN"), "Click")
                Assert.True(F.WaitFor(Function() dn0.Text = "0.000"))
                Assert.Equal("1.200", F.Ctl(Of TextBox)(frm, "TxtDN1").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OneChannelEnergyClearWritesTheOtherChannelsBackAsRead()
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TextBox)(frm, "TxtUbb").Text = "4"
                F.Ctl(Of TextBox)(frm, "TxtIbb").Text = "7"
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "sdlc9033"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                Dim log = ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1
                log.Text = ""
                F.Fire(F.Ctl(Of LinkLabel)(frm, "LblClearDN1"), "LinkClicked")
                Dim read = log.Lines.First(Function(l) l.StartsWith("RX:01 03 18")).Split(" "c)
                Dim clear = log.Lines.First(Function(l) l.StartsWith("TX:01 10 00 00")).Split(" "c)
                For Each i In {0, 2, 3}
                    Assert.Equal(String.Join(" ", read, 3 + 6 * i, 6), String.Join(" ", clear, 7 + 6 * i, 6))
                Next
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDN"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtDN1").Text = "0.000"))
                Assert.Equal("3456.600", F.Ctl(Of TextBox)(frm, "TxtDN0").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>An LW reply of one register while the apparent power read is pending is handed back with its time.</summary>
    <Fact>
    Public Sub ApparentPowerReplyInLwIsHandedBack()
        LocalData.CommandName = "读视在"
        Dim mv = New IXTETOR9033F().DealData(New Byte() {&H6C, &H63, 1, &H11, &H30, &H42, &HD}, 250, 5, 1, 1)
        Assert.StartsWith("4400.000,VA," & Now.Year, mv.ValueHsh("视在功率"))
    End Sub

    ''' <summary>Closing the switch on pulse index 1 sends the value the ASCII frame sends, in the LW hex frame too.</summary>
    <Fact>
    Public Sub SwitchOnIndex1IsTheSameInHexAndAscii()
        Dim mv As New IXTETOR9033F.ModuleValue
        mv.TDindex = 1
        mv.KGOut = 1
        Assert.Equal("#01K0002" & vbCr, New IXTETOR9033F().SetKGasc(1, mv))
        Assert.Equal(2, New IXTETOR9033F().SetKGHex(1, mv)(9))
    End Sub

    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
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
        Using dev As New F("IXTETOR9033F@1")
            Dim frm = Open()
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
