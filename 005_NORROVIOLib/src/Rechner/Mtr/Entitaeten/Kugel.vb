' Sphere shape whose volume, radial factor and centre of mass all come from the entity's diameter.
' The constructor computes at once, so the values are ready after construction.
Namespace Rechner.Mtr.Entitaeten
	Public Class Kugel
		Inherits KoerperForm

#Region "Methoden"

		Public Overrides Sub Berechne()
			' Diameter 2 gives radius 1, Volumen 4.18879 and radial factor 0.4.
			Dim radius As Double = (Entity.Durchmesser / 2)
			Volumen = 4.1887902047863905 * (radius ^ 3)
			RadialFaktorFuerTraegheit = 0.4 * (radius ^ 2)
		End Sub

		Public Overrides ReadOnly Property Schwerpunkt As Double
			Get
				' Half the diameter, e.g. 1 for diameter 2.
				Return Entity.Durchmesser / 2
			End Get
		End Property

		Public Overrides Function Klonen() As KoerperForm
			Dim klon As New Kugel(New DriveControl.Rechner.Mtr.Entities.Kugel() With {.Durchmesser = Entity.Durchmesser})
			' This overwrites the values the clone's constructor just computed with the source's
			' values.
			KloneBasisWerte(klon)
			Return klon
		End Function

#End Region

#Region "Properties"

		Public ReadOnly Property Entity() As DriveControl.Rechner.Mtr.Entities.Kugel
			Get
				' The constructor only accepts a sphere entity, so this cast holds.
				Return DirectCast(MyBase.BaseEntity, NORROVIO.DriveControl.Rechner.Mtr.Entities.Kugel)
			End Get
		End Property

		Sub New(entity As DriveControl.Rechner.Mtr.Entities.Kugel)
			MyBase.New(entity)

			Berechne()
		End Sub

#End Region

	End Class
End Namespace
