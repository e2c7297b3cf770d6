Imports ProductTesting
Imports ProductTesting.Tests.TestFormDevices

Public Class LCPU48Device
    Inherits TestFormDevices
    Public Sub New()
        MyBase.New("LCPU48@1")
    End Sub
End Class

''' <summary>FrmJMPD for LCPU48 (48 inputs and a relay), found by the baud and parity sweep.</summary>
<Collection("LocalData")>
Public Class FrmJMPDRelayTests
    Implements IClassFixture(Of LCPU48Device)

    Public Sub New(d As LCPU48Device)
    End Sub

    <Fact>
    Public Sub SearchReadAndRelayOnOff()
        Ui(Sub()
               Dim f = Open(Of FrmJMPD)("LCPU48")
               Try
                   Click(f, "BtnZNJC")
                   Assert.Equal("设备搜索成功", C(Of Label)(f, "Lblinf").Text)
                   Assert.Equal("V01.02", C(Of Label)(f, "LabelBBH").Text)
                   Click(f, "BtnManual")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "读开关量成功"))
                   Assert.Equal(48, C(Of ListView)(f, "LVDCS").Items.Count)
                   Click(f, "BtnJDQ")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "读继电器状态成功"))
                   Assert.True(C(Of PictureBox)(f, "POutOn0").Visible)
                   DeviceFixture.Fire(C(Of PictureBox)(f, "POutOn0"), "Click")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "设置继电器输出状态成功"))
                   Click(f, "BtnJDQ")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "读继电器状态成功"))
                   Assert.True(C(Of PictureBox)(f, "POutOff0").Visible)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ParametersReadThenSet()
        Ui(Sub()
               Dim f = Open(Of FrmJMPD)("LCPU48")
               Try
                   Click(f, "BtnZNJC")
                   Assert.Equal("设备搜索成功", C(Of Label)(f, "Lblinf").Text)
                   Click(f, "BtnReadPara")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "读基本参数配置成功"))
                   Click(f, "BtnSetPara")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "基本参数设置成功"))
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub
End Class
