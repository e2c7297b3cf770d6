' Event handlers of the Frm48 form that build MODBUS48 command frames and send them to a device:
' reading and setting outgoing current ranges, reading outgoing ratios, reading and setting the
' multiply-by-ratio flags, and reading or clearing energy. Each handler gets a frame from a new
' Modbus48 instance, passes it to LocalData.AddArr, then sends it by serial port, UDP or TCP
' depending on CmbCommModel. These handlers only send; nothing here reads a reply. Grid edits are
' collected in the OutIHsh and OutBBhsh hashtables, keyed by each row's first cell. Setting
' current ranges first writes the staged or uniform values into the 量程变比48 table, then reads every
' row back to build the frame.
Imports System.Threading.Thread
Imports Aspose.Cells


Partial Public Class Frm48
    Inherits System.Windows.Forms.Form

#Region "出线电流量程"

    ''' <summary>
    ''' Reads the outgoing current ranges, starting from an empty state so that no edits from an
    ''' earlier read stay staged.
    ''' </summary>
    Private Sub BtnReadI_Click(sender As Object, e As EventArgs) Handles BtnReadI.Click

        If OutIHsh IsNot Nothing Then OutIHsh.Clear()

        ' Unbinds the grid, so it stays empty until the table is bound again.
        DataGridView1.DataSource = Nothing

        Try

            ' Stores which command is in flight in shared LocalData; the energy read and energy
            ' clear handlers below do not set it.
            LocalData.CommandName = "读出线电流量程"

            ' Only a module name of "MODBUS48" produces and sends a frame; any other name does
            ' nothing.
            Select Case LocalData.EquipData.ModName.Trim

                Case "MODBUS48"

                    Dim LL As New Modbus48

                    ' Val turns non-numeric address text into 0 instead of throwing.
                    Dim CmdArr() As Byte = LL.SearchSingleCmd(Val(CmbDtAddr.Text))
                    LocalData.AddArr(CmdArr, True)

                    Select Case CmbCommModel.Text

                        Case "串口"

                            ' TxtPause holds seconds and is converted to milliseconds, so "1.5"
                            ' gives 1500.
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            ' Clears both buffers before writing, so bytes left over from an
                            ' earlier exchange are not mixed with this command's reply.
                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(CmdArr, 0, CmdArr.Length)

                            TL2.Text = "通讯状态: 正在读取出线电流量程..."
                        Case "UDP"

                            ' UDP passes the ID through Val, while TCP uses CLng directly; CLng
                            ' throws on non-numeric text, and that exception is caught and logged
                            ' below.
                            UDP.Send(CLng(Val(SelectedID)), CmdArr)

                        Case "TCP"

                            TCP.Send(CLng(SelectedID), CmdArr)

                    End Select
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, any error shows this prompt and is not logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' The log entry joins the module name, the action, the exception message and the
            ' current time.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取出线电流量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Two modes: with ChkAllI checked, one value from TxtOutI is applied to every row; otherwise
    ''' only the rows staged in OutIHsh are written. Either way, the frame is built from the whole
    ''' table afterwards.
    ''' </summary>
    Private Sub BtnSetI_Click(sender As Object, e As EventArgs) Handles BtnSetI.Click
        If ChkAllI.Checked Then

            ' An empty value stops the handler before any database write or send.
            If TxtOutI.Text.Trim = "" Then MessageBox.Show("请输入需要设置的电流量程") : Return

            '先更新数据库
            EditDT(DataGridView1, "电流量程", OutIHsh, True, TxtOutI.Text.Trim)

            ' Staged per-row edits are discarded because the uniform value replaces them.
            If OutIHsh IsNot Nothing Then OutIHsh.Clear()
        Else
            ' With nothing staged, the user must confirm; answering No cancels before anything is
            ' sent, and Yes resends the values already in the table.
            If OutIHsh.Count = 0 Then
                If MsgBox("未做任何更改，是否继续设置？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return
            End If

            ' Writes only the rows whose 路数 matches a staged key.
            EditDT(DataGridView1, "电流量程", OutIHsh, False, "")

        End If

        Try
            Dim CmdArr() As Byte

            Select Case LocalData.EquipData.ModName.Trim

                Case "MODBUS48"

                    Dim LL As New Modbus48
                    Dim values As New Modbus48.ModuleValue

                    ' Reads the table again after EditDT, so the frame holds the values just
                    ' saved, not the grid contents.
                    Dim sql As String = "select * from 量程变比48"
                    LogicLL = New WorkLogic
                    Dim DT As DataTable = LogicLL.GetDataTable(sql)

                    If DT.Rows.Count > 0 Then
                        For i As Integer = 0 To DT.Rows.Count - 1
                            ' Row i becomes channel i. Each range is multiplied by 10 and stored
                            ' as text, so a range of 5 becomes "50" and 2.5 becomes "25".
                            values.OutI(i) = (Val(DT.Rows(i)("电流量程")) * 10).ToString.Trim
                        Next
                    End If

                    ' Modbus48.SetOutI packs the device address and the scaled ranges into one
                    ' frame.
                    CmdArr = LL.SetOutI(Val(CmbDtAddr.Text), values)

            End Select

            ' AddArr receives every frame before it is sent, here and in each handler below.
            LocalData.AddArr(CmdArr, True)
            '发送命令
            Select Case CmbCommModel.Text
                Case "串口"

                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CmdArr, 0, CmdArr.Length)

                    TL2.Text = "通讯状态: 正在设置出线电流量程..."
                Case "UDP"

                    '得到回复码
                    UDP.Send(CLng(Val(SelectedID)), CmdArr)

                Case "TCP"

                    TCP.Send(CLng(SelectedID), CmdArr)

            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置出线电流量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

        ' Staged edits are cleared after the attempt even if the send failed, so they must be
        ' entered again to retry.
        If OutIHsh IsNot Nothing Then OutIHsh.Clear()

    End Sub

    ''' <summary>
    ''' Updates column Cname in every row of 量程变比48, saves the table through LogicLL.Edit, and binds
    ''' a copy of it to GV. With IsSame, every row gets SameValue. Otherwise, each row whose 路数
    ''' equals a key in Hsh gets that key's value. The IsSame branch ends without a Return and so
    ''' yields False.
    ''' </summary>
    Private Function EditDT(GV As DataGridView, Cname As String, Hsh As Hashtable, IsSame As Boolean, SameValue As String) As Boolean
        If IsSame Then

            Dim sql As String = "select * from 量程变比48"
            Dim DT As DataTable = LogicLL.GetDataTable(sql)
            If DT.Rows.Count > 0 Then
                For Each row As DataRow In DT.Rows
                    row(Cname) = SameValue
                Next
                LogicLL.Edit(DT)
                ' The grid is bound to a copy, so later grid edits do not touch the DataTable that
                ' was just saved.
                GV.DataSource = DT.Copy
            End If
        Else

            ' With no staged keys, nothing is read or saved and the grid is left as it is.
            If Hsh.Count > 0 Then

                Dim sql As String = "select * from 量程变比48"
                Dim DT As DataTable = LogicLL.GetDataTable(sql)
                If DT.Rows.Count > 0 Then
                    For Each row As DataRow In DT.Rows
                        For i As Integer = 0 To Hsh.Count - 1
                            ' A row takes the value of the first matching key and then stops
                            ' searching; rows with no matching key keep their stored value.
                            If row("路数") = Hsh.Keys(i) Then
                                row(Cname) = Hsh.Values(i)
                                Exit For
                            End If
                        Next
                    Next
                    LogicLL.Edit(DT)
                    GV.DataSource = DT.Copy
                End If
            Else
                Return True
            End If

            Return True
        End If

    End Function

    ''' <summary>
    ''' Sets column Cname to Data in every row and saves; unlike the other overload, it does not
    ''' rebind any grid.
    ''' </summary>
    Private Function EditDT(Cname As String, Data As String) As Boolean

        Dim sql As String = "select * from 量程变比48 "
        Dim DT As DataTable = LogicLL.GetDataTable(sql)
        If DT.Rows.Count > 0 Then
            For Each row As DataRow In DT.Rows
                row(Cname) = Data
            Next
            LogicLL.Edit(DT)
        End If

        Return True

    End Function

#End Region

#Region "出线改变量程关联操作"

    '出线电流全部使用修改
    Private Sub ChkAllI_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAllI.CheckedChanged
        ' TxtOutI is editable only while the "apply to all" box is checked; the ratio and voltage
        ' boxes below follow the same rule.
        If Me.ChkAllI.Checked Then
            Me.TxtOutI.Enabled = True
        Else
            Me.TxtOutI.Enabled = False
        End If
    End Sub

    '出线变比全部使用修改
    Private Sub ChkAllBB_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAllBB.CheckedChanged
        If Me.ChkAllBB.Checked Then
            Me.TxtOutBB.Enabled = True
        Else
            Me.TxtOutBB.Enabled = False
        End If
    End Sub

    Private Sub ChkAllU_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAllU.CheckedChanged
        If Me.ChkAllU.Checked Then
            Me.TxtOutU.Enabled = True
        Else
            Me.TxtOutU.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows FrmMsg above other windows.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        My.Forms.FrmMsg.TopMost = True
        My.Forms.FrmMsg.Show()
    End Sub

    ''' <summary>
    ''' Stages an edited current range from column 1 into OutIHsh, keyed by the column 0 text, which
    ''' EditDT later compares with 路数.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim a As Integer = e.RowIndex '行数
        Dim Key As String = CStr(DataGridView1.Rows(a).Cells(0).Value) '参数名称

        ' Blank or DBNull cells are ignored, so clearing a cell leaves any value staged earlier
        ' unchanged.
        If IsDBNull(DataGridView1.Rows(a).Cells(1).Value) Then Exit Sub
        If DataGridView1.Rows(a).Cells(1).Value.ToString.Trim = "" Then Exit Sub

        ' A non-numeric entry turns the cell orange and is not staged.
        If Not IsNumeric(DataGridView1.Rows(a).Cells(1).Value) Then
            MessageBox.Show("输入格式不正确，请重新输入")
            DataGridView1.Rows(e.RowIndex).Cells(1).Style.BackColor = Color.Orange
            DataGridView1.EndEdit()
            Exit Sub
        End If

        ' Pink marks a cell whose value is staged for the next set.
        DataGridView1.Rows(e.RowIndex).Cells(1).Style.BackColor = Color.LightPink
        Dim Value As String = CStr(DataGridView1.Rows(a).Cells(1).Value)

        If OutIHsh IsNot Nothing Then
            ' Removing and re-adding keeps one entry per key: editing row "1" to 5 and then to 6
            ' leaves only 6 staged.
            If Not OutIHsh.ContainsKey(Key) Then
                OutIHsh.Add(Key, CDbl(Value))
            Else
                OutIHsh.Remove(Key)
                OutIHsh.Add(Key, CDbl(Value))
            End If
        Else
            OutIHsh.Add(Key, CDbl(Value))
        End If


    End Sub


    '变比
    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        ' Same staging as the current grid, but it reads column 2 and stores into OutBBhsh.
        Dim a As Integer = e.RowIndex '行数
        Dim Key As String = CStr(DataGridView2.Rows(a).Cells(0).Value) '参数名称


        If IsDBNull(DataGridView2.Rows(a).Cells(2).Value) Then Exit Sub
        If DataGridView2.Rows(a).Cells(2).Value.ToString.Trim = "" Then Exit Sub


        If Not IsNumeric(DataGridView2.Rows(a).Cells(2).Value) Then
            MessageBox.Show("输入格式不正确，请重新输入")
            DataGridView2.Rows(e.RowIndex).Cells(2).Style.BackColor = Color.Orange
            DataGridView2.EndEdit()
            Exit Sub
        End If

        DataGridView2.Rows(e.RowIndex).Cells(2).Style.BackColor = Color.LightPink
        Dim Value As String = CStr(DataGridView2.Rows(a).Cells(2).Value)


        If OutBBhsh IsNot Nothing Then
            If Not OutBBhsh.ContainsKey(Key) Then
                OutBBhsh.Add(Key, CDbl(Value))
            Else
                OutBBhsh.Remove(Key)
                OutBBhsh.Add(Key, CDbl(Value))
            End If
        Else
            OutBBhsh.Add(Key, CDbl(Value))
        End If

    End Sub

