' Computes a pitch circle diameter from three inputs: a tooth count, an angle limited to ±45
' degrees, and either a module or a diametral pitch. The user types one of the last two, and the
' other is derived from it. Every input change leads to BerechneTeilkreisDurchmesser, which
' refreshes that pair and then passes angle, tooth count and module to a library routine. The
' shared _changeIntern flag is raised around programmatic writes, then saved and restored rather
' than cleared, so nested calls keep the outer state. The caller reads Durchmesser after the
' dialog closes with OK.
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.Extensions

Namespace UI.Rechner
Public Class TeilkreisRechner

#Region "deklarations"
    Private Const LabelWidth As Integer = 27
    ''' <summary>
    ''' While True, the change handlers return early, so writes of derived values do not restart the
    ''' calculation.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' Module from the last refresh, either read from the module box or converted from the
    ''' diametral pitch; the diameter calculation uses this field instead of reading the box back.
    ''' </summary>
    Private _ungerundetesModul As Double
#End Region

#Region "constructors"
    Public Sub New()
        ' Suppresses change events raised while the designer creates controls and limits are set;
        ' Finally restores the flag even if initialization throws.
        Dim alterWert As Boolean = _changeIntern
        Try
            _changeIntern = True

            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()
            SetTranslations()

            ZaehnezahlRadSpinEditor.Maximum = Decimal.MaxValue

            ModulFormattableLabel.LabelWidth = LabelWidth
            DiametralPitchFormattableLabel.LabelWidth = LabelWidth
            ZaehnezahlFormattableLabel.LabelWidth = LabelWidth
        Finally
            _changeIntern = alterWert
        End Try
    End Sub
#End Region

#Region "properties"
    ''' <summary>
    ''' Holds the last value written by a successful BerechneTeilkreisDurchmesser run.
    ''' </summary>
    Public ReadOnly Property Durchmesser As Double
        Get
            Return TeilkreisDurchmesserTechnischerWert.KalkWert
        End Get
    End Property
#End Region

