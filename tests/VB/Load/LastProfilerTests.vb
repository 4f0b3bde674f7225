Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf

Namespace Load

    ''' <summary>The load profilers as 002's LastfallManagerBase builds and fills them.</summary>
    Public Class LastProfilerTests

        Private Shared Function Erstellen(typ As Type, ParamArray argumente() As Object) As BasicAppLast
            Return DirectCast(Activator.CreateInstance(typ, argumente), BasicAppLast)
        End Function

        <Theory>
        <InlineData(GetType(NORROVIORitzelZahnstange))>
        <InlineData(GetType(NORROVIOSchubkurbel))>
        <InlineData(GetType(NORROVIOSpindel))>
        <InlineData(GetType(NORROVIOWickler))>
        <InlineData(GetType(NORROVIORiemen))>
        <InlineData(GetType(NORROVIOFoerderband))>
        <InlineData(GetType(NORROVIOFahrantrieb))>
        <InlineData(GetType(NORROVIOAllgemeineLast))>
        <InlineData(GetType(NORROVIODrehtisch))>
        Public Sub CreateInstance_TakesAppsEntityAndOperatingDataAndCollectsIntervals(typ As Type)
            Dim apps As New NORROVIOApps(Applikation.Allgemein)
            Dim entity As New Object
            Dim daten As New Betriebsdaten With {.Betriebsdauer = 3600, .AnzahlZyklen = 120}
            Dim segment As New EinzelSegment(New List(Of DatenDefaults))

            Dim last = Erstellen(typ, apps, entity, daten)
            last.CalcLastFall.ZeitIntervalle.Add(segment)
            last.CreateCalculationLast()
            last.BerechneBetriebsDauerDaten()

            Assert.Same(entity, last.ApplikationsdatenInput)
            Assert.Same(apps, last.CalcLastFall.NORROVIOApps)
            Assert.Same(segment, last.CalcLastFall.ZeitIntervalle.Single())
            Assert.Equal(3600.0, last.tB)
            Assert.Equal(120.0, last.Nz)
            Assert.Empty(last.MeldungenErmitteln())
        End Sub

        <Fact>
        Public Sub CreateInstance_RejectsArgumentsInAnotherOrder()
            Dim apps As New NORROVIOApps(Applikation.Allgemein)

            Assert.Throws(Of MissingMethodException)(Sub() Erstellen(GetType(NORROVIOSchubkurbel), New Betriebsdaten, New Object, apps))
        End Sub

    End Class

    ''' <summary>
    ''' The export tables of the load definition for a run-up from 0 to 600 1/min in 2 s with Tp
    ''' from 10 to 30, then 1 s at 600 with Tp 30: per segment T, S (10 U/s·2 s/2 = 10 U = 3600°), vA,
    ''' vE, a = 300 1/min/s = 10π rad/s² and Tp at start and end; every 0.5 s and at the segment
    ''' border the point values (T 1: v 300, S 900°, Tp 20); in 1 s pieces start and end speed and Tp
    ''' of each piece.
    ''' </summary>
    Public Class KomplexeLastFallTests

        <Fact>
        Public Sub Export_GivesSegmentsPointsAndLinearPieces()
            Tools.Programm.Starten()
            Dim defaults As New List(Of DatenDefaults) From {New DatenDefaults("Tp", "Tp", Global.NORROVIO.DriveControl.Einheiten.Maß.Drehmoment, "")}
            Dim last As New Global.NORROVIO.Load.KomplexeLastFall With {.NORROVIOApps = New NORROVIOApps(Applikation.Allgemein)}
            For Each abschnitt In {({0.0, 600, 2, 10, 30}), ({600.0, 600, 1, 30, 30})}
                Dim segment As New EinzelSegment(defaults) With {.StartGeschwindigkeit = abschnitt(0), .EndGeschwindigkeit = abschnitt(1), .Zeit = abschnitt(2)}
                segment(0).StartWert = abschnitt(3) : segment(0).EndWert = abschnitt(4)
                segment.Calculate()
                last.AddZeitintervall(segment, Nothing)
            Next

            Dim segmente = last.GetExportZeitSegmenteTabelle(defaults)
            Assert.Equal({2.0, 3600, 0, 600, 31.4159, 10, 30}, {"T", "S", "vA", "vE", "a", "Tp_a", "Tp_e"}.Select(Function(c) Math.Round(CDbl(segmente.Rows(0)(c)), 4)))
            Dim punkte = last.GetExportZeitPunkteTabelle(0.5, defaults)
            Assert.Equal({0, 0.5, 1, 1.5, 2, 2, 2.5, 3}, punkte.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("T"))))
            Assert.Equal({1.0, 900, 300, 20}, {"T", "S", "v", "Tp"}.Select(Function(c) Math.Round(CDbl(punkte.Rows(2)(c)), 4)))
            Dim stuecke = last.GetExportLineareZeitSegmenteTabelle(1, last.NORROVIOApps)
            Assert.Equal(3, stuecke.Rows.Count)
            Assert.Equal({1.0, 300, 600}, {"t", "vA", "vE"}.Select(Function(c) CDbl(stuecke.Rows(1)(c))))
        End Sub

        ''' <summary>A winder's reduction Fs may not exceed its tension Fz (message Wickler_ZugkraftreduzierungGroesserZugkraft).</summary>
        <Fact>
        Public Sub KraefteFzFsOK_RefusesAReductionAboveTheTension()
            Dim last As New Global.NORROVIO.Load.KomplexeLastFall
            Dim segment As New EinzelSegment(New List(Of DatenDefaults))
            segment(0).SetConstValues = 100 : segment(1).SetConstValues = 20
            last.AddZeitintervall(segment, Nothing)
            Assert.True(last.KraefteFzFsOK())

            segment(1).EndWert = 120
            Assert.False(last.KraefteFzFsOK())
        End Sub

    End Class

    ''' <summary>
    ''' Each load case over one cycle: 1 s from 0 to v, then 1 s at v; checked at the start of the
    ''' constant part (g = 9.81, lengths in mm, inertias in kgcm² as the entities hold them):
    ''' Allgemein   v 600 1/min, J 100, Tp 20, Fr 500          → n 600, Tp 20, J 0.01
    ''' Drehtisch   η 0.8, J2 400, m 5, R 100, Tp 3, level    → Tp 3/0.8 = 3.75, J 0.04/0.8
    ''' Spindel     P 10, Js 2, Mi 0.1, mT 10, η 0.9, m 40, Fp 100, h = 0.01/2π:
    '''             Tp = (50·g·0.1 + 100)·h/0.9 = 0.263578, J = 2e-4 + 50·h²/0.9 = 3.40724e-4
    ''' Ritzel      d 100, Jr 50, α 90°, η 0.95, m 20, v 1 m/s: Tp = 20·g·0.05/0.95 = 10.3263,
    '''             n = 60/(π·0.1) = 190.986, J = 20·0.05²/0.95 + 0.005, Fr = Ft/cos 20° = 219.781
    ''' Riemen      v 2 m/s, d1 50, d2 100, J1 10, J2 40, JL 160, Tp 8, Fv 300: n = 120/(π·0.05),
    '''             Tp = 8·0.5, J = 0.001 + (0.004 + 0.016)·0.25
    ''' Förderband  d 200, JT 100, Mi 0.3, η 0.9, m 100, v 1: Tp = 100·g·0.3·0.1/0.9 = 32.7,
    '''             n = 60/(π·0.2), J = 0.01 + 100·0.01/0.9
    ''' Schubkurbel lk 100, Ls 400, start 90°, m 10, Fs 200, 60 1/min: at φ = 90° + 180° x' = 0.1 m,
    '''             x'' = r²/√(L² − r²) = 0.0258199 m, Tp = 200·0.1 + 10·0.1·x''·(2π)² = 21.0193,
    '''             J = 10·0.1²
    ''' Zentrumswickler Dwk 100, s 1 mm, Jwk 200, Fz 100, Fs 20, v 1 m/s: after 0.5 m
    '''             D = √(0.1² + 4·0.001·0.5/π) = 0.103134, n = 60/(π·D) = 185.182, Tp = 80·D/2
    ''' Kontaktwickler over its drive roller Da 50, Ja 20, Jwk 200, s 0: n = 60/(π·0.05),
    '''             Tp = 80·0.025, J = 0.002 + 0.02·(0.05/0.1)²
    ''' Fahrantrieb 100 1/min, d_r 200, n_r 2, n_rg 2, J_r 100, mi_R 0.01, m 1000:
    '''             Tp = 1000·g·0.01·0.1/2 = 4.905, J = 1000·0.1²/2 + 0.01, Fr = 1000·g/4 = 2452.5
    ''' With counterweights and further inertias (Zusatzeingaben):
    ''' Fahrantrieb as above, mc 200, α 30°, J_rg 50 at d_rg 100:
    '''             Tp = (800·g·sin 30° + 1000·g·0.01·cos 30°)·0.1/2, J = 1200·0.1²/2 + 0.01 + 2·0.005·2²/2
    ''' Förderband as above, Js 50: J = 0.015 + 100·0.01/0.9;  Riemen as above, Js 20: J = 0.006 + 0.002
    ''' Fahrantrieb as above, m 400 and vehicle m_F 600: as m 1000;  Förderband, mc 40: J = 0.01 + 140·0.01/0.9
    ''' Spindel as above, α 90°, mC 30: Tp = (20·g + 100)·h/0.9, J = 2e-4 + 80·h²/0.9
    ''' Spindel P 5, η 0.9, α 90°, m 100, friction torque Mr 0.5 Nm: Tp = 100·g·h/0.9 + 0.5 = 1.36739,
    '''             J = 100·h²/0.9 (h = 0.005/2π)
    ''' Ritzel d 53.05, η 0.95, α 90°, m 200, compensation force Fc 500 N: F = 200·g − 500 = 1462,
    '''             Tp = 1462·0.026525/0.95 = 40.8206, J = 200·0.026525²/0.95, Fr = 1462/0.95/cos 20°
    ''' Schubkurbel as above, mA 5, JA 50, lA 100, dA 90°: at φ = 270° Tp = 21.0193 + 5·g·0.1·cos 360°,
    '''             J = 0.005 + 5·0.1² + 0.1
    ''' Kontaktwickler as above, nT 2 transport rollers DT 25, JT 5, mA 10: J = 0.007 + 2·0.0005·2²,
    '''             Fr = 80 + 10·g
    ''' Drehtisch   α 30°, start 30°, η 0.8, J2 21000, m 50, R 200, Tp 20, 30 1/min: the run-up turns
    '''             90°, φ = 120°: Tp = (20 + 50·g·0.2·sin 30°·sin 120°)/0.8 = 78.0981, J = 2.1/0.8
    ''' Schubkurbel lk 100, Ls 400, start 45°, offset x 50, µ 0.2, rod ms 4 with Ss 100 from the pin, m 10,
    '''             Fs 200, at φ = 225°: h = r·sin φ − x, X' = −r·sin φ − h·r·cos φ/√(L² − h²) = 0.0483283,
    '''             X'' = 0.0786681, tan θ = h/√(L² − h²) = −0.316534; F = 10·X''·(2π)² + 200 + 0.2·(10·g + F·tan θ)
    '''             = 235.752; rod centre G = pin + (X − pin)/4: G' = (0.0651151, −0.0530330),
    '''             G'' = (0.0727000, 0.0530330): Tp = F·X' + 4·G'·G''·(2π)² + 4·g·GY' = 9.61591,
    '''             J = 10·X'² + 4·|G'|² = 0.0515662
    ''' Schubkurbel linear, start 90° (X0 = √(L² − r²) = 0.387298), v 0.1 m/s: after 0.05 m X = 0.337298,
    '''             cos φ = (X² + r² − L²)/(2·r·X), φ = 122.484°, X' = −0.0727681, n = 0.1/|X'|·60/2π = 13.1229
    ''' </summary>
    Public Class LastpunktTests

        Public Shared Iterator Function Faelle() As IEnumerable(Of Object())
            Dim w = Wickler.Wickler.eWicklerBauType.eZentrumswickler
            Yield {GetType(NORROVIOAllgemeineLast), New AllgemeineLast.AllgemeineLast, New Double() {100.0, 20, 0, 500}, 600.0, 600.0, 20.0, 0.01, 500.0}
            Yield {GetType(NORROVIODrehtisch), New Drehtisch.Drehtisch With {.Eta = 0.8}, New Double() {400.0, 5, 100, 3}, 600.0, 600.0, 3.75, 0.05, 0.0}
            Yield {GetType(NORROVIOSpindel), New Spindel.Spindel With {.P = 10, .Js = 2, .Mi = 0.1, .mT = 10, .Eta = 0.9}, New Double() {40.0, 100}, 600.0, 600.0, 0.263578, 0.000340724, 0.0}
            Yield {GetType(NORROVIORitzelZahnstange), New RitzelZahnstange.RitzelZahnstange With {.d = 100, .Jr = 50, .Alpha = 90, .Eta = 0.95}, New Double() {20.0, 0}, 1.0, 190.986, 10.3263, 0.0576316, 219.781}
            Yield {GetType(NORROVIORiemen), New Riemen.Riemen With {.d1 = 50, .d2 = 100, .J1 = 10, .J2 = 40, .Fv = 300}, New Double() {160.0, 8}, 2.0, 763.944, 4.0, 0.006, 300.0}
            Yield {GetType(NORROVIOFoerderband), New Foerderband.Foerderband With {.d = 200, .JT = 100, .Mi = 0.3, .Eta = 0.9, .FV = 1000}, New Double() {100.0, 0}, 1.0, 95.4930, 32.7, 1.12111, 1000.0}
            Yield {GetType(NORROVIOSchubkurbel), New Schubkurbel.Schubkurbel With {.lk = 100, .Ls = 400, .AlphaS = 90}, New Double() {10.0, 200}, 60.0, 60.0, 21.0193, 0.1, 0.0}
            Yield {GetType(NORROVIOWickler), New Wickler.Wickler With {.WicklerBau = w, .Bewegung = BewegungsTyp.Linear, .Dwk = 100, .s = 1, .Jwk = 200}, New Double() {100.0, 20}, 1.0, 185.182, 4.12536, 0.02, 80.0}
            Yield {GetType(NORROVIOWickler), New Wickler.Wickler With {.WicklerBau = Wickler.Wickler.eWicklerBauType.eKontaktwickler, .Bewegung = BewegungsTyp.Linear, .Dwk = 100, .Da = 50, .Ja = 20, .Jwk = 200}, New Double() {100.0, 20}, 1.0, 381.972, 2.0, 0.007, 80.0}
            Yield {GetType(NORROVIOFahrantrieb), New Fahrantrieb.Fahrantrieb With {.d_r = 200, .n_r = 2, .n_rg = 2, .J_r = 100, .mi_R = 0.01}, New Double() {1000.0, 0, 0, 0}, 100.0, 100.0, 4.905, 5.01, 2452.5}
        End Function

        Public Shared Iterator Function Zusatzeingaben() As IEnumerable(Of Object())
            Yield {GetType(NORROVIOFahrantrieb), New Fahrantrieb.Fahrantrieb With {.d_r = 200, .n_r = 2, .n_rg = 2, .J_r = 100, .mi_R = 0.01, .mc = 200, .d_rg = 100, .J_rg = 50}, New Double() {1000.0, 0, 0, 30}, 100.0, 100.0, 200.448, 6.03, 2123.93}
            Yield {GetType(NORROVIOFahrantrieb), New Fahrantrieb.Fahrantrieb With {.d_r = 200, .n_r = 2, .n_rg = 2, .J_r = 100, .mi_R = 0.01, .m_F = 600}, New Double() {400.0, 0, 0, 0}, 100.0, 100.0, 4.905, 5.01, 2452.5}
            Yield {GetType(NORROVIOFoerderband), New Foerderband.Foerderband With {.d = 200, .JT = 100, .Mi = 0.3, .Eta = 0.9, .FV = 1000, .mc = 40}, New Double() {100.0, 0}, 1.0, 95.493, 32.7, 1.56556, 1000.0}
            Yield {GetType(NORROVIOFoerderband), New Foerderband.Foerderband With {.d = 200, .JT = 100, .Js = 50, .Mi = 0.3, .Eta = 0.9, .FV = 1000}, New Double() {100.0, 0}, 1.0, 95.493, 32.7, 1.12611, 1000.0}
            Yield {GetType(NORROVIORiemen), New Riemen.Riemen With {.d1 = 50, .d2 = 100, .J1 = 10, .J2 = 40, .Js = 20, .Fv = 300}, New Double() {160.0, 8}, 2.0, 763.944, 4.0, 0.008, 300.0}
            Yield {GetType(NORROVIOSpindel), New Spindel.Spindel With {.P = 10, .Js = 2, .Mi = 0.1, .mT = 10, .Eta = 0.9, .Alpha = 90, .mC = 30}, New Double() {40.0, 100}, 600.0, 600.0, 0.523797, 0.000425158, 0.0}
            Yield {GetType(NORROVIOSpindel), New Spindel.Spindel With {.P = 5, .Eta = 0.9, .Alpha = 90, .Mr = 0.5}, New Double() {100.0, 0}, 600.0, 600.0, 1.36739, 0.0000703619, 0.0}
            Yield {GetType(NORROVIORitzelZahnstange), New RitzelZahnstange.RitzelZahnstange With {.d = 53.05, .Alpha = 90, .Eta = 0.95, .Fc = 500}, New Double() {200.0, 0}, 1.0, 360.011, 40.8206, 0.148121, 1637.71}
            Yield {GetType(NORROVIOSchubkurbel), New Schubkurbel.Schubkurbel With {.lk = 100, .Ls = 400, .AlphaS = 90, .mA = 5, .JA = 50, .lA = 100, .dA = 90}, New Double() {10.0, 200}, 60.0, 60.0, 25.9243, 0.155, 0.0}
            Yield {GetType(NORROVIOWickler), New Wickler.Wickler With {.WicklerBau = Wickler.Wickler.eWicklerBauType.eKontaktwickler, .Bewegung = BewegungsTyp.Linear, .Dwk = 100, .Da = 50, .Ja = 20, .Jwk = 200, .nT = 2, .DT = 25, .JT = 5, .mA = 10}, New Double() {100.0, 20}, 1.0, 381.972, 2.0, 0.011, 178.1}
            Yield {GetType(NORROVIODrehtisch), New Drehtisch.Drehtisch With {.Eta = 0.8, .Neigung = 30, .StartWinkel = 30}, New Double() {21000.0, 50, 200, 20}, 30.0, 30.0, 78.0981, 2.625, 0.0}
            Yield {GetType(NORROVIOSchubkurbel), New Schubkurbel.Schubkurbel With {.lk = 100, .Ls = 400, .AlphaS = 45, .x = 50, .Mi = 0.2, .ms = 4, .Ss = 100}, New Double() {10.0, 200}, 60.0, 60.0, 9.61591, 0.0515662, 0.0}
            Yield {GetType(NORROVIOSchubkurbel), New Schubkurbel.Schubkurbel With {.Bewegung = BewegungsTyp.Linear, .lk = 100, .Ls = 400, .AlphaS = 90}, New Double() {0.0, 0}, 0.1, 13.1229, 0.0, 0.0, 0.0}
        End Function

        <Theory>
        <MemberData(NameOf(Faelle))>
        <MemberData(NameOf(Zusatzeingaben))>
        Public Sub ZeitPunkteData_ReduceTheLoadToTheDriveShaft(typ As Type, entity As Object, zusatz As Double(), v As Double, n As Double, tp As Double, j As Double, fr As Double)
            Dim last = DirectCast(Activator.CreateInstance(typ, New NORROVIOApps(Applikation.Allgemein), entity, New Betriebsdaten), BasicAppLast)
            For Each ende In {v, v}
                Dim segment As New EinzelSegment(New List(Of DatenDefaults)) With {.Zeit = 1, .StartGeschwindigkeit = If(last.CalcLastFall.ZeitIntervalle.Count = 0, 0, v), .EndGeschwindigkeit = ende}
                For i = 0 To zusatz.Length - 1
                    segment(i).SetConstValues = zusatz(i)
                Next
                segment.Calculate()
                last.CalcLastFall.ZeitIntervalle.Add(segment)
            Next
            last.CreateCalculationLast()

            Dim punkt = last.ZeitPunkteData().First(Function(p) p.segment = 1)
            Assert.Equal(n, punkt.n, 2)
            Assert.Equal(tp, punkt.Tp, 3)
            Assert.Equal(j, punkt.J, 5)
            Assert.Equal(fr, punkt.Fr, 2)
            Assert.Equal(2.0, last.CalcLastFall.GesamtZeit(), 9)
        End Sub

    End Class

    ''' <summary>
    ''' A trapezoidal move after the 1/3 rule: 3 s at 600 give thirds of 1 s and a travel of
    ''' 600·(0.5 + 1 + 0.5) = 1200; the pause adds a fourth phase that carries its own values.
    ''' </summary>
    Public Class BewegungTests

        <Fact>
        Public Sub Calculate_SplitsTheMoveByTheAccelerationRule()
            Dim bewegung As New Bewegung(New List(Of DatenDefaults)) With {.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit, .Zeit = 3, .MaxGeschwindigkeit = 600,
                .MitBeschlRegel = True, .BeschlRegel = Beschleunigungsregel.Regel_1_3, .Pause = 2}
            bewegung.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eTp, 2).SetConstValues = 7

            Assert.True(bewegung.Calculate())

            Assert.Equal(1200.0, bewegung.Weg, 9)
            Assert.Equal({1.0, 1.0, 1.0, 2.0}, bewegung.ZeitSegmente.Select(Function(z) z.tG).ToArray())
            Dim phasen = bewegung.GetEinzelSegmente("a", "c", "b", "p")
            Assert.Equal(7.0, phasen(1).App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eTp).TechWert)
            Assert.Equal(0.0, phasen(3).EndGeschwindigkeit)
        End Sub

    End Class

    ''' <summary>Position, speed, acceleration and jerk inside one constant-jerk segment.</summary>
    Public Class ZeitSegmentTests

        <Fact>
        Public Sub Calc_FollowsTheConstantJerkMotion()
            Dim segment As New ZeitSegment With {.tG = 2, .vA = 1, .aA = 2, .r = 6}

            Assert.Equal(3.0, segment.Calc_s(1), 9)
            Assert.Equal(6.0, segment.Calc_v(1), 9)
            Assert.Equal(8.0, segment.Calc_a(1), 9)
            Assert.Equal(6.0, segment.Calc_r(1))
            Assert.Equal(0.0, segment.Calc_s(0))
        End Sub

    End Class

End Namespace
