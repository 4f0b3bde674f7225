' Dialog that turns a slope value into an angle. Each change of the slope field runs Berechne,
' which writes the computed angle into the angle field. The apply button stays disabled until that
' angle is greater than zero. The caller reads the outcome from DialogResult: OK on apply, Abort
' on cancel.
Imports NORROVIO.Lib
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Extensions

Namespace UI.Rechner
Public Class SteigungsRechner
    Inherits Common.NorrovioForm

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        SetTranslations()
        ' Disabled at start so an untouched dialog cannot be applied; only Berechne enables it.
        UebernehmenRadButton.Enabled = False
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub SetTranslations()
        Me.Text = gApp.Language.Text("NORROVIO_Steigungsrechner")
        ScreenTipExtender.SetScreenTipTextCode(SteigungTechnischerWert, "steigungsrechner_steigung_in_prozent")
        ScreenTipExtender.SetScreenTipTextCode(WinkelTechnischerWert, "steigungsrechner_steigung_in_grad")
        UebernehmenRadButton.Text = gApp.Language.Text("norrovio_cmdApply")
        AbbrechenRadButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Sub Berechne()
        ' First throws if the measure has no unit with this ID. The slope is read in unit 3 and
        ' the angle is written in unit 2, so the calculation only sees values in those units.
        Dim st_einheit As Einheit = Repositories.Current.EinheitRepository.GetEinheiten(SteigungTechnischerWert.MassID).First(Function(e) e.EinheitenID = 3)
        Dim winkel_einheit As Einheit = Repositories.Current.EinheitRepository.GetEinheiten(WinkelTechnischerWert.MassID).First(Function(e) e.EinheitenID = 2)
        WinkelTechnischerWert.Wert(winkel_einheit) = RechnerLogikModul.BerechneWinkelAusSteigung(Me.SteigungTechnischerWert.TechnischerWert.GetKalkWert(st_einheit))
        ' A result of zero or less disables apply again, even if an earlier value had enabled it.
        UebernehmenRadButton.Enabled = (WinkelTechnischerWert.KalkWert > 0)
    End Sub

    Private Sub AenderungFuehrtZuNeuberechnungHandler(sender As Object, e As System.EventArgs) Handles SteigungTechnischerWert.ValueChanged
        Cursor.Current = Cursors.WaitCursor
        Berechne()
    End Sub

    Private Sub AbbrechenRadButton_Click(sender As Object, e As System.EventArgs) Handles AbbrechenRadButton.Click
        ' The caller sees Abort rather than Cancel when the dialog is cancelled.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub UebernehmenRadButton_Click(sender As Object, e As System.EventArgs) Handles UebernehmenRadButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub TeilungsRechner_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
    End Sub

End Class
End Namespace
