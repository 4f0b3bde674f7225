' Lets the user pick one gearbox from a maximized Telerik grid showing the gearboxes that a shared
' GetriebefilterManager currently lets through, with four filter toggles (product, utilisation,
' geometry match, standard gearboxes) plus column filters and sorting. The constructor records the
' manager's filter state and prepares the calculation core's dynamic-factor and torque
' calculators; Load binds the grid and Shown moves to the preselected gearbox. Every rebind goes
' through SetFilter, which first fills each gearbox's torque and life results through two caches
' and then wraps each gearbox in a GetriebeViewModel whose utilisation values the grid shows. The
' _changeIntern flag lets code set toggles and grid filters without their handlers writing back or
' rebinding. Closing without accepting a gearbox or the filters writes the recorded state back
' into the manager.
Option Strict On
Imports NORROVIO.Calc
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Filter
Imports Nova.WinForms.TelerikExt.Extensions
Imports Telerik.WinControls.UI

Namespace UI.Getriebe
''' <summary>
''' Callers read GewähltesGetriebe, FilterChanged and FavoritGetriebeChanged after the dialog
''' closes. The filter manager passed to the constructor is changed in place while the dialog is
''' open.
''' </summary>
Public Class GetriebeTabelle

#Region "Funktions- und Klassen-Variabeln"

    ''' <summary>
    ''' Set only by SetGewaehltesGetriebe, which also closes the dialog with OK. It stays Nothing
    ''' when the dialog closes any other way.
    ''' </summary>
    Private _gewähltesGetriebe As Entities.Getriebe

    ''' <summary>
    ''' While True, the toggle handlers only swap images and the grid FilterChanged handler does
    ''' nothing. Code can then set toggles, clear filters or rebuild columns without writing back to
    ''' FilterManager or rebinding the grid.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' Set on any filter action and never reset, so it stays True even when closing restores the
    ''' earlier filter state.
    ''' </summary>
    Private _filterChanged As Boolean
    ''' <summary>
    ''' Gearbox handed in by the caller; SetInitialGetriebe makes the first row with the same
    ''' Produktschluessel current.
    ''' </summary>
    Private _vorselektiertesGetriebe As Entities.Getriebe
    ''' <summary>
    ''' Cache of torque results for the form's lifetime, created in Me_Load. A key that compares
    ''' equal to a stored one reuses the stored result instead of running the torque calculator
    ''' again.
    ''' </summary>
    Private _berechneteDrehmomentGetriebeErgebnisse As Dictionary(Of Entities.BerechnetesDrehmomentGetriebe, Entities.BerechnetesDrehmomentGetriebeErgebnis)
    ''' <summary>
    ''' Cache of bearing life per bearing key. Item1 is the raw bearing life and Item2 the rounded
    ''' life utilisation; only Item1 is read back.
    ''' </summary>
    Private _berechneteLagerGetriebeLebensdauer As Dictionary(Of Models.BerechnetesLagerGetriebe, Tuple(Of Double, Double))
    ''' <summary>
    ''' Shared calculation core whose calculators are reconfigured for each gearbox that is not yet
    ''' cached.
    ''' </summary>
    Private ReadOnly _kalkulation As Core.KalkulationsKern

    ''' <summary>
    ''' Set True in the constructor only after InitializeComponent, so toggle events raised while
    ''' the designer code runs skip image changes and filter updates.
    ''' </summary>
    Private ReadOnly _formInitialized As Boolean
    Private ReadOnly _getriebeSprachtext As String
    ''' <summary>
    ''' Only stored here; the count is forwarded to the utilisation filter in the constructor.
    ''' </summary>
    Private ReadOnly _segmentCount As Integer

    ' Filter
    Private ReadOnly _produktfilterArgs As Getriebefilter.GetriebeProduktfilterArgs
    ''' <summary>
    ''' This field and the other read-only filter fields below hold the filter state read in the
    ''' constructor. Me_FormClosing writes them back unless _filterÜbernehmen is set.
    ''' </summary>
    Private ReadOnly _produktfilterAktiv As Boolean

    Private ReadOnly _auslastungsfilterArgs As Getriebefilter.GetriebeAuslastungsfilterArgs
    Private ReadOnly _auslastungsfilterAktiv As Boolean

    Private ReadOnly _geometrieabgleichAktiv As Boolean
    Private ReadOnly _nurStandardgetriebe As Boolean

    ''' <summary>
    ''' Column filter descriptors at dialog start, written back by Me_FormClosing together with the
    ''' other recorded values.
    ''' </summary>
    Private ReadOnly _spaltenfilterArgs As List(Of NORROVIO.Lib.Filter.FilterDescriptor)

    ''' <summary>
    ''' Set when a gearbox is accepted or the filters are applied; it stops Me_FormClosing from
    ''' restoring the recorded state.
    ''' </summary>
    Private _filterÜbernehmen As Boolean

    ''' <summary>
    ''' Maps noise codes to translated text. Built once by GetGeraeuschTextMapping and shared by
    ''' every view model.
    ''' </summary>
    Private ReadOnly _geraeuschTextMapping As IReadOnlyDictionary(Of String, String)
    ''' <summary>
    ''' Reported to the caller through FavoritGetriebeChanged; only the product filter dialog sets
    ''' it.
    ''' </summary>
    Private _favoritGetriebeChanged As Boolean

    ''' <summary>
    ''' Set by the constructor and read by every handler and by SetFilter; the rows shown are its
    ''' VerfügbareGetriebe.
    ''' </summary>
    Public Property FilterManager As Getriebefilter.GetriebefilterManager

#End Region

#Region "Properties"

    Public ReadOnly Property GewähltesGetriebe As Entities.Getriebe
        Get
            Return _gewähltesGetriebe
        End Get
    End Property

    Public ReadOnly Property FilterChanged As Boolean
        Get
            Return _filterChanged
        End Get
    End Property

    Public ReadOnly Property FavoritGetriebeChanged As Boolean
        Get
            Return _favoritGetriebeChanged
        End Get
    End Property

#End Region

#Region "Event Handler Funktions- und Klassen-Variabeln"

    ''' <summary>
    ''' The toggle handlers share one pattern. After construction the image follows the state, and
    ''' unless _changeIntern is set the filter is switched in the manager, the grid rebound and the
    ''' change flagged. With _changeIntern set, as in Me_Load and FilterZurücksetzenButton_Click,
    ''' only the image changes.
    ''' </summary>
    Private Sub ProduktfilterToggleButton_ToggleStateChanged(sender As Object, e As EventArgs) Handles ProduktfilterToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor
        If _formInitialized Then
            If ProduktfilterToggleButton.IsToggled Then
                ProduktfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Produktfilter_Getriebe_aktiv
            Else
                ProduktfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Produktfilter_Getriebe_inaktiv
            End If
            If Not _changeIntern Then
                FilterManager.Produktfilter.FilterAktiv = ProduktfilterToggleButton.IsToggled
                SetFilter()
                _filterChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting IsToggled first raises ToggleStateChanged when the button was off, which activates
    ''' the product filter and rebinds before the dialog opens. OK rebinds again with the new filter
    ''' arguments; Cancel leaves the filter active.
    ''' </summary>
    Private Sub ProduktfilterToggleButton_OnUserAction(sender As Object, e As EventArgs) Handles ProduktfilterToggleButton.OnUserAction
        Cursor.Current = Cursors.WaitCursor

        ProduktfilterToggleButton.IsToggled = True
        _filterChanged = True

        Using produktFilter As New Getriebe.Filter.Produktfilter(FilterManager)
            If produktFilter.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                SetFilter()
            End If
            ' This stays True once any product filter dialog changed the favourites.
            _favoritGetriebeChanged = _favoritGetriebeChanged OrElse produktFilter.FavoritGetriebeChanged
        End Using
    End Sub

    ''' <summary>
    ''' Switching on first computes torque and life results for all gearboxes of the utilisation
    ''' filter, not only the available ones, and only then activates the filter and rebinds. With
    ''' the caches, switching on again reuses earlier results.
    ''' </summary>
    Private Sub AuslastungsfilterToggleButton_ToggleStateChanged(sender As Object, e As EventArgs) Handles AuslastungsfilterToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor
        If _formInitialized Then
            If AuslastungsfilterToggleButton.IsToggled Then
                AuslastungsfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Auslastungsfilter_aktiv
            Else
                AuslastungsfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Auslastungsfilter_inaktiv
            End If

            If AuslastungsfilterToggleButton.IsToggled Then
                BerechneVerfuegbareGetriebeDrehmoment(FilterManager.Auslastungsfilter.AlleGetriebe)
                BerechneVerfuegbareGetriebeLebensdauer(FilterManager.Auslastungsfilter.AlleGetriebe)
            End If

            If Not _changeIntern Then
                FilterManager.Auslastungsfilter.FilterAktiv = AuslastungsfilterToggleButton.IsToggled
                SetFilter()
                _filterChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Without application data the hint is shown and neither the toggle nor the filter changes.
    ''' Otherwise results for all gearboxes are filled before the toggle is set and before the
    ''' dialog opens, so the ToggleStateChanged handler raised by the toggle finds them in the
    ''' caches. Cancel keeps the filter active.
    ''' </summary>
    Private Sub AuslastungsfilterToggleButton_OnUserAction(sender As Object, e As EventArgs) Handles AuslastungsfilterToggleButton.OnUserAction
        Cursor.Current = Cursors.WaitCursor

        If Not _kalkulation.ApplikationDefiniert Then
            DriveControl.Manager.MessageBoxManager.Show(gApp.Language.Text("Hinweis_KeineApplikationsdatenDefiniert"), MsgBoxStyle.Exclamation, "NORROVIO")
            Exit Sub
        End If

        BerechneVerfuegbareGetriebeDrehmoment(FilterManager.Auslastungsfilter.AlleGetriebe)
        BerechneVerfuegbareGetriebeLebensdauer(FilterManager.Auslastungsfilter.AlleGetriebe)
        AuslastungsfilterToggleButton.IsToggled = True
        _filterChanged = True

        Using auslastungsFilter As New Getriebe.Filter.Auslastungsfilter(_kalkulation, FilterManager)
            If auslastungsFilter.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                SetFilter()
            End If
        End Using
    End Sub

    Private Sub GeometrieabgleichToggleButton_ToggleStateChanged(sender As Object, e As EventArgs) Handles GeometrieabgleichToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor
        If _formInitialized Then
            If GeometrieabgleichToggleButton.IsToggled Then
                GeometrieabgleichToggleButton.Image = My.Resources.Res_Tabellenforms.Geometrieabgleich_aktiv
            Else
                GeometrieabgleichToggleButton.Image = My.Resources.Res_Tabellenforms.Geometrieabgleich_inaktiv
            End If
            If Not _changeIntern Then
                FilterManager.Geometrieabgleich.FilterAktiv = GeometrieabgleichToggleButton.IsToggled
                SetFilter()
                _filterChanged = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only flags the change; the geometry match itself is switched by the ToggleStateChanged
    ''' handler.
    ''' </summary>
    Private Sub GeometrieabgleichToggleButton_OnUserAction(sender As Object, e As EventArgs) Handles GeometrieabgleichToggleButton.OnUserAction
        Cursor.Current = Cursors.WaitCursor
        _filterChanged = True
    End Sub

    ''' <summary>
    ''' As with the product filter, setting IsToggled activates the standard gearbox filter through
    ''' ToggleStateChanged before the preferred options dialog opens.
    ''' </summary>
    Private Sub StandardgetriebeToggleButton_OnUserAction(sender As Object, e As EventArgs) Handles StandardgetriebeToggleButton.OnUserAction
        Cursor.Current = Cursors.WaitCursor
        ' Outside NORROVIO45 the preferred options dialog is never shown, and this handler changes
        ' nothing.
        If gApp.IstNORROVIO45 Then
            StandardgetriebeToggleButton.IsToggled = True
            _filterChanged = True

            Using vorzugsoptionenFilter As New Getriebe.Filter.Vorzugsoptionenfilter(FilterManager)
                If vorzugsoptionenFilter.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    SetFilter()
                End If
            End Using
        End If
    End Sub

    Private Sub StandardgetriebeToggleButton_ToggleStateChanged(sender As Object, e As EventArgs) Handles StandardgetriebeToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor
        If _formInitialized Then ' Skip th Debug/Designer
            If StandardgetriebeToggleButton.IsToggled Then
                StandardgetriebeToggleButton.Image = My.Resources.Res_Tabellenforms.Vorzugsgetriebe_aktiv
            Else
                StandardgetriebeToggleButton.Image = My.Resources.Res_Tabellenforms.Vorzugsgetriebe_inaktiv
            End If
            If Not _changeIntern Then
                FilterManager.StandardgetriebeFilter.FilterAktiv = StandardgetriebeToggleButton.IsToggled
                SetFilter()
                _filterChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every sort request in the grid is handed to the HandleAuslastungsSorting grid extension.
    ''' </summary>
    Private Sub GetriebeRadGridView_CustomSorting(sender As Object, e As Telerik.WinControls.UI.GridViewCustomSortingEventArgs) Handles GetriebeRadGridView.CustomSorting
        GetriebeRadGridView.HandleAuslastungsSorting(e)
    End Sub

    ''' <summary>
    ''' Both sort reset buttons replace the grid sort with the manager's standard sort descriptors.
    ''' Changing the grid sort raises SortChanged, whose handler copies the new sort into
    ''' FilterManager.Spaltenfilter.
    ''' </summary>
    Private Sub StandardsortierungButton_Click(sender As Object, e As EventArgs) Handles StandardsortierungButtonAlt.Click, StandardsortierungButton.Click
        Cursor.Current = Cursors.WaitCursor
        SetDefaultSortDescriptors()
    End Sub

    ''' <summary>
    ''' Clearing the grid filters raises FilterChanged, whose handler stores the empty list in
    ''' FilterManager.Spaltenfilter and rebinds.
    ''' </summary>
    Private Sub SpaltenfilterZuruecksetzenButton_Click(sender As Object, e As EventArgs) Handles SpaltenfilterZuruecksetzenButton.Click
        Cursor.Current = Cursors.WaitCursor
        GetriebeRadGridView.FilterDescriptors.Clear()
    End Sub

    ''' <summary>
    ''' All steps run inside one grid update. SetNewColumns rebuilds the columns from the repository
    ''' and reapplies the stored filters and sort, SetColumns then hides columns that are not
    ''' effective, and the standard sort finally replaces the restored one.
    ''' </summary>
    Private Sub StandardSpaltenreihenfolgeButton_Click(sender As Object, e As EventArgs) Handles StandardSpaltenreihenfolgeButtonAlt.Click, StandardSpaltenreihenfolgeButton.Click
        Cursor.Current = Cursors.WaitCursor
        Using GetriebeRadGridView.StartUpdate()
            SetNewColumns()
            SetColumns()
            SetDefaultSortDescriptors()
        End Using

    End Sub

    ''' <summary>
    ''' Accepts the current row; with no bound row nothing happens and the dialog stays open.
    ''' </summary>
    Private Sub GetriebeÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles GetriebeÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        SetGewaehltesGetriebe(GetriebeRadGridView.CurrentRow)
    End Sub

    ''' <summary>
    ''' Column filters are cleared before _changeIntern is set, so in NORROVIO45 the grid
    ''' FilterChanged handler still records the empty list. With _changeIntern set, the four toggles
    ''' only change images. The manager is then reset as a whole and the grid rebound once, instead
    ''' of once per toggle.
    ''' </summary>
    Private Sub FilterZurücksetzenButton_Click(sender As Object, e As EventArgs) Handles FilterZurücksetzenButton.Click
        Cursor.Current = Cursors.WaitCursor
        If gApp.IstNORROVIO45 Then
            GetriebeRadGridView.FilterDescriptors.Clear()
        End If
        _changeIntern = True
        ProduktfilterToggleButton.IsToggled = False
        AuslastungsfilterToggleButton.IsToggled = False
        GeometrieabgleichToggleButton.IsToggled = False
        StandardgetriebeToggleButton.IsToggled = False
        FilterManager.Reset()
        SetFilter()
        _filterChanged = True
        _changeIntern = False
    End Sub

    ''' <summary>
    ''' Closes without a gearbox but keeps the current filters. The Cancel result leaves
    ''' GewähltesGetriebe Nothing, while _filterÜbernehmen stops Me_FormClosing from restoring the
    ''' recorded state.
    ''' </summary>
    Private Sub FilterÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles FilterÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        _filterÜbernehmen = True
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' F1 opens the help page that belongs to the active control.
    ''' </summary>
    Private Sub GetriebeTabelle_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F1 Then
            gApp.OeffneNORROVIOHilfe(gApp.GetHilfeSeite(Application.GetActiveControl(Me)), Nothing)
        End If
    End Sub

#End Region

#Region "Form on Load"

    ''' <summary>
    ''' _changeIntern stays True for the whole load. Restoring the toggle states from the manager
    ''' therefore only sets images, and applying the stored column filters does not write them back.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor
        _changeIntern = True

        WindowState = FormWindowState.Maximized

        Me.SetDefaultIcon()

        ' The caches must exist before the toggles are set, because switching the utilisation
        ' toggle on runs the result calculation, which reads them.
        _berechneteDrehmomentGetriebeErgebnisse = New Dictionary(Of Entities.BerechnetesDrehmomentGetriebe, Entities.BerechnetesDrehmomentGetriebeErgebnis)
        _berechneteLagerGetriebeLebensdauer = New Dictionary(Of Models.BerechnetesLagerGetriebe, Tuple(Of Double, Double))

        ProduktfilterToggleButton.IsToggled = FilterManager.Produktfilter.FilterAktiv
        AuslastungsfilterToggleButton.IsToggled = FilterManager.Auslastungsfilter.FilterAktiv
        GeometrieabgleichToggleButton.IsToggled = FilterManager.Geometrieabgleich.FilterAktiv
        StandardgetriebeToggleButton.IsToggled = FilterManager.StandardgetriebeFilter.FilterAktiv

        SetTranslations()

        ' Rows are bound first, then column visibility and the stored column filters are applied,
        ' all in one grid update.
        Using GetriebeRadGridView.StartUpdate()
            SetFilter()
            SetColumns()
            SetGetriebetabelleSpaltenFilterDescriptors()
        End Using

        _changeIntern = False
    End Sub

