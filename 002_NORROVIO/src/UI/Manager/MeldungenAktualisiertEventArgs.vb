' Event data holding a sequence of messages; only the reference is stored, so a lazy sequence is
' evaluated when a handler reads it.
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen

Namespace UI.Manager
Public Class MeldungenAktualisiertEventArgs
    Inherits EventArgs

    Private _Meldungen As IEnumerable(Of Meldung)

    Public Sub New(meldungen As IEnumerable(Of Meldung))
        _Meldungen = meldungen
    End Sub

    Public ReadOnly Property Meldungen As IEnumerable(Of Meldung)
        Get
            Return _Meldungen
        End Get
    End Property
End Class
End Namespace
