Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' Frm48 (MODBUS48) as the program opens it (FrmDetails.InitEquip → Frm48.Show), one test per job,
''' against the device stand-in (MODBUS48 devices at 9600 n,8,1 unless a test says otherwise).
''' </summary>
<Collection("LocalData")>
Public Class Frm48Tests

    Private Shared Function Open() As Frm48
        F.OpenProduct("MODBUS48")
        Dim frm As New Frm48
        frm.Show()
        C(Of TextBox)(frm, "TxtPause").Text = "0.2"
        Return frm
    End Function

    Private Shared Function C(Of T)(frm As Form, name As String) As T
        Return F.Ctl(Of T)(frm, name)
    End Function

    Private Shared Sub Click(frm As Form, name As String)
        F.Fire(C(Of Object)(frm, name), "Click")
    End Sub

    ''' <summary>Leaves the search page as the user does; the form takes the address from TxtAddr.</summary>
    Private Shared Sub ToPage(frm As Form, index As Integer)
        C(Of TabControl)(frm, "TabControl1").SelectedIndex = index
    End Sub

    ''' <summary>A page of the 参数配置 tabs, as the user opens it.</summary>
    Private Shared Sub ToConfigPage(frm As Form, page As String)
        ToPage(frm, 2)
        C(Of TabControl)(frm, "TabControl3").SelectedTab = C(Of TabPage)(frm, page)
    End Sub

    Private Shared Function Status(frm As Form) As String
        Return C(Of ToolStripStatusLabel)(frm, "TL2").Text
    End Function

    Private Shared Function Value(lv As ListView, name As String) As String
        For Each it As ListViewItem In lv.Items
            If it.SubItems.Count > 2 AndAlso it.SubItems(1).Text = name Then Return it.SubItems(2).Text
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub PortDialogAndLinkReachTheDeviceAtItsSettings()
        Using dev As New F("MODBUS48@1:4800:e")
            Dim frm As Frm48 = Open()
            Try
                Dim tl1 = C(Of ToolStripStatusLabel)(frm, "TL1")
                Assert.EndsWith("已经打开,9600,n,8,1", tl1.Text)
                Click(frm, "ButnStop")
                Assert.EndsWith("已经关闭.", tl1.Text)
                Dim dlg As New frmSetPort
                dlg.Show()
                C(Of ComboBox)(dlg, "CmbBTL").SelectedItem = "4800"
                C(Of ComboBox)(dlg, "CmbParity").SelectedItem = "e"
                Click(dlg, "Button1")
                Click(frm, "ButnStartServe")
                Assert.EndsWith("已经打开,4800,e,8,1", tl1.Text)
                ToPage(frm, 1)
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LVDCS"), "进线电压") = "220.12"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SingleSearchSweepsBaudAndParity()
        Using dev As New F("MODBUS48@5:9600:e")
            Dim frm As Frm48 = Open()
            Try
                C(Of TextBox)(frm, "TxtPause").Text = "0.1"
                Click(frm, "BtnZNJC")
                Assert.True(F.WaitFor(Function() C(Of Label)(frm, "Lblinf").Text = "设备搜索成功", 20000))
                Assert.Equal("5", C(Of TextBox)(frm, "TxtAddr").Text)
                Assert.Equal("e,8,1", LocalData.ComSettings)
                Assert.Equal("V01.02", C(Of Label)(frm, "LabelBBH").Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AddressRangeSearchListsEachDevice()
        Using dev As New F("MODBUS48@2", "MODBUS48@4")
            Dim frm As Frm48 = Open()
            Try
                C(Of TextBox)(frm, "TxtPause").Text = "0"
                C(Of RadioButton)(frm, "RadioButton2").Checked = True
                C(Of TextBox)(frm, "TxtStartAddr").Text = "2"
                C(Of TextBox)(frm, "TxtStopAddr").Text = "4"
                Click(frm, "BtnStartSearch")
                Assert.True(F.WaitFor(Function() F.Messages.Contains("搜索完毕"), 20000))
                Dim found = C(Of ListView)(frm, "LVAddr").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
                Assert.Equal({"2", "4"}, found)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsTheIncomingAndOutLineValues()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 1)
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LVDCS"), "进线电压") = "220.12"))
                Assert.Equal("4.876", Value(C(Of ListView)(frm, "LVDCS"), "进线电流"))
                Assert.Equal("12345.6700", Value(C(Of ListView)(frm, "LvDN"), "进线电能"))
                Click(frm, "BtnReadDCSSJ")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LV"), "出线第2路电流") = "1.070"))
                C(Of ComboBox)(frm, "CmbParaType").SelectedIndex = 1
                Click(frm, "BtnReadDCSSJ")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LV"), "出线第2路功率") = "0.230"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GatheringRotatesThroughTheAddresses()
        Using dev As New F("MODBUS48@2", "MODBUS48@4")
            Dim frm As Frm48 = Open()
            Try
                ' the list as the address search leaves it
                C(Of RadioButton)(frm, "RadioButton2").Checked = True
                For Each a In {"2", "4"}
                    C(Of ListView)(frm, "LVAddr").Items.Add(New ListViewItem({"", a, "250", "5", "1", "1", "V01.02"}))
                Next
                ToPage(frm, 1)
                C(Of CheckBox)(frm, "CheckXunHuan").Checked = True
                Click(frm, "BtnStartGather")
                Dim lbl = C(Of Label)(frm, "LblDCS")
                Assert.True(F.WaitFor(Function() lbl.Text.Contains("4号地址"), 10000))
                Assert.True(F.WaitFor(Function() lbl.Text.Contains("2号地址"), 10000))
                Click(frm, "BtnStopGather")
                Assert.Equal("220.12", Value(C(Of ListView)(frm, "LVDCS"), "进线电压"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub HistoryIsStoredAtTheIntervalAndShownInFrmHis()
        Using dev As New F("MODBUS48@1")
            F.OpenProduct("MODBUS48")
            For Each t In {"MODBUS48", "MODBUS48Real"}
                Call New WorkLogicTest().CmdExecute("drop table if exists " & t)
            Next
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 1)
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "进线电能") IsNot Nothing))
                C(Of CheckBox)(frm, "ChkSave").Checked = True
                C(Of RadioButton)(frm, "RbtnMinute").Checked = True
                C(Of TextBox)(frm, "TxtSaveSpan").Text = "1"
                F.Fire(C(Of Timer)(frm, "TimerSave"), "Tick")
                Dim shown As String = Nothing
                F.OnModal = Sub(m)
                                If TypeOf m Is FrmHis Then
                                    F.Ctl(Of CheckBox)(m, "CheckBox1").Checked = False
                                    F.Ctl(Of Button)(m, "BtnQuery").PerformClick()
                                    Dim g = F.Ctl(Of DataGridView)(m, "DataGridView1")
                                    shown = g.Rows(0).Cells("地址").Value & "," & g.Rows(0).Cells("进线电压").Value
                                End If
                            End Sub
                F.Fire(C(Of LinkLabel)(frm, "BtnQuery"), "LinkClicked")
                Assert.Equal("1,220.12", shown)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BasicParametersAreReadAndSetAndAnEmptyAddressIsRefused()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 2)
                Click(frm, "BtnReadPara")
                Dim addr = C(Of TextBox)(frm, "TxtSetAddr")
                Assert.True(F.WaitFor(Function() addr.Text = "1"))
                Assert.Equal("9600", C(Of ComboBox)(frm, "CmbSetBTL0").Text)
                addr.Text = ""
                Click(frm, "BtnSetPara")
                Assert.Contains("地址设定值超出1～247", F.Messages)
                addr.Text = "6"
                C(Of ComboBox)(frm, "CmbSetBTL0").SelectedItem = "4800"
                C(Of ComboBox)(frm, "CmbSetVerfy0").SelectedItem = "e,8,1"
                Click(frm, "BtnSetPara")
                ' the device moves to 6, 4800 e,8,1 and the port and the address follow it
                Assert.True(F.WaitFor(Function() C(Of ToolStripStatusLabel)(frm, "TL1").Text.EndsWith("4800,e,8,1")))
                Assert.Equal("6", C(Of ComboBox)(frm, "CmbDtAddr").Text)
                addr.Text = ""
                Click(frm, "BtnReadPara")
                Assert.True(F.WaitFor(Function() addr.Text = "6"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InputRangesRatiosPulseTypeAndCtFlagsAreSetAndReadBack()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 2)
                Dim sets = {("TxtU0_Set", "220", "TxtI0_Set", "10", "CmdSetU0_Set", "设置进线电压量程电流量程成功"),
                            ("TxtUbb_Set", "2", "TxtIbb_Set", "3", "CmdSetUbb_Set", "设置进线电压量程电流变比成功")}
                For Each s In sets
                    C(Of TextBox)(frm, s.Item1).Text = s.Item2
                    C(Of TextBox)(frm, s.Item3).Text = s.Item4
                    Click(frm, s.Item5)
                    Assert.True(F.WaitFor(Function() Status(frm) = s.Item6))
                    C(Of TextBox)(frm, s.Item1).Text = ""
                    C(Of TextBox)(frm, s.Item3).Text = ""
                Next
                C(Of ComboBox)(frm, "CmbMC").SelectedIndex = 1
                Click(frm, "CmdSetMC")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置脉冲参数成功"))
                C(Of ComboBox)(frm, "CmbMC").SelectedIndex = 0
                C(Of CheckBox)(frm, "ChkZX0").Checked = True
                C(Of CheckBox)(frm, "ChkZX3").Checked = True
                Click(frm, "BtnSetCBB")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置参数成功"))
                C(Of CheckBox)(frm, "ChkZX0").Checked = False
                C(Of CheckBox)(frm, "ChkZX3").Checked = False

                Click(frm, "CmdReadU0_Set")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtU0_Set").Text = "220"))
                Assert.Equal("10", C(Of TextBox)(frm, "TxtI0_Set").Text)
                Click(frm, "CmdReadUbb_Set")
                Assert.True(F.WaitFor(Function() C(Of TextBox)(frm, "TxtUbb_Set").Text = "2"))
                Assert.Equal("3", C(Of TextBox)(frm, "TxtIbb_Set").Text)
                Click(frm, "CmdReadMC")
                Assert.True(F.WaitFor(Function() C(Of ComboBox)(frm, "CmbMC").SelectedIndex = 1))
                Click(frm, "BtnReadCBB")
                Assert.True(F.WaitFor(Function() C(Of CheckBox)(frm, "ChkZX0").Checked))
                Assert.True(C(Of CheckBox)(frm, "ChkZX3").Checked)
                Assert.False(C(Of CheckBox)(frm, "ChkZX1").Checked)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OutLineRangesAndRatiosAreSetAndReadBack()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToConfigPage(frm, "TabPage7")
                C(Of CheckBox)(frm, "ChkAllI").Checked = True
                C(Of TextBox)(frm, "TxtOutI").Text = "10"
                Click(frm, "BtnSetI")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置出线电流量程成功"))
                Click(frm, "BtnReadI")
                Assert.True(F.WaitFor(Function() Status(frm) = "读出线电流量程成功"))
                Assert.Equal("10", CStr(C(Of DataGridView)(frm, "DataGridView1").Rows(47).Cells("电流量程").Value))
                C(Of CheckBox)(frm, "ChkAllBB").Checked = True
                C(Of TextBox)(frm, "TxtOutBB").Text = "4"
                Click(frm, "Button1")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置出线电流变比成功"))
                Click(frm, "Button2")
                Assert.True(F.WaitFor(Function() Status(frm) = "读出线电流变比成功"))
                Assert.Equal("4", CStr(C(Of DataGridView)(frm, "DataGridView2").Rows(0).Cells("电流变比").Value))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ZeroMaskIsSetAndReadBack()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 2)
                Dim zero = C(Of TextBox)(frm, "txtZero")
                zero.Text = "0.3"
                Click(frm, "cmdWriteZero")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置零点屏蔽值成功"))
                zero.Text = ""
                Click(frm, "cmdReadZero")
                Assert.True(F.WaitFor(Function() zero.Text = "0.3"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EnergyIsClearedOnlyWithThePassword()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 2)
                F.Answer = "1234"
                Click(frm, "Button5")
                F.Answer = "<password>"
                Click(frm, "Button5")
                Assert.True(F.WaitFor(Function() Status(frm) = "电能清零成功"))
                Assert.Equal(2, F.Messages.Count)
                ToPage(frm, 1)
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "进线电能") = "0.0000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ClearDNEntryClearsTheEnergyWithItsPassword()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 2)
                F.Answer = "clear_password"
                GetType(Frm48).GetMethod("BtnClearDN_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
                Assert.True(F.WaitFor(Function() Status(frm) = "电能清零成功"))
                ToPage(frm, 1)
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LvDN"), "进线电能") = "0.0000"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ClockIsSetAndReadBack()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 2)
                Dim boxes = {"TxtYear", "TxtMonth", "TxtDay", "TxtHour", "TxtMinute", "TxtSecond"}
                Dim values = {"25", "06", "30", "12", "00", "00"}
                For i = 0 To 5
                    C(Of TextBox)(frm, boxes(i)).Text = values(i)
                Next
                Click(frm, "BtnSetTime208")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置时钟成功"))
                For Each b In boxes
                    C(Of TextBox)(frm, b).Text = ""
                Next
                Click(frm, "BtnReadTime208")
                Assert.True(F.WaitFor(Function() Status(frm) = "读时钟数据成功"))
                Assert.Equal({"25", "06", "30", "12", "00"}, boxes.Take(5).Select(Function(b) C(Of TextBox)(frm, b).Text).ToArray())
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FrozenDataIsReadAndABadCountRefused()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToPage(frm, 2)
                C(Of TextBox)(frm, "TxtCount").Text = ""
                Click(frm, "BtnReadCold1")
                Assert.Contains("读取数据条数1～8784", F.Messages)
                C(Of TextBox)(frm, "TxtCount").Text = "24"
                Click(frm, "BtnReadCold1")
                Dim lv = C(Of ListView)(frm, "ListView1")
                Assert.True(F.WaitFor(Function() Value(lv, "进线总有功电能") = "12345.67"))
                Assert.Equal("100.00", Value(lv, "出线第1路有功电能"))
                lv.Items.Clear()
                Click(frm, "BtnReadCold2")
                Assert.True(F.WaitFor(Function() Value(lv, "进线总有功电能") = "12345.67"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub StatusLinkStateAndRelayOnOff()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                ToConfigPage(frm, "TabPage8")
                Click(frm, "BtnReadKG")
                Assert.True(F.WaitFor(Function() Status(frm) = "读状态值成功"))
                Assert.True(C(Of CheckedListBox)(frm, "CBDL").GetItemChecked(0)) ' 进线开关量1
                Click(frm, "CmdReadZT")
                Assert.True(F.WaitFor(Function() C(Of RadioButton)(frm, "RadTX_1").Checked))
                Click(frm, "BtnJDQ")
                Assert.True(F.WaitFor(Function() C(Of PictureBox)(frm, "POutOff0").Visible))
                F.Answer = "Yes"
                Click(frm, "POutOff0")
                Assert.True(F.WaitFor(Function() Status(frm) = "设置继电器输出状态成功"))
                C(Of PictureBox)(frm, "POutOn0").Visible = False
                Click(frm, "BtnJDQ")
                Assert.True(F.WaitFor(Function() C(Of PictureBox)(frm, "POutOn0").Visible))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FrameLogShowsTheFramesSentAndReceived()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                F.Fire(C(Of LinkLabel)(frm, "LinkLabel1"), "LinkClicked")
                ' the frame log of this thread (My.Forms' default instance)
                Dim log As Form = Application.OpenForms.Cast(Of Form).First(Function(x) x.GetType().Name = "FrmMsg" AndAlso Not x.InvokeRequired)
                Assert.True(log.Visible)
                ToPage(frm, 1)
                Dim box = F.Ctl(Of RichTextBox)(log, "RichTextBox1")
                box.Clear()
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Status(frm) = "读电参数成功"))
                Assert.Contains("RX:01 03 10 00 00 55 FC", box.Text)
                Assert.Single(Text.RegularExpressions.Regex.Matches(box.Text, "RX:"))
                Assert.Contains("TX:01 03 00 C8 00 08", box.Text)
                log.Hide()
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Over the program's TCP or UDP server: the module that comes online is the target.</summary>
    <Theory>
    <InlineData("TCP", "13800000001")>
    <InlineData("UDP", "3800000001")>
    Public Sub NetworkModuleIsReadOverTheServer(mode As String, id As String)
        Dim port As Integer = F.FreePort()
        Using dev As New F("MODBUS48@1", "--" & mode.ToLower, "127.0.0.1:" & port)
            Dim frm As Frm48 = Open()
            Try
                Click(frm, "ButnStop")
                C(Of ComboBox)(frm, "CmbCommModel").SelectedItem = mode
                Assert.True(C(Of TextBox)(frm, "TxtServerIP").Visible)
                C(Of TextBox)(frm, "TxtServerIP").Text = "127.0.0.1"
                C(Of TextBox)(frm, "TxtPort").Text = port.ToString
                Click(frm, "ButnStartServe")
                Assert.Equal("服务状态: 服务启动成功.", C(Of ToolStripStatusLabel)(frm, "TL1").Text)
                Dim selected = GetType(Frm48).GetField("SelectedID", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Assert.True(F.WaitFor(Function() CStr(selected.GetValue(frm)) = id, 8000))
                ToPage(frm, 1)
                Click(frm, "BtnManual")
                Assert.True(F.WaitFor(Function() Value(C(Of ListView)(frm, "LVDCS"), "进线电压") = "220.12"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Using dev As New F("MODBUS48@1")
            Dim frm = Open()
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
