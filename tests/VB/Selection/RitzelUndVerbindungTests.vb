Imports System.Reflection
Imports System.Windows.Forms
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Ritzel
Imports NORROVIO.Tests.Tools.Programm

Namespace Selection

    ''' <summary>
    ''' The pinion choice, the transmission elements and the expert results of a design: a design registered with the program's RegelstreckenManager, its pinion
    ''' selector and the dialogs its pictures and buttons open (answered from a timer).
    ''' </summary>
    Public Class RitzelUndVerbindungTests
        Implements IDisposable

        Private ReadOnly _manager As RegelstreckenManager
        Private ReadOnly _strecke As Regelstrecke
        Private ReadOnly _fenster As New Form With {.Width = 1280, .Height = 900}

        Public Sub New()
            Starten()
            _strecke = New Regelstrecke
            _manager = Entwurf(_fenster, _strecke)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _manager.Dispose()
            _fenster.Dispose()
        End Sub

        Private ReadOnly Property Ritzelauswahl As RitzelAuswahl
            Get
                Return Alle(_strecke).OfType(Of RitzelAuswahl)().Single()
            End Get
        End Property

        Private Function LastControl(typ As String) As Control
            Return Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().Single(Function(c) c.GetType().Name = typ)
        End Function

        ''' <summary>A rack and pinion with a process force, on a catalogue gearbox if one is named, the pinion taken from the catalogue.</summary>
        Private Sub RitzelVerwenden(kraft As String, Optional getriebe As String = Nothing)
            _manager.ApplikationWechseln(Applikation.RitzelZahnstange)
            If getriebe IsNot Nothing Then _strecke.Getriebe = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe().Single(Function(g) g.Produktschluessel = getriebe)
            Eingeben(Feld(Of Control)(LastControl("Last"), "M_TechnischerWert"), "100")
            Eingeben(Feld(Of Control)(LastControl("Last"), "FP_TechnischerWert"), kraft)
            Eingeben(Feld(Of Control)(LastControl("Dynamik"), "n2_TechnischerWert"), "1")
            Eingeben(Feld(Of Control)(LastControl("Dynamik"), "t_TechnischerWert"), "2")
            Feld(Of Telerik.WinControls.UI.RadCheckBox)(Ritzelauswahl, "VerwendenCheckBox").Checked = True
        End Sub

        ''' <summary>A general load of 50 Nm at 300 1/min on the gearbox NP090-5-1B.</summary>
        Private Sub Allgemein()
            _manager.ApplikationWechseln(Applikation.Allgemein)
            _strecke.Getriebe = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe().Single(Function(g) g.Produktschluessel = "NP090-5-1B")
            Eingeben(Feld(Of Control)(LastControl("Last"), "TP_TechnischerWert"), "50")
            Eingeben(Feld(Of Control)(LastControl("Dynamik"), "n2_TechnischerWert"), "300")
            Eingeben(Feld(Of Control)(LastControl("Dynamik"), "t_TechnischerWert"), "2")
        End Sub

        <Fact>
        Public Sub Ritzel_AusDemKatalogGewaehlt_RechnetDieAuslegungNeu()
            RitzelVerwenden("1000")
            ' T = F·d/2 with the pitch diameter of the chosen pinion (mm).
            Assert.Equal("PK1", Ritzelauswahl.Ritzel.Ritzel_Typ)
            Assert.Equal(1000 * 42.441 / 2000, _strecke.Calc.Ergebnisse.Werte.MaxDrehmoment.Wert, 3)

            Feld(Of UpDownComboBox)(Ritzelauswahl, "RitzelTypUpDownComboBox").SelectedValue = "PM1"
            Assert.Equal(1.5, Ritzelauswahl.Ritzel.Modul)
            Assert.Equal(1000 * 38.197 / 2000, _strecke.Calc.Ergebnisse.Werte.MaxDrehmoment.Wert, 3)
        End Sub

        <Fact>
        Public Sub Ritzel_AufEinemKataloggetriebe_AusDerTabelleGewaehlt_RechnetNeu()
            RitzelVerwenden("1000", "NP060-5-1A")
            ' The pinion goes on the gearbox's variant whose output takes one.
            Assert.True(Feld(Of Telerik.WinControls.UI.RadCheckBox)(Ritzelauswahl, "VerwendenCheckBox").Enabled)
            Assert.Equal("NP060-5-1M", _strecke.Getriebe.Produktschluessel)

            Dim typen As New List(Of String)
            Modal(Sub() Feld(Of Telerik.WinControls.UI.RadButton)(Ritzelauswahl, "RitzelTabelleOeffnenRadButton").PerformClick(),
                Sub(f)
                    Dim grid = Feld(Of Telerik.WinControls.UI.RadGridView)(f, "RitzelRadGridView")
                    typen.AddRange(grid.ChildRows.Select(Function(r) Feld(Of Global.NORROVIO.DriveControl.Entities.Ritzel)(r.DataBoundItem, "Ritzel").Ritzel_Typ))
                    grid.ChildRows.Single(Function(r) Feld(Of Global.NORROVIO.DriveControl.Entities.Ritzel)(r.DataBoundItem, "Ritzel").Ritzel_Typ = "PM2").IsCurrent = True
                    Feld(Of Telerik.WinControls.UI.RadButton)(f, "RitzelUebernehmenButton").PerformClick()
                End Sub)

            ' The pinions of the gearbox's interface NP060-A.
            Assert.Equal({"PK1", "PM1", "PM2"}, typen.OrderBy(Function(t) t))
            Assert.Equal("PM2", Ritzelauswahl.Ritzel.Ritzel_Typ)
            Assert.Equal(1000 * 53.052 / 2000, _strecke.Calc.Ergebnisse.Werte.MaxDrehmoment.Wert, 3)
        End Sub

        ''' <summary>A design's pinion that the gearbox does not offer (PM1 of module 3, for NP090-A) is still loaded as the chosen pinion.</summary>
        <Fact>
        Public Sub Ritzel_AusDerDateiNichtVerfuegbar_BleibtGewaehlt()
            RitzelVerwenden("1000", "NP060-5-1A")
            Assert.DoesNotContain(Ritzelauswahl.RitzelfilterManager.VerfuegbareRitzel, Function(r) r.Modul = 3)

            Ritzelauswahl.SetZubehoer(New Global.NORROVIO.Serialization.V5.Regelstrecke.Zubehoer.RitzelZahnstange.RitzelAuswahl With {.Ritzel = "3", .Schnittstelle_Getriebe = "NP090-A"})

            Assert.Equal("PM1", Ritzelauswahl.Ritzel?.Ritzel_Typ)
            Assert.Equal(3.0, Ritzelauswahl.Ritzel.Modul)
        End Sub

        <Fact>
        Public Sub RitzelTabelle_AuslastungsfilterOhneZeile_NichtsZuUebernehmen_ZuruecksetzenZeigtAlle()
            RitzelVerwenden("20000")
            Dim zeilen As New List(Of Integer)
            Modal(Sub() Feld(Of Telerik.WinControls.UI.RadButton)(Ritzelauswahl, "RitzelTabelleOeffnenRadButton").PerformClick(),
                Sub(f)
                    Dim tabelle = DirectCast(f, RitzelTabelle)
                    Dim grid = Feld(Of Telerik.WinControls.UI.RadGridView)(tabelle, "RitzelRadGridView")
                    zeilen.Add(grid.Rows.Count)
                    ' No pinion carries the torque of 20 kN on its pitch circle.
                    Feld(Of FilterToggleButton)(tabelle, "AuslastungsfilterToggleButton").IsToggled = True
                    zeilen.Add(grid.Rows.Count)
                    Feld(Of Telerik.WinControls.UI.RadButton)(tabelle, "RitzelUebernehmenButton").PerformClick()
                    Assert.Equal(DialogResult.None, tabelle.DialogResult)
                    Feld(Of Telerik.WinControls.UI.RadButton)(tabelle, "FilterZuruecksetzenButton").PerformClick()
                    zeilen.Add(grid.Rows.Count)
                    tabelle.DialogResult = DialogResult.Cancel
                End Sub)

            Assert.Equal({4, 0, 4}, zeilen)
            Assert.Equal("PK1", Ritzelauswahl.Ritzel.Ritzel_Typ)
        End Sub

        ''' <summary>
        ''' The pinion load filter dialog opens on the limits it is given, one check box off unlike the designer's, and
        ''' Standard brings back the defaults.
        ''' </summary>
        <Fact>
        Public Sub Auslastungsfilter_OeffnenUndStandard_ZeigenDieGrenzenDesManagers()
            _manager.ApplikationWechseln(Applikation.RitzelZahnstange)
            Dim filter = Ritzelauswahl.RitzelfilterManager.Auslastungsfilter
            filter.FilterArgs = New Global.NORROVIO.Lib.Filter.Ritzel.RitzelAuslastungsfilterArgs With {.AuslastungDrehmomentRitzelAktiv = False, .AuslastungDrehmomentRitzel = 80, .AuslastungDrehmomentSchnittstelleAktiv = True, .AuslastungDrehmomentSchnittstelle = 90}
            Dim grenzen = Function() $"{filter.FilterArgs.AuslastungDrehmomentRitzelAktiv} {filter.FilterArgs.AuslastungDrehmomentRitzel} {filter.FilterArgs.AuslastungDrehmomentSchnittstelleAktiv} {filter.FilterArgs.AuslastungDrehmomentSchnittstelle}"
            Using dialog As New Auslastungsfilter(Ritzelauswahl.RitzelfilterManager, Nothing)
                dialog.Show()
                Assert.Equal("False 80 True 90", grenzen())
                Feld(Of Telerik.WinControls.UI.RadButton)(dialog, "StandardButton").PerformClick()
                Assert.Equal("True 100 True 100", grenzen())
            End Using
        End Sub

        <Fact>
        Public Sub Verbindungselement_ZahnradstufeZwischenMotorUndGetriebe_RechnetNeu()
            Allgemein()
            Dim motorMoment = _strecke.Calc.Ergebnisse.Werte.MaxAntriebsdrehmoment.Wert

            Modal(Sub() _strecke.GetType().GetMethod("VerbindungselementMotorGetriebePictureBox_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_strecke, {Nothing, EventArgs.Empty}),
                Sub(form)
                    Feld(Of Telerik.WinControls.UI.RadDropDownList)(form, "VerbindungselementeDropDown").SelectedValue = VerbindungselementTyp.Zahnradstufe
                    Dim stufe = Feld(Of Control)(form, "Stirnradstufe")
                    ' A diameter of 0 is not taken (0.1 instead); then 50 and 100.
                    Eingeben(Feld(Of Control)(stufe, "DM1_TechnischerWert"), "0")
                    Assert.Equal(0.1, Feld(Of TechnischerWert)(stufe, "DM1_TechnischerWert").KalkWert, 6)
                    Eingeben(Feld(Of Control)(stufe, "DM1_TechnischerWert"), "50")
                    Eingeben(Feld(Of Control)(stufe, "DM2_TechnischerWert"), "100")
                    Eingeben(Feld(Of Control)(stufe, "Eta_TechnischerWert"), "95")
                    ' T_R is a torque and s a backlash.
                    Eingeben(Feld(Of Control)(stufe, "TR_TechnischerWert"), "2")
                    Eingeben(Feld(Of Control)(stufe, "S_TechnischerWert"), "3")
                    Assert.Equal({"Nm", "arcmin"}, {Feld(Of TechnischerWert)(stufe, "TR_TechnischerWert").Einheit.Einheit, Feld(Of TechnischerWert)(stufe, "S_TechnischerWert").Einheit.Einheit})
                    Feld(Of Telerik.WinControls.UI.RadButton)(form, "ÜbernehmenButton").PerformClick()
                End Sub)

            Dim zahnradstufe = Assert.IsType(Of Zahnradstufe)(_strecke.Verbindungselemente.MotorGetriebe)
            Assert.Equal({50.0, 100.0, 95.0, 2.0, 3.0}, {zahnradstufe.d01, zahnradstufe.d02, zahnradstufe.ni, zahnradstufe.Tr, zahnradstufe.s2})
            ' The motor turns twice as fast through the stage, so it needs half the torque over η, and the friction torque T_R on top.
            Assert.Equal(motorMoment / 2 / 0.95 + 2, _strecke.Calc.Ergebnisse.Werte.MaxAntriebsdrehmoment.Wert, 3)
        End Sub

        ''' <summary>
        ''' A belt stage d_M1 50, d_M2 100 (i 2, η 95 %) between motor and gearbox: the motor
        ''' turns twice as fast and needs half the torque over η. Its backlash s 2 is held in arcmin, as the document reads it.
        ''' </summary>
        <Fact>
        Public Sub Verbindungselement_RiemenstufeZwischenMotorUndGetriebe_AendertDrehzahlUndMoment()
            Allgemein()
            Dim werte = _strecke.Calc.Ergebnisse.Werte
            Dim vorher = {werte.MaxAntriebsDrehzahl.Wert, werte.MittlereAntriebsDrehzahl.Wert, werte.MaxAntriebsdrehmoment.Wert}

            Modal(Sub() _strecke.GetType().GetMethod("VerbindungselementMotorGetriebePictureBox_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_strecke, {Nothing, EventArgs.Empty}),
                Sub(form)
                    Feld(Of Telerik.WinControls.UI.RadDropDownList)(form, "VerbindungselementeDropDown").SelectedValue = VerbindungselementTyp.Riemenstufe
                    Dim stufe = Feld(Of Control)(form, "Riemenstufe")
                    Eingeben(Feld(Of Control)(stufe, "DM1_TechnischerWert"), "50")
                    Eingeben(Feld(Of Control)(stufe, "DM2_TechnischerWert"), "100")
                    Eingeben(Feld(Of Control)(stufe, "Eta_TechnischerWert"), "95")
                    Eingeben(Feld(Of Control)(stufe, "S_TechnischerWert"), "2")
                    Feld(Of Telerik.WinControls.UI.RadButton)(form, "ÜbernehmenButton").PerformClick()
                End Sub)

            Assert.Equal(2.0, Assert.IsType(Of Riemenstufe)(_strecke.Verbindungselemente.MotorGetriebe).s2, 6)
            werte = _strecke.Calc.Ergebnisse.Werte
            Assert.Equal({2 * vorher(0), 2 * vorher(1)}, {werte.MaxAntriebsDrehzahl.Wert, werte.MittlereAntriebsDrehzahl.Wert})
            Assert.Equal(vorher(2) / 2 / 0.95, werte.MaxAntriebsdrehmoment.Wert, 3)

            ' Undo reads the design back from its serialized state, s as the backlash it was written as.
            Eingeben(Feld(Of Control)(LastControl("Last"), "TP_TechnischerWert"), "60")
            _manager.Rueckgaengig()
            Assert.Equal(2.0, Assert.IsType(Of Riemenstufe)(_strecke.Verbindungselemente.MotorGetriebe).s2, 6)
        End Sub

        ''' <summary>
        ''' The environment conditions reach the thermal check: 40 °C instead of 20 °C ambient
        ''' leave 50 instead of 70 K up to the gearbox's 90 °C for the same heating, so the thermal
        ''' utilisation grows by 70/50.
        ''' </summary>
        <Fact>
        Public Sub Umgebungsbedingungen_HoehereUmgebungstemperatur_ErhoehtDieThermischeAuslastung()
            Allgemein()
            Dim auslastung = _strecke.Calc.Ergebnisse.Werte.ThermischeAuslastung.Auslastung

            Modal(Sub() Feld(Of Telerik.WinControls.UI.RadButton)(_strecke, "UmgebungsbedingungenButton").PerformClick(),
                Sub(form)
                    Eingeben(Feld(Of Control)(form, "ThetaU_TechnischerWert"), "40")
                    Feld(Of Telerik.WinControls.UI.RadButton)(form, "ÜbernehmenButton").PerformClick()
                End Sub)

            Assert.Equal(auslastung * 70 / 50, _strecke.Calc.Ergebnisse.Werte.ThermischeAuslastung.Auslastung, 6)
        End Sub

        ''' <summary>
        ''' The environment dialog as the button shows it: at least its designed size, Apply and
        ''' Cancel inside its client area; the altitude, held in m, shows 100 m by default and a typed 1000 m
        ''' is stored as 1000.
        ''' </summary>
        <Fact>
        Public Sub Umgebungsbedingungen_KnoepfeSichtbar_AufstellhoeheInMetern()
            Modal(Sub() Feld(Of Telerik.WinControls.UI.RadButton)(_strecke, "UmgebungsbedingungenButton").PerformClick(),
                Sub(form)
                    Assert.True(form.Width >= form.MinimumSize.Width AndAlso form.Height >= form.MinimumSize.Height, form.Size.ToString())
                    For Each knopf In {"ÜbernehmenButton", "AbbrechenButton"}.Select(Function(n) Feld(Of Control)(form, n))
                        Assert.True(form.ClientRectangle.Contains(form.RectangleToClient(knopf.RectangleToScreen(knopf.ClientRectangle))), knopf.Name)
                    Next
                    Dim hoehe = Feld(Of TechnischerWert)(form, "H_TechnischerWert")
                    Assert.Equal((100.0, "m"), (hoehe.Wert, hoehe.Einheit.Einheit))
                    Eingeben(hoehe, "1000")
                    Feld(Of Telerik.WinControls.UI.RadButton)(form, "ÜbernehmenButton").PerformClick()
                End Sub)

            Assert.Equal(1000.0, _strecke.Umgebungsbedingungen.Aufstellhöhe)
        End Sub

        <Fact>
        Public Sub Expertenergebnisse_Lagerdaten_ZeigenDieWerteDerNeuenAuslegung()
            Allgemein()
            Eingeben(Feld(Of Control)(LastControl("Last"), "FR_TechnischerWert"), "2000")
            Using experten As New ExpertenErgebnisse
                _fenster.Controls.Add(experten)
                ' As the main window hands the results over (SetErgebnisControls).
                experten.Ergebnisse = _strecke.Calc.Ergebnisse.Werte.GetAll().Select(Function(e) e.ToDriveControl).ToList()
                experten.GetType().GetMethod("ErgebnisItemInfoButton_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(experten, {Feld(Of Object)(experten, "L10AbtriebswelleAErgebnisItem"), EventArgs.Empty})

                Using lagerdaten = System.Windows.Forms.Application.OpenForms.OfType(Of Global.NORROVIO.UI.LagerDaten)().Single()
                    Dim zeilen = Feld(Of Control)(lagerdaten, "TableLayoutPanel1").Controls.OfType(Of ErgebnisItem)().Select(Function(i) i.Ergebnis).ToArray()
                    Assert.Equal({"LagerA_MittlereDrehzahl", "LagerA_MittlereRadialkraft", "LagerA_MittlereAxialkraft", "LagerA_S0"}, zeilen.Select(Function(z) z.Key.Name))
                    Dim radialkraft = _strecke.Calc.Ergebnisse.Werte.L10AbtriebswelleA_MittlereRadialkraft.Wert
                    Assert.True(radialkraft > 0)
                    Assert.Equal(radialkraft, zeilen(1).Wert, 3)
                End Using
            End Using
        End Sub

    End Class

End Namespace
