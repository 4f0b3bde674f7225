Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner.Formen
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace V4_3.MassentraegheitsRechner
	''' <summary>
	''' Beinhaltet alle Einzelkörper, die in einem Gesamtsystem vorhanden sind.
	''' Ist von <see cref="NORROVIO.Serialization.EntityBase"/> abgeleitet und entwickelt nach dem
	''' Bild eines Gesamtsystems
	''' </summary>
	Public Class GesamtSystem
		Inherits UpgradableEntity

		''' <historyAdded>
		''' 15.07.2021
		''' </historyAdded>
		Public Property AbweichenderSchwerpunkt As Double

		''' <historyAdded>
		''' 15.07.2021
		''' </historyAdded>
		Public Property EinzelkoerperListe As List(Of Einzelkoerper)

		''' <summary>
		''' Erzeugt ein neues, leeres GesamtSystem.
		''' </summary>
		''' <historyAdded>
		''' 15.07.2021
		''' </historyAdded>
		Public Sub New()
			'Für XML-Serialisierung benötigt
		End Sub


		''' <summary>
		''' Liest ein Gesamtsystem aus dem Drive Control Assembly aus.
		''' </summary>
		''' <param name="entitaet">Das DRVCTRL-GesamtSystem.</param>
		''' <returns>Eine neue Instanz von <see cref="GesamtSystem"/> initialisiert auf Basis des DRVCTRL-GesamtSystems.</returns>
		''' <historyAdded>
		''' 15.07.2021
		''' </historyAdded>
		Public Shared Function AusEntitaetEinlesen(entitaet As DriveControl.Rechner.Mtr.Entities.Gesamtsystem) As GesamtSystem
			' The list is created before the Nothing check, so a Nothing input still gives an
			' empty list that InEntitaetLaden can loop over.
			Dim gesamtsystem As New GesamtSystem()
			gesamtsystem.EinzelkoerperListe = New List(Of Einzelkoerper)

			If entitaet Is Nothing Then
				Return gesamtsystem
			End If

			' The engine's AbweichenderStartpunkt is stored under AbweichenderSchwerpunkt, and
			' InEntitaetLaden maps it back the same way.
			gesamtsystem.AbweichenderSchwerpunkt = entitaet.AbweichenderStartpunkt

			' One XML body is made per engine body, and the order of the list is kept.
			For Each ekorper In entitaet.EinzelkoerperListe
				Dim einzelkoerper As New Einzelkoerper
				' Einzelkoerper fills itself in place, unlike KoerperForm, which uses a shared
				' factory.
				einzelkoerper.AusEntitaetEinlesen(ekorper)

				gesamtsystem.EinzelkoerperListe.Add(einzelkoerper)
			Next

			Return gesamtsystem
		End Function

		''' <summary>
		''' Lädt die gemachten Angaben in eine DRVCTRL-GesamtSystem.
		''' </summary>
		''' <returns>Eine DRVCTRL-Entität mit den Daten des Gesamtsystems.</returns>
		''' <historyAdded>
		''' 15.07.2021
		''' </historyAdded>
		Public Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.Gesamtsystem
			Dim gesamtSystem As New DriveControl.Rechner.Mtr.Entities.Gesamtsystem With {
				.AbweichenderStartpunkt = Me.AbweichenderSchwerpunkt
			}
			gesamtSystem.EinzelkoerperListe = New List(Of DriveControl.Rechner.Mtr.Entities.EinzelKoerper)

			' A system without a body list, as the parameterless constructor leaves it, gives an
			' empty list.
			If Me.EinzelkoerperListe Is Nothing Then Return gesamtSystem
			For Each ekorper In Me.EinzelkoerperListe
				gesamtSystem.EinzelkoerperListe.Add(ekorper.InEntitaetLaden)
			Next

			Return gesamtSystem
		End Function

		''' <inheritdoc/>
		Public Overrides Function GetPreviousEntityType() As Type
			' This pairs the class with the 4.2 GesamtSystem, and FillFromPreviousVersion receives
			' an object of that type.
			Return GetType(NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem)
		End Function

		''' <inheritdoc/>
		Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
			' The base class fills its own state before the body list is rebuilt from scratch.
			MyBase.FillFromPreviousVersion(previousVersion)
			' DirectCast throws InvalidCastException if anything other than a 4.2 GesamtSystem is
			' passed in.
			Dim old = DirectCast(previousVersion, V4_2.MassentraegheitsRechner.GesamtSystem)
			Me.EinzelkoerperListe = New List(Of Einzelkoerper)

			For Each oldEk In old.EinzelkoerperListe
				' The type is matched exactly rather than with TypeOf, so each 4.2 shape maps to
				' the 4.3 class of the same name.
				Dim koerperTyp As Type = oldEk.Koerper.GetType()
				Dim koerper As KoerperForm

				If koerperTyp = GetType(V4_2.MassentraegheitsRechner.Formen.AllgemeineTraegheit) Then
					koerper = New Formen.AllgemeineTraegheit()
				ElseIf koerperTyp = GetType(V4_2.MassentraegheitsRechner.Formen.Kegelstumpf) Then
					koerper = New Formen.Kegelstumpf()
				ElseIf koerperTyp = GetType(V4_2.MassentraegheitsRechner.Formen.Kugel) Then
					koerper = New Formen.Kugel()
				ElseIf koerperTyp = GetType(V4_2.MassentraegheitsRechner.Formen.Quader) Then
					koerper = New Formen.Quader()
				ElseIf koerperTyp = GetType(V4_2.MassentraegheitsRechner.Formen.HorizontalerZylinder) Then
					koerper = New Formen.HorizontalerZylinder()
				ElseIf koerperTyp = GetType(V4_2.MassentraegheitsRechner.Formen.VertikalerZylinder) Then
					koerper = New Formen.VertikalerZylinder()
				End If

				' Each new shape upgrades its own fields from its 4.2 counterpart.
				koerper.FillFromPreviousVersion(oldEk.Koerper)

				' All other body fields are carried over unchanged from the 4.2 body.
				EinzelkoerperListe.Add(New Einzelkoerper() With {
					.Koerper = koerper,
					.MaterialID = oldEk.MaterialID,
					.Beschreibung = oldEk.Beschreibung,
					.Achsenabstand = oldEk.Achsenabstand,
					.Dichte = oldEk.Dichte,
					.Traegheit = oldEk.Traegheit,
					.Masse = oldEk.Masse,
					.Vorzeichen = oldEk.Vorzeichen,
					.Anzahl = oldEk.Anzahl,
					.RaeumlicheVerteilung = oldEk.RaeumlicheVerteilung,
					.StartWinkelAlpha = oldEk.StartWinkelAlpha,
					.VerteilungsWinkelDelta = oldEk.VerteilungsWinkelDelta,
					.AbweichenderSchwerpunkt = oldEk.AbweichenderSchwerpunkt
				})
			Next

		End Sub
	End Class
End Namespace
