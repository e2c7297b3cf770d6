Imports System.Data
Imports System.Reflection
Imports ProductTesting
Imports ProductTesting.Tests.TestFormDevices

''' <summary>
''' Helpers of the test-form tests (Frm84, FrmM48A, FrmJMPD, FrmZhzj): the form runs on one UI
''' thread of its own; replies, invokes and timers run while a test waits; the device stand-in is
''' DeviceFixture.
''' </summary>
Public Class TestFormDevices
    Inherits DeviceFixture

    Public Sub New(ParamArray devices() As String)
        MyBase.New(devices)
    End Sub

#Region "UI thread"
    Private Shared ReadOnly Work As New Concurrent.BlockingCollection(Of Action)

    Shared Sub New()
        Dim th As New Threading.Thread(Sub()
                                           For Each a In Work.GetConsumingEnumerable()
                                               a()
                                           Next
                                       End Sub) With {.IsBackground = True}
        th.SetApartmentState(Threading.ApartmentState.STA)
        th.Start()
    End Sub

    ''' <summary>Runs body on the UI thread and rethrows what it threw.</summary>
    Public Shared Sub Ui(body As Action)
        Dim done As New Threading.ManualResetEventSlim, err As Exception = Nothing
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>Lets the form run (replies, invokes, timers) until cond holds or 10 s pass.</summary>
    Public Shared Shadows Function WaitFor(cond As Func(Of Boolean), Optional ms As Integer = 10000) As Boolean
        Dim sw = Stopwatch.StartNew()
        Do Until cond()
            If sw.ElapsedMilliseconds > ms Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Runs act; each modal window that opens meanwhile (message box, dialog) is handed to the next
    ''' answer, else closed. Returns the message (or title) of each.
    ''' </summary>
    Public Shared Function Dialogs(act As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String), handled As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso handled.Add(f) Then
                                       Dim msg = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       seen.Add(If(msg Is Nothing, f.Text, CStr(msg.GetValue(f))))
                                       Dim answer As Action(Of Form) = If(seen.Count <= answers.Length, answers(seen.Count - 1), Sub(x) x.Close())
                                       f.BeginInvoke(Sub() answer(f))
                                   End If
                               Next
                           End Sub
        t.Start()
        DeviceFixture.Paused = True
        Try
            act()
        Finally
            DeviceFixture.Paused = False
            t.Dispose()
        End Try
        Return seen
    End Function
