' Shows a modal table of the pinions that the filter manager makes available, lets the user toggle
' the load and geometry filters and the column filters, and hands the chosen pinion back through
' GewaehltesRitzel with DialogResult OK. The constructor captures the filter manager's state, and
' FormClosing writes that state back unless a pinion was chosen or the filters were explicitly
' kept. Every filter change rebuilds the grid's data source from FilterManager.VerfuegbareRitzel
' through SetFilter. Programmatic changes to the toggles and grid set _changeIntern so that their
' event handlers only update visuals and do not write back into the filter manager.
Imports Nova.WinForms.TelerikExt.Extensions
Imports Nova.WinForms.TelerikExt.GridView.Extensions
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Ritzel
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace UI.Ritzel
Public Class RitzelTabelle

    ''' <summary>
    ''' Set only by SetGewaehltesRitzel, so it stays Nothing when the dialog ends without a pinion
    ''' being taken.
    ''' </summary>
    Private _gewaehltesRitzel As NORROVIO.DriveControl.Entities.Ritzel
    ''' <summary>
    ''' While True, the toggle and grid filter handlers skip writing to FilterManager and rebuilding
    ''' the grid.
    ''' </summary>
    Private _changeIntern As Boolean
    Private _filterChanged As Boolean

    ''' <summary>
    ''' Pinion passed in by the caller; used to preselect its row and as the reference diameter for
    ''' the load percentages in RitzelViewModel.
    ''' </summary>
    Private ReadOnly _vorselektiertesRitzel As NORROVIO.DriveControl.Entities.Ritzel
    Private ReadOnly _kalkulation As Calc.Core.KalkulationsKern
    Private ReadOnly _formInitialized As Boolean
    Private ReadOnly _ritzelSprachtext As String

    ''' <summary>
    ''' These read-only fields hold the filter state captured at construction, which FormClosing
    ''' writes back when the user leaves without keeping the filters.
    ''' </summary>
    Private ReadOnly _produktfilterArgs As RitzelProduktfilterArgs
    Private ReadOnly _produktfilterAktiv As Boolean
    Private ReadOnly _auslastungsfilterArgs As RitzelAuslastungsfilterArgs
    Private ReadOnly _auslastungsfilterAktiv As Boolean
    Private ReadOnly _geometrieabgleichAktiv As Boolean
    Private ReadOnly _spaltenfilterArgs As List(Of FilterDescriptor)
    ''' <summary>
    ''' When True, FormClosing keeps the current filter state instead of restoring the captured one.
    ''' </summary>
    Private _filterUebernehmen As Boolean

    Public Sub New(ByVal ausgewaehltesRitzel As NORROVIO.DriveControl.Entities.Ritzel, ByVal filterManager As RitzelFilterManager, ByVal kalkulation As Calc.Core.KalkulationsKern, ByVal auslastungsFilterNichtInitialisiert As Boolean)

        InitializeComponent()

        _vorselektiertesRitzel = ausgewaehltesRitzel
        _kalkulation = kalkulation
        ' InitializeComponent runs before this line, so toggle events raised while the designer
        ' sets up the buttons see False and return early.
        _formInitialized = True

        _ritzelSprachtext = Main.gApp.Language.Text("Regelstrecke_Ritzel")

        _produktfilterArgs = filterManager.Produktfilter.FilterArgs
        _produktfilterAktiv = filterManager.Produktfilter.FilterAktiv
        _auslastungsfilterArgs = filterManager.Auslastungsfilter.FilterArgs
        _auslastungsfilterAktiv = filterManager.Auslastungsfilter.FilterAktiv
        _geometrieabgleichAktiv = filterManager.Geometrieabgleich.FilterAktiv
        _spaltenfilterArgs = filterManager.Spaltenfilter.FilterDescriptors

        Me.FilterManager = filterManager
        Me.FilterManager.Auslastungsfilter.Kalkulation = _kalkulation 'riskant wenn kalkulation mit ifm Sensor und so hier übergeben wird -> siehe Wellentab, nicht so bei Ritzeltabelle, da machen die keinen Sinn
        ' Runs on the designer-defined columns before Load, replacing their header texts with
        ' those from the column repository.
        SetColumnHeaders()

        SetRadTabPages()

        Main.gApp.AddHelpMenuStrip(Me)
    End Sub

    Public Property FilterManager As RitzelFilterManager

    Public ReadOnly Property GewaehltesRitzel As NORROVIO.DriveControl.Entities.Ritzel
        Get
            Return _gewaehltesRitzel
        End Get
    End Property

    Public ReadOnly Property FilterChanged As Boolean
        Get
            Return _filterChanged
        End Get
    End Property

    ''' <summary>
    ''' Always swaps the button image to match the toggle state, but only user-driven changes update
    ''' the filter manager, reload the grid and mark the filters as changed.
    ''' </summary>
    Private Sub AuslastungsfilterToggleButton_ToggleStateChanged(sender As Object, e As EventArgs) _
        Handles AuslastungsfilterToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor

        If Not _formInitialized Then Exit Sub

        If AuslastungsfilterToggleButton.IsToggled Then
            AuslastungsfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Auslastungsfilter_aktiv
        Else
            AuslastungsfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Auslastungsfilter_inaktiv
        End If

        If _changeIntern Then Exit Sub

        FilterManager.Auslastungsfilter.FilterAktiv = AuslastungsfilterToggleButton.IsToggled

        SetFilter()

        _filterChanged = True
    End Sub

    ''' <summary>
    ''' Turns the load filter on before the dialog opens and marks the filters as changed even if
    ''' the dialog is cancelled; the grid reloads only after OK.
    ''' </summary>
    Private Sub AuslastungsfilterToggleButton_OnUserAction(sender As Object, e As EventArgs) _
        Handles AuslastungsfilterToggleButton.OnUserAction
        Cursor.Current = Cursors.WaitCursor

        AuslastungsfilterToggleButton.IsToggled = True
        _filterChanged = True

        Using filterDialog = New Auslastungsfilter(FilterManager, _vorselektiertesRitzel)
            If filterDialog.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                SetFilter()
            End If
        End Using
    End Sub

    Private Sub GeometrieabgleichToggleButton_ToggleStateChanged(sender As Object, e As EventArgs) _
        Handles GeometrieabgleichToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor

        If Not _formInitialized Then Exit Sub

        If GeometrieabgleichToggleButton.IsToggled Then
            GeometrieabgleichToggleButton.Image = My.Resources.Res_Tabellenforms.Geometrieabgleich_Ritzel_aktiv
        Else
            GeometrieabgleichToggleButton.Image = My.Resources.Res_Tabellenforms.Geometrieabgleich_Ritzel_inaktiv
        End If

        If _changeIntern Then Exit Sub

        FilterManager.Geometrieabgleich.FilterAktiv = GeometrieabgleichToggleButton.IsToggled

        SetFilter()
        _filterChanged = True
    End Sub

    ''' <summary>
    ''' Only marks the filters as changed; the filter itself is applied by the ToggleStateChanged
    ''' handler.
    ''' </summary>
    Private Sub GeometrieabgleichToggleButton_OnUserAction(sender As Object, e As EventArgs) _
        Handles GeometrieabgleichToggleButton.OnUserAction
        Cursor.Current = Cursors.WaitCursor

        _filterChanged = True
    End Sub

    Private Sub SpaltenfilterZuruecksetzenButton_Click(sender As Object, e As EventArgs) Handles SpaltenfilterZuruecksetzenButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Clearing the grid's filter descriptors raises FilterChanged, which stores the now empty
        ' list in FilterManager.Spaltenfilter.
        RitzelRadGridView.FilterDescriptors.Clear()
    End Sub

    Private Sub StandardsortierungButton_Click(sender As Object, e As EventArgs) _
        Handles StandardsortierungButton.Click, StandardsortierungButtonAlt.Click
        Cursor.Current = Cursors.WaitCursor
        SetDefaultSortDescriptors()
    End Sub

    Private Sub StandardSpaltenreihenfolgeButton_Click(sender As Object, e As EventArgs) _
        Handles StandardSpaltenreihenfolgeButton.Click, StandardSpaltenreihenfolgeButtonAlt.Click
        Cursor.Current = Cursors.WaitCursor
        SetStandardSpaltenReihenfolge()
    End Sub

    ''' <summary>
    ''' Columns are rebuilt first, because SetNewColumns reapplies the stored sort, which the
    ''' default sort then replaces.
    ''' </summary>
    Private Sub SetStandardSpaltenReihenfolge()
        SetNewColumns()
        SetColumns()
        SetDefaultSortDescriptors()
    End Sub

    Private Sub RitzelUebernehmenButton_Click(sender As Object, e As EventArgs) Handles RitzelUebernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        SetGewaehltesRitzel(RitzelRadGridView.CurrentRow)
    End Sub

    Private Sub FilterZuruecksetzenButton_Click(sender As Object, e As EventArgs) Handles FilterZuruecksetzenButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' The Finally block clears _changeIntern even if Reset or SetFilter throws, so the
        ' handlers are not left disabled.
        Try
            ' Only on NORROVIO45 does a filter reset also drop the column filters. Otherwise they are
            ' kept.
            If Main.gApp.IstNORROVIO45 Then
                RitzelRadGridView.FilterDescriptors.Clear()
            End If
            ' With _changeIntern set, unticking the toggles only updates their images; the filter
            ' manager is then reset once and the grid reloaded once.
            _changeIntern = True
            GeometrieabgleichToggleButton.IsToggled = False
            AuslastungsfilterToggleButton.IsToggled = False

            FilterManager.Reset()
            SetFilter()
            _filterChanged = True

        Finally
            _changeIntern = False
        End Try
    End Sub

    ''' <summary>
    ''' Ends the dialog with Cancel, so no pinion is returned, but _filterUebernehmen makes
    ''' FormClosing keep the filters as the user left them.
    ''' </summary>
    Private Sub FilterUebernehmenButton_Click(sender As Object, e As EventArgs) Handles FilterUebernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        _filterUebernehmen = True
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub RitzelTabelle_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        ' Only F1 is handled; it opens the help page for the control that currently has focus.
        If Not e.KeyCode = Keys.F1 Then Exit Sub
        Main.gApp.OeffneNORROVIOHilfe(Main.gApp.GetHilfeSeite(Application.GetActiveControl(Me)), Nothing)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor

        ' Held True for the whole load, so that syncing the toggles and adding filter descriptors
        ' does not write back into the filter manager.
        _changeIntern = True

        WindowState = FormWindowState.Maximized
        Me.SetDefaultIcon()

        GeometrieabgleichToggleButton.IsToggled = FilterManager.Geometrieabgleich.FilterAktiv
        AuslastungsfilterToggleButton.IsToggled = FilterManager.Auslastungsfilter.FilterAktiv

        SetTranslations()
        ' Grid updates are batched, so loading the data and setting column visibility do not
        ' redraw the grid between steps.
        Using RitzelRadGridView.StartUpdate()
            SetFilter()
            SetColumns()
        End Using
        ' Filter descriptors are applied after the data source is set, and while _changeIntern is
        ' still True, so the FilterChanged that this raises is ignored.
        SetRitzeltabelleSpaltenFilterDescriptors()
        _changeIntern = False
    End Sub

    ''' <summary>
    ''' Preselection waits until the form is shown, when the grid rows from Load exist.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Cursor.Current = Cursors.WaitCursor
        SetInitialRitzel()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Cursor.Current = Cursors.WaitCursor
                DialogResult = DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Escape, the close box and the Cancel from FilterUebernehmenButton all pass through here;
    ''' only the first of these restores the captured state unless _filterUebernehmen was set.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _filterUebernehmen Then Exit Sub

        FilterManager.Produktfilter.FilterArgs = _produktfilterArgs
        FilterManager.Produktfilter.FilterAktiv = _produktfilterAktiv

        FilterManager.Auslastungsfilter.FilterArgs = _auslastungsfilterArgs
        FilterManager.Auslastungsfilter.FilterAktiv = _auslastungsfilterAktiv
        FilterManager.Geometrieabgleich.FilterAktiv = _geometrieabgleichAktiv

        ' Sort descriptors are not restored here, so sort changes stay in
        ' FilterManager.Spaltenfilter even when the dialog is cancelled.
        FilterManager.Spaltenfilter.FilterDescriptors = _spaltenfilterArgs
    End Sub

