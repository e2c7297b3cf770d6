Imports System.Data
Imports System.Reflection
Imports ProductTesting
Imports ProductTesting.Tests.TestFormDevices

Public Class ZhzjDevice
    Inherits TestFormDevices
    Public Sub New()
        MyBase.New("ZHZJ@1:19200:n")
    End Sub
End Class

''' <summary>FrmZhzj (ZHZJ, driver Modzhzj) over the serial stand-in, the terminal at 19200 n,8,1.</summary>
<Collection("LocalData")>
Public Class FrmZhzjTests
    Implements IClassFixture(Of ZhzjDevice)

    Public Sub New(d As ZhzjDevice)
    End Sub

    Private Shared Sub Expect(f As Form, text As String)
        WaitFor(Function() Status(f, "TL2") = text)
        Assert.Equal(text, Status(f, "TL2"))
    End Sub

    Private Shared Function Form() As FrmZhzj
        Dim f = Open(Of FrmZhzj)("ZHZJ")
        C(Of TextBox)(f, "TxtAddr").Text = "1"
        C(Of TabControl)(f, "TabControl1").SelectedIndex = 1
        Return f
    End Function

    <Fact>
    Public Sub LinkAndSearchSweepFindTheTerminal()
        Ui(Sub()
               Dim f = Open(Of FrmZhzj)("ZHZJ")
               Try
                   Assert.EndsWith("已经打开,19200,n,8,1", Status(f, "TL1"))
                   Click(f, "ButnStop")
                   Assert.EndsWith("已经关闭.", Status(f, "TL1"))
                   Click(f, "ButnStartServe")
                   Click(f, "BtnZNJC")
                   Assert.Equal("设备搜索成功", C(Of Label)(f, "Lblinf").Text)
                   Assert.Equal("ZHZJ", C(Of Label)(f, "LblModType1").Text)
                   Assert.Equal("V1.23", C(Of Label)(f, "LabelBBH").Text)
                   Assert.Equal(19200, LocalData.P_BTL)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ParametersNetworkGprsAlarmsAndSaveSettings()
        Ui(Sub()
               Dim f = Form()
               Try
                   Click(f, "BtnReadPara")
                   Expect(f, "读基本参数配置成功")
                   Assert.Equal("000000123456", C(Of TextBox)(f, "txtDevice_addr").Text)
                   Click(f, "BtnSetPara")
                   Expect(f, "基本参数设置成功")
                   Click(f, "BtnReadNet")
                   Expect(f, "读取网络配置参数成功")
                   Assert.Equal("127.0.0.1", C(Of TextBox)(f, "txtipAddr").Text)
                   C(Of TextBox)(f, "txtipAddr").Text = "127.0.0.2"
                   Click(f, "BtnSetNet")
                   Expect(f, "设置网络配置参数成功")
                   Click(f, "BtnReadNet")
                   Expect(f, "读取网络配置参数成功")
                   Assert.Equal("127.0.0.2", C(Of TextBox)(f, "txtipAddr").Text)
                   C(Of CheckBox)(f, "chkGprsE").Checked = False
                   Click(f, "BtnSGprsE")
                   Expect(f, "设置GPRS使能成功")
                   C(Of CheckBox)(f, "chkGprsE").Checked = True
                   Click(f, "BtnRGprsE")
                   Expect(f, "读取GPRS使能成功")
                   Assert.False(C(Of CheckBox)(f, "chkGprsE").Checked)
                   Click(f, "BtnReadAlarm")
                   Expect(f, "读取报警参数成功")
                   Assert.Equal("260", C(Of TextBox)(f, "V_exceed").Text)
                   Click(f, "BtnSetAlarm")
                   Expect(f, "设置报警参数成功")
                   C(Of TextBox)(f, "txtFHour").Text = "23"
                   Click(f, "BntSetSave")
                   Expect(f, "设置冻结信息成功")
                   C(Of TextBox)(f, "txtFHour").Text = ""
                   Click(f, "BntReadSave")
                   Expect(f, "读冻结信息设定成功")
                   Assert.Equal("23", C(Of TextBox)(f, "txtFHour").Text)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ClockAndEnergyClearBehindThePassword()
        Ui(Sub()
               Dim f = Form()
               Try
                   Click(f, "BtnReadTime208")
                   Expect(f, "读时钟数据成功")
                   Assert.Equal(Now.ToString("yyyy"), C(Of TextBox)(f, "TxtYear").Text)
                   C(Of TextBox)(f, "TxtHour").Text = "25"
                   Assert.Equal({"设备时钟时超出范围(0-23)"}, Dialogs(Sub() Click(f, "BtnSetTime208")))
                   C(Of TextBox)(f, "TxtHour").Text = "08"
                   Click(f, "BtnSetTime208")
                   Expect(f, "设置时钟成功")
                   Click(f, "BtnReadTime208")
                   Expect(f, "读时钟数据成功")
                   Assert.Equal("08", C(Of TextBox)(f, "TxtHour").Text)
                   Dim answer = Function(pwd As String) New Action(Of Form)(
                       Sub(box)
                           box.Controls.OfType(Of TextBox).Single().Text = pwd
                           box.AcceptButton.PerformClick()
                       End Sub)
                   Dialogs(Sub() Click(f, "BtnClear"), answer("123"))
                   Assert.Equal("密码错误", C(Of Label)(f, "PassWordError").Text)
                   Dialogs(Sub() Click(f, "BtnClear"), answer("your_password"))
                   Expect(f, "电能清零成功")
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub RealTimeStatusValuesAndRecords()
        Ui(Sub()
               Dim f = Form()
               Try
                   Click(f, "BtnManual")
                   Expect(f, "读实时状态数据成功")
                   Dim comm = C(Of ListView)(f, "LvComm")
                   Assert.Equal(64, comm.Items.Count)
                   Assert.Equal({"正常", "中断"}, {comm.Items(0).SubItems(2).Text, comm.Items(63).SubItems(2).Text})
                   C(Of ComboBox)(f, "CmbNoSelect").SelectedIndex = 3
                   Click(f, "BtnReadRealData")
                   Expect(f, "读实时瞬时数据成功")
                   Assert.Equal("220.3", C(Of TextBox)(f, "TxtUa").Text)
                   C(Of TextBox)(f, "txtLRD").Text = "2"
                   Click(f, "BtnReadLRD")
                   Expect(f, "读负荷记录成功")
                   Assert.Equal(18, C(Of ListView)(f, "LvLRD").Items.Count)
                   C(Of TextBox)(f, "txtDFD").Text = "1"
                   Click(f, "BtnReadDFD")
                   Expect(f, "读日冻结数据成功")
                   C(Of TextBox)(f, "txtSDD").Text = "1"
                   Click(f, "BtnReadSDD")
                   Expect(f, "读结算日数据成功")
                   C(Of TextBox)(f, "txtHAR").Text = "1"
                   Click(f, "BtnReadHAR")
                   Expect(f, "读历史报警记录成功")
                   Assert.Equal("报警", C(Of ListView)(f, "LvHAR").Items(63).SubItems(3).Text)
                   DeviceFixture.Fire(C(Of LinkLabel)(f, "LinkLabel1"), "LinkClicked")
                   Assert.Contains("RX:01 03 8A", ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text)
                   ProductTesting.My.MyProject.Forms.FrmMsg.Hide()
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub
End Class
