Imports DLT645规约电能表抄表模拟软件

''' <summary>数据读取 (FrmGatherS): the reading plan and 抄读数据 against the meter stand-in.</summary>
<Collection("Meter line")>
Public Class GatherSTests
    ''' <summary>The rows as the grid shows them; a shown cell too narrow for its text reads "(cut)".</summary>
    Private Shared Function Grid(ByVal f As FrmGatherS) As List(Of Dictionary(Of String, String))
        Dim Rows As New List(Of Dictionary(Of String, String))
        For Each r As DataGridViewRow In f.DataGridView1.Rows
            Dim Cells As New Dictionary(Of String, String)
            For Each c As DataGridViewCell In r.Cells
                Cells(c.OwningColumn.Name) = If(c.OwningColumn.Visible And c.OwningColumn.Width < c.PreferredSize.Width, "(cut)", Convert.ToString(c.FormattedValue))
            Next
            Rows.Add(Cells)
        Next
        Return Rows
    End Function

    Private Shared Sub Pick(ByVal f As FrmGatherS, ByVal name As String)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes.Find(name, True)(0)
        f.BtnAdd.PerformClick()
    End Sub

    ''' <summary>Runs act while the file dialog it opens is given the path and confirmed. The form opens
    ''' the dialog on the desktop folder, which a new machine may lack (Mono's dialog then never shows).</summary>
    Private Shared Sub WithFile(ByVal dialog As FileDialog, ByVal path As String, ByVal act As Action)
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim Field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialog)
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               Dim Name As ComboBox = Field("fileNameComboBox")
                               If Name.Visible Then
                                   T.Stop()
                                   Name.Text = path
                                   CType(Field("openSaveButton"), Button).PerformClick()
                               End If
                           End Sub
        T.Start()
        Try
            act()
        Finally
            T.Stop()
        End Try
    End Sub

    Private Shared Function ReadAll(ByVal f As FrmGatherS) As List(Of String)
        Return Answering(Sub()
                             f.BtnReadData.PerformClick()
                             Pump(Function() f.BtnReadData.Enabled, 30)
                         End Sub)
    End Function

    ''' <summary>正向有功 and 电压 added from the tree, read: each item shows value, 成功 and the time read; 导出数据 writes both.</summary>
    <Fact>
    Public Sub ReadsEnergyAndVoltage()
        Connect()
        Dim f As FrmGatherS = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmGatherS)
        Pick(f, "00010")    ' (当前)正向有功总电能
        Pick(f, "20006")    ' 电压数据块
        Dim Started As DateTime = Now.AddSeconds(-1)
        Assert.Equal({"检测完成"}, ReadAll(f))
        Dim Rows = Grid(f)
        Dim Energy = Rows.First(Function(r) r("标识编码") = "00010000")
        Assert.Equal("1235.56", Energy("数据值"))
        Assert.Equal("成功", Energy("操作结果"))
        Assert.InRange(Date.Parse(Energy("时间")), Started, Now)
        Assert.Equal("220.1", Rows.First(Function(r) r("数据项名称") = "A相电压" And r("数据块标识编码") <> "无")("数据值"))
        Assert.Equal("220.5", Rows.First(Function(r) r("数据项名称") = "C相电压" And r("数据块标识编码") <> "无")("数据值"))
        f.BtnOdata.PerformClick()   ' 导出数据: the sheet keeps 操作结果
        Dim Sheet = MiniExcelLibs.MiniExcel.Query(Microsoft.Office.Interop.Excel.Application.LastSavedFile).Cast(Of IDictionary(Of String, Object)).ToList()
        Dim Item = Sheet.First(Function(r) Equals(r("C"), "00010000"))
        Assert.Equal({"1235.56", "成功"}, {Item("D"), Item(Sheet(0).First(Function(c) Equals(c.Value, "操作结果")).Key)})
        f.Close()
    End Sub

    ''' <summary>(上1次)定时冻结正向有功最大需量 (no sign bit): the total and each rate's demand in full.</summary>
    <Fact>
    Public Sub ReadsFrozenMaximumDemand()
        Connect()
        Dim f As FrmGatherS = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmGatherS)
        Pick(f, "50003")
        Assert.Equal({"检测完成"}, ReadAll(f))
        Assert.Equal("3.2016", Grid(f).First(Function(r) r("数据项名称") = "正向有功总最大需量")("数据值"))
        Assert.Equal("3.2016", Grid(f).First(Function(r) r("数据项名称") = "正向有功费率1最大需量")("数据值"))
        f.Close()
    End Sub

    ''' <summary>(上1次)定时冻结变量数据 with 冻结总有功功率 kept without sign bit: that power in full.</summary>
    <Fact>
    Public Sub ReadsFrozenPowerWithoutSignBit()
        Dim Logic As New WorkLogic
        Dim Order As DataTable = Logic.GetDataTable("select * from BasicOrder where 命令序号='50006'")
        Order.Rows(0)("符号位") = False
        Logic.Edit(Order)
        Try
            Connect()
            Dim f As FrmGatherS = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmGatherS)
            Pick(f, "50005")
            Assert.Equal({"检测完成"}, ReadAll(f))
            Assert.Equal("3.3012", Grid(f).First(Function(r) r("数据项名称") = "冻结总有功功率")("数据值"))
            f.Close()
        Finally
            Order.Rows(0)("符号位") = True
            Logic.Edit(Order)
        End Try
    End Sub

    ''' <summary>导出方案 writes the plan, 导入方案 brings it back after 全部删, and it is read, twice.</summary>
    <Fact>
    Public Sub PlanExportedThenImportedAndRead()
        Connect()
        Dim f As FrmGatherS = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmGatherS)
        Pick(f, "00015")    ' (当前)正向有功电能数据块
        Dim Plan As String = IO.Path.Combine(IO.Path.GetTempPath(), "dlt645plan" & MeterLine.Port & ".xml")
        IO.File.Delete(Plan)
        WithFile(f.SaveFileDialog1, Plan, Sub() f.BtnOutPut.PerformClick())
        f.BtnDelAll.PerformClick()
        Assert.Empty(Grid(f))
        WithFile(f.OpenFileDialog1, Plan, Sub() f.BtnInput.PerformClick())
        IO.File.Delete(Plan)
        For Each Pass In {1, 2}
            Assert.Equal({"检测完成"}, ReadAll(f))
            Assert.Equal("308.64", Grid(f).First(Function(r) r("标识编码") = "00010100")("数据值"))
        Next
        f.Close()
    End Sub

    ''' <summary>An item the meter lacks gets its error reply shown, and the pass goes on to the end.</summary>
    <Fact>
    Public Sub ErrorReplyEndsTheItemNotThePass()
        Dim Logic As New WorkLogic
        Dim Order As DataTable = Logic.GetDataTable("select * from BasicOrder where 命令序号='29999'")
        Dim Row As DataRow = Order.NewRow
        For Each c In {"命令序号=29999", "数据项名称=未知数据项", "DI3=2", "DI2=80", "DI1=0", "DI0=FE", "数据格式=XX.XX", "数据长度=2", "小数位数=2", "深度=3.1.9"}
            Row(c.Split("="c)(0)) = c.Split("="c)(1)
        Next
        Row("读") = True : Row("写") = False : Row("符号位") = False : Row("是否下挂") = False
        Order.Rows.Add(Row)
        Logic.Add(Order)
        Try
            Connect()
            Dim f As FrmGatherS = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmGatherS)
            Pick(f, "29999")
            Pick(f, "20003")    ' A相电压
            Assert.Equal({"检测完成"}, ReadAll(f))
            Assert.Equal("无请求数据", Grid(f).First(Function(r) r("标识编码") = "028000FE")("操作结果").Trim)
            Assert.Equal("220.1", Grid(f).First(Function(r) r("标识编码") = "02010100")("数据值"))
            f.Close()
        Finally
            Order = Logic.GetDataTable("select * from BasicOrder where 命令序号='29999'")
            Order.Rows(0).Delete()
            Logic.Delete(Order)
        End Try
    End Sub
End Class
