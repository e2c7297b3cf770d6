''' <summary>
''' 时区表/日时段表录入：14项，每项6位（时区 MMDDNN，时段 hhmmNN），确认后交给参数设置窗口
''' （FrmGather.SetDataIn），填入所选命令下面的14行设置数据
''' </summary>
Public Class FrmDataIn
    Private Logic As New WorkLogic

    ''' <summary>
    ''' 命令序号 names the table in BasicOrder; values holds the 14 current entries, each followed by ";".
    ''' </summary>
    Public Sub SetLab(ByVal 命令序号 As String, ByVal values As String)
        Dim Vals() As String = values.Split(";"c)
        For i As Integer = 0 To 13
            TxtData(i).Text = IIf(i < Vals.Length, Vals(i), "")
            LabData(i).Text = "第" & (i + 1).ToString & "项"
        Next
        Try
            ' The table's row names it; its 14 sub-items (same DI, 是否下挂 off) name the entries.
            Dim Order As DataTable = Logic.DataQuery("select * from BasicOrder order by 命令序号")
            Dim Row As DataRow = Nothing
            For Each R As DataRow In Order.Rows
                If R("命令序号").ToString.Trim = 命令序号.Trim Then Row = R
            Next
            If Row Is Nothing Then Exit Sub
            Me.Text = Row("数据项名称").ToString.Trim
            Dim i As Integer = 0
            For Each R As DataRow In Order.Rows
                If i < 14 And R("是否下挂") = False And R("DI3") = Row("DI3") And R("DI2") = Row("DI2") And R("DI1") = Row("DI1") And R("DI0") = Row("DI0") Then
                    LabData(i).Text = R("数据项名称").ToString.Trim
                    i += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim StrData As String = ""
        For i As Integer = 0 To 13
            If TxtData(i).Text.Trim.Length <> 6 Or Not IsNumeric(TxtData(i).Text.Trim) Then
                MsgBox("请录入正确格式的数据", MsgBoxStyle.OkOnly, "提示")
                TxtData(i).Focus()
                Exit Sub
            End If
            StrData = StrData & TxtData(i).Text.Trim & ";"
        Next
        FrmGather.SetDataIn(StrData)
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
