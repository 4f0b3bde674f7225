' Converts technical values into the unit configured for their measure, and fills the
' technical-value input controls with a measure, label, value and read-only state.
Imports System.Runtime.CompilerServices
Imports NORROVIO.UI.Controls

Namespace Extensions
Public Module TechnischerWertExtensions


	<Extension>
	Function ToAnzeigeWert(wert As NORROVIO.DriveControl.Einheiten.TechnischerWert) As NORROVIO.DriveControl.Einheiten.TechnischerWert
		' Looks up the unit configured for the value's measure, then asks the unit-system
		' singleton to convert the value into that unit.
		Dim einheitKonfiguration = Tools.GetKonfigurationseinheit(wert.MassID)
		Return NORROVIO.DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(wert, einheitKonfiguration, wert.MassID)
	End Function

	<Extension>
	Sub InitialisiereLeerUndMitStandardEinheit(extendee As NORROVIO.UI.Controls.TechnischerWert, massId As NORROVIO.DriveControl.Einheiten.Maß)
		' The control starts at zero, expressed in the configured unit of the given measure.
		extendee.TechnischerWert = New NORROVIO.DriveControl.Einheiten.TechnischerWert(0, Tools.GetKonfigurationseinheit(massId), massId)
	End Sub

	<Extension>
	Sub Init(ByVal twc As NORROVIO.UI.Controls.TechnischerWert, ByVal maßID As NORROVIO.DriveControl.Einheiten.Maß,
									 ByVal bezeichnung As String,
									 ByVal wert As Double, ByVal isReadOnly As Boolean)
		' Assigns measure, label, value and read-only flag in this order. The radio-button
		' overload below repeats the same sequence.
		twc.MassID = maßID
		twc.Bezeichnung = bezeichnung
		twc.Wert = wert
		twc.ReadOnly = isReadOnly
	End Sub

	<Extension>
	Sub Init(ByVal twc As TechnischerWertMitRadioButton, ByVal maßID As NORROVIO.DriveControl.Einheiten.Maß,
									 ByVal bezeichnung As String,
									 ByVal wert As Double, ByVal isReadOnly As Boolean)
		twc.MassID = maßID
		twc.Bezeichnung = bezeichnung
		twc.Wert = wert
		twc.ReadOnly = isReadOnly
	End Sub
End Module
End Namespace
