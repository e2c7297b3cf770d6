Imports ProductTesting
Imports F = ProductTesting.Tests.DeviceFixture

''' <summary>
''' Frm48 (MODBUS48) as the program opens it (FrmDetails.InitEquip → Frm48.Show), against the
''' device stand-in: one MODBUS48 at address 1, 9600 n,8,1.
''' </summary>
<Collection("LocalData")>
Public Class Frm48Tests

    Private Shared Function Open() As Frm48
        F.OpenProduct("MODBUS48")
        Dim frm As New Frm48
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub ManualReadShowsTheIncomingValues()
        Using dev As New F("MODBUS48@1")
            Dim frm As Frm48 = Open()
            Try
                Assert.StartsWith("串口状态: 串口", F.Ctl(Of ToolStripStatusLabel)(frm, "TL1").Text)
                F.Fire(F.Ctl(Of TabControl)(frm, "TabControl1"), "SelectedIndexChanged")
                F.Fire(F.Ctl(Of Button)(frm, "BtnManual"), "Click")
                Dim lv = F.Ctl(Of ListView)(frm, "LVDCS")
                Assert.True(F.WaitFor(Function() lv.Items(0).SubItems.Count > 2 AndAlso lv.Items(0).SubItems(2).Text = "220.12"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

End Class
