' Form that converts between two linked quantities on a shaft of given diameter: one input is
' marked by its radio button, the other is computed from it. The two CheckedChanged handlers keep
' the radio buttons mutually exclusive and then call SyncInputsReadOnlyStatus, so only the
' selected input stays editable. Berechne, started from the calculate button, reads the diameter
' and the selected input and writes the result into the other control through RechnerLogikModul.
Imports PELNOVAN.Tools
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Extensions.FormExtensions
Namespace UI.Rechner
Public Class PositionsRechner
    Inherits UI.Common.NorrovioForm

    Public Sub New()
        InitializeComponent()
        SetTranslations()
    End Sub

    Private Sub SetTranslations()
        Me.Text = gApp.Language.Text("Ribbon_Positionsrechner")
        ScreenTipExtender.SetScreenTipTextCode(Me.VerdrehspielTechnischerWertMitRadioButton, "Maß_Verdrehspiel")
        ScreenTipExtender.SetScreenTipTextCode(Me.DurchmesserTechnischerWert, "Maß_Durchmesser")
        ScreenTipExtender.SetScreenTipTextCode(Me.BogenmassTechnischerWertMitRadioButton, "Maß_LaengenBogenmass")
        Me.BerechnenButton.Text = gApp.Language.Text("norrovio_cmdCalc")
        Me.SchliessenButton.Text = gApp.Language.Text("norrovio_cmdSchliessen")
        Me.VerdrehspielRadLabel.Text = gApp.Language.Text("PosRechner_Verdrehspiel")
        Me.DurchmesserRadLabel.Text = gApp.Language.Text("PosRechner_Durchmesser")
        Me.LaengenBogenmassRadLabel.Text = gApp.Language.Text("PosRechner_LaengenBogenmassRadLabel")
    End Sub


    ''' <summary>
    ''' The unselected control is the computed output, so it becomes read-only. If neither radio
    ''' button is checked, both controls stay editable.
    ''' </summary>
    Private Sub SyncInputsReadOnlyStatus()
        Me.BogenmassTechnischerWertMitRadioButton.ReadOnly = Me.VerdrehspielTechnischerWertMitRadioButton.RadioButtonChecked
        Me.VerdrehspielTechnischerWertMitRadioButton.ReadOnly = Me.BogenmassTechnischerWertMitRadioButton.RadioButtonChecked
    End Sub

    ''' <summary>
    ''' Both units are taken with First, which throws if the repository has no unit with EinheitenID
    ''' 7 (angle control) or 3 (diameter control).
    ''' </summary>
    Private Sub Berechne()
        Dim winkelEinheit As DriveControl.Entities.Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheiten(Me.VerdrehspielTechnischerWertMitRadioButton.MassID).First(Function(e) e.EinheitenID = 7)
        Dim laengenEinheit As DriveControl.Entities.Einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheiten(Me.DurchmesserTechnischerWert.MassID).First(Function(e) e.EinheitenID = 3)

        ' The diameter is always read in the length unit, so both branches pass it to the logic
        ' module in the same unit.
        Dim inputAchsDurchmesser As Double = Me.DurchmesserTechnischerWert.TechnischerWert.GetKalkWert(laengenEinheit)

        ' Select Case True runs the first branch whose radio button is checked. With neither
        ' checked, the exception below is raised.
        Select Case True
            Case Me.VerdrehspielTechnischerWertMitRadioButton.RadioButtonChecked  'Bogenlänge kann berechnet werden
                Dim inputVerdrehspiel As Double = Me.VerdrehspielTechnischerWertMitRadioButton.KalkWert
                ' The result is written in the same length unit the diameter was read in.
                Me.BogenmassTechnischerWertMitRadioButton.Wert(laengenEinheit) = NORROVIO.Lib.Rechner.RechnerLogikModul.BerechneBogenmass(inputAchsDurchmesser, inputVerdrehspiel)

            Case Me.BogenmassTechnischerWertMitRadioButton.RadioButtonChecked 'Verdrehspiel kann berechnet werden
                Dim inputBogenmass As Double = Me.BogenmassTechnischerWertMitRadioButton.TechnischerWert.GetKalkWert(laengenEinheit)
                ' The computed value is written in the unit found by EinheitenID 7 above.
                Me.VerdrehspielTechnischerWertMitRadioButton.Wert(winkelEinheit) = NORROVIO.Lib.Rechner.RechnerLogikModul.BerechneVerdrehspiel(inputBogenmass, inputAchsDurchmesser)
            Case Else
                Throw New Nova.UI.UnknownControlStateException("Das Control ist nicht berücksichtigt")
        End Select
    End Sub

    Private Sub BogenmassTechnischerWertMitRadioButton_CheckedChanged(sender As Object, e As NORROVIO.Lib.EventArgs.CheckChangeEventArgs) Handles BogenmassTechnischerWertMitRadioButton.CheckedChanged
        ' Unchecks the other control while its ChangeIntern flag is held by a BooleanTempValue,
        ' which the Using block disposes right after the change.
        Using New BooleanTempValue(Me.VerdrehspielTechnischerWertMitRadioButton.ChangeIntern, Sub(c) Me.VerdrehspielTechnischerWertMitRadioButton.ChangeIntern = c, Nothing)
            Me.VerdrehspielTechnischerWertMitRadioButton.RadioButtonChecked = False
        End Using
        Me.SyncInputsReadOnlyStatus()
    End Sub

    Private Sub VerdrehspielTechnischerWertMitRadioButton_CheckedChanged(sender As Object, e As NORROVIO.Lib.EventArgs.CheckChangeEventArgs) Handles VerdrehspielTechnischerWertMitRadioButton.CheckedChanged
        Using New BooleanTempValue(Me.BogenmassTechnischerWertMitRadioButton.ChangeIntern, Sub(c) Me.BogenmassTechnischerWertMitRadioButton.ChangeIntern = c, Nothing)
            Me.BogenmassTechnischerWertMitRadioButton.RadioButtonChecked = False
        End Using
        Me.SyncInputsReadOnlyStatus()

    End Sub

    Private Sub BerechnenButton_Click(sender As Object, e As EventArgs) Handles BerechnenButton.Click
        ' Cursor.Current only lasts until the form's message loop is idle again, so no reset is
        ' needed after Berechne.
        Cursor.Current = Cursors.WaitCursor
        Berechne()
    End Sub

    Private Sub TechnischeWerte_Leave(sender As Object, e As EventArgs)
        Berechne()
    End Sub

    ''' <summary>
    ''' Runs once when the form is first shown and sets the shared default icon.
    ''' </summary>
    Private Sub LeistungsRechner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
    End Sub
End Class
End Namespace
