Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmEX8610 as the program opens it (FrmDetails.InitEquip → FrmEX8610.Show; its Load opens the
''' first serial port at 9600 n,8,1), against the device stand-in.
''' </summary>
<Collection("LocalData")>
Public Class FrmEX8610Tests

    Private Shared Function Open() As FrmEX8610
        F.OpenProduct("EX8610")
        Dim frm As New FrmEX8610
        frm.Show()
        Return frm
    End Function

    Private Shared Function Cell(lv As ListView, Name As String) As String
        For Each it As ListViewItem In lv.Items
            If it.SubItems(1).Text = Name AndAlso it.SubItems.Count > 2 Then Return it.SubItems(2).Text
        Next
        Return ""
    End Function

    Private Shared Function TL2(frm As Form) As String
        Return F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text
    End Function

    Private Shared Sub Press(frm As Form, Name As String)
        Dim b As Control = F.Ctl(Of Control)(frm, Name)
        FrmEX833Tests.ShowPage(b)
        F.Fire(b, "Click")
    End Sub

    <Fact>
    Public Sub SearchFindsTheMeterAndAManualReadIsShownAndStored()
        Using dev As New F("EX8610@9:19200:o")
            Dim frm As FrmEX8610 = Open()
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtAddr").Text = "9", 30000))
                Assert.Equal("电力监控仪表", F.Ctl(Of Label)(frm, "LblModType").Text)
                Assert.Equal("电力监控仪表", F.Ctl(Of Label)(frm, "LblSbLx").Text)
                Assert.Equal("V01.00", F.Ctl(Of Label)(frm, "LblVersion").Text)
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Press(frm, "BtnManual")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() Cell(lv, "A相电压Ua") <> ""))
                Dim t = New WorkLogicTest().DataQuery("select * from EX8610Real where 地址='9'")
                Assert.Equal(Cell(lv, "A相电压Ua"), t.Rows(0)("A相电压Ua").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PowerQualityClockAndMaxMinAreRead()
        Using dev As New F("EX8610@1")
            Dim frm As FrmEX8610 = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Press(frm, "BtnReadElecQ")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ListView)(frm, "LVXBI3").Items.Count = 25, 20000))
                Assert.Equal("02.100%", F.Ctl(Of Label)(frm, "Lblxb0").Text)
                F.Ctl(Of RadioButton)(frm, "RadioButton4").Checked = True
                Dim Clock() As String = {"TxtYear", "25", "TxtMonth", "03", "TxtDay", "09", "TxtHour", "07", "TxtMinute", "30", "TxtSecond", "00"}
                For i As Integer = 0 To 10 Step 2
                    F.Ctl(Of TextBox)(frm, Clock(i)).Text = Clock(i + 1)
                Next
                Press(frm, "BtnSetTime208")
                Assert.True(F.WaitFor(Function() TL2(frm) = "设置时钟成功"))
                F.Ctl(Of TextBox)(frm, "TxtYear").Text = ""
                Press(frm, "BtnReadTime208")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取时钟成功"))
                Assert.Equal("25", F.Ctl(Of TextBox)(frm, "TxtYear").Text)
                Press(frm, "Button5")
                Dim lmin = F.Ctl(Of ListView)(frm, "LVMin")
                Assert.True(F.WaitFor(Function() lmin.Items.Count = 17 AndAlso lmin.Items(16).SubItems.Count > 2, 15000))
                Assert.Equal("U1", F.Ctl(Of ListView)(frm, "LVMax").Items(0).SubItems(1).Text)
                Assert.Equal("15", F.Ctl(Of ListView)(frm, "LVMax").Items(8).SubItems(5).Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EnergyIsReadAndClearedBehindThePasswordAndRatesAreRead()
        Using dev As New F("EX8610@1")
            Dim frm As FrmEX8610 = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Press(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtSetDND0").Text = "10000.000"))
                F.Ctl(Of ComboBox)(frm, "CmbDNType").SelectedIndex = 1
                Press(frm, "BtnReadDND")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtSetDND1").Text = "2000.000"))
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "0000"
                Press(frm, "BtnSetPWD")
                Assert.False(F.Ctl(Of LinkLabel)(frm, "LblClearDN0").Enabled)
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "PELBEVAN9033"
                Press(frm, "BtnSetPWD")
                F.Fire(F.Ctl(Of LinkLabel)(frm, "LblClearDN0"), "LinkClicked")
                Assert.True(F.WaitFor(Function() TL2(frm) = "电能清零成功"))
                Press(frm, "BtnReadRateTime")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取费率时段成功"))
                Assert.Equal("6", F.Ctl(Of ComboBox)(frm, "CmbRateHour").Text)
                Press(frm, "BtnRWRateElec")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取费率电能成功"))
                Assert.Equal("115.7407", F.Ctl(Of TextBox)(frm, "TxtRateElec0").Text)
                Press(frm, "BtnReadElec")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtElec0").Text = "115.7407"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SwitchesRelaysLimitsAndOverLimitFlagsAreRead()
        Using dev As New F("EX8610@1")
            Dim frm As FrmEX8610 = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Press(frm, "Button3")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取开关量成功" AndAlso F.Ctl(Of PictureBox)(frm, "POutOn0").Visible))
                Assert.True(F.Ctl(Of PictureBox)(frm, "PINOn0").Visible)
                Press(frm, "BtnReadSX")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtWarnx16").Text <> "", 15000))
                Assert.Equal("15", F.Ctl(Of TextBox)(frm, "TxtWarn0").Text)
                Press(frm, "BtnReadJDQ")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取继电器参数成功"))
                Press(frm, "CmdReadYX")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取越限标志成功"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ARelayReadIsWrittenBackWhole()
        Dim frame As Byte() = LocalData.AddCrc(New Byte() {1, 3, 10, 0, 3, 0, 0, 0, 5, 0, 3, 0, 2})
        Dim mv As EX8610.ModuleValue = New EX8610().DealData(frame, 250, 5, 1, 1, False, False)
        Assert.Equal(EX8610.CommandType.ReadRelay, mv.DataType)
        Dim cmd As Byte() = New EX8610().SetRelay(1, "002A", mv)
        Assert.Equal(frame.Skip(3).Take(10), cmd.Skip(7).Take(10))
    End Sub

    <Fact>
    Public Sub ConfigurationDirectDisplayAndAnalogAreReadAndSet()
        Using dev As New F("EX8610@1")
            Dim frm As FrmEX8610 = Open()
            Try
                Assert.StartsWith("串口状态: 串口", F.Ctl(Of ToolStripStatusLabel)(frm, "TL1").Text)
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Press(frm, "CmdReadModPz")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取基本配置参数成功"))
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text)
                Assert.Equal("V1.00", F.Ctl(Of TextBox)(frm, "TxtVer").Text)
                Press(frm, "CmdReadZX")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取电量直显功能成功"))
                Assert.Equal("15", F.Ctl(Of TextBox)(frm, "txtDMDSWin").Text)
                F.Ctl(Of CheckBox)(frm, "Check5").Checked = True
                Press(frm, "CmdSetZX")
                Assert.True(F.WaitFor(Function() TL2(frm) = "设置电量直显功能成功"))
                F.Ctl(Of TextBox)(frm, "txtDMDSWin").Text = "40"
                Press(frm, "CmdSetYuan")
                Assert.Equal({"需量滑动窗时间为1-30分钟"}, F.Messages)
                Press(frm, "cmdAnalog")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取模拟模块输入信号成功"))
                Assert.Equal("12000", F.Ctl(Of TextBox)(frm, "txtAnalog0").Text)
                Press(frm, "BtnReadRange")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取模拟输入模块量程成功"))
                F.Ctl(Of TextBox)(frm, "txtRange0").Text = "10"
                Press(frm, "BtnSetRange")
                Assert.True(F.WaitFor(Function() TL2(frm) = "设置模拟输入模块量程成功"))
                Press(frm, "BtnReadRange")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取模拟输入模块量程成功"))
                Assert.Equal("10", F.Ctl(Of TextBox)(frm, "txtRange0").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OverTcpTheClockIsReadAndTheFrameLogShowsBothWays()
        Dim port As Integer = F.FreePort()
        Using dev As New F("EX8610@1", "--tcp", "127.0.0.1:" & port)
            Dim frm As FrmEX8610 = Open()
            Try
                F.Fire(F.Ctl(Of Button)(frm, "ButnStop"), "Click")
                F.Ctl(Of ComboBox)(frm, "CmbCommModel").Text = "TCP"
                Assert.True(F.Ctl(Of TextBox)(frm, "TxtServerIP").Visible)
                F.Ctl(Of TextBox)(frm, "TxtServerIP").Text = "127.0.0.1"
                F.Ctl(Of TextBox)(frm, "TxtPort").Text = port
                F.Fire(F.Ctl(Of Button)(frm, "ButnStartServe"), "Click")
                Assert.True(F.WaitFor(Function() frm.GetType().GetField("SelectedID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm) = "13800000001", 10000))
                ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text = ""
                Press(frm, "BtnReadTime208")
                Assert.True(F.WaitFor(Function() TL2(frm) = "读取时钟成功"))
                Assert.Matches("^TX:01 03 00 20 00 03 [^\n]*\nRX:01 03 06 [^\n]*\n$", ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

End Class
