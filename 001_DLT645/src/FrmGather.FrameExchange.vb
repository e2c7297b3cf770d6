' Runs a step-by-step read or write session with a device over a serial port, driven by two
' in-memory tables: RealOrderTable holds the commands and RealDataTable holds the per-item values
' and results. ReadData and SetData are meant to be called repeatedly. On each call they either
' resend the row flagged 当前命令 or make the next unfinished row current, pass it to ReadData2 or
' SetData2, and save the tables. Replies arrive through ComReceive, which reads the buffered bytes
' and hands them to Analyze. Analyze decodes the frame with ModDriver, checks it against the
' current command, stores the values or the error text, and closes the command. IsReadNext is the
' shared flag set to True whenever a step is answered, given up or fails with an error.
Imports System.IO.Ports

Partial Public Class FrmGather
    Inherits System.Windows.Forms.Form
    Implements ISerialObserver

    ''' <summary>
    ''' 获取读取结果信息
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReadData(ByVal Addr As String) As Object
        ' Any runtime error jumps to ErrorHand, which sets IsReadNext and returns False, so the
        ' caller still advances.
        On Error GoTo ErrorHand
        Dim Rows1() As DataRow
        Dim Rows2() As DataRow
        Dim readRow As DataRow
        ' A row still flagged 当前命令 is an unanswered read. It is resent while 检测次数 is below 3, so
        ' counts 0, 1 and 2 give three sends before the row is given up.
        Rows1 = RealOrderTable.Select("是否完成=false and 当前命令=true and 读=true")
        If Rows1.Length > 0 Then
            If Rows1(0).Item("检测次数") < 3 Then
                ReadData2(Rows1(0))
                Rows1(0).Item("检测次数") = Rows1(0).Item("检测次数") + 1
            Else
                ' Giving up marks the command finished. Every RealDataTable row with the same 深度
                ' and 数据块标识编码 '无' is then marked as a failed check.
                Rows1(0).Item("是否完成") = True
                Rows1(0).Item("当前命令") = False
                Rows2 = RealDataTable.Select("深度='" + Rows1(0).Item("深度") + "' and 数据块标识编码='无'")
                If Rows2.Length > 0 Then
                    For Each readRow In Rows2
                        readRow.Item("操作结果") = "检测失败"
                    Next
                End If
                IsReadNext = True
                Logic_RealData.Edit(RealDataTable)
            End If
        Else
            '顺序执行基本顺序
            Rows1 = RealOrderTable.Select("是否完成=false and 读=true")
            ' With no outstanding command, the first unfinished read row in table order becomes
            ' current and is sent. The progress bar moves one step per command started, not per
            ' attempt.
            If Rows1.Length > 0 Then
                ProgressBar1.Value = ProgressBar1.Value + 1
                Rows1(0).Item("当前命令") = True
                ReadData2(Rows1(0))
            Else
                ' No unfinished read rows remain, so Timer1 is stopped and both buttons are
                ' enabled again.
                Timer1.Enabled = False
                BtnReadData.Enabled = True
                BtnSetData.Enabled = True
                MsgBox("检测完成", MsgBoxStyle.OkOnly, "提示")
            End If
        End If
        ' The order table is saved on every path that does not raise an error, so retry counts and
        ' flags survive between calls.
        Logic_RealOrder.Edit(RealOrderTable)
        Return True

