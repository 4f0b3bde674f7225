' Forwards changes to the inner diameter, length and outer diameter inputs as one
' KoerperFormChanged event.
Namespace UI.Rechner.Controls
Public Class Zylinder

#Region "Events"

    ''' <summary>
    ''' Wird ausgelöst wenn sich die Form geändert hat.
    ''' </summary>
    Public Event KoerperFormChanged As EventHandler
#End Region

#Region "Event Handler"

    Private Sub OnKoerperFormChanged(sender As Object, e As EventArgs) Handles InnendurchmesserTechnischerWert.ValueChanged, LaengeTechnischerWert.ValueChanged, AussendurchmesserTechnischerWert.ValueChanged
        ' The sender is the input control that changed, not this control, and the event arguments
        ' are Nothing, so handlers must not read e.
        RaiseEvent KoerperFormChanged(sender, Nothing)
    End Sub

#End Region


End Class
End Namespace
