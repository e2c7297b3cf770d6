''' <summary>
''' 日志查询：列出操作日志（OperateLog），最近的在前
''' </summary>
Public Class FrmLog
    Private Logic As New WorkLogic

    Private Sub FrmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = Logic.DataQuery("select * from OperateLog order by 操作时间 desc")
    End Sub
End Class
