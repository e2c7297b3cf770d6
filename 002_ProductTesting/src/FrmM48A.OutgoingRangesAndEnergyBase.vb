' These handlers on a meter-test form send one command frame at a time to a device. The commands
' are clear energy, read or set the outgoing current ranges, read or set the four
' multiply-by-ratio flags, and read energy data. Each handler asks Modbus48, or the DTSD208
' driver, for a frame built from the address in CmbDtAddr, passes it to LocalData.AddArr, and
' writes it over the serial port, UDP or TCP, as picked in CmbCommModel. Grid edits are gathered
' into the OutIHsh and OutBBhsh hashtables keyed by channel. EditDT writes the current-range edits
' into the 量程变比48 table through LogicLL, and BtnSetI then re-reads that table to build its frame,
' so a range set needs the edits or the all-same value to be in place first.
Imports System.IO.Ports
Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a password, then builds a clear-energy frame for one of two module types and sends
    ''' it on the chosen link.
    ''' </summary>
    Private Sub BtnClearDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim retVal
            retVal = InputBox("请正确输入密码：", "密码输入", "")
            ' Only the two accepted spellings go on; any other input, including the empty string
            ' InputBox returns on Cancel, leaves before a frame is built or sent.
            If (retVal = "YOUR_PASSWORD") Or (retVal = "your_password") Then
            Else
                Exit Sub
            End If
            Dim bytSend() As Byte
            Dim mModName As String = LocalData.EquipData.ModName.Trim
            ' Only these module names build a clear frame here.
            If mModName = "LCDGDTSD208" Then
                Dim dt As New MIVOTIX_DTSD208Driver()
                Dim Dtmv As New MIVOTIX_DTSD208Driver.ModuleValue
                ' Val turns non-numeric address text into 0, so a blank address box still yields a
                ' frame for address 0.
                bytSend = dt.ClearDN(Val(CmbDtAddr.Text))
            ElseIf mModName = "LCPDM48A" Then
                Dim m48 As New Modbus48
                bytSend = m48.ClearElec(Val(CmbDtAddr.Text))
            End If
            ' Every handler in this file hands its frame to LocalData.AddArr before using any
            ' link.
            LocalData.AddArr(bytSend, True)
            ' Transport is chosen by the combo text; text matching none of the three cases falls
            ' through and nothing is sent, with no error.
            Select Case CmbCommModel.Text
                Case "串口"
                    ' TxtPause holds seconds and mWaitValue is set in milliseconds, so "0.5" gives
                    ' 500 and non-numeric text gives 0.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing, so bytes left from an earlier
                    ' exchange are not read as the reply to this frame.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bytSend, 0, bytSend.Length)
                    TL2.Text = "通讯状态: 正在清除电能..."
                Case "UDP"
                    ' UDP is given the numeric Val of SelectedID, while TCP is given SelectedID
                    ' unchanged.
                    UDP.Send(Val(SelectedID), bytSend)
                Case "TCP"
                    TCP.Send(SelectedID, bytSend)
            End Select
        Catch ex As Exception
            ' When the serial link is selected and its port is closed, the exception is reported
            ' as a closed port and is not logged.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            ' Any other failure is logged with the module name, the operation's label, the message
            ' and the current time, and no dialog is shown.
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "清除电能 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    Private Sub BtnReadI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadI.Click
        ' Pending per-channel edits and the grid binding are dropped before a new read, so edits
        ' made against earlier values are not applied by the next BtnSetI.
        If Not OutIHsh Is Nothing Then
            OutIHsh.Clear()
        End If
        DataGridView1.DataSource = Nothing
        Try
            ' The command name is stored in shared LocalData before sending; BtnReadDND and the
            ' set handlers leave it unchanged, so it keeps whatever an earlier handler stored.
            LocalData.CommandName = "读出线电流量程"
            Dim mModName As String = LocalData.EquipData.ModName.Trim
            If mModName = "LCPDM48A" Then
                Dim m48 As New Modbus48()
                ' Only LCPDM48A builds and sends a frame here; for any other module the handler
                ' does nothing.
                Dim bytSend() As Byte = m48.SearchSingleCmd(Val(CmbDtAddr.Text))
                LocalData.AddArr(bytSend, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(bytSend, 0, bytSend.Length)
                        TL2.Text = "通讯状态: 正在读取出线电流量程..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), bytSend)
                    Case "TCP"
                        TCP.Send(SelectedID, bytSend)
                End Select
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取出线电流量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
    Private Sub BtnSetI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetI.Click
        ' There are two modes: with ChkAllI checked, every channel gets the value in TxtOutI,
        ' otherwise only the cells recorded in OutIHsh by DataGridView1_CellEndEdit are written.
        If ChkAllI.Checked = True Then
            If TxtOutI.Text.Trim = "" Then
                MessageBox.Show("请输入需要设置的电流量程")
                Exit Sub
            End If
            ' The single value is saved to every row, and the per-channel edits are then discarded
            ' because that value overrides them.
            Call EditDT(DataGridView1, "电流量程", OutIHsh, True, TxtOutI.Text.Trim)
            If Not OutIHsh Is Nothing Then
                OutIHsh.Clear()
            End If
        Else
            ' With no recorded edits the user must confirm, and the table is then sent as it
            ' already stands.
            If OutIHsh.Count = 0 Then
                If MsgBox("未做任何更改，是否继续设置？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            Call EditDT(DataGridView1, "电流量程", OutIHsh, False, "")
        End If
        Try
            Dim bytSend() As Byte
            Dim mModName As String = LocalData.EquipData.ModName.Trim
            If mModName = "LCPDM48A" Then
                Dim m48 As New Modbus48()
                Dim md48 As New Modbus48.ModuleValue()
                ' The table is read again after EditDT has saved it, so the frame carries the
                ' saved values rather than what the grid shows.
                Dim SQLString As String = "select * from 量程变比48"
                LogicLL = New WorkLogic() '实例化电压逻辑
                Dim dtb As DataTable = LogicLL.GetDataTable(SQLString)
                If dtb.Rows.Count > 0 Then
                    For i = 0 To dtb.Rows.Count - 1
                        ' Row order gives the channel index and each range is scaled by ten, so a
                        ' stored "5" becomes "50" in OutI(i) and "2.5" becomes "25".
                        md48.OutI(i) = (Val(dtb.Rows(i)("电流量程")) * 10).ToString.Trim
                    Next i
                End If
                bytSend = m48.SetOutI(Val(CmbDtAddr.Text), md48)
            End If
            LocalData.AddArr(bytSend, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bytSend, 0, bytSend.Length)
                    TL2.Text = "通讯状态: 正在设置出线电流量程..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bytSend)
                Case "TCP"
                    TCP.Send(SelectedID, bytSend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置出线电流量程 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
        ' Reached after a send or a logged error; the closed-port branch exits first, so in that
        ' case the pending edits survive.
        If Not OutIHsh Is Nothing Then
            OutIHsh.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Writes the edits into column Cname of 量程变比48, saves the table through LogicLL, and rebinds
    ''' GV to a copy, so later grid edits do not touch the saved table object.
    ''' </summary>
    Private Function EditDT(ByVal GV As DataGridView, ByVal Cname As String, ByVal Hsh As Hashtable, ByVal IsSame As Boolean, ByVal SameValue As String) As Boolean '更改数据表中的数值,这样就不用直接对文件中的数据表进行读取了
        '参数：
        '     GV---要绑定哪一个表
        '     Cname---要在gridview的哪个列进行修改
        '     Hsh---键值对，如果是“全部设置”的话，它的值可以为SameValue
        '     IsSame---是否全部设置为相同的值
        '     SameValue---设置为相同值时，填入的值
        If IsSame = True Then
            Dim SQLString As String = "select * from 量程变比48"
            Dim dtb As DataTable = LogicLL.GetDataTable(SQLString)
            If dtb.Rows.Count > 0 Then
                For Each row As DataRow In dtb.Rows
                    ' All rows get the same value whether or not they were edited.
                    row(Cname) = SameValue
                Next
                LogicLL.Edit(dtb)
                GV.DataSource = dtb.Copy
            End If
        Else
            ' Rows are matched to edits by their 路数 value against the hashtable keys.
            If Hsh.Count > 0 Then '开始修改数据表中的值
                Dim SQLString As String = "select * from 量程变比48"
                Dim dtb As DataTable = LogicLL.GetDataTable(SQLString)
                If dtb.Rows.Count > 0 Then
                    For Each row As DataRow In dtb.Rows
                        For i = 0 To Hsh.Count - 1
                            ' Hashtable Keys and Values enumerate in matching order, so index i
                            ' pairs each key with its own value; each row scans every key, so the
                            ' cost grows with rows times edits.
                            If row("路数") = Hsh.Keys.Cast(Of Object).ElementAtOrDefault(i) Then
                                '找到与键相同的一行，对其需要修改的那列值进行修改
                                'ElementAtOrDefault(i)用于从Object集合中，按索引i取这个值
                                row(Cname) = Hsh.Values.Cast(Of Object).ElementAtOrDefault(i)
                                ' Stops at the first matching key; keys are unique in a Hashtable,
                                ' so one edit at most applies per row.
                                Exit For
                            End If
                        Next
                    Next
                    LogicLL.Edit(dtb)
                    GV.DataSource = dtb.Copy
                End If
            Else
                ' With no edits, the table and grid are left untouched.
                Return True
            End If
            Return True
        End If
    End Function
    ''' <summary>
    ''' Sets column Cname to Data in every row and saves, without rebinding any grid; it returns
    ''' True even when the table is empty.
    ''' </summary>
    Private Function EditDT(ByVal Cname As String, ByVal Data As String) As Boolean '更改数据表中的数值,这样就不用直接对文件中的数据表进行读取了
        '参数：
        '     Cname---要在gridview的哪个列进行修改

        Dim SQLString As String = "select * from 量程变比48 "
        Dim dtb As DataTable = LogicLL.GetDataTable(SQLString)
        If dtb.Rows.Count > 0 Then
            For Each row As DataRow In dtb.Rows
                row(Cname) = Data
            Next
            LogicLL.Edit(dtb)
        End If
        Return True
    End Function

    ''' <summary>
    ''' TxtOutI can be typed in only while ChkAllI is checked, and BtnSetI reads it only in that
    ''' mode.
    ''' </summary>
    Private Sub ChkAllI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllI.CheckedChanged
        If ChkAllI.Checked = True Then
            TxtOutI.Enabled = True
        Else
            TxtOutI.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same pairing for the ratio value box and its all-same check box.
    ''' </summary>
    Private Sub ChkAllBB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllBB.CheckedChanged
        If ChkAllBB.Checked = True Then
            TxtOutBB.Enabled = True
        Else
            TxtOutBB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the voltage value box and its all-same check box.
    ''' </summary>
    Private Sub ChkAllU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllU.CheckedChanged
        If ChkAllU.Checked = True Then
            TxtOutU.Enabled = True
        Else
            TxtOutU.Enabled = False
        End If
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Shows the FrmMsg form above other windows.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub
    ''' <summary>
    ''' Records an edited current range in OutIHsh, keyed by the channel text in column 0, with the
    ''' value taken from column 1.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim i As Integer = e.RowIndex
        Dim key As String = DataGridView1.Rows(i).Cells(0).Value
        ' A DBNull cell falls through every branch, so nothing is recorded and no colour changes.
        If IsDBNull(DataGridView1.Rows(i).Cells(1).Value) Then
        ElseIf DataGridView1.Rows(i).Cells(1).Value.ToString.Trim = "" Then
            Exit Sub
        ElseIf IsNumeric(DataGridView1.Rows(i).Cells(1).Value) = False Then
            MessageBox.Show("输入格式不正确，请重新输入")
            ' A non-numeric entry is marked orange and is not recorded, so BtnSetI will not send
            ' it.
            DataGridView1.Rows(e.RowIndex).Cells(1).Style.BackColor = Color.Orange
            DataGridView1.EndEdit()
        Else
            ' Pink marks a cell whose value is now pending in OutIHsh.
            DataGridView1.Rows(e.RowIndex).Cells(1).Style.BackColor = Color.LightPink
            Dim Value As String = DataGridView1.Rows(i).Cells(1).Value
            If Not OutIHsh Is Nothing Then
                If OutIHsh.ContainsKey(key) = False Then '如果没有包含该值
                    OutIHsh.Add(key, CDbl(Value))
                Else
                    ' An existing key is removed and re-added, so the last edit per channel wins:
                    ' editing channel 3 to 2.0 and then to 2.5 leaves only 3 → 2.5.
                    OutIHsh.Remove(key)
                    OutIHsh.Add(key, CDbl(Value))
                End If
            Else
                ' The hashtable is created on the first valid edit if nothing has created it yet.
                OutIHsh = New Hashtable
                OutIHsh.Add(key, CDbl(Value))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rules as DataGridView1_CellEndEdit, but it reads column 2 and records into OutBBhsh.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        Dim i As Integer = e.RowIndex
        Dim key As String = DataGridView2.Rows(i).Cells(0).Value
        If IsDBNull(DataGridView2.Rows(i).Cells(2).Value) Then
        ElseIf DataGridView2.Rows(i).Cells(2).Value.ToString.Trim = "" Then
            Exit Sub
        ElseIf IsNumeric(DataGridView2.Rows(i).Cells(2).Value) = False Then
            MessageBox.Show("输入格式不正确，请重新输入")
            DataGridView2.Rows(e.RowIndex).Cells(2).Style.BackColor = Color.Orange
            DataGridView2.EndEdit()
        Else
            DataGridView2.Rows(e.RowIndex).Cells(2).Style.BackColor = Color.LightPink
            Dim Value As String = DataGridView2.Rows(i).Cells(2).Value
            If Not OutBBhsh Is Nothing Then
                If OutBBhsh.ContainsKey(key) = False Then '如果没有包含该值
                    OutBBhsh.Add(key, CDbl(Value))
                Else
                    OutBBhsh.Remove(key)
                    OutBBhsh.Add(key, CDbl(Value))
                End If
            Else
                OutBBhsh = New Hashtable
                OutBBhsh.Add(key, CDbl(Value))
            End If
        End If
    End Sub
    Private Sub BtnReadCBB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadCBB.Click
        Try
            ' Sets the command name, then sends a read of the multiply-by-ratio flags for LCPDM48A
            ' only.
            LocalData.CommandName = "读乘电流变比"
            Dim mModName As String = LocalData.EquipData.ModName.Trim
            If mModName = "LCPDM48A" Then
                Dim m48 As New Modbus48()
                Dim bytSend() As Byte = m48.ReadCBB(Val(CmbDtAddr.Text))
                LocalData.AddArr(bytSend, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(bytSend, 0, bytSend.Length)
                        TL2.Text = "通讯状态: 正在读取参数..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), bytSend)
                    Case "TCP"
                        TCP.Send(SelectedID, bytSend)
                End Select
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取是否乘变比参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetCBB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetCBB.Click
        Try
            Dim bytSend() As Byte
            Dim mModName As String = LocalData.EquipData.ModName.Trim
            If mModName = "LCPDM48A" Then
                Dim m48 As New Modbus48()
                Dim md48 As New Modbus48.ModuleValue()
                Dim i As Integer = 0
                While i <= 3                       '参数
                    ' Check boxes ChkZX0 to ChkZX3 are found by name inside GroupBox2; if one is
                    ' missing, chk is Nothing, and reading Checked throws into the Catch, which
                    ' logs it.
                    Dim chk As CheckBox = GroupBox2.Controls("ChkZX" & (i).ToString.Trim()) 'i从0开始
                    If chk.Checked = True Then
                        ' Flag i follows check box i, so the frame always carries all four flags,
                        ' not only the changed ones.
                        md48.IsCbb(i) = True
                    Else
                        md48.IsCbb(i) = False
                    End If
                    i += 1
                End While
                ' The frame is built only for LCPDM48A.
                bytSend = m48.SetCBB(Val(CmbDtAddr.Text), md48)
            End If
            LocalData.AddArr(bytSend, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bytSend, 0, bytSend.Length)
                    TL2.Text = "通讯状态: 正在设置参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), bytSend)
                Case "TCP"
                    TCP.Send(SelectedID, bytSend)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置乘变比参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnReadDND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        Try
            Dim mModName As String = LocalData.EquipData.ModName.Trim
            If mModName = "LCPDM48A" Then
                Dim m48 As New Modbus48()
                ' Reads energy data; no command name is set here, so the one from an earlier
                ' handler stays.
                Dim bytSend() As Byte = m48.ReadData(Val(CmbDtAddr.Text))
                LocalData.AddArr(bytSend, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(bytSend, 0, bytSend.Length)
                        TL2.Text = "通讯状态: 正在读取参数..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), bytSend)
                    Case "TCP"
                        TCP.Send(SelectedID, bytSend)
                End Select
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "读取电能参数 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

    Private Sub BtnSetDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN.Click
        Try
            Dim mModName As String = LocalData.EquipData.ModName.Trim
            If mModName = "LCPDM48A" Then
                Dim m48 As New Modbus48()
                ' Builds the same ClearElec frame that BtnClearDN sends for LCPDM48A, but with no
                ' password prompt.
                Dim bytSend() As Byte = m48.ClearElec(Val(CmbDtAddr.Text))
                LocalData.AddArr(bytSend, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000
                        LocalData.SerialPort1.DiscardInBuffer()
                        LocalData.SerialPort1.DiscardOutBuffer()
                        LocalData.SerialPort1.Write(bytSend, 0, bytSend.Length)
                        TL2.Text = "通讯状态: 正在进行电能清零..."
                    Case "UDP"
                        UDP.Send(Val(SelectedID), bytSend)
                    Case "TCP"
                        TCP.Send(SelectedID, bytSend)
                End Select
            End If
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "进行电能清零 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub
End Class
