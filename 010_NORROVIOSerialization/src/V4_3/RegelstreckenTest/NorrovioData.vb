Option Explicit On

Imports System.Xml.Serialization

Namespace V4_3.RegelstreckenTest
	''' <summary>
	''' Klasse zur Anzeige und Bearbeitung der Norrovio Regelstreckentest Datei.
	''' </summary>
	Public Class NORROVIOData
		Inherits UpgradableNorrovioFile(Of V4_2.RegelstreckenTest.NORROVIOData)
		Implements IRegelstreckenNorrovioData

		''' <summary>
		''' Erzeugt eine neue Instanz der <see cref= "NORROVIOData" />-Klasse.
		''' </summary>
		Public Sub New()
			' The default constructor starts with an empty list rather than Nothing, so
			' GetRegelstrecken returns something that can be looped over.
			Me.New(New List(Of RegelstreckenTest))
		End Sub

		''' <summary>
		''' Erzeugt eine neue <see cref="NORROVIOData"/>-Instanz.
		''' </summary>
		''' <param name="regelstrecken">Die Regelstreckentests.</param>
		Public Sub New(regelstrecken As List(Of RegelstreckenTest))
			' The list is kept by reference, so the caller's later changes show up here.
			Me.Regelstrecken = regelstrecken
		End Sub

		''' <summary>
		''' Gibt die Dateierweiterung für <see cref="NorrovioFileBase"/>-Instanzen dieser Version an.
		''' </summary>
		''' <value>
		''' Für Regelstreckentest-Dateien: "rsdt"
		''' </value>
		''' <historyAdded>
		''' Von <see cref="NORROVIO.Serialization.NorrovioFileBase" /> geerbt
		''' </historyAdded>
		Public Overrides ReadOnly Property FileExtension As String
			Get
				' The extension is given without a leading dot and separates these files from the
				' mtrx moment-of-inertia files.
				Return "rsdt"
			End Get
		End Property

		''' <summary>
		''' Gibt die Regelstreckene je Rechner/Reglerklasse.
		''' </summary>
		Public Property Regelstrecken As List(Of RegelstreckenTest)

		''' <summary>
		''' The same list is returned, typed as its base class, which works because IEnumerable(Of
		''' T) is covariant.
		''' </summary>
		Public Function GetRegelstrecken() As IEnumerable(Of Regelstrecke.Regelstrecke) Implements IRegelstreckenNorrovioData.GetRegelstrecken
			Return Me.Regelstrecken
		End Function
	End Class
End Namespace
