' Sets up the product test form when it loads and tears it down when it closes. Load resets the
' simulated source and meter scheme to one default entry each, fills the protocol, baud-rate and
' serial-format combo boxes from LocalData.EquipData, and restores storage options from the 存储设置
' table. It then creates RealDataQueue and ManualReset, starts the background AnylizeData thread,
' picks a serial port and calls ButnStartServe_Click. Closing runs the two stop handlers; once the
' form has closed, mStopAnalyze is set and ManualReset is signalled. ShowMsg renders received
' bytes as hex into FrmMsg and LocalData.BWa.
Partial Public Class FrmTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stop flag, raised together with signalling ManualReset once the form has closed.
    ''' </summary>
    Private mStopAnalyze As Boolean

    Private Sub FrmTest_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mStopAnalyze = True
        ' The guard is needed because ManualReset is created near the end of Load. Setting a
        ' ManualResetEvent releases every thread waiting on it, and it stays signalled.
        If ManualReset IsNot Nothing Then ManualReset.Set()
    End Sub

    Private Sub FrmTest_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The gather stop runs before the general stop. Both handlers receive the closing event
        ' args as plain EventArgs.
        Call BtnStopGather_Click(sender, e)
        Call ButnStop_Click(sender, e)
    End Sub
    Private Sub FrmTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoopModNum = 0

        '初始化模拟源和表方案
        ReDim LocalData.ModAddr(0) '模拟源地址
        ReDim LocalData.ModU0(0) '模拟源电压电流
        ReDim LocalData.ModI0(0)

        ReDim LocalData.Modubb(0) '表方案
        ReDim LocalData.ModIbb(0)

        ' Each array holds exactly one entry: address 1, then 250 and 5 for the source voltage and
        ' current, and scheme 1 for both meter values.
        LocalData.ModAddr(0) = 1
        LocalData.ModU0(0) = 250
        LocalData.ModI0(0) = 5

        LocalData.Modubb(0) = 1 '表方案
        LocalData.ModIbb(0) = 1


        LblModName.Text = LocalData.EquipData.ModRealName.Trim() & "产品检测--设备搜索"

        Me.Text = LocalData.EquipData.ModRealName.Trim() & "产品测试"
        Me.Top = FrmDetails.Top + 80
        SkinEngine1.SkinFile = Application.StartupPath.Trim() & "\MSN.ssk" '设置皮肤文件
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False

        '设置每个选项卡索引是从0开始
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0

        '设置通讯规约
        Dim s() = LocalData.EquipData.ModProtrolstr.Trim().Split(",")

        ' Split always returns at least one element, so this test holds even for an empty string,
        ' which yields one blank item. ModProtrolIndex must lie within the item count or setting
        ' SelectedIndex throws.
        If s.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each ss In s
                CmbCommModel.Items.Add(ss)
            Next

            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If

        '设置通讯地址
        CmbDtAddr.Items.Add(CInt(1))
        CmbDtAddr.SelectedIndex = 0

        '查询存储设置
        Dim DtTmp As DataTable
        Dim Str As String = "select * from 存储设置 "
        DtTmp = DataQuery(Str)

        ' Only the first row is used. A null type selects minutes; a type other than 小时 or 分钟
        ' leaves both radio buttons unchanged.
        If DtTmp.Rows.Count > 0 Then
            If IsDBNull(DtTmp.Rows(0)("存储类型")) = True Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If DtTmp.Rows(0)("存储类型").ToString.Trim() = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf DtTmp.Rows(0)("存储类型").ToString.Trim() = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If

            If IsDBNull(DtTmp.Rows(0)("存储间隔")) = True Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = DtTmp.Rows(0)("存储间隔").ToString.Trim
            End If


        End If

        ' LCDGDTSD208 uses separate parity, data-bit and stop-bit boxes. Every other model lists
        ' each ';'-separated verify string whole in one box.
        If LocalData.EquipData.ModName = "LCDGDTSD208" Then

            If LocalData.EquipData.ModBtlstr.Trim <> "" Then
                CmbSetBTL208.Items.Clear()
                Dim BTLL() As String = LocalData.EquipData.ModBtlstr.Trim.Split(",")
                If BTLL.Length > 0 Then
                    For m As Integer = 0 To BTLL.Length - 1
                        CmbSetBTL208.Items.Add(BTLL(m))
                    Next
                    CmbSetBTL208.SelectedIndex = LocalData.EquipData.ModbtlIndex
                End If
            End If

            Dim Verfys() As String = LocalData.EquipData.ModVerfyStr.Split(";")
            Dim verfyItem As String
            CmbSetParity208.Items.Clear()
            CmbSetDataBit208.Items.Clear()
            CmbSetStopBit208.Items.Clear()

            Dim ListPar As New ArrayList()
            Dim ListDataBit As New ArrayList()
            Dim ListStopBit As New ArrayList()

            For Each verfyItem In Verfys
                ' Characters 1, 3 and 5 of each item are taken, e.g. "n,8,1" gives "n", "8" and
                ' "1". Contains keeps each value once, in first-seen order, and Mid returns an
                ' empty string when an item is too short.
                If Not ListPar.Contains(Mid(verfyItem, 1, 1)) Then ListPar.Add(Mid(verfyItem, 1, 1))
                If Not ListDataBit.Contains(Mid(verfyItem, 3, 1)) Then ListDataBit.Add(Mid(verfyItem, 3, 1))
                If Not ListStopBit.Contains(Mid(verfyItem, 5, 1)) Then ListStopBit.Add(Mid(verfyItem, 5, 1))
            Next
            If ListPar.Count > 0 Then
                For n = 0 To ListPar.Count - 1
                    CmbSetParity208.Items.Add(ListPar(n))
                Next
                CmbSetParity208.SelectedIndex = 0
            End If
            If ListDataBit.Count > 0 Then '--数据位
                For n = 0 To ListDataBit.Count - 1
                    CmbSetDataBit208.Items.Add(ListDataBit(n))
                Next
                CmbSetDataBit208.SelectedIndex = 0
            End If
            If ListStopBit.Count > 0 Then '--停止位
                For n = 0 To ListStopBit.Count - 1
                    CmbSetStopBit208.Items.Add(ListStopBit(n))
                Next
                CmbSetStopBit208.SelectedIndex = 0
            End If

        Else

            If LocalData.EquipData.ModBtlstr.Trim <> "" Then
                CmbSetBTL.Items.Clear()
                Dim BTLL() As String = LocalData.EquipData.ModBtlstr.Trim.Split(",")
                If BTLL.Length > 0 Then
                    For m As Integer = 0 To BTLL.Length - 1
                        CmbSetBTL.Items.Add(BTLL(m))
                    Next
                    CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
                End If
            End If

            Dim Verfys() As String = LocalData.EquipData.ModVerfyStr.Split(";")
            CmbSetVerfy.Items.Clear()
            If Verfys.Length > 0 Then
                For m As Integer = 0 To Verfys.Length - 1
                    CmbSetVerfy.Items.Add(Verfys(m))
                Next
                ' ModVerfyIndex must lie within the item count, as with the baud-rate index above.
                CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
            End If
        End If


        InitControl()

        RealDataQueue = New System.Collections.Queue

        ' The event starts unsignalled. IsBackground lets the process exit without waiting for
        ' this thread.
        ManualReset = New System.Threading.ManualResetEvent(False)
        ComPortThread = New System.Threading.Thread(AddressOf AnylizeData)
        ComPortThread.IsBackground = True
        ComPortThread.Start()

        '配置串口相关信息
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            ' Every pass assigns the first name in the list, so the result is the first port name.
            ' With no ports the loop does not run and PortName keeps its previous value.
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)

        Next
        ' These defaults are set before the serve start call below.
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"

        Call ButnStartServe_Click(sender, e)

        '初始化显示信息
        mShowMsgStr = AddressOf ShowMsg
        mChangeText = AddressOf df
    End Sub

    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        ' BWa is cleared on entry, so afterwards it holds only this frame, or stays empty if the
        ' call returns early.
        LocalData.BWa = ""
        Dim Str As String = ""
        Try '回显交互 
            ' UBound of an empty array is -1, so an empty array returns without output. A Nothing
            ' array raises an exception that the empty Catch swallows, as it does any failure
            ' while appending.
            Dim intLenth As Long = UBound(Adddata)
            If intLenth < 0 Then Exit Sub
            Dim xx As Long
            For xx = 0 To UBound(Adddata)
                ' Each byte becomes two uppercase hex digits and a space: 10 gives "0A", and 255
                ' gives "0FF" cut to "FF".
                Str = Str & Microsoft.VisualBasic.Right("0" & Hex(Adddata(xx)), 2) & " "
            Next
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & Str & "      " & Now.ToString("HH:mm:ss").Trim() & vbCrLf
            LocalData.BWa = LocalData.BWa & "RX:" & Str & "  "
        Catch ex As Exception

        End Try
    End Sub

End Class
