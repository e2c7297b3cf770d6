Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmEX833 (EX833I..V, EX4610) as the program opens it (FrmDetails.InitEquip → FrmEX833.Show),
''' against the device stand-in on the serial line.
''' </summary>
<Collection("LocalData")>
Public Class FrmEX833Tests

    Private Shared Function Open(Model As String) As FrmEX833
        F.OpenProduct(Model)
        Dim frm As New FrmEX833
        frm.Show()
        F.Fire(F.Ctl(Of Button)(frm, "ButnStartServe"), "Click")
        Return frm
    End Function

    Private Shared Function Cell(lv As ListView, Name As String) As String
        For Each it As ListViewItem In lv.Items
            If it.SubItems(1).Text = Name AndAlso it.SubItems.Count > 2 Then Return it.SubItems(2).Text
        Next
        Return ""
    End Function

    Private Shared Function Time(lv As ListView, Name As String) As String
        For Each it As ListViewItem In lv.Items
            If it.SubItems(1).Text = Name AndAlso it.SubItems.Count > 4 Then Return it.SubItems(4).Text
        Next
        Return ""
    End Function

    ''' <summary>Brings the control's tab pages to the front, as the user does before looking.</summary>
    Friend Shared Sub ShowPage(c As Control)
        Dim p As Control = c
        Do While p IsNot Nothing
            If TypeOf p Is TabPage AndAlso TypeOf p.Parent Is TabControl Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        Loop
    End Sub

    <Fact>
    Public Sub SingleSearchSweepsBaudAndParityAndFillsTheFoundDevice()
        Using dev As New F("EX833III@7:2400:e")
            Dim frm As FrmEX833 = Open("EX833III")
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtAddr").Text = "7", 20000))
                Assert.Equal("EX8-33-III型", F.Ctl(Of Label)(frm, "LblModType").Text)
                Assert.Equal("250", F.Ctl(Of TextBox)(frm, "TxtU0").Text)
                Assert.Equal(2400, LocalData.P_BTL)
                Assert.Equal("e,8,1", LocalData.ComSettings)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsTheReadingsAndStoresThem()
        Using dev As New F("EX833II@1")
            Dim frm As FrmEX833 = Open("EX833II")
            Try
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() Cell(lv, "A相电压") <> ""))
                Assert.Equal("220.000", Cell(lv, "A相电压"))
                Dim t = New WorkLogicTest().DataQuery("select * from EX833IIReal where 地址='1'")
                Assert.Equal("220.000", t.Rows(0)("A相电压").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RangeSearchListsEachDeviceAndPickingOneFillsTheSearchFields()
        Using dev As New F("EX833I@2", "EX833I@3")
            Dim frm As FrmEX833 = Open("EX833I")
            Try
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtStartAddr").Text = "1"
                F.Ctl(Of TextBox)(frm, "TxtStopAddr").Text = "3"
                Dim lv = F.Ctl(Of ListView)(frm, "LVAddr")
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartSearch"), "Click")
                Assert.True(F.WaitFor(Function() F.Messages.Contains("搜索完毕"), 30000))
                Assert.Equal({"2", "3"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                lv.Items(1).Selected = True
                Assert.Equal("3", F.Ctl(Of TextBox)(frm, "TxtAddr").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Ex4610GatherReadsTheChosenFormatUntilStopped()
        Using dev As New F("EX4610@1")
            Dim frm As FrmEX833 = Open("EX4610")
            Try
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                ' 实际值: the frequency's time is on the 24-hour clock
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.True(F.WaitFor(Function() Time(F.Ctl(Of ListView)(frm, "LVDCS"), "频率") <> ""))
                Assert.StartsWith(Now.ToString("yyyy-MM-dd HH"), Time(F.Ctl(Of ListView)(frm, "LVDCS"), "频率"))
                ' 标准值: the powers are shown with their unit and time in their own columns
                F.Ctl(Of ComboBox)(frm, "CmbGatherType").SelectedIndex = 2
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.True(F.WaitFor(Function() Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "总有功功率") <> ""))
                Assert.Equal("1.980", Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "总有功功率"))
                F.Ctl(Of ComboBox)(frm, "CmbGatherType").SelectedIndex = 1   ' LC格式
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartGather"), "Click")
                Dim dn = F.Ctl(Of ListView)(frm, "LvDN")
                Assert.True(F.WaitFor(Function() Cell(dn, "正向有功总电能") <> "", 20000))
                F.Fire(F.Ctl(Of Button)(frm, "BtnStopGather"), "Click")
                Assert.False(F.Ctl(Of Timer)(frm, "TimReadData").Enabled)
                Assert.NotEqual("", Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "A相电压"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Ex4610PulsePasswordIsReadBackAndParametersAreSet()
        Using dev As New F("EX4610@1")
            Dim frm As FrmEX833 = Open("EX4610")
            Try
                Dim tl2 = F.Ctl(Of ToolStripStatusLabel)(frm, "TL2")
                F.Ctl(Of TextBox)(frm, "TxtMcPwd").Text = "4321"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetMC"), "Click")
                Assert.True(F.WaitFor(Function() tl2.Text = "设置脉冲输出选择成功"))
                Assert.Contains("TX:01 10 00 75 00 02 04 00 00 10 E1 ", ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text)
                F.Ctl(Of TextBox)(frm, "TxtMcPwd").Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadMC"), "Click")
                Assert.True(F.WaitFor(Function() tl2.Text = "读取脉冲输出选择成功"))
                Assert.Equal("4321", F.Ctl(Of TextBox)(frm, "TxtMcPwd").Text)
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "1"))
                F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text = "4800"
                F.Ctl(Of ComboBox)(frm, "CmbDNJL").SelectedIndex = 1
                F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "11"   ' the EX4610 set keeps its address
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPara"), "Click")
                Assert.True(F.WaitFor(Function() tl2.Text = "设备参数配置成功"))
                Assert.Equal(4800, LocalData.SerialPort1.BaudRate)
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() tl2.Text = "读取设备基本参数配置成功"))
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text)
                Assert.Equal(1, F.Ctl(Of ComboBox)(frm, "CmbDNJL").SelectedIndex)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Ex4610RealReadingsTakeTheUnitsAndDirectionsReadBefore()
        LocalData.CommandName = "读取单位"
        Call New EX4610Driver().DealData(LocalData.AddCrc(New Byte() {1, 3, 4, 2, 0, 3, &H8}), 250, 5, 1, 1)
        LocalData.CommandName = "读取实际基本电参数"
        Dim frame As Byte() = LocalData.AddCrc(New Byte() {1, 3, 20, &H55, &HF0, &H55, &HF0, &H55, &HF0, &H75, &H30, &H75, &H30, &H75, &H30, &H4D, &H58, &H19, &H64, &H25, &H1C, &H13, &H88})
        Dim mv As EX4610Driver.ModuleValue = New EX4610Driver().DealData(frame, 250, 5, 1, 1)
        Assert.StartsWith("220.00,V,", mv.ValueHsh("A相电压"))
        Assert.StartsWith("-1.980,kW,", mv.ValueHsh("有功功率"))
    End Sub

    <Fact>
    Public Sub Ex4610LcReadingsTakeTheRatiosTheSearchTurnedOn()
        LocalData.CommandName = "单台搜索"
        Assert.Equal("V1.8", New EX4610Driver().DealData(LocalData.AddCrc(New Byte() {1, 3, 16, 0, &H12, 0, 250, 0, 5, 0, 1, 3, 0, 0, 10, 0, 1, 0, 0}), 250, 5, 1, 1).Bbh)
        LocalData.CommandName = "读取LC格式基本电参数"
        Dim frame As Byte() = LocalData.AddCrc(New Byte() {1, 3, 20, &H27, &H10, &H27, &H10, &H27, &H10, &H27, &H10, &H27, &H10, &H27, &H10, 0, 0, 0, 0, 0, 0, &H13, &H88})
        Assert.StartsWith("2500.00,V,", New EX4610Driver().DealData(frame, 250, 5, 10, 1).ValueHsh("A相电压"))
    End Sub

    <Fact>
    Public Sub EnergyIsReadAndClearedOnlyBehindThePassword()
        Using dev As New F("EX833II@1")
            Dim frm As FrmEX833 = Open("EX833II")
            Try
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDND"), "Click")
                Dim dn0 = F.Ctl(Of TextBox)(frm, "TxtSetDND0")
                Assert.True(F.WaitFor(Function() dn0.Text = "10000.0000"))
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "123"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                Assert.False(F.Ctl(Of Panel)(frm, "Panel1").Enabled)
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "pelbevan9033"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                Assert.True(F.Ctl(Of Panel)(frm, "Panel1").Enabled)
                F.Fire(F.Ctl(Of LinkLabel)(frm, "LblClearDN4"), "LinkClicked")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "电量清零成功"))
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDND"), "Click")
                Assert.True(F.WaitFor(Function() dn0.Text = "0.0000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ConfigurationIsReadThenANewAddressAndBaudAreSetAndUsed()
        Using dev As New F("EX833IV@1")
            Dim frm As FrmEX833 = Open("EX833IV")
            Try
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "1"))
                Assert.Equal("9600", F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text)
                F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "5"
                F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text = "4800"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPara"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ComboBox)(frm, "CmbDtAddr").Text = "5"))
                Assert.True(F.WaitFor(Function() LocalData.SerialPort1.BaudRate = 4800))
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.True(F.WaitFor(Function() Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "频率") = "50.00"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CurrentAlarmAndSwitchesShowTheDeviceState()
        Using dev As New F("EX833I@1", "EX833IV@2")
            Dim frm As FrmEX833 = Open("EX833I")
            Try
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadIWarn"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "读取电流越限报警成功"))
                Assert.Equal(Drawing.Color.Red, F.Ctl(Of Panel)(frm, "P2").BackColor)
                Assert.Equal(Drawing.Color.Green, F.Ctl(Of Panel)(frm, "P0").BackColor)
            Finally
                frm.Close()
            End Try
            frm = Open("EX833IV")
            Try
                F.Ctl(Of TextBox)(frm, "TxtAddr").Text = "2"
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                ShowPage(F.Ctl(Of Button)(frm, "Button3"))
                F.Fire(F.Ctl(Of Button)(frm, "Button3"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "读开关量输入状态成功"))
                Assert.True(F.Ctl(Of PictureBox)(frm, "PINOn0").Visible)
                Assert.True(F.Ctl(Of PictureBox)(frm, "PINOff1").Visible)
                Assert.True(F.Ctl(Of PictureBox)(frm, "POutOn0").Visible)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OverTcpTheRegisteredModuleAnswersAndTheFrameLogShowsBothWays()
        Dim port As Integer = F.FreePort()
        Using dev As New F("EX833III@1", "--tcp", "127.0.0.1:" & port)
            F.OpenProduct("EX833III")
            Dim frm As New FrmEX833
            frm.Show()
            Try
                F.Ctl(Of ComboBox)(frm, "CmbCommModel").Text = "TCP"
                Assert.True(F.Ctl(Of TextBox)(frm, "TxtServerIP").Visible)
                F.Ctl(Of TextBox)(frm, "TxtServerIP").Text = "127.0.0.1"
                F.Ctl(Of TextBox)(frm, "TxtPort").Text = port
                F.Fire(F.Ctl(Of Button)(frm, "ButnStartServe"), "Click")
                Assert.Equal("服务状态: 服务启动成功.", F.Ctl(Of ToolStripStatusLabel)(frm, "TL1").Text)
                Dim tv = F.Ctl(Of TreeView)(frm, "TvwGPRS")
                Assert.True(F.WaitFor(Function() tv.Nodes.Count = 1, 10000))
                ' a second module comes online after it (and is the last one registered)
                Using dev2 As New F("EX833III@2#13800000002", "--tcp", "127.0.0.1:" & port)
                    Assert.True(F.WaitFor(Function() tv.Nodes.Count = 2, 10000))
                    tv.SelectedNode = tv.Nodes("13800000001")
                    F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                    F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                    Assert.True(F.WaitFor(Function() Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "A相电压") = "220.000"))
                    F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "1"
                    F.Fire(F.Ctl(Of Button)(frm, "BtnSetPara"), "Click")
                    Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "设备参数配置成功"))
                End Using
                F.Fire(F.Ctl(Of LinkLabel)(frm, "LinkLabel1"), "LinkClicked")
                Assert.Contains("TX:01 03 00 40 00 1C", ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text)
                Assert.Contains("RX:01 03 38 22 60", ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    Private Shared Function StartServer(Link As String, Port As Integer) As FrmEX833
        F.OpenProduct("EX833III")
        Dim frm As New FrmEX833
        frm.Show()
        F.Ctl(Of ComboBox)(frm, "CmbCommModel").Text = Link
        F.Ctl(Of TextBox)(frm, "TxtServerIP").Text = "127.0.0.1"
        F.Ctl(Of TextBox)(frm, "TxtPort").Text = Port
        F.Fire(F.Ctl(Of Button)(frm, "ButnStartServe"), "Click")
        Return frm
    End Function

    <Fact>
    Public Sub TcpModulesStartingTogetherAreAllListedAndRegisterWithTheNextFormsServer()
        Dim port As Integer = F.FreePort()
        Using dev As New F("EX833III@1", "EX833III@2", "EX833III@3", "--tcp", "127.0.0.1:" & port)
            For round As Integer = 1 To 2
                Dim frm As FrmEX833 = StartServer("TCP", port)
                Try
                    Assert.True(F.WaitFor(Function() F.Ctl(Of TreeView)(frm, "TvwGPRS").Nodes.Count = 3, 10000))
                Finally
                    frm.Close()
                End Try
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PickedUdpModuleStaysPickedAndTheStoppedTcpModulesAreNotListed()
        Dim port As Integer = F.FreePort()
        Using dev As New F("EX833III@1", "EX833III@2", "--tcp", "127.0.0.1:" & port, "--udp", "127.0.0.1:" & port)
            Dim frm As FrmEX833 = StartServer("TCP", port)
            Try
                Dim tv = F.Ctl(Of TreeView)(frm, "TvwGPRS")
                Assert.True(F.WaitFor(Function() tv.Nodes.Count = 2, 10000))
                F.Fire(F.Ctl(Of Button)(frm, "ButnStop"), "Click")
                F.Ctl(Of ComboBox)(frm, "CmbCommModel").Text = "UDP"
                F.Fire(F.Ctl(Of Button)(frm, "ButnStartServe"), "Click")
                Assert.True(F.WaitFor(Function() tv.Nodes.ContainsKey("3800000002"), 10000))
                Assert.Equal(2, tv.Nodes.Count)
                tv.SelectedNode = tv.Nodes("3800000001")
                ' the other module's heartbeats (every 5 s) come and go; address 1 is still reached
                F.WaitFor(Function() False, 6000)
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.True(F.WaitFor(Function() Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "A相电压") = "220.000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub HistoryIsStoredFromTheRealTimeTable()
        Using dev As New F("EX833V@1")
            Dim frm As FrmEX833 = Open("EX833V")
            Try
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.True(F.WaitFor(Function() Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "A相电压") <> ""))
                F.Ctl(Of RadioButton)(frm, "RbtnMinute").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtSaveSpan").Text = "1"
                F.Ctl(Of CheckBox)(frm, "ChkSave").Checked = True
                Dim before = New WorkLogicTest().DataQuery("select count(*) from EX833V").Rows(0)(0)
                F.Fire(F.Ctl(Of Timer)(frm, "TimerSave"), "Tick")
                Assert.Equal(before + 1, New WorkLogicTest().DataQuery("select count(*) from EX833V").Rows(0)(0))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CurrentLimitsAreSetAndReadBackAndEx833VLimitControlIsRead()
        Using dev As New F("EX833I@1", "EX833V@2")
            Dim frm As FrmEX833 = Open("EX833I")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "Button2"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtWarnX0").Text = "0.25"))
                Assert.Equal("3", F.Ctl(Of TextBox)(frm, "TxtWarn0").Text)
                F.Ctl(Of TextBox)(frm, "TxtWarn0").Text = "4.5"
                F.Ctl(Of TextBox)(frm, "TxtWarnX2").Text = "0.5"
                F.Fire(F.Ctl(Of Button)(frm, "Button1"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "设置电流下限值成功"))
                F.Ctl(Of TextBox)(frm, "TxtWarn0").Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "Button2"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "读电流下限值成功"))
                Assert.Equal("4.5", F.Ctl(Of TextBox)(frm, "TxtWarn0").Text)
                Assert.Equal("0.5", F.Ctl(Of TextBox)(frm, "TxtWarnX2").Text)
            Finally
                frm.Close()
            End Try
            frm = Open("EX833V")
            Try
                F.Ctl(Of TextBox)(frm, "TxtAddr").Text = "2"
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadJDQ"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "读继电器状态及控制使能成功"))
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadSX"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "读报警下限成功"))
                Assert.NotEqual("", F.Ctl(Of TextBox)(frm, "TxtWarns50").Text)
                F.Ctl(Of CheckBox)(frm, "ChkDNBB").Checked = True
                F.Fire(F.Ctl(Of Button)(frm, "CmdSetZX"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "设置电能直显成功"))
                F.Ctl(Of CheckBox)(frm, "ChkDNBB").Checked = False
                F.Fire(F.Ctl(Of Button)(frm, "CmdReadZX"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of CheckBox)(frm, "ChkDNBB").Checked))
                F.Ctl(Of TextBox)(frm, "TxtPassWord").Text = "1234"
                F.Fire(F.Ctl(Of Button)(frm, "Button7"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "设置密码成功"))
                F.Ctl(Of TextBox)(frm, "TxtPassWord").Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "Button8"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtPassWord").Text = "1234"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

End Class

