' Moves a truncated cone's height and its lower and upper diameters between the calculator entity
' Kegelstumpf, this XML-serializable class and its V4_1 counterpart. The entity constructor copies
' them in after a runtime type check, and InEntitaetLaden and ToV4_1 each copy them into a new
' object.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools

Namespace V4.MassentraegheitsRechner.Formen
	Public Class Kegelstumpf
		Inherits KoerperForm

#Region "Eigenschaften"
		Public Property Hoehe As Double

		Public Property DurchmesserUnten As Double

		Public Property DurchmesserOben As Double

#End Region

#Region "Konstruktor"
		Public Sub New()
		End Sub

		Public Sub New(ByVal entitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm)
			' The type check guards the cast below, so a mismatched entity raises
			' TypeAccessException naming both types instead of an InvalidCastException.
			If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.Kegelstumpf Then
				Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
			End If

			Dim eingabe = CType(entitaet, DriveControl.Rechner.Mtr.Entities.Kegelstumpf)
			Hoehe = eingabe.Hoehe
			DurchmesserUnten = eingabe.DurchmesserUnten
			DurchmesserOben = eingabe.DurchmesserOben
		End Sub

		Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
			Get
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.Kegelstumpf
			End Get

		End Property

		Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
			' The initializer order differs from ToV4_1, but it only assigns independent
			' properties, so the result is the same.
			Return New DriveControl.Rechner.Mtr.Entities.Kegelstumpf With {.Hoehe = Hoehe, .DurchmesserOben = DurchmesserOben, .DurchmesserUnten = DurchmesserUnten}
		End Function

		Public Overrides Function ToV4_1() As V4_1.MassentraegheitsRechner.KoerperForm
			Return New V4_1.MassentraegheitsRechner.Formen.Kegelstumpf With {.Hoehe = Hoehe, .DurchmesserUnten = DurchmesserUnten, .DurchmesserOben = DurchmesserOben}
		End Function

#End Region

	End Class
End Namespace
