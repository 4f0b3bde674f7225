' Shows up to six profiles from a calculation core in an XYChart control, laid out for one of four
' call sites: motor, gearbox map, gearbox Woehlerlinien or a time-based default. Callers hand over
' the apps object, the calculation core and the call site through RefreshMessuhr, which enables
' drawing and calls RefreshDataView. RefreshDataView syncs the diagram-count buttons and keeps the
' crosshair position. It then lets DrawSegmentXyChart build axes, stacks and profiles and fetch
' the point arrays, and lets ReScaleXyChart apply unit factors. Toolbar buttons switch between
' mutually exclusive chart modes, and zoom events decide whether panning is allowed.
#Region "Imports"

Option Strict On
Option Explicit On
Option Infer Off

Imports NORROVIO.DriveControl
Imports NORROVIO.Helpers

#End Region 'Imports

Namespace UI.Last.Controls
Public Class MessuhrenGrafik
#Region "Private Properties"

    ''' <summary>
    ''' Read by GetProfilTypeUnit and GetProfilTypeMass through CurrentAppDefaults, so it must be
    ''' set before a profile uses one of their listed parameters. It is also handed to
    ''' LoadVoreinstellungen and to the export dialog.
    ''' </summary>
    Private _NorrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps

    ''' <summary>
    ''' Created once in the constructor and never replaced, so the settings dialog and the export
    ''' dialog work on the same object the chart is drawn from.
    ''' </summary>
    Private ReadOnly _messuhrenChartSettings As Regelstrecke.Messuhren.MessuhrenChartSettings
    ''' <summary>
    ''' Entry k-1 is the button for k diagrams; SetDiagrammAnzahlButtons indexes it with
    ''' DiagrammCount - 1, so DiagrammCount has to stay between 1 and 3.
    ''' </summary>
    Private ReadOnly _diagrammAnzahlButtons As ToolStripButton()
    ''' <summary>
    ''' True after a zoom-in completes and false after zoom-out-all; it enables the move button and
    ''' stops RemoveCrossHair from moving the crosshair while zoomed.
    ''' </summary>
    Private _chartMoveAllowed As Boolean
    ''' <summary>
    ''' Source of the point arrays and of the scale maxima; DrawSegmentXyChart dereferences it
    ''' without a check, so it must be set before drawing is enabled.
    ''' </summary>
    Private _calc As Calc.Core.KalkulationsKern
    ''' <summary>
    ''' X coordinate last reported by CrossHairsMove, used by RemoveCrossHair to put the crosshair
    ''' back after zooming out.
    ''' </summary>
    Private _crosshairsPosition As Double
    ''' <summary>
    ''' Only RefreshMessuhr sets this; until then RefreshDataView returns at once, so loading the
    ''' control alone draws nothing.
    ''' </summary>
    Private _initialized As Boolean
    Private Const StartStoppKennlinieSprachCode As String = "Motor_StartStoppKennlinie"
    Private Const NennkennlinieSprachCode As String = "Motor_Nennkennlinie"

#End Region

#Region "Public Properties"
#End Region

#Region "Shared Fields and Methods"

    ''' <summary>
    ''' Gives the profile whose language code equals alterSprachcode the new code, for both its
    ''' label and its legend, in ProfilType and in ProfileListe separately. Entries that are Nothing
    ''' never match because of the ?. access. SingleOrDefault throws if a list holds more than one
    ''' match, and a list without a match is left unchanged.
    ''' </summary>
    Private Shared Sub SetSprachcodes(ByVal chartFunctionsSettings As Regelstrecke.Messuhren.MessuhrChartSettings, _
                                      ByVal alterSprachcode As String, ByVal neuerSprachcode As String)
        ' Kennlinie auf StartStopp umsprachen
        Dim kp As Regelstrecke.KurvenProfilType = chartFunctionsSettings.ProfilType.SingleOrDefault(Function(s) s?.Sprachcode = alterSprachcode)
        If kp IsNot Nothing Then
            kp.Sprachcode = neuerSprachcode
            kp.SprachcodeLegende = neuerSprachcode
        End If
        kp = chartFunctionsSettings.ProfileListe.SingleOrDefault(Function(s) s?.Sprachcode = alterSprachcode)
        If kp IsNot Nothing Then
            kp.Sprachcode = neuerSprachcode
            kp.SprachcodeLegende = neuerSprachcode
        End If
    End Sub

#End Region

#Region "Events"

    Public Event KomplexeLastGeaendert As EventHandler(Of KomplexeLastGeaendertEventArgs)

#End Region

#Region "Constructors and Destructors"

    ''' <summary>
    ''' The button array can only be built after InitializeComponent, because the designer-created
    ''' buttons are Nothing before it. The language-change handler added here is removed again in
    ''' Me_Disposed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _messuhrenChartSettings = New Regelstrecke.Messuhren.MessuhrenChartSettings
        _diagrammAnzahlButtons = New ToolStripButton() {Diagramme1ToolStripButton, Diagramme2ToolStripButton, Diagramme3ToolStripButton}
        AddHandler Application.SpracheGeändert, AddressOf SetTranslations
    End Sub

#End Region

#Region "Public Methods and Operators"

    ''' <summary>
    ''' Hidden from the designer; setting it does not redraw, so follow it with RefreshMessuhr or
    ''' RefreshDataView.
    ''' </summary>
    <ComponentModel.ReadOnly(True), ComponentModel.Browsable(False)>
    Public Property NorrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
        Get
            Return _NorrovioApps
        End Get
        Set
            _NorrovioApps = Value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the designer; the same instance is passed to the export dialog, and no redraw
    ''' happens on assignment.
    ''' </summary>
    <ComponentModel.ReadOnly(True), ComponentModel.Browsable(False)>
    Public Property KalkulationsKern As NORROVIO.Calc.Core.KalkulationsKern
        Get
            Return _calc
        End Get
        Set
            _calc = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the single settings instance so callers and dialogs can change it in place before a
    ''' redraw.
    ''' </summary>
    <ComponentModel.ReadOnly(True), ComponentModel.Browsable(False)>
    Public ReadOnly Property MessuhrenChartSettings As NORROVIO.DriveControl.Regelstrecke.Messuhren.MessuhrenChartSettings
        Get
            Return _messuhrenChartSettings
        End Get
    End Property

#End Region

#Region "Methods"


    ''' <summary>
    ''' Factor for the Y axis of profile index (1 to 6): the a1 of the calculation unit of the
    ''' profile's Maß divided by the a1 of its display unit. Example: a1 values of 1 and 0.001 give
    ''' a factor of 1000. Profiles measured as Strom, and parameters for which GetProfilTypeMass
    ''' returns Nothing, get 1.0.
    ''' </summary>
    Private ReadOnly Property ProfilScaleFactor(index As Integer) As Double
        Get
            Dim _messUhrNr As Integer = _messuhrenChartSettings.CurrentMessuhrSettings.ProfilType(index).MessuhrNr
            Dim _parameter As Regelstrecke.Messuhren.Messuhrparameter = _messuhrenChartSettings.CurrentMessuhrSettings.ProfilType(index).ParameterID

            Dim _maß As DriveControl.Entities.Maß = GetProfilTypeMass(_parameter, _messUhrNr)
            If _maß IsNot Nothing Then
                If _maß.MassID = DriveControl.Einheiten.Maß.Strom Then
                    ' Assigning the property name and leaving with Exit Property returns 1.0, the
                    ' same as the final Return.
                    ProfilScaleFactor = 1.0
                    Exit Property
                Else
                    Return DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(_maß.MassID).a1 / GetProfilTypeUnit(_parameter, _messUhrNr).a1
                End If
            End If
            Return 1.0
        End Get
    End Property

    ''' <summary>
    ''' Display unit of profile index (1 to 6); DrawSegmentXyChart prints its Einheit as the second
    ''' line of the axis label.
    ''' </summary>
    Private ReadOnly Property ProfilEinheit(index As Integer) As DriveControl.Entities.Einheit
        Get
            Dim _messUhrNr As Integer = _messuhrenChartSettings.CurrentMessuhrSettings.ProfilType(index).MessuhrNr
            Dim _parameter As Regelstrecke.Messuhren.Messuhrparameter = _messuhrenChartSettings.CurrentMessuhrSettings.ProfilType(index).ParameterID
            Return GetProfilTypeUnit(_parameter, _messUhrNr)
        End Get
    End Property

    ''' <summary>
    ''' The dialog edits the shared settings object directly, so the chart is redrawn after it
    ''' closes whatever the dialog result was.
    ''' </summary>
    Private Sub tsbSettings_Click(sender As Object, e As EventArgs) Handles tsbSettings.Click
        Using settingsform As New MessuhrenGrafikSettings
            settingsform.XyChartForm = Me
            settingsform.ChartSettings = _messuhrenChartSettings
            settingsform.ShowDialog(Me)
        End Using
        RefreshDataView()
    End Sub

    ''' <summary>
    ''' RefreshDataView re-checks this button and unchecks the others through
    ''' SetDiagrammAnzahlButtons before DrawSegmentXyChart builds the stacks for the new count.
    ''' </summary>
    Private Sub Diagramme1ToolStripButton_Click(sender As Object, e As EventArgs) Handles Diagramme1ToolStripButton.Click
        _messuhrenChartSettings.CurrentMessuhrSettings.DiagrammCount = 1
        RefreshDataView()
    End Sub

    Private Sub Diagramme2ToolStripButton_Click(sender As Object, e As EventArgs) Handles Diagramme2ToolStripButton.Click
        _messuhrenChartSettings.CurrentMessuhrSettings.DiagrammCount = 2
        RefreshDataView()
    End Sub

    Private Sub Diagramme3ToolStripButton_Click(sender As Object, e As EventArgs) Handles Diagramme3ToolStripButton.Click
        _messuhrenChartSettings.CurrentMessuhrSettings.DiagrammCount = 3
        RefreshDataView()
    End Sub

    ''' <summary>
    ''' Crosshair, zoom, move and delta crosshair are exclusive, so the others are unchecked before
    ''' this one toggles. Zoom has just been unchecked, so when the crosshair turns on in an
    ''' unzoomed chart, RemoveCrossHair puts it back at the last saved X. In every other case the
    ''' vertical line is shown.
    ''' </summary>
    Private Sub tsbCrosshair_Click(sender As Object, e As EventArgs) Handles tsbCrosshair.Click
        tsbMove.Checked = False
        tsbZoomIn.Checked = False
        tsbDeltaCross.Checked = False
        tsbCrosshair.Checked = Not tsbCrosshair.Checked
        XyChartMU.SetCrosshairsMode(tsbCrosshair.Checked)
        If tsbCrosshair.Checked And (Not _chartMoveAllowed) Then
            RemoveCrossHair()
        Else
            XyChartMU.Crosshairs.VerticalVisible = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other mode buttons this one always sets itself checked instead of toggling; a
    ''' completed zoom then raises ZoomInComplete, which enables moving.
    ''' </summary>
    Private Sub tsbZoomIn_Click(sender As Object, e As EventArgs) Handles tsbZoomIn.Click
        tsbMove.Checked = False
        tsbCrosshair.Checked = False
        tsbDeltaCross.Checked = False
        tsbZoomIn.Checked = True
        XyChartMU.SetZoomMode(tsbZoomIn.Checked)
    End Sub

    ''' <summary>
    ''' Resets every zoom level and then re-applies the current crosshair state; the
    ''' ZoomOutAllComplete event that follows disables and unchecks move.
    ''' </summary>
    Private Sub tsbZoomOut_Click(sender As Object, e As EventArgs) Handles tsbZoomOut.Click
        tsbZoomIn.Checked = False
        XyChartMU.SetZoomOutAll()
        XyChartMU.SetCrosshairsMode(tsbCrosshair.Checked)
    End Sub

    Private Sub tsbMove_Click(sender As Object, e As EventArgs) Handles tsbMove.Click
        tsbZoomIn.Checked = False
        tsbCrosshair.Checked = False
        tsbDeltaCross.Checked = False
        tsbMove.Checked = Not tsbMove.Checked
        XyChartMU.SetPanMode(tsbMove.Checked)
    End Sub

    ''' <summary>
    ''' Panning only makes sense in a zoomed chart, so the move button becomes available once a zoom
    ''' finishes.
    ''' </summary>
    Private Sub XyChart_ZoomInComplete() Handles XyChartMU.ZoomInComplete
        _chartMoveAllowed = True
        tsbMove.Enabled = _chartMoveAllowed
    End Sub

    ''' <summary>
    ''' Back at full range nothing is left to pan, so move is disabled and unchecked.
    ''' </summary>
    Private Sub XyChart_ZoomOutAllComplete() Handles XyChartMU.ZoomOutAllComplete
        _chartMoveAllowed = False
        tsbMove.Enabled = _chartMoveAllowed
        tsbMove.Checked = False
    End Sub

    ''' <summary>
    ''' The export button is only visible for the time-based call site. The dialog opens only when
    ''' the AppLast total time is not zero, and KalkulationsKern must be set because it is read
    ''' before that check.
    ''' </summary>
    Private Sub tsbExport_Click(sender As Object, e As EventArgs) Handles tsbExport.Click
        Cursor.Current = Cursors.WaitCursor
        Using dlg As MessuhrenGrafikExcelExport = New MessuhrenGrafikExcelExport
            dlg.KalkulationsKern = KalkulationsKern
            dlg.ChartSettings = MessuhrenChartSettings
            dlg.NORROVIOApps = NorrovioApps
            If dlg.KalkulationsKern.Regelstrecke.AppLast.GesamtZeit <> 0 Then
                dlg.ShowDialog(Me)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same exclusive-mode pattern as the crosshair button; RefreshDataView restores this mode on
    ''' every redraw while it stays checked.
    ''' </summary>
    Private Sub tsbDeltaCross_Click(sender As Object, e As EventArgs) Handles tsbDeltaCross.Click
        tsbMove.Checked = False
        tsbZoomIn.Checked = False
        tsbCrosshair.Checked = False
        tsbDeltaCross.Checked = Not tsbDeltaCross.Checked
        XyChartMU.SetDeltaCrosshairsMode(tsbDeltaCross.Checked)
    End Sub

    ''' <summary>
    ''' Design time is detected both through DesignMode and through LicenseManager, because
    ''' DesignMode alone can be False for nested controls. Presets are loaded for the app type, or
    ''' for Nothing when no apps object is set. The call-site title set afterwards overrides the
    ''' generic title from SetTranslations. A later language change runs SetTranslations again and
    ''' brings the generic title back.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        If DesignMode Or (ComponentModel.LicenseManager.UsageMode = ComponentModel.LicenseUsageMode.Designtime) Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        _messuhrenChartSettings.LoadVoreinstellungen(Main.gApp.DataFactory, NorrovioApps?.AppType)
        SetBackColor()
        SetTranslations()

        Select Case MessuhrenChartSettings.CurrentMessuhrOrt
            Case Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.Motor
                Me.Text = Main.gApp.Language.Text("Regelstrecke_Motor")
            Case Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeKennfeld
                Me.Text = Main.gApp.Language.Text("Regelstrecke_GetriebeKennfeld")
            Case Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeWoehlerlinien
                Me.Text = Main.gApp.Language.Text("Regelstrecke_GetriebeWoehlerlinien")
            Case Else
                Me.Text = Main.gApp.Language.Text(_messuhrenChartSettings.CurrentMessuhrSettings.Sprachcode)
        End Select
        ' Label Profil 1 auschalten
        XyChartMU.Profile(0).Label = " "
        ' Toolbar ausblenden
        XyChartMU.Toolbar.Visible = False
        tsbMove.Enabled = _chartMoveAllowed
        tsbMove.Checked = False
        Me.Visible = True

        ' Draws only if RefreshMessuhr has already run; otherwise the first drawing happens on
        ' that call.
        RefreshDataView()
        XyChartMU.LicenseKey = "YOUR_XYCHART_LICENSE_KEY"
        XyChartMU.Refresh()

        ToolStripHelper.ScaleToolStrip(tstMain)
    End Sub

    ''' <summary>
    ''' Removes the handler added in the constructor.
    ''' </summary>
    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
    End Sub

    ''' <summary>
    ''' Main entry for callers. Passing Nothing as aufrufsort keeps the current call site. The first
    ''' call sets _initialized, which RefreshDataView requires, and every call redraws with the
    ''' given core.
    ''' </summary>
    Public Sub RefreshMessuhr(norrovioApps As Regelstrecke.Last.Einstellungen.NORROVIOApps, kalkulationskern As Calc.Core.KalkulationsKern, aufrufsort As Regelstrecke.Messuhren.MessuhrGrafikAufrufsort?)
        Me.NorrovioApps = norrovioApps
        Me.KalkulationsKern = kalkulationskern
        If aufrufsort IsNot Nothing Then
            MessuhrenChartSettings.CurrentMessuhrOrt = aufrufsort.Value
        End If
        Me._initialized = True
        RefreshDataView()
    End Sub

    ''' <summary>
    ''' Exactly one of the three diagram-count buttons ends up checked. A DiagrammCount outside 1 to
    ''' 3 makes the array index fail.
    ''' </summary>
    Private Sub SetDiagrammAnzahlButtons()
        Dim activeButton As ToolStripButton = _diagrammAnzahlButtons(MessuhrenChartSettings.CurrentMessuhrSettings.DiagrammCount - 1)
        activeButton.Checked = True
        Dim inactiveButtons As List(Of ToolStripButton) = _diagrammAnzahlButtons.Except(New ToolStripButton() {activeButton}).ToList
        inactiveButtons.ForEach(Sub(b As ToolStripButton) b.Checked = False)
    End Sub

    ''' <summary>
    ''' Fills the form, the chart gradient (start and end colours equal, so solid) and the split
    ''' container with white. The chart toolbar is docked at the bottom here, but Load hides it
    ''' right after this call.
    ''' </summary>
    Private Sub SetBackColor()
        Dim back As Color = Color.White
        Me.BackColor = back
        Dim xy As XYChartNet.XYChartNETCtl = XyChartMU
        With xy
            .Gradient.GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.SECONDARY  'Dialog background is solid secondary color
            .Gradient.StartColor = back
            .Gradient.EndColor = back
            .Gradient.Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.VERTICAL
            ' ToolBar
            .Toolbar.Visible = True
            .Toolbar.BackColor = back
            .Toolbar.Dock = XYChartNet.XYChartNETCtl.PositionOptions.BOTTOM
            .Refresh()
            SplitContainer1.BackColor = back
        End With
    End Sub

    ''' <summary>
    ''' Matches the signature of the language-change event and forwards to the parameterless
    ''' overload.
    ''' </summary>
    Private Sub SetTranslations(sender As Object, e As NORROVIO.[Lib].EventArgs.SpracheGeändertEventArgs)
        SetTranslations()
    End Sub

    ''' <summary>
    ''' Sets the generic form title and the toolbar tooltips in the current language.
    ''' </summary>
    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("norrovio_frmLastSegment")
        tsbExport.ToolTipText = Main.gApp.Language.Text("norrovio_LPExportExcel", "Export nach Excel")
        tsbPrintSettings.ToolTipText = Main.gApp.Language.Text("norrovio_DruckEinst", "Druckeinstellungen")
        tsbPrintPreview.ToolTipText = Main.gApp.Language.Text("norrovio_DruckVorschau", "Druckvorschau")
        tsbPrint.ToolTipText = Main.gApp.Language.Text("norrovio_Drucken", "Drucken")
        tsbCrosshair.ToolTipText = Main.gApp.Language.Text("norrovio_Fadenkreuz", "Fadenkreuz")
        tsbDeltaCross.ToolTipText = Main.gApp.Language.Text("norrovio_DeltaFadenkreuz")
        tsbZoomIn.ToolTipText = Main.gApp.Language.Text("norrovio_ZoomEin", "Zoom einschalten")
        tsbZoomOut.ToolTipText = Main.gApp.Language.Text("norrovio_ZoomOriginal", "Originalgröße")
        tsbMove.ToolTipText = Main.gApp.Language.Text("norrovio_Verschieben", "Verschieben")
        Diagramme1ToolStripButton.ToolTipText = Main.gApp.Language.Text("norrovio_EinDiagramm", "Ein Diagramm")
        Diagramme2ToolStripButton.ToolTipText = Main.gApp.Language.Text("norrovio_ZweiDiagramme", "Zwei Diagramme")
        tsbSettings.ToolTipText = Main.gApp.Language.Text("norrovio_DiagrammOpt", "Diagrammoptionen")
    End Sub

''' <summary>
''' Called after every settings change. The crosshair coordinates are read before drawing because
''' DrawSegmentXyChart redraws the crosshairs and reloads the data. ReScaleXyChart runs after
''' drawing so its unit factors and visibility replace the values the draw step set.
''' </summary>
Public Sub RefreshDataView()
        'skip if not initialized
        If Not _initialized Then Exit Sub
        ' Diagrammanzahl aktualisieren
        SetDiagrammAnzahlButtons()
        Dim pXCoordinate As Double
        Dim pYCoordinate As Double
        ' Aktuelle CrosshairPosition aufzeichnen
        If tsbCrosshair.Checked Then
            ' Comparing a numeric value with Nothing compares it with zero, so a zero coordinate
            ' leaves the saved value at 0.
            If XyChartMU.XCoordinate(0) <> Nothing Then pXCoordinate = CDbl(XyChartMU.XCoordinate(0))
            If XyChartMU.YCoordinate(0) <> Nothing Then pYCoordinate = CDbl(XyChartMU.YCoordinate(0))
        End If
        ' Beweg.Profil zeichnen
        DrawSegmentXyChart(XyChartMU)
        'X- und Y-Scale skalieren
        ReScaleXyChart(XyChartMU)

        XyChartMU.LogEvent.DisplayErrorMsg = False

        ' On the first redraw neither mode is checked, so the chart always starts in crosshair
        ' mode at the origin. A later redraw puts an active crosshair back at its saved point, or
        ' re-enables delta mode.
        If (Not tsbCrosshair.Checked) And (Not tsbDeltaCross.Checked) Then
            ' Wenn keines der beiden Fadenkreuze aktiviert ist; Fadenkreuz einstellen
            tsbCrosshair.Checked = True
            XyChartMU.SetCrosshairsMode(True)
            XyChartMU.SetCrosshairsPosition(0, 0, 0, 0)
        ElseIf tsbCrosshair.Checked Then
            ' Bestehendes Fadenkreuz wieder einstellen
            XyChartMU.SetCrosshairsMode(True)
            XyChartMU.SetCrosshairsPosition(pXCoordinate, pYCoordinate, 0, 0)
            ' A saved X of 0 hides the vertical line until CrossHairsMove or PlotClick shows it
            ' again.
            If pXCoordinate = 0 Then XyChartMU.Crosshairs.VerticalVisible = False
        Else
            XyChartMU.SetDeltaCrosshairsMode(True)
        End If

        XyChartMU.Refresh()
    End Sub


    ''' <summary>
    ''' Entfernt das Fadenkreuz, nach einem AusZoomVorgang
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveCrossHair()
        ' Works only when the chart is neither zoomed nor in zoom mode. It uses the X saved by
        ' CrossHairsMove and a Y of 0.
        If (Not tsbZoomIn.Checked) And (Not _chartMoveAllowed) Then
            'Nach ausgezoomt - nicht gezoomt
            tsbCrosshair.Checked = True
            XyChartMU.SetCrosshairsMode(True)
            'Puffern
            XyChartMU.SetCrosshairsPosition(_crosshairsPosition, 0, 0, 0)
        End If
    End Sub


    ''' <summary>
    ''' Builds the whole chart: one X scale and six profiles, profile i on Y scale i. Settings are
    ''' indexed 1 to 6 while chart axes and profiles use 0 to 5, hence the i - 1 throughout. The
    ''' layout follows DiagrammCount and the labels and maxima follow the call site. The point data
    ''' comes from the calculation core, and numberofpoints(i) is the sample count of profile i.
    ''' </summary>
    Private Sub DrawSegmentXyChart(xyChart As XYChartNet.XYChartNETCtl)
        'Definitionen
        Dim numberofpoints() As Integer = Nothing 'Anzahl Punkte
        Dim arraydata(,) As Double = Nothing
        Dim pYSeriesname(4) As String

        Dim chartFunctionsSettings As Regelstrecke.Messuhren.MessuhrenChartSettings = _messuhrenChartSettings
        Dim currentMessuhrSettings As Regelstrecke.Messuhren.MessuhrChartSettings = _messuhrenChartSettings.CurrentMessuhrSettings

        'crosshairs bleibt
        XYChartKomplexeLastHelper.RedrawCrosshairs(xyChart, chartFunctionsSettings.CrosshairColor, chartFunctionsSettings.CrosshairLineWidth)

        With xyChart

            ' All six profiles and Y scales always exist; profiles that are not wanted are only
            ' made invisible.
            .NumProfiles = 6
            .NumXScales = 1
            .NumYScales = 6

            ' Chart Title
            .Title.Label = ""

            ' Chart Border
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
            .Plot.Border.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.LINE_1

            ' Export is offered only for the time-based call site; the motor and both gearbox
            ' views hide it.
            tsbExport.Visible = chartFunctionsSettings.CurrentMessuhrOrt <> Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.Motor AndAlso
                                chartFunctionsSettings.CurrentMessuhrOrt <> Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeKennfeld AndAlso
                                chartFunctionsSettings.CurrentMessuhrOrt <> Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeWoehlerlinien

            .Plot.Border.LineColor = Color.LightGray

            With .XAxis(0)  'x-scales()

                .Grid.LineColor = Color.LightGray

                With .Scale  'x-scales(0).Scale

                    .ScaleType = XYChartNet.XYChartNETCtl.ScaleTypes.LINEAR
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.AUTO
                    .NumericFormat = "(Auto)"
                    ' Interval 0 leaves tick spacing to the automatic mode; the Woehlerlinien view
                    ' later changes this axis to logarithmic with manual limits.
                    .ScaleInterval = 0

                    .Visible = True

                    'X-Achsenbeschriftung nach Funktionsart
                    Select Case chartFunctionsSettings.CurrentMessuhrOrt
                        ' Motor shows speed, the gearbox map shows input speed, and Woehlerlinien
                        ' shows load cycles without a unit because that axis is logarithmic. Any
                        ' other call site shows time in the configured unit.
                        Case Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.Motor
                            .Label = String.Format("{0} ({1})", Main.gApp.Language.Text("Maß_Drehzahl", "Drehzahl"),
                                Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Drehzahl).Einheit)
                        Case Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeKennfeld
                            .Label = String.Format("{0} ({1})", Main.gApp.Language.Text("Maß_Antriebsdrehzahl", "Antriebsdrehzahl"),
                                Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Drehzahl).Einheit)
                        Case Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeWoehlerlinien
                            .Label = String.Format("{0}", Main.gApp.Language.Text("Maß_LastwechselBauteil", "Lastwechsel Bauteil"))
                        Case Else
                            .Label = String.Format("{0} ({1})", Main.gApp.Language.Text("Maß_Zeit", "Zeit"),
                                Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Zeit).Einheit)
                    End Select

                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.AUTO
                End With
            End With

            ' Each Y scale takes the colour of its profile so a scale can be matched to its curve,
            ' and its visibility follows the profile's visibility flag.
            For i As Integer = 1 To 6
                xyChart.YAxis(i - 1).Grid.LineColor = Color.LightGray
                With .YAxis(i - 1)
                    .Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEOFF
                    With .Scale
                        .Visible = currentMessuhrSettings.ProfilVisible(i)
                        .Label = ""
                        .LabelColor = currentMessuhrSettings.LineColor(i)
                        .TicksColor = currentMessuhrSettings.LineColor(i)
                        ' Mode und Skalierung spezifisch für Y-Achse
                        .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.AUTO
                    End With
                End With
            Next

            ' With one diagram all scales overlay, and only the first visible profile's axis draws
            ' a grid, so there is one grid. Two diagrams split into stacks of three scales each,
            ' or two each when exactly four scales are visible. Example: visible profiles 1, 2, 4
            ' and 5 count 4, so the stacks hold two scales each and the grids go on axes 0 and 3.
            Select Case currentMessuhrSettings.DiagrammCount
                Case 1 ' Ein Grafik
                    .YStacking = False
                    For i As Integer = 0 To 5
                        .YAxis(0).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEOFF
                    Next
                    For i As Integer = 1 To 6
                        If currentMessuhrSettings.ProfilVisible(i) Then
                            .YAxis(i - 1).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                            Exit For
                        End If
                    Next

                Case 2 ' Zwei Grafiken
                    .YStacking = True
                    .NumYStacks = 2
                    .YStack(0).HeightPercentage = 50
                    .YStack(1).HeightPercentage = 50
                    .YStack(0).NumYScales = 3
                    .YStack(1).NumYScales = 3
                    ' Grid bei allen ausschalten
                    For i As Integer = 0 To 5
                        .YAxis(0).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEOFF
                    Next

                    Dim ySkalenOhneNP As Integer = 0
                    For i As Integer = 1 To 6
                        If .YAxis(i - 1).Scale.Visible Then ySkalenOhneNP += 1
                    Next

                    If ySkalenOhneNP = 4 Then
                        .YStack(0).NumYScales = 2
                        .YStack(1).NumYScales = 2
                        ' oberer Stack
                        For i As Integer = 1 To 2
                            If currentMessuhrSettings.ProfilVisible(i) Then
                                .YAxis(i - 1).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                                Exit For
                            End If
                        Next

                        ' unterer Stack
                        For i As Integer = 3 To 4
                            If currentMessuhrSettings.ProfilVisible(i) Then
                                .YAxis(i - 1).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                                Exit For
                            End If
                        Next
                    Else

                        For i As Integer = 1 To 3
                            If currentMessuhrSettings.ProfilVisible(i) Then
                                .YAxis(i - 1).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                                Exit For
                            End If
                        Next

                        For i As Integer = 4 To 6
                            If currentMessuhrSettings.ProfilVisible(i) Then
                                .YAxis(i - 1).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                                Exit For
                            End If
                        Next
                    End If

                ' Heights 33.33, 33.33 and 33.34 add up to 100. On the gearbox map with five
                ' visible scales the top stack takes three scales and the second two. Grids go to
                ' the first visible profile of each pair 1-2, 3-4 and 5-6.
                Case 3 ' Drei Grafiken
                    .YStacking = True
                    .NumYStacks = 3
                    .YStack(0).HeightPercentage = 33.33
                    .YStack(1).HeightPercentage = 33.33
                    .YStack(2).HeightPercentage = 33.34
                    .YStack(0).NumYScales = 2
                    .YStack(1).NumYScales = 2
                    .YStack(2).NumYScales = 2
                    ' Grid bei allen ausschalten
                    For i As Integer = 0 To 5
                        .YAxis(0).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEOFF
                    Next

                    Dim ySkalenOhneNP As Integer = 0
                    For i As Integer = 1 To 6
                        If .YAxis(i - 1).Scale.Visible Then ySkalenOhneNP += 1
                    Next

                    If ySkalenOhneNP = 5 AndAlso MessuhrenChartSettings.CurrentMessuhrOrt = Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeKennfeld Then
                        .YStack(0).NumYScales = 3
                        .YStack(1).NumYScales = 2
                    End If

                    For i As Integer = 1 To 2
                        If currentMessuhrSettings.ProfilVisible(i) Then
                            .YAxis(i - 1).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                            Exit For
                        End If
                    Next

                    For i As Integer = 3 To 4
                        If currentMessuhrSettings.ProfilVisible(i) Then
                            .YAxis(i - 1).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                            Exit For
                        End If
                    Next

                    For i As Integer = 5 To 6
                        If currentMessuhrSettings.ProfilVisible(i) Then
                            .YAxis(i - 1).Grid.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                            Exit For
                        End If
                    Next

            End Select

            'Profiles
            For i As Integer = 1 To 6

                ' The line width stored in the settings is cast straight to the chart's
                ' WidthOptions enum. Markers are off here and are switched on later only for the
                ' Dauerkennlinie and GetriebeZyklus profiles.
                With .Profile(i - 1)
                    .XScale = 0
                    .YScale = i - 1
                    .Label = " "
                    .LineColor = currentMessuhrSettings.LineColor(i)
                    .LineWidth = CType(currentMessuhrSettings.LineWidth(i), XYChartNet.XYChartNETCtl.WidthOptions)
                    .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEOFF
                    .Visible = currentMessuhrSettings.ProfilVisible(i)
                End With
            Next

            ' Arraydaten erstellen
            If IstMotorGrafik() Then

                ' NumYScales is 6 at this point, so all six axes get a two-line label: translated
                ' legend, line break, display unit. For the Nennkenlinie profile the legend
                ' becomes a short code that depends on whether the motor is a Schrittmotor. A
                ' motor call site without Kennlinienauslegung falls through to the last branch.
                For i As Integer = 1 To xyChart.NumYScales
                    Dim sprachcodeLegende As String = currentMessuhrSettings.ProfilType(i).SprachcodeLegende

                    ' Für Scalenbeschriftung
                    If currentMessuhrSettings.ProfilType(i).ParameterID = Regelstrecke.Messuhren.Messuhrparameter.Nennkenlinie Then
                        If _calc.Regelstrecke.Motor.Motortyp = NORROVIO.DriveControl.Motortyp.Schrittmotor Then
                            sprachcodeLegende = "Motor_Nennkennlinie_Schritt_short"
                        Else
                            sprachcodeLegende = "Motor_Nennkennlinie_Servo_short"
                        End If

                    End If
                    xyChart.YAxis(i - 1).Scale.Label = String.Format("{0}{1}{2}", Main.gApp.Language.Text(sprachcodeLegende), vbNewLine, Me.ProfilEinheit(i).Einheit)
                Next
                _calc.CreateMessuhrenGrafikPunkteArray(chartFunctionsSettings, numberofpoints, arraydata)

            ElseIf IstGetriebeGrafik() Then
                ' Bei Kraefteverlauf und Reibmomentverlauf
                For i As Integer = 1 To xyChart.NumYScales
                    xyChart.YAxis(i - 1).Scale.Label = String.Format("{0}{1}{2}", Main.gApp.Language.Text(currentMessuhrSettings.ProfilType(i).SprachcodeLegende), vbNewLine, ProfilEinheit(i).Einheit)
                Next
                ' The gearbox map takes its points from a separate core method; the labels are
                ' built the same way as in the default branch.
                _calc.CreateGetriebKennfeldGrafikPunkteArray(chartFunctionsSettings, numberofpoints, arraydata)
            Else
                For i As Integer = 1 To xyChart.NumYScales
                    xyChart.YAxis(i - 1).Scale.Label = String.Format("{0}{1}{2}", Main.gApp.Language.Text(currentMessuhrSettings.ProfilType(i).SprachcodeLegende), vbNewLine, ProfilEinheit(i).Einheit)
                Next
                _calc.CreateMessuhrenGrafikPunkteArray(chartFunctionsSettings, numberofpoints, arraydata)
            End If


            ' Resets the first two axis factors; ReScaleXyChart later sets the factor of every
            ' profile it redraws.
            .YAxis(0).Scale.ScaleFactor = 1
            .YAxis(1).Scale.ScaleFactor = 1

            ' Bezifferung der Kennlinien
            For i As Integer = 0 To 5

                ' Resets every profile to a solid line so the dashed Woehlerlinien styles do not
                ' stay after switching call sites.
                xyChart.Profile(i).LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.DEFAULT

            Next


            'Temperaturverlauf motor
            If IstMotorGrafik() Then

                ' Every axis gets the same manual maximum so the overlaid torque curves share one
                ' range. That maximum is 110% of the MaxKurve torque peak, or 110% of m_TMmax(5)
                ' when that value is larger. Example: peak 10 and m_TMmax(5) 12 give 13.2, while a
                ' value of 8 gives 11. Dauerkennlinie points get tiny circles filled with the
                ' colour of profile 3.
                For i As Integer = 1 To xyChart.NumYScales
                    Dim tscale As XYChartNet.XYChartNETCtl.C_YScale = xyChart.YAxis(i - 1).Scale
                    If _calc.MotorRechner.MaxKurve IsNot Nothing Then
                        tscale.ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.MANUAL
                        tscale.ScaleManualMax = _calc.MotorRechner.MaxKurve.T.Max + _calc.MotorRechner.MaxKurve.T.Max * 0.1
                    End If
                    If _calc.MotorRechner.MaxKurve IsNot Nothing AndAlso _calc.m_TMmax(5) > _calc.MotorRechner.MaxKurve.T.Max Then
                        tscale.ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.MANUAL
                        tscale.ScaleManualMax = 1.1 * _calc.m_TMmax(5)
                    End If
                    'wenn eine der Temperaturkennlinien
                    If currentMessuhrSettings.ProfilType(i).ParameterID = Regelstrecke.Messuhren.Messuhrparameter.Dauerkennlinie Then
                        xyChart.Profile(i - 1).MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                        xyChart.Profile(i - 1).MarkerStyle = XYChartNet.XYChartNETCtl.MarkerStyleOptions.CircleTiny
                        xyChart.Profile(i - 1).MarkerFillColor = _messuhrenChartSettings.CurrentMessuhrSettings.LineColor(3)
                        xyChart.Profile(i - 1).MarkerSize = 5
                    End If
                Next


            ElseIf IstGetriebeGrafik() Then

                ' Every axis gets a manual maximum of 110% of the largest gearbox map or
                ' operating-point torque. Example: a largest value of 50 gives 55, and the
                ' fallback of 100 without a Getriebe gives 110. GetriebeZyklus markers use the
                ' colour of profile 5.
                For i As Integer = 1 To xyChart.NumYScales
                    Dim tscale As XYChartNet.XYChartNETCtl.C_YScale = xyChart.YAxis(i - 1).Scale
                    tscale.ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.MANUAL
                    tscale.ScaleManualMax = GetGetriebeKennfeldYScaleMaximum() * 1.1
                    'wenn eine der Temperaturkennlinien
                    If currentMessuhrSettings.ProfilType(i).ParameterID = Regelstrecke.Messuhren.Messuhrparameter.GetriebeZyklus Then
                        xyChart.Profile(i - 1).MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEON
                        xyChart.Profile(i - 1).MarkerStyle = XYChartNet.XYChartNETCtl.MarkerStyleOptions.CircleTiny
                        xyChart.Profile(i - 1).MarkerFillColor = _messuhrenChartSettings.CurrentMessuhrSettings.LineColor(5)
                        xyChart.Profile(i - 1).MarkerSize = 5
                    End If
                Next

            ElseIf IstGetriebeWoehlerlinien() Then
                ' Load cycles span several decades, so the X axis is logarithmic with one tick per
                ' decade and scientific labels. The range runs from the smallest Woehlerlinie key
                ' to 130% of the largest key or load sum. Example: 1E+03 to 1E+07 becomes 1E+03 to
                ' 1.3E+07. The Y axes run from 0 to 110% of the largest torque.
                With xyChart.XAxis(0).Scale
                    .ScaleType = XYChartNet.XYChartNETCtl.ScaleTypes.LOGARITHMIC
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.MANUAL
                    .ScaleManualMin = GetGetriebeWoehlerlinienXScaleMinimum()
                    .ScaleManualMax = GetGetriebeWoehlerlinienXScaleMaximum() + GetGetriebeWoehlerlinienXScaleMaximum() * 0.3
                    .ScaleInterval = 1
                    .NumericFormat = "0.0E+00"

                End With

                Dim yscalemax As Double = GetGetriebeWoehlerlinienYScaleMaximum()
                For i As Integer = 1 To xyChart.NumYScales
                    Dim tscale As XYChartNet.XYChartNETCtl.C_YScale = xyChart.YAxis(i - 1).Scale
                    tscale.ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.MANUAL
                    tscale.ScaleManualMin = 0
                    tscale.ScaleManualMax = yscalemax + yscalemax * 0.1
                Next

                ' Fliessgutwoehlerlinie Dash-Style
                xyChart.Profile(1).LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.DASHED
                ' The second, fourth and sixth profiles are drawn dashed to set them apart from
                ' the solid curves they are paired with.
                xyChart.Profile(3).LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.DASHED
                xyChart.Profile(5).LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.DASHED
            Else
                ' The time-based view keeps automatic Y scaling; only the second axis is set again
                ' here.
                xyChart.YAxis(1).Scale.ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.AUTO
            End If


            ' Only the first profile's sample count decides whether data is shown. When it is zero
            ' the chart is cleared instead of keeping old curves.
            If numberofpoints(0) > 0 Then
                'Arrays aufbereiten
                For i As Integer = 0 To 5
                    .Profile(i).NumSamples = numberofpoints(i)
                Next
                .ChartData = arraydata
            Else
                .ClearChartData()
            End If

            .Refresh()

        End With
    End Sub