#End Region

#Region "Form Shown"

    ''' <summary>
    ''' Rows exist only after Me_Load has bound them, so the preselected gearbox is made current
    ''' here.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Cursor.Current = Cursors.WaitCursor
        SetInitialGetriebe()
    End Sub

#End Region

#Region "Form KeyDown"

    ''' <summary>
    ''' Escape closes with Cancel. Since _filterÜbernehmen stays False, Me_FormClosing then restores
    ''' the filters.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Cursor.Current = Cursors.WaitCursor
                DialogResult = DialogResult.Cancel
        End Select

    End Sub

#End Region

#Region "Form Closing"

    ''' <summary>
    ''' Unless a gearbox or the filters were accepted, the manager gets back the filter arguments,
    ''' active flags and column filters read in the constructor, and the utilisation filter's
    ''' computed strength data flag is reset. Sort descriptors are not part of the recorded state.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not _filterÜbernehmen Then
            FilterManager.Produktfilter.FilterArgs = _produktfilterArgs
            FilterManager.Produktfilter.FilterAktiv = _produktfilterAktiv
            FilterManager.Auslastungsfilter.FilterArgs = _auslastungsfilterArgs
            FilterManager.Auslastungsfilter.FilterAktiv = _auslastungsfilterAktiv
            FilterManager.Auslastungsfilter.ResetBerechneteFestigkeitsdatenFlag()
            FilterManager.Geometrieabgleich.FilterAktiv = _geometrieabgleichAktiv
            FilterManager.StandardgetriebeFilter.FilterAktiv = _nurStandardgetriebe
            FilterManager.Spaltenfilter.FilterDescriptors = _spaltenfilterArgs
        End If
    End Sub

