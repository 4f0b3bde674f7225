Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the technical value (value and unit) of a field whose value changed.
    ''' </summary>
    Public Class TechnischerWertValueChangedEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property TechnischerWert As DriveControl.Einheiten.TechnischerWert

        Public Sub New(technischerWert As DriveControl.Einheiten.TechnischerWert)
            _TechnischerWert = technischerWert
        End Sub
    End Class
End Namespace
