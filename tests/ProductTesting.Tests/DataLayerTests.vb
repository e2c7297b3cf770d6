Imports System.Data
Imports ProductTesting

''' <summary>
''' The data layer as the program joins it: WorkLogic on data.mdb, WorkLogicTest and LocalData on
''' Test.mdb (through the Jet/OleDb stand-in, on the files made from data.sql and Test.sql).
''' </summary>
<Collection("LocalData")>
Public Class DataLayerTests

    Private Const Cols As String = "通讯类型,通讯方式,地址,采集时间,电压,1路电压"

    ''' <summary>
    ''' Under the test host Application.StartupPath is the host's folder, not the one that holds the
    ''' program and its .sql files, so the tests point the program's connection strings there.
    ''' </summary>
    Private Shared ReadOnly Dir As String = IO.Path.GetDirectoryName(New Uri(GetType(WorkLogic).Assembly.CodeBase).LocalPath)
    Private Const Jet As String = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source="

    Private Class OutputWorkLogic
        Inherits WorkLogic
        Sub New()
            Constr = Jet & Dir & "\data.mdb"
        End Sub
    End Class

    Private Shared Function Count(sql As String) As Integer
        Return New WorkLogicTest().DataQuery(sql).Rows.Count
    End Function

    ''' <summary>Opens LocalData.con as FrmDetails_Load does before a test form creates its tables.</summary>
    Private Shared Sub OpenTestDb(ParamArray tables() As String)
        LocalData.ConstrTest = Jet & Dir & "\Test.mdb"
        LocalData.con = Activator.CreateInstance(GetType(WorkLogic).Assembly.GetType("System.Data.OleDb.OleDbConnection"), LocalData.ConstrTest)
        LocalData.con.Open()
        For Each t In tables
            Call New WorkLogicTest().CmdExecute("drop table if exists " & t)
        Next
    End Sub

    ''' <summary>Frm84's range/ratio grid: read, edited, written back by primary key.</summary>
    <Fact>
    Public Sub EditWritesTheChangedRowsBack()
        Dim Logic As New OutputWorkLogic
        Dim tb As DataTable = Logic.GetDataTable("select * from 量程变比 where 路数<=60 order by 路数 asc")
        Assert.Equal(60, tb.Rows.Count)
        Try
            tb.Rows(6)("电流变比") = 40
            Logic.Edit(tb)
            Dim back As DataTable = New OutputWorkLogic().DataQuery("select * from 量程变比 where 电流变比=40")
            Assert.Equal(1, back.Rows.Count)
            Assert.Equal(7, CInt(back.Rows(0)("路数")))
        Finally
            tb = Logic.GetDataTable("select * from 量程变比 where 路数=7")
            tb.Rows(0)("电流变比") = 1
            Logic.Edit(tb)
        End Try
    End Sub

    ''' <summary>
    ''' A product's history and live tables: created once (the table-exists test; index names per
    ''' table, so a second product gets its own), a live row upserted, copied to history, and the
    ''' live table emptied when the form starts again.
    ''' </summary>
    <Fact>
    Public Sub TestTablesAreCreatedFilledAndEmptied()
        OpenTestDb("DLTEST1", "DLTEST1Real", "DLTEST2", "DLTEST2Real")
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        LocalData.EquipData.ModName = "DLTEST2"
        Assert.True(LocalData.CreateTestSaveTable(Cols))
        Assert.True(LocalData.CreateTestRealTable(Cols))
        LocalData.EquipData.ModName = "DLTEST1"
        Assert.True(LocalData.CreateTestSaveTable(Cols))
        Assert.True(LocalData.CreateTestRealTable(Cols))

        Dim Hsh As New Dictionary(Of String, String) From {{"电压", "220.5,V,2026-12-15 08:00:00"}, {"1路电压", "12.0,V,2026-12-15 08:00:00"}}
        LocalData.UpdateReal("1", "DLTEST1", Hsh, "串口", False)
        Hsh("电压") = "221.0,V,2026-12-15 08:01:00"
        LocalData.UpdateReal("1", "DLTEST1", Hsh, "串口", False)
        Dim live As DataTable = New WorkLogicTest().DataQuery("select * from DLTEST1Real")
        Assert.Equal(1, live.Rows.Count)
        Assert.Equal("221.0", live.Rows(0)("电压"))
        Assert.Equal("12.0", live.Rows(0)("1路电压"))

        LocalData.SaveHis()
        Assert.Equal(1, Count("select * from DLTEST1 where 地址='1' and 电压='221.0'"))

        Assert.True(LocalData.CreateTestRealTable(Cols))
        Assert.Equal(0, Count("select * from DLTEST1Real"))
        Assert.Equal(1, Count("select * from DLTEST1"))
    End Sub

    ''' <summary>FrmHis deletes history by sending DELETE through WorkLogicTest.DataQuery.</summary>
    <Fact>
    Public Sub DeleteSentThroughDataQueryDeletes()
        OpenTestDb("DLTEST3")
        LocalData.EquipData.ModName = "DLTEST3"
        Assert.True(LocalData.CreateTestSaveTable(Cols))
        Dim Logic As New WorkLogicTest()
        Dim Tab As DataTable = Logic.GetDataTable("select * from DLTEST3 where 1=0 ")
        For Each a In {"1", "2"}
            Dim Rw As DataRow = Tab.NewRow
            Rw("编号") = "k" & a
            Rw("地址") = a
            Rw("采集时间") = "2026-12-15 08:00:00"
            Tab.Rows.Add(Rw)
        Next
        Logic.Add(Tab)

        Logic.DataQuery("delete from DLTEST3 where 1=1 and 地址='1'")
        Assert.Equal(0, Count("select * from DLTEST3 where 地址='1'"))
        Assert.Equal(1, Count("select * from DLTEST3"))
    End Sub
End Class
