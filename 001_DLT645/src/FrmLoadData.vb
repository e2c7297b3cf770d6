''' <summary>
''' 负荷记录读取：按类别读给定时间起的负荷记录块（DI 06 0n 00 01，数据域 DI + 块数NN + 时间 mmhhDDMMYY），
''' 每条记录为 年月日时分（5字节）加该类的数据项，逐条列出
''' </summary>
Public Class FrmLoadData
    Private Logic As New WorkLogic
    Private ModDriver As New WatchDriver

    ''' <summary>各类负荷记录的数据项：名称、字节数、小数位数、有无符号位</summary>
    Private Class FHItem
        Public Name As String
        Public Len As Integer
        Public Dec As Integer
        Public Signed As Boolean
        Public Sub New(ByVal mName As String, ByVal mLen As Integer, ByVal mDec As Integer, ByVal mSigned As Boolean)
            Name = mName : Len = mLen : Dec = mDec : Signed = mSigned
        End Sub
    End Class

    Private Function Items(ByVal Kind As Integer) As FHItem()
        Select Case Kind
            Case 1
                Return {New FHItem("A相电压(V)", 2, 1, False), New FHItem("B相电压(V)", 2, 1, False), New FHItem("C相电压(V)", 2, 1, False),
                        New FHItem("A相电流(A)", 3, 3, True), New FHItem("B相电流(A)", 3, 3, True), New FHItem("C相电流(A)", 3, 3, True),
                        New FHItem("频率(Hz)", 2, 2, False)}
            Case 2
                Return {New FHItem("总有功功率(kW)", 3, 4, True), New FHItem("A相有功功率(kW)", 3, 4, True), New FHItem("B相有功功率(kW)", 3, 4, True), New FHItem("C相有功功率(kW)", 3, 4, True),
                        New FHItem("总无功功率(kvar)", 3, 4, True), New FHItem("A相无功功率(kvar)", 3, 4, True), New FHItem("B相无功功率(kvar)", 3, 4, True), New FHItem("C相无功功率(kvar)", 3, 4, True)}
            Case 3
                Return {New FHItem("总功率因数", 2, 3, True), New FHItem("A相功率因数", 2, 3, True), New FHItem("B相功率因数", 2, 3, True), New FHItem("C相功率因数", 2, 3, True)}
            Case Else
                Return {New FHItem("正向有功总电能(kWh)", 4, 2, False), New FHItem("反向有功总电能(kWh)", 4, 2, False),
                        New FHItem("组合无功1总电能(kvarh)", 4, 2, False), New FHItem("组合无功2总电能(kvarh)", 4, 2, False)}
        End Select
    End Function

    Private Sub FrmLoadData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModDriver.FENum = LocalData.OrderFENum
        CmbAddr.DisplayMember = "模块地址"
        CmbAddr.ValueMember = "ID"
        CmbAddr.DataSource = Logic.DataQuery("select * from ModInfo")
        CmbType.Items.Add("第1类 电压、电流、频率")
        CmbType.Items.Add("第2类 有功、无功功率")
        CmbType.Items.Add("第3类 功率因数")
        CmbType.Items.Add("第4类 有功、无功总电能")
        CmbType.SelectedIndex = 0
        DtpStart.Value = Now.Date
    End Sub

    Private Sub BtnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead.Click
        Dim Kind As Integer = CmbType.SelectedIndex + 1
        Dim DI As String = "060" & Kind.ToString & "0001"
        Dim Buf() As Byte = ModDriver.ReadData(CmbAddr.Text, DI, DtpStart.Value.ToString("yyMMddHHmm"), Microsoft.VisualBasic.Right("0" & Hex(NudCount.Value), 2))
        Dim Reply() As Byte
        LblInf.Text = ""
        DataGridView1.DataSource = Nothing
        Application.DoEvents()
        Try
            If Not SerialPortHandle.IsOpen Then SerialPortHandle.Open()
            SerialPortHandle.DiscardInBuffer()
            SerialPortHandle.DiscardOutBuffer()
            SerialPortHandle.Write(Buf, 0, Buf.Length)
            LocalData.AddArr(Buf, True)
            Threading.Thread.Sleep(1500)
            Dim k As Integer = SerialPortHandle.BytesToRead
            If k = 0 Then LblInf.Text = "读取失败（电表无应答）" : Exit Sub
            ReDim Reply(k - 1)
            SerialPortHandle.Read(Reply, 0, k)
            LocalData.AddArr(Reply, False)
        Catch ex As Exception
            MsgBox("串口" & SerialPortHandle.PortName & "打开失败", MsgBoxStyle.OkOnly, "系统信息")
            Exit Sub
        End Try
        Dim Result As DataOut = ModDriver.DataDeal0(Reply)
        If Result Is Nothing OrElse Not Result.IsSuccess Then LblInf.Text = "读取失败（应答帧不正确）" : Exit Sub
        If Result.KZM <> &H91 Then LblInf.Text = "读取失败：" & Result.ErrorInfo : Exit Sub
        LblInf.Text = "读取成功：" & ShowRecords(Kind, Result.Data).ToString & "条记录"
    End Sub

    ''' <summary>
    ''' Splits the record block into rows: 时间 (YYMMDDhhmm, low byte first) and this class's items,
    ''' BCD low byte first, the top bit of a signed item's high byte being its sign.
    ''' </summary>
    Private Function ShowRecords(ByVal Kind As Integer, ByVal Data() As Byte) As Integer
        Dim Its() As FHItem = Items(Kind)
        Dim Size As Integer = 5
        Dim Table As New DataTable
        Table.Columns.Add("时间")
        For Each It As FHItem In Its
            Table.Columns.Add(It.Name)
            Size += It.Len
        Next
        Dim Pos As Integer = 0
        Do While Pos + Size <= Data.Length
            Dim Row As DataRow = Table.NewRow
            Dim T As String = ""
            For m As Integer = 4 To 0 Step -1
                T &= Microsoft.VisualBasic.Right("0" & Hex(Data(Pos + m)), 2)
            Next
            Row("时间") = "20" & Mid(T, 1, 2) & "-" & Mid(T, 3, 2) & "-" & Mid(T, 5, 2) & " " & Mid(T, 7, 2) & ":" & Mid(T, 9, 2)
            Pos += 5
            For Each It As FHItem In Its
                Dim Tmp As String = ""
                Dim Sign As Integer = 1
                For m As Integer = It.Len - 1 To 0 Step -1
                    Dim B As Integer = Data(Pos + m)
                    If m = It.Len - 1 And It.Signed And B > 127 Then Sign = -1 : B = B And 127
                    Tmp &= Microsoft.VisualBasic.Right("0" & Hex(B), 2)
                Next
                Row(It.Name) = (Sign * Val(Tmp) / (10 ^ It.Dec)).ToString
                Pos += It.Len
            Next
            Table.Rows.Add(Row)
        Loop
        DataGridView1.DataSource = Table
        Return Table.Rows.Count
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