#Region "Ritzeltabelle"
    Private Sub RitzelRadGridView_CellDoubleClick(sender As Object, e As GridViewCellEventArgs) _
        Handles RitzelRadGridView.CellDoubleClick
        Cursor.Current = Cursors.WaitCursor
        SetGewaehltesRitzel(e.Row)
    End Sub

    ''' <summary>
    ''' Wraps text only in header cells, so long translated headers can span several lines.
    ''' </summary>
    Private Shared Sub RitzelRadGridView_ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) _
        Handles RitzelRadGridView.ViewCellFormatting
        Dim headerElement = TryCast(e.CellElement, GridHeaderCellElement)
        If headerElement IsNot Nothing Then
            headerElement.TextWrap = True
        End If
    End Sub

    Private Sub RitzelRadGridView_CellFormatting(sender As Object, e As CellFormattingEventArgs) _
        Handles RitzelRadGridView.CellFormatting
        e.SetCellFormatting()
    End Sub

    ''' <summary>
    ''' Keeps the footer position counter in step with the selected row.
    ''' </summary>
    Private Sub RitzelRadGridView_CurrentRowChanged(sender As Object, e As CurrentRowChangedEventArgs) _
        Handles RitzelRadGridView.CurrentRowChanged
        Cursor.Current = Cursors.WaitCursor

        SetFooter()
    End Sub

    ''' <summary>
    ''' Copies the grid's column filters into FilterManager.Spaltenfilter, then reloads the data
    ''' unless the filter was set on a progress bar column.
    ''' </summary>
    Private Sub RitzelRadGridView_FilterChanged(sender As Object, e As EventArgs) Handles RitzelRadGridView.FilterChanged
        Cursor.Current = Cursors.WaitCursor

        If _changeIntern Then Exit Sub

        ' The previous value is restored in Finally, so nested FilterChanged events raised by
        ' SetFilter return early at the check above.
        Dim changeInternOld As Boolean = _changeIntern
        _changeIntern = True

        Try
            Dim filterDescriptors = RitzelRadGridView.FilterDescriptors.Select(Function(f) FilterDescriptor.FromTelerik(f)).ToList()

            For Each descriptor In filterDescriptors
                ' Grid field names are paths into RitzelViewModel; the leading "Ritzel" segment is
                ' stripped so the manager stores paths relative to the pinion entity. For example,
                ' "Ritzel.Modul" becomes "Modul", while "AuslastungTmax_Ritzel.Wert" keeps its
                ' name because its first segment differs.
                Dim feldMitPunkt = descriptor.Feldname.Split("."c)
                If feldMitPunkt.Length > 1 AndAlso feldMitPunkt(0) = "Ritzel" Then
                    descriptor.Feldname = String.Join(".", feldMitPunkt.Skip(1))
                End If
            Next

            FilterManager.Spaltenfilter.FilterDescriptors = filterDescriptors
            _filterChanged = True

            SetFooter()

            ' A filter on a progress bar column is not followed by a reload of the data source.
            If RitzelRadGridView.CurrentColumn.GetType IsNot GetType(Grid.ProgressBar.ProgressBarColumn) Then
                SetFilter()
            End If
        Finally
            _changeIntern = changeInternOld
        End Try
    End Sub

    ''' <summary>
    ''' Every sort change in the grid is stored in the filter manager at once.
    ''' </summary>
    Private Sub RitzelRadGridView_SortChanged(sender As Object, e As GridViewCollectionChangedEventArgs) _
        Handles RitzelRadGridView.SortChanged
        Cursor.Current = Cursors.WaitCursor

        FilterManager.Spaltenfilter.SortDescriptors = RitzelRadGridView.SortDescriptors.Select(Function(s) SortDescriptor.FromTelerik(s)).ToList()
    End Sub

    ''' <summary>
    ''' Suppresses the context menu on header cells, data cells and progress bar cells.
    ''' </summary>
    Private Shared Sub RitzelRadGridView_ContextMenuOpening(sender As Object, e As ContextMenuOpeningEventArgs) _
        Handles RitzelRadGridView.ContextMenuOpening
        Dim unerwuenschteElementtypen = {GetType(GridHeaderCellElement), GetType(GridDataCellElement),
                                          GetType(Grid.ProgressBar.ProgressBarCellElement)}
        If unerwuenschteElementtypen.Contains(e.ContextMenuProvider.GetType()) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Copying to the clipboard from the grid is always cancelled.
    ''' </summary>
    Private Shared Sub RitzelRadGridView_Copying(sender As Object, e As GridViewClipboardEventArgs) _
        Handles RitzelRadGridView.Copying
        e.Cancel = True
    End Sub
#End Region

#Region "Gui Helper"
    ''' <summary>
    ''' NORROVIO45 shows the Datentabelle tab. Other versions show the separate Spaltenfilter and
    ''' Sortierung tabs, whose buttons share the same handlers.
    ''' </summary>
    Private Sub SetRadTabPages()
        If Main.gApp.IstNORROVIO45 Then
            DatentabelleRadPageViewPage.Item.Visibility = ElementVisibility.Visible
            SortierungRadPageViewPage.Item.Visibility = ElementVisibility.Collapsed
            SpaltenfilterRadPageViewPage.Item.Visibility = ElementVisibility.Collapsed
        Else
            DatentabelleRadPageViewPage.Item.Visibility = ElementVisibility.Collapsed
            SortierungRadPageViewPage.Item.Visibility = ElementVisibility.Visible
            SpaltenfilterRadPageViewPage.Item.Visibility = ElementVisibility.Visible
        End If
    End Sub

    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("NORROVIO_Ritzelauswahl")

        RitzelauswahlfilterTabPage.Text = Main.gApp.Language.Text("NORROVIO_Filter")
        DatentabelleRadPageViewPage.Text = Main.gApp.Language.Text("NORROVIO_Datentabelle")
        SpaltenfilterRadPageViewPage.Text = Main.gApp.Language.Text("NORROVIO_Spaltenfilter")
        SortierungRadPageViewPage.Text = Main.gApp.Language.Text("NORROVIO_Sortierung")

        AuslastungsfilterToggleButton.Text = Main.gApp.Language.Text("NORROVIO_Auslastungsfilter")
        GeometrieabgleichToggleButton.Text = Main.gApp.Language.Text("NORROVIO_Geometrieabgleich")
        FilterUebernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_FilterÜbernehmen")
        FilterZuruecksetzenButton.Text = Main.gApp.Language.Text("NORROVIO_FilterZurücksetzen")
        RitzelUebernehmenButton.Text = Main.gApp.Language.Text("RitzelTabelle_RitzelUebernehmen")

        SpaltenfilterZuruecksetzenButton.Text = Main.gApp.Language.Text("bmiTTDelColFilter")
        StandardSpaltenreihenfolgeButton.Text = Main.gApp.Language.Text("norrovio_ResetColOrder")
        StandardSpaltenreihenfolgeButtonAlt.Text = Main.gApp.Language.Text("norrovio_ResetColOrder")
        StandardsortierungButton.Text = Main.gApp.Language.Text("norrovio_ResetColSort")
        StandardsortierungButtonAlt.Text = Main.gApp.Language.Text("norrovio_ResetColSort")
    End Sub

    ''' <summary>
    ''' Replaces whatever sort the grid has with the standard sort of the column filter.
    ''' </summary>
    Private Sub SetDefaultSortDescriptors()
        RitzelRadGridView.SortDescriptors.Clear()
        RitzelRadGridView.SortDescriptors.AddRange(FilterManager.Spaltenfilter.GetStandardSortDescriptors().Select(Function(s) s.ToTelerik()).ToArray())
    End Sub

    ''' <summary>
    ''' Shows the one-based position of the current row against the total number of available
    ''' pinions. For example, row index 0 of 1234 pinions gives "&lt;text&gt; 1 / 1,234", where the
    ''' group separator follows the current culture.
    ''' </summary>
    Private Sub SetFooter()
        AnzahlRitzelLabel.Text = $"{_ritzelSprachtext} {(RitzelRadGridView.GetCurrentRowIndex() + 1).ToString("#,##0")} / {FilterManager.VerfuegbareRitzel.Count.ToString("#,##0")}"
    End Sub

    ''' <summary>
    ''' Each call replaces the whole data source, so the grid shows whatever
    ''' FilterManager.VerfuegbareRitzel yields at that moment.
    ''' </summary>
    Private Sub SetFilter()
        RitzelRadGridView.DataSource = GetVerfuegbareRitzelViewModels()
    End Sub

    Private Function GetVerfuegbareRitzelViewModels() As IEnumerable(Of RitzelViewModel)
        ' ToList builds every view model once per reload, so the load values for all rows are
        ' computed here and not on each grid read.
        Return FilterManager.VerfuegbareRitzel.Select(Function(r) New RitzelViewModel(_kalkulation.Ergebnisse.Messuhren(1), r, _vorselektiertesRitzel)).ToList()
    End Function

    Private Sub SetNewColumns()
        ' Rebuilds the columns from the repository's list of displayable pinion columns and then
        ' reapplies the stored sort and filter descriptors.
        RitzelRadGridView.Columns.Clear()
        GridColumnsHelper.SetGridColumns(RitzelRadGridView, NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetAnzeigbareTabellenSpaltenRitzel())

        SetRitzeltabelleSpaltenFilterUndSortDescriptor()
    End Sub

    Private Sub SetColumns()
        ' A column is visible only if its FieldName is among the effective pinion columns; every
        ' other column is hidden.
        Dim spaltenZumAnzeigen = GridColumnsHelper.GetEffektiveRitzelSpalten()
        Dim spaltenString = spaltenZumAnzeigen.Select(Function(spalte) spalte.FeldnameEntity).ToArray()

        For Each spalte In RitzelRadGridView.Columns
            spalte.IsVisible = spaltenString.Contains(spalte.FieldName)
        Next
    End Sub

    Private Sub SetColumnHeaders()
        Dim spaltenListe = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenRitzel()

        For Each spalte In RitzelRadGridView.Columns
            ' SingleOrDefault needs at most one repository entry for each field name; columns
            ' without an entry keep their current header.
            Dim tabellenspalte = spaltenListe.SingleOrDefault(Function(s) s.FeldnameEntity = spalte.FieldName)
            If tabellenspalte Is Nothing Then Continue For
            spalte.HeaderText = GridColumnsHelper.GetHeaderText(tabellenspalte)
        Next
    End Sub

    Private Sub SetRitzeltabelleSpaltenFilterUndSortDescriptor()
        SetRitzeltabelleSpaltenSortDescriptors()
        SetRitzeltabelleSpaltenFilterDescriptors()
    End Sub

    Private Sub SetRitzeltabelleSpaltenSortDescriptors()
        RitzelRadGridView.SortDescriptors.Clear()
        RitzelRadGridView.SortDescriptors.AddRange(FilterManager.Spaltenfilter.SortDescriptors.Select(Function(s) s.ToTelerik()))
    End Sub

    Private Sub SetRitzeltabelleSpaltenFilterDescriptors()
        RitzelRadGridView.FilterDescriptors.Clear()
        RitzelRadGridView.FilterDescriptors.AddRange(FilterManager.Spaltenfilter.FilterDescriptors.Select(Function(f) f.ToTelerik()))
    End Sub
#End Region

#Region "Ziel / Select Helper"
    ''' <summary>
    ''' A row without a bound item is ignored; otherwise the chosen pinion is stored, the filters
    ''' are kept and the dialog closes with OK.
    ''' </summary>
    Private Sub SetGewaehltesRitzel(row As GridViewRowInfo)
        If row Is Nothing Then Exit Sub
        If row.DataBoundItem Is Nothing Then Exit Sub

        ' The pinion is read from the grid's current row, and _filterUebernehmen stops FormClosing
        ' from restoring the captured filters.
        Dim ritzel = DirectCast(RitzelRadGridView.CurrentRow.DataBoundItem, RitzelViewModel).Ritzel
        _gewaehltesRitzel = ritzel
        _filterUebernehmen = True

        DialogResult = DialogResult.OK
    End Sub

    Private Sub SetInitialRitzel()
        ' Without a preselected pinion no row is made current.
        If _vorselektiertesRitzel Is Nothing Then Exit Sub

        ' SingleOrDefault requires that at most one row matches on the fields compared in
        ' RitzelMatches; if none matches, the grid's current row is left as it is.
        Dim aktuellesRitzel = RitzelRadGridView.Rows.SingleOrDefault(Function(r) RitzelMatches(DirectCast(r.DataBoundItem, RitzelViewModel).Ritzel))
        If aktuellesRitzel IsNot Nothing Then aktuellesRitzel.IsCurrent = True
    End Sub

    Private Function RitzelMatches(ritzel As NORROVIO.DriveControl.Entities.Ritzel) As Boolean 'relevant felder fuer auslastung vergleichen
        ' A row counts as the preselected pinion only if type, module, number of teeth, helix
        ' angle and J_Ritzel all equal those of the preselected pinion.
        If Not ritzel.Ritzel_Typ = _vorselektiertesRitzel.Ritzel_Typ Then Return False
        If Not (ritzel.Modul = _vorselektiertesRitzel.Modul) Then Return False
        If Not (ritzel.Zaehnezahl = _vorselektiertesRitzel.Zaehnezahl) Then Return False
        If Not (ritzel.Schraegungswinkel = _vorselektiertesRitzel.Schraegungswinkel) Then Return False
        If Not (ritzel.J_Ritzel = _vorselektiertesRitzel.J_Ritzel) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Grid row wrapper that exposes the pinion together with its load values against the measuring
    ''' instrument's Tmax and the text describing what it can be mounted on.
    ''' </summary>
    Private Class RitzelViewModel

        Private ReadOnly _messuhr2 As NORROVIO.DriveControl.Regelstrecke.Messuhren.Messuhr
        Private ReadOnly _vorselektiertesRitzel As NORROVIO.DriveControl.Entities.Ritzel
        Private ReadOnly _auslastungTmaxRitzel As Auslastung
        Private ReadOnly _auslastungTmaxSchnittstelle As Auslastung
        Private ReadOnly _anbaubarAn As String

        ''' <summary>
        ''' The percentage scales the measured Tmax by the ratio of this pinion's pitch diameter to
        ''' that of the preselected pinion, because the same feed force needs more torque on a
        ''' larger pinion. For example, Tmax 50, a limit of 200, a diameter of 40 and a preselected
        ''' diameter of 50 give 50 / 200 * 100 * 40 / 50 = 20 percent. Without a measuring
        ''' instrument the percentage stays 0, but the maximum feed force is still computed.
        ''' </summary>
        Private Function GetAuslastung(wert As Double) As Auslastung
            Dim auslastungProzent As Double = 0
            If _messuhr2 IsNot Nothing Then auslastungProzent = _messuhr2.Tmax.Wert / wert * 100 * Ritzel.Waelzkreisdurchmesser / _vorselektiertesRitzel.Waelzkreisdurchmesser
            Return New Auslastung(auslastungProzent, Calc.Core.RitzelRechner.GetMaxVorschubKraft(wert, Ritzel.Waelzkreisdurchmesser))
        End Function

        Public Sub New(messuhr2 As NORROVIO.DriveControl.Regelstrecke.Messuhren.Messuhr, ritzelEintrag As NORROVIO.DriveControl.Entities.Ritzel, vorselektiertesRitzel As NORROVIO.DriveControl.Entities.Ritzel)
            Me.Ritzel = ritzelEintrag
            _messuhr2 = messuhr2
            _vorselektiertesRitzel = vorselektiertesRitzel
            ' Load values and the mount text are computed once here, so grid sorting and filtering
            ' read stored values.
            _auslastungTmaxRitzel = GetAuslastung(ritzelEintrag.Tmax_Ritzel)
            _auslastungTmaxSchnittstelle = GetAuslastung(ritzelEintrag.Tmax_Schnittstelle)
            _anbaubarAn = NORROVIO.DriveControl.Repositories.Repositories.Current.RitzelRepository.GetRitzelZahnstangenSchnittstelleFormatiert(ritzelEintrag)
        End Sub

        Public ReadOnly Property Ritzel As NORROVIO.DriveControl.Entities.Ritzel
        Public ReadOnly Property AuslastungTmax_Ritzel As Auslastung
            Get
                Return _auslastungTmaxRitzel
            End Get
        End Property
        Public ReadOnly Property AuslastungTmax_Schnittstelle As Auslastung
            Get
                Return _auslastungTmaxSchnittstelle
            End Get
        End Property
        Public ReadOnly Property AnbaubarAn As String
            Get
                Return _anbaubarAn
            End Get
        End Property

    End Class

#End Region

End Class
End Namespace
