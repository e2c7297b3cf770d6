Imports System.IO.Ports

''' <summary>
''' The link, search, gathering, storage, settings and history handlers of the form, and its reply
''' decoder.
''' </summary>
Partial Public Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the serial port's own thread: reads what has arrived and raises ReceiveD.
    ''' </summary>
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            If mIsUpLoad = True Then
                If e.EventType = SerialData.Chars Then  '返回数据类型
                    Delay(mWaitValue)
                    Dim Num As Integer = CType(Com, SerialPort).BytesToRead
                    Dim ComBuf(Num - 1) As Byte
                    CType(Com, SerialPort).Read(ComBuf, 0, ComBuf.Length)
                    RaiseEvent ReceiveD(0, ComBuf)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ChangeComSelectText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

    Private Function AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        Dim Item As ListViewItem
        Dim str As String = ""
        If LV.Items.Count > 0 Then
            For Each LItem As ListViewItem In LV.Items
                For i As Integer = 0 To Hsh.Count - 1
                    If LItem.SubItems(1).Text = Hsh.Keys(i).Trim Then
                        str = Hsh.Values(i).ToString.Trim
                        Dim Values$() = str.Trim.Split(",")
                        If Values.Length > 0 Then
                            If LItem.SubItems.Count > 2 Then
                                For j As Integer = 0 To Values.Length - 1
                                    LItem.SubItems(j + 2).Text = Values(j)
                                Next
                            Else
                                For j As Integer = 0 To Values.Length - 1
                                    LItem.SubItems.Add(Values(j))
                                Next
                            End If
                        End If
                        Exit For
                    End If
                Next
            Next
        Else
            For i As Integer = 0 To Hsh.Count - 1
                Item = New ListViewItem("")
                LV.Items.Add(Item)
                Item.SubItems.Add(Hsh.Keys(i).ToString.Trim)
                str = Hsh.Values(i).ToString.Trim
                Dim NewValues$() = str.Trim.Split(",")
                If NewValues.Length > 0 Then
                    For Each v As String In NewValues
                        Item.SubItems.Add(v)
                    Next
                End If
            Next
            Item = New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add("")
        End If
    End Function

    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        Dim Values$()
        Values = ColStr.Split(",")
        For i As Integer = 0 To Values.Length - 1
            Dim Item As New ListViewItem("")
            LV.Items.Add(Item)
            Item.SubItems.Add(Values(i).Trim)
        Next
        Dim Item1 As New ListViewItem("")
        LV.Items.Add(Item1)
        Item1.SubItems.Add("")
        LV.EndUpdate()
    End Sub

    ''' <summary>
    ''' Auto-detection: sends the address-0 search at every listed baud rate and line setting until
    ''' a reply sets IsFindMod or the stop button sets IsStopSingleSearch.
    ''' </summary>
    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            IsStopSingleSearch = False
            BtnStopZNJC.Enabled = True
            BtnZNJC.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False

            If LocalData.SerialPort1.IsOpen = False Then
                LocalData.SerialPort1.Open()
            End If
            IsFindMod = False

            Dim Cmd() As Byte
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD209", "LCDGDTSD6000"
                    Dim dtinfo As New MIVOTIX_DTSD209Driver
                    Cmd = dtinfo.SearchSingleCmd(0)
            End Select

            AddArr(Cmd, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    Lblinf.Text = "通讯状态: 正在搜索设备..."

                    '自动检测波特率
                    Dim TempArr() As String = LocalData.EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim UartArr() As String = LocalData.EquipData.ModVerfyStrSearch.Trim.Split(";")
                    For i As Integer = 0 To UartArr.Length - 1
                        For j As Integer = 0 To TempArr.Length - 1
                            If IsStopSingleSearch = True Then
                                Exit Sub
                            End If
                            If IsFindMod = False Then
                                LocalData.SerialPort1.Close()
                                LocalData.SerialPort1.BaudRate = TempArr(j).Trim
                                Lblinf.Text = "正在检测:" & TempArr(j).Trim & "," & UartArr(i).Trim
                                Dim Temp1() As String = UartArr(i).Trim.Split(",")
                                Select Case Temp1(0)
                                    Case "n"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.None
                                    Case "e"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Even
                                    Case "o"
                                        LocalData.SerialPort1.Parity = System.IO.Ports.Parity.Odd
                                End Select
                                LocalData.SerialPort1.DataBits = Temp1(1).Trim
                                Select Case Temp1(2)
                                    Case "1"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.One
                                    Case "1.5"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.OnePointFive
                                    Case "2"
                                        LocalData.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                                End Select
                                LocalData.SerialPort1.Open()
                                LocalData.SerialPort1.DiscardInBuffer()
                                LocalData.SerialPort1.DiscardOutBuffer()
                                LocalData.SerialPort1.Write(Cmd, 0, Cmd.Length)
                                LocalData.P_BTL = TempArr(j).Trim
                                LocalData.ComSettings = UartArr(i).Trim
                                If LocalData.P_BTL = 2400 Then
                                    Delay(mWaitValue + 990)
                                ElseIf LocalData.P_BTL = 1200 Then
                                    Delay(mWaitValue + 1700)
                                ElseIf LocalData.P_BTL = 600 Then
                                    Delay(mWaitValue + 2300)
                                Else
                                    Delay(mWaitValue + 530)
                                End If
                            Else
                                Exit Sub
                            End If
                        Next
                    Next
                    If IsFindMod = False Then
                        Delay(2000)
                        If IsFindMod = False Then
                            Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        End If
                    End If
                Case "UDP"
                    UDP.Send(Val(SelectedID), Cmd)
                Case "TCP"
                    TCP.Send(SelectedID, Cmd)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Columns: 1 address, 2 type, 3 U0, 4 I0, 5 Ubb, 6 Ibb.
    ''' </summary>
    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LVAddr.SelectedIndexChanged
        Try
            For i As Integer = 0 To LVAddr.SelectedItems.Count - 1
                SelLItem = LVAddr.SelectedItems.Item(i)
                TxtAddr.Text = SelLItem.SubItems.Item(1).Text.Trim
                TxtU0.Text = SelLItem.SubItems.Item(3).Text.Trim
                TxtI0.Text = SelLItem.SubItems.Item(4).Text.Trim
                TxtUbb.Text = SelLItem.SubItems.Item(5).Text.Trim
                TxtIbb.Text = SelLItem.SubItems.Item(6).Text.Trim
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub








    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        TxtYear.Text = Microsoft.VisualBasic.Right(Now.Year.ToString.Trim(), 2)
        TxtMonth.Text = Microsoft.VisualBasic.Right("00" + Now.Month.ToString.Trim(), 2)
        TxtDay.Text = Microsoft.VisualBasic.Right("00" + Now.Day.ToString.Trim(), 2)
        TxtHour.Text = Microsoft.VisualBasic.Right("00" + Now.Hour.ToString.Trim(), 2)
        TxtMinute.Text = Microsoft.VisualBasic.Right("00" + Now.Minute.ToString.Trim(), 2)
        TxtSecond.Text = Microsoft.VisualBasic.Right("00" + Now.Second.ToString.Trim(), 2)
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        If RadioButton3.Checked = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
    End Sub

    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl2.SelectedIndexChanged
        If TabControl2.SelectedIndex <> 0 Then
            BtnStopGather_Click(sender, e)
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    ''' <summary>
    ''' Sends over the link CmbCommModel names and logs the frame, as SendCmd does in FrmDDSD113.
    ''' </summary>
    Private Sub SendData(ByVal cmd() As Byte)
        LocalData.AddArr(cmd, True)
        Select Case CmbCommModel.Text
            Case "串口"
                mWaitValue = Val(TxtPause.Text.Trim) * 1000
                LocalData.SerialPort1.DiscardInBuffer()
                LocalData.SerialPort1.DiscardOutBuffer()
                LocalData.SerialPort1.Write(cmd, 0, cmd.Length)
            Case "UDP"
                UDP.Send(Val(SelectedID), cmd)
            Case "TCP"
                TCP.Send(SelectedID, cmd)
        End Select
    End Sub

    ''' <summary>
    ''' One request built by Build for the meter in CmbDtAddr; a closed port asks to open it first.
    ''' </summary>
    Private Sub ReadCmd(ByVal StateStr As String, ByVal Build As Func(Of MIVOTIX_DTSD209Driver, Integer, Byte()))
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD209", "LCDGDTSD6000"
                    SendData(Build(New MIVOTIX_DTSD209Driver, Val(CmbDtAddr.Text)))
                    TL2.Text = "通讯状态: 正在" & StateStr & "..."
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Sub
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & StateStr & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Sub

