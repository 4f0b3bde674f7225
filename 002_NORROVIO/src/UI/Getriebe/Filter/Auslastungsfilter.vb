' Dialog for editing the gearbox utilisation filter, which has eight limits, each shown as a check
' box, a text box and a track bar. ReadData copies the filter manager's current arguments into the
' controls and shows how many gearboxes are available. Ticking a box or releasing a slider builds
' new arguments from the track bars and applies them to the filter manager at once, and ReadData
' then refreshes the display. Text boxes are checked on every keystroke and kept in step with
' their paired track bar through a dictionary. OK keeps the live arguments, and Cancel restores
' the ones captured when the form was built.
Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Filter.Getriebefilter

Namespace UI.Getriebe.Filter
Public Class Auslastungsfilter

#Region "Private Felder"
    ''' <summary>
    ''' Raised while ReadData writes into the controls, so the change events it fires do not feed
    ''' the half-updated controls back into the filter.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' Becomes True only at the end of the constructor. Handlers check it to ignore events raised
    ''' by InitializeComponent, which runs before the text-box mapping exists and would otherwise
    ''' hit TryGetValue on Nothing.
    ''' </summary>
    Private ReadOnly _formInitialized As Boolean
    ''' <summary>
    ''' Snapshot of the arguments at construction. FormClosing puts it back on Cancel, because
    ''' check-box changes and slider releases have already replaced the live arguments.
    ''' </summary>
    Private ReadOnly _startFilterArgs As NORROVIO.Lib.Filter.Getriebefilter.GetriebeAuslastungsfilterArgs
    ''' <summary>
    ''' Pairs each of the eight input text boxes with its track bar. Every text-box handler below
    ''' covers exactly these eight boxes, so each lookup succeeds.
    ''' </summary>
    Private ReadOnly _textBoxAndTrackBarMapping As Dictionary(Of Telerik.WinControls.UI.RadTextBox, Telerik.WinControls.UI.RadTrackBar)
    ''' <summary>
    ''' Configured lambda value from which the lambda track bar's minimum and maximum are derived.
    ''' </summary>
    Private ReadOnly _initialLambda As Double
#End Region

#Region "Konstanten"
    ''' <summary>
    ''' Digits allowed after the decimal separator when validating a keystroke.
    ''' </summary>
    Private Const DecimalPlaces As Integer = 3
#End Region

