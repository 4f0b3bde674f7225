Imports System.Windows.Forms
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Rechner
Imports Mtr = NORROVIO.Serialization.V5.MassentraegheitsRechner

Namespace Tools

    ''' <summary>The calculator forms where they add to 005's formulas (which RechnerTests covers).</summary>
    Public Class RechnerFormTests

        <Fact>
        Public Sub Leistungsrechner_FillsTheUncheckedField_OnlyFromExactlyTwoInputs()
            Starten()
            Using f As New LeistungsRechner()
                Dim leistung = Feld(Of TechnischerWertMitCheckBox)(f, "LeistungTechnischerWertMitCheckBox")
                Dim drehzahl = Feld(Of TechnischerWertMitCheckBox)(f, "DrehzahlTechnischerWertMitCheckBox")
                Dim moment = Feld(Of TechnischerWertMitCheckBox)(f, "DrehmomentTechnischerWertMitCheckBox")
                leistung.Checked = True : drehzahl.Checked = True : moment.Checked = False
                leistung.KalkWert = 1.5 : drehzahl.KalkWert = -3000
                Feld(Of Telerik.WinControls.UI.RadButton)(f, "BerechnenButton").PerformClick()
                ' The speed counts by its magnitude; in the shipped units 1.5 kW at 3000 1/min (50 Hz) give
                ' 1500 W / (2π · 50 Hz) = 4.77465 Nm.
                Assert.Equal(4.77465, moment.KalkWert, 4)

                ' With one input left the result stays as it was.
                leistung.Checked = False : drehzahl.KalkWert = 10
                Feld(Of Telerik.WinControls.UI.RadButton)(f, "BerechnenButton").PerformClick()
                Assert.Equal(4.77465, moment.KalkWert, 4)
            End Using
        End Sub

        ''' <summary>The power calculator's last table row takes the height left over, so Calculate and Close show whole, in their designed order.</summary>
        <Fact>
        Public Sub Leistungsrechner_ZeigtBerechnenUndSchliessenGanz()
            Starten()
            Using f As New LeistungsRechner()
                f.Show()
                Dim berechnen = Feld(Of Control)(f, "BerechnenButton"), schliessen = Feld(Of Control)(f, "SchliessenButton")
                Assert.All({berechnen, schliessen}, Sub(b) Assert.True(b.Height >= 30, b.Bounds.ToString()))
                Assert.True(berechnen.Right <= schliessen.Left, $"Calculate {berechnen.Bounds}, Close {schliessen.Bounds}")
            End Using
        End Sub

        <Fact>
        Public Sub Zentripetalkraftrechner_GivesMassTimesSpeedSquaredOverTheRadiusInMetres()
            Starten()
            Using f As New ZentripetalkraftRechner(250, 50, 100)
                f.Show()
                Eingeben(Feld(Of TechnischerWert)(f, "KurvenradiusTechnischerWert"), "1000")
                Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenRadButton").PerformClick()

                ' 300 kg at 100 m/s on a curve of 1000 mm (1 m): 300 · 100² / 1 = 3,000,000 N.
                Assert.Equal(DialogResult.OK, f.DialogResult)
                Assert.Equal(3000000.0, f.Zentripetalkraft, 3)
            End Using
        End Sub

        ''' <summary>
        ''' In a movement row made constant after E2 was entered, the calculator's force goes to
        ''' A1 and from there to every phase.
        ''' </summary>
        <Fact>
        Public Sub Zentripetalkraftrechner_InAConstantMovementRow_FillsEveryPhase()
            Starten()
            Using fenster As New Form
                Dim vorgaben As New Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults("Fz", "Fz", Global.NORROVIO.DriveControl.Einheiten.Maß.Kraft, "") With {.ZentripetalkraftRechnerButtonAnzeigen = True}
                Dim zeile As New Global.NORROVIO.UI.Last.Controls.BewegungZusatzDatenRow(fenster, vorgaben, New Global.NORROVIO.Load.Zeitverlauf.BewegungZusatzDatenItem, Nothing)
                AddHandler zeile.ZentripetalkraftDatenBenoetigt, Sub(s, e)
                                                                      e.MasseLast = 250 : e.MasseFahrzeug = 50 : e.Geschwindigkeit = 100
                                                                  End Sub
                fenster.Show()
                zeile.GetType().GetMethod("twcDataE2_Enter", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(zeile, {zeile, EventArgs.Empty})
                Feld(Of Telerik.WinControls.UI.RadCheckBox)(zeile, "chkConst").Checked = True
                Modal(Sub() Feld(Of Telerik.WinControls.UI.RadButton)(zeile, "RechnerButton").PerformClick(),
                      Sub(f)
                          Eingeben(Feld(Of TechnischerWert)(f, "KurvenradiusTechnischerWert"), "1000")
                          Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenRadButton").PerformClick()
                      End Sub)
                Dim daten = zeile.ZusatzDatenItem.SegmenteZusatzDaten
                Assert.All({daten(1).StartWert, daten(2).EndWert, daten(4).EndWert}, Sub(w) Assert.Equal(3000000.0, w, 3))
            End Using
        End Sub

        <Fact>
        Public Sub Kraftzerlegungsrechner_SplitsTheForce_AndAForceOfZeroLeavesNothingToApply()
            Starten()
            Using f As New KraftzerlegungsRechner(Nothing)
                f.Show()
                Eingeben(Feld(Of TechnischerWert)(f, "KraftTechnischerWert"), "10")
                Eingeben(Feld(Of TechnischerWert)(f, "WinkelTechnischerWert"), "30")
                ' 10 N at 30°: axial 10 · cos 30° = 8.66025 N, radial 10 · sin 30° = 5 N.
                Assert.Equal(8.66025, f.AxialKraft, 5)
                Assert.Equal(5.0, f.RadialKraft, 5)
                Assert.True(Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenRadButton").Enabled)

                ' The force set back to 0 has no components, and nothing is left to apply.
                Eingeben(Feld(Of TechnischerWert)(f, "KraftTechnischerWert"), "0")
                Assert.Equal(0.0, f.AxialKraft, 5)
                Assert.Equal(0.0, f.RadialKraft, 5)
                Assert.False(Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenRadButton").Enabled)
            End Using
        End Sub

        <Fact>
        Public Sub Kraftangriffspunktrechner_EineEingabeAufNull_LaesstNichtsZuUebernehmen()
            Starten()
            Using f As New KraftangriffspunktRechner(Nothing)
                f.Show()
                Eingeben(Feld(Of TechnischerWert)(f, "Abstand_m_TechnischerWert"), "100")
                Eingeben(Feld(Of TechnischerWert)(f, "Wellenlaenge_L4_TechnischerWert"), "40")
                ' m + L4 / 2 = 100 + 20 = 120 mm.
                Assert.Equal(120.0, f.KraftAngriffsPunkt, 4)
                Assert.True(Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenRadButton").Enabled)

                ' The old point no longer fits the inputs, so it cannot be applied.
                Eingeben(Feld(Of TechnischerWert)(f, "Abstand_m_TechnischerWert"), "0")
                Assert.False(Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenRadButton").Enabled)
            End Using
        End Sub

        ''' <summary>A system of one body given by its mass (400 kg) and inertia (20 kgcm²), as a load panel keeps it.</summary>
        Private Shared Function EinKoerper() As Global.NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
            Dim system As New Global.NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(Nothing)
            system.EinzelkoerperHinzufuegen(New Global.NORROVIO.Lib.Rechner.Mtr.Einzelkoerper(New Global.NORROVIO.DriveControl.Rechner.Mtr.Entities.EinzelKoerper With {
                .Anzahl = 1, .Vorzeichen = Global.NORROVIO.DriveControl.Rechner.Mtr.Enums.Vorzeichen.Positiv, .RaeumlicheVerteilung = Global.NORROVIO.DriveControl.Rechner.Mtr.Enums.RaeumlicheVerteilung.AufEinemPunkt,
                .Material = Global.NORROVIO.Lib.Rechner.Mtr.MaterialProvider.Finde(Global.NORROVIO.DriveControl.Rechner.Mtr.Enums.Material.Stahl),
                .Koerper = New Global.NORROVIO.DriveControl.Rechner.Mtr.Entities.AllgemeineKoerperForm With {.Masse = 400, .Traegheit = 20}}))
            system.Berechne()
            Return system
        End Function

        <Fact>
        Public Sub Massentraegheitsrechner_OpensAgainWithItsBody()
            Starten()
            Using f As New MassentraegheitsRechner(False, True)
                f.GesamtSystem = EinKoerper()
                ' An exception while the window is made reaches the UI thread's handler, as Sub Main's reports it.
                Dim fehler As Exception = Nothing
                Dim melden As Threading.ThreadExceptionEventHandler = Sub(s, e) fehler = If(fehler, e.Exception)
                AddHandler System.Windows.Forms.Application.ThreadException, melden
                f.Show()
                RemoveHandler System.Windows.Forms.Application.ThreadException, melden
                Assert.Null(fehler)
                Assert.Equal(Global.NORROVIO.DriveControl.Rechner.Mtr.Enums.Koerperform.AllgemeineTraegheit, Feld(Of Telerik.WinControls.UI.RadDropDownList)(f, "KoerperFormenDropDown").SelectedValue)
            End Using
        End Sub

        <Fact>
        Public Sub Fahrantrieb_MF_TakesTheMassOfTheCalculatorsSystem()
            Starten()
            Using fenster As New Form, daten As New Global.NORROVIO.UI.Last.Controls.Fahrantrieb.Applikationsdaten()
                fenster.Controls.Add(daten)
                fenster.Show()
                GetType(Global.NORROVIO.UI.Last.Controls.Fahrantrieb.Applikationsdaten).GetField("_massenTraegheitGesamtsystemMf", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(daten, EinKoerper())
                Modal(Sub() Feld(Of Telerik.WinControls.UI.RadButton)(daten, "BerechneMFButton").PerformClick(),
                      Sub(d) Feld(Of Telerik.WinControls.UI.RadButton)(d, "UebernehmenButton").PerformClick())
                Assert.Equal(400.0, Feld(Of TechnischerWert)(daten, "MF_TechnischerWert").KalkWert)
            End Using
        End Sub

        <Fact>
        Public Sub Massentraegheitsrechner_AddsBodiesButNoMasslessOne_AndTheSystemSurvivesAnMtrxFile()
            Starten()
            Using f As New MassentraegheitsRechner(True, False)
                f.Show()
                Feld(Of Telerik.WinControls.UI.RadDropDownList)(f, "KoerperFormenDropDown").SelectedValue = Global.NORROVIO.DriveControl.Rechner.Mtr.Enums.Koerperform.HorizontalerZylinder
                Dim zylinder = Feld(Of Control)(f, "ZylinderControl")
                Eingeben(Feld(Of Control)(zylinder, "AussendurchmesserTechnischerWert"), "100")
                Eingeben(Feld(Of Control)(zylinder, "LaengeTechnischerWert"), "50")
                Dim masse = Feld(Of TechnischerWert)(f, "MasseTechnischerWert").KalkWert
                Feld(Of Telerik.WinControls.UI.RadButton)(f, "KoerperHinzufuegenButton").PerformClick()
                Eingeben(Feld(Of Control)(zylinder, "LaengeTechnischerWert"), "0")
                Feld(Of Telerik.WinControls.UI.RadButton)(f, "KoerperHinzufuegenButton").PerformClick()

                ' Steel (7850 kg/m³), 100 mm across, 50 mm long: π · 0.05² · 0.05 m³ · 7850 = 3.08269 kg,
                ' J = m · r² / 2 = 0.00385336 kgm² = 38.5336 kgcm² (the shipped calculation units).
                Assert.Equal(3.08269, masse, 5)
                Assert.Single(f.GesamtSystem.EinzelkoerperListe)
                Assert.Equal(1.0, f.GesamtSystem.Entity.Masse / masse, 6)
                Assert.Equal(38.5336, f.GesamtSystem.Entity.Traegheit, 4)

                ' Saved and opened as the calculator's save and open buttons do.
                Dim xml = GesamtsystemLoader.Instance.ToXML(New Mtr.NORROVIOData(Mtr.GesamtSystem.AusEntitaetEinlesen(f.GesamtSystem.Entity)))
                Dim geoeffnet = New Global.NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(GesamtsystemLoader.Instance.FromXml("system", xml).GesamtSystem?.InEntitaetLaden)
                geoeffnet.Berechne()
                Assert.Equal(1.0, geoeffnet.Entity.Masse / masse, 6)
            End Using
        End Sub

        ''' <summary>The save dialog proposes a file name of today's date even where the date is written with slashes (English, British dates).</summary>
        <Fact>
        Public Sub Massentraegheitsrechner_ProposesADatedFileNameWithoutFolders()
            Starten()
            Dim sprache = Global.NORROVIO.Main.gApp.Language.TwoLetterIsoLanguageName, kultur = Threading.Thread.CurrentThread.CurrentCulture
            Global.NORROVIO.Main.gApp.Language.TwoLetterIsoLanguageName = "EN"
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            Try
                Using f As New MassentraegheitsRechner(True, False)
                    f.Show()
                    Dim vorschlag As String = Nothing
                    Modal(Sub() Feld(Of Telerik.WinControls.UI.RadButton)(f, "SystemSpeichernRadButton").PerformClick(),
                          Sub(d)
                              vorschlag = Alle(d).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text
                              d.CancelButton.PerformClick()
                          End Sub)
                    Assert.StartsWith(Date.Today.ToString("dd-MM-yyyy") & "_", vorschlag)
                End Using
            Finally
                Global.NORROVIO.Main.gApp.Language.TwoLetterIsoLanguageName = sprache
                Threading.Thread.CurrentThread.CurrentCulture = kultur
            End Try
        End Sub

        <Fact>
        Public Sub Teilkreisrechner_GivesTheDiameterInItsLengthUnit_AndRefusesASteepHelixAngle()
            Starten()
            Using f As New TeilkreisRechner()
                f.Show()
                Feld(Of Telerik.WinControls.UI.RadSpinEditor)(f, "ZaehnezahlRadSpinEditor").Value = 20
                Eingeben(Feld(Of Control)(f, "ModulTechnischerWertTextBox"), "2")
                ' 20 teeth of module 2 mm: 40 mm.
                Assert.Equal(40.0, f.Durchmesser, 4)
                Assert.True(Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenRadButton").Enabled)

                ' Outside ±45° the angle is refused (a message box, logged here) and set back to 0.
                Eingeben(Feld(Of Control)(f, "WinkelTechnischerWert"), "50")
                Assert.Equal(0.0, Feld(Of TechnischerWert)(f, "WinkelTechnischerWert").KalkWert)
                Assert.False(Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenRadButton").Enabled)
            End Using
        End Sub

    End Class

End Namespace
