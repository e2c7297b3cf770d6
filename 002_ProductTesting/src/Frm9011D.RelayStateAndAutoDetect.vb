' Renders a module's 46 relay alarm states into LVWarn, builds and refreshes name/value tables in
' ListViews, and runs a single-device search over serial, UDP or TCP. The search builds a query
' frame for the model named in EquipData.ModName. Over serial, it reopens SerialPort1 with each
' baud rate and framing combination in turn and writes the frame. ComReceive forwards incoming
' bytes through the ReceiveD event, but only while mIsUpLoad is set. It waits mWaitValue, which
' the search sets from TxtPause, before reading. The search stops when IsFindMod or
' IsStopSingleSearch becomes True; neither flag is set to True in this file.
Option Strict Off
Imports System.IO.Ports
Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds LVWarn from scratch on every call, so the list always shows one snapshot of
    ''' ModValue. Each row has an empty first column, a label in column 1 and "报警" or "正常" in column
    ''' 2.
    ''' </summary>
    Public Sub DealJdqStateIXTETOR9133A(ByVal ModValue As IXTETOR9133A.ModuleValue)
        ' Any exception inside the fill is swallowed without a message. For example, JdqSate with
        ' fewer than 46 entries stops the fill and keeps the rows added so far.
        Try
            '通道状态分析
            LVWarn.BeginUpdate()
            LVWarn.Items.Clear()
            Dim item As IXTETOR9133A.JdqState
            ' Row index, enum value and JdqSate index are all the same i, so row 0 shows the state
            ' at JdqSate(0) under the label of enum value 0.
            For i = 0 To 45
                Dim mItem As New ListViewItem("")
                LVWarn.Items.Add(mItem)
                item = CType(i, IXTETOR9133A.JdqState)
                ' An integer with no matching Case gets no label, and its status text then lands
                ' in column 1 instead of column 2.
                Select Case item
                    Case IXTETOR9133A.JdqState.UA谐Rel1
                        mItem.SubItems.Add("谐波分量UA继电器1状态")
                    Case IXTETOR9133A.JdqState.UB谐Rel1
                        mItem.SubItems.Add("谐波分量UB继电器1状态")
                    Case IXTETOR9133A.JdqState.UC谐Rel1
                        mItem.SubItems.Add("谐波分量UC继电器1状态")
                    Case IXTETOR9133A.JdqState.IA谐Rel1
                        mItem.SubItems.Add("谐波分量IA继电器1状态")
                    Case IXTETOR9133A.JdqState.IB谐Rel1
                        mItem.SubItems.Add("谐波分量IB继电器1状态")
                    Case IXTETOR9133A.JdqState.IC谐Rel1
                        mItem.SubItems.Add("谐波分量IC继电器1状态")
                    Case IXTETOR9133A.JdqState.REVRel1
                        mItem.SubItems.Add("相序REV继电器1状态")
                    Case IXTETOR9133A.JdqState.UbRel1
                        mItem.SubItems.Add("电压Ublk继电器1状态")
                    Case IXTETOR9133A.JdqState.UARel1
                        mItem.SubItems.Add("电压Uan继电器1状态")
                    Case IXTETOR9133A.JdqState.UBRel1
                        mItem.SubItems.Add("电压Ubn继电器1状态")
                    Case IXTETOR9133A.JdqState.UCRel1
                        mItem.SubItems.Add("电压Ucn继电器1状态")
                    Case IXTETOR9133A.JdqState.UABRel1
                        mItem.SubItems.Add("电压Uab继电器1状态")
                    Case IXTETOR9133A.JdqState.UBCRel1
                        mItem.SubItems.Add("电压Ubc继电器1状态")
                    Case IXTETOR9133A.JdqState.UCARel1
                        mItem.SubItems.Add("电压Uca继电器1状态")
                    Case IXTETOR9133A.JdqState.IA基Rel1
                        mItem.SubItems.Add("电流Ia继电器1状态")
                    Case IXTETOR9133A.JdqState.IB基Rel1
                        mItem.SubItems.Add("电流Ib继电器1状态")
                    Case IXTETOR9133A.JdqState.IC基Rel1
                        mItem.SubItems.Add("电流Ic继电器1状态")
                    Case IXTETOR9133A.JdqState.I0基Rel1
                        mItem.SubItems.Add("电流In继电器1状态")
                    Case IXTETOR9133A.JdqState.PRel1
                        mItem.SubItems.Add("总有功继电器1状态")
                    Case IXTETOR9133A.JdqState.QRel1
                        mItem.SubItems.Add("总无功继电器1状态")
                    Case IXTETOR9133A.JdqState.SRel1
                        mItem.SubItems.Add("视在功率继电器1状态")
                    Case IXTETOR9133A.JdqState.COSΦRel1
                        mItem.SubItems.Add("功率因数继电器1状态")
                    Case IXTETOR9133A.JdqState.FRel1
                        mItem.SubItems.Add("频率继电器1状态")
                    Case IXTETOR9133A.JdqState.UA谐Rel2
                        mItem.SubItems.Add("谐波分量UA继电器2状态")
                    Case IXTETOR9133A.JdqState.UB谐Rel2
                        mItem.SubItems.Add("谐波分量UB继电器2状态")
                    Case IXTETOR9133A.JdqState.UC谐Rel2
                        mItem.SubItems.Add("谐波分量UC继电器2状态")
                    Case IXTETOR9133A.JdqState.IA谐Rel2
                        mItem.SubItems.Add("谐波分量IA继电器2状态")
                    Case IXTETOR9133A.JdqState.IB谐Rel2
                        mItem.SubItems.Add("谐波分量IB继电器2状态")
                    Case IXTETOR9133A.JdqState.IC谐Rel2
                        mItem.SubItems.Add("谐波分量IC继电器2状态")
                    Case IXTETOR9133A.JdqState.REVRel2
                        mItem.SubItems.Add("相序REV继电器2状态")
                    Case IXTETOR9133A.JdqState.UbRel2
                        mItem.SubItems.Add("电压Ublk继电器2状态")
                    Case IXTETOR9133A.JdqState.UARel2
                        mItem.SubItems.Add("电压Uan继电器2状态")
                    Case IXTETOR9133A.JdqState.UBRel2
                        mItem.SubItems.Add("电压Ubn继电器2状态")
                    Case IXTETOR9133A.JdqState.UCRel2
                        mItem.SubItems.Add("电压Ucn继电器2状态")
                    Case IXTETOR9133A.JdqState.UABRel2
                        mItem.SubItems.Add("电压Uab继电器2状态")
                    Case IXTETOR9133A.JdqState.UBCRel2
                        mItem.SubItems.Add("电压Ubc继电器2状态")
                    Case IXTETOR9133A.JdqState.UCARel2
                        mItem.SubItems.Add("电压Uca继电器2状态")
                    Case IXTETOR9133A.JdqState.IA基Rel2
                        mItem.SubItems.Add("电流Ia继电器2状态")
                    Case IXTETOR9133A.JdqState.IB基Rel2
                        mItem.SubItems.Add("电流Ib继电器2状态")
                    Case IXTETOR9133A.JdqState.IC基Rel2
                        mItem.SubItems.Add("电流Ic继电器2状态")
                    Case IXTETOR9133A.JdqState.I0基Rel2
                        mItem.SubItems.Add("电流In继电器2状态")
                    Case IXTETOR9133A.JdqState.PRel2
                        mItem.SubItems.Add("总有功继电器2状态")
                    Case IXTETOR9133A.JdqState.QRel2
                        mItem.SubItems.Add("总无功继电器2状态")
                    Case IXTETOR9133A.JdqState.SRel2
                        mItem.SubItems.Add("视在功率继电器2状态")
                    Case IXTETOR9133A.JdqState.COSΦRel2
                        mItem.SubItems.Add("功率因数继电器2状态")
                    Case IXTETOR9133A.JdqState.FRel2
                        mItem.SubItems.Add("频率继电器2状态")
                End Select
                ' An alarm row is marked by both the text "报警" and a light pink background. The
                ' else branch resets the background to white.
                If ModValue.JdqSate(i) = True Then
                    mItem.SubItems.Add("报警")
                    mItem.BackColor = Color.LightPink
                Else
                    mItem.SubItems.Add("正常")
                    mItem.BackColor = Color.White
                End If
            Next
            LVWarn.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This is the same 46-row layout as DealJdqStateIXTETOR9133A, but for the IXTETOR9133AT1 enum and
    ''' module values.
    ''' </summary>
    Public Sub DealJdqStateIXTETOR9133AT1(ByVal ModValue As IXTETOR9133AT1.ModuleValue)
        Try
            '通道状态分析
            LVWarn.BeginUpdate()
            LVWarn.Items.Clear()
            Dim item As IXTETOR9133AT1.JdqState
            For i = 0 To 45
                Dim mItem As New ListViewItem("")
                LVWarn.Items.Add(mItem)
                ' The label comes from AT1 enum value i and the state from this module's
                ' JdqSate(i), so the AT1 enum order and the array order have to agree for rows to
                ' line up.
                item = CType(i, IXTETOR9133AT1.JdqState)
                Select Case item
                    Case IXTETOR9133AT1.JdqState.UA谐Rel1
                        mItem.SubItems.Add("谐波分量UA继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UB谐Rel1
                        mItem.SubItems.Add("谐波分量UB继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UC谐Rel1
                        mItem.SubItems.Add("谐波分量UC继电器1状态")
                    Case IXTETOR9133AT1.JdqState.IA谐Rel1
                        mItem.SubItems.Add("谐波分量IA继电器1状态")
                    Case IXTETOR9133AT1.JdqState.IB谐Rel1
                        mItem.SubItems.Add("谐波分量IB继电器1状态")
                    Case IXTETOR9133AT1.JdqState.IC谐Rel1
                        mItem.SubItems.Add("谐波分量IC继电器1状态")
                    Case IXTETOR9133AT1.JdqState.REVRel1
                        mItem.SubItems.Add("相序REV继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UbRel1
                        mItem.SubItems.Add("电压Ublk继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UARel1
                        mItem.SubItems.Add("电压Uan继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UBRel1
                        mItem.SubItems.Add("电压Ubn继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UCRel1
                        mItem.SubItems.Add("电压Ucn继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UABRel1
                        mItem.SubItems.Add("电压Uab继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UBCRel1
                        mItem.SubItems.Add("电压Ubc继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UCARel1
                        mItem.SubItems.Add("电压Uca继电器1状态")
                    Case IXTETOR9133AT1.JdqState.IA基Rel1
                        mItem.SubItems.Add("电流Ia继电器1状态")
                    Case IXTETOR9133AT1.JdqState.IB基Rel1
                        mItem.SubItems.Add("电流Ib继电器1状态")
                    Case IXTETOR9133AT1.JdqState.IC基Rel1
                        mItem.SubItems.Add("电流Ic继电器1状态")
                    Case IXTETOR9133AT1.JdqState.I0基Rel1
                        mItem.SubItems.Add("电流In继电器1状态")
                    Case IXTETOR9133AT1.JdqState.PRel1
                        mItem.SubItems.Add("总有功继电器1状态")
                    Case IXTETOR9133AT1.JdqState.QRel1
                        mItem.SubItems.Add("总无功继电器1状态")
                    Case IXTETOR9133AT1.JdqState.SRel1
                        mItem.SubItems.Add("视在功率继电器1状态")
                    Case IXTETOR9133AT1.JdqState.COSΦRel1
                        mItem.SubItems.Add("功率因数继电器1状态")
                    Case IXTETOR9133AT1.JdqState.FRel1
                        mItem.SubItems.Add("频率继电器1状态")
                    Case IXTETOR9133AT1.JdqState.UA谐Rel2
                        mItem.SubItems.Add("谐波分量UA继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UB谐Rel2
                        mItem.SubItems.Add("谐波分量UB继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UC谐Rel2
                        mItem.SubItems.Add("谐波分量UC继电器2状态")
                    Case IXTETOR9133AT1.JdqState.IA谐Rel2
                        mItem.SubItems.Add("谐波分量IA继电器2状态")
                    Case IXTETOR9133AT1.JdqState.IB谐Rel2
                        mItem.SubItems.Add("谐波分量IB继电器2状态")
                    Case IXTETOR9133AT1.JdqState.IC谐Rel2
                        mItem.SubItems.Add("谐波分量IC继电器2状态")
                    Case IXTETOR9133AT1.JdqState.REVRel2
                        mItem.SubItems.Add("相序REV继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UbRel2
                        mItem.SubItems.Add("电压Ublk继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UARel2
                        mItem.SubItems.Add("电压Uan继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UBRel2
                        mItem.SubItems.Add("电压Ubn继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UCRel2
                        mItem.SubItems.Add("电压Ucn继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UABRel2
                        mItem.SubItems.Add("电压Uab继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UBCRel2
                        mItem.SubItems.Add("电压Ubc继电器2状态")
                    Case IXTETOR9133AT1.JdqState.UCARel2
                        mItem.SubItems.Add("电压Uca继电器2状态")
                    Case IXTETOR9133AT1.JdqState.IA基Rel2
                        mItem.SubItems.Add("电流Ia继电器2状态")
                    Case IXTETOR9133AT1.JdqState.IB基Rel2
                        mItem.SubItems.Add("电流Ib继电器2状态")
                    Case IXTETOR9133AT1.JdqState.IC基Rel2
                        mItem.SubItems.Add("电流Ic继电器2状态")
                    Case IXTETOR9133AT1.JdqState.I0基Rel2
                        mItem.SubItems.Add("电流In继电器2状态")
                    Case IXTETOR9133AT1.JdqState.PRel2
                        mItem.SubItems.Add("总有功继电器2状态")
                    Case IXTETOR9133AT1.JdqState.QRel2
                        mItem.SubItems.Add("总无功继电器2状态")
                    Case IXTETOR9133AT1.JdqState.SRel2
                        mItem.SubItems.Add("视在功率继电器2状态")
                    Case IXTETOR9133AT1.JdqState.COSΦRel2
                        mItem.SubItems.Add("功率因数继电器2状态")
                    Case IXTETOR9133AT1.JdqState.FRel2
                        mItem.SubItems.Add("频率继电器2状态")
                End Select
                If ModValue.JdqSate(i) = True Then
                    mItem.SubItems.Add("报警")
                    mItem.BackColor = Color.LightPink
                Else
                    mItem.SubItems.Add("正常")
                    mItem.BackColor = Color.White
                End If
            Next
            LVWarn.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills a two-level table of name rows with values. When LV is empty it lays out one row per
    ''' dictionary key. Otherwise it only updates rows whose column 1 already matches a key.
    ''' Declared without a return type and never assigns a result, so callers receive Nothing.
    ''' </summary>
    Private Function AddDCS(ByVal LV As System.Windows.Forms.ListView, ByVal Hsh As Dictionary(Of String, String))
        Try
            Dim lvItem As ListViewItem
            Dim Value As String = ""
            ' The update branch never adds rows. Keys with no matching row are ignored, and rows
            ' with no matching key keep their old values.
            If LV.Items.Count > 0 Then
                For Each item As ListViewItem In LV.Items
                    For index = 0 To Hsh.Count - 1
                        ' Only the key is trimmed here, not the cell text, so a row name with
                        ' surrounding spaces will not match.
                        If item.SubItems.Item(1).Text = Hsh.Keys(index).Trim Then
                            Value = Hsh.Values(index).ToString.Trim
                            '刷新某行所有列
                            Dim TwoValue() As String = Value.Trim.Split(",")
                            If TwoValue.Length > 0 Then
                                ' Existing columns from index 2 are overwritten in place, and any
                                ' extra values are appended. A shorter new list leaves older
                                ' trailing cells unchanged.
                                If item.SubItems.Count > 2 Then
                                    For m = 0 To TwoValue.Length - 1
                                        If m + 2 < item.SubItems.Count Then
                                            item.SubItems(m + 2).Text = TwoValue(m)
                                        Else
                                            item.SubItems.Add(TwoValue(m))
                                        End If
                                    Next
                                Else
                                    For m = 0 To TwoValue.Length - 1
                                        item.SubItems.Add(TwoValue(m))
                                    Next
                                End If
                            End If
                            ' Stops at the first key that matches this row, so later
                            ' duplicate-trimmed keys never update it.
                            Exit For
                        End If
                    Next
                Next
            Else
                ' Key "Ua" with value "220.1,0.5" produces the row "", "Ua", "220.1", "0.5". Rows
                ' follow the dictionary's enumeration order.
                For Index = 0 To Hsh.Count - 1
                    lvItem = New ListViewItem("")
                    LV.Items.Add(lvItem)
                    lvItem.SubItems.Add(Hsh.Keys(Index).ToString.Trim)
                    Value = Hsh.Values(Index).ToString.Trim
                    '刷新某行所有列
                    Dim TwoValue() As String = Value.Trim.Split(",")
                    If TwoValue.Length > 0 Then
                        For Each item In TwoValue
                            lvItem.SubItems.Add(item)
                        Next
                    End If
                Next
                ' Adds a trailing blank row with an empty column 1. On later updates this row only
                ' matches a key that trims to an empty string.
                lvItem = New ListViewItem("")
                LV.Items.Add(lvItem)
                lvItem.SubItems.Add("")
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Lays out a fresh name-only table from a comma-separated list, one row per name in column 1.
    ''' The Function overload with a dictionary can then fill values into columns 2 onward.
    ''' </summary>
    Private Sub AddDCS(ByVal LV As System.Windows.Forms.ListView, ByVal ColStr As String)
        LV.Items.Clear()
        LV.BeginUpdate()
        Dim lvItem As ListViewItem
        Dim Value As String = ""
        Dim Hsh() As String
        ' An empty ColStr still yields one row with an empty name, followed by the trailing blank
        ' row.
        Hsh = ColStr.Split(",")
        For Index = 0 To Hsh.Length - 1
            lvItem = New ListViewItem("")
            LV.Items.Add(lvItem)
            lvItem.SubItems.Add(Hsh(Index).Trim)
        Next
        lvItem = New ListViewItem("")
        LV.Items.Add(lvItem)
        lvItem.SubItems.Add("")
        LV.EndUpdate()
    End Sub

    ''' <summary>
    ''' Handles SerialPort data arrival by collecting the bytes of one reply and passing them on
    ''' through ReceiveD.
    ''' </summary>
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            ' While mIsUpLoad is False, arriving bytes are left in the port buffer. The search
            ' discards them before each write.
            If Not mIsUpLoad Then Exit Sub
            If e.EventType = SerialData.Chars Then
                ' Waits mWaitValue first so more of the reply reaches the buffer, letting one read
                ' take the whole frame.
                Delay(mWaitValue)
                Dim ByteCount As Integer = DirectCast(Com, SerialPort).BytesToRead
                ' With zero bytes waiting, ByteCount - 1 is -1, which gives an empty array, and an
                ' empty packet is still raised.
                Dim RecByte(ByteCount - 1) As Byte
                DirectCast(Com, SerialPort).Read(RecByte, 0, RecByte.Length)
                ' Bytes that arrive after BytesToRead was sampled are dropped here, so they never
                ' reach ReceiveD.
                DirectCast(Com, SerialPort).DiscardInBuffer()
                ' SerialPort raises DataReceived on a secondary thread, so ReceiveD handlers also
                ' run off the UI thread.
                RaiseEvent ReceiveD(0, RecByte)
            End If
        Catch ex As Exception

        End Try
    End Sub
