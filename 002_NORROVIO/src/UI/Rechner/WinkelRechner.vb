' Keeps one angle in two linked forms: the calculated value held by WinkelTechnischerWert, and a
' degrees/minutes/seconds split across three text boxes. The left/right helix radio buttons carry
' the sign. Edits on the value side go through BerechneGradMinutenSekunden, and edits in the text
' boxes go through BerechneTechnischenWert. Around programmatic updates the shared _changeIntern
' flag is raised, so the ValueChanged and CheckStateChanged events they cause return early instead
' of starting another conversion. Apply closes with OK and cancel closes with Abort, after which a
' caller can read WinkelKalkWert.
Imports System.Windows.Forms
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.UI.Controls
Imports NORROVIO.Lib.EventArgs
Imports Telerik.WinControls.Enumerations

Namespace UI.Rechner
''' <summary>
''' winkelRechner Dlg
''' </summary>
Public Class WinkelRechner

    ''' <summary>
    ''' True while the dialog itself writes to its controls, so the handlers ignore those events.
    ''' Each writer saves the previous value and restores it in Finally, so a nested update cannot
    ''' clear the flag early.
    ''' </summary>
    Private _changeIntern As Boolean

    Public Sub New()
        Dim oldChangeIntern = _changeIntern

        Try
            ' Raised during InitializeComponent so that value events from the designer's initial
            ' settings do not trigger conversions.
            _changeIntern = True
            InitializeComponent()

            Extensions.FormExtensions.SetDefaultIcon(Me)
            SetTranslations()
        Finally
            _changeIntern = oldChangeIntern
        End Try
    End Sub