#Region "实时采集"
    ''' <summary>
    ''' Every 6 s: the data read, then the energy read, of the selected meter, or of each listed
    ''' meter in turn when 循环 is checked.
    ''' </summary>
    Private Sub TimReadData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimReadData.Tick
        Try
            If IsStopGather = True Then
                TimReadData.Enabled = False
                Exit Sub
            End If
            If CheckXunHuan.Checked = True Then
                If LoopModNum > UBound(LocalData.ModAddr) Then
                    LoopModNum = 0
                End If
                CmbDtAddr.SelectedIndex = LoopModNum
            Else
                LoopModNum = CmbDtAddr.SelectedIndex
            End If
            LblDCS.Text = "电参数信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            LblDN.Text = "电能信息：" & CStr(ModAddr(LoopModNum)).Trim & "号地址"
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD209", "LCDGDTSD6000"
                    Dim dtinfo As New MIVOTIX_DTSD209Driver
                    CommandName = LocalData.EquipData.ModName.Trim ' as BtnManual: the model tells the decoder the layout
                    SendData(dtinfo.ReadData(ModAddr(LoopModNum)))
                    TL2.Text = "通讯状态: 正在采集电参数..."
                    Delay(mWaitValue + 1000)
                    CommandName = ""
                    SendData(dtinfo.ReadElec(ModAddr(LoopModNum)))
                    TL2.Text = "通讯状态: 正在采集电能..."
                    Delay(mWaitValue + 1000)
            End Select
            If CheckXunHuan.Checked = True Then
                LoopModNum = (LoopModNum + 1) Mod (UBound(LocalData.ModAddr) + 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnStartGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartGather.Click
        BtnManual.Enabled = False
        BtnStartGather.Enabled = False
        BtnStopGather.Enabled = True
        IsStopGather = False
        TimReadData.Enabled = True
        CheckXunHuan.Enabled = False
        BtnQuery.Enabled = False
        GSave.Enabled = False
    End Sub

    Private Sub BtnStopGather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopGather.Click
        BtnManual.Enabled = True
        BtnStartGather.Enabled = True
        BtnStopGather.Enabled = False
        TimReadData.Enabled = False
        IsStopGather = True
        CheckXunHuan.Enabled = True
        BtnQuery.Enabled = True
        GSave.Enabled = True
    End Sub

    Private Sub BtnQuery_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnQuery.LinkClicked
        FrmHis.ShowDialog()
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim dt As DataTable = Logic.GetDataTable("select * from 存储设置 ")
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                If RbtnHour.Checked = True And RbtnMinute.Checked = False Then
                    dr("存储类型") = "小时"
                Else
                    dr("存储类型") = "分钟"
                End If
                dr("存储间隔") = TxtSaveSpan.Text.Trim
            Next
            Logic.Edit(dt)
            MessageBox.Show("存储间隔设置成功！")
        End If
    End Sub

    Private Sub TxtSaveSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSaveSpan.TextChanged
        If Val(TxtSaveSpan.Text) < 1 Then
            TxtSaveSpan.Text = 1
        End If
    End Sub

    Private Sub BtnReadDCSSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDCSSJ.Click
        LocalData.CommandName = LocalData.EquipData.ModName.Trim
        ReadCmd("读取实际值电参数", Function(d, a) d.ReadDataSJ(a))
    End Sub

    Private Sub BtnReadDNSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDNSJ.Click
        LocalData.CommandName = LocalData.EquipData.ModName.Trim
        ReadCmd("读取实际值电能", Function(d, a) d.ReadElecSJ(a))
    End Sub
#End Region

#Region "电能质量和历史"
    Private Sub CmdReadXB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadXB.Click
        ReadCmd("读取谐波", Function(d, a) d.ReadXB1(a))
    End Sub

    Private Sub CmdReadXB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadXB2.Click
        ReadCmd("读取谐波", Function(d, a) d.ReadXB2(a))
    End Sub

    Private Sub ReadLostNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLostNum.Click
        LocalData.CommandName = "读掉电次数"
        ReadCmd("读取掉电次数", Function(d, a) d.ReadLostNum(a))
    End Sub

    ''' <summary>
    ''' Event record n: 11 registers (the 27-byte record DealData reads) from &amp;H2600 + n - 1 (the start register is named nowhere
    ''' in the code; it follows the five freeze blocks below).
    ''' </summary>
    Private Sub CmdReadHisSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadHisSJ.Click
        Dim Num As Integer = Val(CmbHisNum_SJ.Text)
        LvHis_SJ.Items.Clear()
        LocalData.CommandName = "事件记录"
        ReadCmd("读取事件记录", Function(d, a) d.ReadHistory_DayDJ(a, &H2600, Num, 11))
    End Sub

    ''' <summary>
    ''' A new history kind starts an empty list, so its own names fill the rows, and offers the
    ''' record numbers 1 to 100, as CmbHisNum_SJ has them.
    ''' </summary>
    Private Sub CmbHisType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbHisType.SelectedIndexChanged
        LVHis.Items.Clear()
        If CmbHisNum.Items.Count = 0 Then
            For i As Integer = 1 To 100
                CmbHisNum.Items.Add(i)
            Next
        End If
        CmbHisNum.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Load records from &amp;H1000, harmonic load records from &amp;H1500 (the driver's own); the five
    ''' freeze kinds read 101 registers from &amp;H2000, &amp;H2100 … &amp;H2400 (named nowhere in the code)
    ''' plus the record number less one.
    ''' </summary>
    Private Sub CmdReadHis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadHis.Click
        Dim Num As Integer = Val(CmbHisNum.Text)
        Dim Kind As Integer = CmbHisType.SelectedIndex
        LVHis.Items.Clear()
        LocalData.CommandName = CmbHisType.Text.Trim
        Select Case Kind
            Case 0
                ReadCmd("读取" & CmbHisType.Text, Function(d, a) d.ReadHistory(a, Num))
            Case 1
                ReadCmd("读取" & CmbHisType.Text, Function(d, a) d.ReadHistory_XB(a, Num))
            Case 2 To 6
                ReadCmd("读取" & CmbHisType.Text, Function(d, a) d.ReadHistory_DayDJ(a, &H2000 + (Kind - 2) * &H100, Num, 101))
        End Select
    End Sub
#End Region

#Region "基本参数和电能"
    Private Sub BtnReadPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPara.Click
        LocalData.CommandName = "读参数配置"
        ReadCmd("读取基本配置参数", Function(d, a) d.ReadPara(a))
    End Sub

    Private Sub BtnSetPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPara.Click
        Dim objData As New MIVOTIX_DTSD209Driver.ModuleValue
        If Val(TxtSetAddr.Text) < 1 Or Val(TxtSetAddr.Text) > 247 Then
            MessageBox.Show("地址设定值超出1～247") : Exit Sub
        End If
        If Not IsNumeric(TxtSetAddr.Text) Then
            MessageBox.Show("地址设定值必须为数字")
            Exit Sub
        End If
        If Val(TxtSetIbb.Text) < 1 Or Val(TxtSetIbb.Text) > 5000 Then
            MessageBox.Show("电流变比设定值超出1～5000") : Exit Sub
        End If
        If CmbSetBTL.SelectedIndex < 0 Then
            MessageBox.Show("请从下拉列表中选择波特率") : Exit Sub
        End If
        If CmbSetVerfy.SelectedIndex < 0 Then
            MessageBox.Show("请从下拉列表中选择校验方式和数据位") : Exit Sub
        End If
        objData.Addr = TxtSetAddr.Text.Trim
        objData.BtlIndex = CmbSetBTL.SelectedIndex
        objData.VerfyIndex = CmbSetVerfy.SelectedIndex
        objData.Ubb = TxtSetUbb.Text.Trim
        objData.Ibb = TxtSetIbb.Text.Trim
        objData.IAfx = RA0.Checked
        objData.IBfx = RB0.Checked
        objData.ICfx = RC0.Checked
        objData.ZXStr = ""
        For j As Integer = 0 To 5
            Dim Chk As CheckBox = CType(GPBB.Controls("ChkZX" & j.ToString.Trim), CheckBox)
            objData.ZXStr &= IIf(Chk.Checked, "1", "0")
        Next
        objData.MCData = Val(TxtSetMC.Text.Trim)
        objData.U0 = Val(txtU0S.Text.Trim)
        objData.I0 = Val(txtI0S.Text.Trim)
        objData.PassWord = Microsoft.VisualBasic.Right("000000" & TxtPassword.Text.Trim, 6)
        objData.ActPower = PowerBits("radActPower", 4)
        objData.ForPower1 = PowerBits("radForPower1", 8)
        objData.ForPower2 = PowerBits("radForPower2", 8)
        ReadCmd("设置基本参数项", Function(d, a) d.SetPara(a, objData))
    End Sub

    Private Sub BtnSetPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPWD.Click
        If UCase(TxtPWD.Text.Trim) = "PASSWORD_PLACEHOLDER" Then
            Panel4.Enabled = True
        Else
            Panel4.Enabled = False
        End If
    End Sub

    Private Sub BtnReadDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDN.Click
        Dim Index As Integer = CmbDNType.SelectedIndex
        LocalData.CommandName = CmbDNType.Text.Trim
        Select Case Index
            Case 0 To 4
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecSJ(a, Index))
            Case 5
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecSJ4xx(a))
            Case 6
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecSJWG(a))
            Case 7
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecSJYG(a))
            Case 8
                LocalData.CommandName = "读组合无功电能"
                ReadCmd("采集" & CmbDNType.Text.Trim, Function(d, a) d.ReadElecZHWG(a))
        End Select
    End Sub

    ''' <summary>
    ''' Writes the shown values of the chosen energy kind; the label text before the colon names
    ''' each value, as ClearDN hands them on.
    ''' </summary>
    Private Sub BtnSetDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDN.Click
        Dim mv As New MIVOTIX_DTSD209Driver.ModuleValue
        Dim hs As New Dictionary(Of String, String)
        For i As Integer = 0 To 5
            Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
            Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
            If Txt.Visible Then
                hs.Add(Lbl.Text.Split(":")(0), Val(Txt.Text.Trim))
            End If
        Next
        mv.ValueHsh = hs
        Dim Index As Integer = CmbDNType.SelectedIndex
        ReadCmd("设置" & CmbDNType.Text.Trim, Function(d, a) d.SetDN(a, mv, Index))
    End Sub

#Region "费率时段"
    ''' <summary>
    ''' 确定: one grid row per tariff period (1-14).
    ''' </summary>
    Private Sub CmdFLSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFLSD.Click
        If Val(TxtFLNum.Text) < 1 Or Val(TxtFLNum.Text) > 14 Then
            MessageBox.Show("费率时段数应为1-14")
            Exit Sub
        End If
        DataGridView1.Rows.Clear()
        For i As Integer = 1 To Val(TxtFLNum.Text)
            DataGridView1.Rows.Add("第" & i & "时段", "1", "0", "0")
        Next
    End Sub

    ''' <summary>
    ''' The storage/settlement block (0200, 34 registers): storage interval, 14 periods, settlement days.
    ''' </summary>
    Private Sub CmdReadFL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReadFL.Click
        ReadCmd("读取费率时段", Function(d, a) d.ReadSJ(a))
    End Sub

    ''' <summary>
    ''' Each grid row is written as its own period (03A0 + 2i), the one writer the driver has.
    ''' </summary>
    Private Sub CmdSetFL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSetFL.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).IsNewRow Then Exit For
            Dim R As DataGridViewRow = DataGridView1.Rows(i)
            If Val(R.Cells(1).Value) < 1 Or Val(R.Cells(1).Value) > 4 Or Val(R.Cells(2).Value) > 23 Or Val(R.Cells(3).Value) > 59 Then
                MessageBox.Show("费率:1-4  时:0-23  分:0-59")
                Exit Sub
            End If
        Next
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).IsNewRow Then Exit For
            Dim R As DataGridViewRow = DataGridView1.Rows(i)
            Dim mv As New MIVOTIX_DTSD209Driver.ModuleValue
            mv.TimeRateNum = Val(R.Cells(1).Value) - 1
            mv.TimeRateHour = Val("&H" & R.Cells(2).Value)
            mv.TimeRateMinute = Val("&H" & R.Cells(3).Value)
            Dim Index As Integer = i
            ReadCmd("设置费率时段", Function(d, a) d.SetTimeRate(a, mv, Index))
            Delay(mWaitValue + 500)
        Next
        TL2.Text = "设置费率时段完成"
    End Sub
#End Region

    Private Sub CmbDNType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDNType.SelectedIndexChanged
        Dim Names() As String
        Dim Unit As String = "kWh"
        Select Case CmbDNType.Text
            Case "组合有功电能", "正向有功电能", "反向有功电能"
                Dim Kind As String = CmbDNType.Text.Replace("电能", "")
                Names = New String() {Kind & "总电能", Kind & "费率1电能", Kind & "费率2电能", Kind & "费率3电能", Kind & "费率4电能"}
            Case "组合无功1电能", "组合无功2电能"
                Dim Kind As String = CmbDNType.Text.Replace("电能", "")
                Names = New String() {Kind & "总电能", Kind & "费率1电能", Kind & "费率2电能", Kind & "费率3电能", Kind & "费率4电能"}
                Unit = "kvarh"
            Case "4象限无功总电能"
                Names = New String() {"第1象限无功总电能", "第2象限无功总电能", "第3象限无功总电能", "第4象限无功总电能"}
                Unit = "kvarh"
            Case "无功总电能"
                Names = New String() {"正向无功总电能", "反向无功总电能"}
                Unit = "kvarh"
            Case "单相有功电能"
                Names = New String() {"A相正向有功电能", "A相反向有功电能", "B相正向有功电能", "B相反向有功电能", "C相正向有功电能", "C相反向有功电能"}
            Case "组合无功电能"
                Names = New String() {"A相组合无功1电能", "A相组合无功2电能", "B相组合无功1电能", "B相组合无功2电能", "C相组合无功1电能", "C相组合无功2电能"}
                Unit = "kvarh"
            Case Else
                Exit Sub
        End Select
        For i As Integer = 0 To 5
            Dim Txt As TextBox = CType(Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
            Dim Lbl As Label = CType(Panel4.Controls("LblDN" & i.ToString.Trim), Label)
            Dim Lbl1 As Label = CType(Panel4.Controls("LblDNDW" & i.ToString.Trim), Label)
            Txt.Text = ""
            Txt.Visible = i < Names.Length : Lbl.Visible = i < Names.Length : Lbl1.Visible = i < Names.Length
            If i < Names.Length Then
                Lbl.Text = Names(i) & ":"
                Lbl1.Text = Unit
            End If
        Next
    End Sub
#End Region

    '处理返回的数据
    Private Sub DataDeal209(ByVal Data() As Byte)
        Dim Dc As New MIVOTIX_DTSD209Driver
        Dim Dr As MIVOTIX_DTSD209Driver.ModuleValue
        Dr = Dc.DealData(Data, LocalData.ModU0(LoopModNum), LocalData.ModI0(LoopModNum), LocalData.Modubb(LoopModNum), LocalData.ModIbb(LoopModNum))
        If Dr Is Nothing Then
            Me.Lblinf.Text = "通讯失败"
            Me.TL2.Text = "通讯失败"
            Exit Sub
        End If
        Select Case Dr.DataType
            Case MIVOTIX_DTSD209Driver.CommandType.SearchData
                Me.IsFirstSelectTab = True
                If Me.RadioButton1.Checked Then
                    Me.IsStopSingleSearch = True
                    Me.IsFindMod = True
                    Me.BtnZNJC.Enabled = True
                    Me.BtnStopZNJC.Enabled = False
                    Me.RadioButton1.Enabled = True
                    Me.RadioButton2.Enabled = True
                    Me.TxtAddr.Text = Dr.Addr
                    Me.TxtU0.Text = Dr.U0
                    Me.TxtI0.Text = Dr.I0
                    Me.TxtUbb.Text = Dr.Ubb
                    Me.TxtIbb.Text = Dr.Ibb
                    Me.CmbDtAddr.Items.Clear()
                    Me.CmbDtAddr.Items.Add(Dr.Addr.ToString.Trim)
                    Me.CmbDtAddr.SelectedIndex = 0
                    Me.Lblinf.Text = "设备搜索成功"
                    Me.TL1.Text = "串口" & LocalData.PortName.Trim & "打开，" & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
                ElseIf Me.RadioButton2.Checked Then
                    Me.LVAddr.BeginUpdate()
                    Dim Itm As New ListViewItem("")
                    Me.LVAddr.Items.Add(Itm)
                    Itm.SubItems.Add(Dr.Addr)
                    Itm.SubItems.Add(Dr.ModType)
                    Itm.SubItems.Add(Dr.U0)
                    Itm.SubItems.Add(Dr.I0)
                    Itm.SubItems.Add(Dr.Ubb)
                    Itm.SubItems.Add(Dr.Ibb)
                    Me.LVAddr.EndUpdate()
                End If
            Case MIVOTIX_DTSD209Driver.CommandType.ReadDcs, MIVOTIX_DTSD209Driver.CommandType.ReadElec
                Dim Obj() As Object = {IIf(Dr.DataType = MIVOTIX_DTSD209Driver.CommandType.ReadDcs, Me.LVDCS, Me.LvDN), Dr.ValueHsh}
                Me.Invoke(Me.mChangeText, Obj)
                LocalData.UpdateReal(LocalData.ModAddr(LoopModNum), LocalData.EquipData.ModName.Trim, Dr.ValueHsh, Me.CmbCommModel.Text.Trim, LocalData.UserName.Trim = "CheckTest")
                Me.TL2.Text = IIf(Dr.DataType = MIVOTIX_DTSD209Driver.CommandType.ReadDcs, "读电参数成功", "读电能成功")
            Case MIVOTIX_DTSD209Driver.CommandType.ReadDCSSJ
                Me.Invoke(Me.mChangeText, New Object() {Me.Lv1, Dr.ValueHsh})
                Me.TL2.Text = "读实际值电参数成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadElecSJ
                Me.Invoke(Me.mChangeText, New Object() {Me.LV2, Dr.ValueHsh})
                Me.TL2.Text = "读实际值电能成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadXB1
                Me.Invoke(Me.mChangeText, New Object() {Me.LVXB1, Dr.ValueHsh})
                Me.TL2.Text = "读谐波成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadXB2
                Me.Invoke(Me.mChangeText, New Object() {Me.LVXB2, Dr.ValueHsh})
                Me.TL2.Text = "读谐波成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadHis_FH, MIVOTIX_DTSD209Driver.CommandType.ReadHis_FHXB, _
                 MIVOTIX_DTSD209Driver.CommandType.ReadHis_DayDJ, MIVOTIX_DTSD209Driver.CommandType.ReadHis_DayJS, _
                 MIVOTIX_DTSD209Driver.CommandType.ReadHis_DSDJ, MIVOTIX_DTSD209Driver.CommandType.ReadHis_SSDJ, _
                 MIVOTIX_DTSD209Driver.CommandType.ReadHis_ZDDJ
                Me.Invoke(Me.mChangeText, New Object() {Me.LVHis, Dr.ValueHsh})
                Me.TL2.Text = "读历史记录成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadHis_SJ
                Me.Invoke(Me.mChangeText, New Object() {Me.LvHis_SJ, Dr.ValueHsh})
                Me.TL2.Text = "读事件记录成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadSJ
                Dim R() As Object = Dr.ReadString
                Dim BTL() As String = R(1)
                TxtSaveTimeNum.Text = R(0)
                DataGridView1.Rows.Clear()
                For i As Integer = 0 To 13
                    DataGridView1.Rows.Add("第" & (i + 1) & "时段", BTL(3 + i * 3), BTL(1 + i * 3), BTL(2 + i * 3))
                Next
                TxtFLNum.Text = 14
                Me.TL2.Text = "读费率时段成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReaddevType
                For k As Integer = 1 To 4
                    Dim Cmb As ComboBox = CType(Me.Controls.Find("cmbDevType" & k, True)(0), ComboBox)
                    If Dr.intdevTppe(2 * (k - 1)) < Cmb.Items.Count Then Cmb.SelectedIndex = Dr.intdevTppe(2 * (k - 1))
                Next
                Me.TL2.Text = "读从机配置成功"
            Case MIVOTIX_DTSD209Driver.CommandType.SetdevType
                Me.TL2.Text = "设置从机配置成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadAnalog
                Me.Invoke(Me.mChangeText, New Object() {Me.lstAnalog, Dr.ValueHsh})
                Me.TL2.Text = "读模拟量成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadTemp
                Me.Invoke(Me.mChangeText, New Object() {Me.lstTemp, Dr.ValueHsh})
                Me.TL2.Text = "读温度成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadST
                For k As Integer = 0 To 3
                    CType(Me.grpStaus.Controls("txtStaus" & k), TextBox).Text = IIf(Dr.intST(k) = 0, "正常", "异常")
                Next
                Me.TL2.Text = "读从机通讯状态成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadLostNum
                Me.TxtElecLost.Text = Dr.LostNum
                Me.TL2.Text = "读掉电次数成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadPara
                Me.TxtSetAddr.Text = Dr.Addr
                Me.CmbDtAddr.Text = Dr.Addr
                Me.CmbSetBTL.SelectedIndex = Dr.BtlIndex
                Me.CmbSetVerfy.SelectedIndex = Dr.VerfyIndex
                Me.TxtSetUbb.Text = Dr.Ubb
                Me.TxtSetIbb.Text = Dr.Ibb
                Me.TxtSetMC.Text = Dr.MCData
                Me.RA0.Checked = Dr.IAfx : Me.RA1.Checked = Not Dr.IAfx
                Me.RB0.Checked = Dr.IBfx : Me.RB1.Checked = Not Dr.IBfx
                Me.RC0.Checked = Dr.ICfx : Me.RC1.Checked = Not Dr.ICfx
                If Not Dr.ZXStr Is Nothing AndAlso Not Dr.ZXStr.Trim = "" Then
                    For i As Integer = 0 To 5
                        Dim Chk As CheckBox = DirectCast(Me.GPBB.Controls("ChkZX" & i), CheckBox)
                        Chk.Checked = (CDbl(Mid(Dr.ZXStr, i + 1, 1)) = 1)
                    Next
                End If
                Me.txtU0S.Text = Dr.U0
                Me.txtI0S.Text = Dr.I0
                Me.TxtPassword.Text = Dr.PassWord
                ShowPowerBits("radActPower", Dr.ActPower)
                ShowPowerBits("radForPower1", Dr.ForPower1)
                ShowPowerBits("radForPower2", Dr.ForPower2)
                Me.TL2.Text = "读基本电参数成功"
            Case MIVOTIX_DTSD209Driver.CommandType.SetPara
                SetParaDeal()
                Me.TL2.Text = "设置基本电参数成功"
            Case MIVOTIX_DTSD209Driver.CommandType.ReadSJEelcZHYG, MIVOTIX_DTSD209Driver.CommandType.ReadSJElecZXYG, _
                 MIVOTIX_DTSD209Driver.CommandType.ReadSJElecFXYG, MIVOTIX_DTSD209Driver.CommandType.ReadSJElecZHWG1, _
                 MIVOTIX_DTSD209Driver.CommandType.ReadSJElecZHWG2, MIVOTIX_DTSD209Driver.CommandType.ReadSJElec4XX, _
                 MIVOTIX_DTSD209Driver.CommandType.ReadSJElecWG, MIVOTIX_DTSD209Driver.CommandType.ReadSJElecYG, _
                 MIVOTIX_DTSD209Driver.CommandType.ReadZHWG
                For i As Integer = 0 To Dr.DNArr.Count - 1
                    Dim Txt As TextBox = DirectCast(Me.Panel4.Controls("TxtDN" & i.ToString.Trim), TextBox)
                    Txt.Text = Dr.DNArr(i)
                Next
                Me.TL2.Text = "读电能成功"
            Case MIVOTIX_DTSD209Driver.CommandType.SetSJEelcZHYG, MIVOTIX_DTSD209Driver.CommandType.SetSJElecZXYG, _
                 MIVOTIX_DTSD209Driver.CommandType.SetSJElecFXYG, MIVOTIX_DTSD209Driver.CommandType.SetSJElecZHWG1, _
                 MIVOTIX_DTSD209Driver.CommandType.SetSJElecZHWG2, MIVOTIX_DTSD209Driver.CommandType.SetSJElec4XX, _
                 MIVOTIX_DTSD209Driver.CommandType.SetSJElecWG, MIVOTIX_DTSD209Driver.CommandType.SetSJElecYG, _
                 MIVOTIX_DTSD209Driver.CommandType.SetZHWG
                Me.TL2.Text = "设置电能成功"
        End Select
    End Sub

    Private Function DataQuery(ByVal Sql As String) As DataTable
        Return Logic.DataQuery(Sql)
    End Function

    Private Sub DoChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        AddDCS(lv, Hsh)
    End Sub

    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            LocalData.AddArr(data, False)
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD209", "LCDGDTSD6000"
                    DataDeal209(data)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub

    ''' <summary>
    ''' Slave-module lists: name, value, time (the driver gives no unit).
    ''' </summary>
    Private Sub InitlstAnalog(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 160, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub

    Private Sub InitSearchListView(ByVal IsBBH As Boolean)
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 250, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        If IsBBH Then LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        RadioButton2_CheckedChanged(sender, e)
    End Sub

#Region "6000从机"
    Private Sub btnReadAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAnalog.Click
        ReadCmd("读取模拟量", Function(d, a) d.ReadAnalog(a))
    End Sub

    Private Sub btnReadTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTemp.Click
        ReadCmd("读取温度", Function(d, a) d.ReadTemp(a))
    End Sub

    Private Sub BtnReadStaus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadStaus.Click
        LocalData.CommandName = "读从机通讯状态"
        ReadCmd("读取从机通讯状态", Function(d, a) d.ReadStauts(a))
    End Sub

    Private Sub btnReadDevType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadDevType.Click
        ReadCmd("读取从机配置", Function(d, a) d.ReadDevType(a))
    End Sub

    ''' <summary>
    ''' Slave k's type sits at entry 2(k-1), as DealData reads it back.
    ''' </summary>
    Private Sub btnSetDevType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDevType.Click
        Dim mv As New MIVOTIX_DTSD209Driver.ModuleValue
        For k As Integer = 1 To 4
            Dim Cmb As ComboBox = CType(Me.Controls.Find("cmbDevType" & k, True)(0), ComboBox)
            mv.intdevTppe(2 * (k - 1)) = Math.Max(Cmb.SelectedIndex, 0)
        Next
        ReadCmd("设置从机配置", Function(d, a) d.SetDevType(a, mv))
    End Sub

    ''' <summary>
    ''' The hidden test button: nothing in the form names a job for it.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    End Sub
#End Region
    ''' <summary>
    ''' Stores the new address and ratios in the slot chosen in CmbDtAddr, refills that combo and
    ''' reopens the port with the baud rate and line format just written to the device.
    ''' </summary>
    Private Sub SetParaDeal()
        Dim TmpIndex As Integer = CmbDtAddr.SelectedIndex
        If TmpIndex < 0 Then TmpIndex = 0
        LocalData.ModAddr(TmpIndex) = Val(TxtSetAddr.Text)
        LocalData.Modubb(TmpIndex) = Val(TxtSetUbb.Text)
        LocalData.ModIbb(TmpIndex) = Val(TxtSetIbb.Text)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next
        CmbDtAddr.SelectedIndex = TmpIndex
        If CmbCommModel.Text <> "串口" Then Exit Sub
        If LocalData.SerialPort1.IsOpen = True Then
            LocalData.SerialPort1.Close()
        End If
        With LocalData.SerialPort1
            .BaudRate = CInt(CmbSetBTL.Text.Trim)
            Dim cosparaarr() As String = CmbSetVerfy.Text.Trim.Split(",")
            If cosparaarr.Length = 3 Then
                Select Case cosparaarr(0)
                    Case "n" : .Parity = Parity.None
                    Case "e" : .Parity = Parity.Even
                    Case "o" : .Parity = Parity.Odd
                End Select
                .DataBits = CInt(cosparaarr(1))
                Select Case cosparaarr(2)
                    Case "1" : .StopBits = StopBits.One
                    Case "2" : .StopBits = StopBits.Two
                End Select
            End If
        End With
        LocalData.SerialPort1.Open()
        LocalData.P_BTL = Val(Me.CmbSetBTL.Text)
        LocalData.ComSettings = Me.CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim
    End Sub

    ''' <summary>
    ''' 串口 uses the port dialog; TCP and UDP show the server address and port boxes.
    ''' </summary>
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    ''' <summary>
    ''' The flag groups GPActPower/GPForPower1/GPForPower2: flag k is the radio pair Name(2k) (0) /
    ''' Name(2k+1) (1), the hex digit after the name counting the buttons.
    ''' </summary>
    Private Function PowerBits(ByVal Name As String, ByVal Count As Integer) As String
        Dim Bits As String = ""
        For k As Integer = 0 To Count - 1
            Dim Rad As RadioButton = CType(Me.Controls.Find(Name & Hex(2 * k + 1), True)(0), RadioButton)
            Bits &= IIf(Rad.Checked, "1", "0")
        Next
        Return Bits
    End Function

    Private Sub ShowPowerBits(ByVal Name As String, ByVal Bits As String)
        If Bits Is Nothing Then Exit Sub
        For k As Integer = 0 To Bits.Length - 1
            Dim IsOne As Boolean = Mid(Bits, k + 1, 1) = "1"
            CType(Me.Controls.Find(Name & Hex(2 * k), True)(0), RadioButton).Checked = Not IsOne
            CType(Me.Controls.Find(Name & Hex(2 * k + 1), True)(0), RadioButton).Checked = IsOne
        Next
    End Sub
End Class
