''' <summary>
''' Runs a subclass's TickAction on a Threading.Timer and lets at most one tick run at a time.
''' TimerTask claims the run flag under a lock, runs the action and releases the flag, and any tick
''' that overlaps a running one returns at once. StartTimer must be called first. StopTimer marks
''' the timer cancelled and disposes it.
''' </summary>
Public MustInherit Class ThreadTimer
    ''' <summary>
    ''' True while no TickAction is running; TryClaimRun sets it to False under RunLock, and each
    ''' path that claimed the run or saw the cancel sets it back.
    ''' </summary>
    Private IsRunOver As Boolean = True
    Private ReadOnly RunLock As New Object
    Private TimerHandle As Threading.Timer
    Private IsTimerCanceled As Boolean
    Public IsTimerRun As Boolean

    Protected MustOverride Sub TickAction()

    ''' <summary>
    ''' PreTime is the delay before the first tick and InterVal the period, both in milliseconds; an
    ''' earlier timer is disposed so only this one keeps firing.
    ''' </summary>
    Public Sub StartTimer(ByVal PreTime As Int32, ByVal InterVal As Int32)
        IsTimerCanceled = False
        Dim OldHandle As Threading.Timer = TimerHandle
        If OldHandle IsNot Nothing Then OldHandle.Dispose()
        Dim ThreadTimerHandler As New Threading.TimerCallback(AddressOf TimerTask)
        TimerHandle = New Threading.Timer(ThreadTimerHandler, TimerHandle, PreTime, InterVal)
        IsTimerRun = True
        Return
    End Sub

    Public Sub StopTimer()
        IsTimerRun = False
        IsTimerCanceled = True
        IsRunOver = True

        Dim CurrentHandle As Threading.Timer = TimerHandle
        If CurrentHandle IsNot Nothing Then CurrentHandle.Dispose()
        Return
    End Sub

    Private Function TryClaimRun() As Boolean
        SyncLock RunLock
            If Not IsRunOver Then Return False
            IsRunOver = False
            Return True
        End SyncLock
    End Function

    Public Sub TimerTask(ByVal State As Object)
        Try
            ' A tick that was already queued when StopTimer ran ends up here and tears the timer
            ' down instead of running the action.
            If IsTimerCanceled Then
                IsRunOver = True
                TimerHandle.Dispose()
                TimerHandle = Nothing
            ElseIf TryClaimRun() Then
                Call TickAction()
                IsRunOver = True
            Else
                State = Nothing
                Return

            End If
            State = Nothing
            Return

        Catch ex As Exception
            ' Resetting the flag here keeps one failed TickAction from blocking every later tick.
            IsRunOver = True
        Finally

        End Try
    End Sub
End Class