#Region " Properties "

    Public Property WinkelKalkWert As Double
        Get
            Return WinkelTechnischerWert.KalkWert
        End Get
        Set(value As Double)
            WinkelTechnischerWert.KalkWert = value
            ' The radio buttons are set before the split because BerechneGradMinutenSekunden reads
            ' the sign from them through GetWinkelVorzeichen.
            SetSchraegverzahnungRadioButtons()
            BerechneGradMinutenSekunden()
        End Set
    End Property

    Public Property WinkelEinheit As DriveControl.Entities.Einheit
        Get
            Return WinkelTechnischerWert.Einheit
        End Get
        Set(value As DriveControl.Entities.Einheit)
            WinkelTechnischerWert.Einheit = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private Sub SetDefaultButtonText()
        ' Zero counts as positive unless left-helix is checked, so a zero angle with left-helix
        ' checked shows the negative default text.
        If WinkelTechnischerWert.KalkWert > 0 OrElse (WinkelTechnischerWert.KalkWert = 0 AndAlso Not LinkssteigendRadioButton.IsChecked) Then
            DefaultRadButton.Text = "19° 31' 42"""
        Else
            DefaultRadButton.Text = "-19° 31' 42"""
        End If
    End Sub

    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("norrovio_WinkelRechner")

        WinkelTechnischerWert.Bezeichnung = Main.gApp.Language.Text("Maß_Winkel")

        ScreenTipExtender.SetScreenTipTextCode(GradRadLabel, "norrovio_WR_Grad")
        ScreenTipExtender.SetScreenTipTextCode(Grad_TechnischerWertTextBox, "norrovio_WR_Grad")

        ScreenTipExtender.SetScreenTipTextCode(WinkelminutenRadLabel, "norrovio_WR_Minuten")
        ScreenTipExtender.SetScreenTipTextCode(Winkelminuten_TechnischerWertTextBox, "norrovio_WR_Minuten")

        ScreenTipExtender.SetScreenTipTextCode(WinkelsekundenRadLabel, "norrovio_WR_Sekunden")
        ScreenTipExtender.SetScreenTipTextCode(Winkelsekunden_TechnischerWertTextBox, "norrovio_WR_Sekunden")

        UebernehmenRadButton.Text = Main.gApp.Language.Text("norrovio_cmdApply")
        AbbrechenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")

        SchraegverzahnungLabel.Text = Main.gApp.Language.Text("Winkelrechner_Schraegverzahnung")
        LinkssteigendRadioButton.Text = Main.gApp.Language.Text("Winkelrechner_Linkssteigend")
        RechtssteigendRadioButton.Text = Main.gApp.Language.Text("Winkelrechner_Rechtssteigend")
    End Sub

    Private Sub BerechneTechnischenWert()
        ' Only the magnitude of degrees is used; the sign comes from the radio buttons. For
        ' example, -19 with right-helix checked gives 19 × +1, a positive value. Minutes and
        ' seconds are taken as entered.
        Dim grad As Double = Math.Abs(Grad_TechnischerWertTextBox.Wert)
        Dim minuten As Double = Winkelminuten_TechnischerWertTextBox.Wert
        Dim sekunden As Double = Winkelsekunden_TechnischerWertTextBox.Wert

        Dim oldChangeIntern As Boolean = _changeIntern

        Try
            _changeIntern = True

            WinkelTechnischerWert.KalkWert = RechnerLogikModul.BerechneWinkelRechnerEbenerWinkelInSi(grad, minuten, sekunden) * GetWinkelVorzeichen()

        Finally
            _changeIntern = oldChangeIntern
        End Try
    End Sub

    Private Sub BerechneGradMinutenSekunden()
        Dim oldChangeIntern As Boolean = _changeIntern

        Try
            _changeIntern = True

            ' The conversion receives the magnitude, and elements 0, 1 and 2 fill degrees, minutes
            ' and seconds. Only the degrees box gets the sign.
            Dim ebenenWinkel As Long() = RechnerLogikModul.BerechneWinkelRechnerSiInEbenenWinkel(Math.Abs(WinkelTechnischerWert.KalkWert))

            Grad_TechnischerWertTextBox.Wert = ebenenWinkel(0) * GetWinkelVorzeichen()
            Winkelminuten_TechnischerWertTextBox.Wert = ebenenWinkel(1)
            Winkelsekunden_TechnischerWertTextBox.Wert = ebenenWinkel(2)

            SetDefaultButtonText()

        Finally
            _changeIntern = oldChangeIntern
        End Try
    End Sub

    Private Function GetWinkelVorzeichen() As Integer
        If LinkssteigendRadioButton.IsChecked Then
            Return -1
        End If

        If RechtssteigendRadioButton.IsChecked Then
            Return 1
        End If

        ' Reached only if neither button is checked. SetSchraegverzahnungRadioButtons checks
        ' exactly one of them.
        Throw New InvalidOperationException("Unkown RadioButton State.")
    End Function

    Private Sub SetSchraegverzahnungRadioButtons()
        Dim oldChangeIntern = _changeIntern

        Try
            _changeIntern = True

            ' Zero and negative values select left-helix, and positive values select right-helix.
            If WinkelKalkWert > 0 Then
                LinkssteigendRadioButton.IsChecked = False
                RechtssteigendRadioButton.IsChecked = True
            Else
                LinkssteigendRadioButton.IsChecked = True
                RechtssteigendRadioButton.IsChecked = False
            End If
        Finally
            _changeIntern = oldChangeIntern
        End Try
    End Sub

    Private Sub WinkelTechnischerWert_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles WinkelTechnischerWert.ValueChanged
        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        SetSchraegverzahnungRadioButtons()
        BerechneGradMinutenSekunden()
    End Sub

    Private Sub WinkelTextBoxes_TextChanged(sender As Object, e As EventArgs) Handles Grad_TechnischerWertTextBox.ValueChanged, Winkelminuten_TechnischerWertTextBox.ValueChanged, Winkelsekunden_TechnischerWertTextBox.ValueChanged
        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim winkelTextBox As TechnischerWertTextBox = DirectCast(sender, TechnischerWertTextBox)

        ' A blank box or a lone decimal separator becomes "0" before it is read as a number.
        If String.IsNullOrWhiteSpace(winkelTextBox.Text) OrElse winkelTextBox.Text = "," OrElse winkelTextBox.Text = "." Then
            winkelTextBox.Text = "0"
        End If

        ' The value is computed first using the current radio sign, then the radio buttons are
        ' synced to that value. For example, degrees 0, minutes 0, seconds 0 gives 0, which then
        ' selects left-helix.
        BerechneTechnischenWert()

        SetSchraegverzahnungRadioButtons()
    End Sub

    Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles AbbrechenRadButton.Click
        ' Cancel reports Abort rather than Cancel, so callers must test for that value.
        DialogResult = DialogResult.Abort
        Close()
    End Sub

    Private Sub UebernehmenRadButton_Click(sender As Object, e As EventArgs) Handles UebernehmenRadButton.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub DefaultRadButton_Click(sender As Object, e As EventArgs) Handles DefaultRadButton.Click
        Cursor.Current = Cursors.WaitCursor

        Dim oldChangeIntern As Boolean = _changeIntern

        Try
            _changeIntern = True

            ' Fills 19° 31' 42" with the current helix sign while the flag suppresses three
            ' separate conversions, then converts once.
            Grad_TechnischerWertTextBox.Wert = 19 * GetWinkelVorzeichen()
            Winkelminuten_TechnischerWertTextBox.Wert = 31
            Winkelsekunden_TechnischerWertTextBox.Wert = 42
        Finally
            _changeIntern = oldChangeIntern
        End Try

        BerechneTechnischenWert()
    End Sub

    Private Sub LinkssteigendRadioButton_CheckStateChanged(sender As Object, e As EventArgs) Handles LinkssteigendRadioButton.CheckStateChanged
        If _changeIntern Then
            Return
        End If

        ' The sign is flipped only when the stored value disagrees with the checked button. A zero
        ' value with left-helix checked also goes through the setter. Assigning WinkelKalkWert
        ' goes through the property setter, which resyncs the radio buttons and the three boxes.
        If (LinkssteigendRadioButton.IsChecked AndAlso WinkelKalkWert >= 0) OrElse (RechtssteigendRadioButton.IsChecked AndAlso WinkelKalkWert < 0) Then
            WinkelKalkWert = -WinkelKalkWert
        End If

        SetDefaultButtonText()
    End Sub

#End Region

End Class
End Namespace
