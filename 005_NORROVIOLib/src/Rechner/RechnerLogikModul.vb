Imports NORROVIO.DriveControl.Einheiten
Imports Nova.Types

Namespace Rechner
Public Module RechnerLogikModul

    ''' <summary>
    ''' Converts degrees to radians.
    ''' </summary>
    Private Const GradBogenlaengeFaktor As Double = Math.PI / 180
    ''' <summary>
    ''' 1/(2π), from power = 2π · torque · speed in Hz.
    ''' </summary>
    Private Const LeistungsFaktor As Double = 1 / (2 * Math.PI)
    ''' <summary>
    ''' Millimetres per inch. Module and diametral pitch each convert into the other by dividing
    ''' this value.
    ''' </summary>
    Private Const ModulDiametralPitchFaktor As Double = 25.4
    Private Const Sechzig As Double = 60

	''' <summary>
	''' Bestimmt den Kraftangriffspunkt gemessen von der Wellenmitte.
	''' </summary>
	''' <param name="ersteLaenge">Entfernung der Feder oder bei steifer Anlenkung die Montagekante bzw der Kraftangriffspunkt.</param>
	''' <param name="zweiteLaenge">Entfernung ab der Montagekante bis zur Kraftangriffsstelle in mm.</param>
	''' <param name="zweiteLaengeHalbieren">Gibt an, ob die zweite Länge nur zu Hälfte hinzugerecht werden soll.</param>
	''' <returns>Kraftangriffspunkt in m.</returns>
	Public Function BerechneKraftangriffspunktRechnerAngriffspunkt(ByVal ersteLaenge As Double, ByVal zweiteLaenge As Double, ByVal zweiteLaengeHalbieren As Boolean) As Double

		' Used as a divisor, so 2 halves the second length.
		Dim zweiteLaengeFaktor As Double = 1
		If zweiteLaengeHalbieren Then
			zweiteLaengeFaktor = 2
		End If

		' No unit conversion happens here; the result has the unit of the inputs. 100 and 40 with
		' halving give 120.
		Return ersteLaenge + (zweiteLaenge / zweiteLaengeFaktor)
    End Function

    ''' <summary>
    ''' Vergleicht getriebeabhängig, ob der Kraftangriffspunkt zulässig ist, und gibt bei irregulärem Wert eine entsprechende Meldung aus.
    ''' </summary>
    ''' <param name="getriebe">Zu vergleichendes Getriebe.</param>
    ''' <param name="kraftangriffspunktInMeter">Kraftangriffpunkt in der Kalkulationseinheit der Länge.</param>
    ''' <returns>Meldung bei Falschberechnung.</returns>
    Public Function VerleicheKraftangriffspunktMitGetriebe(ByVal getriebe As DriveControl.Entities.Getriebe, ByVal kraftangriffspunktInMeter As Double) As CommentedValue(Of Boolean)
        ' The gearbox limits l3 and l4 are compared in millimetres.
        Dim kraftangriffspunktInMillimeter As Double = kraftangriffspunktInMeter * KalkFaktor(Maß.Länge) * 1000

        ' Without a gearbox, or with a flange shaft, there is no shaft geometry to check, so the
        ' point is always accepted.
        If getriebe Is Nothing OrElse getriebe.HatFlanschWelle Then
            Return New CommentedValue(Of Boolean)(True)
        End If

        Dim minimalEntfernungVonAntriebsgeometrie As Double = getriebe.FensaniaGetriebe?.GetriebeAbtrieb?.Abtrieb_l3
        Dim maximalEntfernungVonAntriebsgeometrie As Double = getriebe.FensaniaGetriebe?.GetriebeAbtrieb?.Abtrieb_l4

        ' l3 is the distance to the shaft end and l4 the shaft length, so the shaft runs from
        ' l3 - l4 to l3. Example: l3 28 and l4 20 accept 8 to 28 mm.
        If (minimalEntfernungVonAntriebsgeometrie - maximalEntfernungVonAntriebsgeometrie <= kraftangriffspunktInMillimeter) AndAlso
                        (minimalEntfernungVonAntriebsgeometrie >= kraftangriffspunktInMillimeter) Then
            Return New CommentedValue(Of Boolean)(True)
        Else
            Return New CommentedValue(Of Boolean)(False, "Getriebe_LastangriffspunktAusserhalbWellengeometrie")
        End If
    End Function

	''' <summary>
	''' Errechnet die Kraftuebertragung auf ein Flaecheninkrement unter einem gegebenen winkel.
	''' Hinweis: Die Kraft wird vom Inkrement in Richtung auf das Quadrat übertragen, - und das bei einer Antriebswelle dann am Drehzahlwinkel.
	''' Bei einem angetriebenen Element, das ausserhalb die Mitte der Welle angreift, entspricht dann der Drehzahlwinkel dem Winkel zum Angriffspunkt.
	''' Im Fall einer Kurbelantriebsstange entspäche die Horizontale dem Winkel, da der Angriffspunkt mit der Montagekante übereinstimmt, oder?
	''' </summary>
	''' <param name="kraft">Kraft, die vom Flächeninkrement angreift</param>
	''' <param name="winkelBezugsrichtung">Winkel in Grad des Flaecheninkrements zur Bezugsrichtung: Drehzahlwinkel 0 Grad bzw. 90 Grad</param>
	''' <returns>Die Kraftzerlegung auf den Winkel in der selben Reihenfolge wie der Winkelvektor</returns>
	Public Function BerechneKraftzerlegungZuWinkel(kraft As Double, winkelBezugsrichtung As Double) As Double()
        ' The angle is in degrees, and the result is {F·cos, F·sin}. Force 10 at 30° gives about
        ' {8.66, 5}.
        Return New Double() {kraft * Math.Cos(winkelBezugsrichtung * GradBogenlaengeFaktor), kraft * Math.Sin(winkelBezugsrichtung * GradBogenlaengeFaktor)}
    End Function

    Public Function BerechneEnergieRechnerKosten(ByVal betriebsDauer As Double, ByVal verlustLeistung As Double, ByVal energiePreis As Double, ByVal zielEinheit As DriveControl.Entities.Einheit) As Double

        ' Time and power come in their calculation units; their product is turned into the
        ' calculation unit of energy and converted to zielEinheit. It is then multiplied by the
        ' price per that unit.
        Dim verlustEnergie As Double = betriebsDauer * KalkFaktor(Maß.Zeit) * verlustLeistung * KalkFaktor(Maß.Leistung) / KalkFaktor(Maß.Energie)

        Dim verlustEnergieInkWh As TechnischerWert = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(New TechnischerWert(verlustEnergie, Einheitensystem.Instance.GetKalkEinheit(Maß.Energie), Maß.Energie), zielEinheit, Maß.Energie)

        Return verlustEnergieInkWh.Wert * energiePreis
    End Function

    Public Function BerechneLeistungsRechnerDrehmoment(ByVal leistung As Double, ByVal drehZahl As Double) As Double
        Dim drehMoment As Double

        ' Zero speed yields torque 0 instead of a division by zero.
        If drehZahl = 0 Then
            drehMoment = 0

        Else
            ''Hinweis: Nur in diesem einen Punkt wird die Drehzahl nicht in UproMin dargestellt, sondern in Hertz --> 2 Mal Umrechnen!
            drehZahl = KalkDrehzahlZuHertz(drehZahl)

            ' The power is taken in W: 1000 W at 10 Hz after conversion gives 1000 / (2π · 10) ≈ 15.92 Nm.
            drehMoment = LeistungsFaktor * leistung * KalkFaktor(Maß.Leistung) / drehZahl

        End If

        Return drehMoment

    End Function

    Public Function BerechneLeistungsRechnerDrehzahl(ByVal leistung As Double, ByVal drehMoment As Double) As Double
        Dim drehZahl As Double


        ' Zero torque yields speed 0 instead of a division by zero.
        If drehMoment = 0 Then
            drehZahl = 0

        Else
            ' Only the magnitude is converted back, so the result has no sign even for negative
            ' power or torque.
            drehZahl = HertzZuKalkDrehzahl(LeistungsFaktor * leistung * KalkFaktor(Maß.Leistung) / drehMoment)

        End If

        Return drehZahl
    End Function

    Public Function BerechneLeistungsRechnerLeistung(ByVal drehMoment As Double, ByVal drehZahl As Double) As Double

        ''Hinweis: Nur in diesem einen Punkt wird die Drehzahl nicht in UproMin dargestellt, sondern in Hertz --> 2 Mal Umrechnen!
        drehZahl = KalkDrehzahlZuHertz(drehZahl)

        ' A product needs no zero guard. Torque 15.92 at 10 Hz gives back about 1000 W, returned
        ' in the calculation unit of power.
        Return drehMoment * drehZahl / LeistungsFaktor / KalkFaktor(Maß.Leistung)
    End Function

    Private Function KalkDrehzahlZuHertz(ByVal kalkDrehzahl As Double) As Double
        ' Math.Abs drops the direction of rotation. Both conversion helpers work on magnitudes
        ' only.
        Return Einheitensystem.Instance.Umrechnen(GetDrehzahlTechnischerWert(Math.Abs(kalkDrehzahl), Einheitensystem.Instance.GetKalkEinheit(Maß.Drehzahl)), Einheitensystem.Instance.DrehzahlHertz, Maß.Drehzahl).Wert
    End Function

    Private Function HertzZuKalkDrehzahl(ByVal hertz As Double) As Double
        Return Einheitensystem.Instance.Umrechnen(GetDrehzahlTechnischerWert(Math.Abs(hertz), Einheitensystem.Instance.DrehzahlHertz), Einheitensystem.Instance.GetKalkEinheit(Maß.Drehzahl), Maß.Drehzahl).Wert
    End Function

    ''' <summary>
    ''' The SI value of one calculation unit of a measure (its a1), e.g. 1000 for kW or 0.001 for mm.
    ''' The formulas here work in SI units; callers hand in and get back calculation-unit values.
    ''' </summary>
    Friend Function KalkFaktor(ByVal maß As Maß) As Double
        Return Einheitensystem.Instance.GetKalkEinheit(maß).a1
    End Function

    Private Function GetDrehzahlTechnischerWert(ByVal drehZahl As Double, ByVal einheit As DriveControl.Entities.Einheit) As TechnischerWert
        Return New TechnischerWert(drehZahl, einheit, Maß.Drehzahl)
    End Function

    ''' <summary>
    ''' The same formula works in both directions: module 2 gives 12.7, and 12.7 gives back 2. Zero
    ''' returns 0.
    ''' </summary>
    Public Function BerechneTeilkreisRechnerModulOderDiametralPitch(ByVal diametralPitchOderModul As Double) As Double
        If diametralPitchOderModul = 0 Then
            Return 0
        End If

        Return ModulDiametralPitchFaktor / diametralPitchOderModul
    End Function

    Public Function BerechneTeilkreisRechnerDurchmesser(ByVal winkel As Double, ByVal zaehneZahl As Double, ByVal zahnradModul As Double) As Double

        Dim winkelFaktor As Double = (winkel / 90) + 1

        If winkelFaktor = 0 Then
            Throw New DivideByZeroException("Der Cosinus des eingegebenen Winkels würde zu einer Division durch 0 führen!")
        End If

        ' Teeth times module (mm), over the cosine of the angle, divided by 1000 into metres and
        ' returned in the calculation unit of length. 20 teeth, module 2 and angle 0 give 0.04 m.
        Return ((zaehneZahl * zahnradModul) / (1000 * (Math.Cos(winkel * GradBogenlaengeFaktor)))) / KalkFaktor(Maß.Länge)

    End Function

	Public Function BerechneTeilungsRechnerDurchmesser(ByVal zaehneZahl As Double, ByVal zahnAbstand As Double) As Double
		' The circumference z·p divided by π. 20 teeth with pitch 6.2832 give about 40.
		Return zaehneZahl * zahnAbstand / Math.PI
	End Function

    Public Function BerechneBogenmass(ByVal durchmesser As Double, ByVal verdrehspiel As Double) As Double
        ' Arc on radius d/2 for an angle in degrees. Diameter 100 and 1° give about 0.8727.
        Return (Math.PI * durchmesser * verdrehspiel / 360)
    End Function

    Public Function BerechneVerdrehspiel(ByVal bogenmass As Double, ByVal durchmesser As Double) As Double
        ' Returns the angle in arc minutes, which is BerechneBogenmass reversed and multiplied by
        ' 60. An arc of 0.8727 on diameter 100 gives about 60.
        Return (bogenmass * 180 * 2 * Sechzig / (Math.PI * durchmesser))
    End Function

    Public Function BerechneWinkelRechnerSiInEbenenWinkel(ByVal siWinkel As Double) As Int64()

        ' Uses floor, not truncation, so −0.5 becomes −1° with 30 minutes added. Only the degree
        ' part carries the sign.
        Dim grad As Int64 = CLng(Math.Floor(siWinkel))
        siWinkel -= grad

        Dim minuten As Int64 = CLng(Math.Floor(siWinkel * Sechzig))
        siWinkel -= minuten / Sechzig

        ' Rounded with CLng rather than floored. 10.7525 gives 10°, 45' and 9".
        Dim sekunden As Int64 = CLng(siWinkel * (Sechzig * Sechzig))

        Return New Int64() {grad, minuten, sekunden}
    End Function

    Public Function BerechneWinkelRechnerEbenerWinkelInSi(ByVal grad As Double, ByVal minuten As Double, ByVal sekunden As Double) As Double
        ' 10° 45' 9" gives 10 + 0.75 + 0.0025 = 10.7525.
        Return grad + minuten / Sechzig + sekunden / (Sechzig * Sechzig)
    End Function

    Public Function BerechneWinkelAusSteigung(ByVal steigungProzent As Double) As Double
        ' Converts a percent grade to degrees: 100 % gives 45°.
        Return Math.Atan(steigungProzent / 100) * 180 / Math.PI
    End Function

    Public Function BerechneZentripetalkraft(geschwindigkeit As Double, radius As Double, ParamArray massen As Double()) As Double
        ' An empty mass list gives 0. Radius 0 gives Infinity, or NaN when the mass sum is 0,
        ' rather than an exception.
        Return massen.Sum() * geschwindigkeit ^ 2 / radius
    End Function

End Module
End Namespace
