' Takes raw reply frames from the serial, UDP or TCP link, queues them, and parses them on a
' separate loop. It also sets up the form and the test table for each module model and sends the
' clear-energy command. DataReceiveEvent adds each frame to RealDataQueue under its lock and then
' signals ManualReset. AnylizeData waits for that signal, empties the queue, and passes each frame
' to DataDeal, which picks a parser by model name. InitControl, ClearDN and DataDeal all branch
' only on "EX82" and "EX84", so any other model name leaves controls, commands and parsing
' untouched.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 解析实时
    ''' </summary>
    Private Sub AnylizeData()
        ' Nothing inside this loop ends it, so it blocks whatever thread calls it for good.
        Do
            ManualReset.WaitOne()
            ' The event is reset before the queue is emptied, so a frame that arrives after
            ' emptying sets the event again and wakes the next pass.
            ManualReset.Reset()
            Dim LogArray As New ArrayList
            ' Frames are only copied out while the lock is held; parsing happens after it is
            ' released, so DataReceiveEvent is never held up by DataDeal.
            SyncLock RealDataQueue.SyncRoot
                If RealDataQueue.Count > 0 Then
                    Do While RealDataQueue.Count > 0
                        Dim De_Data As Byte() = RealDataQueue.Dequeue
                        LogArray.Add(De_Data)
                    Loop
                End If
            End SyncLock

            ' LogArray is always a new list here, so an empty queue just means the loop below runs
            ' zero times.
            If Not (LogArray Is Nothing) Then
                For Each ComData As Byte() In LogArray
                    ' The ID argument is passed empty; DataDeal does not read it.
                    DataDeal("", ComData)
                Next
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Columns are added without clearing the ones already there, so each call to this function
    ''' adds another full set to LVAddr, LVDCS and LvDN.
    ''' </summary>
    Private Function InitControl()
        InitSearchListView(True)

        Dim ModName As String = LocalData.EquipData.ModName.Trim

        ' EX82 shows the energy-type selector, hides GkgOut1 and gives the PIN controls a hand
        ' cursor. Its energy list has 16 totals, including 8 split by switch-input open and
        ' closed.
        If ModName = "EX82" Then '只有这两个版本下，才有寄存器地址
            TabControl2.SelectedIndex = 0
            TabControl3.SelectedIndex = 0

            LblDNType.Visible = True
            CmbDNType.Visible = True
            GkgOut1.Visible = False
            Label112.Visible = True
            PINOn3.Cursor = Cursors.Hand
            PINOn2.Cursor = Cursors.Hand
            PINOff3.Cursor = Cursors.Hand
            PINOff2.Cursor = Cursors.Hand

            InitListViewDCS(LVDCS)
            InitListViewDCS(LvDN)

            Dim CreateField As String = ""
            ' The table takes four record fields (type, mode, address, time), followed by every
            ' name that LVDCS and LvDN get below.
            CreateField = "通讯类型,通讯方式,地址,采集时间,相电压V1,相电压V2,相电压V3,相电压平均值,线电压V12,线电压V23,线电压V31,线电压平均值,"
            CreateField &= "相电流I1,相电流I2,相电流I3,三相电流平均值,中线电流,分相有功功率P1,分相有功功率P2,分相有功功率P3,系统有功功率,"
            CreateField &= "分相无功功率Q1,分相无功功率Q2,分相无功功率Q3,系统无功功率,分相视在功率S1,分相视在功率S2,分相视在功率S3,系统视在功率,"
            CreateField &= "分相功率因数PF1,分相功率因数PF2,分相功率因数PF3,系统功率因数,电压不平衡度,电流不平衡度,相序,负载性质,有功功率需量,"
            CreateField &= "无功功率需量,视在功率需量,"
            CreateField &= "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,绝对值和有功电能,净有功电能,绝对值和无功电能,净无功电能,"
            CreateField &= "开关输入断开正向有功总电能,开关输入断开反向有功总电能,开关输入断开正向无功总电能,开关输入断开反向无功总电能,"
            CreateField &= "开关输入闭合正向有功总电能,开关输入闭合反向有功总电能,开关输入闭合正向无功总电能,开关输入闭合反向无功总电能"

            CreateTestRealTable(CreateField)
            Dim AddDCSField As String = "相电压V1,相电压V2,相电压V3,相电压平均值,线电压V12,线电压V23,线电压V31,线电压平均值,"
            AddDCSField &= "相电流I1,相电流I2,相电流I3,三相电流平均值,中线电流,分相有功功率P1,分相有功功率P2,分相有功功率P3,系统有功功率,"
            AddDCSField &= "分相无功功率Q1,分相无功功率Q2,分相无功功率Q3,系统无功功率,分相视在功率S1,分相视在功率S2,分相视在功率S3,系统视在功率,"
            AddDCSField &= "分相功率因数PF1,分相功率因数PF2,分相功率因数PF3,系统功率因数,电压不平衡度,电流不平衡度,相序,负载性质,有功功率需量,"
            AddDCSField &= "无功功率需量,视在功率需量"
            ' LVDCS gets the voltage, current, power and demand names; LvDN gets only the energy
            ' totals.
            AddDCS(LVDCS, AddDCSField)

            AddDCSField = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,绝对值和有功电能,净有功电能,绝对值和无功电能,净无功电能,"
            AddDCSField &= "开关输入断开正向有功总电能,开关输入断开反向有功总电能,开关输入断开正向无功总电能,开关输入断开反向无功总电能,"
            AddDCSField &= "开关输入闭合正向有功总电能,开关输入闭合反向有功总电能,开关输入闭合正向无功总电能,开关输入闭合反向无功总电能"


            AddDCS(LvDN, AddDCSField)
        ElseIf ModName = "EX84" Then '只有这两个版本下，才有寄存器地址
            TabControl2.SelectedIndex = 0
            TabControl3.SelectedIndex = 0

            LblDNType.Visible = False
            CmbDNType.Visible = False
            GkgOut1.Visible = True
            GkgOut1.Text = "开关量输入状态"
            Label22.Text = "DI2:"
            Label23.Text = "DI3:"
            Label112.Visible = True
            PINOn3.Cursor = Cursors.Arrow
            PINOn2.Cursor = Cursors.Arrow
            PINOff3.Cursor = Cursors.Arrow
            PINOff2.Cursor = Cursors.Arrow

            InitListViewDCS(LVDCS)
            InitListViewDCS(LvDN)

            Dim CreateField As String = ""
            CreateField = "通讯类型,通讯方式,地址,采集时间,相电压V1,相电压V2,相电压V3,相电压平均值,线电压V12,线电压V23,线电压V31,线电压平均值,"
            CreateField &= "相电流I1,相电流I2,相电流I3,三相电流平均值,中线电流,分相有功功率P1,分相有功功率P2,分相有功功率P3,系统有功功率,"
            CreateField &= "分相无功功率Q1,分相无功功率Q2,分相无功功率Q3,系统无功功率,分相视在功率S1,分相视在功率S2,分相视在功率S3,系统视在功率,"
            CreateField &= "分相功率因数PF1,分相功率因数PF2,分相功率因数PF3,系统功率因数,电压不平衡度,电流不平衡度,相序,负载性质,有功功率需量,"
            CreateField &= "无功功率需量,视在功率需量,"
            CreateField &= "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,绝对值和有功电能,净有功电能,绝对值和无功电能,净无功电能"

            CreateTestRealTable(CreateField)
            Dim AddDCSField As String = "相电压V1,相电压V2,相电压V3,相电压平均值,线电压V12,线电压V23,线电压V31,线电压平均值,"
            AddDCSField &= "相电流I1,相电流I2,相电流I3,三相电流平均值,中线电流,分相有功功率P1,分相有功功率P2,分相有功功率P3,系统有功功率,"
            AddDCSField &= "分相无功功率Q1,分相无功功率Q2,分相无功功率Q3,系统无功功率,分相视在功率S1,分相视在功率S2,分相视在功率S3,系统视在功率,"
            AddDCSField &= "分相功率因数PF1,分相功率因数PF2,分相功率因数PF3,系统功率因数,电压不平衡度,电流不平衡度,相序,负载性质,有功功率需量,"
            AddDCSField &= "无功功率需量,视在功率需量"
            AddDCS(LVDCS, AddDCSField)

            AddDCSField = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能,绝对值和有功电能,净有功电能,绝对值和无功电能,净无功电能"

            AddDCS(LvDN, AddDCSField)
        End If


    End Function

    ''' <summary>
    ''' 清除电能
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Function ClearDN(sender As Object, e As EventArgs)
        ' The cast and the index conversion below sit outside the Try. A sender that is not a
        ' LinkLabel, or whose name does not end in a digit, throws to the caller.
        Dim lnk As LinkLabel = CType(sender, LinkLabel)
        Dim lnkName As String = lnk.Name.Trim

        ' The last character of the name picks the index. For example, a link named "X2" gives 2.
        Dim OffIndex As Integer = Strings.Right(lnkName.Trim, 1)

        Try
            Dim CmdCLearDN As Byte()
            Dim ModName As String = LocalData.EquipData.ModName.Trim
            ' For any other model name, CmdCLearDN stays Nothing.
            If ModName = "EX82" Then
                Dim cls As New EX8SwitchOut2Driver
                Dim mv As New EX8SwitchOut2Driver.ModuleValue
                ' Val turns non-numeric address text into 0. A new, empty ModuleValue goes in with
                ' the index.
                CmdCLearDN = cls.SetElec(Val(CmbDtAddr.Text), mv, OffIndex)
            ElseIf ModName = "EX84" Then
                Dim cls As New EX8SwitchIn4Driver
                Dim mv As New EX8SwitchIn4Driver.ModuleValue
                CmdCLearDN = cls.SetElec(Val(CmbDtAddr.Text), mv, OffIndex)
            End If

            AddArr(CmdCLearDN, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' mSendLength holds the command's byte count; DataReceiveEvent passes it to
                    ' HongWArr when handling the reply. TxtPause is in seconds, so "1.5" gives
                    ' 1500.
                    mSendLength = UBound(CmdCLearDN) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000
                    ' Both buffers are emptied before writing, so leftover bytes are not read as
                    ' part of this command's reply.
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(CmdCLearDN, 0, CmdCLearDN.Length)
                    TL2.Text = "通讯状态: 正在清除电能..."
                Case "UDP"
                    ' UDP converts SelectedID with Val, but TCP uses CLng directly, so non-numeric
                    ' text throws here and is logged below.
                    UDP.Send(CLng(Val(SelectedID)), CmdCLearDN)
                Case "TCP"
                    TCP.Send(CLng(SelectedID), CmdCLearDN)
            End Select
        Catch ex As Exception
            ' In serial mode, a closed serial port is reported to the user instead of being logged.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                ' Exit Function skips the log, so a closed port only produces the message box.
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            ' All other failures are logged with the model, link name, message and time.
            RecordError(LocalData.EquipData.ModName.Trim & "清除" & lnkName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Function

    ''' <summary>
    ''' 初始化查询列表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitSearchListView(IsBBH As Boolean)
        LVAddr.Items.Clear()
        ' With the version column, the device-name column shrinks from 250 to 200. The visible
        ' width becomes 740 instead of 690, and the first column is always hidden at width 0.
        If IsBBH = True Then '显示版本号
            LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
            LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
            LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
            LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
        Else '不显示版本号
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
    ''' LVDCS and LvDN share this layout: a hidden column, then name, value, unit and time.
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
    ''' Any HongWArr conversion happens inside the lock, and both flags may apply one after the
    ''' other. An exception drops the frame silently, and the event is not set for it.
    ''' </summary>
    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data As Byte())
        Try
            SyncLock RealDataQueue.SyncRoot
                If LocalData.IsHongWai Then
                    Data = HongWArr(Data, mSendLength, LocalData.IsHongWai)
                End If
                If LocalData.IsHongWaiDDSD114 Then
                    Data = HongWArr(Data, mSendLength, LocalData.IsHongWaiDDSD114)
                End If
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ' The event is set only after the lock is released, so the woken loop can take the
            ' queue at once.
            ManualReset.Set()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 解析数据
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Private Sub DataDeal(ByVal ID As String, ByVal data As Byte())
        Try
            ' In network modes the frame is shown through Invoke, because this method runs on
            ' AnylizeData's thread, not the UI thread.
            If CmbCommModel.Text <> "串口" Then Invoke(mShowMsgStr, 0, data)
            AddArr(data, True)
            Dim Proportion As Double = 1

            Dim ModName As String = LocalData.EquipData.ModName.Trim
            ' Frames from other models are ignored, and any parser exception is swallowed below.
            If ModName = "EX82" Then
                DataDealEX82(data)
            ElseIf ModName = "EX84" Then
                DataDealEX84(data)
            End If
        Catch ex As Exception
        End Try
    End Sub


End Class