#Region "Konstruktor"
    ''' <summary>
    ''' The order matters. The mapping must exist before _formInitialized turns on the text
    ''' handlers, and FilterManager must be assigned before SetMaxRegelkennzahlAktivierung reads it.
    ''' ReadData, which needs _initialLambda, runs later in Load.
    ''' </summary>
    Public Sub New(ByVal kalkulation As KalkulationsKern, ByVal filterManager As GetriebefilterManager)
        InitializeComponent()

        _startFilterArgs = filterManager.Auslastungsfilter.FilterArgs
        Me.Kalkulation = kalkulation
        Me.FilterManager = filterManager
        _textBoxAndTrackBarMapping = GetTextBoxAndTrackBarMapping()
        SetMaxRegelkennzahlAktivierung()
        _formInitialized = True
        _initialLambda = gApp.Environment.Config.LambdaWertGelb
    End Sub
#End Region

#Region "Properties"
    Private Property Kalkulation As KalkulationsKern

    Private Property FilterManager As GetriebefilterManager
#End Region

#Region "Events (Eingabe)"
    ''' <summary>
    ''' Rejects a keystroke by setting e.Handled. The minus sign is always blocked. Any other key
    ''' except backspace is blocked when the text it would produce is not a valid number with at
    ''' most three decimals within the paired track bar's maximum.
    ''' </summary>
    Private Sub AuslastungMaxDrehmomentTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AuslastungZyklusabtriebsdrehmomentTextBox.KeyPress, AuslastungMaxAbtriebsdrehmomentTextBox.KeyPress, AuslastungMaxAntriebsdrehzahlTextBox.KeyPress, AuslastungLebensdauerTextBox.KeyPress, WellensicherheitTextBox.KeyPress, PassfedersicherheitTextBox.KeyPress, ThermischeSicherheitTextBox.KeyPress, MaxRegelkennzahlTextBox.KeyPress
        Dim textBox As Telerik.WinControls.UI.RadTextBox = DirectCast(sender, Telerik.WinControls.UI.RadTextBox)
        Dim trackBar As Telerik.WinControls.UI.RadTrackBar = Nothing
        If _textBoxAndTrackBarMapping.TryGetValue(textBox, trackBar) Then
            Dim maximum As Decimal = CType(trackBar.Maximum, Decimal)
            ' The lambda track bar holds ten times the lambda value (see ReadData), so its maximum
            ' is scaled back. For example, a track-bar maximum of 6.0 allows at most 0.6 to be
            ' typed.
            If textBox Is MaxRegelkennzahlTextBox Then
                maximum = CType(trackBar.Maximum / 10, Decimal)
            End If

            Dim dezimalZeichen As Boolean = True
            ' dezimalZeichen is always True, so this branch runs exactly when the typed character
            ' is the current culture's negative sign.
            If dezimalZeichen = e.KeyChar.ToString.Equals(System.Globalization.NumberFormatInfo.CurrentInfo.NegativeSign) Then
                e.Handled = True
            Else
                ' Insertion point and selection length are passed so the candidate text is judged
                ' as it would look after the key replaces the selection.
                If dezimalZeichen = (e.KeyChar <> vbBack AndAlso _
                                     Not ZahlenformatManager.IsValidDecimalNumber(textBox.Text, _
                                                                                  e.KeyChar, _
                                                                                  textBox.SelectionStart, _
                                                                                  textBox.SelectedText.Length, _
                                                                                  DecimalPlaces, _
                                                                                  maximum, _
                                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetEffektivesZahlenFormat)) Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves a box, its text and paired track bar go to the helper, with a flag marking
    ''' the lambda box because of its scaled track bar.
    ''' </summary>
    Private Sub EingabeTextBoxen_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuslastungZyklusabtriebsdrehmomentTextBox.LostFocus, AuslastungMaxAbtriebsdrehmomentTextBox.LostFocus, AuslastungMaxAntriebsdrehzahlTextBox.LostFocus, AuslastungLebensdauerTextBox.LostFocus, WellensicherheitTextBox.LostFocus, PassfedersicherheitTextBox.LostFocus, ThermischeSicherheitTextBox.LostFocus, MaxRegelkennzahlTextBox.LostFocus
        Dim textBox As Telerik.WinControls.UI.RadTextBox = DirectCast(sender, Telerik.WinControls.UI.RadTextBox)

        Dim trackBar As Telerik.WinControls.UI.RadTrackBar = Nothing
        If _textBoxAndTrackBarMapping.TryGetValue(textBox, trackBar) Then
            NORROVIO.Helpers.AuslastungsfilterUiHelper.CheckMinMax(textBox, trackBar, textBox Is MaxRegelkennzahlTextBox)
        End If
    End Sub


    ''' <summary>
    ''' Every text edit is handed to the helper together with the paired track bar. Text written by
    ''' the track-bar handlers below comes back through here as well.
    ''' </summary>
    Private Sub AuslastungMaxDrehmomentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuslastungZyklusabtriebsdrehmomentTextBox.TextChanged, AuslastungMaxAbtriebsdrehmomentTextBox.TextChanged, AuslastungMaxAntriebsdrehzahlTextBox.TextChanged, AuslastungLebensdauerTextBox.TextChanged, WellensicherheitTextBox.TextChanged, PassfedersicherheitTextBox.TextChanged, ThermischeSicherheitTextBox.TextChanged, MaxRegelkennzahlTextBox.TextChanged
        If _formInitialized Then
            Dim textBox As Telerik.WinControls.UI.RadTextBox = DirectCast(sender, Telerik.WinControls.UI.RadTextBox)
            Dim trackBar As Telerik.WinControls.UI.RadTrackBar = Nothing
            If _textBoxAndTrackBarMapping.TryGetValue(textBox, trackBar) Then
                NORROVIO.Helpers.AuslastungsfilterUiHelper.CheckValue(textBox, trackBar, textBox Is MaxRegelkennzahlTextBox)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each track-bar handler mirrors the slider into its text box as a formatted number. Applying
    ''' the filter waits for MouseUp in FilterChanged.
    ''' </summary>
    Private Sub AuslastungMaxDrehmomentTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxAbtriebsdrehmomentTrackBar.ValueChanged
        If _formInitialized Then
            Me.AuslastungMaxAbtriebsdrehmomentTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.MaxAbtriebsdrehmomentTrackBar.Value)
        End If
    End Sub

    Private Sub AuslastungNenndrehmomentTrackBar_ValueChanged(sender As Object, e As EventArgs) Handles ZyklusabtriebsdrehmomentTrackBar.ValueChanged
        If _formInitialized Then
            Me.AuslastungZyklusabtriebsdrehmomentTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.ZyklusabtriebsdrehmomentTrackBar.Value)
        End If
    End Sub

    Private Sub AuslastungMaxDrehzahlTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxAntriebsdrehzahlTrackBar.ValueChanged
        If _formInitialized Then
            Me.AuslastungMaxAntriebsdrehzahlTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.MaxAntriebsdrehzahlTrackBar.Value)
        End If
    End Sub

    Private Sub AuslastungAbtriebslebensdauerTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LebensdauerTrackBar.ValueChanged
        If _formInitialized Then
            Me.AuslastungLebensdauerTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.LebensdauerTrackBar.Value)
        End If
    End Sub

    Private Sub WellensicherheitTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WellensicherheitTrackBar.ValueChanged
        If _formInitialized Then
            Me.WellensicherheitTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.WellensicherheitTrackBar.Value)
        End If
    End Sub


    Private Sub ThermischeSicherheitTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThermischeSicherheitTrackBar.ValueChanged
        If _formInitialized Then
            Me.ThermischeSicherheitTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.ThermischeSicherheitTrackBar.Value)
        End If
    End Sub

    Private Sub PassfedersicherheitTrackBar_ValueChanged(sender As Object, e As EventArgs) Handles PassfedersicherheitTrackBar.ValueChanged
        If _formInitialized Then
            Me.PassfedersicherheitTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.PassfedersicherheitTrackBar.Value)
        End If
    End Sub

    ''' <summary>
    ''' The lambda slider's value is ten times lambda, so it passes through the helper's lambda
    ''' conversion before being shown.
    ''' </summary>
    Private Sub MaxRegelkennzahlTrackBar_ValueChanged(sender As Object, e As EventArgs) Handles MaxRegelkennzahlTrackBar.ValueChanged
        If _formInitialized Then
            Me.MaxRegelkennzahlTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(NORROVIO.Helpers.AuslastungsfilterUiHelper.GetLambdaValue(MaxRegelkennzahlTrackBar))
        End If
    End Sub