#Region "自动变量定义"
#End Region
#Region "通道步长of通道个数操作"
#End Region
    ''' <summary>
    ''' Starts a single-device search. The UI is locked by disabling the start button and both radio
    ''' buttons and enabling the stop button. In this method only the Catch path unlocks it again.
    ''' </summary>
    Private Sub BtnZNJC_Click(sender As System.Object, e As System.EventArgs) Handles BtnZNJC.Click
        CommandName = "单台搜索"
        Dim myData() As Byte
        IsStopSingleSearch = False
        Me.BtnStopZNJC.Enabled = True
        Me.BtnZNJC.Enabled = False
        Me.RadioButton1.Enabled = False
        Me.RadioButton2.Enabled = False
        Dim ED29033D As IXTETOR9011D
        Dim ED2903D As IXTETOR9033D
        Dim ED2913A As IXTETOR9133A
        Dim ED2913AT1 As IXTETOR9133AT1
        Dim ED2913ADP As IXTETOR9133ADP
        ' Reset before any frame is sent, so a reply from an earlier search cannot end this one.
        IsFindMod = False
        ' A model name with no Case leaves myData as Nothing.
        Select Case EquipData.ModName.Trim
            Case "IXTETOR9011D"
                ED29033D = New IXTETOR9011D
                myData = ED29033D.SingleSearch(0)
            Case "IXTETOR9033D"
                ED2903D = New IXTETOR9033D
                myData = ED2903D.SingleSearch(0)
            Case "IXTETOR9133A"
                ED2913A = New IXTETOR9133A
                myData = ED2913A.SingleSearch(0)
            Case "IXTETOR9133AT1"
                ' For IXTETOR9133AT1 the Ubb and Ibb boxes are cleared before the search starts.
                Me.TxtUbb.Text = ""
                Me.TxtIbb.Text = ""
                ED2913AT1 = New IXTETOR9133AT1
                myData = ED2913AT1.SingleSearch(0)
            Case "IXTETOR9133DP"
                ED2913ADP = New IXTETOR9133ADP
                myData = ED2913ADP.SingleSearch(0)
        End Select
        Try
            ' AddArr runs inside the Try, so an exception from it shows in Lblinf and unlocks the
            ' UI like a send failure.
            AddArr(myData, True)
            Select Case Me.CmbCommModel.Text
                Case "串口"
                    ' The port is opened only when serial mode is selected in CmbCommModel.
                    If Not SerialPort1.IsOpen Then SerialPort1.Open()
                    ' UBound + 1 is the frame length in bytes, kept in mSendLength.
                    mSendLength = UBound(myData, 1) + 1
                    ' This value is shared with ComReceive as its pre-read delay, so TxtPause
                    ' affects both the wait per attempt and the read.
                    mWaitValue = Val(Me.TxtPause.Text.Trim) * 1000

                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    Me.Lblinf.Text = "通讯状态: 正在搜索设备..."
                    ' BTL comes from a comma list such as "9600,2400". Verfy comes from a
                    ' semicolon list of "parity,databits,stopbits" triples such as "n,8,1;e,8,1",
                    ' which gives four attempts in baud-major order.
                    Dim BTL() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
                    Dim Verfy() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
                    Dim VerfyIndex As Integer = 0
                    ' For LCDGDTSD208 only the first three triples are tried, which needs at least
                    ' three entries. Fewer entries throw and end in the Catch.
                    If EquipData.ModName.Trim = "LCDGDTSD208" Then
                        VerfyIndex = 2
                    Else
                        VerfyIndex = Verfy.Length - 1
                    End If
                    For btlIndex = 0 To BTL.Length - 1
                        For vfyIndex = 0 To VerfyIndex
                            ' The stop flag is checked once per combination, before the next frame
                            ' goes out, not during the wait.
                            If IsStopSingleSearch = True Then
                                Exit Sub
                            End If
                            If IsFindMod = False Then
                                ' The port is closed before the baud rate and framing change, and
                                ' reopened after all are set.
                                SerialPort1.Close()
                                ' Under Option Strict Off the string is converted to a number. A
                                ' non-numeric entry throws, and the outer Catch ends the search
                                ' with a status message.
                                SerialPort1.BaudRate = BTL(btlIndex).Trim
                                Me.Lblinf.Text = "正在检测:" & BTL(btlIndex).Trim & "," & Verfy(vfyIndex).Trim
                                '串口通讯参数配置
                                Dim Vfy() As String = Verfy(vfyIndex).Trim.Split(",")
                                ' A parity letter other than n, e or o leaves the parity from the
                                ' previous attempt. The stop-bit Select below behaves the same way
                                ' for unmatched text.
                                Select Case Vfy(0)
                                    Case "n"
                                        SerialPort1.Parity = System.IO.Ports.Parity.None
                                    Case "e"
                                        SerialPort1.Parity = System.IO.Ports.Parity.Even
                                    Case "o"
                                        SerialPort1.Parity = System.IO.Ports.Parity.Odd
                                End Select
                                ' Each triple needs all three fields. A missing field throws, and
                                ' the Catch ends the whole search.
                                SerialPort1.DataBits = Vfy(1).Trim
                                Select Case Vfy(2)
                                    Case "1"
                                        SerialPort1.StopBits = System.IO.Ports.StopBits.One
                                    Case "1.5"
                                        SerialPort1.StopBits = System.IO.Ports.StopBits.OnePointFive
                                    Case "2"
                                        SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                                End Select
                                SerialPort1.Open()
                                SerialPort1.DiscardInBuffer()
                                SerialPort1.DiscardOutBuffer()
                                ' Both buffers are cleared just before the write, so leftover
                                ' bytes from the previous combination are not taken as a reply.
                                SerialPort1.Write(myData, 0, myData.Length)
                                ' P_BTL and ComSettings are set after the write to the combination
                                ' just sent, so they name the settings in use while its reply is
                                ' awaited.
                                P_BTL = CType(BTL(btlIndex).Trim, Integer)
                                ComSettings = Verfy(vfyIndex).Trim

                                ' Slower rates get longer waits. For example, 2400 waits
                                ' mWaitValue + 900, 600 waits mWaitValue + 1700, and 9600 falls to
                                ' mWaitValue + 200.
                                If P_BTL = 2400 Then
                                    Delay(mWaitValue + 900)
                                ElseIf P_BTL = 1200 Then
                                    Delay(mWaitValue + 1300)
                                ElseIf P_BTL = 600 Then
                                    Delay(mWaitValue + 1700)
                                Else
                                    Delay(mWaitValue + 200)
                                End If

                            Else
                                ' Once a module is found the method returns at once, keeping the
                                ' port open at the settings in P_BTL and ComSettings.
                                Exit Sub
                            End If
                        Next
                    Next
                    ' One extra wait lets a reply to the last combination arrive before failure is
                    ' reported.
                    If IsFindMod = False Then
                        Delay(2000)
                        If IsFindMod = False Then
                            Me.Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        End If
                    End If
                Case "UDP"
                    ' Network modes send the frame once to SelectedID, with no sweep over
                    ' settings. UDP passes Val(SelectedID), a number; TCP passes it unchanged.
                    UDP.Send(Val(SelectedID), myData)
                Case "TCP"
                    TCP.Send(SelectedID, myData)
            End Select
        Catch ex As Exception
            ' The exception text goes to the status label, and the controls disabled at the start
            ' are switched back.
            Me.Lblinf.Text = "通讯状态: " & ex.Message
            Me.BtnStopZNJC.Enabled = False
            Me.BtnZNJC.Enabled = True
            Me.RadioButton1.Enabled = True
            Me.RadioButton2.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Shows GSingle for RadioButton1 and GMax for RadioButton2. If both or neither are checked,
    ''' both panels keep their current visibility.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If Me.RadioButton1.Checked = True And Me.RadioButton2.Checked = False Then
            Me.GSingle.Visible = True
            Me.GMax.Visible = False

        ElseIf Me.RadioButton1.Checked = False And Me.RadioButton2.Checked = True Then
            Me.GSingle.Visible = False
            Me.GMax.Visible = True
        End If
    End Sub
    '选择要查看的地址所在的行
    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVAddr.SelectedIndexChanged
        Dim SelectedCount As Integer = -1
        SelectedCount = Me.LVAddr.SelectedItems.Count
        Try
            ' Clearing the selection gives a count of 0, so the boxes keep their last values. With
            ' several rows selected, the last one wins.
            For i As Integer = 0 To SelectedCount - 1
                Dim Item As ListViewItem = Me.LVAddr.SelectedItems(i)
                ' Column layout read here: 1 address, 2 model name, 3 U0, 4 I0, 5 Ubb, 6 Ibb,
                ' optional 7 for LabelBBH. A row with fewer than seven cells throws partway, and
                ' the boxes filled before the failing column keep their new values.
                Me.TxtAddr.Text = Item.SubItems(1).Text.Trim
                Me.TxtU0.Text = Item.SubItems(3).Text.Trim
                Me.TxtI0.Text = Item.SubItems(4).Text.Trim
                Me.TxtUbb.Text = Item.SubItems(5).Text.Trim
                Me.TxtIbb.Text = Item.SubItems(6).Text.Trim
                Me.LabelModeName.Text = Item.SubItems(2).Text.Trim
                If Item.SubItems.Count > 7 Then Me.LabelBBH.Text = Item.SubItems(7).Text.Trim
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        ' Model DDSD114 gets its own port settings dialog; every other model uses frmSetPort.
        If EquipData.ModName.Trim = "DDSD114" Then
            FrmSetPortDDSD114.ShowDialog()
        Else
            frmSetPort.ShowDialog()
        End If
    End Sub

End Class