#Region "maximum calculations"
    ''' <summary>
    ''' Smallest load-cycle key over all stages' Woehlerlinien, or 0 when no stage exists.
    ''' </summary>
    Private Function GetGetriebeWoehlerlinienXScaleMinimum() As Double
        If _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Count = 0 Then
            Return 0
        End If
        Return _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Values.Min(Function(s) s.Woehlerlinie.Datenpunkte.Keys.Min)
    End Function

    ''' <summary>
    ''' Largest of the map's modified T2Max, T2Z and T2D values and the operating points' Tp, so
    ''' every curve fits under one shared maximum; 100 when no Getriebe is set.
    ''' </summary>
    Private Function GetGetriebeKennfeldYScaleMaximum() As Double

        If _calc.DrehmomentRechner.Getriebe Is Nothing Then Return 100

        Dim maxT2max As Double = _calc.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.Datenpunkte.Max(Function(d) d.T2Max_mod)
        Dim maxT2z As Double = _calc.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.Datenpunkte.Max(Function(d) d.T2Z_mod)
        Dim maxT2d As Double = _calc.DrehmomentRechner.DrehmomentGetriebe.Kennfeld.Datenpunkte.Max(Function(d) d.T2D_mod)
        Dim maxtp As Double = _calc.DrehmomentRechner.Zeitpunkte.Max(Function(d) d.Tp)

        Return (New Double() {maxT2max, maxT2z, maxT2d, maxtp}).Max()
    End Function

    ''' <summary>
    ''' Largest Woehlerlinie key or load-cycle sum over all stages, whichever is larger. The Where
    ''' clause leaves out stages with an empty load collective so Max never runs on an empty list.
    ''' Returns 100 when no stage exists.
    ''' </summary>
    Private Function GetGetriebeWoehlerlinienXScaleMaximum() As Double
        If _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Count = 0 Then Return 100
        Dim result As Double = _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Values.Max(Function(s) s.Woehlerlinie.Datenpunkte.Keys.Max)
        Dim suchlast As Double = 0
        If _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Values.Any(Function(s) s.Auslastungskollektiv.Any) Then
            suchlast = _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Values.Where(Function(s) s.Auslastungskollektiv.Any).Max(Function(s) s.Auslastungskollektiv.Max(Function(a) a.SumLW))
        End If

        Return Math.Max(result, suchlast)
    End Function

    ''' <summary>
    ''' Same pattern as the X maximum, but over the Woehlerlinie values and the collectives' torque
    ''' T instead of the keys and cycle sums.
    ''' </summary>
    Private Function GetGetriebeWoehlerlinienYScaleMaximum() As Double
        'wenn noch keine stufen definiert sind
        If _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Count = 0 Then Return 100

        Dim maxWoehlerLinienKennwert As Double = _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Values.Max(Function(s) s.Woehlerlinie.Datenpunkte.Values.Max)
        Dim maxSuchlastKennwert As Double = 0.0
        If _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Values.Any(Function(s) s.Auslastungskollektiv.Any) Then
            maxSuchlastKennwert = _calc.DrehmomentRechner.DrehmomentGetriebe.Stufen.Values.Where(Function(s) s.Auslastungskollektiv.Any).Max(Function(s) s.Auslastungskollektiv.Max(Function(a) a.T))
        End If

        Return Math.Max(maxWoehlerLinienKennwert, maxSuchlastKennwert)
    End Function

