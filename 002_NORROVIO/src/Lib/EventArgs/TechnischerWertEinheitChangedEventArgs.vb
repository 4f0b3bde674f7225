Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the technical value of a field whose unit changed.
    ''' </summary>
    Public Class TechnischerWertEinheitChangedEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property TechnischerWert As DriveControl.Einheiten.TechnischerWert

        Public Sub New(technischerWert As DriveControl.Einheiten.TechnischerWert)
            _TechnischerWert = technischerWert
        End Sub
    End Class
End Namespace
