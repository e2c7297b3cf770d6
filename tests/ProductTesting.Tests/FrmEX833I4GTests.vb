Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmEX833I4G (EX833I4G, EX8013) as the program opens it (FrmDetails.InitEquip →
''' FrmEX833I4G.Show), against the device stand-in.
''' </summary>
<Collection("LocalData")>
Public Class FrmEX833I4GTests

    Private Shared Function Open(Model As String) As FrmEX833I4G
        F.OpenProduct(Model)
        Dim frm As New FrmEX833I4G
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

    Private Shared Function Status(frm As Form) As String
        Return F.Ctl(Of Label)(frm, "Lblinf").Text
    End Function

    <Fact>
    Public Sub SearchFindsTheModuleAndARangeSearchListsEx8013s()
        Using dev As New F("EX833I4G@4:4800:n", "EX8013@2", "EX8013@3")
            Dim frm As FrmEX833I4G = Open("EX833I4G")
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "设备搜索成功", 20000))
                Assert.Equal("4", F.Ctl(Of TextBox)(frm, "TxtAddr").Text)
            Finally
                frm.Close()
            End Try
            frm = Open("EX8013")
            Try
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtStartAddr").Text = "2"
                F.Ctl(Of TextBox)(frm, "TxtStopAddr").Text = "3"
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartSearch"), "Click")
                Assert.True(F.WaitFor(Function() F.Messages.Contains("搜索完毕"), 30000))
                Dim lv = F.Ctl(Of ListView)(frm, "LVAddr")
                Assert.Equal({"EX8-013", "EX8-013"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>单台 and 多台设备搜索 while the port can't be opened: the error is shown and the search can be started again.</summary>
    <Fact>
    Public Sub SearchWithThePortUnavailable()
        Using dev As New F("EX833I4G@1")
            Dim frm As FrmEX833I4G = Open("EX833I4G")
            Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:1")
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.Equal(1, F.Messages.Count)
                Assert.True(F.Ctl(Of Button)(frm, "BtnZNJC").Enabled)
                Assert.False(F.Ctl(Of Button)(frm, "BtnStopZNJC").Enabled)
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartSearch"), "Click")
                Assert.Equal("串口已经被占用,请重新选择串口!", F.Messages.Last())
                Assert.True(F.Ctl(Of Button)(frm, "BtnStartSearch").Enabled)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WorkModeIsSetThenReadBackForEx8013()
        Using dev As New F("EX8013@1")
            Dim frm As FrmEX833I4G = Open("EX8013")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                Dim cmb = F.Ctl(Of ComboBox)(frm, "CmbWorkType")
                For Each Mode In {0, 1}
                    cmb.SelectedIndex = Mode
                    F.Fire(F.Ctl(Of Button)(frm, "BtnSetType"), "Click")
                    Assert.True(F.WaitFor(Function() Status(frm) = "设置工作模式成功"))
                    cmb.SelectedIndex = 1 - Mode
                    F.Fire(F.Ctl(Of Button)(frm, "BtnReadType"), "Click")
                    Assert.True(F.WaitFor(Function() Status(frm) = "读取工作模式成功"))
                    Assert.Equal(Mode, cmb.SelectedIndex)
                Next
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsBasicReadingsAndEnergyAndStoresThem()
        Using dev As New F("EX833I4G@1")
            Dim frm As FrmEX833I4G = Open("EX833I4G")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() Cell(lv, "正向有功总电能") <> ""))
                Assert.Equal("220.0", Cell(lv, "A相电压"))
                Assert.Equal("10000.0000", Cell(lv, "正向有功总电能"))
                Dim t = New WorkLogicTest().DataQuery("select * from EX833I4GReal where 地址='1'")
                Assert.Equal("220.0", t.Rows(0)("A相电压").ToString)
                ' 查询: the extended block, scaled by the exponents the module sends with it
                F.Ctl(Of ComboBox)(frm, "CmbWorkType").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.True(F.WaitFor(Function() Cell(lv, "功率因数") = "0.950"))
                Assert.Equal({"220.0", "3.000", "1980.000"}, {Cell(lv, "A相电压"), Cell(lv, "A相电流"), Cell(lv, "有功功率")})
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>A rated current of 1.5 A, as a search reply gives it or as entered, scales the currents unrounded.</summary>
    <Fact>
    Public Sub ARatedCurrentOf15AIsKept()
        Dim frame As Byte() = LocalData.AddCrc(New Byte() {1, &H3, &HC, &HE0, &H81, 0, 250, 0, 15, 1, 0, 0, 1, 0, 1})
        Assert.Equal(1.5, New EX833_I_4G().DealData(frame, 250, 5, 1, 1).I0)
        LocalData.CommandName = "单台搜索"
        frame = LocalData.AddCrc(New Byte() {1, &H3, &HC, &HE0, &H13, 0, 250, 0, 15, 1, 0, 0, 1, 0, 1})
        Assert.Equal(1.5, New EX8013Driver().DealData(frame, 250, 5, 1, 1).I0)
        Using dev As New F("EX833I4G@1")
            Dim frm As FrmEX833I4G = Open("EX833I4G")
            Try
                F.Ctl(Of TextBox)(frm, "TxtI0").Text = "1.5"
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() Cell(lv, "A相电流") <> ""))
                Assert.Equal("0.900", Cell(lv, "A相电流"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PollingMovesThroughEachFoundAddress()
        Using dev As New F("EX833I4G@2", "EX833I4G@3")
            Dim frm As FrmEX833I4G = Open("EX833I4G")
            Try
                Dim lv = F.Ctl(Of ListView)(frm, "LVAddr")
                For Each a In {"2", "3"}
                    Dim it As New ListViewItem("")
                    it.SubItems.AddRange({a, "EX8-33-I-4G", "250", "5", "1", "1"})
                    lv.Items.Add(it)
                Next
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Ctl(Of ComboBox)(frm, "CmbDtAddr").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.Equal("3", New WorkLogicTest().DataQuery("select 地址 from EX833I4GReal").Rows(0)(0).ToString)
                F.Ctl(Of CheckBox)(frm, "CheckXunHuan").Checked = True
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartGather"), "Click")
                F.Fire(F.Ctl(Of Timer)(frm, "TimReadData"), "Tick")
                F.Fire(F.Ctl(Of Timer)(frm, "TimReadData"), "Tick")
                F.Fire(F.Ctl(Of Button)(frm, "BtnStopGather"), "Click")
                Dim t = New WorkLogicTest().DataQuery("select 地址 from EX833I4GReal order by 地址")
                Assert.Equal({"2", "3"}, t.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
                F.Ctl(Of TabControl)(frm, "TabControl2").SelectedIndex = 1
                Assert.False(F.Ctl(Of GroupBox)(frm, "GBJ").Visible)
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "读取设备基本参数配置成功"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Ex8013EnergyAlarmAndRangesAreShown()
        Using dev As New F("EX8013@1")
            Dim frm As FrmEX833I4G = Open("EX8013")
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadDND"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtSetDND2").Text = "5000.0000"))
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.True(F.WaitFor(Function() Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "A相电压") = "220.0"))
                F.Ctl(Of ComboBox)(frm, "CmbWorkType").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Assert.True(F.WaitFor(Function() Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "第三路功率因数") = "0.950"))
                Assert.Equal("219.9", Cell(F.Ctl(Of ListView)(frm, "LVDCS"), "C相电压"))
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                Assert.False(F.Ctl(Of Panel)(frm, "Panel1").Enabled)
                F.Ctl(Of TextBox)(frm, "TxtPWD").Text = "PELBEVAN9033"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPWD"), "Click")
                F.Fire(F.Ctl(Of Button)(frm, "BtnClearDN"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "电量清零成功"))
                Assert.Equal(New Byte() {1, &H10, 0, &HC, 0, 6, 12}, New EX8013Driver().ClearElec(1).Take(7))
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadIWarn"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "读取电流越限报警成功"))
                Assert.Equal(Drawing.Color.Red, F.Ctl(Of Panel)(frm, "P2").BackColor)
                F.Fire(F.Ctl(Of Button)(frm, "CmbReadBB"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "读取量程变比成功"))
                Assert.Equal("250", F.Ctl(Of TextBox)(frm, "TxtU01").Text)
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "读取设备基本参数配置成功"))
                F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text = "6"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPara"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "设备参数配置成功"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ConfigurationIsReadAndSetOverUdp()
        Dim port As Integer = F.FreePort()
        Using dev As New F("EX833I4G@1", "--udp", "127.0.0.1:" & port)
            F.OpenProduct("EX833I4G")
            LocalData.SerialPort1 = Nothing   ' no 串口 start before, as at the program's start
            Dim frm As New FrmEX833I4G
            frm.Show()
            Try
                F.Ctl(Of ComboBox)(frm, "CmbCommModel").Text = "UDP"
                Assert.True(F.Ctl(Of TextBox)(frm, "TxtServerIP").Visible)
                F.Ctl(Of TextBox)(frm, "TxtServerIP").Text = "127.0.0.1"
                F.Ctl(Of TextBox)(frm, "TxtPort").Text = port
                F.Fire(F.Ctl(Of Button)(frm, "ButnStartServe"), "Click")
                Assert.True(F.WaitFor(Function() frm.GetType().GetField("SelectedID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm) IsNot Nothing, 10000))
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "设备搜索成功"))
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "读取设备基本参数配置成功"))
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtSetAddr").Text)
                Assert.Equal("1000", F.Ctl(Of TextBox)(frm, "TxtUpdateTime").Text)
                F.Fire(F.Ctl(Of Button)(frm, "BtnSetPara"), "Click")
                Assert.True(F.WaitFor(Function() Status(frm) = "设备参数配置成功"))
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 0
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtStopAddr").Text = "2"
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartSearch"), "Click")
                Assert.True(F.WaitFor(Function() F.Messages.Contains("搜索完毕"), 30000))
                Assert.Equal(1, F.Ctl(Of ListView)(frm, "LVAddr").Items.Count)
                ' 关闭 while a range search runs: the next send fails and the search stops
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartSearch"), "Click")
                F.Fire(F.Ctl(Of Button)(frm, "ButnStop"), "Click")
                F.Fire(F.Ctl(Of Timer)(frm, "TimSearchData"), "Tick")
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ASearchReplyFromAddress106IsDecoded()
        Dim frame As Byte() = LocalData.AddCrc(New Byte() {&H6A, &H3, &HC, &HE0, &H81, 0, 250, 0, 50, &H6A, 0, 0, 1, 0, 1})
        Dim mv As EX833_I_4G.ModuleValue = New EX833_I_4G().DealData(frame, 250, 5, 1, 1)
        Assert.Equal(EX833_I_4G.CommandType.SingleSearch, mv.DataType)
        Assert.Equal(106, mv.Addr)
    End Sub


    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Using dev As New F("EX833I4G@1")
            Dim frm As FrmEX833I4G = Open("EX833I4G")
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
        Using dev As New F("EX833I4G@1")
            Dim frm As FrmEX833I4G = Open("EX833I4G")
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
