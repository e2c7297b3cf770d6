Imports Microsoft.Office.Interop
Imports System.IO

''' <summary>
''' Polling form for one meter. Timer1 sends one request per tick while IsReadNext is set. Replies
''' come back through DataUpdate as an ISerialObserver. RealOrder holds the command plan and
''' RealData holds one grid row per value.
''' </summary>
Public Class FrmGatherS
    Implements ISerialObserver
    Dim Logic As New WorkLogic
    Dim Logic_BasicOrder As New WorkLogic
    Dim Logic_RealOrder As New WorkLogic
    Dim Logic_RealData As New WorkLogic
    Dim NowTreeNode As TreeNode
    Dim RealID As String
    Dim ParaStr As New ArrayList
    Dim RowIndex As Integer
    Dim TXAddr As String
    Dim BasicOrderTable, RealOrderTable, RealDataTable As DataTable
    Dim ModDriver As New WatchDriver
    Dim IsReadNext As Boolean ''上次串口返回数据是空时，代表第二次抄表阶段
    Dim mSerialPort As SerialPortServer
    Dim HXSEQ As Integer = 0
    Dim HXArrList As New ArrayList
    ''' <summary>
    ''' 初始化地址下拉框
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitAddr()
        Try
            Dim Sql As String = "select * from ModInfo "
            Dim TmpTable As DataTable
            TmpTable = Logic.DataQuery(Sql)
            CmbAddr.DisplayMember = "模块地址"
            CmbAddr.ValueMember = "ID"
            CmbAddr.DataSource = TmpTable
            If TmpTable.Rows.Count = 0 Then Exit Sub
            ' After binding, Text is the first row's 模块地址. With no rows, TXAddr keeps its old
            ' value.
            TXAddr = CmbAddr.Text.Trim
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 数据更新
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <remarks></remarks>
    Public Sub DataUpdate(ByVal Data As VSerialData) Implements ISerialObserver.DataUpdate
        Try
            ' A normal reply is decoded. Any other TimeOut value just lets the next tick retry or
            ' move on.
            If Data.TimeOut = TimeOutMode.Normal Then
                Analyze(Data.Data)
            Else
                IsReadNext = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' 启动串行服务
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StartSerial()
        Try
            ''初始化、启动并实例化串口对象
            mSerialPort = New SerialPortServer(LocalData.COMID, LocalData.ComBaundRate, LocalData.ComCheck, LocalData.ComDataBits, LocalData.ComStopBit)
            ''增加观察者
            mSerialPort.SerialDatas.Add(Me)
            Dim StrPortInfo As String = ""
            If (mSerialPort.OpenPort) Then
                ''设置超时时间
                mSerialPort.ReceiveTimeOut = 0
                mSerialPort.IsUpLoad = True
                Dim Depth As String = ""
                Dim SType As String = ""
                If LocalData.ComCheck = IO.Ports.Parity.None Then
                    Depth = "n"
                ElseIf LocalData.ComCheck = IO.Ports.Parity.Even Then
                    Depth = "e"
                ElseIf LocalData.ComCheck = IO.Ports.Parity.Odd Then
                    Depth = "o"
                End If
                If LocalData.ComStopBit = IO.Ports.StopBits.One Then
                    SType = "1"
                ElseIf LocalData.ComStopBit = IO.Ports.StopBits.Two Then
                    SType = "2"
                End If
                ' Example text: "端口:COM1属性:2400,e,8,1". Parity other than none, even or odd, and
                ' 1.5 stop bits, leave that field empty.
                StrPortInfo = "串行服务启动成功! 端口:" & LocalData.COMID & "属性:" & LocalData.ComBaundRate.ToString & "," & Depth.ToString & "," & LocalData.ComDataBits.ToString & "," & SType.ToString
            Else
                StrPortInfo = "串行服务启动失败! 端口:" & LocalData.COMID & "已经被占用!"
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 初始化Tree
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitTree()
        Try
            TreeView1.Nodes.Clear()
            Dim NodeRoot As New TreeNode()
            NodeRoot.Text = "参数列表"
            NodeRoot.Name = "admin"
            NodeRoot.ImageIndex = 0
            NodeRoot.Tag = "0"
            TreeView1.Nodes.Add(NodeRoot)
            Dim Sql As String = "select * from BasicOrder where 深度 is not null and left(命令序号,1)<>'4'  order by 深度 "
            BasicOrderTable = Logic_BasicOrder.DataQuery(Sql)
            RealOrderTable = Logic_RealOrder.DataQuery("select * from RealOrder  order by 深度")
            RealDataTable = Logic_RealData.DataQuery("select * from RealData  order by 命令序号")
            BasicOrderTable.TableName = "BasicOrder"
            RealOrderTable.TableName = "RealOrder"
            RealDataTable.TableName = "RealData"
            For Each DR As DataRow In BasicOrderTable.Rows
                ' These locals have no initializer, so Visual Basic keeps their values from one
                ' loop pass to the next. Each deeper row attaches to the last node created one
                ' level up. Rows must come sorted by 深度 with every parent before its children. The
                ' text sort in the query gives this, because a prefix such as "1.2" sorts before
                ' "1.2.1". A row whose parent level has not appeared yet hits a Nothing node, and
                ' the Catch ends the whole tree build.
                Dim TisNode0 As TreeNode
                Dim TisNode1 As TreeNode
                Dim TisNode2 As TreeNode
                Dim TisNode3 As TreeNode
                Dim DEEP As String = DR("深度")
                Dim MyArr As String() = DEEP.Split(".")
                If MyArr.Length = 1 Then
                    TisNode0 = New TreeNode()
                    TisNode0.Text = DR("数据项名称")
                    TisNode0.Name = DR("命令序号").ToString.Trim
                    TisNode0.Tag = DEEP
                    TisNode0.ImageIndex = 1
                    NodeRoot.Nodes.Add(TisNode0)
                End If
                If MyArr.Length = 2 Then
                    TisNode1 = New TreeNode()
                    TisNode1.Text = DR("数据项名称")
                    TisNode1.Name = DR("命令序号").ToString.Trim
                    TisNode1.Tag = DEEP
                    TisNode1.ImageIndex = 3
                    TisNode0.Nodes.Add(TisNode1)
                End If
                If MyArr.Length = 3 Then
                    TisNode2 = New TreeNode()
                    TisNode2.Text = DR("数据项名称")
                    TisNode2.Name = DR("命令序号").ToString.Trim
                    TisNode2.Tag = DEEP
                    TisNode2.ImageIndex = 5
                    TisNode1.Nodes.Add(TisNode2)
                End If
                If MyArr.Length = 4 Then
                    TisNode3 = New TreeNode()
                    TisNode3.Text = DR("数据项名称")
                    TisNode3.Name = DR("命令序号").ToString.Trim
                    TisNode3.Tag = DEEP
                    TisNode3.ImageIndex = 6
                    TisNode2.Nodes.Add(TisNode3)
                End If
                NodeRoot.Expand()
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 数据绑定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BindData()
        Try
            Dim Sql As String = "select * from RealData where 表号='" & TXAddr.Trim & "' and 序号 is not null order by 序号 asc"
            Dim TmpTable As DataTable = Logic.DataQuery(Sql)
            DataGridView1.DataSource = TmpTable
            If DataGridView1.SelectedRows.Count > 0 Then
                For Each SelRow As DataGridViewRow In DataGridView1.SelectedRows
                    SelRow.Selected = False
                Next
            End If
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(6).Visible = False
            For i As Integer = 0 To TmpTable.Rows.Count - 1
                ' A 序号 of 2 or 4 characters marks a row to be shaded Wheat.
                If Len(TmpTable.Rows(i).Item("序号").ToString.Trim) = 2 Or Len(TmpTable.Rows(i).Item("序号").ToString.Trim) = 4 Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Wheat
                    Application.DoEvents()
                Else

                End If
            Next
            ' RowIndex past the end selects the last row instead. With an empty grid, Rows(-1)
            ' throws and the Catch skips the rest.
            If RowIndex >= DataGridView1.Rows.Count Then
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)
            Else
                DataGridView1.Rows(RowIndex).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(RowIndex).Cells(1)
            End If
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 根据参数定义选择参数编号
    ''' </summary>
    ''' <param name="ParaName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelParaID(ByVal ParaName As String) As String
        Dim Sql As String = "select * from Basic_ParaMeter where 参数名称='" & ParaName.Trim & "'"
        Dim TmpTable As DataTable = Logic.DataQuery(Sql)
        If TmpTable.Rows.Count > 0 Then
            Return TmpTable.Rows(0).Item("参数ID").ToString.Trim
        Else
            Return ""
        End If
    End Function
    Private Function SelectNode() As String()
        Try
            Dim Count As Integer = 0

            Dim MyArr() As String
            ' Only leaves are collected: the selected node if it has no children, otherwise every
            ' leaf up to five levels below it. With no node selected, NowTreeNode is Nothing and
            ' the function returns Nothing.
            If NowTreeNode.Nodes.Count <> 0 Then
                For Each TNode As TreeNode In NowTreeNode.Nodes
                    If TNode.Nodes.Count <> 0 Then
                        For Each TNode1 As TreeNode In TNode.Nodes
                            If TNode1.Nodes.Count > 0 Then
                                For Each TNode2 As TreeNode In TNode1.Nodes
                                    If TNode2.Nodes.Count > 0 Then
                                        For Each TNode3 As TreeNode In TNode2.Nodes
                                            If TNode3.Nodes.Count > 0 Then
                                                For Each TNode4 As TreeNode In TNode3.Nodes
                                                    Dim Tmp As String = GetNodesT(TNode4)
                                                    If Not Tmp Is Nothing Then
                                                        ReDim Preserve MyArr(Count)
                                                        MyArr(Count) = Tmp
                                                        Count = Count + 1
                                                    End If

                                                Next
                                            Else
                                                Dim Tmp As String = GetNodesT(TNode3)
                                                If Not Tmp Is Nothing Then
                                                    ReDim Preserve MyArr(Count)
                                                    MyArr(Count) = Tmp
                                                    Count = Count + 1
                                                End If
                                            End If

                                        Next
                                    Else
                                        Dim Tmp As String = GetNodesT(TNode2)
                                        If Not Tmp Is Nothing Then
                                            ReDim Preserve MyArr(Count)
                                            MyArr(Count) = Tmp
                                            Count = Count + 1
                                        End If
                                    End If
                                Next
                            Else
                                Dim Tmp As String = GetNodesT(TNode1)
                                If Not Tmp Is Nothing Then
                                    ReDim Preserve MyArr(Count)
                                    MyArr(Count) = Tmp
                                    Count = Count + 1
                                End If
                            End If
                        Next
                    Else
                        Dim Tmp As String = GetNodesT(TNode)
                        If Not Tmp Is Nothing Then
                            ReDim Preserve MyArr(Count)
                            MyArr(Count) = Tmp
                            Count = Count + 1
                        End If
                    End If

                Next
            Else
                Dim Tmp As String = GetNodesT(NowTreeNode)
                If Not Tmp Is Nothing Then
                    ReDim Preserve MyArr(Count)
                    MyArr(Count) = Tmp
                    Count = Count + 1
                End If
            End If
            Return MyArr
        Catch ex As Exception
            Return Nothing
        End Try


    End Function
    ''' <summary>
    '''  递规检查是否有子节点
    ''' </summary>
    ''' <param name="NowNode"></param>
    ''' <remarks></remarks>
    Private Function GetNodesT(ByVal NowNode As TreeNode) As String
        Try
            ' Split always returns at least one element, so any node with a Tag gives its Name. A
            ' node without a Tag throws, and the Catch returns Nothing. The node is painted
            ' PaleGreen as a side effect to mark it as in the plan.
            Dim Tmparr() As String = NowNode.Tag.ToString.Split(".")
            NowNode.BackColor = Color.PaleGreen
            If Tmparr.Length > 0 Then
                Return NowNode.Name.Trim
            End If
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    Private Function ReadData2(ByVal TmpRow As DataRow) As Boolean
        Try
            Dim Com As Integer = 2400
            Dim Data As String
            Dim DataAddr() As Byte
            Dim SendLen As Integer
            Data = ""
            Data = Microsoft.VisualBasic.Right("00" + TmpRow("DI3"), 2)
            Data = Data & Microsoft.VisualBasic.Right("00" + TmpRow("DI2"), 2)
            Data = Data & Microsoft.VisualBasic.Right("00" + TmpRow("DI1"), 2)
            Data = Data & Microsoft.VisualBasic.Right("00" + TmpRow("DI0"), 2)
            DataAddr = ModDriver.ReadData(TmpRow("地址"), Data)
            Com = LocalData.SerialPortHandle.BaudRate
            ' An unset baud rate reads as 0 here, so 9600 is used. The 2400 assigned above is
            ' always overwritten before this point.
            If Com = Nothing Then Com = 9600
            Dim TmpTime As Single
            If Not IsDBNull(TmpRow("数据长度")) Then
                ' The wait allows 10 bit times per data byte plus 800 ms. For example, 4 bytes at
                ' 2400 baud gives 4 * 10 * 1000 / 2400 + 800, about 816.7 ms. With no 数据长度 the
                ' wait is a flat 500 ms.
                TmpTime = Val(TmpRow("数据长度")) * 10 * 1000 / Com + 800
            Else
                TmpTime = 500
            End If
            mSerialPort.WaitValue = TmpTime
            mSerialPort.Send(DataAddr)
            ''分析报文相关
            Dim DataH_FL As String = ""
            If SendLen < 0 Then Return False
            Data = ""
            For i As Integer = 0 To UBound(DataAddr)
                Data = Data & Microsoft.VisualBasic.Right("0" & Hex(DataAddr(i)), 2) & " "
                If i >= LocalData.OrderFENum Then
                    ' Only bytes 10 to 13 after the FE preamble, the four identifier bytes of the
                    ' request, have 0x33 taken off for display. Every other byte prints as sent.
                    If i >= 10 + LocalData.OrderFENum And i <= 13 + LocalData.OrderFENum Then
                        DataH_FL = DataH_FL & Microsoft.VisualBasic.Right("0" & Hex(DataAddr(i) - 51), 2) & " "
                    Else
                        DataH_FL = DataH_FL & Microsoft.VisualBasic.Right("0" & Hex(DataAddr(i)), 2) & " "
                    End If
                End If
            Next
            Dim a As String = FrmMsg.RichTextBox1.Text
            Dim b As String = Format(Now, "yyyy-MM-dd HH:mm:ss") & vbCrLf
            Dim c As String = "发送原始报文: " & Data & vbCrLf
            Dim d As String = "去FE减33处理后报文:       " & DataH_FL & vbCrLf
            FrmMsg.RichTextBox1.Text = b & c & d & a
            ' The log grows newest first. Past 10000 characters it is emptied completely, not
            ' trimmed.
            If FrmMsg.RichTextBox1.Text.Length > 10000 Then
                FrmMsg.RichTextBox1.Text = ""
            End If
            LocalData.BWa = "TX:" & Data & ";"
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 读取数据
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    ''' <remarks></remarks>
    Private Function ReadData(ByVal Addr As String) As Boolean
        Try
            Dim TmpRows() As System.Data.DataRow
            If Not ChkCF.Checked Then
                TmpRows = RealOrderTable.Select("是否完成=false and 当前命令=true")
                If TmpRows.Length > 0 Then
                    ' Up to four requests go out per command. The first is sent when the command
                    ' becomes current, with the count still 0. Retries follow while 检测次数 is 0, 1
                    ' and 2. At 3 the command is marked done and its rows get 检测失败. A retry fires
                    ' only after a timeout or a handled reply sets IsReadNext.
                    If TmpRows(0).Item("检测次数") < 3 Then
                        ReadData2(TmpRows(0))
                        TmpRows(0).Item("检测次数") = TmpRows(0).Item("检测次数") + 1
                    Else
                        TmpRows(0).Item("是否完成") = True
                        TmpRows(0).Item("当前命令") = False
                        Dim TmpRows1() As System.Data.DataRow = RealDataTable.Select("深度='" + TmpRows(0).Item("深度") + "' and 数据块标识编码='无'")
                        If TmpRows1.Length > 0 Then
                            For Each TmpRow As System.Data.DataRow In TmpRows1
                                TmpRow("操作结果") = "检测失败"
                            Next
                        End If
                        IsReadNext = True
                        Logic_RealData.Edit(RealDataTable)
                    End If
                Else
                    TmpRows = RealOrderTable.Select("是否完成=false ")
                    If TmpRows.Length > 0 Then
                        ' The bar moves one step each time a new command becomes current, not on
                        ' retries.
                        ProgressBar1.Value = ProgressBar1.Value + 1
                        TmpRows(0).Item("当前命令") = True
                        ReadData2(TmpRows(0))
                    Else
                        ' No unfinished command is left, so polling stops and reading can be
                        ' started again.
                        Timer1.Enabled = False
                        BtnReadData.Enabled = True
                        MsgBox("检测完成", MsgBoxStyle.OkOnly, "提示")
                    End If
                End If
                Logic_RealOrder.Edit(RealOrderTable)
            Else
                ' In repeat mode only commands flagged 重复测试 are polled; the other commands are
                ' left as they are.
                TmpRows = RealOrderTable.Select("是否完成=false and 当前命令=true and 重复测试=true")
                If TmpRows.Length > 0 Then
                    If TmpRows(0).Item("检测次数") < 3 Then
                        ReadData2(TmpRows(0))
                        TmpRows(0).Item("检测次数") = TmpRows(0).Item("检测次数") + 1
                    Else
                        TmpRows(0).Item("是否完成") = True
                        TmpRows(0).Item("当前命令") = False
                        Dim TmpRows1() As System.Data.DataRow = RealDataTable.Select("深度='" + TmpRows(0).Item("深度") + "' and 数据块标识编码='无'")
                        If TmpRows1.Length > 0 Then
                            For Each TmpRow As System.Data.DataRow In TmpRows1
                                TmpRow("操作结果") = "检测失败"
                            Next
                        End If
                        IsReadNext = True
                        Logic_RealData.Edit(RealDataTable)
                    End If
                Else
                    TmpRows = RealOrderTable.Select("是否完成=false and 重复测试=true")
                    If TmpRows.Length > 0 Then
                        ProgressBar1.Value = ProgressBar1.Value + 1
                        TmpRows(0).Item("当前命令") = True
                        ReadData2(TmpRows(0))
                    Else
                        Timer1.Enabled = False
                        BtnReadData.Enabled = True
                        MsgBox("检测完成", MsgBoxStyle.OkOnly, "提示")
                    End If
                End If
                Logic_RealOrder.Edit(RealOrderTable)
            End If

            Return True
        Catch ex As Exception
            IsReadNext = True
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 数据对象的初始
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelPara(ByVal Addr As String) As String
        Try
            Dim Tmptable As DataTable = Logic.DataQuery("select * from RealData where 表号='" & Addr & "'")
            If Tmptable.Rows.Count > 0 Then
                Dim OUTStr As String = ""
                For Each TmpRow As DataRow In Tmptable.Rows
                    OUTStr = OUTStr & TmpRow("参数名").ToString.Trim & ","
                Next
                If OUTStr <> "" Then
                    ' Drops the trailing comma: "A,B," becomes "A,B". A meter with no rows gives
                    ' "".
                    OUTStr = Mid(OUTStr, 1, OUTStr.Length - 1)
                End If
                Return OUTStr
            End If
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' 单选
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ChkGB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkGB.CheckedChanged
        If ChkGB.Checked Then
            ''广播
            TXAddr = "AAAAAAAAAAAA"
        Else
            TXAddr = CmbAddr.Text.Trim
            If CmbAddr.Text.Trim <> "" Then

            Else
                TreeView1.Nodes.Clear()
            End If
        End If
    End Sub
    Private Sub FrmGatherS_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mSerialPort.mIsOpen = True Then
            mSerialPort.ClosePort()
        End If
    End Sub
    ''' <summary>
    ''' 画面载入函数
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmGatherS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            StartSerial()
            ' FENum must be set before any frame is built or decoded, since every byte offset
            ' above counts from the end of the FE preamble.
            ModDriver.FENum = LocalData.OrderFENum
            InitAddr()
            InitTree()
            ' The plan tables are wiped every time the form loads, so a plan survives a restart
            ' only through an exported XML file.
            ClearRealOrder()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try

    End Sub
    ''' <summary>
    ''' 计时方法
    ''' </summary>
    ''' <param name="Interval"></param>
    ''' <remarks></remarks>
    Sub Delay(ByRef Interval As Double)
        Dim TTime As Date
        TTime = Date.Now
        ' The argument is in milliseconds, and one millisecond is 10000 ticks of 100 ns each.
        ' Delay(800) spins for 8,000,000 ticks, which is 0.8 s, pumping messages the whole time.
        ' Interval is ByRef, so a variable passed in comes back multiplied.
        Interval = Interval * 10000 '注意设置到小数点后4位：秒*1000
        Do While Now.Ticks - TTime.Ticks < Interval
            Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Reads a reply straight from a SerialPort event. It waits 800 ms first so the whole frame is
    ''' likely buffered before BytesToRead is taken; otherwise a partial frame would reach Analyze.
    ''' </summary>
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If e.EventType = System.IO.Ports.SerialData.Chars Then
                Delay(800)
                Dim receivedCount As Integer = CType(Com, System.IO.Ports.SerialPort).BytesToRead
                Dim RXDATA(receivedCount - 1) As Byte
                CType(Com, System.IO.Ports.SerialPort).Read(RXDATA, 0, RXDATA.Length)
                Analyze(RXDATA)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' 返回报文处理
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <remarks></remarks>
    Function Analyze(ByVal Data() As Byte) As Boolean
        Try
            Dim TMPStr As String = ""
            Dim Data0 As DataOut
            Dim DI3, DI2, DI1, DI0, DataRet As String
            Dim DataStr(), DataBak() As Byte
            Dim i As Integer
            Dim SindataIn As New DataIn
            ''显示原始报文
            Dim SALLDATA As String = ""
            Dim SallDataHL As String = ""
            For i = 0 To UBound(Data)
                SALLDATA = SALLDATA & Microsoft.VisualBasic.Right("0" & Hex(Data(i)), 2) & " "
                If i >= LocalData.OrderFENum Then
                    If i >= 10 + LocalData.OrderFENum And i <= Data.Length - 3 Then
                        ' Subtracting 51 (0x33) is done in Integer, so bytes below 0x33 go
                        ' negative. Hex gives the two's-complement text and Right keeps the low
                        ' byte: 0x20 - 0x33 = -19, which gives "FFFFFFED" and then "ED". Only
                        ' bytes from offset 10 after the FE preamble up to the third-last byte are
                        ' adjusted. The last two bytes (checksum and end byte of a DL/T 645 frame)
                        ' are shown as received.
                        SallDataHL = SallDataHL & Microsoft.VisualBasic.Right("0" & Hex(Data(i) - 51), 2) & " "
                    Else
                        SallDataHL = SallDataHL & Microsoft.VisualBasic.Right("0" & Hex(Data(i)), 2) & " "
                    End If
                End If
            Next

            FrmMsg.RichTextBox1.Text = Format(Now, "yyyy-MM-dd HH:mm:ss") & vbCrLf & "接收原始报文: " & SALLDATA & vbCrLf & "去FE减33处理后报文:       " & SallDataHL & vbCrLf & FrmMsg.RichTextBox1.Text & vbCrLf

            If FrmMsg.RichTextBox1.Text.Length > 10000 Then
                FrmMsg.RichTextBox1.Text = ""
            End If

            Data0 = ModDriver.DataDeal0(Data)
            If Data0.IsSuccess Then

                Dim TmpRows() As System.Data.DataRow = RealOrderTable.Select("当前命令=true")
                If TmpRows.Length > 0 Then
                    TMPStr = ""
                    DI3 = TmpRows(0).Item("DI3").ToString.Trim
                    DI2 = TmpRows(0).Item("DI2").ToString.Trim
                    DI1 = TmpRows(0).Item("DI1").ToString.Trim
                    DI0 = TmpRows(0).Item("DI0").ToString.Trim
                    TMPStr = TMPStr & Microsoft.VisualBasic.Right("00" & DI3, 2)
                    TMPStr = TMPStr & Microsoft.VisualBasic.Right("00" & DI2, 2)
                    TMPStr = TMPStr & Microsoft.VisualBasic.Right("00" & DI1, 2)
                    TMPStr = TMPStr & Microsoft.VisualBasic.Right("00" & DI0, 2)
                    ' The reply address is compared with the 地址 stored on the RealOrder row when
                    ' it was added, not with TXAddr.
                    If Data0.Addr = TmpRows(0).Item("地址") Then
                        If Not Data0.DI = "" Then
                            If Data0.DI = TMPStr Then
                                If Not Data0.IsHx Then

                                    ''非后续帧
                                    DataStr = Data0.Data
                                    ' An FF in DI2, DI1 or DI0 means a block request. TmpRows is
                                    ' swapped for the BasicOrder rows that share DI3 and the
                                    ' non-FF bytes but have a real value where the FF is, sorted
                                    ' by 深度. These rows are the layout used to split the reply.
                                    If DI2 = "FF" Or DI1 = "FF" Or DI0 = "FF" Then
                                        TMPStr = "DI3='" & DI3 & "'"
                                        If DI2 = "FF" Then
                                            TMPStr = TMPStr & " and DI2 <>'" & DI2 & "'"
                                        Else
                                            TMPStr = TMPStr & " and DI2 ='" & DI2 & "'"
                                        End If
                                        If DI1 = "FF" Then
                                            TMPStr = TMPStr & " and DI1 <>'" & DI1 & "'"
                                        Else
                                            TMPStr = TMPStr & " and DI1 ='" & DI1 & "'"
                                        End If
                                        If DI0 = "FF" Then
                                            TMPStr = TMPStr & " and DI0 <>'" & DI0 & "'"
                                        Else
                                            TMPStr = TMPStr & " and DI0 ='" & DI0 & "'"
                                        End If
                                        TmpRows = BasicOrderTable.Select(TMPStr, "深度")
                                    End If
                                    SindataIn.Data = DataStr
                                    ' Control code 146 (0x92) goes to the branch below, which
                                    ' joins the buffered follow-up bytes. Any other code is
                                    ' decoded from this frame alone.
                                    If Not Data0.KZM = 146 Then ''不是控制码146
                                        ' Val reads DI3 as decimal text, so "05" gives 5. Those
                                        ' identifiers go through DJDataDeal and ShowData_DJ, which
                                        ' can add result rows; all others use DataDeal2 and
                                        ' ShowData.
                                        If Not Val(DI3) = 5 Then
                                            ' For a 是否下挂 item, the layout comes from the
                                            ' BasicOrder rows with the same four DI bytes and
                                            ' 是否下挂=0, sorted by 命令序号. Otherwise the command row or
                                            ' block rows are used as they are.
                                            If TmpRows(0).Item("是否下挂") = True Then

                                                Dim Wb As New WorkLogic
                                                Dim Tst As System.Data.DataTable = Wb.DataQuery("select * from BasicOrder where DI3='" & DI3.Trim & "' and DI2='" & DI2.Trim & "' and DI1='" & DI1.Trim & "' and DI0='" & DI0.Trim & "' and 是否下挂=0 order by 命令序号")
                                                Dim Tsr() As System.Data.DataRow = Tst.Select
                                                SindataIn.OrderRow = Tsr
                                            Else
                                                SindataIn.OrderRow = TmpRows
                                            End If
                                            Dim DataOut As DataOut = ModDriver.DataDeal2(SindataIn)
                                            Data0.DataValue = DataOut.DataValue
                                            If ShowData(Data0) Then
                                                IsReadNext = True
                                            End If
                                        Else
                                            If TmpRows(0).Item("是否下挂") = True Then

                                                Dim Wb As New WorkLogic
                                                Dim Tst As System.Data.DataTable = Wb.DataQuery("select * from BasicOrder where DI3='" & DI3.Trim & "' and DI2='" & DI2.Trim & "' and DI1='" & DI1.Trim & "' and DI0='" & DI0.Trim & "' and 是否下挂=0 order by 命令序号")
                                                Dim Tsr() As System.Data.DataRow = Tst.Select
                                                SindataIn.OrderRow = Tsr
                                            Else
                                                SindataIn.OrderRow = TmpRows
                                            End If
                                            Dim DataOut As DataOut = ModDriver.DJDataDeal(SindataIn)
                                            Data0.DataValue = DataOut.DataValue
                                            If ShowData_DJ(Data0) Then
                                                IsReadNext = True
                                            End If
                                        End If

                                    Else
                                        ''去掉最后一个字节等于0xAA）
                                        If DataStr.Length > 0 Then
                                            For i = 0 To DataStr.Length - 2
                                                HXArrList.Add(DataStr(i))
                                            Next
                                        End If
                                        ' With an empty buffer, ReDim to -1 gives a zero-length
                                        ' array rather than failing.
                                        ReDim DataBak(HXArrList.Count - 1)
                                        For i = 0 To HXArrList.Count - 1
                                            DataBak(i) = HXArrList(i)
                                        Next
                                        SindataIn.Data = DataBak
                                        If TmpRows(0).Item("是否下挂") = True Then

                                            Dim Wb As New WorkLogic
                                            Dim Tst As System.Data.DataTable = Wb.DataQuery("select * from BasicOrder where DI3='" & DI3.Trim & "' and DI2='" & DI2.Trim & "' and DI1='" & DI1.Trim & "' and DI0='" & DI0.Trim & "' and 是否下挂=0 order by 命令序号")
                                            Dim Tsr() As System.Data.DataRow = Tst.Select
                                            SindataIn.OrderRow = Tsr
                                        Else
                                            SindataIn.OrderRow = TmpRows
                                        End If
                                        Dim DataOut As DataOut = ModDriver.DataDeal2(SindataIn)
                                        Data0.DataValue = DataOut.DataValue
                                        If ShowData(Data0) Then
                                            IsReadNext = True
                                        End If
                                    End If
                                Else
                                    ' Control code 177 (0xB1) starts a new follow-up sequence. It
                                    ' empties the byte buffer and resets the sequence counter
                                    ' before anything is added.
                                    If Data0.KZM = 177 Then
                                        HXArrList.Clear()
                                        HXSEQ = 0
                                    End If
                                    DataStr = Data0.Data
                                    If DataStr.Length > 0 Then
                                        ' From a 177 frame every byte is kept. From a 178 (0xB2)
                                        ' frame the last byte is left out. Any other code in this
                                        ' branch adds nothing but still requests the next frame.
                                        If Data0.KZM = 177 Then
                                            For i = 0 To DataStr.Length - 1
                                                HXArrList.Add(DataStr(i))
                                            Next
                                        ElseIf Data0.KZM = 178 Then
                                            For i = 0 To DataStr.Length - 2
                                                HXArrList.Add(DataStr(i))
                                            Next
                                        End If
                                    End If

                                    ' The counter is raised before building the request, so the
                                    ' first follow-up request after a 177 frame carries sequence
                                    ' 1.
                                    HXSEQ = HXSEQ + 1
                                    TMPStr = ""
                                    TMPStr = Data0.DI
                                    ' Follow-up requests go to TXAddr, the combo box address.
                                    ' First requests in ReadData2 use the 地址 stored on the
                                    ' RealOrder row.
                                    Dim SendHXData() As Byte = ModDriver.ReadHXData(TXAddr, TMPStr, HXSEQ)
                                    Dim TmpTime As Double
                                    If Not IsDBNull(TmpRows(0).Item("数据长度")) Then
                                        ' Follow-up requests use a longer wait: 数据长度 * 1000 / 120
                                        ' + 1500 ms. For 4 bytes that is about 1533 ms; with no
                                        ' length it is 3000 ms.
                                        TmpTime = Val(TmpRows(0).Item("数据长度")) * 1000 / 120 + 1500
                                    Else
                                        TmpTime = 3000
                                    End If
                                    mSerialPort.WaitValue = TmpTime
                                    mSerialPort.Send(SendHXData)
                                End If
                            Else
                                Data0.IsSuccess = False
                                Data0.ErrorInfo = "标识编码不正确!"

                            End If
                        Else
                            ' A reply with no DI counts as a write acknowledgement: it becomes
                            ' 设置成功! unless the parser already set an error.
                            If Data0.ErrorInfo = "" Then
                                Data0.IsSuccess = True
                                Data0.ErrorInfo = "设置成功!"
                            End If
                        End If
                    Else
                        Data0.IsSuccess = False
                        Data0.ErrorInfo = "地址不正确!"

                    End If
                End If
            Else
                IsReadNext = True
            End If

            ' Any error text closes the current command and lets the next one go. The RealData
            ' lookup needs a 无 row with this 标识编码; if none exists, TmpRows(0) throws and Analyze
            ' returns False.
            If Not Data0.ErrorInfo = "" Then
                IsReadNext = True
                If Not Data0.DI = "" Then
                    TMPStr = Data0.DI
                End If
                Dim TmpRows() As System.Data.DataRow = RealDataTable.Select("标识编码='" & TMPStr & "'" & "and 数据块标识编码 ='无' and (深度<>'' or 深度 is not Null)")
                TmpRows(0).Item("时间") = Format(Now, "yyyy-MM-dd HH:mm:ss")
                TmpRows(0).Item("操作结果") = Data0.ErrorInfo
                Logic_RealData.Edit(RealDataTable)
                DataRet = ""
                ' Each byte goes through Hex(Val()), which drops a leading zero. For DI "04000102"
                ' the filter is DI3='4' and DI2='0' and DI1='1' and DI0='2'. It matches RealOrder
                ' rows only when their DI columns hold that same unpadded text.
                DataRet = "DI3='" & Hex(Val("&h" & Mid(TMPStr, 1, 2))) & "' and DI2='" & Hex(Val("&h" & Mid(TMPStr, 3, 2))) & "'"
                DataRet = DataRet & "and DI1='" & Hex(Val("&h" & Mid(TMPStr, 5, 2))) & "' and DI0='" & Hex(Val("&h" & Mid(TMPStr, 7, 2))) & "'"
                TmpRows = RealOrderTable.Select(DataRet)
                If TmpRows.Length > 0 Then
                    TmpRows(0).Item("是否完成") = True
                    TmpRows(0).Item("当前命令") = False
                End If
                Logic_RealOrder.Edit(RealOrderTable)
                ' AcceptChanges comes after Edit, so the rows Edit sees still carry their Modified
                ' state.
                RealOrderTable.AcceptChanges()

            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function ShowData(ByVal Data0 As DataOut) As Boolean
        Try
            Dim TmpRows() As System.Data.DataRow
            Dim TMPStr As String = Data0.DI
            ' Same unpadded DI filter as the error path in Analyze; "0A" becomes "A" and "00"
            ' becomes "0".
            Dim DataStr As String = "DI3='" & Hex(Val("&h" & Mid(TMPStr, 1, 2))) & "' and DI2='" & Hex(Val("&h" & Mid(TMPStr, 3, 2))) & "'"
            DataStr = DataStr & "and DI1='" & Hex(Val("&h" & Mid(TMPStr, 5, 2))) & "' and DI0='" & Hex(Val("&h" & Mid(TMPStr, 7, 2))) & "'"
            TmpRows = RealOrderTable.Select(DataStr)
            If TmpRows.Length > 0 Then
                TmpRows(0).Item("是否完成") = True
                TmpRows(0).Item("当前命令") = False
            End If
            Logic_RealOrder.Edit(RealOrderTable)
            RealOrderTable.AcceptChanges()
            ' With several values, each one is written to the rows matched by 数据项名称. With one
            ' value, it goes to the row whose 标识编码 equals the reply DI.
            If Data0.DataValue.Length > 0 Then
                If Data0.DataValue.Length > 1 Then
                    Dim DataTime As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    TmpRows = RealDataTable.Select("标识编码='" & Data0.DI & "'and (深度<>'' or 深度 is not null)")
                    If TmpRows.Count > 0 Then
                        TmpRows(0).Item("时间") = DataTime
                        TmpRows(0).Item("操作结果") = "成功"
                    End If
                    For Each TmpRow As DataOut2 In Data0.DataValue
                        If Not TmpRow Is Nothing Then
                            TmpRows = RealDataTable.Select("数据块标识编码 <>'无' and 数据项名称='" & TmpRow.DataName & "'")
                            If TmpRows.Length > 0 Then
                                TmpRows(0).Item("时间") = DataTime
                                Dim UnitStr As String = ""
                                If Not IsDBNull(TmpRows(0).Item("单位")) Then UnitStr = TmpRows(0).Item("单位")
                                Dim RawStr As String = TmpRow.DataValue
                                Dim ShowStr As String = TmpRow.DataValue
                                Select Case UnitStr
                                    Case "年月日星期"
                                        ' Raw text is re-cut by the unit. "23052103" shows as
                                        ' "23-05-21 星期03", "2305211430" as "23-05-21 14:30", and
                                        ' "143005" as "14:30:05". Any other unit is shown
                                        ' unchanged.
                                        ShowStr = Mid(RawStr, 1, 2) & "-" & Mid(RawStr, 3, 2) & "-" & Mid(RawStr, 5, 2) & " 星期" & Mid(RawStr, 7, 2)
                                    Case "年月日时分"
                                        ShowStr = Mid(RawStr, 1, 2) & "-" & Mid(RawStr, 3, 2) & "-" & Mid(RawStr, 5, 2) & " " & Mid(RawStr, 7, 2) & ":" & Mid(RawStr, 9, 2)
                                    Case "时分秒"
                                        ShowStr = Mid(RawStr, 1, 2) & ":" & Mid(RawStr, 3, 2) & ":" & Mid(RawStr, 5, 2)
                                End Select
                                TmpRows(0).Item("数据值") = ShowStr
                            End If
                            TmpRows = RealDataTable.Select("数据块标识编码 ='无' and 数据项名称='" & TmpRow.DataName & "' and 标识编码='" & Data0.DI & "'")
                            If TmpRows.Length > 0 Then
                                TmpRows(0).Item("时间") = DataTime
                                Dim UnitStr As String = ""
                                If Not IsDBNull(TmpRows(0).Item("单位")) Then UnitStr = TmpRows(0).Item("单位")
                                Dim RawStr As String = TmpRow.DataValue
                                Dim ShowStr As String = TmpRow.DataValue
                                Select Case UnitStr
                                    Case "年月日星期"
                                        ShowStr = Mid(RawStr, 1, 2) & "-" & Mid(RawStr, 3, 2) & "-" & Mid(RawStr, 5, 2) & " 星期" & Mid(RawStr, 7, 2)
                                    Case "年月日时分"
                                        ShowStr = Mid(RawStr, 1, 2) & "-" & Mid(RawStr, 3, 2) & "-" & Mid(RawStr, 5, 2) & " " & Mid(RawStr, 7, 2) & ":" & Mid(RawStr, 9, 2)
                                    Case "时分秒"
                                        ShowStr = Mid(RawStr, 1, 2) & ":" & Mid(RawStr, 3, 2) & ":" & Mid(RawStr, 5, 2)
                                End Select
                                TmpRows(0).Item("数据值") = ShowStr
                            End If
                        End If
                    Next
                Else
                    ' The single-value case needs a matching 无 row. With none, TmpRows(0) throws,
                    ' ShowData returns False, and IsReadNext is not set.
                    TmpRows = RealDataTable.Select("标识编码='" & Data0.DI & "'and 数据块标识编码 ='无'")
                    TmpRows(0).Item("时间") = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    Dim UnitStr As String = ""
                    If Not IsDBNull(TmpRows(0).Item("单位")) Then UnitStr = TmpRows(0).Item("单位")
                    Dim RawStr As String = Data0.DataValue(0).DataValue
                    Dim ShowStr As String = Data0.DataValue(0).DataValue
                    Select Case UnitStr
                        Case "年月日星期"
                            ShowStr = Mid(RawStr, 1, 2) & "-" & Mid(RawStr, 3, 2) & "-" & Mid(RawStr, 5, 2) & " 星期" & Mid(RawStr, 7, 2)
                        Case "年月日时分"
                            ShowStr = Mid(RawStr, 1, 2) & "-" & Mid(RawStr, 3, 2) & "-" & Mid(RawStr, 5, 2) & " " & Mid(RawStr, 7, 2) & ":" & Mid(RawStr, 9, 2)
                        Case "时分秒"
                            ShowStr = Mid(RawStr, 1, 2) & ":" & Mid(RawStr, 3, 2) & ":" & Mid(RawStr, 5, 2)
                    End Select
                    TmpRows(0).Item("数据值") = ShowStr
                    TmpRows(0).Item("操作结果") = "成功"
                End If
                Logic_RealData.Edit(RealDataTable)
                RealDataTable.AcceptChanges()

            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 选择发生改变事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmbAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbAddr.SelectedIndexChanged
        If CmbAddr.Text <> "" Then
            TXAddr = CmbAddr.Text.Trim
        End If
    End Sub
    ''' <summary>
    ''' 清空RealOrder表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearRealOrder()
        Try
            Dim Sql As String = "select * from RealData "
            Dim RealTable As DataTable = Logic_RealData.GetDataTable(Sql)
            ' Clears RealData as well as RealOrder. Rows are marked deleted and then handed to
            ' Delete to be persisted.
            If RealTable.Rows.Count > 0 Then
                For Each TmpRow As DataRow In RealTable.Rows
                    TmpRow.Delete()
                Next

                Logic_RealData.Delete(RealTable)
            End If
            Dim TmpTable As DataTable = Logic_RealOrder.GetDataTable("select * from RealOrder ")
            If TmpTable.Rows.Count > 0 Then
                For Each TmpRow As DataRow In TmpTable.Rows
                    TmpRow.Delete()
                Next
                Logic_RealOrder.Delete(TmpTable)
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' 增加命令响应
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim BoolHs As Boolean = False
            Dim Depth3, Depth2, Depth1, Depth0 As String
            Dim Tmparr() As String = SelectNode()
            Dim Sql As String = "select * from RealOrder order by 深度"
            RealOrderTable = Logic_RealOrder.GetDataTable(Sql)
            If Tmparr.Length > 0 Then
                For i As Integer = 0 To Tmparr.Length - 1
                    BoolHs = False
                    ' A command already in the plan (same 命令序号) is skipped, so adding the same
                    ' node twice creates no duplicate.
                    Dim TmpRows() As System.Data.DataRow = RealOrderTable.Select("命令序号='" & Tmparr(i).Trim & "'")
                    If TmpRows.Length = 0 Then
                        Dim TmpRows1() As System.Data.DataRow = BasicOrderTable.Select("命令序号='" & Tmparr(i).Trim & "'")
                        If TmpRows1.Length > 0 Then
                            ''DI0,DI1,DI2,DI3
                            Depth0 = "" : Depth1 = "" : Depth2 = "" : Depth3 = ""
                            Dim TmpRow2 As System.Data.DataRow = RealOrderTable.NewRow
                            TmpRow2.Item("时间") = Format(Now, "yyyy-MM-dd HH:mm:ss")
                            TmpRow2.Item("命令序号") = TmpRows1(0).Item("命令序号")
                            TmpRow2.Item("数据项名称") = TmpRows1(0).Item("数据项名称")
                            TmpRow2.Item("DI3") = TmpRows1(0).Item("DI3")
                            TmpRow2.Item("DI2") = TmpRows1(0).Item("DI2")
                            TmpRow2.Item("DI1") = TmpRows1(0).Item("DI1")
                            TmpRow2.Item("DI0") = TmpRows1(0).Item("DI0")
                            TmpRow2.Item("数据格式") = TmpRows1(0).Item("数据格式")
                            TmpRow2.Item("数据长度") = TmpRows1(0).Item("数据长度")
                            TmpRow2.Item("小数位数") = TmpRows1(0).Item("小数位数")
                            TmpRow2.Item("单位") = TmpRows1(0).Item("单位")
                            TmpRow2.Item("读") = TmpRows1(0).Item("读")
                            TmpRow2.Item("写") = TmpRows1(0).Item("写")
                            TmpRow2.Item("深度") = TmpRows1(0).Item("深度")
                            TmpRow2.Item("符号位") = TmpRows1(0).Item("符号位")
                            TmpRow2.Item("是否下挂") = TmpRows1(0).Item("是否下挂")
                            ' Columns 4 to 7 are read by position and must be DI3, DI2, DI1 and
                            ' DI0 in that order. Any "FF" marks the command as a block.
                            For c As Integer = 4 To 7
                                If TmpRow2.Item(c) = "FF" Then
                                    BoolHs = True
                                    Depth3 = TmpRow2.Item(4)
                                    Depth2 = TmpRow2.Item(5)
                                    Depth1 = TmpRow2.Item(6)
                                    Depth0 = TmpRow2.Item(7)
                                End If
                            Next
                            TmpRow2.Item("当前命令") = False
                            TmpRow2.Item("后续帧") = False
                            TmpRow2.Item("数据块") = BoolHs
                            TmpRow2.Item("当前块") = 0
                            TmpRow2.Item("是否完成") = False
                            ' The 地址 stored here is the address that replies are checked against
                            ' in Analyze.
                            TmpRow2.Item("地址") = CmbAddr.Text
                            TmpRow2.Item("检测次数") = 0
                            RealOrderTable.Rows.Add(TmpRow2)
                        End If
                    End If
                Next
                Logic_RealOrder.Add(RealOrderTable)


            End If
            If Not AddRealDataTable(Tmparr) Then
                MsgBox("实时数据添加失败", MsgBoxStyle.OkOnly, "系统提示")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
    ''' <summary>
    ''' 增加实时数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AddRealDataTable(ByVal Tempstr() As String) As Boolean
        ' RealData holds three kinds of rows. A header row has 数据块标识编码 '无', its 深度, and the meter
        ' address. A 是否下挂 sub-item row has '无', its own 深度, and an empty 地址. A block member row
        ' has an empty 深度 and 数据块标识编码 set to the parent's 8-character code. Deletion and result
        ' lookup depend on these marks.
        Try
            Dim BoolHs As Boolean = False
            Dim TempStrID As String
            Dim DI0, DI1, DI2, DI3 As String
            Dim Sql As String = "select * from RealData order by 编号"
            RealDataTable = Logic_RealData.GetDataTable(Sql)
            If Tempstr.Length > 0 Then
                For i As Integer = 0 To Tempstr.Length - 1
                    BoolHs = False
                    DI0 = ""
                    DI1 = ""
                    DI2 = ""
                    DI3 = ""
                    Dim TmpRows() As System.Data.DataRow = RealDataTable.Select("命令序号='" & Tempstr(i).Trim & "' and 数据块标识编码='无'")
                    If TmpRows.Length = 0 Then
                        Dim TmpRows1() As System.Data.DataRow = BasicOrderTable.Select("命令序号='" & Tempstr(i).Trim & "'")
                        If TmpRows1.Length > 0 Then
                            ''-----------------------------------------------------
                            Dim TmpRow2 As System.Data.DataRow = RealDataTable.NewRow
                            TmpRow2.Item("时间") = System.DBNull.Value
                            TmpRow2.Item("数据项名称") = TmpRows1(0).Item("数据项名称")
                            TempStrID = ""
                            ' The code is padded to 8 hex characters in DI3..DI0 order: "4", "0",
                            ' "1", "2" gives "04000102".
                            TempStrID = Microsoft.VisualBasic.Right("00" + TmpRows1(0).Item("DI3"), 2)
                            TempStrID = TempStrID & Microsoft.VisualBasic.Right("00" + TmpRows1(0).Item("DI2"), 2)
                            TempStrID = TempStrID & Microsoft.VisualBasic.Right("00" + TmpRows1(0).Item("DI1"), 2)
                            TempStrID = TempStrID & Microsoft.VisualBasic.Right("00" + TmpRows1(0).Item("DI0"), 2)
                            DI3 = TmpRows1(0).Item("DI3")
                            DI2 = TmpRows1(0).Item("DI2")
                            DI1 = TmpRows1(0).Item("DI1")
                            DI0 = TmpRows1(0).Item("DI0")
                            TmpRow2.Item("标识编码") = TempStrID
                            TmpRow2.Item("单位") = TmpRows1(0).Item("单位")
                            TmpRow2.Item("命令序号") = TmpRows1(0).Item("命令序号")
                            TmpRow2.Item("地址") = CmbAddr.Text
                            TmpRow2.Item("深度") = TmpRows1(0).Item("深度")
                            TmpRow2.Item("数据块标识编码") = "无"
                            RealDataTable.Rows.Add(TmpRow2)
                            If TmpRows1(0).Item("是否下挂") = True Then

                                Dim Wb As New WorkLogic
                                Dim Tst As System.Data.DataTable = Wb.DataQuery("select * from BasicOrder where DI3='" & DI3.Trim & "' and DI2='" & DI2.Trim & "' and DI1='" & DI1.Trim & "' and DI0='" & DI0.Trim & "' and 是否下挂=0 order by 命令序号")
                                Dim Tsr() As System.Data.DataRow = Tst.Select
                                For Each TmpR In Tsr
                                    Dim TmpRow3 As System.Data.DataRow = RealDataTable.NewRow
                                    TmpRow3.Item("时间") = System.DBNull.Value
                                    TmpRow3.Item("数据项名称") = TmpR("数据项名称")
                                    TmpRow3.Item("标识编码") = TempStrID
                                    TmpRow3.Item("单位") = TmpR("单位")
                                    TmpRow3.Item("命令序号") = TmpR("命令序号")
                                    ' The empty 地址 marks this as a child row. The delete buttons
                                    ' only remove a RealOrder command for rows that have an
                                    ' address.
                                    TmpRow3.Item("地址") = ""
                                    TmpRow3.Item("深度") = TmpR("深度")
                                    TmpRow3.Item("数据块标识编码") = "无"
                                    RealDataTable.Rows.Add(TmpRow3)
                                Next
                                Tst = Nothing
                                Wb = Nothing
                            End If
                        End If
                        If DI2 = "FF" Or DI1 = "FF" Or DI0 = "FF" Then
                            TempStrID = "DI3='" & DI3 & "'"
                            If DI2 = "FF" Then
                                TempStrID = TempStrID & " and DI2 <>'" & DI2 & "'"
                            Else
                                TempStrID = TempStrID & " and DI2 ='" & DI2 & "'"
                            End If
                            If DI1 = "FF" Then
                                TempStrID = TempStrID & " and DI1 <>'" & DI1 & "'"
                            Else
                                TempStrID = TempStrID & " and DI1 ='" & DI1 & "'"
                            End If
                            If DI0 = "FF" Then
                                TempStrID = TempStrID & " and DI0 <>'" & DI0 & "'"
                            Else
                                TempStrID = TempStrID & " and DI0 ='" & DI0 & "'"
                            End If

                            TmpRows1 = BasicOrderTable.Select(TempStrID, "ID")
                            If TmpRows1.Length > 0 Then
                                For Each TmpRow As System.Data.DataRow In TmpRows1
                                    Dim TmpRow2 As System.Data.DataRow = RealDataTable.NewRow
                                    TmpRow2.Item("时间") = System.DBNull.Value
                                    TmpRow2.Item("数据项名称") = TmpRow("数据项名称")
                                    TempStrID = ""
                                    TempStrID = Microsoft.VisualBasic.Right("00" + TmpRow("DI3"), 2)
                                    TempStrID = TempStrID & Microsoft.VisualBasic.Right("00" + TmpRow("DI2"), 2)
                                    TempStrID = TempStrID & Microsoft.VisualBasic.Right("00" + TmpRow("DI1"), 2)
                                    TempStrID = TempStrID & Microsoft.VisualBasic.Right("00" + TmpRow("DI0"), 2)
                                    TmpRow2.Item("标识编码") = TempStrID
                                    TmpRow2.Item("单位") = TmpRow("单位")
                                    TmpRow2.Item("命令序号") = TmpRow("命令序号")
                                    TmpRow2.Item("地址") = ""
                                    TmpRow2.Item("深度") = ""
                                    ' Block members point back to the parent by its 8-character
                                    ' code. The delete buttons use this to remove them together
                                    ' with the parent.
                                    TmpRow2.Item("数据块标识编码") = Microsoft.VisualBasic.Right("00" & DI3, 2) & Microsoft.VisualBasic.Right("00" & DI2, 2) & Microsoft.VisualBasic.Right("00" & DI1, 2) & Microsoft.VisualBasic.Right("00" & DI0, 2)
                                    RealDataTable.Rows.Add(TmpRow2)
                                Next
                            End If
                        End If
                    End If
                Next

                Logic_RealData.Add(RealDataTable)

            End If
            ''绑定
            Dim TmpView As New DataView
            TmpView.Table = RealDataTable
            DataGridView1.DataSource = TmpView
            DataGridView1.Columns("深度").Visible = False
            DataGridView1.Columns("命令序号").Visible = False
            DataGridView1.Columns("设置数据").Visible = False
            DataGridView1.Columns("备注").Visible = False
            DataGridView1.Columns("编号").Visible = False
            DataGridView1.Columns("数据块标识编码").Visible = False
            ' Mono's grid sizes AllCells columns only when told to.
            DataGridView1.AutoResizeColumns()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 删除实时数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            If RealID = "" Then MsgBox("请选中一行删除", MsgBoxStyle.OkOnly, "系统提示") : Exit Sub
            Dim Sql As String = ""
            Dim MyArr1() As String = RealID.Split(",")
            ' RealID ends with a comma, so Split returns an empty last element and this drops it.
            ' "12,15," gives {"12","15",""}, then {"12","15"}.
            ReDim Preserve MyArr1(MyArr1.Length - 2)
            If MyArr1.Length > 0 Then
                For Each Str As String In MyArr1
                    Dim TmpRow() As System.Data.DataRow = RealDataTable.Select("编号 = '" & Str.Trim & "'")
                    If TmpRow.Count > 0 Then
                        ' Only header rows (无 with a non-empty 深度) start a delete. Selecting a
                        ' block member row alone removes nothing.
                        If TmpRow(0).Item("数据块标识编码") = "无" Then
                            If Not IsDBNull(TmpRow(0).Item("深度")) Then
                                If TmpRow(0).Item("深度") <> "" Then
                                    ChangNodeBlackColor(TmpRow(0).Item("深度"), False)
                                    ' Only a row carrying the meter address owns a RealOrder
                                    ' command. Child rows share it and do not remove it.
                                    If TmpRow(0).Item("地址") <> "" Then
                                        Dim TmpRow1() As System.Data.DataRow = RealOrderTable.Select("命令序号 = '" + TmpRow(0).Item("命令序号") + "'")
                                        If TmpRow1.Count > 0 Then
                                            TmpRow1(0).Delete()
                                        End If
                                    End If
                                    Dim TmpRows() As System.Data.DataRow = RealDataTable.Select("标识编码 = '" + TmpRow(0).Item("标识编码") + "' and (深度 is Null or 深度='')")
                                    If TmpRows.Length > 0 Then
                                        For Each TMpR In TmpRows
                                            TMpR.Delete()
                                        Next

                                    End If
                                    Dim TmpRows0() As System.Data.DataRow = RealDataTable.Select("数据块标识编码 = '" + TmpRow(0).Item("标识编码") + "'")
                                    If TmpRows0.Length > 0 Then
                                        For Each TMpR0 In TmpRows0
                                            TMpR0.Delete()
                                        Next
                                    End If

                                    TmpRow(0).Delete()
                                End If
                            End If
                        End If
                    End If
                Next
                Logic_RealData.Delete(RealDataTable)
                Logic_RealOrder.Delete(RealOrderTable)
            End If
        Catch ex As Exception
            If Not RealDataTable Is Nothing Then RealDataTable.RejectChanges()
            If Not RealOrderTable Is Nothing Then RealOrderTable.RejectChanges()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
    ''' <summary>
    ''' 停止节点的背景色
    ''' </summary>
    ''' <param name="NodeTag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DeleteNodeBlackColor(ByVal NodeTag As String) As Boolean
        Try
            Dim BoolFL1ST As Boolean = False
            Dim BoolFL2ND As Boolean = False
            Dim BoolFL3RD As Boolean = False
            Dim BoolFL4TH As Boolean = False
            For Each TnodeL0 As TreeNode In TreeView1.Nodes
                For Each TnodeL1 As TreeNode In TnodeL0.Nodes
                    If NodeTag.Contains(TnodeL1.Tag) Then
                        If TnodeL1.Nodes.Count > 0 Then
                            BoolFL2ND = False
                            For Each TnodeL2 As TreeNode In TnodeL1.Nodes
                                If NodeTag.Contains(TnodeL2.Tag) Then
                                    If TnodeL2.Nodes.Count > 0 Then
                                        BoolFL3RD = False
                                        For Each TnodeL3 As TreeNode In TnodeL2.Nodes
                                            If NodeTag.Contains(TnodeL3.Tag) Then
                                                If TnodeL3.Nodes.Count > 0 Then
                                                    BoolFL4TH = False
                                                    For Each TnodeL4 As TreeNode In TnodeL3.Nodes
                                                        If TnodeL4.Tag = NodeTag Then
                                                            TnodeL4.BackColor = Color.White
                                                        End If
                                                        If TnodeL4.BackColor <> Color.White Then
                                                            BoolFL4TH = True
                                                        End If
                                                    Next
                                                    If Not BoolFL4TH Then
                                                        TnodeL3.BackColor = Color.White
                                                    End If
                                                Else
                                                    If TnodeL3.BackColor <> Color.White Then
                                                        TnodeL3.BackColor = Color.White
                                                    End If
                                                End If
                                            End If
                                            If TnodeL3.BackColor <> Color.White Then BoolFL3RD = True
                                        Next
                                        If Not BoolFL3RD Then TnodeL2.BackColor = Color.White
                                    End If
                                End If
                                If TnodeL2.BackColor <> Color.White Then BoolFL2ND = True
                            Next
                            If Not BoolFL2ND Then TnodeL1.BackColor = Color.White

                        End If
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' 修改节点的背景色
    ''' </summary>
    ''' <param name="NodeTag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChangNodeBlackColor(ByVal NodeTag As String, ByRef IsSelect As Boolean) As Boolean
        Try
            Dim MyColor As Color
            Dim BoolFL1ST As Boolean = False
            Dim BoolFL2ND As Boolean = False
            Dim BoolFL3RD As Boolean = False
            Dim BoolFL4TH As Boolean = False
            If IsSelect Then MyColor = Color.PaleGreen Else MyColor = Color.White
            For Each TnodeL0 As TreeNode In TreeView1.Nodes
                For Each TnodeL1 As TreeNode In TnodeL0.Nodes
                    ' A level is entered when NodeTag contains that node's Tag as text. A parent
                    ' takes the colour only once none of its children still differs from it.
                    If NodeTag.Contains(TnodeL1.Tag) Then
                        If TnodeL1.Nodes.Count > 0 Then
                            BoolFL2ND = False
                            For Each TnodeL2 As TreeNode In TnodeL1.Nodes
                                If NodeTag.Contains(TnodeL2.Tag) Then
                                    If TnodeL2.Nodes.Count > 0 Then
                                        BoolFL3RD = False
                                        For Each TnodeL3 As TreeNode In TnodeL2.Nodes
                                            If NodeTag.Contains(TnodeL3.Tag) Then
                                                If TnodeL3.Nodes.Count > 0 Then
                                                    BoolFL4TH = False
                                                    For Each TnodeL4 As TreeNode In TnodeL3.Nodes
                                                        If TnodeL4.Tag = NodeTag Then
                                                            TnodeL4.BackColor = MyColor
                                                        End If
                                                        If TnodeL4.BackColor <> MyColor Then
                                                            BoolFL4TH = True
                                                        End If
                                                    Next
                                                    If Not BoolFL4TH Then
                                                        TnodeL3.BackColor = MyColor

                                                    End If
                                                Else
                                                    If TnodeL3.BackColor <> MyColor Then
                                                        TnodeL3.BackColor = MyColor
                                                    End If
                                                End If
                                            End If
                                            If TnodeL3.BackColor <> MyColor Then BoolFL3RD = True
                                        Next
                                        If Not BoolFL3RD Then TnodeL2.BackColor = MyColor
                                    End If
                                End If
                                If TnodeL2.BackColor <> MyColor Then BoolFL2ND = True
                            Next
                            If Not BoolFL2ND Then TnodeL1.BackColor = MyColor
                        End If
                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 导入方案
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInput.Click
        Try
            OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim FileFilter As String = "XML Files (*.xml)|*.xml"
            OpenFileDialog1.Filter = FileFilter
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FilePath As String = OpenFileDialog1.FileName
                If Not FilePath = "" Then
                    Dim TmpSet As New DataSet
                    Dim TmpTable As New DataTable
                    Dim XmlSet As New System.Xml.XmlReaderSettings
                    ' Any DTD in the plan file is rejected and no external references are resolved
                    ' while reading it.
                    XmlSet.DtdProcessing = System.Xml.DtdProcessing.Prohibit
                    XmlSet.XmlResolver = Nothing
                    Using XmlRead As System.Xml.XmlReader = System.Xml.XmlReader.Create(FilePath, XmlSet)
                        TmpSet.ReadXml(XmlRead)
                    End Using
                    TmpTable = TmpSet.Tables(0)
                    Dim Sql As String = "select * from RealOrder"
                    ' The plan goes into the table WorkLogic refills (as 增加>> does), so the imported
                    ' rows come back with their keys and later reads can update them.
                    RealOrderTable = Logic_RealOrder.GetDataTable(Sql)
                    If RealOrderTable.Rows.Count > 0 Then
                        ' Tree highlights are cleared before the old plan rows are marked deleted,
                        ' while 深度 can still be read.
                        For Each TmpRow0 As DataRow In RealOrderTable.Rows
                            ChangNodeBlackColor(TmpRow0("深度"), False)
                            TmpRow0.Delete()

                        Next
                        Logic_RealOrder.Delete(RealOrderTable)
                    End If
                    Sql = "select * from RealData"
                    RealDataTable = Logic_RealData.DataQuery(Sql)
                    RealDataTable.TableName = "RealData"
                    If RealDataTable.Rows.Count > 0 Then
                        For Each TmpRow0 As DataRow In RealDataTable.Rows
                            TmpRow0.Delete()

                        Next
                        Logic_RealData.Delete(RealDataTable)
                    End If

                    ' With zero rows in the file, this is an empty array, so AddRealDataTable is
                    ' skipped.
                    Dim OrderID(TmpTable.Rows.Count - 1) As String
                    If TmpTable.Rows.Count > 0 Then
                        Dim AAA As Integer = 0
                        For Each TmpRow As DataRow In TmpTable.Rows
                            Dim TmpRow1 As DataRow = RealOrderTable.NewRow
                            ' Columns 2 to 21 are copied by position, so the plan file must keep
                            ' RealOrder's column order. Columns 0 and 1 are not taken from the
                            ' file.
                            For j As Integer = 2 To 21
                                TmpRow1(j) = TmpRow(j)
                            Next
                            TmpRow1("地址") = CmbAddr.Text : TmpRow1("检测次数") = 0
                            ChangNodeBlackColor(TmpRow("深度"), True)
                            RealOrderTable.Rows.Add(TmpRow1)
                            OrderID(AAA) = TmpRow("命令序号")
                            AAA = AAA + 1
                        Next
                        Logic_RealOrder.Add(RealOrderTable)

                    End If
                    If OrderID.Length > 0 Then
                        AddRealDataTable(OrderID)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
    ''' <summary>
    ''' 导出方案
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnOutPut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOutPut.Click
        Try
            Dim Wb As New WorkLogic
            SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim FileFilter As String = "XML Files (*.xml)|*.xml"
            SaveFileDialog1.Filter = FileFilter
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FilePath As String = SaveFileDialog1.FileName.Trim
                If Not FilePath = "" Then
                    Dim TmpTable As System.Data.DataTable
                    TmpTable = RealOrderTable
                    If TmpTable Is Nothing Then
                        Exit Sub
                    Else
                        If TmpTable.Rows.Count = 0 Then Exit Sub
                    End If
                    Dim TmpTable1 As System.Data.DataTable = TmpTable.Copy
                    If Not TmpTable1 Is Nothing Then
                        For Each TmpRow As System.Data.DataRow In TmpTable1.Rows
                            ' The saved copy has its run-state columns reset, so a loaded plan
                            ' starts with no current, finished or retried command. The live table
                            ' is not changed.
                            TmpRow("当前命令") = False
                            TmpRow("后续帧") = False
                            TmpRow("数据块") = False
                            TmpRow("当前块") = 0
                            TmpRow("是否完成") = False
                            TmpRow("地址") = "1"
                            TmpRow("检测次数") = 0
                        Next
                    End If
                    TmpTable1.WriteXml(FilePath)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
    ''' <summary>
    ''' 读取数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnReadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadData.Click

        Try
            Dim Tmpcf As Integer = 0
            If DataGridView1.DataSource Is Nothing Then
                MsgBox("请选择需要采集的参数")
                Exit Sub
            Else
                If CType(DataGridView1.DataSource, DataView).Table.Rows.Count = 0 Then
                    MsgBox("请选择需要采集的参数")
                    Exit Sub
                End If
            End If


            ' Every command restarts as unfinished with 0 tries and 重复测试 cleared. Repeat flags are
            ' then set again from the RealData rows below.
            Dim TmpRows() As System.Data.DataRow = RealOrderTable.Select
            If TmpRows.Length > 0 Then
                For Each TmpRow As System.Data.DataRow In TmpRows
                    TmpRow("是否完成") = False
                    TmpRow("检测次数") = 0
                    TmpRow("重复测试") = False
                Next
                Logic_RealOrder.Edit(RealOrderTable)
            End If
            TmpRows = RealDataTable.Select
            If TmpRows.Length > 0 Then
                For Each TmpRow As System.Data.DataRow In TmpRows
                    TmpRow("时间") = System.DBNull.Value
                    TmpRow("数据值") = ""
                    TmpRow("操作结果") = ""
                Next
                Logic_RealData.Edit(RealDataTable)
            End If
            If ChkCF.Checked Then
                TmpRows = RealDataTable.Select
                If TmpRows.Length > 0 Then
                    For Each TmpRow As System.Data.DataRow In TmpRows
                        If TmpRow("重复测试") = True Then
                            If SetOrderTableCF(TmpRow("命令序号")) Then
                                Tmpcf = Tmpcf + 1
                            End If
                        End If
                    Next
                    Logic_RealData.Edit(RealDataTable)
                End If
            End If

            ''抄表下标为0 初次发抄表指令
            RowIndex = 0
            BtnReadData.Enabled = False
            ProgressBar1.Value = 0
            If ChkCF.Checked Then
                ' In repeat mode the bar maximum is the number of flagged RealData rows that were
                ' handed to SetOrderTableCF.
                ProgressBar1.Maximum = Tmpcf
            Else
                ProgressBar1.Maximum = RealOrderTable.Rows.Count
            End If
            ' IsReadNext starts set, so the first timer tick sends the first request.
            IsReadNext = True
            Timer1.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
    Private Function SetOrderTableCF(ByVal OrderID As String) As Boolean
        Try
            Dim TmpRows() As System.Data.DataRow = RealOrderTable.Select("命令序号='" & OrderID.Trim & "'")
            If TmpRows.Length > 0 Then
                For Each Tmprow As System.Data.DataRow In TmpRows
                    Tmprow("重复测试") = True
                Next
                Logic_RealOrder.Edit(RealOrderTable)
            End If
            ' Returns True whenever no exception occurs, including when no command has this 命令序号.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 导出数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnOdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOdata.Click
        Try
            Dim dt As DataTable = CType(DataGridView1.DataSource, DataView).Table
            If dt Is Nothing Then MsgBox("没有查询到数据，不能导出") : Exit Sub

            Dim tdt As DataTable = dt.Clone()
            For Each dr As DataRow In dt.Rows
                tdt.ImportRow(dr)
            Next
            ' Column 0 is removed first, so index 5 is then the original column 6. These are the
            ' two columns BindData hides.
            tdt.Columns.RemoveAt(0)
            tdt.Columns.RemoveAt(5)
            Try
                Dim xlApp As New Microsoft.Office.Interop.Excel.Application
                Dim xlBook As Excel.Workbook = xlApp.Workbooks.Add(System.Reflection.Missing.Value)
                Dim xlSheet As Excel.Worksheet = xlBook.Worksheets(1)
                xlSheet.Name = "参数数据"

                Dim RowCount As Integer = tdt.Rows.Count
                Dim ColCount As Integer = tdt.Columns.Count
                For i As Integer = 1 To ColCount
                    xlSheet.Cells(1, i) = tdt.Columns(i - 1).Caption
                Next ' 我这里是把数据绑定到DataGridView上的，所以这一步是取的标头

                Dim jk As Integer = 0
                For j As Integer = 1 To RowCount
                    For k As Integer = 1 To ColCount
                        ' Excel cells are 1-based. Row 1 holds the captions, so data row j goes to
                        ' sheet row j + 1.
                        xlSheet.Cells(j + 1, k) = tdt.Rows(j - 1)(k - 1).ToString()  ' 这个就是传统的两层循环了
                    Next
                Next
                ' The workbook is shown, not saved or closed; saving it and quitting Excel are
                ' left to the user.
                xlApp.Visible = True
            Catch ex2 As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 清除数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If Not RealDataTable Is Nothing Then
                For Each tmprow As System.Data.DataRow In RealDataTable.Rows
                    tmprow("时间") = System.DBNull.Value
                    tmprow("数据值") = ""
                    tmprow("操作结果") = ""
                Next
            End If
            Logic_RealData.Edit(RealDataTable)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
    ''' <summary>
    ''' 退出
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
    End Sub
    ''' <summary>
    ''' 行选择改变时事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            RealID = ""
            ' RealID is rebuilt as "编号," per selected row, so it always ends with a comma when not
            ' empty.
            Dim intCou As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) ' 获得所有选中行的数量
            For i As Integer = 0 To intCou - 1
                If Not IsDBNull(DataGridView1.SelectedRows(i).Cells("编号").Value) Then
                    RealID = RealID & Trim(DataGridView1.SelectedRows(i).Cells("编号").Value) & ","
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        NowTreeNode = e.Node

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Only one request is in flight at a time. The flag is cleared before ReadData, so a reply
        ' or timeout handled during the call sets it again for the next tick.
        If IsReadNext = True Then
            IsReadNext = False
            ReadData(TXAddr)
            DataGridView1.AutoResizeColumns()
        End If
    End Sub
    Private Function ShowData_DJ(ByVal Data0 As DataOut) As Boolean
        Try
            Dim TmpRows() As System.Data.DataRow
            Dim TMPStr As String = Data0.DI
            Dim DataStr As String = "DI3='" & Hex(Val("&h" & Mid(TMPStr, 1, 2))) & "' and DI2='" & Hex(Val("&h" & Mid(TMPStr, 3, 2))) & "'"
            DataStr = DataStr & "and DI1='" & Hex(Val("&h" & Mid(TMPStr, 5, 2))) & "' and DI0='" & Hex(Val("&h" & Mid(TMPStr, 7, 2))) & "'"
            TmpRows = RealOrderTable.Select(DataStr)
            If TmpRows.Length > 0 Then
                TmpRows(0).Item("是否完成") = True
                TmpRows(0).Item("当前命令") = False
            End If
            Logic_RealOrder.Edit(RealOrderTable)
            RealOrderTable.AcceptChanges()
            If Data0.DataValue.Length > 0 Then
                If Data0.DataValue.Length > 1 Then
                    Dim DataBH As String = ""
                    Dim DataTime As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    TmpRows = RealDataTable.Select("标识编码='" & Data0.DI & "'and (深度<>'' or 深度 is not null)")
                    If TmpRows.Count > 0 Then
                        TmpRows(0).Item("时间") = DataTime
                        DataBH = TmpRows(0).Item("单位").ToString
                        TmpRows(0).Item("操作结果") = "成功"
                    End If
                    For Each TmpRow As DataOut2 In Data0.DataValue
                        ' IndexOf > 0 ignores an "FF" at the very start of the DI. A DI that
                        ' begins with FF is looked up by 标识编码, not as a block member.
                        If Data0.DI.Trim.IndexOf("FF") > 0 Then
                            TmpRows = RealDataTable.Select("数据项名称='" & TmpRow.DataName & "' and 数据块标识编码='" & Data0.DI & "'")
                        Else
                            TmpRows = RealDataTable.Select("标识编码='" & Data0.DI & "' and 数据项名称='" & TmpRow.DataName & "'")
                        End If
                        If TmpRows.Length > 0 Then
                            TmpRows(0).Item("时间") = DataTime
                            TmpRows(0).Item("数据值") = TmpRow.DataValue
                        Else

                            ' A decoded value with no matching row is added as a new 无 row. It
                            ' takes the unit of the header row found above, or an empty unit if
                            ' there was none.
                            Dim TmpRealRow As System.Data.DataRow = RealDataTable.NewRow
                            TmpRealRow("时间") = DataTime
                            TmpRealRow("数据项名称") = TmpRow.DataName
                            TmpRealRow("数据值") = TmpRow.DataValue
                            TmpRealRow("单位") = DataBH
                            TmpRealRow("地址") = Data0.Addr
                            TmpRealRow("标识编码") = Data0.DI
                            TmpRealRow("数据块标识编码") = "无"
                            RealDataTable.Rows.Add(TmpRealRow)
                        End If
                    Next
                Else
                    TmpRows = RealDataTable.Select("标识编码='" & Data0.DI & "'and 数据块标识编码 ='无'")
                    TmpRows(0).Item("时间") = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    TmpRows(0).Item("数据值") = Data0.DataValue(0).DataValue
                    TmpRows(0).Item("操作结果") = "成功"
                End If

                ' AddEdit rather than Edit, because this table can now hold rows added in the loop
                ' above.
                Logic_RealData.AddEdit(RealDataTable)
                RealDataTable.AcceptChanges()

            End If
            Dim TmpView As New DataView
            TmpView.Table = RealDataTable
            DataGridView1.DataSource = TmpView
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub BtnDelAll_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelAll.Click
        Try
            ' Builds the same "id,id," list as the selection handler, but from every grid row.
            RealID = ""
            For i As Integer = 0 To DataGridView1.RowCount - 1
                If Not IsDBNull(DataGridView1.Rows(i).Cells("编号").Value) Then
                    RealID = RealID & Trim(DataGridView1.Rows(i).Cells("编号").Value) & ","
                End If
            Next
            If RealID = "" Then MsgBox("请选中一行删除", MsgBoxStyle.OkOnly, "系统提示") : Exit Sub
            Dim Sql As String = ""
            Dim MyArr1() As String = RealID.Split(",")
            ReDim Preserve MyArr1(MyArr1.Length - 2)
            If MyArr1.Length > 0 Then
                For Each Str As String In MyArr1
                    Dim TmpRow() As System.Data.DataRow = RealDataTable.Select("编号 = '" & Str.Trim & "'")
                    If TmpRow.Count > 0 Then
                        If TmpRow(0).Item("数据块标识编码") = "无" Then
                            If Not IsDBNull(TmpRow(0).Item("深度")) Then
                                If TmpRow(0).Item("深度") <> "" Then
                                    ChangNodeBlackColor(TmpRow(0).Item("深度"), False)
                                    If TmpRow(0).Item("地址") <> "" Then
                                        Dim TmpRow1() As System.Data.DataRow = RealOrderTable.Select("命令序号 = '" + TmpRow(0).Item("命令序号") + "'")
                                        If TmpRow1.Count > 0 Then
                                            TmpRow1(0).Delete()
                                        End If
                                    End If
                                    Dim TmpRows() As System.Data.DataRow = RealDataTable.Select("标识编码 = '" + TmpRow(0).Item("标识编码") + "' and (深度 is Null or 深度='')")
                                    If TmpRows.Length > 0 Then
                                        For Each TMpR In TmpRows
                                            TMpR.Delete()
                                        Next

                                    End If
                                    Dim TmpRows0() As System.Data.DataRow = RealDataTable.Select("数据块标识编码 = '" + TmpRow(0).Item("标识编码") + "'")
                                    If TmpRows0.Length > 0 Then
                                        For Each TMpR0 In TmpRows0
                                            TMpR0.Delete()
                                        Next
                                    End If

                                    TmpRow(0).Delete()
                                End If
                            End If
                        End If
                    End If
                Next
                Logic_RealData.Delete(RealDataTable)
                Logic_RealOrder.Delete(RealOrderTable)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmdStopData_Click(sender As System.Object, e As System.EventArgs) Handles CmdStopData.Click
        ' A request already sent is not cancelled; its reply or timeout is still handled through
        ' DataUpdate.
        Timer1.Enabled = False
        BtnReadData.Enabled = True

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Clears 单位 in the BasicOrder table itself for rows whose DI1 or DI2 is 'FF'. The change
        ' is stored, not only shown.
        Dim Sql As String = "select * from BasicOrder where DI1='FF' or  DI2='FF' or  DI2='FF' order by 命令序号 "
        Dim Wb As New WorkLogic
        Dim tmptable As DataTable = Wb.GetDataTable(Sql)
        For Each Row In tmptable.Rows
            Row("单位") = ""
        Next
        Wb.Edit(tmptable)
    End Sub

End Class
