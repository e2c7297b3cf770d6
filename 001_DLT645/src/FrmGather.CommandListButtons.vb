' Manages the list of commands picked for meter reading and the real-time data rows built from it,
' both held in RealOrderTable and RealDataTable. Delete, XML import and read start edit these
' tables in memory and then save the changes through Logic_RealOrder and Logic_RealData. Tree
' nodes in TreeView1 are coloured PaleGreen or White to mirror which commands are in the list,
' with ChangNodeBlackColor called whenever rows are added or removed. Starting a read resets every
' completion flag, counter and value, sets RowIndex and IsReadNext, and enables Timer1 last. Grid
' export to Excel, clearing values and closing the form are the remaining buttons.
Partial Public Class FrmGather
    Inherits System.Windows.Forms.Form
    Implements ISerialObserver
#Region "字段"

#End Region

#Region "编辑树的操作"
    ''' <summary>
    ''' 删除所有选中的节点
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            Dim rows As DataRow()

            ' An empty RealID means no grid row has been picked, so nothing is deleted.
            If RealID = "" Then
                MsgBox("请选中一行删除", MsgBoxStyle.OkOnly, "系统提示")
                Exit Sub
            End If
            Dim strID As String = ""
            ' RealID is read as comma-separated IDs ending in a comma, so Split leaves an empty
            ' last element; for "3,7," Split gives {"3","7",""}.
            Dim OrderIDS() As String = RealID.Split(",")
            ' Dropping the last element removes that trailing empty entry, so "3,7," leaves
            ' {"3","7"} to look up by 编号.
            ReDim Preserve OrderIDS(OrderIDS.Length - 2)
            If OrderIDS.Length > 0 Then
                For Each deep1 As String In OrderIDS
                    rows = RealDataTable.Select("编号 = '" & deep1.Trim & "'")
                    If rows.Count > 0 Then
                        ' Only rows whose block code is "无" are treated as selected nodes here;
                        ' other rows are removed below through the node that owns them.
                        If rows(0).Item("数据块标识编码") = "无" Then
                            '选中是节点
                            If Not IsDBNull(rows(0).Item("深度")) Then
                                ' A node row with a null or empty 深度 has no tree path to clear, so
                                ' it is skipped entirely.
                                If rows(0).Item("深度") <> "" Then
                                    '删除实时指令
                                    Call ChangNodeBlackColor(rows(0).Item("深度"), False)
                                    ' The matching command in RealOrderTable is deleted only when
                                    ' the data row carries an address, found through the shared
                                    ' 命令序号.
                                    If rows(0).Item("地址") <> "" Then
                                        Dim oneRow() As DataRow = RealOrderTable.Select("命令序号 = '" + rows(0).Item("命令序号") + "'")
                                        If oneRow.Count > 0 Then
                                            oneRow(0).Delete()
                                        End If
                                    End If
                                    '获取相同标识编码的实时数据行
                                    Dim drs() As DataRow = RealDataTable.Select("标识编码 = '" + rows(0).Item("标识编码") + "' and (深度 is Null or 深度='')")
                                    If drs.Length > 0 Then
                                        For Each dr As DataRow In drs
                                            dr.Delete()
                                        Next
                                    End If
                                    '获取相同块标识编码的实时数据行
                                    drs = RealDataTable.Select("数据块标识编码 = '" + rows(0).Item("标识编码") + "'")
                                    If drs.Length > 0 Then
                                        For Each dr As DataRow In drs
                                            dr.Delete()
                                        Next
                                    End If
                                    ' The node row itself is deleted last, after its 标识编码 has been
                                    ' used in the two lookups above.
                                    rows(0).Delete()
                                End If
                            End If
                        End If
                    End If
                Next
                ' All deletions are only marked during the loop and are passed once to the two
                ' logic objects after every ID is handled.
                Logic_RealData.Delete(RealDataTable)
                Logic_RealOrder.Delete(RealOrderTable)
            End If
        Catch ex As Exception
            ' On any failure the pending deletions in both tables are rolled back, so the tables
            ' in memory do not keep half of a delete.
            If Not RealDataTable Is Nothing Then RealDataTable.RejectChanges()
            If Not RealOrderTable Is Nothing Then RealOrderTable.RejectChanges()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
    ''' <summary>
    ''' 设置dataGridView里的节点黑颜色
    ''' </summary>
    ''' <param name="NodeTag">节点的Tag值</param>
    ''' <returns>修改亮色成功失败</returns>
    Private Function DeleteNodeBlackColor(ByVal NodeTag As String) As Boolean
        ' Clears the highlight for one node path: a fifth-level node whose Tag equals NodeTag
        ' turns White, and each ancestor on the path turns White only if all its children are
        ' White.
        Try
            Dim IsBlackNode As Boolean = False
            Dim IsBlackNode1 As Boolean = False
            Dim IsBlackNode2 As Boolean = False
            Dim IsBlackNode3 As Boolean = False
            ' Root nodes are walked but never recoloured; colouring starts at the second level.
            For Each OneNode As TreeNode In TreeView1.Nodes
                For Each TwoNode As TreeNode In OneNode.Nodes
                    ' A branch is entered only when NodeTag contains the node's Tag as a
                    ' substring, so NodeTag must hold the tags of every ancestor on the path.
                    If NodeTag.Contains(TwoNode.Tag) Then
                        If TwoNode.Nodes.Count > 0 Then
                            IsBlackNode1 = False
                            For Each ThreeNode As TreeNode In TwoNode.Nodes
                                If NodeTag.Contains(ThreeNode.Tag) Then
                                    If ThreeNode.Nodes.Count > 0 Then
                                        IsBlackNode2 = False
                                        For Each FourNode As TreeNode In ThreeNode.Nodes
                                            If NodeTag.Contains(FourNode.Tag) Then
                                                If FourNode.Nodes.Count > 0 Then
                                                    IsBlackNode3 = False
                                                    For Each FiveNode As TreeNode In FourNode.Nodes
                                                        ' Only the fifth level needs an exact match; the
                                                        ' levels above match by containment.
                                                        If FiveNode.Tag = NodeTag Then
                                                            FiveNode.BackColor = System.Drawing.Color.White
                                                        End If
                                                        ' Any child still not White marks the parent as
                                                        ' still in use; if a fourth-level node has three
                                                        ' children and one stays PaleGreen, IsBlackNode3
                                                        ' stays True and that node keeps its colour.
                                                        If FiveNode.BackColor <> System.Drawing.Color.White Then
                                                            IsBlackNode3 = True
                                                        End If

                                                    Next
                                                    If IsBlackNode3 = False Then
                                                        FourNode.BackColor = System.Drawing.Color.White
                                                    End If


                                                Else
                                                    ' A matched fourth-level node with no children is
                                                    ' itself the target, so it is set White directly.
                                                    If FourNode.BackColor <> System.Drawing.Color.White Then
                                                        FourNode.BackColor = System.Drawing.Color.White
                                                    End If
                                                End If

                                            End If

                                            If FourNode.BackColor <> System.Drawing.Color.White Then
                                                IsBlackNode2 = True
                                            End If
                                        Next
                                        If IsBlackNode2 = False Then
                                            ThreeNode.BackColor = System.Drawing.Color.White
                                        End If
                                    End If
                                End If

                                ' Every third-level sibling is checked, matched or not, so the
                                ' second-level node turns White only when none of its children are
                                ' coloured.
                                If ThreeNode.BackColor <> System.Drawing.Color.White Then
                                    IsBlackNode1 = True
                                End If
                            Next
                            If IsBlackNode1 = False Then
                                TwoNode.BackColor = System.Drawing.Color.White
                            End If
                        End If
                    End If
                Next
            Next
            ' True means the walk finished; it does not say whether any node matched NodeTag.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same walk as DeleteNodeBlackColor, but the colour depends on IsSelect: PaleGreen when True,
    ''' White when False; IsSelect is never assigned, and callers pass plain True or False.
    ''' </summary>
    Private Function ChangNodeBlackColor(ByVal NodeTag As String, ByRef IsSelect As Boolean) As Boolean
        Dim IsBlackNode As Boolean = False
        Dim IsBlackNode1 As Boolean = False
        Dim IsBlackNode2 As Boolean = False
        Dim IsBlackNode3 As Boolean = False
        Dim ColorLV As Color
        ' A parent takes ColorLV only when every child already has it, so a parent whose children
        ' are only partly selected keeps its earlier colour.
        If IsSelect Then
            ColorLV = System.Drawing.Color.PaleGreen
        Else
            ColorLV = System.Drawing.Color.White
        End If
        Try
            For Each OneNode As TreeNode In TreeView1.Nodes
                For Each TwoNode As TreeNode In OneNode.Nodes
                    If NodeTag.Contains(TwoNode.Tag) Then
                        If TwoNode.Nodes.Count > 0 Then
                            IsBlackNode1 = False
                            For Each ThreeNode As TreeNode In TwoNode.Nodes
                                If NodeTag.Contains(ThreeNode.Tag) Then
                                    If ThreeNode.Nodes.Count > 0 Then
                                        IsBlackNode2 = False
                                        For Each FourNode As TreeNode In ThreeNode.Nodes
                                            If NodeTag.Contains(FourNode.Tag) Then
                                                If FourNode.Nodes.Count > 0 Then
                                                    IsBlackNode3 = False
                                                    For Each FiveNode As TreeNode In FourNode.Nodes
                                                        If FiveNode.Tag = NodeTag Then
                                                            FiveNode.BackColor = ColorLV
                                                        End If
                                                        If FiveNode.BackColor <> ColorLV Then
                                                            IsBlackNode3 = True
                                                        End If

                                                    Next
                                                    ' With IsSelect True, a fourth-level node turns
                                                    ' PaleGreen only after its last child is selected.
                                                    If IsBlackNode3 = False Then
                                                        FourNode.BackColor = ColorLV
                                                    End If


                                                Else
                                                    If FourNode.BackColor <> ColorLV Then
                                                        FourNode.BackColor = ColorLV
                                                    End If
                                                End If

                                            End If

                                            If FourNode.BackColor <> ColorLV Then
                                                IsBlackNode2 = True
                                            End If
                                        Next
                                        If IsBlackNode2 = False Then
                                            ThreeNode.BackColor = ColorLV
                                        End If
                                    End If
                                End If

                                If ThreeNode.BackColor <> ColorLV Then
                                    IsBlackNode1 = True
                                End If
                            Next
                            If IsBlackNode1 = False Then
                                TwoNode.BackColor = ColorLV
                            End If
                        End If
                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

#Region "读取实时数据窗体的基本操作"
    ''' <summary>
    ''' Import replaces the whole command list: existing commands and data rows are deleted and
    ''' saved first, then rows from the chosen XML file are added and their tree nodes are
    ''' highlighted.
    ''' </summary>
    Private Sub BtnInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInput.Click
        Try
            Dim index As Integer
            Dim colindex As Integer
            OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim str As String = "XML Files (*.xml)|*.xml"
            OpenFileDialog1.Filter = str
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FileStr As String = Me.OpenFileDialog1.FileName
                If FileStr <> "" Then
                    Dim DSFromXML As System.Data.DataSet = New Data.DataSet
                    Dim DTFromXML As Data.DataTable = New Data.DataTable
                    DSFromXML.ReadXml(FileStr)
                    DTFromXML = DSFromXML.Tables(0)   '必须用Tables（0），直接用DSFromXML.ReadXml(FileStr)读不到DataTable
                    Dim strQuery As String = "select * from RealOrder"
                    RealOrderTable = Logic_RealOrder.DataQuery(strQuery)
                    RealOrderTable.TableName = "RealOrder"
                    ' Each old command's tree node is cleared before its row is deleted, since the
                    ' row's 深度 is needed for the lookup.
                    If RealOrderTable.Rows.Count > 0 Then
                        For Each row1 As DataRow In RealOrderTable.Rows
                            Call ChangNodeBlackColor(row1("深度"), False)
                            row1.Delete()
                        Next

                        Logic_RealOrder.Delete(RealOrderTable)
                    End If
                    '清空数据表
                    strQuery = "select * from RealData"
                    ' Every data row is removed as well, because AddRealDataTable rebuilds the
                    ' data rows from the imported commands.
                    RealDataTable = Logic_RealData.DataQuery(strQuery)
                    RealDataTable.TableName = "RealData"
                    If RealDataTable.Rows.Count > 0 Then
                        For Each row1 As DataRow In RealDataTable.Rows
                            row1.Delete()
                        Next

                        Logic_RealData.Delete(RealDataTable)
                    End If
                    '导入文件选中的信息
                    Dim Checked() As String = New String(DTFromXML.Rows.Count - 1) {}
                    If DTFromXML.Rows.Count > 0 Then
                        index = 0
                        For Each dr As DataRow In DTFromXML.Rows
                            Dim drnew As DataRow = RealOrderTable.NewRow
                            ' Columns are copied by position, so the XML must have RealOrder's
                            ' column order. Columns 0 and 1 keep the new row's defaults; 地址 and 检测次数
                            ' are the selected meter's and 0, as 增加>> sets them.
                            For colindex = 2 To 21
                                drnew(colindex) = dr(colindex)
                            Next
                            drnew("地址") = CmbAddr.Text : drnew("检测次数") = 0
                            '设置选中行背景色
                            Call ChangNodeBlackColor(dr("深度"), True)
                            RealOrderTable.Rows.Add(drnew)
                            ' The 命令序号 of each imported row is gathered in file order to build the
                            ' matching data rows.
                            Checked(index) = dr("命令序号")
                            index = index + 1
                        Next
                        '填充实时指令表
                        Logic_RealOrder.Add(RealOrderTable)
                    End If
                    '填充实时数据表
                    If Checked.Length > 0 Then
                        AddRealDataTable(Checked)
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try

    End Sub

    ''' <summary>
    ''' Exports the current command list to XML with its run-time state reset, so the file can later
    ''' be read back by the import button.
    ''' </summary>
    Private Sub BtnOutPut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOutPut.Click
        Dim LogicTemp As New WorkLogic
        Try
            SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim str As String = "XML Files (*.xml)|*.xml"
            SaveFileDialog1.Filter = str
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FileStr As String = Me.SaveFileDialog1.FileName.Trim
                If FileStr <> "" Then
                    Dim SourceDT As DataTable = RealOrderTable
                    If SourceDT Is Nothing Then
                        Exit Sub
                    End If
                    If SourceDT.Rows.Count = 0 Then
                        Exit Sub
                    End If
                    ' A copy is changed so the live RealOrderTable keeps its progress flags and
                    ' address.
                    Dim TargetDT As DataTable = SourceDT.Copy
                    If Not TargetDT Is Nothing Then
                        ' Progress and per-meter fields are set back to their starting values; the
                        ' import replaces 地址 and 检测次数 again with the selected meter and 0.
                        For Each Row1 As DataRow In TargetDT.Rows
                            Row1("当前命令") = False
                            Row1("后续帧") = False
                            Row1("数据块") = False
                            Row1("当前块") = 0
                            Row1("是否完成") = False
                            Row1("地址") = "1"
                            Row1("检测次数") = 0
                        Next
                    End If

                    ' Nothing is written when the list is missing or empty; both cases leave the
                    ' dialog without any message.
                    TargetDT.WriteXml(FileStr)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try

    End Sub

    Private Sub BtnReadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadData.Click
        Try

            ' Reading needs a bound grid with at least one row; otherwise a prompt is shown and no
            ' state is changed.
            If DataGridView1.DataSource Is Nothing Then
                MsgBox("请选择需要采集的参数")
                Exit Sub
            End If
            If DataGridView1.DataSource.Rows.count = 0 Then
                MsgBox("请选择需要采集的参数")
                Exit Sub
            End If
            ' Each command is marked not done and its check count set to 0, so a new read starts
            ' every command afresh.
            Dim rows As DataRow() = RealOrderTable.Select
            If rows.Length > 0 Then
                For Each dr As DataRow In rows
                    dr("是否完成") = False
                    dr("检测次数") = 0
                Next
                Logic_RealOrder.Edit(RealOrderTable)
            End If
            ' Old time, value and result are cleared in every data row, so the grid shows only
            ' results from this run.
            Dim drs As DataRow() = RealDataTable.Select
            If drs.Length > 0 Then
                For Each dr As DataRow In drs
                    dr("时间") = DBNull.Value
                    dr("数据值") = ""
                    dr("操作结果") = ""
                Next
                Logic_RealData.Edit(RealDataTable)
            End If
            ' Both read and set buttons are disabled while the run is active, which keeps a second
            ' run from being started over it.
            RowIndex = 0
            BtnReadData.Enabled = False
            BtnSetData.Enabled = False
            ProgressBar1.Value = 0
            ' The progress bar counts one step per command row; with 12 commands Maximum becomes
            ' 12.
            ProgressBar1.Maximum = RealOrderTable.Rows.Count
            IsReadNext = True
            ' Timer1 is enabled only after RowIndex, IsReadNext and all tables have been reset and
            ' saved.
            Timer1.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid's data to a new Excel workbook and shows it; any failure, including a
    ''' missing column or Excel not being present, is silently ignored.
    ''' </summary>
    Private Sub BtnOdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOdata.Click
        Try
            Dim dt As DataTable = CType(DataGridView1.DataSource, DataTable)
            If dt Is Nothing Then MsgBox("没有查询到数据，不能导出") : Exit Sub
            ' A copy is trimmed so the grid's own table keeps all its columns.
            Dim tdt As DataTable = dt.Copy()
            ' The columns the grid hides are left out, as in FrmGatherS.
            For Each ColName As String In New String() {"深度", "命令序号", "备注", "编号", "数据块标识编码"}
                tdt.Columns.Remove(ColName)
            Next
            Dim xlApp As New Microsoft.Office.Interop.Excel.Application
            Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add(System.Reflection.Missing.Value)
            Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = xlBook.Worksheets(1)
            xlSheet.Name = "参数数据"
            ' Excel cells are 1-based, so column i takes the caption of DataTable column i-1.
            For i As Integer = 1 To tdt.Columns.Count
                xlSheet.Cells(1, i) = tdt.Columns(i - 1).Caption
            Next
            ' Row 1 holds the headers, so data row j is written to Excel row j+1; three rows fill
            ' Excel rows 2 to 4.
            For j As Integer = 1 To tdt.Rows.Count
                For k As Integer = 1 To tdt.Columns.Count
                    xlSheet.Cells(j + 1, k) = tdt.Rows(j - 1)(k - 1).ToString()
                Next
            Next
            ' The workbook is left open and unsaved in a visible Excel window for the user to
            ' save.
            xlApp.Visible = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the value and result of every data row and saves, keeping the rows and their
    ''' commands.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If Not RealDataTable Is Nothing Then
                For Each dr As DataRow In RealDataTable.Rows
                    dr("数据值") = ""
                    dr("操作结果") = ""
                Next
            End If
            Logic_RealData.Edit(RealDataTable)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
#End Region

#Region "公用函数"
    ''' <summary>
    ''' Returns the first RealOrderTable row with the given 命令序号, or Nothing when none matches or
    ''' the lookup throws.
    ''' </summary>
    Private Function GetRealDataRow(ByVal OrderID As String) As DataRow
        Try
            Dim rows() As DataRow = RealOrderTable.Select("命令序号='" & OrderID & "'")
            If rows.Length > 0 Then
                Return rows(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

End Class
