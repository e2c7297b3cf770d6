' Talks to a meter over a serial port to read its address, set a new address and set its baud
' rate. Each button builds one request through ModDriver, writes it, waits a fixed 500 ms and
' reads whatever bytes have arrived. It then looks for a frame whose 0x68 start byte has a second
' 0x68 seven bytes later. It checks the frame's length, checksum, control byte and length byte,
' and reports the result in LblInf. Within this form, only the address read sets the port's name,
' rate and parity; the other two buttons reuse the port as it stands and open it if needed, so a
' successful read leaves the port on the setting that answered.
Imports System.IO.Ports
Public Class FrmSetAddr
    Private Logic As New WorkLogic
    Private TXAddr As String
    ''' <summary>
    ''' Created in Load and used by every button handler to build request frames and to turn the
    ''' error byte into text.
    ''' </summary>
    Private ModDriver As WatchDriver
    Private Sub FrmSetAddr_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The port is shared with the other handlers, so closing the form releases it whichever
        ' way the form is closed.
        If (SerialPortHandle.IsOpen) Then
            SerialPortHandle.Close()
        End If
    End Sub
    Private Sub FrmPrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

#Region "获取串口信息"

        InitAddr()
        ' Every click handler builds its request through ModDriver, so it must exist before the
        ' user can press a button.
        ModDriver = New WatchDriver
        ModDriver.FENum = OrderFENum

        Dim PortName As New ArrayList

        Dim i As Integer
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            PortName.Add(My.Computer.Ports.SerialPortNames.Item(i))
        Next
        ' This is a string sort, so "COM10" lands before "COM2", and the first entry is selected
        ' only when at least one port exists.
        PortName.Sort()
        For i = 0 To PortName.Count - 1
            Me.CmbPort.Items.Add(PortName.Item(i))
        Next
        If Me.CmbPort.Items.Count > 0 Then Me.CmbPort.SelectedIndex = 0

        Dim Btl As String
        CmbBtl.Items.Add("600")
        CmbBtl.Items.Add("1200")
        CmbBtl.Items.Add("2400")
        CmbBtl.Items.Add("4800")
        CmbBtl.Items.Add("9600")
        CmbBtl.Items.Add("19200")

        ' Index 2 is 2400 baud, and the parity default below is index 2, even parity.
        CmbBtl.SelectedIndex = 2

        CmbGS.Items.Add("n,8,1(无校验,8位数据位,1位停止位)")
        CmbGS.Items.Add("o,8,1(奇校验,8位数据位,1位停止位)")
        CmbGS.Items.Add("e,8,1(偶校验,8位数据位,1位停止位)")

        CmbGS.SelectedIndex = 2
