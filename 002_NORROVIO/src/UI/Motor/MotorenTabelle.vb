' Shows the motors that the MotorenfilterManager makes available in a grid, lets the user switch
' and edit the product, load and geometry filters, manage user-defined motors, and pick one motor
' to hand back to the caller. SetFilter is the central refresh: it wraps each available motor in a
' MotorViewModel that carries its load values, sorts the list and rebinds the grid, and many
' handlers end by calling it. The flag _changeIntern stops refreshes while the form itself changes
' toggles or grid filters, and grid column filters and sorts are copied back into the filter
' manager. The filter state read in the constructor is assigned back on closing unless the user
' accepted the filter or a motor. Callers then read GewählterMotor, FilterChanged and
' FavoritMotorenChanged.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Motorenfilter
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.Serialization.V5.Regelstrecke.EigeneMotoren
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Grid.ProgressBar
Imports NORROVIO.UI.Motor.EigeneMotoren
Imports NORROVIO.UI.Motor.Filter
Imports NORROVIO.UI.Common
Imports PELNOVAN.Tools
Imports NORROVIO.Helpers
Imports Nova.WinForms.TelerikExt
Imports Nova.WinForms.TelerikExt.Extensions
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports Telerik.WinControls


Namespace UI.Motor
Public Class MotorenTabelle
    Inherits NorrovioForm

#Region "Private Klassen"

    ''' <summary>
    ''' Grid row wrapper around one motor. It computes the four load values once, in the
    ''' constructor, so a row shows the state from the moment SetFilter built it. To see new
    ''' calculation results, rebuild the view models by calling SetFilter again.
    ''' </summary>
    Private Class MotorViewModel
        ''' <summary>
        ''' Nothing when SetFilter has no KalkulationsKern. In that case every load percentage below
        ''' stays 0. Apart from this null check, the field is not read.
        ''' </summary>
        Private ReadOnly _messuhr5 As Messuhr
        Private ReadOnly _auslastungT1max As Auslastung
        Private ReadOnly _auslastungT1m2 As Auslastung
        Private ReadOnly _auslastungN1max As Auslastung
        Private ReadOnly _auslastungN1m As Auslastung

        Private _Motor As NORROVIO.DriveControl.Entities.Motor
        Private _Motortyp As String

        ''' <summary>
        ''' _Motor must be assigned first, because every Get* call and SetMotortypBezeichnung read
        ''' Motor. Building a view model also writes MotortypBezeichnung on the motor entity itself,
        ''' not on a copy held by the row.
        ''' </summary>
        Public Sub New(messuhr5 As Messuhr, motor As NORROVIO.DriveControl.Entities.Motor)
            _Motor = motor
            _messuhr5 = messuhr5

            _auslastungT1max = GetAuslastungT1max()
            _auslastungT1m2 = GetAuslastungT1m2()
            _auslastungN1max = GetAuslastungN1max()
            _auslastungN1m = GetAuslastungN1m()

            SetMotortypBezeichnung()
        End Sub

        Public ReadOnly Property Motor As NORROVIO.DriveControl.Entities.Motor
            Get
                Return _Motor
            End Get
        End Property
        Public ReadOnly Property AuslastungT1max As Auslastung
            Get
                Return _auslastungT1max
            End Get
        End Property
        Public ReadOnly Property AuslastungT1m2 As Auslastung
            Get
                Return _auslastungT1m2
            End Get
        End Property
        Public ReadOnly Property AuslastungN1Max As Auslastung
            Get
                Return _auslastungN1max
            End Get
        End Property
        Public ReadOnly Property AuslastungN1m As Auslastung
            Get
                Return _auslastungN1m
            End Get
        End Property
        Public Property Motortyp As String
            Get
                Return _Motortyp
            End Get
            Set(value As String)
                _Motortyp = value
            End Set
        End Property
        Public ReadOnly Property Gewindegroesse() As String
            Get
                Return Motor.GewindeMotormontageText
            End Get
        End Property

        ''' <summary>
        ''' Peak torque load. The percentage comes from the motor's own S_MaxAntriebsdrehmoment and
        ''' is paired with Max_Drehmoment as the reference value.
        ''' </summary>
        Private Function GetAuslastungT1max() As Auslastung
            Dim auslastung As Double = 0
            If _messuhr5 IsNot Nothing Then
                auslastung = Motor.S_MaxAntriebsdrehmoment.AuslastungProzent
            End If
            Return New Auslastung(auslastung, Motor.Max_Drehmoment)
        End Function
        ''' <summary>
        ''' Mean torque load. Only a Servomotor gets a percentage; any other motor type gets 0,
        ''' paired with Nenndrehmoment.
        ''' </summary>
        Private Function GetAuslastungT1m2() As Auslastung
            Dim auslastung As Double = 0
            If (_messuhr5 IsNot Nothing) Then
                If Motor.Motortyp = NORROVIO.DriveControl.Motortyp.Servomotor Then
                    auslastung = Motor.S_MittleresAntriebsdrehmoment.AuslastungProzent
                Else
                    auslastung = 0
                End If
            End If
            Return New Auslastung(auslastung, Motor.Nenndrehmoment)
        End Function
        ''' <summary>
        ''' Peak speed load, taken from S_MaxAntriebsDrehzahl and paired with Max_Drehzahl.
        ''' </summary>
        Private Function GetAuslastungN1max() As Auslastung
            Dim auslastung As Double = 0
            If _messuhr5 IsNot Nothing Then
                auslastung = Motor.S_MaxAntriebsDrehzahl.AuslastungProzent
            End If
            Return New Auslastung(auslastung, Motor.Max_Drehzahl)
        End Function
        ''' <summary>
        ''' Mean speed load. As with mean torque, only a Servomotor gets a nonzero percentage; the
        ''' reference value is Nenndrehzahl.
        ''' </summary>
        Private Function GetAuslastungN1m() As Auslastung
            Dim auslastung As Double = 0
            If (_messuhr5 IsNot Nothing) Then
                If Motor.Motortyp = NORROVIO.DriveControl.Motortyp.Servomotor Then
                    auslastung = Motor.S_MittlereAntriebsDrehzahl.AuslastungProzent
                Else
                    auslastung = 0
                End If
            End If
            Return New Auslastung(auslastung, Motor.Nenndrehzahl)
        End Function
        ''' <summary>
        ''' Writes the translated type name into the motor entity. A Motortyp value other than
        ''' Servomotor or Schrittmotor throws, so one such motor makes the whole SetFilter refresh
        ''' fail.
        ''' </summary>
        Private Sub SetMotortypBezeichnung()
            Select Case CType(Motor.Motortyp, NORROVIO.DriveControl.Motortyp)
                Case NORROVIO.DriveControl.Motortyp.Servomotor
                    Motor.MotortypBezeichnung = Main.gApp.Language.Text("mot_Motortyp_Servomotor")
                Case NORROVIO.DriveControl.Motortyp.Schrittmotor
                    Motor.MotortypBezeichnung = Main.gApp.Language.Text("mot_Motortyp_Schrittmotor")
                Case Else
                    Throw New UnhandledEnumValueException(CType(Motor.Motortyp, NORROVIO.DriveControl.Motortyp))
            End Select
        End Sub
    End Class

