Option Explicit On

Imports System.Data
Imports System.Data.OleDb

Partial Public Class Frm9033F
    Inherits System.Windows.Forms.Form

    Private Sub Frm9033F_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Closing runs the same two stop handlers as the buttons, gathering first and then the serve
    ''' link, with the closing event's own arguments.
    ''' </summary>
    Private Sub Frm9033F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub

    Private Sub Frm9033F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Strinfo As String
        Dim Arrinfo() As String
        Dim Strsql As String
        Dim tmptab As DataTable
        Dim txdlstr() As String
        Dim Rowstr As String
        Dim sonport, i As Integer
        Dim VarLinkLabel As LinkLabel

        ' One-element arrays describe a single module at address 1 until more are set up.
        LoopModNum = 0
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


        LblModName.Text = LocalData.EquipData.ModRealName.Trim & "产品检测--设备搜索"
        Me.Text = LocalData.EquipData.ModRealName.Trim & "产品测试"
        Me.Top = FrmDetails.Top + 80

        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"

        ' With this check off, background threads can set control properties without an
        ' InvalidOperationException.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        TabControl1.TabIndex = 0
        TabControl2.TabIndex = 0
        TabControl3.TabIndex = 0

        '通信网络类型
        Strinfo = LocalData.EquipData.ModProtrolstr.Trim
        ' Split always returns at least one element, so the list is never empty; an empty setting
        ' gives one blank item. ModProtrolIndex must be within the item count, or setting
        ' SelectedIndex throws.
        Arrinfo = Strinfo.Split(CChar(","))
        If Arrinfo.Length > 0 Then
            CmbCommModel.Items.Clear()
            For Each Rowstr In Arrinfo
                CmbCommModel.Items.Add(Rowstr)
            Next
            CmbCommModel.SelectedIndex = LocalData.EquipData.ModProtrolIndex
        End If
        CmbDtAddr.Items.Add(CInt(1))
        CmbDtAddr.SelectedIndex = 0

        '设置设备表中的存储类型和存储间隔
        Strsql = "select * from 存储设置 "
        ' Only the first row of the storage settings is read. A null type means minute storage and
        ' a null interval means 5. Any other type text leaves both radio buttons as they were.
        tmptab = Logic.DataQuery(Strsql)
        If tmptab.Rows.Count > 0 Then
            If IsDBNull(tmptab.Rows(0).Item("存储类型")) = True Then
                RbtnHour.Checked = False
                RbtnMinute.Checked = True
            Else
                If tmptab.Rows(0).Item("存储类型").ToString.Trim = "小时" Then
                    RbtnHour.Checked = True
                    RbtnMinute.Checked = False
                ElseIf tmptab.Rows(0).Item("存储类型").ToString.Trim = "分钟" Then
                    RbtnHour.Checked = False
                    RbtnMinute.Checked = True
                End If
            End If
            If IsDBNull(tmptab.Rows(0).Item("存储间隔")) = True Then
                TxtSaveSpan.Text = "5"
            Else
                TxtSaveSpan.Text = tmptab.Rows(0).Item("存储间隔").ToString.Trim
            End If
        End If

        ' An empty baud-rate setting leaves the list untouched. Otherwise ModbtlIndex must fall
        ' inside the split list.
        If LocalData.EquipData.ModBtlstr.Trim <> "" Then
            CmbSetBTL.Items.Clear()

            Dim StrMode As String
            StrMode = LocalData.EquipData.ModBtlstr.Trim()
            txdlstr = StrMode.Split(CChar(","))

            If txdlstr.Length > 0 Then
                For i = 0 To CInt(txdlstr.Length - 1)
                    CmbSetBTL.Items.Add(txdlstr(i))
                Next
                CmbSetBTL.SelectedIndex = LocalData.EquipData.ModbtlIndex
            End If
        End If

        Dim strVerfy() As String
        Dim strVerfys As String
        strVerfys = LocalData.EquipData.ModVerfyStr
        ' Parity options are separated by ";", not ",". There is no empty check, so an empty
        ' setting still yields one blank item.
        strVerfy = strVerfys.Split(CChar(";"))
        CmbSetVerfy.Items.Clear()
        If strVerfy.Length > 0 Then
            For i = 0 To CInt(strVerfy.Length - 1)
                CmbSetVerfy.Items.Add(strVerfy(i))
            Next
            CmbSetVerfy.SelectedIndex = LocalData.EquipData.ModVerfyIndex
        End If

        For i = 0 To CInt(5 - 1)
            ' All five links LblClearDN0 to LblClearDN4 share one handler. Each must exist in
            ' GclearDN, since a missing name gives Nothing and AddHandler then throws.
            VarLinkLabel = CType(GclearDN.Controls.Item("LblClearDN" & i.ToString.Trim), LinkLabel)
            AddHandler VarLinkLabel.LinkClicked, AddressOf LblClearDN0_LinkClicked
        Next
        InitControl()
        ' Every pass assigns the first listed port name. With no ports the loop does not run and
        ' PortName keeps its earlier value.
        For sonport = 0 To CInt(My.Computer.Ports.SerialPortNames.Count - 1)
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        For sonport = 0 To CInt(My.Computer.Ports.SerialPortNames.Count - 1)
            LocalData.PortName = My.Computer.Ports.SerialPortNames(0)
        Next
        LocalData.P_BTL = 9600
        LocalData.ComSettings = "n,8,1"
        ButnStartServe_Click(sender, e)
        mShowMsgStr = New ShowMsgStr(AddressOf ShowMsg)
        mShowMsgStrASC = New ShowMsgStrASC(AddressOf ShowMsgASC)
        mChangeText = New ChangeText(AddressOf Me.ChangeControlValue)
        RealDataQueue = New Queue

        CmbTD.Items.Add("0通道有效")
        CmbTD.SelectedIndex = 0

        ' Index 0 means no alarm, and the other indexes follow this order, so inserting an item
        ' shifts every parameter after it.
        CmbPara.Items.Add("无报警")
        CmbPara.Items.Add("A相电压(V)")
        CmbPara.Items.Add("A相电流(A)")
        CmbPara.Items.Add("B相电压(V)")
        CmbPara.Items.Add("B相电流(A)")
        CmbPara.Items.Add("C相电压(V)")
        CmbPara.Items.Add("C相电流(A)")
        CmbPara.Items.Add("有功功率(W)")
        CmbPara.Items.Add("无功功率(var)")
        CmbPara.Items.Add("功率因数")
        CmbPara.Items.Add("A相有功功率(W)")
        CmbPara.Items.Add("B相有功功率(W)")
        CmbPara.Items.Add("C相有功功率(W)")
        CmbPara.Items.Add("频率(Hz)")
        CmbPara.Items.Add("各相电压(V)")
        CmbPara.Items.Add("各相电流(A)")
        CmbPara.Items.Add("各相功率(W)")
        CmbPara.SelectedIndex = 0

        ' Positions 0 and 2 are the two ASCII protocols, the same ProtocolType values for which
        ' AnylizeData dequeues strings instead of byte arrays.
        CmbProtocol.Items.Add("ASCII协议")
        CmbProtocol.Items.Add("十六进制(LC-04)协议")
        CmbProtocol.Items.Add("MODBUS-ASCII协议")
        CmbProtocol.Items.Add("MODBUS-RTU协议")
        CmbProtocol.SelectedIndex = 3

        CmbSetProtocol.Items.Add("ASCII协议")
        CmbSetProtocol.Items.Add("十六进制(LC-04)协议")
        CmbSetProtocol.Items.Add("MODBUS-ASCII协议")
        CmbSetProtocol.Items.Add("MODBUS-RTU协议")
        CmbSetProtocol.SelectedIndex = 0

    End Sub
