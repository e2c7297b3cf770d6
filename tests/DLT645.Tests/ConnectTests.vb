Imports DLT645规约电能表抄表模拟软件

''' <summary>连接表 (FrmConnect): the meter list, 搜索 and 连接测试 against the meter stand-in.</summary>
<Collection("Meter line")>
Public Class ConnectTests
    Private Shared Function Rows(ByVal f As FrmConnect) As IEnumerable(Of DataRow)
        Return CType(f.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow).ToList()
    End Function

    ''' <summary>添加 pads to 12 digits and refuses a non-numeric address; 修改 finds the padded row; 删除 removes it.</summary>
    <Fact>
    Public Sub MeterListAddEditDelete()
        Dim f As FrmConnect = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmConnect)
        f.TxtAddr.Text = "12a"
        Dim Said = Answering(Sub() f.BtnAdd.PerformClick())
        Assert.Equal({"地址不为数值，请重新输入!"}, Said)
        f.TxtAddr.Text = "123"
        f.BtnAdd.PerformClick()
        Assert.Equal(1, Rows(f).Count(Function(r) r("模块地址") = "000000000123" And r("是否通讯") = True))
        f.TxtAddr.Text = "123"
        f.RadioButton2.Checked = True
        f.BtnEdit.PerformClick()
        Assert.Equal(1, Rows(f).Count(Function(r) r("模块地址") = "000000000123" And r("是否通讯") = False))
        f.TxtAddr.Text = "123"
        f.BtnDelete.PerformClick()
        Assert.Equal(0, Rows(f).Count(Function(r) r("模块地址") = "000000000123"))
        Assert.Equal(1, Rows(f).Count(Function(r) r("模块地址") = MeterLine.Meter))
        f.Close()
    End Sub

    ''' <summary>搜索 sweeps baud and parity until the one meter answers its address (2400 e,8,1).</summary>
    <Fact>
    Public Sub SearchReadsTheMetersAddress()
        Dim f As FrmConnect = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmConnect)
        f.CmdReadAddr.PerformClick()
        Assert.Equal("读地址成功", f.LabGb.Text)
        Assert.Equal(MeterLine.Meter, f.TxtAddr.Text)
        Assert.Equal("2400", f.CmbBtl.Text)
        Assert.StartsWith("e,8,1", f.CmbGS.Text)
        f.Close()
    End Sub

    ''' <summary>连接测试 marks the meter on the line reachable and an address nobody answers not.</summary>
    <Fact>
    Public Sub ConnectionTestMarksEachMeter()
        Dim f As FrmConnect = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmConnect)
        f.TxtAddr.Text = "999"
        f.BtnAdd.PerformClick()
        f.BtnOK.PerformClick()
        Dim Table = Rows(f)
        Assert.True(Table.Single(Function(r) r("模块地址") = MeterLine.Meter)("通讯是否成功"))
        Assert.False(Table.Single(Function(r) r("模块地址") = "000000000999")("通讯是否成功"))
        f.TxtAddr.Text = "999"
        f.BtnDelete.PerformClick()
        f.Close()
    End Sub

    ''' <summary>连接测试 while the port can't be opened: only the 被占用 message, no crash, and the button stays usable.</summary>
    <Fact>
    Public Sub ConnectionTestWithThePortUnavailable()
        Dim f As FrmConnect = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmConnect)
        Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:1")
        Try
            Dim Said = Answering(Sub() f.BtnOK.PerformClick())
            Assert.Equal({"串口" & f.CmbPort.Text.Trim & "被占用"}, Said)
            Assert.True(f.BtnOK.Enabled)
        Finally
            Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:" & MeterLine.Port)
        End Try
        f.Close()
    End Sub

    ''' <summary>搜索 while the port can't be opened: 读地址失败, no crash, and the button is usable again.</summary>
    <Fact>
    Public Sub SearchWithThePortUnavailable()
        Dim f As FrmConnect = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmConnect)
        Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:1")
        Try
            f.CmdReadAddr.PerformClick()
            Assert.Equal("读地址失败", f.LabGb.Text)
            Assert.True(f.CmdReadAddr.Enabled)
        Finally
            Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:" & MeterLine.Port)
        End Try
        f.Close()
    End Sub

    ''' <summary>连接测试 while the line answers 21 bytes of noise (no frame start): the meter is marked unreachable, no crash.</summary>
    <Fact>
    Public Sub ConnectionTestOverANoisyLine()
        Dim f As FrmConnect = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmConnect)
        Using New NoisyLine(21)
            f.BtnOK.PerformClick()
        End Using
        Assert.False(Rows(f).Single(Function(r) r("模块地址") = MeterLine.Meter)("通讯是否成功"))
        Assert.True(f.BtnOK.Enabled)
        f.Close()
    End Sub
End Class

''' <summary>A serial line that answers every write with so many zero bytes; the program's port opens onto it while it lasts.</summary>
Friend Class NoisyLine
    Implements IDisposable
    Private ReadOnly Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)

    Public Sub New(ByVal count As Integer)
        Listener.Start()
        Environment.SetEnvironmentVariable("SerialDeviceHost", Listener.LocalEndpoint.ToString)
        Dim Serve As New Threading.Thread(Sub()
                                              Try
                                                  Using Link = Listener.AcceptTcpClient(), r As New IO.BinaryReader(Link.GetStream())
                                                      Do
                                                          Dim Kind As Byte = r.ReadByte()
                                                          r.ReadBytes(Net.IPAddress.NetworkToHostOrder(r.ReadInt32()))
                                                          If Kind = AscW("D") Then Link.GetStream().Write(New Byte(count - 1) {}, 0, count)
                                                      Loop
                                                  End Using
                                              Catch ex As Exception
                                              End Try
                                          End Sub) With {.IsBackground = True}
        Serve.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:" & MeterLine.Port)
        Listener.Stop()
    End Sub
End Class
