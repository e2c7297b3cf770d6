' Maintains in-memory RealOrder and RealData tables for reading meter values. The add button
' copies the selected commands from the basic command table into RealOrder, and AddRealDataTable
' expands each command into result rows in RealData and binds those rows to the grid. When a
' decoded reply arrives, ShowData marks the matching RealOrder command finished and writes the
' formatted values into the RealData rows created earlier, so a reply has nowhere to land until
' its rows exist. ClearRealOrder empties both stored tables through the Logic objects. The
' form-level RealOrderTable, RealDataTable and BasicOrderTable, the Logic_RealOrder and
' Logic_RealData objects, and the address combo box are shared across these methods.
Partial Public Class FrmGather
    Inherits System.Windows.Forms.Form
    Implements ISerialObserver

    '逻辑对象
    '接收到的电表地址
    '基本命令表
    '实时命令表
    '实时数据表

    '显示数据
    Private Function ShowData(ByVal Data0 As DataOut) As Boolean
        ' Records one decoded reply in both tables and returns True. Any exception, including one
        ' caused by a missing row, is swallowed and becomes False, so the caller sees only the
        ' flag.
        Try
            Dim DI As String = Data0.DI  '数据标识编码
            Dim WhereStr As String
            Dim CMDTempdr() As DataRow

            ' The eight-character DI is split into four byte pairs, and each pair is parsed as hex
            ' and rendered again by Hex, which drops a leading zero. The filter therefore compares
            ' against the unpadded form; for example "0201FF00" gives DI3='2', DI2='1', DI1='FF',
            ' DI0='0'.
            WhereStr = "DI3='" & Hex(Val("&h" & Mid(DI, 1, 2))) & "' and DI2='" & Hex(Val("&h" & Mid(DI, 3, 2))) & "'"
            WhereStr = WhereStr & "and DI1='" & Hex(Val("&h" & Mid(DI, 5, 2))) & "' and DI0='" & Hex(Val("&h" & Mid(DI, 7, 2))) & "'"
            '操作成功，反写实时命令表
            CMDTempdr = RealOrderTable.Select(WhereStr)
            ' Only the first matching command is closed, by marking it finished and no longer
            ' current.
            If CMDTempdr.Length > 0 Then   '能查到命令就是要抄的命令
                CMDTempdr(0)("是否完成") = True
                CMDTempdr(0)("当前命令") = False
            End If
            ' Edit runs even when no command matched. AcceptChanges then clears the Modified
            ' state, so these rows are not seen as pending changes again.
            Logic_RealOrder.Edit(RealOrderTable)
            RealOrderTable.AcceptChanges()
            '反写实时数据表
            If Data0.DataValue.Length > 0 Then
                ' More than one value means a block or grouped reply, and each value is then
                ' matched to rows by its item name.
                If Data0.DataValue.Length > 1 Then  '数组数据项,大于1的为数组

                    ' One timestamp is taken up front so every row updated from this reply carries
                    ' the same time.
                    Dim TempTime As String = Format(Now(), "yyyy-MM-dd HH:mm:ss")
                    ' The first row whose 标识编码 equals the reply's DI gets the time and the success
                    ' result.
                    CMDTempdr = RealDataTable.Select("标识编码='" & Data0.DI & "'and (深度<>'' or 深度 is not null)")
                    If CMDTempdr.Count > 0 Then
                        CMDTempdr(0)("时间") = TempTime
                        CMDTempdr(0)("操作结果") = "成功"
                    End If

                    For Each Data As DataOut2 In Data0.DataValue
                        ' Block member rows (数据块标识编码 other than '无') are matched by item name
                        ' alone, not by DI, so the first such row in table order receives the
                        ' value.
                        CMDTempdr = RealDataTable.Select("数据块标识编码 <>'无' and 数据项名称='" & Data.DataName & "'")
                        If CMDTempdr.Length > 0 Then
                            CMDTempdr(0)("时间") = TempTime
                            Dim tempUnit As String = ""
                            If IsDBNull(CMDTempdr(0)("单位")) = False Then
                                tempUnit = CMDTempdr(0)("单位")
                            End If
                            Dim DataValue1 As String = Data.DataValue
                            Dim DataValue As String = Data.DataValue
                            ' A unit that names a date or time layout is reformatted by position,
                            ' and any other unit keeps the raw string. For example "12345678" with
                            ' 年月日星期 becomes "12-34-56 星期78", "1234567890" with 年月日时分 becomes
                            ' "12-34-56 78:90", and "123456" with 时分秒 becomes "12:34:56". If the
                            ' string is too short, Mid simply returns shorter or empty pieces.
                            Select Case tempUnit
                                Case "年月日星期"
                                    DataValue = Mid(DataValue1, 1, 2) & "-" & Mid(DataValue1, 3, 2) & "-" & Mid(DataValue1, 5, 2) & " 星期" & Mid(DataValue1, 7, 2)
                                Case "年月日时分"
                                    DataValue = Mid(DataValue1, 1, 2) & "-" & Mid(DataValue1, 3, 2) & "-" & Mid(DataValue1, 5, 2) & " " & Mid(DataValue1, 7, 2) & ":" & Mid(DataValue1, 9, 2)
                                Case "时分秒"
                                    DataValue = Mid(DataValue1, 1, 2) & ":" & Mid(DataValue1, 3, 2) & ":" & Mid(DataValue1, 5, 2)
                            End Select
                            CMDTempdr(0)("数据值") = DataValue
                        End If
                        ' This second lookup finds grouped child rows. AddRealDataTable stores
                        ' those with 数据块标识编码 '无' and the parent's 标识编码, so both the name and the
                        ' DI must match. One value can update a block row and a group row in the
                        ' same pass.
                        Dim tempstr As String = "数据块标识编码 ='无' and 数据项名称='" & Data.DataName & "' and 标识编码='" & Data0.DI & "'"
                        CMDTempdr = RealDataTable.Select(tempstr)
                        If CMDTempdr.Length > 0 Then   '数据块只会有一个结果
                            CMDTempdr(0)("时间") = TempTime
                            Dim tempUnit As String = ""
                            If IsDBNull(CMDTempdr(0)("单位")) = False Then
                                tempUnit = CMDTempdr(0)("单位")
                            End If
                            Dim DataValue1 As String = Data.DataValue
                            Dim DataValue As String = Data.DataValue

                            ' Same positional unit formatting as in the block lookup above.
                            Select Case tempUnit
                                Case "年月日星期"
                                    DataValue = Mid(DataValue1, 1, 2) & "-" & Mid(DataValue1, 3, 2) & "-" & Mid(DataValue1, 5, 2) & " 星期" & Mid(DataValue1, 7, 2)
                                Case "年月日时分"
                                    DataValue = Mid(DataValue1, 1, 2) & "-" & Mid(DataValue1, 3, 2) & "-" & Mid(DataValue1, 5, 2) & " " & Mid(DataValue1, 7, 2) & ":" & Mid(DataValue1, 9, 2)
                                Case "时分秒"
                                    DataValue = Mid(DataValue1, 1, 2) & ":" & Mid(DataValue1, 3, 2) & ":" & Mid(DataValue1, 5, 2)
                            End Select
                            CMDTempdr(0)("数据值") = DataValue
                        End If
                    Next
                Else  '包括能单条或者数据块（只一条数据）
                    ' With a single value, the row for this DI with 数据块标识编码 '无' must exist. If
                    ' none does, indexing the empty array throws and the function returns False.
                    CMDTempdr = RealDataTable.Select("标识编码='" & Data0.DI & "'and 数据块标识编码 ='无'")
                    CMDTempdr(0)("时间") = Format(Now(), "yyyy-MM-dd HH:mm:ss")
                    Dim tempUnit As String = ""
                    If IsDBNull(CMDTempdr(0)("单位")) = False Then
                        tempUnit = CMDTempdr(0)("单位")
                    End If
                    Dim DataValue1 As String = Data0.DataValue(0).DataValue
                    Dim DataValue As String = Data0.DataValue(0).DataValue
                    Select Case tempUnit
                        Case "年月日星期"
                            DataValue = Mid(DataValue1, 1, 2) & "-" & Mid(DataValue1, 3, 2) & "-" & Mid(DataValue1, 5, 2) & " 星期" & Mid(DataValue1, 7, 2)
                        Case "年月日时分"
                            DataValue = Mid(DataValue1, 1, 2) & "-" & Mid(DataValue1, 3, 2) & "-" & Mid(DataValue1, 5, 2) & " " & Mid(DataValue1, 7, 2) & ":" & Mid(DataValue1, 9, 2)
                        Case "时分秒"
                            DataValue = Mid(DataValue1, 1, 2) & ":" & Mid(DataValue1, 3, 2) & ":" & Mid(DataValue1, 5, 2)
                    End Select
                    CMDTempdr(0)("数据值") = DataValue
                    ' Only this branch and the parent-row update in the multi-value branch set
                    ' 操作结果; member rows get only time and value.
                    CMDTempdr(0)("操作结果") = "成功"
                End If
                ' RealData is persisted and then accepted, the same way RealOrder is handled
                ' above.
                Logic_RealData.Edit(RealDataTable)
                RealDataTable.AcceptChanges()
            End If
            Return True
        Catch ex As Exception

            Return False
        End Try

    End Function


    '选择某个地址
    Private Sub CmbAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbAddr.SelectedIndexChanged
        ' An empty selection leaves TXAddr at its previous value; otherwise the trimmed text
        ' becomes the target address.
        If Me.CmbAddr.Text = "" Then
        Else
            Me.TXAddr = Me.CmbAddr.Text.Trim
        End If
    End Sub

    '----结束发送
    Private Sub ClearRealOrder()
        ' Any failure while clearing is passed on to the caller, and either table may be left uncleared.
        Try
            ' These local tables shadow the form fields of the same names, so the form's
            ' RealDataTable, RealOrderTable and the bound grid are not cleared here.
            Dim wherestr As String = "select * from RealData "
            Dim RealDataTable As DataTable
            RealDataTable = Logic_RealData.GetDataTable(wherestr)
            If RealDataTable.Rows.Count > 0 Then
                ' Each row is marked for deletion and the whole table is then handed to
                ' Logic_RealData.Delete; the same steps are repeated for RealOrder below.
                For Each CMDTempdr As DataRow In RealDataTable.Rows
                    CMDTempdr.Delete()
                Next
                Logic_RealData.Delete(RealDataTable)

            End If

            Dim RealOrderTable As DataTable
            RealOrderTable = Logic_RealOrder.GetDataTable("select * from RealOrder ")
            If RealOrderTable.Rows.Count > 0 Then
                For Each CMDTempdr As DataRow In RealOrderTable.Rows
                    CMDTempdr.Delete()
                Next
                Logic_RealOrder.Delete(RealOrderTable)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    '添加
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim datatype As Boolean
        Dim di3 As String = ""  '精细可以到列  精确到列
        Dim di2 As String = ""  '表类型 0400XX00，
        Dim di1 As String = ""
        Dim di0 As String = ""
        Dim s As String
        Dim i As Integer
        Dim tempint As Integer
        Dim seldr() As DataRow

        datatype = False
        Dim Tempstr() As String   '命令ID
        ' SelectNode supplies the 命令序号 values the user picked, and the same array drives both the
        ' RealOrder and the RealData additions.
        Tempstr = SelectNode()

        Try
            '加载RealOrder表
            s = "select * from RealOrder order by 深度"
            ' RealOrder is reloaded, ordered by 深度, on every click and replaces the form's table
            ' that ShowData later updates.
            RealOrderTable = Logic_RealOrder.GetDataTable(s)
            '将选取的命令添加到实时命令表中
            If Tempstr.Length > 0 Then
                For tempint = 0 To Tempstr.Length - 1
                    datatype = False
                    ' Commands already present in RealOrder are skipped, so clicking again does
                    ' not add the same command twice.
                    seldr = RealOrderTable.Select("命令序号='" & Tempstr(tempint).Trim & "'")
                    If seldr.Length = 0 Then
                        ' IDs that are not found in BasicOrderTable are ignored without any
                        ' message.
                        seldr = BasicOrderTable.Select("命令序号='" & Tempstr(tempint).Trim & "'")
                        If seldr.Length > 0 Then
                            di3 = ""
                            di2 = ""
                            di1 = ""
                            di0 = ""

                            Dim RealOrderTable_DR1 As DataRow
                            RealOrderTable_DR1 = RealOrderTable.NewRow

                            RealOrderTable_DR1("时间") = Format(Now(), "yyyy-MM-dd HH:mm:ss")
                            RealOrderTable_DR1("命令序号") = seldr(0)("命令序号")
                            RealOrderTable_DR1("数据项名称") = seldr(0)("数据项名称")
                            RealOrderTable_DR1("DI3") = seldr(0)("DI3")
                            RealOrderTable_DR1("DI2") = seldr(0)("DI2")
                            RealOrderTable_DR1("DI1") = seldr(0)("DI1")
                            RealOrderTable_DR1("DI0") = seldr(0)("DI0")
                            RealOrderTable_DR1("数据格式") = seldr(0)("数据格式")
                            RealOrderTable_DR1("数据长度") = seldr(0)("数据长度")
                            RealOrderTable_DR1("小数位数") = seldr(0)("小数位数")
                            RealOrderTable_DR1("单位") = seldr(0)("单位")
                            RealOrderTable_DR1("读") = seldr(0)("读")
                            RealOrderTable_DR1("写") = seldr(0)("写")
                            RealOrderTable_DR1("深度") = seldr(0)("深度")
                            RealOrderTable_DR1("符号位") = seldr(0)("符号位")
                            RealOrderTable_DR1("是否下挂") = seldr(0)("是否下挂")

                            ' Ordinals 4 to 7 are read by position and treated as DI3..DI0, so the
                            ' column order of RealOrder must keep them there. Any FF among them
                            ' marks the command as a data block.
                            For i = 4 To 7
                                If RealOrderTable_DR1(i) = "FF" Then

                                    datatype = True

                                    di3 = RealOrderTable_DR1(4)
                                    di2 = RealOrderTable_DR1(5)
                                    di1 = RealOrderTable_DR1(6)
                                    di0 = RealOrderTable_DR1(7)

                                End If
                            Next

                            ' A new command starts idle: not current, no follow-up frame, block
                            ' index 0, not finished, zero checks, and tied to the address in the
                            ' combo box.
                            RealOrderTable_DR1("当前命令") = False
                            RealOrderTable_DR1("后续帧") = False
                            RealOrderTable_DR1("数据块") = datatype

                            RealOrderTable_DR1("当前块") = 0
                            RealOrderTable_DR1("是否完成") = False

                            RealOrderTable_DR1("地址") = CmbAddr.Text
                            RealOrderTable_DR1("检测次数") = 0
                            RealOrderTable.Rows.Add(RealOrderTable_DR1)
                        End If
                    End If
                Next
                '反写实时命令表
                Logic_RealOrder.Add(RealOrderTable)
            End If

            '填充实时数据，显示表格
            If Not AddRealDataTable(Tempstr) Then
                ' AddRealDataTable runs on every click, even when no command was new. Only a False
                ' result is reported here, with no detail.
                MsgBox("实时数据添加失败", MsgBoxStyle.OkOnly, "系统提示")
            End If
        Catch ex As Exception
            ' An exception while loading or saving RealOrder ends the click here, and
            ' AddRealDataTable is then not reached.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub

    '将实时数据捞出来，填到实时数据表中，自动更新表格中
    Private Function AddRealDataTable(ByVal Tempstr() As String) As Boolean

        Dim DataType1 As Boolean
        Dim sql As String
        Dim seldr() As DataRow
        Dim tempint As Integer
        Dim selAddr() As DataRow
        Dim selAddr_DR As DataRow
        Dim SubOrderTable As DataTable
        Dim BasicOrderTable_DR As DataRow
        Dim tempstr1 As String
        Dim DI0, DI1, DI2, DI3 As String
        ' Returns False on any exception so BtnAdd_Click can report it; in that case the grid
        ' binding at the end is skipped.
        Try
            DataType1 = False
            '加载RealData表
            sql = "select * from RealData order by 编号"
            ' RealData is reloaded, ordered by 编号, and replaces the form's table that ShowData
            ' updates.
            RealDataTable = Logic_RealData.GetDataTable(sql)


            If Tempstr.Length > 0 Then
                For tempint = 0 To Tempstr.Length - 1
                    DataType1 = False
                    DI0 = ""
                    DI1 = ""
                    DI2 = ""
                    DI3 = ""
                    '将选取的命令添加到实时数据表中
                    '先判断能不能查到，能查到不管，查不到就新加
                    selAddr = RealDataTable.Select("命令序号='" & Tempstr(tempint).Trim & "' and 数据块标识编码='无'")
                    If selAddr.Length = 0 Then
                        ' DI3..DI0 stay empty when the ID is not in BasicOrderTable, and that
                        ' keeps the block expansion below from running.
                        seldr = BasicOrderTable.Select("命令序号='" & Tempstr(tempint).Trim & "'")    '从基本命令表中枚举命令  基本命令表BasicOrderTable
                        If seldr.Length > 0 Then
                            '如果命令中有FF，则要将数据块加入实时表
                            selAddr_DR = RealDataTable.NewRow
                            selAddr_DR("时间") = DBNull.Value
                            selAddr_DR("数据项名称") = seldr(0)("数据项名称")

                            tempstr1 = ""


                            ' Each DI part is left-padded to two characters and the parts are
                            ' joined into an eight-character 标识编码; for example "2","1","FF","0"
                            ' become "0201FF00". ShowData finds rows by comparing this code with
                            ' the reply's DI.
                            tempstr1 = Strings.Right("00" + seldr(0)("DI3"), 2)
                            tempstr1 = tempstr1 & Strings.Right("00" + seldr(0)("DI2"), 2)
                            tempstr1 = tempstr1 & Strings.Right("00" + seldr(0)("DI1"), 2)
                            tempstr1 = tempstr1 & Strings.Right("00" + seldr(0)("DI0"), 2)

                            DI3 = seldr(0)("DI3")
                            DI2 = seldr(0)("DI2")
                            DI1 = seldr(0)("DI1")
                            DI0 = seldr(0)("DI0")

                            selAddr_DR("标识编码") = tempstr1
                            selAddr_DR("单位") = seldr(0)("单位")
                            selAddr_DR("命令序号") = seldr(0)("命令序号")
                            selAddr_DR("地址") = CmbAddr.Text
                            selAddr_DR("深度") = seldr(0)("深度")

                            selAddr_DR("数据块标识编码") = "无"

                            RealDataTable.Rows.Add(selAddr_DR)
                            '如果为组合数据,把整组数据添加到实时数据表
                            If seldr(0)("是否下挂") = True Then
                                Dim mylogic As New WorkLogic
                                SubOrderTable = mylogic.DataQuery("select * from BasicOrder where DI3='" & DI3.Trim.Replace("'", "''") & "' and DI2='" & DI2.Trim.Replace("'", "''") & "' and DI1='" & DI1.Trim.Replace("'", "''") & "' and DI0='" & DI0.Trim.Replace("'", "''") & "' and 是否下挂=0 order by 命令序号")    '从基本命令表中枚举命令  基本命令表BasicOrderTable
                                For Each BasicOrderTable_DR In SubOrderTable.Select
                                    selAddr_DR = RealDataTable.NewRow
                                    selAddr_DR("时间") = DBNull.Value
                                    selAddr_DR("数据项名称") = BasicOrderTable_DR("数据项名称")
                                    selAddr_DR("标识编码") = tempstr1
                                    selAddr_DR("单位") = BasicOrderTable_DR("单位")
                                    selAddr_DR("命令序号") = BasicOrderTable_DR("命令序号")
                                    selAddr_DR("地址") = CmbAddr.Text
                                    selAddr_DR("深度") = BasicOrderTable_DR("深度")

                                    selAddr_DR("数据块标识编码") = "无"

                                    RealDataTable.Rows.Add(selAddr_DR)
                                Next
                                SubOrderTable = Nothing
                                mylogic = Nothing
                            End If
                        End If
                        '必须是同一块数据才放到一起
                        If DI2 = "FF" Or DI1 = "FF" Or DI0 = "FF" Then
                            tempstr1 = "DI3='" & DI3 & "'"
                            If DI2 = "FF" Then
                                tempstr1 = tempstr1 & " and DI2 <>'" & DI2 & "'"
                            Else
                                tempstr1 = tempstr1 & " and DI2 ='" & DI2 & "'"
                            End If
                            If DI1 = "FF" Then
                                tempstr1 = tempstr1 & " and DI1 <>'" & DI1 & "'"
                            Else
                                tempstr1 = tempstr1 & " and DI1 ='" & DI1 & "'"
                            End If
                            If DI0 = "FF" Then
                                tempstr1 = tempstr1 & " and DI0 <>'" & DI0 & "'"
                            Else
                                tempstr1 = tempstr1 & " and DI0 ='" & DI0 & "'"
                            End If

                            seldr = BasicOrderTable.Select(tempstr1, "ID")
                            If seldr.Length > 0 Then
                                '选择块标识编码
                                '块数据
                                For Each Dr In seldr
                                    selAddr_DR = RealDataTable.NewRow

                                    selAddr_DR("时间") = DBNull.Value

                                    selAddr_DR("数据项名称") = Dr("数据项名称")
                                    '创建标识编码
                                    tempstr1 = ""
                                    tempstr1 = Strings.Right("00" + Dr("DI3"), 2)
                                    tempstr1 = tempstr1 & Strings.Right("00" + Dr("DI2"), 2)
                                    tempstr1 = tempstr1 & Strings.Right("00" + Dr("DI1"), 2)
                                    tempstr1 = tempstr1 & Strings.Right("00" + Dr("DI0"), 2)
                                    selAddr_DR("标识编码") = tempstr1
                                    selAddr_DR("单位") = Dr("单位")
                                    selAddr_DR("命令序号") = Dr("命令序号")
                                    ' Member rows carry no address or depth and record the padded
                                    ' block DI in 数据块标识编码, which ShowData uses to tell them apart
                                    ' from non-block rows.
                                    selAddr_DR("地址") = ""
                                    selAddr_DR("深度") = ""
                                    selAddr_DR("数据块标识编码") = Strings.Right("00" & DI3, 2) & Strings.Right("00" & DI2, 2) & Strings.Right("00" & DI1, 2) & Strings.Right("00" & DI0, 2)
                                    RealDataTable.Rows.Add(selAddr_DR)
                                Next

                            End If
                        End If
                    End If
                Next
                ' All new rows are saved in one call after the loop.
                Logic_RealData.Add(RealDataTable)
            End If

            ' Binding the grid to the reloaded table makes ShowData's later edits show up in it.
            ' The hidden columns must exist in RealData; if one is missing, the lookup throws and
            ' the function returns False.
            Me.DataGridView1.DataSource = RealDataTable
            Me.DataGridView1.Columns("深度").Visible = False
            Me.DataGridView1.Columns("命令序号").Visible = False
            Me.DataGridView1.Columns("备注").Visible = False
            Me.DataGridView1.Columns("编号").Visible = False
            Me.DataGridView1.Columns("数据块标识编码").Visible = False

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function


End Class
