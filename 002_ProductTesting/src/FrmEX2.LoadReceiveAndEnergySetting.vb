' Runs a product-test form for one energy-meter module: on load it fills the protocol, baud,
' parity and storage-interval selectors from the equipment record and the 存储设置 table, opens
' communication with default serial settings, and starts a background thread that parses received
' frames. Received byte arrays go into RealDataQueue; the thread wakes when ManualReset is
' signalled, drains the queue under its lock and passes each frame to DataDeal. ShowMsg writes
' received frames as hex to the message window. ClearDN and SetDN build module commands from the
' number at the end of the clicked control's name and send them over serial, UDP or TCP.
Imports System.Threading
Imports System.Data.OleDb
Imports System.Data
Imports Aspose.Cells
Partial Public Class FrmEX2
    Inherits System.Windows.Forms.Form

#Region "常用变量"
    '变量
#End Region

#Region "窗体加载"

    Private Sub FrmEX2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Gathering is stopped before the port, so no new frames arrive while the port is shutting
    ''' down; the button handlers are called directly with the closing event's arguments.
    ''' </summary>
    Private Sub FrmEX2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '窗体关闭前,停止接收数据
        BtnStopGather_Click(sender, e)
        '停止端口
        ButnStop_Click(sender, e)
    End Sub
    Private Sub FrmEX2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One module slot, index 0, is set up with defaults (address 1, 250 V, 5 A, ratios 1);
        ' SetDN divides by these values, so they must be nonzero.
        LoopModNum = 0
        ReDim LocalData.ModAddr(0)
        ReDim LocalData.ModU0(0)
        ReDim LocalData.ModI0(0)
        ReDim LocalData.Modubb(0)
        ReDim LocalData.ModIbb(0)
        LocalData.ModAddr(0) = 1 '模块地址
        LocalData.ModU0(0) = 250      '保存设置电压
        LocalData.ModI0(0) = 5    '保存设置电流
        LocalData.Modubb(0) = 1   '保存设置电压比
        LocalData.ModIbb(0) = 1    '保存设置电流比
        LblModName.Text = LocalData.EquipData.ModRealName.Trim() & "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim() & "产品测试"
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim + "\MSN.ssk"
        '允许线程访问
        Control.CheckForIllegalCrossThreadCalls = False

        Control.CheckForIllegalCrossThreadCalls = False

        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
        TabControl3.SelectedIndex = 0

        Dim Protrols() As String
        Dim SqlStr As String
        Dim i As Integer
        Protrols = LocalData.EquipData.ModProtrolstr.Trim().Split(",")

        Dim Tmpstring As String
        Dim BtlValues() As String
        Dim verfys() As String

        If Protrols.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each Tmpstring In Protrols
                CmbCommModel.Items.Add(Tmpstring)
            Next
            ' The stored protocol index must fall within the list just built, or setting
            ' SelectedIndex throws; the same holds for the baud and parity indexes below.
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If
        ' Only address 1 is offered, so CmbDtAddr.SelectedIndex is 0 and matches the single slot
        ' in the LocalData.Mod* arrays.
        CmbDtAddr.Items.Add(1)
        CmbDtAddr.SelectedIndex = 0

        Dim St As DataTable
        SqlStr = "select * from 存储设置 "
        St = Logic.DataQuery(SqlStr)
        ' Only the first row is read. A null storage type selects minutes, "小时" selects hours and
        ' "分钟" selects minutes; any other text leaves both radio buttons as the designer set them.
        ' A null interval becomes 5.
        If St.Rows.Count > 0 Then

            If IsDBNull(St.Rows(0)("存储类型")) Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If St.Rows(0)("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf St.Rows(0)("存储类型").ToString.Trim = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If
            If IsDBNull(St.Rows(0)("存储间隔")) Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = St.Rows(0)("存储间隔").ToString.Trim
            End If
        End If

        '加载波特率设置模式

        If Not (LocalData.EquipData.ModBtlstr.Trim = "") Then
            CmbSetBTL.Items.Clear()
            BtlValues = LocalData.EquipData.ModBtlstr.Trim().Split(",")
            If BtlValues.Length > 0 Then

                For i = 0 To BtlValues.Length - 1
                    CmbSetBTL.Items.Add(BtlValues(i))
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
        End If
        '加载校验设置模式
        verfys = LocalData.EquipData.ModVerfyStr.Split(";")
        CmbSetVerfy.Items.Clear()
        If verfys.Length > 0 Then
            For i = 0 To verfys.Length - 1
                CmbSetVerfy.Items.Add(verfys(i))
            Next
            CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
        End If

        Dim Blb As LinkLabel
        Dim PicOff As PictureBox
        Dim PicON As PictureBox
        For i = 0 To 4
            ' The clear links must be named LblClearDN0 to LblClearDN4, because ClearDN takes the
            ' module index from the last character of the sender's name.
            Blb = CType(GclearDN.Controls("LblClearDN" & i.ToString.Trim), LinkLabel)
            AddHandler Blb.LinkClicked, AddressOf ClearDN
        Next
        '开关量输出设置
        For i = 0 To 1
            ' Each of the two outputs has an off picture (POutOffN) and an on picture (POutOnN)
            ' inside GKGOut, wired to CloseGKG and OpenGKG.
            PicOff = CType(GKGOut.Controls("POutOff" & i.ToString.Trim), PictureBox)
            AddHandler PicOff.Click, AddressOf CloseGKG
            PicON = CType(GKGOut.Controls("POutOn" & i.ToString.Trim), PictureBox)
            AddHandler PicON.Click, AddressOf OpenGKG
        Next


        InitControl()

        '创建与串口建立连接
        '获取串口
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            LocalData.PortName = My.Computer.Ports.SerialPortNames.Item(0)
        Next
        ' Communication starts at 9600 baud, no parity, 8 data bits and 1 stop bit, regardless of
        ' the baud and parity combo boxes filled above.
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        ButnStartServe_Click(sender, e)
        mShowMsgStr = AddressOf ShowMsg
        mChangeText = AddressOf DoChangeText

        ' The queue and event must exist before the parser thread starts, because the thread waits
        ' on ManualReset and locks RealDataQueue at once; as a background thread it does not keep
        ' the process alive after the form closes.
        RealDataQueue = New Queue
        ManualReset = New Threading.ManualResetEvent(False)
        '开始解析报文线程
        ComPortThread = New Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()
    End Sub
#End Region

    ''' <summary>
    ''' LocalData.BWa is cleared and then holds only the latest frame. Each byte becomes two hex
    ''' digits and a space, e.g. 10 gives "0A ". An empty array has UBound -1 and is skipped. Errors
    ''' are swallowed.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        LocalData.BWa = ""
        Dim j As Long
        Dim ubbStr As Long
        Dim tempstr As String = ""
        Try
            ubbStr = UBound(Adddata) '取数组最大下标

            If ubbStr < 0 Then Exit Sub '空数组,退出
            For j = 0 To UBound(Adddata)
                tempstr = tempstr & (Microsoft.VisualBasic.Right("0" & Hex(Adddata(j)), 2)) & " "
            Next
            With FrmMsg.RichTextBox1
                .Text = .Text & "RX:" & tempstr & "      " & Now.ToString("HH:mm:ss").Trim & vbNewLine
            End With
            LocalData.BWa = LocalData.BWa & "RX:" & tempstr & "  "
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Never returns. The event is reset right after waking so the next signal wakes it again. The
    ''' whole queue is copied out under the lock and parsed after the lock is released, so enqueuing
    ''' is not held up while DataDeal runs.
    ''' </summary>
    Private Sub AnylizeData()
        Dim Data1() As Byte
        Dim dataAl As ArrayList
        Dim tmpByte() As Byte
        Do
            ' 等待发送事件激发			
            ManualReset.WaitOne()
            ''将事件状态设置为非终止状态，导致线程受阻	
            ManualReset.Reset()
            dataAl = New ArrayList
            'RealDataQueue.SyncRoot 获取可用于同步对 ICollection 的访问的对象。
            SyncLock RealDataQueue.SyncRoot
                ''Count 获取 Queue 中包含的元素数
                If RealDataQueue.Count > 0 Then
                    While RealDataQueue.Count > 0
                        Data1 = RealDataQueue.Dequeue()
                        dataAl.Add(Data1)
                    End While
                End If
            End SyncLock
            If Not dataAl Is Nothing Then
                For Each tmpByte In dataAl
                    ''''解析数据
                    DataDeal("", tmpByte)
                Next
            End If
        Loop
    End Sub

    ''' <summary>
    ''' LvDN always gets the six energy columns. Only module EX25463 also gets the real-time table,
    ''' the search list columns, the measurement columns, two relay outputs and seven alarm
    ''' quantities; other model names leave those controls empty.
    ''' </summary>
    Private Function InitControl()
        InitListViewDCS(LVDCS)
        InitListViewDCS(LvDN)
        Dim Str As String
        Str = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电能,总无功电能"
        AddDCS(LvDN, Str)

        InitWarnList()
        Select Case LocalData.EquipData.ModName.Trim
            Case "EX25463"
                Dim St As String
                St = ""
                St = "通讯类型,通讯方式,地址,采集时间,电压,电流,有功功率,无功功率,视在功率,功率因数,频率,"
                St = St & "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,总有功电能,总无功电能"
                LocalData.CreateTestRealTable(St)
                '初始化视图
                InitSearchListView(False)
                Str = "电压,电流,有功功率,无功功率,视在功率,功率因数,频率"
                AddDCS(LVDCS, Str)

                CmbJDQ.Items.Add("开关量输出0")
                CmbJDQ.Items.Add("开关量输出1")
                CmbJDQ.SelectedIndex = 0
                CBWarn.Items.Add("电压")
                CBWarn.Items.Add("电流")
                CBWarn.Items.Add("有功功率")
                CBWarn.Items.Add("无功功率")
                CBWarn.Items.Add("视在功率")
                CBWarn.Items.Add("功率因数")
                CBWarn.Items.Add("频率")
        End Select
    End Function

#Region "设置电能"

    Private Function SetDN(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim Blb As Button
        Blb = CType(Sender, Button)
        Dim Index As Integer
        Dim StrText As String
        StrText = Blb.Name.Trim
        ' The index is the last character of the button name, so TxtDN0 to TxtDN9 are the only
        ' fields that can be addressed.
        Index = CInt(Microsoft.VisualBasic.Right(StrText.Trim, 1))
        Dim Send() As Byte
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "EDAZL2B"
                    LoopModNum = CmbDtAddr.SelectedIndex
                    Dim EDAZL2BDriver1 As New EDAZL2BDriver
                    Dim Value As New EDAZL2BDriver.ModuleValue
                    Dim RealValue As Double '变比
                    RealValue = 1
                    Dim Tmptext As TextBox
                    Tmptext = CType(Panel1.Controls("TxtDN" & Index.ToString.Trim), TextBox)
                    ' Energy becomes raw counts as value × 10800000 / (U0 × ubb × I0 × Ibb). With
                    ' the load defaults the divisor is 250 × 1 × 5 × 1 = 1250, so each unit is
                    ' 8640 counts and an entry of 100 becomes 864000.
                    Value.ElecData = RealValue * (Val(Tmptext.Text) * 10800000.0) / (LocalData.ModU0(LoopModNum) * LocalData.Modubb(LoopModNum) * LocalData.ModI0(LoopModNum) * LocalData.ModIbb(LoopModNum))
                    ' 4294967295 is the largest unsigned 32-bit value. With the defaults, entries
                    ' above about 497102 are rejected here and nothing is sent.
                    If Value.ElecData > 4294967295.0 Then
                        MsgBox("电能值超出范围,请重新输入!", vbInformation, "电量设定")
                        Exit Function
                    End If

                    Send = EDAZL2BDriver1.SetElec(Val(CmbDtAddr.Text), Value, Index)
            End Select
            SendCmd(Send, "正在设置电量")
        Catch ex As Exception
            ' If serial mode is chosen and the port is closed, the user is prompted and nothing is
            ' logged; any other failure goes to the error log.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "设置" + Blb.Name.Trim() + " 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Function
#End Region

#Region "清除电能"

    Private Function ClearDN(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Blb As LinkLabel
        Blb = CType(sender, LinkLabel)
        Dim Index As Integer
        Dim StrText As String
        StrText = Blb.Name.Trim
        ' For example, LblClearDN3 gives index 3, which is passed to ClearElec along with the
        ' address in CmbDtAddr.
        Index = CInt(Microsoft.VisualBasic.Right(StrText.Trim, 1))
        Dim Send() As Byte = Nothing
        Try
            Select Case LocalData.EquipData.ModName.Trim
                Case "EX25463"
                    Dim AC44100X1 As New EX25463
                    Dim Value As New EX25463.ModuleValue
                    Send = AC44100X1.ClearElec(Val(CmbDtAddr.Text), Index)
            End Select
            ' The frame is handed to LocalData.AddArr before it is sent on any transport.
            LocalData.AddArr(Send, True)
            Select Case CmbCommModel.Text
                Case "串口"

                    ' mSendLength is the frame's byte count. mWaitValue turns the pause box's
                    ' seconds into milliseconds, e.g. "2" gives 2000.
                    mSendLength = UBound(Send) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    ' Both buffers are emptied before writing, so leftover bytes from an earlier
                    ' exchange are not read as part of this command's reply.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(Send, 0, Send.Length)
                    TL2.Text = "通讯状态: 正在清除电量..."
                Case "UDP"
                    UDP.Send(Val(SelectedID), Send)
                Case "TCP"
                    TCP.Send(SelectedID, Send)
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed the user is prompted and nothing is logged; otherwise
            ' the error goes to the log.
            If CmbCommModel.Text = "串口" AndAlso LocalData.SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim + "清除" + Blb.Name.Trim() + " 报错:" + ex.Message + "时间:" + Now.ToString())
        End Try
    End Function


#End Region


	Private Sub InitSearchListView(ByVal IsBBH As Boolean)
		Me.LVAddr.Items.Clear()
		' Columns are appended and never cleared here, so each call adds a full set again. The
		' first column has zero width and is hidden. IsBBH adds a version column, and model
		' IXTETOR9133ADP adds a device-name column.
		Me.LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
		Me.LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
		Me.LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
		Me.LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
		Me.LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
		Me.LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
		Me.LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
		If IsBBH Then
			Me.LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
		End If
		If LocalData.EquipData.ModName.Trim = "IXTETOR9133ADP" Then
			Me.LVAddr.Columns.Add("设备名称", 150, HorizontalAlignment.Center)
		End If
	End Sub

End Class
