' Relays ValueChanged from LaengeTechnischerWert, HoeheTechnischerWert or BreiteTechnischerWert as
' one KoerperFormChanged event, so owners need not subscribe to each value.
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Interfaces

Namespace UI.Rechner.Controls
Public Class Quader
    Inherits NorrovioControl


    Public Event KoerperFormChanged As EventHandler

    Private Sub OnKoerperFormChanged(sender As Object, e As EventArgs) Handles LaengeTechnischerWert.ValueChanged, HoeheTechnischerWert.ValueChanged, BreiteTechnischerWert.ValueChanged
        ' The sender shows which of the three values changed; the event args are Nothing.
        RaiseEvent KoerperFormChanged(sender, Nothing)
    End Sub

End Class
End Namespace