ErrorHand:
        IsReadNext = True
        Return False
    End Function
    Private Function SetData(ByVal Addr As String) As Boolean
        On Error GoTo ErrorHand
        Dim sDI0, sDI1, sDI2, sDI3 As String
        Dim rowsData(), rowsOrder(), rowsOrder2() As DataRow
        Dim i, k As Integer
        Dim d As Double
        Dim odata As String
        Dim FindStr As String
        '当前命令
        odata = ""
        FindStr = ""
        ' Unlike ReadData, this filter does not check 读, so any unfinished current row is treated
        ' as a write.
        rowsOrder = RealOrderTable.Select("是否完成=false and 当前命令=true")
        If rowsOrder.Length > 0 Then
            ' For a 是否下挂 command, the payload joins the 设置数据 of all data rows whose 标识编码 is the
            ' four DI parts and whose 深度 is null.
            If rowsOrder(0).Item("是否下挂") = True Then
                '前50个字节
                Dim myTable As DataTable
                Dim myLogic As New WorkLogic
                ' Each DI part is left-padded to two characters, for example "4" becomes "04", so
                ' the code matches 8-character 标识编码 values.
                sDI3 = Microsoft.VisualBasic.Right("00" + rowsOrder(0).Item("DI3"), 2)
                sDI2 = Microsoft.VisualBasic.Right("00" + rowsOrder(0).Item("DI2"), 2)
                sDI1 = Microsoft.VisualBasic.Right("00" + rowsOrder(0).Item("DI1"), 2)
                sDI0 = Microsoft.VisualBasic.Right("00" + rowsOrder(0).Item("DI0"), 2)
                rowsData = RealDataTable.Select(" 标识编码='" + sDI3 + sDI2 + sDI1 + sDI0 + "' and 深度 is null")
                odata = ""
                ' The rows are joined in reverse order of selection, so the last selected row's
                ' data comes first in the payload.
                For k = rowsData.Length - 1 To 0 Step -1
                    odata = odata + rowsData(k).Item("设置数据")
                Next

                myTable = Nothing
                myLogic = Nothing
            Else

                '根据设置参数设定新值
                rowsData = RealDataTable.Select("命令序号='" + rowsOrder(0).Item("命令序号") + "'")

                odata = ""
                ' The payload starts as 数据长度×2 zeros, for example "000000" for a length of 3
                ' bytes.
                For i = 0 To Val(rowsOrder(0).Item("数据长度")) * 2 - 1
                    odata = odata + "0"

                Next

                If rowsData.Count > 0 AndAlso Val(rowsData(0).Item("设置数据")) >= 0 Then
                    ' The value is scaled to an integer by its decimal places: "12.34" with 小数位数 2
                    ' gives 1234; further decimals are rounded off.
                    d = Math.Round(Val(rowsData(0).Item("设置数据")) * (10 ^ Val(rowsOrder(0).Item("小数位数"))), MidpointRounding.AwayFromZero)

                    ' Zeros are put in front of the scaled value and only the last 数据长度×2
                    ' characters are kept. For example, length 3 and d = 1234 give "001234". A
                    ' value with more digits loses its leading digits.
                    odata = Microsoft.VisualBasic.Right(odata + d.ToString, Val(rowsOrder(0).Item("数据长度")) * 2)
                Else
                    odata = ""
                End If
            End If
            ' The same three-attempt retry as ReadData applies, with "设置失败" written to the
            ' matching rows when the command is given up.
            If rowsOrder(0).Item("检测次数") < 3 Then
                SetData2(rowsOrder(0), odata)
                rowsOrder(0).Item("检测次数") = rowsOrder(0).Item("检测次数") + 1
            Else
                rowsOrder(0).Item("是否完成") = True
                rowsOrder(0).Item("当前命令") = False
                rowsData = RealDataTable.Select("深度='" + rowsOrder(0).Item("深度") + "' and 数据块标识编码='无'")
                If rowsData.Length > 0 Then
                    For Each readRow In rowsData
                        readRow.Item("操作结果") = "设置失败"
                    Next
                End If
                IsReadNext = True
                Logic_RealData.Edit(RealDataTable)
            End If
        Else
            '顺序执行基本顺序
            rowsOrder = RealOrderTable.Select("是否完成=false ")
            ' No write is outstanding, so the first unfinished row in table order is prepared as
            ' the next command.
            If rowsOrder.Length > 0 Then
                ProgressBar1.Value = ProgressBar1.Value + 1
                If rowsOrder(0).Item("是否下挂") = True Then
                    Dim myTable As DataTable
                    Dim myLogic As New WorkLogic
                    sDI3 = Microsoft.VisualBasic.Right("00" + rowsOrder(0).Item("DI3"), 2)
                    sDI2 = Microsoft.VisualBasic.Right("00" + rowsOrder(0).Item("DI2"), 2)
                    sDI1 = Microsoft.VisualBasic.Right("00" + rowsOrder(0).Item("DI1"), 2)
                    sDI0 = Microsoft.VisualBasic.Right("00" + rowsOrder(0).Item("DI0"), 2)
                    rowsData = RealDataTable.Select(" 标识编码='" + sDI3 + sDI2 + sDI1 + sDI0 + "' and 深度 is null")
                    odata = ""
                    For k = rowsData.Length - 1 To 0 Step -1
                        ' If any part has no 设置数据, the whole payload is emptied, and the command
                        ' is then skipped below.
                        If Not IsDBNull(rowsData(k).Item("设置数据")) Then
                            odata = odata + rowsData(k).Item("设置数据")
                        Else
                            odata = ""
                            Exit For
                        End If

                    Next


                    myTable = Nothing
                    myLogic = Nothing
                Else
                    odata = ""
                    '根据设置参数设定新值
                    rowsData = RealDataTable.Select("命令序号='" + rowsOrder(0).Item("命令序号") + "'")
                    For i = 0 To Val(rowsOrder(0).Item("数据长度")) * 2 - 1
                        odata = odata + "0"
                    Next
                    ' A missing or negative value leaves the payload empty instead of sending the
                    ' zero-filled default.
                    If rowsData.Length > 0 AndAlso Not IsDBNull(rowsData(0).Item("设置数据")) AndAlso Val(rowsData(0).Item("设置数据")) >= 0 Then

                        d = Math.Round(Val(rowsData(0).Item("设置数据")) * (10 ^ Val(rowsOrder(0).Item("小数位数"))), MidpointRounding.AwayFromZero)

                        ' Example: 12.34 with 2 decimals and length 2 gives d = 1234, and "0000" +
                        ' "1234" is cut to "1234".
                        odata = Microsoft.VisualBasic.Right(odata + d.ToString, Val(rowsOrder(0).Item("数据长度")) * 2)
                    Else
                        odata = ""
                    End If
                End If

                ' An empty payload is never sent. The command is closed at once and its data row
                ' gets "无配置参数,设置失败", so the next call moves on to the following command.
                If odata <> "" Then
                    rowsOrder(0).Item("当前命令") = True
                    SetData2(rowsOrder(0), odata)
                Else


                    IsReadNext = True
                    rowsOrder(0).Item("是否完成") = True
                    rowsOrder(0).Item("当前命令") = False
                    rowsData = RealDataTable.Select("命令序号='" + rowsOrder(0).Item("命令序号") + "'")
                    If rowsData.Count > 0 Then
                        rowsData(0).Item("操作结果") = "无配置参数,设置失败"
                        Logic_RealData.Edit(RealDataTable)
                    End If
                End If
            Else
                ' All rows are finished, so Timer2 stops the write session and the buttons are
                ' enabled again.
                Timer2.Enabled = False
                BtnReadData.Enabled = True
                BtnSetData.Enabled = True
                MsgBox("设置完成", MsgBoxStyle.OkOnly, "提示")
            End If
        End If
        Logic_RealOrder.Edit(RealOrderTable)
        Return True

