Imports NORROVIO.Calc.Core.Werte
Imports NORROVIO.Calc.Ergebnisse
Imports Maß = NORROVIO.DriveControl.Einheiten.Maß
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports Meldung = NORROVIO.DriveControl.Regelstrecke.Meldungen.Meldung
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren

Namespace NORROVIO.Calc.Core

    ''' <summary>
    ''' Kern der Berechnung einer Regelstrecke: hält die Regelstrecke, die Teilrechner für
    ''' Lagerlebensdauer und Wellenfestigkeit und die Ergebnisse. DoNewCalculation führt die
    ''' Zeitpunkte der Last (an der Lastwelle) über Übertragungselement Getriebe-Last, Getriebe,
    ''' Übertragungselement Motor-Getriebe bis hinter den Motor und füllt Messuhren, Ergebnisse,
    ''' J2Max und ApplikationDefiniert.
    ''' Messpunkte: 1 vor der Last, 2 Getriebeabtrieb, 3 Getriebeantrieb, 4 Motorwelle, 5 hinter dem
    ''' Motor (mit dessen Massenträgheit). Drehzahlen in 1/min, Momente in Nm, Massenträgheiten
    ''' intern in kgm².
    ''' </summary>
    Public Class KalkulationsKern
        Implements DriveControl.IMeldungenProvider

        ''' <summary>
        ''' Mittelwerte eines Lastsegments, wie sie die Lager- und Festigkeitsrechner übernehmen
        ''' (am Getriebeabtrieb).
        ''' </summary>
        Public Structure sSegmentMittelWerte
            ''' <summary>Dauer des Segments in s</summary>
            Public Zeit As Double
            Public MittlereDrehzahl As Double
            Public MittleresDrehmoment As Double
            Public MittlereRadialkraft As Double
            Public MittlereAxialkraft As Double
        End Structure

        ''' <summary>Größte Lebensdauer, bis zu der gerechnet und angezeigt wird, in h.</summary>
        Public Const MaxLebensdauer As Double = 100000

        ''' <summary>
        ''' Größtes Moment je Messpunkt 1 bis 5 (Index 0 bleibt frei), in Nm.
        ''' </summary>
        Public m_TMmax(5) As Double

        Private ReadOnly m_ExpertenModus As Boolean
        Private m_Messpunkte As ZeitPunktDataStructure()()
        Private m_Motorrechner As MotorRechner

        Public Sub New(regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke, expertenModus As Boolean)
            Me.Regelstrecke = regelstrecke
            m_ExpertenModus = expertenModus
            Lebensdauerrechner = New LagerLebensdauerRechner(regelstrecke, expertenModus)
            FestigkeitsrechnerDIN = New FestigkeitsRechnerDIN(regelstrecke)
            FestigkeitsrechnerFKM = New FestigkeitsRechnerFKM(regelstrecke)
            DrehmomentRechner = New DrehmomentRechner(Me)
            DynamikFaktorRechner = New DynamikFaktorRechner(Me)
            UmgebungsRechner = New UmgebungsRechner
        End Sub

        Public ReadOnly Property Regelstrecke As NORROVIO.DriveControl.Regelstrecke.Regelstrecke

        Public ReadOnly Property Lebensdauerrechner As LagerLebensdauerRechner

        Public ReadOnly Property FestigkeitsrechnerDIN As FestigkeitsRechnerDIN

        Public ReadOnly Property FestigkeitsrechnerFKM As FestigkeitsRechnerFKM

        Public ReadOnly Property DrehmomentRechner As DrehmomentRechner

        Public ReadOnly Property DynamikFaktorRechner As DynamikFaktorRechner

        Public ReadOnly Property UmgebungsRechner As UmgebungsRechner

        ''' <summary>
        ''' Der Motorrechner der letzten Berechnung (für den Motor der Regelstrecke).
        ''' </summary>
        Public ReadOnly Property MotorRechner As MotorRechner
            Get
                If m_Motorrechner Is Nothing Then m_Motorrechner = GetNewMotorRechner()
                Return m_Motorrechner
            End Get
        End Property

        ''' <summary>
        ''' Nothing until a calculation has run.
        ''' </summary>
        Public Property Ergebnisse As Global.NORROVIO.Calc.Ergebnisse.Ergebnisse

        ''' <summary>
        ''' Größtes Lastträgheitsmoment des Lastspiels an der Lastwelle in kgm².
        ''' </summary>
        Public Property J2Max As Double

        ''' <summary>
        ''' True, sobald die Berechnung ein Lastspiel mit einer Dauer vorgefunden hat.
        ''' </summary>
        Public Property ApplikationDefiniert As Boolean

#Region "Triebstrang"

        Private ReadOnly Property GetriebeEntity As Getriebe
            Get
                Return Regelstrecke.Getriebe?.Getriebe
            End Get
        End Property

        Private Shared Function Untersetzung(element As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement) As Double
            If element Is Nothing OrElse element.CalcI = 0 Then Return 1
            Return element.CalcI
        End Function

        ''' <summary>Wirkungsgrad als Faktor aus einer Angabe in %; 0 zählt als verlustfrei.</summary>
        Private Shared Function Faktor(prozent As Double) As Double
            Return If(prozent > 0, prozent / 100, 1)
        End Function

        ''' <summary>
        ''' Moment an der Antriebsseite einer Stufe mit Übersetzung i und Wirkungsgrad η für das
        ''' Moment t an der Abtriebsseite bei Drehzahl n: treibend t/(i·η), rückspeisend (Moment und
        ''' Drehzahl gegensinnig) t·η/i; dazu das Reibmoment tr in Drehrichtung.
        ''' </summary>
        Public Shared Function Reduziere(t As Double, n As Double, i As Double, eta As Double, Optional tr As Double = 0) As Double
            Dim treibend = t * n >= 0
            Dim result = If(treibend, t / (i * eta), t * eta / i)
            If tr = 0 Then Return result
            Dim richtung = If(n = 0, t, n)
            ' Ohne bestimmte Drehrichtung (NaN, etwa bei einem Ritzel ohne Durchmesser) bleibt das
            ' Reibmoment unbestimmt.
            Return result + If(Double.IsNaN(richtung), Double.NaN, tr * Math.Sign(richtung))
        End Function

        ''' <summary>
        ''' Die Zeitpunkte der Last an den fünf Messpunkten (Index 1 bis 5; Tp ist dort das ganze
        ''' Moment einschließlich Beschleunigung, J die auf den Punkt reduzierte Massenträgheit).
        ''' </summary>
        Private Function BerechneMesspunkte(punkte As ZeitPunktDataStructure(), mitMotor As Boolean) As ZeitPunktDataStructure()()
            Dim gl = Regelstrecke.VerbindungsElementGetriebeLast
            Dim mg = Regelstrecke.VerbindungsElementMotorGetriebe
            Dim iGL = Untersetzung(gl), etaGL = Faktor(If(gl?.CalcEta, 100)), trGL = If(gl?.CalcTr, 0)
            Dim iMG = Untersetzung(mg), etaMG = Faktor(If(mg?.CalcEta, 100)), trMG = If(mg?.CalcTr, 0)
            Dim g = GetriebeEntity
            Dim iG = If(g Is Nothing OrElse g.Uebersetzung = 0, 1, g.Uebersetzung)
            Dim etaG = If(g Is Nothing, 1, Faktor(g.Wirkungsgrad))
            Dim jG = If(g Is Nothing, 0, BerechneMassenträgheit(g, Regelstrecke.Motor, Regelstrecke.SonderAbtriebswelle) / 10000)
            Dim jMotor = If(mitMotor AndAlso Regelstrecke.Motor IsNot Nothing, Regelstrecke.Motor.Massenträgheitsmoment / 10000, 0)
            ' Die Verbindungselemente halten ihre Massenträgheit in kgcm².
            Dim jGL1 = If(gl?.CalcJ1, 0) / 10000, jGL2 = If(gl?.CalcJ2, 0) / 10000
            Dim jMG1 = If(mg?.CalcJ1, 0) / 10000, jMG2 = If(mg?.CalcJ2, 0) / 10000
            Dim result(5)() As ZeitPunktDataStructure
            For m = 1 To 5
                result(m) = New ZeitPunktDataStructure(punkte.Length - 1) {}
            Next
            For k = 0 To punkte.Length - 1
                Dim p = punkte(k)
                Dim p1 = p
                p1.J = p.J + jGL2
                p1.Tp = p.Tp + p1.J * p.alpha
                result(1)(k) = p1
                Dim p2 = p
                p2.n = p.n * iGL : p2.alpha = p.alpha * iGL
                p2.J = p1.J / iGL ^ 2 + jGL1
                p2.Tp = Reduziere(p1.Tp, p.n, iGL, etaGL, trGL) + jGL1 * p2.alpha
                result(2)(k) = p2
                Dim p3 = p2
                p3.n = p2.n * iG : p3.alpha = p2.alpha * iG
                p3.J = p2.J / iG ^ 2 + jG
                p3.Tp = Reduziere(p2.Tp, p2.n, iG, etaG) + jG * p3.alpha
                result(3)(k) = p3
                Dim p4 = p3
                p4.n = p3.n * iMG : p4.alpha = p3.alpha * iMG
                p4.J = (p3.J + jMG2) / iMG ^ 2 + jMG1
                p4.Tp = Reduziere(p3.Tp + jMG2 * p3.alpha, p3.n, iMG, etaMG, trMG) + jMG1 * p4.alpha
                result(4)(k) = p4
                Dim p5 = p4
                p5.Tp = p4.Tp + jMotor * p4.alpha
                p5.J = p4.J + jMotor
                result(5)(k) = p5
            Next
            Return result
        End Function

        ''' <summary>
        ''' Die Zeitpunkte am Getriebeabtrieb (Messuhr 2) zu den Zeitpunkten der Last.
        ''' </summary>
        Public Function GetZeitpunkteMessuhr2(zeitPunkte As ZeitPunktDataStructure()) As ZeitPunktDataStructure()
            Return BerechneMesspunkte(If(zeitPunkte, New ZeitPunktDataStructure() {}), True)(2)
        End Function

        ''' <summary>Größte auf den Getriebeabtrieb reduzierte Massenträgheit der Last in kgm².</summary>
        Public ReadOnly Property Messuhr2Jmax As Double
            Get
                Return Messpunkt(2).Select(Function(p) p.J).DefaultIfEmpty(0).Max()
            End Get
        End Property

        ''' <summary>Übersetzung von der Last bis zum Getriebeabtrieb.</summary>
        Public ReadOnly Property Messuhr2Uebersetzung As Double
            Get
                Return Untersetzung(Regelstrecke.VerbindungsElementGetriebeLast)
            End Get
        End Property

        ''' <summary>Torsionssteifigkeit des Übertragungselements Getriebe-Last (0: starr).</summary>
        Public ReadOnly Property UebertragungselementTorsionssteifigkeit As Double
            Get
                Dim element = Regelstrecke.VerbindungsElementGetriebeLast
                Dim steifigkeit = TryCast(element, DriveControl.Regelstrecke.Verbindungselemente.Wellenkupplung)?.C
                If steifigkeit Is Nothing Then steifigkeit = TryCast(element, DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle)?.C
                Return If(steifigkeit, 0)
            End Get
        End Property

        ''' <summary>Steifigkeit der Applikation, wie sie die Last mitgibt (0: starr).</summary>
        Public ReadOnly Property ApplikationSteifigkeit As Double
            Get
                Return Regelstrecke.AppLast.Steifigkeit
            End Get
        End Property

        Private Function Messpunkt(index As Integer) As ZeitPunktDataStructure()
            If m_Messpunkte Is Nothing Then m_Messpunkte = BerechneMesspunkte(If(Regelstrecke.AppLast.ZeitPunkteData, New ZeitPunktDataStructure() {}), True)
            Return m_Messpunkte(index)
        End Function

