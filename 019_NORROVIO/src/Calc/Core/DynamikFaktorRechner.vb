Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast

Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Dynamikfaktor des Abtriebsmoments aus der Torsionsschwingung der Last gegen den Antrieb:
    ''' die Steifigkeiten von Getriebe (cT2_Dynamik in Nm/arcmin), Übertragungselement und
    ''' Applikation liegen in Reihe (0 zählt als starr); mit der Last J_L (am Abtrieb) und dem Antrieb
    ''' J_A = (J1 des Getriebes + J Motor)·i² ist ω0 = √(c·(1/J_L + 1/J_A)), f0 = ω0/2π. Ein Sprung
    ''' des Beschleunigungsmoments ΔT schwingt mit der Überhöhung e^(−π·D/√(1−D²)) (D die Dämpfung
    ''' des Getriebes) über: Faktor = 1 + ΔT_max·J_A/(J_A + J_L)·e^(…)/T2max. Ohne Steifigkeit ist
    ''' der Faktor 1.
    ''' </summary>
    Public Class DynamikFaktorRechner

        Private ReadOnly m_Kern As KalkulationsKern
        Private m_Zeitpunkte As ZeitPunktDataStructure() = New ZeitPunktDataStructure() {}
        Private m_JMax As Double
        Private m_Uebersetzung As Double = 1
        Private m_cElement As Double
        Private m_cApplikation As Double

        Friend Sub New(kern As KalkulationsKern)
            m_Kern = kern
        End Sub

        Public Property Auslastungsfilter As Boolean

        Public ReadOnly Property Faktor As Double = 1

        ''' <summary>Eigenfrequenz in Hz.</summary>
        Public ReadOnly Property f0 As Double

        Public Sub InputLastprofilerData(zeitpunkte As ZeitPunktDataStructure(), jMax As Double, uebersetzung As Double, torsionssteifigkeit As Double, applikationSteifigkeit As Double)
            m_Zeitpunkte = If(zeitpunkte, New ZeitPunktDataStructure() {})
            m_JMax = jMax
            m_Uebersetzung = If(uebersetzung > 0, uebersetzung, 1)
            m_cElement = torsionssteifigkeit
            m_cApplikation = applikationSteifigkeit
        End Sub

        Public Sub CalcDynamikFaktor()
            _Faktor = 1
            _f0 = 0
            Dim getriebe = If(m_Kern.DrehmomentRechner.Getriebe, m_Kern.Regelstrecke.Getriebe)?.Getriebe
            ' Nm/arcmin in Nm/rad.
            Dim steifigkeiten = {If(getriebe Is Nothing, 0, getriebe.cT2_Dynamik * 3437.7467708), m_cElement * 3437.7467708, m_cApplikation * 3437.7467708}.Where(Function(x) x > 0).ToArray()
            If steifigkeiten.Length = 0 OrElse m_JMax <= 0 OrElse m_Zeitpunkte.Length = 0 Then Return
            Dim c = 1 / steifigkeiten.Sum(Function(x) 1 / x)
            Dim i = If(getriebe Is Nothing OrElse getriebe.Uebersetzung = 0, 1, getriebe.Uebersetzung)
            Dim jAntrieb = ((If(getriebe?.J1_Dynamik, 0) + If(m_Kern.Regelstrecke.Motor?.Massenträgheitsmoment, 0)) / 10000) * i ^ 2
            Dim kehrwert = 1 / m_JMax + If(jAntrieb > 0, 1 / jAntrieb, 0)
            _f0 = Math.Sqrt(c * kehrwert) / (2 * Math.PI)
            Dim daempfung = Math.Min(If(getriebe?.Daempfung_Dynamik, 0), 0.99)
            Dim ueberhoehung = Math.Exp(-Math.PI * daempfung / Math.Sqrt(1 - daempfung ^ 2))
            Dim anteil = If(jAntrieb > 0, jAntrieb / (jAntrieb + m_JMax), 1)
            Dim sprung As Double = 0
            For k = 1 To m_Zeitpunkte.Length - 1
                If m_Zeitpunkte(k).segment <> m_Zeitpunkte(k - 1).segment Then
                    sprung = Math.Max(sprung, Math.Abs(m_Zeitpunkte(k).J * m_Zeitpunkte(k).alpha - m_Zeitpunkte(k - 1).J * m_Zeitpunkte(k - 1).alpha))
                End If
            Next
            Dim tMax = m_Zeitpunkte.Max(Function(p) Math.Abs(p.Tp))
            If tMax > 0 Then _Faktor = 1 + sprung * anteil * ueberhoehung / tMax
        End Sub

    End Class

End Namespace
