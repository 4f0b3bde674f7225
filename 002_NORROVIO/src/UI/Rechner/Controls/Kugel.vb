' Relays each ValueChanged of DurchmesserTechnischerWert as KoerperFormChanged, so owners
' subscribe to one event.
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Interfaces

Namespace UI.Rechner.Controls
Public Class Kugel
    Inherits NorrovioControl


    Public Event KoerperFormChanged As EventHandler

    Private Sub OnKoerperFormChanged(sender As Object, e As EventArgs) Handles DurchmesserTechnischerWert.ValueChanged
        ' The original sender is kept, but the event args are replaced by Nothing.
        RaiseEvent KoerperFormChanged(sender, Nothing)
    End Sub

End Class
End Namespace