ErrorHand:
        IsReadNext = True
        Return False
    End Function
    Private Function SelPara(ByVal Addr As String) As String
        '获取实时数据参数
        On Error GoTo ErrorHand
        Dim myTable As DataTable
        Dim iRow As DataRow
        ' Single quotes in Addr are doubled before being placed in the SQL literal. The result is
        ' a comma-separated list of 参数名 values, for example "A,B", or "" when no rows match or an
        ' error occurs.
        myTable = Logic.DataQuery("select * from RealData where 表号='" + Replace(Addr, "'", "''") + "'")
        If myTable.Rows.Count > 0 Then
            SelPara = ""
            For Each iRow In myTable.Rows
                SelPara = SelPara + iRow("参数名").ToString.Trim + ","
            Next
            If SelPara <> "" Then
                ' Removes the trailing comma left by the loop.
                SelPara = Mid(SelPara, 1, SelPara.Length - 1)
            End If
            Exit Function
        Else
            Return ""
        End If
ErrorHand:
        Return ""
    End Function

    Private Sub ChkGB_CheckedChanged(sender As Object, e As EventArgs) Handles ChkGB.CheckedChanged
        On Error GoTo ErrorHand
        ' When checked, the fixed address "AAAAAAAAAA" is used. Otherwise the address comes from
        ' the combo box, and an empty combo box also clears the tree.
        If ChkGB.Checked = True Then
            TXAddr = "AAAAAAAAAA"
        Else
            TXAddr = CmbAddr.Text.Trim
            If CmbAddr.Text.Trim <> "" Then
            Else
                TreeView1.Nodes.Clear()
            End If

        End If
