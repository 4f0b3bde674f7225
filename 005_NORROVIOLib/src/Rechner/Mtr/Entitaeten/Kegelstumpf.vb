' Computes volume, radial inertia factor and centre-of-mass height of a truncated cone from its
' height and its bottom and top diameters; the constructor runs Berechne so these values exist
' right away.
Namespace Rechner.Mtr.Entitaeten
  Public Class Kegelstumpf
    Inherits KoerperForm

    Public ReadOnly Property Entity As DriveControl.Rechner.Mtr.Entities.Kegelstumpf
      Get
        Return CType(BaseEntity, DriveControl.Rechner.Mtr.Entities.Kegelstumpf)
      End Get
    End Property

    Public Overrides ReadOnly Property Schwerpunkt As Double
      Get
        ' The height is measured from the bottom. With a wider bottom it is
        ' h(D²+2Dd+3d²)/(4(D²+Dd+d²)); diameters serve as well as radii since the ratio is
        ' homogeneous, and a full cone (top 0) gives h/4. With a wider top the same formula is
        ' taken from the top end and subtracted from h.
        If Entity.DurchmesserUnten = Entity.DurchmesserOben Then
          Return Entity.Hoehe / 2
        ElseIf Entity.DurchmesserUnten > Entity.DurchmesserOben Then
          Return Entity.Hoehe * ((Entity.DurchmesserUnten) ^ 2 + 2 * Entity.DurchmesserUnten * Entity.DurchmesserOben + 3 * (Entity.DurchmesserOben) ^ 2) /
                                 (4 * ((Entity.DurchmesserUnten) ^ 2 + Entity.DurchmesserUnten * Entity.DurchmesserOben + (Entity.DurchmesserOben) ^ 2))
        Else
          Return Entity.Hoehe - Entity.Hoehe * ((Entity.DurchmesserOben) ^ 2 + 2 * Entity.DurchmesserOben * Entity.DurchmesserUnten + 3 * (Entity.DurchmesserUnten) ^ 2) /
                                                (4 * ((Entity.DurchmesserUnten) ^ 2 + Entity.DurchmesserUnten * Entity.DurchmesserOben + (Entity.DurchmesserOben) ^ 2))
        End If
      End Get
    End Property

    Public Sub New(entity As DriveControl.Rechner.Mtr.Entities.Kegelstumpf)
      MyBase.New(entity)
      Me.Berechne()
    End Sub

    Public Overrides Sub Berechne()
      Dim Rup As Double
      Dim Rlow As Double
      Dim Pi As Double
      Pi = Math.PI

      'Berechnung Koerpervolumen V:
      Rup = Entity.DurchmesserOben / 2
      Rlow = Entity.DurchmesserUnten / 2

      ' Frustum volume πh(R²+Rr+r²)/3; equal radii give the cylinder's πR²h.
      Me.Volumen = (Pi / 3 * Entity.Hoehe * (((Rlow) ^ 2) + (Rlow * Rup) + ((Rup) ^ 2)))

      ' Equal radii make the quotient below 0/0, so that case takes the cylinder's R²/2, the
      ' quotient's limit.
      If Rup = Rlow Then
        Me.RadialFaktorFuerTraegheit = 0.5 * (Rlow) ^ 2
      Else
        ' With the top radius 0 this gives 3R²/10, the factor of a solid cone.
        Me.RadialFaktorFuerTraegheit = (3 / 10 * (((Rlow) ^ 5) - ((Rup) ^ 5)) / (((Rlow) ^ 3) - ((Rup) ^ 3)))
      End If

    End Sub

    Public Overrides Function Klonen() As KoerperForm
      Dim result = New Kegelstumpf(New DriveControl.Rechner.Mtr.Entities.Kegelstumpf() With {
          .Hoehe = Me.Entity.Hoehe,
          .DurchmesserOben = Me.Entity.DurchmesserOben,
          .DurchmesserUnten = Me.Entity.DurchmesserUnten
        })
      KloneBasisWerte(result)
      Return result
    End Function

  End Class
End Namespace
