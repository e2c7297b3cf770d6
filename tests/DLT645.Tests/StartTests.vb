Imports DLT645规约电能表抄表模拟软件

<Collection("Meter line")>
Public Class StartTests
    ''' <summary>FrmMain opens the protocol choice; 2007 then opens FrmConnect with the database's meters.</summary>
    <Fact>
    Public Sub MainOpensProtocolChoiceThenTheMeterList()
        Dim Main As FrmMain = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmMain)
        Dim Choice As FrmDLTSelect = DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmDLTSelect
        Assert.True(Pump(Function() Choice.Visible, 30))
        Assert.Equal("DL/T 645-2007", Choice.CmbXYSelect.Text)
        Choice.Button1.PerformClick()
        Dim Conn As FrmConnect = DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmConnect
        Assert.True(Pump(Function() Conn.Visible, 30))
        Dim Addrs = CType(Conn.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("模块地址").ToString).ToList
        Assert.Contains(MeterLine.Meter, Addrs)
        Conn.Close()
        Main.Hide()
    End Sub
End Class