#Region "other functions"
    Private Sub SetTranslations()

        Text = Main.gApp.Language.Text("norrovio_TKR_Bez")

        'TeilkreisDurchmesser:
        ScreenTipExtender.SetScreenTipTextCode(TeilkreisDurchmesserTechnischerWert, "norrovio_TTTeilkreisD")


        'Modul
        ScreenTipExtender.SetScreenTipTextCode(ModulEinheitRadLabel, "norrovio_TKR_Modul")
        ScreenTipExtender.SetScreenTipTextCode(ModulFormattableLabel, "norrovio_TKR_Modul")
        ScreenTipExtender.SetScreenTipTextCode(ModulRadRadioButton, "norrovio_TKR_Modul")
        ScreenTipExtender.SetScreenTipTextCode(ModulTechnischerWertTextBox, "norrovio_TKR_Modul")


        'DiametralPitch
        ScreenTipExtender.SetScreenTipTextCode(DiametralPitchEinheitRadLabel, "norrovio_TKR_DiamPitch")
        ScreenTipExtender.SetScreenTipTextCode(DiametralPitchFormattableLabel, "norrovio_TKR_DiamPitch")
        ScreenTipExtender.SetScreenTipTextCode(DiametralPitchRadRadioButton, "norrovio_TKR_DiamPitch")
        ScreenTipExtender.SetScreenTipTextCode(DiametralPitchTechnischerWertTextBox, "norrovio_TKR_DiamPitch")

        'ZahneZahl
        ScreenTipExtender.SetScreenTipTextCode(ZaehnezahlFormattableLabel, "Regelstrecke_Ritzel_Zaehnezahl")
        ScreenTipExtender.SetScreenTipTextCode(ZaehnezahlRadSpinEditor, "Regelstrecke_Ritzel_Zaehnezahl")

        'WinkelBeta
        ScreenTipExtender.SetScreenTipTextCode(WinkelTechnischerWert, "norrovio_RZS_betta")
        ScreenTipExtender.SetScreenTipTextCode(WinkelRechnerRadButton, "norrovio_Winkelrechner")

        'Buttons
        UebernehmenRadButton.Text = Main.gApp.Language.Text("norrovio_cmdApply")
        AbbrechenRadButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    ''' <summary>
    ''' The apply button is enabled only when all checks pass: an angle of 50 shows the range
    ''' message and disables it, and a tooth count of 0 disables it without a message.
    ''' </summary>
    Private Sub BerechneTeilkreisDurchmesser()
        Dim alterWert As Boolean = _changeIntern
        Try
            _changeIntern = True

            If (WinkelTechnischerWert.KalkWert < -45.0 OrElse WinkelTechnischerWert.KalkWert > 45.0) Then
                MessageBoxManager.Show(Main.gApp.Language.Text("norrovio_GueltigerWertebereich") & " [ -45° , 45° ] ", vbExclamation, Main.gApp.Language.Text("norrovio_FalscherEingabewert"))
                ' The flag is restored before the angle is reset to 0, so if that write raises
                ' ValueChanged, the handler is not suppressed and recalculates with 0 degrees.
                _changeIntern = alterWert
                WinkelTechnischerWert.KalkWert = 0
                UebernehmenRadButton.Enabled = False
                Exit Sub
            End If

            ' The module and diametral pitch pair is refreshed before the tooth count is tested,
            ' so the other box is updated even when the count is invalid.
            If (Not BerechneModulOderDiametralPitch()) OrElse ZaehnezahlRadSpinEditor.Value < 1 Then
                UebernehmenRadButton.Enabled = False
                _changeIntern = alterWert
                Exit Sub
            End If

            'Zähnezahl
            Dim zaehnezahl As Double = CDbl(ZaehnezahlRadSpinEditor.Value)
            TeilkreisDurchmesserTechnischerWert.KalkWert = BerechneTeilkreisRechnerDurchmesser(WinkelTechnischerWert.KalkWert, zaehnezahl, _ungerundetesModul)
        Finally
            _changeIntern = alterWert
        End Try

        ' Reached only when neither early exit was taken, because Exit Sub inside Try leaves after
        ' the Finally block.
        UebernehmenRadButton.Enabled = True
    End Sub

    ''' <summary>
    ''' The checked radio button picks the direction: the typed value is the source and one library
    ''' conversion yields the other, which is written under the flag so its ValueChanged does not
    ''' recurse.
    ''' </summary>
    Private Function BerechneModulOderDiametralPitch() As Boolean
        Dim alterWert As Boolean = _changeIntern
        Try
            _changeIntern = True

            If ModulRadRadioButton.IsChecked Then
                'Modul
                _ungerundetesModul = ModulTechnischerWertTextBox.Wert
                DiametralPitchTechnischerWertTextBox.Wert = BerechneTeilkreisRechnerModulOderDiametralPitch(_ungerundetesModul)
            Else
                'DiametralPitch
                _ungerundetesModul = BerechneTeilkreisRechnerModulOderDiametralPitch(DiametralPitchTechnischerWertTextBox.Wert)
                ModulTechnischerWertTextBox.Wert = _ungerundetesModul
            End If
        Finally
            _changeIntern = alterWert
        End Try

        Return True
    End Function

#End Region

#Region "event handlers"
    Private Sub RadioButtons_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DiametralPitchRadRadioButton.CheckStateChanged, ModulRadRadioButton.CheckStateChanged

        ' When the selection moves, both buttons raise CheckStateChanged, one unchecking and one
        ' checking; only the newly checked one is processed.
        Dim rb As Telerik.WinControls.UI.RadRadioButton = CType(sender, Telerik.WinControls.UI.RadRadioButton)
        If rb.IsChecked AndAlso Not _changeIntern Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Only the box for the selected unit stays editable, matching the source direction
            ' used in BerechneModulOderDiametralPitch.
            DiametralPitchTechnischerWertTextBox.Enabled = DiametralPitchRadRadioButton.IsChecked
            ModulTechnischerWertTextBox.Enabled = ModulRadRadioButton.IsChecked

            BerechneModulOderDiametralPitch()
        End If

    End Sub

    Private Sub AenderungFuertZuNeuberechnung_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles ModulTechnischerWertTextBox.ValueChanged, WinkelTechnischerWert.ValueChanged, ZaehnezahlRadSpinEditor.ValueChanged, DiametralPitchTechnischerWertTextBox.ValueChanged
        If Not _changeIntern Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            BerechneTeilkreisDurchmesser()
        End If
    End Sub

    Private Sub WinkelRechnerRadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WinkelRechnerRadButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The angle and its unit go to the angle calculator and are copied back only on OK, after
        ' which the diameter is recomputed explicitly.
        Using rechner As New WinkelRechner()
            With rechner
                .WinkelKalkWert = WinkelTechnischerWert.KalkWert
                .WinkelEinheit = WinkelTechnischerWert.Einheit
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    WinkelTechnischerWert.KalkWert = .WinkelKalkWert
                    WinkelTechnischerWert.Einheit = .WinkelEinheit
                    BerechneTeilkreisDurchmesser()
                End If
            End With
        End Using
    End Sub

    Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles AbbrechenRadButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Closes the modal dialog with OK; the caller then reads Durchmesser.
    ''' </summary>
    Private Sub UebernehmenRadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UebernehmenRadButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TeilkreisRechner_Load(sender As Object, e As EventArgs) Handles Me.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
        ' Apply stays disabled until the first successful calculation.
        UebernehmenRadButton.Enabled = False
    End Sub


#End Region

End Class
End Namespace