#End Region

#Region "GetriebeTabelle spezielles"

    ''' <summary>
    ''' Double-clicking any cell accepts; SetGewaehltesGetriebe ignores rows without a bound item.
    ''' </summary>
    Private Sub GetriebeRadGridView_CellDoubleClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GetriebeRadGridView.CellDoubleClick
        Cursor.Current = Cursors.WaitCursor
        SetGewaehltesGetriebe(e.Row)
    End Sub

    ''' <summary>
    ''' Header cells wrap their text so that long column titles can break over several lines.
    ''' </summary>
    Private Sub GetriebeRadGridView_ViewCellFormatting(sender As Object, e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles GetriebeRadGridView.ViewCellFormatting
        If TypeOf e.CellElement Is Telerik.WinControls.UI.GridHeaderCellElement Then
            DirectCast(e.CellElement, Telerik.WinControls.UI.LightVisualElement).TextWrap = True
        End If
    End Sub

    ''' <summary>
    ''' Any cell whose displayed text parses as a Double in the current culture is rewritten with
    ''' the application's number format. Non-numeric texts, such as translated noise levels, stay
    ''' unchanged.
    ''' </summary>
    Private Sub GetriebeRadGridView_CellFormatting(sender As Object, e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles GetriebeRadGridView.CellFormatting
        e.SetCellFormatting()

        Dim value As Double
        If Double.TryParse(e.CellElement.Text, value) Then
            e.CellElement.Text = ZahlenformatManager.Instance.GetZahlFormatiert(value)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the row counter and the series picture in the footer in step with the current row.
    ''' </summary>
    Private Sub GetriebeRadGridView_CurrentRowChanged(sender As Object, e As Telerik.WinControls.UI.CurrentRowChangedEventArgs) Handles GetriebeRadGridView.CurrentRowChanged
        Cursor.Current = Cursors.WaitCursor
        SetFooter()
    End Sub

#End Region

#Region "Filter- und Sortierung im Grid geändert - Update FilterArgs"

    ''' <summary>
    ''' The outer check skips changes made by code while _changeIntern is set. Inside, the flag is
    ''' raised for the duration so that events raised by SetFooter or by rebinding do not re-enter,
    ''' and Finally restores it even if an exception occurs.
    ''' </summary>
    Private Sub GetriebeRadGridView_FilterChanged(sender As Object, e As EventArgs) Handles GetriebeRadGridView.FilterChanged
        Cursor.Current = Cursors.WaitCursor
        If Not _changeIntern Then
            Dim intern As Boolean = _changeIntern
            _changeIntern = True

            Try
                ' In eine Liste mit Kopien alle Filterdescriptoren konvertieren
                Dim filterDescriptors As List(Of NORROVIO.Lib.Filter.FilterDescriptor) = GetriebeRadGridView.FilterDescriptors.Select(Function(f) NORROVIO.Lib.Filter.FilterDescriptor.FromTelerik(f)).ToList

                ' In jeder Kopie  wegen Doppelgetriebe das Wort "Getriebe" löschen
                For Each descriptor In filterDescriptors
                    ' Example: the field name "Getriebe.Serie" splits into "Getriebe" and "Serie"
                    ' and is stored as "Serie". A name without that first part, such as "Serie",
                    ' stays unchanged.
                    Dim feldnamen As String() = descriptor.Feldname.Split("."c)
                    If feldnamen.First.Equals("Getriebe") Then
                        descriptor.Feldname = String.Join(".", feldnamen.Skip(1))
                    End If
                Next

                ' Zuweisen der Liste mit den Kopien, die nicht direkt dem Grid gehören
                FilterManager.Spaltenfilter.FilterDescriptors = filterDescriptors
                _filterChanged = True

                SetFooter()
                ' A filter on a progress bar column does not rebuild the data source, while a
                ' filter on any other column does. Without a current column the data source is rebuilt.
                If GetriebeRadGridView.CurrentColumn Is Nothing OrElse Not GetriebeRadGridView.CurrentColumn.GetType() Is GetType(Grid.ProgressBar.ProgressBarColumn) Then
                    SetFilter()
                End If

            Finally
                _changeIntern = intern
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every sort change in the grid replaces the manager's stored sort with converted copies of
    ''' the grid's descriptors.
    ''' </summary>
    Private Sub GetriebeRadGridView_SortChanged(sender As Object, e As Telerik.WinControls.UI.GridViewCollectionChangedEventArgs) Handles GetriebeRadGridView.SortChanged
        Cursor.Current = Cursors.WaitCursor
        FilterManager.Spaltenfilter.SortDescriptors = GetriebeRadGridView.SortDescriptors.Select(Function(s) NORROVIO.Lib.Filter.SortDescriptor.FromTelerik(s)).ToList
    End Sub

    Private Sub GetriebeRadGridView_ContextMenuOpening(sender As Object, e As Telerik.WinControls.UI.ContextMenuOpeningEventArgs) Handles GetriebeRadGridView.ContextMenuOpening
        ' The context menu is cancelled for header, data, progress bar and row header cells.
        ' Contains compares exact runtime types, so a subclass of one of these elements is not
        ' matched.
        If {GetType(GridHeaderCellElement), GetType(GridDataCellElement), GetType(NORROVIO.UI.Grid.ProgressBar.ProgressBarCellElement), GetType(GridRowHeaderCellElement)}.Contains(e.ContextMenuProvider.[GetType]) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Copying to the clipboard works only when the application runs in admin mode.
    ''' </summary>
    Private Sub GetriebeRadGridView_Copying(sender As Object, e As GridViewClipboardEventArgs) Handles GetriebeRadGridView.Copying
        If Not CommandLine.Adminmodus Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' In NORROVIO45 only the data table tab is shown; otherwise the sorting and column filter tabs
    ''' are shown instead. Called once from the constructor.
    ''' </summary>
    Private Sub SetRadTabPages()
        If gApp.IstNORROVIO45 Then
            DatentabelleRadPageViewPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Visible
            SortierungTabPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            SpaltenfilterTabPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Else
            DatentabelleRadPageViewPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            SortierungTabPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Visible
            SpaltenfilterTabPage.Item.Visibility = Telerik.WinControls.ElementVisibility.Visible
        End If
    End Sub


#End Region

#Region "Translate"

    ''' <summary>
    ''' Sets the form title and the tab and button captions from language keys. Each pair of sort
    ''' buttons and column order buttons shares one caption.
    ''' </summary>
    Private Sub SetTranslations()
        Me.Text = gApp.Language.Text("NORROVIO_Getriebeauswahl")
        SpaltenfilterTabPage.Text = gApp.Language.Text("NORROVIO_Spaltenfilter")
        SortierungTabPage.Text = gApp.Language.Text("NORROVIO_Sortierung")
        SpaltenfilterZuruecksetzenButton.Text = gApp.Language.Text("bmiTTDelColFilter")
        GetriebeauswahlfilterTabPage.Text = gApp.Language.Text("NORROVIO_Filter")
        DatentabelleRadPageViewPage.Text = gApp.Language.Text("NORROVIO_Datentabelle")
        ProduktfilterToggleButton.Text = gApp.Language.Text("NORROVIO_Produktfilter")
        AuslastungsfilterToggleButton.Text = gApp.Language.Text("NORROVIO_Auslastungsfilter")
        GeometrieabgleichToggleButton.Text = gApp.Language.Text("NORROVIO_Geometrieabgleich")
        StandardgetriebeToggleButton.Text = gApp.Language.Text("NORROVIO_NurStandardgetriebe")
        FilterÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_FilterÜbernehmen")
        FilterZurücksetzenButton.Text = gApp.Language.Text("NORROVIO_FilterZurücksetzen")
        GetriebeÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_GetriebeÜbernehmen")
        StandardSpaltenreihenfolgeButton.Text = gApp.Language.Text("norrovio_ResetColOrder")
        StandardSpaltenreihenfolgeButtonAlt.Text = gApp.Language.Text("norrovio_ResetColOrder")
        StandardsortierungButton.Text = gApp.Language.Text("norrovio_ResetColSort")
        StandardsortierungButtonAlt.Text = gApp.Language.Text("norrovio_ResetColSort")
    End Sub

#End Region

#Region "Spaltenfilter- und Sortierung"

    ''' <summary>
    ''' Replaces the grid sort with the manager's standard descriptors, converted to Telerik form.
    ''' </summary>
    Private Sub SetDefaultSortDescriptors()
        GetriebeRadGridView.SortDescriptors.Clear()
        GetriebeRadGridView.SortDescriptors.AddRange(FilterManager.Spaltenfilter.GetStandardSortDescriptors().Select(Function(s) s.ToTelerik()))
    End Sub

#End Region

#Region "Footer wird gesetzt"

    ''' <summary>
    ''' Example: with the third row current and 1234 available gearboxes, the text is the gearbox
    ''' caption followed by 3 / 1,234, because the #,##0 format groups thousands. The series picture
    ''' and description are set only when the current row has a bound view model whose series names
    ''' a picture. Otherwise both are cleared, and with no current row both stay as they are.
    ''' </summary>
    Private Sub SetFooter()
        AnzahlGetriebeLabel.Text = $"{_getriebeSprachtext} {GetriebeRadGridView.GetCurrentRowIndex + 1:#,##0} / {FilterManager.VerfügbareGetriebe.Count:#,##0}"
        Dim getriebe As Entities.Getriebe = Nothing
        If GetriebeRadGridView.CurrentRow IsNot Nothing AndAlso GetriebeRadGridView.GetCurrentRow(Of GetriebeViewModel) Is Nothing = False Then
            If FilterManager.VerfügbareGetriebe.Count > 0 Then
                getriebe = GetriebeRadGridView.GetCurrentRow(Of GetriebeViewModel).Getriebe
            End If
            If getriebe Is Nothing OrElse getriebe.FensaniaGetriebe Is Nothing OrElse String.IsNullOrEmpty(getriebe.FensaniaGetriebe.GetriebeBaureihe.Grafik_Produktfilter) Then
                GetriebeBaureihePictureBox.Image = Nothing
                GetriebeBaureiheBeschreibungRadLabel.Text = ""
            Else
                ' Grafik_Produktfilter is a resource name in the product filter resources, and
                ' Beschreibung_Produktfilter is a language key.
                GetriebeBaureihePictureBox.Image = DirectCast(My.Resources.Res_Produktfilter.ResourceManager.GetObject(getriebe.FensaniaGetriebe.GetriebeBaureihe.Grafik_Produktfilter), Image)
                GetriebeBaureiheBeschreibungRadLabel.Text = gApp.Language.Text(getriebe.FensaniaGetriebe.GetriebeBaureihe.Beschreibung_Produktfilter)
            End If
        End If
    End Sub

#End Region

#Region "Getriebe Drehmomentberechnung"

    ''' <summary>
    ''' Builds the key under which BerechneVerfuegbareGetriebeDrehmoment caches a torque result;
    ''' only these five values of the gearbox go into it.
    ''' </summary>
    Private Function GetriebeZuBerechnetemDrehmomentGetriebe(getriebe As Entities.Getriebe) As Entities.BerechnetesDrehmomentGetriebe
        Return New Entities.BerechnetesDrehmomentGetriebe() With {
            .Serie = getriebe.Serie,
            .Baugroesse = getriebe.Baugroesse,
            .Uebersetzung = getriebe.Uebersetzung,
            .Typ_Stufen = getriebe.Typ_Stufen,
            .D30 = getriebe.D30
        }
    End Function

    ''' <summary>
    ''' Builds the key for the bearing life cache from eight values of the inner gearbox. The key
    ''' has more fields than the torque key, so the two caches can group gearboxes differently.
    ''' </summary>
    Private Function GetriebeZuBerechnetemLagerGetriebe(fensaniaGetriebe As Regelstrecke.Getriebe.FensaniaGetriebe) As Models.BerechnetesLagerGetriebe
        Return New Models.BerechnetesLagerGetriebe() With {
            .Serie = fensaniaGetriebe.Getriebe.Serie,
            .Baugroesse = fensaniaGetriebe.Getriebe.Baugroesse,
            .Uebersetzung = fensaniaGetriebe.Getriebe.Uebersetzung,
            .Typ_Stufen = fensaniaGetriebe.Getriebe.Typ_Stufen,
            .OP_AbW = fensaniaGetriebe.Getriebe.OP_AbW,
            .OP_AbF = fensaniaGetriebe.Getriebe.OP_AbF,
            .ST_MW = fensaniaGetriebe.Getriebe.ST_MW,
            .I_winkel = fensaniaGetriebe.Getriebe.i_winkel
        }
    End Function

    ''' <summary>
    ''' Must run after BerechneVerfuegbareGetriebeDrehmoment. It takes the minimum of the gearing
    ''' life already in the result and the bearing life, so with 20000 h gearing and 15000 h bearing
    ''' life the row shows 15000 h. Only the bearing life is cached by the bearing key.
    ''' </summary>
    Private Sub BerechneVerfuegbareGetriebeLebensdauer(verfuegbareGetriebe As IReadOnlyCollection(Of Entities.Getriebe))
        For Each getriebe As Entities.Getriebe In verfuegbareGetriebe
            Dim berechnetesLagerGetriebe As Models.BerechnetesLagerGetriebe = GetriebeZuBerechnetemLagerGetriebe(getriebe.FensaniaGetriebe)
            Dim berechneteLebensdauer As Tuple(Of Double, Double)
            ' A cached bearing life is still combined with this gearbox's own gearing life, so the
            ' minimum and A_Lh are computed per gearbox even on a cache hit.
            If _berechneteLagerGetriebeLebensdauer.TryGetValue(berechnetesLagerGetriebe, berechneteLebensdauer) Then
                getriebe.DrehmomentGetriebeErgebnis.Lebensdauer = Math.Min(getriebe.DrehmomentGetriebeErgebnis.Lebensdauer, berechneteLebensdauer.Item1)
                ' The utilisation is computed from the reduced life and the application's
                ' operating time, passed through ToZeroIfInfinityOrNaN, rounded, and then replaces
                ' the A_Lh set by the torque calculation.
                getriebe.DrehmomentGetriebeErgebnis.A_Lh = Core.KalkulationsKern.GetAuslastungProzentGerundet(_kalkulation.GetLebensdauerAuslastung(getriebe.DrehmomentGetriebeErgebnis.Lebensdauer, _kalkulation.Regelstrecke.AppLast.Betriebsdauer).ToZeroIfInfinityOrNaN())
            Else
                ' On a miss, the shared life calculator is reset, given this gearbox and run. Its
                ' result is read from _kalkulation.GetriebeLebensdauer, and that raw value, not
                ' the minimum, goes into the cache.
                _kalkulation.Lebensdauerrechner.ResetValues()
                _kalkulation.Lebensdauerrechner.Getriebe = getriebe.FensaniaGetriebe
                _kalkulation.Lebensdauerrechner.BerechneLebensdauer()

                getriebe.DrehmomentGetriebeErgebnis.Lebensdauer = Math.Min(getriebe.DrehmomentGetriebeErgebnis.Lebensdauer, _kalkulation.GetriebeLebensdauer)
                getriebe.DrehmomentGetriebeErgebnis.A_Lh = Core.KalkulationsKern.GetAuslastungProzentGerundet(_kalkulation.GetLebensdauerAuslastung(getriebe.DrehmomentGetriebeErgebnis.Lebensdauer, _kalkulation.Regelstrecke.AppLast.Betriebsdauer).ToZeroIfInfinityOrNaN())
                _berechneteLagerGetriebeLebensdauer.Add(berechnetesLagerGetriebe, Tuple.Create(_kalkulation.GetriebeLebensdauer, getriebe.DrehmomentGetriebeErgebnis.A_Lh))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills DrehmomentGetriebeErgebnis of each gearbox, either from the cache or by running the
    ''' shared torque calculator and caching its result. It must run before
    ''' BerechneVerfuegbareGetriebeLebensdauer, which lowers the life it stores.
    ''' </summary>
    Private Sub BerechneVerfuegbareGetriebeDrehmoment(verfuegbareGetriebe As IReadOnlyCollection(Of Entities.Getriebe))
        For Each getriebe As Entities.Getriebe In verfuegbareGetriebe
            Dim berechnetesGetriebe As Entities.BerechnetesDrehmomentGetriebe = GetriebeZuBerechnetemDrehmomentGetriebe(getriebe)
            Dim berechneteAuslastung As New Entities.BerechnetesDrehmomentGetriebeErgebnis
            If _berechneteDrehmomentGetriebeErgebnisse.TryGetValue(berechnetesGetriebe, berechneteAuslastung) Then
                getriebe.DrehmomentGetriebeErgebnis = berechneteAuslastung
            Else
                ' Order matters: the calculator gets the gearbox and the utilisation filter flag,
                ' reads the gearbox data, and only then computes the utilisation.
                _kalkulation.DrehmomentRechner.Getriebe = getriebe.FensaniaGetriebe
                _kalkulation.DrehmomentRechner.Auslastungsfilter = True
                _kalkulation.DrehmomentRechner.GetriebeDatenEinlesen()
                _kalkulation.DrehmomentRechner.CalcGetriebeAuslastung()

                ' Utilisation and limit values pass through ToZeroIfInfinityOrNaN before being
                ' stored, while Lebensdauer and T2D are copied as they are. Lebensdauer starts as
                ' the minimum gearing life, which the life step may lower.
                Dim berechnetesDrehmomentGetriebeErgebnis = New Entities.BerechnetesDrehmomentGetriebeErgebnis() With {
                    .A_nMax = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.A_nMax.ToZeroIfInfinityOrNaN(),
                    .A_TMax = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.A_TMax.ToZeroIfInfinityOrNaN(),
                    .A_Lh = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.A_Lh.ToZeroIfInfinityOrNaN(),
                    .A_TZ = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.A_TZ.ToZeroIfInfinityOrNaN(),
                    .T2Max = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.T2Max.ToZeroIfInfinityOrNaN(),
                    .Lebensdauer = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.MinimalVerzahnungslebensdauer,
                    .T2Z = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.T2Z.ToZeroIfInfinityOrNaN(),
                    .n1Max = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.n1Max.ToZeroIfInfinityOrNaN(),
                    .n1D = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.n1D.ToZeroIfInfinityOrNaN(),
                    .T2D = _kalkulation.DrehmomentRechner.DrehmomentGetriebe.T2D
                }

                getriebe.DrehmomentGetriebeErgebnis = berechnetesDrehmomentGetriebeErgebnis
                _berechneteDrehmomentGetriebeErgebnisse.Add(berechnetesGetriebe, berechnetesDrehmomentGetriebeErgebnis)
            End If
        Next
    End Sub

#End Region

#Region "Tabelle Befüllen"

    ''' <summary>
    ''' Order matters: results are filled before the view models are built, because each view model
    ''' reads them once in its constructor. With no available gearboxes, the array is declared with
    ''' upper bound -1, so it is empty and the grid shows no rows.
    ''' </summary>
    Private Sub SetFilter()
        BerechneVerfuegbareGetriebeDrehmoment(FilterManager.VerfügbareGetriebe)
        BerechneVerfuegbareGetriebeLebensdauer(FilterManager.VerfügbareGetriebe)

        Dim verfügbareGetriebe As System.Collections.ObjectModel.ReadOnlyCollection(Of Entities.Getriebe) = FilterManager.VerfügbareGetriebe
        Dim datasource(verfügbareGetriebe.Count - 1) As GetriebeViewModel
        For i = 0 To datasource.Length - 1
            datasource(i) = New GetriebeViewModel(verfügbareGetriebe(i), _kalkulation, _geraeuschTextMapping)
        Next
        GetriebeRadGridView.DataSource = datasource
    End Sub

    Private Sub SetNewColumns()
        ' The designer columns are dropped here, and from now on only the repository defines the
        ' columns. _changeIntern keeps the grid's FilterChanged from storing the cleared filters.
        Using New PELNOVAN.Tools.BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c)
            GetriebeRadGridView.Columns.Clear()
            NORROVIO.Helpers.GridColumnsHelper.SetGridColumns(GetriebeRadGridView, Repositories.Repositories.Current.TabellenspaltenRepository.GetAnzeigbareTabellenSpaltenGetriebe())
            ' The stored filters and sort are reapplied to the new columns while _changeIntern is
            ' still True.
            SetGetriebetabelleSpaltenFilterUndSortDescriptors()
        End Using
    End Sub

    ''' <summary>
    ''' A column is visible exactly when its FieldName matches the FeldnameEntity of an effective
    ''' column; all other columns are hidden. Matching is case-sensitive, because the HashSet uses
    ''' the default string comparer.
    ''' </summary>
    Private Sub SetColumns()
        Dim effektiveSpalten = NORROVIO.Helpers.GridColumnsHelper.GetEffektiveGetriebeSpalten()

        Dim effektiveSpaltenFeldnamen As New HashSet(Of String)(effektiveSpalten.Select(Function(spalte) spalte.FeldnameEntity))
        For Each gridColumn In GetriebeRadGridView.Columns
            gridColumn.IsVisible = effektiveSpaltenFeldnamen.Contains(gridColumn.FieldName)
        Next

    End Sub

    ''' <summary>
    ''' Headers come from all gearbox table columns of the repository, not only the displayable
    ''' ones. ToDictionary throws if two columns share a FeldnameEntity, and grid columns without an
    ''' entry keep their current header.
    ''' </summary>
    Private Sub SetColumnHeaders()
        Dim tabellenspalten = Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenGetriebe()
        Dim feldnamen As Dictionary(Of String, Entities.Tabellenspalte) = tabellenspalten.ToDictionary(Function(s) s.FeldnameEntity)

        For Each gridColumn In GetriebeRadGridView.Columns
            Dim tabellenspalte As Entities.Tabellenspalte = Nothing
            If feldnamen.TryGetValue(gridColumn.FieldName, tabellenspalte) Then
                gridColumn.HeaderText = NORROVIO.Helpers.GridColumnsHelper.GetHeaderText(tabellenspalte)
            End If
        Next
    End Sub

