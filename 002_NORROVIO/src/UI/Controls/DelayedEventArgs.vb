' Event arguments holding the occurrences queued during one delay.
Namespace UI.Controls
Public Class DelayedEventArgs
    Inherits EventArgs

    Public ReadOnly Property DelayedEvents As New Queue(Of EventOccurence)
End Class
End Namespace
