Imports ProductTesting
Imports ProductTesting.Tests.TestFormDevices

Public Class Modbus84SearchDevice
    Inherits TestFormDevices
    Public Sub New()
        MyBase.New("MODBUS84@1:2400:e")
    End Sub
End Class

''' <summary>Frm84's one-device search, alone on the line at 2400 e,8,1.</summary>
<Collection("LocalData")>
Public Class Frm84SearchTests
    Implements IClassFixture(Of Modbus84SearchDevice)

    Public Sub New(d As Modbus84SearchDevice)
    End Sub

    <Fact>
    Public Sub SearchSweepsBaudAndParityUntilTheDeviceAnswers()
        Ui(Sub()
               Dim f = Open(Of Frm84)("MODBUS84")
               Try
                   Click(f, "BtnZNJC")
                   Assert.Equal("设备搜索成功", C(Of Label)(f, "Lblinf").Text)
                   Assert.Equal("V01.02", C(Of Label)(f, "LabelBBH").Text)
                   Assert.Equal("20", C(Of TextBox)(f, "TxtIbb").Text)
                   Assert.Equal("e,8,1", LocalData.ComSettings)
                   Assert.Equal(2400, LocalData.P_BTL)
                   Click(f, "BtnReadPara")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "读基本参数配置成功"))
                   Assert.Equal("2400", C(Of ComboBox)(f, "CmbSetBTL0").Text)
                   C(Of ComboBox)(f, "CmbSetBTL0").Text = "4800"
                   Click(f, "BtnSetPara")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "基本参数设置成功"))
                   Click(f, "BtnReadPara")
                   Assert.True(WaitFor(Function() Status(f, "TL2") = "读基本参数配置成功"))
                   Assert.Equal("4800", C(Of ComboBox)(f, "CmbSetBTL0").Text)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub
End Class
