' Merges ValueChanged from both value fields into one KoerperFormChanged event.
Namespace UI.Rechner.Controls
Public Class AllgemeineTraegheit
    Public Event KoerperFormChanged As EventHandler

    Private Sub OnKoerperFormChanged(sender As Object, e As EventArgs) Handles TraegheitTechnischerWert.ValueChanged, MasseTechnischerWert.ValueChanged
        ' Handlers get the changed field as sender, and e is Nothing.
        RaiseEvent KoerperFormChanged(sender, Nothing)
    End Sub
End Class
End Namespace