#End Region

#Region "Private Felder"

    ''' <summary>
    ''' Nothing means no load values can be computed. SetFilter then passes Nothing as the Messuhr,
    ''' and AuslastungsfilterToggleButton_OnUserAction would fail on this field.
    ''' </summary>
    Private ReadOnly _kalkulation As Calc.Core.KalkulationsKern

    ''' <summary>
    ''' Set to True right after InitializeComponent. Toggle events raised while the designer code
    ''' runs therefore only reach handlers that check this flag, and those handlers do nothing.
    ''' </summary>
    Private ReadOnly _formInitialized As Boolean
    Private ReadOnly _motorSprachtext As String

    Private ReadOnly _produktfilterArgs As MotorenProduktfilterArgs
    Private ReadOnly _produktfilterAktiv As Boolean
    Private ReadOnly _auslastungsfilterArgs As MotorenAuslastungsfilterArgs
    Private ReadOnly _auslastungsfilterAktiv As Boolean
    Private ReadOnly _geometrieabgleichAktiv As Boolean
    Private ReadOnly _spaltenfilterArgs As List(Of NORROVIO.Lib.Filter.FilterDescriptor)

    ''' <summary>
    ''' Set when the user accepts the filter or a motor. It makes Me_FormClosing keep the filter
    ''' manager as it is.
    ''' </summary>
    Private _filterÜbernehmen As Boolean
    Private _favoritMotorenChanged As Boolean
    ''' <summary>
    ''' True when the form is opened only to manage user-defined motors. The filter tab is then
    ''' removed, double-click no longer selects a motor, and user rows get no special colouring.
    ''' </summary>
    Private ReadOnly _nurEigeneMotoren As Boolean

#End Region

