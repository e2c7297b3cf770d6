Imports System.Net.Sockets
Imports ProductTesting

''' <summary>
''' The program's TCP server (TCPServer) as the forms' TCP mode starts it, with modules that
''' connect and register with the 14-byte frame (AA, 11 ID digits, sum, 0D).
''' </summary>
Public Class TCPServerTests

    Private Shared Function Register(port As Integer, id As String) As TcpClient
        Dim link As New TcpClient("127.0.0.1", port)
        Dim frame As New List(Of Byte) From {&HAA}
        frame.AddRange(Text.Encoding.ASCII.GetBytes(id))
        frame.Add(CByte(frame.Skip(1).Sum(Function(b) CInt(b)) And 255))
        frame.Add(&HD)
        link.GetStream().Write(frame.ToArray(), 0, frame.Count)
        Dim reply(2) As Byte
        link.ReceiveTimeout = 5000
        Assert.Equal(3, link.GetStream().Read(reply, 0, 3))
        Return link
    End Function

    <Fact>
    Public Sub OldLinkOfAReconnectedModuleClosingLeavesTheNewLink()
        Dim port As Integer = DeviceFixture.FreePort()
        Dim srv As New TCPServer(False, "127.0.0.1", port)
        Assert.True(srv.StartServe())
        Try
            Dim oldLink As TcpClient = Register(port, "13800000001")
            Dim newLink As TcpClient = Register(port, "13800000001")
            oldLink.Close()
            Assert.False(DeviceFixture.WaitFor(Function() srv.GPRSList.Count = 0, 1500))
            newLink.Close()
        Finally
            srv.StopServe()
            srv.StopTimer()
        End Try
    End Sub

    <Fact>
    Public Sub ResetLinkGoesOffline()
        Dim port As Integer = DeviceFixture.FreePort()
        Dim srv As New TCPServer(False, "127.0.0.1", port)
        Assert.True(srv.StartServe())
        Try
            Dim link As TcpClient = Register(port, "13800000001")
            link.Client.LingerState = New LingerOption(True, 0)
            link.Client.Close()
            Assert.True(DeviceFixture.WaitFor(Function() srv.GPRSList.Count = 0))
        Finally
            srv.StopServe()
            srv.StopTimer()
        End Try
    End Sub
End Class
