Imports ProductTesting

''' <summary>
''' FrmLCDGDTSDZIGBEE (LCDGDTSDZIGBEE, serial only) through its own handlers, against the ZIGBEE
''' meter stand-in (stubs/devices/models/dtsd.py) on the serial stand-in: one test per job.
''' </summary>
<Collection("LocalData")>
Public Class FrmLCDGDTSDZIGBEETests
    Inherits MeterFormTestBase

    Private Shared Sub Run(body As Action(Of FrmLCDGDTSDZIGBEE), ParamArray devs() As String)
        Using New Devices(devs)
            Ui(Sub()
                   Dim f = Open(Of FrmLCDGDTSDZIGBEE)("LCDGDTSDZIGBEE")
                   Try
                       body(f)
                   Finally
                       f.Close()
                   End Try
               End Sub)
        End Using
    End Sub

    Private Shared Function Num(s As String) As Double
        Return Math.Round(Val(s), 2)
    End Function

    Private Shared Function Done(f As FrmLCDGDTSDZIGBEE, b As Button, txt As String) As Boolean
        f.TL2.Text = ""
        Press(b)
        If WaitFor(Function() f.TL2.Text = txt) Then Return True
        Throw New Xunit.Sdk.XunitException(b.Name & ": " & f.TL2.Text)
    End Function

    <Fact>
    Public Sub LinkOpensAtLoadAndCloses()
        Run(Sub(f)
                Assert.Contains("已经打开,9600,n,8,1", f.TL1.Text)
                Press(f.ButnStop)
                Assert.Contains("已经关闭", f.TL1.Text)
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub AutoSearchFindsTheMeter()
        Run(Sub(f)
                Press(f.BtnZNJC)
                Assert.Equal("设备搜索成功", f.Lblinf.Text)
                Assert.Equal("9", f.TxtAddr.Text)
                Assert.Equal("e,8,1", LocalData.ComSettings)
            End Sub, "LCDGDTSDZIGBEE@9:2400:e")
    End Sub

    <Fact>
    Public Sub RangeSearchListsTheMetersAndAPickedRowFillsTheBoxes()
        Run(Sub(f)
                f.RadioButton2.Checked = True
                Assert.True(f.GMax.Visible)
                f.TxtStartAddr.Text = "1"
                f.TxtStopAddr.Text = "2"
                Press(f.BtnStartSearch)
                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled, 15000))
                Assert.Equal(2, f.LVAddr.Items.Count)
                f.LVAddr.Items(1).Selected = True
                Assert.Equal("2", f.TxtAddr.Text)
            End Sub, "LCDGDTSDZIGBEE@1", "LCDGDTSDZIGBEE@2")
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheValues()
        Run(Sub(f)
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                Assert.Equal(220.0, Num(Value(f.LVDCS, "A相电压")))
                Dim t = Rows("select * from LCDGDTSDZIGBEEReal where 地址='1'")
                Assert.Equal(220.0, Num(t.Rows(0)("A相电压")))
                Assert.False(IsDBNull(t.Rows(0)("正向有功总电能")))
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub GatheringInRotationReadsEachMeter()
        Run(Sub(f)
                f.RadioButton2.Checked = True
                f.TxtStartAddr.Text = "4"
                f.TxtStopAddr.Text = "5"
                Press(f.BtnStartSearch)
                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled, 15000))
                f.TabControl1.SelectedIndex = 1
                f.CheckXunHuan.Checked = True
                f.TimReadData.Interval = 100
                Press(f.BtnStartGather)
                Assert.True(WaitFor(Function() Rows("select * from LCDGDTSDZIGBEEReal").Rows.Count = 2, 30000))
                Press(f.BtnStopGather)
            End Sub, "LCDGDTSDZIGBEE@4", "LCDGDTSDZIGBEE@5")
    End Sub

    <Fact>
    Public Sub StorageCopiesTheReadingsIntoHistory()
        Run(Sub(f)
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                f.ChkSave.Checked = True
                f.RbtnMinute.Checked = True
                f.TxtSaveSpan.Text = "1"
                Dim before = Rows("select * from LCDGDTSDZIGBEE").Rows.Count
                Invoke(f, "TimerSave_Tick")
                Assert.Equal(before + 1, Rows("select * from LCDGDTSDZIGBEE").Rows.Count)
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub RegisterValues()
        Run(Sub(f)
                Press(f.BtnReadDCSSJ)
                Assert.True(WaitFor(Function() f.Lv1.Items.Count > 0))
                Assert.True(Done(f, f.BtnReadDNSJ, "读实际值电能成功"))
                Assert.True(f.LV2.Items.Count > 0)
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub ParametersWithTheZigBeeIds()
        Run(Sub(f)
                Assert.True(Done(f, f.BtnReadPara, "读基本电参数成功"))
                Assert.Equal({"1", "1A2B", "0F"}, {f.TxtSetAddr.Text, f.TxtPANID.Text, f.CmbSC.Text})
                f.TxtSetAddr.Text = "300"
                Press(f.BtnSetPara) ' a mistake the code checks
                Assert.Contains("地址设定值超出1～247", Messages)
                f.TxtSetAddr.Text = "3"
                f.TxtPANID.Text = "2C3D"
                f.CmbSC.Text = "14"
                Assert.True(Done(f, f.BtnSetPara, "设置基本电参数成功"))
                Assert.Equal("3", f.CmbDtAddr.Text)
                Assert.True(Done(f, f.BtnReadPara, "读基本电参数成功"))
                Assert.Equal({"3", "2C3D", "14"}, {f.TxtSetAddr.Text, f.TxtPANID.Text, f.CmbSC.Text})
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub EnergyBaseValuesBehindThePassword()
        Run(Sub(f)
                f.TxtPWD.Text = "PASSWORD_PLACEHOLDER"
                Press(f.BtnSetPWD)
                Assert.True(f.Panel4.Enabled)
                f.CmbDNType.SelectedIndex = 1
                Assert.True(Done(f, f.BtnReadDN, "读电能成功"))
                f.TxtDN0.Text = "123.45"
                Assert.True(Done(f, f.BtnSetDN, "设置电能成功"))
                Press(f.BtnReadDN)
                Assert.True(WaitFor(Function() f.TxtDN0.Text = "123.45"))
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub RelayControlSettings()
        Run(Sub(f)
                f.CmbJDQ.SelectedIndex = 0
                Assert.True(Done(f, f.BtnReadJDQ, "读开关量输出控制标志成功"))
                Assert.Equal({"10", "5"}, {f.TxtCFYS.Text, f.TxtFWYS.Text})
                f.TxtCFYS.Text = "abc"
                Press(f.BtnSetJDQ) ' a mistake the code checks
                Assert.Contains("延时值必须为数值", Messages)
                f.TxtCFYS.Text = "20"
                f.TxtMC.Text = "4"
                Assert.True(Done(f, f.BtnSetJDQ, "设置设置继电器1状态及延时值成功"))
                Assert.True(Done(f, f.BtnReadJDQ, "读开关量输出控制标志成功"))
                Assert.Equal({"20", "4"}, {f.TxtCFYS.Text, f.TxtMC.Text})
                f.CmbJDQ.SelectedIndex = 1
                Assert.True(Done(f, f.BtnReadJDQ, "读开关量输出控制标志成功"))
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub AlarmLimits()
        Run(Sub(f)
                Assert.True(Done(f, f.BtnReadSX1, "读报警上下限成功"))
                Assert.Equal(260.0, Num(f.TxtWarnS10.Text))
                f.TxtWarnS10.Text = "x"
                Press(f.BtnSetSX1) ' a mistake the code checks
                Assert.Contains("报警限值必须为数值", Messages)
                f.TxtWarnS10.Text = "240"
                Assert.True(Done(f, f.BtnSetSX1, "设置报警下限成功"))
                Assert.True(Done(f, f.BtnReadSX1, "读报警上下限成功"))
                Assert.Equal(240.0, Num(f.TxtWarnS10.Text))
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub RemoteSignallingAndControl()
        Run(Sub(f)
                Assert.True(Done(f, f.CmdReadJDQ, "读继电器输出状态成功"))
                Assert.True(f.POutOn0.Visible And f.POutOff1.Visible)
                f.TL2.Text = ""
                f.GetType().GetMethod("POutOff_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.POutOff1, EventArgs.Empty})
                Assert.True(WaitFor(Function() f.TL2.Text = "设置继电器输出成功"))
                Assert.True(Done(f, f.CmdReadJDQ, "读继电器输出状态成功"))
                Assert.True(f.POutOn1.Visible)
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    <Fact>
    Public Sub FrameLogShowsWhatWasReceived()
        Run(Sub(f)
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                f.GetType().GetMethod("LinkLabel1_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.LinkLabel1, New LinkLabelLinkClickedEventArgs(Nothing)})
                Dim log = ProductTesting.My.MyProject.Forms.FrmMsg
                Assert.True(log.Visible)
                Assert.Contains("RX:01 03", log.RichTextBox1.Text)
                log.Hide()
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Run(Sub(f)
                f.ChkSave.Checked = True
                f.TxtSaveSpan.Text = "5x"
                Messages.Clear()
                DeviceFixture.Fire(f.TimerSave, "Tick")
                Assert.Single(Messages)
                Assert.False(f.ChkSave.Checked)
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Run(Sub(f)
                f.TxtU0.Text = ""
                Messages.Clear()
                f.TabControl1.SelectedIndex = 1
                Assert.Single(Messages)
                Assert.Equal(0, f.TabControl1.SelectedIndex)
                f.TxtU0.Text = "100"
                f.TabControl1.SelectedIndex = 1
                Assert.Equal(100, LocalData.ModU0(0))
            End Sub, "LCDGDTSDZIGBEE@1")
    End Sub

End Class
