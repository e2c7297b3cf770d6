Imports DLT645规约电能表抄表模拟软件

''' <summary>系统管理: 厂家代码维护 (FrmCode, logged in 日志查询), 用户管理 (FrmUserM), 用户权限设置 (FrmUserFunction).</summary>
<Collection("Meter line")>
Public Class AdminTests
    Private Shared Function Rows(ByVal grid As DataGridView) As IEnumerable(Of DataRow)
        Return CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow).ToList()
    End Function

    <Fact>
    Public Sub ManufacturerAddedAndLogged()
        Dim f As FrmCode = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmCode)
        f.TxtName.Text = "测试电表厂"
        f.TxtCode.Text = "12"
        Assert.Equal({"厂家代码必须为4位"}, Answering(Sub() f.BtnAdd.PerformClick()))
        f.TxtCode.Text = "1234"
        Pump(Function() Now.Millisecond < 100, 2)   ' both adds below are logged within one second
        Assert.Equal({"添加厂家代码成功!"}, Answering(Sub() f.BtnAdd.PerformClick()))
        Assert.Equal(1, Rows(f.DataGridView1).Count(Function(r) r("厂家名称") = "测试电表厂" And r("厂家代码") = "1234"))
        f.TxtName.Text = "测试电表厂2"
        Assert.Equal({"添加厂家代码成功!"}, Answering(Sub() f.BtnAdd.PerformClick()))
        f.Close()
        Dim Log As FrmLog = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmLog)
        Assert.StartsWith("添加厂商代码,厂家：测试电表厂", Rows(Log.DataGridView1).First()("操作内容"))
        Assert.Equal(2, Rows(Log.DataGridView1).Select(Function(r) r("ID")).Distinct().Count())
        Log.Close()
    End Sub

    <Fact>
    Public Sub UserAddedAndGivenARight()
        Dim u As FrmUserM = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmUserM)
        u.TxtName.Text = "test1" : u.TxtRealName.Text = "测试员" : u.TxtPwd.Text = "123" : u.TxtPwd1.Text = "123"
        Assert.Equal({"添加用户成功!"}, Answering(Sub() u.BtnAdd.PerformClick()))
        Dim User As DataRow = Rows(u.DataGridView1).Single(Function(r) r("用户名") = "test1")
        u.Close()
        Dim f As FrmUserFunction = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmUserFunction)
        f.CmbUser.Text = "test1"
        f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "用户权限设置").Checked = True
        f.BtnOK.PerformClick()
        Assert.Equal(1, Rows(f.DataGridView1).Count(Function(r) r("用户名") = "test1" And r("权限") = "用户权限设置"))
        f.Close()
        LocalData.UserName = "test1"
        LocalData.UserID = User("ID").ToString
        Assert.True(LocalData.PowerChk("用户权限设置"))
        Assert.False(LocalData.PowerChk("用户管理"))
        f = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmUserFunction)
        f.CmbUser.Text = "test1"
        f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "用户权限设置").Checked = False
        f.BtnOK.PerformClick()
        Assert.Equal(0, Rows(f.DataGridView1).Count(Function(r) r("用户名") = "test1"))
        f.Close()
        Assert.False(LocalData.PowerChk("用户权限设置"))
    End Sub
End Class
