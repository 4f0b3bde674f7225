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

        Private Shared Function Rechne(tp As Double) As KalkulationsKern
            Dim getriebe = Repositories.Current.GetriebeRepository.GetGetriebe("NP090-5-1B")
            getriebe.cT2_Dynamik = 0
            Dim apps As New NORROVIOApps(Applikation.Allgemein)
            Dim daten As New Betriebsdaten With {.Betriebsdauer = 20000.0 * 3600}
            Dim last As New NORROVIOAllgemeineLast(apps, New AllgemeineLast.AllgemeineLast, daten)
            For Each abschnitt In {({0.0, 600, 1, tp, 1000}), ({600.0, 600, 2, tp, 1000}), ({0.0, 0, 1, 0, 0})}
                Dim segment As New EinzelSegment(New List(Of DatenDefaults)) With {.StartGeschwindigkeit = abschnitt(0), .EndGeschwindigkeit = abschnitt(1), .Zeit = abschnitt(2)}
                segment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eJ2).SetConstValues = 1000
                segment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eTp).SetConstValues = abschnitt(3)
                segment.App_Allglast_Zusatzdata(ZeitIntervall.AllgLastZDType.eFr).SetConstValues = abschnitt(4)
                segment.Calculate()
                last.CalcLastFall.ZeitIntervalle.Add(segment)
            Next
            last.CreateCalculationLast()
            last.BerechneBetriebsDauerDaten()
            Dim appLast As New AppLast With {.ZeitPunkteData = last.ZeitPunkteData, .Abs_n_max = last.Abs_n_max, .Abs_nv_MU0_max = last.Abs_nv_MU0_max,
                .TotalZeit = last.CalcLastFall.TotalZeit, .GesamtZeit = last.CalcLastFall.GesamtZeit, .Betriebsdauer = daten.Betriebsdauer, .Angriffspunkt = last.Angriffspunkt}
            Dim elemente As New RegelstreckeVerbindungselemente With {.GetriebeLast = New DurchgehendeWelle With {.C = 0}, .MotorGetriebe = New DurchgehendeWelle With {.C = 0}}
            Dim regelstrecke As New Global.NORROVIO.DriveControl.Regelstrecke.Regelstrecke(appLast, elemente, New Umgebungsbedingungen.Umgebungsbedingungen, Nothing, apps)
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

        <Fact>
        Public Sub MeldungenErmitteln_ReportsALoadAboveTheGearboxRating()
            Assert.Empty(Rechne(20).MeldungenErmitteln())

            Assert.Contains("Getriebe_MaxAbtriebsdrehmomentUeberschritten", Rechne(200).MeldungenErmitteln().Select(Function(m) m.Meldungscode))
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
