Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf

Namespace Calc

    ''' <summary>
    ''' A general load on the catalogue gearbox NP090-5-1B (i 5, η 97 %, J1 0.61 kgcm²; T2Max =
    ''' Min(T_max P90 160, T2Wellen 270) = 160 Nm, n1Max 5000), no motor, rigid shafts, through the
    ''' load profiler and KalkulationsKern as RegelstreckenManager builds them. Cycle: 1 s from 0 to
    ''' 600 1/min, 2 s at 600, 1 s pause; J 1000 kgcm², Tp, Fr 1000 N at the flange (X2 0).
    ''' T2max = Tp + 0.1·600·2π/60 = 26.2832 Nm (16.427 % of 160); n1max = 3000 (60 %).
    ''' Output bearing A (6008, C 17800 N, p 3) between la 28 and lb 83 mm carries Fr·83/55;
    ''' n_m = (300·1 + 600·2)/4 = 375: L10h = (17800/1509.09)³·10⁶/(60·375) = 72934 h, the
    ''' gearbox life (bearing B and the gearing last longer); 20000 h required are 27.42 %.
    ''' </summary>
    <Collection("Repositories")>
    Public Class KalkulationsKernTests
        Inherits [Lib].Katalog

                Private Shared Function Rechne(tp As Double, Optional jWelle As Double = 0, Optional ka As Double = 0) As KalkulationsKern
            Dim daten As New Betriebsdaten With {.Betriebsdauer = 20000.0 * 3600, .AnwendungsFaktorKa = ka}
            Dim last As New NORROVIOAllgemeineLast(New NORROVIOApps(Applikation.Allgemein), New AllgemeineLast.AllgemeineLast, daten)
            For Each abschnitt In {({0.0, 600, 1, tp, 1000}), ({600.0, 600, 2, tp, 1000}), ({0.0, 0, 1, 0, 0})}
                Dim segment As New EinzelSegment(New List(Of DatenDefaults)) With {.StartGeschwindigkeit = abschnitt(0), .EndGeschwindigkeit = abschnitt(1), .Zeit = abschnitt(2)}
                segment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eJ2).SetConstValues = 1000
                segment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eTp).SetConstValues = abschnitt(3)
                segment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eFr).SetConstValues = abschnitt(4)
                segment.Calculate()
                last.CalcLastFall.ZeitIntervalle.Add(segment)
            Next
            Return Rechne(last, daten, jWelle)
        End Function

        ''' <summary>AppLast and KalkulationsKern as LastfallManagerBase.BerechneLast and RegelstreckenManager.BerechneErgebnisse join them.</summary>
        Private Shared Function Rechne(last As BasicAppLast, daten As Betriebsdaten, Optional jWelle As Double = 0) As KalkulationsKern
            Dim getriebe = Repositories.Current.GetriebeRepository.GetGetriebe("NP090-5-1B")
            getriebe.cT2_Dynamik = 0
            last.CreateCalculationLast()
            last.BerechneBetriebsDauerDaten()
            Dim appLast As New AppLast With {.ZeitPunkteData = last.ZeitPunkteData, .Abs_n_max = last.Abs_n_max, .Abs_nv_MU0_max = last.Abs_nv_MU0_max,
                .TotalZeit = last.CalcLastFall.TotalZeit, .GesamtZeit = last.CalcLastFall.GesamtZeit, .Betriebsdauer = daten.Betriebsdauer, .AnwendungsFaktorKa = daten.AnwendungsFaktorKa, .Angriffspunkt = last.Angriffspunkt}
            Dim elemente As New RegelstreckeVerbindungselemente With {.GetriebeLast = New DurchgehendeWelle With {.C = 0, .Jk = jWelle}, .MotorGetriebe = New DurchgehendeWelle With {.C = 0}}
            Dim regelstrecke As New Global.NORROVIO.DriveControl.Regelstrecke.Regelstrecke(appLast, elemente, New Umgebungsbedingungen.Umgebungsbedingungen, Nothing, last.CalcLastFall.NORROVIOApps)
            regelstrecke.Getriebe = If(getriebe.FensaniaGetriebe, New FensaniaGetriebe(getriebe))
            Dim kern As New KalkulationsKern(regelstrecke, False)
            kern.DoNewCalculation(False)
            Return kern
        End Function

        <Fact>
        Public Sub DoNewCalculation_GivesTorqueSpeedUtilisationAndBearingLife()
            Dim werte = Rechne(20).Ergebnisse.Werte

            Assert.Equal(26.2832, werte.MaxAbtriebsdrehmoment.Wert, 4)
            Assert.Equal(16.427, werte.MaxAbtriebsdrehmoment.Auslastung, 3)
            Assert.Equal(3000.0, werte.MaxAntriebsDrehzahl.Wert, 6)
            Assert.Equal(60.0, werte.MaxAntriebsDrehzahl.Auslastung, 6)
            Assert.Equal(72934.2, werte.L10AbtriebswelleA.Wert / 3600, 1)
            Assert.Equal(72934.2, werte.Lebensdauer.Wert / 3600, 1)
            Assert.Equal(27.42, werte.Lebensdauer.Auslastung, 2)
        End Sub

        ''' <summary>
        ''' The output passes (26.2832·300 + 20·600·2)·π/30 / 4 s = 834.74 W on average; at η 97 % the input
        ''' takes 834.74/0.97 W, and 0.61 kgcm²·314.16 rad/s² at a mean 1500 1/min during the 1 s run-up
        ''' (0.75 W on average): the gearbox loses 25.82 + 0.75 W = 0.02657 kW, the unit of the energy calculator's P_V.
        ''' </summary>
        <Fact>
        Public Sub MittlereGetriebeVerlustleistung_IsTheDifferenceOfInputAndOutputPowerInKw()
            Assert.Equal(0.02657, Rechne(20).MittlereGetriebeVerlustleistung, 5)
        End Sub

        ''' <summary>A through shaft of 3 kgcm² between load and gearbox adds 0.0003 kgm² to the 0.1 of the load, and 0.0003·62.83 Nm to T2max.</summary>
        <Fact>
        Public Sub DoNewCalculation_CountsATransmissionElementsInertiaInKgcm2()
            Dim kern = Rechne(20, 3)

            Assert.Equal(0.1003, kern.Messuhr2Jmax, 6)
            Assert.Equal(26.3020, kern.Ergebnisse.Werte.MaxAbtriebsdrehmoment.Wert, 4)
        End Sub

        ''' <summary>
        ''' A rack whose pinion filter left no pinion keeps d = 0, because RitzelAuswahl writes d only
        ''' for a chosen pinion: the speed is infinite and the run-up torque J·α is 0·∞ = NaN. The
        ''' calculation still ends (the load changes skip NaN).
        ''' </summary>
        <Fact>
        Public Sub DoNewCalculation_EndsForARackWithoutPinionDiameter()
            Dim daten As New Betriebsdaten With {.Betriebsdauer = 20000.0 * 3600}
            Dim last As New NORROVIORitzelZahnstange(New NORROVIOApps(Applikation.Allgemein), New RitzelZahnstange.RitzelZahnstange With {.FensaniaRitzelVerwenden = True}, daten)
            For Each abschnitt In {({0.0, 1}), ({1.0, 1})}
                Dim segment As New EinzelSegment(New List(Of DatenDefaults)) With {.Zeit = 1, .StartGeschwindigkeit = abschnitt(0), .EndGeschwindigkeit = abschnitt(1)}
                segment(0).SetConstValues = 20
                segment.Calculate()
                last.CalcLastFall.ZeitIntervalle.Add(segment)
            Next

            Assert.True(Double.IsPositiveInfinity(Rechne(last, daten).Ergebnisse.Werte.MaxAbtriebsdrehzahl.Wert))
        End Sub

        ''' <summary>
        ''' K_A 1.5 on the gearbox's load torques at Tp 150: A_TZ rises by 1.5 and the gearing's life,
        ''' here the gearbox life, falls by 1.5^6.6 (Wöhler exponent k1); the torque shown stays.
        ''' </summary>
        <Fact>
        Public Sub DoNewCalculation_RatesTheGearboxLoadWithTheApplicationFactor()
            Dim ohne = Rechne(150)
            Dim mit = Rechne(150, ka:=1.5)
            Dim dg = ohne.DrehmomentRechner.DrehmomentGetriebe

            Assert.Equal(dg.A_TZ * 1.5, mit.DrehmomentRechner.DrehmomentGetriebe.A_TZ, 9)
            Assert.Equal(ohne.Ergebnisse.Werte.MaxAbtriebsdrehmoment.Wert, mit.Ergebnisse.Werte.MaxAbtriebsdrehmoment.Wert, 9)
            Assert.Equal(dg.MinimalVerzahnungslebensdauer, ohne.Ergebnisse.Werte.Lebensdauer.Wert / 3600, 6)
            Assert.Equal(dg.MinimalVerzahnungslebensdauer / 1.5 ^ 6.6, mit.Ergebnisse.Werte.Lebensdauer.Wert / 3600, 6)
        End Sub

        ''' <summary>A pinion of d0 53.05 mm, Tmax_Ritzel 100 and Tmax_Schnittstelle 80 Nm under T2max 26.2832: F_v,max = 2000·T2max/d0 (26.28 % of 2000·100/d0), Sr = 100/T2max, Ss = 80/T2max.</summary>
        <Fact>
        Public Sub DoNewCalculation_GivesThePinionsFeedForceAndSafeties()
            Dim kern = Rechne(20)
            kern.Regelstrecke.AppLast.RitzelKalkulation = New Global.NORROVIO.DriveControl.Ritzelzahnstange.RitzelKalkulation(New Global.NORROVIO.DriveControl.Entities.Ritzel With {.Waelzkreisdurchmesser = 53.05, .Tmax_Ritzel = 100, .Tmax_Schnittstelle = 80}, True)
            kern.Regelstrecke.AppLast.FensaniaRitzelVerwenden = True
            kern.DoNewCalculation(False)
            Dim werte = kern.Ergebnisse.Werte

            Assert.Equal(2000 * 26.2832 / 53.05, werte.RitzelMaxVorschubkraft.Wert, 2)
            Assert.Equal(26.2832, werte.RitzelMaxVorschubkraft.Auslastung, 3)
            Assert.Equal(100 / 26.2832, werte.RitzelSicherheitSr.Wert, 4)
            Assert.Equal(80 / 26.2832, werte.RitzelSicherheitSs.Wert, 4)
        End Sub

        <Fact>
        Public Sub MeldungenErmitteln_ReportsALoadAboveTheGearboxRating()
            Assert.Empty(Rechne(20).MeldungenErmitteln())

            Assert.Contains("Getriebe_MaxAbtriebsdrehmomentUeberschritten", Rechne(200).MeldungenErmitteln().Select(Function(m) m.Meldungscode))
        End Sub

        ''' <summary>
        ''' Cycle: 1 s from 0 to v, 1 s at v, 1 s pause without load; load values as in LastpunktTests.
        ''' T2max = Tp + J·α at the end of the run-up (α = 2π·n/60 per s), utilisation T2max/160;
        ''' n1max = 5·n, utilisation n1max/5000. Bearing A carries Fr·83/55: P_m = (Σ P³·n·t / Σ n·t)^⅓
        ''' over run-up (mean n/2) and travel (n), n_m = n/2 over the 3 s, L10h = (17800/P_m)³·10⁶/(60·n_m)
        ''' up to 100000 h (too little radial load in the cases given 100000):
        ''' Ritzel m 200: Tp 103.263, J 0.531316, α 20: T2 113.889; Fr = (Tp + 0.526316·α)/0.05/cos 20° =
        '''   2421.84, then 2197.81 → P_m 3436.86, L10 24246.7 h.  Riemen Fv 3000: T2 4 + 0.006·80,
        '''   P 4527.27, n_m 381.972 → 2651.96 h.  Förderband FV 1500, v 5 m/s: T2 32.7 + 1.12111·50,
        '''   P 2263.64, n_m 238.732 → 33945.1 h.  Fahrantrieb: T2 4.905 + 5.01·10.472, P 3701.05, n_m 50
        '''   → 37082.2 h.  Drehtisch T2 3/0.8 + 0.05·62.832 (level table), Spindel 0.263578 + 3.40724e-4·62.832, Schubkurbel
        '''   21.0193 + 0.1·6.2832, Zentrumswickler (D 0.103134) 80·D/2 + 0.02·2/D, Kontaktwickler 2 + 0.007·40.
        ''' </summary>
        Public Shared Iterator Function Anwendungen() As IEnumerable(Of Object())
            ' T2max, n1max and L10h of bearing A for Drehtisch, Spindel, Ritzel, Riemen, Förderband,
            ' Schubkurbel, Zentrums- and Kontaktwickler, Fahrantrieb (the order of LastpunktTests).
            Dim erwartet = {({6.8916, 3000, 100000}), ({0.284986, 3000, 100000}), ({113.889, 954.930, 24246.7}), ({4.48, 3819.72, 2651.96}), ({88.7556, 2387.32, 33945.1}),
                ({21.6476, 300, 100000}), ({4.5132, 925.912, 100000}), ({2.28, 1909.86, 100000}), ({57.3696, 500, 37082.2})}
            For Each fall In Load.LastpunktTests.Faelle().Skip(1).Select(Function(f, i) f.Take(4).Concat({erwartet(i)}).ToArray())
                Select Case CType(fall(0), Type).Name
                    Case NameOf(NORROVIORitzelZahnstange) : fall(2) = New Double() {200.0, 0}
                    Case NameOf(NORROVIORiemen) : CType(fall(1), Riemen.Riemen).Fv = 3000
                    Case NameOf(NORROVIOFoerderband) : CType(fall(1), Foerderband.Foerderband).FV = 1500 : fall(3) = 5.0
                End Select
                Yield fall
            Next
        End Function

        <Theory>
        <MemberData(NameOf(Anwendungen))>
        Public Sub DoNewCalculation_GivesTorqueSpeedUtilisationAndBearingLifeOfEachApplication(typ As Type, entity As Object, zusatz As Double(), v As Double, wert As Double())
            Dim daten As New Betriebsdaten With {.Betriebsdauer = 20000.0 * 3600}
            Dim last = DirectCast(Activator.CreateInstance(typ, New NORROVIOApps(Applikation.Allgemein), entity, daten), BasicAppLast)
            For Each abschnitt In {({0.0, v}), ({v, v}), ({0.0, 0.0})}
                Dim segment As New EinzelSegment(New List(Of DatenDefaults)) With {.Zeit = 1, .StartGeschwindigkeit = abschnitt(0), .EndGeschwindigkeit = abschnitt(1)}
                For i = 0 To zusatz.Length - 1
                    segment(i).SetConstValues = If(abschnitt(1) = 0, 0, zusatz(i))
                Next
                segment.Calculate()
                last.CalcLastFall.ZeitIntervalle.Add(segment)
            Next

            Dim werte = Rechne(last, daten).Ergebnisse.Werte

            Assert.Equal(wert(0), werte.MaxAbtriebsdrehmoment.Wert, 3)
            Assert.Equal(wert(0), werte.MaxAbtriebsdrehmoment.Auslastung * 1.6, 3)
            Assert.Equal(wert(1), werte.MaxAntriebsDrehzahl.Wert, 2)
            Assert.Equal(wert(1), werte.MaxAntriebsDrehzahl.Auslastung * 50, 2)
            Assert.Equal(wert(2), werte.L10AbtriebswelleA.Wert / 3600, 1)
        End Sub

        ''' <summary>
        ''' DIN 743 at notch 3 of NP090's shaft (d 22, 30 mm behind the flange between bearings at 28
        ''' and 83, K 1.6/1.5/1.7, 42CrMo4 at d 22: σB 964.04, σS 714.73): Fr 1000 at the flange gives
        ''' Mb = 1000·28·(83 − 30)/55 = 26.98 Nm, σb = 32·Mb/(π·22³) = 25.81; run-up T 26.2832 gives
        ''' τ = 12.57 (no reversal: τa = τm = 6.285). Sf = 1/√((25.81/(1.2·714.73))² + (12.57/(1.2·714.73/√3))²)
        ''' = 25.40. σbWK = 0.5·964.04/1.5 = 321.35, τWK = 0.3·964.04/1.7 = 170.13, ψ = σWK/(2σB − σWK):
        ''' σbADK = 321.35 − 0.2·√3·6.285 = 319.17, τADK = 170.13 − 0.09678·6.285 = 169.52,
        ''' Sd = 1/√((25.81/319.17)² + (6.285/169.52)²) = 11.24; the result takes the smaller of DIN and FKM.
        ''' </summary>
        <Fact>
        Public Sub DoNewCalculation_GivesTheShaftSafetyAfterDin743()
            Dim kern = Rechne(20)

            Assert.Equal(25.399, kern.FestigkeitsrechnerDIN.Sf3, 3)
            Assert.Equal(11.240, kern.FestigkeitsrechnerDIN.Sd, 3)
            Assert.Equal(Math.Min(11.240, kern.FestigkeitsrechnerFKM.Sd), kern.Ergebnisse.Werte.DynamischeWellensicherheit.Wert, 3)
            Assert.Equal(0.0, kern.FestigkeitsrechnerDIN.Sp)
        End Sub

        ''' <summary>
        ''' 005's utilisation filter over two gearboxes with the results GetriebeTabelle computes for
        ''' each: NP060-5-1A (T2Max = Min(P60 60, T2Wellen 96) = 60) fails a design of T2max 66.28 (110.5 %) that NP090-5-1B
        ''' (160) carries at 41.4 %; a shaft safety demand above NP090's drops it as well.
        ''' </summary>
        <Fact>
        Public Sub GetriebeAuslastungsfilter_KeepsTheGearboxesWithinTheLimits()
            Dim kern = Rechne(60)
            Dim getriebe = {"NP060-5-1A", "NP090-5-1B"}.Select(Function(n) Repositories.Current.GetriebeRepository.GetGetriebe(n)).ToList()
            For Each g In getriebe
                g.FensaniaGetriebe = If(g.FensaniaGetriebe, New FensaniaGetriebe(g))
                kern.DrehmomentRechner.Getriebe = g.FensaniaGetriebe
                kern.DrehmomentRechner.Auslastungsfilter = True
                kern.DrehmomentRechner.GetriebeDatenEinlesen()
                kern.DrehmomentRechner.CalcGetriebeAuslastung()
                g.DrehmomentGetriebeErgebnis = New Global.NORROVIO.DriveControl.Entities.BerechnetesDrehmomentGetriebeErgebnis With {.A_TMax = kern.DrehmomentRechner.DrehmomentGetriebe.A_TMax}
            Next
            Dim args As New Global.NORROVIO.Lib.Filter.Getriebefilter.GetriebeAuslastungsfilterArgs With {.AuslastungMaxAbtriebsdrehmomentAktiv = True, .AuslastungMaxAbtriebsdrehmoment = 100, .WellensicherheitAktiv = True, .Wellensicherheit = 1}

            Using filter As New Global.NORROVIO.Lib.Filter.Getriebefilter.GetriebeAuslastungsfilterManager(getriebe, args, kern, 0) With {.FilterAktiv = True}
                Assert.Equal({"NP090-5-1B"}, filter.VerfuegbareGetriebe.Select(Function(g) g.Produktschluessel))
                Assert.Equal(41.4, getriebe(1).DrehmomentGetriebeErgebnis.A_TMax * 100, 1)

                filter.FilterArgs = New Global.NORROVIO.Lib.Filter.Getriebefilter.GetriebeAuslastungsfilterArgs With {.WellensicherheitAktiv = True, .Wellensicherheit = getriebe(1).Berechnungswerte.AbtWS + 0.01}
                Assert.Empty(filter.VerfuegbareGetriebe.Where(Function(g) g.Produktschluessel = "NP090-5-1B"))
            End Using
        End Sub

        ''' <summary>
        ''' 005's motor utilisation filter, switched on after the calculation changed while it was
        ''' off, rates the motors on the current calculation: at Tp 60 only MA90 B1 (98 %) and BW90
        ''' K3 (77 %) stay within their maximum torque, while at the first calculation (Tp 1) all five do.
        ''' </summary>
        <Fact>
        Public Sub MotorenAuslastungsfilter_SwitchedOnRatesTheMotorsOnTheCurrentCalculation()
            Dim args As New Global.NORROVIO.Lib.Filter.Motorenfilter.MotorenAuslastungsfilterArgs With {.AuslastungMaxDrehmomentAktiv = True, .AuslastungMaxDrehmoment = 100}
            Using filter As New Global.NORROVIO.Lib.Filter.Motorenfilter.MotorenAuslastungsfilterManager(Repositories.Current.MotorRepository.GetMotoren(), args, Rechne(1), 0)
                filter.Kalkulation = Rechne(60)
                filter.FilterAktiv = True

                Assert.Equal({"MA90 B1", "BW90 K3"}, filter.VerfügbareMotoren.Select(Function(m) m.Bezeichnung))
            End Using
        End Sub

        ''' <summary>
        ''' The pinion load filter, switched on while no pinion is preselected, keeps every pinion:
        ''' it has no pitch diameter to scale the torque by.
        ''' </summary>
        <Fact>
        Public Sub RitzelAuslastungsfilter_KeepsAllPinionsWithoutAPreselectedPinion()
            Dim ritzel = Repositories.Current.RitzelRepository.GetRitzelzahnstangenListe()
            Dim args As New Global.NORROVIO.Lib.Filter.Ritzel.RitzelAuslastungsfilterArgs With {.AuslastungDrehmomentRitzelAktiv = True, .AuslastungDrehmomentRitzel = 100}
            Dim filter As New Global.NORROVIO.Lib.Filter.Ritzel.RitzelAuslastungsfilterManager(ritzel, args, Rechne(20))

            filter.FilterAktiv = True

            Assert.Equal(ritzel.Count, filter.VerfuegbareRitzel.Count)
        End Sub

        ''' <summary>
        ''' Motor BW60 K1 (0.32 kgcm²) and a through shaft of 3 kgcm² between motor and gearbox: the
        ''' gearbox filter's λ counts the shaft in kgcm² as the calculation does (3/0.32 more, not 30000/0.32).
        ''' </summary>
        <Fact>
        Public Sub GetriebeAuslastungsfilter_GetLambdaCountsATransmissionElementsInertiaInKgcm2()
            Dim kern = Rechne(20)
            kern.Regelstrecke.Motor = Repositories.Current.MotorRepository.GetMotoren().Single(Function(m) m.GrundTyp = "BW60" AndAlso m.SpezialTyp = "K1")
            kern.Regelstrecke.VerbindungsElementMotorGetriebe = New DurchgehendeWelle With {.C = 0, .Jk = 3}
            kern.DoNewCalculation(False)

            Assert.Equal(kern.Ergebnisse.Werte.Lambda.Wert, Global.NORROVIO.Lib.Filter.Getriebefilter.GetriebeAuslastungsfilterManager.GetLambda(kern, kern.Regelstrecke.Getriebe.Getriebe), 6)
        End Sub

        ''' <summary>
        ''' Profile 2 shows the speed at gauge 2 (gearbox output, 1:1 behind the rigid shaft); profile
        ''' 1 is hidden. The chart gets the points over time, the export the speed every second.
        ''' </summary>
        <Fact>
        Public Sub MessuhrenGrafikAndExport_ShowTheSpeedAtTheGaugeOverTime()
            Dim kern = Rechne(20)
            Dim settings As New Messuhren.MessuhrenChartSettings With {.CurrentMessuhrOrt = Messuhren.MessuhrGrafikAufrufsort.Messuhr2}
            settings.CurrentMessuhrSettings.ProfilEnabled(2) = True
            settings.CurrentMessuhrSettings.ProfilType(2) = New KurvenProfilType(7, 2, 2, 0, Messuhren.Messuhrparameter.Drehzahl, "", "n", Nothing)
            Dim anzahl As Integer() = Nothing, daten As Double(,) = Nothing

            kern.CreateMessuhrenGrafikPunkteArray(settings, anzahl, daten)
            Assert.Equal(0, anzahl(0))
            Assert.Equal(600.0, Enumerable.Range(0, anzahl(1)).Max(Function(k) daten(k, 3)), 6)

            Dim tabelle = kern.GetMessuhrenExportTableSchema(settings, Enumerable.Range(1, 6).ToDictionary(Function(i) i, Function(i) "Drehzahl"), "Zeit")
            tabelle = kern.GetMessuhrenExportTable(1, settings, tabelle)
            Assert.Equal({"POS", "t", "P1"}, tabelle.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
            Assert.Equal(5, tabelle.Rows.Count)
            Assert.Equal({0.0, 600.0, 600.0}, tabelle.Rows.Cast(Of DataRow).Take(3).Select(Function(r) CDbl(r("P1"))))
        End Sub

    End Class

    ''' <summary>
    ''' MittelwertRechner(2): (3²·1 + 4²·1)/2 → √12.5 = 3.53553; weights 1 and 3: √((9 + 48)/4).
    ''' MaxMittelwertRechner over 1, 5, 3, 1 in 4 s: windows of 2 s average 3, 4, 2 → 4; a window
    ''' of the whole range gives the mean 2.5.
    ''' </summary>
    Public Class MittelwertTests

        <Fact>
        Public Sub MittelwertRechner_WeighsPowersOfTheValues()
            Dim rechner As New MittelwertRechner(2)
            rechner.Add(3) : rechner.Add(-4)
            Assert.Equal(Math.Sqrt(12.5), rechner.Mittelwert, 9)

            rechner.ResetSumme()
            rechner.Add(3, 1) : rechner.Add(4, 3)
            Assert.Equal(Math.Sqrt(57 / 4), rechner.Mittelwert, 9)
            Assert.Equal(4.0, rechner.NennerSummeWert)
        End Sub

        <Fact>
        Public Sub MaxMittelwertRechner_TakesTheHighestWindowMean()
            Dim fenster As New MaxMittelwertRechner(4, 4, 2)
            Dim ganz As New MaxMittelwertRechner(4, 4, 4)
            For Each rechner In {fenster, ganz}
                rechner(0) = 1 : rechner(1) = 5 : rechner(2) = 3 : rechner(3) = 1
            Next

            Assert.Equal(4.0, fenster.MaxMittelWert, 9)
            Assert.Equal(2.5, ganz.MaxMittelWert, 9)
        End Sub

    End Class

End Namespace
