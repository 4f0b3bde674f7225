' Moves a cuboid's length, height and depth between the calculator entity Quader, this
' XML-serializable class and its V4_1 counterpart. The entity constructor copies the three values
' in after a runtime type check. InEntitaetLaden and ToV4_1 each return a new object with the same
' values, so neither shares state with this instance.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools

Namespace V4.MassentraegheitsRechner.Formen
	Public Class Quader
		Inherits KoerperForm

#Region "Eigenschaften"
		Public Property Laenge As Double

		Public Property Hoehe As Double

		Public Property Tiefe As Double

#End Region

#Region "Konstruktor"
		Public Sub New()
		End Sub

		Public Sub New(ByVal entitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm)
			' Only a Quader entity passes, and any other subclass raises TypeAccessException
			' naming both the entity type and this type.
			If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.Quader Then
				Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
			End If

			Dim eingabe = CType(entitaet, DriveControl.Rechner.Mtr.Entities.Quader)
			Laenge = eingabe.Laenge
			Hoehe = eingabe.Hoehe
			Tiefe = eingabe.Tiefe
		End Sub

		Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
			Get
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.Quader
			End Get

		End Property

		Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
			Return New DriveControl.Rechner.Mtr.Entities.Quader With {.Hoehe = Hoehe, .Laenge = Laenge, .Tiefe = Tiefe}
		End Function

		Public Overrides Function ToV4_1() As V4_1.MassentraegheitsRechner.KoerperForm
			Return New V4_1.MassentraegheitsRechner.Formen.Quader With {.Laenge = Laenge, .Hoehe = Hoehe, .Tiefe = Tiefe}
		End Function

#End Region

	End Class
End Namespace