#End Region

#Region "Getriebetabelle Spaltenfilter"

    ''' <summary>
    ''' Sort is applied before filters; both come from FilterManager.Spaltenfilter.
    ''' </summary>
    Private Sub SetGetriebetabelleSpaltenFilterUndSortDescriptors()
        SetGetriebetabelleSpaltenSortDescriptors()
        SetGetriebetabelleSpaltenFilterDescriptors()
    End Sub

    Private Sub SetGetriebetabelleSpaltenSortDescriptors()
        GetriebeRadGridView.SortDescriptors.Clear()
        GetriebeRadGridView.SortDescriptors.AddRange(FilterManager.Spaltenfilter.SortDescriptors.Select(Function(s) s.ToTelerik()))
    End Sub

    ''' <summary>
    ''' Replaces the grid's filters with converted copies of the manager's stored descriptors. Both
    ''' callers set _changeIntern first, so the resulting FilterChanged does not write them back.
    ''' </summary>
    Private Sub SetGetriebetabelleSpaltenFilterDescriptors()
        GetriebeRadGridView.FilterDescriptors.Clear()
        GetriebeRadGridView.FilterDescriptors.AddRange(FilterManager.Spaltenfilter.FilterDescriptors.Select(Function(f) f.ToTelerik()))
    End Sub

#End Region

#Region "Getriebe auswählen"

    ''' <summary>
    ''' A missing row or a row without a bound item is ignored, and the dialog stays open. Otherwise
    ''' the gearbox is stored, the filters are kept, and the dialog closes with OK.
    ''' </summary>
    Private Sub SetGewaehltesGetriebe(row As GridViewRowInfo)
        If row?.DataBoundItem IsNot Nothing Then
            Dim getriebe As Entities.Getriebe = DirectCast(GetriebeRadGridView.CurrentRow.DataBoundItem, GetriebeViewModel).Getriebe
            _gewähltesGetriebe = getriebe
            _filterÜbernehmen = True
            DialogResult = DialogResult.OK
        End If
    End Sub

#End Region

#Region "Getriebe aus Motortabelle"

    ''' <summary>
    ''' Walks the rows in order and makes the first one whose gearbox has the preselected
    ''' Produktschluessel current. If nothing was preselected or nothing matches, the grid keeps its
    ''' current row.
    ''' </summary>
    Private Sub SetInitialGetriebe()
        If _vorselektiertesGetriebe IsNot Nothing Then
            Dim rows As GridViewRowCollection = GetriebeRadGridView.Rows
            For i = 0 To rows.Count - 1
                Dim rowInfo As GridViewRowInfo = rows(i)
                If DirectCast(rowInfo.DataBoundItem, GetriebeViewModel).Getriebe.Produktschluessel = _vorselektiertesGetriebe.Produktschluessel Then
                    rowInfo.IsCurrent = True
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the gearboxes behind all selected rows, in the order of the grid's selection
    ''' collection.
    ''' </summary>
    Private Function GetAusgewaehlteGetriebe() As Entities.Getriebe()
        Return GetriebeRadGridView.SelectedRows.Select(Function(row) row.GetDataBoundItem(Of GetriebeViewModel).Getriebe).ToArray()
    End Function

