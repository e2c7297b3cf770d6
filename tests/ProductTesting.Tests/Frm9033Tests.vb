Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' Frm9033 (IXTETOR9033A) as FrmDetails.InitEquip opens it, against the device stand-in: one
''' IXTETOR9033A at address 1, 9600 n,8,1, in the form's ModBus协议 framing.
''' </summary>
<Collection("LocalData")>
Public Class Frm9033Tests

    Private Shared Function Open() As Frm9033
        F.OpenProduct("IXTETOR9033A")
        Dim frm As New Frm9033
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub SearchFindsTheMeter()
        Using dev As New F("IXTETOR9033A@1")
            Dim frm = Open()
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = "IXTETOR9033A"))
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtAddr").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoadThatStopsOnASettingSaysSo()
        Using dev As New F("IXTETOR9033A@1")
            F.OpenProduct("IXTETOR9033A")
            LocalData.EquipData.ModbtlIndex = 5 ' one past the five baud rates of the row
            Dim frm As New Frm9033
            frm.Show()
            Try
                Assert.NotEmpty(F.Messages)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadIsScaledByTheRangeAndStored()
        Using dev As New F("IXTETOR9033A@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Ctl(Of TextBox)(frm, "TxtU0").Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadUI"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtU0").Text = "250"))
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(0).SubItems.Count > 2 AndAlso lv.Items(0).SubItems(2).Text = "220.000"))
                Assert.Equal("1567.500", lv.Items(6).SubItems(2).Text)
                Dim row = New WorkLogicTest().DataQuery("select * from IXTETOR9033AReal where 地址='1'").Rows(0)
                Assert.Equal("2.500", row("A相电流").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub HexFramingSearchesReadsAndClearsEnergy()
        Using dev As New F("IXTETOR9033A@1")
            Dim frm = Open()
            Try
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = "IXTETOR9033A"))
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(0).SubItems.Count > 2 AndAlso lv.Items(0).SubItems(2).Text = "220.000"))
                Dim dn0 = F.Ctl(Of TextBox)(frm, "TxtDN0")
                Assert.Equal("123.46", dn0.Text)
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "SDLC9033"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                F.Fire(F.Ctl(Of LinkLabel)(frm, "LblClearDN0"), "LinkClicked")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDN"), "Click")
                Assert.True(F.WaitFor(Function() dn0.Text = "0"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ParameterReadFillsTheSettings()
        Using dev As New F("IXTETOR9033A@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "1"))
                Assert.Equal("9600", F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text)
                Assert.Equal("1000", F.Ctl(Of TextBox)(frm, "TxtUpdateTime").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData(1, "BtnSetAddrHex")>
    <InlineData(2, "BtnSetPara")>
    Public Sub AddressIsSetAndTheMeterIsFoundThere(protocol As Integer, button As String)
        Using dev As New F("IXTETOR9033A@1")
            Dim frm = Open()
            Try
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = protocol
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Dim addr = F.Ctl(Of TextBox)(frm, "TxtSetAddr")
                Assert.True(F.WaitFor(Function() addr.Text = "1"))
                addr.Text = "5"
                F.Fire(F.Ctl(Of Button)(frm, button), "Click")
                F.WaitFor(Function() False, 1500) ' the user's pause before searching again
                If protocol = 1 Then Assert.Equal("5", F.Ctl(Of ComboBox)(frm, "CmbDtAddr").Text)
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 0
                F.Ctl(Of TextBox)(frm, "TxtAddr").Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtAddr").Text = "5"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AsciiBaudIsSetAndReadBack()
        Using dev As New F("IXTETOR9033A@1")
            Dim frm = Open()
            Try
                F.Ctl(Of ComboBox)(frm, "CmbProtocol").SelectedIndex = 0
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "1"
                Dim btl = F.Ctl(Of ComboBox)(frm, "CmbSetBTL")
                btl.Text = "4800"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPara"), "Click")
                F.WaitFor(Function() False, 1500)
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 0
                F.Ctl(Of Label)(frm, "LabelModeName").Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = "IXTETOR9033A", 20000))
                Assert.Equal(4800, LocalData.P_BTL)
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                btl.SelectedIndex = -1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() btl.Text = "4800"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ParametersAreReadAfterGatheringInTurn()
        Using dev As New F("IXTETOR9033A@1", "IXTETOR9033A@2")
            Dim frm = Open()
            Try
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtStartAddr").Text = "1"
                F.Ctl(Of TextBox)(frm, "TxtStopAddr").Text = "3"
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartSearch"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ListView)(frm, "LVAddr").Items.Count = 2, 15000))
                F.Fire(F.Ctl(Of Button)(frm, "BtnStopSearch"), "Click")
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Ctl(Of CheckBox)(frm, "CheckXunHuan").Checked = True
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartGather"), "Click")
                Dim cmb = F.Ctl(Of ComboBox)(frm, "CmbDtAddr")
                F.WaitFor(Function() cmb.SelectedIndex = 1, 15000) ' the second meter read: the turn is over
                F.Fire(F.Ctl(Of Button)(frm, "BtnStopGather"), "Click")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "读配置成功"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EnergyIsReadAndClearedBehindThePassword()
        Using dev As New F("IXTETOR9033A@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "SDLC9033"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                Assert.True(F.Ctl(Of Panel)(frm, "Panel1").Enabled)
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDN"), "Click")
                Dim dn0 = F.Ctl(Of TextBox)(frm, "TxtDN0")
                Assert.True(F.WaitFor(Function() dn0.Text = "123.46"))
                Assert.Equal("123.460", F.Ctl(Of ListView)(frm, "LvDN").Items(0).SubItems(2).Text)
                F.Fire(F.Ctl(Of LinkLabel)(frm, "LblClearDN0"), "LinkClicked")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDN"), "Click")
                Assert.True(F.WaitFor(Function() dn0.Text = "0"))
                Assert.Equal("1.25", F.Ctl(Of TextBox)(frm, "TxtDN1").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Entering the test tabs in single mode with an address that is not a number: told, kept on the first tab, and the address is taken once it is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Using dev As New F("IXTETOR9033A@1")
            Dim frm = Open()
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
