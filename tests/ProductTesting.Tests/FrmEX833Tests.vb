Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' FrmEX833 (EX833I..V, EX4610) as the program opens it (FrmDetails.InitEquip → FrmEX833.Show),
''' against the device stand-in on the serial line.
''' </summary>
<Collection("LocalData")>
Public Class FrmEX833Tests

    Private Shared Function Open(Model As String) As FrmEX833
        F.OpenProduct(Model)
        Dim frm As New FrmEX833
        frm.Show()
        F.Fire(F.Ctl(Of Button)(frm, "ButnStartServe"), "Click")
        Return frm
    End Function

    Private Shared Function Cell(lv As ListView, Name As String) As String
        For Each it As ListViewItem In lv.Items
            If it.SubItems(1).Text = Name AndAlso it.SubItems.Count > 2 Then Return it.SubItems(2).Text
        Next
        Return ""
    End Function

    <Fact>
    Public Sub SingleSearchSweepsBaudAndParityAndFillsTheFoundDevice()
        Using dev As New F("EX833III@7:2400:e")
            Dim frm As FrmEX833 = Open("EX833III")
            Try
                F.Fire(F.Ctl(Of Button)(frm, "BtnZNJC"), "Click")
                Assert.True(F.WaitFor(Function() F.Ctl(Of TextBox)(frm, "TxtAddr").Text = "7", 20000))
                Assert.Equal("EX8-33-III型", F.Ctl(Of Label)(frm, "LblModType").Text)
                Assert.Equal("250", F.Ctl(Of TextBox)(frm, "TxtU0").Text)
                Assert.Equal(2400, LocalData.P_BTL)
                Assert.Equal("e,8,1", LocalData.ComSettings)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ManualReadShowsTheReadingsAndStoresThem()
        Using dev As New F("EX833II@1")
            Dim frm As FrmEX833 = Open("EX833II")
            Try
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() Cell(lv, "A相电压") <> ""))
                Assert.Equal("220.000", Cell(lv, "A相电压"))
                Dim t = New WorkLogicTest().DataQuery("select * from EX833IIReal where 地址='1'")
                Assert.Equal("220.000", t.Rows(0)("A相电压").ToString)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

End Class