#Region "Konstruktor"

    ''' <summary>
    ''' The four lines that read the filter manager must run before any filter change in this form,
    ''' or the restore on closing would put back already-changed values. SetColumnHeaders works on
    ''' the grid columns created by InitializeComponent.
    ''' </summary>
    Public Sub New(ausgewählterMotor As NORROVIO.DriveControl.Entities.Motor, filterManager As MotorenfilterManager, kalkulation As Calc.Core.KalkulationsKern, nurEigeneMotoren As Boolean)
        MyBase.New()

        InitializeComponent()

        _initialMotor = ausgewählterMotor
        _kalkulation = kalkulation
        _formInitialized = True

        _motorSprachtext = Main.gApp.Language.Text("Regelstrecke_Motor")

        _nurEigeneMotoren = nurEigeneMotoren

        _produktfilterArgs = filterManager.Produktfilter.FilterArgs
        _produktfilterAktiv = filterManager.Produktfilter.FilterAktiv
        _auslastungsfilterArgs = filterManager.Auslastungsfilter.FilterArgs
        _auslastungsfilterAktiv = filterManager.Auslastungsfilter.FilterAktiv
        _geometrieabgleichAktiv = filterManager.Geometrieabgleich.FilterAktiv
        _spaltenfilterArgs = filterManager.Spaltenfilter.FilterDescriptors

        Me.FilterManager = filterManager
        SetColumnHeaders()
        SetRadTabPages()

        Main.gApp.AddHelpMenuStrip(Me)
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Shared with the caller and with the Produktfilter and Auslastungsfilter dialogs. Changes
    ''' made here act on the caller's filter state until Me_FormClosing restores it.
    ''' </summary>
    Private Property FilterManager As MotorenfilterManager

    Public ReadOnly Property GewählterMotor As NORROVIO.DriveControl.Entities.Motor
        Get
            Return _gewählterMotor
        End Get
    End Property

    Public ReadOnly Property FilterChanged As Boolean
        Get
            Return _filterChanged
        End Get
    End Property

    Public ReadOnly Property FavoritMotorenChanged As Boolean
        Get
            Return _favoritMotorenChanged
        End Get
    End Property
#End Region

#Region "Allgemein"

    ''' <summary>
    ''' The button image always follows the toggle state. The filter itself is switched and
    ''' reapplied only for user changes. Internal changes from Me_Load or
    ''' FilterZurücksetzenButton_Click leave FilterAktiv to the code that made them.
    ''' </summary>
    Private Sub ProduktfilterToggleButton_ToggleStateChanged(sender As Object, e As System.EventArgs) Handles ProduktfilterToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor
        If _formInitialized Then
            If ProduktfilterToggleButton.IsToggled Then
                ProduktfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Produktfilter_Motor_aktiv
            Else
                ProduktfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Produktfilter_Motor_inaktiv
            End If
            If Not _changeIntern Then
                FilterManager.Produktfilter.FilterAktiv = ProduktfilterToggleButton.IsToggled
                SetFilter()
                _filterChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opening the filter dialog first switches the product filter on. That fires
    ''' ToggleStateChanged, which already applies the filter if the state changed. _filterChanged is
    ''' set even when the dialog is cancelled.
    ''' </summary>
    Private Sub ProduktfilterToggleButton_OnUserAction(sender As Object, e As System.EventArgs) Handles ProduktfilterToggleButton.OnUserAction
        Cursor.Current = Cursors.WaitCursor
        ProduktfilterToggleButton.IsToggled = True
        _filterChanged = True
        ' The dialog edits FilterManager directly, so OK only has to reapply the filter with
        ' SetFilter.
        Using produktfilter = New Produktfilter(FilterManager)
            If produktfilter.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                SetFilter()
            End If
            ' Favourite changes from any product filter dialog opened here are kept.
            _favoritMotorenChanged = _favoritMotorenChanged OrElse produktfilter.FavoritMotorenChanged
        End Using
    End Sub

    Private Sub DetailsAnzeigenRadButton_Click(sender As Object, e As System.EventArgs) Handles DetailsAnzeigenRadButton.Click
        Cursor.Current = Cursors.WaitCursor
        MotorDetailsAnzeigen()
    End Sub

    ''' <summary>
    ''' Unlike the product filter toggle, FilterAktiv is written here even during internal changes.
    ''' Only the refresh and the _filterChanged flag depend on _changeIntern.
    ''' </summary>
    Private Sub AuslastungsfilterToggleButton_ToggleStateChanged(sender As Object, e As System.EventArgs) Handles AuslastungsfilterToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor
        If _formInitialized Then
            If AuslastungsfilterToggleButton.IsToggled Then
                AuslastungsfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Auslastungsfilter_aktiv
            Else
                AuslastungsfilterToggleButton.Image = My.Resources.Res_Tabellenforms.Auslastungsfilter_inaktiv
            End If
            FilterManager.Auslastungsfilter.FilterAktiv = AuslastungsfilterToggleButton.IsToggled
            If Not _changeIntern Then
                SetFilter()
                _filterChanged = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The load filter needs calculated application data. Without it, a message is shown and the
    ''' toggle and the filter stay unchanged.
    ''' </summary>
    Private Sub AuslastungsfilterToggleButton_OnUserAction(sender As Object, e As System.EventArgs) Handles AuslastungsfilterToggleButton.OnUserAction
        Cursor.Current = Cursors.WaitCursor
        If Not _kalkulation.ApplikationDefiniert Then
            MessageBoxManager.Show(Main.gApp.Language.Text("Hinweis_KeineApplikationsdatenDefiniert"), MsgBoxStyle.Exclamation, "NORROVIO")
            Exit Sub
        End If
        AuslastungsfilterToggleButton.IsToggled = True
        _filterChanged = True
        ' The dialog gets the calculation as well as FilterManager, because it works on load
        ' values. On OK, SetFilter recomputes the load-filtered motor set, since
        ' _gridViewFilterChanged is False here.
        Using auslastungsfilter = New Auslastungsfilter(_kalkulation, FilterManager)
            If auslastungsfilter.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                SetFilter()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same pattern as the load filter toggle: the image and FilterAktiv always follow the toggle,
    ''' and the refresh runs only for user changes.
    ''' </summary>
    Private Sub GeometrieabgleichToggleButton_ToggleStateChanged(sender As Object, e As System.EventArgs) Handles GeometrieabgleichToggleButton.ToggleStateChanged
        Cursor.Current = Cursors.WaitCursor
        If _formInitialized Then
            If GeometrieabgleichToggleButton.IsToggled Then
                GeometrieabgleichToggleButton.Image = My.Resources.Res_Tabellenforms.Geometrieabgleich_aktiv
            Else
                GeometrieabgleichToggleButton.Image = My.Resources.Res_Tabellenforms.Geometrieabgleich_inaktiv
            End If
            FilterManager.Geometrieabgleich.FilterAktiv = GeometrieabgleichToggleButton.IsToggled
            If Not _changeIntern Then
                SetFilter()
                _filterChanged = True
            End If
        End If
    End Sub

#End Region

#Region "Eigene Motoren"

    ''' <summary>
    ''' A new motor starts as an empty entity marked Benutzer, so it counts as user-defined. Its
    ''' type comes from the MotortypAuswahl dialog, and nothing happens if that dialog is cancelled.
    ''' </summary>
    Private Sub NeuerMotorButton_Click(sender As Object, e As System.EventArgs) Handles NeuerMotorButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using auswahl As New MotortypAuswahl()
            If auswahl.ShowDialog(Me) = DialogResult.OK Then
                MotorBearbeiten(New NORROVIO.DriveControl.Entities.Motor() With {.Benutzer = True}, False, auswahl.Motortyp)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the motor in the current row. The button is enabled only when that
    ''' row has a bound item.
    ''' </summary>
    Private Sub MotorBearbeitenButton_Click(sender As Object, e As System.EventArgs) Handles MotorBearbeitenButton.Click
        Cursor.Current = Cursors.WaitCursor
        MotorBearbeiten(False)
    End Sub

    ''' <summary>
    ''' Opens the same edit dialog as editing, but with kopieren set to True, for the current row's
    ''' motor.
    ''' </summary>
    Private Sub MotorKopierenButton_Click(sender As Object, e As System.EventArgs) Handles MotorKopierenButton.Click
        Cursor.Current = Cursors.WaitCursor
        MotorBearbeiten(True)
    End Sub

    ''' <summary>
    ''' Relies on a current row. SetEigeneMotorenButtons enables this button only when the current
    ''' motor is user-defined.
    ''' </summary>
    Private Sub MotorLöschenButton_Click(sender As Object, e As System.EventArgs) Handles MotorLöschenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim motor As NORROVIO.DriveControl.Entities.Motor = CType(MotorenRadGridView.CurrentRow.DataBoundItem, MotorViewModel).Motor
        ' The {name} placeholder in the translated text is replaced by the quoted manufacturer and
        ' special type. For example, Hersteller "X" and SpezialTyp "Y1" give 'X Y1'.
        If MessageBoxManager.Show(
            Main.gApp.Language.Text("NORROVIO_MsgMotorLoeschen").Replace("{name}", $"'{motor.Hersteller} {motor.SpezialTyp}'"),
            MsgBoxStyle.YesNo Or MsgBoxStyle.Question,
            "NORROVIO") = MsgBoxResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            ' After deleting from the repository, SetFilter rebuilds the grid from the filter
            ' manager so the removed motor disappears.
            Repositories.Repositories.Current.MotorRepository.DeleteMotor(motor)
            SetFilter()
        End If

    End Sub

    ''' <summary>
    ''' Exports the selected grid rows, not only the current row.
    ''' MotorenRadGridView_SelectionChanged enables the button only when every selected motor is
    ''' user-defined.
    ''' </summary>
    Private Sub MotorenExportierenButton_Click(sender As Object, e As System.EventArgs) Handles MotorenExportierenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Using dialog As New SaveFileDialog()
            dialog.Filter = EigeneMotorenLoader.Instance.GetDateiSpeichernDialogFilter()
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                Dim ausgewählteMotoren As NORROVIO.DriveControl.Entities.Motor() = GetAusgewählteMotoren()
                ' Each motor is converted to the serializable CustomerMotor form. The list is then
                ' wrapped in one EigeneMotoren document, serialized to XML and written as UTF-8.
                Dim exportableMotoren As IEnumerable(Of CustomerMotor) = ausgewählteMotoren.Select(Function(motor) CustomerMotor.FromDriveControl(motor))
                Dim xml = EigeneMotorenLoader.Instance.ToXML(New NORROVIO.Serialization.V5.Regelstrecke.EigeneMotoren.EigeneMotoren(exportableMotoren.ToList()))
                File.WriteAllText(dialog.FileName, xml, Encoding.UTF8)
                MessageBoxManager.Show(Main.gApp.Language.Text("Datenexport_Erfolgreich"), MsgBoxStyle.Information, "NORROVIO")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Each motor in the XML reports through ImportMotor whether it was added. The message shows
    ''' how many were added and, on a second line, how many were not. For example, 5 motors with 3
    ''' added give "…: 3" and then "…: 2"; with all 5 added, only the first line is shown.
    ''' </summary>
    Private Sub MotorenImportierenButton_Click(sender As Object, e As System.EventArgs) Handles MotorenImportierenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Using dialog As New OpenFileDialog()
            dialog.Filter = EigeneMotorenLoader.Instance.GetDateiOeffnenDialogFilter()
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                Dim xml As String = File.ReadAllText(dialog.FileName, Encoding.UTF8)
                ' Nothing is passed as the first argument of FromXml, and the text is read back as
                ' UTF-8 to match the export.
                Dim eigeneMotoren = EigeneMotorenLoader.Instance.FromXml(Nothing, xml)
                Dim importErgebnisse = eigeneMotoren.Motoren.Select(Function(motor) motor.ImportMotor()).ToList()
                Dim anzahlImportierterMotoren = importErgebnisse.Where(Function(hinzugefuegt) hinzugefuegt).Count()
                Dim anzahlNichtImportierterMotoren = importErgebnisse.Count - anzahlImportierterMotoren
                Dim hinweis As String = $"{Main.gApp.Language.Text("norrovio_MI_ImportMotoren")}: {anzahlImportierterMotoren}"
                If anzahlNichtImportierterMotoren > 0 Then
                    Dim zweiteZeileHinweis = $"{Main.gApp.Language.Text("norrovio_MI_NichtImport")}: {anzahlNichtImportierterMotoren}"
                    hinweis = $"{hinweis}{vbNewLine}{zweiteZeileHinweis}"
                End If
                ' The grid is rebuilt before the message so the new motors are already listed
                ' while it is shown.
                SetFilter()
                MessageBoxManager.Show(hinweis, MsgBoxStyle.Information, "NORROVIO")
            End If
        End Using
    End Sub

#End Region

#Region "Datentabelle"

    ''' <summary>
    ''' Sorting is handed to the HandleAuslastungsSorting grid extension, so that load columns can
    ''' be sorted by their own rules.
    ''' </summary>
    Private Sub MotorenRadGridView_CustomSorting(sender As Object, e As GridViewCustomSortingEventArgs) Handles MotorenRadGridView.CustomSorting
        MotorenRadGridView.HandleAuslastungsSorting(e)
    End Sub
#End Region

#Region "Spaltenfilter"

    ''' <summary>
    ''' Only the grid's filter descriptors are cleared here. They reach FilterManager.Spaltenfilter
    ''' through MotorenRadGridView_FilterChanged.
    ''' </summary>
    Private Sub SpaltenfilterZuruecksetzenButton_Click(sender As Object, e As System.EventArgs) Handles SpaltenfilterZuruecksetzenButton.Click
        Cursor.Current = Cursors.WaitCursor
        MotorenRadGridView.FilterDescriptors.Clear()
    End Sub

#End Region

#Region "Sortierung"

    ''' <summary>
    ''' Handles both the Sortierung tab button and its Alt twin on the Datentabelle tab.
    ''' </summary>
    Private Sub StandardsortierungButton_Click(sender As Object, e As System.EventArgs) Handles StandardsortierungButton.Click, StandardsortierungButtonAlt.Click
        Cursor.Current = Cursors.WaitCursor
        MotorenRadGridView.SortDescriptors.Clear()
    End Sub

