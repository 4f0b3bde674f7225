' Moves a vertical cylinder's length, outer diameter and inner diameter between the calculator
' entity of the same name, this XML-serializable class and its V4_1 counterpart. It mirrors
' HorizontalerZylinder field for field and differs only in the types it converts to and the
' FormTyp it reports. Because of that, the two stay distinct after a round trip even with equal
' dimensions.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools

Namespace V4.MassentraegheitsRechner.Formen
	Public Class VertikalerZylinder
		Inherits KoerperForm

#Region "Eigenschaften"
		Public Property Laenge As Double

		Public Property AussenDurchmesser As Double

		Public Property InnenDurchmesser As Double
#End Region

#Region "Konstruktor"
		Public Sub New()
		End Sub

		Public Sub New(ByVal entitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm)
			' A HorizontalerZylinder entity with identical fields is still rejected here with
			' TypeAccessException.
			If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.VertikalerZylinder Then
				Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
			End If

			Dim eingabe = CType(entitaet, DriveControl.Rechner.Mtr.Entities.VertikalerZylinder)
			Laenge = eingabe.Laenge
			AussenDurchmesser = eingabe.AussenDurchmesser
			InnenDurchmesser = eingabe.InnenDurchmesser
		End Sub

		Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
			Get
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder
			End Get

		End Property

		Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
			' This sets the same three values as ToV4_1, and only the initializer order differs.
			Return New DriveControl.Rechner.Mtr.Entities.VertikalerZylinder With {.Laenge = Laenge, .InnenDurchmesser = InnenDurchmesser, .AussenDurchmesser = AussenDurchmesser}
		End Function

		Public Overrides Function ToV4_1() As V4_1.MassentraegheitsRechner.KoerperForm
			Return New V4_1.MassentraegheitsRechner.Formen.VertikalerZylinder With {.Laenge = Laenge, .AussenDurchmesser = AussenDurchmesser, .InnenDurchmesser = InnenDurchmesser}
		End Function

#End Region

	End Class
End Namespace
