' Code for a meter reading and parameter setting form. It loads meter addresses into a combo box,
' builds a four-level parameter tree from the BasicOrder table and shows the RealData rows for the
' current address in a grid. It opens a SerialPortServer and registers the form as its observer,
' so replies come back through DataUpdate. ReadData2 and SetData2 build request frames through
' ModDriver, set the reply wait time, send the frame and log it in hex to FrmMsg and
' LocalData.BWa. SelectNode and GetNodesT collect the command numbers under the selected tree node
' so they can be sent in turn.
Imports Common
Imports System.Threading
Imports System.Data
Imports System.Security.Cryptography
Imports System.Math
Partial Public Class FrmGather
    Inherits System.Windows.Forms.Form
    Implements ISerialObserver

    '数据库操作对象

    '用于设置参数
    Public Sub SetPutKey(ByVal mPassWord As String, ByVal mUserCode As String)
        ' The password and user code are stored only when both are non-empty; otherwise the stored
        ' values stay as they were and the read and set buttons are enabled instead.
        Try
            If mPassWord <> "" And mUserCode <> "" Then
                PassWord = mPassWord
                UserCode = mUserCode
            Else
                Me.BtnReadData.Enabled = True
                Me.BtnSetData.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    '初始化表号
    Private Sub InitAddr()
        '初始化表号combox
        Try
            Dim TmpTable As DataTable
            Dim SqlStr As String
            SqlStr = "select * from ModInfo "
            ' Each ModInfo row becomes one combo entry, which shows 模块地址 and keeps ID as its
            ' value.
            TmpTable = Logic.DataQuery(SqlStr)
            Me.CmbAddr.DisplayMember = "模块地址"
            Me.CmbAddr.ValueMember = "ID"
            Me.CmbAddr.DataSource = TmpTable
            ' With an empty table, TXAddr keeps its previous value; otherwise, once the combo is
            ' bound, its text is the first row's address, and that becomes the current meter
            ' address.
            If TmpTable.Rows.Count = 0 Then
                '抄表软件已经退出，请重新设置表号！
                Exit Sub
            Else
                '返回第一个表号
                TXAddr = CmbAddr.Text.Trim
            End If
        Catch ex As Exception

        End Try
    End Sub
    '串口数据通知
    Public Sub DataUpdate(ByVal Data As VSerialData) Implements ISerialObserver.DataUpdate
        ' This is the observer callback that StartSerial registers; it is called by the serial
        ' server, not by the form.
        Try
            ' Only a reply that arrived in normal time is parsed by Analyze; any other timeout
            ' mode skips parsing and just sets IsReadNext.
            If Data.TimeOut = TimeOutMode.Normal Then
                Analyze(Data.Data)
            Else
                IsReadNext = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    '启动串行服务
    Private Sub StartSerial()
        Try
            ' All port settings come from LocalData, so they must be loaded before this runs.
            mSerialPort = New SerialPortServer(LocalData.COMID _
                                                , LocalData.ComBaundRate _
                                                , LocalData.ComCheck _
                                                , LocalData.ComDataBits _
                                                , LocalData.ComStopBit)
            ' The form is added to the observer list before the port opens, so that no
            ' notification goes to an empty list.
            mSerialPort.SerialDatas.Add(Me)
            Dim strlogo As String = ""
            If mSerialPort.OpenPort = True Then
                mSerialPort.ReceiveTimeOut = 0
                mSerialPort.IsUpLoad = True
                Dim strCheck As String = ""
                Dim strStop As String = ""
                ' Parity codes map as 0 to n, 1 to o and 2 to e; any other code leaves the letter
                ' empty, and stop bits other than 1 or 2 do the same.
                If LocalData.ComCheck = 0 Then
                    strCheck = "n"
                ElseIf LocalData.ComCheck = 2 Then
                    strCheck = "e"
                ElseIf LocalData.ComCheck = 1 Then
                    strCheck = "o"
                End If
                If LocalData.ComStopBit = 1 Then
                    strStop = "1"
                ElseIf LocalData.ComStopBit = 2 Then
                    strStop = "2"
                End If
                ' For example, a port at 9600 baud with even parity, 8 data bits and 1 stop bit
                ' gives the suffix "9600,e,8,1".
                strlogo = "串行服务启动成功! 端口:" & LocalData.COMID & "属性:" & LocalData.ComBaundRate.ToString _
                          & "," & strCheck.ToString & "," & LocalData.ComDataBits.ToString & _
                          "," & strStop.ToString
            Else
                strlogo = "串行服务启动失败! 端口:" & LocalData.COMID & "已经被占用!"
            End If
        Catch ex As Exception

        End Try
    End Sub

    '从基本命令中遍历树
    Private Sub InitTree()
        '设置抄表软件界面菜单名和画菜单
        '初始化树
        Try
            TreeView1.Nodes.Clear() '先清除原有的树
            Dim RootNode As System.Windows.Forms.TreeNode
            Dim FirstNode As System.Windows.Forms.TreeNode
            Dim SecondNode As System.Windows.Forms.TreeNode
            Dim Thirdnode As System.Windows.Forms.TreeNode
            Dim FourthNode As System.Windows.Forms.TreeNode

            Dim Sqlstr, TmpDepth As String
            Dim TmpRow As DataRow
            Dim TmpArr() As String
            '根目录
            RootNode = New System.Windows.Forms.TreeNode
            RootNode.Text = "参数列表" '树根名称
            RootNode.Name = "admin"  '根名称，注意：这里不要轻易改动，根名和下面硬编码有关
            RootNode.ImageIndex = 0
            RootNode.Tag = "0" '代表深度为第0层
            TreeView1.Nodes.Add(RootNode) '将根目录加载到treeview1里面
            '查找深度不为空的，命令序号以4开头的菜单
            Sqlstr = "select * from BasicOrder where 深度 is not null and left(命令序号,1)=4  order by 深度 "
            ' Only rows with a depth whose command number starts with 4 are used to build the
            ' tree; the ordering by depth string puts each parent before its children, because "1"
            ' < "1.1" < "1.1.1" < "1.2".
            BasicOrderTable = Logic_BasicOrder.DataQuery(Sqlstr)

            '同时将常用命令和实时命令加载到内存中
            RealOrderTable = Logic_RealOrder.DataQuery("select * from RealOrder  order by 深度")
            RealDataTable = Logic_RealData.DataQuery("select * from RealData  order by 命令序号")

            BasicOrderTable.TableName = "BasicOrder"
            RealOrderTable.TableName = "RealOrder"
            RealDataTable.TableName = "RealData"

            '根据记录集，按第一、第二、第三、第四级分解树节点
            For Each TmpRow In BasicOrderTable.Rows
                TmpDepth = TmpRow("深度")
                ' The number of dot-separated parts gives the level, for example depth "2.3.1"
                ' splits into 3 parts and becomes a third-level node.
                TmpArr = TmpDepth.Split(".")
                If TmpArr.Length = 1 Then
                    FirstNode = New System.Windows.Forms.TreeNode
                    FirstNode.Text = TmpRow("数据项名称")  '树节点名称
                    FirstNode.Name = TmpRow("命令序号").ToString.Trim() ' 树节点标识
                    FirstNode.ImageIndex = 1
                    FirstNode.Tag = TmpDepth '设置树节点的TAG，便于展开树
                    RootNode.Nodes.Add(FirstNode) '增加节点
                End If

                If TmpArr.Length = 2 Then
                    SecondNode = New System.Windows.Forms.TreeNode
                    SecondNode.Text = TmpRow("数据项名称")
                    SecondNode.Name = TmpRow("命令序号").ToString.Trim()
                    SecondNode.ImageIndex = 3
                    SecondNode.Tag = TmpDepth
                    ' A child is attached to the node most recently created one level up, so it
                    ' depends on the depth ordering above; if a child row came before any parent,
                    ' the null parent would raise an exception and the catch would leave the tree
                    ' half built.
                    FirstNode.Nodes.Add(SecondNode)
                End If
                If TmpArr.Length = 3 Then

                    Thirdnode = New System.Windows.Forms.TreeNode
                    Thirdnode.Text = TmpRow("数据项名称")
                    Thirdnode.Name = TmpRow("命令序号").ToString.Trim()
                    Thirdnode.ImageIndex = 5
                    Thirdnode.Tag = TmpDepth
                    SecondNode.Nodes.Add(Thirdnode)
                End If
                If TmpArr.Length = 4 Then

                    FourthNode = New System.Windows.Forms.TreeNode
                    FourthNode.Text = TmpRow("数据项名称")
                    FourthNode.Name = TmpRow("命令序号").ToString.Trim()
                    FourthNode.ImageIndex = 6
                    FourthNode.Tag = TmpDepth
                    Thirdnode.Nodes.Add(FourthNode)
                End If
                RootNode.Expand()
            Next
        Catch ex As Exception
        End Try
    End Sub

    '实时数据显示，根据表号求出实时数据生成的命令，排序后显示表号对应的命令
    Private Sub BindData()

        Try
            Dim TmpRow As DataGridViewRow

            Dim TmpTable As DataTable
            Dim SqlStr As String

            ' Quotes in the address are doubled so the value stays inside the SQL string literal,
            ' and rows with no 序号 are left out of the grid.
            TmpTable = Logic.DataQuery("select * from RealData where 表号='" & TXAddr.Trim.Replace("'", "''") & "' and 序号 is not null order by 序号 asc")

            DataGridView1.DataSource = TmpTable

            ' Binding selects a row by default, so all selections are cleared first and the row
            ' chosen from RowIndex is selected below.
            If DataGridView1.SelectedRows.Count > 0 Then
                For Each TmpRow In DataGridView1.SelectedRows
                    TmpRow.Selected = False
                Next
            End If

            '为了排序，隐藏序列
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(6).Visible = False
            Dim i As Integer
            For i = 0 To TmpTable.Rows.Count - 1
                ' Rows whose 序号 has 2 or 4 characters are shaded Wheat; for example 序号 "01" is
                ' shaded and "013" is not, and row i of the table matches grid row i because
                ' sorting is not yet applied.
                If Len(TmpTable.Rows(i)("序号").ToString.Trim()) = 2 Or Len(TmpTable.Rows(i)("序号").ToString.Trim()) = 4 Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Wheat
                    Application.DoEvents()
                Else
                End If

            Next

            ' A RowIndex past the end is clamped to the last row; an empty grid makes the index -1
            ' and the exception is caught, so nothing is selected.
            If RowIndex >= DataGridView1.Rows.Count Then
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)
            Else
                DataGridView1.Rows(RowIndex).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(RowIndex).Cells(1)
            End If

            '禁止手动排序
            For i = 0 To DataGridView1.Columns.Count - 1
                ' Sorting is disabled on every column so that the rows keep the 序号 order from the
                ' query and RowIndex still points at the same record.
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Next i
        Catch ex As Exception

        End Try

    End Sub

    '根据参数名查找参数ID
    Private Function SelParaID(ByVal ParaName As String) As String
        Try
            Dim SqlStr As String
            Dim TmpTable As DataTable

            SqlStr = "select * from Basic_ParaMeter where 参数名称='" & ParaName.Trim.Replace("'", "''") & "'"
            ' Only the first matching row's 参数ID is returned; no match gives "", and a failed
            ' query falls through the catch and returns Nothing.
            TmpTable = Logic.DataQuery(SqlStr)
            If TmpTable.Rows.Count > 0 Then
                Return TmpTable.Rows(0)("参数ID").ToString.Trim
            Else
                Return ""
            End If
        Catch ex As Exception
        End Try
    End Function
    '添加根域名：遍历树
    Private Function SelectNode() As String()
        Dim Result() As String
        Try
            Dim i As Integer = 0
            Dim TmpStr As String
            Dim Mode, ModeHigh, ModeHighTail, V, VTail As TreeNode
            ' The walk goes at most five levels below NowTreeNode and collects each childless node
            ' it meets; a node at the fifth level is collected even if it has children of its own.
            If NowTreeNode.Nodes.Count <> 0 Then
                For Each Mode In NowTreeNode.Nodes
                    If Mode.Nodes.Count <> 0 Then
                        For Each ModeHigh In Mode.Nodes
                            If ModeHigh.Nodes.Count > 0 Then
                                For Each ModeHighTail In ModeHigh.Nodes
                                    If ModeHighTail.Nodes.Count > 0 Then
                                        For Each V In ModeHighTail.Nodes
                                            If V.Nodes.Count > 0 Then
                                                For Each VTail In V.Nodes
                                                    TmpStr = GetNodesT(VTail)
                                                    If TmpStr IsNot Nothing Then
                                                        ' The array grows by one slot for each collected
                                                        ' name, and it stays Nothing when nothing was
                                                        ' collected.
                                                        ReDim Preserve Result(i)
                                                        Result(i) = TmpStr
                                                        i = i + 1
                                                    End If
                                                Next
                                            Else
                                                TmpStr = GetNodesT(V)
                                                If TmpStr IsNot Nothing Then
                                                    ReDim Preserve Result(i)
                                                    Result(i) = TmpStr
                                                    i = i + 1
                                                End If
                                            End If
                                        Next
                                    Else
                                        TmpStr = GetNodesT(ModeHighTail)
                                        If TmpStr IsNot Nothing Then
                                            ReDim Preserve Result(i)
                                            Result(i) = TmpStr
                                            i = i + 1
                                        End If
                                    End If
                                Next
                            Else '尾节点
                                TmpStr = GetNodesT(ModeHigh)
                                If TmpStr IsNot Nothing Then
                                    ReDim Preserve Result(i)
                                    Result(i) = TmpStr
                                    i = i + 1
                                End If
                            End If
                        Next
                    Else '尾节点
                        TmpStr = GetNodesT(Mode)
                        If TmpStr IsNot Nothing Then
                            ReDim Preserve Result(i)
                            Result(i) = TmpStr
                            i = i + 1
                        End If
                    End If
                Next
            Else '只有一个根节点，即牌号
                ' A selected node with no children is itself the only item returned.
                TmpStr = GetNodesT(NowTreeNode)
                If TmpStr IsNot Nothing Then
                    ReDim Preserve Result(i)
                    Result(i) = TmpStr
                    i = i + 1
                End If
            End If
            Return Result
        Catch ex As Exception
        End Try
    End Function
    '遍历树:标记节点并返回节点名
    Private Function GetNodesT(ByVal NowNode As TreeNode) As String
        Dim Result As String
        Try
            ' Each node is marked PaleGreen as it is visited, as a side effect. Splitting a string
            ' always gives at least one part, so the node name is returned whenever Tag is set; a
            ' node with no Tag raises an exception and Nothing is returned.
            Dim Res() As String = NowNode.Tag.ToString.Split(".")
            NowNode.BackColor = Color.PaleGreen
            If Res.Length > 0 Then
                Result = NowNode.Name.Trim
            Else
                Result = Nothing
            End If
        Catch ex As Exception
        End Try
        Return Result
    End Function

    '第一读数据命令，根据记录集拼接读数据命令,组帧时自动添加表号      Read
    Private Function ReadData2(ByVal TmpRow As DataRow) As Boolean
        Try
            Dim BaudRate As Integer = 2400
            Dim DIstr As String = ""
            ' Each DI byte is left-padded with "00" and cut to two characters, so DI3 "2", DI2
            ' "0", DI1 "1", DI0 "0" give "02000100".
            DIstr = Strings.Right("00" + TmpRow("DI3"), 2)
            DIstr = DIstr + Strings.Right("00" + TmpRow("DI2"), 2)
            DIstr = DIstr + Strings.Right("00" + TmpRow("DI1"), 2)
            DIstr = DIstr + Strings.Right("00" + TmpRow("DI0"), 2)
            Dim TmpBytes() As Byte = ModDriver.ReadData(TmpRow("地址"), DIstr)
            Dim WaitValue As Single
            ' The wait time is computed from the live port baud rate, and a reported rate of 0 is
            ' replaced by 9600 so that the division below is safe.
            BaudRate = LocalData.SerialPortHandle.BaudRate
            If BaudRate = 0 Then
                BaudRate = 9600
            End If
            If Not IsDBNull(TmpRow("数据长度")) Then
                ' For example, 数据长度 4 at 2400 baud gives 4*10*1000/2400 + 400 ≈ 416.7; rows
                ' without a length use 500.
                WaitValue = Val(TmpRow("数据长度")) * 10 * 1000 / BaudRate + 400
            Else
                WaitValue = 500
            End If
            ' The wait value is set before the frame is sent so that it applies to this request's
            ' reply.
            mSerialPort.WaitValue = WaitValue
            mSerialPort.Send(TmpBytes)
            Dim tmpstr As String = ""
            Dim tmpstr2 As String = ""
            Dim i, i1 As Integer
            If i < 0 Then
                Exit Function
            End If
            tmpstr = ""
            For i1 = 0 To UBound(TmpBytes)
                tmpstr = tmpstr + Strings.Right("0" & Hex(TmpBytes(i1)), 2) & " "
                ' The second log line leaves out the first OrderFENum bytes. Bytes OrderFENum+10
                ' to OrderFENum+13, the four DI bytes after the leading FE bytes and frame header,
                ' have 0x33 taken off, so with 4 FE bytes indices 14–17 are changed, and 0x35
                ' shows as "02".
                If i1 >= LocalData.OrderFENum Then
                    If i1 >= 10 + LocalData.OrderFENum And i1 <= 13 + LocalData.OrderFENum Then
                        ' The subtraction is done in Integer, so a byte below 0x33 goes negative
                        ' and the last two hex digits show the wrapped value, for example 0x32
                        ' shows as "FF".
                        tmpstr2 = tmpstr2 + Strings.Right("0" & Hex(TmpBytes(i1) - &H33), 2) & " "
                    Else
                        tmpstr2 = tmpstr2 + Strings.Right("0" & Hex(TmpBytes(i1)), 2) & " "
                    End If
                End If
            Next
            Dim tmpstr10 As String = FrmMsg.RichTextBox1.Text
            Dim Tempstr20 As String = Format(Now, "yyyy-MM-dd HH:mm:ss") & vbNewLine
            Dim tmpstr30 As String = "发送原始报文: " & tmpstr & vbNewLine
            Dim tmpstr40 As String = "去FE减33处理后报文:       " & tmpstr2 & vbNewLine
            '发送原始报文:68 ...(发送报文) 
            '去FE减33处理后报文: ...（实际报文）这个是模拟发送的命令定义的格式
            FrmMsg.RichTextBox1.Text = Tempstr20 & tmpstr30 & tmpstr40 & tmpstr10
            ' When the log passes 10000 characters it is cleared completely rather than trimmed.
            If (FrmMsg.RichTextBox1.Text.Length > 10000) Then FrmMsg.RichTextBox1.Text = ""
            ' BWa holds only the most recent transmitted frame, with a "TX:" prefix.
            LocalData.BWa = "TX:" & tmpstr & ";"
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '第一设置数据命令，根据记录集拼接设置数据命令,组帧时自动添加表号
    Private Function SetData2(ByVal TmpRow As DataRow, ByVal TmpData As String) As Boolean
        Dim SetBytes() As Byte
        Try
            Dim i, SetIndex As Integer
            Dim TmpStr As String = ""
            Dim DIstr As String
            '初始化要写入的数据内容
            Dim DataArr() As String = TmpData.Split(";")

            ' The loop copies TmpData one character at a time into TmpStr, so TmpStr is the whole
            ' input string.
            For i = 0 To TmpData.Length - 1
                TmpStr = TmpStr & TmpData(i)
            Next
            If TmpStr.Length > 0 Then
                ' Each pair of hex characters becomes one byte, so "1234" gives bytes &H12 and
                ' &H34; Val("&h" + "FF") gives 255.
                If TmpStr.Length Mod 2 = 0 Then
                    SetIndex = 0
                    ReDim SetBytes(TmpStr.Length / 2 - 1)
                    For i = 1 To TmpStr.Length Step 2
                        SetBytes(SetIndex) = Val("&h" + Mid(TmpStr, i, 2))
                        SetIndex = SetIndex + 1
                    Next
                Else

                End If
            Else
                ' Empty data returns False before any frame is built or sent.
                Return False
            End If
            TmpStr = ""
            DIstr = Strings.Right("00" + TmpRow("DI3"), 2)
            DIstr = DIstr + Strings.Right("00" + TmpRow("DI2"), 2)
            DIstr = DIstr + Strings.Right("00" + TmpRow("DI1"), 2)
            DIstr = DIstr + Strings.Right("00" + TmpRow("DI0"), 2)
            ' The set frame also carries the password and user code stored by SetPutKey, so that
            ' call must come first for these values to be included.
            Dim TmpBytes() As Byte = ModDriver.SetData(TmpRow("地址"), DIstr, PassWord, UserCode, SetBytes)
            ' Set commands use a fixed 800 wait instead of the length-based value used for reads.
            mSerialPort.WaitValue = 800
            mSerialPort.Send(TmpBytes)
            Dim tmpstr2 As String = ""
            Dim i1, i2 As Integer
            If i1 < 0 Then
                Return False
            End If
            TmpStr = ""
            For i2 = 0 To UBound(TmpBytes)
                TmpStr = TmpStr + Strings.Right("0" & Hex(TmpBytes(i2)), 2) & " "
                ' The log is built the same way as in ReadData2, with the DI bytes at
                ' OrderFENum+10 to OrderFENum+13 shown minus 0x33.
                If i2 >= LocalData.OrderFENum Then
                    If i2 >= 10 + LocalData.OrderFENum And i2 <= 13 + LocalData.OrderFENum Then
                        tmpstr2 = tmpstr2 + Strings.Right("0" & Hex(TmpBytes(i2) - &H33), 2) & " "
                    Else
                        tmpstr2 = tmpstr2 + Strings.Right("0" & Hex(TmpBytes(i2)), 2) & " "
                    End If
                End If
            Next

            ' Here the older log text comes after the new entry with an extra newline after it,
            ' and the same 10000-character clearing rule follows.
            FrmMsg.RichTextBox1.Text = Format(Now, "yyyy-MM-dd HH:mm:ss") & vbNewLine & "发送原始报文: " & _
                                      TmpStr & vbNewLine & "去FE减33处理后报文:       " & tmpstr2 & vbNewLine & FrmMsg.RichTextBox1.Text & vbNewLine
            If FrmMsg.RichTextBox1.Text.Length > 10000 Then FrmMsg.RichTextBox1.Text = ""
            LocalData.BWa = "TX:" & TmpStr & ";"
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
End Class
