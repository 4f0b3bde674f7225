' Dialog that shows a model's ambient conditions (gearbox temperature, ambient temperature,
' gearbox start temperature and altitude), lets the user edit them and writes them back as a new
' object in the Umgebungsbedingungen property. The caller must set Umgebungsbedingungen and
' Kalkulation before the form loads. On load, ReadData fills the fields and SetMinMaxValues then
' limits them. The Übernehmen button builds the new object through WriteData. In expert mode a
' thermal iteration recalculates Kalkulation several times, feeding the expected gearbox
' temperature back in as input until input and result agree.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.EventArgs
Imports System.ComponentModel
Imports Telerik.WinControls.UI
Imports Telerik.WinControls

Namespace UI.Getriebe
Public Class Umgebungsbedingungen

    Private Const ThetaSMaxNeu As Double = 333.15
    Private Const ThetaSMinNeu As Double = 233.15

    ' In m, as the model holds the altitude; the field's Maß.Länge calculates in mm, so the
    ' altitude is read, written and limited through LaengeM.
    Private Const HMaxNeu As Integer = 8000
    Private Const HMinNeu As Integer = 0

    Private Const ThetaUMaxNeu As Double = 333.15
    Private Const ThetaUMinNeu As Double = 233.15

    Private Const ThetaGUMaxNeu As Double = 393.15
    Private Const ThetaGUMinNeu As Double = 233.15

    ''' <summary>
    ''' True only while Me_Load fills and limits the fields, marking those writes as internal rather
    ''' than user edits.
    ''' </summary>
    Private _changeIntern As Boolean

    Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
    Public Property Kalkulation As Calc.Core.KalkulationsKern

    Public Sub New()
        InitializeComponent()
        ' The three layout buttons are kept at zero width, so they take no room on the form.
        LayoutRadButton.Width = 0
        Layout1RadButton.Width = 0
        Layout2RadButton.Width = 0
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        _changeIntern = True

        ' The thermal iteration needs a gearbox and an existing expected gearbox temperature to
        ' start from, and it is offered only in expert mode; the wider layout makes room for its
        ' button.
        ThermikiterationRadButton.Visible = (Kalkulation.Regelstrecke.Getriebe IsNot Nothing) AndAlso (Kalkulation.Ergebnisse.Werte.ErwarteteGetriebetemperatur IsNot Nothing) AndAlso
                                            (Main.gApp.Environment.Config.Expertenmodus)

        If ThermikiterationRadButton.Visible Then
            Width = 360
        Else
            Width = 234
        End If
        ' Windows keeps a form within its MinimumSize (380 x 204) when its width is set lower, Mono does not.
        Width = Math.Max(Width, MinimumSize.Width)
        Me.SetDefaultIcon()
        SetTranslations()
        ReadData()
        SetMinMaxValues()
        _changeIntern = False
    End Sub

    Private Sub ThetaU_TechnischerWert_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles ThetaU_TechnischerWert.ValueChanged
        Cursor.Current = Cursors.WaitCursor
        ' While the start temperature is coupled (checked), every ambient change is copied into
        ' it.
        If ThetaS_TechnischerWert.Checked Then
            ThetaS_TechnischerWert.KalkWert = ThetaU_TechnischerWert.KalkWert
        End If
    End Sub

    Private Sub ThetaS_TechnischerWert_CheckedChanged(sender As Object, e As CheckChangeEventArgs) Handles ThetaS_TechnischerWert.CheckedChanged
        ' Coupling takes effect only once the ambient field has a defined measure; checking then
        ' makes the start field read-only and copies the ambient value, and unchecking makes it
        ' editable again.
        If ThetaU_TechnischerWert.MassID <> Maß.Undefiniert Then
            ThetaS_TechnischerWert.ReadOnly = ThetaS_TechnischerWert.Checked
            If ThetaS_TechnischerWert.Checked Then
                ThetaS_TechnischerWert.KalkWert = ThetaU_TechnischerWert.KalkWert
            End If
        End If
    End Sub

    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles ÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        WriteData()
    End Sub

    Private Sub ThermikiterationRadButton_Click(sender As Object, e As EventArgs) Handles ThermikiterationRadButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Thetag As Double
        Thetag = ThetaGU_TechnischerWert.KalkWert

        ' At most ten passes. Pass 1 takes all four values from the fields. Each later pass keeps
        ' altitude, start and ambient temperatures from the previous pass and uses the last
        ' result's expected gearbox temperature as its new input.
        For i As Integer = 1 To 10
            Dim testBedingung As New NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
            If i = 1 Then
                testBedingung.TemperaturGetriebe = Thetag
                testBedingung.Aufstellhöhe = Einheitensystem.Instance.Umrechnen(H_TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeM, Maß.Länge).Wert
                testBedingung.GetriebeStarttemperatur = ThetaS_TechnischerWert.KalkWert
                testBedingung.TemperaturUmgebung = ThetaU_TechnischerWert.KalkWert
            Else
                testBedingung.TemperaturGetriebe = Kalkulation.Ergebnisse.Werte.ErwarteteGetriebetemperatur.Wert
                testBedingung.Aufstellhöhe = Kalkulation.Regelstrecke.Umgebung.Aufstellhöhe
                testBedingung.GetriebeStarttemperatur = Kalkulation.Regelstrecke.Umgebung.GetriebeStarttemperatur
                testBedingung.TemperaturUmgebung = Kalkulation.Regelstrecke.Umgebung.TemperaturUmgebung
            End If
            ' Umgebungsbedingungen and the calculation's Umgebung are replaced on every pass, before and whether or
            ' not the dialog is accepted.
            Umgebungsbedingungen = testBedingung
            Kalkulation.Regelstrecke.Umgebung = testBedingung
            ' The gearbox reads the new conditions before the recalculation, so each pass
            ' calculates with the values just assigned.
            Kalkulation.Regelstrecke.Getriebe.ReadUmgebungsDefinitionen(testBedingung)
            Kalkulation.DoNewCalculation(False)

            ' Input and result are compared as distances from 273.15. For example, an input of
            ' 352.15 and a result of 353.15 give |(-79)/(-80)| = 0.9875, which is outside the
            ' band, so another pass runs; the band 0.995–1.005 accepts a deviation below 0.5 %. A
            ' result of exactly 273.15 divides by zero, and the outcome is never inside the band.
            Dim deltaWerteSoll As Double = 273.15 - Kalkulation.Ergebnisse.Werte.ErwarteteGetriebetemperatur.Wert
            Dim deltaWerteIst As Double = Math.Abs((273.15 - Kalkulation.Regelstrecke.Umgebung.TemperaturGetriebe) / deltaWerteSoll)

            If deltaWerteIst > 0.995 AndAlso deltaWerteIst < 1.005 Then
                Exit For
            End If

        Next
        ' Shows the gearbox temperature used as input in the last pass, not the last result; after
        ' ten passes without convergence, that is the ninth pass's result.
        ThetaGU_TechnischerWert.KalkWert = Umgebungsbedingungen.TemperaturGetriebe

    End Sub

    Private Sub SetMinMaxValues()
        ThetaS_TechnischerWert.Maximum = ThetaSMaxNeu
        ThetaS_TechnischerWert.Minimum = ThetaSMinNeu

        ' The upper altitude limit is converted from metres into the calculation unit of length;
        ' the lower limit 0 is the same in any unit.
        H_TechnischerWert.Maximum = Einheitensystem.Instance.Umrechnen(HMaxNeu, Einheitensystem.Instance.LaengeM, Einheitensystem.Instance.GetKalkEinheit(Maß.Länge))
        H_TechnischerWert.Minimum = HMinNeu

        ThetaU_TechnischerWert.Maximum = ThetaUMaxNeu
        ThetaU_TechnischerWert.Minimum = ThetaUMinNeu

        ThetaGU_TechnischerWert.Maximum = ThetaGUMaxNeu
        ThetaGU_TechnischerWert.Minimum = ThetaUMinNeu
    End Sub

    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("norrovio_UmgebungsBedingungen")
        ÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
        ThermikiterationRadButton.Text = Main.gApp.Language.Text("Umgebungsbedingungen_Thermikiteration")
    End Sub

    ''' <summary>
    ''' Umgebungsbedingungen must be assigned before the form loads.
    ''' </summary>
    Private Sub ReadData()

        ' Without an assigned object, loading fails here with this exception before any field is
        ' filled.
        If Umgebungsbedingungen Is Nothing Then
            Throw New InvalidOperationException("Es wurden keine Umgebungsbedingungen zugewiesen.")
        End If
        ThetaGU_TechnischerWert.KalkWert = Umgebungsbedingungen.TemperaturGetriebe
        ThetaU_TechnischerWert.KalkWert = Umgebungsbedingungen.TemperaturUmgebung
        ThetaS_TechnischerWert.KalkWert = Umgebungsbedingungen.GetriebeStarttemperatur
        ' The coupling box starts checked only when the stored ambient and start temperatures are
        ' exactly equal.
        ThetaS_TechnischerWert.Checked = Umgebungsbedingungen.TemperaturUmgebung.Equals(Umgebungsbedingungen.GetriebeStarttemperatur)
        ' The altitude is written in LaengeM, matching how WriteData reads it back.
        H_TechnischerWert.Wert(Einheitensystem.Instance.LaengeM) = Umgebungsbedingungen.Aufstellhöhe

    End Sub

    Private Sub WriteData()
        EndEdit()
        ' A new instance is built, so the object first assigned to Umgebungsbedingungen is not modified.
        Dim testBedingung As New NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
        ' Values come straight from the fields' calculation values; only the altitude needs
        ' converting from the field's length unit to LaengeM.
        testBedingung.TemperaturGetriebe = ThetaGU_TechnischerWert.KalkWert
        testBedingung.TemperaturUmgebung = ThetaU_TechnischerWert.KalkWert
        testBedingung.GetriebeStarttemperatur = ThetaS_TechnischerWert.KalkWert
        testBedingung.Aufstellhöhe = Einheitensystem.Instance.Umrechnen(H_TechnischerWert.TechnischerWert, Einheitensystem.Instance.LaengeM, Maß.Länge).Wert
        Umgebungsbedingungen = testBedingung
    End Sub

End Class
End Namespace
