' Maps each Lastfall value to a localized print label from Main.gApp.Language and removes any '&'.
' A value without a case throws UnhandledEnumValueException.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Extensions
	Public Module LastFallExtensions

		<Runtime.CompilerServices.Extension>
		Public Function GetBezeichnung(lastfall As Lastfall) As String
			Dim bezeichnung = ""
			Select Case lastfall
				' Here lastfall refers to the parameter, but enum members are constants, so each
				' case compares against the Lastfall values.
				Case lastfall.KonstDrehzahl
					bezeichnung = Main.gApp.Language.Text("norrovio_tstcmdALN_Konst")
				Case lastfall.Dreieckbetrieb
					bezeichnung = Main.gApp.Language.Text("NORROVIO_Druck_DreiecksBetrieb")
				Case lastfall.TrapezBetrieb
					bezeichnung = Main.gApp.Language.Text("NORROVIO_Druck_TrapezBetrieb")
				Case lastfall.KomplexeLast
					bezeichnung = Main.gApp.Language.Text("NORROVIO_Druck_KomplexerLastfall")
				Case Else
					Throw New PELNOVAN.Tools.UnhandledEnumValueException(lastfall)
			End Select

			Return bezeichnung.Replace("&", "")
		End Function

	End Module
End Namespace