#Region "声明事件----------------------------------------------------------"
#End Region
#Region "显示窗体信息"
    Private Sub ShowMsgASC(ByVal GPRSID As Long, ByVal Adddata As String)

        Dim I As Long
        Dim J As Long
        Dim Var_Str As String = ""

        LocalData.BWa = ""
        Try
            J = Adddata.Length
            If J < 0 Then Exit Sub
            Var_Str = Adddata
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & Var_Str & "      " & Now().ToString("HH:mm:ss").Trim & vbCrLf

            LocalData.BWa = LocalData.BWa & "RX:" & Var_Str & "  "
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each byte becomes two hex digits and a space, e.g. {1, 171, 16} gives "01 AB 10 ". An empty
    ''' array has UBound -1 and logs nothing. BWa holds only the latest frame.
    ''' </summary>
    Private Sub ShowMsg(ByVal GPRSID As Long, ByVal Adddata() As Byte)
        Dim I As Long
        Dim J As Long
        Dim Var_Str As String = ""

        LocalData.BWa = ""
        Try
            J = UBound(Adddata)
            If J < 0 Then Exit Sub
            For I = 0 To CLng(UBound(Adddata))
                Var_Str = Var_Str & Microsoft.VisualBasic.Right("0" & Hex(Adddata(I)), 2) & " "
            Next I
            FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & Var_Str & "      " & Now().ToString("HH:mm:ss").Trim & vbCrLf

            LocalData.BWa = LocalData.BWa & "RX:" & Var_Str & "  "
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "数据分析----------------------------------------------------------------------"
    ''' <summary>
    ''' Runs forever and sleeps on ManualReset between batches. ProtocolType is read on every pass,
    ''' so a change applies from the next wake-up.
    ''' </summary>
    Private Sub AnylizeData()

        Dim Addstring As String
        Dim Adddata() As Byte
        Dim al As ArrayList
        Dim alstring As ArrayList

        While True

            If LocalData.EquipData.ProtocolType = 0 Or LocalData.EquipData.ProtocolType = 2 Then

                ManualReset.WaitOne()

                alstring = New ArrayList
                ' The queue is drained under the lock and processed after it is released, so
                ' producers are not held up while DataDeal runs.
                SyncLock RealDataQueue.SyncRoot
                    If RealDataQueue.Count > 0 Then
                        While RealDataQueue.Count > 0
                            Addstring = CStr(RealDataQueue.Dequeue)
                            alstring.Add(Addstring)
                        End While
                    End If
                End SyncLock

                If alstring Is Nothing = False Then
                    For Each Addstring In alstring
                        ' DataDeal writes the form's controls, so it runs on the form's thread (under Mono, writes
                        ' from this thread break the text boxes' painting and end the program).
                        Me.Invoke(New Action(Sub() DataDeal("", Addstring)))
                    Next
                End If

                ManualReset.Reset()
            Else

                ManualReset.WaitOne()

                al = New ArrayList
                SyncLock RealDataQueue.SyncRoot
                    If RealDataQueue.Count > 0 Then
                        While RealDataQueue.Count > 0
                            ' Queued items must match the protocol: strings for types 0 and 2,
                            ' byte arrays otherwise. A mismatch throws InvalidCastException.
                            Adddata = CType(RealDataQueue.Dequeue, Byte())
                            al.Add(Adddata)
                        End While
                    End If
                End SyncLock

                If al Is Nothing = False Then
                    For Each Adddata In al
                        ' DataDeal writes the form's controls, so it runs on the form's thread (under Mono, writes
                        ' from this thread break the text boxes' painting and end the program).
                        Me.Invoke(New Action(Sub() DataDeal("", Adddata)))
                    Next
                End If

                ManualReset.Reset()
            End If
        End While
    End Sub
