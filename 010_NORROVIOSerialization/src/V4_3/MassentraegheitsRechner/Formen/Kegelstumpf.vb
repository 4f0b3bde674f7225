Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_3.MassentraegheitsRechner.Formen
	''' <summary>
	''' Entspricht einer Körperform
	''' </summary>
	Public Class Kegelstumpf
		Inherits KoerperForm

		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Property Hoehe As Double

		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Property DurchmesserUnten As Double

		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Property DurchmesserOben As Double

		''' <summary>
		''' Erzeugt eine neue, leere Instanz der <see cref="Kegelstumpf"/>-Klasse.
		''' </summary>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Sub New()
			'Für XML-Serialisierung benötigt
		End Sub

		''' <summary>
		''' Erzeugt eine neue Instanz der <see cref="Kegelstumpf"/>-Klasse auf Basis des übergebenen <example>param</example>.
		''' </summary>
		''' <param name="entitaet">Instanz vom Typ <see cref="DriveControl.Rechner.Mtr.Entities.Kegelstumpf"/>, mit der die Instanz initialisiert wird. </param>
		''' <exception cref="TypeAccessException">Wenn die übergebene Entität nicht vom Typ <see cref="DriveControl.Rechner.Mtr.Entities.Kegelstumpf"/> ist.</exception>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)
			' The type is checked before the cast, so a wrong shape fails with a message naming
			' both types instead of an InvalidCastException.
			If TypeOf entitaet IsNot DriveControl.Rechner.Mtr.Entities.Kegelstumpf Then _
								Throw New TypeAccessException($"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , Konstruktor von Typ: {Me.GetType.ToString}")

			' This cast cannot fail, because the check above has already passed.
			Dim form = DirectCast(entitaet, DriveControl.Rechner.Mtr.Entities.Kegelstumpf)

			' Values are copied one to one without any unit conversion, so the file holds the same
			' numbers as the engine object.
			Hoehe = form.Hoehe
			DurchmesserUnten = form.DurchmesserUnten
			DurchmesserOben = form.DurchmesserOben
		End Sub

		''' <summary>
		''' Gibt den Fromtyp <see cref="DriveControl.Rechner.Mtr.Enums.Koerperform"/> aus, der auf der jeweiligen XML-Form fußt.
		''' </summary>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
			Get
				' This must name the shape this class mirrors, because
				' KoerperForm.AusEntitaetEinlesen picks the XML class from the engine's FormTyp.
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.Kegelstumpf
			End Get
		End Property

		''' <summary>
		''' Übergibt die zur XML-Form passende Entität.
		''' </summary>
		''' <returns>Eine Entität die zur XML-Form passt.</returns>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
			' Each call builds a new engine object, so later edits to it do not reach this XML
			' object.
			Return New DriveControl.Rechner.Mtr.Entities.Kegelstumpf With {
				.Hoehe = Me.Hoehe,
				.DurchmesserOben = Me.DurchmesserOben,
				.DurchmesserUnten = Me.DurchmesserUnten
			}
		End Function

	End Class
End Namespace
