Imports ProductTesting

''' <summary>
''' FrmHBDMSD60 (HBDMSD60) through its own handlers, against the HBDMSD60 device stand-in on the
''' serial stand-in: one test per job.
''' </summary>
<Collection("LocalData")>
Public Class FrmHBDMSD60Tests
    Inherits MeterFormTestBase

    Private Shared Sub Run(body As Action(Of FrmHBDMSD60), ParamArray devs() As String)
        Using New Devices(devs)
            Ui(Sub()
                   Dim f = Open(Of FrmHBDMSD60)("HBDMSD60")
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
        Run(Sub(f)
                Assert.Contains("已经打开,9600,n,8,1", f.TL1.Text)
                Press(f.ButnStop)
                Assert.Contains("已经关闭", f.TL1.Text)
                Assert.True(f.ButnStartServe.Enabled)
            End Sub, "HBDMSD60@1")
    End Sub

    <Theory>
    <InlineData("TCP", 17781)>
    <InlineData("UDP", 17782)>
    Public Sub ServerLinkReachesTheModuleThatComesOnline(kind As String, port As Integer)
        Run(Sub(f)
                Press(f.ButnStop)
                f.CmbCommModel.SelectedItem = kind
                Assert.True(f.TxtServerIP.Visible AndAlso f.TxtPort.Enabled AndAlso Not f.BtnPort.Visible)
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
            End Sub, "HBDMSD60@1", "--" & kind.ToLower, "127.0.0.1:" & port)
    End Sub

    <Fact>
    Public Sub AutoSearchSweepsBaudAndParityToTheDevice()
        Run(Sub(f)
                Press(f.BtnZNJC)
                Assert.Equal("设备搜索成功", f.Lblinf.Text)
                Assert.Equal("7", f.TxtAddr.Text)
                Assert.Equal("40", f.TxtIbb6.Text)
                Assert.Equal(2400, LocalData.P_BTL)
                Assert.Equal("o,8,1", LocalData.ComSettings)
                Press(f.BtnReadBTL208)
                Assert.True(WaitFor(Function() f.CmbSetBTL.Text = "2400"))
                Press(f.BtnReadUI208)
                Assert.True(WaitFor(Function() f.CmbSetVerfy.Text = "o,8,1"))
            End Sub, "HBDMSD60@7:2400:o")
    End Sub

    <Fact>
    Public Sub RangeSearchListsTheDevicesAndAPickedRowFillsTheBoxes()
        Run(Sub(f)
                f.RadioButton2.Checked = True
                f.TxtStartAddr.Text = "1"
                f.TxtStopAddr.Text = "3"
                Press(f.BtnStartSearch)
                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 2, 15000))
                Assert.Equal({"1", "3"}, f.LVAddr.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                f.LVAddr.Items(1).Selected = True
                Press(f.Button3) ' the ranges of every row
                Assert.True(WaitFor(Function() f.LVAddr.Items(1).SubItems(2).Text = "250"))
                Assert.Equal("3", f.TxtAddr.Text)
                f.TabControl1.SelectedIndex = 1 ' the rows become the meters
                Assert.Equal({3, 5}, {LocalData.ModAddr(1), LocalData.ModI0(1)})
            End Sub, "HBDMSD60@1", "HBDMSD60@3")
    End Sub

    <Fact>
    Public Sub APickedRowWithoutRangesKeepsTheRangeBoxes()
        Run(Sub(f)
                f.RadioButton2.Checked = True
                f.TxtStartAddr.Text = "1"
                f.TxtStopAddr.Text = "1"
                Press(f.BtnStartSearch)
                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 1, 15000))
                f.LVAddr.Items(0).Selected = True
                Assert.Equal({"250", "5"}, {f.TxtU0.Text, f.TxtI01.Text})
                f.RadioButton1.Checked = True
                Press(f.BtnZNJC)
                f.TabControl1.SelectedIndex = 1
                Assert.Equal({250, 5}, {LocalData.ModU0(0), LocalData.ModI0(0)})
            End Sub, "HBDMSD60@1")
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresTheChannel()
        Run(Sub(f)
                f.TabControl1.SelectedIndex = 1
                f.CmbReadDatals.SelectedIndex = 1
                Dim writer As Threading.Thread = Nothing ' the thread the decoder writes the form on
                AddHandler f.TL2.TextChanged, Sub() If f.TL2.Text = "读电参数成功" Then writer = Threading.Thread.CurrentThread
                Press(f.BtnManual)
                Assert.True(WaitFor(Function() Value(f.LvDN, "反向总无功电能") IsNot Nothing AndAlso writer IsNot Nothing))
                Assert.Same(Threading.Thread.CurrentThread, writer)
                Assert.Equal("5.02", Value(f.LVDCS, "A相电流"))
                Dim t = Rows("select * from HBDMSD60Real where 地址='1' and 路数='2'")
                Assert.Equal("5.02", t.Rows(0)("A相电流").ToString)
                Assert.Equal("24.6912", t.Rows(0)("A相正向有功电能").ToString)
            End Sub, "HBDMSD60@1")
    End Sub

    <Fact>
    Public Sub GatheringInRotationReadsEachMeter()
        Run(Sub(f)
                f.RadioButton2.Checked = True
                f.TxtStartAddr.Text = "1"
                f.TxtStopAddr.Text = "2"
                Press(f.BtnStartSearch)
                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 2, 15000))
                f.TabControl1.SelectedIndex = 1
                f.CheckXunHuan.Checked = True
                f.TimReadData.Interval = 100
                Press(f.BtnStartGather)
                Assert.True(WaitFor(Function() Rows("select * from HBDMSD60Real").Rows.Count = 2, 20000))
                Assert.True(WaitFor(Function() CInt(Field(f, "LoopModNum")) = 1, 20000)) ' stopped before the second meter
                Press(f.BtnStopGather)
                f.CmbDtAddr.SelectedIndex = 0
                Press(f.BtnManual) ' reads the meter picked in the combo, not the next in rotation
                Assert.Equal("电参数信息：1号地址1路", f.LblDCS.Text)
                Press(f.BtnReadBTL208)
                Assert.True(WaitFor(Function() f.TL2.Text = "读取常规参数成功"))
                f.TxtStopAddr.Text = "1" ' the list now holds one meter
                Press(f.BtnStartSearch)
                Assert.True(WaitFor(Function() f.BtnStartSearch.Enabled AndAlso f.LVAddr.Items.Count = 1, 15000))
                f.TabControl1.SelectedIndex = 1
                f.CmbReadDatals.SelectedIndex = 1
                Press(f.BtnManual)
                Assert.Equal("电参数信息：1号地址2路", f.LblDCS.Text)
            End Sub, "HBDMSD60@1", "HBDMSD60@2")
    End Sub

    <Fact>
    Public Sub StorageCopiesTheReadingsIntoHistory()
        Run(Sub(f)
                f.TabControl1.SelectedIndex = 1
                Press(f.BtnManual)
                f.ChkSave.Checked = True
                Assert.True(f.TimerSave.Enabled)
                f.RbtnMinute.Checked = True
                f.TxtSaveSpan.Text = "1"
                Dim before = Rows("select * from HBDMSD60").Rows.Count
                Invoke(f, "TimerSave_Tick")
                Assert.Equal(before + 1, Rows("select * from HBDMSD60").Rows.Count)
            End Sub, "HBDMSD60@1")
    End Sub

    <Fact>
    Public Sub NormalParametersReadAndWrittenReopenAtTheNewBaud()
        Run(Sub(f)
                f.TabControl1.SelectedIndex = 2
                Press(f.BtnReadBTL208)
                Assert.True(WaitFor(Function() f.TxtSetIbb5.Text = "40"))
                Assert.Equal("9600", f.CmbSetBTL.Text)
                f.TxtSetUbb.Text = "10"
                f.CmbSetBTL.Text = "4800"
                Press(f.BtnSetBtl208)
                Assert.True(WaitFor(Function() f.TL2.Text = "设置常规参数成功"))
                Assert.Equal(4800, LocalData.SerialPort1.BaudRate)
                Assert.Equal(10, LocalData.Modubb(0))
            End Sub, "HBDMSD60@1")
    End Sub

    <Fact>
    Public Sub BasicParametersAndControlWord()
        Run(Sub(f)
                f.TabControl1.SelectedIndex = 2
                Press(f.BtnReadUI208)
                Assert.True(WaitFor(Function() f.TxtSetI05.Text = "100"))
                Assert.Equal("250", f.TxtSetU0.Text)
                f.TxtSetU0.Text = "400"
                Press(f.BtnSetUI208)
                Assert.True(WaitFor(Function() f.TL2.Text = "设置基本参数成功"))
                Assert.Equal(400, LocalData.ModU0(0))
                Press(f.BtnRead208)
                Assert.True(WaitFor(Function() f.TL2.Text = "读取控制字成功"))
                Assert.Equal({True, False, True, True}, {f.ChkZX0.Checked, f.ChkZX1.Checked, f.ChkZX2.Checked, f.ChkZX3.Checked})
            End Sub, "HBDMSD60@1")
    End Sub

    <Fact>
    Public Sub EnergyBehindThePasswordReadsAndClears()
        Run(Sub(f)
                f.TabControl1.SelectedIndex = 2
                f.TabControl3.SelectedTab = f.TabPage6
                f.TxtPWD.Text = "sdlc"
                Press(f.BtnSetPWD)
                Assert.False(f.Panel1.Enabled)
                f.TxtPWD.Text = "sdlc9033"
                Press(f.BtnSetPWD)
                Assert.True(f.Panel1.Enabled)
                Press(f.Button4) ' clear all
                Assert.True(WaitFor(Function() f.TL2.Text = "电量清零成功"))
                Press(f.Button2)
                Assert.True(WaitFor(Function() Value(f.LVElec, "反向总无功电能") IsNot Nothing))
                Assert.Equal("0.0000", Value(f.LVElec, "正向总有功电能"))
                Assert.Contains("RX:01 56 01 09", ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text)
            End Sub, "HBDMSD60@1")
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
            End Sub, "HBDMSD60@1")
    End Sub

End Class
