' A dialog that computes a diameter from a tooth count and a tooth spacing. Each change to either
' input recomputes the result through the shared calculation module. The Apply button is enabled
' only while the result is positive. Apply closes the dialog with OK, and Cancel closes it with
' Abort.
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions

Namespace UI.Rechner
Public Class TeilungsRechner
    Inherits NORROVIO.UI.Common.NorrovioForm

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Must follow InitializeComponent, because it sets texts and tips on controls created
        ' there.
        SetTranslations()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ZaehnezahlRadSpinEditor.Maximum = Decimal.MaxValue
        ' Apply stays disabled until a calculation gives a positive diameter.
        UebernehmenRadButton.Enabled = False

    End Sub

#Region "Private Methods"
    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("norrovio_Teilungsrechner")
        ScreenTipExtender.SetScreenTipTextCode(Me.DurchmesserTechnischerWert, "norrovio_DScheibe")
        ScreenTipExtender.SetScreenTipTextCode(Me.ZahnabstandTechnischerWert, "norrovio_Teilung")
        ScreenTipExtender.SetScreenTipTextCode(Me.ZaehnezahlRadLabel, "Regelstrecke_Ritzel_Zaehnezahl")
        ScreenTipExtender.SetScreenTipTextCode(Me.ZaehnezahlRadSpinEditor, "Regelstrecke_Ritzel_Zaehnezahl")

        Me.UebernehmenRadButton.Text = Main.gApp.Language.Text("norrovio_cmdApply")
        Me.AbbrechenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Sub Berechne()
        ' The spin editor's Decimal value is converted to Double for the calculation. For example,
        ' 20 teeth and the current spacing give the new diameter.
        Me.DurchmesserTechnischerWert.KalkWert = NORROVIO.Lib.Rechner.RechnerLogikModul.BerechneTeilungsRechnerDurchmesser(CDbl(ZaehnezahlRadSpinEditor.Value), ZahnabstandTechnischerWert.KalkWert)
        ' A zero or negative result disables Apply, so OK is only returned with a positive
        ' diameter.
        Me.UebernehmenRadButton.Enabled = Me.DurchmesserTechnischerWert.KalkWert > 0
    End Sub

    Private Sub AenderungFuehrtZuNeuberechnungHandler(ByVal sender As Object, ByVal e As EventArgs) Handles _
        ZaehnezahlRadSpinEditor.ValueChanged, ZahnabstandTechnischerWert.ValueChanged

        Cursor.Current = Cursors.WaitCursor
        Berechne()
    End Sub

    Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles _
        AbbrechenRadButton.Click

        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub UebernehmenRadButton_Click(sender As Object, e As EventArgs) Handles _
        UebernehmenRadButton.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Only sets the icon. No calculation runs until an input raises ValueChanged.
    ''' </summary>
    Private Sub TeilungsRechner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
    End Sub


End Class
End Namespace