#End Region

#Region "读乘变比参数"
    ''' <summary>
    ''' Sends the frame that reads whether each channel multiplies by its ratio.
    ''' </summary>
    Private Sub BtnReadCBB_Click(sender As Object, e As EventArgs) Handles BtnReadCBB.Click

        Try

            LocalData.CommandName = "读乘电流变比"
            Select Case LocalData.EquipData.ModName.Trim

                Case "MODBUS48"

                    Dim LL As New Modbus48

                    Dim CmdArr() As Byte = LL.ReadCBB(Val(CmbDtAddr.Text))
                    LocalData.AddArr(CmdArr, True)
                    Select Case CmbCommModel.Text

                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(CmdArr, 0, CmdArr.Length)


                            TL2.Text = "通讯状态: 正在读取参数..."
                        Case "UDP"

                            UDP.Send(CLng(Val(SelectedID)), CmdArr)

                        Case "TCP"

                            TCP.Send(CLng(SelectedID), CmdArr)

                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取是否乘变比参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub
#End Region

#Region "设置乘变比参数"
    ''' <summary>
    ''' Sends the multiply-by-ratio flags taken from four check boxes.
    ''' </summary>
    Private Sub BtnSetCBB_Click(sender As Object, e As EventArgs) Handles BtnSetCBB.Click
        Try
            Dim CmdArr() As Byte
            Select Case LocalData.EquipData.ModName.Trim

                Case "MODBUS48"
                    Dim LL As New Modbus48
                    Dim values As New Modbus48.ModuleValue

                    For i As Integer = 0 To 3
                        ' The boxes are found by name, ChkZX0 to ChkZX3 inside GroupBox2. If one
                        ' is missing, CType gives Nothing and the Checked access throws, which is
                        ' caught and logged below.
                        Dim chk As CheckBox = CType(Me.GroupBox2.Controls("ChkZX" & i.ToString.Trim), CheckBox) '设置
                        If chk.Checked = True Then
                            values.IsCbb(i) = True
                        Else
                            values.IsCbb(i) = False
                        End If
                    Next

                    ' Modbus48.SetCBB builds the frame from the four IsCbb flags and the device
                    ' address.
                    CmdArr = LL.SetCBB(Val(CmbDtAddr.Text), values)
            End Select
            LocalData.AddArr(CmdArr, True)
            '发送命令
            Select Case CmbCommModel.Text
                Case "串口"

                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(CmdArr, 0, CmdArr.Length)

                    TL2.Text = "通讯状态: 正在设置参数..."
                Case "UDP"

                    '得到回复码
                    UDP.Send(CLng(Val(SelectedID)), CmdArr)

                Case "TCP"

                    TCP.Send(CLng(SelectedID), CmdArr)

            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置乘变比参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub
