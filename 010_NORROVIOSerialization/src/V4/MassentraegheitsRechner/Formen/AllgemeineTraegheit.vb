' Carries a body given directly by inertia and mass between the calculator entity
' AllgemeineKoerperForm, this XML-serializable class and its V4_1 counterpart. The entity
' constructor copies both values in, and InEntitaetLaden and ToV4_1 each build a new object and
' copy them out.
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports PELNOVAN.Tools

Namespace V4.MassentraegheitsRechner.Formen

	Public Class AllgemeineTraegheit
		Inherits KoerperForm

#Region "Eigenschaften"
		Public Property Traegheit As Double
		Public Property Masse As Double
#End Region

#Region "Konstruktor"
		Public Sub New()
		End Sub

		Public Sub New(ByVal entitaet As NORROVIO.DriveControl.Rechner.Mtr.Entities.KoerperForm)
			' Rejects any other entity subclass, even one whose FormTyp reports
			' AllgemeineTraegheit. A Nothing argument also fails this test and then throws
			' NullReferenceException while the message is built.
			If Not TypeOf entitaet Is AllgemeineKoerperForm Then
				Throw New TypeAccessException(String.Format("Falscher Typ an Konstruktor übergeben! Typ: {0} , Konstruktor von Typ: {1}", entitaet.GetType.ToString, Me.GetType.ToString))
			End If

			Dim eingabe = CType(entitaet, AllgemeineKoerperForm)
			Traegheit = eingabe.Traegheit
			Masse = eingabe.Masse
		End Sub

		Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
			Get
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit
			End Get

		End Property

		Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
			Return New AllgemeineKoerperForm With {.Masse = Masse, .Traegheit = Traegheit}
		End Function

		Public Overrides Function ToV4_1() As V4_1.MassentraegheitsRechner.KoerperForm
			Return New V4_1.MassentraegheitsRechner.Formen.AllgemeineTraegheit With {.Traegheit = Traegheit, .Masse = Masse}
		End Function
#End Region
	End Class
End Namespace
