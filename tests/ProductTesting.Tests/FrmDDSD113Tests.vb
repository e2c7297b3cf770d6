Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmDDSD113 (DDSD11380) as FrmDetails.InitEquip opens it, against the device stand-in: one
''' DDSD11380 at address 1, 9600 n,8,1 (Modbus RTU).
''' </summary>
<Collection("LocalData")>
Public Class FrmDDSD113Tests

    Private Shared Function Open() As FrmDDSD113
        F.OpenProduct("DDSD11380")
        Dim frm As New FrmDDSD113
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub SearchFindsTheMeter()
        Using dev As New F("DDSD11380@1:2400")
            Dim frm = Open()
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of Label)(frm, "LabelModeName").Text = "DDSD-113-80", 30000))
                Assert.Equal("1", F.Ctl(Of TextBox)(frm, "TxtAddr").Text)
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ComboBox)(frm, "CmbSetBTL").Text = "2400"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsAndStoresValuesAndEnergy()
        Using dev As New F("DDSD11380@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim dn = F.Ctl(Of ListView)(frm, "LvDN")
                Assert.True(F.WaitFor(Function() dn.Items(0).SubItems.Count > 2 AndAlso dn.Items(0).SubItems(2).Text = "123.45"))
                Assert.Equal("220.300", F.Ctl(Of ListView)(frm, "LVDCS").Items(0).SubItems(2).Text)
                Dim row = New WorkLogicTest().DataQuery("select * from DDSD11380Real where 地址='1'").Rows(0)
                Assert.Equal("220.300", row("相电压").ToString)
                Assert.Equal("123.45", row("组合有功电能").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ClockIsReadAndASingleFieldSetAndReadBack()
        Using dev As New F("DDSD11380@1")
            Dim frm = Open()
            Try
                F.Fire(F.Ctl(Of Timer)(frm, "Timer2"), "Tick")
                Assert.Equal(Right("0" & CInt(Now.DayOfWeek), 2), F.Ctl(Of TextBox)(frm, "TxtWeek").Text)
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadTime208"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of ToolStripStatusLabel)(frm, "TL2").Text = "读时钟成功"))
                Assert.Equal(Now.ToString("MM"), F.Ctl(Of TextBox)(frm, "TxtMonth").Text)
                Assert.True(F.Ctl(Of RadioButton)(frm, "RadioButton4").Checked)
                Dim sec = F.Ctl(Of TextBox)(frm, "TxtSecond")
                sec.Text = "45"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSet2"), "Click")
                sec.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadTime0"), "Click")
                Assert.True(F.WaitFor(Function() sec.Text = "45"))
                ' The hour and day setters send their own fields as well.
                For Each s In {New String() {"TxtHour", "BtnSet4", "BtnReadTime2", "13"}, New String() {"TxtDay", "BtnSet6", "BtnReadTime4", "15"}}
                    Dim box = F.Ctl(Of TextBox)(frm, s(0))
                    box.Text = s(3)
                    F.Fire(F.Ctl(Of Button)(frm, s(1)), "Click")
                    box.Text = ""
                    F.Fire(F.Ctl(Of Button)(frm, s(2)), "Click")
                    Assert.True(F.WaitFor(Function() box.Text = s(3)))
                Next
                ' The single-field write lands in the seconds register, as the full clock reads it.
                Dim year = F.Ctl(Of TextBox)(frm, "TxtYear")
                sec.Text = ""
                year.Text = ""
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadTime208"), "Click")
                Assert.True(F.WaitFor(Function() sec.Text = "45"))
                Assert.Equal(Now.ToString("yy"), year.Text)
                            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AddressAndBaudAreSetAndTheMeterAnswersThere()
        Using dev As New F("DDSD11380@1")
            Dim frm = Open()
            Try
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 2
                Dim addr = F.Ctl(Of TextBox)(frm, "TxtSetAddr")
                Dim btl = F.Ctl(Of ComboBox)(frm, "CmbSetBTL")
                addr.Text = "7"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSet0"), "Click")
                btl.Text = "4800"
                F.Fire(F.Ctl(Of Button)(frm, "BtnSet1"), "Click")
                addr.Text = ""
                btl.SelectedIndex = -1
                F.Fire(F.Ctl(Of Button)(frm, "BtnReadPara"), "Click")
                Assert.True(F.WaitFor(Function() addr.Text = "7" AndAlso btl.Text = "4800"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GatheringInTurnReadsEveryFoundMeter()
        Using dev As New F("DDSD11380@1", "DDSD11380@2")
            Dim frm = Open()
            Try
                Dim logic As New WorkLogicTest
                F.Ctl(Of RadioButton)(frm, "RadioButton2").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtStartAddr").Text = "1"
                F.Ctl(Of TextBox)(frm, "TxtStopAddr").Text = "5"
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartSearch"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVAddr")
                Assert.True(F.WaitFor(Function() lv.Items.Count = 2, 15000))
                F.Fire(F.Ctl(Of Button)(frm, "BtnStopSearch"), "Click")
                F.Ctl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                F.Ctl(Of CheckBox)(frm, "CheckXunHuan").Checked = True
                Dim since As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
                F.Fire(F.Ctl(Of Button)(frm, "BtnStartGather"), "Click")
                Assert.True(F.WaitFor(Function() logic.DataQuery("select * from DDSD11380Real where 采集时间>='" & since & "'").Rows.Count = 2, 30000))
                F.Fire(F.Ctl(Of Button)(frm, "BtnStopGather"), "Click")
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Auto-save with a span that is not a number: the tick says so and saving stops, instead of throwing.</summary>
    <Fact>
    Public Sub SaveTickWithASpanThatIsNotANumber()
        Using dev As New F("DDSD11380@1")
            Dim frm = Open()
            Try
                F.Ctl(Of CheckBox)(frm, "ChkSave").Checked = True
                F.Ctl(Of TextBox)(frm, "TxtSaveSpan").Text = "5x"
                F.Messages.Clear()
                F.Fire(F.Ctl(Of Timer)(frm, "TimerSave"), "Tick")
                Assert.Single(F.Messages)
                Assert.False(F.Ctl(Of CheckBox)(frm, "ChkSave").Checked)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Entering the test tabs in single mode with a box that is not a number: told, kept on the first tab, and the arrays are built once the box is right.</summary>
    <Fact>
    Public Sub TabChangeWithABoxThatIsNotANumber()
        Using dev As New F("DDSD11380@1")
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