#End Region

#Region "读电能"
    ''' <summary>
    ''' Sends the energy read frame. CommandName is left at whatever an earlier handler set.
    ''' </summary>
    Private Sub BtnReadDND_Click(sender As Object, e As EventArgs) Handles BtnReadDND.Click


        Try

            Select Case LocalData.EquipData.ModName.Trim

                Case "MODBUS48"

                    Dim LL As New Modbus48

                    Dim CmdArr() As Byte = LL.ReadData(Val(CmbDtAddr.Text))
                    LocalData.AddArr(CmdArr, True)
                    Select Case CmbCommModel.Text

                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(CmdArr, 0, CmdArr.Length)

                            TL2.Text = "通讯状态: 正在读取参数..."
                        Case "UDP"

                            UDP.Send(CLng(Val(SelectedID)), CmdArr)

                        Case "TCP"

                            TCP.Send(CLng(SelectedID), CmdArr)

                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取电能参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "电能清零"
    ''' <summary>
    ''' Sends the clear-energy frame to the device at the selected address.
    ''' </summary>
    Private Sub BtnSetDN_Click(sender As Object, e As EventArgs) Handles BtnSetDN.Click
        Try

            Select Case LocalData.EquipData.ModName.Trim

                Case "MODBUS48"

                    Dim LL As New Modbus48

                    Dim CmdArr() As Byte = LL.ClearElec(Val(CmbDtAddr.Text))
                    LocalData.AddArr(CmdArr, True)
                    Select Case CmbCommModel.Text

                        Case "串口"
                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(CmdArr, 0, CmdArr.Length)

                            TL2.Text = "通讯状态: 正在进行电能清零..."
                        Case "UDP"

                            UDP.Send(CLng(Val(SelectedID)), CmdArr)

                        Case "TCP"

                            TCP.Send(CLng(SelectedID), CmdArr)

                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "进行电能清零 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
