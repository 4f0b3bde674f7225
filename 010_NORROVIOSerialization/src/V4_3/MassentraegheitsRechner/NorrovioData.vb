Imports NORROVIO.DriveControl.Rechner.Mtr.Enums
Imports NORROVIO.Serialization.V4_3.MassentraegheitsRechner.Formen

Namespace V4_3.MassentraegheitsRechner
	''' <summary>
	''' Klasse zur Anzeige und Bearbeitung der Norrovio Trägheitsmoment Datei.
	''' </summary>
	Public Class NORROVIOData
		Inherits UpgradableNorrovioFile(Of V4_2.MassentraegheitsRechner.NORROVIOData)

		''' <summary>
		''' Erstellt eine neue Instanz der <see cref= "NORROVIOData" />-Klasse.
		''' </summary>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Sub New()
			' The parameterless constructor used by XML serialization starts with a GesamtSystem
			' whose EinzelkoerperListe is still Nothing.
			Me.New(New GesamtSystem)
		End Sub

		''' <summary>
		''' Erzeugt eine neue <see cref="NORROVIOData"/>-Instanz.
		''' </summary>
		''' <historyAdded>
		''' 28.07.2021
		''' </historyAdded>
		Public Sub New(gesamtSystem As GesamtSystem)
			' The instance is kept as given, not copied, and Nothing is accepted.
			Me.GesamtSystem = gesamtSystem
		End Sub

		''' <summary>
		''' Gibt die Dateierweiterung für <see cref="NorrovioFileBase"/>-Instanzen dieser Version an.
		''' </summary>
		''' <value>
		''' Für Trägheitsmoment-Dateien: "mtrx"
		''' </value>
		''' <historyAdded>
		''' Von <see cref="NORROVIO.Serialization.NorrovioFileBase" /> geerbt
		''' </historyAdded>
		Public Overrides ReadOnly Property FileExtension As String
			Get
				' The extension is given without a leading dot and separates these files from the
				' rsdt control loop files of the same version.
				Return "mtrx"
			End Get
		End Property

		''' <summary>
		''' Das Gesamtsystem
		''' </summary>
		''' <historyAdded>
		''' 15.07.2021
		''' </historyAdded>
		Public Property GesamtSystem As GesamtSystem

	End Class
End Namespace
