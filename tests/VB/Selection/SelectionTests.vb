Imports System.Windows.Forms
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Manager
Imports NORROVIO.Tests.Tools.Programm

Namespace Selection

    ''' <summary>
    ''' The selection and load jobs of a design tab after Main.Init(): a design control
    ''' registered with the program's RegelstreckenManager, and the dialogs its buttons open, driven
    ''' through their own handlers. Message boxes stay suppressed here (logged, answered OK).
    ''' </summary>
    Public Class SelectionTests
        Implements IDisposable

        Private ReadOnly _manager As RegelstreckenManager
        Private ReadOnly _strecke As Regelstrecke
        Private ReadOnly _fenster As New Form With {.Width = 1280, .Height = 900}
        Private ReadOnly _meldungen As Boolean = Global.NORROVIO.Helpers.MessageBoxHelper.MsgBoxAnzeigen

        Public Sub New()
            Starten()
            Global.NORROVIO.Helpers.MessageBoxHelper.MsgBoxAnzeigen = False
            _strecke = New Regelstrecke
            _manager = Entwurf(_fenster, _strecke)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _manager.Dispose()
            _fenster.Dispose()
            Global.NORROVIO.Helpers.MessageBoxHelper.MsgBoxAnzeigen = _meldungen
        End Sub

        Private Shared Function Getriebe(produktschluessel As String) As Global.NORROVIO.DriveControl.Entities.Getriebe
            Return Global.NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe().Single(Function(g) g.Produktschluessel = produktschluessel)
        End Function

        Private Shared Sub Klicken(form As Control, knopf As String)
            Feld(Of Telerik.WinControls.UI.RadButton)(form, knopf).PerformClick()
        End Sub

        ''' <summary>A servo motor's rated values and geometry in the motor editor, flange B5, all but the maker.</summary>
        Private Shared Sub ServomotorAusfuellen(form As Control)
            Feld(Of Telerik.WinControls.UI.RadRadioButton)(form, "FlanschtypB5RadRadioButton").IsChecked = True
            Feld(Of Telerik.WinControls.UI.RadDropDownList)(form, "SpannungstypServomotorRadDropDownList").SelectedIndex = 0
            Feld(Of Telerik.WinControls.UI.RadDropDownList)(form, "GewindeMotorMontageRadDropDownList").SelectedIndex = 0
            For Each wert In {("Servomotor_TNenn", "2"), ("Servomotor_TMax", "6"), ("Servomotor_T0", "2"), ("Servomotor_J", "1"), ("Servomotor_nNenn", "3000"),
                              ("Servomotor_nMax", "6000"), ("Servomotor_m", "2"), ("Servomotor_U", "400"), ("DLochkreis", "75"), ("NutzbareMotorwellenlaenge", "28"),
                              ("DMotorwelle", "14"), ("DZentrierbund", "60"), ("DurchmesserVierkantmass", "70"), ("Zentrierbundlaenge", "3"), ("Motorwellenlaenge", "30"), ("Motorgehaeuselaenge", "150")}
                Eingeben(Feld(Of Control)(form, wert.Item1 & "_TechnischerWert"), wert.Item2)
            Next
            For Each eintrag In {("BaureiheTextBox", "EB"), ("GrundtypTextBox", "EB70"), ("SpezialtypTextbox", "S1")}
                Feld(Of Control)(form, eintrag.Item1).Text = eintrag.Item2
            Next
        End Sub

        <Fact>
        Public Sub Applikation_DieZehnLastfaelle_WechselnDieLasteingabeUndRechnenNeu()
            For Each applikation As Applikation In [Enum].GetValues(GetType(Applikation))
                _manager.ApplikationWechseln(applikation)

                Assert.Equal(applikation, _manager.ApplikationsManager.Applikation)
                Dim controls = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Select(Function(c) c.GetType().Name).ToArray()
                Assert.Contains("Einsatzdauer", controls)
                Assert.Contains("Applikationsdaten", controls)
                Assert.True(_strecke.Kalkuliert)
            Next
        End Sub

        ''' <summary>
        ''' A travel drive of 1000 kg at 100 1/min on NP060-5-1A: "Use wheel" takes the gearbox's wheel
        ''' (Laufrad 125, μ_R 0.1) into the design, T = m·g·μ_R·d_r/2/n_r.
        ''' </summary>
        <Fact>
        Public Sub Fahrantrieb_RadVerwenden_RechnetMitDemRadDesGetriebes()
            _manager.ApplikationWechseln(Applikation.Fahrantrieb)
            _strecke.Getriebe = Getriebe("NP060-5-1A")
            Dim controls = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().ToArray()
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Last"), "M_TechnischerWert"), "1000")
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Dynamik"), "n2_TechnischerWert"), "100")
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Dynamik"), "t_TechnischerWert"), "1")

            Feld(Of Telerik.WinControls.UI.RadCheckBox)(Alle(_strecke).OfType(Of Global.NORROVIO.UI.Rad.RadAuswahl)().Single(), "VerwendenCheckBox").Checked = True

            Assert.Equal(125, Feld(Of TechnischerWert)(controls.Single(Function(c) c.GetType().Name = "Applikationsdaten"), "DR_TechnischerWert").KalkWert, 3)
            Assert.Equal(1000 * 9.81 * 0.1 * 0.0625 / 2, _strecke.Calc.Ergebnisse.Werte.MaxDrehmoment.Wert, 2)
        End Sub

        <Fact>
        Public Sub Fahrantrieb_Radanordnung_WirdUebernommen_OhneAuswahlBleibtSieUnveraendert()
            Using form As New Global.NORROVIO.UI.Last.FahrantriebsAnzahlAntriebsRaederAuswahlForm With {.FahrantriebTyp = FahrantriebTyp.Direkt, .Nr = 2, .Nrg = 2}
                form.Show()
                Feld(Of Telerik.WinControls.UI.RadRadioButton)(form, "Direkt24RadRadioButton").IsChecked = True
                Klicken(form, "UebernehmenRadButton")
                Assert.Equal({2, 4}, {form.Nr, form.Nrg})
            End Using
            ' Without a checked arrangement the dialog closes and hands back what it was given.
            Using form As New Global.NORROVIO.UI.Last.FahrantriebsAnzahlAntriebsRaederAuswahlForm With {.FahrantriebTyp = FahrantriebTyp.Direkt, .Nr = 2, .Nrg = 4}
                form.Show()
                For Each knopf In Alle(form).OfType(Of Telerik.WinControls.UI.RadRadioButton)()
                    knopf.IsChecked = False
                Next
                Klicken(form, "UebernehmenRadButton")
                Assert.Equal({2, 4}, {form.Nr, form.Nrg})
            End Using
        End Sub

        <Fact>
        Public Sub Getriebe_Auswahl_RechnetNeuUndZeigtSeineTechnischenDaten()
            _strecke.Getriebe = Getriebe("NP090-5-1B")

            Assert.Equal("NP090-5-1B", _strecke.LetzteKalkulation.KalkulationsKern.DrehmomentRechner.Getriebe.Getriebe.Produktschluessel)
            Dim t2max = _strecke.Calc.DrehmomentRechner.DrehmomentGetriebe.T2Max
            Assert.True(t2max > 0)
            Assert.Equal(t2max, Feld(Of TechnischerWert)(_strecke, "TechnischeDatenGetriebe_T2max").KalkWert, 3)
        End Sub

        ''' <summary>
        ''' The special output shaft dialog for an active special shaft of NP060-5-1A (type A) stored with D3 20 mm
        ''' and no key width shows the width for D3, 6 mm.
        ''' </summary>
        <Fact>
        Public Sub Getriebe_SonderabtriebswelleOhnePassfederbreite_ZeigtDieBreiteZuD3()
            Dim np060 = Getriebe("NP060-5-1A")
            Dim abtrieb = np060.FensaniaGetriebe.GetriebeAbtrieb
            Dim kerbart = abtrieb.Kerbart_Pos2
            ' An active special shaft takes notch type WA or WAF, which the catalogue rows here leave out; the shaft keeps a copy.
            abtrieb.Kerbart_Pos2 = "WA"
            Dim welle As New Global.NORROVIO.DriveControl.Regelstrecke.Getriebe.SonderAbtriebswelle(np060.FensaniaGetriebe) With {.D3 = 20, .B = 0, .Aktiv = True}
            abtrieb.Kerbart_Pos2 = kerbart
            Using form As New Global.NORROVIO.UI.Getriebe.Op8SonderabtriebswelleForm With {.Getriebe = np060, .Sonderwelle = welle}
                form.Show()
                Assert.Equal(6, Feld(Of TechnischerWert)(form, "BTechnischerWert").KalkWert, 3)
            End Using
            ' D3 set back to the catalogue value: the shaft computes as the catalogue shaft again.
            welle.D3 = abtrieb.D3_OP8
            Assert.Equal(0.0, welle.BerechneDeltaJ())
        End Sub

        <Fact>
        Public Sub Ergebnisse_NachLasteingabeUndGetriebewahl_ZeigenNeueWerteUndMeldungen()
            _strecke.Getriebe = Getriebe("NP090-5-1B")
            Dim controls = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().ToArray()
            Dim dynamik = controls.Single(Function(c) c.GetType().Name = "Dynamik")
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Last"), "TP_TechnischerWert"), "150")
            Eingeben(Feld(Of Control)(dynamik, "n2_TechnischerWert"), "300")
            Eingeben(Feld(Of Control)(dynamik, "t_TechnischerWert"), "2")

            Dim kern = _strecke.LetzteKalkulation.KalkulationsKern
            Assert.True(kern.ApplikationDefiniert)
            Assert.Equal(150, kern.Ergebnisse.Werte.MaxAbtriebsdrehmoment.Wert, 3)
            Assert.Contains(_manager.MeldungenErmitteln(), Function(m) m.Meldungscode = "Getriebe_LebensdauerUnterschritten")
        End Sub

        ''' <summary>The surface winder runs over its drive roller D_A: 1 m/s at D_A 50 mm, F_Z 100 N on it.</summary>
        <Fact>
        Public Sub Kontaktwickler_DieAntriebswalze_GibtDrehzahlUndMomentDerLast()
            _manager.ApplikationWechseln(Applikation.Kontaktwickler)
            Dim controls = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().ToArray()
            Dim dynamik = controls.Single(Function(c) c.GetType().Name = "Dynamik")
            Eingeben(Feld(Of Control)(dynamik, "t_TechnischerWert"), "1")
            Eingeben(Feld(Of Control)(dynamik, "n2_TechnischerWert"), "1")
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Last"), "Fz_TechnischerWert"), "100")
            Eingeben(Feld(Of Control)(controls.Single(Function(c) c.GetType().Name = "Antriebswalze"), "DA_TechnischerWert"), "50")

            Dim werte = _strecke.LetzteKalkulation.KalkulationsKern.Ergebnisse.Werte
            Assert.Equal(60 / (Math.PI * 0.05), werte.MaxDrehzahl.Wert, 3)
            Assert.Equal(2.5, werte.MaxDrehmoment.Wert, 6)
        End Sub

        <Fact>
        Public Sub Getriebe_ProduktfilterAufEineSerie_OhneSerieIstNichtsZuUebernehmen()
            Using filter As New Global.NORROVIO.UI.Getriebe.Filter.Produktfilter(_strecke.GetriebefilterManager)
                filter.Show()
                Dim serien = Feld(Of List(Of GetriebeserieImageCheckBox))(filter, "_getriebeserienCheckBoxen")
                serien.Single(Function(s) s.Text = "NW").Checked = False
                Klicken(filter, "ÜbernehmenButton")
                Assert.All(_strecke.GetriebefilterManager.VerfügbareGetriebe, Sub(g) Assert.Equal("NP", g.Serie))

                ' A thumb let go on an available backlash (6, 8, 10 arcmin) or ratio (5, 10, 25) keeps that value.
                Dim loslassen = Sub(leiste As String, links As Boolean, wert As Single)
                                    Dim bereich = Feld(Of Telerik.WinControls.UI.RadTrackBar)(filter, leiste).Ranges(0)
                                    If links Then bereich.Start = wert Else bereich.End = wert
                                    filter.GetType().GetMethod(leiste & "_MouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(filter, {Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
                                    Assert.Equal(wert, If(links, bereich.Start, bereich.End))
                                End Sub
                loslassen("VerdrehspielTrackBar", True, 8)
                loslassen("VerdrehspielTrackBar", False, 8)
                loslassen("ÜbersetzungTrackBar", True, 10)
                loslassen("ÜbersetzungTrackBar", False, 10)

                Klicken(filter, "KeineGetriebeButton")
                Assert.Empty(_strecke.GetriebefilterManager.Produktfilter.VerfügbareGetriebe)
                Assert.False(Feld(Of Telerik.WinControls.UI.RadButton)(filter, "ÜbernehmenButton").Enabled)
            End Using
        End Sub

        <Fact>
        Public Sub Getriebe_Vorzugsoptionen_ZeigtDieStandardoptionen_UndUebernimmtDieGewaehlten()
            Using manager As New Global.NORROVIO.Lib.Filter.Getriebefilter.GetriebefilterManager(0, True),
                  filter As New Global.NORROVIO.UI.Getriebe.Filter.Vorzugsoptionenfilter(manager)
                ' As the gearbox table's toggle switches the filter on before it opens the dialog.
                manager.StandardgetriebeFilter.FilterAktiv = True
                filter.Show()
                ' The standard options (all but the clamping system), which the shipped series' preferred options match.
                Assert.Equal({True, True, True, False, True}, {"VerdrehspielCheckBox", "SchmierungCheckBox", "AbtriebswelleRadCheckBox", "SpannsystemRadCheckBox", "AusfuehrungAntriebRadCheckBox"}.Select(Function(n) Feld(Of Telerik.WinControls.UI.RadCheckBox)(filter, n).Checked))
                Dim anzahl = Feld(Of Control)(filter, "AnzahlGetriebeLabel")
                Assert.NotEqual("0", anzahl.Text)
                Dim standard = anzahl.Text

                Feld(Of Telerik.WinControls.UI.RadCheckBox)(filter, "AbtriebswelleRadCheckBox").Checked = False
                Klicken(filter, "UebernehmenButton")
                Assert.False(manager.StandardgetriebeFilter.FilterArgs.Abtriebswelle)
                Assert.True(manager.StandardgetriebeFilter.FilterArgs.Schmierung)
                Assert.Equal(manager.VerfügbareGetriebe.Count.ToString(), anzahl.Text)
                Assert.True(CInt(anzahl.Text) > CInt(standard))

                ' Shown as the table shows it, a box ticked and the dialog closed by its title bar: the applied options stay.
                Modal(Sub()
                          Using zweiter As New Global.NORROVIO.UI.Getriebe.Filter.Vorzugsoptionenfilter(manager)
                              zweiter.ShowDialog()
                          End Using
                      End Sub,
                      Sub(dialog)
                          Feld(Of Telerik.WinControls.UI.RadCheckBox)(dialog, "AbtriebswelleRadCheckBox").Checked = True
                          dialog.Close()
                      End Sub)
                Assert.False(manager.StandardgetriebeFilter.FilterArgs.Abtriebswelle)
            End Using
        End Sub

        ''' <summary>The gearbox table's column filter on the size, as a filter row edit stores it.</summary>
        Private Shared Sub BaugroesseUeber(manager As Global.NORROVIO.Lib.Filter.Getriebefilter.GetriebefilterManager, baugroesse As Integer)
            manager.Spaltenfilter.FilterDescriptors = New List(Of Global.NORROVIO.Lib.Filter.FilterDescriptor) From {
                Global.NORROVIO.Lib.Filter.FilterDescriptor.FromTelerik(New Telerik.WinControls.Data.FilterDescriptor("Baugroesse", Telerik.WinControls.Data.FilterOperator.IsGreaterThan, baugroesse))}
        End Sub

        <Fact>
        Public Sub Getriebe_Tabelle_StandardSpaltenreihenfolge_BehaeltDieSpaltenfilter()
            BaugroesseUeber(_strecke.GetriebefilterManager, 60)
            Using tabelle As New Global.NORROVIO.UI.Getriebe.GetriebeTabelle(Nothing, _strecke.GetriebefilterManager, _strecke.Calc, True, 0)
                tabelle.Show()
                Klicken(tabelle, "StandardSpaltenreihenfolgeButton")
                Assert.Single(_strecke.GetriebefilterManager.Spaltenfilter.FilterDescriptors)
                Assert.Single(Feld(Of Telerik.WinControls.UI.RadGridView)(tabelle, "GetriebeRadGridView").FilterDescriptors)
            End Using
        End Sub

        <Fact>
        Public Sub Getriebe_Tabelle_SpaltenfilterZuruecksetzen_OhneZeilen_ZeigtAlleWieder()
            ' No gearbox is that large, so the table has no rows and no current cell.
            BaugroesseUeber(_strecke.GetriebefilterManager, 10000)
            Using tabelle As New Global.NORROVIO.UI.Getriebe.GetriebeTabelle(Nothing, _strecke.GetriebefilterManager, _strecke.Calc, True, 0)
                tabelle.Show()
                Dim grid = Feld(Of Telerik.WinControls.UI.RadGridView)(tabelle, "GetriebeRadGridView")
                Assert.Empty(grid.Rows)
                Klicken(tabelle, "SpaltenfilterZuruecksetzenButton")
                Assert.Empty(_strecke.GetriebefilterManager.Spaltenfilter.FilterDescriptors)
                Assert.NotEmpty(grid.Rows)
            End Using
        End Sub

        <Fact>
        Public Sub Motor_Produktfilter_NachHersteller_OhneHerstellerIstNichtsZuUebernehmen_UndDieWahlRechnetNeu()
            Dim manager As New Global.NORROVIO.Lib.Filter.Motorenfilter.MotorenfilterManager(1)
            Using filter As New Global.NORROVIO.UI.Motor.Filter.Produktfilter(manager)
                filter.Show()
                Dim hersteller = Alle(Feld(Of Control)(filter, "HerstellerTableLayout")).OfType(Of Telerik.WinControls.UI.RadCheckBox)().ToArray()
                hersteller.Single(Function(h) h.Text = "Beispielwerk").Checked = False
                Assert.All(manager.VerfügbareMotoren, Sub(m) Assert.Equal("Muster Antriebe", m.Hersteller))

                Klicken(filter, "KeineHerstellerButton")
                Assert.Empty(manager.VerfügbareMotoren)
                Assert.False(Feld(Of Telerik.WinControls.UI.RadButton)(filter, "ÜbernehmenButton").Enabled)
            End Using

            Dim motor = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotoren().First(Function(m) m.Hersteller = "Muster Antriebe")
            ' As the motor table hands its choice over.
            _strecke.GetType().GetMethod("SetMotor", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {GetType(Global.NORROVIO.DriveControl.Entities.Motor), GetType(Boolean), GetType(Boolean)}, Nothing).Invoke(_strecke, {motor, False, True})
            Assert.Same(motor, _strecke.Motor)
            Assert.Same(motor, _strecke.LetzteKalkulation.Regelstrecke.Motor)
            Assert.Equal(motor.Nenndrehmoment, Feld(Of TechnischerWert)(_strecke, "TechnischeDatenMotor_TN").KalkWert, 3)
        End Sub

        ''' <summary>A design file's own motor that the database does not hold yet is stored and taken as an available motor.</summary>
        <Fact>
        Public Sub EigenerMotor_AusDerDateiNochNichtInDerDatenbank_IstVerfuegbar()
            Dim motor As New Global.NORROVIO.DriveControl.Entities.Motor With {.Benutzer = True, .Hersteller = "Dateibau", .Baureihe = "DB", .GrundTyp = "DB70", .SpezialTyp = "S1", .Spannung = 400, .Spannungstyp = "AC", .Flanschtyp = "B5", .Nenndrehmoment = 2}
            Dim datei As New Global.NORROVIO.Serialization.V5.Regelstrecke.Regelstrecke With {.CustomerMotor = Global.NORROVIO.Serialization.V5.Regelstrecke.EigeneMotoren.CustomerMotor.FromDriveControl(motor)}
            _strecke.GetType().GetMethod("SetMotor", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {datei.GetType(), GetType(Boolean), GetType(Boolean)}, Nothing).Invoke(_strecke, {datei, False, False})
            Dim repository = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository
            Try
                Assert.Contains(_strecke.Motor, Feld(Of Global.NORROVIO.Lib.Filter.Motorenfilter.MotorenfilterManager)(_strecke, "MotorenfilterManager").VerfügbareMotoren)
                Assert.Equal(Drawing.Color.Black, Feld(Of Control)(_strecke, "MotorGrundtypDropDown").ForeColor)
            Finally
                repository.DeleteMotor(repository.GetEigeneMotoren().Single(Function(m) m.Hersteller = "Dateibau"))
            End Try
        End Sub

        <Fact>
        Public Sub EigenerMotor_OhneHerstellerNichtGespeichert_SonstAngelegtGeaendertUndGeloescht()
            Dim repository = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository
            Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Servomotor, New Global.NORROVIO.DriveControl.Entities.Motor With {.Benutzer = True})
                form.Show()
                Feld(Of Telerik.WinControls.UI.RadRadioButton)(form, "NenndatenauslegungRadRadioButton").IsChecked = True
                ServomotorAusfuellen(form)

                Klicken(form, "SpeichernButton")
                Assert.False(form.MotorGespeichert)

                Feld(Of Control)(form, "HerstellerTextBox").Text = "Eigenbau"
                Klicken(form, "SpeichernButton")
                Assert.True(form.MotorGespeichert)
            End Using

            Dim eigener = repository.GetEigeneMotoren().Single(Function(m) m.Hersteller = "Eigenbau")
            Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Servomotor, eigener)
                form.Show()
                Eingeben(Feld(Of Control)(form, "Servomotor_m_TechnischerWert"), "4")
                Klicken(form, "SpeichernButton")
            End Using
            Assert.Equal(4, repository.GetEigeneMotoren().Single(Function(m) m.Hersteller = "Eigenbau").Masse, 3)

            repository.DeleteMotor(eigener)
            Assert.DoesNotContain(repository.GetEigeneMotoren(), Function(m) m.Hersteller = "Eigenbau")
        End Sub

        ''' <summary>
        ''' A new motor as the table's New motor makes it, only its head data and a continuous-curve torque of 2 Nm
        ''' filled in: it is stored with flange B5, and the torque as 2 Nm, not converted as a temperature.
        ''' </summary>
        <Fact>
        Public Sub EigenerMotor_NeuNurKopfdatenUndDauerkennlinie_WirdMitFlanschB5UndDrehmomentInNmGespeichert()
            Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Servomotor, New Global.NORROVIO.DriveControl.Entities.Motor With {.Benutzer = True})
                form.Show()
                For Each eintrag In {("HerstellerTextBox", "RecheckB"), ("BaureiheTextBox", "RB"), ("GrundtypTextBox", "RB70"), ("SpezialtypTextbox", "X1")}
                    Feld(Of Control)(form, eintrag.Item1).Text = eintrag.Item2
                Next
                Eingeben(Feld(Of Control)(form, "Cont0T_TechnischerWert"), "2")
                Klicken(form, "SpeichernButton")
            End Using
            Dim repository = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository
            Dim motor = repository.GetEigeneMotoren().Single(Function(m) m.Hersteller = "RecheckB")
            repository.DeleteMotor(motor)
            Assert.Equal("B5", motor.Flanschtyp)
            Assert.Equal(2, motor.Cont_0T, 3)
        End Sub

        ''' <summary>A stepper motor's T_Max and T_0 are torques: typed in Nm, saved, and shown again in Nm.</summary>
        <Fact>
        Public Sub EigenerSchrittmotor_TMaxUndT0_InNmGespeichertUndWiederGezeigt()
            Dim repository = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository
            Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Schrittmotor, New Global.NORROVIO.DriveControl.Entities.Motor With {.Benutzer = True})
                form.Show()
                For Each eintrag In {("HerstellerTextBox", "Schrittbau"), ("BaureiheTextBox", "SB"), ("GrundtypTextBox", "SB42"), ("SpezialtypTextbox", "X1")}
                    Feld(Of Control)(form, eintrag.Item1).Text = eintrag.Item2
                Next
                Eingeben(Feld(Of Control)(form, "Schrittmotor_TMax_TechnischerWert"), "1.2")
                Eingeben(Feld(Of Control)(form, "Schrittmotor_T0_TechnischerWert"), "0.9")
                Klicken(form, "SpeichernButton")
            End Using
            Dim motor = repository.GetEigeneMotoren().Single(Function(m) m.Hersteller = "Schrittbau")
            repository.DeleteMotor(motor)
            Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Schrittmotor, motor)
                form.Show()
                Dim werte = {"Schrittmotor_TMax_TechnischerWert", "Schrittmotor_T0_TechnischerWert"}.Select(Function(name) Feld(Of TechnischerWert)(form, name)).ToList()
                Assert.Equal({"Nm", "Nm"}, werte.Select(Function(w) w.Einheit.Einheit))
                Assert.Equal({1.2, 0.9}, werte.Select(Function(w) w.Wert))
            End Using
        End Sub

        ''' <summary>
        ''' Save clicked with the mouse, as Mono delivers it (button down, button up), throws for a flange type the
        ''' editor doesn't know; the button then holds no mouse capture, to which Mono sends every later click.
        ''' </summary>
        <Fact>
        Public Sub EigenerMotor_SpeichernWirft_DerKnopfBehaeltDieMausNicht()
            Dim motor As New Global.NORROVIO.DriveControl.Entities.Motor With {.Benutzer = True, .Flanschtyp = "B3", .Hersteller = "Flansch B3", .Baureihe = "F", .GrundTyp = "F70", .SpezialTyp = "X1"}
            Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Servomotor, motor)
                form.Show()
                Dim speichern = Feld(Of Telerik.WinControls.UI.RadButton)(form, "SpeichernButton")
                Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                wndProc.Invoke(speichern, {Message.Create(speichern.Handle, &H201, New IntPtr(1), New IntPtr(&H50005))})
                Dim fehler = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() wndProc.Invoke(speichern, {Message.Create(speichern.Handle, &H202, IntPtr.Zero, New IntPtr(&H50005))}))
                Assert.IsType(Of Global.Nova.UI.UnknownControlStateException)(fehler.InnerException)
                Assert.False(speichern.Capture)
            End Using
        End Sub

        ''' <summary>
        ''' Each value field of the Geometry tab shows its motor column's name beside a value box (task 52).
        ''' </summary>
        <Fact>
        Public Sub EigenerMotor_GeometrieFelderZeigenIhreNamen()
            Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Servomotor, New Global.NORROVIO.DriveControl.Entities.Motor With {.Benutzer = True})
                form.Show()
                Feld(Of TabControl)(form, "MotorenTabControl").SelectedTab = Feld(Of TabPage)(form, "GeometrieTabPage")
                Dim wert = Feld(Of TechnischerWertMitInfoButton)(form, "DLochkreis_TechnischerWert").TechnischerWertControl
                Assert.Equal(Global.NORROVIO.Main.gApp.Language.Text("Spalte_DLochkreis"), wert.Bezeichnung)
                Assert.True(Feld(Of Control)(wert, "BezeichnungLabel").Visible)
                Assert.True(Feld(Of Control)(wert, "WertTextBox").Width >= 50)
            End Using
        End Sub

        ''' <summary>The fifth altitude's load factor is laid out as the four above it: same width, no unit list.</summary>
        <Fact>
        Public Sub EigenerMotor_AufstellhoeheFuenfterLastfaktor_WieDieAnderen()
            Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Servomotor, New Global.NORROVIO.DriveControl.Entities.Motor With {.Benutzer = True})
                form.Show()
                Feld(Of TabControl)(form, "MotorenTabControl").SelectedTab = Feld(Of TabPage)(form, "AufstellhoeheTabPage")
                Dim vierter = Feld(Of TechnischerWert)(form, "AufstellhoeheLastfaktor_3_TechnischerWert")
                Dim fuenfter = Feld(Of TechnischerWert)(form, "AufstellhoeheLastfaktor_4_TechnischerWert")
                Assert.Equal(Feld(Of Control)(vierter, "WertTextBox").Bounds, Feld(Of Control)(fuenfter, "WertTextBox").Bounds)
            End Using
        End Sub

        ''' <summary>A saved own motor's five installation altitudes (m) show again in the editor and survive a second Save.</summary>
        <Fact>
        Public Sub EigenerMotor_Aufstellhoehen_ZeigenSichWiederUndBleibenBeimZweitenSpeichern()
            Dim repository = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository
            Dim motor As New Global.NORROVIO.DriveControl.Entities.Motor With {.Benutzer = True}
            For Each durchgang In {1, 2}
                Using form As New Global.NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten(False, Global.NORROVIO.DriveControl.Motortyp.Servomotor, motor)
                    form.Show()
                    For i = 0 To 4
                        Dim hoehe = Feld(Of TechnischerWert)(form, $"Aufstellhoehe_{i}_TechnischerWert")
                        If durchgang = 1 Then
                            Eingeben(hoehe, CStr(1000 * (i + 1)))
                            Eingeben(Feld(Of Control)(form, $"AufstellhoeheLastfaktor_{i}_TechnischerWert"), CStr(100 - 5 * i))
                        Else
                            Assert.Equal(1000.0 * (i + 1), hoehe.Wert)
                        End If
                    Next
                    For Each eintrag In {("HerstellerTextBox", "Hoehenmotor"), ("BaureiheTextBox", "HM"), ("GrundtypTextBox", "HM70"), ("SpezialtypTextbox", "X1")}
                        Feld(Of Control)(form, eintrag.Item1).Text = eintrag.Item2
                    Next
                    Klicken(form, "SpeichernButton")
                End Using
                motor = repository.GetEigeneMotoren().Single(Function(m) m.Hersteller = "Hoehenmotor")
            Next
            repository.DeleteMotor(motor)
            Assert.Equal({1000.0, 2000.0, 3000.0, 4000.0, 5000.0}, {motor.Aufstellhöhe_0, motor.Aufstellhöhe_1, motor.Aufstellhöhe_2, motor.Aufstellhöhe_3, motor.Aufstellhöhe_4})
        End Sub

        <Fact>
        Public Sub EigeneMotoren_NeuerMotor_StehtNachDemSpeichernGleichInDerTabelle()
            ' As Settings > Own motors opens the table.
            Dim manager As New Global.NORROVIO.Lib.Filter.Motorenfilter.MotorenfilterManager(1)
            manager.Produktfilter.FilterArgs = Global.NORROVIO.Lib.Filter.Motorenfilter.MotorenProduktfilterManager.GetNurEigeneMotorenEinstellungen()
            Using tabelle As New Global.NORROVIO.UI.Motor.MotorenTabelle(Nothing, manager, Nothing, True)
                tabelle.Show()
                Modal(Sub() Klicken(tabelle, "NeuerMotorButton"),
                    Sub(form)
                        If TypeOf form Is Global.NORROVIO.UI.Motor.EigeneMotoren.MotortypAuswahl Then
                            Klicken(form, "ServomotorRadButton")
                            Return
                        End If
                        ServomotorAusfuellen(form)
                        ' The editor's default design, from the characteristic curves, which no catalogue motor has.
                        For Each wert In {("Cont1n", "1000"), ("Cont2n", "3000"), ("Cont0T", "2"), ("Cont1T", "1.8"), ("Wicklungstemperaturdifferenz", "100"), ("Servomotor_Max1n", "1000"), ("Servomotor_Max2n", "6000"), ("Servomotor_Max0T", "6"), ("Servomotor_Max1T", "5")}
                            Eingeben(Feld(Of Control)(form, wert.Item1 & "_TechnischerWert"), wert.Item2)
                        Next
                        Feld(Of Control)(form, "HerstellerTextBox").Text = "Neubau"
                        Klicken(form, "SpeichernButton")
                        form.Close()
                    End Sub)

                Dim zeilen = Feld(Of Telerik.WinControls.UI.RadGridView)(tabelle, "MotorenRadGridView").Rows.Select(Function(r) Feld(Of Global.NORROVIO.DriveControl.Entities.Motor)(r.DataBoundItem, "Motor").Hersteller)
                Assert.Contains("Neubau", zeilen)
                Assert.EndsWith("1 / 1", Feld(Of Control)(tabelle, "AnzahlMotorenLabel").Text)
            End Using
            Dim repository = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository
            repository.DeleteMotor(repository.GetEigeneMotoren().Single(Function(m) m.Hersteller = "Neubau"))
        End Sub

        <Fact>
        Public Sub Motor_Tabelle_StandardSpaltenreihenfolge_BehaeltDieSpaltenfilter()
            Dim manager As New Global.NORROVIO.Lib.Filter.Motorenfilter.MotorenfilterManager(1)
            manager.Spaltenfilter.FilterDescriptors = New List(Of Global.NORROVIO.Lib.Filter.FilterDescriptor) From {
                Global.NORROVIO.Lib.Filter.FilterDescriptor.FromTelerik(New Telerik.WinControls.Data.FilterDescriptor("Hersteller", Telerik.WinControls.Data.FilterOperator.IsEqualTo, "Muster Antriebe"))}
            ' Unsorted: the standard sort names entity fields, which the rebuilt grid's custom sort cannot find.
            manager.Spaltenfilter.SortDescriptors = New List(Of Global.NORROVIO.Lib.Filter.SortDescriptor)
            Using tabelle As New Global.NORROVIO.UI.Motor.MotorenTabelle(Nothing, manager, Nothing, True)
                tabelle.Show()
                Klicken(tabelle, "StandardSpaltenreihenfolgeButton")
                Assert.Single(manager.Spaltenfilter.FilterDescriptors)
                Assert.All(manager.VerfügbareMotoren, Sub(m) Assert.Equal("Muster Antriebe", m.Hersteller))
            End Using
        End Sub

        <Fact>
        Public Sub Verbindungselement_ZahnradUndRiemen_WirkungsgradUeber100WirdBegrenzt()
            Using form As New Global.NORROVIO.UI.Verbindungselemente.VerbindungselementFenster(Getriebe("NP090-5-1B")) With {.Verbindungselement = _strecke.Verbindungselemente.MotorGetriebe}
                form.Show()
                Feld(Of Telerik.WinControls.UI.RadDropDownList)(form, "VerbindungselementeDropDown").SelectedValue = Global.NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.Riemenstufe
                Dim riemen = Feld(Of Control)(form, "Riemenstufe")
                Eingeben(Feld(Of Control)(riemen, "DM1_TechnischerWert"), "50")
                Eingeben(Feld(Of Control)(riemen, "DM2_TechnischerWert"), "100")
                Eingeben(Feld(Of Control)(riemen, "Eta_TechnischerWert"), "150")
                Klicken(form, "ÜbernehmenButton")

                Dim stufe = Assert.IsType(Of Global.NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe)(form.Verbindungselement)
                Assert.Equal({50.0, 100.0, 100.0}, {stufe.d01, stufe.d02, stufe.ni})
            End Using
        End Sub

        ''' <summary>The path s2 of the simple load case in the calculation units ° and mm: 100 1/min or 0.5 m/s over 1 s.</summary>
        <Fact>
        Public Sub Dynamik_WegAusZeitUndGeschwindigkeit_InGradUndMillimeter()
            For Each fall In {(Applikation.Allgemein, 100.0, 600.0), (Applikation.RitzelZahnstange, 0.5, 500.0)}
                _manager.ApplikationWechseln(fall.Item1)
                Dim dynamik = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().Single(Function(c) c.GetType().Name = "Dynamik")
                Eingeben(Feld(Of Control)(dynamik, "n2_TechnischerWert"), CStr(fall.Item2))
                Eingeben(Feld(Of Control)(dynamik, "t_TechnischerWert"), "1")
                Assert.Equal(fall.Item3, Feld(Of TechnischerWertMitCheckBox)(dynamik, "s2_TechnischerWert").KalkWert, 3)
            Next
        End Sub

        ''' <summary>A typed s2 in ° and mm reaches the calculation: 600 ° over 1 s give 100 1/min, 1000 mm over 2 s 0.5 m/s.</summary>
        <Fact>
        Public Sub Dynamik_GeschwindigkeitAusZeitUndWeg_InGradUndMillimeter()
            For Each fall In {(Applikation.Allgemein, "600", "1", 100.0), (Applikation.RitzelZahnstange, "1000", "2", 0.5)}
                _manager.ApplikationWechseln(fall.Item1)
                Dim dynamik = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().Single(Function(c) c.GetType().Name = "Dynamik")
                Feld(Of TechnischerWertMitCheckBox)(dynamik, "n2_TechnischerWert").Checked = False
                Feld(Of TechnischerWertMitCheckBox)(dynamik, "s2_TechnischerWert").Checked = True
                Eingeben(Feld(Of Control)(dynamik, "s2_TechnischerWert"), fall.Item2)
                Eingeben(Feld(Of Control)(dynamik, "t_TechnischerWert"), fall.Item3)
                Assert.Equal(fall.Item4, Feld(Of TechnischerWertMitCheckBox)(dynamik, "n2_TechnischerWert").KalkWert, 3)
            Next
        End Sub

        ''' <summary>The triangle move's α2 in rad/s²: 1 s and 100 1/min show 20.94, and typed back with t it gives 100 1/min again.</summary>
        <Fact>
        Public Sub Dynamik_Dreieckbetrieb_Alpha2InRadProSekundeQuadrat()
            _manager.LastfallWechseln(Lastfall.Dreieckbetrieb)
            Dim dynamik = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().Single(Function(c) c.GetType().Name = "Dynamik")
            Dim n2 = Feld(Of TechnischerWertMitCheckBox)(dynamik, "n2_TechnischerWert"), alpha2 = Feld(Of TechnischerWertMitCheckBox)(dynamik, "alpha_TechnischerWert")
            Eingeben(n2, "100")
            Eingeben(Feld(Of Control)(dynamik, "t_TechnischerWert"), "1")
            Assert.Equal(20.944, alpha2.KalkWert, 3)
            n2.Checked = False
            alpha2.Checked = True
            Eingeben(alpha2, "20.944")
            Assert.Equal(100.0, n2.KalkWert, 2)
        End Sub

        ''' <summary>ED of the operating life shows its 100 %: the spin box's text ends where its arrows begin, so right-aligned digits don't hide under them (task 51).</summary>
        <Fact>
        Public Sub Einsatzdauer_ED_ZeigtSeinenWertNebenDenPfeilen()
            Dim einsatz = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().Single(Function(c) c.GetType().Name = "Einsatzdauer")
            Dim spin = Alle(Feld(Of Control)(einsatz, "EinschaltdauerSpinEditor")).OfType(Of NumericUpDown)().Single()
            Dim text = spin.Controls.OfType(Of TextBox)().Single(), pfeile = spin.Controls.Cast(Of Control)().Single(Function(c) c IsNot text)
            Assert.Equal("100", text.Text)
            Assert.True(text.Right <= pfeile.Left, $"text {text.Bounds}, arrows {pfeile.Bounds}")
        End Sub

        ''' <summary>ED typed below its minimum shows and calculates 1 %; an emptied box shows the value in use again.</summary>
        <Fact>
        Public Sub Einsatzdauer_ED_VerlassenZeigtDenGenutztenWert()
            Dim controls = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)()
            Dim einsatz = controls.Single(Function(c) c.GetType().Name = "Einsatzdauer"), dynamik = controls.Single(Function(c) c.GetType().Name = "Dynamik")
            Dim spin = Feld(Of Telerik.WinControls.UI.RadSpinEditor)(einsatz, "EinschaltdauerSpinEditor"), text = Alle(spin).OfType(Of TextBox)().Single()
            Eingeben(Feld(Of Control)(dynamik, "n2_TechnischerWert"), "100")
            Eingeben(Feld(Of Control)(dynamik, "t_TechnischerWert"), "1")
            Dim tippen = Function(eingabe As String)
                             text.Focus()
                             text.Text = eingabe
                             Feld(Of Control)(einsatz, "KATextBox").Focus()
                             Return (text.Text, spin.Value, _strecke.Calc.Ergebnisse.Werte.Einschaltdauer.Wert)
                         End Function
            tippen("60")
            Assert.Equal(("1", 1D, 0.01), tippen("0"))
            tippen("60")
            Assert.Equal("60", tippen("").Item1)
        End Sub

        ''' <summary>A cycle count typed at the box's maximum goes into the calculation as Long.MaxValue cycles.</summary>
        <Fact>
        Public Sub Einsatzdauer_ZyklenzahlAmMaximum_WirdUebernommen()
            Dim einsatz = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").OfType(Of Global.NORROVIO.UI.Last.Controls.Einsatzdauer)().Single()
            Eingeben(Feld(Of Control)(einsatz, "NZTextBox"), Long.MaxValue.ToString())
            Dim daten As New Global.NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten
            einsatz.FillDriveControlEntityInstance(daten)
            Assert.Equal(Long.MaxValue, daten.AnzahlZyklen)
        End Sub

        ''' <summary>The travel drive's load compensation shows its m_C calculator button full-size right of its field, as designed.</summary>
        <Fact>
        Public Sub Lastausgleich_RechnerknopfNebenSeinemFeld()
            _manager.ApplikationWechseln(Applikation.Fahrantrieb)
            Dim ausgleich = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").Cast(Of Control)().Single(Function(c) c.GetType().Name = "Lastausgleich")
            Dim knopf = Feld(Of Control)(ausgleich, "BerechneMButton"), wert = Feld(Of Control)(ausgleich, "MC_TechnischerWert")
            Assert.True(knopf.Width >= 20, knopf.Bounds.ToString())
            Assert.True(wert.Right <= knopf.Left, $"field {wert.Bounds}, button {knopf.Bounds}")
        End Sub

        ''' <summary>The dialog shows the model's default temperatures (kelvin) in °C.</summary>
        <Fact>
        Public Sub Umgebung_Vorgaben_InGradCelsius()
            Using form As New Global.NORROVIO.UI.Getriebe.Umgebungsbedingungen With {.Umgebungsbedingungen = New Global.NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, .Kalkulation = _strecke.Calc}
                form.Show()
                Dim felder = {"ThetaGU_TechnischerWert", "ThetaU_TechnischerWert"}.Select(Function(n) Feld(Of TechnischerWert)(form, n)).ToArray()
                Assert.Equal({90.0, 20.0}, felder.Select(Function(f) Math.Round(f.Wert, 3)))
                Assert.All(felder, Sub(f) Assert.Equal("°C", f.Einheit.Einheit))
            End Using
        End Sub

        ''' <summary>
        ''' Only θS shows a check box (task 53): θGU, θU and h keep TechnischerWert's hidden layout check
        ''' box as a gap, not drawn and taking no click.
        ''' </summary>
        <Fact>
        Public Sub Umgebung_NurThetaSZeigtEineCheckBox()
            Using form As New Global.NORROVIO.UI.Getriebe.Umgebungsbedingungen With {.Umgebungsbedingungen = New Global.NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, .Kalkulation = _strecke.Calc}
                form.Show()
                Dim boxen = {"ThetaGU", "ThetaU", "ThetaS", "H"}.Select(Function(n) Feld(Of Telerik.WinControls.UI.RadCheckBox)(Feld(Of Control)(form, n & "_TechnischerWert"), If(n = "ThetaS", "CheckBox", "LayoutCheckBox"))).ToArray()
                Assert.Equal({False, False, True, False}, boxen.Select(AddressOf Gezeichnet))
                boxen(1).PerformClick()
                Assert.False(boxen(1).Checked)
            End Using
        End Sub

        ''' <summary>Whether a control draws anything but its background.</summary>
        Private Shared Function Gezeichnet(box As Control) As Boolean
            Using bild As New System.Drawing.Bitmap(box.Width, box.Height)
                box.DrawToBitmap(bild, New System.Drawing.Rectangle(0, 0, box.Width, box.Height))
                Return Enumerable.Range(0, bild.Width * bild.Height).Any(Function(i) bild.GetPixel(i Mod bild.Width, i \ bild.Width) <> bild.GetPixel(0, 0))
            End Using
        End Function

        <Fact>
        Public Sub Umgebung_TemperaturAusserhalbDerGrenzen_WirdBegrenztUebernommen()
            Using form As New Global.NORROVIO.UI.Getriebe.Umgebungsbedingungen With {.Umgebungsbedingungen = New Global.NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen, .Kalkulation = _strecke.Calc}
                form.Show()
                ' In K or in °C, both inputs lie beyond the limits -40 °C and 60 °C.
                Dim temperatur = Feld(Of TechnischerWert)(form, "ThetaU_TechnischerWert")
                Eingeben(temperatur, "-100")
                Assert.Equal(233.15, temperatur.KalkWert, 2)
                Eingeben(temperatur, "500")
                Assert.Equal(333.15, temperatur.KalkWert, 2)
                Klicken(form, "ÜbernehmenButton")
                Assert.Equal(333.15, form.Umgebungsbedingungen.TemperaturUmgebung, 2)
            End Using
        End Sub

    End Class

End Namespace
