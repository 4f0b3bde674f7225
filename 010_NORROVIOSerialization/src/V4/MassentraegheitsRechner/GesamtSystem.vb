' Holds a whole system as a list of single bodies plus one Double, and converts it to and from the
' calculator entity Gesamtsystem and into the V4_1 model. AusEntitaetEinlesen and InEntitaetLaden
' hand each body to Einzelkoerper's own conversion and keep the list order.
Imports System.Collections.Generic
Imports NORROVIO.DriveControl.Rechner.Mtr.Entities

Namespace V4.MassentraegheitsRechner

	Public Class GesamtSystem
		Public Sub New()
		End Sub
#Region "Eigenschaften"
		Public Property AbweichenderSchwerpunkt As Double
		Public Property EinzelkoerperListe As List(Of Einzelkoerper)
#End Region

#Region "Frieden liefern"
		Public Shared Function AusEntitaetEinlesen(ByVal entitaet As DriveControl.Rechner.Mtr.Entities.Gesamtsystem) As GesamtSystem
			Dim ergebnis As GesamtSystem
			ergebnis = New GesamtSystem
			ergebnis.EinzelkoerperListe = New List(Of Einzelkoerper)
			' The entity's AbweichenderStartpunkt is stored here as AbweichenderSchwerpunkt, and
			' InEntitaetLaden maps it back the same way.
			ergebnis.AbweichenderSchwerpunkt = entitaet.AbweichenderStartpunkt
			' A Nothing list on the entity makes this loop throw NullReferenceException, while an
			' empty list yields an empty, non-null list.
			For Each ek In entitaet.EinzelkoerperListe
				Dim ekSerialisiert As New Einzelkoerper
				ekSerialisiert.AusEntitaetEinlesen(ek)
				ergebnis.EinzelkoerperListe.Add(ekSerialisiert)
			Next
			Return ergebnis
		End Function

		''' <summary>
		''' Returns a fresh entity with its own list, empty when EinzelkoerperListe is Nothing.
		''' </summary>
		Public Function InEntitaetLaden() As DriveControl.Rechner.Mtr.Entities.Gesamtsystem
			Dim ergebnis As DriveControl.Rechner.Mtr.Entities.Gesamtsystem
			ergebnis = New DriveControl.Rechner.Mtr.Entities.Gesamtsystem
			ergebnis.AbweichenderStartpunkt = AbweichenderSchwerpunkt
			ergebnis.EinzelkoerperListe = New List(Of DriveControl.Rechner.Mtr.Entities.EinzelKoerper)
			If EinzelkoerperListe Is Nothing Then Return ergebnis
			For Each ek In EinzelkoerperListe
				ergebnis.EinzelkoerperListe.Add(ek.InEntitaetLaden)
			Next
			Return ergebnis

		End Function

		''' <summary>
		''' Im Serialisierer, wenn es keine Tiefe XML-Serialisierung gibt.
		''' </summary>
		Public Function ToV4_1() As V4_1.MassentraegheitsRechner.GesamtSystem
			Dim ergebnis As New V4_1.MassentraegheitsRechner.GesamtSystem

			ergebnis.AbweichenderSchwerpunkt = AbweichenderSchwerpunkt
			' Unlike InEntitaetLaden, a Nothing list stays Nothing here instead of becoming empty.
			ergebnis.EinzelkoerperListe = EinzelkoerperListe?.Select(Function(einzelkoerper) einzelkoerper.ToV4_1).ToList
			Return ergebnis

		End Function

#End Region

	End Class
End Namespace
