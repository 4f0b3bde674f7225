' Contract for types that return a sequence of Meldung objects on request.
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen

Public Interface IMeldungenProvider
    Function MeldungenErmitteln() As IEnumerable(Of Meldung)
End Interface