#End Region
    ''' <summary>
    ''' True only at the motor call site with Kennlinienauslegung. When Motor is Nothing the ?.
    ''' access yields Nothing, which both the If tests and GetValueOrDefault treat as False.
    ''' </summary>
    Private Function IstMotorGrafik() As Boolean?
        'Grafik soll an Motor angezeigt werden
        Return If(_messuhrenChartSettings.CurrentMessuhrOrt = Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.Motor, _calc.Regelstrecke.Motor?.Motorauslegung = NORROVIO.DriveControl.Motorauslegung.Kennlinienauslegung, False)
    End Function

    Private Function IstGetriebeGrafik() As Boolean
        Return _messuhrenChartSettings.CurrentMessuhrOrt = Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeKennfeld
    End Function

    Private Function IstGetriebeWoehlerlinien() As Boolean
        Return _messuhrenChartSettings.CurrentMessuhrOrt = Regelstrecke.Messuhren.MessuhrGrafikAufrufsort.GetriebeWoehlerlinien
    End Function

    ''' <summary>
    ''' In the motor, gearbox map and Woehlerlinien views every profile counts, so ReScaleXyChart
    ''' resets all six axes there; in the default view only visible profiles are rescaled.
    ''' </summary>
    Private Function ChartNeuZeichnen(chartFunctionsSettings As Regelstrecke.Messuhren.MessuhrChartSettings, index As Integer) As Boolean
        'Wenn Profil sichtbar oder bei Istmotorgrafik oder Isgetriebegrafik True
        Return chartFunctionsSettings.ProfilVisible(index) OrElse IstMotorGrafik().GetValueOrDefault() OrElse IstGetriebeGrafik() OrElse IstGetriebeWoehlerlinien()
    End Function

    ''' <summary>
    ''' The X factor is the calculation time unit's a1 divided by the configured time unit's a1 and
    ''' is set for every call site. Example: a1 values of 1 and 0.001 give 1000. Y factors and
    ''' visibility come from ProfilScaleFactor and the settings.
    ''' </summary>
    Private Sub ReScaleXyChart(xychart As XYChartNet.XYChartNETCtl)
        ' X, Y1-6 Achse Skalierung aktualisieren

        Dim currentMessuhrSettings As Regelstrecke.Messuhren.MessuhrChartSettings = _messuhrenChartSettings.CurrentMessuhrSettings
        With xychart
            .XAxis(0).Scale.ScaleFactor = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(DriveControl.Einheiten.Maß.Zeit).a1 / Tools.GetKonfigurationseinheit(DriveControl.Einheiten.Maß.Zeit).a1
            For messstellenNr As Integer = 1 To 6
                If ChartNeuZeichnen(currentMessuhrSettings, messstellenNr) Then
                    .YAxis(messstellenNr - 1).Scale.ScaleFactor = ProfilScaleFactor(messstellenNr)
                    .YAxis(messstellenNr - 1).Scale.Visible = currentMessuhrSettings.ProfilVisible(messstellenNr)
                End If
            Next

            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Keeps the X position so RemoveCrossHair can restore it after zooming out, and shows the
    ''' vertical line again if a zero position had hidden it.
    ''' </summary>
    Private Sub XyChart_CrossHairsMove() Handles XyChartMU.CrossHairsMove
        ' Crosshairposition für ZoomOut-Retablierung sichern
        _crosshairsPosition = CDbl(XyChartMU.XCoordinate(0))
        If (XyChartMU.Crosshairs.VerticalVisible = False) And (tsbCrosshair.Checked = True) Then XyChartMU.Crosshairs.VerticalVisible = True
    End Sub

    ''' <summary>
    ''' A click also brings back a vertical line hidden by the restore step, as long as crosshair
    ''' mode is on.
    ''' </summary>
    Private Sub XyChart_PlotClick() Handles XyChartMU.PlotClick
        If XyChartMU.Crosshairs.VerticalVisible = False AndAlso tsbCrosshair.Checked = True Then XyChartMU.Crosshairs.VerticalVisible = True

        XyChartMU.Refresh()
    End Sub

    ''' <summary>
    ''' Current always uses the calculation unit. The listed parameters use the configured display
    ''' unit for this gauge, application and motion type, so NorrovioApps must be set. Any other
    ''' parameter falls back to the current unit.
    ''' </summary>
    Private Function GetProfilTypeUnit(ByVal parameter As Regelstrecke.Messuhren.Messuhrparameter, messUhrNr As Integer) As DriveControl.Entities.Einheit
        Dim einheit As DriveControl.Entities.Einheit

        Select Case parameter

            Case Regelstrecke.Messuhren.Messuhrparameter.Lambda
                einheit = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(DriveControl.Einheiten.Maß.Strom)


            Case Regelstrecke.Messuhren.Messuhrparameter.Dauerkennlinie, Regelstrecke.Messuhren.Messuhrparameter.GetriebeZyklus,
                 Regelstrecke.Messuhren.Messuhrparameter.Weg, Regelstrecke.Messuhren.Messuhrparameter.Ruck, Regelstrecke.Messuhren.Messuhrparameter.Beschleunigung,
                 Regelstrecke.Messuhren.Messuhrparameter.Prozesslast, Regelstrecke.Messuhren.Messuhrparameter.Radialkraft, Regelstrecke.Messuhren.Messuhrparameter.Drehmoment,
                 Regelstrecke.Messuhren.Messuhrparameter.Drehzahl, Regelstrecke.Messuhren.Messuhrparameter.Axialkraft, Regelstrecke.Messuhren.Messuhrparameter.Nennkenlinie, Regelstrecke.Messuhren.Messuhrparameter.DrehmomentTm2, _
                 Regelstrecke.Messuhren.Messuhrparameter.Wirkungsgrad, Regelstrecke.Messuhren.Messuhrparameter.Trägheit, Regelstrecke.Messuhren.Messuhrparameter.Vorschubkraft, Regelstrecke.Messuhren.Messuhrparameter.Leistung, Regelstrecke.Messuhren.Messuhrparameter.Verlustmoment,
                 Regelstrecke.Messuhren.Messuhrparameter.Verlustleistung, Regelstrecke.Messuhren.Messuhrparameter.Maximalkennline, Regelstrecke.Messuhren.Messuhrparameter.Zyklus, Regelstrecke.Messuhren.Messuhrparameter.Effektivpunkt, _
                 Regelstrecke.Messuhren.Messuhrparameter.Maximalkennlinie, Regelstrecke.Messuhren.Messuhrparameter.Zykluskennlinie, Regelstrecke.Messuhren.Messuhrparameter.Betriebspunkt, Regelstrecke.Messuhren.Messuhrparameter.Planetenstufe1, Regelstrecke.Messuhren.Messuhrparameter.Planetenstufe2, Regelstrecke.Messuhren.Messuhrparameter.Planetenstufe3
                ' GetProfilTypeMass uses the same lookup for a shorter list. Parameters listed
                ' only here, such as Leistung or Wirkungsgrad, get a display unit for the label
                ' but a scale factor of 1.
                einheit = Tools.GetKonfigurationseinheit(Regelstrecke.Messuhren.MessuhrenChartSettings.GetAnzeigeMaß(messUhrNr, parameter, NorrovioApps.CurrentAppDefaults.Applikation, NorrovioApps.CurrentAppDefaults.Bewegungstyp))
            Case Else
                einheit = DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(DriveControl.Einheiten.Maß.Strom)
        End Select

        Return einheit
    End Function

    ''' <summary>
    ''' Returns the Maß entity behind the displayed dimension for the listed parameters, and Nothing
    ''' for Lambda and every other parameter, which makes ProfilScaleFactor return 1.0.
    ''' GetriebeZyklus is not in this list.
    ''' </summary>
    Private Function GetProfilTypeMass(ByVal parameter As Regelstrecke.Messuhren.Messuhrparameter, messUhrNr As Integer) As DriveControl.Entities.Maß
        Dim maß As DriveControl.Entities.Maß

        Select Case parameter

            Case Regelstrecke.Messuhren.Messuhrparameter.Lambda
                maß = Nothing

            Case Regelstrecke.Messuhren.Messuhrparameter.Dauerkennlinie,
                       Regelstrecke.Messuhren.Messuhrparameter.Weg, Regelstrecke.Messuhren.Messuhrparameter.Ruck, Regelstrecke.Messuhren.Messuhrparameter.Beschleunigung,
                       Regelstrecke.Messuhren.Messuhrparameter.Prozesslast, Regelstrecke.Messuhren.Messuhrparameter.Radialkraft, Regelstrecke.Messuhren.Messuhrparameter.Drehmoment, Regelstrecke.Messuhren.Messuhrparameter.Drehzahl, Regelstrecke.Messuhren.Messuhrparameter.Axialkraft,
                       Regelstrecke.Messuhren.Messuhrparameter.Nennkenlinie
                Dim mass As DriveControl.Einheiten.Maß
                mass = Regelstrecke.Messuhren.MessuhrenChartSettings.GetAnzeigeMaß(messUhrNr, parameter, NorrovioApps.CurrentAppDefaults.Applikation, NorrovioApps.CurrentAppDefaults.Bewegungstyp)
                maß = DriveControl.Einheiten.Einheitensystem.Instance.GetMaß(mass)

            Case Else
                maß = Nothing
        End Select

        Return maß
    End Function

#End Region
End Class

End Namespace