ErrorHand:
    End Sub
    Private Sub FrmGather_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The port is closed and released only if it is open.
        If mSerialPort.mIsOpen = True Then
            mSerialPort.ClosePort()
            mSerialPort = Nothing
        End If
    End Sub
    Private Sub FrmGather_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An exception in any step skips the remaining steps and its message is shown.
        Try

            ' The serial port is started first, and FENum is copied from LocalData before the
            ' address list and tree are built. The order table is cleared last.
            StartSerial()                       '启动串口
            ModDriver.FENum = LocalData.OrderFENum 'FE个数
            InitAddr()                          '初始化设备下拉列表
            InitTree()                          '初始化树
            ClearRealOrder()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub
    ''' <summary>
    ''' Busy-waits while pumping UI messages. Interval is in milliseconds: a tick is 100 ns, so
    ''' Delay(800) waits 8,000,000 ticks, which is 0.8 s.
    ''' </summary>
    Public Sub Delay(ByRef Interval As Double)
        Dim timebegin As DateTime
        Dim iInterval As Double
        Try

            timebegin = DateTime.Now
            iInterval = Interval * 10000
            While DateTime.Now.Ticks - timebegin.Ticks < iInterval
                Application.DoEvents()
            End While
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub


    '数据接收
    Private Sub ComReceive(Com As Object, e As System.IO.Ports.SerialDataReceivedEventArgs)
        On Error GoTo ErrorHand
        Dim Buffer() As Byte
        Dim n As Integer
        ' Only character-received events are handled. End-of-file events are ignored.
        If e.EventType = IO.Ports.SerialData.Chars Then
            ' The 0.8 s wait lets the rest of a frame reach the buffer before BytesToRead is
            ' sampled, so one read gets the whole reply.
            Delay(800)
            n = CType(Com, SerialPort).BytesToRead
            ' ReDim to n - 1 makes an array of exactly n bytes.
            ReDim Buffer(n - 1)
            CType(Com, SerialPort).Read(Buffer, 0, Buffer.Length)
            Analyze(Buffer)
        End If
