' Code for a product-test form: on load it seeds one module's defaults, fills the protocol, baud
' and framing lists from LocalData.EquipData, reads storage settings from the database and lays
' out tabs and lists for model LCDGDTSD206_3000. Incoming frames flow from DataReceiveEvent into
' RealDataQueue under its SyncRoot lock, and ManualReset wakes the background AnylizeData loop.
' That loop drains the queue and passes each frame to DataDeal, which logs it and dispatches to
' the model-specific parser. The queue, the event and the thread must exist before communication
' starts, so Load creates them before calling ButnStartServe_Click. SetParaDeal applies edited
' address and ratio values and reopens LocalData.SerialPort1 with the chosen baud and framing.
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports IrisSkin4
Imports System.Threading
Imports System.IO.Ports

Partial Public Class FrmDTSD2063000
    Inherits System.Windows.Forms.Form

#Region "属性和方法"

    ''' <summary>
    ''' Sets up state in a fixed order: a single module at index 0, then the combos and layout, then
    ''' the queue, event and worker thread, and only then starts communication.
    ''' </summary>
    Private Sub FrmDTSD2063000_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoopModNum = 0
        ' Every per-module array is resized to one element, so index 0, which matches LoopModNum =
        ' 0, is the only module: address 1, values 250 and 5, and both ratio entries 1.
        ReDim LocalData.ModAddr(0)
        ReDim LocalData.ModU0(0)
        ReDim LocalData.ModI0(0)
        ReDim LocalData.Modubb(0)
        ReDim LocalData.ModIbb(0)

        LocalData.ModAddr(0) = 1
        LocalData.ModU0(0) = 250
        LocalData.ModI0(0) = 5
        LocalData.Modubb(0) = 1
        LocalData.ModIbb(0) = 1

        Me.LblModName.Text = LocalData.EquipData.ModRealName.Trim + "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim + "产品测试"

        ' Places this form 80 pixels below the top of FrmDetails.
        Me.Top = FrmDetails.Top + 80

        Me.SkinEngine1.SkinFile = System.Windows.Forms.Application.StartupPath.Trim + "\MSN.ssk"

        ' With the cross-thread check off, DataDeal can touch controls from the AnylizeData thread
        ' without raising InvalidOperationException.
        Control.CheckForIllegalCrossThreadCalls = False

        Control.CheckForIllegalCrossThreadCalls = False
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0

        Dim StrProtrolList As String = LocalData.EquipData.ModProtrolstr.Trim
        Dim CospraValue() As String
        Dim i As Integer
        Dim Sql As String
        Dim dt As DataTable

        ' Splitting an empty string still yields one empty element, so Length > 0 always holds and
        ' the combo gets at least one item; ModProtrolIndex must be below the item count or
        ' SelectedIndex throws.
        CospraValue = StrProtrolList.Split(",")
        If CospraValue.Length > 0 Then
            Me.CmbCommModel.Items.Clear()
            For Each Tmpstr As String In CospraValue
                CmbCommModel.Items.Add(Tmpstr)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If

        ' The address combo starts with the same single address 1 stored in ModAddr(0), so index 0
        ' of the combo maps to index 0 of the module arrays.
        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0
        ' Only the first row is used. A null storage type selects minutes, "小时" selects hours and
        ' "分钟" selects minutes; any other text leaves both radio buttons as they were. A null
        ' interval falls back to "5".
        Sql = "select * from 存储设置 "
        dt = Logic.DataQuery(Sql)
        If dt.Rows.Count > 0 Then

            If IsDBNull(dt.Rows(0).Item("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            ElseIf dt.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                RbtnHour.Checked = True
                RbtnMinute.Checked = False
            ElseIf dt.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            End If

            If IsDBNull(dt.Rows(0).Item("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = dt.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If


        ' For LCDGDTSD208 the baud and framing combos are left as designed.
        If LocalData.EquipData.ModName = "LCDGDTSD208" Then
        Else
            If LocalData.EquipData.ModBtlstr.Trim <> "" Then
                CmbSetBTL.Items.Clear()
                Dim CospraValue1() As String
                CospraValue1 = LocalData.EquipData.ModBtlstr.Trim.Split(",")
                If CospraValue1.Length > 0 Then
                    For i = 0 To CospraValue1.Length - 1
                        CmbSetBTL.Items.Add(CospraValue1(i))
                    Next
                    CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
                End If
            End If

            Dim CospraVerfy() As String
            ' The framing list is split on semicolons because each entry, such as "n,8,1",
            ' contains commas itself; SetParaDeal later splits the chosen entry on those commas.
            CospraVerfy = LocalData.EquipData.ModVerfyStr.Split(";")
            CmbSetVerfy.Items.Clear()
            If CospraVerfy.Length > 0 Then
                For i = 0 To CospraVerfy.Length - 1
                    CmbSetVerfy.Items.Add(CospraVerfy(i))
                Next
                CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
            End If

        End If

        InitControl()
        ' AnylizeData blocks on ManualReset at once, so the queue and the unsignaled event must be
        ' created before the thread starts. IsBackground keeps the thread from holding the process
        ' open after the form closes.
        RealDataQueue = New Queue
        ManualReset = New ManualResetEvent(False)
        ComPortThread = New Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()

        ' Each pass assigns element 0, so the result is the first listed port; with no ports,
        ' PortName is left unchanged.
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next

        LocalData.P_BTL = 9600
        ' Uses the same "parity,databits,stopbits" text format that SetParaDeal parses.
        LocalData.ComSettings = "n,8,1"

        ' Starts the service directly at load. The two delegates are assigned afterwards; DataDeal
        ' uses mShowMsgStr with Invoke to run ShowMsg on the UI thread.
        ButnStartServe_Click(sender, e)
        mShowMsgStr = AddressOf ShowMsg
        mChangeText = AddressOf ChangeComSelectText
    End Sub


    ''' <summary>
    ''' Renders a frame as space-separated two-digit hex bytes, appends it with the time to FrmMsg,
    ''' and keeps the same text in LocalData.BWa. BWa is cleared on entry, so it holds only the
    ''' latest frame; exceptions are swallowed.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        Dim i As Long
        Dim TmpStr As String = ""
        LocalData.BWa = ""
        Try
            Dim kk As Long
            kk = UBound(Adddata)

            ' UBound of an empty array is -1, so an empty frame exits early and leaves BWa empty.
            If kk < 0 Then Exit Sub
            For i = 0 To UBound(Adddata)
                ' Pads to two digits: Hex(5) gives "5", and "05" stays "05"; Hex(171) gives "AB",
                ' and Right("0AB", 2) gives "AB".
                TmpStr = TmpStr & Microsoft.VisualBasic.Right("0" & Hex(Adddata(i)), 2) & " "
            Next

            Dim dt As DateTime = Now

            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & TmpStr & "      " & dt.ToString("HH:mm:ss").Trim & vbCrLf
            LocalData.BWa = LocalData.BWa + "RX:" + TmpStr + "  "

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Worker loop: it waits for a signal, drains every queued frame under the lock into a local
    ''' list, and parses them outside the lock, so DataReceiveEvent never waits on parsing.
    ''' </summary>
    Private Sub AnylizeData()
        Dim TaskList As ArrayList
        Dim TmpByes() As Byte
        Dim Dealbytes() As Byte
        While (True)
            ManualReset.WaitOne()
            ' Reset comes before the drain. A Set that arrives during the drain either has its
            ' frame taken in this pass or leaves the event signaled for the next pass, so no frame
            ' waits unsignaled.
            ManualReset.Reset()

            TaskList = New ArrayList

            SyncLock RealDataQueue.SyncRoot
                If RealDataQueue.Count > 0 Then
                    While RealDataQueue.Count > 0
                        TmpByes = RealDataQueue.Dequeue
                        TaskList.Add(TmpByes)
                    End While
                End If
            End SyncLock

            If TaskList Is Nothing = False Then
                For Each Dealbytes In TaskList
                    ' The ID argument is passed as an empty string.
                    DataDeal("", Dealbytes)
                Next
            End If

        End While
    End Sub


    ''' <summary>
    ''' Only model LCDGDTSD206_3000 changes the layout; for any other name the designer layout
    ''' stays.
    ''' </summary>
    Private Function InitControl()
        Dim i As Integer

        Select Case LocalData.EquipData.ModName.Trim
            Case "LCDGDTSD206_3000"

                TabControl1.TabIndex = 0
                TabControl2.TabIndex = 0
                ' Clearing and re-adding shows only these pages, in this order.
                TabControl2.TabPages.Clear()
                TabControl2.TabPages.Add(TabPage4)
                TabControl2.TabPages.Add(TabPage6)

                TabControl2.TabPages.Add(TabPage10)

                TabControl2.TabPages.Add(TabPage12)


                ' Initial pause value; SetParaDeal replaces it with 1.8 at 1200 baud or with 1
                ' otherwise.
                TxtPause.Text = 0.5

                Lblu0.Text = "电压量程(V)："
                Lblu0.Left = 21
                PAddr.Visible = True
                PUI.Visible = True
                PModType.Visible = False

                If LocalData.EquipData.ModName.Trim = "LCDGDTSD206_3000" Then
                    LabSetI0.Visible = True
                    TxtSetI0.Visible = True
                End If


                LblSJDCS.Visible = True
                LblSJDCS.Text = "电参数信息"

                LblSJDN.Visible = True
                LblSJDN.Text = "电能信息"


                BtnReadDCSSJ.Visible = True
                BtnReadDNSJ.Visible = True

                InitListViewDCS(LVDCS)
                InitListViewDCS(LvDN)
                InitListViewDCS(Lv1)
                InitListViewDCS(LV2)
                InitListViewDCS(LVXB1)
                InitListViewDCS(LVXB2)

                LVHis.Items.Clear()
                ' Columns.Add appends, so running this setup twice would duplicate the columns;
                ' the zero-width first column is hidden.
                LVHis.Columns.Add("", 0, HorizontalAlignment.Center)
                LVHis.Columns.Add("参数名称", 100, HorizontalAlignment.Center)
                LVHis.Columns.Add("参数值", 80, HorizontalAlignment.Center)
                LVHis.Columns.Add("单位", 50, HorizontalAlignment.Center)
                LVHis.Columns.Add("采集时间", 140, HorizontalAlignment.Center)

                LvHis_SJ.Items.Clear()
                LvHis_SJ.Columns.Add("", 0, HorizontalAlignment.Center)
                LvHis_SJ.Columns.Add("参数名称", 100, HorizontalAlignment.Center)
                LvHis_SJ.Columns.Add("是否报警", 80, HorizontalAlignment.Center)
                LvHis_SJ.Columns.Add("是否变位", 80, HorizontalAlignment.Center)


                Gpara.Visible = True
                GI.Visible = True


                TabControl3.TabPages.Clear()
                TabControl3.TabPages.Add(TabPage5)
                TabControl3.TabPages.Add(TabPage7)
                TabControl3.TabPages.Add(TabPage11)

                CmbDNType.Visible = True
                LblSetDN.Visible = True
                BtnSetDN.Visible = True
                GclearDN.Visible = False


                ' Items are appended without clearing, in contrast to CmbHisType below.
                CmbDNType.Items.Add("组合有功电能")
                CmbDNType.Items.Add("正向有功电能")
                CmbDNType.Items.Add("反向有功电能")
                CmbDNType.Items.Add("组合无功1电能")
                CmbDNType.Items.Add("组合无功2电能")
                CmbDNType.Items.Add("4象限无功总电能")
                CmbDNType.Items.Add("无功总电能")
                CmbDNType.Items.Add("单相有功电能")
                CmbDNType.Items.Add("组合无功电能")
                CmbDNType.SelectedIndex = 0

                CmbHisType.Items.Clear()
                CmbHisType.Items.Add("负荷记录")             '负荷记录
                CmbHisType.Items.Add("负荷记录分次谐波")     '负荷记录分次谐波
                CmbHisType.Items.Add("日冻结数据")
                CmbHisType.Items.Add("结算日数据")
                CmbHisType.Items.Add("定时冻结数据")
                CmbHisType.Items.Add("瞬时冻结数据")
                CmbHisType.Items.Add("整点冻结数据")

                CmbHisType.SelectedIndex = 0

                Panel4.Enabled = False
                Pbbh.Visible = False
                ' False selects the search layout without a version column.
                InitSearchListView(False)

                LblSetUbb.Text = "        电压变比："
                LblSetIBB.Text = "电流变比(1～1000)："
                LblSetMC.Text = "                      脉冲常数："


                ' Looks up TxtDN0 to TxtDN5, LblDN0 to LblDN5 and LblDNDW0 to LblDNDW5 by name in
                ' Panel4. A missing name returns Nothing and fails here. Index 5 is hidden;
                ' indexes 0 to 4 get kWh labels, and ClearDN reuses the label text before ":" as a
                ' key.
                For i = 0 To 5
                    Dim Txttmp As TextBox = CType(Panel4.Controls("TxtDN" + i.ToString.Trim), TextBox)
                    Dim LblDNi As Label = CType(Panel4.Controls("LblDN" + i.ToString.Trim), Label)
                    Dim Lblt As Label = CType(Panel4.Controls("LblDNDW" + i.ToString.Trim), Label)
                    If i = 5 Then
                        Txttmp.Visible = False
                        LblDNi.Visible = False
                        Lblt.Visible = False
                    Else
                        Txttmp.Visible = True
                        LblDNi.Visible = True
                        Lblt.Visible = True
                        Lblt.Text = "kWh"
                        If i = 0 Then
                            LblDNi.Text = "组合有功总电能:"
                        ElseIf i = 1 Then
                            LblDNi.Text = "组合有功费率1电能:"
                        ElseIf i = 2 Then
                            LblDNi.Text = "组合有功费率2电能:"
                        ElseIf i = 3 Then
                            LblDNi.Text = "组合有功费率3电能:"
                        ElseIf i = 4 Then
                            LblDNi.Text = "组合有功费率4电能:"
                        End If
                    End If
                Next
                BtnReadDN.Left = 311
                BtnReadDN.Top = 14
                ChkZX2.Visible = True
                ChkZX3.Visible = True
                ChkZX4.Visible = True
                ChkZX5.Visible = True


                Dim TmpStrDCSName As String = ""
                ' The test table columns start with communication type, mode, address and
                ' collection time, then list the same quantities shown in LVDCS and LvDN.
                TmpStrDCSName = "通讯类型,通讯方式,地址,采集时间,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
                TmpStrDCSName &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,"
                TmpStrDCSName &= "A相功率因数,B相功率因数,C相功率因数,电压不平衡度,电流不平衡度,正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能,组合无功2总电能"
                LocalData.CreateTestRealTable(TmpStrDCSName)


                TmpStrDCSName = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,总有功功率,总无功功率,总视在功率,总功率因数,频率,"
                TmpStrDCSName &= "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,"
                TmpStrDCSName &= "C相视在功率,A相功率因数,B相功率因数,C相功率因数,电压不平衡度,电流不平衡度"
                ' The 25 electrical quantities fill LVDCS, and the next 7 energy totals fill LvDN.
                AddDCS(LVDCS, TmpStrDCSName)

                TmpStrDCSName = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,组合有功总电能,组合无功1总电能,组合无功2总电能"
                AddDCS(LvDN, TmpStrDCSName)

                BtnReadType.Visible = False
                Button3.Visible = False

                CmbHisNum_SJ.Items.Clear()
                ' Offers history counts 1 to 100, with 1 selected.
                For i = 1 To 100
                    CmbHisNum_SJ.Items.Add(i)
                Next
                CmbHisNum_SJ.SelectedIndex = 0

        End Select
    End Function

    ''' <summary>
    ''' The last character of the LinkLabel name must be a digit; CInt runs outside the Try, so a
    ''' non-digit throws to the caller. Only model LCDGDTSD106 builds a frame here, and other models
    ''' do nothing.
    ''' </summary>
    Private Function ClearDN(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Thislabel As LinkLabel = CType(sender, LinkLabel)
        Dim Thislabelname As String = Thislabel.Name.Trim
        Dim Lastname As String = Strings.Right(Thislabelname.Trim, 1)
        Dim LastNum As Integer = CInt(Lastname)


        Try
            LblSearchAddr.Text = SearchAddr
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD106"
                    Dim MIVOTIXTmp As New MIVOTIX_DTSD106Driver
                    Dim modulevalue As New MIVOTIX_DTSD106Driver.ModuleValue
                    Dim hs As New Dictionary(Of String, String)
                    Dim cmdbytes() As Byte
                    ' LastNum 4 collects TxtDN0 to TxtDN3 together; any other digit collects one
                    ' box. For example, a name ending in "2" sends only the key "组合有功费率2电能" with
                    ' the text of TxtDN2.
                    If LastNum = 4 Then
                        For i As Integer = 0 To 3
                            Dim Txttmp As TextBox = CType(Panel4.Controls("TxtDN" + i.ToString.Trim), TextBox)
                            Dim Lblt As Label = CType(Panel4.Controls("LblDN" + i.ToString.Trim), Label)

                            Dim Lbnames() As String = Lblt.Text.Split(":")
                            ' Dictionary.Add throws ArgumentException on a duplicate key, so the
                            ' four label prefixes must differ.
                            hs.Add(Lbnames(0), Txttmp.Text.Trim)

                        Next
                    Else
                        Dim Txttmp As TextBox = CType(Panel4.Controls("TxtDN" + LastNum.ToString.Trim), TextBox)
                        Dim Lblt As Label = CType(Panel4.Controls("LblDN" + LastNum.ToString.Trim), Label)

                        Dim Lbnames() As String = Lblt.Text.Split(":")
                        hs.Add(Lbnames(0), Txttmp.Text.Trim)

                    End If


                    modulevalue.ValueHsh = hs
                    ' The frame targets the address of the current module,
                    ' LocalData.ModAddr(LoopModNum).
                    cmdbytes = MIVOTIXTmp.SetDN(LocalData.ModAddr(LoopModNum), modulevalue, LastNum)
                    SendData(cmdbytes)

            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, the user is prompted and nothing is logged;
            ' every other error is recorded with the model, the label name and the time.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "清除" + Thislabelname.Trim + " 报错:" + ex.Message + "时间:" + Now.ToString)
        End Try
    End Function


    ''' <summary>
    ''' Columns are appended without clearing. With IsBBH, a version column is added and the model
    ''' column narrows from 250 to 200.
    ''' </summary>
    Private Sub InitSearchListView(ByVal IsBBH As Boolean)
        LVAddr.Items.Clear()
        If IsBBH Then
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
        Else
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 250, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        End If
    End Sub

    ''' <summary>
    ''' With IsBBH, shows four per-channel current ranges plus a version column; otherwise it builds
    ''' the same columns as InitSearchListView(False).
    ''' </summary>
    Private Sub InitSearchListView1(ByVal IsBBH As Boolean)
        LVAddr.Items.Clear()
        If IsBBH Then
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
            LVAddr.Columns.Add("1路电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("2路电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("3路电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("4路电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
        Else
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 250, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        End If
    End Sub

    ''' <summary>
    ''' Builds five columns: a hidden one, then name, value, unit and collection time.
    ''' </summary>
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub

    ''' <summary>
    ''' Producer side: it enqueues under the same lock AnylizeData drains with, then Set wakes the
    ''' worker. ID is ignored, and exceptions are swallowed.
    ''' </summary>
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
            ' For non-serial modes, Invoke blocks this worker until ShowMsg has run on the UI
            ' thread.
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            LocalData.AddArr(data, True)

            Dim MvID As Double
            MvID = 1

            ' Only LCDGDTSD206_3000 frames are parsed, by DataDeal206. The outer Try keeps a bad
            ' frame from ending the AnylizeData loop, which has no handler of its own.
            Select Case LocalData.EquipData.ModName.Trim
                Case "LCDGDTSD206_3000"
                    DataDeal206(data)

            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the address and ratios into the slot at the combo's selected index, so the index must
    ''' lie within ModAddr. It then rebuilds the combo from ModAddr so the new address appears, and
    ''' reselects the same slot.
    ''' </summary>
    Private Sub SetParaDeal()
        Dim TmpIndex As Double

        TmpIndex = CmbDtAddr.SelectedIndex
        LocalData.ModAddr(TmpIndex) = Val(TxtSetAddr.Text)
        LocalData.Modubb(TmpIndex) = Val(TxtSetUbb.Text)
        LocalData.ModIbb(TmpIndex) = Val(TxtSetIbb.Text)
        CmbDtAddr.Items.Clear()
        For i As Integer = 0 To UBound(LocalData.ModAddr)
            CmbDtAddr.Items.Add(LocalData.ModAddr(i))
        Next

        CmbDtAddr.SelectedIndex = TmpIndex

        ' The port is closed before its settings change and is reopened afterwards.
        If LocalData.SerialPort1.IsOpen = True Then
            LocalData.SerialPort1.Close()
        End If

        With LocalData.SerialPort1
            .BaudRate = CInt(CmbSetBTL.Text.Trim)
            Dim cosparaarr() As String = CmbSetVerfy.Text.Trim.Split(",")
            ' Text that does not have exactly three parts leaves all framing unchanged, and an
            ' unknown parity or stop-bit token keeps the previous value. For example, "e,8,1"
            ' gives Even parity, 8 data bits and one stop bit.
            If cosparaarr.Length = 3 Then
                Dim cosParm As String = cosparaarr(0)
                If cosParm = "n" Then
                    .Parity = Parity.None
                ElseIf cosParm = "e" Then
                    .Parity = Parity.Even
                ElseIf cosParm = "o" Then
                    .Parity = Parity.Odd
                End If

                .DataBits = CInt(cosparaarr(1))
                cosParm = cosparaarr(2)
                If cosParm = "1" Then
                    .StopBits = StopBits.One
                ElseIf cosParm = "1.5" Then
                    .StopBits = StopBits.OnePointFive
                ElseIf cosParm = "2" Then
                    .StopBits = StopBits.Two
                End If
            End If
        End With


        ' Open throws if the port is missing or busy; the baud, framing and status text are
        ' updated only after it succeeds.
        LocalData.SerialPort1.Open()
        LocalData.P_BTL = Val(Me.CmbSetBTL.Text)
        LocalData.ComSettings = Me.CmbSetVerfy.Text.Trim
        TL1.Text = "串口状态: 串口" & LocalData.SerialPort1.PortName.Trim & "已经打开," & LocalData.P_BTL & "," & LocalData.ComSettings.Trim

        ' The slowest rate, 1200, gets a pause of 1.8; every other rate gets 1.
        If CStr(LocalData.P_BTL) = "1200" Then
            TxtPause.Text = 1.8
        Else
            TxtPause.Text = 1
        End If
    End Sub

#End Region
End Class
