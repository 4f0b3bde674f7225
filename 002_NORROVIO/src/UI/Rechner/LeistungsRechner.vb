' Calculator form linking power, torque and speed. A checked value is an editable input, and once
' exactly two are checked the unchecked one is computed from them. Each check change first sets
' the sender's read-only state, then enables or disables the other checkboxes so that no more than
' two can be checked. Calculation runs on the calculate button or when focus leaves any value
' control, and only if exactly two are checked.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Extensions
Namespace UI.Rechner
Public Class LeistungsRechner

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        SetTranslations()
    End Sub

    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("Ribbon_Leistungsrechner")

        ScreenTipExtender.SetScreenTipTextCode(LeistungTechnischerWertMitCheckBox, "Maß_Leistung")
        ScreenTipExtender.SetScreenTipTextCode(DrehmomentTechnischerWertMitCheckBox, "Maß_Drehmoment")
        ScreenTipExtender.SetScreenTipTextCode(DrehzahlTechnischerWertMitCheckBox, "Maß_Drehzahl")

        BerechnenButton.Text = Main.gApp.Language.Text("norrovio_cmdCalc")
        SchliessenButton.Text = Main.gApp.Language.Text("norrovio_cmdSchliessen")
    End Sub

    ''' <summary>
    ''' Counts the checked value controls; Berechne may only run when this returns exactly 2.
    ''' </summary>
    Private Function ZaehleCheckBoxen() As Integer
        Dim AnzahlCheckBoxenGecheckt As Integer = 0

        If DrehmomentTechnischerWertMitCheckBox.Checked Then AnzahlCheckBoxenGecheckt += 1
        If LeistungTechnischerWertMitCheckBox.Checked Then AnzahlCheckBoxenGecheckt += 1
        If DrehzahlTechnischerWertMitCheckBox.Checked Then AnzahlCheckBoxenGecheckt += 1

        Return AnzahlCheckBoxenGecheckt
    End Function

    Private Sub SetzeCheckBoxesReadOnly()
        Dim AlleCheckBoxes() As NORROVIO.UI.Controls.TechnischerWertMitCheckBox = {DrehmomentTechnischerWertMitCheckBox, LeistungTechnischerWertMitCheckBox, DrehzahlTechnischerWertMitCheckBox}
        ' True while fewer than two are checked; at two, the unchecked control's checkbox is
        ' disabled so a third cannot be checked, and unchecking one enables it again.
        Dim ReadOnlyFlag As Boolean = ZaehleCheckBoxen() < 2

        For Each SingleCheckBox In AlleCheckBoxes
            ' Checked controls are left enabled so they can always be unchecked.
            If Not SingleCheckBox.Checked Then
                SingleCheckBox.CheckBoxEnabled = ReadOnlyFlag
            End If
        Next
    End Sub

    Private Sub Berechne()
        Dim Drehmoment As Double
        Dim Leistung As Double
        Dim Drehzahl As Double

        ' The first unchecked control, in the order torque, power, speed, receives the result;
        ' e.g. with power and speed checked, torque is computed from power and the absolute speed.
        If Not DrehmomentTechnischerWertMitCheckBox.Checked Then
            Leistung = LeistungTechnischerWertMitCheckBox.KalkWert
            ' Speed is used as a magnitude, so an entered -1500 is calculated as 1500.
            Drehzahl = Math.Abs(DrehzahlTechnischerWertMitCheckBox.KalkWert)
            DrehmomentTechnischerWertMitCheckBox.KalkWert = BerechneLeistungsRechnerDrehmoment(Leistung, Drehzahl)
        ElseIf Not LeistungTechnischerWertMitCheckBox.Checked Then
            Drehmoment = DrehmomentTechnischerWertMitCheckBox.KalkWert
            Drehzahl = Math.Abs(DrehzahlTechnischerWertMitCheckBox.KalkWert)
            LeistungTechnischerWertMitCheckBox.KalkWert = BerechneLeistungsRechnerLeistung(Drehmoment, Drehzahl)
        ElseIf Not DrehzahlTechnischerWertMitCheckBox.Checked Then
            Leistung = LeistungTechnischerWertMitCheckBox.KalkWert
            Drehmoment = DrehmomentTechnischerWertMitCheckBox.KalkWert
            DrehzahlTechnischerWertMitCheckBox.KalkWert = BerechneLeistungsRechnerDrehzahl(Leistung, Drehmoment)
        Else
            ' Reached only if all three are checked, which the count check in both callers rules
            ' out.
            Throw New ConstraintException("Darf nach Pruefung eingangs nicht vorkommen")
        End If
    End Sub

    Private Sub TechnischerWertCheckedChanged(ByVal sender As Object, ByVal e As NORROVIO.Lib.EventArgs.CheckChangeEventArgs) Handles LeistungTechnischerWertMitCheckBox.CheckedChanged, DrehmomentTechnischerWertMitCheckBox.CheckedChanged, DrehzahlTechnischerWertMitCheckBox.CheckedChanged

        ' Checking makes the control editable as an input; unchecking makes it read-only so it
        ' only shows the computed result.
        CType(sender, NORROVIO.UI.Controls.TechnischerWertMitCheckBox).ReadOnly = Not e.Checked

        SetzeCheckBoxesReadOnly()
    End Sub

    Private Sub SchliessenButton_Click(sender As Object, e As EventArgs) Handles SchliessenButton.Click
        Close()
    End Sub

    Private Sub BerechnenButton_Click(sender As Object, e As EventArgs) Handles BerechnenButton.Click
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        If ZaehleCheckBoxen() = 2 Then
            Berechne()
        End If
    End Sub

    Private Sub TechnischeWerte_Leave(sender As Object, e As EventArgs) Handles LeistungTechnischerWertMitCheckBox.Leave, DrehmomentTechnischerWertMitCheckBox.Leave, DrehzahlTechnischerWertMitCheckBox.Leave
        ' Recalculating on leaving a field applies edits without pressing the button.
        If ZaehleCheckBoxen() = 2 Then
            Berechne()
        End If
    End Sub

    Private Sub LeistungsRechner_Load(sender As Object, e As EventArgs) Handles Me.Load
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Me.SetDefaultIcon()
    End Sub
End Class
End Namespace
