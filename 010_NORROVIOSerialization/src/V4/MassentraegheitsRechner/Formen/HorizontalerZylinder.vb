' Moves a horizontal cylinder's length, outer diameter and inner diameter between the calculator
' entity of the same name, this XML-serializable class and its V4_1 counterpart. The entity
' constructor checks the runtime type and copies the three values in. InEntitaetLaden and ToV4_1
' each return a new object holding the same three values, so a round trip leaves them unchanged.
' No value is checked, so an inner diameter larger than the outer one passes through as is.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools

Namespace V4.MassentraegheitsRechner.Formen
	Public Class HorizontalerZylinder
		Inherits KoerperForm

#Region "Eigenschaften"
		Public Property Laenge As Double

		Public Property AussenDurchmesser As Double

		Public Property InnenDurchmesser As Double
#End Region

#Region "Konstruktor"
		''' <summary>
		''' XML deserialization uses this constructor and then fills the properties.
		''' </summary>
		Public Sub New()
		End Sub

		Public Sub New(ByVal entitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm)
			If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder Then
				Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
			End If

			Dim eingabe = CType(entitaet, DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder)
			Laenge = eingabe.Laenge
			AussenDurchmesser = eingabe.AussenDurchmesser
			InnenDurchmesser = eingabe.InnenDurchmesser
		End Sub

		Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
			Get
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder
			End Get

		End Property

		Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
			Return New DriveControl.Rechner.Mtr.Entities.HorizontalerZylinder With {.Laenge = Laenge, .AussenDurchmesser = AussenDurchmesser, .InnenDurchmesser = InnenDurchmesser}
		End Function

		Public Overrides Function ToV4_1() As V4_1.MassentraegheitsRechner.KoerperForm
			Return New V4_1.MassentraegheitsRechner.Formen.HorizontalerZylinder With {.Laenge = Laenge, .AussenDurchmesser = AussenDurchmesser, .InnenDurchmesser = InnenDurchmesser}
		End Function
#End Region

	End Class
End Namespace
