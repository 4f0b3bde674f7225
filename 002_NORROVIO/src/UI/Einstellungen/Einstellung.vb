' Settings as bit flags that combine, e.g. ErgebnisEingabeFelderMarkieren Or MessuhrenAnzeige
' gives 10.
Namespace UI.Einstellungen
	<Flags>
	Public Enum Einstellung
		Keine = 0
		LambdaWert = 1
		ErgebnisEingabeFelderMarkieren = 2
		Trennzeichen = 4
		MessuhrenAnzeige = 8
		GrenzwertSprungbeschleunigung = 16
	End Enum
End Namespace
