Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_3.MassentraegheitsRechner.Formen
	''' <summary>
	''' Entspricht einer Körperform.
	''' </summary>
	Public Class Quader
		Inherits KoerperForm

		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Property Laenge As Double

		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Property Hoehe As Double

		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Property Tiefe As Double

		''' <summary>
		''' Erzeugt eine neue, leere Instanz der <see cref="Quader"/>-Klasse.
		''' </summary>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Sub New()
			'Für XML-Serialisierung benötigt
		End Sub

		''' <summary>
		''' Erzeugt eine neue Instanz der <see cref="Quader"/>-Klasse auf Basis des übergebenen <example>param</example>.
		''' </summary>
		''' <param name="entitaet">Instanz vom Typ <see cref="DriveControl.Rechner.Mtr.Entities.Quader"/>, mit der die Instanz initialisiert wird. </param>
		''' <exception cref="TypeAccessException">Wenn die übergebene Entität nicht vom Typ <see cref="DriveControl.Rechner.Mtr.Entities.Quader"/> ist.</exception>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)
			' The type is checked before the cast, so a wrong shape fails with a message naming
			' both types instead of an InvalidCastException.
			If TypeOf entitaet IsNot DriveControl.Rechner.Mtr.Entities.Quader Then _
				Throw New TypeAccessException($"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , Konstruktor von Typ: {Me.GetType.ToString}")

			' This cast cannot fail, because the check above has already passed.
			Dim form = DirectCast(entitaet, DriveControl.Rechner.Mtr.Entities.Quader)

			' All three edges are copied as they are, with no unit conversion and no swap of axes.
			Laenge = form.Laenge
			Hoehe = form.Hoehe
			Tiefe = form.Tiefe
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
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.Quader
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
			' Each call returns a new engine object, and the property order in the initializer has
			' no effect.
			Return New DriveControl.Rechner.Mtr.Entities.Quader With {
				.Hoehe = Me.Hoehe,
				.Laenge = Me.Laenge,
				.Tiefe = Me.Tiefe
			}
		End Function

	End Class
End Namespace
