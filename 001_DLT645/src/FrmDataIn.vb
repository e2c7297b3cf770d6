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
            Dim Order As DataTable = Logic.DataQuery("select * from BasicOrder where 命令序号='" & 命令序号.Replace("'", "''") & "'")
            If Order.Rows.Count = 0 Then Exit Sub
            Dim Row As DataRow = Order.Rows(0)
            Me.Text = Row("数据项名称").ToString.Trim
            Dim Items As DataTable = Logic.DataQuery("select * from BasicOrder where DI3='" & Row("DI3") & "' and DI2='" & Row("DI2") & "' and DI1='" & Row("DI1") & "' and DI0='" & Row("DI0") & "' and 是否下挂=0 order by 命令序号")
            For i As Integer = 0 To Math.Min(13, Items.Rows.Count - 1)
                LabData(i).Text = Items.Rows(i)("数据项名称").ToString.Trim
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
