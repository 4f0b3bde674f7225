Imports NORROVIO.Lib.Filter.Getriebefilter
Imports NORROVIO.Lib
Imports NORROVIO.Extensions
Imports PELNOVAN.Tools

Namespace UI.Getriebe.Filter
''' <summary>
''' Formular um die Vorzugsoptionen zu filtern
''' </summary>
''' <remarks></remarks>
Public Class Vorzugsoptionenfilter

    ''' <summary>
    ''' Standard Formatierung für die Anzahl der Getriebe
    ''' </summary>
    ''' <remarks></remarks>
    Private Const AnzahlGetriebeNumberFormat As String = "#,##0"

    ''' <summary>
    ''' Die Startargumente. Der Filter soll beim Abbruch auf diese Argumente zurückgesetzt werden
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly _startFilterArgs As VorzugsoptionenfilterArgs

    ''' <summary>
    ''' Der Aktiv-Zustand des Filters beim Start. Wird beim Abbruch zusammen mit den Argumenten zurückgesetzt
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly _startFilterAktiv As Boolean

    ''' <summary>
    ''' Wenn _changeIntern = True, dann wurden die Änderungen in den Dialogen durch eine programmseitig ausgelöste Aktion hervorgerufen und wird 
    ''' nicht weiterverarbeitet. Änderungen die durch die eigentlichen Eingabefelder verursacht werden sollen durch Setzen des Wertes auf false ignoriert werden, 
    ''' da ansonsten eine Fehlfunktion entsteht.
    ''' </summary>
    ''' <remarks></remarks>
    Private _changeIntern As Boolean

    ''' <summary>
    ''' The start arguments are captured here, before the form can change anything. GetFilterArgs
    ''' always builds a new object, so this form never alters the captured one.
    ''' </summary>
    Public Sub New(filterManager As GetriebefilterManager)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.SetDefaultIcon()

        Me.FilterManager = filterManager

        ' Add any initialization after the InitializeComponent() call.
        _startFilterArgs = filterManager.StandardgetriebeFilter.FilterArgs
        _startFilterAktiv = filterManager.StandardgetriebeFilter.FilterAktiv
    End Sub

    ''' <summary>
    ''' Der Filter manager
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property FilterManager As GetriebefilterManager

    ''' <summary>
    ''' Übernehmen Button gedrückt. Setzen der Filter und schliessen des Dialogs
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UebernehmenButton_Click(sender As Object, e As System.EventArgs) Handles UebernehmenButton.Click
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        FilterManager.StandardgetriebeFilter.FilterArgs = GetFilterArgs()

        ' The OK result skips the restore in FormClosing, so the arguments written above
        ' stay in force.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Abbrechen Button gedrückt. Schliessen des Dialogs. Zurücksetzen der Filter auf standardwerte
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AbbrechenButton_Click(sender As Object, e As System.EventArgs) Handles AbbrechenButton.Click
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub FilterChanged(sender As Object, e As System.EventArgs) Handles _
        VerdrehspielCheckBox.CheckStateChanged,
        SchmierungCheckBox.CheckStateChanged,
        AbtriebswelleRadCheckBox.CheckStateChanged,
        SpannsystemRadCheckBox.CheckStateChanged,
        AusfuehrungAntriebRadCheckBox.CheckStateChanged
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        ' While the checkboxes are being set from the start arguments, this flag is set, so those
        ' programmatic changes never push a filter or recount. Only user clicks go past this
        ' point.
        If _changeIntern Then
            Return
        End If

        OnFilterChange()
        ' The count is read after the new arguments are set. "#,##0" groups thousands with the
        ' current culture's separator, e.g. 12345 shows as "12,345" under an English culture and 0
        ' shows as "0".
        AnzahlGetriebeLabel.Text = FilterManager.VerfügbareGetriebe.Count.ToString(AnzahlGetriebeNumberFormat)
        UebernehmenButton.Enabled = FilterManager.StandardgetriebeFilter.VerfuegbareGetriebe.Count > 0
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        SetTranslations()
        SetControls()

    End Sub

    ''' <summary>
    ''' Every box change has already written to the live filter. If the dialog ends without OK, the
    ''' arguments captured at construction are written back, whether it ends through AbbrechenButton
    ''' (its designer DialogResult is Cancel) or the title bar's close box (under Mono still None here).
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        ' cancel ?
        If DialogResult <> Windows.Forms.DialogResult.OK Then
            ' reset to original settings
            FilterManager.StandardgetriebeFilter.FilterArgs = _startFilterArgs
            FilterManager.StandardgetriebeFilter.FilterAktiv = _startFilterAktiv
        End If
    End Sub

    ''' <summary>
    ''' Setzen der Textübersetzungen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("norrovio_VorzugsgetriebeFilter")

        VorzugsgetriebeLabel.Text = Main.gApp.Language.Text("norrovio_Vorzugsgetriebe")
        HinweisRadLabel.Text = Main.gApp.Language.Text("norrovio_VorzugsgetriebeHinweis")
        VerdrehspielCheckBox.Text = Main.gApp.Language.Text("norrovio_Verdrehspiel")
        VerdrehspielBeschreibungRadLabel.Text = Main.gApp.Language.Text("norrovio_VedrehspielBeschreibung")
        SchmierungCheckBox.Text = Main.gApp.Language.Text("norrovio_Schmierung")
        SchmierungBeschreibungRadLabel.Text = Main.gApp.Language.Text("norrovio_SchmierungBeschreibung")
        AbtriebswelleRadCheckBox.Text = Main.gApp.Language.Text("norrovio_Abtriebswelle")
        AbtriebswelleBeschreibungRadLabel.Text = Main.gApp.Language.Text("norrovio_AbtriebswelleBeschreibung")
        AbtriebswelleBeschreibung1RadLabel.Text = Main.gApp.Language.Text("norrovio_AbtriebswelleBeschreibung1")
        SpannsystemRadCheckBox.Text = Main.gApp.Language.Text("norrovio_Spannsystem")
        SpannsystemBeschreibungRadLabel.Text = Main.gApp.Language.Text("norrovio_SpannsystemBeschreibung")
        SpannsystemBeschreibung1RadLabel.Text = Main.gApp.Language.Text("norrovio_SpannsystemBeschreibung1")
        SpannsystemBeschreibung2RadLabel.Text = Main.gApp.Language.Text("norrovio_SpannsystemBeschreibung2")
        AusfuehrungAntriebRadCheckBox.Text = Main.gApp.Language.Text("norrovio_AusfuehrungAntrieb")
        AusfuehrungAntriebBeschreibungRadLabel.Text = Main.gApp.Language.Text("norrovio_AusfuehrungAntriebBeschreibung")
        AusfuehrungAntriebBeschreibung1RadLabel.Text = Main.gApp.Language.Text("norrovio_AusfuehrungAntriebBeschreibung1")
        ZutreffendeGetriebeLabel.Text = $"{Main.gApp.Language.Text("norrovio_ZutrGetribe")}:"
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
        UebernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")

        ' The count label is placed 3 px right of the translated caption, so it must run after the
        ' caption text is set. With the designer size: 8 + 174 + 3 = 185.
        Dim x = ZutreffendeGetriebeLabel.Location.X + ZutreffendeGetriebeLabel.Width + 3
        AnzahlGetriebeLabel.Location = New System.Drawing.Point(x, ZutreffendeGetriebeLabel.Location.Y)

    End Sub

    ''' <summary>
    ''' Ermittelt die Filterargumente der Dialog Elemente
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFilterArgs() As VorzugsoptionenfilterArgs
        Return New VorzugsoptionenfilterArgs() With {
                                                .Verdrehspiel = VerdrehspielCheckBox.Checked,
                                                .Schmierung = SchmierungCheckBox.Checked,
                                                .Abtriebswelle = AbtriebswelleRadCheckBox.Checked,
                                                .Spannsystem = SpannsystemRadCheckBox.Checked,
                                                .AusfuehrungAntrieb = AusfuehrungAntriebRadCheckBox.Checked
                                            }
    End Function


    ''' <summary>
    ''' Handelt die Filteränderung ab
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OnFilterChange()
        FilterManager.StandardgetriebeFilter.FilterArgs = GetFilterArgs()
        ' The filter is switched on by any change, even when every box ends up cleared. Cancel
        ' restores FilterArgs and FilterAktiv.
        FilterManager.StandardgetriebeFilter.FilterAktiv = True
    End Sub

    ''' <summary>
    ''' Setzen der Dialogelemente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControls()
        ' lock controls
        Using New BooleanTempValue(_changeIntern, Sub(v) _changeIntern = v, Nothing)
            ' The count and checkbox states are set inside the lock. Assigning Checked raises
            ' CheckStateChanged, which must not write the filter during setup.
            AnzahlGetriebeLabel.Text = FilterManager.VerfügbareGetriebe.Count.ToString(AnzahlGetriebeNumberFormat)
            VerdrehspielCheckBox.Checked = _startFilterArgs.Verdrehspiel
            SchmierungCheckBox.Checked = _startFilterArgs.Schmierung
            AbtriebswelleRadCheckBox.Checked = _startFilterArgs.Abtriebswelle
            SpannsystemRadCheckBox.Checked = _startFilterArgs.Spannsystem
            AusfuehrungAntriebRadCheckBox.Checked = _startFilterArgs.AusfuehrungAntrieb

            ' This is evaluated when the dialog loads. FilterChanged re-checks it whenever a box
            ' is toggled.
            UebernehmenButton.Enabled = FilterManager.StandardgetriebeFilter.VerfuegbareGetriebe.Count > 0
        End Using
    End Sub

End Class
End Namespace
