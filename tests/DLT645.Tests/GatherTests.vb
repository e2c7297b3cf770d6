Imports DLT645规约电能表抄表模拟软件

''' <summary>参数设置 (FrmGather): a parameter entered, written after FrmPutKey, then read back.</summary>
<Collection("Meter line")>
Public Class GatherTests
    Private Shared Function Row(ByVal f As FrmGather, ByVal code As String) As DataRow
        Return CType(f.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow).First(Function(r) r("标识编码") = code)
    End Function

    ''' <summary>Double-clicks the 设置数据 cell of the row, as the user opens the input panel.</summary>
    Private Shared Sub EditCell(ByVal f As FrmGather, ByVal code As String)
        Dim RowIndex As Integer = CType(f.DataGridView1.DataSource, DataTable).Rows.IndexOf(Row(f, code))
        Dim Col As Integer = f.DataGridView1.Columns("设置数据").Index
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(RowIndex).Cells(Col)
        GetType(FrmGather).GetMethod("DataGridView1_CellMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.DataGridView1, New DataGridViewCellMouseEventArgs(Col, RowIndex, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
    End Sub

    Private Shared Function Run(ByVal f As FrmGather, ByVal start As Action) As List(Of String)
        Return Answering(Sub()
                             start()
                             Pump(Function() f.BtnReadData.Enabled And f.BtnSetData.Enabled, 30)
                         End Sub)
    End Function

    ''' <summary>设置 pressed and FrmPutKey answered with the level-2 password, as the user writes the rows.</summary>
    Private Shared Function SetWithKey(ByVal f As FrmGather) As List(Of String)
        Return Run(f, Sub()
                          f.BtnSetData.PerformClick()
                          Dim Key As FrmPutKey = DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmPutKey
                          Key.TxtPassWord.Text = "02000000"
                          Key.TxtUserCode.Text = "00000000"
                          Key.BtnOK.PerformClick()
                      End Sub)
    End Function

    ''' <summary>最大需量周期 set to 30 with the level-2 password: 设置成功!, and a read gives 30 back.</summary>
    <Fact>
    Public Sub ParameterWrittenThenReadBack()
        Connect()
        Dim f As FrmGather = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmGather)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes.Find("40005", True)(0)    ' 最大需量周期
        f.BtnAdd.PerformClick()
        EditCell(f, "04000103")
        Assert.True(f.GrpType1.Visible)
        f.TxtDataIn1.Text = "30"
        f.CmdSet.PerformClick()
        Assert.Equal("30", Row(f, "04000103")("设置数据"))
        Assert.Equal({"设置完成"}, SetWithKey(f))
        Assert.Equal("设置成功!", Row(f, "04000103")("操作结果"))
        Assert.Equal({"检测完成"}, Run(f, Sub() f.BtnReadData.PerformClick()))
        Assert.Equal("30", Row(f, "04000103")("数据值"))
        Microsoft.Office.Interop.Excel.Application.LastSavedFile = Nothing
        f.BtnOdata.PerformClick()
        Dim Sheet = MiniExcelLibs.MiniExcel.Query(Microsoft.Office.Interop.Excel.Application.LastSavedFile).Cast(Of IDictionary(Of String, Object)).ToList()
        Assert.Equal("数据项名称", Sheet(0)("B"))
        Assert.Equal({"最大需量周期", "30"}, {Sheet(1)("B"), Sheet(1)("D")})
        f.Close()
    End Sub

    ''' <summary>电压上限值 (XXX.X) given 220.56 is written rounded to 220.6; 电压下限值 given -1 is not written.</summary>
    <Fact>
    Public Sub ValueRoundedToItsDecimalsAndNegativeNotWritten()
        Connect()
        Dim f As FrmGather = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmGather)
        For Each Item As String In {"40052", "40053"}
            f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes.Find(Item, True)(0)
            f.BtnAdd.PerformClick()
        Next
        EditCell(f, "04000E03")
        f.TxtDataIn1.Text = "220.56"
        f.CmdSet.PerformClick()
        EditCell(f, "04000E04")
        f.TxtDataIn1.Text = "-1"
        f.CmdSet.PerformClick()
        SetWithKey(f)
        Assert.Equal("设置成功!", Row(f, "04000E03")("操作结果"))
        Assert.Equal("无配置参数,设置失败", Row(f, "04000E04")("操作结果"))
        Run(f, Sub() f.BtnReadData.PerformClick())
        Assert.Equal("220.6", Row(f, "04000E03")("数据值"))
        Assert.Equal("176", Row(f, "04000E04")("数据值"))
        f.Close()
    End Sub
End Class
