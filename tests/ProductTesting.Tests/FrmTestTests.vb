Imports ProductTesting

''' <summary>
''' FrmTest (LCDGDTSD106/206/207/208) through its own handlers, against the DTSD device stand-ins
''' (stubs/devices/models/dtsd.py, dtsd208.py) on the serial stand-in: one test per job.
''' </summary>
<Collection("LocalData")>
Public Class FrmTestTests
    Inherits MeterFormTestBase

    Private Shared Sub Run(model As String, body As Action(Of FrmTest), ParamArray devs() As String)
        Using New Devices(devs)
            Ui(Sub()
                   Dim f = Open(Of FrmTest)(model)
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

    <Fact>
    Public Sub LinkOpensAtLoadAndCloses()
        Run("LCDGDTSD206", Sub(f)
                               Assert.Contains("已经打开,9600,n,8,1", f.TL1.Text)
                               Press(f.ButnStop)
                               Assert.Contains("已经关闭", f.TL1.Text)
                           End Sub, "LCDGDTSD206@1")
    End Sub

    <Theory>
    <InlineData("TCP", 18210)>
    <InlineData("UDP", 18211)>
    Public Sub ServerLinkReachesTheModuleThatComesOnline(kind As String, port As Integer)
        Run("LCDGDTSD206", Sub(f)
                               Press(f.ButnStop)
                               f.CmbCommModel.SelectedItem = kind
                               f.TxtServerIP.Text = "127.0.0.1"
                               f.TxtPort.Text = port.ToString
                               Press(f.ButnStartServe)
                               Assert.Equal("服务状态: 服务启动成功.", f.TL1.Text)
                               Assert.True(WaitFor(Function() Val(Field(f, "SelectedID")) <> 0, 15000))
                               Press(f.BtnManual)
                               Assert.True(WaitFor(Function() Num(Value(f.LVDCS, "A相电压")) = 220.0))
                               Press(f.ButnStop)
                           End Sub, "LCDGDTSD206@1", "--" & kind.ToLower, "127.0.0.1:" & port)
    End Sub

    <Fact>
    Public Sub AutoSearchFindsTheMeter()
        Run("LCDGDTSD206", Sub(f)
                               Press(f.BtnZNJC)
                               Assert.Equal("设备搜索成功", f.Lblinf.Text)
                               Assert.Equal({"9", "250", "5", "1"}, {f.TxtAddr.Text, f.TxtU0.Text, f.TxtI0.Text, f.TxtIbb.Text})
                               Assert.Equal("o,8,1", LocalData.ComSettings)
                           End Sub, "LCDGDTSD206@9:4800:o")
    End Sub

    <Fact>
    Public Sub RangeSearchListsTheMetersAndAPickedRowFillsTheBoxes()
        Run("LCDGDTSD106", Sub(f)
                               f.RadioButton2.Checked = True
                               Assert.True(f.GMax.Visible)
                               f.TxtStartAddr.Text = "1"
                               f.TxtStopAddr.Text = "2"
                               Press(f.BtnStartSearch)
                               Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled, 15000))
                               Assert.Equal("MIVOTIX-DTSD106", f.LVAddr.Items(1).SubItems(2).Text)
                               f.LVAddr.Items(1).Selected = True
                               Assert.Equal("2", f.TxtAddr.Text)
                           End Sub, "LCDGDTSD106@1", "LCDGDTSD106@2")
    End Sub

    <Fact>
    Public Sub ModelVersionAndLine208()
        Run("LCDGDTSD208", Sub(f)
                               Press(f.BtnZNJC)
                               Assert.Equal("设备搜索成功", f.Lblinf.Text)
                               Press(f.BtnReadType)
                               Assert.True(WaitFor(Function() f.LblModType.Text = "DTSD208-3x220V"))
                               Assert.Equal("V1.1", f.LblVersion.Text)
                               Press(f.BtnReadBTL208)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读波特率成功"))
                               Assert.Equal({"4800", 1}, {f.CmbSetBTL208.Text, f.CmbSetParity208.SelectedIndex})
                           End Sub, "LCDGDTSD208@1:4800:e")
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheValues()
        Run("LCDGDTSD208", Sub(f)
                               Press(f.BtnManual)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                               Assert.NotNull(Value(f.LVDCS, "A相电压"))
                               Assert.NotNull(Value(f.LvDN, "正向有功总电能"))
                               Dim t = Rows("select * from LCDGDTSD208Real where 地址='1'")
                               Assert.False(IsDBNull(t.Rows(0)("A相电压")))
                               Assert.False(IsDBNull(t.Rows(0)("正向有功总电能")))
                           End Sub, "LCDGDTSD208@1")
    End Sub

    <Fact>
    Public Sub GatheringInRotationReadsEachMeter()
        Run("LCDGDTSD207", Sub(f)
                               f.RadioButton2.Checked = True
                               f.TxtStartAddr.Text = "4"
                               f.TxtStopAddr.Text = "5"
                               Press(f.BtnStartSearch)
                               Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled, 15000))
                               f.TabControl1.SelectedIndex = 1
                               f.CheckXunHuan.Checked = True
                               f.TimReadData.Interval = 100
                               Press(f.BtnStartGather)
                               Assert.True(WaitFor(Function() Rows("select * from LCDGDTSD207Real").Rows.Count = 2, 20000))
                               Press(f.BtnStopGather)
                               Press(f.BtnReadPara)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读基本电参数成功"))
                           End Sub, "LCDGDTSD207@4", "LCDGDTSD207@5")
    End Sub

    ''' <summary>开始采集 after the port could not be opened at load: the gathering tick ends without crashing.</summary>
    <Fact>
    Public Sub GatheringWithThePortUnavailable()
        Using New Devices("LCDGDTSD206@1")
            Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:1")
            Ui(Sub()
                   Dim f = Open(Of FrmTest)("LCDGDTSD206")
                   Try
                       Assert.Contains("串口已经被占用,请重新选择串口!", Messages)
                       Press(f.BtnStartGather)
                       Invoke(f, "TimReadData_Tick")
                   Finally
                       f.Close()
                   End Try
               End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub StorageCopiesTheReadingsIntoHistory()
        Run("LCDGDTSD206", Sub(f)
                               Press(f.BtnManual)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                               f.ChkSave.Checked = True
                               f.RbtnMinute.Checked = True
                               f.TxtSaveSpan.Text = "1"
                               Dim before = Rows("select * from LCDGDTSD206").Rows.Count
                               Invoke(f, "TimerSave_Tick")
                               Assert.Equal(before + 1, Rows("select * from LCDGDTSD206").Rows.Count)
                           End Sub, "LCDGDTSD206@1")
    End Sub

    <Fact>
    Public Sub RegisterValues206()
        Run("LCDGDTSD206", Sub(f)
                               Press(f.BtnReadDCSSJ)
                               Assert.True(WaitFor(Function() f.Lv1.Items.Count > 0))
                               Press(f.BtnReadDNSJ)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读实际值电能成功"))
                               Assert.True(f.LV2.Items.Count > 0)
                           End Sub, "LCDGDTSD206@1")
    End Sub

    <Fact>
    Public Sub BasicParametersReadAndANewAddressIsUsed()
        Run("LCDGDTSD106", Sub(f)
                               Press(f.BtnReadPara)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读基本电参数成功"))
                               Assert.Equal("1", f.TxtSetAddr.Text)
                               f.TxtSetAddr.Text = "0"
                               Press(f.BtnSetPara)
                               Assert.Contains(Messages, Function(m) m.Contains("地址"))
                               f.TxtSetAddr.Text = "3"
                               Press(f.BtnSetPara)
                               Assert.True(WaitFor(Function() f.TL2.Text = "设置基本电参数成功"))
                               Assert.Equal("3", f.CmbDtAddr.Text)
                               Press(f.BtnReadPara)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读基本电参数成功"))
                           End Sub, "LCDGDTSD106@1")
    End Sub

    <Fact>
    Public Sub EnergyBaseValuesBehindThePassword()
        Run("LCDGDTSD206", Sub(f)
                               f.TxtPWD.Text = "wrong"
                               Press(f.BtnSetPWD)
                               Assert.False(f.Panel4.Enabled)
                               f.TxtPWD.Text = "PASSWORD_PLACEHOLDER"
                               Press(f.BtnSetPWD)
                               Assert.True(f.Panel4.Enabled)
                               f.CmbDNType.SelectedIndex = 1
                               Press(f.BtnReadDN)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                               f.TxtDN0.Text = "321.5"
                               Press(f.BtnSetDN)
                               Assert.True(WaitFor(Function() f.TL2.Text = "设置电能成功"))
                               Press(f.BtnReadDN)
                               Assert.True(WaitFor(Function() f.TxtDN0.Text = "321.50"))
                           End Sub, "LCDGDTSD206@1")
    End Sub

    <Fact>
    Public Sub Page208SettingsReadAndWrite()
        Run("LCDGDTSD208", Sub(f)
                               Dim Done = Function(b As Button, txt As String) As Boolean
                                              f.TL2.Text = ""
                                              Press(b)
                                              If WaitFor(Function() f.TL2.Text = txt) Then Return True
                                              Throw New Xunit.Sdk.XunitException(b.Name & ": " & f.TL2.Text)
                                          End Function
                               Assert.True(Done(f.BtnReadAddr208, "读地址成功"))
                               Assert.Equal("1", f.TxtSetAddr208.Text)
                               Assert.True(Done(f.BtnReadBTL208, "读波特率成功"))
                               Assert.Equal("9600", f.CmbSetBTL208.Text)
                               f.CmbSetBTL208.SelectedItem = "2400"
                               Assert.True(Done(f.BtnSetBtl208, "设置波特率成功"))
                               Assert.Contains("已经打开,2400,n,8,1", f.TL1.Text)
                               Assert.True(Done(f.BtnReadBTL208, "读波特率成功"))
                               Assert.Equal("2400", f.CmbSetBTL208.Text)
                               Assert.True(Done(f.BtnReadUI208, "读量程成功"))
                               Assert.Equal("220", f.TxtU0208.Text)
                               f.TxtUBB208.Text = "10"
                               f.TxtU0208.Text = "380"
                               f.TxtI0208.Text = "100"
                               Assert.True(Done(f.BtnSetUI208, "设置量程成功"))
                               Assert.True(Done(f.BtnReadUI208, "读量程成功"))
                               Assert.Equal({"10", "380", "100"}, {f.TxtUBB208.Text, f.TxtU0208.Text, f.TxtI0208.Text})
                               Assert.True(Done(f.BtnReadTime208, "读时钟成功"))
                               Assert.Equal({"26", "12", "15", "10", "15", "30"}, {f.TxtYear.Text, f.TxtMonth.Text, f.TxtDay.Text, f.TxtHour.Text, f.TxtMinute.Text, f.TxtSecond.Text})
                               f.TxtHour.Text = "25"
                               Press(f.BtnSetTime208)
                               Assert.Contains("时钟格式不对", Messages)
                               f.TxtHour.Text = "11"
                               Assert.True(Done(f.BtnSetTime208, "设置时钟成功"))
                               Assert.True(Done(f.BtnRead208, "读脉冲常数成功"))
                               Assert.Equal("3200", f.TxtMC208.Text)
                               Assert.Equal("123456", f.TxtPWD208.Text)
                               Assert.True(f.ChkZX2080.Checked And f.ChkZX2081.Checked And Not f.ChkZX2082.Checked)
                               f.TxtMC208.Text = "1600"
                               Assert.True(Done(f.BtnSet208, "设置脉冲常数成功"))
                               Assert.True(Done(f.BtnReadMC208, "读脉冲输出成功"))
                               Assert.Equal(1, f.CmbMC208.SelectedIndex)
                               f.CmbMC208.SelectedIndex = 2
                               Assert.True(Done(f.BtnSetMC2086, "设置脉冲输出成功"))
                               Assert.True(Done(f.BtnSetMC20810, "设置脉冲输出成功"))
                               Assert.True(Done(f.Button1, "编程开关打开成功"))
                               Assert.True(Done(f.Button2, "电能清零成功"))
                               Assert.True(Done(f.BtnManual, "读电能成功"))
                               Assert.Equal("0.00", Value(f.LvDN, "组合有功总电能"))
                               f.TxtSetAddr208.Text = "7"
                               Assert.True(Done(f.BtnSetAddr208, "设置地址成功"))
                               Assert.True(Done(f.BtnReadAddr208, "读地址成功"))
                           End Sub, "LCDGDTSD208@1")
    End Sub

    <Fact>
    Public Sub FrameLogShowsWhatWasSentAndReceived()
        Run("LCDGDTSD206", Sub(f)
                               Dim log = ProductTesting.My.MyProject.Forms.FrmMsg
                               log.RichTextBox1.Clear()
                               Press(f.BtnManual)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                               f.GetType().GetMethod("LinkLabel1_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.LinkLabel1, New LinkLabelLinkClickedEventArgs(Nothing)})
                               Assert.True(log.Visible)
                               Assert.Contains("RX:01 03", log.RichTextBox1.Text)
                               Assert.Equal(2, Split(log.RichTextBox1.Text, "RX:").Length - 1) ' one line per reply
                               log.Hide()
                           End Sub, "LCDGDTSD206@1")
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Run("LCDGDTSD206", Sub(f)
                f.TxtU0.Text = ""
                Messages.Clear()
                f.TabControl1.SelectedIndex = 1
                Assert.Single(Messages)
                Assert.Equal(0, f.TabControl1.SelectedIndex)
                f.TxtU0.Text = "100"
                f.TabControl1.SelectedIndex = 1
                Assert.Equal(100, LocalData.ModU0(0))
            End Sub, "LCDGDTSD206@1")
    End Sub

End Class
