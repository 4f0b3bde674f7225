' Merges ValueChanged from the three value fields into one KoerperFormChanged event, so listeners
' subscribe once.
Namespace UI.Rechner.Controls
Public Class Kegelstumpf
    Public Event KoerperFormChanged As EventHandler


    Private Sub OnKoerperFormChanged(sender As Object, e As EventArgs) Handles DurchmesserUntenTechnischerWert.ValueChanged, DurchmesserObenTechnischerWert.ValueChanged, HoeheTechnischerWert.ValueChanged
        ' Passes Nothing as e, so handlers can only use sender to tell which field changed.
        RaiseEvent KoerperFormChanged(sender, Nothing)
    End Sub
End Class
End Namespace