#End Region

#Region "Mittelwerte"

        ''' <summary>
        ''' Mittel über das Lastspiel: die Punkte eines Segments werden paarweise als Trapez über ihre
        ''' Dauer gewichtet, mit Drehzahlgewichtung zusätzlich mit dem mittleren Betrag der Drehzahl:
        ''' (Σ |wert|^p·Δt·w / Σ Δt·w)^(1/p).
        ''' </summary>
        Friend Shared Function Mittel(punkte As ZeitPunktDataStructure(), wert As Func(Of ZeitPunktDataStructure, Double), potenz As Double, drehzahlGewichtet As Boolean) As Double
            Dim rechner As New MittelwertRechner(potenz)
            For k = 1 To punkte.Length - 1
                Dim a = punkte(k - 1), b = punkte(k)
                If a.segment <> b.segment Then Continue For
                Dim dt = b.t - a.t
                If dt <= 0 Then Continue For
                Dim gewicht = dt * If(drehzahlGewichtet, (Math.Abs(a.n) + Math.Abs(b.n)) / 2, 1)
                ' Der Mittelwert der Potenzen über das Teilstück (Trapez der Potenzen).
                Dim mittelPotenz = (Math.Abs(wert(a)) ^ potenz + Math.Abs(wert(b)) ^ potenz) / 2
                rechner.Add(mittelPotenz ^ (1 / potenz), gewicht)
            Next
            If drehzahlGewichtet Then Return rechner.Mittelwert
            ' Zeitmittel über die ganze Zyklusdauer, Stillstand eingeschlossen.
            Dim dauer = Zyklusdauer(punkte)
            If dauer <= 0 Then Return 0
            Return (rechner.Mittelwert ^ potenz * rechner.NennerSummeWert / dauer) ^ (1 / potenz)
        End Function

        Friend Shared Function Zyklusdauer(punkte As ZeitPunktDataStructure()) As Double
            If punkte.Length = 0 Then Return 0
            Return punkte(punkte.Length - 1).t - punkte(0).t
        End Function

        ''' <summary>
        ''' Die Mittelwerte je Segment am Getriebeabtrieb, für Lager- und Festigkeitsrechner.
        ''' </summary>
        Private Function SegmentMittelwerte(punkte As ZeitPunktDataStructure()) As sSegmentMittelWerte()
            Return punkte.GroupBy(Function(p) p.segment).Select(
                Function(gruppe)
                    Dim seg = gruppe.ToArray()
                    Dim dauer = seg(seg.Length - 1).t - seg(0).t
                    Return New sSegmentMittelWerte With {
                        .Zeit = dauer,
                        .MittlereDrehzahl = seg.Average(Function(p) Math.Abs(p.n)),
                        .MittleresDrehmoment = seg.Average(Function(p) Math.Abs(p.Tp)),
                        .MittlereRadialkraft = seg.Average(Function(p) Math.Abs(p.Fr)),
                        .MittlereAxialkraft = seg.Average(Function(p) Math.Abs(p.Fa))}
                End Function).Where(Function(s) s.Zeit > 0).ToArray()
        End Function

#End Region

