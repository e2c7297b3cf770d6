Imports DLT645规约电能表抄表模拟软件

''' <summary>写地址 (FrmSetAddr): the one meter's address and baud rate changed, and found again.</summary>
<Collection("Meter line")>
Public Class SetAddrTests
    Private Shared Function Open() As FrmSetAddr
        Connect()
        Dim f As FrmSetAddr = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmSetAddr)
        Return f
    End Function

    <Fact>
    Public Sub AddressChangedAndFoundAgain()
        Dim f As FrmSetAddr = Open()
        f.Button1.PerformClick()
        Assert.Equal(MeterLine.Meter, f.TxtAddr.Text)
        f.TxtAddr.Text = "000000000002"
        f.BtnSet.PerformClick()
        Assert.Equal("设置地址成功", f.LblInf.Text)
        f.Button1.PerformClick()
        Assert.Equal("000000000002", f.TxtAddr.Text)
        f.TxtAddr.Text = MeterLine.Meter
        f.BtnSet.PerformClick()
        Assert.Equal("设置地址成功", f.LblInf.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub BaudRateChangedAndFoundAgain()
        Dim f As FrmSetAddr = Open()
        f.Button1.PerformClick()
        f.CmbBtl.Text = "9600"
        f.SetBTL.PerformClick()
        Assert.Equal("设置波特率成功", f.LblInf.Text)
        f.Button1.PerformClick()
        Assert.Equal("9600", f.CmbBtl.Text)
        f.CmbBtl.Text = "2400"
        f.SetBTL.PerformClick()
        Assert.Equal("设置波特率成功", f.LblInf.Text)
        f.Button1.PerformClick()
        Assert.Equal("2400", f.CmbBtl.Text)
        f.Close()
    End Sub

    ''' <summary>设置波特率 while the line answers 12 bytes of noise (no frame start): 失败, no crash.</summary>
    <Fact>
    Public Sub BaudRateOverANoisyLineFails()
        Dim f As FrmSetAddr = Open()
        f.TxtAddr.Text = MeterLine.Meter
        Using New NoisyLine(12)
            f.SetBTL.PerformClick()
        End Using
        Assert.Equal("设置波特率失败", f.LblInf.Text)
        f.Close()
    End Sub
End Class
