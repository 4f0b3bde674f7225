#Region "Usings"

Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.Lib

#End Region ' Usings

Namespace UI.Ritzel
Public Partial Class Auslastungsfilter
    Inherits Common.NorrovioForm

#Region "Constructor"

    Public Sub New(ByVal filterManager As Filter.Ritzel.RitzelFilterManager,
                   ByVal vorselektiertesRitzel As DriveControl.Entities.Ritzel)

        ' This is not checked here; it is only copied into every args object built by
        ' GetFilterArgs.
        _vorselektiertesRitzel = vorselektiertesRitzel

        ' Prüfen, ob der Konstruktorargument nicht null ist.
        PELNOVAN.Tools.Extensions.ObjectExtensions.Check4ArgumentNull(filterManager, NameOf(filterManager), Nothing)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Die bisher gültigen Filterargumente merken
        _startFilterArgs = filterManager.Auslastungsfilter.FilterArgs

        ' Referenz auf das externes Filtermanager - Objekt besorgen
        Me.FilterManager = filterManager

        ' Dictionary für den Zusammenhang der Eingabefelder mit den dazugehörigen Schieberegler setzen
        _textBoxAndTrackBarMapping = GetTextBoxAndTrackBarMapping()

        ' Ausschließen, dass fehlerhafte Eingaben ausgelöst werden, solang der Fenster noch nicht ganz initialisiert ist. 
        Me._formInitialized = True

    End Sub

    ''' <summary>
    ''' Minimum is set before Value, so the value is applied against the bound passed here. Maximum
    ''' stays at the designer's 150.
    ''' </summary>
    Private Shared Sub SetTrackBarValue(ByVal trackBar As Telerik.WinControls.UI.RadTrackBar, ByVal value As Single, ByVal minValue As Single)

        trackBar.Minimum = minValue
        trackBar.Value = value

    End Sub
#End Region ' Constructor

