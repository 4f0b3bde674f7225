Imports System.Reflection
Imports System.Windows.Forms
Imports NORROVIO.Tests.Tools.Programm

Namespace Program

    ''' <summary>
    ''' The main window once a calculation has filled its messages list with three rows:
    ''' the next input change is calculated and shown, at each of three neighbouring window widths (Mono
    ''' rounds the list's filled columns past it at one width in three).
    ''' </summary>
    Public Class MeldungslisteTests

        <Fact>
        Public Sub DreiMeldungen_DieNaechsteEingabe_WirdBerechnetUndAngezeigt()
            ' The process's one main window (a second would take the first's application events), with a
            ' new project in the general load case, as Ctrl+Shift+N starts it.
            Dim f = CType(GetType(Project.ProjectTests).GetField("Fenster", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Lazy(Of Global.NORROVIO.UI.MainForm)).Value
            Starten()
            GetType(Form).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.N)})
            Dim strecke = CType(f.RegelstreckenManager.AktuelleRegelstrecke, Global.NORROVIO.UI.Controls.Regelstrecke)
            Dim repositories = Global.NORROVIO.DriveControl.Repositories.Repositories.Current
            strecke.Getriebe = repositories.GetriebeRepository.GetGetriebe().Single(Function(g) g.Produktschluessel = "NP060-5-1A")
            Dim motor = repositories.MotorRepository.GetMotoren().Single(Function(m) m.GrundTyp = "BW60" AndAlso m.SpezialTyp = "K1")
            strecke.GetType().GetMethod("SetMotor", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {motor.GetType(), GetType(Boolean), GetType(Boolean)}, Nothing).Invoke(strecke, {motor, False, True})
            Dim ergebnis = Feld(Of Global.NORROVIO.UI.Controls.ErgebnisItem)(Feld(Of Control)(f, "Ergebnisse"), "MaxDrehmomentErgebnisItem")
            Dim controls = Feld(Of IEnumerable(Of Object))(f.RegelstreckenManager.ApplikationsManager, "LastControls").Cast(Of Control)().ToArray()
            Dim dynamik = controls.Single(Function(c) c.GetType().Name = "Dynamik")
            Dim last = controls.Single(Function(c) c.GetType().Name = "Last")
            Eingeben(Feld(Of Control)(dynamik, "t_TechnischerWert"), "1")
            Eingeben(Feld(Of Control)(dynamik, "n2_TechnischerWert"), "100")
            Eingeben(Feld(Of Control)(last, "J2_TechnischerWert"), "1000")

            For breite = f.Width To f.Width + 2
                f.Width = breite
                Eingeben(Feld(Of Control)(last, "TP_TechnischerWert"), "50")
                Assert.Equal(3, Feld(Of Global.NORROVIO.UI.Controls.MeldungenGridView)(f, "MeldungenGridView").RowCount)
                Eingeben(Feld(Of Control)(last, "TP_TechnischerWert"), "5")
                Assert.Equal(5, ergebnis.Ergebnis.Wert, 3)
            Next
        End Sub

    End Class

End Namespace