#End Region

    ''' <summary>
    ''' The lookup ignores case. Each value becomes the language key "norrovio_Filter_" + value, so "sl"
    ''' maps to the text for "norrovio_Filter_sehrleise". ToArray is needed because the loop writes into
    ''' the dictionary it enumerates.
    ''' </summary>
    Private Function GetGeraeuschTextMapping() As Dictionary(Of String, String)
        Dim geraeuschTextMapping As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"el", "extremleise"},
            {"l", "leise"},
            {"sl", "sehrleise"}
        }
        Dim defaultText As String
        For Each geraeuschText In geraeuschTextMapping.ToArray
            defaultText = String.Format("norrovio_Filter_{0}", geraeuschText.Value)
            geraeuschTextMapping.Item(geraeuschText.Key) = gApp.Language.Text(defaultText)
        Next
        Return geraeuschTextMapping
    End Function

#Region "Classes"

    ''' <summary>
    ''' Row object bound to the grid. Each utilisation value is computed once in the constructor
    ''' from the gearbox's DrehmomentGetriebeErgebnis, so changed results show only after SetFilter
    ''' builds new view models.
    ''' </summary>
    Private Class GetriebeViewModel
        Private ReadOnly _kalkulation As Core.KalkulationsKern

        Private ReadOnly _auslastungT2Max As Entities.Auslastung
        Private ReadOnly _auslastungT2Z As Entities.Auslastung

        Private ReadOnly _auslastungn1Max As Entities.Auslastung

        Private ReadOnly _auslastungLebensdauer As Entities.Auslastung
        Private ReadOnly _lambda As Entities.Auslastung
        Private ReadOnly _n1D As Double
        Private ReadOnly _T2D As Double


        ''' <summary>
        ''' The gearbox and the core are stored first because the Get functions read them. A null
        ''' noise code leaves GeraeuschUebersetzt Nothing; any other code must be a key of the
        ''' mapping, with case ignored, or the dictionary lookup throws KeyNotFoundException.
        ''' </summary>
        Public Sub New(getriebeEntity As Entities.Getriebe, kalkulation As Core.KalkulationsKern, geraeuschTextMapping As IReadOnlyDictionary(Of String, String))
            _Getriebe = getriebeEntity
            _kalkulation = kalkulation
            _auslastungT2Max = GetAuslastungT2max()
            _auslastungT2Z = GetAuslastungT2Z()
            _auslastungn1Max = GetAuslastungN1max()
            _auslastungLebensdauer = GetAuslastungLh()
            _n1D = getriebeEntity.DrehmomentGetriebeErgebnis.n1D
            _T2D = getriebeEntity.DrehmomentGetriebeErgebnis.T2D
            _lambda = GetLambda()

            If Me.Getriebe.FensaniaGetriebe.GetriebeBaureihe.Geraeusch IsNot Nothing Then
                _GeraeuschUebersetzt = geraeuschTextMapping(Me.Getriebe.FensaniaGetriebe.GetriebeBaureihe.Geraeusch)
            End If
        End Sub


        Public ReadOnly Property GeraeuschUebersetzt As String
            Get
                Return _GeraeuschUebersetzt
            End Get
        End Property
        Public ReadOnly Property Getriebe As Entities.Getriebe
            Get
                Return _Getriebe
            End Get
        End Property
        Public ReadOnly Property Lambda As Entities.Auslastung
            Get
                Return _lambda
            End Get
        End Property
        Public ReadOnly Property T2D As Double
            Get
                Return _T2D
            End Get
        End Property
        Public ReadOnly Property n1D As Double
            Get
                Return _n1D
            End Get
        End Property
        Public ReadOnly Property AuslastungT2max As Entities.Auslastung
            Get
                Return _auslastungT2Max
            End Get
        End Property

        Public ReadOnly Property AuslastungT2Z As Entities.Auslastung
            Get
                Return _auslastungT2Z
            End Get
        End Property
        Public ReadOnly Property Auslastungn1Max As Entities.Auslastung
            Get
                Return _auslastungn1Max
            End Get
        End Property

        Public ReadOnly Property AuslastungLebensdauer As Entities.Auslastung
            Get
                Return _auslastungLebensdauer
            End Get
        End Property

        Private _GeraeuschUebersetzt As String
        Private _Getriebe As Entities.Getriebe

        ''' <summary>
        ''' Example: an A_TMax of 0.85 becomes 85 before rounding. The rounded percentage is paired
        ''' with T2Max as the shown value.
        ''' </summary>
        Private Function GetAuslastungT2max() As Entities.Auslastung
            Dim auslastung As Double = (Getriebe.DrehmomentGetriebeErgebnis.A_TMax * 100).ToZeroIfInfinityOrNaN()
            Return New Entities.Auslastung(Core.KalkulationsKern.GetAuslastungProzentGerundet(auslastung), Getriebe.DrehmomentGetriebeErgebnis.T2Max)
        End Function

        ''' <summary>
        ''' Same scaling by 100 and rounding as the torque utilisation, paired with n1Max.
        ''' </summary>
        Private Function GetAuslastungN1max() As Entities.Auslastung
            Dim auslastung As Double = (Getriebe.DrehmomentGetriebeErgebnis.A_nMax * 100).ToZeroIfInfinityOrNaN()
            Return New Entities.Auslastung(Core.KalkulationsKern.GetAuslastungProzentGerundet(auslastung), Getriebe.DrehmomentGetriebeErgebnis.n1Max)
        End Function

        Private Function GetAuslastungT2Z() As Entities.Auslastung
            Dim auslastung As Double = (Getriebe.DrehmomentGetriebeErgebnis.A_TZ * 100).ToZeroIfInfinityOrNaN()
            Return New Entities.Auslastung(Core.KalkulationsKern.GetAuslastungProzentGerundet(auslastung), Getriebe.DrehmomentGetriebeErgebnis.T2Z)
        End Function

        ''' <summary>
        ''' The core derives the life utilisation from the result's life and the application's
        ''' operating time, with no factor of 100 applied here. It is then rounded like the others
        ''' and paired with Lebensdauer.
        ''' </summary>
        Private Function GetAuslastungLh() As Entities.Auslastung
            Dim auslastung As Double = _kalkulation.GetLebensdauerAuslastung(Getriebe.DrehmomentGetriebeErgebnis.Lebensdauer, _kalkulation.Regelstrecke.AppLast.Betriebsdauer).ToZeroIfInfinityOrNaN()
            Return New Entities.Auslastung(Core.KalkulationsKern.GetAuslastungProzentGerundet(auslastung), Getriebe.DrehmomentGetriebeErgebnis.Lebensdauer)
        End Function

        ''' <summary>
        ''' Without a motor, both the percentage and the value stay 0. Example: a lambda of 3 with
        ''' LambdaMax 12 gives 3 / 12 * 100 = 25. NaN is replaced by 0; unlike the other values, the
        ''' percentage is not rounded, and the bar type is set to Lambda.
        ''' </summary>
        Private Function GetLambda() As Entities.Auslastung
            Dim lambdaWert As Double
            Dim auslastung As Double = 0
            If _kalkulation.Regelstrecke.Motor IsNot Nothing Then
                lambdaWert = Getriebefilter.GetriebeAuslastungsfilterManager.GetLambda(_kalkulation, Getriebe)
                auslastung = lambdaWert / _kalkulation.Regelstrecke.LambdaMax * 100
                If Double.IsNaN(auslastung) Then auslastung = 0
                If Double.IsNaN(lambdaWert) Then lambdaWert = 0
            End If

            Return New Entities.Auslastung(auslastung, lambdaWert, Enums.AuslastungsbalkenTyp.Lambda)
        End Function

    End Class

