Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' Frm9011D (IXTETOR9011D, IXTETOR9033D, IXTETOR9133A, IXTETOR9133AT1, IXTETOR9133DP) as
''' FrmDetails.InitEquip opens it, against the device stand-in at 9600 n,8,1 (Modbus RTU).
''' </summary>
<Collection("LocalData")>
Public Class Frm9011DTests

    Private Shared Function Open(ShortName As String) As Frm9011D
        F.OpenProduct(ShortName)
        Dim frm As New Frm9011D
        frm.Show()
        Return frm
    End Function

    ''' <summary>Brings the tab pages that hold the control to the front, as a user would.</summary>
    Private Shared Sub Reveal(c As Control)
        Dim p As Control = c.Parent
        Do While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        Loop
    End Sub

    Private Shared Sub Click(frm As Form, Name As String)
        F.Fire(F.Ctl(Of Control)(frm, Name), "Click")
    End Sub

    <Fact>
    Public Sub SearchFillsAddressRangeAndRatios()
        Using dev As New F("IXTETOR9011D@1")
            Dim frm = Open("IXTETOR9011D")
            Try
                F.Ctl(Of TextBox)(frm, "TxtU0").Text = ""
                Click(frm, "BtnZNJC")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtU0").Text = "250"))
                Assert.Equal("5", F.Ctl(Of TextBox)(frm, "TxtI0").Text)
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtAddr").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoadThatStopsOnASettingSaysSo()
        Using dev As New F("IXTETOR9011D@1")
            F.OpenProduct("IXTETOR9011D")
            LocalData.EquipData.ModbtlIndex = 5 ' one past the five baud rates of the row
            Dim frm As New Frm9011D
            frm.Show()
            Try
                Assert.NotEmpty(F.Messages)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsValuesAndEnergy()
        Using dev As New F("IXTETOR9011D@1")
            Dim frm = Open("IXTETOR9011D")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnManual")
                Dim dn = F.Ctl(Of ListView)(frm, "LvDN")
                Assert.True(F.WaitFor(Function() dn.Items(0).SubItems.Count > 2 AndAlso dn.Items(0).SubItems(2).Text <> ""))
                Assert.Equal("220.000", F.Ctl(Of ListView)(frm, "LVDCS").Items(0).SubItems(2).Text)
                Assert.Equal("电压", New WorkLogicTest().DataQuery("select * from IXTETOR9011DReal where 地址='1'").Columns(5).ColumnName)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Meter9133AReadsValuesHarmonicsAndStoresByParameterType()
        Using dev As New F("IXTETOR9133A@1")
            Dim frm = Open("IXTETOR9133A")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnManual")
                Dim xb = F.Ctl(Of ListView)(frm, "LvDlzz")
                Assert.True(F.WaitFor(Function() xb.Items(1).SubItems.Count > 2 AndAlso xb.Items(1).SubItems(2).Text = "100.00", 15000))
                Assert.Equal("220.100", F.Ctl(Of ListView)(frm, "LVDCS").Items(1).SubItems(2).Text)
                Dim row = New WorkLogicTest().DataQuery("select * from IXTETOR9133AReal where 地址='1'").Rows(0)
                Assert.Equal("瞬时值", row("参数类型").ToString)
                Assert.Equal("381.200", row("AB相电压").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BasicParametersAreRead()
        Using dev As New F("IXTETOR9133A@1")
            Dim frm = Open("IXTETOR9133A")
            Try
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtDemandMeterTime").Text = "15"))
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text)
                Assert.Equal("9600", F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RelayFlagsAndAlarmLimitsAreRead()
        Using dev As New F("IXTETOR9033D@1")
            Dim frm = Open("IXTETOR9033D")
            Try
                Click(frm, "BtnReadJDQ")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtCFYS").Text = "10"))
                Assert.Equal("5", F.Ctl(Of TextBox)(frm, "TxtFWYS").Text)
                Click(frm, "BtnReadSX1")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtWarnS10").Text = "242"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AlarmLimitsOf9011DAreReadAndSetWithTheFrequencyRow()
        Using dev As New F("IXTETOR9011D@1")
            Dim frm = Open("IXTETOR9011D")
            Try
                Dim freq = F.Ctl(Of TextBox)(frm, "TxtWarns56")
                Click(frm, "BtnReadSX")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtWarns50").Text = "242"))
                Assert.Equal("55", freq.Text)
                freq.Text = "52.5"
                Click(frm, "BtnSetSX")
                freq.Text = ""
                Click(frm, "BtnReadSX")
                Assert.True(F.WaitFor(Function() freq.Text = "52.5"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AlarmsOf9011DAreCleared()
        Using dev As New F("IXTETOR9011D@1")
            Dim frm = Open("IXTETOR9011D")
            Try
                Dim lv = F.Ctl(Of ListView)(frm, "LVWarn")
                Click(frm, "BtnReadWarn")
                Assert.True(F.WaitFor(Function() lv.Items.Count > 7 AndAlso lv.Items(7).SubItems(2).Text = "报警"))
                Click(frm, "Button1")
                Click(frm, "BtnReadWarn")
                Assert.True(F.WaitFor(Function() lv.Items(7).SubItems(2).Text = "正常"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CurrentAlarmsOf9033DAreListedOnTheirPhase()
        Using dev As New F("IXTETOR9033D@1")
            Dim frm = Open("IXTETOR9033D")
            Try
                ' Bit 7 of the upper-limit word: the A-phase current, as in the relay flags' order.
                Dim Arr() As Byte = LocalData.AddCrc(New Byte() {1, 6, 0, &H64, 0, &H80})
                LocalData.SerialPort1.Write(Arr, 0, Arr.Length)
                F.WaitFor(Function() False, 500)
                Click(frm, "BtnReadWarn")
                Dim lv = F.Ctl(Of ListView)(frm, "LVWarn")
                Assert.True(F.WaitFor(Function() lv.Items.Count = 46 AndAlso lv.Items(7).SubItems(2).Text = "报警"))
                Assert.Equal("电流Ia越上限检测", lv.Items(7).SubItems(1).Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OverLimitAlarmsAreListed()
        Using dev As New F("IXTETOR9133A@1")
            Dim frm = Open("IXTETOR9133A")
            Try
                Click(frm, "BtnReadWarn")
                Dim lv = F.Ctl(Of ListView)(frm, "LVWarn")
                Assert.True(F.WaitFor(Function() lv.Items.Count = 46))
                Assert.Equal("报警", lv.Items(4).SubItems(2).Text)
                Assert.Equal("正常", lv.Items(5).SubItems(2).Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SwitchInputsAndOutputsShowTheirState()
        Using dev As New F("IXTETOR9011D@1")
            Dim frm = Open("IXTETOR9011D")
            Try
                Dim onIn1 = F.Ctl(Of PictureBox)(frm, "PINOn1")
                Reveal(onIn1)
                Click(frm, "Button3")
                Assert.True(F.WaitFor(Function() onIn1.Visible))
                Assert.False(F.Ctl(Of PictureBox)(frm, "PINOn0").Visible)
                Assert.True(F.Ctl(Of PictureBox)(frm, "POutOn0").Visible)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SwitchOutputClickTurnsItOff()
        Using dev As New F("IXTETOR9011D@1")
            Dim frm = Open("IXTETOR9011D")
            Try
                Dim onOut0 = F.Ctl(Of PictureBox)(frm, "POutOn0")
                Reveal(onOut0)
                Click(frm, "Button3")
                Assert.True(F.WaitFor(Function() onOut0.Visible))
                Click(frm, "POutOn0")
                Assert.True(F.WaitFor(Function() F.Ctl(Of PictureBox)(frm, "POutOff0").Visible AndAlso Not onOut0.Visible))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AnalogSetValuesThenRemoteOutputAreSetAndReadBack()
        Using dev As New F("IXTETOR9011D@1")
            Dim frm = Open("IXTETOR9011D")
            Try
                Reveal(F.Ctl(Of Panel)(frm, "Pdcs"))
                Click(frm, "BtnReadYT")
                Dim aoo = F.Ctl(Of ComboBox)(frm, "CmbAOO")
                Assert.True(F.WaitFor(Function() aoo.SelectedIndex = 1))
                Dim amax = F.Ctl(Of TextBox)(frm, "TxtAMAX")
                Dim amin = F.Ctl(Of TextBox)(frm, "TxtAMIN")
                amax.Text = "200"
                amin.Text = "20"
                Click(frm, "BtnSetMode")
                F.WaitFor(Function() False, 1500) ' the user's pause: the set sends and does not wait
                Click(frm, "BtnReadMODE")
                Assert.True(F.WaitFor(Function() amax.Text = "200" AndAlso amin.Text = "20"))
                aoo.SelectedIndex = 0
                Click(frm, "BtnSetYT")
                Dim init = F.Ctl(Of TextBox)(frm, "TxtYTOutInit")
                Dim out = F.Ctl(Of TextBox)(frm, "TxtYTOut")
                Assert.True(F.WaitFor(Function() init.Visible AndAlso init.Enabled))
                init.Text = "8"
                out.Text = "12"
                Click(frm, "BtnSetYTOut")
                Click(frm, "BtnReadYTOut")
                Assert.True(F.WaitFor(Function() init.Text = "8" AndAlso out.Text = "12"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AnalogOutputModeShowsThe4To20mAPanel()
        Using dev As New F("IXTETOR9011D@1")
            Dim frm = Open("IXTETOR9011D")
            Try
                Dim pdcs = F.Ctl(Of Panel)(frm, "Pdcs")
                Reveal(pdcs)
                Click(frm, "BtnReadYT")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ComboBox)(frm, "CmbAOO").SelectedIndex = 1))
                Assert.True(pdcs.Visible)
                Assert.Equal("V", F.Ctl(Of Label)(frm, "LblDCSdw").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AnalogSetValuesOf9033DInAPowerModeReadBackAsSet()
        Using dev As New F("IXTETOR9033D@1")
            Dim frm = Open("IXTETOR9033D")
            Try
                Reveal(F.Ctl(Of Panel)(frm, "Pdcs"))
                Dim aoo = F.Ctl(Of ComboBox)(frm, "CmbAOO")
                aoo.SelectedIndex = 7
                Click(frm, "BtnSetYT")
                Assert.True(F.WaitFor(Function() aoo.SelectedIndex = 7))
                Dim amax = F.Ctl(Of TextBox)(frm, "TxtAMAX")
                Dim amin = F.Ctl(Of TextBox)(frm, "TxtAMIN")
                amax.Text = "3"
                amin.Text = "1"
                Click(frm, "BtnSetMode")
                F.WaitFor(Function() False, 1500) ' the user's pause: the set sends and does not wait
                Click(frm, "BtnReadMODE")
                Assert.True(F.WaitFor(Function() amax.Text <> "" AndAlso amin.Text <> ""))
                Assert.Equal(3.0, Val(amax.Text), 3)
                Assert.Equal(1.0, Val(amin.Text), 3)
                ' The mode read back names the power unit beside the full scale.
                Click(frm, "BtnReadYT")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LblDCSdw").Text = "kW"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RangeSearchThenRatiosOfAllFound9133DP()
        Using dev As New F("IXTETOR9133DP@1", "IXTETOR9133DP@2")
            Dim frm = Open("IXTETOR9133DP")
            Try
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtStartAddr").Text = "1"
                F.Ctl(Of TextBox)(frm, "TxtStopAddr").Text = "5"
                Click(frm, "BtnStartSearch")
                Dim lv = F.Ctl(Of ListView)(frm, "LVAddr")
                Assert.True(F.WaitFor(Function() lv.Items.Count = 2, 15000))
                Click(frm, "BtnStopSearch")
                Assert.Equal("IXTETOR9133DP", lv.Items(1).SubItems(8).Text)
                Click(frm, "Button5")
                Assert.True(F.WaitFor(Function() lv.Items(1).SubItems(5).Text = "1"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EnergyIsReadAndSetBehindThePassword()
        Using dev As New F("IXTETOR9133DP@1")
            Dim frm = Open("IXTETOR9133DP")
            Try
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "SDLC9033"
                Click(frm, "BtnSetPWD")
                Assert.True(F.Ctl(Of Panel)(frm, "Panel1").Enabled)
                Click(frm, "BtnReadDND")
                Dim dn0 = F.Ctl(Of TextBox)(frm, "TxtSetDND0")
                Assert.True(F.WaitFor(Function() dn0.Text = FormatNumber(1234.56, 3)))
                Dim dn1 = F.Ctl(Of TextBox)(frm, "TxtSetDND1")
                dn1.Text = "20"
                Click(frm, "BtnSetDN")
                dn1.Text = ""
                Click(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() dn1.Text = FormatNumber(20, 3)))
                Assert.Equal(FormatNumber(1234.56, 3), dn0.Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

End Class
