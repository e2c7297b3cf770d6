Imports ProductTesting

''' <summary>
''' FrmEDAZL (EDAZL2B/4B/5B/6B, DDSD113, LCDGDDSD114, DDSY115) through its own handlers, against the
''' device stand-ins on the serial stand-in: one test per job.
''' </summary>
<Collection("LocalData")>
Public Class FrmEDAZLTests
    Inherits MeterFormTestBase

    Private Shared Sub Run(model As String, body As Action(Of FrmEDAZL), ParamArray devs() As String)
        Using New Devices(devs)
            Ui(Sub()
                   Dim f = Open(Of FrmEDAZL)(model)
                   Try
                       body(f)
                   Finally
                       f.Close()
                       LocalData.IsHongWai = False
                       LocalData.IsHongWaiDDSD114 = False
                   End Try
               End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub LinkOpensAtLoadInfraredModeAndClose()
        Run("LCDGDDSD114", Sub(f)
                               Assert.Contains("已经打开,9600,n,8,1", f.TL1.Text)
                               LocalData.SerialPort1.BaudRate = 1200 ' the infrared line
                               LocalData.SerialPort1.Parity = IO.Ports.Parity.Even
                               f.ChkHW.Checked = True
                               Assert.True(LocalData.IsHongWaiDDSD114)
                               Press(f.BtnReadParaD)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读基本参数成功"))
                               Assert.Equal({"9600", "1200"}, {f.CmbSetBtld.Text, f.CmbSetBTLHW.Text})
                               f.ChkHW.Checked = False
                               Press(f.ButnStop)
                               Assert.Contains("已经关闭", f.TL1.Text)
                           End Sub, "LCDGDDSD114@1")
    End Sub

    <Theory>
    <InlineData("TCP", 17787)>
    <InlineData("UDP", 17788)>
    Public Sub ServerLinkReachesTheModuleThatComesOnline(kind As String, port As Integer)
        Run("DDSD113", Sub(f)
                Press(f.ButnStop)
                f.CmbCommModel.SelectedItem = kind
                f.TxtServerIP.Text = "127.0.0.1"
                f.TxtPort.Text = port.ToString
                Press(f.ButnStartServe)
                Assert.Equal("服务状态: 服务启动成功.", f.TL1.Text)
                Assert.True(WaitFor(Function() Val(Field(f, "SelectedID")) <> 0, 15000))
                f.TabControl1.SelectedIndex = 1
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() Value(f.LVDCS, "相电压") IsNot Nothing))
                Press(f.ButnStop)
                Assert.Equal("服务状态: 服务已经关闭.", f.TL1.Text)
            End Sub, "DDSD113@1", "--" & kind.ToLower, "127.0.0.1:" & port)
    End Sub

    <Fact>
    Public Sub AutoSearchFindsTheCollector()
        Run("EDAZL4B", Sub(f)
                           Press(f.BtnZNJC)
                           Assert.Equal("设备搜索成功", f.Lblinf.Text)
                           Assert.Equal({"5", "IXTETOR-4B-4", "250", "100"}, {f.TxtAddr.Text, f.LblModType.Text, f.TxtU0.Text, f.TxtI0.Text})
                           Assert.Equal("e,8,1", LocalData.ComSettings)
                       End Sub, "EDAZL4B@5:19200:e")
    End Sub

    <Fact>
    Public Sub RangeSearchListsTypeAndVersionAndAPickedRowFillsTheBoxes()
        Run("LCDGDDSD114", Sub(f)
                               f.RadioButton2.Checked = True
                               f.TxtStartAddr.Text = "1"
                               f.TxtStopAddr.Text = "2"
                               Press(f.BtnStartSearch)
                               Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 2, 15000))
                               Assert.Equal({"DDSD114", "V1.2"}, {f.LVAddr.Items(1).SubItems(2).Text, f.LVAddr.Items(1).SubItems(7).Text})
                               f.LVAddr.Items(1).Selected = True
                               Assert.Equal("2", f.TxtAddr.Text)
                           End Sub, "LCDGDDSD114@1", "LCDGDDSD114@2")
    End Sub

    <Fact>
    Public Sub VersionReadOfAListedMeter()
        Run("DDSD113", Sub(f)
                           f.RadioButton2.Checked = True
                           f.TxtStartAddr.Text = "3"
                           f.TxtStopAddr.Text = "3"
                           Press(f.BtnStartSearch)
                           Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 1, 15000))
                           Assert.Equal("DDSD-113-11-05", f.LVAddr.Items(0).SubItems(2).Text)
                           Press(f.Button3)
                           Assert.True(WaitFor(Function() f.LVAddr.Items(0).SubItems(7).Text.StartsWith("V")))
                       End Sub, "DDSD113@3")
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresEveryRoute()
        Run("EDAZL6B", Sub(f)
                           f.TabControl1.SelectedIndex = 1
                           Press(f.BtnManual)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                           Assert.NotNull(Value(f.LVDCS, "第5路电压"))
                           Assert.NotNull(Value(f.LvDN, "第1路正向有功电能"))
                           Dim t = Rows("select * from EDAZL6BReal where 地址='1'")
                           Assert.False(IsDBNull(t.Rows(0)("第5路电压")))
                       End Sub, "EDAZL6B@1")
    End Sub

    <Fact>
    Public Sub GatheringInRotationReadsEachMeter()
        Run("DDSY115", Sub(f)
                           f.RadioButton2.Checked = True
                           f.TxtStartAddr.Text = "1"
                           f.TxtStopAddr.Text = "2"
                           Press(f.BtnStartSearch)
                           Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 2, 15000))
                           f.TabControl1.SelectedIndex = 1
                           f.CheckXunHuan.Checked = True
                           f.TimReadData.Interval = 100
                           Press(f.BtnStartGather)
                           Assert.True(WaitFor(Function() Rows("select * from DDSY115Real").Rows.Count = 2, 15000))
                           Press(f.BtnStopGather)
                           Assert.NotNull(Value(f.LVDCS, "相电压"))
                       End Sub, "DDSY115@1", "DDSY115@2")
    End Sub

    <Fact>
    Public Sub StorageCopiesTheReadingsIntoHistory()
        Run("EDAZL4B", Sub(f)
                           f.TabControl1.SelectedIndex = 1
                           Press(f.BtnManual)
                           Assert.True(WaitFor(Function() Rows("select * from EDAZL4BReal").Rows.Count = 1))
                           f.ChkSave.Checked = True
                           f.RbtnMinute.Checked = True
                           f.TxtSaveSpan.Text = "1"
                           Dim before = Rows("select * from EDAZL4B").Rows.Count
                           Invoke(f, "TimerSave_Tick")
                           Assert.Equal(before + 1, Rows("select * from EDAZL4B").Rows.Count)
                       End Sub, "EDAZL4B@1")
    End Sub

    <Fact>
    Public Sub CollectorSettingsParametersRoutesRangesPulseClock()
        Run("EDAZL4B", Sub(f)
                           Press(f.BtnReadPara)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读参数成功"))
                           Assert.Equal({"1", "9600", "15", "5"}, {f.TxtSetAddr.Text, f.CmbSetBTL.Text, f.TxtSaveTime.Text, f.TxtLXTime.Text})
                           f.TxtLXTime.Text = "8"
                           Press(f.BtnSetPara)
                           Assert.True(WaitFor(Function() f.TL2.Text = "设置参数成功"))
                           Press(f.BtnReadLS)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读路数成功"))
                           Assert.Equal("4", f.CmbLS.Text)
                           Press(f.BtnSetLS)
                           Assert.True(WaitFor(Function() f.TL2.Text = "设置路数成功"))
                           Press(f.Button2)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读量程成功"))
                           Assert.Equal("100", f.TxtSetI0.Text)
                           f.TxtSetI0.Text = "20"
                           Press(f.Button1) ' a mistake the form checks
                           Assert.Contains("电流量程设定值超出50～1000A", Messages)
                           Press(f.BtnReadMC)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读脉冲输出成功"))
                           Assert.Equal(1, f.CmbMCData.SelectedIndex)
                           Press(f.BtnReadTime208)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读时钟成功"))
                           Assert.Equal("26", f.TxtYear.Text)
                           Press(f.BtnReadErrorTime)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读错误时钟成功"))
                       End Sub, "EDAZL4B@1")
    End Sub

    <Fact>
    Public Sub TwoRouteCollectorReadsAndWritesItsOwnRegisters()
        Run("EDAZL2B", Sub(f)
                           Press(f.BtnZNJC)
                           f.TabControl1.SelectedIndex = 1
                           Press(f.BtnManual)
                           Assert.True(WaitFor(Function() Value(f.LvDN, "1路正向有功电能") <> ""))
                           Assert.Equal({"220.0000", "1000.0000"}, {Value(f.LVDCS, "1路电压"), Value(f.LvDN, "1路正向有功电能")})
                           Press(f.Button2)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读量程成功"))
                           f.TxtSetI0.Text = "150"
                           f.TxtSetIBB.Text = "3" ' the 2B sends no ratio
                           Press(f.Button1)
                           Assert.True(WaitFor(Function() f.TL2.Text = "设置量程成功"))
                           Press(f.Button2)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读量程成功"))
                           Assert.Equal("150", f.TxtSetI0.Text)
                           Press(f.BtnReadLS)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读路数成功"))
                           Assert.Equal("2", f.CmbLS.Text)
                           f.TxtPWD.Text = "pelbevan9033"
                           Press(f.BtnSetPWD)
                           f.TxtDN1.Text = "12.5"
                           Press(f.BtnSetDN1)
                           Assert.True(WaitFor(Function() f.TL2.Text = "设置电能成功"))
                           Press(f.BtnReadDN)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                           Assert.Equal("12.5000", f.TxtDN1.Text)
                           Assert.Equal("1500.0000", f.TxtDN0.Text)
                           Press(f.BtnReadMC) ' the pulse output is the 4B's
                           Assert.Equal("读电能成功", f.TL2.Text)
                       End Sub, "EDAZL2B@1")
    End Sub

    <Fact>
    Public Sub CollectorEnergySetBehindThePassword()
        Run("EDAZL4B", Sub(f)
                           f.TxtPWD.Text = "123"
                           Press(f.BtnSetPWD)
                           Assert.False(f.Panel1.Enabled)
                           f.TxtPWD.Text = "pelbevan9033"
                           Press(f.BtnSetPWD)
                           Assert.True(f.Panel1.Enabled)
                           Press(f.BtnReadDN)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                           Assert.NotEqual("", f.TxtDN0.Text)
                           f.TxtDN1.Text = "20"
                           Press(f.BtnSetDN1)
                           Assert.True(WaitFor(Function() f.TL2.Text = "设置电能成功"))
                           Press(f.BtnReadDN)
                           Assert.True(WaitFor(Function() f.TxtDN1.Text = "20.00000"))
                       End Sub, "EDAZL4B@1")
    End Sub

    <Fact>
    Public Sub RailMeterParametersClock645AddressAndEnergy()
        Run("DDSD113", Sub(f)
                           Press(f.BtnReadParaD)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读基本参数成功"))
                           f.RadioButton5.Checked = True ' 自定义时间
                           Press(f.BtnReadTimeD)
                           Assert.True(WaitFor(Function() f.TL2.Text = "时钟读取成功"))
                           Assert.Equal({"12", "08"}, {f.TxtMonthDDSD.Text, f.TxtHourDDSD.Text})
                           f.TxtYearddsd.Text = "20"
                           WaitFor(Function() False, 1200)
                           Assert.Equal("20", f.TxtYearddsd.Text)
                           f.TxtAddr645DDSD.Text = "123456789012"
                           Press(f.BtnSet645Addr)
                           Assert.True(WaitFor(Function() f.TL2.Text = "设置645地址成功"))
                           Press(f.BtnRead645Addr)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读取645地址成功"))
                           Assert.Equal("123456789012", f.TxtAddr645DDSD.Text)
                           f.TxtDNPWD.Text = "PELBEVAN9033"
                           Press(f.Button12)
                           Press(f.BtnClearDND)
                           Assert.True(WaitFor(Function() f.TL2.Text = "电能设置成功"))
                           Press(f.BtnReadDND)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                           Assert.Equal({"0.0000", "0.0000"}, {f.TxtSetDND4.Text, f.TxtSetDND5.Text})
                       End Sub, "DDSD113@1")
    End Sub

    <Fact>
    Public Sub PrepaidMeterTab()
        Run("DDSY115", Sub(f)
                           Press(f.BtnReadKG)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读取开关成功"))
                           f.TxtDianBiao.Text = "20261215"
                           Press(f.BtnSetDianBiao)
                           Assert.True(WaitFor(Function() f.TL2.Text = "设置电表账号成功"))
                           Press(f.BtnReadDianBiao)
                           Assert.True(WaitFor(Function() f.TL2.Text = "读电表账号成功"))
                           Assert.Equal("20261215", f.TxtDianBiao.Text)
                           f.TxtDNPwd115.Text = "PELBEVAN9033"
                           Press(f.Button17)
                           Press(f.BtnReadDN115)
                           Assert.True(WaitFor(Function() Value(f.LvDN, "预付费剩余电量") IsNot Nothing))
                       End Sub, "DDSY115@1")
    End Sub
End Class
