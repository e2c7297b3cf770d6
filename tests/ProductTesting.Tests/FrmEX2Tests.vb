Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmEX2 (EX25463) as the program opens it (FrmDetails.InitEquip → FrmEX2.Show), one
''' test per job, against the device stand-in (9600 n,8,1 unless a test says otherwise).
''' </summary>
<Collection("LocalData")>
Public Class FrmEX2Tests

    Private Shared Function Open(model As String) As FrmEX2
        F.OpenProduct(model)
        Dim frm As New FrmEX2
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
        Using dev As New F("EX25463@7:2400:o")
            Dim frm = Open("EX25463")
            Try
                Click(frm, "BtnZNJC")
                Assert.True(F.WaitFor(Function() C(Of Label)(frm, "Lblinf").Text = "设备搜索成功", 30000))
                Assert.Equal("7", C(Of TextBox)(frm, "TxtAddr").Text)
                Assert.Equal("EX2-Z", C(Of Label)(frm, "LabelModeName").Text)
                Assert.Equal("o,8,1", LocalData.ComSettings)
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "读基本参数配置成功"))
                Assert.Equal({"2400", "o,8,1"}, {C(Of ComboBox)(frm, "CmbSetBTL").Text, C(Of ComboBox)(frm, "CmbSetVerfy").Text})
                C(Of TextBox)(frm, "TxtSetAddr").Text = "8"
                C(Of ComboBox)(frm, "CmbSetBTL").SelectedItem = "4800"
                C(Of ComboBox)(frm, "CmbSetVerfy").SelectedItem = "e,8,1"
                Click(frm, "BtnSetPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置基本电参数成功"))
                Click(frm, "BtnZNJC")
                Assert.True(F.WaitFor(Function() C(Of Label)(frm, "Lblinf").Text = "设备搜索成功", 30000))
                Assert.Equal({"8", "4800", "e,8,1"}, {C(Of TextBox)(frm, "TxtAddr").Text, CStr(LocalData.P_BTL), LocalData.ComSettings})
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheValues()
        Using dev As New F("EX25463@1")
            Dim frm = Open("EX25463")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "总无功电能") IsNot Nothing))
                Assert.Equal("220.000", Value(C(Of ListView)(frm, "LVDCS"), "电压"))
                Assert.Equal("0.660", Value(C(Of ListView)(frm, "LVDCS"), "有功功率"))
                Assert.Equal("1234.500", Value(C(Of ListView)(frm, "LvDN"), "正向有功总电能"))
                Dim row = New WorkLogicTest().DataQuery("select * from EX25463Real where 地址='1'").Rows(0)
                Assert.Equal("220.000", row("电压").ToString)
                Assert.StartsWith(Now.ToString("yyyy-MM-dd HH:"), row("采集时间").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ParametersAddressAndClockAreReadAndSet()
        Using dev As New F("EX25463@1")
            Dim frm = Open("EX25463")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "读基本参数配置成功"))
                Assert.Equal("9600", C(Of ComboBox)(frm, "CmbSetBTL").Text)
                Assert.Equal("500", C(Of TextBox)(frm, "TxtUpdateTime").Text)
                C(Of TextBox)(frm, "TxtSetAddr").Text = "300"
                Click(frm, "BtnSetPara")
                Assert.Contains("设备地址超出1～247范围", F.Messages)
                C(Of TextBox)(frm, "TxtSetAddr").Text = "1"
                C(Of TextBox)(frm, "TxtBGLight").Text = "30"
                Click(frm, "BtnSetPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置基本电参数成功"))
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() Status(frm) = "读基本参数配置成功"))
                Assert.False(C(Of CheckBox)(frm, "ChkWarnData").Checked)
                Click(frm, "BtnRead645Addr115")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "Txt645Addr").Text = "000012345678"))
                C(Of RadioButton)(frm, "RadioButton4").Checked = True ' 自定义时间: the boxes keep what is read
                Click(frm, "BtnReadTime208")
                Assert.True(F.WaitFor(Function() Status(frm) = "读时钟成功"))
                Assert.Equal("26", C(Of TextBox)(frm, "TxtYear").Text)
                Assert.Equal("08", C(Of TextBox)(frm, "TxtHour").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AlarmsRelaysAndSwitchesAreReadAndCleared()
        Using dev As New F("EX25463@1")
            Dim frm = Open("EX25463")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Click(frm, "BtnReadWarn")
                Dim lv = C(Of ListView)(frm, "LVWarn")
                Assert.True(F.WaitFor(Function() Status(frm) = "读越限显示成功"))
                Assert.Equal("报警", lv.Items(6).SubItems(2).Text)   ' 电压越上限
                Assert.Equal("报警", lv.Items(12).SubItems(2).Text)  ' 电流越下限
                Assert.Equal("正常", lv.Items(0).SubItems(2).Text)
                Click(frm, "Button1")
                Assert.True(F.WaitFor(Function() Status(frm) = "清除越限显示成功"))
                Click(frm, "BtnReadWarn")
                Assert.True(F.WaitFor(Function() lv.Items(6).SubItems(2).Text = "正常"))
                Click(frm, "BtnReadJDQ")
                Assert.True(F.WaitFor(Function() Status(frm) = "读开关量数据成功"))
                Assert.Equal("10", C(Of TextBox)(frm, "TxtCFYS").Text)
                Assert.Equal("500", C(Of TextBox)(frm, "TxtMC").Text)
                C(Of CheckBox)(frm, "ChkYX").Checked = False
                C(Of CheckBox)(frm, "ChkFW").Checked = False
                Click(frm, "BtnSetJDQ")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置继电器输出状态成功"))
                Click(frm, "BtnReadJDQ")
                Assert.True(F.WaitFor(Function() Status(frm) = "读开关量数据成功"))
                Assert.False(C(Of CheckBox)(frm, "ChkYX").Checked)
                Assert.True(C(Of CheckBox)(frm, "ChkDP").Checked)
                Assert.False(C(Of CheckBox)(frm, "ChkFW").Checked)
                Click(frm, "BtnReadSX")
                Assert.True(F.WaitFor(Function() Status(frm) = "读电量限值成功"))
                C(Of TextBox)(frm, "TxtWarnx50").Text = "190"
                C(Of TextBox)(frm, "TxtWarns54").Text = "1375"
                Click(frm, "BtnSetSX")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置电量限值成功"))
                C(Of TextBox)(frm, "TxtWarnx50").Text = ""
                Click(frm, "BtnReadSX")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtWarnx50").Text = "190"))
                Assert.Equal("1375.0000", C(Of TextBox)(frm, "TxtWarns54").Text)
                C(Of TabControl)(frm, "TabControl3").SelectedTab = C(Of TabPage)(frm, "TabPage7")
                Click(frm, "Button3")
                Assert.True(F.WaitFor(Function() Status(frm) = "读开关量输入状态成功"))
                Assert.True(C(Of PictureBox)(frm, "POutOn0").Visible)
                Assert.True(C(Of PictureBox)(frm, "POutOff1").Visible)
                F.Fire(C(Of PictureBox)(frm, "POutOff1"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置继电器输出成功"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EnergyIsReadAndClearedBehindThePassword()
        Using dev As New F("EX25463@1")
            Dim frm = Open("EX25463")
            Try
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                C(Of TextBox)(frm, "TxtPWD").Text = "IXTETOR9033A"
                Click(frm, "BtnSetPWD")
                Assert.True(C(Of Panel)(frm, "Panel1").Enabled)
                Click(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetDND1").Text = "12.3"))
                F.Fire(C(Of LinkLabel)(frm, "LblClearDN1"), "LinkClicked")
                Assert.True(F.WaitFor(Function() Status(frm) = "电量清零成功"))
                Click(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtSetDND1").Text = "0"))
                Assert.Equal("1234.5", C(Of TextBox)(frm, "TxtSetDND0").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EnergyTakesTheCurrentScaleWhenTheParametersTurnItOn()
        Dim ex As New EX25463
        ex.DealData(LocalData.AddCrc(New Byte() {1, 3, 16, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1}), 250, 5, 1, 1)
        Dim elec As Byte() = LocalData.AddCrc(New Byte() {1, 3, 24, 0, 0, &HA8, &HC0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0})
        Assert.StartsWith("5.000,kWh,", ex.DealData(elec, 250, 5, 1, 1).ValueHsh("正向有功总电能"))
        ex.DealData(LocalData.AddCrc(New Byte() {1, 3, 16, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0}), 250, 5, 1, 1)
    End Sub

    <Fact>
    Public Sub NetworkModuleIsReadOverTheTcpServer()
        Dim port As Integer = F.FreePort()
        Using dev As New F("EX25463@1", "--tcp", "127.0.0.1:" & port)
            Dim frm = Open("EX25463")
            Try
                Click(frm, "ButnStop")
                C(Of ComboBox)(frm, "CmbCommModel").SelectedItem = "TCP"
                C(Of TextBox)(frm, "TxtServerIP").Text = "127.0.0.1"
                C(Of TextBox)(frm, "TxtPort").Text = port.ToString
                Click(frm, "ButnStartServe")
                Assert.Equal("服务状态: 服务启动成功.", C(Of ToolStripStatusLabel)(frm, "TL1").Text)
                Dim selected = GetType(FrmEX2).GetField("SelectedID", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Assert.True(F.WaitFor(Function() Val(CStr(selected.GetValue(frm))) <> 0, 8000))
                C(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LVDCS"), "电压") = "220.000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AddressRangeSearchListsEachDeviceAndWaitsByTheTimer()
        Using dev As New F("EX25463@2", "EX25463@4")
            Dim frm = Open("EX25463")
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
