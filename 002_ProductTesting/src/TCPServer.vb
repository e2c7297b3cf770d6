' Listens on a configured IPv4 address and port, accepts device connections asynchronously and
' keeps one GPRSTCPClient entry per connection in the shared GPRSList, raising events as devices
' connect, register, send data and drop. AcceptCallBack lists each new socket and starts its
' receive loop, in which ReceiveCallBack picks out 14-byte ID frames and 3-byte all-zero
' heartbeats, answers them through HeartPacket and Send, and passes other chunks to DataArrivedAsc
' or DataArrivedHex according to CommStyle. The constructors start the inherited timer, whose
' TickAction override runs Estimate to count ticks for clients under timeout checking and drop
' those that reach TimeOutNum. Start runs the IPCacu checker, whose events stop the server when
' the network or public address is unusable and rebind it through StartServe when a different
' address is reported. The send, lookup and remark methods find clients by ID or by endpoint while
' holding the list's SyncRoot lock.
Imports System.Text
Imports System.Timers
Imports System.IO
Imports System.Math
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Inherits ThreadTimer so that TickAction can run the timeout sweep on the period passed to
''' StartTimer in the constructors.
''' </summary>
Public Class TCPServer
    Inherits ThreadTimer

    ''' <summary>
    ''' Listening socket. StartServe creates it, StopServe closes it and sets it to Nothing, and
    ''' AcceptCallBack uses it to end each accept and post the next one.
    ''' </summary>
    Private ServerSocket As Socket                  '服务器Socket
    ''' <summary>
    ''' Only its length is used. AcceptCallBack sizes each connection's own receive array from it,
    ''' so a BufferSize change affects only connections accepted afterwards.
    ''' </summary>
    Private Buffer(1023) As Byte

    '定义接收到数据时发生的事件
    Public Event DataArrivedAsc(ByVal ID As Long, ByVal Data As String) '接收到数据流时触发的事件
    ''' <summary>
    ''' One of the two data events fires for each received chunk that is not consumed as an ID frame
    ''' or heartbeat, chosen by CommStyle. ID stays 0 until the sender has registered with a numeric
    ''' ID frame.
    ''' </summary>
    Public Event DataArrivedHex(ByVal ID As Long, ByVal Data() As Byte) '接收到数据流时触发的事件

    ''' <summary>
    ''' Fires with ID 0 on accept when Gprs is False, with the new ID when an ID frame arrives, and
    ''' again after every handled chunk.
    ''' </summary>
    Public Event GPRSOnline(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
    ''' <summary>
    ''' Raised on an orderly close, on a receive error, when a duplicate ID arrives from a new
    ''' endpoint, and when Estimate times a client out.
    ''' </summary>
    Public Event GPRSOffLine(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer)
    Public Event ClientConnected(ByVal IP As String, ByVal Port As Integer)
    Public Event ServeIPChange(ByVal IP As String)
    ''' <summary>
    ''' Shared table of GPRSTCPClient entries, one per accepted connection, matched by IP and port
    ''' or by ClientID. The methods here hold its SyncRoot lock while walking or changing it.
    ''' </summary>
    Public GPRSList As New ArrayList
    ''' <summary>
    ''' Timer period in milliseconds, and the divisor Add uses to turn a client's TimeOut into a
    ''' tick count.
    ''' </summary>
    Private Interval As Integer = 1000
    ''' <summary>
    ''' When False, AcceptCallBack raises GPRSOnline for each newly listed connection.
    ''' </summary>
    Private blnGPRS As Boolean
    Private LBufferSize As Integer              '缓冲区大小

    Private LIP As String                       '本地IP
    ''' <summary>
    ''' Default listening port when the parameterless constructor is used.
    ''' </summary>
    Private LPort As Integer = 3031                       '本地端口号

    ''' <summary>
    ''' Selects DataArrivedAsc (text decoded with Encoding.Default) or DataArrivedHex (raw bytes)
    ''' for delivered chunks.
    ''' </summary>
    Private LCommStyle As NetCommStyle          '通讯方式：字符，二进制

    Private RemoteIP As IPEndPoint              '远程IP
    Private mIsServeStart As Boolean            '是否已开启服务  
    ''' <summary>
    ''' Address checker whose events stop and restart the server. It begins polling only when Start
    ''' is called.
    ''' </summary>
    Private IpChk As New IPCacu

    Private Structure CommData
        Public ID As Long
        Public Data As Byte()
    End Structure

    'Tcpserver输入的超时时间一定要大于1000 
    Private mTimeOut As Integer = 60000
    Public Property Gprs() As Boolean
        Get
            Return blnGPRS
        End Get
        Set(ByVal value As Boolean)
            blnGPRS = value
        End Set
    End Property
    ''' <summary>
    ''' Copied into each GPRSTCPClient at accept time, so a change applies only to later
    ''' connections.
    ''' </summary>
    Public Property TimeOut() As Integer
        Get
            Return mTimeOut
        End Get
        Set(ByVal value As Integer)
            mTimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' AcceptCallBack reads this flag before ending an accept and again before posting the next
    ''' one. Setting it False from outside stops the next re-arm without closing the socket.
    ''' </summary>
    Public Property IsServeStart() As Boolean
        Get
            Return mIsServeStart
        End Get
        Set(ByVal value As Boolean)
            mIsServeStart = value
        End Set
    End Property

    ''' <summary>
    ''' StartServe parses this with IPAddress.Parse. An unparsable value, or one that cannot be
    ''' bound, makes StartServe return False. PublicIPFound overwrites it with each new public
    ''' address.
    ''' </summary>
    Public Property IP() As String
        Get
            Return LIP
        End Get
        Set(ByVal value As String)
            LIP = value
        End Set
    End Property

    Public Property Port() As Integer
        Get
            Return LPort
        End Get
        Set(ByVal value As Integer)
            LPort = value
        End Set
    End Property

    Public Property CommStyle() As NetCommStyle
        Get
            Return LCommStyle
        End Get
        Set(ByVal value As NetCommStyle)
            LCommStyle = value
        End Set
    End Property

    ''' <summary>
    ''' The ReDim to LBufferSize - 1 makes Buffer.Length equal the value; for example, 4096 gives
    ''' indices 0 to 4095.
    ''' </summary>
    Public Property BufferSize() As Integer
        Get
            Return LBufferSize
        End Get
        Set(ByVal value As Integer)
            LBufferSize = value
            ReDim Buffer(LBufferSize - 1)
        End Set
    End Property

    '不带初始化直接调用 
    Public Sub New()
        ' Starts the inherited timer at once with a 1000 ms period so Estimate begins sweeping.
        ' The address checker is wired here but does not start until Start is called.
        StartTimer(0, Interval)
        IpChk.SetRuleGPRS(True)
        AddHandler IpChk.IsPublicIPUsable, AddressOf NoPublicIPFound
        AddHandler IpChk.NetWorkUnAvaliable, AddressOf NetWorkNotUsable
        AddHandler IpChk.PublicIPEvent, AddressOf PublicIPFound
    End Sub

    ''' <summary>
    ''' On network loss, a running server is stopped and an empty address is reported. LIP keeps its
    ''' value, so PublicIPFound restarts the server only if the next reported address differs from
    ''' it.
    ''' </summary>
    Private Sub NetWorkNotUsable(ByVal IsUsable As Boolean)
        If IsUsable = False Then
            If mIsServeStart = True Then
                StopServe()
                RaiseEvent ServeIPChange("")
                Return
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same handling as NetWorkNotUsable, used when the checker reports that no usable public
    ''' address exists.
    ''' </summary>
    Private Sub NoPublicIPFound(ByVal IsUsable As Boolean)
        If IsUsable = False Then
            If mIsServeStart = True Then
                StopServe()
                RaiseEvent ServeIPChange("")
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' The server rebinds only when the address changes. LIP is set before StartServe because
    ''' StartServe binds to the IP property. ServeIPChange is raised even when StartServe returns
    ''' False.
    ''' </summary>
    Private Sub PublicIPFound(ByVal IP As String)

        If LIP <> IP Then            '公网IP发生改变
            If mIsServeStart = True Then
                StopServe()
            End If

            LIP = IP
            Me.StartServe()
            RaiseEvent ServeIPChange(IP)
        End If

    End Sub

    ''' <summary>
    ''' Same wiring as the parameterless constructor, after storing the mode, address and port. It
    ''' does not call StartServe.
    ''' </summary>
    Public Sub New(ByVal Gprs As Boolean, ByVal IP As String, ByVal Port As Integer)
        '若带初始化直接调用 
        blnGPRS = Gprs
        LIP = IP
        LPort = Port

        StartTimer(0, Interval)
        IpChk.SetRuleGPRS(True)
        AddHandler IpChk.IsPublicIPUsable, AddressOf NoPublicIPFound
        AddHandler IpChk.NetWorkUnAvaliable, AddressOf NetWorkNotUsable
        AddHandler IpChk.PublicIPEvent, AddressOf PublicIPFound
    End Sub


    ''' <summary>
    ''' Binds, listens, then posts one asynchronous accept. Any failure in parsing, binding or
    ''' listening returns False and leaves IsServeStart unchanged.
    ''' </summary>
    Public Function StartServe() As Boolean
        '-------启动服务
        Try
            Dim asy As New ReceiveInfo
            ServerSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Dim ipep As IPEndPoint = New IPEndPoint(IPAddress.Parse(IP), Port)
            ServerSocket.Bind(ipep)
            ServerSocket.Listen(255)
            asy.WorkSocket = ServerSocket
            ServerSocket.BeginAccept(New AsyncCallback(AddressOf AcceptCallBack), ServerSocket)
            ' Set only after BeginAccept succeeds, because AcceptCallBack checks this flag before
            ' ending each accept.
            mIsServeStart = True
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Only starts the checker's 5000 ms timer. Serving begins when the checker reports an address
    ''' different from LIP, or when StartServe is called directly.
    ''' </summary>
    Public Function Start() As Boolean
        IpChk.StartTimer(0, 5000)
        Return True
    End Function


    ''' <summary>
    ''' Stops address polling only. A running server keeps listening.
    ''' </summary>
    Public Function StopChk() As Boolean
        IpChk.StopTimer()
        Return True
    End Function

    ''' <summary>
    ''' Closes the listener, then every listed client socket, and empties the table without raising
    ''' GPRSOffLine for those clients. With no listener, or on a SocketException, it returns the
    ''' default False.
    ''' </summary>
    Public Function StopServe() As Boolean
        Try
            If ServerSocket Is Nothing Then
                Exit Try
            End If
            ' Marked stopped before the socket closes, so the pending accept that the close
            ' completes does not start another accept on the closed socket.
            mIsServeStart = False
            If ServerSocket.Connected Then
                ServerSocket.Shutdown(SocketShutdown.Both)
                ServerSocket.Close()
            Else
                ServerSocket.Close()
            End If

            ServerSocket = Nothing
            SyncLock GPRSList.SyncRoot
                For Each info As GPRSTCPClient In GPRSList
                    info.ClientSocket.Close()
                Next
                GPRSList.Clear()
            End SyncLock
            Return True
        Catch scoketEx As SocketException

        End Try
    End Function


    ''' <summary>
    ''' Runs once per accepted connection. It lists the client and starts its receive loop, and the
    ''' Finally block posts the next accept, so one accept stays outstanding while the server runs.
    ''' </summary>
    Protected Sub AcceptCallBack(ByVal ASynResult As IAsyncResult)
        Try
            Dim sync As New Object
            Dim blnExist As Boolean = False
            If IsServeStart = False Then
                Exit Sub
            End If
            Dim worksocket As Socket = ServerSocket.EndAccept(ASynResult)
            If worksocket.Connected Then
                Dim iep1 As IPEndPoint = CType(worksocket.RemoteEndPoint, IPEndPoint)
                Dim gprsclient1 As New GPRSTCPClient
                gprsclient1.ClientIP = iep1.Address.ToString
                gprsclient1.ClientPort = iep1.Port
                gprsclient1.ClientSocket = worksocket
                ' TimeOut is copied per client. Estimate compares each client's tick count with
                ' the TimeOutNum derived from this value.
                gprsclient1.TimeOut = TimeOut
                gprsclient1.IsOnline = True
                RaiseEvent ClientConnected(gprsclient1.ClientIP, gprsclient1.ClientPort)
                '有新客户端连入时将超时监控复位
                SyncLock GPRSList.SyncRoot
                    For i = 0 To GPRSList.Count - 1
                        If CType(GPRSList(i), GPRSTCPClient).ClientIP = gprsclient1.ClientIP And CType(GPRSList(i), GPRSTCPClient).ClientPort = gprsclient1.ClientPort Then
                            CType(GPRSList(i), GPRSTCPClient).ClientSocket.Shutdown(SocketShutdown.Both)
                            CType(GPRSList(i), GPRSTCPClient).ClientSocket.Close()
                            CType(GPRSList(i), GPRSTCPClient).ClientSocket = Nothing
                            CType(GPRSList(i), GPRSTCPClient).ClientIP = gprsclient1.ClientIP
                            CType(GPRSList(i), GPRSTCPClient).ClientPort = gprsclient1.ClientPort
                            CType(GPRSList(i), GPRSTCPClient).ClientSocket = gprsclient1.ClientSocket
                            blnExist = True
                            Exit For
                        Else
                            blnExist = False
                            Exit For
                        End If
                    Next i
                    ' On the first connection the list is empty, the loop body never runs and
                    ' blnExist stays False, so the new client is appended here.
                    If blnExist = False Then
                        ' A thread may re-enter a SyncLock on an object it already holds, so this
                        ' inner lock on the same SyncRoot does not block.
                        SyncLock GPRSList.SyncRoot
                            GPRSList.Add(gprsclient1)
                        End SyncLock

                        If blnGPRS = False Then
                            RaiseEvent GPRSOnline(0, gprsclient1.ClientIP, gprsclient1.ClientPort)
                        End If

                    End If

                End SyncLock

                ' Each connection gets its own array of Buffer.Length bytes. It is passed with the
                ' socket as a two-element state array, which ReceiveCallBack unpacks by index and
                ' reuses for every later receive on that socket.
                Dim ReceiveBuffer(Buffer.Length - 1) As Byte
                gprsclient1.ClientSocket.BeginReceive(ReceiveBuffer, 0, ReceiveBuffer.Length, SocketFlags.None, New AsyncCallback(AddressOf ReceiveCallBack), New Object() {gprsclient1.ClientSocket, ReceiveBuffer})
            End If
        Catch ex As Exception
        Finally
            ' Runs even when handling this connection threw, so a failing client does not stop
            ' accepting. It is skipped once the flag is cleared.
            If IsServeStart Then
                ServerSocket.BeginAccept(New AsyncCallback(AddressOf AcceptCallBack), ServerSocket)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles one completed receive. A zero count or an error removes the client. Otherwise the
    ''' chunk is classified as an ID frame, a heartbeat or data, events are raised, and another
    ''' receive is posted with the same state.
    ''' </summary>
    Private Sub ReceiveCallBack(ByVal ASynResult As IAsyncResult)
        Dim ID As Long = 0
        Dim remoteCLClient As String = ""
        Dim iip As Integer = -1
        Dim ip As String = ""
        Dim Port As Integer = 0
        Dim strMsg As String = ""
        Dim clientID As String = ""
        Dim i As Integer

        Try

            Dim worksocket As Socket = CType(ASynResult.AsyncState(0), Socket)
            Dim ReceiveBuffer() As Byte = ASynResult.AsyncState(1)
            Dim iReceiveNum As Integer
            '-------结束接收
            Try
                ' A count of 0 means the remote side closed the connection in an orderly way.
                iReceiveNum = worksocket.EndReceive(ASynResult)

                Dim remotepoint As IPEndPoint = CType(worksocket.RemoteEndPoint, IPEndPoint)
                ip = remotepoint.Address.ToString
                Port = remotepoint.Port
                '设备掉线
                If iReceiveNum = 0 Then

                    '客户端掉线时将相应设备状态更新
                    SyncLock GPRSList.SyncRoot
                        ' Only the first entry at this endpoint is taken. When none matches, iip
                        ' stays -1: the socket is still closed, but GPRSOffLine is not raised and
                        ' nothing is removed.
                        For Each info As GPRSTCPClient In GPRSList
                            If info.ClientIP = ip And info.ClientPort = Port Then
                                ID = info.ClientID
                                iip = GPRSList.IndexOf(info)
                                Exit For
                            End If
                        Next
                        worksocket.Shutdown(SocketShutdown.Both)
                        worksocket.Close()
                        If iip >= 0 Then
                            RaiseEvent GPRSOffLine(ID, ip, Port)
                            ' Removal by index happens after the loop has exited, so the For Each
                            ' enumerator is not running over a changed list.
                            GPRSList.RemoveAt(iip)
                        End If
                    End SyncLock


                End If

            Catch ex As Exception
                ' A zero count makes the block after this Try skip, so no further receive is
                ' posted and this socket's receive loop ends.
                iReceiveNum = 0
                ' A reset link has no remote end left to look up, so its client is found by its socket,
                ' closed, reported offline and taken off the list as a disconnect is.
                SyncLock GPRSList.SyncRoot
                    For Each info As GPRSTCPClient In GPRSList
                        If info.ClientSocket Is worksocket Then
                            worksocket.Close()
                            RaiseEvent GPRSOffLine(info.ClientID, info.ClientIP, info.ClientPort)
                            ' Exit For right after Remove keeps the enumerator from advancing over
                            ' the changed ArrayList, which would throw.
                            GPRSList.Remove(info)
                            Exit For
                        End If
                    Next
                End SyncLock
            End Try
            '-------开始接收
            If iReceiveNum > 0 Then
                ' The endpoint is read again here because the earlier read sits inside the inner
                ' Try. It is used to find the sender's entry.
                Dim remotepoint As IPEndPoint = CType(worksocket.RemoteEndPoint, IPEndPoint)
                ip = remotepoint.Address.ToString
                Port = remotepoint.Port
                '设备连入后将相应设备状态更新
                SyncLock GPRSList.SyncRoot
                    For Each info As GPRSTCPClient In GPRSList
                        If info.ClientIP = ip And info.ClientPort = Port Then
                            info.IsOnline = True
                            ' The value -1 tells Estimate to stop timing this client on its next
                            ' sweep, so any received data counts as a sign of life.
                            info.TimeOutCount = -1
                            ID = info.ClientID
                            Exit For
                        End If
                    Next

                End SyncLock


                ' Copies only the received bytes, so events see a chunk of exactly iReceiveNum
                ' bytes while the shared receive array is reused by the next receive.
                Dim cdData(iReceiveNum - 1) As Byte
                Dim nin As Integer
                For nin = 0 To iReceiveNum - 1
                    cdData(nin) = ReceiveBuffer(nin)
                Next

                ' Classification goes by chunk length alone. A 14-byte frame or a 3-byte heartbeat
                ' is recognised only when one receive returns exactly those bytes; a split or
                ' merged read falls to Case Else and is delivered as data.
                Select Case cdData.Length
                    Case Is = 14

                        ' Frame check: byte 0 must be 170, byte 13 must be 13, and byte 12 must
                        ' equal the low 8 bits of the sum of bytes 1 to 11. For example, bytes 1
                        ' to 11 summing to 600 give 600 And 255 = 88, so byte 12 must be 88.
                        ' Frames that fail are delivered as ordinary data.
                        If cdData(0) = 170 And cdData(13) = 13 Then
                            Dim intSum As Integer = 0
                            For i = 1 To 11
                                intSum += cdData(i)
                            Next
                            intSum = intSum And 255
                            If intSum = cdData(12) Then
                                strMsg = ""
                                ' The ID text is taken from bytes 1 to 11 when byte 1 is at least
                                ' 48; otherwise byte 1 is skipped and bytes 2 to 11 are used.
                                If cdData(1) >= 48 Then

                                    For i = 1 To 11
                                        strMsg &= Chr(cdData(i))
                                    Next

                                Else
                                    For i = 2 To 11
                                        strMsg &= Chr(cdData(i))
                                    Next

                                End If


                                '上传数据的时候开始记为心跳 
                                If IsNumeric(strMsg) Then

                                    ' A numeric ID frame registers the sender. First, the first
                                    ' entry already holding this ID at a different endpoint is
                                    ' removed and reported offline, so the ID no longer points at
                                    ' the old connection.
                                    SyncLock GPRSList.SyncRoot
                                        For Each gprsClient As GPRSTCPClient In GPRSList
                                            If (gprsClient.ClientID = strMsg) Then
                                                If (gprsClient.ClientIP <> ip) Or (gprsClient.ClientPort <> Port) Then
                                                    Dim s As Integer = GPRSList.IndexOf(gprsClient)
                                                    GPRSList.RemoveAt(s)

                                                    RaiseEvent GPRSOffLine(gprsClient.ClientID, gprsClient.ClientIP, gprsClient.ClientPort)
                                                    Exit For

                                                End If

                                            End If

                                        Next
                                    End SyncLock


                                    SyncLock GPRSList.SyncRoot
                                        ' Next, the entry at the sending endpoint takes the ID and
                                        ' GPRSOnline is raised with it, and the frame is
                                        ' acknowledged with a heartbeat. For example, the text
                                        ' 00000000123 gives ID 123.
                                        For Each sCLient As GPRSTCPClient In GPRSList
                                            If sCLient.ClientIP = ip And sCLient.ClientPort = Port Then
                                                sCLient.ClientID = CLng(strMsg)
                                                RaiseEvent GPRSOnline(sCLient.ClientID, sCLient.ClientIP, sCLient.ClientPort)
                                            End If

                                        Next
                                    End SyncLock
                                    HeartPacket(CLng(strMsg))
                                    ' ID is kept for the GPRSOnline raised after the Select.
                                    ID = CLng(strMsg)

                                Else '不启动重新判断
                                    ' The text failed the numeric check, so the frame is delivered
                                    ' as data with the ID already known for this endpoint.
                                    If LCommStyle = NetCommStyle.Asc Then '将数据以ASCII编码方式发送给客户端
                                        strMsg = Encoding.Default.GetString(cdData)
                                        RaiseEvent DataArrivedAsc(ID, strMsg)
                                    Else
                                        '将数据以二进制方式发送给客户端       
                                        RaiseEvent DataArrivedHex(ID, cdData)
                                    End If
                                End If
                            Else '不启动
                                If LCommStyle = NetCommStyle.Asc Then '将数据以ASCII编码方式发送给客户端
                                    strMsg = Encoding.Default.GetString(cdData)
                                    RaiseEvent DataArrivedAsc(ID, strMsg)
                                Else
                                    '将数据以二进制方式发送给客户端       
                                    RaiseEvent DataArrivedHex(ID, cdData)
                                End If
                            End If
                        Else '不启动
                            If LCommStyle = NetCommStyle.Asc Then '将数据以ASCII编码方式发送给客户端
                                strMsg = Encoding.Default.GetString(cdData)
                                RaiseEvent DataArrivedAsc(ID, strMsg)
                            Else
                                '将数据以二进制方式发送给客户端       
                                RaiseEvent DataArrivedHex(ID, cdData)
                            End If

                        End If

                    Case Is = 3 '看看是不是心跳
                        ' Three zero bytes form the heartbeat, answered with the same packet
                        ' through HeartPacket. Nothing is sent back while ID is still 0, because
                        ' the byte overload of Send exits early for ID 0.
                        If cdData(0) = 0 And cdData(1) = 0 And cdData(2) = 0 Then
                            HeartPacket(ID)
                        Else '不是心跳
                            If LCommStyle = NetCommStyle.Asc Then '将数据以ASCII编码方式发送给客户端
                                strMsg = Encoding.Default.GetString(cdData)
                                RaiseEvent DataArrivedAsc(ID, strMsg)
                            Else
                                '将数据以二进制方式发送给客户端       
                                RaiseEvent DataArrivedHex(ID, cdData)
                            End If
                        End If
                    Case Else
                        If LCommStyle = NetCommStyle.Asc Then '将数据以ASCII编码方式发送给客户端
                            strMsg = Encoding.Default.GetString(cdData)
                            RaiseEvent DataArrivedAsc(ID, strMsg)
                        Else
                            '将数据以二进制方式发送给客户端       
                            RaiseEvent DataArrivedHex(ID, cdData)
                        End If

                End Select

                '-------------------------------

                RaiseEvent GPRSOnline(ID, ip, Port)

                ' Reached only when data arrived, right after GPRSOnline has been raised for this
                ' chunk, heartbeats included. Posting the next receive with the same state array
                ' keeps one receive outstanding per connection.
                worksocket.BeginReceive(ReceiveBuffer, 0, ReceiveBuffer.Length, SocketFlags.None, New AsyncCallback(AddressOf ReceiveCallBack), ASynResult.AsyncState)
            End If

        Catch ex As Exception
            ' Failures outside the inner Try are logged and also end this connection's receive
            ' loop, since no new receive is posted.
            ErrorLog(ex.Source + ex.StackTrace + " 错误:" + ex.Message)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Queues a send to each listed client with a non-empty IP and non-zero port, and returns True
    ''' once all are queued; completion is handled only in SendCallBack. An exception while queuing
    ''' returns the default False. The members are reached through late binding on ArrayList items,
    ''' so their names are resolved at run time.
    ''' </summary>
    Public Function SendToAll(ByVal Data() As Byte) As Boolean
        '-------发送数据给所有连接的客户端

        Try
            Dim geLoop As Integer
            Dim ip As String
            Dim port As Integer

            SyncLock GPRSList.SyncRoot
                For geLoop = 0 To GPRSList.Count - 1
                    ip = CStr(GPRSList(geLoop).clientip)
                    port = CInt(GPRSList(geLoop).clientport)
                    '过滤无效客户端
                    If ip <> "" And port <> 0 Then
                        ' RemoteIP is a shared field that every send method overwrites.
                        RemoteIP = New IPEndPoint(IPAddress.Parse(ip), port)
                        GPRSList(geLoop).clientsocket.BeginSendTo(Data, 0, Data.Length, SocketFlags.None, RemoteIP, New AsyncCallback(AddressOf SendCallBack), GPRSList(geLoop).clientsocket)
                    End If

                Next
            End SyncLock

            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' The string version encodes the text with Encoding.Default for each client, then queues the
    ''' bytes as the byte version does.
    ''' </summary>
    Public Function SendToAll(ByVal Data As String) As Boolean
        '-------发送数据给所有连接的客户端

        Try
            Dim geLoop As Integer
            Dim ip As String
            Dim port As Integer

            SyncLock GPRSList.SyncRoot
                For geLoop = 0 To GPRSList.Count - 1
                    ip = CStr(GPRSList(geLoop).clientip)
                    port = CInt(GPRSList(geLoop).clientport)

                    If ip <> "" And port <> 0 Then
                        RemoteIP = New IPEndPoint(IPAddress.Parse(ip), port)
                        Dim sendData() As Byte = Encoding.Default.GetBytes(Data)
                        GPRSList(geLoop).clientsocket.BeginSendTo(sendData, 0, sendData.Length, SocketFlags.None, RemoteIP, New AsyncCallback(AddressOf SendCallBack), GPRSList(geLoop).clientsocket)
                    End If


                Next
            End SyncLock

            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns True once a send is queued to the first client with this ID, and False when no such
    ''' client is listed. ID 0 exits at once with the default False, as does an exception.
    ''' </summary>
    Public Function Send(ByVal ID As Long, ByVal Data() As Byte) As Boolean
        '-------发送数据给指定的客户端
        'Data: 要发送的数据内容
        '返回值：1 成功
        '        0 该客户端不存在

        Dim ip As String = ""
        Dim port As Integer = 0
        Dim worksocket As Socket = Nothing

        If ID = 0 Then
            Exit Function
        End If
        Try
            SyncLock GPRSList.SyncRoot
                For i = 0 To GPRSList.Count - 1
                    If GPRSList(i).clientid = ID Then
                        ip = GPRSList(i).clientip
                        port = GPRSList(i).clientport
                        worksocket = GPRSList(i).clientsocket
                        Exit For
                    End If
                Next
            End SyncLock
            If ip <> "" And port <> 0 And worksocket IsNot Nothing Then
                RemoteIP = New IPEndPoint(IPAddress.Parse(ip), port)
                worksocket.BeginSendTo(Data, 0, Data.Length, SocketFlags.None, RemoteIP, New AsyncCallback(AddressOf SendCallBack), worksocket)

                Return True
            Else
                Return False
            End If
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' String counterpart of the ID send, with no result: when no client matches, nothing is sent.
    ''' Unlike the byte version it has no Try, so exceptions reach the caller, and ID 0 is looked up
    ''' like any other value.
    ''' </summary>
    Public Sub Send(ByVal ID As Long, ByVal Data As String)

        Dim ip As String = ""
        Dim port As Integer = 0
        Dim remoteCLClient As GPRSTCPClient
        Dim worksocket As Socket = Nothing

        SyncLock GPRSList.SyncRoot
            For Each remoteCLClient In GPRSList
                If (remoteCLClient IsNot Nothing) AndAlso (remoteCLClient.ClientID = ID) Then
                    ip = remoteCLClient.ClientIP
                    port = remoteCLClient.ClientPort
                    worksocket = remoteCLClient.ClientSocket
                    Exit For
                End If

            Next
        End SyncLock

        If ip <> "" And port <> 0 And worksocket IsNot Nothing Then
            RemoteIP = New IPEndPoint(IPAddress.Parse(ip), port)
            Dim sendData() As Byte = Encoding.Default.GetBytes(Data)
            worksocket.BeginSendTo(sendData, 0, sendData.Length, SocketFlags.None, RemoteIP, New AsyncCallback(AddressOf SendCallBack), worksocket)

        End If


    End Sub

    ''' <summary>
    ''' Targets a client by endpoint. An empty IP throws inside this method's own Try, so, as with a
    ''' missing client, nothing is sent and no error reaches the caller.
    ''' </summary>
    Public Sub Send(ByVal IP As String, ByVal Port As Integer, ByVal Data() As Byte)
        '-------发送数据给指定的客户端
        'IP：客户端IP
        'Port：客户端端口号
        'Data：发送的数据
        Try

            If IP = "" Then
                Throw New Exception("无效IP!")
            End If


            Dim worksocket As Socket = Nothing
            Dim ID As Long

            Dim remoteCLClient As GPRSTCPClient
            SyncLock GPRSList.SyncRoot
                For Each remoteCLClient In GPRSList
                    If (Not remoteCLClient Is Nothing) AndAlso (remoteCLClient.ClientIP = IP) AndAlso (remoteCLClient.ClientPort = Port) Then
                        ID = remoteCLClient.ClientID
                        worksocket = remoteCLClient.ClientSocket
                        Exit For
                    End If
                Next
            End SyncLock


            ' The endpoint is built even when no client matched, so an unparsable IP also ends in
            ' the Catch.
            RemoteIP = New IPEndPoint(IPAddress.Parse(IP), Port)
            If Not worksocket Is Nothing Then worksocket.BeginSendTo(Data, 0, Data.Length, SocketFlags.None, RemoteIP, New AsyncCallback(AddressOf SendCallBack), worksocket)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' String counterpart of the endpoint send. The text is encoded with Encoding.Default after the
    ''' lookup.
    ''' </summary>
    Public Sub Send(ByVal IP As String, ByVal Port As Integer, ByVal Data As String)


        Try

            If IP = "" Then
                Throw New Exception("无效IP!")
            End If


            Dim worksocket As Socket = Nothing
            Dim ID As Long


            Dim remoteCLClient As GPRSTCPClient

            SyncLock GPRSList.SyncRoot
                For Each remoteCLClient In GPRSList

                    If (Not remoteCLClient Is Nothing) AndAlso (remoteCLClient.ClientIP = IP) AndAlso (remoteCLClient.ClientPort = Port) Then
                        ID = remoteCLClient.ClientID
                        worksocket = remoteCLClient.ClientSocket
                        Exit For
                    End If
                Next

            End SyncLock


            RemoteIP = New IPEndPoint(IPAddress.Parse(IP), Port)

            Dim senddata() As Byte = Encoding.Default.GetBytes(Data)


            If Not worksocket Is Nothing Then worksocket.BeginSendTo(senddata, 0, senddata.Length, SocketFlags.None, RemoteIP, New AsyncCallback(AddressOf SendCallBack), worksocket)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Completes a queued send. The state is the socket that was passed to BeginSendTo, and any
    ''' failure, including a socket closed before completion, is swallowed.
    ''' </summary>
    Private Sub SendCallBack(ByVal ASynResult As IAsyncResult)
        Try
            Dim worksocket As Socket = CType(ASynResult.AsyncState, Socket)
            Dim SendNum As Integer = worksocket.EndSendTo(ASynResult)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the trimmed remark only on an entry that matches all three of ID, IP and port. With no
    ''' match, nothing changes.
    ''' </summary>
    Public Sub SetDnsName(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer, ByVal DnsName As String)
        '-------设置客户端的备注名字
        'ID：客户端的ID
        'IP：客户端IP
        'Port：客户端端口号
        'DnsName：要加入的备注


        Dim gprsClient As GPRSTCPClient

        SyncLock GPRSList.SyncRoot


            For Each gprsClient In GPRSList

                If (Not gprsClient Is Nothing) AndAlso (gprsClient.ClientID = ID) AndAlso (gprsClient.ClientIP = IP) AndAlso (gprsClient.ClientPort = Port) Then

                    gprsClient.DnsName = DnsName.Trim
                    Exit For


                End If

            Next


        End SyncLock


    End Sub

    ''' <summary>
    ''' Returns the remark of the first entry matching ID, IP and port, or an empty string when none
    ''' matches.
    ''' </summary>
    Public Function GetDnsName(ByVal ID As Long, ByVal IP As String, ByVal Port As Integer) As String
        '-------获取客户端的备注名字
        'ID：客户端的ID
        'IP：客户端IP
        'Port：客户端端口号

        Dim gprsClient As GPRSTCPClient
        Dim [rEturn] As String = ""

        SyncLock GPRSList.SyncRoot

            For Each gprsClient In GPRSList

                If (Not gprsClient Is Nothing) AndAlso (gprsClient.ClientID = ID) AndAlso (gprsClient.ClientIP = IP) AndAlso (gprsClient.ClientPort = Port) Then

                    [rEturn] = gprsClient.DnsName
                    Exit For

                End If

            Next

            Return [rEturn]
        End SyncLock


    End Function

    ''' <summary>
    ''' Sends the three zero bytes that ReceiveCallBack treats as a heartbeat, addressed by ID
    ''' through Send, so nothing goes out for ID 0 or for an unlisted ID.
    ''' </summary>
    Sub HeartPacket(ByVal ID As Long)
        Dim ab(2) As Byte
        ab(0) = &H0
        ab(1) = &H0
        ab(2) = &H0
        Send(ID, ab)
    End Sub

    ''' <summary>
    ''' Returns the first entry with this ID, or Nothing when none matches or the walk throws.
    ''' </summary>
    Protected Function GetGPRSClientByID(ByVal ID As Long) As GPRSTCPClient

        Try
            SyncLock GPRSList.SyncRoot
                For Each gprsClient As GPRSTCPClient In GPRSList
                    If (gprsClient.ClientID = ID) Then
                        Return gprsClient
                    End If
                Next

                Return Nothing

            End SyncLock
        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    ''' <summary>
    ''' Each listed client's ID in list order. With an empty list the array is sized to zero length.
    ''' </summary>
    Public Function GetGPRSIDAll() As Long()

        Dim arrID(GPRSList.Count - 1) As Long
        Dim nink As Integer

        Dim gprsClient As GPRSTCPClient

        SyncLock GPRSList.SyncRoot

            For Each gprsClient In GPRSList
                arrID(nink) = gprsClient.ClientID
                nink = nink + 1
            Next

            Return arrID

        End SyncLock


    End Function

    ''' <summary>
    ''' IDs of entries with IsOnline set, grown one slot at a time with ReDim Preserve. When none
    ''' qualify, the result still has one element, holding 0.
    ''' </summary>
    Public Function GetGPRSOnlineID() As Long()
        Dim i As Integer
        Dim ReturnIP(0) As Long

        Try
            Dim gprsClient As GPRSTCPClient
            SyncLock GPRSList.SyncRoot
                For Each gprsClient In GPRSList
                    If gprsClient.IsOnline Then
                        ReDim Preserve ReturnIP(i)
                        ReturnIP(i) = gprsClient.ClientID
                        i = i + 1
                    End If

                Next
            End SyncLock
            Return ReturnIP
        Catch
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same as GetGPRSOnlineID for entries whose IsOnline is False, with the same one-element
    ''' result when none match.
    ''' </summary>
    Public Function GetGPRSOfflineID() As Long()

        Dim i As Integer
        Dim ReturnIP(0) As Long


        Try
            Dim gprsClient As GPRSTCPClient
            SyncLock GPRSList.SyncRoot
                For Each gprsClient In GPRSList
                    If gprsClient.IsOnline = False Then
                        ReDim Preserve ReturnIP(i)
                        ReturnIP(i) = gprsClient.ClientID
                        i = i + 1
                    End If

                Next
            End SyncLock
            Return ReturnIP

        Catch
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Appends one line holding the current time and the message, creating the file first when it
    ''' is absent. All I/O errors are swallowed.
    ''' </summary>
    Private Function ErrorLog(ByVal ErrMsg As String) As Boolean
        Try
            '-------记录错误日志
            Dim orailog As String
            Dim fw As StreamWriter

            orailog = "C:\temp\GPRSTCP.ini" '错误日志文件名
            Dim StrErrMsg = DateTime.Now.ToString & " " & ErrMsg

            If Not File.Exists(orailog) Then '文件不存在则创建
                fw = File.CreateText(orailog)
                fw.WriteLine(StrErrMsg)
                fw.Flush()
                fw.Close()
            Else
                fw = File.AppendText(orailog)
                fw.WriteLine(StrErrMsg)
                fw.Flush()
                fw.Close()

            End If
            '-------
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Timer hook from ThreadTimer. Each tick runs one Estimate sweep.
    ''' </summary>
    Protected Overrides Sub TickAction()

        Estimate()

    End Sub


    ''' <summary>
    ''' Arms timeout checking for the first entry with this IP. TimeOutNum is TimeOut divided by
    ''' Interval and rounded up: 60000 ms gives 60 ticks, and 2500 ms gives Int(2.5) + 1 = 3. The
    ''' count restarts at 0, and True is returned on a match.
    ''' </summary>
    Private Function Add(ByVal GPRSClientIP As String) As Boolean
        '新客户端的加入
        Try
            Dim GPRSClientTime As GPRSTCPClient
            SyncLock GPRSList.SyncRoot
                For Each GPRSClientTime In GPRSList
                    If GPRSClientTime.ClientIP = GPRSClientIP Then
                        If GPRSClientTime.TimeOut Mod Interval = 0 Then
                            GPRSClientTime.TimeOutNum = CInt(Int(GPRSClientTime.TimeOut / Interval))

                        Else
                            GPRSClientTime.TimeOutNum = CInt(Int(GPRSClientTime.TimeOut / Interval) + 1)

                        End If
                        GPRSClientTime.TimeOutCount = 0
                        GPRSClientTime.IsTimeCheck = True
                        Return True

                    End If

                Next
            End SyncLock
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' One sweep per tick over entries with IsTimeCheck set. A count of -1 (data seen) ends
    ''' checking; a count at or past TimeOutNum closes the socket and raises GPRSOffLine; otherwise
    ''' the count grows by one. For example, with TimeOutNum 3 the counts 0, 1 and 2 grow, and the
    ''' fourth sweep times the client out.
    ''' </summary>
    Private Sub Estimate()
        Try
            Dim i As Integer
            Dim arraylistTime As New ArrayList
            Dim GPRSClient As GPRSTCPClient
            SyncLock GPRSList.SyncRoot
                For Each GPRSClient In GPRSList
                    If GPRSClient.IsTimeCheck Then

                        If GPRSClient.TimeOutCount = -1 Then
                            GPRSClient.IsTimeCheck = False
                        ElseIf GPRSClient.TimeOutCount >= GPRSClient.TimeOutNum Then '超时处理 -- 
                            ' Indices are only collected here, because removing from an ArrayList
                            ' while For Each walks it would throw.
                            Dim n As Integer = GPRSList.IndexOf(GPRSClient)
                            arraylistTime.Add(n) '先将超时的用户加到一个arraylist中
                            GPRSClient.IsTimeCheck = False
                            GPRSClient.IsOnline = False
                            RaiseEvent GPRSOffLine(GPRSClient.ClientID, GPRSClient.ClientIP, GPRSClient.ClientPort)
                            GPRSClient.ClientSocket.Shutdown(SocketShutdown.Both)
                            GPRSClient.ClientSocket.Close()
                            GPRSClient.ClientSocket = Nothing
                        Else
                            GPRSClient.TimeOutCount += 1
                        End If

                    End If
                Next
                If arraylistTime.Count > 0 Then
                    ' Removal runs from the last collected index down, so earlier removals do not
                    ' shift the positions still to be removed. For example, indices 1 and 3 are
                    ' removed as 3, then 1.
                    For i = arraylistTime.Count - 1 To 0 Step -1
                        GPRSList.RemoveAt(CInt(arraylistTime(i))) '超时处理 

                    Next
                End If
            End SyncLock
        Catch ex As Exception
        End Try

    End Sub

End Class
