' Lets an operator edit per-channel values in four grids and send Modbus frames to a device. Each
' grid's CellEndEdit handler records numeric edits in a hashtable keyed by channel number
' (OutIHsh, OutBBhsh, OutUhsh, IZeroHsh), replacing any earlier value for that channel.
' BtnSetI_Click writes the current-range edits, or one value for every row, into the 量程变比 table
' through EditDT, then reloads the table to build the frame, and clears OutIHsh afterwards. Every
' send handler picks a frame builder from LocalData.EquipData.ModName (Modbus84, or Modbus60 for
' MODBUS60 and MODBUS30), passes the frame to AddArr, then transmits it over serial, UDP or TCP
' according to CmbCommModel.Text.
Option Explicit On
Imports ProductTesting.Modbus60
Imports ProductTesting.Modbus84


Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    '设置出线电流量程 -查询量程电流、  置位量程电流
    Private Sub BtnSetI_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetI.Click
        Dim buf() As Byte
        Dim xValue As String
        Dim ModbusCom1 As Modbus84
        Dim ModCommon1 As Modbus84.ModuleValue
        Dim ModbusCom2 As Modbus60
        Dim ModCommon2 As Modbus60.ModuleValue

        ' With ChkAllI checked, the TxtOutI value is applied to every row; otherwise only the
        ' cells recorded in OutIHsh are written.
        If ChkAllI.Checked Then
            '赋值所有路数电流
            If TxtOutI.Text.Trim() = "" Then Call MessageBox.Show("请输入需要设置的电流量程") : Exit Sub
            ' With IsSame True, EditDT overwrites 电流量程 in every row of 量程变比, saves through
            ' LogicLL.Edit and rebinds the grid.
            EditDT(DataGridView1, "电流量程", OutIHsh, True, TxtOutI.Text.Trim())
            ' Per-cell edits collected earlier are discarded here because the uniform value has
            ' already replaced every row.
            If Not OutIHsh Is Nothing Then OutIHsh.Clear() '使用一次便清空'
        Else
            ' An empty OutIHsh means no cell was edited; confirming still resends the ranges
            ' already stored in the table.
            If OutIHsh.Count = 0 Then
                If MsgBox("未做任何更改，是否继续设置？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            ' The edits must be saved before the table is read again below, so that the frame
            ' carries the new ranges.
            EditDT(DataGridView1, "电流量程", OutIHsh, False, "")
        End If
        Try
            ' MODBUS84 uses every row of 量程变比; MODBUS60 and MODBUS30 share the Modbus60 builder
            ' and use only rows with 路数 <= 60.
            Dim xMod As String = LocalData.EquipData.ModName.Trim()

            Select Case xMod
                Case "MODBUS84"
                    ModbusCom1 = New Modbus84()
                    ModCommon1 = New Modbus84.ModuleValue()
                    xValue = "select * from 量程变比"
                    ' EditDT above runs against whatever LogicLL already holds; this assignment
                    ' replaces that instance for the query below and for later calls.
                    LogicLL = New WorkLogic()
                    Dim myDt As DataTable = LogicLL.GetDataTable(xValue)
                    If myDt.Rows.Count > 0 Then
                        ' Rows are taken in result order, so row i fills OutI(i) whatever its 路数
                        ' value.
                        For i As Integer = 0 To myDt.Rows.Count - 1
                            ' Val reads the leading number of the cell and gives 0 when there is
                            ' none; a range of 2.5 becomes "25", and 5 becomes "50".
                            ModCommon1.OutI(i) = ((Val(myDt.Rows(i).Item("电流量程"))) * 10).ToString().Trim() '此处值扩大10倍输出，以保证电流数据为小数数据
                        Next

                    End If
                    ' Val turns the address text into a number; text that does not start with
                    ' digits gives address 0.
                    buf = ModbusCom1.SetOutI(Val(CmbDtAddr.Text), ModCommon1)
                Case "MODBUS60", "MODBUS30"
                    ModbusCom2 = New Modbus60()
                    ModCommon2 = New Modbus60.ModuleValue()
                    xValue = "select * from 量程变比 where 路数<=60"
                    LogicLL = New WorkLogic()
                    Dim myDt As DataTable = LogicLL.GetDataTable(xValue)
                    If myDt.Rows.Count > 0 Then
                        For i As Integer = 0 To myDt.Rows.Count - 1
                            ModCommon2.OutI(i) = ((Val(myDt.Rows(i).Item("电流量程"))) * 10).ToString().Trim() '此处值扩大10倍输出，以保证电流数据为小数数据
                        Next

                    End If
                    buf = ModbusCom2.SetOutI(Val(CmbDtAddr.Text), ModCommon2)
            End Select

            ' The frame goes to AddArr before it is transmitted on any transport.
            AddArr(buf, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' TxtPause is scaled by 1000 (1.5 gives 1500); mWaitValue is set only on the
                    ' serial path.
                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000D
                    ' Clearing both buffers keeps leftover bytes from an earlier exchange from
                    ' mixing with the reply to this frame.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(buf, 0, buf.Length)
                    TL2.Text = "通讯状态: 正在设置出线电流量程..."
                Case "UDP"
                    ' UDP takes SelectedID through Val, while TCP receives it unchanged.
                    UDP.Send(Val(SelectedID), buf)
                Case "TCP"
                    TCP.Send(SelectedID, buf)
            End Select

        Catch ex As Exception
            ' When the serial link is selected and its port is closed, only the prompt is shown and nothing is logged.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口") : Exit Sub
            End If
            ' The log line joins the module name, the operation, the exception message and the
            ' current time.
            RecordError(LocalData.EquipData.ModName.Trim() & "设置出线电流量程 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try

        ' Clearing again after the send or the error means the next press without new edits shows
        ' the confirmation prompt.
        If Not OutIHsh Is Nothing Then OutIHsh.Clear() '使用一次便清空
    End Sub
    ''' <summary>
    ''' With IsSame True, every row's Cname column gets SameValue; otherwise each row whose 路数
    ''' matches a key in Hsh gets that key's value, and the other rows keep theirs. The caller
    ''' ignores the Boolean result; only the per-channel branch returns True explicitly.
    ''' </summary>
    Private Function EditDT(ByVal GV As DataGridView, ByVal Cname As String, ByVal Hsh As Hashtable, ByVal IsSame As Boolean, ByVal SameValue As String) As Boolean
        If IsSame Then
            Dim StrMod As String = "select * from 量程变比"
            Dim tb As DataTable = LogicLL.GetDataTable(StrMod)
            If tb.Rows.Count > 0 Then
                For Each R As DataRow In tb.Rows
                    R(Cname) = SameValue
                Next
                LogicLL.Edit(tb)
                ' The grid is bound to a copy, so later grid edits do not change tb.
                GV.DataSource = tb.Copy
            End If
        Else
            '数据不同
            If Hsh.Count > 0 Then
                '赋值不同值
                Dim StrMod As String = "select * from 量程变比"
                Dim tb As DataTable = LogicLL.GetDataTable(StrMod)
                If tb.Rows.Count > 0 Then
                    For Each R As DataRow In tb.Rows
                        ' The inner loop stops at the first key equal to the row's 路数; a channel
                        ' edited twice holds only its latest value, because the edit handlers
                        ' remove the old entry first.
                        For i As Integer = 0 To Hsh.Count - 1
                            If R("路数") = Hsh.Keys(i) Then R(Cname) = Hsh.Values(i) : Exit For
                        Next
                    Next
                    LogicLL.Edit(tb)
                    GV.DataSource = tb.Copy
                End If
            Else
                ' Nothing was recorded, so the table is neither read nor saved.
                Return True
            End If
            Return True
        End If
    End Function
    ''' <summary>
    ''' Sets Cname to Data in every row and saves without touching any grid; it returns True even
    ''' when the table is empty.
    ''' </summary>
    Private Function EditDT(ByVal Cname As String, ByVal Data As String) As Boolean
        Dim StrMod As String = "select * from 量程变比 "
        Dim tb As DataTable = LogicLL.GetDataTable(StrMod)
        If tb.Rows.Count > 0 Then
            For Each R As DataRow In tb.Rows
                R(Cname) = Data
            Next
            LogicLL.Edit(tb)
        End If
        Return True
    End Function


    ''' <summary>
    ''' TxtOutI is enabled only while ChkAllI is checked, the only case in which BtnSetI_Click reads
    ''' it.
    ''' </summary>
    Private Sub ChkAllI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkAllI.CheckedChanged
        If ChkAllI.Checked Then
            TxtOutI.Enabled = True
        Else
            TxtOutI.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enabling rule for TxtOutBB under ChkAllBB.
    ''' </summary>
    Private Sub ChkAllBB_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkAllBB.CheckedChanged
        If ChkAllBB.Checked Then
            TxtOutBB.Enabled = True
        Else
            TxtOutBB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enabling rule for TxtOutU under ChkAllU.
    ''' </summary>
    Private Sub ChkAllU_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkAllU.CheckedChanged
        If ChkAllU.Checked Then
            TxtOutU.Enabled = True
        Else
            TxtOutU.Enabled = False
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' TopMost keeps FrmMsg above this form while it is shown.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    ''' <summary>
    ''' Column 0 holds the channel number used as the key, and column 1 holds the current range. A
    ''' DBNull cell is skipped without any action; a blank cell exits; non-numeric text turns the
    ''' cell orange; a number turns it pink and is recorded in OutIHsh.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        '编辑表格设置出线电流合格参数
        Dim i As Integer = e.RowIndex '行索引
        ' CStr keeps the key a string, so the same channel always maps to the same entry.
        Dim ID As String = CStr(DataGridView1.Rows(i).Cells(0).Value) 'cb序号
        Dim Col = DataGridView1.Rows(i).Cells(1).Value
        If IsDBNull(Col) Then
        ElseIf DataGridView1.Rows(i).Cells(1).Value.ToString().Trim() = "" Then
            Exit Sub
        ElseIf Not IsNumeric(DataGridView1.Rows(i).Cells(1).Value) Then
            MessageBox.Show("输入格式不正确，请重新输入")
            DataGridView1.Rows(e.RowIndex).Cells(1).Style.BackColor = Color.Orange
            DataGridView1.EndEdit()
        Else
            DataGridView1.Rows(e.RowIndex).Cells(1).Style.BackColor = Color.LightPink
            '修改物理--记录下来更新
            Dim ColValue As String = CStr(DataGridView1.Rows(i).Cells(1).Value)

            If OutIHsh Is Nothing = False Then
                ' Remove then Add keeps one entry per channel: editing channel "3" to 5 and then
                ' to 6 leaves 6.
                If OutIHsh.ContainsKey(ID) = False Then
                    ' The value is stored as a Double; EditDT later writes it into the table
                    ' column.
                    OutIHsh.Add(ID, CDbl(ColValue))
                Else
                    OutIHsh.Remove(ID)
                    OutIHsh.Add(ID, CDbl(ColValue))
                End If
            Else
                OutIHsh.Add(ID, CDbl(ColValue))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same validation and recording as DataGridView1, but for the third cell (index 2), stored in
    ''' OutBBhsh.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        Dim i As Integer = e.RowIndex '行索引
        Dim ID As String = CStr(DataGridView2.Rows(i).Cells(0).Value) 'cb序号
        Dim Col = DataGridView2.Rows(i).Cells(2).Value
        If IsDBNull(Col) Then
        ElseIf DataGridView2.Rows(i).Cells(2).Value.ToString().Trim() = "" Then
            Exit Sub
        ElseIf Not IsNumeric(DataGridView2.Rows(i).Cells(2).Value) Then
            MessageBox.Show("输入格式不正确，请重新输入")
            ' Orange marks a rejected entry; the recorded value for that channel, if any, stays as
            ' it was.
            DataGridView2.Rows(e.RowIndex).Cells(2).Style.BackColor = Color.Orange
            DataGridView2.EndEdit()
        Else
            DataGridView2.Rows(e.RowIndex).Cells(2).Style.BackColor = Color.LightPink
            '修改物理--记录下来更新
            Dim ColValue As String = CStr(DataGridView2.Rows(i).Cells(2).Value)

            If OutBBhsh Is Nothing = False Then
                If OutBBhsh.ContainsKey(ID) = False Then
                    OutBBhsh.Add(ID, CDbl(ColValue))
                Else
                    OutBBhsh.Remove(ID)
                    OutBBhsh.Add(ID, CDbl(ColValue))
                End If
            Else
                OutBBhsh.Add(ID, CDbl(ColValue))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same validation and recording for the fourth cell (index 3), stored in OutUhsh.
    ''' </summary>
    Private Sub DataGridView3_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEndEdit
        '编辑表格设置出线电压合格参数
        Dim i As Integer = e.RowIndex '行索引
        Dim ID As String = CStr(DataGridView3.Rows(i).Cells(0).Value) 'cb序号
        Dim Col = DataGridView3.Rows(i).Cells(3).Value
        If IsDBNull(Col) Then
        ElseIf DataGridView3.Rows(i).Cells(3).Value.ToString().Trim() = "" Then
            Exit Sub
        ElseIf Not IsNumeric(DataGridView3.Rows(i).Cells(3).Value) Then
            MessageBox.Show("输入格式不正确，请重新输入")
            DataGridView3.Rows(e.RowIndex).Cells(3).Style.BackColor = Color.Orange
            DataGridView3.EndEdit()
        Else
            DataGridView3.Rows(e.RowIndex).Cells(3).Style.BackColor = Color.LightPink
            '修改物理--记录下来更新
            Dim ColValue As String = CStr(DataGridView3.Rows(i).Cells(3).Value)

            If OutUhsh Is Nothing = False Then
                If OutUhsh.ContainsKey(ID) = False Then
                    OutUhsh.Add(ID, CDbl(ColValue))
                Else
                    OutUhsh.Remove(ID)
                    OutUhsh.Add(ID, CDbl(ColValue))
                End If
            Else
                OutUhsh.Add(ID, CDbl(ColValue))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validation and recording for the fifth cell (index 4), stored in IZeroHsh.
    ''' </summary>
    Private Sub DataGridView4_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellEndEdit

        Dim vInt As Integer = e.RowIndex '行索引
        Dim ID As String = CStr(DataGridView4.Rows(vInt).Cells(0).Value) 'cb序号
        Dim Col = DataGridView4.Rows(vInt).Cells(4).Value
        If IsDBNull(Col) Then
        ElseIf DataGridView4.Rows(vInt).Cells(4).Value.ToString().Trim() = "" Then
            Exit Sub
        ElseIf Not IsNumeric(DataGridView4.Rows(vInt).Cells(4).Value) Then
            MessageBox.Show("输入格式不正确，请重新输入")
            DataGridView4.Rows(e.RowIndex).Cells(4).Style.BackColor = Color.Orange
            DataGridView4.EndEdit()
        Else
            DataGridView4.Rows(e.RowIndex).Cells(4).Style.BackColor = Color.LightPink
            '修改物理--记录下来更新
            Dim ColValue As String = CStr(DataGridView4.Rows(vInt).Cells(4).Value)
            '零序电流检查
            If IZeroHsh Is Nothing = False Then
                If IZeroHsh.ContainsKey(ID) = False Then
                    IZeroHsh.Add(ID, CDbl(ColValue))
                Else
                    IZeroHsh.Remove(ID)
                    IZeroHsh.Add(ID, CDbl(ColValue))
                End If
            Else
                IZeroHsh.Add(ID, CDbl(ColValue))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends a read request for the multiply-by-ratio settings; unlike the other send handlers
    ''' here, it first sets LocalData.CommandName.
    ''' </summary>
    Private Sub BtnReadCBB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReadCBB.Click
        Dim buf() As Byte
        Try
            LocalData.CommandName = "读乘电流变比"
            Dim xMod As String = LocalData.EquipData.ModName.Trim()
            Select Case xMod
                Case "MODBUS84"
                    ' Both builders take the same address argument; the module name decides which
                    ' frame layout is produced.
                    Dim ModbusCom As Modbus84 = New Modbus84()
                    buf = ModbusCom.ReadCBB(Val(CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim ModbusCom As Modbus60 = New Modbus60
                    buf = ModbusCom.ReadCBB(Val(CmbDtAddr.Text))
            End Select

            AddArr(buf, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000D
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(buf, 0, buf.Length)
                    TL2.Text = "通讯状态: 正在读取参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), buf)
                Case "TCP"
                    TCP.Send(SelectedID, buf)
            End Select

        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口") : Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim() & "读取是否乘变比参数 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub


    ''' <summary>
    ''' Builds a set frame from four check boxes, ChkZX0 to ChkZX3 in GroupBox2, mapped in order to
    ''' IsCbb(0) to IsCbb(3).
    ''' </summary>
    Private Sub BtnSetCBB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetCBB.Click
        Dim buf() As Byte
        Try
            Dim xMod As String = LocalData.EquipData.ModName.Trim()
            Select Case xMod
                Case "MODBUS84"
                    Dim ModbusCom As Modbus84 = New Modbus84()
                    Dim ModCommon As Modbus84.ModuleValue = New Modbus84.ModuleValue()
                    For n = 0 To 3
                        ' The box is found by name inside GroupBox2.Controls; a name that is not
                        ' there gives Nothing, and reading Checked then throws into the Catch
                        ' block.
                        Dim ChkCtr As CheckBox = CType(GroupBox2.Controls.Item("ChkZX" & n.ToString().Trim()), CheckBox)
                        ' Each flag is set explicitly, so unchecked boxes send False rather than
                        ' keeping a default.
                        If ChkCtr.Checked Then ModCommon.IsCbb(n) = True Else ModCommon.IsCbb(n) = False
                    Next
                    buf = ModbusCom.SetCBB(Val(CmbDtAddr.Text), ModCommon)
                Case "MODBUS60", "MODBUS30"
                    Dim ModbusCom As Modbus60 = New Modbus60
                    Dim ModCommon As Modbus60.ModuleValue = New Modbus60.ModuleValue()
                    For n = 0 To 3
                        Dim ChkCtr As CheckBox = CType(GroupBox2.Controls.Item("ChkZX" & n.ToString().Trim()), CheckBox)
                        If ChkCtr.Checked Then ModCommon.IsCbb(n) = True Else ModCommon.IsCbb(n) = False
                    Next
                    buf = ModbusCom.SetCBB(Val(CmbDtAddr.Text), ModCommon)
            End Select

            AddArr(buf, True)
            ' The transport dispatch matches the other send handlers: serial clears both buffers
            ' and writes the whole frame, while UDP and TCP address the device by SelectedID.
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000D
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(buf, 0, buf.Length)
                    TL2.Text = "通讯状态: 正在设置参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), buf)
                Case "TCP"
                    TCP.Send(SelectedID, buf)
            End Select


        Catch ex As Exception
            ' A closed serial port shows a prompt and exits, so nothing is recorded for that case.
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口") : Exit Sub
            End If
            RecordError(LocalData.EquipData.ModName.Trim() & "设置乘变比参数 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Sends a ReadData request to the selected address; the reply is not handled in this method.
    ''' </summary>
    Private Sub BtnReadDND_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        '读取计数参数
        Dim buf() As Byte
        Try
            Dim xMod As String = LocalData.EquipData.ModName.Trim()
            Select Case xMod
                Case "MODBUS84"
                    Dim ModbusCom As Modbus84 = New Modbus84()
                    ' ReadData takes only the address; no ModuleValue is needed for a read.
                    buf = ModbusCom.ReadData(Val(CmbDtAddr.Text))
                Case "MODBUS60", "MODBUS30"
                    Dim ModbusCom As Modbus60 = New Modbus60
                    buf = ModbusCom.ReadData(Val(CmbDtAddr.Text))
            End Select

            AddArr(buf, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000D
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(buf, 0, buf.Length)
                    TL2.Text = "通讯状态: 正在读取参数..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), buf)
                Case "TCP"
                    TCP.Send(SelectedID, buf)
            End Select


        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso Not SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口") : Exit Sub
            End If
            ' The log text names the operation as reading energy parameters, together with the
            ' module name and time.
            RecordError(LocalData.EquipData.ModName.Trim() & "读取电能参数 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub
End Class
