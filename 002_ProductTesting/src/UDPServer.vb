' Runs a UDP endpoint that receives datagrams from remote clients, parses a comma-separated header
' carrying a client ID, IP, port and payload, and keeps a list of known clients keyed by that ID.
' StartServe binds the socket and posts one asynchronous receive. ReceiveCallBack copies the
' datagram and hands it to Analyze, which updates GPRSList and returns the payload; it then raises
' the data or online events and posts the next receive. The Send overloads either look up a
' client's stored address by ID or take an explicit IP and port, and all of them send through the
' same socket, so StartServe must have run first.
Imports System.Net
Imports System.Threading
Imports System.Net.Sockets
Imports System.Text
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Public Class UDPServer
    ''' <summary>
    ''' Created by StartServe and set to Nothing by StopServe; every Send overload and the receive
    ''' loop go through it.
    ''' </summary>
    Private ServerSocket As Socket
    ''' <summary>
    ''' Shared receive buffer that ReceiveCallBack copies from, so it has to be the same array the
    ''' pending receive writes into.
    ''' </summary>
    Private Buffer() As Byte = New Byte(1023) {}
    Private LBufferSize As Integer
    Private LCommStyle As NetCommStyle
    Public Event DataArrivedAsc(ByVal ID As Long, ByVal Data As String)
    Public Event DataArrivedHex(ByVal ID As Long, ByVal Data() As Byte)
    Public Event GPRSOnline(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
    Public Event GPRSOffLine(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
    ''' <summary>
    ''' Holds GPRSUdpClient entries; it is read and changed on the receive callback thread and read
    ''' by Send and GetGPRSClientByID on the callers' threads.
    ''' </summary>
    Public GPRSList As New ArrayList()
    Private LIP As String
    Private LPort As Integer
    Private RemoteIP As IPEndPoint
    ''' <summary>
    ''' One parsed datagram as Analyze returns it; when parsing fails, the default value has Data =
    ''' Nothing.
    ''' </summary>
    Private Structure CommData
        Public ID As Long
        Public Data() As Byte
        Public IP As String
        Public Port As Integer
    End Structure

    Private mIsServeStart As Boolean
    Public Property IsServeStart() As Boolean
        Get
            Return mIsServeStart
        End Get
        Set(ByVal Value As Boolean)
            mIsServeStart = Value
        End Set
    End Property

    Public ReadOnly Property IP() As String
        Get
            Return LIP
        End Get
    End Property

    Public ReadOnly Property Port() As Integer
        Get
            Return LPort
        End Get
    End Property

    Public Property CommStyle() As NetCommStyle
        Get
            Return LCommStyle
        End Get
        Set(ByVal Value As NetCommStyle)
            LCommStyle = Value
        End Set
    End Property

    Public Property BufferSize() As Integer
        Get
            Return LBufferSize
        End Get
        Set(ByVal Value As Integer)
            LBufferSize = Value
            ' A receive that is already posted keeps writing into the old array while
            ' ReceiveCallBack reads the new one, so change the size only while the service is
            ' stopped.
            Buffer = New Byte(LBufferSize - 1) {}
        End Set
    End Property

    Public Sub New(ByVal IP As String, ByVal Port As Integer)
        LBufferSize = 1024
        LIP = IP
        LPort = Port
    End Sub

    ' 开始UDP服务
    Public Function StartServe() As Boolean
        Try
            ServerSocket = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
            ' IPAddress.Parse throws on a malformed IP, and Bind throws if the address and port
            ' are already taken; both end in the Catch below.
            Dim LocalPort As New IPEndPoint(IPAddress.Parse(IP), Port)
            ServerSocket.Bind(LocalPort)
            Dim sender As New IPEndPoint(IPAddress.Any, 0)
            Dim Remote As EndPoint = sender
            ' Only one receive is outstanding at a time; ReceiveCallBack posts the next one from
            ' its Finally block.
            ServerSocket.BeginReceiveFrom(Buffer, 0, LBufferSize, SocketFlags.None, Remote, AddressOf ReceiveCallBack, ServerSocket)
            mIsServeStart = True
            Return True
        Catch ex As Exception
            ' Whatever the cause, the caller gets the same fixed message, after the original
            ' message has been shown in a message box.
            MsgBox(ex.Message + " " + ex.TargetSite.Name)
            Throw New Exception("每个IP和端口只能启动一个服务!")
        End Try
    End Function

    Public Sub StopServe()
        Try
            If ServerSocket Is Nothing Then Exit Try
            ' Marked stopped before the socket closes, so the pending receive that the close
            ' completes does not start another receive on the closed socket.
            mIsServeStart = False
            ' An unconnected UDP socket skips Shutdown, so usually only Close runs here.
            If ServerSocket.Connected Then ServerSocket.Shutdown(SocketShutdown.Both)
            ServerSocket.Close()
            ServerSocket = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '   异步接收方法
    Private Sub ReceiveCallBack(ByVal ASynResult As IAsyncResult)
        ' EndReceiveFrom fills Remote with the sender's address, and the same variable is passed
        ' to the next BeginReceiveFrom.
        Dim sender As IPEndPoint = New IPEndPoint(IPAddress.Any, 0)
        Dim Remote As EndPoint = sender
        Dim Socket As Socket
        Dim ReceiveData As CommData
        Try
            Socket = CType(ASynResult.AsyncState, Socket)
            Dim ReceiveLen As Integer = Socket.EndReceiveFrom(ASynResult, Remote)
            If ReceiveLen > 0 Then
                ' Copies exactly ReceiveLen bytes, so Analyze sees only this datagram and not
                ' bytes left in Buffer by an earlier, longer one.
                Dim tempData(ReceiveLen - 1) As Byte
                Dim i As Integer
                For i = 0 To tempData.Length - 1
                    tempData(i) = Me.Buffer(i)
                Next i
                Dim tmpBuffer() As Byte = tempData
                ReceiveData = Analyze(tmpBuffer)

                ' Analyze returns an empty CommData for packets it can't parse; returning here
                ' still runs Finally, so receiving continues.
                If ReceiveData.Data Is Nothing Then Return
                If ReceiveData.Data.Length > 0 Then
                    Select Case ReceiveData.Data.Length
                        Case 3
                            ' Three zero bytes are answered with three zeros through HeartPacket
                            ' and reported as the client coming online at its stored address; if
                            ' the ID is missing from the list, remoteip stays Nothing and
                            ' remoteport is 0.
                            If ReceiveData.Data(0) = &H0 And ReceiveData.Data(1) = &H0 And ReceiveData.Data(2) = &H0 Then
                                Dim remoteip As String
                                Dim remoteport As Integer
                                HeartPacket(ReceiveData.ID)
                                For Each item As GPRSUdpClient In GPRSList
                                    If item.ClientID = ReceiveData.ID Then
                                        remoteip = item.ClientIP
                                        remoteport = item.ClientPort
                                        Exit For
                                    End If
                                Next
                                RaiseEvent GPRSOnline(ReceiveData.ID, remoteip, remoteport)
                            Else
                                If LCommStyle = NetCommStyle.Asc Then
                                    ' Encoding.Default is the system ANSI code page, the same one
                                    ' the string Send overloads use to encode.
                                    Dim D As String = System.Text.Encoding.Default.GetString(ReceiveData.Data, 0, ReceiveData.Data.Length)
                                    RaiseEvent DataArrivedAsc(ReceiveData.ID, D)
                                Else
                                    RaiseEvent DataArrivedHex(ReceiveData.ID, ReceiveData.Data)
                                End If
                            End If
                        Case Else
                            If LCommStyle = NetCommStyle.Asc Then
                                Dim D As String = System.Text.Encoding.Default.GetString(ReceiveData.Data, 0, ReceiveData.Data.Length)
                                RaiseEvent DataArrivedAsc(ReceiveData.ID, D)
                            Else
                                ' In Hex mode every payload that is not three bytes also raises
                                ' GPRSOnline, in addition to any GPRSOnline that Analyze already
                                ' raised for the same datagram.
                                RaiseEvent GPRSOnline(ReceiveData.ID, ReceiveData.IP, ReceiveData.Port)
                                RaiseEvent DataArrivedHex(ReceiveData.ID, ReceiveData.Data)
                            End If
                    End Select
                End If
            End If
        Catch ex As Exception

        Finally
            ' Re-arms the receive unless StopServe has run; exceptions from parsing or from event
            ' handlers were dropped above, so the loop keeps going.
            If ServerSocket Is Nothing Or mIsServeStart = False Then

            Else
                ServerSocket.BeginReceiveFrom(Buffer, 0, LBufferSize, SocketFlags.None, Remote, AddressOf ReceiveCallBack, ServerSocket)
            End If
        End Try
    End Sub

#Region " 发送 "

    ''' <summary>
    ''' Sends to the address stored for ID in GPRSList; nothing is sent when ID is 0, when the ID is
    ''' unknown, or when the stored port is 0.
    ''' </summary>
    Public Sub Send(ByVal ID As Long, ByVal Data() As Byte)
        Dim IP As String, Port As Integer
        Dim RemoteIP As System.Net.EndPoint
        ' For a Long, comparing with Nothing tests for 0.
        If ID = Nothing Then
            Exit Sub
        End If

        For Each Item As GPRSUdpClient In GPRSList
            If Item Is Nothing Then
            Else
                If Item.ClientID = ID Then
                    IP = Item.ClientIP
                    Port = Item.ClientPort
                    Exit For
                End If
            End If
        Next

        ' In Visual Basic a String that is still Nothing compares equal to "", so an ID that was
        ' not found falls through without sending.
        If IP <> "" And Port <> Nothing Then

            Me.RemoteIP = New IPEndPoint(IPAddress.Parse(IP), Port)
            RemoteIP = Me.RemoteIP
            ' The send completes on another thread in SendCallBack, and until then the socket
            ' still uses the Data array.
            ServerSocket.BeginSendTo(Data, 0, Data.Length, SocketFlags.None, RemoteIP, AddressOf Me.SendCallBack, ServerSocket)

        End If

    End Sub
    ''' <summary>
    ''' Uses the address stored for ID and falls back to the given IP and Port only when the ID is
    ''' not in GPRSList.
    ''' </summary>
    Public Sub Send(ByVal ID As Long, ByVal Data() As Byte, ByVal IP As String, ByVal Port As Integer)
        Dim RemoteIP As System.Net.EndPoint
        Dim HasIp As Boolean = False
        ' Even with an explicit IP and Port, an ID of 0 sends nothing.
        If ID = Nothing Then
            Exit Sub
        End If

        For Each Item As GPRSUdpClient In GPRSList
            If Item Is Nothing Then
            Else
                If Item.ClientID = ID Then
                    IP = Item.ClientIP
                    Port = Item.ClientPort
                    HasIp = True
                    Exit For
                End If
            End If
        Next


        If IP <> "" And Port <> Nothing Then

            Me.RemoteIP = New IPEndPoint(IPAddress.Parse(IP), Port)
            RemoteIP = Me.RemoteIP
            ServerSocket.BeginSendTo(Data, 0, Data.Length, SocketFlags.None, RemoteIP, AddressOf Me.SendCallBack, ServerSocket)

        End If
    End Sub

    Public Sub Send(ByVal ID As Long, ByVal Data As String)
        Dim IP As String, Port As Integer
        Dim RemoteIP As System.Net.EndPoint
        If ID = Nothing Then
            Exit Sub
        End If

        For Each Item As GPRSUdpClient In GPRSList
            If Not Item Is Nothing Then
                If Item.ClientID = ID Then
                    IP = Item.ClientIP
                    Port = Item.ClientPort
                    Exit For
                End If
            End If

        Next

        If IP <> "" And Port <> Nothing Then

            Me.RemoteIP = New IPEndPoint(IPAddress.Parse(IP), Port)
            RemoteIP = Me.RemoteIP
            ' Text is encoded with the system ANSI code page, matching how DataArrivedAsc decodes
            ' received bytes.
            Dim SendData() As Byte = Encoding.Default.GetBytes(Data)
            ServerSocket.BeginSendTo(SendData, 0, SendData.Length, SocketFlags.None, RemoteIP, AddressOf Me.SendCallBack, ServerSocket)
        End If

    End Sub

    ''' <summary>
    ''' Sends straight to an explicit address without touching GPRSList; an empty IP throws here,
    ''' and a malformed one throws in IPAddress.Parse.
    ''' </summary>
    Public Sub Send(ByVal IP As String, ByVal Port As Integer, ByVal Data() As Byte)
        Dim RemoteIP As System.Net.EndPoint
        If IP = "" Then Throw New Exception("无效IP!")
        Me.RemoteIP = New IPEndPoint(IPAddress.Parse(IP), Port)
        RemoteIP = Me.RemoteIP
        ServerSocket.BeginSendTo(Data, 0, Data.Length, SocketFlags.None, RemoteIP, AddressOf Me.SendCallBack, ServerSocket)
    End Sub

    Public Sub Send(ByVal IP As String, ByVal Port As Integer, ByVal Data As String)
        Dim RemoteIP As System.Net.EndPoint
        If IP = "" Then Throw New Exception("无效IP!")
        Me.RemoteIP = New IPEndPoint(IPAddress.Parse(IP), Port)
        RemoteIP = Me.RemoteIP
        Dim SendData() As Byte = Encoding.Default.GetBytes(Data)
        ServerSocket.BeginSendTo(SendData, 0, SendData.Length, SocketFlags.None, RemoteIP, AddressOf Me.SendCallBack, ServerSocket)
    End Sub

    ''' <summary>
    ''' Completes a send; any failure, such as the socket having been closed by StopServe, is
    ''' swallowed.
    ''' </summary>
    Private Sub SendCallBack(ByVal ASynResult As IAsyncResult)
        Dim Socket As Socket
        Dim SendLen As Integer
        Try
            Socket = CType(ASynResult.AsyncState, Socket)
            SendLen = Socket.EndSendTo(ASynResult)
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Turns each byte into two hex digits, except that the first four 0x2C bytes become commas,
    ''' then splits the text into five fields: ID, style, IP, port and payload. For example, bytes
    ''' 41 2C 05 give "41,05". A 0x2C byte after the fourth comma stays as "2C", so the payload may
    ''' contain that byte.
    ''' </summary>
    Private Function Analyze(ByVal Buffer() As Byte) As CommData
        Dim Data As CommData
        Dim tmpID, tmpStringIP As String
        Dim tmpPort As String
        Dim tmpDataIndex As Integer
        Dim tmpStringData As String
        Dim tmpData() As Byte
        Dim tmpGPRSCliet As New GPRSUdpClient
        tmpGPRSCliet.TimeOut = 10000
        Dim tmpStr As String
        Dim tmpStringArray() As String
        tmpStringData = ""
        Dim tmpLoopCount As Int32 = 0
        Dim i As Integer
        For i = 0 To Buffer.Length - 1
            ' Hex gives one or two uppercase digits, so prefixing "00" and keeping the right two
            ' turns 0x5 into "05".
            tmpStr = Right("00" & Hex(Buffer(i)), 2)
            If tmpLoopCount < 4 Then
                If tmpStr = "2C" Then
                    tmpStr = ","
                    tmpLoopCount = tmpLoopCount + 1
                End If
            End If
            tmpStringData = tmpStringData + tmpStr

        Next i
        tmpStringArray = tmpStringData.Split(",")

        ' Fewer than four 0x2C bytes leave fewer than five fields, and the function then returns
        ' an empty CommData whose Data is Nothing.
        If tmpStringArray.Length = 5 Then
            For i = 0 To tmpStringArray(0).Length - 1 Step 2
                ' Each hex pair is turned back into the character with that code, so the ID is
                ' read as text; it must be exactly ten characters long before Val makes it a
                ' number.
                tmpID = tmpID + Chr(Val("&H" + tmpStringArray(0).Substring(i, 2)))
            Next
            If tmpID.Length <> 10 Then
                Return Nothing
            End If
            tmpGPRSCliet.ClientID = Val(tmpID)
            If tmpStringArray(1) = "31" Then
                tmpGPRSCliet.GPRSStyle = "LQ-8200"
            End If
            ' A style field of two or more bytes means this layout has no style field, so fields 1
            ' to 3 move up one slot: field 2 becomes the IP, field 3 the port and field 4 the
            ' payload, and the original field 4 is dropped.
            If tmpStringArray(1).Length > 3 Then
                tmpGPRSCliet.GPRSStyle = "LQ-811E"
                tmpStringArray(4) = tmpStringArray(3)
                tmpStringArray(3) = tmpStringArray(2)
                tmpStringArray(2) = tmpStringArray(1)
            End If
            For i = 0 To tmpStringArray(2).Length - 1 Step 2
                tmpStringIP = tmpStringIP + Chr(Val("&H" + tmpStringArray(2).Substring(i, 2)))
            Next
            tmpGPRSCliet.ClientIP = tmpStringIP
            For i = 0 To tmpStringArray(3).Length - 1 Step 2
                tmpPort = tmpPort + Chr(Val("&H" + tmpStringArray(3).Substring(i, 2)))
            Next
            ' The port field is read as text digits; Val takes the leading number and gives 0 if
            ' there is none.
            tmpGPRSCliet.ClientPort = Val(tmpPort)
            ' Sizes the array at one slot per hex pair; an empty payload gives ReDim to -1, which
            ' is a zero-length array that ReceiveCallBack then ignores.
            ReDim tmpData(tmpStringArray(4).Length / 2 - 1)
            For i = 0 To tmpStringArray(4).Length - 1 Step 2
                tmpData(tmpDataIndex) = Val("&H" + tmpStringArray(4).Substring(i, 2))
                tmpDataIndex = tmpDataIndex + 1
            Next i
            Dim replacelocation As Integer
            Dim IsRemoved As Boolean
            replacelocation = -1
            ' A known ID at the same IP and port is refreshed in place with TimeOutCount reset to
            ' -1. A known ID at a new address is replaced after the loop, because an ArrayList
            ' can't be changed while For Each walks it. An unknown ID is appended.
            For Each item As GPRSUdpClient In GPRSList
                If item.ClientID = tmpGPRSCliet.ClientID Then
                    If item.ClientIP = tmpGPRSCliet.ClientIP And item.ClientPort = tmpGPRSCliet.ClientPort Then
                        item.TimeOutCount = -1
                        RaiseEvent GPRSOnline(item.ClientID, item.ClientIP, item.ClientPort)
                        IsRemoved = True
                        Exit For
                    Else
                        RaiseEvent GPRSOnline(tmpGPRSCliet.ClientID, tmpGPRSCliet.ClientIP, tmpGPRSCliet.ClientPort)
                        replacelocation = GPRSList.IndexOf(item)
                    End If

                End If
            Next
            If replacelocation <> -1 Then
                GPRSList.RemoveAt(replacelocation)
                GPRSList.Add(tmpGPRSCliet)
            Else
                If IsRemoved = False Then
                    GPRSList.Add(tmpGPRSCliet)
                End If
            End If

            ' Data.IP and Data.Port hold the address taken from the packet header, not the UDP
            ' sender address.
            Data.ID = tmpGPRSCliet.ClientID
            Data.Data = tmpData
            Data.IP = tmpStringIP
            Data.Port = CInt(tmpPort)
            Analyze = Data
        Else

        End If
    End Function

    ''' <summary>
    ''' Answers with three zero bytes sent to the address stored for ID, so nothing goes out for an
    ''' unknown ID or an ID of 0.
    ''' </summary>
    Public Sub HeartPacket(ByVal ID As Long)
        Dim mybuffer(2) As Byte
        mybuffer(0) = 0
        mybuffer(1) = 0
        mybuffer(2) = 0
        Send(ID, mybuffer)
    End Sub
    ''' <summary>
    ''' Returns the first list entry with this ID, or Nothing when none matches.
    ''' </summary>
    Public Function GetGPRSClientByID(ByVal ID As Long) As GPRSUdpClient
        For Each cli As GPRSUdpClient In GPRSList
            If cli.ClientID = ID Then
                Return cli
            End If
        Next
    End Function
End Class
