' AppLast bundles the values of one application load as plain auto-properties, with no logic of
' its own: Dynamik, time-point data, maxima, times, cycles, Ka, the Ritzel and Rad calculations
' and stiffness. Betriebsdaten holds the operating-duration input and derives whichever of
' duration or cycle count was not entered, treating gesamtzeit as the time per cycle.
Imports Nova.Tools.Constants
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
Imports NORROVIO.DriveControl.Repositories

Namespace Regelstrecke.Last.AppLast
    Public Class AppLast

        Public Property Dynamik() As Dynamik.Dynamik

        Public Property Angriffspunkt() As Double

        Public Property ZeitPunkteData() As ZeitPunktDataStructure()

        Public Property Abs_n_max() As Double

        Public Property Abs_nv_MU0_max() As Double

        Public Property TotalZeit() As Double

        Public Property AnzahlLastZyklen() As Double


        Public Property GesamtZeit() As Double


        Public Property Betriebsdauer() As Double


        Public Property AnwendungsFaktorKa() As Double


        Public Property RitzelKalkulation() As DriveControl.Ritzelzahnstange.RitzelKalkulation

        Public Property FensaniaRitzelVerwenden() As Boolean


        Public Property RitzelZahnstanged0() As Double

        Public Property RadKalkulation() As DriveControl.Fahrantrieb.RadKalkulation


        Public Property FensaniaRadVerwenden() As Boolean


        Public Property Steifigkeit() As Double

    End Class

    Public Class Betriebsdaten
        Public Property BetriebsDauerEingabeTyp() As BetriebsdauerEingabeTyp
        Public Property Betriebsdauer() As Double
        Public Property AnzahlZyklen() As Long
        Public Property AnwendungsFaktorKa() As Double
        Public Property Einschaltdauer() As Integer

        ''' <summary>
        ''' BetriebsDauerEingabeTyp says which value was entered; the other one is derived from
        ''' gesamtzeit and overwritten.
        ''' </summary>
        Public Sub BerechneBetriebsDauerDaten(ByVal gesamtzeit As Double)
            ' A gesamtzeit of 0 leaves both values unchanged instead of dividing by zero, and any
            ' other input type also changes nothing.
            If Not gesamtzeit.Equals(0) Then
                Select Case BetriebsDauerEingabeTyp
                    ' CLng rounds to the nearest whole number, with ties to even: 3600/12 gives
                    ' 300, and 3600/7 ≈ 514.3 gives 514.
                    Case BetriebsdauerEingabeTyp.BetriebZeit : AnzahlZyklen = CLng(Betriebsdauer / gesamtzeit)
                    ' 300 cycles of 12 give 3600; the Long count is widened to Double for the
                    ' product.
                    Case BetriebsdauerEingabeTyp.AnzahlZyklen : Betriebsdauer = AnzahlZyklen * gesamtzeit
                End Select
            End If
        End Sub
    End Class
End Namespace
