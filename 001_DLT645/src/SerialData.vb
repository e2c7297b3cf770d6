Public Class SerialData
    Inherits VSerialData
    Private mComID As String
    Private mData() As Byte
    Private mTm As TimeOutCheckMode


    Public Overrides Property Data() As Byte()
        Get
            Return mData
        End Get
        Set(ByVal value As Byte())
            mData = value
        End Set
    End Property
    Public Overrides Property COMID() As String
        Get
            Return mComID
        End Get
        Set(ByVal value As String)
            mComID = value
        End Set
    End Property
    Public Overrides Property TimeOut() As TimeOutMode
        Get
            Return mTm
        End Get
        Set(ByVal value As TimeOutMode)
            mTm = value
        End Set
    End Property

    ''' <summary>
    ''' The base class leaves ObserverList as Nothing, so it must be created here before Add or
    ''' Remove can be used.
    ''' </summary>
    Public Sub New()
        ObserverList = New List(Of ISerialObserver)
    End Sub
    Public Overrides Sub Add(ByVal NewObserver As ISerialObserver)
        ObserverList.Add(NewObserver)
    End Sub

    ''' <summary>
    ''' An exception from one observer is caught and written to debug output, and later observers still get that update.
    ''' Every observer gets this same instance, and the next receive overwrites its fields, so copy
    ''' Data if it is needed after the call.
    ''' </summary>
    Public Overrides Sub DataUpdate()
        Try
            If Not (ObserverList Is Nothing) Then
                SyncLock ObserverList
                    For Each ob As ISerialObserver In ObserverList
                        Try
                            ob.DataUpdate(Me)
                        Catch obEx As Exception
                            System.Diagnostics.Debug.WriteLine(obEx.ToString())
                        End Try
                    Next
                End SyncLock
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Overrides Sub Remove(ByVal Observer As ISerialObserver)
        ObserverList.Remove(Observer)
    End Sub
End Class
