Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' Frm9015 (IXTETOR9015 / 9017 / 9018) as FrmDetails.InitEquip opens it, against the device stand-in
''' at address 1, 9600 n,8,1, in the form's default framing (ASCII).
''' </summary>
<Collection("LocalData")>
Public Class Frm9015Tests

    Private Shared Function Open(ShortName As String) As Frm9015
        F.OpenProduct(ShortName)
        Dim frm As New Frm9015
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub SearchFindsTheModule()
        Using dev As New F("IXTETOR9015@1")
            Dim frm = Open("IXTETOR9015")
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = "IXTETOR9015"))
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtAddr").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>单台设备智能搜索 while the port can't be opened: the error is shown and the search can be started again.</summary>
    <Fact>
    Public Sub SearchWithThePortUnavailable()
        Using dev As New F("IXTETOR9015@1")
            Dim frm = Open("IXTETOR9015")
            Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:1")
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.StartsWith("通讯状态: ", F.Ctl(Of Label)(frm, "Lblinf").Text)
                Assert.True(F.Ctl(Of Button)(frm, "BtnZNJC").Enabled)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoadThatStopsOnASettingSaysSo()
        Using dev As New F("IXTETOR9015@1")
            F.OpenProduct("IXTETOR9015")
            LocalData.EquipData.ModbtlIndex = 5 ' one past the five baud rates of the row
            Dim frm As New Frm9015
            frm.Show()
            Try
                Assert.NotEmpty(F.Messages)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RangeThenManualReadShowAndStoreTheChannels()
        Using dev As New F("IXTETOR9015@1")
            Dim frm = Open("IXTETOR9015")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadUI"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtU0").Text = "5"))
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(11).SubItems.Count > 2 AndAlso lv.Items(11).SubItems(2).Text = "6.000"))
                Assert.Equal("0.500", lv.Items(0).SubItems(2).Text)
                Dim row = New WorkLogicTest().DataQuery("select * from IXTETOR9015Real where 地址='1'").Rows(0)
                Assert.Equal("6.000", row("通道11").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CyclingGatherSendsTheSecondAsciiRequestOnce()
        Using dev As New F("IXTETOR9015@1")
            Dim frm = Open("IXTETOR9015")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Ctl(Of CheckBox)(frm, "CheckXunHuan").Checked = True
                Dim log = ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1
                log.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartGather"), "Click")
                Assert.True(F.WaitFor(Function() log.Text.Contains("TX:#01U"), 15000))
                F.Fire(F.Ctl(Of Button)(frm, "BtnStopGather"), "Click")
                Assert.Single(Split(log.Text, "TX:#01U").Skip(1))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ParameterReadFillsTheSettings()
        Using dev As New F("IXTETOR9015@1")
            Dim frm = Open("IXTETOR9015")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "1"))
                Assert.Equal("9600", F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text)
                Dim upd = F.Ctl(Of TextBox)(frm, "TxtUpdateTime")
                Assert.Equal("100", upd.Text)
                upd.Text = "200"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPara"), "Click")
                upd.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() upd.Text = "200"))
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = 2
                upd.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() upd.Text = "200"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData("IXTETOR9015", 1, "0.500")>
    <InlineData("IXTETOR9017", 1, "0.100")>
    <InlineData("IXTETOR9017", 2, "0.100")>
    <InlineData("IXTETOR9018", 1, "12.340")>
    <InlineData("IXTETOR9018", 2, "12.340")>
    Public Sub OtherFramingsSearchAndRead(model As String, protocol As Integer, channel0 As String)
        Using dev As New F(model & "@1")
            Dim frm = Open(model)
            Try
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = protocol
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = model))
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                If model = "IXTETOR9015" Then
                    F.Fire(F.Ctl(Of Button)(frm, "BtnReadUI"), "Click")
                    Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtU0").Text = "5"))
                End If
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(0).SubItems.Count > 2 AndAlso lv.Items(0).SubItems(2).Text = channel0))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(2)>
    Public Sub Module9018ChannelBaseValueAndAlarmLimitLandWhereAsked(protocol As Integer)
        Using dev As New F("IXTETOR9018@1")
            Dim frm = Open("IXTETOR9018")
            Try
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = protocol
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Dim td = F.Ctl(Of ComboBox)(frm, "CmbTD")
                td.SelectedIndex = 2
                Dim ds = F.Ctl(Of TextBox)(frm, "TxtTDDS2")
                ds.Text = "12"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetDS"), "Click")
                ds.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDS"), "Click")
                Assert.True(F.WaitFor(Function() ds.Text = "12"))
                Assert.Equal(2, td.SelectedIndex)
                Dim up = F.Ctl(Of TextBox)(frm, "TxtWarnUP"), down = F.Ctl(Of TextBox)(frm, "TxtWarnDown")
                up.Text = ""
                down.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadWarnUP"), "Click")
                Assert.True(F.WaitFor(Function() Val(up.Text) = 50))
                Assert.Equal("", down.Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Module9018TypesAreShownAndSet()
        Using dev As New F("IXTETOR9018@1")
            Dim frm = Open("IXTETOR9018")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Dim yqj = F.Ctl(Of ComboBox)(frm, "CmbYQJ5")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadYQJ"), "Click")
                Assert.True(F.WaitFor(Function() yqj.Text = "3"))
                yqj.SelectedIndex = 7
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetYQJ"), "Click")
                yqj.SelectedIndex = -1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadYQJ"), "Click")
                Assert.True(F.WaitFor(Function() yqj.Text = "7"))
                Dim up = F.Ctl(Of TextBox)(frm, "TxtWarnUP")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadWarnUP"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ComboBox)(frm, "CmbWarnType").Text = "1" AndAlso up.Text = "50"))
                up.Text = "45.5"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetWarnUP"), "Click")
                up.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadWarnUP"), "Click")
                Assert.True(F.WaitFor(Function() up.Text = "45.5"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Module9018RepliesAreParsedToo()
        Using dev As New F("IXTETOR9018@1")
            Dim frm = Open("IXTETOR9018")
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = "IXTETOR9018"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Using dev As New F("IXTETOR9015@1")
            Dim frm = Open("IXTETOR9015")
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

    ''' <summary>Entering the test tabs in single mode with an address that is not a number: told, kept on the first tab, and the address is taken once it is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Using dev As New F("IXTETOR9015@1")
            Dim frm = Open("IXTETOR9015")
            Try
                F.Ctl(Of TextBox)(frm, "TxtAddr").Text = "1x"
                F.Messages.Clear()
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Assert.Single(F.Messages)
                Assert.Equal(0, F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex)
                F.Ctl(Of TextBox)(frm, "TxtAddr").Text = "1"
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Assert.Equal(1, LocalData.ModAddr(0))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

End Class
