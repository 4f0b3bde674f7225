' Moves a sphere's single diameter between the calculator entity Kugel, this XML-serializable
' class and its V4_1 counterpart. The entity constructor copies it in after a runtime type check,
' and InEntitaetLaden and ToV4_1 copy it into new objects.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools

Namespace V4.MassentraegheitsRechner.Formen
	Public Class Kugel
		Inherits KoerperForm

#Region "Eigenschaften"
		Public Property Durchmesser As Double
#End Region

#Region "Konstruktor"
		''' <summary>
		''' This is the public parameterless constructor for XML deserialization, and Durchmesser
		''' stays 0 until the serializer sets it.
		''' </summary>
		Public Sub New()
		End Sub

		Public Sub New(ByVal entitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm)
			If Not TypeOf entitaet Is DriveControl.Rechner.Mtr.Entities.Kugel Then
				Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
			End If

			Dim eingabe = CType(entitaet, DriveControl.Rechner.Mtr.Entities.Kugel)
			Durchmesser = eingabe.Durchmesser
		End Sub

		Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
			Get
				' It is the same enum value the entity reports, so FormTyp survives every
				' conversion.
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.Kugel
			End Get

		End Property

		Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
			Return New DriveControl.Rechner.Mtr.Entities.Kugel With {.Durchmesser = Durchmesser}
		End Function

		Public Overrides Function ToV4_1() As V4_1.MassentraegheitsRechner.KoerperForm
			Return New V4_1.MassentraegheitsRechner.Formen.Kugel With {.Durchmesser = Durchmesser}
		End Function

#End Region

	End Class
End Namespace
