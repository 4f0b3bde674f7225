' Implements a dialog for editing a gear product filter held by a GetriebefilterManager, using
' check boxes, radio buttons, favourite gear series and two range trackbars. Clicking Übernehmen
' writes GetFilterArgs back to FilterManager.Produktfilter.FilterArgs and closes with OK, and
' Abbrechen closes with Cancel. The check box and radio button events call OnFilterChange and
' SetFavoritenButtonHintergrundFarbe unless _changeIntern is set, which bulk updates use to
' suppress per-control reactions. When a trackbar thumb is released, it snaps to a real backlash
' or ratio value taken from the filter's own lists.
Imports System.ComponentModel
Imports NORROVIO.Lib.Enums
Imports NORROVIO.UI.Controls
Imports NORROVIO.Lib.Filter.Getriebefilter
Imports NORROVIO.Extensions
Imports PELNOVAN.Tools
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Serialization.DTO

Namespace UI.Getriebe.Filter
Partial Public Class Produktfilter
    Inherits Common.NorrovioForm

    Protected WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Protected WithEvents GetriebeserieGroupBox As Telerik.WinControls.UI.RadGroupBox
    Protected WithEvents RadGroupBox2 As Telerik.WinControls.UI.RadGroupBox

    Public Sub New(ByVal filterManager As GetriebefilterManager)
        MyBase.New()

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.SetDefaultIcon
        Me.Size = New Size(1024, 728)
        Me.FilterManager = filterManager
        ' Stores the FilterArgs as they stand when the dialog opens, before any button here can
        ' reset or replace the manager's filter.
        Me._startFilterArgs = Me.FilterManager.Produktfilter.FilterArgs
        Me._trackBarFarbeVerfügbar = Color.LightGray
        Me._trackBarFarbeNichtVerfügar = Color.Red
        Me._filterAktivFarbe = Color.FromArgb(56, 154, 173)
        ' The position calculator button is shown only when gApp.IstNORROVIO45 is true.
        Me.OpenPositionsrechnerRadButton.Visible = Main.gApp.IstNORROVIO45

        ' This flag is set last on purpose: TickFormatting can fire while InitializeComponent
        ' builds the trackbars, and at that point FilterManager is still Nothing.
        Me._formInitialized = True
    End Sub

#Region "Properties"

    Private Property FilterManager() As GetriebefilterManager
        Get
            Return Me._FilterManager
        End Get
        Set
            Me._FilterManager = Value
        End Set
    End Property

    Private ReadOnly Property Defaults() As GetriebeProduktfilterArgs
        Get
            ' Created on first access with GetStandardEinstellungen(False) and then cached for the
            ' life of the form.
            If Me._defaults Is Nothing Then Me._defaults = GetriebeProduktfilterManager.GetStandardEinstellungen(False)
            Return Me._defaults
        End Get
    End Property

    ''' <summary>
    ''' Becomes True once favourites have been saved, so a caller can tell after the dialog closes
    ''' that the stored config changed.
    ''' </summary>
    Public ReadOnly Property FavoritGetriebeChanged() As Boolean
        Get
            Return Me._favoritGetriebeChanged
        End Get
    End Property

#End Region