#End Region

#Region "Events (Buttons)"
    Private Sub StandardButton_Click(sender As Object, e As EventArgs) Handles StandardButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Clearing the arguments resets the filter. ReadData reads FilterArgs right away, so this
        ' depends on the filter supplying defaults once it has been cleared.
        FilterManager.Auslastungsfilter.FilterArgs = Nothing
        ReadData()
    End Sub

    Private Sub ÜbernehmenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Arguments come from the track bars rather than the text boxes. Setting DialogResult
        ' closes the modal dialog, and FormClosing then leaves these arguments in place.
        FilterManager.Auslastungsfilter.FilterArgs = GetFilterArgs()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub AbbrechenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbbrechenButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' FormClosing sees this result and restores the arguments captured at construction.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

#Region "Events (Checkboxen)"
    ''' <summary>
    ''' Handles check-box state changes and slider MouseUp, but not ValueChanged, so the filter is
    ''' recomputed once per release rather than on every slider step.
    ''' </summary>
    Private Sub FilterChanged(sender As Object, args As EventArgs) Handles AuslastungZyklusabtriebsdrehmomentCheckBox.CheckStateChanged, AuslastungMaxAbtriebsdrehmomentCheckBox.CheckStateChanged, AuslastungMaxAntriebsdrehzahlCheckBox.CheckStateChanged, AuslastungLebensdauerCheckBox.CheckStateChanged, WellensicherheitCheckBox.CheckStateChanged, PassfedersicherheitCheckBox.CheckStateChanged, ThermischeSicherheitCheckBox.CheckStateChanged, RegelkennzahlLambdaCheckBox.CheckStateChanged, MaxAbtriebsdrehmomentTrackBar.MouseUp, ZyklusabtriebsdrehmomentTrackBar.MouseUp, MaxAntriebsdrehzahlTrackBar.MouseUp, LebensdauerTrackBar.MouseUp, WellensicherheitTrackBar.MouseUp, PassfedersicherheitTrackBar.MouseUp, ThermischeSicherheitTrackBar.MouseUp, MaxRegelkennzahlTrackBar.MouseUp
        ' Without the _changeIntern check, each Checked assignment in ReadData would rebuild the
        ' arguments from partly loaded controls and call ReadData again.
        If _formInitialized AndAlso Not _changeIntern Then
            Cursor.Current = Cursors.WaitCursor
            FilterManager.Auslastungsfilter.FilterArgs = GetFilterArgs()
            ' Reloads the controls and the available-gearbox count from the newly applied
            ' arguments.
            ReadData()
        End If
    End Sub


