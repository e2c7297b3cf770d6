Imports ProductTesting

''' <summary>
''' FrmLCDGDTSD209 (LCDGDTSD209, LCDGDTSD6000) through its own handlers, against the DTSD device
''' stand-in (stubs/devices/models/dtsd.py) on the serial stand-in: one test per job.
''' </summary>
<Collection("LocalData")>
Public Class FrmLCDGDTSD209Tests
    Inherits MeterFormTestBase

    Private Shared Sub Run(model As String, body As Action(Of FrmLCDGDTSD209), ParamArray devs() As String)
        Using New Devices(devs)
            Ui(Sub()
                   Dim f = Open(Of FrmLCDGDTSD209)(model)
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
        Run("LCDGDTSD209", Sub(f)
                               Assert.Contains("已经打开,9600,n,8,1", f.TL1.Text)
                               Press(f.ButnStop)
                               Assert.Contains("已经关闭", f.TL1.Text)
                           End Sub, "LCDGDTSD209@1")
    End Sub

    <Theory>
    <InlineData("TCP", 18220)>
    <InlineData("UDP", 18221)>
    Public Sub ServerLinkReachesTheModuleThatComesOnline(kind As String, port As Integer)
        Run("LCDGDTSD209", Sub(f)
                               Press(f.ButnStop)
                               f.CmbCommModel.SelectedItem = kind
                               Assert.True(f.TxtServerIP.Visible)
                               f.TxtServerIP.Text = "127.0.0.1"
                               f.TxtPort.Text = port.ToString
                               Press(f.ButnStartServe)
                               Assert.Equal("服务状态: 服务启动成功.", f.TL1.Text)
                               Assert.True(WaitFor(Function() Val(Field(f, "SelectedID")) <> 0, 15000))
                               Press(f.BtnManual)
                               Assert.True(WaitFor(Function() Num(Value(f.LVDCS, "A相电压")) > 0))
                               Press(f.ButnStop)
                           End Sub, "LCDGDTSD209@1", "--" & kind.ToLower, "127.0.0.1:" & port)
    End Sub

    <Fact>
    Public Sub AutoSearchFindsTheMeter()
        Run("LCDGDTSD209", Sub(f)
                               Press(f.BtnZNJC)
                               Assert.Equal("设备搜索成功", f.Lblinf.Text)
                               Assert.Equal({"9", "250", "5", "1"}, {f.TxtAddr.Text, f.TxtU0.Text, f.TxtI0.Text, f.TxtIbb.Text})
                               Assert.Equal("o,8,1", LocalData.ComSettings)
                           End Sub, "LCDGDTSD209@9:4800:o")
    End Sub

    <Fact>
    Public Sub RangeSearchListsTheMetersAndAPickedRowFillsTheBoxes()
        Run("LCDGDTSD6000", Sub(f)
                                f.RadioButton2.Checked = True
                                f.TxtStartAddr.Text = "1"
                                f.TxtStopAddr.Text = "2"
                                Press(f.BtnStartSearch)
                                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled, 15000))
                                Assert.Equal("MIVOTIX-DTSD6000", f.LVAddr.Items(1).SubItems(2).Text)
                                f.LVAddr.Items(1).Selected = True
                                Assert.Equal("2", f.TxtAddr.Text)
                            End Sub, "LCDGDTSD6000@1", "LCDGDTSD6000@2")
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheValues()
        Run("LCDGDTSD209", Sub(f)
                               Press(f.BtnManual)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                               Dim U As Double = Num(Value(f.LVDCS, "A相电压"))
                               Assert.True(U > 0)
                               Assert.Equal("电能信息：1号地址", f.LblDN.Text)
                               Dim t = Rows("select * from LCDGDTSD209Real where 地址='1'")
                               Assert.Equal(U, Num(t.Rows(0)("A相电压")))
                               Assert.False(IsDBNull(t.Rows(0)("正向有功总电能")))
                           End Sub, "LCDGDTSD209@1")
    End Sub

    <Fact>
    Public Sub GatheringInRotationReadsEachMeter()
        Run("LCDGDTSD6000", Sub(f)
                                f.RadioButton2.Checked = True
                                f.TxtStartAddr.Text = "4"
                                f.TxtStopAddr.Text = "5"
                                Press(f.BtnStartSearch)
                                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled, 15000))
                                f.TabControl1.SelectedIndex = 1
                                f.CheckXunHuan.Checked = True
                                f.TimReadData.Interval = 100
                                Press(f.BtnStartGather)
                                Assert.True(WaitFor(Function() Rows("select * from LCDGDTSD6000Real").Rows.Count = 2, 30000))
                                Press(f.BtnStopGather)
                            End Sub, "LCDGDTSD6000@4", "LCDGDTSD6000@5")
    End Sub

    <Fact>
    Public Sub StorageCopiesTheReadingsIntoHistory()
        Run("LCDGDTSD209", Sub(f)
                               Press(f.BtnManual)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                               f.ChkSave.Checked = True
                               f.RbtnMinute.Checked = True
                               f.TxtSaveSpan.Text = "0"
                               Assert.Equal("1", f.TxtSaveSpan.Text)
                               Dim before = Rows("select * from LCDGDTSD209").Rows.Count
                               Invoke(f, "TimerSave_Tick")
                               Dim t = Rows("select * from LCDGDTSD209")
                               Assert.Equal(before + 1, t.Rows.Count)
                               Assert.True(t.Columns.Contains("组合无功2总电能"))
                           End Sub, "LCDGDTSD209@1")
    End Sub

    <Fact>
    Public Sub RegisterValuesAndPowerQuality()
        Run("LCDGDTSD6000", Sub(f)
                               Press(f.BtnReadDCSSJ)
                               Assert.True(WaitFor(Function() f.Lv1.Items.Count > 0))
                               Press(f.BtnReadDNSJ)
                               Assert.True(WaitFor(Function() f.LV2.Items.Count > 0))
                               Press(f.CmdReadXB)
                               Assert.True(WaitFor(Function() f.LVXB1.Items.Count > 0))
                               Press(f.CmdReadXB2)
                               Assert.True(WaitFor(Function() f.LVXB2.Items.Count > 0))
                           End Sub, "LCDGDTSD6000@1")
    End Sub

    <Fact>
    Public Sub HistoryRecords()
        Run("LCDGDTSD6000", Sub(f)
                               Press(f.CmdReadHis)
                               Assert.True(WaitFor(Function() f.LVHis.Items.Count > 0))
                               Assert.Equal("2026-12-15 08:00:00", Value(f.LVHis, "存储时间")) ' 负荷记录 1
                               f.CmbHisType.SelectedIndex = 2 ' 日冻结数据
                               Press(f.CmdReadHis)
                               Assert.True(WaitFor(Function() Value(f.LVHis, "日冻结数据存储时间") IsNot Nothing))
                               Assert.Equal("2026-12-15 08:00:00", Value(f.LVHis, "日冻结数据存储时间"))
                               f.CmbHisNum_SJ.SelectedIndex = 1
                               Invoke(f, "CmdReadHisSJ_Click") ' its page (TabPage9) InitControl leaves out
                               Assert.True(WaitFor(Function() f.LvHis_SJ.Items.Count > 0))
                               Assert.Equal("2026-12-14 08:00:00", Value(f.LvHis_SJ, "事件时间")) ' event record 2
                           End Sub, "LCDGDTSD6000@1")
    End Sub

    <Fact>
    Public Sub SlaveModuleData6000()
        Run("LCDGDTSD6000", Sub(f)
                                Press(f.btnReadAnalog)
                                Assert.True(WaitFor(Function() f.lstAnalog.Items.Count > 0))
                                Press(f.btnReadTemp)
                                Assert.True(WaitFor(Function() f.lstTemp.Items.Count > 0))
                                Press(f.BtnReadStaus)
                                Assert.True(WaitFor(Function() f.txtStaus2.Text <> ""))
                                Assert.Equal({"正常", "异常"}, {f.txtStaus0.Text, f.txtStaus2.Text})
                            End Sub, "LCDGDTSD6000@1")
    End Sub

    <Fact>
    Public Sub BasicParametersReadAndWritten()
        Run("LCDGDTSD209", Sub(f)
                               Press(f.BtnReadPara)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读基本电参数成功"))
                               Assert.Equal("1", f.TxtSetAddr.Text)
                               f.TxtSetAddr.Text = "300"
                               Press(f.BtnSetPara) ' a mistake the code checks
                               Assert.Contains("地址设定值超出1～247", Messages)
                               f.TxtSetAddr.Text = "3"
                               Press(f.BtnSetPara)
                               Assert.True(WaitFor(Function() f.TL2.Text = "设置基本电参数成功"))
                               Assert.Equal("3", f.CmbDtAddr.Text)
                               Press(f.BtnReadPara)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读基本电参数成功"))
                               Assert.Equal("3", f.TxtSetAddr.Text)
                           End Sub, "LCDGDTSD209@1")
    End Sub

    <Fact>
    Public Sub EnergyBaseValuesBehindThePassword()
        Run("LCDGDTSD209", Sub(f)
                               f.TxtPWD.Text = "PASSWORD_PLACEHOLDER"
                               Press(f.BtnSetPWD)
                               Assert.True(f.Panel4.Enabled)
                               f.CmbDNType.SelectedIndex = 1
                               Press(f.BtnReadDN)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                               f.TxtDN0.Text = "123.45"
                               Press(f.BtnSetDN)
                               Assert.True(WaitFor(Function() f.TL2.Text = "设置电能成功"))
                               Press(f.BtnReadDN)
                               Assert.True(WaitFor(Function() f.TxtDN0.Text = "123.45"))
                           End Sub, "LCDGDTSD209@1")
    End Sub

    <Fact>
    Public Sub PerPhaseActiveEnergyNamedAsInTheRawBlock()
        Run("LCDGDTSD209", Sub(f)
                               Press(f.BtnReadDNSJ)
                               Assert.True(WaitFor(Function() Value(f.LV2, "A相反向有功电能") IsNot Nothing))
                               f.TxtPWD.Text = "PASSWORD_PLACEHOLDER"
                               Press(f.BtnSetPWD)
                               f.CmbDNType.SelectedIndex = 7 ' 单相有功电能
                               Press(f.BtnReadDN)
                               Assert.True(WaitFor(Function() f.TL2.Text = "读电能成功"))
                               For Each i In {0, 1, 2, 3, 4, 5}
                                   Dim Lbl = f.Panel4.Controls("LblDN" & i), Txt = f.Panel4.Controls("TxtDN" & i)
                                   Assert.Equal(Value(f.LV2, Lbl.Text.TrimEnd(":"c)), Txt.Text)
                               Next
                           End Sub, "LCDGDTSD209@1")
    End Sub

    <Fact>
    Public Sub StorageAndTariffPeriods6000()
        Run("LCDGDTSD6000", Sub(f)
                                Press(f.CmdReadFL)
                                Assert.True(WaitFor(Function() f.TL2.Text = "读费率时段成功"))
                                Assert.Equal("15", f.TxtSaveTimeNum.Text)
                                Assert.Equal({"1", "6", "30"}, {CStr(f.DataGridView1.Rows(0).Cells(1).Value), CStr(f.DataGridView1.Rows(0).Cells(2).Value), CStr(f.DataGridView1.Rows(0).Cells(3).Value)})
                                f.TxtFLNum.Text = "2"
                                Press(f.CmdFLSD)
                                f.DataGridView1.Rows(0).Cells(1).Value = "5"
                                Press(f.CmdSetFL) ' a mistake the code checks
                                Assert.Contains("费率:1-4  时:0-23  分:0-59", Messages)
                                f.DataGridView1.Rows(0).Cells(1).Value = "2"
                                f.DataGridView1.Rows(0).Cells(2).Value = "17"
                                f.DataGridView1.Rows(0).Cells(3).Value = "30"
                                Press(f.CmdSetFL)
                                Assert.True(WaitFor(Function() f.TL2.Text = "设置费率时段完成"))
                                Press(f.CmdReadFL)
                                Assert.True(WaitFor(Function() f.TL2.Text = "读费率时段成功"))
                                Assert.Equal({"2", "17", "30"}, {CStr(f.DataGridView1.Rows(0).Cells(1).Value), CStr(f.DataGridView1.Rows(0).Cells(2).Value), CStr(f.DataGridView1.Rows(0).Cells(3).Value)})
                            End Sub, "LCDGDTSD6000@1")
    End Sub

    <Fact>
    Public Sub SlaveConfiguration6000()
        Run("LCDGDTSD6000", Sub(f)
                                Press(f.btnReadDevType)
                                Assert.True(WaitFor(Function() f.TL2.Text = "读从机配置成功"))
                                Assert.Equal(1, f.cmbDevType2.SelectedIndex)
                                f.cmbDevType2.SelectedIndex = 0
                                Press(f.btnSetDevType)
                                Assert.True(WaitFor(Function() f.TL2.Text = "设置从机配置成功"))
                                Press(f.btnReadDevType)
                                Assert.True(WaitFor(Function() f.TL2.Text = "读从机配置成功"))
                                Assert.Equal(0, f.cmbDevType2.SelectedIndex)
                            End Sub, "LCDGDTSD6000@1")
    End Sub

    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Run("LCDGDTSD209", Sub(f)
                f.ChkSave.Checked = True
                f.TxtSaveSpan.Text = "5x"
                Messages.Clear()
                DeviceFixture.Fire(f.TimerSave, "Tick")
                Assert.Single(Messages)
                Assert.False(f.ChkSave.Checked)
            End Sub, "LCDGDTSD209@1")
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Run("LCDGDTSD209", Sub(f)
                f.TxtU0.Text = ""
                Messages.Clear()
                f.TabControl1.SelectedIndex = 1
                Assert.Single(Messages)
                Assert.Equal(0, f.TabControl1.SelectedIndex)
                f.TxtU0.Text = "100"
                f.TabControl1.SelectedIndex = 1
                Assert.Equal(100, LocalData.ModU0(0))
            End Sub, "LCDGDTSD209@1")
    End Sub

End Class