#End Region
    End Sub

    Private Sub InitAddr()

    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim i As Integer
        Dim Bulkreceive() As Byte
        Dim JYH As Double = 0
        Dim sAddr As String
        Dim bytesread As Integer
        Dim j, m, m2 As Integer

        Dim ReadTxs() As Byte
        Dim TxtInfo As String = ""
        ' The frame is built before the port is touched, so it is built even when opening the port
        ' later fails.
        ReadTxs = ModDriver.SetAddr(TxtAddr.Text)

        LblInf.Text = "" '清空通讯信息

        If Not (SerialPortHandle.IsOpen) Then
            Try
                SerialPortHandle.Open()
            Catch ex As Exception
                LblInf.Text = "设置地址失败"
                Exit Sub
            End Try
        End If
        SerialPortHandle.DiscardInBuffer()
        SerialPortHandle.DiscardOutBuffer()

        SerialPortHandle.Write(ReadTxs, 0, ReadTxs.Length)
        ' Only bytes that arrive within this fixed wait are examined; a slower reply is missed and
        ' counts as failure. The UI thread is blocked while it waits.
        System.Threading.Thread.Sleep(500)

        bytesread = SerialPortHandle.BytesToRead

        JYH = 0

        ' A reply with no data bytes is 12 bytes: 0x68, six address bytes, 0x68, control, length,
        ' checksum and end byte.
        If bytesread >= 12 Then

            ReDim Bulkreceive(bytesread - 1)
            SerialPortHandle.Read(Bulkreceive, 0, bytesread)

            With Bulkreceive
                m = -1
                ' Stopping at UBound-7 keeps the j+7 lookup inside the array. Leading bytes before
                ' the frame are skipped, but the frame must end the buffer exactly.
                For j = 0 To UBound(Bulkreceive) - 7
                    If Bulkreceive(j) = &H68 And Bulkreceive(j + 7) = &H68 Then
                        m = j
                        Exit For
                    End If
                Next
                ' If no start was found, m stays -1, and because at least 12 bytes were read,
                ' bytesread+1 is at least 13, so this test fails and the failure message is shown.
                If bytesread - m = 12 Then
                    For j = m To m + 9
                        JYH = JYH + Bulkreceive(j)
                    Next
                    ' The checksum is the low byte of the sum of bytes 0 to 9 of the frame; a sum
                    ' of 0x2A5 gives 0xA5.
                    JYH = JYH And (&HFF)
                    If (JYH = (Bulkreceive(10 + m))) Then
                        ' Control 0x95 with data length 0 is the only answer accepted as success.
                        If Bulkreceive(0 + m) = &H68 And Bulkreceive(7 + m) = &H68 And Bulkreceive(8 + m) = &H95 And Bulkreceive(9 + m) = &H0 Then

                            TxtInfo = ""

                            LblInf.Text = "设置地址成功"

                            Exit Sub
                        End If
                    End If
                End If
            End With
        End If
        LblInf.Text = "设置地址失败"
    End Sub


    Private Sub UpdateBaseOK(ByVal TempStr As String)
        '将实时读数表、基础数据表中的表地址也改成HCS，防止找不到表
        Dim BasicDt, DT As DataTable
        Dim Sql As String
        Dim b As WorkLogic
        Dim RW, R As DataRow
        b = New WorkLogic
        ' Single quotes are doubled so the address stays inside the SQL string literal.
        Sql = "select * from RealData where 表号='" & Replace(TXAddr, "'", "''") & "'"
        DT = b.GetDataTable(Sql)
        If DT.Rows.Count > 0 Then
            For Each RW In DT.Rows
                ' Rows are matched on the untrimmed address and written back trimmed.
                RW("表号") = TXAddr.Trim
            Next
            b.Edit(DT)
        End If
        '将实时读数表、基础数据表中的表地址也改成HCS，防止找不到表
        b = New WorkLogic
        Sql = "select * from Basic_Heat where 表地址='" & Replace(TXAddr, "'", "''") & "'"
        BasicDt = b.GetDataTable(Sql)
        If BasicDt.Rows.Count > 0 Then
            For Each R In BasicDt.Rows
                R("表地址") = TXAddr.Trim
            Next
            b.Edit(BasicDt)
        End If
    End Sub

    Private Sub CmbAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim GS As Parity
        Dim Bulkreceive() As Byte
        Dim JYH As Double = 0
        Dim sAddr As String
        Dim bytesread As Integer
        Dim j, k, m, m2 As Integer

        Dim ReadTxs() As Byte
        Dim TxtInfo As String = "", dcolor As String = ""

        ReadTxs = ModDriver.ReadAddr
        LblInf.Text = "" '清空通讯信息

        TxtAddr.Text = ""
        ' Six rates times three parities give 18 attempts, tried from 600 baud upward and, for
        ' each rate, none, odd and then even parity.
        For m = 1 To 6
            For m2 = 1 To 3

                Select Case m
                    Case 1
                        i = 600
                    Case 2
                        i = 1200
                    Case 3
                        i = 2400
                    Case 4
                        i = 4800
                    Case 5
                        i = 9600
                    Case 6
                        i = 19200
                End Select
                ' The port is closed first so that its name, rate and parity can be changed for
                ' this attempt.
                If SerialPortHandle.IsOpen Then SerialPortHandle.Close()

                Select Case m2
                    Case 1
                        GS = IO.Ports.Parity.None
                        dcolor = "n,8,1(无校验,8位数据位,1位停止位)"
                    Case 2
                        GS = IO.Ports.Parity.Odd
                        dcolor = "o,8,1(奇校验,8位数据位,1位停止位)"
                    Case 3
                        GS = IO.Ports.Parity.Even
                        dcolor = "e,8,1(偶校验,8位数据位,1位停止位)"
                End Select
                With SerialPortHandle
                    .PortName = CmbPort.Text
                    .BaudRate = i
                    .Parity = GS

                    .DataBits = 8
                    .StopBits = StopBits.One
                End With
                ' The combo boxes show the setting being tried, so after a success they show the
                ' setting that answered.
                Me.CmbBtl.Text = i
                Me.CmbGS.Text = dcolor
                Try
                    SerialPortHandle.Open()
                Catch ex As Exception
                    LblInf.Text = "读地址失败"
                    ' An open failure ends the whole search at once instead of moving on to the
                    ' next setting.
                    Exit Sub
                End Try
                SerialPortHandle.DiscardInBuffer()
                SerialPortHandle.DiscardOutBuffer()

                SerialPortHandle.Write(ReadTxs, 0, ReadTxs.Length)
                System.Threading.Thread.Sleep(500)

                bytesread = SerialPortHandle.BytesToRead

                JYH = 0

                ' A read-address reply is 18 bytes: the 10-byte header, six data bytes, checksum
                ' and end byte.
                If bytesread >= 18 Then

                    ReDim Bulkreceive(bytesread - 1)
                    SerialPortHandle.Read(Bulkreceive, 0, bytesread)

                    With Bulkreceive
                        k = -1
                        For j = 0 To UBound(Bulkreceive) - 7
                            If Bulkreceive(j) = &H68 And Bulkreceive(j + 7) = &H68 Then
                                k = j
                                Exit For
                            End If
                        Next
                        ' With no frame start found, the next setting is tried.
                        If k = -1 Then Continue For
                        If bytesread - k = 18 Then
                            For j = k To k + 15
                                JYH = JYH + Bulkreceive(j)
                            Next
                            JYH = JYH And (&HFF)


                            ' The checksum covers bytes 0 to 15 of the frame and is stored at
                            ' k+16.
                            If (JYH = (Bulkreceive(16 + k))) Then
                                If Bulkreceive(0 + k) = &H68 And Bulkreceive(7 + k) = &H68 And Bulkreceive(8 + k) = &H93 And Bulkreceive(9 + k) = &H6 Then

                                    sAddr = ""

                                    ' The six data bytes are sent low byte first, each offset by
                                    ' 0x33. Walking from k+15 down to k+10 and subtracting 0x33
                                    ' gives the address: data bytes 33 33 33 33 34 45 become
                                    ' "120100000000". A byte below 0x33 wraps, because only the
                                    ' last two hex digits of the negative result are kept.
                                    For j = 15 + k To 10 + k Step -1
                                        sAddr = sAddr & Microsoft.VisualBasic.Right("00" & Hex(Bulkreceive(j) - &H33), 2)
                                    Next
                                    TxtAddr.Text = sAddr

                                    LblInf.Text = "读地址成功"

                                    Exit Sub
                                End If
                            End If
                        End If
                    End With


                End If
            Next
        Next

        ' After all 18 attempts fail, the port is left open at 19200 baud with even parity.
        LblInf.Text = "读地址失败"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If SerialPortHandle.IsOpen Then
            SerialPortHandle.Close()
        End If
        ' The port is closed here before Close, so the FormClosing handler finds it already shut.
        Me.Close()
    End Sub

    Private Sub ChkGB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub SetBTL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetBTL.Click
        Dim i As Integer
        Dim Bulkreceive() As Byte
        Dim JYH As Double = 0
        Dim sAddr As String
        Dim bytesread As Integer
        Dim j, k, m, m2 As Integer
        Dim sTemp() As String

        Dim ReadTxs() As Byte
        Dim TxtInfo As String = ""
        Dim ErrInfo() As Byte
        ReDim ErrInfo(0)

        ' Val turns the chosen rate text into a number; the port's own rate is not changed here,
        ' only the request is sent.
        ReadTxs = ModDriver.SetBTLData(TxtAddr.Text, Val(CmbBtl.Text))

        LblInf.Text = "" '清空通讯信息


        If Not (SerialPortHandle.IsOpen) Then
            Try
                SerialPortHandle.Open()
            Catch ex As Exception
                LblInf.Text = "设置波特率失败"
                Exit Sub
            End Try
        End If
        SerialPortHandle.DiscardInBuffer()
        SerialPortHandle.DiscardOutBuffer()
        SerialPortHandle.Write(ReadTxs, 0, ReadTxs.Length)
        System.Threading.Thread.Sleep(500)

        bytesread = SerialPortHandle.BytesToRead

        JYH = 0

        If bytesread >= 12 Then

            ReDim Bulkreceive(bytesread - 1)
            SerialPortHandle.Read(Bulkreceive, 0, bytesread)

            With Bulkreceive
                k = -1
                For j = 0 To UBound(Bulkreceive) - 7
                    If Bulkreceive(j) = &H68 And Bulkreceive(j + 7) = &H68 Then
                        k = j
                        Exit For
                    End If
                Next
                ' The reply carries one data byte, 13 bytes in all, with the checksum at k+11.
                ' Control 0x97 means the rate was accepted. Control 0xD7 means refused, and its
                ' data byte is the error word. With no frame start found it counts as failed.
                If k <> -1 And bytesread - k = 13 Then
                    For j = k To k + 10
                        JYH = JYH + Bulkreceive(j)
                    Next
                    JYH = JYH And (&HFF)
                    If (JYH = (Bulkreceive(11 + k))) Then
                        If Bulkreceive(0 + k) = &H68 And Bulkreceive(7 + k) = &H68 Then
                            If Bulkreceive(8 + k) = &H97 And Bulkreceive(9 + k) = &H1 Then
                                TxtInfo = ""
                                LblInf.Text = "设置波特率成功"

                                Exit Sub
                            ElseIf Bulkreceive(8 + k) = &HD7 And Bulkreceive(9 + k) = &H1 Then
                                ' The refusal's single data byte is wrapped in a one-byte array so
                                ' ModDriver can turn it into text for the label.
                                ErrInfo(0) = Bulkreceive(10 + k)
                                sTemp = ModDriver.DataDeal3(ErrInfo, "错误信息字")
                                LblInf.Text = "设置波特率失败"
                                If Not (sTemp Is Nothing) Then
                                    If sTemp.Length > 0 Then
                                        TxtInfo = ""
                                        For m = 0 To sTemp.Length - 1
                                            TxtInfo = TxtInfo & " " & sTemp(m)
                                        Next
                                        LblInf.Text = "设置波特率失败，错误信息为：" & TxtInfo
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End With


        End If
        ' Reached on too few bytes, a wrong length or checksum, an unknown control byte, or a
        ' refusal whose error byte gives no text.
        LblInf.Text = "设置波特率失败"

    End Sub
End Class
