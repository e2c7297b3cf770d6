Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmEX8 (EX82, EX84) as the program opens it (FrmDetails.InitEquip → FrmEX8.Show), one
''' test per job, against the device stand-in (9600 n,8,1 unless a test says otherwise).
''' </summary>
<Collection("LocalData")>
Public Class FrmEX8Tests

    Private Shared Function Open(model As String) As FrmEX8
        F.OpenProduct(model)
        Dim frm As New FrmEX8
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

    <Theory>
    <InlineData("EX82")>
    <InlineData("EX84")>
    Public Sub SingleSearchSweepsBaudAndParityAndShowsTheEnhancedTabs(model As String)
        Using dev As New F(model & "@9:19200:n")
            Dim frm = Open(model)
            Try
                Click(frm, "BtnZNJC")
                Assert.True(F.WaitFor(Function() C(Of Label)(frm, "Lblinf").Text = "设备搜索成功", 30000))
                Assert.Equal("9", C(Of TextBox)(frm, "TxtAddr").Text)
                Assert.Equal("EX8增强型", C(Of Label)(frm, "LblModType").Text)
                Assert.Equal(19200, LocalData.P_BTL)
                Assert.Equal(5, C(Of TabControl)(frm, "TabControl3").TabPages.Count)
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "读配置参数成功"))
                Assert.Equal("19200", C(Of ComboBox)(frm, "CmbSetBTL").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheValues()
        Using dev As New F("EX82@1")
            Dim frm = Open("EX82")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能") IsNot Nothing))
                Assert.Equal("220.000", Value(C(Of ListView)(frm, "LVDCS"), "相电压V1"))
                Assert.Equal("1234.500", Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能"))
                Dim row = New WorkLogicTest().DataQuery("select * from EX82Real where 地址='1'").Rows(0)
                Assert.Equal("220.000", row("相电压V1").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ParametersClockAndEnergyBehindThePassword()
        Using dev As New F("EX82@1")
            Dim frm = Open("EX82")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetAddr").Text = "1"))
                C(Of RadioButton)(frm, "RadioButton4").Checked = True ' 自定义时间: the boxes keep what is read
                Click(frm, "BtnReadTime208")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtYear").Text = "26"))
                Assert.Equal("08", C(Of TextBox)(frm, "TxtHour").Text)
                C(Of TextBox)(frm, "TxtYear").Text = "25"
                Click(frm, "BtnSetTime208")
                Assert.True(F.WaitFor(Function() Status(frm) = "时钟设定成功"))
                Click(frm, "BtnReadTime208")
                Assert.True(F.WaitFor(Function() Status(frm) = "时钟读取成功"))
                Assert.Equal("25", C(Of TextBox)(frm, "TxtYear").Text)
                C(Of TextBox)(frm, "TxtPWD").Text = "IXTETOR9033A"
                Click(frm, "BtnSetPWD")
                Assert.True(C(Of Panel)(frm, "PElec").Enabled)
                Click(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetDND0").Text = "1,234.5000"))
                C(Of ComboBox)(frm, "CmbDNType").SelectedIndex = 1
                Click(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetDND0").Text = "100.1000"))
                C(Of TextBox)(frm, "TxtSetAddr").Text = "8"
                C(Of ComboBox)(frm, "CmbSetBTL").SelectedItem = "4800"
                Click(frm, "BtnSetPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "配置参数成功"))
                C(Of TextBox)(frm, "TxtSetAddr").Text = ""
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetAddr").Text = "8"))
                Assert.Equal("4800", C(Of ComboBox)(frm, "CmbSetBTL").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub QualityAnglesStatisticsAndSwitchesAreRead()
        Using dev As New F("EX84@1")
            Dim frm = Open("EX84")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Click(frm, "BtnReadXWJ")
                Assert.True(F.WaitFor(Function() Status(frm) = "读相位角成功"))
                Assert.Equal("120.00度", C(Of TextBox)(frm, "TxtXWJ1").Text)
                Click(frm, "Button5")
                Assert.True(F.WaitFor(Function() Status(frm) = "读最小值成功"))
                Assert.True(C(Of ListView)(frm, "LVMax").Items.Count >= 17)
                Click(frm, "BtnReadRateTime")
                Assert.True(F.WaitFor(Function() Status(frm).StartsWith("读费率时段")))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TariffPeriodIsSetAndReadInBcd()
        Using dev As New F("EX84@1")
            Dim frm = Open("EX84")
            Try
                Dim period = C(Of ComboBox)(frm, "CmbTime")
                Dim hour = C(Of ComboBox)(frm, "CmbRateHour")
                period.SelectedIndex = 3
                hour.SelectedIndex = 21
                Click(frm, "BtnSetRateTime")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置费率时段成功"))
                Dim hours As New List(Of Integer)
                For Each p In {0, 2, 3}
                    period.SelectedIndex = p
                    Click(frm, "BtnReadRateTime")
                    Assert.True(F.WaitFor(Function() Status(frm) = "读费率时段成功"))
                    hours.Add(hour.SelectedIndex)
                Next
                Assert.Equal({6, 10, 21}, hours)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub HarmonicsStatisticsAndAlarmLogAreTheModules()
        Using dev As New F("EX82@1")
            Dim frm = Open("EX82")
            Try
                Click(frm, "BtnReadElecQ")
                Assert.True(F.WaitFor(Function() Status(frm) = "读电流谐波成功"))
                Assert.Equal("02.000%", C(Of ListView)(frm, "LVXBU").Items(0).SubItems(3).Text) ' V1, 3rd
                Dim u1 = Function() C(Of ListView)(frm, "LVMax").Items(0).SubItems
                Click(frm, "Button5")
                Assert.True(F.WaitFor(Function() Status(frm) = "读最小值成功"))
                Assert.Equal({"224.4", "2026", "14"}, {u1()(2).Text, u1()(3).Text, u1()(6).Text})
                Click(frm, "Button6")
                Assert.True(F.WaitFor(Function() Status(frm) = "清除最大值最小值成功"))
                Click(frm, "Button5")
                Assert.True(F.WaitFor(Function() Status(frm) = "读最小值成功"))
                Assert.Equal({"220", "8"}, {u1()(2).Text, u1()(6).Text})
                Click(frm, "Button7")
                Assert.True(F.WaitFor(Function() Status(frm) = "读报警记录成功"))
                Dim rec = C(Of ListView)(frm, "LVBJ").Items(0).SubItems
                Assert.Equal({"260", "9", "建立"}, {rec(3).Text, rec(7).Text, rec(10).Text})
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub APhaseVoltageLimitWhoseScaledValueRoundsUpIsSent()
        Dim mv As New EX8SwitchOut2Driver.ModuleValue
        For i As Integer = 0 To 8
            mv.WarnStart(i) = "0"
            mv.WarnKG2(i) = "0"
            mv.WarnKG3(i) = "0"
            mv.WarnPara(i) = "0"
            mv.WarnSX(i) = "0"
            mv.WarnData(i) = "0"
        Next
        mv.WarnTime = "300"
        mv.U0 = 220
        mv.WarnPara(0) = "1"
        mv.WarnData(0) = "5.63"
        Dim frame As Byte() = New EX8SwitchOut2Driver().SetWarnSet(1, mv)
        Assert.Equal(CByte(1), frame(19))
        Assert.Equal(CByte(0), frame(20))
    End Sub

    <Fact>
    Public Sub AddressRangeSearchListsEachDeviceAndWaitsByTheTimer()
        Using dev As New F("EX82@2", "EX82@4")
            Dim frm = Open("EX82")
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

End Class