#End Region

#Region "出线变比"

    ''' <summary>
    ''' Reads the outgoing current ratios, clearing staged ratio edits and unbinding DataGridView2
    ''' first, the same way the current-range read does.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If OutBBhsh IsNot Nothing Then OutBBhsh.Clear()

        DataGridView2.DataSource = Nothing

        Try

            LocalData.CommandName = "读出线变比"

            Select Case LocalData.EquipData.ModName.Trim

                Case "MODBUS48"

                    Dim LL As New Modbus48

                    Dim CmdArr() As Byte = LL.ReadOutBB(Val(CmbDtAddr.Text))
                    LocalData.AddArr(CmdArr, True)

                    Select Case CmbCommModel.Text

                        Case "串口"

                            mWaitValue = Val(TxtPause.Text.Trim) * 1000

                            LocalData.SerialPort1.DiscardInBuffer()
                            LocalData.SerialPort1.DiscardOutBuffer()
                            LocalData.SerialPort1.Write(CmdArr, 0, CmdArr.Length)

                            TL2.Text = "通讯状态: 正在读取出线电流变比..."
                        Case "UDP"

                            UDP.Send(CLng(Val(SelectedID)), CmdArr)

                        Case "TCP"

                            TCP.Send(CLng(SelectedID), CmdArr)

                    End Select
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取出线电流变比 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try

    End Sub
#End Region

End Class
