' Debounces an event: each call to OriginalEventHandler restarts a one-shot timer and queues its
' sender and arguments. When the delay passes without another call, DelayedEvent is raised once
' with the queued occurrences, and then a fresh queue is started.
Imports System.Timers
Imports PELNOVAN.Tools

Namespace UI.Controls
Public Class DelayedControlEventHandler
    Implements IDisposable

    Public Event DelayedEvent As EventHandler(Of DelayedEventArgs)

    Private ReadOnly _timer As Timers.Timer
    Private ReadOnly _delayedEventArgs As New ResettableLazy(Of DelayedEventArgs)

    Public Sub New(ByVal delay As Double)
        ' Because AutoReset is False, the timer fires only once after the last restart, so a burst
        ' of calls produces a single DelayedEvent.
        _timer = New Timers.Timer(delay) With {.AutoReset = False}
        AddHandler _timer.Elapsed, AddressOf Timer_Elapsed
    End Sub

    Public Sub OriginalEventHandler(ByVal sender As Object,
                                    ByVal e As EventArgs)

        ' der timer wird zurückgesetzt
        _timer.Stop()
        _timer.Start()

        _delayedEventArgs.Value.DelayedEvents.Enqueue(New EventOccurence(sender, e))
    End Sub

    Private Sub Timer_Elapsed(ByVal sender As Object,
                              ByVal e As ElapsedEventArgs)

        RaiseEvent DelayedEvent(sender, _delayedEventArgs.Value)
        _delayedEventArgs.Reset()
    End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler _timer.Elapsed, AddressOf Timer_Elapsed
        _timer?.Dispose()
    End Sub
#End Region

End Class
End Namespace