#Region "Methoden"

    Private Sub OpenPositionsrechnerRadButton_Click(sender As Object, e As EventArgs) Handles OpenPositionsrechnerRadButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' The Using block disposes the calculator as soon as its modal dialog returns.
        Using preis As New Rechner.PositionsRechner
            preis.ShowDialog(Me)
        End Using
    End Sub

    Private Sub SpeichernRadButton_Click(sender As Object, e As EventArgs) Handles SpeichernRadButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' The current series selection becomes the saved favourite set and is written out at once,
        ' independent of whether the dialog is later confirmed or cancelled.
        Main.gApp.Environment.Config.GetriebeserieAuswahl = Me.GetAusgewaehlteGetriebeserien()
        Main.gApp.Environment.Config.Save()
        Me._favoritGetriebeChanged = True
        SetFavoritenButtonHintergrundFarbe()
    End Sub

    Private Sub LadenRadButton_Click(sender As Object, e As EventArgs) Handles LadenRadButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' The flag is cleared before the saved selection is read again, and SetControls then
        ' rebuilds the controls from it.
        Main.gApp.GetriebeProduktfilterGeladen = False
        Me.GespeicherteGetriebeserieAuswahlErmitteln()
        Me.SetControls()
        SetFavoritenButtonHintergrundFarbe()
    End Sub

    Private Sub KeineGetriebeButton_Click(sender As Object, e As EventArgs) Handles KeineGetriebeButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' The previous value is restored afterwards, not simply set to False, so an enclosing
        ' internal change stays suppressed. Unchecking every box therefore fires no per-box filter
        ' update, only the single OnFilterChange that follows.
        Dim setBefore As Boolean = _changeIntern
        _changeIntern = True
        Me.SetDefaultIcon
        For Each getriebeserieCheckBox As GetriebeserieImageCheckBox In _getriebeserienCheckBoxen
            getriebeserieCheckBox.Checked = False
        Next getriebeserieCheckBox
        _changeIntern = setBefore
        OnFilterChange()

        SetFavoritenButtonHintergrundFarbe()
    End Sub

    Private Sub AllesAuswählenButton_Click(sender As Object, e As EventArgs) Handles AllesAuswählenButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' Reset acts directly on the manager's filter, not on a copy, and the controls are then
        ' re-read from it.
        Me.FilterManager.Produktfilter.Reset()
        Me.SetControls()
        SetFavoritenButtonHintergrundFarbe()
    End Sub

    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles ÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' This is the only place where the edited control state is written back as the filter's
        ' arguments.
        Me.FilterManager.Produktfilter.FilterArgs = Me.GetFilterArgs
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub AbbrechenButton_Click(sender As Object, e As EventArgs) Handles AbbrechenButton.Click
        Cursor.Current = Cursors.WaitCursor

        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FilterChanged(sender As Object, e As EventArgs) Handles AktuelleProdukteRadioButton.CheckStateChanged, AbgekuendigteProdukteRadioButton.CheckStateChanged,
                    IP69KCheckBox.CheckStateChanged, IP54CheckBox.CheckStateChanged, IP65CheckBox.CheckStateChanged, AlleProdukteRadioButton.CheckStateChanged,
                    HohlwelleCheckBox.CheckStateChanged, FlanschwelleCheckBox.CheckStateChanged, FlanschHohlwelleMitPassstiftbohrungCheckBox.CheckStateChanged,
                    GlatteAbtriebswelleCheckBox.CheckStateChanged, AbtriebswellePassfederCheckBox.CheckStateChanged, VerzahnteAbtriebswelleCheckBox.CheckStateChanged,
                    WinkelgetriebeCheckBox.CheckStateChanged, KoaxialgetriebeCheckBox.CheckStateChanged

        Cursor.Current = Cursors.WaitCursor

        ' Internal bulk changes set _changeIntern so that a batch of checkbox updates does not
        ' trigger one filter pass per control.
        If Not Me._changeIntern Then
            Me.OnFilterChange()
            Me.SetFavoritenButtonHintergrundFarbe()
        End If
    End Sub

    Private Sub VerdrehspielTrackBar_MouseUp(sender As Object, e As MouseEventArgs) Handles VerdrehspielTrackBar.MouseUp
        Cursor.Current = Cursors.WaitCursor

        Dim trackBarMin As Double
        Dim min As Double
        Dim trackBarMax As Double
        Dim max As Double
        Dim value As Double
        Dim regler As Orientation?

        ' The current filter bounds go to GetTrackBarRegler together with the bar. A Nothing
        ' result ends the handler with no snapping and no filter update.
        trackBarMin = Me.FilterManager.Produktfilter.FilterArgs.VerdrehspielMin
        ' CInt rounds the thumb position to a whole number, using round-half-to-even, before
        ' snapping.
        min = CInt(VerdrehspielTrackBar.Ranges(0).Start)
        trackBarMax = Me.FilterManager.Produktfilter.FilterArgs.VerdrehspielMax
        max = CInt(VerdrehspielTrackBar.Ranges(0).End)

        regler = Me.GetTrackBarRegler(Me.VerdrehspielTrackBar, trackBarMin, trackBarMax)
        If regler Is Nothing Then Exit Sub

        Select Case regler
            Case Orientation.Left
                ' The left thumb snaps up to the smallest available backlash at or above the rounded
                ' position. With values {3, 5, 8} and the thumb at 4.4, min is 4 and the thumb
                ' moves to 5.
                value = Me.FilterManager.Produktfilter.AlleVerdrehspiele(ListSortDirection.Ascending).FirstOrDefault(Function(v) v >= min)
                ' FirstOrDefault returns 0 when no value qualifies, and the thumb is then left
                ' where it was.
                If value <> 0 Then VerdrehspielTrackBar.Ranges(0).Start = value
            Case Orientation.Right
                ' The right thumb snaps down to the largest available backlash at or below the rounded
                ' position. With {3, 5, 8} and the thumb at 6.7, max is 7 and the thumb moves to
                ' 5.
                value = Me.FilterManager.Produktfilter.AlleVerdrehspiele(ListSortDirection.Descending).FirstOrDefault(Function(v) v <= max)
                If value <> 0 Then VerdrehspielTrackBar.Ranges(0).End = value
            ' Any other orientation value is treated as an error, not ignored.
            Case Else : Throw New UnhandledEnumValueException(regler)
        End Select

        Me.SetVerdrehspielTrackBarLabels()
        Me.OnFilterChange()
    End Sub

    Private Sub VerdrehspielTrackBar_MouseMove(sender As Object, e As MouseEventArgs) Handles VerdrehspielTrackBar.MouseMove
        ' While the thumb is dragged, only the labels follow it; the filter is updated on MouseUp.
        Me.SetVerdrehspielTrackBarLabels()
    End Sub

    Private Sub ÜbersetzungTrackBar_MouseUp(sender As Object, e As MouseEventArgs) Handles ÜbersetzungTrackBar.MouseUp
        Cursor.Current = Cursors.WaitCursor

        Dim trackBarMin As Double
        Dim min As Double
        Dim trackBarMax As Double
        Dim max As Double
        Dim value As Double
        Dim regler As Orientation?

        trackBarMin = Me.FilterManager.Produktfilter.FilterArgs.ÜbersetzungMin
        min = CInt(ÜbersetzungTrackBar.Ranges(0).Start)
        trackBarMax = Me.FilterManager.Produktfilter.FilterArgs.ÜbersetzungMax
        max = CInt(ÜbersetzungTrackBar.Ranges(0).End)

        regler = Me.GetTrackBarRegler(ÜbersetzungTrackBar, trackBarMin, trackBarMax)
        If regler Is Nothing Then Exit Sub

        Select Case regler
            Case Orientation.Left
                ' Works like the backlash bar. With ratios {5, 7, 10} and the left thumb at 6.5,
                ' CInt gives 6 and the thumb moves to 7. With the right thumb at 9.5, CInt gives
                ' 10 and the thumb stays at 10.
                value = Me.FilterManager.Produktfilter.AlleÜbersetzungen(ListSortDirection.Ascending).FirstOrDefault(Function(o) o >= min)
                If value <> 0 Then ÜbersetzungTrackBar.Ranges(0).Start = value
            Case Orientation.Right
                value = Me.FilterManager.Produktfilter.AlleÜbersetzungen(ListSortDirection.Descending).FirstOrDefault(Function(o) o <= max)
                If value <> 0 Then ÜbersetzungTrackBar.Ranges(0).End = value
            Case Else : Throw New UnhandledEnumValueException(regler)
        End Select

        Me.SetÜbersetzungTrackBarLabels()
        Me.OnFilterChange()
    End Sub

    Private Sub ÜbersetzungTrackBar_MouseMove(sender As Object, e As MouseEventArgs) Handles ÜbersetzungTrackBar.MouseMove
        Me.SetÜbersetzungTrackBarLabels()
    End Sub

    Private Sub VerdrehspielTrackBar_TickFormatting(sender As Object, e As Telerik.WinControls.UI.TickFormattingEventArgs) Handles VerdrehspielTrackBar.TickFormatting
        ' Skipped until the constructor has finished, because FilterManager is not yet assigned
        ' during InitializeComponent.
        If Me._formInitialized Then
            ' Tick labels use the range of available options, not the currently chosen filter
            ' bounds, so the scale stays fixed while the thumbs move.
            Dim min As Double = Me.FilterManager.Produktfilter.VerfügbareOptionen.VerdrehspielMin
            Dim max As Double = Me.FilterManager.Produktfilter.VerfügbareOptionen.VerdrehspielMax

            Me.FormatTrackBar(e, min, max, VerdrehspielTrackBar)
        End If
    End Sub

#End Region

End Class
End Namespace
