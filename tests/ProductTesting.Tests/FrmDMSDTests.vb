Imports ProductTesting

''' <summary>
''' FrmDMSD (LCDGDMSD60, MIVOTIX4A) through its own handlers, against the DMSD device stand-ins on
''' the serial stand-in: one test per job.
''' </summary>
<Collection("LocalData")>
Public Class FrmDMSDTests
    Inherits MeterFormTestBase

    Private Shared Sub Run(model As String, body As Action(Of FrmDMSD), ParamArray devs() As String)
        Using New Devices(devs)
            Ui(Sub()
                   Dim f = Open(Of FrmDMSD)(model)
                   Try
                       body(f)
                   Finally
                       f.Close()
                   End Try
               End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub LinkOpensAtLoadAndCloses()
        Run("LCDGDMSD60", Sub(f)
                              Assert.Contains("已经打开,9600,n,8,1", f.TL1.Text)
                              Press(f.ButnStop)
                              Assert.Contains("已经关闭", f.TL1.Text)
                          End Sub, "LCDGDMSD60@1")
    End Sub

    <Theory>
    <InlineData("TCP", 17783)>
    <InlineData("UDP", 17784)>
    Public Sub ServerLinkReachesTheModuleThatComesOnline(kind As String, port As Integer)
        Run("LCDGDMSD60", Sub(f)
                Press(f.ButnStop)
                f.CmbCommModel.SelectedItem = kind
                f.TxtServerIP.Text = "127.0.0.1"
                f.TxtPort.Text = port.ToString
                Press(f.ButnStartServe)
                Assert.Equal("服务状态: 服务启动成功.", f.TL1.Text)
                Assert.True(WaitFor(Function() Val(Field(f, "SelectedID")) <> 0, 15000))
                f.TabControl1.SelectedIndex = 1
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() Value(f.LVDCS, "A相电压") = "220.1"))
                Press(f.ButnStop)
                Assert.Equal("服务状态: 服务已经关闭.", f.TL1.Text)
            End Sub, "LCDGDMSD60@1", "--" & kind.ToLower, "127.0.0.1:" & port)
    End Sub

    <Fact>
    Public Sub AutoSearchFindsTheModuleAndItsRanges()
        Run("LCDGDMSD60", Sub(f)
                              Press(f.BtnZNJC)
                              Assert.Equal("设备搜索成功", f.Lblinf.Text)
                              Assert.Equal({"3", "220", "20", "60"}, {f.TxtAddr.Text, f.TxtU0.Text, f.TxtI06.Text, f.TxtIbb6.Text})
                              Assert.Equal("e,8,1", LocalData.ComSettings)
                              Press(f.BtnReadBTL208)
                              Assert.True(WaitFor(Function() f.TL2.Text = "读波特率和校验位通讯成功"))
                              Assert.Equal({"1200", "e"}, {f.CmbSetBTL.Text, f.CmbSetParity.Text})
                          End Sub, "LCDGDMSD60@3:1200:e")
    End Sub

    <Fact>
    Public Sub RangeSearchListsTheModulesInTheirColumns()
        Run("MIVOTIX4A", Sub(f)
                             f.RadioButton2.Checked = True
                             f.TxtStartAddr.Text = "2"
                             f.TxtStopAddr.Text = "3"
                             Press(f.BtnStartSearch)
                             Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 2, 15000))
                             Assert.Equal(2, f.LVAddr.Items.Count)
                             f.TabControl1.SelectedIndex = 1
                             ' 1 address, 3 U0, 4 Ubb, 5 I0, 6 Ibb
                             Assert.Equal({3, 220, 1, 5, 10}, {LocalData.ModAddr(1), LocalData.ModU0(1), LocalData.Modubb(1), LocalData.ModI0(1), LocalData.ModIbb(1)})
                         End Sub, "MIVOTIX4A@2", "MIVOTIX4A@3")
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheChannel()
        Run("LCDGDMSD60", Sub(f)
                              f.TabControl1.SelectedIndex = 1
                              f.CmbReadDatals.SelectedIndex = 1
                              Press(f.BtnManual)
                              Assert.True(WaitFor(Function() f.TL2.Text = "读电参数成功"))
                              Assert.Equal("5.02", Value(f.LVDCS, "A相电流"))
                              Assert.Equal("5.02", Rows("select * from LCDGDMSD60Real where 地址='1' and 路数='2'").Rows(0)("A相电流").ToString)
                          End Sub, "LCDGDMSD60@1")
    End Sub

    <Fact>
    Public Sub GatheringInRotationReadsEachModule()
        Run("MIVOTIX4A", Sub(f)
                             f.RadioButton2.Checked = True
                             f.TxtStartAddr.Text = "1"
                             f.TxtStopAddr.Text = "2"
                             Press(f.BtnStartSearch)
                             Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 2, 15000))
                             f.TabControl1.SelectedIndex = 1
                             f.CheckXunHuan.Checked = True
                             f.TimReadData.Interval = 100
                             Press(f.BtnStartGather)
                             Assert.True(WaitFor(Function() Rows("select * from MIVOTIX4AReal").Rows.Count = 2, 15000))
                             Press(f.BtnStopGather)
                         End Sub, "MIVOTIX4A@1", "MIVOTIX4A@2")
    End Sub

    <Fact>
    Public Sub StorageCopiesTheReadingsIntoHistory()
        Run("LCDGDMSD60", Sub(f)
                              f.TabControl1.SelectedIndex = 1
                              Press(f.BtnManual)
                              Assert.True(WaitFor(Function() Rows("select * from LCDGDMSD60Real").Rows.Count = 1))
                              f.ChkSave.Checked = True
                              f.RbtnMinute.Checked = True
                              f.TxtSaveSpan.Text = "1"
                              Dim before = Rows("select * from LCDGDMSD60").Rows.Count
                              Invoke(f, "TimerSave_Tick")
                              Assert.Equal(before + 1, Rows("select * from LCDGDMSD60").Rows.Count)
                          End Sub, "LCDGDMSD60@1")
    End Sub

    <Fact>
    Public Sub FrozenDayAndMonthRecords()
        Run("LCDGDMSD60", Sub(f)
                              f.TabControl1.SelectedIndex = 1
                              f.CmbDay.SelectedIndex = 2
                              Press(f.BtnReadCold)
                              Assert.True(WaitFor(Function() f.TL2.Text = "读日冻结数据成功"))
                              Assert.Equal("26年12月", f.TxtColdday.Text)
                              Assert.Equal("1000.02", Value(f.LVDay0, "第1路组合有功总电能"))
                              f.CmbMonth.SelectedIndex = 4
                              Press(f.BtnReadColdMonth)
                              Assert.True(WaitFor(Function() f.TL2.Text = "读月冻结数据成功"))
                              Assert.Equal("26年07月", f.TxtColdMonth.Text)
                          End Sub, "LCDGDMSD60@1")
    End Sub

    <Fact>
    Public Sub PowerLossCountAlarmsAndPerPhaseEnergy()
        Run("MIVOTIX4A", Sub(f)
                             f.TabControl1.SelectedIndex = 1
                             Press(f.Button1)
                             Assert.True(WaitFor(Function() f.TL2.Text = "读取事件记录成功"))
                             Assert.Equal("3", f.TxtDDCOUNT.Text)
                             Assert.Equal(Drawing.Color.Red, f.P0.BackColor)
                             Assert.Equal(Drawing.Color.Green, f.P1.BackColor)
                             Press(f.BtnReadElecDX)
                             Assert.True(WaitFor(Function() f.TL2.Text = "读单相电能成功"))
                             Assert.NotEmpty(f.LVDNSingle.Items)
                         End Sub, "MIVOTIX4A@1")
    End Sub

    <Fact>
    Public Sub ParametersAddressBaudRangesRatiosClockFlags()
        Run("LCDGDMSD60", Sub(f)
                              f.TabControl1.SelectedIndex = 2
                              Press(f.BtnReadAddr208)
                              Assert.True(WaitFor(Function() f.TL2.Text = "读地址成功"))
                              Assert.Equal("1", f.TxtSetAddr.Text)
                              Press(f.BtnReadBTL208)
                              Assert.True(WaitFor(Function() f.TL2.Text = "读波特率和校验位通讯成功"))
                              Assert.Equal("9600", f.CmbSetBTL.Text)
                              Press(f.BtnReadUI208)
                              Assert.True(WaitFor(Function() f.TL2.Text = "量程读取成功"))
                              Assert.Equal("20", f.TxtSetI05.Text)
                              Press(f.Button3)
                              Assert.True(WaitFor(Function() f.TL2.Text = "变比读取成功"))
                              Assert.Equal("60", f.TxtSetIbb5.Text)
                              f.TxtSetIbb2.Text = "75"
                              Press(f.BtnSetBB2)
                              Assert.True(WaitFor(Function() f.TL2.Text = "变比设置成功"))
                              Press(f.BtnReadTime208)
                              Assert.True(WaitFor(Function() f.TL2.Text = "时钟读取成功"))
                              Assert.Equal("26", f.TxtYear.Text)
                              Press(f.BtnRead208)
                              Assert.True(WaitFor(Function() f.TL2.Text = "读取直显成功"))
                              Assert.True(f.ChkZX0.Checked)
                              f.TxtSetAddr.Text = "0"
                              Press(f.BtnSetAddr208) ' a mistake the code checks
                              Assert.Contains("地址超出允许范围", Messages)
                          End Sub, "LCDGDMSD60@1")
    End Sub

    <Fact>
    Public Sub FourChannelMeterLineReadAndMoved()
        Run("MIVOTIX4A", Sub(f)
                             Press(f.BtnZNJC)
                             Assert.Equal(19200, LocalData.P_BTL)
                             f.TabControl1.SelectedIndex = 2
                             Press(f.BtnReadBTL208)
                             Assert.True(WaitFor(Function() f.TL2.Text = "读波特率和校验位通讯成功"))
                             Assert.Equal({"19200", "e"}, {f.CmbSetBTL.Text, f.CmbSetParity.Text})
                             f.CmbSetBTL.Text = "4800"
                             Press(f.BtnSetBtl208)
                             Assert.True(WaitFor(Function() f.TL2.Text = "设置基本波特率及通讯方式成功"))
                             Press(f.BtnReadBTL208)
                             Assert.True(WaitFor(Function() f.TL2.Text = "读波特率和校验位通讯成功"))
                             Assert.Equal({"4800", "e"}, {f.CmbSetBTL.Text, f.CmbSetParity.Text})
                         End Sub, "MIVOTIX4A@1:19200:e")
    End Sub

    <Fact>
    Public Sub EnergyOfAChannelReadSetAndCleared()
        Run("LCDGDMSD60", Sub(f)
                              f.TabControl1.SelectedIndex = 2
                              f.CmbDNLS.SelectedIndex = 1
                              Press(f.Button4)
                              Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                              Assert.Equal("24690.00", f.TxtSetDN0.Text)
                              f.TxtSetDN0.Text = "100"
                              Press(f.Button5)
                              Assert.True(WaitFor(Function() f.TL2.Text = "单路电量设置成功"))
                              Press(f.Button6)
                              Assert.True(WaitFor(Function() f.TL2.Text = "电量清零成功"))
                              Press(f.Button4)
                              Assert.True(WaitFor(Function() f.TxtSetDN0.Text = "0.00"))
                          End Sub, "LCDGDMSD60@1")
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Run("LCDGDMSD60", Sub(f)
                f.TxtU0.Text = ""
                Messages.Clear()
                f.TabControl1.SelectedIndex = 1
                Assert.Single(Messages)
                Assert.Equal(0, f.TabControl1.SelectedIndex)
                f.TxtU0.Text = "100"
                f.TabControl1.SelectedIndex = 1
                Assert.Equal(100, LocalData.ModU0(0))
            End Sub, "LCDGDMSD60@1")
    End Sub

End Class
