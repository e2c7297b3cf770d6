''' <summary>
''' A dialog that keeps a list of meter module addresses in the ModInfo table and sets up the serial
''' port shared through LocalData.SerialPortHandle. It can also find an unknown meter address by
''' scanning every baud rate and parity, and check each stored address by reading from it. OpenPort
''' copies the combo-box settings into the port and into LocalData, and it must run before any frame
''' is written. After every database change, BindData reloads the grid and ModDriver.FENum. Replies
''' are checked in the same way each time: find the 68h…68h header, compare the byte-sum checksum
''' taken modulo 256, check the control and length bytes, then remove the 33h offset from the data
''' bytes.
''' </summary>
Public Class FrmConnect
    ''' <summary>
    ''' Every ModInfo query and save in this form goes through this instance, except BtnOK, which
    ''' uses its own WorkLogic.
    ''' </summary>
    Dim Logic As New WorkLogic
    Dim ReadAddrThD As System.Threading.Thread
    Dim Sync As New Object
    Dim IsStop As Boolean
    ''' <summary>
    ''' Holds the table last loaded by BindData, which is also the grid's data source.
    ''' </summary>
    Dim ModInfoT As DataTable
    ''' <summary>
    ''' Set from the 编号 cell of the selected grid row.
    ''' </summary>
    Dim WatchID As Integer = 0
    ''' <summary>
    ''' Builds the outgoing frames (ReadAddr, ReadData), and its FENum is set both from ModInfo and
    ''' from CmbCount.
    ''' </summary>
    Dim ModDriver As New WatchDriver
    ''' <summary>
    ''' Fills the combo boxes, loads the grid, then opens the port with the default selections.
    ''' </summary>
    Private Sub FrmConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '这里添加串口号
        Dim arrPortNames As New Collections.ArrayList
        Dim i As Integer, j As Integer
        ' Port names are copied into a list and sorted so that CmbPort shows them in order, and
        ' the first sorted name is selected by default.
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            arrPortNames.Add(My.Computer.Ports.SerialPortNames(i))
        Next
        arrPortNames.Sort()
        For i = 0 To arrPortNames.Count - 1
            CmbPort.Items.Add(arrPortNames(i))
        Next
        If CmbPort.Items.Count > 0 Then CmbPort.SelectedIndex = 0
        '波特率
        CmbBtl.Items.Add("600")
        CmbBtl.Items.Add("1200")
        CmbBtl.Items.Add("2400")
        CmbBtl.Items.Add("4800")
        CmbBtl.Items.Add("9600")
        CmbBtl.Items.Add("19200")
        ' Index 2 selects "2400" as the default baud rate.
        CmbBtl.SelectedIndex = 2
        '格式
        CmbGS.Items.Add("n,8,1(无校验,8位数据位,1位停止位)")
        CmbGS.Items.Add("o,8,1(奇校验,8位数据位,1位停止位)")
        CmbGS.Items.Add("e,8,1(偶校验,8位数据位,1位停止位)")
        ' Index 2 selects even parity, and OpenPort maps this index to Parity.Even.
        CmbGS.SelectedIndex = 2
        '指令个数
        For j = 2 To 4
            CmbCount.Items.Add(CStr(j))
        Next
        ' The items are "2", "3" and "4", so index 2 makes "4" the default count.
        CmbCount.SelectedIndex = 2
        ' BindData runs first so that the grid and ModDriver.FENum are ready before the port
        ' opens.
        BindData()
        OpenPort()

    End Sub
    ''' <summary>
    ''' Handler for received serial data, and it only acts when LocalData.IsGB is False; the bytes
    ''' it reads go to LocalData.AddArr with False, while sent frames elsewhere pass True.
    ''' </summary>
    Private Sub EventReceiveData(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If LocalData.IsGB = False Then
                Dim buf() As Byte
                Dim bytesRead As Integer = 0 '读到的字节数
                ' The 100 ms pause lets the rest of the reply arrive before BytesToRead is
                ' sampled, and both buffers are then discarded so the next exchange starts empty.
                System.Threading.Thread.Sleep(100)
                bytesRead = LocalData.SerialPortHandle.BytesToRead
                ReDim buf(bytesRead)
                LocalData.SerialPortHandle.Read(buf, 0, bytesRead)
                LocalData.AddArr(buf, False)
                LocalData.SerialPortHandle.DiscardInBuffer()
                LocalData.SerialPortHandle.DiscardOutBuffer()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends a CJ188 read command built by LocalData and validates the reply byte by byte. Fec is
    ''' the number of bytes in front of the frame proper, so every index below is shifted by fec.
    ''' Each failure path shows a message box and leaves the function early or sets the result to
    ''' False.
    ''' </summary>
    Private Function SendAddr(ByVal Addr As String, ByVal Modtype As String, ByVal fec As Integer, ByVal Ser As String, ByVal Code As String) As Boolean
        Dim Buf() As Byte  '，发送指令的编码
        Dim ResposeBuf() As Byte  '响应帧的编码

        Dim lenth As Long
        Dim SC As Double
        Dim uSaddr12 As String = ""
        Dim ResposeAgainBuf() As Byte
        Dim frmstart As Integer
        Dim i, k, m As Integer, SAddr As String

        If IsStop = True Then Exit Function
        ' Code is four hex digits, for example "1A2B": the right pair gives Addr5 = 2Bh and the
        ' left pair gives Addr6 = 1Ah. An empty code sends zero for both.
        If Code.Trim = "" Then
            LocalData.Addr5 = 0
            LocalData.Addr6 = 0
        Else
            LocalData.Addr5 = CByte("&H" & Microsoft.VisualBasic.Right(Code, 2))
            LocalData.Addr6 = CByte("&H" & Microsoft.VisualBasic.Left(Code, 2))
        End If
        ' Val("") is 0, so an empty serial becomes "1".
        If Ser.Trim = "" Then
            Ser = Val(Ser) + 1
        End If

        Buf = LocalData.SendReadCommand_CJ188(fec, "&H" & Modtype, Addr, LocalData.Addr5, LocalData.Addr6, 3, 3, "&H81", "&H0A", Ser)
        LocalData.AddArr(Buf, True)
        LocalData.SerialPortHandle.DiscardInBuffer()
        LocalData.SerialPortHandle.DiscardOutBuffer()

        LocalData.SerialPortHandle.Write(Buf, 0, Buf.Length)

        ' A fixed 1.5 s wait stands in for a framed read, so everything received within that
        ' window is taken as a single reply.
        System.Threading.Thread.Sleep(1500)
        lenth = LocalData.SerialPortHandle.BytesToRead
        ' At least 11 + fec bytes are needed before any parsing is attempted.
        If lenth >= 11 + fec Then
            ReDim ResposeBuf(LocalData.SerialPortHandle.BytesToRead - 1)
            LocalData.SerialPortHandle.Read(ResposeBuf, 0, lenth)
            LocalData.AddArr(ResposeBuf, False)

            ReDim ResposeAgainBuf(UBound(ResposeBuf))
            For k = 0 To UBound(ResposeBuf)
                ResposeAgainBuf(k) = ResposeBuf(k)
            Next
            ' The reply is shifted so that it starts at the first FEh byte, which gives index 0 to
            ' that byte.
            frmstart = -1
            For m = 0 To UBound(ResposeAgainBuf)
                If ResposeAgainBuf(m) = &HFE Then
                    frmstart = m
                    Exit For
                End If
            Next

            If frmstart = -1 Then
                MsgBox("操作失败，接收到得数据中没有FE，无法继续处理数据！", MsgBoxStyle.OkOnly)
                Exit Function
            End If

            Erase ResposeBuf
            ReDim ResposeBuf(UBound(ResposeAgainBuf) - frmstart)
            For i = frmstart To UBound(ResposeAgainBuf)
                ResposeBuf(i - frmstart) = ResposeAgainBuf(i)
            Next

            ' After the shift, UBound must reach 15 + fec, which means at least 16 + fec bytes.
            If UBound(ResposeBuf) < 15 + fec Then
                MsgBox("操作失败，接收数据长度不够！", MsgBoxStyle.OkOnly)
                Exit Function
            End If

            ' 104 and 22 are 68h and 16h, the start and end bytes. The module-type byte must match
            ' Modtype, and the length byte must be 3.
            If CInt(ResposeBuf(0 + fec)) = 104 And CInt(ResposeBuf(15 + fec)) = 22 Then
                If ResposeBuf(1 + fec) = Val("&H" & Modtype) Then
                    If ResposeBuf(10 + fec) = 3 Then
                        If ResposeBuf(11 + fec) = 129 And ResposeBuf(12 + fec) = 10 Then
                            ' The checksum is the sum of bytes fec through 13 + fec, modulo 256.
                            ' For example, a sum of 0x2A5 gives A5h, which must equal byte 14 +
                            ' fec.
                            For i = 0 + fec To 13 + fec
                                SC = SC + ResposeBuf(i)
                            Next
                            SC = SC Mod 256
                            If ResposeBuf(14 + fec) = SC Then
                                For i = 8 To 4 Step -1
                                    uSaddr12 = uSaddr12 & Microsoft.VisualBasic.Right("0" & Hex(ResposeBuf(i)), 2)
                                Next
                                LocalData.Addr5 = ResposeBuf(7 + fec)
                                LocalData.Addr6 = ResposeBuf(8 + fec)
                                ' Addr6 is rebuilt before Addr5, matching the order of Code, so
                                ' for the example above SAddr is "1A2B" and can be compared
                                ' directly with the input.
                                SAddr = Microsoft.VisualBasic.Right("00" & Hex(LocalData.Addr6), 2) & Microsoft.VisualBasic.Right("00" & Hex(LocalData.Addr5), 2)
                                If Code.Trim <> "" Then
                                    If Code.Trim <> SAddr.Trim Then
                                        MsgBox("输入的厂家代码与实际读取的厂家代码不符", MsgBoxStyle.OkOnly, "系统信息")
                                        SendAddr = False
                                        Exit Function
                                    End If
                                End If
                                ' Byte 13 + fec holds the serial number that comes back and is
                                ' compared with the one sent.
                                If Ser.Trim <> "" Then
                                    If ResposeBuf(13 + fec) = Ser Then
                                    Else
                                        MsgBox("表连接失败，响应数据的序列号与输入不符！", MsgBoxStyle.OkOnly, "系统信息")
                                        SendAddr = False
                                    End If
                                End If
                            Else
                                MsgBox("表连接失败，响应数据校验和错误！", MsgBoxStyle.OkOnly, "系统信息")
                                SendAddr = False
                            End If
                        Else
                            MsgBox("表连接失败，响应数据标识错误！", MsgBoxStyle.OkOnly, "系统信息")
                            SendAddr = False

                        End If
                    Else
                        MsgBox("表连接失败，响应数据的有效数据长度错误！", MsgBoxStyle.OkOnly, "系统信息")
                        SendAddr = False

                    End If
                Else
                    MsgBox("表连接失败，返回数据中的表类型与实际选择的表类型不符", MsgBoxStyle.OkOnly, "系统提示")
                    SendAddr = False
                End If
            Else
                MsgBox("表连接失败，响应数据起始码错误！", MsgBoxStyle.OkOnly, "系统信息")
                SendAddr = False
            End If

        End If
    End Function
    ''' <summary>
    ''' Resets 通讯标志 to 0 on every ModInfo row, saves the table, refreshes the grid and returns True
    ''' even when the table is empty.
    ''' </summary>
    Private Function SetTX() As Boolean
        Dim SQL As String = "select * from ModInfo"
        Dim TX As DataTable = Logic.GetDataTable(SQL)
        If TX.Rows.Count > 0 Then
            For Each Row As DataRow In TX.Rows
                Row("通讯标志") = 0
            Next
            Logic.Edit(TX)
            BindData()
        End If
        SetTX = True
    End Function

    ''' <summary>
    ''' Closes the shared port if it is open and then reopens it from the combo boxes. The same
    ''' settings are stored in LocalData so that other code can read them.
    ''' </summary>
    Private Sub OpenPort() '打开串口
        If LocalData.SerialPortHandle.IsOpen = True Then
            LocalData.SerialPortHandle.Close()
        End If
        Try
            LocalData.COMID = CmbPort.Text
            LocalData.ComBaundRate = CmbBtl.Text

            LocalData.ComStopBit = IO.Ports.StopBits.One

            With LocalData.SerialPortHandle

                .PortName = CmbPort.Text
                .BaudRate = CmbBtl.Text
                LocalData.ComDataBits = 8
                ' The parity comes from the index of CmbGS, not from its text. Data bits are
                ' always 8 and stop bits are always 1.
                Select Case CmbGS.SelectedIndex
                    Case 0
                        .Parity = IO.Ports.Parity.None
                        .DataBits = 8
                        LocalData.ComCheck = IO.Ports.Parity.None
                        .StopBits = IO.Ports.StopBits.One
                        LocalData.P_Setting = "n,8,1"
                    Case 1
                        .Parity = IO.Ports.Parity.Odd
                        LocalData.ComCheck = IO.Ports.Parity.Odd
                        .DataBits = 8
                        .StopBits = IO.Ports.StopBits.One
                        LocalData.P_Setting = "o,8,1"
                    Case 2
                        .Parity = IO.Ports.Parity.Even
                        LocalData.ComCheck = IO.Ports.Parity.Even
                        .DataBits = 8
                        .StopBits = IO.Ports.StopBits.One
                        LocalData.P_Setting = "e,8,1"
                End Select
            End With
            ' The FE count in CmbCount is stored as LocalData.OrderFENum.
            LocalData.OrderFENum = CInt(CmbCount.Text)
            LocalData.SerialPortHandle.Open()
            LocalData.P_Btl = CmbBtl.Text.Trim
            Dim GS As String = CmbGS.Text
            Dim tmpp() As String = GS.Split("(")
            ' The text before "(" is the short format code, so the result is, for example, "COM3
            ' Opened,2400,e,8,1".
            Dim PortStatus As String = CmbPort.Text.Trim & " Opened," & CmbBtl.Text.Trim & "," & tmpp(0).Trim

        Catch ex As Exception
            ' Any exception, whether from an invalid name or baud rate or from Open itself, ends
            ' up here. The port stays closed, and BtnOK checks for exactly that.
            MsgBox("串口" & CmbPort.Text.Trim & "被占用")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads ModInfo sorted by 模块地址 and binds it to the grid.
    ''' </summary>
    Private Sub BindData()
        Dim SQL As String = "select * from ModInfo order by 模块地址"
        ModInfoT = Logic.DataQuery(SQL)
        ' ModDriver.FENum is taken from the first row only; an empty table leaves the previous
        ' value.
        If ModInfoT.Rows.Count <> 0 Then ModDriver.FENum = Val(ModInfoT.Rows(0)("FE个数"))
        DataGridView1.DataSource = ModInfoT
    End Sub

    ''' <summary>
    ''' Pressing Enter with a non-empty address adds it, just as BtnAdd does.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddr.KeyDown
        If TxtAddr.Text.Trim <> "" AndAlso e.KeyCode = Keys.Enter Then
            BtnAdd_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Applies the current port settings to LocalData, publishes the ModInfo rows as
    ''' LocalData.AddrTable, closes the port and then closes the form.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        '从数据库读取数据
        OpenPort()
        LocalData.AddrTable = Nothing
        ' This copy is replaced further down by a fresh unsorted query, so the final AddrTable
        ' comes from the database rather than from the grid.
        LocalData.AddrTable = DataGridView1.DataSource.copy
        LocalData.FEGB = CInt(CmbCount.Text.Trim)
        ' Both address bytes are set to AAh here.
        LocalData.Addr5 = &HAA
        LocalData.Addr6 = &HAA
        BindData()
        Dim SQL As String = "select * from ModInfo "
        Dim TempATable As DataTable = Logic.DataQuery(SQL)
        LocalData.AddrTable = TempATable.Copy
        ' OpenPort has already stored the settings in LocalData, so closing the port here keeps
        ' them while freeing the device.
        If LocalData.SerialPortHandle.IsOpen = True Then
            LocalData.SerialPortHandle.Close()
        End If
        Me.Close()
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        AddB()
    End Sub

    ''' <summary>
    ''' Adds one address to ModInfo with default protocol and flags. It returns False only when
    ''' validation fails.
    ''' </summary>
    Private Function AddB() As Boolean
        If TxtAddr.Text = "" Then
            MsgBox("地址为空，请重新输入!", vbInformation, "提示")
            Return False
        End If
        If Not (IsNumeric(TxtAddr.Text)) Then
            MsgBox("地址不为数值，请重新输入!", vbInformation, "提示")
            Return False
        End If
        ' The address is left-padded with zeros to 12 digits, so "1234" becomes "000000001234";
        ' for longer input only the rightmost 12 characters are kept.
        Dim WatchAddr As String = Microsoft.VisualBasic.Right("000000000000" & TxtAddr.Text.Trim, 12)
        Dim SQL As String = "select * from ModInfo where 模块地址='" & WatchAddr.Trim & "'"
        Dim ExistsData As DataTable = Logic.GetDataTable(SQL)
        ' An address that already exists is skipped without any message, and the grid is still
        ' refreshed and True is still returned.
        If ExistsData.Rows.Count = 0 Then
            Dim NewRow As DataRow = ExistsData.NewRow
            NewRow("模块地址") = WatchAddr
            NewRow("协议") = "DLT 645-2007"
            NewRow("FE个数") = CmbCount.Text
            NewRow("是否通讯") = RadioButton1.Checked
            NewRow("通讯是否成功") = "false"
            ExistsData.Rows.Add(NewRow)
            Logic.Add(ExistsData)
        End If
        BindData()
        Return True
    End Function

    ''' <summary>
    ''' Deletes the rows whose padded address matches TxtAddr. Unlike add and edit, it does not
    ''' validate the input first.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Dim WatchAddr As String = Microsoft.VisualBasic.Right("000000000000" & TxtAddr.Text.Trim, 12)
        ' Each single quote is doubled so that it stays inside the SQL string literal.
        Dim SQL As String = "select * from ModInfo where 模块地址='" & WatchAddr.Trim.Replace("'", "''") & "'"
        Dim ExistsData As DataTable = Logic.GetDataTable(SQL)
        If Not (ExistsData.Rows.Count = 0) Then

            ' Rows loaded from the database are only marked Deleted, not removed, so the loop over
            ' Rows stays valid and the deletions reach Logic.Delete.
            For Each Row As DataRow In ExistsData.Rows
                Row.Delete()
            Next
            Logic.Delete(ExistsData)
        End If
        BindData()
    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the edit controls. When several rows are selected, the
    ''' last one with a non-null 编号 sets the fields.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Dim RC As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)

        If RC > 0 Then
            For i As Integer = 0 To RC - 1 Step +1
                If Not IsDBNull(DataGridView1.SelectedRows(i).Cells("编号").Value) Then
                    WatchID = DataGridView1.SelectedRows(i).Cells("编号").Value
                    TxtAddr.Text = Trim(DataGridView1.SelectedRows(i).Cells("模块地址").Value)
                    ' A 是否通讯 value of True checks RadioButton1, and anything else unchecks it.
                    If DataGridView1.SelectedRows(i).Cells("是否通讯").Value = True Then
                        RadioButton1.Checked = True
                    Else
                        RadioButton1.Checked = False
                    End If
                    CmbCount.Text = Trim(DataGridView1.SelectedRows(i).Cells("FE个数").Value)

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Updates the stored row for the padded address in TxtAddr. The lookup uses that same address,
    ''' so 模块地址 is rewritten with its current value and only the other fields change.
    ''' </summary>
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If TxtAddr.Text = "" Then
            MsgBox("地址为空，请重新输入!", vbInformation, "提示")
            Return
        End If
        If Not (IsNumeric(TxtAddr.Text)) Then
            MsgBox("地址不为数值，请重新输入!", vbInformation, "提示")
            Return
        End If
        Dim WatchAddr As String = Microsoft.VisualBasic.Right("000000000000" & TxtAddr.Text.Trim, 12)
        Dim SQL As String = "select * from ModInfo where 模块地址='" & WatchAddr & "'"
        Dim ExistsData As DataTable = Logic.GetDataTable(SQL)
        ' An unknown address changes nothing except the grid refresh.
        If ExistsData.Rows.Count > 0 Then
            ExistsData.Rows(0)("模块地址") = WatchAddr
            ExistsData.Rows(0)("协议") = "DLT 645-2007"
            ExistsData.Rows(0)("FE个数") = CmbCount.Text
            ExistsData.Rows(0)("是否通讯") = RadioButton1.Checked
            ExistsData.Rows(0)("通讯是否成功") = "false"
            Logic.Edit(ExistsData)
        End If
        BindData()
    End Sub

    ''' <summary>
    ''' Finds the address of a connected meter by sending the frame from ModDriver.ReadAddr under
    ''' each baud rate and parity until a valid reply comes back.
    ''' </summary>
    Private Sub CmdReadAddr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdReadAddr.Click
        '        @========================================================香飘四溢的广播帧分割线===============================================================
        Dim Buf2(), TradeBuf2() As Byte
        Dim i, k, found As Integer
        Dim SC2 As Double = 0
        Dim addrstr As String
        Dim fcr As System.IO.Ports.Parity
        Dim BaundRate As Integer
        Dim pre As String = ""
        ModDriver.FENum = CInt(CmbCount.Text)
        ' The frame is built once with the FE count from CmbCount and then reused for every
        ' setting.
        Buf2 = ModDriver.ReadAddr
        LabGb.Text = ""
        TxtAddr.Text = ""
        CmdReadAddr.Enabled = False
        ' This tries 6 baud rates times 3 parities, 18 attempts in all, from 600 baud with no
        ' parity up to 19200 baud with even parity.
        For k2 As Integer = 1 To 6
            Select Case k2
                Case 1
                    BaundRate = 600
                Case 2
                    BaundRate = 1200
                Case 3
                    BaundRate = 2400
                Case 4
                    BaundRate = 4800
                Case 5
                    BaundRate = 9600
                Case 6
                    BaundRate = 19200
            End Select
            For k = 1 To 3
                '@                    @
                '@                    @
                If LocalData.SerialPortHandle.IsOpen = True Then
                    LocalData.SerialPortHandle.Close()
                End If
                Select Case k
                    Case 1
                        fcr = IO.Ports.Parity.None
                        pre = "n,8,1(无校验,8位数据位,1位停止位)"
                    Case 2
                        fcr = IO.Ports.Parity.Odd
                        pre = "o,8,1(奇校验,8位数据位,1位停止位)"
                    Case 3
                        fcr = IO.Ports.Parity.Even
                        pre = "e,8,1(偶校验,8位数据位,1位停止位)"
                End Select

                With LocalData.SerialPortHandle
                    .PortName = CmbPort.Text
                    .BaudRate = BaundRate
                    .Parity = fcr
                    .DataBits = 8
                    .StopBits = IO.Ports.StopBits.One
                End With
                ' The combo boxes show each setting as it is tried, so after a success they hold
                ' the setting that answered.
                CmbBtl.Text = BaundRate
                CmbGS.Text = pre
                ' A failure to open stops the whole scan instead of moving on to the next setting.
                Try
                    LocalData.SerialPortHandle.Open()
                Catch ex As Exception
                    LabGb.Text = "读地址失败"
                    CmdReadAddr.Enabled = True
                    Exit Sub
                End Try
                LocalData.SerialPortHandle.DiscardInBuffer()
                LocalData.SerialPortHandle.DiscardOutBuffer()

                LocalData.SerialPortHandle.Write(Buf2, 0, Buf2.Length)

                ' Fewer than 18 bytes after 500 ms means no reply at this setting.
                System.Threading.Thread.Sleep(500)
                found = LocalData.SerialPortHandle.BytesToRead
                SC2 = 0
                If found >= 18 Then
                    ReDim TradeBuf2(found - 1)
                    LocalData.SerialPortHandle.Read(TradeBuf2, 0, found)
                    Dim InBuf() As Byte = TradeBuf2
                    Dim frmstart As Integer = -1
                    ' The frame start is the first position i where both byte i and byte i + 7 are
                    ' 68h. This skips any leading FEh bytes.
                    For i = 0 To UBound(InBuf) - 7
                        If InBuf(i) = &H68 And InBuf(i + 7) = &H68 Then
                            frmstart = i
                            Exit For
                        End If
                    Next
                    If frmstart = -1 Then
                        ' With no frame start found, the next setting is tried.
                        Continue For
                    Else
                        ' Exactly 18 bytes must remain from the frame start: 68h, six address
                        ' bytes, 68h, control, length, six data bytes, checksum and 16h. Any extra
                        ' trailing bytes make the attempt fail.
                        If found - frmstart = 18 Then
                            For i = frmstart To frmstart + 15
                                SC2 = SC2 + InBuf(i)
                            Next
                            ' Bytes 0 to 15 of the frame are summed and masked to 8 bits, and the
                            ' result must equal byte 16.
                            SC2 = SC2 And &HFF
                            If SC2 = InBuf(frmstart + 16) Then
                                ' The control byte must be 93h and the length must be 6.
                                If InBuf(0 + frmstart) = &H68 And InBuf(7 + frmstart) = &H68 And InBuf(8 + frmstart) = &H93 And InBuf(9 + frmstart) = &H6 Then
                                    addrstr = ""
                                    ' The six data bytes are read from last to first, with 33h
                                    ' subtracted from each. For example, 45h becomes "12", and 32h
                                    ' gives -1, whose Hex is "FFFFFFFF", so the result is "FF".
                                    For i = 15 + frmstart To 10 + frmstart Step -1
                                        addrstr = addrstr & Microsoft.VisualBasic.Right("00" & Hex(CInt(InBuf(i)) - &H33), 2)
                                    Next
                                    TxtAddr.Text = addrstr
                                    LabGb.Text = "读地址成功"
                                    CmdReadAddr.Enabled = True
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Next
        ' Reached only when all 18 settings fail. The port is left open at the last setting tried.
        LabGb.Text = "读地址失败"
        CmdReadAddr.Enabled = True
    End Sub

    ''' <summary>
    ''' Tests every stored address. For each row it sends the ModDriver.ReadData request with
    ''' identifier 04000401 and marks 通讯是否成功 True only when a valid reply echoes that address.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim Buf2(), TradeBuf2() As Byte
        Dim i, found As Integer
        Dim SC2 As Double = 0
        Dim addrstr As String

        OpenPort()
        If LocalData.SerialPortHandle.IsOpen = False Then
            Return
        End If

        BtnOK.Enabled = False

        Dim WL As New WorkLogic
        Dim Sql As String = "select * from ModInfo order by 模块地址"
        Dim TTABLE As DataTable = WL.GetDataTable(Sql)
        If TTABLE.Rows.Count > 0 Then
            For Each row As DataRow In TTABLE.Rows
                ' First every row is reset to False and saved, so that a row which gets no answer
                ' stays False.
                row("通讯是否成功") = False
            Next
            WL.Edit(TTABLE)
            ' AcceptChanges makes the reset the baseline, so the results of each row form a
            ' separate set of changes for the second Edit.
            TTABLE.AcceptChanges()
            DataGridView1.DataSource = TTABLE
            Dim DI As String
            For Each row As DataRow In TTABLE.Rows
                DI = "04000401"
                row("通讯是否成功") = False
                Buf2 = ModDriver.ReadData(row("模块地址").ToString, DI)
                LabGb.Text = ""
                TxtAddr.Text = ""
                LocalData.SerialPortHandle.DiscardInBuffer()
                LocalData.SerialPortHandle.DiscardOutBuffer()
                LocalData.SerialPortHandle.Write(Buf2, 0, Buf2.Length)
                ' Each module gets 800 ms to answer, and fewer than 10 bytes counts as no reply.
                System.Threading.Thread.Sleep(800)
                found = LocalData.SerialPortHandle.BytesToRead
                SC2 = 0
                If found >= 10 Then
                    ReDim TradeBuf2(found - 1)
                    LocalData.SerialPortHandle.Read(TradeBuf2, 0, found)
                    Dim InBuf() As Byte = TradeBuf2
                    Dim frmstart As Integer = -1
                    For i = 0 To UBound(InBuf) - 7
                        If InBuf(i) = &H68 And InBuf(i + 7) = &H68 Then
                            frmstart = i
                            Exit For
                        End If
                    Next

                    addrstr = ""
                    ' A read reply is 22 bytes: 68, six address bytes, 68, control, length, four
                    ' identifier bytes, six data bytes, checksum, 16. With no frame start found the
                    ' row stays false.
                    If frmstart <> -1 And found - frmstart = 22 Then
                        SC2 = 0
                        For i = frmstart To frmstart + 19
                            SC2 = SC2 + InBuf(i)
                        Next
                        SC2 = SC2 And &HFF
                        ' Frame bytes 0 to 19 are summed and masked to 8 bits, and the result must
                        ' equal byte 20.
                        If SC2 = InBuf(frmstart + 20) Then
                            ' The control byte must be 91h and the length must be 0Ah.
                            If InBuf(0 + frmstart) = &H68 And InBuf(7 + frmstart) = &H68 And InBuf(8 + frmstart) = &H91 And InBuf(9 + frmstart) = &HA Then
                                addrstr = ""
                                ' Frame bytes 19 down to 14 are read in reverse with 33h removed,
                                ' in the same way as in CmdReadAddr, and the result is compared
                                ' with the row's trimmed address.
                                For i = 19 + frmstart To 14 + frmstart Step -1
                                    addrstr = addrstr & Microsoft.VisualBasic.Right("00" & Hex(CInt(InBuf(i)) - &H33), 2)
                                Next
                                If addrstr = row("模块地址").ToString.Trim Then
                                    row("通讯是否成功") = True
                                End If

                            End If
                        End If
                    End If
                End If
            Next
            ' All the per-row results are saved together after the loop.
            WL.Edit(TTABLE)
        End If
        TTABLE.AcceptChanges()

        DataGridView1.DataSource = TTABLE
        BtnOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Marks every ModInfo row Deleted, passes the table to Logic.Delete and refreshes the grid.
    ''' </summary>
    Private Sub CmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDeleteAll.Click
        Dim SQL As String = "select * from ModInfo "
        Dim ExistsData As DataTable = Logic.GetDataTable(SQL)
        If Not (ExistsData.Rows.Count = 0) Then

            For Each Row As DataRow In ExistsData.Rows
                Row.Delete()
            Next
            Logic.Delete(ExistsData)
        End If
        BindData()
    End Sub
End Class
