' Maps each Applikation value to a localized display name. The name is looked up through
' Main.gApp.Language by a fixed text key, and ampersands are stripped from the result.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports PELNOVAN.Tools

Namespace Extensions
	Public Module ApplikationsExtensions

		<Runtime.CompilerServices.Extension>
		Public Function GetBezeichnung(applikation As Applikation) As String
			Dim bezeichnung = ""
			' Each case selects only the text key. Adding an Applikation member needs a new case
			' here, because the lookup itself is shared.
			Select Case applikation
				Case Applikation.Allgemein
					bezeichnung = Main.gApp.Language.Text("norrovio_tstcmdAllgLast")
				Case Applikation.Drehtisch
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuDrehtisch")
				Case Applikation.Förderband
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuFoerderband")
				Case Applikation.Kontaktwickler
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuOWickler")
				Case Applikation.Riemen
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuRiemen")
				Case Applikation.RitzelZahnstange
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuRitzelZahnstangen")
				Case Applikation.Schubkurbel
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuSchubkurbel")
				Case Applikation.Spindel
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuSpindel")
				Case Applikation.Zentrumswickler
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuZWickler")
				Case Applikation.Fahrantrieb
					bezeichnung = Main.gApp.Language.Text("norrovio_mnuFahrantrieb")
				' A value without a case throws UnhandledEnumValueException rather than returning
				' an empty name.
				Case Else
					Throw New UnhandledEnumValueException(applikation)
			End Select

			' Removes every '&' from the looked-up text, so "R&iemen" becomes "Riemen".
			Return bezeichnung.Replace("&", "")
		End Function
	End Module
End Namespace
