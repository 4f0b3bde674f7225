' A shape whose per-body mass and inertia are entered directly rather than derived, so Berechne
' has nothing to compute and Schwerpunkt is 0. Einzelkoerper reads Entity.Masse and
' Entity.Traegheit for this form instead of Volumen. Klonen copies those two values, then the base
' values through KloneBasisWerte.
Namespace Rechner.Mtr.Entitaeten
  Public Class AllgemeineKoerperForm
    Inherits KoerperForm

    Public Overrides ReadOnly Property Schwerpunkt As Double
      Get
        Return 0
      End Get
    End Property

    Public ReadOnly Property Entity As DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm
      Get
        Return CType(BaseEntity, DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm)
      End Get
    End Property

    Public Sub New(entity As DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm)
      MyBase.New(entity)
    End Sub

    Public Overrides Sub Berechne()

    End Sub

    Public Overrides Function Klonen() As KoerperForm
      Dim result = New AllgemeineKoerperForm(New DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm() With {
        .Traegheit = Me.Entity.Traegheit,
        .Masse = Me.Entity.Masse
      })
      KloneBasisWerte(result)
      Return result
    End Function

  End Class
End Namespace
