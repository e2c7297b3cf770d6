' Stand-in for System.IO.Ports.SerialPort: there is no serial port on this machine, and Mono
' can't open a pty as one. This source type takes precedence over System's. It carries the bytes
' over TCP to the device stand-in (stubs/devices/devsim.py) on this machine, which answers as the
' devices on the line would, and raises DataReceived on a worker thread when bytes arrive.
' Where the device stand-in listens is a setting: appSettings key "SerialDeviceHost" in the
' program's app.config (host:port), or the environment variable of the same name, which wins.
' Every port name leads to it; it is told the name and the line settings at Open and whenever
' they change, so a device answers only at its own baud rate and parity.
' Link: messages of one kind byte, a 4-byte big-endian length and the payload: "S" with
' "name,baud,parity,databits,stopbits" (ASCII), "D" with the bytes written. Replies come back raw.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Delegate Sub SerialDataReceivedEventHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs

        Private mEventType As SerialData

        Public Sub New(ByVal eventType As SerialData)
            mEventType = eventType
        End Sub

        Public ReadOnly Property EventType() As SerialData
            Get
                Return mEventType
            End Get
        End Property
    End Class

    Public Class SerialPort
        Inherits Component

        Public Const SettingName As String = "SerialDeviceHost"

        Private mPortName As String = "COM1"
        Private mBaudRate As Integer = 9600
        Private mParity As Parity = Parity.None
        Private mDataBits As Integer = 8
        Private mStopBits As StopBits = StopBits.One
        Private mHandshake As Handshake = Handshake.None
        Private mReadBufferSize As Integer = 4096
        Private mWriteBufferSize As Integer = 2048
        Private mReceivedBytesThreshold As Integer = 1

        Private mClient As TcpClient
        Private mStream As NetworkStream
        Private ReadOnly mInBuffer As New List(Of Byte)
        Private mArrived As AutoResetEvent
        Private mOpen As Boolean

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal portName As String, ByVal baudRate As Integer, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits)
            mPortName = portName
            mBaudRate = baudRate
            mParity = parity
            mDataBits = dataBits
            mStopBits = stopBits
        End Sub

        Public Property PortName() As String
            Get
                Return mPortName
            End Get
            Set(ByVal value As String)
                If mOpen Then Throw New InvalidOperationException("The port is already open.")
                mPortName = value
            End Set
        End Property

        Public Property BaudRate() As Integer
            Get
                Return mBaudRate
            End Get
            Set(ByVal value As Integer)
                If value <= 0 Then Throw New ArgumentOutOfRangeException("BaudRate")
                mBaudRate = value
                SendSettings()
            End Set
        End Property

        Public Property Parity() As Parity
            Get
                Return mParity
            End Get
            Set(ByVal value As Parity)
                mParity = value
                SendSettings()
            End Set
        End Property

        Public Property DataBits() As Integer
            Get
                Return mDataBits
            End Get
            Set(ByVal value As Integer)
                If value < 5 OrElse value > 8 Then Throw New ArgumentOutOfRangeException("DataBits")
                mDataBits = value
                SendSettings()
            End Set
        End Property

        Public Property StopBits() As StopBits
            Get
                Return mStopBits
            End Get
            Set(ByVal value As StopBits)
                mStopBits = value
                SendSettings()
            End Set
        End Property

        Public Property Handshake() As Handshake
            Get
                Return mHandshake
            End Get
            Set(ByVal value As Handshake)
                mHandshake = value
            End Set
        End Property

        Public Property ReadBufferSize() As Integer
            Get
                Return mReadBufferSize
            End Get
            Set(ByVal value As Integer)
                mReadBufferSize = value
            End Set
        End Property

        Public Property WriteBufferSize() As Integer
            Get
                Return mWriteBufferSize
            End Get
            Set(ByVal value As Integer)
                mWriteBufferSize = value
            End Set
        End Property

        Public Property ReceivedBytesThreshold() As Integer
            Get
                Return mReceivedBytesThreshold
            End Get
            Set(ByVal value As Integer)
                mReceivedBytesThreshold = value
            End Set
        End Property

        Public ReadOnly Property IsOpen() As Boolean
            Get
                Return mOpen
            End Get
        End Property

        Public ReadOnly Property BytesToRead() As Integer
            Get
                SyncLock mInBuffer
                    Return mInBuffer.Count
                End SyncLock
            End Get
        End Property

        Public Sub Open()
            If mOpen Then Throw New InvalidOperationException("The port is already open.")
            Dim host As String = Environment.GetEnvironmentVariable(SettingName)
            If String.IsNullOrEmpty(host) Then host = Configuration.ConfigurationManager.AppSettings(SettingName)
            If String.IsNullOrEmpty(host) Then Throw New IOException("The port '" & mPortName & "' does not exist (no " & SettingName & " setting).")
            Dim i As Integer = host.LastIndexOf(":"c)
            Try
                mClient = New TcpClient()
                mClient.NoDelay = True
                mClient.Connect(host.Substring(0, i), CInt(host.Substring(i + 1)))
                mStream = mClient.GetStream()
            Catch ex As Exception
                mClient = Nothing
                Throw New IOException("The port '" & mPortName & "' does not exist.", ex)
            End Try
            SyncLock mInBuffer
                mInBuffer.Clear()
            End SyncLock
            mArrived = New AutoResetEvent(False)
            mOpen = True
            SendSettings()
            Dim reader As New Thread(AddressOf ReadLoop)
            reader.IsBackground = True
            reader.Start(New Object() {mStream, mArrived})
            Dim raiser As New Thread(AddressOf RaiseLoop)
            raiser.IsBackground = True
            raiser.Start(mArrived)
        End Sub

        Public Sub Close()
            If Not mOpen Then Return
            mOpen = False
            Try
                mClient.Close()
            Catch
            End Try
            mClient = Nothing
            mStream = Nothing
            mArrived.Set()
            mArrived = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            If Not mOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim data(count - 1) As Byte
            Array.Copy(buffer, offset, data, 0, count)
            SendMessage("D"c, data)
        End Sub

        Public Sub Write(ByVal buffer() As Char, ByVal offset As Integer, ByVal count As Integer)
            Write(Text.Encoding.ASCII.GetBytes(buffer, offset, count), 0, Text.Encoding.ASCII.GetByteCount(buffer, offset, count))
        End Sub

        Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            If Not mOpen Then Throw New InvalidOperationException("The port is closed.")
            If count = 0 Then Return 0
            Do
                SyncLock mInBuffer
                    If mInBuffer.Count > 0 Then
                        Dim n As Integer = Math.Min(count, mInBuffer.Count)
                        mInBuffer.CopyTo(0, buffer, offset, n)
                        mInBuffer.RemoveRange(0, n)
                        Return n
                    End If
                End SyncLock
                If Not mOpen Then Throw New InvalidOperationException("The port is closed.")
                Thread.Sleep(5)
            Loop
        End Function

        Public Function ReadExisting() As String
            If Not mOpen Then Throw New InvalidOperationException("The port is closed.")
            SyncLock mInBuffer
                Dim s As String = Text.Encoding.ASCII.GetString(mInBuffer.ToArray())
                mInBuffer.Clear()
                Return s
            End SyncLock
        End Function

        Public Sub DiscardInBuffer()
            If Not mOpen Then Throw New InvalidOperationException("The port is closed.")
            SyncLock mInBuffer
                mInBuffer.Clear()
            End SyncLock
        End Sub

        Public Sub DiscardOutBuffer()
            If Not mOpen Then Throw New InvalidOperationException("The port is closed.")
        End Sub

        ' The line settings as the device stand-in reads them: name,baud,parity letter,data,stop.
        Private Sub SendSettings()
            If Not mOpen Then Return
            Dim p As String = "n"
            Select Case mParity
                Case Parity.Odd : p = "o"
                Case Parity.Even : p = "e"
                Case Parity.Mark : p = "m"
                Case Parity.Space : p = "s"
            End Select
            Dim s As String = "1"
            Select Case mStopBits
                Case StopBits.OnePointFive : s = "1.5"
                Case StopBits.Two : s = "2"
                Case StopBits.None : s = "0"
            End Select
            SendMessage("S"c, Text.Encoding.ASCII.GetBytes(mPortName & "," & mBaudRate & "," & p & "," & mDataBits & "," & s))
        End Sub

        Private Sub SendMessage(ByVal kind As Char, ByVal payload() As Byte)
            Dim msg(4 + payload.Length) As Byte
            msg(0) = AscW(kind)
            msg(1) = (payload.Length >> 24) And 255
            msg(2) = (payload.Length >> 16) And 255
            msg(3) = (payload.Length >> 8) And 255
            msg(4) = payload.Length And 255
            Array.Copy(payload, 0, msg, 5, payload.Length)
            Try
                SyncLock Me
                    mStream.Write(msg, 0, msg.Length)
                End SyncLock
            Catch ex As Exception
                Throw New IOException("The device link on port '" & mPortName & "' is broken.", ex)
            End Try
        End Sub

        Private Sub ReadLoop(ByVal state As Object)
            Dim stream As NetworkStream = CType(state(0), NetworkStream)
            Dim arrived As AutoResetEvent = CType(state(1), AutoResetEvent)
            Dim buf(4095) As Byte
            Try
                Do
                    Dim n As Integer = stream.Read(buf, 0, buf.Length)
                    If n <= 0 Then Exit Do
                    SyncLock mInBuffer
                        For i As Integer = 0 To n - 1
                            mInBuffer.Add(buf(i))
                        Next
                    End SyncLock
                    arrived.Set()
                Loop
            Catch
            End Try
            arrived.Set()
        End Sub

        ' DataReceived is raised on its own thread, one event at a time, as System's does, so a
        ' handler that waits does not hold up the bytes still arriving.
        Private Sub RaiseLoop(ByVal state As Object)
            Dim arrived As AutoResetEvent = CType(state, AutoResetEvent)
            Do
                arrived.WaitOne()
                If Not mOpen OrElse mArrived IsNot arrived Then Exit Do
                If BytesToRead >= Math.Max(1, mReceivedBytesThreshold) Then
                    RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs(SerialData.Chars))
                End If
            Loop
        End Sub

    End Class

End Namespace
