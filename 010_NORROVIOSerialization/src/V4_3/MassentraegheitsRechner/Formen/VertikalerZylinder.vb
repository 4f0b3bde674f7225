Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_3.MassentraegheitsRechner.Formen
	''' <summary>
	''' Entspricht einer Körperform.
	''' </summary>
	Public Class VertikalerZylinder
		Inherits KoerperForm

		''' <historyAdded>
		''' 04.08.2021
		'''
		''' bis und ohne 3.0.0.0</historyAdded>
		Public Property Laenge As Double

		''' <historyAdded>
		''' 04.08.2021
		'''
		''' bis und ohne 3.0.0.0</historyAdded>
		Public Property AussenDurchmesser As Double

		''' <historyAdded>
		''' 04.08.2021
		'''
		''' bis und ohne 3.0.0.0</historyAdded>
		Public Property InnenDurchmesser As Double

		''' <summary>
		''' Erzeugt eine neue, leere Instanz der <see cref="VertikalerZylinder"/>-Klasse.
		''' </summary>
		''' <historyAdded>
		''' 01.08.2021
		'''
		''' bis und ohne 3.0.0.0</historyAdded>
		Public Sub New()
			'Für XML-Serialisierung benötigt
		End Sub

		''' <summary>
		''' Erzeugt eine neue Instanz der <see cref="VertikalerZylinder"/>-Klasse auf Basis des übergebenen <example>param</example>.
		''' </summary>
		''' <param name="entitaet">Instanz vom Typ <see cref="DriveControl.Rechner.Mtr.Entities.VertikalerZylinder"/>, mit der die Instanz initialisiert wird. </param>
		''' <exception cref="TypeAccessException">Wenn die übergebene Entität nicht vom Typ <see cref="DriveControl.Rechner.Mtr.Entities.VertikalerZylinder"/> ist.</exception>
		''' <historyAdded>
		''' 01.08.2021
		'''
		''' bis und ohne 3.0.0.0</historyAdded>
		Public Sub New(entitaet As DriveControl.Rechner.Mtr.Entities.KoerperForm)
			' The type is checked before the cast, so a wrong shape fails with a message naming
			' both types instead of an InvalidCastException.
			If TypeOf entitaet IsNot DriveControl.Rechner.Mtr.Entities.VertikalerZylinder Then _
				Throw New TypeAccessException($"Falscher Typ an Konstruktor übergeben! Typ: {entitaet.GetType.ToString} , Konstruktor von Typ: {Me.GetType.ToString}")

			' This cast cannot fail, because the check above has already passed.
			Dim form = DirectCast(entitaet, DriveControl.Rechner.Mtr.Entities.VertikalerZylinder)

			' Both diameters are copied without checking that the inner one is smaller than the
			' outer one.
			Laenge = form.Laenge
			AussenDurchmesser = form.AussenDurchmesser
			InnenDurchmesser = form.InnenDurchmesser
		End Sub

		''' <summary>
		''' Gibt den Fromtyp <see cref="DriveControl.Rechner.Mtr.Enums.Koerperform"/> aus, der auf der jeweiligen XML-Form fußt.
		''' </summary>
		''' <historyAdded>
		''' 15.07.2021
		'''
		''' bis und ohne 3.0.0.0</historyAdded>
		Public Overrides ReadOnly Property FormTyp As DriveControl.Rechner.Mtr.Enums.Koerperform
			Get
				' This must name the shape this class mirrors, because
				' KoerperForm.AusEntitaetEinlesen picks the XML class from the engine's FormTyp.
				Return DriveControl.Rechner.Mtr.Enums.Koerperform.VertikalerZylinder
			End Get
		End Property
		''' <summary>
		''' Übergibt die zur XML-Form passende Entität.
		''' </summary>
		''' <returns>Eine Entität die zur XML-Form passt.</returns>
		''' <historyAdded>
		''' 28.07.2021
		'''
		''' bis und ohne 3.0.0.0</historyAdded>
		Public Overrides Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.KoerperForm
			' Each call returns a new engine object that is not linked to this instance.
			Return New DriveControl.Rechner.Mtr.Entities.VertikalerZylinder With {
				.Laenge = Me.Laenge,
				.InnenDurchmesser = Me.InnenDurchmesser,
				.AussenDurchmesser = Me.AussenDurchmesser
			}
		End Function

	End Class
End Namespace
