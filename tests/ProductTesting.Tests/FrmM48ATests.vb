Imports System.Data
Imports System.Reflection
Imports ProductTesting
Imports ProductTesting.Tests.TestFormDevices

Public Class LCPDM48ADevices
    Inherits TestFormDevices
    Public Sub New()
        MyBase.New("LCPDM48A@1", "LCPDM48A@2")
    End Sub
End Class

''' <summary>FrmM48A (LCPDM48A, driver Modbus48) over the serial stand-in, two devices at 1 and 2.</summary>
<Collection("LocalData")>
Public Class FrmM48ATests
    Implements IClassFixture(Of LCPDM48ADevices)

    Public Sub New(d As LCPDM48ADevices)
    End Sub

    ''' <summary>Opens the form on the parameter pages, talking to the device at address 1.</summary>
    Private Shared Function Form() As FrmM48A
        Dim f = Open(Of FrmM48A)("LCPDM48A")
        C(Of TextBox)(f, "TxtAddr").Text = "1"
        C(Of TabControl)(f, "TabControl1").SelectedIndex = 2
        Return f
    End Function

    Private Shared Sub Expect(f As Form, text As String)
        WaitFor(Function() Status(f, "TL2") = text)
        Assert.Equal(text, Status(f, "TL2"))
    End Sub

    <Fact>
    Public Sub LinkOpensAndTheSearchFindsTheDevice()
        Ui(Sub()
               Dim f = Open(Of FrmM48A)("LCPDM48A")
               Try
                   Assert.EndsWith("已经打开,9600,n,8,1", Status(f, "TL1"))
                   Click(f, "ButnStop")
                   Assert.EndsWith("已经关闭.", Status(f, "TL1"))
                   Click(f, "ButnStartServe")
                   C(Of RadioButton)(f, "RadioButton2").Checked = True
                   C(Of TextBox)(f, "TxtStartAddr").Text = "1"
                   C(Of TextBox)(f, "TxtStopAddr").Text = "2"
                   Assert.Equal({"搜索完毕"}, Dialogs(Sub()
                                                      Click(f, "BtnStartSearch")
                                                      Assert.True(WaitFor(Function() C(Of Button)(f, "BtnStartSearch").Enabled, 20000))
                                                  End Sub))
                   Dim lv = C(Of ListView)(f, "LVAddr")
                   Assert.Equal({"1", "2"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                   lv.Items(1).Selected = True
                   Assert.Equal("2", C(Of TextBox)(f, "TxtAddr").Text)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ManualReadShowsTheValuesStoresThemAndHistoryOpens()
        Ui(Sub()
               Dim f = Form()
               Try
                   Click(f, "BtnManual")
                   Expect(f, "读电参数成功")
                   Dim row = C(Of ListView)(f, "LVDCS").Items(0)
                   Assert.Equal("进线电压", row.SubItems(1).Text)
                   Assert.True(row.SubItems.Count > 2 AndAlso Val(row.SubItems(2).Text) > 0)
                   Assert.Equal("220.12", New WorkLogicTest().DataQuery("select * from LCPDM48AReal where 地址='1'").Rows(0)("进线电压").ToString)
                   C(Of CheckBox)(f, "ChkSave").Checked = True
                   C(Of TextBox)(f, "TxtSaveSpan").Text = "1"
                   C(Of RadioButton)(f, "RbtnMinute").Checked = True
                   Dim timer = DirectCast(f.GetType().GetProperty("TimerSave", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Timer)
                   Dim before = New WorkLogicTest().DataQuery("select * from LCPDM48A").Rows.Count
                   DeviceFixture.Fire(timer, "Tick")
                   Assert.True(New WorkLogicTest().DataQuery("select * from LCPDM48A").Rows.Count > before)
                   Assert.Equal("220.12", New WorkLogicTest().DataQuery("select * from LCPDM48A where 地址='1'").Rows(0)("进线电压").ToString)
                   Assert.Single(Dialogs(Sub() DeviceFixture.Fire(C(Of LinkLabel)(f, "BtnQuery"), "LinkClicked")))
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub OutLineCurrentsFillOneRowPerLine()
        Ui(Sub()
               Dim f = Form()
               Try
                   C(Of ComboBox)(f, "CmbParaType").SelectedIndex = 0
                   Click(f, "BtnReadDCSSJ")
                   Expect(f, "读出线参数成功")
                   Assert.Equal(48, C(Of ListView)(f, "LV").Items.Count)
                   For Each t In {1, 2}
                       C(Of ComboBox)(f, "CmbParaType").SelectedIndex = t
                       Click(f, "BtnReadDCSSJ")
                       Assert.True(WaitFor(Function() C(Of ListView)(f, "LV").Items.Count = 48))
                       Assert.Equal({"0.200", "100.0000"}(t - 1), C(Of ListView)(f, "LV").Items(0).SubItems(2).Text)
                   Next
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ParametersRangesRatiosAndPulseType()
        Ui(Sub()
               Dim f = Form()
               Try
                   Click(f, "BtnReadPara")
                   Expect(f, "读基本参数配置成功")
                   Assert.Equal("1", C(Of TextBox)(f, "TxtSetAddr").Text)
                   C(Of TextBox)(f, "TxtSetAddr").Text = "27"
                   C(Of ComboBox)(f, "CmbSetVerfy0").SelectedItem = "e,8,1"
                   Click(f, "BtnSetPara")
                   Expect(f, "基本参数设置成功")
                   ' port 1 is the line the device runs on: the port and the address follow it
                   Assert.Equal("27", C(Of ComboBox)(f, "CmbDtAddr").Text)
                   C(Of TextBox)(f, "TxtU0_Set").Text = "400"
                   C(Of TextBox)(f, "TxtI0_Set").Text = "6"
                   Click(f, "CmdSetU0_Set")
                   Expect(f, "设置进线电压量程电流量程成功")
                   Click(f, "CmdReadU0_Set")
                   Expect(f, "读进线电压量程电流量程成功")
                   Assert.Equal("400", C(Of TextBox)(f, "TxtU0_Set").Text)
                   C(Of TextBox)(f, "TxtUbb_Set").Text = "0"
                   Assert.Equal({"电压变比设定值超出1～65535"}, Dialogs(Sub() Click(f, "CmdSetUbb_Set")))
                   C(Of TextBox)(f, "TxtUbb_Set").Text = "2"
                   C(Of TextBox)(f, "TxtIbb_Set").Text = "40"
                   Click(f, "CmdSetUbb_Set")
                   Expect(f, "设置进线电压量程电流变比成功")
                   Click(f, "CmdReadUbb_Set")
                   Expect(f, "读进线电压变比电流变比成功")
                   Assert.Equal("40", C(Of TextBox)(f, "TxtIbb_Set").Text)
                   C(Of ComboBox)(f, "CmbMC").SelectedIndex = 1
                   Click(f, "CmdSetMC")
                   Expect(f, "设置脉冲参数成功")
                   C(Of ComboBox)(f, "CmbMC").SelectedIndex = 0
                   Click(f, "CmdReadMC")
                   Expect(f, "读脉冲参数配置成功")
                   Assert.Equal(1, C(Of ComboBox)(f, "CmbMC").SelectedIndex)
                   C(Of TextBox)(f, "TxtSetAddr").Text = "1"
                   C(Of ComboBox)(f, "CmbSetVerfy0").SelectedItem = "n,8,1"
                   Click(f, "BtnSetPara")
                   Expect(f, "基本参数设置成功")
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub SetOverTcpEndsInItsMessageAndTheAddressFollows()
        Dim line = Environment.GetEnvironmentVariable("SerialDeviceHost")
        Dim port = DeviceFixture.FreePort()
        Using dev As New DeviceFixture("LCPDM48A@3", "--tcp", "127.0.0.1:" & port)
            Ui(Sub()
                   Dim f = Open(Of FrmM48A)("LCPDM48A")
                   Try
                       Click(f, "ButnStop")
                       C(Of ComboBox)(f, "CmbCommModel").SelectedItem = "TCP"
                       C(Of TextBox)(f, "TxtServerIP").Text = "127.0.0.1"
                       C(Of TextBox)(f, "TxtPort").Text = port.ToString
                       Click(f, "ButnStartServe")
                       Dim selected = GetType(FrmM48A).GetField("SelectedID", BindingFlags.Instance Or BindingFlags.NonPublic)
                       Assert.True(WaitFor(Function() Val(CStr(selected.GetValue(f))) <> 0))
                       Environment.SetEnvironmentVariable("SerialDeviceHost", Nothing) ' no serial line here
                       C(Of TextBox)(f, "TxtAddr").Text = "3"
                       C(Of TabControl)(f, "TabControl1").SelectedIndex = 2
                       C(Of TextBox)(f, "TxtSetAddr").Text = "9"
                       Click(f, "BtnSetPara")
                       Expect(f, "基本参数设置成功")
                       Assert.Equal("9", C(Of ComboBox)(f, "CmbDtAddr").Text)
                       Click(f, "BtnManual")
                       Expect(f, "读电参数成功")
                   Finally
                       f.Close()
                   End Try
               End Sub)
        End Using
        Environment.SetEnvironmentVariable("SerialDeviceHost", line)
    End Sub

    <Fact>
    Public Sub OutLineRangesGoThroughTheTableAndBack()
        Ui(Sub()
               Dim f = Form()
               Try
                   C(Of CheckBox)(f, "ChkAllI").Checked = True
                   C(Of TextBox)(f, "TxtOutI").Text = "7.5"
                   Click(f, "BtnSetI")
                   Expect(f, "设置出线电流量程成功")
                   Click(f, "BtnReadI")
                   Expect(f, "读出线电流量程成功")
                   Assert.Equal(7.5, Val(New WorkLogic().DataQuery("select * from 量程变比48 where 路数=48").Rows(0)("电流量程").ToString))
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub CurrentMaskingPerChannelAllChannelsAndZero()
        Ui(Sub()
               Dim f = Form()
               Try
                   C(Of TextBox)(f, "TxtAllZero").Text = "2"
                   Click(f, "CmdSetAll")
                   Expect(f, "设置屏蔽值成功")
                   C(Of TextBox)(f, "TxtPB48").Text = "1.5"
                   Click(f, "CmdSetPB48")
                   Expect(f, "设置屏蔽值成功")
                   C(Of TextBox)(f, "TxtPB0").Text = ""
                   Click(f, "CmdReadAllPB")
                   Expect(f, "读屏蔽值成功")
                   Assert.Equal(2, Val(C(Of TextBox)(f, "TxtPB0").Text))
                   Assert.Equal(1.5, Val(C(Of TextBox)(f, "TxtPB48").Text))
                   C(Of TextBox)(f, "txtZero").Text = "0.3"
                   Click(f, "cmdWriteZero")
                   Expect(f, "设置零点屏蔽值成功")
                   C(Of TextBox)(f, "txtZero").Text = ""
                   Click(f, "cmdReadZero")
                   Expect(f, "读零点屏蔽值成功")
                   Assert.Equal(0.3, Val(C(Of TextBox)(f, "txtZero").Text))
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub DemandFillsTheDemandList()
        Ui(Sub()
               Dim f = Form()
               Try
                   Click(f, "CmdReadXL")
                   Expect(f, "读取电流功率需量成功")
                   Assert.Equal(98, C(Of ListView)(f, "LVXL").Items.Count)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub EnergyClearsOnlyBehindThePassword()
        Ui(Sub()
               Dim f = Form()
               Try
                   Dim answer = Function(pwd As String) New Action(Of Form)(
                       Sub(box)
                           box.Controls.OfType(Of TextBox).Single().Text = pwd
                           box.AcceptButton.PerformClick()
                       End Sub)
                   Dialogs(Sub() Click(f, "Button5"), answer("123"))
                   Assert.NotEqual("电能清零成功", Status(f, "TL2"))
                   Dialogs(Sub() Click(f, "Button5"), answer("password_placeholder"))
                   Expect(f, "电能清零成功")
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ClearDNEntryClearsTheEnergy()
        Ui(Sub()
               Dim f = Form()
               Try
                   Dim answer = New Action(Of Form)(
                       Sub(box)
                           box.Controls.OfType(Of TextBox).Single().Text = "your_password"
                           box.AcceptButton.PerformClick()
                       End Sub)
                   Dialogs(Sub() f.GetType().GetMethod("BtnClearDN_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty}), answer)
                   Expect(f, "电能清零成功")
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub FrozenDataRelayAndFrameLog()
        Ui(Sub()
               Dim f = Form()
               Try
                   C(Of TextBox)(f, "TxtCount").Text = "1"
                   Click(f, "BtnReadCold1")
                   Expect(f, "读冻结数据成功")
                   Assert.NotEmpty(C(Of ListView)(f, "ListView1").Items)
                   Click(f, "BtnJDQ")
                   Expect(f, "读继电器状态成功")
                   Dim shown = If(C(Of PictureBox)(f, "POutOn0").Visible, "POutOn0", "POutOff0")
                   Dialogs(Sub() DeviceFixture.Fire(C(Of PictureBox)(f, shown), "Click"),
                           Sub(m) DirectCast(m, Form).DialogResult = DialogResult.Yes)
                   Expect(f, "设置继电器输出状态成功")
                   DeviceFixture.Fire(C(Of LinkLabel)(f, "LinkLabel1"), "LinkClicked")
                   Dim log = ProductTesting.My.MyProject.Forms.FrmMsg
                   Assert.True(log.Visible)
                   Assert.Contains("RX:01 05", log.RichTextBox1.Text)
                   log.Hide()
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Ui(Sub()
               Dim f = Open(Of FrmM48A)("LCPDM48A")
               Try
                   C(Of TextBox)(f, "TxtAddr").Text = "1"
                   C(Of TextBox)(f, "TxtU0").Text = ""
                   Assert.Single(Dialogs(Sub() C(Of TabControl)(f, "TabControl1").SelectedIndex = 1))
                   Assert.Equal(0, C(Of TabControl)(f, "TabControl1").SelectedIndex)
                   C(Of TextBox)(f, "TxtU0").Text = "100"
                   C(Of TabControl)(f, "TabControl1").SelectedIndex = 1
                   Assert.Equal(100, LocalData.ModU0(0))
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

End Class
