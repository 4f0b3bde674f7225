' Keeps a force-application-point element in step with the latest drive calculation. The update
' copies radial-load availability and, when it is available, the calculated A value from the
' gear-load connecting element, then picks the flange or the standard picture. The validation
' compares the element's A value with the gear only when both radial force results are present and
' non-zero.
Imports System.Runtime.CompilerServices
Imports NORROVIO.Calc.Core
Imports NORROVIO.Calc.Ergebnisse
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.UI.Manager
Imports Nova.Types

Namespace Extensions
	Public Module KraftangriffspunktSupportExtensions

		<Extension>
		Public Sub KraftangriffspunktAktualisieren(kraftangriffspunktElement As IKraftangriffspunktSupport, letzteKalkulation As RegelstreckeKalkuliertEventArgs)

			' letzteKalkulation and its Regelstrecke chain must not be Nothing here, because they
			' are read without null checks.
			kraftangriffspunktElement.RadialerLastangriffspunktVerfuegbar = letzteKalkulation.KalkulationsKern.Regelstrecke.VerbindungsElementGetriebeLast.RadialerLastangriffspunktVerfuegbar
			' Without a radial load point, AKalkWert keeps its previous value.
			If kraftangriffspunktElement.RadialerLastangriffspunktVerfuegbar Then
				kraftangriffspunktElement.AKalkWert = letzteKalkulation.KalkulationsKern.Regelstrecke.VerbindungsElementGetriebeLast.VerbindungselementA.Value
			End If

			' The null-conditional chain yields Nothing when the gear or its data is missing, and
			' that case falls to Case Else and the standard picture. Only True selects the flange
			' picture.
			Select Case letzteKalkulation?.KalkulationsKern.Regelstrecke.Getriebe?.Getriebe?.HatFlanschWelle
				Case True
					kraftangriffspunktElement.BildQuelle = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner_Flansch

				Case Else
					kraftangriffspunktElement.BildQuelle = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner

			End Select
		End Sub

		<Extension()>
		Public Function ValidiereKraftangriffspunktGegenGetriebe(kraftangriffspunktElement As IKraftangriffspunktSupport, letzteKalkulation As RegelstreckeKalkuliertEventArgs) As CommentedValue(Of Boolean)

			' With no radial force, the check passes with a plain True.
			If Not RadialkraftVorhanden(letzteKalkulation.KalkulationsKern) Then
				Return New CommentedValue(Of Boolean)(True)
			End If
			Return RechnerLogikModul.VerleicheKraftangriffspunktMitGetriebe(letzteKalkulation?.Regelstrecke.Getriebe, kraftangriffspunktElement.AKalkWert)
		End Function

		Private Function RadialkraftVorhanden(calc As KalkulationsKern) As Boolean

			Dim radialKraftErgebnis = calc.Ergebnisse.Werte.MittlereRadialkraft
			Dim radialKraftMaxErgebnis = calc.Ergebnisse.Werte.MaxRadialkraft
			' Missing results count as no radial force.
			If radialKraftErgebnis Is Nothing OrElse radialKraftMaxErgebnis Is Nothing Then
				Return False
			End If

			' Both values must be non-zero. For example, a mean of 0 with a max of 150 gives
			' False, so the gear comparison is skipped.
			Return Not radialKraftErgebnis.Wert.Equals(0.0) AndAlso Not radialKraftMaxErgebnis.Wert.Equals(0.0)
		End Function
	End Module
End Namespace