#End Region

    ''' <summary>
    ''' InitializeComponent must run before _formInitialized is set, and the dynamic factor is
    ''' computed before the torque calculator receives it. The utilisation filter gets this core
    ''' only when the caller says it is not yet initialised, while the segment count is passed on
    ''' every time. SetColumnHeaders relabels the designer columns before the form loads.
    ''' </summary>
    Public Sub New(ausgewähltesGetriebe As Entities.Getriebe, getriebeFilterManager As Getriebefilter.GetriebefilterManager, kalkulation As Core.KalkulationsKern, auslastungsFilterNichtInitialisiert As Boolean, segmentCount As Integer)

        InitializeComponent()
        _segmentCount = segmentCount

        _vorselektiertesGetriebe = ausgewähltesGetriebe

        _kalkulation = kalkulation
        _formInitialized = True

        _getriebeSprachtext = gApp.Language.Text("Regelstrecke_Getriebe")
        _geraeuschTextMapping = GetGeraeuschTextMapping()

        _produktfilterArgs = getriebeFilterManager.Produktfilter.FilterArgs
        _produktfilterAktiv = getriebeFilterManager.Produktfilter.FilterAktiv
        _auslastungsfilterArgs = getriebeFilterManager.Auslastungsfilter.FilterArgs
        _auslastungsfilterAktiv = getriebeFilterManager.Auslastungsfilter.FilterAktiv
        _geometrieabgleichAktiv = getriebeFilterManager.Geometrieabgleich.FilterAktiv
        _nurStandardgetriebe = getriebeFilterManager.StandardgetriebeFilter.FilterAktiv
        _spaltenfilterArgs = getriebeFilterManager.Spaltenfilter.FilterDescriptors
        FilterManager = getriebeFilterManager
        If auslastungsFilterNichtInitialisiert Then
            FilterManager.Auslastungsfilter.Kalkulation = _kalkulation
        End If
        FilterManager.Auslastungsfilter.SetSegmentCount(segmentCount)

        ' The dynamic factor calculator and the torque calculator both take their load time points
        ' from this one array.
        Dim zeitPunkte As NORROVIO.DriveControl.Regelstrecke.Last.AppLast.ZeitPunktDataStructure() =
            _kalkulation.GetZeitpunkteMessuhr2(_kalkulation.Regelstrecke.AppLast.ZeitPunkteData)

        _kalkulation.DynamikFaktorRechner.Auslastungsfilter = True
        _kalkulation.DynamikFaktorRechner.InputLastprofilerData(
            zeitPunkte,
            _kalkulation.Messuhr2Jmax,
            _kalkulation.Messuhr2Uebersetzung,
            _kalkulation.UebertragungselementTorsionssteifigkeit,
            _kalkulation.ApplikationSteifigkeit)
        _kalkulation.DynamikFaktorRechner.CalcDynamikFaktor()

        _kalkulation.DrehmomentRechner.InputLastprofilerData(
            zeitPunkte,
            _kalkulation.GetMaxLebensdauer(),
            _kalkulation.DynamikFaktorRechner.Faktor)
        ' Cycle intervals are generated only after the torque calculator has received its load
        ' profile and dynamic factor.
        _kalkulation.DrehmomentRechner.ZyklusIntervalleErzeugen()

        SetColumnHeaders()
        SetRadTabPages()
        gApp.AddHelpMenuStrip(Me)

    End Sub

End Class
End Namespace
