Namespace Rechner.Mtr.Entitaeten
	Public Class VertikalerZylinder
		Inherits KoerperForm

#Region "Methoden"

		Public Overrides Sub Berechne()
			''wenn der AussenDurchmesser kleiner ist als der InnenDurchmesser, wird das Volumen noch folgerichtig auch negativ. Damit 
			''ist die eingegebene Kombination Blödsinn. Deshalb bleiben dann auch der Durchmesser und die Trägheit nicht definiert und
			''müssen auf 0 gesetzt werden.
			If Entity.AussenDurchmesser < Entity.InnenDurchmesser Then
				Volumen = 0
				RadialFaktorFuerTraegheit = 0
				Exit Sub
			End If

			Dim radius As Double = (Entity.AussenDurchmesser / 2)
			Dim innenRadius As Double = (Entity.InnenDurchmesser / 2)

			' Equal diameters pass the check and give volume 0. Outer 0.2, inner 0.1 and Laenge 1
			' give π·(0.01 − 0.0025) ≈ 0.02356.
			Volumen = Math.PI * (radius ^ 2 - innenRadius ^ 2) * Entity.Laenge
			' Hollow cylinder about a transverse axis through its centre: (R² + r²)/4 + L²/12. The
			' example above gives about 0.08646.
			RadialFaktorFuerTraegheit = 0.25 * (radius ^ 2 + innenRadius ^ 2 + (1 / 3) * Entity.Laenge ^ 2)
		End Sub

		Public Overrides Function Klonen() As KoerperForm
			Dim klon As New VertikalerZylinder(New DriveControl.Rechner.Mtr.Entities.VertikalerZylinder() With {.Laenge = Entity.Laenge, .AussenDurchmesser = Entity.AussenDurchmesser, .InnenDurchmesser = Entity.InnenDurchmesser})
			KloneBasisWerte(klon)
			Return klon
		End Function

		Public Overrides ReadOnly Property Schwerpunkt As Double
			Get
				Return Entity.Laenge / 2
			End Get
		End Property
#End Region

#Region "Properties"

		Public ReadOnly Property Entity() As DriveControl.Rechner.Mtr.Entities.VertikalerZylinder
			Get
				Return DirectCast(MyBase.BaseEntity, DriveControl.Rechner.Mtr.Entities.VertikalerZylinder)
			End Get
		End Property

		Sub New(entity As DriveControl.Rechner.Mtr.Entities.VertikalerZylinder)
			MyBase.New(entity)
			Berechne()
		End Sub

#End Region

	End Class
End Namespace
