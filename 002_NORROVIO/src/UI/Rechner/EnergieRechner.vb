' Shows an energy cost computed from operating duration, power loss, energy price and energy unit,
' formatted as currency. The constructor seeds the duration and power-loss inputs, and Load then
' sets the icon, translated texts, screen tips, currency symbol and default energy unit. Each
' change to one of the four inputs runs Berechne, which passes the current values to
' RechnerLogikModul.BerechneEnergieRechnerKosten and writes the result.
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.UI.Controls
Imports NORROVIO.Extensions
Imports NORROVIO.DriveControl

Namespace UI.Rechner

Public Class EnergieRechner

    ''' <summary>
    ''' Read once when the form is created, from the current culture's number format.
    ''' </summary>
    Private ReadOnly _waehrungsSymbol As String = Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol

    Public Sub New(betriebsDauer As Double?, verlustLeistung As Double?)
        'Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()
        ' A null, zero or negative duration leaves the input at its designer value, e.g. Nothing
        ' or 0 changes nothing.
        If betriebsDauer.HasValue AndAlso betriebsDauer.Value > 0 Then
            Me.BetriebsdauerTechnischerWert.KalkWert = betriebsDauer.Value
        End If
        ' Same rule as the duration: only a positive power loss replaces the designer value.
        If verlustLeistung.HasValue AndAlso verlustLeistung.Value > 0 Then
            Me.VerlustleistungTechnischerWert.KalkWert = verlustLeistung.Value
        End If
    End Sub

    Private Sub SetTranslations()
        Text = gApp.Language.Text("Ribbon_Energierechner")
        ScreenTipExtender.SetScreenTipTextCode(EnergiepreisRadLabel, "norrovio_EnergiePreis")
        ScreenTipExtender.SetScreenTipTextCode(LCCRadLabel, "norrovio_LCCPrice")
        ScreenTipExtender.SetScreenTipTextCode(ErgebnisLCCRadTextBox, "norrovio_LCCPrice")
        ScreenTipExtender.SetScreenTipTextCode(VerlustleistungTechnischerWert, "norrovio_lblVerlustleistung")
        ScreenTipExtender.SetScreenTipTextCode(BetriebsdauerTechnischerWert, "norrovio_lblALE_tB")

        BerechnenRadButton.Text = gApp.Language.Text("norrovio_cmdCalc")
        SchließenRadButton.Text = gApp.Language.Text("norrovio_cmdSchliessen")
        WaehrungsSymbolRadLabel.Text = _waehrungsSymbol
        ' Overrides any designer unit with the unit system's standard energy unit.
        EnergieEinheitenDropDown.Einheit = Einheiten.Einheitensystem.GetStandardEinheit(Einheiten.Maß.Energie)
    End Sub

    Private Sub Berechne()
        ' FormatCurrency uses the current culture, so the result's symbol matches the label set
        ' from _waehrungsSymbol.
        ErgebnisLCCRadTextBox.Text = FormatCurrency(RechnerLogikModul.BerechneEnergieRechnerKosten(BetriebsdauerTechnischerWert.KalkWert,
                                                                                                   VerlustleistungTechnischerWert.KalkWert,
                                                                                                   ErnergiePreisTechnischerWertTextBox.Wert,
                                                                                                   EnergieEinheitenDropDown.Einheit))
    End Sub

    Private Sub BerechnenRadButton_Click(sender As Object, e As EventArgs) Handles BerechnenRadButton.Click
        ' Cursor.Current stays only until the message loop runs again, so no reset is needed.
        Cursor.Current = Cursors.WaitCursor
        Me.EndEdit()
    End Sub

    Private Sub SchließenRadButton_Click(sender As Object, e As EventArgs) Handles SchließenRadButton.Click
        Me.Close()
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
        Me.SetTranslations()
    End Sub

    ''' <summary>
    ''' One handler serves all four inputs, so the result is recalculated after every single change.
    ''' </summary>
    Private Sub ErnergiePreisTechnischerWertTextBox_ValueChanged(sender As Object, e As EventArgs) Handles VerlustleistungTechnischerWert.ValueChanged, BetriebsdauerTechnischerWert.ValueChanged, ErnergiePreisTechnischerWertTextBox.ValueChanged, EnergieEinheitenDropDown.EinheitChanged
        Cursor.Current = Cursors.WaitCursor
        Berechne()
    End Sub
End Class
End Namespace