#Region "Eigenschaften"
    ''' <summary>
    ''' All text box handlers find their slider through this map, and a box missing from it is
    ''' ignored.
    ''' </summary>
    Private ReadOnly _textBoxAndTrackBarMapping As Dictionary(Of Telerik.WinControls.UI.RadTextBox, Telerik.WinControls.UI.RadTrackBar)
    Private ReadOnly _vorselektiertesRitzel As DriveControl.Entities.Ritzel
    ''' <summary>
    ''' This is False only while the constructor runs. The designer's initial texts and slider
    ''' values therefore reach no handler logic.
    ''' </summary>
    Private ReadOnly _formInitialized As Boolean
    Private _changeIntern As Boolean
    ''' <summary>
    ''' These are the args in force when the dialog opened. Every cancelled close restores them.
    ''' </summary>
    Private ReadOnly _startFilterArgs As Filter.Ritzel.RitzelAuslastungsfilterArgs

    Private Property FilterManager As Filter.Ritzel.RitzelFilterManager

    Private Const DecimalPlaces As Integer = 3

#End Region ' Eigenschaften

    ''' <summary>
    ''' Minus signs are always rejected and Backspace always passes. Any other key is checked
    ''' against the current text, caret, selection, DecimalPlaces and the slider's Maximum.
    ''' </summary>
    Private Sub AuslastungMaxDrehmomentTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
            AuslastungMaxDrehmomentSchnittstelleTextBox.KeyPress,
            AuslastungMaxDrehmomentRitzelTextBox.KeyPress

        ' Sender-Objekt in das dazugehörige Textfeld umwandeln
        Dim textBox = DirectCast(sender, Telerik.WinControls.UI.RadTextBox)

        Dim trackBar As Telerik.WinControls.UI.RadTrackBar = Nothing
        ' A text box without a slider gets no key filtering at all.
        If Not _textBoxAndTrackBarMapping.TryGetValue(textBox, trackBar) Then
            Exit Sub
        End If

        ' Prüfen, ob ein Minuszeichen eingegeben wurde
        If e.KeyChar.ToString.Equals(System.Globalization.NumberFormatInfo.CurrentInfo.NegativeSign) Then

            ' Minuszeichen werden unterdrückt.
            e.Handled = True

        ElseIf Not DriveControl.ZahlenformatManager.IsValidDecimalNumber(textBox.Text, e.KeyChar, textBox.SelectionStart, textBox.SelectedText.Length, DecimalPlaces, trackBar.Maximum, ZahlenformatManager.Instance.GetEffektivesZahlenFormat()) _
            AndAlso e.KeyChar <> vbBack Then

            ' Das eingegebene Zeichen wird ignoreiert, wenn es ohne einen Fehler im Zahlformat nicht eingefügt werden kann.
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Range correction runs when the field is left rather than per keystroke, so intermediate
    ''' input can be typed.
    ''' </summary>
    Private Sub EingabeTextBoxen_LostFocus(sender As Object, e As System.EventArgs) Handles _
            AuslastungMaxDrehmomentSchnittstelleTextBox.LostFocus,
            AuslastungMaxDrehmomentRitzelTextBox.LostFocus

        ' Sender-Objekt in das dazugehörige Textfeld umwandeln
        Dim textBox = DirectCast(sender, Telerik.WinControls.UI.RadTextBox)

        Dim trackBar As Telerik.WinControls.UI.RadTrackBar = Nothing
        If Not _textBoxAndTrackBarMapping.TryGetValue(textBox, trackBar) Then
            Exit Sub
        End If

        AuslastungsfilterUiHelper.CheckMinMax(textBox, trackBar, False)

    End Sub

    Private Sub AuslastungMaxDrehmomentTextBox_TextChanged(sender As Object, e As System.EventArgs) Handles _
            AuslastungMaxDrehmomentSchnittstelleTextBox.TextChanged,
            AuslastungMaxDrehmomentRitzelTextBox.TextChanged

        ' Eingaben erst nach vollständiger Initialisierung des Fensters prüfen
        If Not _formInitialized Then
            Exit Sub
        End If

        ' Sender-Objekt in das dazugehörige Textfeld umwandeln
        Dim textBox = DirectCast(sender, Telerik.WinControls.UI.RadTextBox)

        Dim trackBar As Telerik.WinControls.UI.RadTrackBar = Nothing
        If Not _textBoxAndTrackBarMapping.TryGetValue(textBox, trackBar) Then
            Exit Sub
        End If

        AuslastungsfilterUiHelper.CheckValue(textBox, trackBar, False)

    End Sub

    ''' <summary>
    ''' Dragging only mirrors the value into the text box. The filter itself is re-run on MouseUp in
    ''' FilterChanged, not on every value step.
    ''' </summary>
    Private Sub AuslastungMaxDrehmomentTrackBar_ValueChanged(sender As Object, e As System.EventArgs) _
        Handles AuslastungMaxDrehmomentRitzelTrackBar.ValueChanged

        ' Den Einstellungswert in das passende Eingabefens eintragen, wenn der Schieberegler verändert wird.
        If Not _formInitialized Then
            Exit Sub
        End If

        ' Sconstige Schritte durchführen
        Me.AuslastungMaxDrehmomentRitzelTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.AuslastungMaxDrehmomentRitzelTrackBar.Value)

    End Sub

    Private Sub AuslastungNenndrehmomentTrackBar_ValueChanged(sender As Object, e As System.EventArgs) _
        Handles AuslastungMaxDrehmomentSchnittstelleTrackBar.ValueChanged

        ' Den Einstellungswert in das passende Eingabefens eintragen, wenn der Schieberegler verändert wird.
        If Not _formInitialized Then
            Exit Sub
        End If

        ' Sconstige Schritte durchführen
        Me.AuslastungMaxDrehmomentSchnittstelleTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Value)

    End Sub

    ''' <summary>
    ''' SetControls dereferences FilterArgs right after this assignment, so the manager must not
    ''' return Nothing once it has been set to Nothing.
    ''' </summary>
    Private Sub StandardButton_Click(sender As Object, e As System.EventArgs) Handles StandardButton.Click

        ' Wartecursor einschalten
        Cursor.Current = Cursors.WaitCursor

        ' Werte zurückstellen
        FilterManager.Auslastungsfilter.FilterArgs = Nothing

        ' Die Eingabeoberfläche auf neue Manager-Einstellungen aktualisieren
        SetControls()

    End Sub

    Private Sub ÜbernehmenButton_Click(sender As Object, e As System.EventArgs) Handles ÜbernehmenButton.Click

        ' Wartecursor einschalten
        Cursor.Current = Cursors.WaitCursor

        ' Filtereinstellungen übernehmen
        FilterManager.Auslastungsfilter.FilterArgs = GetFilterArgs()

        ' This closes the modal dialog. FormClosing then sees OK and keeps the new args.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub AbbrechenButton_Click(sender As Object, e As System.EventArgs) Handles AbbrechenButton.Click

        ' Wartecursor einschalten
        Cursor.Current = Cursors.WaitCursor

        ' Einfach die Änderungen nach Dialogresultat ignorieren
        Me.DialogResult = DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Filter changes are applied to the manager immediately so the match count stays current. The
    ''' dialog's result decides later whether they are kept or reverted.
    ''' </summary>
    Private Sub FilterChanged(sender As Object, args As System.EventArgs) Handles AuslastungMaxDrehmomentSchnittstelleTrackBar.MouseUp,
                                                                           AuslastungMaxDrehmomentRitzelTrackBar.MouseUp,
                                                                           AuslastungMaxDrehmomentSchnittstelleCheckBox.CheckStateChanged,
                                                                           AuslastungMaxDrehmomentRitzelCheckBox.CheckStateChanged

        ' Ausschließen, dass fehlerhafte Eingaben ausgelöst werden, solang der Fenster noch nicht ganz initialisiert ist. 
        If Not _formInitialized OrElse _changeIntern Then Exit Sub

        ' Wartecursor einschalten
        Cursor.Current = Cursors.WaitCursor

        ' Neue Filterargument-Einstellungen von der Oberfläche holen und speichern
        FilterManager.Auslastungsfilter.FilterArgs = GetFilterArgs()

        ' Die Eingabeoberfläche auf neue Manager-Einstellungen aktualisieren
        SetControls()

    End Sub

    ''' <summary>
    ''' Load runs after the constructor, so the input handlers are already active when SetControls
    ''' fills the fields.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Wartecursor einschalten
        Cursor.Current = Cursors.WaitCursor

        ' Symbol setzen
        Me.SetDefaultIcon()

        ' Texte und Einheiten übersetzen
        SetTranslations()

        ' Zustand der Objekte (sichtbar, DataSource) setzen
        SetControls()

    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Wartecursor einschalten
        Cursor.Current = Cursors.WaitCursor

        ' When shown with ShowDialog, any close other than Übernehmen leaves DialogResult at
        ' Cancel: Abbrechen, Escape (CancelButton) or the close box. All of them undo the live
        ' changes that FilterChanged and Standard wrote into the manager.
        If Me.DialogResult = DialogResult.Cancel Then

            ' Wiederherstellen von den ab dem Aufruf des Filterfensters bis dahin ignorierten Einstellungen
            FilterManager.Auslastungsfilter.FilterArgs = _startFilterArgs

        End If

    End Sub

    Private Sub SetTranslations()

        ' Titel setzen
        Me.Text = Main.gApp.Language.Text("NORROVIO_Auslastungsfilter")

        ' Texte setzen

        ' Auslastung Drehmoment Ritzel
        Me.AuslastungMaxDrehmomentRitzelCheckBox.Text = Main.gApp.Language.Text("norrovio_Ritzel_AuslastungRitzel")
        ' Auslastung Drehmoment Schnittstelle
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.Text = Main.gApp.Language.Text("norrovio_Ritzel_AuslastungSchnittstelle")
        ' Zutreffende Ritzel
        Me.ZutreffendeRitzelTitelLabel.Text = String.Format("{0}:", Main.gApp.Language.Text("norrovio_ZutrRitzel"))
        ' Standard Button
        Me.StandardButton.Text = Main.gApp.Language.Text("Einstellungen_Standard")
        ' Übernehmen Button
        Me.ÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        ' Abbrechen Button
        Me.AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")

        ' Layout anpassen, da Länge der Textlabels sich ändern kann
        Dim x As Integer = Me.ZutreffendeRitzelTitelLabel.Location.X + Me.ZutreffendeRitzelTitelLabel.Width + 3
        ' The count label is placed 3 px right of the translated title, on the same line. Example:
        ' X 12 plus width 152 plus 3 gives 167.
        Me.AnzahlRitzelLabel.Location = New System.Drawing.Point(x, Me.ZutreffendeRitzelTitelLabel.Location.Y)

    End Sub

    ''' <summary>
    ''' The slider minimum becomes 50 here, replacing the designer's 19. The count uses group
    ''' separators from the current culture, e.g. 1234 as "1,234" in en-US.
    ''' </summary>
    Private Sub SetControls()

        ' Setting the check boxes below raises CheckStateChanged. This flag stops FilterChanged
        ' from building filter args out of half-loaded controls.
        _changeIntern = True

        ' Maximalen Auslastung Drehmoment Ritzel
        Me.AuslastungMaxDrehmomentRitzelCheckBox.Checked = Me.FilterManager.Auslastungsfilter.FilterArgs.AuslastungDrehmomentRitzelAktiv
        Me.AuslastungMaxDrehmomentRitzelTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.FilterManager.Auslastungsfilter.FilterArgs.AuslastungDrehmomentRitzel)
        SetTrackBarValue(AuslastungMaxDrehmomentRitzelTrackBar, Me.FilterManager.Auslastungsfilter.FilterArgs.AuslastungDrehmomentRitzel, 50)

        ' Maximalen Auslastung Drehmoment Schnittstelle
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.Checked = Me.FilterManager.Auslastungsfilter.FilterArgs.AuslastungDrehmomentSchnittstelleAktiv
        Me.AuslastungMaxDrehmomentSchnittstelleTextBox.Text = ZahlenformatManager.Instance.GetZahlFormatiert(Me.FilterManager.Auslastungsfilter.FilterArgs.AuslastungDrehmomentSchnittstelle)
        SetTrackBarValue(AuslastungMaxDrehmomentSchnittstelleTrackBar, Me.FilterManager.Auslastungsfilter.FilterArgs.AuslastungDrehmomentSchnittstelle, 50)

        ' Ritzel in Ergebnismenge
        Me.AnzahlRitzelLabel.Text = Me.FilterManager.VerfuegbareRitzel.Count.ToString("#,##0")

        _changeIntern = False

    End Sub

    ''' <summary>
    ''' Values are taken from the sliders, not the text boxes, and CInt rounds to whole percent with
    ''' banker's rounding: 87.6 gives 88, 86.5 gives 86, 87.5 gives 88.
    ''' </summary>
    Private Function GetFilterArgs() As Filter.Ritzel.RitzelAuslastungsfilterArgs
        Return New Filter.Ritzel.RitzelAuslastungsfilterArgs With {
            .AuslastungDrehmomentRitzelAktiv = AuslastungMaxDrehmomentRitzelCheckBox.Checked,
            .AuslastungDrehmomentRitzel = CInt(AuslastungMaxDrehmomentRitzelTrackBar.Value),
            .AuslastungDrehmomentSchnittstelleAktiv = AuslastungMaxDrehmomentSchnittstelleCheckBox.Checked,
            .AuslastungDrehmomentSchnittstelle = CInt(AuslastungMaxDrehmomentSchnittstelleTrackBar.Value),
            .VorselektiertesRitzel = _vorselektiertesRitzel
        }
    End Function

    Private Function GetTextBoxAndTrackBarMapping() As Dictionary(Of Telerik.WinControls.UI.RadTextBox, Telerik.WinControls.UI.RadTrackBar)
        Return New Dictionary(Of Telerik.WinControls.UI.RadTextBox, Telerik.WinControls.UI.RadTrackBar) From {
            {Me.AuslastungMaxDrehmomentRitzelTextBox, Me.AuslastungMaxDrehmomentRitzelTrackBar},
            {Me.AuslastungMaxDrehmomentSchnittstelleTextBox, Me.AuslastungMaxDrehmomentSchnittstelleTrackBar}
        }
    End Function

End Class

End Namespace
