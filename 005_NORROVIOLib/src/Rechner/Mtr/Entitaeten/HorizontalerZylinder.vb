' Computes volume and radial inertia factor of a hollow cylinder turning about its own long axis
' from its length and outer and inner diameters, with its centre of mass at half the length.
Namespace Rechner.Mtr.Entitaeten
  Public Class HorizontalerZylinder
    Inherits KoerperForm

    Public ReadOnly Property Entity As DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder
      Get
        Return CType(BaseEntity, DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder)
      End Get
    End Property

    Public Overrides ReadOnly Property Schwerpunkt As Double
      Get
        Return Entity.Laenge / 2
      End Get
    End Property


    Public Overrides Sub Berechne()
      ' With the outer diameter smaller than the inner one nothing is computed and the previous
      ' values stay; equal diameters give volume 0.
      If Not Me.Entity.AussenDurchmesser < Me.Entity.InnenDurchmesser Then
        Dim RoutMeter As Double
        Dim RinnMeter As Double
        Dim Pi As Double
        Pi = Math.PI

        RoutMeter = (Entity.AussenDurchmesser / 2)
        RinnMeter = (Entity.InnenDurchmesser / 2)

        ' Example: diameters 0.2 and 0.1 with length 1 give radii 0.1 and 0.05, volume π·0.0075 ≈
        ' 0.0236 and factor 0.5·0.0125 = 0.00625.
        Me.Volumen = Pi * ((RoutMeter) ^ 2 - (RinnMeter) ^ 2) * Entity.Laenge
        Me.RadialFaktorFuerTraegheit = 0.5 * (((RoutMeter) ^ 2) + ((RinnMeter) ^ 2))
      End If

    End Sub

    Public Overrides Function Klonen() As KoerperForm
      Dim result = New HorizontalerZylinder(New DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder() With {
          .Laenge = Me.Entity.Laenge,
          .InnenDurchmesser = Me.Entity.InnenDurchmesser,
          .AussenDurchmesser = Me.Entity.AussenDurchmesser
        })
      KloneBasisWerte(result)
      Return result
    End Function

    Public Sub New(entity As DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder)
      MyBase.New(entity)
      ' Computed at construction so Volumen and RadialFaktorFuerTraegheit are set before any
      ' caller reads them.
      Me.Berechne()
    End Sub

  End Class
End Namespace
