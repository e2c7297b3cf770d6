' Runs a device search and starts a communication link for this form, and fills ListViews with
' rows built from a key and its comma-separated values. A search builds a request frame for the
' chosen model and protocol. Over serial it then tries every listed line setting at every listed
' baud rate, writing the frame and waiting after each, until IsFindMod or IsStopSingleSearch is
' set outside this code; over UDP or TCP it sends the frame once to SelectedID. The baud rate and
' setting last tried stay in P_BTL and ComSettings, and starting the serial link reads them back.
' Once a link is started, serial data reaches ComReceive, which raises ReceiveStr or ReceiveD,
' while the TCP and UDP servers feed DataReceiveEvent directly and report modules coming online or
' going offline into shared lists.
Imports System.IO.Ports
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

    '添加事件
    '定义服务器是否已经被启动的标志

    '===================定义==================20101201
    '=================================================


    '显示一个列表地址，把字典里一组数据填充到ListView
    Private Function AddDCS(ByVal LV As ListView, ByVal Hsh As Dictionary(Of String, String))
        ' There are two cases. When the list already has rows, each row whose column 1 equals a
        ' trimmed key gets that key's comma-separated value written into columns 2 onward. When
        ' the list is empty, one row is built per key and a blank row is added at the end.
        Dim mValue As String = ""
        Dim objItem As ListViewItem, mItem As ListViewItem
        Dim i As Integer, arr() As String, k As Integer
        If LV.Items.Count > 0 Then
            '取出原有值
            For Each mItem In LV.Items
                '小于表头个数
                '循环--取字典 赋值
                For i = 0 To Hsh.Count - 1
                    ' Keys and values are read by the same position i, so key i always pairs with
                    ' value i.
                    If mItem.SubItems(1).Text = Hsh.Keys(i).Trim() Then
                        mValue = Hsh.Values(i).ToString.Trim()
                        ' Splitting on commas always gives at least one part, and an empty value
                        ' gives one empty part, so the Length check never skips. For example,
                        ' '12,34' gives the parts '12' and '34'.
                        arr = mValue.Trim.Split(",")
                        If arr.Length > 0 Then
                            '如果大于表头个数
                            If mItem.SubItems.Count > 2 Then '大于2行
                                ' Existing columns are overwritten from index 2 and missing ones
                                ' are appended. A row with columns 0 to 3 and the value 'a,b,c'
                                ' gets 2='a', 3='b' and a new column 4='c'. Columns beyond the new
                                ' parts keep their old text.
                                For k = 0 To arr.Length - 1
                                    ' A part with no column yet gets a new one.
                                    If k + 2 < mItem.SubItems.Count Then
                                        mItem.SubItems(k + 2).Text = arr(k)
                                    Else
                                        mItem.SubItems.Add(arr(k))
                                    End If
                                Next
                            Else '小于2行
                                ' A row that has only the blank column 0 and the key column gets
                                ' every part appended, starting at column 2.
                                For k = 0 To arr.Length - 1
                                    mItem.SubItems.Add(arr(k))
                                Next
                            End If
                        End If
                        ' Only the first matching key is applied to a row.
                        Exit For
                    End If
                Next
            Next
        Else
            ' Each new row has an empty column 0, the trimmed key in column 1 and the value's
            ' parts from column 2 on. This is the layout the row-matching branch expects on later
            ' calls.
            For i = 0 To Hsh.Count - 1 Step 1
                Dim value, Values() As String
                objItem = New ListViewItem("")
                LV.Items.Add(objItem)
                '增加一个结点
                objItem.SubItems.Add(Hsh.Keys(i).ToString.Trim())
                '对数组第一列的赋值
                mValue = Hsh.Values(i).ToString.Trim
                Values = mValue.Trim.Split(",")
                For Each value In Values
                    '对数组第一列的赋值
                    objItem.SubItems.Add(value)
                Next
            Next
            ' A trailing row with empty text in column 1 follows the keyed rows, so on later calls
            ' it can match only an empty key.
            objItem = New ListViewItem("")
            LV.Items.Add(objItem)
            objItem.SubItems.Add("")
        End If
    End Function

    '刷新列表(mChangeText)
    Private Sub CloseOpenCom(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
        ' Forwards to the dictionary overload of AddDCS, so a list that already has rows is
        ' updated in place rather than rebuilt.
        AddDCS(lv, Hsh)
    End Sub

    ''' <summary>
    ''' Rebuilds the list from a comma-separated string. Each part becomes a row with the trimmed
    ''' part in column 1, and one blank row is added last; the dictionary overload later fills these
    ''' rows by matching column 1. For example, 'A, B' gives rows 'A', 'B' and a blank one.
    ''' </summary>
    Private Sub AddDCS(ByVal LV As ListView, ByVal ColStr As String)
        Dim tItem As ListViewItem, tColValues() As String, tColValue As String = ""
        LV.Items.Clear()
        ' BeginUpdate and EndUpdate suspend redrawing, so all the rows appear in one repaint.
        LV.BeginUpdate()

        tColValues = ColStr.Split(",")
        For c As Integer = 0 To tColValues.Length - 1
            tItem = New ListViewItem("")
            LV.Items.Add(tItem)
            tItem.SubItems.Add(tColValues(c).Trim)
        Next c
        tItem = New ListViewItem("")
        LV.Items.Add(tItem)
        tItem.SubItems.Add("")
        LV.EndUpdate()
    End Sub

    ''' <summary>
    ''' Attached to SerialPort1.DataReceived when the serial link starts. SerialPort raises that
    ''' event on a worker thread, so the events raised here also run off the UI thread. Incoming
    ''' data is ignored unless mIsUpLoad is True.
    ''' </summary>
    Private Sub ComReceive(ByVal Com As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Dim mDStr As String
        Dim mReceiveLen As Integer
        Dim mData() As Byte
        Try
            If mIsUpLoad = True Then
                ' Only character data is read; end-of-file notifications are skipped.
                If e.EventType = SerialData.Chars Then
                    Dim temp As Integer
                    ' Protocol index 0 reads the buffer as text and raises ReceiveStr; any other
                    ' index reads raw bytes and raises ReceiveD. Both first wait mWaitValue, so
                    ' more of a reply has arrived before the single read.
                    If Me.CmbProtocol.SelectedIndex = 0 Then
                        Delay(mWaitValue)
                        temp = CType(Com, System.IO.Ports.SerialPort).BytesToRead()
                        mDStr = CType(Com, System.IO.Ports.SerialPort).ReadExisting()
                        RaiseEvent ReceiveStr(0, mDStr)
                    Else
                        Delay(mWaitValue)
                        mReceiveLen = CType(Com, System.IO.Ports.SerialPort).BytesToRead()
                        ' The array is sized to the byte count reported after the pause. With 0
                        ' bytes, ReDim to -1 gives an empty array and nothing is read.
                        ReDim mData(mReceiveLen - 1)
                        CType(Com, System.IO.Ports.SerialPort).Read(mData, 0, mData.Length)
                        RaiseEvent ReceiveD(0, mData)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts a device search. The buttons are switched so that only Stop can be used during it,
    ''' and the catch block switches them back.
    ''' </summary>
    Private Sub BtnZNJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZNJC.Click
        Try
            Dim Result As String
            Dim Result2() As Byte
            CommandName = "搜索设备"
            IsStopSingleSearch = False
            Me.BtnStopZNJC.Enabled = True
            Me.BtnZNJC.Enabled = False
            Me.RadioButton1.Enabled = False
            Me.RadioButton2.Enabled = False
            '====================打开串口=========================================
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                ' DiscardInBuffer and DiscardOutBuffer throw on a closed port, so in serial mode the
                ' port is opened first.
                SerialPort1.Open()
            End If
            ' IsFindMod is reset here and read before every attempt below; the sweep ends as soon
            ' as something else sets it to True.
            IsFindMod = False
            Result = ""
            '========================================================================
            Select Case EquipData.ModName.Trim
                Case "IXTETOR9015"
                    Dim mClass As New IXTETOR9015
                    If EquipData.ProtocolType = 0 Then
                        Result = mClass.SearchDataAsc(0)
                        AddArr(Result, True)
                    ElseIf EquipData.ProtocolType = 1 Then
                        Result2 = mClass.SearchDataHex(0)
                    ElseIf EquipData.ProtocolType = 2 Then
                        Result2 = mClass.SearchData(0)
                    End If
                Case "IXTETOR9017"
                    Dim mClass As New IXTETOR9017
                    If EquipData.ProtocolType = 0 Then
                        Result = mClass.SearchDataAsc(0)
                        AddArr(Result, True)
                    ElseIf EquipData.ProtocolType = 1 Then
                        Result2 = mClass.SearchDataHex(0)
                    ElseIf EquipData.ProtocolType = 2 Then
                        Result2 = mClass.SearchData(0)
                    End If
                Case "IXTETOR9018"
                    Dim mClass As New IXTETOR9018
                    If EquipData.ProtocolType = 0 Then
                        Result = mClass.SearchDataAsc(0)
                        AddArr(Result, True)
                    ElseIf EquipData.ProtocolType = 1 Then
                        Result2 = mClass.SearchDataHex(0)
                    ElseIf EquipData.ProtocolType = 2 Then
                        Result2 = mClass.SearchData(0)
                    End If
            End Select
            '=============================================================================
            If EquipData.ProtocolType = 0 Then
                Select Case CmbCommModel.Text
                    Case "串口"
                        ' Here mSendLength is the text length plus one, while the byte branch uses
                        ' the array length.
                        mSendLength = Result.Length + 1
                        ' TxtPause holds seconds, and Val takes its leading number, so '0.5' gives
                        ' 500 ms and non-numeric text gives 0.
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000 '转换为毫秒
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        Me.Lblinf.Text = "通讯状态: 正在搜索设备..."
                        '辨bit率
                        Dim ValueArr() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
                        Dim ProValueArr() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
                        Dim MaxProTol As Integer = 0
                        ' For LCDGDTSD208 only the settings at indexes 0 to 2 are tried; for other
                        ' models all of them are.
                        If EquipData.ModName.Trim = "LCDGDTSD208" Then '湖南电表有点特殊,只取4位的校验方式
                            MaxProTol = 2
                        Else
                            MaxProTol = ProValueArr.Length - 1
                        End If
                        ' The outer loop walks the settings and the inner loop the baud rates.
                        ' With rates '2400,1200' and settings 'e,8,1;n,8,1', the order is 2400
                        ' e81, 1200 e81, 2400 n81, 1200 n81.
                        For m As Integer = 0 To MaxProTol
                            For k As Integer = 0 To ValueArr.Length - 1
                                If Me.IsStopSingleSearch = True Then '中止检测
                                    Exit Sub
                                End If
                                If Me.IsFindMod = False Then
                                    ' The port is closed, reconfigured and reopened for every
                                    ' combination. Both buffers are discarded after reopening, so
                                    ' bytes left from the previous attempt are not taken as a
                                    ' reply to this one.
                                    SerialPort1.Close()
                                    SerialPort1.BaudRate = CInt(ValueArr(k).Trim()) '取道波特率
                                    Me.Lblinf.Text = "正在检测:" & ValueArr(k).Trim() & "," & ProValueArr(m).Trim
                                    '=====================分拣校验方法=====================================
                                    'E,8,1
                                    Dim ProValues() As String = ProValueArr(m).Trim.Split(",")
                                    '校验位
                                    Select Case ProValues(0)
                                        ' Only lowercase 'n', 'e' and 'o' are matched; any other
                                        ' letter leaves Parity as it was on the previous attempt.
                                        Case "n"
                                            SerialPort1.Parity = Parity.None
                                        Case "e"
                                            SerialPort1.Parity = Parity.Even
                                        Case "o"
                                            SerialPort1.Parity = Parity.Odd
                                    End Select
                                    '数据位
                                    SerialPort1.DataBits = CInt(ProValues(1).Trim())
                                    '停止位
                                    Select Case ProValues(2)
                                        ' Likewise, text other than '1', '1.5' or '2' leaves
                                        ' StopBits at its previous value.
                                        Case "1"
                                            SerialPort1.StopBits = StopBits.One
                                        Case "1.5"
                                            SerialPort1.StopBits = StopBits.OnePointFive
                                        Case "2"
                                            SerialPort1.StopBits = StopBits.Two
                                    End Select
                                    SerialPort1.Open()
                                    SerialPort1.DiscardInBuffer()
                                    SerialPort1.DiscardOutBuffer()
                                    SerialPort1.Write(Result, 0, Result.Length)
                                    ' P_BTL and ComSettings record the combination just sent. If
                                    ' IsFindMod is set during the wait, the next pass exits and
                                    ' these keep the setting that was being tried, which
                                    ' ButnStartServe_Click reads back for serial.
                                    P_BTL = CInt(ValueArr(k).Trim())
                                    ComSettings = ProValueArr(m).Trim()
                                    '根据波特率挂载延时时间
                                    If P_BTL = 2400 Then
                                        Delay(mWaitValue + 900)
                                    ElseIf P_BTL = 1200 Then
                                        Delay(mWaitValue + 1300)
                                    ElseIf P_BTL = 600 Then
                                        Delay(mWaitValue + 1700)
                                    Else
                                        Delay(mWaitValue + 200)
                                    End If
                                    '=====================================================================================
                                Else
                                    ' A device was found, so the method returns without restoring
                                    ' the buttons or the status text.
                                    Exit Sub '返回
                                End If
                            Next
                        Next
                        ' Reaching this point means every combination was tried without IsFindMod
                        ' becoming True.
                        If Me.IsFindMod = False Then
                            Me.Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        End If
                    Case "UDP"
                        ' Over the network there is no sweep: the frame is sent once to the module
                        ' in SelectedID, which UDP takes as a number through Val.
                        UDP.Send(Val(SelectedID), Result)
                    Case "TCP"
                        TCP.Send(SelectedID, Result)
                End Select
            Else
                ' Protocol types 1 and 2 share this byte path, which mirrors the text path above
                ' but writes Result2.
                AddArr(Result2, True)
                Select Case CmbCommModel.Text
                    Case "串口"
                        ' UBound plus one equals the array's length.
                        mSendLength = UBound(Result2) + 1
                        mWaitValue = Val(TxtPause.Text.Trim) * 1000 '转换为毫秒
                        SerialPort1.DiscardInBuffer()
                        SerialPort1.DiscardOutBuffer()
                        Me.Lblinf.Text = "通讯状态: 正在搜索设备..."
                        '辨bit率
                        Dim ValueArr() As String = EquipData.ModBtlStrSearch.Trim.Split(",")
                        Dim ProValueArr() As String = EquipData.ModVerfyStrSearch.Trim.Split(";")
                        Dim MaxProTol As Integer = 0
                        If EquipData.ModName.Trim = "LCDGDTSD208" Then '湖南电表有点特殊,只取4位的校验方式
                            MaxProTol = 2
                        Else
                            MaxProTol = ProValueArr.Length - 1
                        End If
                        For m As Integer = 0 To MaxProTol
                            For k As Integer = 0 To ValueArr.Length - 1
                                If Me.IsStopSingleSearch = True Then '中止检测
                                    Exit Sub
                                End If
                                If Me.IsFindMod = False Then
                                    SerialPort1.Close()
                                    SerialPort1.BaudRate = CInt(ValueArr(k).Trim()) '取道波特率
                                    Me.Lblinf.Text = "正在检测:" & ValueArr(k).Trim() & "," & ProValueArr(m).Trim
                                    ' Here the combination is recorded before the port is opened,
                                    ' not after the write as in the text branch.
                                    P_BTL = CInt(ValueArr(k).Trim())
                                    ComSettings = ProValueArr(m).Trim()
                                    '=====================分拣校验方法=====================================
                                    'E,8,1
                                    Dim ProValues() As String = ProValueArr(m).Trim.Split(",")
                                    '校验位
                                    Select Case ProValues(0)
                                        Case "n"
                                            SerialPort1.Parity = Parity.None
                                        Case "e"
                                            SerialPort1.Parity = Parity.Even
                                        Case "o"
                                            SerialPort1.Parity = Parity.Odd
                                    End Select
                                    '数据位
                                    SerialPort1.DataBits = CInt(ProValues(1).Trim())
                                    '停止位
                                    Select Case ProValues(2)
                                        Case "1"
                                            SerialPort1.StopBits = StopBits.One
                                        Case "1.5"
                                            SerialPort1.StopBits = StopBits.OnePointFive
                                        Case "2"
                                            SerialPort1.StopBits = StopBits.Two
                                    End Select
                                    SerialPort1.Open()
                                    SerialPort1.DiscardInBuffer()
                                    SerialPort1.DiscardOutBuffer()
                                    SerialPort1.Write(Result2, 0, Result2.Length)
                                    '根据波特率挂载延时时间
                                    If P_BTL = 2400 Then
                                        Delay(mWaitValue + 900)
                                    ElseIf P_BTL = 1200 Then
                                        Delay(mWaitValue + 1300)
                                    ElseIf P_BTL = 600 Then
                                        Delay(mWaitValue + 1700)
                                    Else
                                        Delay(mWaitValue + 500)
                                    End If
                                    '=====================================================================================
                                Else
                                    Exit Sub '返回
                                End If
                            Next
                        Next
                        If Me.IsFindMod = False Then
                            Me.Lblinf.Text = "通讯状态:获取地址失败，请检查串口"
                        End If
                    Case "UDP"
                        UDP.Send(Val(SelectedID), Result2)
                    Case "TCP"
                        TCP.Send(SelectedID, Result2)
                End Select
            End If
        Catch ex As Exception
            ' Any failure ends here, including a baud rate or data-bit entry that does not convert
            ' to a number, and the controls are put back to their idle state.
            Me.Lblinf.Text = "通讯状态: " & ex.Message
            Me.BtnStopZNJC.Enabled = False
            Me.BtnZNJC.Enabled = True
            Me.RadioButton1.Enabled = True
            Me.RadioButton2.Enabled = True
        End Try
    End Sub


    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Shows GSingle when only RadioButton1 is checked and GMax when only RadioButton2 is
        ' checked; any other state changes nothing.
        If Me.RadioButton1.Checked = True And Me.RadioButton2.Checked = False Then
            Me.GSingle.Visible = True
            Me.GMax.Visible = False
        ElseIf Me.RadioButton1.Checked = False And Me.RadioButton2.Checked = True Then
            Me.GSingle.Visible = False
            Me.GMax.Visible = True
        End If
    End Sub

    Private Sub LVAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVAddr.SelectedIndexChanged
        Dim idx As Integer = -1
        ' The number of selected items bounds the loop. With several selected, the last one's
        ' column 1 ends up in TxtAddr; with none selected, the text is left unchanged.
        idx = Me.LVAddr.SelectedItems.Count
        Dim i As Integer
        Try
            For i = 0 To idx - 1 Step 1
                Dim mSelectItem As ListViewItem = LVAddr.SelectedItems(i)
                ' Column 1 holds the key that AddDCS placed there, and the trailing blank row
                ' gives empty text.
                Me.TxtAddr.Text = mSelectItem.SubItems(1).Text.Trim()
            Next
        Catch ex As Exception
        End Try
    End Sub

    '串口用端口设置；TCP、UDP 显示服务器地址和端口
    Private Sub CmbCommModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCommModel.SelectedIndexChanged
        ShowLinkBoxes(CmbCommModel.Text, BtnPort, Label51, Label52, TxtServerIP, TxtPort)
    End Sub

    Private Sub BtnPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnPort.LinkClicked
        frmSetPort.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the link chosen in CmbCommModel. That is either a serial port set from the last search
    ''' result, or a TCP or UDP server on the entered address and port.
    ''' </summary>
    Private Sub ButnStartServe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnStartServe.Click
        Try
            Me.ButnStop.Enabled = True
            Me.ButnStartServe.Enabled = False

            Dim mDStr As String = ""
            '判断通讯方式
            Select Case Me.CmbCommModel.SelectedItem
                Case "串口"
                    ' A new SerialPort is created each time, and a new port starts closed, so the
                    ' open attempt always runs. The port name comes from PortName and the line
                    ' settings from P_BTL and ComSettings.
                    SerialPort1 = New SerialPort
                    If SerialPort1.IsOpen = False Then
                        Try
                            SerialPort1.PortName = PortName
                            SerialPort1.Open()
                            SerialPort1.BaudRate = P_BTL
                            ' ComSettings is read by character position in the 'e,8,1' layout:
                            ' character 1 is the parity, character 3 the data bits and character 5
                            ' the stop bits. For example, 'e,8,1' gives Even, 8 and One.
                            Dim Parity1 As String = Mid(ComSettings, 1, 1)
                            Select Case Parity1
                                Case "n"
                                    SerialPort1.Parity = Parity.None
                                Case "e"
                                    SerialPort1.Parity = Parity.Even
                                Case "o"
                                    SerialPort1.Parity = Parity.Odd
                            End Select
                            SerialPort1.DataBits = Mid(ComSettings, 3, 1)
                            Dim StopBits1 As String = Mid(ComSettings, 5, 1)
                            Select Case StopBits1
                                Case 1
                                    SerialPort1.StopBits = StopBits.One
                                Case 2
                                    SerialPort1.StopBits = StopBits.Two
                                Case 1.5
                                    SerialPort1.StopBits = StopBits.OnePointFive
                            End Select
                        Catch ex As Exception
                            ' Any failure while opening or configuring the port is reported as the
                            ' port being in use, and the method returns.
                            System.Windows.Forms.MessageBox.Show("串口已经被占用,请重新选择串口!")
                            Exit Sub
                        End Try
                    Else
                        System.Windows.Forms.MessageBox.Show("串口已经被占用,请重新选择串口!")
                        Exit Sub
                    End If
                    ' Each newly started port gets ComReceive attached to its DataReceived event.
                    AddHandler SerialPort1.DataReceived, AddressOf ComReceive
                    ' isFirstRun makes sure ReceiveD and ReceiveStr get their handlers only once
                    ' across repeated starts, so each received frame is handled once rather than
                    ' once per start.
                    If isFirstRun = True Then
                        AddHandler Me.ReceiveD, AddressOf DataReceiveEvent
                        AddHandler Me.ReceiveStr, AddressOf DataReceiveEventASC '注册asc码接收事件
                        isFirstRun = False
                    End If
                    ServerStarted = True
                    Me.TL1.Text = "串口状态: 串口" & SerialPort1.PortName.Trim & "已经打开," & P_BTL & "," & ComSettings.Trim()
                Case "TCP"
                    TCP = New TCPServer
                    TCP.IP = TxtServerIP.Text.Trim()
                    TCP.Port = Val(Me.TxtPort.Text.Trim)
                    ' The handlers are attached whether or not StartServe succeeded. Hex data
                    ' received over TCP goes to the same DataReceiveEvent as serial bytes.
                    If TCP.StartServe Then
                        Me.TL1.Text = "服务状态: 服务启动成功."
                    Else
                        Me.TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler TCP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler TCP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler TCP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
                Case "UDP"
                    ' The UDP server gets its address and port through the constructor, while the
                    ' TCP server gets them through properties.
                    UDP = New UDPServer(TxtServerIP.Text.Trim(), Val(TxtPort.Text.Trim()))
                    If UDP.StartServe Then
                        Me.TL1.Text = "服务状态: 服务启动成功."
                    Else
                        Me.TL1.Text = "服务状态: 服务启动失败."
                    End If
                    AddHandler UDP.GPRSOnline, AddressOf GPRSOnLineEvent
                    AddHandler UDP.GPRSOffLine, AddressOf GPRSOffLineEvent
                    AddHandler UDP.DataArrivedHex, AddressOf DataReceiveEvent
                    ServerStarted = True
            End Select
            ' Reached after any branch that did not throw or return. The port link and the mode
            ' selector are locked and the tab pages unlocked, so the mode cannot change while a
            ' link is open.
            Me.BtnPort.Enabled = False
            Me.TabControl1.Enabled = True
            Me.CmbCommModel.Enabled = False
        Catch ex As Exception
            ' The error text joins the model name, action, mode, message and time with no
            ' separator before RecordError stores it.
            Dim mstring() As String = { _
            EquipData.ModName.Trim, "启动", CmbCommModel.Text.Trim, "服务报错:", ex.Message, "时间:", Now.ToString}
            RecordError(String.Join("", mstring))
        End Try
    End Sub

    Private Sub GPRSOnLineEvent(ByVal ID As String, ByVal IP As String, ByVal Port As Integer)
        ' The lock is taken on GPRSOnLineList itself, so this add is serialized with any other
        ' code that locks the same list.
        SyncLock GPRSOnLineList
            ' Val reads an ID's leading number. An ID such as '00123' (123) therefore becomes
            ' SelectedID, while '0' or an ID starting with a letter does not.
            GPRSOnLineList.Add(ID)
            ' The module that came online is the one the requests go to.
            If Val(ID) <> 0 Then SelectedID = ID
            Dim mErrorMessage As String = _
            "ID:" & ID.ToString.Trim & _
            "IP:" & IP.Trim & _
            "Port:" & Port.ToString.Trim
        End SyncLock
    End Sub

    ''' <summary>
    ''' Offline IDs arrive as Long, unlike the String IDs of the online event, and are only
    ''' collected here; SelectedID is not changed.
    ''' </summary>
    Private Sub GPRSOffLineEvent(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
        SyncLock GPRSOffLineList
            GPRSOffLineList.Add(ID)
        End SyncLock
    End Sub
End Class