#End Region

#Region "Events (Formular)"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
        SetTranslations()
        ' Runs after the constructor, so _initialLambda is already set when the lambda bounds are
        ' computed.
        ReadData()
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor
        ' Only a Cancel result rolls back. OK, and any other result, keeps whatever FilterChanged
        ' last applied.
        If DialogResult = Windows.Forms.DialogResult.Cancel Then
            FilterManager.Auslastungsfilter.FilterArgs = _startFilterArgs
        End If
    End Sub
#End Region

#Region "Private Methoden"
    Private Sub SetTranslations()
        Me.Text = gApp.Language.Text("NORROVIO_Auslastungsfilter")
        MaxAuslastungRadLabel.Text = gApp.Language.Text("Auslastungsfilter_MaxAuslastung")
        AuslastungZyklusabtriebsdrehmomentCheckBox.Text = gApp.Language.Text("Auslastungsfilter_Zyklusabtriebsdrehmoment")
        AuslastungMaxAbtriebsdrehmomentCheckBox.Text = gApp.Language.Text("Auslastungsfilter_MaxAbtriebsdrehmoment")
        AuslastungMaxAntriebsdrehzahlCheckBox.Text = gApp.Language.Text("Auslastungsfilter_MaxAntriebsdrehzahl")
        AuslastungLebensdauerCheckBox.Text = gApp.Language.Text("Auslastungsfilter_Lebensdauer")
        WellensicherheitCheckBox.Text = gApp.Language.Text("norrovioGAF5")
        PassfedersicherheitCheckBox.Text = gApp.Language.Text("norrovioGAF6")
        ThermischeSicherheitCheckBox.Text = gApp.Language.Text("norrovio_lblMotAusl_S1")
        RegelkennzahlLambdaCheckBox.Text = gApp.Language.Text("norrovioMAF4")
        ZutreffendeGetriebeTitelLabel.Text = String.Format("{0}:", _
                                                           gApp.Language.Text("norrovio_ZutrGetribe"))
        StandardButton.Text = gApp.Language.Text("Einstellungen_Standard")
        ÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")

        ' The count label is placed 3 pixels right of the title label's current right edge, so
        ' this must run after the translated title text is assigned.
        Dim x As Integer = ZutreffendeGetriebeTitelLabel.Location.X + ZutreffendeGetriebeTitelLabel.Width + 3
        AnzahlGetriebeLabel.Location = New Point(x, ZutreffendeGetriebeTitelLabel.Location.Y)
    End Sub

    ''' <summary>
    ''' Enables the lambda check box and slider only when a motor exists. If the calculation or
    ''' control path is Nothing, the null-conditional chain gives Nothing, and both stay disabled.
    ''' The lambda text box is not touched here.
    ''' </summary>
    Private Sub SetMaxRegelkennzahlAktivierung()
        Dim motorVorhanden As Boolean = FilterManager.Auslastungsfilter.Kalkulation?.Regelstrecke?.Motor IsNot Nothing
        RegelkennzahlLambdaCheckBox.Enabled = motorVorhanden
        MaxRegelkennzahlTrackBar.Enabled = motorVorhanden
    End Sub

    ''' <summary>
    ''' Each limit is loaded in the same order: check box, formatted text, then track-bar minimum
    ''' and value. Fixed minimums are 50 for the torque, speed and life bars, 1 for shaft and key
    ''' safety, and 0.5 for thermal safety.
    ''' </summary>
    Private Sub ReadData()
        _changeIntern = True

        Me.AuslastungZyklusabtriebsdrehmomentCheckBox.Checked = FilterManager.Auslastungsfilter.FilterArgs.AuslastungZyklusabtriebdrehmomentAktiv
        Me.AuslastungZyklusabtriebsdrehmomentTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(FilterManager.Auslastungsfilter.FilterArgs.AuslastungZyklusabtriebdrehmoment)
        SetTrackBarValue(ZyklusabtriebsdrehmomentTrackBar, FilterManager.Auslastungsfilter.FilterArgs.AuslastungZyklusabtriebdrehmoment, 50)

        Me.AuslastungMaxAbtriebsdrehmomentCheckBox.Checked = FilterManager.Auslastungsfilter.FilterArgs.AuslastungMaxAbtriebsdrehmomentAktiv
        Me.AuslastungMaxAbtriebsdrehmomentTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(FilterManager.Auslastungsfilter.FilterArgs.AuslastungMaxAbtriebsdrehmoment)
        SetTrackBarValue(MaxAbtriebsdrehmomentTrackBar, FilterManager.Auslastungsfilter.FilterArgs.AuslastungMaxAbtriebsdrehmoment, 50)

        Me.AuslastungMaxAntriebsdrehzahlCheckBox.Checked = FilterManager.Auslastungsfilter.FilterArgs.AuslastungMaxAntriebsdrehzahlAktiv
        Me.AuslastungMaxAntriebsdrehzahlTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(FilterManager.Auslastungsfilter.FilterArgs.AuslastungMaxAntriebsdrehzahl)
        SetTrackBarValue(MaxAntriebsdrehzahlTrackBar, FilterManager.Auslastungsfilter.FilterArgs.AuslastungMaxAntriebsdrehzahl, 50)

        Me.AuslastungLebensdauerCheckBox.Checked = FilterManager.Auslastungsfilter.FilterArgs.AuslastungLebensdauerAktiv
        Me.AuslastungLebensdauerTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(FilterManager.Auslastungsfilter.FilterArgs.AuslastungLebensdauer)
        SetTrackBarValue(LebensdauerTrackBar, FilterManager.Auslastungsfilter.FilterArgs.AuslastungLebensdauer, 50)

        Me.WellensicherheitCheckBox.Checked = FilterManager.Auslastungsfilter.FilterArgs.WellensicherheitAktiv
        Me.WellensicherheitTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(FilterManager.Auslastungsfilter.FilterArgs.Wellensicherheit)
        SetTrackBarValue(WellensicherheitTrackBar, FilterManager.Auslastungsfilter.FilterArgs.Wellensicherheit, 1)

        Me.PassfedersicherheitCheckBox.Checked = FilterManager.Auslastungsfilter.FilterArgs.PassfedersicherheitAktiv
        Me.PassfedersicherheitTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(FilterManager.Auslastungsfilter.FilterArgs.Passfedersicherheit)
        SetTrackBarValue(PassfedersicherheitTrackBar, FilterManager.Auslastungsfilter.FilterArgs.Passfedersicherheit, 1)

        Me.ThermischeSicherheitCheckBox.Checked = FilterManager.Auslastungsfilter.FilterArgs.ThermischeSicherheitAktiv
        Me.ThermischeSicherheitTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(FilterManager.Auslastungsfilter.FilterArgs.ThermischeSicherheit)
        SetTrackBarValue(ThermischeSicherheitTrackBar, FilterManager.Auslastungsfilter.FilterArgs.ThermischeSicherheit, 0.5)

        ' The track bar works in tenths of lambda, so a stored MaxRegelkennzahl of 0.3 becomes a
        ' slider value of 3.0.
        Dim maxRegelkennzahl As Single = CSng(FilterManager.Auslastungsfilter.FilterArgs.MaxRegelkennzahl) * 10
        Me.RegelkennzahlLambdaCheckBox.Checked = FilterManager.Auslastungsfilter.FilterArgs.MaxRegelkennzahlAktiv
        Me.MaxRegelkennzahlTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(FilterManager.Auslastungsfilter.FilterArgs.MaxRegelkennzahl)

        ' The maximum is set before SetTrackBarValue assigns the minimum and value, so all three
        ' bounds are current when the value is applied.
        MaxRegelkennzahlTrackBar.Maximum = GetInitialMaximumLambda()
        SetTrackBarValue(Me.MaxRegelkennzahlTrackBar, maxRegelkennzahl, GetInitialMinimumLambda())

        ' The "#,##0" format groups thousands using the current culture's separator, so 1234 shows
        ' as "1,234" under an English culture.
        AnzahlGetriebeLabel.Text = FilterManager.VerfügbareGetriebe.Count.ToString("#,##0")

        _changeIntern = False
    End Sub

    ''' <summary>
    ''' Maximum in slider units is the configured lambda times 15, rounded to one decimal. For
    ''' example, a configured 0.4 gives 6.0, which allows lambda up to 0.6.
    ''' </summary>
    Private Function GetInitialMaximumLambda() As Single
        Return CSng(Math.Round(_initialLambda * 15, 1))
    End Function

    ''' <summary>
    ''' Minimum in slider units is the configured lambda divided by 0.2, rounded to one decimal. For
    ''' example, a configured 0.4 gives 2.0, which means lambda 0.2.
    ''' </summary>
    Private Function GetInitialMinimumLambda() As Single
        Return CSng(Math.Round(_initialLambda / 0.2, 1))
    End Function

    ''' <summary>
    ''' The minimum is assigned first so the value is applied against the new lower bound.
    ''' </summary>
    Private Sub SetTrackBarValue(trackBar As Telerik.WinControls.UI.RadTrackBar, value As Single, minValue As Single)
        trackBar.Minimum = minValue
        trackBar.Value = value
    End Sub

    ''' <summary>
    ''' Builds a fresh argument object from the check boxes and track-bar values. Text that was
    ''' typed counts only once it has reached the track bar. Lambda is converted back from slider
    ''' units through the helper.
    ''' </summary>
    Private Function GetFilterArgs() As GetriebeAuslastungsfilterArgs
        Return New GetriebeAuslastungsfilterArgs() With {.AuslastungMaxAbtriebsdrehmomentAktiv = Me.AuslastungMaxAbtriebsdrehmomentCheckBox.Checked,
                                                         .AuslastungMaxAbtriebsdrehmoment = Me.MaxAbtriebsdrehmomentTrackBar.Value,
                                                         .AuslastungZyklusabtriebdrehmomentAktiv = Me.AuslastungZyklusabtriebsdrehmomentCheckBox.Checked,
                                                         .AuslastungZyklusabtriebdrehmoment = Me.ZyklusabtriebsdrehmomentTrackBar.Value,
                                                         .AuslastungMaxAntriebsdrehzahlAktiv = Me.AuslastungMaxAntriebsdrehzahlCheckBox.Checked,
                                                         .AuslastungMaxAntriebsdrehzahl = Me.MaxAntriebsdrehzahlTrackBar.Value,
                                                         .AuslastungLebensdauerAktiv = Me.AuslastungLebensdauerCheckBox.Checked,
                                                         .AuslastungLebensdauer = Me.LebensdauerTrackBar.Value,
                                                         .WellensicherheitAktiv = Me.WellensicherheitCheckBox.Checked,
                                                         .Wellensicherheit = Me.WellensicherheitTrackBar.Value,
                                                         .PassfedersicherheitAktiv = Me.PassfedersicherheitCheckBox.Checked,
                                                         .Passfedersicherheit = Me.PassfedersicherheitTrackBar.Value,
                                                         .ThermischeSicherheitAktiv = Me.ThermischeSicherheitCheckBox.Checked,
                                                         .ThermischeSicherheit = Me.ThermischeSicherheitTrackBar.Value,
                                                         .MaxRegelkennzahlAktiv = Me.RegelkennzahlLambdaCheckBox.Checked,
                                                         .MaxRegelkennzahl = NORROVIO.Helpers.AuslastungsfilterUiHelper.GetLambdaValue(Me.MaxRegelkennzahlTrackBar)}
    End Function

    ''' <summary>
    ''' Text boxes are the keys because every input handler receives a text box as sender and needs
    ''' the track bar that governs its range.
    ''' </summary>
    Private Function GetTextBoxAndTrackBarMapping() As Dictionary(Of Telerik.WinControls.UI.RadTextBox, Telerik.WinControls.UI.RadTrackBar)
        Dim result As New Dictionary(Of Telerik.WinControls.UI.RadTextBox, Telerik.WinControls.UI.RadTrackBar)
        result.Add(AuslastungMaxAbtriebsdrehmomentTextBox, MaxAbtriebsdrehmomentTrackBar)
        result.Add(AuslastungZyklusabtriebsdrehmomentTextBox, ZyklusabtriebsdrehmomentTrackBar)
        result.Add(AuslastungMaxAntriebsdrehzahlTextBox, MaxAntriebsdrehzahlTrackBar)
        result.Add(AuslastungLebensdauerTextBox, LebensdauerTrackBar)
        result.Add(WellensicherheitTextBox, WellensicherheitTrackBar)
        result.Add(PassfedersicherheitTextBox, PassfedersicherheitTrackBar)
        result.Add(ThermischeSicherheitTextBox, ThermischeSicherheitTrackBar)
        result.Add(MaxRegelkennzahlTextBox, MaxRegelkennzahlTrackBar)
        Return result
    End Function
#End Region

End Class
End Namespace