#End Region

#Region "Motorauswahlfilter"

    ''' <summary>
    ''' Rebuilds all columns from the repository, then sets which ones are visible, then drops
    ''' sorting. SetNewColumns restores the stored sort descriptors first, so the Clear at the end
    ''' is what leaves the grid unsorted.
    ''' </summary>
    Private Sub StandardSpaltenreihenfolgeButton_Click(sender As Object, e As System.EventArgs) Handles StandardSpaltenreihenfolgeButton.Click, StandardSpaltenreihenfolgeButtonAlt.Click
        Cursor.Current = Cursors.WaitCursor
        SetNewColumns()
        SetColumns()
        MotorenRadGridView.SortDescriptors.Clear()
    End Sub

    ''' <summary>
    ''' Accepts the current row. If its data quality is not OK, a message is shown and the form
    ''' stays open.
    ''' </summary>
    Private Sub MotorÜbernehmenButton_Click(sender As Object, e As System.EventArgs) Handles MotorÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        SetGewählterMotor(MotorenRadGridView.CurrentRow)
    End Sub

    Private Sub FilterZurücksetzenButton_Click(sender As Object, e As System.EventArgs) Handles FilterZurücksetzenButton.Click
        'Hinweis: ab NORROVIO 4.5 sind die Daten im Grid bereits gefiltert
        'Die Spalten des GridView müssen dazu nicht mehr gefiltert werden
        Cursor.Current = Cursors.WaitCursor
        ' Column filters are cleared only in NORROVIO 4.5 mode. Otherwise they stay and apply on top of
        ' the reset filters.
        If Main.gApp.IstNORROVIO45 Then
            ' Clearing the grid filters here can raise FilterChanged before _changeIntern is set,
            ' so that handler may already refresh the grid once.
            MotorenRadGridView.FilterDescriptors.Clear()
        End If
        ' While _changeIntern is set, the filter toggles only swap their images
        ' and do not filter on each change. One SetFilter after
        ' FilterManager.Reset then shows the reset state.
        _changeIntern = True
        ProduktfilterToggleButton.IsToggled = False
        AuslastungsfilterToggleButton.IsToggled = False
        GeometrieabgleichToggleButton.IsToggled = False
        ' Reset runs after the toggles are switched off, so the filter manager's reset state
        ' decides what the following SetFilter shows.
        FilterManager.Reset()
        SetFilter()
        _filterChanged = True
        _changeIntern = False
    End Sub

    ''' <summary>
    ''' Closes with Cancel, so GewählterMotor stays unset. Setting _filterÜbernehmen keeps the
    ''' changed filter state when the form closes.
    ''' </summary>
    Private Sub FilterÜbernehmenButton_Click(sender As Object, e As System.EventArgs) Handles FilterÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        _filterÜbernehmen = True
        DialogResult = DialogResult.Cancel
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' The context menu item is built lazily and may never exist. Its handler is detached on
    ''' disposal so the menu no longer calls back into this form.
    ''' </summary>
    Private Sub Me_Disposed() Handles Me.Disposed
        If _detailsAnzeigenMenuItem IsNot Nothing Then
            RemoveHandler _detailsAnzeigenMenuItem.Click, AddressOf DetailsAnzeigen
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the help page chosen for the control that currently has focus.
    ''' </summary>
    Private Sub Me_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F1 Then
            Main.gApp.OeffneNORROVIOHilfe(Main.gApp.GetHilfeSeite(Application.GetActiveControl(Me)), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Everything here runs with _changeIntern set. Setting the toggles from the filter manager
    ''' then only updates their images, and restoring the column filters does not trigger refreshes.
    ''' The single SetFilter call is the one real data load.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        _changeIntern = True

        WindowState = FormWindowState.Maximized

        ProduktfilterToggleButton.IsToggled = FilterManager.Produktfilter.FilterAktiv
        AuslastungsfilterToggleButton.IsToggled = FilterManager.Auslastungsfilter.FilterAktiv
        GeometrieabgleichToggleButton.IsToggled = FilterManager.Geometrieabgleich.FilterAktiv

        Me.SetDefaultIcon()
        SetEigeneMotorenControls()
        SetEigeneMotorenButtons()

        SetTranslations()

        ' SetFilter runs before SetColumns and before the column filter descriptors are restored,
        ' so those steps work on a bound grid.
        SetFilter()
        SetColumns()
        SetMotorentabelleSpaltenFilterDescriptors()
        _changeIntern = False
    End Sub

    ''' <summary>
    ''' Selecting the initial motor waits until the form is shown, when the grid rows from Me_Load
    ''' exist.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Cursor.Current = Cursors.WaitCursor
        SetInitialMotor()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Cursor.Current = Cursors.WaitCursor
                DialogResult = DialogResult.Cancel
        End Select
    End Sub
    ''' <summary>
    ''' Unless a filter or motor was accepted, the values read in the constructor are assigned back
    ''' to the filter manager. Closing with Escape or Cancel thus undoes filter edits made in this
    ''' form.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not _filterÜbernehmen Then
            FilterManager.Produktfilter.FilterArgs = _produktfilterArgs
            FilterManager.Produktfilter.FilterAktiv = _produktfilterAktiv
            FilterManager.Auslastungsfilter.FilterArgs = _auslastungsfilterArgs
            FilterManager.Auslastungsfilter.FilterAktiv = _auslastungsfilterAktiv
            FilterManager.Geometrieabgleich.FilterAktiv = _geometrieabgleichAktiv
            FilterManager.Spaltenfilter.FilterDescriptors = _spaltenfilterArgs
        End If
    End Sub
    ''' <summary>
    ''' In own-motors mode a double-click does nothing. Otherwise it accepts a motor in the same way
    ''' as MotorÜbernehmenButton.
    ''' </summary>
    Private Sub MotorenRadGridView_CellDoubleClick(sender As Object, e As GridViewCellEventArgs) Handles MotorenRadGridView.CellDoubleClick
        Cursor.Current = Cursors.WaitCursor
        If Not _nurEigeneMotoren Then
            SetGewählterMotor(e.Row)
        End If
    End Sub

    ''' <summary>
    ''' Header captions wrap onto several lines instead of being cut off.
    ''' </summary>
    Private Sub MotorenRadGridView_ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) Handles MotorenRadGridView.ViewCellFormatting
        If TypeOf e.CellElement Is GridHeaderCellElement Then
            DirectCast(e.CellElement, GridHeaderCellElement).TextWrap = True
        End If
    End Sub

    ''' <summary>
    ''' Any cell whose text parses as a Double with the current culture is shown in the
    ''' application's number format. For example, the text "1500" is replaced by
    ''' ZahlenformatManager's rendering of 1500. Other text is left unchanged.
    ''' </summary>
    Private Sub MotorenRadGridView_CellFormatting(sender As Object, e As CellFormattingEventArgs) Handles MotorenRadGridView.CellFormatting
        e.SetCellFormatting()

        Dim value As Double
        If Double.TryParse(e.CellElement.Text, value) Then
            e.CellElement.Text = ZahlenformatManager.Instance.GetZahlFormatiert(value)
        End If
    End Sub

    ''' <summary>
    ''' The position label and the edit, copy and delete buttons depend on the current row, so both
    ''' are refreshed on each row change.
    ''' </summary>
    Private Sub MotorenRadGridView_CurrentRowChanged(sender As Object, e As CurrentRowChangedEventArgs) Handles MotorenRadGridView.CurrentRowChanged
        Cursor.Current = Cursors.WaitCursor
        SetAnzahlMotorenLabel()
        SetEigeneMotorenButtons()
    End Sub

    ''' <summary>
    ''' Export is enabled only for a non-empty selection in which every motor has Benutzer set. One
    ''' catalogue motor in the selection disables it.
    ''' </summary>
    Private Sub MotorenRadGridView_SelectionChanged(sender As Object, e As System.EventArgs) Handles MotorenRadGridView.SelectionChanged
        Dim selectedMotoren As NORROVIO.DriveControl.Entities.Motor() = GetAusgewählteMotoren()
        MotorenExportierenButton.Enabled = selectedMotoren.Any() AndAlso selectedMotoren.All(Function(m) m.Benutzer)
    End Sub

    Private Sub MotorenRadGridView_FilterChanged(sender As Object, e As System.EventArgs) Handles MotorenRadGridView.FilterChanged
        Cursor.Current = Cursors.WaitCursor
        'Da in der Methode "SetFilter()" ebenfalls Filter gesetzt werden
        'und die Spaltenfilter erneut umgesetzt.
        'würde sonst die Methode "SetFilter()" ebenfalls mehrmals aufgerufen werden.
        'Daher ist die Änderung vorübergehend zu sperren.
        If Not _changeIntern Then
            ' Both flags are saved and restored in Finally, so an exception inside cannot leave
            ' refreshes blocked. Setting _changeIntern also stops the descriptor changes made
            ' during SetFilter from coming back into this handler.
            Dim changeInternOriginal As Boolean = _changeIntern
            _changeIntern = True

            Dim gridViewFilterChangedOriginal As Boolean = _gridViewFilterChanged
            ' While this is True, SetFilter skips AuslastungsfilterMotorenNeuBerechnen, because a
            ' column filter change does not alter the load results.
            _gridViewFilterChanged = True

            Try
                ' Grid field names are paths on MotorViewModel, while the filter manager stores
                ' paths on the motor entity. A leading "Motor" segment is therefore cut off. For
                ' example, "Motor.Hersteller" becomes "Hersteller", while "AuslastungT1max" stays
                ' as it is.
                Dim filterDescriptors = MotorenRadGridView.FilterDescriptors.Select(Function(f) NORROVIO.Lib.Filter.FilterDescriptor.FromTelerik(f)).ToList()
                For Each filterDescriptor In filterDescriptors
                    Dim spaltennamen = filterDescriptor.Feldname.Split("."c)
                    If spaltennamen.First.Equals("Motor") Then
                        filterDescriptor.Feldname = String.Join(".", spaltennamen.Skip(1))
                    End If
                Next

                FilterManager.Spaltenfilter.FilterDescriptors = filterDescriptors

                _filterChanged = True

                SetAnzahlMotorenLabel()

                'Keine SetFilter() aufrufen, wenn Filter für ProgressBarColumn geändert
                If MotorenRadGridView.CurrentColumn Is Nothing OrElse MotorenRadGridView.CurrentColumn.GetType IsNot GetType(ProgressBarColumn) Then
                    SetFilter()
                End If
            Finally
                'ChangeIntern und GridViewFilterChanged auf Ursprungswerte zurücksetzen
                _changeIntern = changeInternOriginal
                _gridViewFilterChanged = gridViewFilterChangedOriginal
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Grid sort descriptors are copied into the filter manager on every change, including changes
    ''' made by the form itself.
    ''' </summary>
    Private Sub MotorenRadGridView_SortChanged(sender As Object, e As GridViewCollectionChangedEventArgs) Handles MotorenRadGridView.SortChanged
        Cursor.Current = Cursors.WaitCursor
        Dim sortDescriptors = MotorenRadGridView.SortDescriptors.Select(Function(s) NORROVIO.Lib.Filter.SortDescriptor.FromTelerik(s)).ToList()
        FilterManager.Spaltenfilter.SortDescriptors = sortDescriptors
    End Sub

    ''' <summary>
    ''' Header and row-header cells get no context menu at all. Data cells and progress bar cells
    ''' get the shared menu with the details entry. The checks compare exact types.
    ''' </summary>
    Private Sub MotorenRadGridView_ContextMenuOpening(sender As Object, e As ContextMenuOpeningEventArgs) Handles MotorenRadGridView.ContextMenuOpening
        If {GetType(GridHeaderCellElement), GetType(GridRowHeaderCellElement)}.Contains(e.ContextMenuProvider.GetType) Then
            e.Cancel = True
        End If
        If {GetType(GridDataCellElement), GetType(ProgressBarCellElement)}.Contains(e.ContextMenuProvider.GetType) Then
            e.ContextMenu = GetGridContextMenu().DropDown
        End If
    End Sub

    ''' <summary>
    ''' Copying grid content to the clipboard is allowed only when the application runs in admin
    ''' mode.
    ''' </summary>
    Private Sub MotorenRadGridView_Copying(sender As Object, e As GridViewClipboardEventArgs) Handles MotorenRadGridView.Copying
        If (Not CommandLine.Adminmodus) Then
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "Methoden"

    ''' <summary>
    ''' NORROVIO 4.5 shows the combined "Datentabelle" page; other modes show the separate column filter
    ''' and sort pages. Their "Alt" buttons share the same handlers.
    ''' </summary>
    Private Sub SetRadTabPages()
        If Main.gApp.IstNORROVIO45 Then
            DatentabelleRadPageViewPage.Item.Visibility = ElementVisibility.Visible
            SortierungTabPage.Item.Visibility = ElementVisibility.Collapsed
            SpaltenfilterTabPage.Item.Visibility = ElementVisibility.Collapsed
        Else
            DatentabelleRadPageViewPage.Item.Visibility = ElementVisibility.Collapsed
            SortierungTabPage.Item.Visibility = ElementVisibility.Visible
            SpaltenfilterTabPage.Item.Visibility = ElementVisibility.Visible
        End If
    End Sub

    ''' <summary>
    ''' The Alt buttons on the Datentabelle page get the same texts as their twins on the separate
    ''' pages.
    ''' </summary>
    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("NORROVIO_Motorauswahl")
        SpaltenfilterTabPage.Text = Main.gApp.Language.Text("NORROVIO_Spaltenfilter")
        SortierungTabPage.Text = Main.gApp.Language.Text("NORROVIO_Sortierung")
        SpaltenfilterZuruecksetzenButton.Text = Main.gApp.Language.Text("bmiTTDelColFilter")
        MotorauswahlfilterTabPage.Text = Main.gApp.Language.Text("NORROVIO_Filter")
        EigeneMotorenTabPage.Text = Main.gApp.Language.Text("Ribbon_EigeneMotoren")
        DatentabelleRadPageViewPage.Text = Main.gApp.Language.Text("NORROVIO_Datentabelle")
        MotordetailsRadPageViewPage.Text = Main.gApp.Language.Text("Motordetails")
        DetailsAnzeigenRadButton.Text = Main.gApp.Language.Text("DetailsAnzeigen")
        StandardSpaltenreihenfolgeButton.Text = Main.gApp.Language.Text("norrovio_ResetColOrder")
        StandardsortierungButton.Text = Main.gApp.Language.Text("norrovio_ResetColSort")

        ProduktfilterToggleButton.Text = Main.gApp.Language.Text("NORROVIO_Produktfilter")
        AuslastungsfilterToggleButton.Text = Main.gApp.Language.Text("NORROVIO_Auslastungsfilter")
        GeometrieabgleichToggleButton.Text = Main.gApp.Language.Text("NORROVIO_Geometrieabgleich")

        NeuerMotorButton.Text = Main.gApp.Language.Text("NORROVIO_NeuerMotor")
        MotorBearbeitenButton.Text = Main.gApp.Language.Text("NORROVIO_MotorBearbeiten")
        MotorKopierenButton.Text = Main.gApp.Language.Text("NORROVIO_MotorKopieren")
        MotorLöschenButton.Text = Main.gApp.Language.Text("NORROVIO_MotorLoeschen")
        MotorenExportierenButton.Text = Main.gApp.Language.Text("NORROVIO_MotorExportieren")
        MotorenImportierenButton.Text = Main.gApp.Language.Text("NORROVIO_MotorImportieren")
        FilterÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_FilterÜbernehmen")
        FilterZurücksetzenButton.Text = Main.gApp.Language.Text("NORROVIO_FilterZurücksetzen")
        MotorÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_MotorÜbernehmen")

        StandardSpaltenreihenfolgeButtonAlt.Text = Main.gApp.Language.Text("norrovio_ResetColOrder")
        StandardsortierungButtonAlt.Text = Main.gApp.Language.Text("norrovio_ResetColSort")
    End Sub

    ''' <summary>
    ''' The motor comes from the current row, so a current row must exist. readOnlyModus stays
    ''' Nothing unless the caller passes a value; MotorDetailsAnzeigen passes True.
    ''' </summary>
    Private Sub MotorBearbeiten(kopieren As Boolean, Optional readOnlyModus As Boolean? = Nothing)
        Dim neuerMotor As NORROVIO.DriveControl.Entities.Motor = CType(MotorenRadGridView.CurrentRow.DataBoundItem, MotorViewModel).Motor
        MotorBearbeiten(neuerMotor, kopieren, CType(neuerMotor.Motortyp, Motortyp), readOnlyModus)
    End Sub

    ''' <summary>
    ''' The result is checked only through MotorGespeichert, whatever the dialog returns. The saved
    ''' motor becomes _initialMotor, so SetInitialMotor can select it again after SetFilter has
    ''' rebuilt the rows.
    ''' </summary>
    Private Sub MotorBearbeiten(neuerMotor As NORROVIO.DriveControl.Entities.Motor, kopieren As Boolean, motorTyp As Motortyp, Optional readOnlyModus As Boolean? = Nothing)
        Using bearbeiten = New MotorBearbeiten(kopieren, motorTyp, neuerMotor, readOnlyModus)
            bearbeiten.ShowDialog(Me)
            If bearbeiten.MotorGespeichert Then
                Cursor.Current = Cursors.WaitCursor
                _initialMotor = bearbeiten.Motor
                SetFilter()
                SetInitialMotor()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns the motors of all selected rows in the order of the grid's selection collection. An
    ''' empty selection gives an empty array.
    ''' </summary>
    Private Function GetAusgewählteMotoren() As NORROVIO.DriveControl.Entities.Motor()
        Dim selectedRows As GridViewSelectedRowsCollection = MotorenRadGridView.SelectedRows
        Return selectedRows.Select(Function(row As GridViewRowInfo) row.GetDataBoundItem(Of MotorViewModel)().Motor).ToArray()
    End Function

    ''' <summary>
    ''' In own-motors mode the filter tab is removed and the user-defined motors tab is opened, so
    ''' the filter toggles cannot be reached.
    ''' </summary>
    Private Sub SetEigeneMotorenControls()
        If _nurEigeneMotoren Then
            TabBar.Pages.Remove(MotorauswahlfilterTabPage)
            TabBar.SelectedPage = EigeneMotorenTabPage
        End If
    End Sub

    ''' <summary>
    ''' Shows the 1-based current row position and the count of VerfügbareMotoren. For example,
    ''' index 4 of 1234 motors gives "… 5 / 1,234", with the group separator taken from the culture.
    ''' The total does not reflect rows hidden by grid column filters.
    ''' </summary>
    Private Sub SetAnzahlMotorenLabel()
        AnzahlMotorenLabel.Text = $"{_motorSprachtext} {(MotorenRadGridView.GetCurrentRowIndex() + 1).ToString("#,##0")} / {FilterManager.VerfügbareMotoren.Count.ToString("#,##0")}"
    End Sub

    ''' <summary>
    ''' Edit and copy need only a bound current row. Delete is enabled only for user-defined motors,
    ''' so catalogue motors can be copied but not deleted.
    ''' </summary>
    Private Sub SetEigeneMotorenButtons()
        Dim istBenutzerdefiniert As Boolean = False

        Dim bearbeitenAktivierbar = Not MotorenRadGridView.CurrentRow Is Nothing AndAlso Not MotorenRadGridView.CurrentRow.DataBoundItem Is Nothing
        If bearbeitenAktivierbar Then
            istBenutzerdefiniert = DirectCast(MotorenRadGridView.CurrentRow.DataBoundItem, MotorViewModel).Motor.Benutzer
        End If

        MotorBearbeitenButton.Enabled = bearbeitenAktivierbar
        MotorKopierenButton.Enabled = bearbeitenAktivierbar
        MotorLöschenButton.Enabled = istBenutzerdefiniert
    End Sub

    ''' <summary>
    ''' Rebuilds every row from FilterManager.VerfügbareMotoren. With a calculation, the Messuhr at
    ''' index 4 of its results is passed to each view model. The load-filtered motor set is
    ''' recomputed unless the call comes from a grid column filter change.
    ''' </summary>
    Private Sub SetFilter()
        Dim motoren As New List(Of MotorViewModel)
        If _kalkulation Is Nothing Then
            motoren = FilterManager.VerfügbareMotoren.Select(Function(m) New MotorViewModel(Nothing, m)).ToList()
        Else
            If Not _gridViewFilterChanged Then
                FilterManager.AuslastungsfilterMotorenNeuBerechnen()
            End If
            motoren = FilterManager.VerfügbareMotoren.Select(Function(m) New MotorViewModel(_kalkulation.Ergebnisse.Messuhren(4), m)).ToList()
        End If
        ' Fixed base order by manufacturer, series, basic type and special type. Grid sort
        ' descriptors apply on top of the new DataSource.
        Dim sorted = motoren _
            .OrderBy(Function(m) m.Motor.Hersteller) _
            .ThenBy(Function(m) m.Motor.Baureihe) _
            .ThenBy(Function(m) m.Motor.GrundTyp) _
            .ThenBy(Function(m) m.Motor.SpezialTyp)
        motoren = sorted.ToList()
        MotorenRadGridView.DataSource = motoren
    End Sub

    ''' <summary>
    ''' Drops all columns, recreates the displayable ones from the repository and restores the
    ''' stored sort and filter descriptors. The whole sequence runs inside a BooleanTempValue scope
    ''' over _changeIntern.
    ''' </summary>
    Private Sub SetNewColumns()
        Using New PELNOVAN.Tools.BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c)
            MotorenRadGridView.Columns.Clear()
            GridColumnsHelper.SetGridColumns(MotorenRadGridView, Repositories.Repositories.Current.TabellenspaltenRepository.GetAnzeigbareTabellenSpaltenMotor())
            SetMotorentabelleSpaltenFilterUndSortDescriptor()
        End Using
    End Sub

    ''' <summary>
    ''' A column is visible only if its FieldName equals a FeldnameEntity among the effective motor
    ''' columns. Columns without a match are hidden, not removed.
    ''' </summary>
    Private Sub SetColumns()
        Dim effektiveSpalten = GridColumnsHelper.GetEffektiveMotorSpalten()

        Dim visibleColumns = effektiveSpalten.Select(Function(spalte) spalte.FeldnameEntity).ToArray()
        For Each viewColumn As GridViewDataColumn In MotorenRadGridView.Columns
            viewColumn.IsVisible = visibleColumns.Contains(viewColumn.FieldName)
        Next
    End Sub

    ''' <summary>
    ''' Only columns with a matching repository entry get a translated header; the others keep their
    ''' designer caption. SingleOrDefault throws if two entries share a FeldnameEntity.
    ''' </summary>
    Private Sub SetColumnHeaders()
        Dim spalten = Repositories.Repositories.Current.TabellenspaltenRepository.GetTabellenspaltenMotor()

        For Each viewColumn As GridViewDataColumn In MotorenRadGridView.Columns
            Dim spalte = spalten.SingleOrDefault(Function(tabellenspalte) tabellenspalte.FeldnameEntity = viewColumn.FieldName)
            If spalte Is Nothing Then
                Continue For
            End If
            viewColumn.HeaderText = GridColumnsHelper.GetHeaderText(spalte)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the grid's sorting with the descriptors stored in the filter manager.
    ''' </summary>
    Private Sub SetMotorentabelleSpaltenSortDescriptors()
        MotorenRadGridView.SortDescriptors.Clear()
        MotorenRadGridView.SortDescriptors.AddRange(FilterManager.Spaltenfilter.SortDescriptors.Select(Function(s) s.ToTelerik()))
    End Sub

    ''' <summary>
    ''' Replaces the grid's column filters with the stored descriptors. During Me_Load this runs
    ''' under _changeIntern, so the FilterChanged handler does not write them straight back.
    ''' </summary>
    Private Sub SetMotorentabelleSpaltenFilterDescriptors()
        MotorenRadGridView.FilterDescriptors.Clear()
        MotorenRadGridView.FilterDescriptors.AddRange(FilterManager.Spaltenfilter.FilterDescriptors.Select(Function(f) f.ToTelerik()))
    End Sub

    Private Sub SetMotorentabelleSpaltenFilterUndSortDescriptor()
        SetMotorentabelleSpaltenSortDescriptors()
        SetMotorentabelleSpaltenFilterDescriptors()
    End Sub

