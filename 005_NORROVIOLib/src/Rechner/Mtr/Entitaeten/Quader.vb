' Wraps a cuboid entity as a KoerperForm and derives its volume and radial inertia factor from
' Laenge, Hoehe and Tiefe. The constructor runs Berechne at once, so both values are set before
' first use. If the entity's dimensions change, Berechne must run again. Klonen copies the
' dimensions into a new entity rather than sharing the original one.
Namespace Rechner.Mtr.Entitaeten
	Public Class Quader
		Inherits KoerperForm

#Region "Methoden"

		Public Overrides Sub Berechne()
			' For example, Laenge 2, Hoehe 0.3 and Tiefe 0.4 give a Volumen of 0.24.
			Volumen = Entity.Laenge * Entity.Hoehe * Entity.Tiefe
			' Inertia per unit mass about the axis along Laenge. Hoehe 0.3 and Tiefe 0.4 give
			' (0.09 + 0.16) / 12 ≈ 0.02083.
			RadialFaktorFuerTraegheit = (1 / 12) * (Entity.Hoehe ^ 2 + Entity.Tiefe ^ 2)
		End Sub

		Public Overrides ReadOnly Property Schwerpunkt() As Double
			Get
				' The centre along Laenge, measured from one end.
				Return Entity.Laenge / 2
			End Get
		End Property

		Public Overrides Function Klonen() As KoerperForm
			Dim klon As New Quader(New DriveControl.Rechner.Mtr.Entities.Quader() With {.Hoehe = Entity.Hoehe, .Laenge = Entity.Laenge, .Tiefe = Entity.Tiefe})
			KloneBasisWerte(klon)
			Return klon
		End Function

#End Region

#Region "Properties"

		Public ReadOnly Property Entity() As DriveControl.Rechner.Mtr.Entities.Quader
			Get
				Return DirectCast(MyBase.BaseEntity, DriveControl.Rechner.Mtr.Entities.Quader)
			End Get
		End Property

		Sub New(entity As DriveControl.Rechner.Mtr.Entities.Quader)
			MyBase.New(entity)
			Berechne()
		End Sub

#End Region

	End Class
End Namespace
