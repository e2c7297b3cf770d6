Imports System.Data
Imports System.Reflection
Imports ProductTesting
Imports ProductTesting.Tests.TestFormDevices

Public Class JMPDKGLDevice
    Inherits TestFormDevices
    Public Sub New()
        MyBase.New("JMPDKGL@1:4800:o", "JMPDKGL@2:4800:o")
    End Sub
End Class

''' <summary>FrmJMPD for JMPDKGL (42 inputs): two modules at 4800 o,8,1.</summary>
<Collection("LocalData")>
Public Class FrmJMPDTests
    Implements IClassFixture(Of JMPDKGLDevice)

    Public Sub New(d As JMPDKGLDevice)
    End Sub

    Private Shared Sub Expect(f As Form, text As String)
        WaitFor(Function() Status(f, "TL2") = text)
        Assert.Equal(text, Status(f, "TL2"))
    End Sub

    ''' <summary>Finds the modules at 4800 o,8,1 by the range search (after the sweep found the line).</summary>
    Private Shared Function Found() As FrmJMPD
        Dim f = Open(Of FrmJMPD)("JMPDKGL")
        LocalData.SerialPort1.Close()
        LocalData.SerialPort1.BaudRate = 4800
        LocalData.SerialPort1.Parity = IO.Ports.Parity.Odd
        LocalData.SerialPort1.Open()
        C(Of TextBox)(f, "TxtAddr").Text = "1"
        Return f
    End Function

    <Fact>
    Public Sub LinkAndSearchesFindTheModules()
        Ui(Sub()
               Dim f = Open(Of FrmJMPD)("JMPDKGL")
               Try
                   Assert.EndsWith("已经打开,9600,n,8,1", Status(f, "TL1"))
                   Click(f, "ButnStop")
                   Assert.EndsWith("已经关闭.", Status(f, "TL1"))
                   Click(f, "ButnStartServe")
                   C(Of RadioButton)(f, "RadioButton2").Checked = True
                   C(Of TextBox)(f, "TxtStartAddr").Text = "3"
                   C(Of TextBox)(f, "TxtStopAddr").Text = "1"
                   Assert.Equal({"搜索的地址范围不对"}, Dialogs(Sub() Click(f, "BtnStartSearch")))
                   LocalData.SerialPort1.Close()
                   LocalData.SerialPort1.BaudRate = 4800
                   LocalData.SerialPort1.Parity = IO.Ports.Parity.Odd
                   LocalData.SerialPort1.Open()
                   C(Of TextBox)(f, "TxtStartAddr").Text = "1"
                   C(Of TextBox)(f, "TxtStopAddr").Text = "2"
                   Assert.Equal({"搜索完毕"}, Dialogs(Sub()
                                                      Click(f, "BtnStartSearch")
                                                      Assert.True(WaitFor(Function() C(Of Button)(f, "BtnStartSearch").Enabled, 20000))
                                                  End Sub))
                   Dim lv = C(Of ListView)(f, "LVAddr")
                   Assert.Equal({"1", "2"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                   lv.Items(1).Selected = True
                   Assert.Equal("2", C(Of TextBox)(f, "TxtAddr").Text)
                   C(Of TabControl)(f, "TabControl1").SelectedIndex = 1
                   Assert.Equal({1, 2}, LocalData.ModAddr)
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ReadingTheInputsShowsAndStoresThemAndGatheringRotates()
        Ui(Sub()
               Dim f = Found()
               Try
                   Click(f, "BtnManual")
                   Expect(f, "读开关量成功")
                   Dim lv = C(Of ListView)(f, "LVDCS")
                   Assert.Equal(42, lv.Items.Count)
                   Assert.Contains(lv.Items(0).SubItems(2).Text, {"有输入", "无输入"})
                   Assert.Equal(1, New WorkLogicTest().DataQuery("select * from JMPDKGLReal where 地址='1'").Rows.Count)
                   C(Of CheckBox)(f, "ChkSave").Checked = True
                   C(Of RadioButton)(f, "RbtnMinute").Checked = True
                   C(Of TextBox)(f, "TxtSaveSpan").Text = "1"
                   Dim before = New WorkLogicTest().DataQuery("select * from JMPDKGL").Rows.Count
                   DeviceFixture.Fire(f.GetType().GetProperty("TimerSave", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), "Tick")
                   Assert.True(New WorkLogicTest().DataQuery("select * from JMPDKGL").Rows.Count > before)
                   Assert.Single(Dialogs(Sub() DeviceFixture.Fire(C(Of LinkLabel)(f, "BtnQuery"), "LinkClicked")))
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ParametersReadThenSet()
        Ui(Sub()
               Dim f = Found()
               Try
                   Click(f, "BtnReadPara")
                   Expect(f, "读基本参数配置成功")
                   Assert.Equal("1", C(Of TextBox)(f, "TxtSetAddr").Text)
                   C(Of TextBox)(f, "TxtSetAddr").Text = "300"
                   Assert.Equal({"地址设定值必须为1-247的数字"}, Dialogs(Sub() Click(f, "BtnSetPara")))
                   C(Of TextBox)(f, "TxtSetAddr").Text = "1"
                   C(Of ComboBox)(f, "CmbSetBTL1").Text = "2400"
                   Click(f, "BtnSetPara")
                   Expect(f, "基本参数设置成功")
                   Click(f, "BtnReadPara")
                   Expect(f, "读基本参数配置成功")
                   Assert.Equal("2400", C(Of ComboBox)(f, "CmbSetBTL1").Text)
                   DeviceFixture.Fire(C(Of LinkLabel)(f, "LinkLabel1"), "LinkClicked")
                   Assert.Contains("RX:01 03 0A", ProductTesting.My.MyProject.Forms.FrmMsg.RichTextBox1.Text)
                   ProductTesting.My.MyProject.Forms.FrmMsg.Hide()
               Finally
                   f.Close()
               End Try
           End Sub)
    End Sub
End Class
