Namespace [Lib].EventArgs
    ''' <summary>
    ''' A state of the online update search in the program info: whether updates are available, the
    ''' text to show and the state icon (Nothing while searching or updating).
    ''' </summary>
    Public Class OnlineupdateStateChangedEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property UpdatesAvailable As Boolean
        Public ReadOnly Property StateDescription As String
        Public ReadOnly Property Icon As Telerik.WinControls.RadSvgImage

        Public Sub New(updatesAvailable As Boolean, stateDescription As String, icon As Telerik.WinControls.RadSvgImage)
            _UpdatesAvailable = updatesAvailable
            _StateDescription = stateDescription
            _Icon = icon
        End Sub
    End Class
End Namespace