#End Region

#Region "Übernehmen von Daten in externe Maske"

    ''' <summary>
    ''' The row argument is only checked for Nothing. The motor itself is read from CurrentRow, so
    ''' the row must also be current. A motor without sufficient data quality is rejected with a
    ''' message, and the dialog stays open.
    ''' </summary>
    Private Sub SetGewählterMotor(row As GridViewRowInfo)
        If row IsNot Nothing AndAlso row.DataBoundItem IsNot Nothing Then
            Dim motor = CType(MotorenRadGridView.CurrentRow.DataBoundItem, MotorViewModel).Motor
            If motor.DatenqualitaetOk Then
                _gewählterMotor = motor
                _filterÜbernehmen = True
                ' Besides the OK result, _filterÜbernehmen is set, so the filter state used to
                ' find this motor is kept after closing.
                DialogResult = DialogResult.OK
            Else
                MessageBoxManager.Show(Main.gApp.Language.Text("Motor_KeineDatenqualitaet"), MsgBoxStyle.Exclamation, "NORROVIO")
            End If
        End If
    End Sub

#End Region

#Region "Setzen des übergebenen Motors"

    ''' <summary>
    ''' The motor that SetInitialMotor tries to select. It starts as the motor passed by the caller
    ''' and is replaced by each motor saved through MotorBearbeiten.
    ''' </summary>
    Dim _initialMotor As NORROVIO.DriveControl.Entities.Motor
    Private Sub SetInitialMotor()
        If _initialMotor IsNot Nothing Then
            ' Matches on six identifying fields rather than object identity, because SetFilter
            ' creates new view models. If more than one row matches, SingleOrDefault throws; if
            ' none matches, the current row is left unchanged.
            Dim gefundeneRow = MotorenRadGridView.Rows.SingleOrDefault(Function(r) MotorMatches(DirectCast(r.DataBoundItem, MotorViewModel).Motor))
            If gefundeneRow IsNot Nothing Then
                gefundeneRow.IsCurrent = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs _initialMotor to be set; SetInitialMotor checks this before it calls here. All six
    ''' fields must be equal, so a motor with the same type but a different voltage or voltage type
    ''' does not match.
    ''' </summary>
    Private Function MotorMatches(motor As NORROVIO.DriveControl.Entities.Motor) As Boolean
        If motor.Hersteller <> _initialMotor.Hersteller Then
            Return False
        End If
        If motor.Baureihe <> _initialMotor.Baureihe Then
            Return False
        End If
        If motor.GrundTyp <> _initialMotor.GrundTyp Then
            Return False
        End If
        If motor.SpezialTyp <> _initialMotor.SpezialTyp Then
            Return False
        End If
        If motor.Spannung <> _initialMotor.Spannung Then
            Return False
        End If
        If motor.Spannungstyp <> _initialMotor.Spannungstyp Then
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Formatierung Datentabelle"

    Private _gewählterMotor As NORROVIO.DriveControl.Entities.Motor
    ''' <summary>
    ''' While True, toggle handlers skip filter refreshes and the grid FilterChanged handler ignores
    ''' descriptor changes.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' Reported to the caller through FilterChanged. It is set by toggle changes, filter dialogs,
    ''' filter reset and column filter changes, and never cleared.
    ''' </summary>
    Private _filterChanged As Boolean
    Private _gridViewFilterChanged As Boolean

    ''' <summary>
    ''' Row elements are reused for different rows while the grid scrolls. Every local colour value
    ''' is therefore reset first, so a user-motor background does not carry over to a catalogue row.
    ''' </summary>
    Private Sub MotorenRadGridView_RowFormatting(sender As Object, e As RowFormattingEventArgs) Handles MotorenRadGridView.RowFormatting
        e.RowElement.ResetValue(VisualElement.BackColorProperty, ValueResetFlags.Local)
        e.RowElement.ResetValue(LightVisualElement.BackColor2Property, ValueResetFlags.Local)
        e.RowElement.ResetValue(LightVisualElement.BackColor3Property, ValueResetFlags.Local)
        e.RowElement.ResetValue(LightVisualElement.BackColor4Property, ValueResetFlags.Local)
        e.RowElement.ResetValue(LightVisualElement.DrawFillProperty, ValueResetFlags.Local)
        e.RowElement.ResetValue(VisualElement.ForeColorProperty, ValueResetFlags.Local)
        e.RowElement.ResetValue(LightVisualElement.NumberOfColorsProperty, ValueResetFlags.Local)

        ' User-defined motors get a fill in all four gradient colours. In own-motors mode no row
        ' is coloured.
        If Not _nurEigeneMotoren AndAlso e.RowElement.RowInfo.GetDataBoundItem(Of MotorViewModel).Motor.Benutzer Then
            Dim backColor As System.Drawing.Color = NORROVIO.Lib.Color.NORROVIOColors.EigeneMotorenUndEigeneGetriebeRowBackGroundColor
            DirectCast(e.RowElement, LightVisualElement).DrawFill = True
            e.RowElement.BackColor = backColor
            CType(e.RowElement, LightVisualElement).BackColor2 = backColor
            CType(e.RowElement, LightVisualElement).BackColor3 = backColor
            CType(e.RowElement, LightVisualElement).BackColor4 = backColor
        End If

    End Sub

#End Region

#Region "Kontextmenü"

    Private _detailsAnzeigenMenuItem As RadMenuItem
    Private _gridContextMenu As RadContextMenu

    ''' <summary>
    ''' The menu and its single item are created on first use and reused afterwards. That keeps the
    ''' click handler attached only once, and Me_Disposed detaches it.
    ''' </summary>
    Private Function GetGridContextMenu() As RadContextMenu
        If _gridContextMenu IsNot Nothing Then
            Return _gridContextMenu
        End If
        _gridContextMenu = New RadContextMenu
        _detailsAnzeigenMenuItem = New RadMenuItem()
        _detailsAnzeigenMenuItem.Text = Main.gApp.Language.Text("DetailsAnzeigen")
        AddHandler _detailsAnzeigenMenuItem.Click, AddressOf DetailsAnzeigen
        _gridContextMenu.Items.Add(_detailsAnzeigenMenuItem)
        Return _gridContextMenu
    End Function

    Private Sub DetailsAnzeigen(sender As Object, e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        MotorDetailsAnzeigen()
    End Sub

    ''' <summary>
    ''' Details reuse the edit dialog for the current row in read-only mode, without copying.
    ''' </summary>
    Private Sub MotorDetailsAnzeigen()
        MotorBearbeiten(False, True)
    End Sub

#End Region


End Class
End Namespace
