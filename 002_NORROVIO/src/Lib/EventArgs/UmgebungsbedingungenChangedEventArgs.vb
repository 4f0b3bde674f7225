Namespace [Lib].EventArgs
    ''' <summary>
    ''' Carries the changed ambient conditions of a design.
    ''' </summary>
    Public Class UmgebungsbedingungenChangedEventArgs
        Inherits System.EventArgs

        Public ReadOnly Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen

        Public Sub New(umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
            _Umgebungsbedingungen = umgebungsbedingungen
        End Sub
    End Class
End Namespace