ErrorHand:
    End Sub
    Public Function Analyze(ByVal Data() As Byte) As Byte()
        On Error GoTo ErrorHand
        Dim DataIn1 As New DataIn
        Dim Fun_Data As DataOut

        Dim DI3, DI2, DI1, DI0 As String

        Dim DataIn As String
        Dim FindStr As String

        Dim DtRow() As DataRow
        '检查输入格式
        FindStr = ""
        DataIn = ""
        ' Two hex dumps are built. DataIn holds every byte. FindStr skips the first OrderFENum
        ' bytes and subtracts 0x33 from bytes at index 10 + OrderFENum up to Data.Length - 3,
        ' leaving the last two bytes as they are.
        For i = 0 To UBound(Data)
            DataIn = DataIn + Microsoft.VisualBasic.Right("0" & Hex(Data(i)), 2) + " "
            If i >= LocalData.OrderFENum Then
                If i >= 10 + LocalData.OrderFENum And i <= Data.Length - 3 Then
                    ' The subtraction is done in Integer, so a byte below 0x33 goes negative.
                    ' Right 2 of its hex form wraps it: 0x10 gives -0x23, which is "FFFFFFDD",
                    ' which becomes "DD".
                    FindStr = FindStr + Microsoft.VisualBasic.Right("0" & Hex(Data(i) - &H33), 2) + " "
                Else
                    FindStr = FindStr + Microsoft.VisualBasic.Right("0" & Hex(Data(i)), 2) + " "
                End If
            End If
        Next
        ' The newest entry is placed above the earlier log. The log is cleared once it passes
        ' 10000 characters.
        FrmMsg.RichTextBox1.Text = Now.ToString("yyyy-MM-dd HH:mm:ss") & vbNewLine & "接收原始报文: " & DataIn & vbNewLine & "去FE减33处理后报文:       " & FindStr & vbNewLine & FrmMsg.RichTextBox1.Text & vbNewLine
        If FrmMsg.RichTextBox1.Text.Length > 10000 Then FrmMsg.RichTextBox1.Text = ""
        Fun_Data = ModDriver.DataDeal0(Data)
        If Fun_Data.IsSuccess = True Then
            '成功收到一帧可以处理的报文，并且带出报文里面的地址、数据标识编码、数据
            DtRow = RealOrderTable.Select("当前命令=true")

            IsReadNext = True
            '根据参数进行数据处理
            If DtRow.Length > 0 Then
                DataIn = ""
                DI3 = DtRow(0).Item("DI3").ToString.Trim
                DI2 = DtRow(0).Item("DI2").ToString.Trim
                DI1 = DtRow(0).Item("DI1").ToString.Trim
                DI0 = DtRow(0).Item("DI0").ToString.Trim
                ' DataIn is reused to hold the expected 8-character identifier, for example DI
                ' parts "2", "1", "1", "0" give "02010100".
                DataIn = DataIn + Microsoft.VisualBasic.Right("00" + DI3, 2)
                DataIn = DataIn + Microsoft.VisualBasic.Right("00" + DI2, 2)
                DataIn = DataIn + Microsoft.VisualBasic.Right("00" + DI1, 2)
                DataIn = DataIn + Microsoft.VisualBasic.Right("00" + DI0, 2)
                ' A reply is used only if both its address and its identifier match the current
                ' command. An empty identifier is treated as a write acknowledgement.
                If Fun_Data.Addr = DtRow(0).Item("地址") Then
                    If Fun_Data.DI <> "" Then
                        '需要处理
                        If Fun_Data.DI = DataIn Then

                            '正常数据
                            If Fun_Data.IsHx = False Then
                                '返回读写成功的数据
                                Dim iData() As Byte

                                iData = Fun_Data.Data
                                '处理
                                If DI2 = "FF" Or DI1 = "FF" Or DI0 = "FF" Then
                                    DataIn = "DI3='" + DI3 + "'"
                                    If DI2 = "FF" Then
                                        DataIn = DataIn + " and DI2 <>'" + DI2 + "'"
                                    Else
                                        DataIn = DataIn + " and DI2 ='" + DI2 + "'"

                                    End If
                                    If DI1 = "FF" Then
                                        DataIn = DataIn + " and DI1 <>'" + DI1 + "'"
                                    Else
                                        DataIn = DataIn + " and DI1 ='" + DI1 + "'"

                                    End If
                                    If DI0 = "FF" Then
                                        DataIn = DataIn + " and DI0 <>'" + DI0 + "'"
                                    Else
                                        DataIn = DataIn + " and DI0 ='" + DI0 + "'"

                                    End If
                                    DtRow = Me.BasicOrderTable.Select(DataIn, "深度")

                                End If
                                DataIn1.Data = iData
                                ' A DI3 whose Val is 5 goes through DJDataDeal and ShowData_DJ.
                                ' All other values go through DataDeal2 and ShowData.
                                If Val(DI3) <> 5 Then
                                    ' For a 是否下挂 command, the member definitions are loaded from
                                    ' BasicOrder: rows with 是否下挂 = 0 and the same four DI parts,
                                    ' in 命令序号 order. Otherwise DtRow is passed on unchanged.
                                    If DtRow(0).Item("是否下挂") = True Then
                                        Dim myTable As DataTable
                                        Dim myLogic As New WorkLogic
                                        myTable = myLogic.DataQuery("select * from BasicOrder where DI3='" + Replace(DI3.Trim, "'", "''") + "' and DI2='" + Replace(DI2.Trim, "'", "''") + "' and DI1='" + Replace(DI1.Trim, "'", "''") + "' and DI0='" + Replace(DI0.Trim, "'", "''") + "' and 是否下挂=0 order by 命令序号")

                                        DtRow = myTable.Select
                                        DataIn1.OrderRow = DtRow
                                    Else
                                        DataIn1.OrderRow = DtRow

                                    End If
                                    Dim data_out As DataOut
                                    data_out = ModDriver.DataDeal2(DataIn1)
                                    Fun_Data.DataValue = data_out.DataValue
                                    If ShowData(Fun_Data) = True Then
                                        IsReadNext = True
                                    End If
                                Else
                                    DataIn1.OrderRow = DtRow
                                    Dim data_dj As DataOut
                                    data_dj = ModDriver.DJDataDeal(DataIn1)
                                    Fun_Data.DataValue = data_dj.DataValue
                                    If ShowData_DJ(Fun_Data) = True Then
                                        IsReadNext = True
                                    End If
                                End If

                            Else
                                '返回了高四位

                            End If
                        Else
                            '不符合，抛弃
                            Fun_Data.IsSuccess = False
                            Fun_Data.ErrorInfo = "标识编码不正确!"
                        End If
                    Else
                        '完成写入，实现高四位
                        If Fun_Data.ErrorInfo = "" Then
                            Fun_Data.IsSuccess = True
                            Fun_Data.ErrorInfo = "设置成功!"
                        End If
                    End If

                Else
                    '不是目标地址
                    Fun_Data.IsSuccess = False
                    Fun_Data.ErrorInfo = "地址不正确!"
                End If
            End If
        Else
            '没有成功收到一帧可以处理的报文

        End If
        ' Any error text, including "设置成功!", is written with the time to the data row for the
        ' identifier. The matching order row is then closed. If no data row matches, the index
        ' error goes to ErrorHand and the order row stays open.
        If Fun_Data.ErrorInfo <> "" Then
            Dim rd() As DataRow
            If Fun_Data.DI <> "" Then DataIn = Fun_Data.DI
            rd = RealDataTable.Select("标识编码='" + DataIn + "'and 数据块标识编码 ='无' and (深度<>'' or 深度 is not Null)")
            rd(0).Item("时间") = Now.ToString("yyyy-MM-dd HH:mm:ss")
            rd(0).Item("操作结果") = Fun_Data.ErrorInfo  '操作结果
            Logic_RealData.Edit(RealDataTable)
            '修改Order表
            FindStr = ""
            ' Each two-character pair is parsed as hex and formatted again with Hex, which drops a
            ' leading zero: "02" becomes "2" and "0A" becomes "A".
            FindStr = "DI3='" + Hex(Val("&h" + Mid(DataIn, 1, 2))) + "' and DI2='" + Hex(Val("&h" + Mid(DataIn, 3, 2))) + "'"
            FindStr = FindStr + "and DI1='" + Hex(Val("&h" + Mid(DataIn, 5, 2))) + "' and DI0='" + Hex(Val("&h" + Mid(DataIn, 7, 2))) + "'"
            rd = RealOrderTable.Select(FindStr)
            If rd.Length > 0 Then
                rd(0).Item("是否完成") = True
                rd(0).Item("当前命令") = False
            End If
            Logic_RealOrder.Edit(RealOrderTable)
            ' AcceptChanges runs after the save, so these edits are no longer pending in the
            ' table.
            RealOrderTable.AcceptChanges()

        End If
        Exit Function
ErrorHand:
    End Function
End Class
