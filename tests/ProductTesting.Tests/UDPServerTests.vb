Imports ProductTesting

''' <summary>
''' The program's UDP server (UDPServer) as a test form starts and stops it (FrmHBDMSD60's 启动服务
''' and 断开, and its close), against a module of the device stand-in on UDP.
''' </summary>
<Collection("LocalData")>
Public Class UDPServerTests
    Inherits MeterFormTestBase

    <Fact>
    Public Sub StopRestartAndCloseLeaveNoErrorBox()
        Dim port As Integer = DeviceFixture.FreePort()
        Using New Devices("HBDMSD60@1", "--udp", "127.0.0.1:" & port)
            Ui(Sub()
                   Dim f = Open(Of FrmHBDMSD60)("HBDMSD60")
                   Press(f.ButnStop)
                   f.CmbCommModel.SelectedItem = "UDP"
                   f.TxtServerIP.Text = "127.0.0.1"
                   f.TxtPort.Text = port.ToString
                   Press(f.ButnStartServe)
                   Press(f.ButnStop)
                   Press(f.ButnStartServe)
                   Assert.True(WaitFor(Function() Val(Field(f, "SelectedID")) <> 0, 15000))
                   Press(f.BtnManual)
                   Assert.True(WaitFor(Function() Value(f.LVDCS, "A相电压") = "220.1"))
                   Press(f.ButnStop)
                   f.Close()
                   Assert.Empty(Messages)
               End Sub)
        End Using
    End Sub
End Class
