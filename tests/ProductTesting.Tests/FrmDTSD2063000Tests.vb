Imports ProductTesting

''' <summary>
''' FrmDTSD2063000 (LCDGDTSD206_3000) through its own handlers, against the DTSD206-3000 device
''' stand-in on the serial stand-in: one test per job.
''' </summary>
<Collection("LocalData")>
Public Class FrmDTSD2063000Tests
    Inherits MeterFormTestBase

    Private Shared Sub Run(body As Action(Of FrmDTSD2063000), ParamArray devs() As String)
        Using New Devices(devs)
            Ui(Sub()
                   Dim f = Open(Of FrmDTSD2063000)("LCDGDTSD206_3000")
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
        Run(Sub(f)
                Assert.Contains("已经打开,9600,n,8,1", f.TL1.Text)
                Press(f.ButnStop)
                Assert.Contains("已经关闭", f.TL1.Text)
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

    <Theory>
    <InlineData("TCP", 17785)>
    <InlineData("UDP", 17786)>
    Public Sub ServerLinkReachesTheModuleThatComesOnline(kind As String, port As Integer)
        Run(Sub(f)
                Press(f.ButnStop)
                f.CmbCommModel.SelectedItem = kind
                f.TxtServerIP.Text = "127.0.0.1"
                f.TxtPort.Text = port.ToString
                Press(f.ButnStartServe)
                Assert.Equal("服务状态: 服务启动成功.", f.TL1.Text)
                Assert.True(WaitFor(Function() Val(Field(f, "SelectedID")) <> 0, 15000))
                f.TabControl1.SelectedIndex = 1
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() Num(Value(f.LVDCS, "A相电压")) = 220.0))
                Press(f.ButnStop)
                Assert.Equal("服务状态: 服务已经关闭.", f.TL1.Text)
            End Sub, "LCDGDTSD206_3000@1", "--" & kind.ToLower, "127.0.0.1:" & port)
    End Sub

    <Fact>
    Public Sub AutoSearchFindsTheMeter()
        Run(Sub(f)
                Press(f.BtnZNJC)
                Assert.Equal("设备搜索成功", f.Lblinf.Text)
                Assert.Equal({"9", "250", "5", "1"}, {f.TxtAddr.Text, f.TxtU0.Text, f.TxtI0.Text, f.TxtIbb.Text})
                Assert.Equal("o,8,1", LocalData.ComSettings)
            End Sub, "LCDGDTSD206_3000@9:4800:o")
    End Sub

    <Fact>
    Public Sub RangeSearchListsTheMetersAndAPickedRowFillsTheBoxes()
        Run(Sub(f)
                f.RadioButton2.Checked = True
                f.TxtStartAddr.Text = "1"
                f.TxtStopAddr.Text = "2"
                Press(f.BtnStartSearch)
                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 2, 15000))
                Assert.Equal("MIVOTIX-DTSD206-3000", f.LVAddr.Items(1).SubItems(2).Text)
                f.LVAddr.Items(1).Selected = True
                Assert.Equal("2", f.TxtAddr.Text)
            End Sub, "LCDGDTSD206_3000@1", "LCDGDTSD206_3000@2")
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheValues()
        Run(Sub(f)
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                Assert.Equal(220.0, Num(Value(f.LVDCS, "A相电压")))
                Assert.Equal("电能信息：1号地址", f.LblDN.Text)
                Dim t = Rows("select * from LCDGDTSD206_3000Real where 地址='1'")
                Assert.Equal(220.0, Num(t.Rows(0)("A相电压")))
                Assert.False(IsDBNull(t.Rows(0)("正向有功总电能")))
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

    <Fact>
    Public Sub GatheringInRotationReadsEachMeter()
        Run(Sub(f)
                f.RadioButton2.Checked = True
                f.TxtStartAddr.Text = "4"
                f.TxtStopAddr.Text = "5"
                Press(f.BtnStartSearch)
                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 2, 15000))
                f.TabControl1.SelectedIndex = 1
                f.CheckXunHuan.Checked = True
                f.TimReadData.Interval = 100
                Press(f.BtnStartGather)
                Assert.True(WaitFor(Function() Rows("select * from LCDGDTSD206_3000Real").Rows.Count = 2, 15000))
                Press(f.BtnStopGather)
            End Sub, "LCDGDTSD206_3000@4", "LCDGDTSD206_3000@5")
    End Sub

    <Fact>
    Public Sub StorageCopiesTheReadingsIntoHistory()
        Run(Sub(f)
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                f.ChkSave.Checked = True
                f.RbtnMinute.Checked = True
                f.TxtSaveSpan.Text = "1"
                Dim before = Rows("select * from LCDGDTSD206_3000").Rows.Count
                Invoke(f, "TimerSave_Tick")
                Assert.Equal(before + 1, Rows("select * from LCDGDTSD206_3000").Rows.Count)
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

    <Fact>
    Public Sub RawRegisterValuesAndPowerQuality()
        Run(Sub(f)
                Press(f.BtnReadDCSSJ)
                Assert.True(WaitFor(Function() f.Lv1.Items.Count > 0))
                Press(f.BtnReadDNSJ)
                Assert.True(WaitFor(Function() f.LV2.Items.Count > 0))
                Press(f.CmdReadXB)
                Assert.True(WaitFor(Function() Value(f.LVXB1, "A相电压总谐波畸变率") IsNot Nothing))
                Press(f.CmdReadXB2)
                Assert.True(WaitFor(Function() f.LVXB2.Items.Count > 0))
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

    <Fact>
    Public Sub HistoryLoadFreezeAndPowerLoss()
        Run(Sub(f)
                Press(f.CmdReadHis)
                Assert.True(WaitFor(Function() f.LVHis.Items.Count > 0))
                f.CmbHisType.SelectedIndex = 2 ' 日冻结数据
                Assert.Empty(f.LVHis.Items)
                Press(f.CmdReadHis)
                Assert.True(WaitFor(Function() Value(f.LVHis, "日冻结数据存储时间") IsNot Nothing))
                Assert.Equal("2026-12-15 08:00:00", Value(f.LVHis, "日冻结数据存储时间"))
                Assert.Equal("2026-12-15 05:45:00", Value(f.LVHis, "正向有功总最大需量发生时间"))
                f.CmbHisNum.SelectedIndex = 1
                Press(f.CmdReadHis)
                Assert.True(WaitFor(Function() Value(f.LVHis, "日冻结数据存储时间") = "2026-12-14 08:00:00"))
                Press(f.ReadLostNum)
                Assert.True(WaitFor(Function() f.TxtElecLost.Text <> ""))
                Assert.Equal("12", f.TxtElecLost.Text)
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

    <Fact>
    Public Sub BasicParametersReadAndWritten()
        Run(Sub(f)
                Press(f.BtnReadPara)
                Assert.True(WaitFor(Function() f.TL2.Text = "读基本电参数成功"))
                Assert.Equal({"1", "9600", "3200"}, {f.TxtSetAddr.Text, f.CmbSetBTL.Text, f.TxtSetMC.Text})
                f.TxtSetAddr.Text = "300"
                Press(f.BtnSetPara) ' a mistake the code checks
                Assert.Contains("地址设定值超出1～247", Messages)
                f.TxtSetAddr.Text = "1"
                f.TxtSetIbb.Text = "20"
                Press(f.BtnSetPara)
                Assert.True(WaitFor(Function() f.TL2.Text = "设置基本电参数成功"))
                Assert.Equal(20, LocalData.ModIbb(0))
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

    <Fact>
    Public Sub EnergyBaseValuesBehindThePassword()
        Run(Sub(f)
                f.TxtPWD.Text = "sdlc9033"
                Press(f.BtnSetPWD)
                Assert.True(f.Panel4.Enabled)
                f.CmbDNType.SelectedIndex = 1
                Assert.Equal("正向有功总电能:", f.LblDN0.Text)
                Press(f.BtnReadDN)
                Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                f.TxtDN0.Text = "123.45"
                Press(f.BtnSetDN)
                Assert.True(WaitFor(Function() f.TL2.Text = "设置电能成功"))
                Press(f.BtnReadDN)
                Assert.True(WaitFor(Function() f.TxtDN0.Text = "123.45"))
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

    <Fact>
    Public Sub PerPhaseActiveEnergyNamedAsInTheRawBlock()
        Run(Sub(f)
                Press(f.BtnReadDNSJ)
                Assert.True(WaitFor(Function() Value(f.LV2, "A相反向有功电能") IsNot Nothing))
                f.TxtPWD.Text = "sdlc9033"
                Press(f.BtnSetPWD)
                f.CmbDNType.SelectedIndex = 7 ' 单相有功电能
                Press(f.BtnReadDN)
                Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                For Each i In {0, 1, 2, 3, 4, 5}
                    Dim Lbl = f.Panel4.Controls("LblDN" & i), Txt = f.Panel4.Controls("TxtDN" & i)
                    Assert.Equal(Value(f.LV2, Lbl.Text.TrimEnd(":"c)), Txt.Text)
                Next
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

    <Fact>
    Public Sub TariffPeriodsReadAndWritten()
        Run(Sub(f)
                f.TxtFLNum.Text = "3"
                Press(f.CmdFLSD)
                Assert.Equal(3, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                Press(f.CmdReadFL)
                Assert.True(WaitFor(Function() CStr(f.DataGridView1.Rows(2).Cells(2).Value) = "8"))
                Assert.Equal("3", CStr(f.DataGridView1.Rows(2).Cells(1).Value))
                f.DataGridView1.Rows(0).Cells(2).Value = "21"
                Press(f.CmdSetFL)
                Assert.True(WaitFor(Function() f.TL2.Text = "设置费率时段成功"))
                Press(f.CmdReadFL)
                Assert.True(WaitFor(Function() CStr(f.DataGridView1.Rows(0).Cells(2).Value) = "21"))
            End Sub, "LCDGDTSD206_3000@1")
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
            End Sub, "LCDGDTSD206_3000@1")
    End Sub

End Class