#End Region

#Region "初始化窗体--------------------"
    Private Function InitControl() As Object
        InitSearchListView(False)



        Dim Strtemp As String
        Dim StrDCS As String
        ' Only IXTETOR9033F builds columns. Any other model returns with the test table and lists left
        ' uncreated.
        Select Case LocalData.EquipData.ModName.Trim

            Case "IXTETOR9033F"

                InitListViewDCS(LVDCS)
                InitListViewDCS(LvDN)

                Strtemp = ""

                ' Each piece but the last ends with a comma so joined names stay separate. That
                ' gives 26 columns: 5 link and time fields, 17 measurements and 4 energy totals.
                Strtemp = "通讯类型,通讯方式,地址,采集时间,协议类型,A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,频率,"
                Strtemp = Strtemp + "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,"
                Strtemp = Strtemp & "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                LocalData.CreateTestRealTable(Strtemp)


                ' The 17 instantaneous readings go to LVDCS and the 4 energy totals to LvDN,
                ' mirroring the column order above.
                StrDCS = "A相电压,B相电压,C相电压,A相电流,B相电流,C相电流,有功功率,无功功率,视在功率,功率因数,频率,"
                StrDCS = StrDCS & "A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率"
                AddDCS(LVDCS, StrDCS)
                Me.TabControl2.TabIndex = 0
                StrDCS = "正向有功总电能,反向有功总电能,正向无功总电能,反向无功总电能"
                AddDCS(LvDN, StrDCS)

                Return Nothing


            Case Else
                Return Nothing
        End Select
    End Function
#End Region

End Class
