Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the unit just selected in a unit drop-down or grid column.
    ''' </summary>
    Public Class EinheitChangedEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property Einheit As DriveControl.Entities.Einheit

        Public Sub New(einheit As DriveControl.Entities.Einheit)
            _Einheit = einheit
        End Sub
    End Class
End Namespace