#End Region

    ''' <summary>Opens the product's form as FrmDetails.InitEquip does (its Load opens the port).</summary>
    Public Shared Function Open(Of T As {Form, New})(shortName As String) As T
        DeviceFixture.OpenProduct(shortName)
        Dim f As New T
        f.Show()
        Return f
    End Function

    ''' <summary>The named control (searched through the form's containers).</summary>
    Public Shared Function C(Of T As Control)(f As Form, name As String) As T
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Brings the tab pages that hold the button to the front, as a user would, and clicks it.</summary>
    Public Shared Sub Click(f As Form, name As String)
        Dim b = C(Of Button)(f, name)
        Dim p As Control = b.Parent
        Do Until p Is Nothing
            If TypeOf p Is TabPage Then DirectCast(p.Parent, TabControl).SelectedTab = DirectCast(p, TabPage)
            p = p.Parent
        Loop
        b.PerformClick()
    End Sub

    ''' <summary>The status text the form shows a reply's result in.</summary>
    Public Shared Function Status(f As Form, name As String) As String
        Return DirectCast(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(f), ToolStripStatusLabel).Text
    End Function
End Class

''' <summary>The three models on one line, each at its own address, at the catalogue's 9600 n,8,1.</summary>
Public Class Modbus84Devices
    Inherits TestFormDevices
    Public Sub New()
        MyBase.New("MODBUS84@1", "MODBUS60@2", "MODBUS30@3")
    End Sub
End Class

''' <summary>Frm84 (MODBUS84, MODBUS60, MODBUS30) over the serial stand-in.</summary>
<Collection("LocalData")>
Public Class Frm84Tests
    Implements IClassFixture(Of Modbus84Devices)

    Public Sub New(d As Modbus84Devices)
    End Sub

    ''' <summary>Opens the model's form on the parameter pages, talking to the device at addr.</summary>
    Private Shared Function Form(model As String, addr As Integer) As Frm84
        Dim f = Open(Of Frm84)(model)
        C(Of TextBox)(f, "TxtAddr").Text = addr
        C(Of TabControl)(f, "TabControl1").SelectedIndex = 1
        Return f
    End Function

    Private Shared Sub Expect(f As Form, text As String)
        WaitFor(Function() Status(f, "TL2") = text)
        Assert.Equal(text, Status(f, "TL2"))
    End Sub

    <Fact>
    Public Sub LinkClosesAndReopensThePort()
        Ui(Sub()
               Dim f = Open(Of Frm84)("MODBUS84")
               Try
                   Assert.EndsWith("已经打开,9600,n,8,1", Status(f, "TL1"))
                   Click(f, "ButnStop")
                   Assert.EndsWith("已经关闭.", Status(f, "TL1"))
                   Assert.False(LocalData.SerialPort1.IsOpen)
                   Click(f, "ButnStartServe")
                   Assert.True(LocalData.SerialPort1.IsOpen)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub RangeSearchListsEachDeviceAndThePickedOnesBecomeTheAddresses()
        Ui(Sub()
               Dim f = Open(Of Frm84)("MODBUS84")
               Try
                   C(Of RadioButton)(f, "RadioButton2").Checked = True
                   C(Of TextBox)(f, "TxtStartAddr").Text = "1"
                   C(Of TextBox)(f, "TxtStopAddr").Text = "3"
                   Dim seen = Dialogs(Sub()
                                          Click(f, "BtnStartSearch")
                                          Assert.True(WaitFor(Function() C(Of Button)(f, "BtnStartSearch").Enabled, 20000))
                                      End Sub)
                   Assert.Equal({"搜索完毕"}, seen)
                   Dim lv = C(Of ListView)(f, "LVAddr")
                   Assert.Equal({"1", "2", "3"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                   lv.Items(1).Selected = True
                   Assert.Equal("2", C(Of TextBox)(f, "TxtAddr").Text)
                   C(Of TabControl)(f, "TabControl1").SelectedIndex = 2
                   Assert.Equal({1, 2, 3}, LocalData.ModAddr)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ManualReadShowsTheValuesAndStoresTheLiveRow()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   Click(f, "BtnManual")
                   Expect(f, "读电参数成功")
                   Dim row = C(Of ListView)(f, "LVDCS").Items(0)
                   Assert.Equal({"A相电压", "231.00", "V"}, {row.SubItems(1).Text, row.SubItems(2).Text, row.SubItems(3).Text})
                   Dim live = New WorkLogicTest().DataQuery("select * from MODBUS84Real where 地址='1'")
                   Assert.Equal("231.00", live.Rows(0)("A相电压").ToString)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub GatheringRotatesThroughTheFoundAddresses()
        Ui(Sub()
               Dim f = Open(Of Frm84)("MODBUS84")
               Try
                   C(Of RadioButton)(f, "RadioButton2").Checked = True
                   Dim lv = C(Of ListView)(f, "LVAddr")
                   For Each a In {"1", "3"}
                       Dim it As New ListViewItem("")
                       it.SubItems.AddRange({a, "250", "5", "1", "1", "V01.02"})
                       lv.Items.Add(it)
                   Next
                   C(Of CheckBox)(f, "CheckXunHuan").Checked = True
                   Dim seen As New HashSet(Of String)
                   Click(f, "BtnStartGather")
                   WaitFor(Function()
                               seen.Add(C(Of Label)(f, "LblDCS").Text)
                               Return seen.Count >= 3
                           End Function, 15000)
                   Click(f, "BtnStopGather")
                   Assert.Contains("电参数信息：1号地址", seen)
                   Assert.Contains("电参数信息：3号地址", seen)
                   Click(f, "BtnReadPara")
                   Expect(f, "读基本参数配置成功")
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub StoringCopiesTheLiveRowsToHistoryAndTheQueryOpens()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   Click(f, "BtnManual")
                   Expect(f, "读电参数成功")
                   C(Of CheckBox)(f, "ChkSave").Checked = True
                   C(Of RadioButton)(f, "RbtnMinute").Checked = True
                   C(Of TextBox)(f, "TxtSaveSpan").Text = "0"
                   Assert.Equal("1", C(Of TextBox)(f, "TxtSaveSpan").Text)
                   Dim before = New WorkLogicTest().DataQuery("select * from MODBUS84").Rows.Count
                   Dim timer = DirectCast(f.GetType().GetProperty("TimerSave", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Timer)
                   Assert.True(timer.Enabled)
                   timer.GetType().GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
                   Assert.True(New WorkLogicTest().DataQuery("select * from MODBUS84").Rows.Count > before)
                   Dim seen = Dialogs(Sub() C(Of LinkLabel)(f, "BtnQuery").GetType().GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C(Of LinkLabel)(f, "BtnQuery"), {New LinkLabelLinkClickedEventArgs(Nothing)}))
                   Assert.Single(seen)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub OutLineDataFillsOneRowPerLine()
        Ui(Sub()
               Dim f = Form("MODBUS30", 3)
               Try
                   C(Of ComboBox)(f, "CmbParaType").SelectedIndex = 1
                   Click(f, "BtnReadDCSSJ")
                   Expect(f, "读出线参数成功")
                   Dim lv = C(Of ListView)(f, "LV")
                   Assert.Equal(30, lv.Items.Count)
                   Assert.Equal({"出线第1路电流", "5.000", "A"}, {lv.Items(0).SubItems(1).Text, lv.Items(0).SubItems(2).Text, lv.Items(0).SubItems(3).Text})
                   C(Of ComboBox)(f, "CmbParaType").SelectedIndex = 0
                   Click(f, "BtnReadDCSSJ")
                   Expect(f, "读出线参数成功")
                   Assert.Equal("220.100", lv.Items(1).SubItems(2).Text)
               Finally
                   f.Close()
               End Try
               f = Form("MODBUS84", 1)
               Try
                   C(Of ComboBox)(f, "CmbParaType").SelectedIndex = 5
                   Click(f, "BtnReadDCSSJ")
                   Expect(f, "读出线参数成功")
                   Assert.Equal(84, C(Of ListView)(f, "LV").Items.Count)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub DemandInAndOutShowInTheDemandList()
        Ui(Sub()
               Dim f = Form("MODBUS60", 2)
               Try
                   Click(f, "CmdReadXL_In")
                   Expect(f, "读取进线电流功率需量成功")
                   Assert.Equal("5.000", C(Of ListView)(f, "LVXL").Items(0).SubItems(2).Text)
                   Click(f, "CmdReadXL_Out")
                   Expect(f, "读取出线电流功率需量成功")
                   Assert.Equal(120, C(Of ListView)(f, "LVXL").Items.Count)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub BasicParametersReadThenSetKeepsTheLine()
        Ui(Sub()
               Dim f = Form("MODBUS60", 2)
               Try
                   Click(f, "BtnReadPara")
                   Expect(f, "读基本参数配置成功")
                   Assert.Equal("2", C(Of TextBox)(f, "TxtSetAddr").Text)
                   Assert.Equal("9600", C(Of ComboBox)(f, "CmbSetBTL3").Text)
                   C(Of ComboBox)(f, "CmbSetVerfy0").SelectedItem = "e,8,1"
                   Click(f, "BtnSetPara")
                   Expect(f, "基本参数设置成功")
                   DeviceFixture.Reopen(f, 9600, "e,8,1") ' port 1 is the line the device runs on
                   C(Of ComboBox)(f, "CmbSetVerfy0").SelectedIndex = 0
                   Click(f, "BtnReadPara")
                   Expect(f, "读基本参数配置成功")
                   Assert.Equal("e,8,1", C(Of ComboBox)(f, "CmbSetVerfy0").Text)
                   Assert.Equal(9600, LocalData.SerialPort1.BaudRate)
                   C(Of ComboBox)(f, "CmbSetVerfy0").SelectedItem = "n,8,1"
                   Click(f, "BtnSetPara")
                   Expect(f, "基本参数设置成功")
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub EachOfferedParityOfAPortIsSetAndReadBack()
        Ui(Sub()
               Dim f = Form("MODBUS60", 2)
               Try
                   Click(f, "BtnReadPara")
                   Expect(f, "读基本参数配置成功")
                   Dim cmb = C(Of ComboBox)(f, "CmbSetVerfy3")
                   For Each parity As String In cmb.Items.Cast(Of String).ToList()
                       cmb.SelectedItem = parity
                       Click(f, "BtnSetPara")
                       Expect(f, "基本参数设置成功")
                       cmb.SelectedIndex = -1
                       Click(f, "BtnReadPara")
                       Expect(f, "读基本参数配置成功")
                       Assert.Equal(parity, cmb.Text)
                   Next
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub InputRangesRatiosPulseTypeAndSwitchModuleState()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   C(Of TextBox)(f, "TxtU0_Set").Text = "7000"
                   Assert.Equal({"电压设定值超出1～6553"}, Dialogs(Sub() Click(f, "CmdSetU0_Set")))
                   C(Of TextBox)(f, "TxtU0_Set").Text = "400"
                   C(Of TextBox)(f, "TxtI0_Set").Text = "6"
                   Click(f, "CmdSetU0_Set")
                   Expect(f, "设置进线电压量程电流量程成功")
                   Click(f, "CmdReadU0_Set")
                   Expect(f, "读进线电压量程电流量程成功")
                   Assert.Equal("400", C(Of TextBox)(f, "TxtU0_Set").Text)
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
                   Click(f, "CmdReadZT")
                   Expect(f, "读开关量模块通讯状态")
                   Assert.True(C(Of RadioButton)(f, "RadTX_1").Checked And C(Of RadioButton)(f, "RadTX_2").Checked)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub OutLineRangesGoThroughTheTableAndBack()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   C(Of CheckBox)(f, "ChkAllBB").Checked = True
                   C(Of TextBox)(f, "TxtOutBB").Text = "12"
                   Click(f, "Button1")
                   Expect(f, "设置出线电流变比成功")
                   Click(f, "Button2")
                   Expect(f, "读出线电流变比成功")
                   C(Of CheckBox)(f, "ChkAllI").Checked = True
                   C(Of TextBox)(f, "TxtOutI").Text = "7.5"
                   Click(f, "BtnSetI")
                   Expect(f, "设置出线电流量程成功")
                   Dim wl As New WorkLogic
                   Dim t = wl.GetDataTable("select * from 量程变比")
                   For Each r As DataRow In t.Rows
                       r("电流量程") = "1"
                   Next
                   wl.Edit(t)
                   Click(f, "BtnReadI")
                   Expect(f, "读出线电流量程成功")
                   Assert.Equal("7.5", New WorkLogic().DataQuery("select * from 量程变比 where 路数=84").Rows(0)("电流量程").ToString)
                   Click(f, "Button2")
                   Expect(f, "读出线电流变比成功")
                   Click(f, "Button4")
                   Expect(f, "读取电流对应的电压成功")
                   Assert.Equal("1", New WorkLogic().DataQuery("select * from 量程变比 where 路数=84").Rows(0)("电压").ToString)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ZeroMaskingReadsAndWritesThroughTheRanges()
        Ui(Sub()
               Dim f = Form("MODBUS60", 2)
               Try
                   Click(f, "BntReadZero")
                   Expect(f, "读电流零点屏蔽值成功")
                   C(Of CheckBox)(f, "ChkAllZero").Checked = True
                   C(Of TextBox)(f, "txtZero").Text = "0.05"
                   C(Of TextBox)(f, "txtZZero").Text = "0.1"
                   Click(f, "BntWriteZero")
                   Expect(f, "设置电流零点屏蔽值成功")
                   Assert.Equal("0.05", New WorkLogic().DataQuery("select * from 量程变比 where 路数=30").Rows(0)("屏蔽值").ToString)
                   C(Of TextBox)(f, "txtZZero").Text = ""
                   Click(f, "BntReadZero")
                   Assert.True(WaitFor(Function() Val(C(Of TextBox)(f, "txtZZero").Text) > 0))
                   Assert.Equal(0.1, Val(C(Of TextBox)(f, "txtZZero").Text), 3)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub EnergyClearsOnlyBehindThePassword()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   Dim answer = Function(pwd As String) New Action(Of Form)(
                       Sub(box)
                           box.Controls.OfType(Of TextBox).Single().Text = pwd
                           box.AcceptButton.PerformClick()
                       End Sub)
                   Dialogs(Sub() Click(f, "Button5"), answer("123"))
                   Assert.NotEqual("通讯状态: 正在进行电能清零...", Status(f, "TL2"))
                   Dialogs(Sub() Click(f, "Button5"), answer("password_placeholder"))
                   Expect(f, "电能清零成功")
                   Click(f, "BtnManual")
                   Expect(f, "读电参数成功")
                   Assert.Equal("0.0000", C(Of ListView)(f, "LvDN").Items(0).SubItems(2).Text)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ClearDNEntryClearsTheModbus60Energy()
        Ui(Sub()
               Dim f = Form("MODBUS60", 2)
               Try
                   Dim answer = New Action(Of Form)(
                       Sub(box)
                           box.Controls.OfType(Of TextBox).Single().Text = "your_password"
                           box.AcceptButton.PerformClick()
                       End Sub)
                   Dialogs(Sub() f.GetType().GetMethod("BtnClearDN_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty}), answer)
                   Expect(f, "电能清零成功")
                   Click(f, "BtnManual")
                   Expect(f, "读电参数成功")
                   Assert.Equal("0.0000", C(Of ListView)(f, "LvDN").Items(0).SubItems(2).Text)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ClockSetFromThePcIsReadBack()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   C(Of RadioButton)(f, "RadioButton3").Checked = True
                   Assert.True(WaitFor(Function() C(Of TextBox)(f, "TxtYear").Text <> ""))
                   C(Of RadioButton)(f, "RadioButton4").Checked = True
                   Dim month = C(Of TextBox)(f, "TxtMonth").Text
                   C(Of TextBox)(f, "TxtMonth").Text = "0"
                   Assert.Equal({"设备时钟月超出范围(1-12)"}, Dialogs(Sub() Click(f, "BtnSetTime208")))
                   C(Of TextBox)(f, "TxtMonth").Text = month
                   C(Of TextBox)(f, "TxtHour").Text = "08"
                   Click(f, "BtnSetTime208")
                   Expect(f, "设置时钟成功")
                   C(Of TextBox)(f, "TxtHour").Text = ""
                   Click(f, "BtnReadTime208")
                   Expect(f, "读时钟数据成功")
                   Assert.Equal("08", C(Of TextBox)(f, "TxtHour").Text)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub FrozenDataOneAndTwoFillTheList()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   Dim shown = Function() C(Of ListView)(f, "ListView1").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray()
                   C(Of TextBox)(f, "TxtCount").Text = "1"
                   Click(f, "BtnReadCold1")
                   Expect(f, "读冻结数据成功")
                   Dim first = shown()
                   Assert.Equal(86, first.Length)
                   C(Of TextBox)(f, "TxtCount").Text = "3"
                   Click(f, "BtnReadCold1")
                   Expect(f, "读冻结数据成功")
                   Dim third = shown()
                   Assert.NotEqual(first(0), third(0))
                   Assert.NotEqual(first(2), third(2))
                   C(Of ComboBox)(f, "CmbYear").Text = CInt(third(0).Substring(0, 2)).ToString()
                   C(Of ComboBox)(f, "CmbMonth").Text = CInt(third(0).Substring(3, 2)).ToString()
                   C(Of ComboBox)(f, "CmbDay").Text = CInt(third(0).Substring(6, 2)).ToString()
                   C(Of ComboBox)(f, "CmbHour").Text = CInt(third(0).Substring(9, 2)).ToString()
                   Click(f, "BtnReadCold2")
                   Expect(f, "读冻结数据成功")
                   Assert.Equal(third, shown())
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub SwitchStatesAndTheRelay()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   Click(f, "BtnReadKG")
                   Expect(f, "读状态值成功")
                   Assert.True(C(Of CheckedListBox)(f, "CBDL").GetItemChecked(0))
                   Click(f, "BtnJDQ")
                   Expect(f, "读继电器状态成功")
                   Dim onPic = C(Of PictureBox)(f, "POutOn0")
                   Assert.True(onPic.Visible)
                   Dialogs(Sub() onPic.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(onPic, {EventArgs.Empty}),
                           Sub(m) DirectCast(m, Form).DialogResult = DialogResult.Yes)
                   Expect(f, "设置继电器输出状态成功")
                   Click(f, "BtnJDQ")
                   Expect(f, "读继电器状态成功")
                   Assert.True(C(Of PictureBox)(f, "POutOff0").Visible)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub FrameLogShowsWhatWentOutAndCameBack()
        Ui(Sub()
               Dim f = Form("MODBUS84", 1)
               Try
                   Click(f, "BtnReadKG")
                   Expect(f, "读状态值成功")
                   Dim link = C(Of LinkLabel)(f, "LinkLabel1")
                   link.GetType().GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(Nothing)})
                   Dim log = ProductTesting.My.MyProject.Forms.FrmMsg
                   Assert.True(log.Visible)
                   Assert.Contains("TX:01 03 01 6D 00 18", log.RichTextBox1.Text)
                   Assert.Contains("RX:01 03 30", log.RichTextBox1.Text)
                   log.Hide()
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Ui(Sub()
               Dim f = Open(Of Frm84)("MODBUS84")
               Try
                   C(Of CheckBox)(f, "ChkSave").Checked = True
                   C(Of TextBox)(f, "TxtSaveSpan").Text = "5x"
                   Assert.Single(Dialogs(Sub() DeviceFixture.Fire(DeviceFixture.Ctl(Of Timer)(f, "TimerSave"), "Tick")))
                   Assert.False(C(Of CheckBox)(f, "ChkSave").Checked)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Ui(Sub()
               Dim f = Open(Of Frm84)("MODBUS84")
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