#Region "Berechnung"

        ''' <summary>
        ''' Rechnet die Regelstrecke mit der Last ihrer AppLast: Messuhren, Mittelwerte,
        ''' Auslastungen von Getriebe und Motor, Dynamikfaktor, Lebensdauer der Abtriebslager
        ''' (ISO 281) und Wellenfestigkeit, soweit die Daten dafür da sind.
        ''' </summary>
        Public Sub DoNewCalculation(motorTraceModus As Boolean)
            m_Messpunkte = Nothing
            m_Motorrechner = Nothing
            Dim punkte = If(Regelstrecke.AppLast.ZeitPunkteData, New ZeitPunktDataStructure() {})
            ApplikationDefiniert = Zyklusdauer(punkte) > 0
            J2Max = If(punkte.Length = 0, 0, punkte.Max(Function(p) p.J))
            For m = 1 To 5
                m_TMmax(m) = Messpunkt(m).Select(Function(p) Math.Abs(p.Tp)).DefaultIfEmpty(0).Max()
            Next
            Dim abtrieb = Messpunkt(2)

            DynamikFaktorRechner.Auslastungsfilter = False
            DynamikFaktorRechner.InputLastprofilerData(abtrieb, Messuhr2Jmax, Messuhr2Uebersetzung, UebertragungselementTorsionssteifigkeit, ApplikationSteifigkeit)
            DynamikFaktorRechner.CalcDynamikFaktor()

            DrehmomentRechner.Getriebe = Regelstrecke.Getriebe
            DrehmomentRechner.Auslastungsfilter = False
            DrehmomentRechner.InputLastprofilerData(abtrieb, GetMaxLebensdauer(), DynamikFaktorRechner.Faktor)
            DrehmomentRechner.ZyklusIntervalleErzeugen()
            DrehmomentRechner.GetriebeDatenEinlesen()
            DrehmomentRechner.CalcGetriebeAuslastung()

            Dim segmente = SegmentMittelwerte(abtrieb)
            Lebensdauerrechner.ResetValues()
            Lebensdauerrechner.Getriebe = Regelstrecke.Getriebe
            Lebensdauerrechner.InputLastprofilerData(segmente, Mittel(abtrieb, Function(p) p.n, 1, False), Mittel(Messpunkt(3), Function(p) p.n, 1, False), DynamikFaktorRechner.Faktor)
            If Regelstrecke.Getriebe IsNot Nothing Then Lebensdauerrechner.BerechneLebensdauer()

            Ergebnisse = New Global.NORROVIO.Calc.Ergebnisse.Ergebnisse With {
                .Werte = New Berechnungsergebnisse,
                .Messuhr0 = ErstelleMessuhr0(punkte),
                .Messuhren = Enumerable.Range(1, 5).Select(Function(m) ErstelleMessuhr(m)).ToList(),
                .Produktschlüssel = Regelstrecke.Getriebe?.ProductKey()}
            BerechneWellenfestigkeit(segmente, abtrieb)
            FuelleErgebnisse(punkte)
        End Sub

        ''' <summary>
        ''' Wellenfestigkeit nach DIN 743 und FKM mit der Last am Getriebeabtrieb.
        ''' </summary>
        Private Sub BerechneWellenfestigkeit(segmente As sSegmentMittelWerte(), abtrieb As ZeitPunktDataStructure())
            Dim k = DynamikFaktorRechner.Faktor
            Dim frMax = abtrieb.Select(Function(p) Math.Abs(p.Fr)).DefaultIfEmpty(0).Max()
            Dim faMax = abtrieb.Select(Function(p) Math.Abs(p.Fa)).DefaultIfEmpty(0).Max()
            Dim wechsel = CLng(Lastwechsel(abtrieb))
            Dim dauer = Zyklusdauer(abtrieb)
            Dim zyklen = If(dauer > 0, CLng(Math.Min(Regelstrecke.AppLast.Betriebsdauer / dauer, Long.MaxValue / 2)), 0L)
            FestigkeitsrechnerDIN.Getriebe = Regelstrecke.Getriebe
            FestigkeitsrechnerDIN.InputLastprofilerData(segmente, frMax, Mittel(abtrieb, Function(p) p.Fr, 10 / 3, True), faMax, Mittel(abtrieb, Function(p) p.Fa, 10 / 3, True), 1, wechsel, zyklen,
                m_TMmax(2), Mittel(abtrieb, Function(p) p.Tp, 10 / 3, True), Mittel(abtrieb, Function(p) p.n, 1, False), Mittel(Messpunkt(3), Function(p) p.n, 1, False), Ergebnisse.Messuhr0.Ed.Wert, k)
            FestigkeitsrechnerFKM.Getriebe = Regelstrecke.Getriebe
            FestigkeitsrechnerFKM.InputLastprofilerData(segmente, frMax, faMax, m_TMmax(2), wechsel, k)
            If Regelstrecke.Getriebe Is Nothing Then Return
            FestigkeitsrechnerDIN.BerechneFestigkeit()
            FestigkeitsrechnerFKM.BerechneFestigkeit()
        End Sub

        ''' <summary>
        ''' Thermik mit dem UmgebungsRechner: mittlere Verlustleistung aus dem Verlustmoment Tv(n1, T2)
        ''' über das Lastspiel, erwartete Getriebetemperatur ϑU + Pv/QL mit dem Wärmeleitwert QL der
        ''' Baureihe, thermische Sicherheit (ϑzul − ϑU)/(ϑ − ϑU) mit ϑzul = TemperaturGetriebe und die
        ''' Schmierstoffgebrauchsdauer bei ϑ in °C. Ohne Leitwert bleibt die Thermik leer.
        ''' </summary>
        Private Sub FuelleThermik(w As Berechnungsergebnisse)
            Dim umgebung = Regelstrecke.Umgebung
            If umgebung Is Nothing Then Return
            UmgebungsRechner.ReadGetriebe(Regelstrecke.Getriebe)
            UmgebungsRechner.ReadUmgebung(umgebung)
            Dim leitwert = Regelstrecke.Getriebe.Verluste.QL
            If leitwert <= 0 Then Return
            Dim verlust = Messpunkt(3).Zip(Messpunkt(2), Function(an, ab) New ZeitPunktDataStructure With {.segment = an.segment, .t = an.t,
                .Tp = UmgebungsRechner.BerechneVerlustmoment_Tv(Math.Abs(an.n), Math.Abs(ab.Tp)) * Math.Abs(an.n) * Math.PI / 30}).ToArray()
            Dim temperatur = umgebung.TemperaturUmgebung + Mittel(verlust, Function(p) p.Tp, 1, False) / leitwert
            Dim erwaermung = temperatur - umgebung.TemperaturUmgebung
            Dim sicherheit = If(erwaermung > 0, (umgebung.TemperaturGetriebe - umgebung.TemperaturUmgebung) / erwaermung, 0)
            Dim TH = KalkulationsErgebnisItemGruppe.Thermik, GR = KalkulationsErgebnisItemGruppe.Getriebe
            w.ErwarteteGetriebetemperatur = Item(TH, KalkulationsErgebnisKey.ThermikErwarteteGetriebetemperatur, temperatur, Maß.Temperatur)
            w.Schmierstoffgebrauchsdauer1 = Item(TH, KalkulationsErgebnisKey.ThermikSchmierstoffgebrauchsdauer1, Regelstrecke.Getriebe.Calc_LhOil_Untergrenze(temperatur - 273.15) * 3600, Maß.Lebensdauer)
            w.Schmierstoffgebrauchsdauer2 = Item(TH, KalkulationsErgebnisKey.ThermikSchmierstoffgebrauchsdauer2, Regelstrecke.Getriebe.Calc_LhOil_Obergrenze(temperatur - 273.15) * 3600, Maß.Lebensdauer)
            If sicherheit > 0 Then
                w.ThermischeSicherheit = Item(GR, KalkulationsErgebnisKey.GetriebeThermischeSicherheit, sicherheit, Maß.Wirkungsgrad)
                w.ThermischeAuslastung = Item(GR, KalkulationsErgebnisKey.GetriebeThermischeAuslastung, 1 / sicherheit, Maß.Wirkungsgrad, 100 / sicherheit)
            End If
        End Sub

        ''' <summary>
        ''' Die Wellensicherheiten: dynamisch und statisch das Kleinere aus DIN 743 und FKM, je Kerbe
        ''' nach DIN mit den Auslastungen beider Verfahren; die Passfedersicherheit nach DIN.
        ''' </summary>
        Private Sub FuelleWellenfestigkeit(w As Berechnungsergebnisse)
            Dim din = FestigkeitsrechnerDIN, fkm = FestigkeitsrechnerFKM
            Dim kleinste = Function(a As Double, b As Double) If(a > 0 AndAlso b > 0, Math.Min(a, b), Math.Max(a, b))
            Dim sd = kleinste(din.Sd, fkm.Sd), sf = kleinste(din.Sf, fkm.Sf)
            Dim GR = KalkulationsErgebnisItemGruppe.Getriebe, DW = KalkulationsErgebnisItemGruppe.DynamischeWellensicherheit, SW = KalkulationsErgebnisItemGruppe.StatischeWellensicherheit
            Dim prozent = Function(s As Double) FestigkeitsRechnerDIN.Kehrwert(s) * 100
            If sd > 0 Then
                w.DynamischeWellensicherheit = Item(GR, KalkulationsErgebnisKey.GetriebeDynWellensicherheit, sd, Maß.Wirkungsgrad)
                w.DynamischeWellenauslastung = Item(GR, KalkulationsErgebnisKey.GetriebeDynWellenauslastung, prozent(sd) / 100, Maß.Wirkungsgrad, prozent(sd))
                w.DynamischeWellenauslastungAd1 = Item(DW, KalkulationsErgebnisKey.DynamischeWellensicherheitDynWellenauslastung1, din.Ad1, Maß.Wirkungsgrad, din.Ad1 * 100)
                w.DynamischeWellenauslastungAd2 = Item(DW, KalkulationsErgebnisKey.DynamischeWellensicherheitDynWellenauslastung2, din.Ad2, Maß.Wirkungsgrad, din.Ad2 * 100)
                w.DynamischeWellenauslastungAd3 = Item(DW, KalkulationsErgebnisKey.DynamischeWellensicherheitDynWellenauslastung3, din.Ad3, Maß.Wirkungsgrad, din.Ad3 * 100)
                w.DynamischeWellenauslastungAd1DIN = Item(DW, KalkulationsErgebnisKey.DynamischeWellensicherheitDynWellenauslastung1DIN, din.Ad1, Maß.Wirkungsgrad, din.Ad1 * 100)
                w.DynamischeWellenauslastungAd1FKM = Item(DW, KalkulationsErgebnisKey.DynamischeWellensicherheitDynWellenauslastung1FKM, prozent(fkm.Sd) / 100, Maß.Wirkungsgrad, prozent(fkm.Sd))
            End If
            If sf > 0 Then
                w.StatischeWellensicherheit = Item(GR, KalkulationsErgebnisKey.GetriebeStatWellensicherheit, sf, Maß.Wirkungsgrad)
                w.StatischeWellenauslastung = Item(GR, KalkulationsErgebnisKey.GetriebeStatWellenauslastung, prozent(sf) / 100, Maß.Wirkungsgrad, prozent(sf))
                w.StatischeWellenauslastungAf1 = Item(SW, KalkulationsErgebnisKey.StatischeWellensicherheitStatWellenauslastung1, din.Af1, Maß.Wirkungsgrad, din.Af1 * 100)
                w.StatischeWellenauslastungAf2 = Item(SW, KalkulationsErgebnisKey.StatischeWellensicherheitStatWellenauslastung2, din.Af2, Maß.Wirkungsgrad, din.Af2 * 100)
                w.StatischeWellenauslastungAf3 = Item(SW, KalkulationsErgebnisKey.StatischeWellensicherheitStatWellenauslastung3, din.Af3, Maß.Wirkungsgrad, din.Af3 * 100)
            End If
            If din.Sp > 0 Then
                w.SicherheitPassfeder = Item(GR, KalkulationsErgebnisKey.GetriebePassfederSicherheit, din.Sp, Maß.Wirkungsgrad)
                w.AuslastungPassfeder = Item(GR, KalkulationsErgebnisKey.GetriebePassfederAuslastung, prozent(din.Sp) / 100, Maß.Wirkungsgrad, prozent(din.Sp))
            End If
        End Sub

        Private Function ErstelleMessuhr(index As Integer) As Messuhr
            Dim punkte = Messpunkt(index)
            Dim jMotor = If(Regelstrecke.Motor Is Nothing, 0, Regelstrecke.Motor.Massenträgheitsmoment / 10000)
            Dim uebersetzung = Messpunkt(index).Select(Function(p) p.n).Zip(Messpunkt(1).Select(Function(p) p.n), Function(a, b) If(b = 0, Double.NaN, a / b)).FirstOrDefault(Function(x) Not Double.IsNaN(x))
            Dim parameter As New Messparameter With {
                .J = punkte.Select(Function(p) p.J).DefaultIfEmpty(0).Max() * 10000,
                .I = If(uebersetzung = 0, 1, uebersetzung),
                .Nmax = punkte.Select(Function(p) Math.Abs(p.n)).DefaultIfEmpty(0).Max(),
                .Nm = Mittel(punkte, Function(p) p.n, 1, False),
                .Tmax = m_TMmax(index),
                .Tm1 = Mittel(punkte, Function(p) p.Tp, 2, False),
                .Tm2 = Mittel(punkte, Function(p) p.Tp, 1, False),
                .Tm7 = Mittel(punkte, Function(p) p.Tp, 7, True),
                .Lambda = If(jMotor > 0, Messpunkt(4).Select(Function(p) p.J).DefaultIfEmpty(0).Max() / jMotor, 0),
                .Pmax = punkte.Select(Function(p) Math.Abs(p.Tp * p.n * Math.PI / 30)).DefaultIfEmpty(0).Max() / 1000,
                .Pm1 = Mittel(punkte, Function(p) p.Tp * p.n * Math.PI / 30, 1, False) / 1000}
            Return New Messuhr(CType(index, Messpunkt), parameter)
        End Function

        Private Function ErstelleMessuhr0(punkte As ZeitPunktDataStructure()) As Messuhr0
            Dim dauer = Zyklusdauer(punkte)
            Dim bewegt = Enumerable.Range(1, Math.Max(punkte.Length - 1, 0)).Where(Function(k) punkte(k).segment = punkte(k - 1).segment AndAlso (punkte(k).n <> 0 OrElse punkte(k - 1).n <> 0)).Sum(Function(k) punkte(k).t - punkte(k - 1).t)
            Dim linear = Regelstrecke.NORROVIOApps IsNot Nothing AndAlso Regelstrecke.NORROVIOApps.CurrentAppDefaults?.Bewegungstyp = DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear
            Dim parameter As New Messparameter0 With {
                .Tcyc = dauer,
                .Ed = If(dauer > 0, bewegt / dauer * 100, 0),
                .Nz = If(dauer > 0, 3600 / dauer, 0),
                .Vmax = Regelstrecke.AppLast.Abs_nv_MU0_max,
                .Amax = punkte.Select(Function(p) Math.Abs(If(linear, p.aL, p.alpha))).DefaultIfEmpty(0).Max()}
            Return New Messuhr0(parameter, If(linear, DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear, DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Rotation))
        End Function

        Private Shared Function Item(gruppe As KalkulationsErgebnisItemGruppe, name As String, wert As Double, massId As Maß, Optional auslastung As Double = 0, Optional kurzzeichen As String = "") As ErgebnisItem
            Return New ErgebnisItem With {.Wert = wert, .MassID = massId, .Auslastung = auslastung, .SprachCode = "Ergebnis_" & name,
                .Kurzzeichen = kurzzeichen, .SprachneutraleBezeichnung = name, .KalkulationsErgebnisKey = New KalkulationsErgebnisKey(gruppe, name)}
        End Function

        ''' <summary>Auslastung in % von wert gegen grenze; ohne Grenze 0.</summary>
        Private Shared Function Prozent(wert As Double, grenze As Double) As Double
            If grenze <= 0 Then Return 0
            Return Math.Abs(wert) / grenze * 100
        End Function

        Private Sub FuelleErgebnisse(punkte As ZeitPunktDataStructure())
            Dim w = Ergebnisse.Werte
            Dim m1 = Ergebnisse.Messuhren(0), m2 = Ergebnisse.Messuhren(1), m3 = Ergebnisse.Messuhren(2), m5 = Ergebnisse.Messuhren(4)
            Dim dg = DrehmomentRechner.DrehmomentGetriebe
            Dim g = GetriebeEntity
            Dim motor = Regelstrecke.Motor
            Dim k = DynamikFaktorRechner.Faktor
            Dim abtrieb = Messpunkt(2)
            Dim AP = KalkulationsErgebnisItemGruppe.Applikation, GR = KalkulationsErgebnisItemGruppe.Getriebe, MO = KalkulationsErgebnisItemGruppe.Motor

            w.Gesamtzeit = Item(AP, KalkulationsErgebnisKey.ApplikationGesamtzeit, Regelstrecke.AppLast.TotalZeit, Maß.Zeit)
            w.Zykluszeit = Item(AP, KalkulationsErgebnisKey.ApplikationZykluszeit, Ergebnisse.Messuhr0.Tcyc.Wert, Maß.Zeit)
            w.Einschaltdauer = Item(AP, KalkulationsErgebnisKey.ApplikationEinschaltdauer, Ergebnisse.Messuhr0.Ed.Wert / 100, Maß.Wirkungsgrad)
            w.MaxDrehzahl = Item(AP, KalkulationsErgebnisKey.ApplikationMaxAntriebsdrehzahl, m1.Nmax.Wert, Maß.Drehzahl)
            w.MittlereDrehzahl = Item(AP, KalkulationsErgebnisKey.ApplikationMittlereDrehzahl, m1.Nm.Wert, Maß.Drehzahl)
            w.MaxDrehmoment = Item(AP, KalkulationsErgebnisKey.ApplikationMaxAbtriebsdrehmoment, m1.Tmax.Wert, Maß.Drehmoment)
            w.MittleresApplikationsDrehmoment = Item(AP, KalkulationsErgebnisKey.ApplikationMittleresDrehmoment, m1.Tm1.Wert, Maß.Drehmoment)

            w.MaxAbtriebsdrehzahl = Item(GR, KalkulationsErgebnisKey.GetriebeMaxAbtriebsdrehzahl, m2.Nmax.Wert, Maß.Drehzahl)
            w.MittlereAbtriebsdrehzahl = Item(GR, KalkulationsErgebnisKey.GetriebeMittlereAbtriebsdrehzahl, m2.Nm.Wert, Maß.Drehzahl)
            w.MaxAbtriebsdrehmoment = Item(GR, KalkulationsErgebnisKey.GetriebeMaxAbtriebsdrehmoment, m2.Tmax.Wert * k, Maß.Drehmoment, dg.A_TMax * 100)
            w.MittleresAbtriebsdrehmoment = Item(GR, KalkulationsErgebnisKey.GetriebeGewichtetesMittleresAbtriebsdrehmoment, m2.Tm7.Wert, Maß.Drehmoment, Prozent(m2.Tm7.Wert, dg.T2D))
            Dim frMax = abtrieb.Select(Function(p) Math.Abs(p.Fr)).DefaultIfEmpty(0).Max()
            Dim faMax = abtrieb.Select(Function(p) Math.Abs(p.Fa)).DefaultIfEmpty(0).Max()
            w.MaxRadialkraft = Item(GR, KalkulationsErgebnisKey.GetriebeMaxRadialkraft, frMax, Maß.Kraft, Prozent(frMax, If(g?.Frmax_Ab, 0)))
            w.MittlereRadialkraft = Item(GR, KalkulationsErgebnisKey.GetriebeMittlereRadialkraft, Mittel(abtrieb, Function(p) p.Fr, 3, True), Maß.Kraft)
            w.MaxAxialkraft = Item(GR, KalkulationsErgebnisKey.GetriebeMaxAxialkraft, faMax, Maß.Kraft, Prozent(faMax, If(g?.Famax_Ab, 0)))
            w.MittlereAxialkraft = Item(GR, KalkulationsErgebnisKey.GetriebeMittlereAxialkraft, Mittel(abtrieb, Function(p) p.Fa, 3, True), Maß.Kraft)
            w.MaxAntriebsDrehzahl = Item(MO, KalkulationsErgebnisKey.MotorMaxAntriebsdrehzahl, m5.Nmax.Wert, Maß.Drehzahl, dg.A_nMax * 100)
            w.MittlereAntriebsDrehzahl = Item(MO, KalkulationsErgebnisKey.MotorMittlereDrehzahl, m5.Nm.Wert, Maß.Drehzahl, Prozent(m3.Nm.Wert, dg.Kennfeld.n1D))
            w.MaxAntriebsdrehmoment = Item(MO, KalkulationsErgebnisKey.MotorMaxAbtriebsdrehmoment, m5.Tmax.Wert, Maß.Drehmoment, Prozent(m5.Tmax.Wert, If(motor?.Max_Drehmoment, 0)))
            w.MittleresAntriebsdrehmoment = Item(MO, KalkulationsErgebnisKey.MotorMittleresDrehmoment2, m5.Tm1.Wert, Maß.Drehmoment, Prozent(m5.Tm1.Wert, If(motor?.Nenndrehmoment, 0)))
            w.Lambda = Item(MO, KalkulationsErgebnisKey.MotorLambda, m5.Lambda.Wert, Maß.Dimensionslos, Prozent(m5.Lambda.Wert, Regelstrecke.LambdaMax))
            w.DynamikFaktor = Item(GR, KalkulationsErgebnisKey.GetriebeDynamikFaktor, k, Maß.Dimensionslos)
            w.Eigenfrequenz = Item(KalkulationsErgebnisItemGruppe.Zusatzinformationen, KalkulationsErgebnisKey.Eigenfrequenz, DynamikFaktorRechner.f0 * 60, Maß.Eigenfrequenz)
            w.LastwechselProZyklus = Item(KalkulationsErgebnisItemGruppe.Zusatzinformationen, KalkulationsErgebnisKey.LastwechselProZyklus, Lastwechsel(abtrieb), Maß.Dimensionslos)
            Dim ritzel = If(Regelstrecke.AppLast.FensaniaRitzelVerwenden, Regelstrecke.AppLast.RitzelKalkulation?.Ritzel, Nothing)
            If ritzel IsNot Nothing Then
                Dim RI = KalkulationsErgebnisItemGruppe.Ritzel, tMax = w.MaxAbtriebsdrehmoment.Wert
                Dim fv = RitzelRechner.GetMaxVorschubKraft(tMax, ritzel.Waelzkreisdurchmesser)
                w.RitzelMaxVorschubkraft = Item(RI, KalkulationsErgebnisKey.RitzelMaxVorschubkraft, fv, Maß.Kraft, Prozent(fv, RitzelRechner.GetMaxVorschubKraft(ritzel.Tmax_Ritzel, ritzel.Waelzkreisdurchmesser)))
                w.RitzelSicherheitSr = Item(RI, KalkulationsErgebnisKey.RitzelSicherheitRitzel, If(tMax > 0, ritzel.Tmax_Ritzel / tMax, 0), Maß.Dimensionslos)
                w.RitzelSicherheitSs = Item(RI, KalkulationsErgebnisKey.RitzelSicherheitSchnittstelle, If(tMax > 0, ritzel.Tmax_Schnittstelle / tMax, 0), Maß.Dimensionslos)
            End If

            ' Die Mittelwerte zeigt das Expertenfenster unter den Zusatzinformationen (wie Einheitensystem).
            Dim MA = KalkulationsErgebnisItemGruppe.Zusatzinformationen
            w.MittleresDrehmoment1 = Item(MA, KalkulationsErgebnisKey.MittleresAbtriebsmomentMittleresDrehmoment1, m2.Tm1.Wert, Maß.Drehmoment)
            w.MittleresDrehmoment2 = Item(MA, KalkulationsErgebnisKey.MittleresAbtriebsmomentMittleresDrehmoment2, m2.Tm2.Wert, Maß.Drehmoment)
            w.MittleresAbtriebsdrehmoment3 = Item(MA, KalkulationsErgebnisKey.MittleresAbtriebsmomentMittleresDrehmoment3, Mittel(abtrieb, Function(p) p.Tp, 3, True), Maß.Drehmoment)
            w.MittleresAbtriebsdrehmoment33 = Item(MA, KalkulationsErgebnisKey.MittleresAbtriebsmomentMittleresDrehmoment33, Mittel(abtrieb, Function(p) p.Tp, 10 / 3, True), Maß.Drehmoment)
            w.MittleresAbtriebsdrehmoment7 = Item(MA, KalkulationsErgebnisKey.MittleresAbtriebsmomentMittleresDrehmoment7, m2.Tm7.Wert, Maß.Drehmoment)

            If g IsNot Nothing Then
                Dim erforderlich = Regelstrecke.AppLast.Betriebsdauer / 3600
                Dim lebensdauer = Math.Min(GetriebeLebensdauer, If(dg.MinimalVerzahnungslebensdauer > 0, dg.MinimalVerzahnungslebensdauer, MaxLebensdauer))
                w.Lebensdauer = Item(GR, KalkulationsErgebnisKey.GetriebeLebensdauer, lebensdauer * 3600, Maß.Lebensdauer, GetLebensdauerAuslastung(lebensdauer, Regelstrecke.AppLast.Betriebsdauer) * 100)
                Dim lr = Lebensdauerrechner
                Dim LA = KalkulationsErgebnisItemGruppe.Abtriebswellenlagerung
                w.L10AbtriebswelleA = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerA_Lebensdauer, lr.mL10hA * 3600, Maß.Lebensdauer, GetLebensdauerAuslastung(lr.mL10hA, Regelstrecke.AppLast.Betriebsdauer) * 100)
                w.L10AbtriebswelleA_MittlereDrehzahl = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerA_MittlereDrehzahl, lr.mL10hA_MittlereDrehzahl, Maß.Drehzahl)
                w.L10AbtriebswelleA_MittlereRadialkraft = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerA_MittlereRadialkraft, lr.mL10hA_MittlereRadialkraft, Maß.Kraft)
                w.L10AbtriebswelleA_MittlereAxialkraft = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerA_MittlereAxialkraft, lr.mL10hA_MittlereAxialkraft, Maß.Kraft)
                w.L10AbtriebswelleA_S0 = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerA_S0, lr.mL10hA_S0, Maß.Dimensionslos, Prozent(lr.mL10hA_S0grenz, lr.mL10hA_S0))
                w.L10AbtriebswelleB = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerB_Lebensdauer, lr.mL10hB * 3600, Maß.Lebensdauer, GetLebensdauerAuslastung(lr.mL10hB, Regelstrecke.AppLast.Betriebsdauer) * 100)
                w.L10AbtriebswelleB_MittlereDrehzahl = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerB_MittlereDrehzahl, lr.mL10hB_MittlereDrehzahl, Maß.Drehzahl)
                w.L10AbtriebswelleB_MittlereRadialkraft = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerB_MittlereRadialkraft, lr.mL10hB_MittlereRadialkraft, Maß.Kraft)
                w.L10AbtriebswelleB_MittlereAxialkraft = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerB_MittlereAxialkraft, lr.mL10hB_MittlereAxialkraft, Maß.Kraft)
                w.L10AbtriebswelleB_S0 = Item(LA, KalkulationsErgebnisKey.AbtriebswellenlagerungLagerB_S0, lr.mL10hB_S0, Maß.Dimensionslos, Prozent(lr.mL10hB_S0grenz, lr.mL10hB_S0))
                Dim lagerAuslastung = GetLebensdauerAuslastung(lr.mL10h, Regelstrecke.AppLast.Betriebsdauer) * 100
                w.LagerAuslastung = Item(GR, KalkulationsErgebnisKey.GetriebeLagerAuslastung, lagerAuslastung / 100, Maß.Wirkungsgrad, lagerAuslastung)
                w.LagerSicherheit = Item(GR, KalkulationsErgebnisKey.GetriebeLagerSicherheit, If(erforderlich > 0, lr.mL10h / erforderlich, 0), Maß.Wirkungsgrad)
                w.Systemauslastung = Item(GR, KalkulationsErgebnisKey.GetriebeSystemauslastung, Systemauslastung() / 100, Maß.Wirkungsgrad, Systemauslastung())
                w.SystemSicherheit = Item(GR, KalkulationsErgebnisKey.GetriebeSystemsicherheit, If(Systemauslastung() > 0, 100 / Systemauslastung(), 0), Maß.Wirkungsgrad)
                FuelleWellenfestigkeit(w)
                FuelleThermik(w)
                Dim VZ = KalkulationsErgebnisItemGruppe.Verzahnung
                Dim stufe As DriveControl.Core.Werte.Verzahnungsstufe = Nothing
                If dg.Stufen.TryGetValue(DriveControl.Enums.Planetenstufe.PlanetenStufe1, stufe) Then w.VerzahnungPlanetenstufe1_Lebensdauer = Item(VZ, KalkulationsErgebnisKey.VerzahnungPlanetenstufe1_Lebensdauer, stufe.Lh * 3600, Maß.Lebensdauer, stufe.A_Lh * 100)
                If dg.Stufen.TryGetValue(DriveControl.Enums.Planetenstufe.PlanetenStufe2, stufe) Then w.VerzahnungPlanetenstufe2_Lebensdauer = Item(VZ, KalkulationsErgebnisKey.VerzahnungPlanetenstufe2_Lebensdauer, stufe.Lh * 3600, Maß.Lebensdauer, stufe.A_Lh * 100)
                If dg.Stufen.TryGetValue(DriveControl.Enums.Planetenstufe.PlanetenStufe3, stufe) Then w.VerzahnungPlanetenstufe3_Lebensdauer = Item(VZ, KalkulationsErgebnisKey.VerzahnungPlanetenstufe3_Lebensdauer, stufe.Lh * 3600, Maß.Lebensdauer, stufe.A_Lh * 100)
                If dg.Stufen.TryGetValue(DriveControl.Enums.Planetenstufe.WinkelStufe, stufe) Then w.VerzahnungWinkelstufe_Lebensdauer = Item(VZ, KalkulationsErgebnisKey.VerzahnungWinkelstufe_Lebensdauer, stufe.Lh * 3600, Maß.Lebensdauer, stufe.A_Lh * 100)
            End If
        End Sub

        ''' <summary>Anzahl der Vorzeichenwechsel des Abtriebsmoments im Lastspiel.</summary>
        Private Shared Function Lastwechsel(punkte As ZeitPunktDataStructure()) As Double
            Dim vorzeichen = punkte.Where(Function(p) Not Double.IsNaN(p.Tp)).Select(Function(p) Math.Sign(Math.Round(p.Tp, 9))).Where(Function(s) s <> 0).ToArray()
            Return Enumerable.Range(1, Math.Max(vorzeichen.Length - 1, 0)).Count(Function(i) vorzeichen(i) <> vorzeichen(i - 1))
        End Function

        ''' <summary>Die höchste Auslastung des Getriebes in %.</summary>
        Private Function Systemauslastung() As Double
            Dim dg = DrehmomentRechner.DrehmomentGetriebe
            Dim werte As New List(Of Double) From {dg.A_TMax * 100, dg.A_nMax * 100, dg.A_TZ * 100,
                GetLebensdauerAuslastung(Lebensdauerrechner.mL10h, Regelstrecke.AppLast.Betriebsdauer) * 100}
            If Ergebnisse?.Werte?.MaxRadialkraft IsNot Nothing Then werte.Add(Ergebnisse.Werte.MaxRadialkraft.Auslastung)
            If Ergebnisse?.Werte?.MaxAxialkraft IsNot Nothing Then werte.Add(Ergebnisse.Werte.MaxAxialkraft.Auslastung)
            Return werte.Where(Function(x) Not Double.IsNaN(x) AndAlso Not Double.IsInfinity(x)).DefaultIfEmpty(0).Max()
        End Function

#End Region

#Region "Lebensdauer und Auslastung"

        Public Function GetMaxLebensdauer() As Double
            Return Lebensdauerrechner.GetMaxLebensdauer()
        End Function

        ''' <summary>
        ''' Lebensdauer der Abtriebslagerung des Getriebes, das der Lebensdauerrechner zuletzt
        ''' gerechnet hat, in h.
        ''' </summary>
        Public ReadOnly Property GetriebeLebensdauer As Double
            Get
                Return Lebensdauerrechner.mL10h
            End Get
        End Property

        ''' <summary>
        ''' Verhältnis der geforderten Betriebsdauer (betriebsdauer in s) zur Lebensdauer (in h).
        ''' </summary>
        Public Function GetLebensdauerAuslastung(lebensdauer As Double, betriebsdauer As Double) As Double
            If lebensdauer <= 0 Then Return If(betriebsdauer > 0, Double.PositiveInfinity, 0)
            Return betriebsdauer / 3600 / lebensdauer
        End Function

        ''' <summary>
        ''' Eine Auslastung als Faktor in ganzen Prozent.
        ''' </summary>
        Public Shared Function GetAuslastungProzentGerundet(auslastung As Double) As Double
            Return Math.Round(auslastung * 100, 0, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>
        ''' Ein neuer Motorrechner für diese Regelstrecke, z. B. um viele Motoren nacheinander
        ''' durchzurechnen; er rechnet mit den Zeitpunkten an der Motorwelle.
        ''' </summary>
        Public Function GetNewMotorRechner() As MotorRechner
            Return New MotorRechner(Regelstrecke, Messpunkt(4)) With {.Motor = Regelstrecke.Motor}
        End Function

        ''' <summary>
        ''' Massenträgheit von Getriebe mit Motoranbau und Sonderabtriebswelle in kgcm², am Antrieb:
        ''' J1 des Getriebes, die Kupplung des Motorwellendurchmessers und die zusätzliche
        ''' Massenträgheit einer Sonderabtriebswelle über das Quadrat der Übersetzung.
        ''' </summary>
        Public Shared Function BerechneMassenträgheit(getriebe As Getriebe, motor As Motor, sonderAbtriebswelle As SonderAbtriebswelle) As Double
            If getriebe Is Nothing Then Return 0
            Dim j = getriebe.J1
            If motor IsNot Nothing AndAlso DriveControl.Repositories.Repositories.Current IsNot Nothing Then
                Dim kupplung = DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetMotorwellenDurchmesser(getriebe.D30, motor.DMotorwelle)
                If kupplung IsNot Nothing Then j += kupplung.J
            End If
            If sonderAbtriebswelle IsNot Nothing AndAlso sonderAbtriebswelle.Aktiv AndAlso getriebe.Uebersetzung > 0 Then
                j += sonderAbtriebswelle.BerechneDeltaJ() * 10000 / getriebe.Uebersetzung ^ 2
            End If
            Return j
        End Function

        ''' <summary>
        ''' Masse von Getriebe und Motor in kg.
        ''' </summary>
        Public Shared Function BerechneMasse(getriebe As Getriebe, motor As Motor) As Double
            Return If(getriebe?.Masse, 0) + If(motor?.Masse, 0)
        End Function

        ''' <summary>
        ''' Ein runder Zeitschritt (Zehnerpotenz), der die Gesamtzeit in mindestens hundert Schritte
        ''' teilt, z. B. 0,01 s für 5 s.
        ''' </summary>
        Public Shared Function BerechneLogaritmischZeitIntervallFuerGesamtzeit(gesamtzeit As Double) As Double
            If gesamtzeit <= 0 Then Return 0.001
            Return 10 ^ Math.Floor(Math.Log10(gesamtzeit / 100))
        End Function

        ''' <summary>
        ''' Thermische Sicherheit eines Getriebes für den Auslastungsfilter: das Verhältnis der
        ''' Nenndrehzahl n1D zur mittleren Antriebsdrehzahl, die dieses Getriebe aus der
        ''' Abtriebsdrehzahl der Last macht (die Erwärmung folgt der mittleren Drehzahl).
        ''' </summary>
        Public Function GetThermikSicherheitAuslastungsfilter(getriebe As Getriebe) As Double
            Dim kenndaten = DrehmomentRechner.Kenndaten(getriebe)
            Dim n1m = Mittel(Messpunkt(2), Function(p) p.n, 1, False) * getriebe.Uebersetzung
            If kenndaten Is Nothing Then Return 0
            If n1m <= 0 Then Return Double.PositiveInfinity
            Return kenndaten.n1D / n1m
        End Function

        ''' <summary>
        ''' Mittlere Verlustleistung des Getriebes über das Lastspiel in kW: die Differenz der
        ''' Leistungen an Antrieb und Abtrieb im Zeitmittel.
        ''' </summary>
        Public ReadOnly Property MittlereGetriebeVerlustleistung As Double
            Get
                Dim an = Messpunkt(3), ab = Messpunkt(2)
                Dim verlust = an.Zip(ab, Function(a, b) New ZeitPunktDataStructure With {.segment = a.segment, .t = a.t, .n = a.n,
                    .Tp = Math.Abs(a.Tp * a.n - b.Tp * b.n) * Math.PI / 30}).ToArray()
                Return Mittel(verlust, Function(p) p.Tp, 1, False) / 1000
            End Get
        End Property

#End Region

#Region "Grafik und Export der Messuhren"

        ''' <summary>
        ''' Die Punkte der sichtbaren Profile 1 bis 6 der aktuellen Messuhrgrafik für das Diagramm:
        ''' Zeile k hält den k-ten Punkt jedes Profils, Profil i in den Spalten 2i (x) und 2i+1 (y).
        ''' Zeitverläufe gehen über die Zeit, Motorkennlinien über die Drehzahl, Lastkollektive und
        ''' Wöhlerlinien der Verzahnungsstufen über die Lastwechsel.
        ''' </summary>
        Public Sub CreateMessuhrenGrafikPunkteArray(settings As MessuhrenChartSettings, ByRef numberofpoints As Integer(), ByRef arraydata As Double(,))
            FuelleGrafikPunkte(settings, False, numberofpoints, arraydata)
        End Sub

        ''' <summary>
        ''' Wie CreateMessuhrenGrafikPunkteArray, die Kennlinien aber aus dem Kennfeld des Getriebes
        ''' über der Antriebsdrehzahl (Zyklus und Betriebspunkt: Antriebsdrehzahl und Abtriebsmoment).
        ''' </summary>
        Public Sub CreateGetriebKennfeldGrafikPunkteArray(settings As MessuhrenChartSettings, ByRef numberofpoints As Integer(), ByRef arraydata As Double(,))
            FuelleGrafikPunkte(settings, True, numberofpoints, arraydata)
        End Sub

        Private Sub FuelleGrafikPunkte(settings As MessuhrenChartSettings, getriebeKennfeld As Boolean, ByRef numberofpoints As Integer(), ByRef arraydata As Double(,))
            Dim s = settings.CurrentMessuhrSettings
            Dim kurven = Enumerable.Range(1, 6).Select(Function(i) If(s.ProfilVisible(i), Kurve(s.ProfilType(i), getriebeKennfeld), New List(Of Double()))).ToList()
            numberofpoints = kurven.Select(Function(k) k.Count).ToArray()
            ReDim arraydata(Math.Max(numberofpoints.Max() - 1, 0), 11)
            For i = 0 To 5
                For k = 0 To kurven(i).Count - 1
                    arraydata(k, 2 * i) = kurven(i)(k)(0)
                    arraydata(k, 2 * i + 1) = kurven(i)(k)(1)
                Next
            Next
        End Sub

        ''' <summary>Die Punkte {x, y} der Kurve eines Profils.</summary>
        Private Function Kurve(profil As DriveControl.Regelstrecke.KurvenProfilType, getriebeKennfeld As Boolean) As List(Of Double())
            Dim parameter = profil.ParameterID
            Select Case parameter
                Case Messuhrparameter.Maximalkennline, Messuhrparameter.Maximalkennlinie, Messuhrparameter.Zykluskennlinie, Messuhrparameter.Dauerkennlinie
                    If getriebeKennfeld Then
                        Return DrehmomentRechner.DrehmomentGetriebe.Kennfeld.Datenpunkte.Select(Function(d) New Double() {d.n,
                            If(parameter = Messuhrparameter.Zykluskennlinie, d.T2Z_mod, If(parameter = Messuhrparameter.Dauerkennlinie, d.T2D_mod, d.T2Max_mod))}).ToList()
                    End If
                    If MotorRechner.MaxKurve Is Nothing Then Return New List(Of Double())
                    Return MotorRechner.MaxKurve.n.Zip(MotorRechner.MaxKurve.T, Function(n, t) New Double() {n, t}).ToList()
                Case Messuhrparameter.Nennkenlinie
                    Dim motor = Regelstrecke.Motor
                    If motor Is Nothing Then Return New List(Of Double())
                    Return New List(Of Double()) From {New Double() {0, If(motor.Stillstandsdrehmoment > 0, motor.Stillstandsdrehmoment, motor.Nenndrehmoment)}, New Double() {motor.Nenndrehzahl, motor.Nenndrehmoment}}
                Case Messuhrparameter.Zyklus
                    Return Messpunkt(5).Select(Function(p) New Double() {p.n, p.Tp}).ToList()
                Case Messuhrparameter.Effektivpunkt
                    Return New List(Of Double()) From {New Double() {Mittel(Messpunkt(5), Function(p) p.n, 1, False), Mittel(Messpunkt(5), Function(p) p.Tp, 2, False)}}
                Case Messuhrparameter.GetriebeZyklus
                    Return Messpunkt(3).Zip(Messpunkt(2), Function(an, ab) New Double() {an.n, ab.Tp}).ToList()
                Case Messuhrparameter.Betriebspunkt
                    Return New List(Of Double()) From {New Double() {Mittel(Messpunkt(3), Function(p) p.n, 1, False), Mittel(Messpunkt(2), Function(p) p.Tp, 7, True)}}
                Case Messuhrparameter.Planetenstufe1 To Messuhrparameter.Winkelstufe, Messuhrparameter.WoehlerPlanetenstufe1 To Messuhrparameter.WoehlerWinkelstufe
                    Dim nummer = If(parameter >= Messuhrparameter.WoehlerPlanetenstufe1, parameter - Messuhrparameter.WoehlerPlanetenstufe1, parameter - Messuhrparameter.Planetenstufe1) + 1
                    Dim stufe As DriveControl.Core.Werte.Verzahnungsstufe = Nothing
                    If Not DrehmomentRechner.DrehmomentGetriebe.Stufen.TryGetValue(CType(nummer, DriveControl.Enums.Planetenstufe), stufe) Then Return New List(Of Double())
                    If parameter < Messuhrparameter.WoehlerPlanetenstufe1 Then Return If(stufe.Auslastungskollektiv, New List(Of DriveControl.Core.Werte.VerzahnungsstufeAuslastung)).Select(Function(a) New Double() {a.SumLW, a.T}).ToList()
                    If stufe.Woehlerlinie Is Nothing Then Return New List(Of Double())
                    Return stufe.Woehlerlinie.Datenpunkte.OrderBy(Function(d) d.Key).Select(Function(d) New Double() {d.Key, d.Value}).ToList()
                Case Else
                    Dim punkte = Messuhrpunkte(profil.MessuhrNr)
                    Return Enumerable.Range(0, punkte.Length).Select(Function(k) New Double() {punkte(k).t, Messwert(parameter, profil.MessuhrNr, k)}).ToList()
            End Select
        End Function

        ''' <summary>Die Zeitpunkte einer Messuhr; Messuhr 0 ist die Last selbst.</summary>
        Private Function Messuhrpunkte(nummer As Integer) As ZeitPunktDataStructure()
            Return If(nummer = 0, If(Regelstrecke.AppLast.ZeitPunkteData, New ZeitPunktDataStructure() {}), Messpunkt(nummer))
        End Function

        ''' <summary>
        ''' Der Wert einer Größe an Messuhr nummer im Zeitpunkt k, in den Einheiten der Messuhren
        ''' (Trägheit in kgcm², Leistung in kW). Verluste und Wirkungsgrad gelten zwischen dieser
        ''' Messuhr und der nächsten zur Last hin.
        ''' </summary>
        Private Function Messwert(parameter As Messuhrparameter, nummer As Integer, k As Integer) As Double
            Dim p = Messuhrpunkte(nummer)(k)
            Select Case parameter
                Case Messuhrparameter.Weg : Return p.s
                Case Messuhrparameter.Drehzahl : Return p.n
                Case Messuhrparameter.Beschleunigung : Return p.alpha
                Case Messuhrparameter.Ruck : Return p.r
                Case Messuhrparameter.Drehmoment, Messuhrparameter.DrehmomentTm2, Messuhrparameter.Prozesslast : Return p.Tp
                Case Messuhrparameter.Trägheit : Return p.J * 10000
                Case Messuhrparameter.Lambda
                    Dim jMotor = If(Regelstrecke.Motor Is Nothing, 0, Regelstrecke.Motor.Massenträgheitsmoment / 10000)
                    Return If(jMotor > 0, Messpunkt(4)(k).J / jMotor, 0)
                Case Messuhrparameter.Radialkraft : Return p.Fr
                Case Messuhrparameter.Axialkraft : Return p.Fa
                Case Messuhrparameter.Leistung : Return p.Tp * p.n * Math.PI / 30 / 1000
                Case Messuhrparameter.Vorschubkraft : Return If(p.Radius > 0, p.Tp / p.Radius, 0)
                Case Messuhrparameter.Verlustmoment, Messuhrparameter.Verlustleistung, Messuhrparameter.Wirkungsgrad
                    If nummer < 2 Then Return If(parameter = Messuhrparameter.Wirkungsgrad, 100, 0)
                    Dim ab = Messuhrpunkte(nummer - 1)(k)
                    Dim an = p.Tp * p.n, abgegeben = ab.Tp * ab.n
                    If parameter = Messuhrparameter.Verlustmoment Then Return If(p.n = 0, 0, (an - abgegeben) / p.n)
                    If parameter = Messuhrparameter.Verlustleistung Then Return (an - abgegeben) * Math.PI / 30 / 1000
                    Return If(an = 0, 100, abgegeben / an * 100)
                Case Else : Return 0
            End Select
        End Function

        ''' <summary>
        ''' Die leere Exporttabelle: POS, t und je sichtbarem Profil eine Spalte P1, P2, ... mit der
        ''' Beschriftung aus kurvenProfilNames (Schlüssel 1 bis 6).
        ''' </summary>
        Public Function GetMessuhrenExportTableSchema(settings As MessuhrenChartSettings, kurvenProfilNames As Dictionary(Of Integer, String), zeiteinheit As String) As DataTable
            Dim table As New DataTable("Messuhren")
            table.Columns.Add("POS", GetType(Integer))
            table.Columns.Add("t", GetType(Double)).Caption = zeiteinheit
            Dim spalte = 1
            For i = 1 To 6
                If settings.CurrentMessuhrSettings.ProfilVisible(i) Then
                    table.Columns.Add("P" & spalte, GetType(Double)).Caption = kurvenProfilNames(i)
                    spalte += 1
                End If
            Next
            Return table
        End Function

        ''' <summary>
        ''' Füllt die Exporttabelle mit den Werten der sichtbaren Profile alle zeitintervall Sekunden
        ''' über das Lastspiel, zwischen den Zeitpunkten linear interpoliert.
        ''' </summary>
        Public Function GetMessuhrenExportTable(zeitintervall As Double, settings As MessuhrenChartSettings, exportTable As DataTable) As DataTable
            Dim s = settings.CurrentMessuhrSettings
            Dim kurven = Enumerable.Range(1, 6).Where(Function(i) s.ProfilVisible(i)).Select(Function(i) Kurve(s.ProfilType(i), False)).ToList()
            Dim punkte = If(Regelstrecke.AppLast.ZeitPunkteData, New ZeitPunktDataStructure() {})
            If zeitintervall <= 0 OrElse punkte.Length = 0 Then Return exportTable
            Dim anzahl = CInt(Math.Floor(Zyklusdauer(punkte) / zeitintervall + 0.000001))
            For schritt = 0 To anzahl
                Dim t = punkte(0).t + schritt * zeitintervall
                Dim werte As New List(Of Object) From {schritt + 1, t}
                werte.AddRange(kurven.Select(Function(kurve) CObj(WertBei(kurve, t))))
                exportTable.Rows.Add(werte.ToArray())
            Next
            Return exportTable
        End Function

        ''' <summary>Der linear interpolierte y-Wert einer nach x geordneten Kurve an der Stelle x.</summary>
        Private Shared Function WertBei(kurve As List(Of Double()), x As Double) As Double
            If kurve.Count = 0 Then Return 0
            If x <= kurve(0)(0) Then Return kurve(0)(1)
            For k = 1 To kurve.Count - 1
                If kurve(k)(0) >= x Then
                    Dim a = kurve(k - 1), b = kurve(k)
                    Return If(b(0) = a(0), b(1), a(1) + (b(1) - a(1)) * (x - a(0)) / (b(0) - a(0)))
                End If
            Next
            Return kurve(kurve.Count - 1)(1)
        End Function

#End Region

#Region "Meldungen"

        ''' <summary>
        ''' Meldungen der Berechnung: ohne Getriebe eine Info; überschrittene Grenzen von Getriebe
        ''' (Abtriebsmoment, Antriebsdrehzahl, Radial- und Axialkraft, Lebensdauer) und Motor
        ''' (Moment, Drehzahl, effektives Moment), sowie ein λ über LambdaMax.
        ''' </summary>
        Public Iterator Function MeldungenErmitteln() As IEnumerable(Of Meldung) Implements DriveControl.IMeldungenProvider.MeldungenErmitteln
            If Ergebnisse Is Nothing OrElse Not ApplikationDefiniert Then Return
            Dim w = Ergebnisse.Werte
            If Regelstrecke.Getriebe Is Nothing Then
                Yield New Meldung("Getriebe_KeinGetriebe")
            Else
                If w.MaxAbtriebsdrehmoment.Auslastung > 100 Then Yield New Meldung("Getriebe_MaxAbtriebsdrehmomentUeberschritten", "%T2%", w.MaxAbtriebsdrehmoment.Wert)
                If w.MaxAntriebsDrehzahl.Auslastung > 100 Then Yield New Meldung("Getriebe_MaxAntriebsdrehzahlUeberschritten", "%n1%", Ergebnisse.Messuhren(2).Nmax.Wert)
                If w.MittlereAntriebsDrehzahl.Auslastung > 100 Then Yield New Meldung("Getriebe_MittlereAntriebsdrehzahlUeberschritten", "%n1%", Ergebnisse.Messuhren(2).Nm.Wert)
                If w.MaxRadialkraft.Auslastung > 100 Then Yield New Meldung("Getriebe_RadialkraftUeberschritten", "%Fr%", w.MaxRadialkraft.Wert)
                If w.MaxAxialkraft.Auslastung > 100 Then Yield New Meldung("Getriebe_AxialkraftUeberschritten", "%Fa%", w.MaxAxialkraft.Wert)
                If w.Lebensdauer IsNot Nothing AndAlso w.Lebensdauer.Auslastung > 100 Then Yield New Meldung("Getriebe_LebensdauerUnterschritten", "%Lh%", w.Lebensdauer.Wert / 3600)
            End If
            If Regelstrecke.Motor IsNot Nothing Then
                If w.MaxAntriebsdrehmoment.Auslastung > 100 Then Yield New Meldung("Motor_MaxDrehmomentUeberschritten", "%T%", w.MaxAntriebsdrehmoment.Wert)
                If MotorRechner.S_MaxAntriebsDrehzahl > 100 Then Yield New Meldung("Motor_MaxDrehzahlUeberschritten", "%n%", Ergebnisse.Messuhren(3).Nmax.Wert)
                If w.MittleresAntriebsdrehmoment.Auslastung > 100 Then Yield New Meldung("Motor_EffektivesDrehmomentUeberschritten", "%T%", w.MittleresAntriebsdrehmoment.Wert)
                If Regelstrecke.LambdaMax > 0 AndAlso w.Lambda.Wert > Regelstrecke.LambdaMax Then Yield New Meldung("Motor_LambdaUeberschritten", "%Lambda%", w.Lambda.Wert)
            End If
        End Function

#End Region

    End Class

End Namespace
