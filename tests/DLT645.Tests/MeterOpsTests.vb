Imports DLT645规约电能表抄表模拟软件

''' <summary>广播校时 (FrmTime), 冻结及清零操作 (FrmFM) and 负荷记录读取 (FrmLoadData) against the meter stand-in.</summary>
<Collection("Meter line")>
Public Class MeterOpsTests
    ''' <summary>Reads one item of the meter with the program's WatchDriver on its port; the data bytes, low first.</summary>
    Private Shared Function ReadItem(ByVal DI As String) As Byte()
        Dim Driver As New WatchDriver With {.FENum = 4}
        Dim Buf() As Byte = Driver.ReadData(MeterLine.Meter, DI)
        If Not SerialPortHandle.IsOpen Then SerialPortHandle.Open()
        SerialPortHandle.DiscardInBuffer()
        SerialPortHandle.Write(Buf, 0, Buf.Length)
        Dim Deadline As DateTime = Now.AddSeconds(10)
        Do While SerialPortHandle.BytesToRead = 0 And Now < Deadline
            Threading.Thread.Sleep(20)
        Loop
        Threading.Thread.Sleep(50)
        Dim Reply(SerialPortHandle.BytesToRead - 1) As Byte
        SerialPortHandle.Read(Reply, 0, Reply.Length)
        Return Driver.DataDeal0(Reply).Data
    End Function

    Private Shared Function Bcd(ByVal data() As Byte) As String
        Return String.Concat(data.Reverse.Select(Function(b) b.ToString("X2")))
    End Function

    <Fact>
    Public Sub BroadcastTimeSetsTheMetersClock()
        Connect()
        Dim f As FrmTime = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmTime)
        f.ChkPC.Checked = False
        f.DtpDate.Value = New Date(2030, 1, 2)
        f.DtpTime.Value = New Date(2030, 1, 2, 3, 4, 5)
        f.BtnSet.PerformClick()
        Threading.Thread.Sleep(300)
        Assert.StartsWith("300102", Bcd(ReadItem("04000101")))
        Assert.StartsWith("0304", Bcd(ReadItem("04000102")))
        f.ChkPC.Checked = True
        f.BtnSet.PerformClick()
        Threading.Thread.Sleep(300)
        Assert.StartsWith(Now.ToString("yyMMdd"), Bcd(ReadItem("04000101")))
        f.Close()
    End Sub

    <Fact>
    Public Sub FreezeAndDemandClearAreAcknowledged()
        Connect()
        Dim f As FrmFM = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmFM)
        f.ChkNow.Checked = True
        f.BtnDJ.PerformClick()
        Assert.Equal("冻结成功", f.LblInf.Text)
        Assert.Equal(Now.ToString("yyMMddHH"), Bcd(ReadItem("05010001")).Substring(0, 8))
        f.TxtPassWord.Text = "02111111"
        f.TxtUserCode.Text = "00000000"
        f.BtnXLZero.PerformClick()
        Assert.Equal("需量清零失败：密码错/未授权", f.LblInf.Text.Trim)
        f.TxtPassWord.Text = "02000000"
        f.BtnXLZero.PerformClick()
        Assert.Equal("需量清零成功", f.LblInf.Text)
        Assert.Equal("000000", Bcd(ReadItem("01010000")).Substring(10))
        f.Close()
    End Sub

    <Fact>
    Public Sub LoadRecordsAreReadAndListed()
        Connect()
        Dim f As FrmLoadData = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmLoadData)
        f.CmbType.SelectedIndex = 0
        f.DtpStart.Value = Now.Date.AddDays(-1)
        f.NudCount.Value = 3
        f.BtnRead.PerformClick()
        Dim Table As DataTable = f.DataGridView1.DataSource
        Assert.Equal(3, Table.Rows.Count)
        Assert.Equal(Now.AddDays(-1).ToString("yyyy-MM-dd") & " 00:15", Table.Rows(1)("时间"))
        Assert.InRange(CDbl(Table.Rows(0)("A相电压(V)")), 200, 240)
        Assert.Equal("50", Table.Rows(0)("频率(Hz)"))
        f.Close()
    End Sub
End Class
