' Provides a control for choosing a wheel by diameter for a drive, with a checkbox that switches
' wheel use on or off and wheel filtering that follows the chosen gearbox. A RadFilterManager
' holds the wheels available for the current gearbox. A RadSchluesselFilterManager, built from
' those wheels by the key filter factory, holds the offered diameters, the selected diameter and
' the selected wheel; many changes rebuild it and then refill the combo box. Gearbox changes
' arrive through GetriebeAuswahlGeaendert or the Getriebe setter, user edits arrive through the
' combo and checkbox handlers, and ValueChanged notifies the owner. The control also writes the
' selection into a Fahrantrieb, saves and restores it by wheel name, and yields gearbox filters
' that narrow the gearbox choice to gearboxes fitting the selected wheel.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Filter.Rad
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Zubehoer
Imports Telerik.WinControls.UI
Imports PELNOVAN.Tools.Extensions
Imports NORROVIO.Lib.Filter
Imports Nova.Tools.Extensions
Imports Nova.UI.Extensions

Namespace UI.Rad
Public Class RadAuswahl
    Inherits NorrovioControl
    Implements IZubehoer(Of Fahrantrieb)

    Private Shared ReadOnly Logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()

    ''' <summary>
    ''' Creates the key filter managers; a fresh instance replaces it whenever the gearbox filters
    ''' are refreshed.
    ''' </summary>
    Private _radSchluesselFilterFactory As RadSchluesselFilterManagerFactory
    ''' <summary>
    ''' True while the control changes its own controls or filters; the combo and checkbox handlers
    ''' and GetriebeAuswahlGeaendert return early while it is set. Every writer saves the old value
    ''' and restores it in Finally, so a nested update does not clear the flag for its caller.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' True while a gearbox change refreshes the filters; diameter changes made during that refresh
    ''' still update the key filter but do not raise ValueChanged.
    ''' </summary>
    Private _getriebeInitialization As Boolean
    ''' <summary>
    ''' When True, refreshes reapply the wheel already selected in the key filter instead of the
    ''' prioritized wheel.
    ''' </summary>
    Private _radBeibehalten As Boolean
    Public Event ValueChanged As EventHandler Implements IZubehoer(Of Fahrantrieb).ValueChanged

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Order matters here: the filter manager and factory must exist before InitDropDownsRad
        ' reads the available wheels and creates the key filter, and SetRadAndControlsEnabled
        ' needs that key filter.
        If Not Me.IsDesignTime(Me.DesignMode) Then
            'Jetzt die richtigen Filter und Dienste setzen!
            AddHandler Application.SpracheGeändert, AddressOf SetTranslations
            _RadfilterManager = New RadFilterManager(New RadFeldFilterFactory(Nothing, False))
            _radSchluesselFilterFactory = New RadSchluesselFilterManagerFactory(NoFeldFilterFactory(Of RadFeld, Entities.Rad).Instance)
            InitDropDownsRad()
            SetTranslations()
            SetRadAndControlsEnabled()
        End If
    End Sub

    ''' <summary>
    ''' Removes the language subscription made in the constructor, so language changes no longer
    ''' reach a disposed control.
    ''' </summary>
    Private Sub RadAuswahl_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
    End Sub

    ''' <summary>
    ''' The filter refresh runs with _getriebeInitialization set, so a diameter it selects does not
    ''' raise ValueChanged; the previous value is restored rather than cleared in case this call is
    ''' nested. Afterwards either the kept wheel or the wheel the key filter prioritizes for the new
    ''' gearbox is applied.
    ''' </summary>
    Public Sub GetriebeAuswahlGeaendert(sender As Object, e As GetriebeAuswahlGeaendertEventArgs) Implements IZubehoer(Of Fahrantrieb).GetriebeAuswahlGeaendert
        If _changeIntern Then Return

        Dim _getriebeInitialization_old As Boolean = _getriebeInitialization
        Try
            _getriebeInitialization = True
            RefreshRadFilterAndSetVerwendenCheckBox(e.Getriebe)
        Finally
            _getriebeInitialization = _getriebeInitialization_old
        End Try

        If _radBeibehalten Then
            SetRad(RadSchluesselFilter?.AusgewaehltesRad)
        Else
            SetRad(RadSchluesselFilter.GetPriorisiertesRad(e.Getriebe))
        End If
    End Sub

    Private Sub RadDurchmesserUpDownComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles RadDurchmesserUpDownComboBox.SelectedValueChanged
        Cursor.Current = Cursors.WaitCursor

        ' Only user-made, non-null selections are passed on; values the control sets itself arrive
        ' with _changeIntern set and are ignored.
        If Not _changeIntern AndAlso RadDurchmesserUpDownComboBox.SelectedValue IsNot Nothing Then
            RadAuswahlAendern(RadFeld.Durchmesser)
        End If
    End Sub

    ''' <summary>
    ''' Assigned once in the constructor through its backing field; gearbox changes update this
    ''' instance rather than replacing it.
    ''' </summary>
    Public ReadOnly Property RadfilterManager As RadFilterManager
    ''' <summary>
    ''' Replaced by a new instance on checkbox toggles, restores and several refreshes, so a
    ''' reference held elsewhere can go stale.
    ''' </summary>
    Public Property RadSchluesselFilter As RadSchluesselFilterManager

    Public ReadOnly Property AusgewaehltesRad As Entities.Rad
        Get
            Return RadSchluesselFilter?.AusgewaehltesRad
        End Get
    End Property

    Public ReadOnly Property RadVerwenden As Boolean
        Get
            Return (RadSchluesselFilter?.RadVerwenden).GetValueOrDefault()
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IZubehoer(Of Fahrantrieb).BezeichnungSprachcode
        Get
            Return "Regelstrecke_Rad"
        End Get
    End Property

    Public Property RegelstreckenGuid As Guid implements IZubehoer(Of Fahrantrieb).RegelstreckenGuid

    ''' <summary>
    ''' The setter stores nothing itself: it rebuilds the filters for the value, and the getter
    ''' reads the gearbox back from the filter manager's Geometrieabgleich.
    ''' </summary>
    Public Property Getriebe As Entities.Getriebe Implements IZubehoer(Of Fahrantrieb).Getriebe
        Get
            Return RadfilterManager.Geometrieabgleich.Getriebe
        End Get
        Set(value As Entities.Getriebe)
            RefreshRadFilterAndSetVerwendenCheckBox(value)
        End Set
    End Property

    Public Property Umgebungsbedingungen As Umgebungsbedingungen Implements IZubehoer(Of Fahrantrieb).Umgebungsbedingungen
    Public Property Motor As Entities.Motor implements IZubehoer(Of Fahrantrieb).Motor

    Public ReadOnly Property UnterstuetzerZubehoerTyp As Type implements IZubehoer(Of Fahrantrieb).UnterstuetzerZubehoerTyp
        Get
            ' The serialization type that SetZubehoer reads and GetZubehoer writes.
            Return GetType(Serialization.V5.Regelstrecke.Zubehoer.Rad.RadAuswahl)
        End Get
    End Property

    Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements IZubehoer(Of Fahrantrieb).LetzteKalkulation

    Private Sub SetTranslations(sender As Object, e As EventArgs)
        SetTranslations()
    End Sub

    ''' <summary>
    ''' With no gearbox set, the wheel counts as mountable. Otherwise the repository must know a
    ''' wheel interface for the gearbox's series and size, a wheel must be selected, and that
    ''' wheel's gearbox interface must equal the interface found. A gearbox whose series and size
    ''' have no interface entry therefore gives False, even with a wheel selected.
    ''' </summary>
    Public Function IstRadAnbaubar() As Boolean
        If Me.Getriebe Is Nothing Then Return True

        Dim radSchnittstelle = Repositories.Repositories.Current.RadRepository.GetRadSchnittstelle(Me.Getriebe.Serie, Me.Getriebe.Baugroesse)
        If radSchnittstelle Is Nothing Then Return False
        If RadSchluesselFilter.AusgewaehltesRad Is Nothing Then Return False
        If Not RadSchluesselFilter.AusgewaehltesRad.Schnittstelle_Getriebe.Equals(radSchnittstelle.Schnittstelle_Getriebe) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The gearbox may be Nothing. The filter manager gets a field filter factory for the gearbox,
    ''' the key filter factory is recreated, the dropdown and the available wheels are refreshed,
    ''' and then the checkbox availability is evaluated again.
    ''' </summary>
    Private Sub RefreshRadFilterAndSetVerwendenCheckBox(gewaehltesGetriebe As Entities.Getriebe)
        Dim radFeldFilterFactory = New RadFeldFilterFactory(gewaehltesGetriebe, False)
        RadfilterManager.AktualisiereRadFeldFilterFactory(radFeldFilterFactory, gewaehltesGetriebe)
        _radSchluesselFilterFactory = New RadSchluesselFilterManagerFactory(NoFeldFilterFactory(Of RadFeld, Entities.Rad).Instance)
        RefreshRadAfterFilter()

        SetVerwendenCheckBoxEnabled()
    End Sub

    Private Sub SetVerwendenCheckBoxEnabled()
        ' Without a gearbox, the checkbox only needs some available wheel; with a gearbox, some
        ' wheel interface must exist for the gearbox's series, whatever its size.
        If Me.Getriebe Is Nothing Then
            VerwendenCheckBox.Enabled = RadfilterManager.VerfuegbareRaeder.Any()
        Else
            Dim schnittstellen = Repositories.Repositories.Current.RadRepository.GetRadSchnittstellen()
            'Setzen der Ausblendung auf Rad anhand des aktuellen Getriebesystems
            VerwendenCheckBox.Enabled = schnittstellen.Any(Function(g) g.Serie = Getriebe.Serie)
        End If
    End Sub

    Public Sub SetTranslations()
        RadDurchmesserUpDownComboBox.Text = Main.gApp.Language.Text("Zubehoer_Ngv_Rad")
        VerwendenCheckBox.Text = Main.gApp.Language.Text("Regelstrecke_RitzelVerwenden")

        'Setze Tooltip abhängig vom tatsächlich verwendeten Rad (funktioniert auch bei Sprachenwechsel ohne Raddatenänderung)
        AktualisiereRadTypToolTip(AusgewaehltesRad)
    End Sub

    ''' <summary>
    ''' The data source is replaced under _changeIntern, so selection changes caused by the binding
    ''' do not reach RadAuswahlAendern; the selection is then cleared so the caller decides which
    ''' value is shown.
    ''' </summary>
    Public Sub SetDropDownDataSource(ByVal dropDownControl As UpDownComboBox, ByVal dataSource As Object)
        Dim _changeIntern_old As Boolean = _changeIntern
        Try
            _changeIntern = True
            dropDownControl.DataSource = dataSource
            dropDownControl.SelectedValue = Nothing
        Finally
            _changeIntern = _changeIntern_old
        End Try
    End Sub

    Public Sub RefreshRadAfterFilter()
        InitDropDownsRad()
        RadSchluesselFilter.AktualisiereVerfuegbareRaeder()
    End Sub

    Private Sub InitRadAuswahlManager()
        InitRadSchluesselFilter()
    End Sub

    ''' <summary>
    ''' The key filter is recreated only when a wheel is in use and wheels are available, carrying
    ''' over the use flag and the selected diameter; otherwise the existing key filter is kept.
    ''' </summary>
    Private Sub InitRadSchluesselFilter()
        If RadSchluesselFilter.RadVerwenden AndAlso RadfilterManager.VerfuegbareRaeder.Count > 0 Then

            RadSchluesselFilter = _radSchluesselFilterFactory.Create(RadfilterManager.VerfuegbareRaeder, (RadSchluesselFilter?.RadVerwenden).GetValueOrDefault(), (RadSchluesselFilter?.AusgewaehlterRadDurchmesser).GetValueOrDefault())
        End If
    End Sub

    Public Sub InitDropDownsRad()
        ' The first call creates the key filter from the available wheels with the factory's
        ' defaults; later calls go through InitRadAuswahlManager.
        If RadSchluesselFilter Is Nothing Then
            RadSchluesselFilter = _radSchluesselFilterFactory.Create(RadfilterManager.VerfuegbareRaeder)
        Else
            InitRadAuswahlManager()
        End If

        SetDropDownDataSource(RadDurchmesserUpDownComboBox, RadSchluesselFilter.VerfuegbareDurchmesser)

        ' The else branch sets the diameter without the _changeIntern guard unless a caller holds
        ' it, so a non-null value can reach RadAuswahlAendern, which raises ValueChanged except
        ' during gearbox initialization.
        If _radBeibehalten Then
            SetRad(RadSchluesselFilter.AusgewaehltesRad)
        Else
            RadDurchmesserUpDownComboBox.SelectedValue = RadSchluesselFilter.AusgewaehlterRadDurchmesser
        End If

        SetVerwendenCheckBoxEnabled()
    End Sub

    ''' <summary>
    ''' Only the diameter field is handled. The guard stops controls changed inside
    ''' ChangeDurchmesser from re-entering this method.
    ''' </summary>
    Private Sub RadAuswahlAendern(ByVal radFeld As RadFeld)
        Dim _changeIntern_old As Boolean = _changeIntern

        Try
            _changeIntern = True

            If radFeld = RadFeld.Durchmesser Then
                ChangeDurchmesser()

                If Not _getriebeInitialization Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End If
        Finally
            _changeIntern = _changeIntern_old
        End Try
    End Sub

    Private Sub ChangeDurchmesser()
        ' Copies the combo's diameter into the key filter; unless the wheel is kept, the filter's
        ' prioritized wheel for no given gearbox is then passed to AktualisiereSelektiertesRad.
        RadSchluesselFilter.AusgewaehlterRadDurchmesser = RadDurchmesserUpDownComboBox.SelectedValue

        If Not _radBeibehalten Then AktualisiereSelektiertesRad(RadSchluesselFilter.GetPriorisiertesRad(Nothing))
    End Sub

    Private Sub SetRad(ByVal zuSetzendesRad As Entities.Rad)
        Dim _changeIntern_old As Boolean = _changeIntern
        Try
            _changeIntern = True

            ' An unchecked use checkbox forces Nothing, which clears the diameter selection below.
            If Not VerwendenCheckBox.Checked Then zuSetzendesRad = Nothing

            AktualisiereSelektiertesRad(zuSetzendesRad)

            If zuSetzendesRad Is Nothing Then
                ResetRadAuswahl()

                Return
            End If

            ' A wheel outside the manager's available wheels is not shown directly: the key filter
            ' is recreated with its diameter, and the combo is left as it is.
            If Not RadfilterManager.VerfuegbareRaeder.Contains(zuSetzendesRad) Then
                RadSchluesselFilter = _radSchluesselFilterFactory.Create(RadfilterManager.VerfuegbareRaeder, RadSchluesselFilter.RadVerwenden, zuSetzendesRad.Durchmesser)
                Return
            End If

            ' The combo is rebound to the distinct diameters of the key filter's wheels; for
            ' example, wheels with diameters 100, 100 and 125 give the entries 100 and 125.
            RadDurchmesserUpDownComboBox.DataSource = RadSchluesselFilter.VerfuegbareRaeder.Select(Function(d) d.Durchmesser).Distinct()
            RadDurchmesserUpDownComboBox.SelectedValue = zuSetzendesRad.Durchmesser
            RadSchluesselFilter.AusgewaehlterRadDurchmesser = zuSetzendesRad.Durchmesser
        Finally
            _changeIntern = _changeIntern_old
        End Try
    End Sub
    Private Sub AktualisiereRadTypToolTip(aktuellesRad As Entities.Rad)
    End Sub

    Private Sub AktualisiereSelektiertesRad(ByVal zuSetzendesRad As Entities.Rad)
        AktualisiereRadTypToolTip(zuSetzendesRad)
    End Sub

    Private Sub ResetRadAuswahl()
        Dim _changeIntern_old As Boolean = _changeIntern
        Try
            _changeIntern = True

            ' Does nothing when no key filter exists. Otherwise it clears both the selected value
            ' and the visible text and stores 0 as the filter's diameter.
            If RadSchluesselFilter Is Nothing Then Return

            RadDurchmesserUpDownComboBox.SelectedValue = Nothing
            RadDurchmesserUpDownComboBox.DropDownElement.Text = Nothing
            RadSchluesselFilter.AusgewaehlterRadDurchmesser = 0
        Finally
            _changeIntern = _changeIntern_old
        End Try
    End Sub

    Private Sub VerwendenCheckBox_ToggleStateChanged(ByVal sender As Object, ByVal args As StateChangedEventArgs) Handles VerwendenCheckBox.ToggleStateChanged
        ' Ignored in the designer and for toggles made by the control itself.
        If Me.IsDesignTime(Me.DesignMode) OrElse _changeIntern Then Return

        Cursor.Current = Cursors.WaitCursor

        ' Off resets the filter manager and rebuilds the key filter with use disabled; On
        ' activates the Geometrieabgleich filter and rebuilds it with use enabled. Other toggle
        ' states change no filter, but every state still raises ValueChanged before the wheel and
        ' the enabled state are refreshed.
        Select Case args.ToggleState
            Case Telerik.WinControls.Enumerations.ToggleState.Off
                RadfilterManager.ResetFilterManager()
                RadSchluesselFilter = _radSchluesselFilterFactory.Create(RadfilterManager.VerfuegbareRaeder, False)
                AktualisiereRadTypToolTip(Nothing)
            Case Telerik.WinControls.Enumerations.ToggleState.On
                RadfilterManager.Geometrieabgleich.FilterAktiv = True
                RadSchluesselFilter = _radSchluesselFilterFactory.Create(RadfilterManager.VerfuegbareRaeder, True)
        End Select

        RaiseEvent ValueChanged(Me, New EventArgs())
        SetRadAndControlsEnabled()
    End Sub

    ''' <summary>
    ''' With the checkbox checked, the key filter's prioritized wheel for the filter manager's
    ''' gearbox is applied; otherwise the selection is cleared. The combo stays enabled only while
    ''' the checkbox is checked.
    ''' </summary>
    Private Sub SetRadAndControlsEnabled()
        Dim verwendenChecked = VerwendenCheckBox.Checked
        If verwendenChecked Then
            SetRad(RadSchluesselFilter.GetPriorisiertesRad(RadfilterManager.Geometrieabgleich.Getriebe))
        Else
            SetRad(Nothing)
        End If

        SetControlsEnabled(verwendenChecked)
    End Sub

    Private Sub SetControlsEnabled(ByVal verwenden As Boolean)
        RadDurchmesserUpDownComboBox.Enabled = verwenden
    End Sub

    Public Sub SetDefaults() Implements IContainerInformation.SetDefaults
    End Sub

    ''' <summary>
    ''' Predicate for the size filter: a gearbox passes if some wheel interface for the selected
    ''' wheel's gearbox interface has both the gearbox's size and its series.
    ''' </summary>
    Private Function ZulaessigkeitsFilter(ByVal getriebeAuswahl As Entities.Getriebe) As Boolean
        Return Repositories.Repositories.Current.RadRepository.GetRadSchnittstellen(RadSchluesselFilter.AusgewaehltesRad.Schnittstelle_Getriebe).Any(
            Function(schnittstelle) schnittstelle.Baugroesse = getriebeAuswahl.Baugroesse AndAlso
                                    schnittstelle.Serie = getriebeAuswahl.Serie)
    End Function

    Private Function GetBaureihenFilter(ByVal getriebeFeld As GetriebeFeld, ByVal erlaubteBaureihen As IEnumerable(Of String)) As GetriebeFeldFilter
        ' A gearbox passes when the presence of its series value in the allowed list equals
        ' RadVerwenden, which is read each time the predicate runs; with RadVerwenden True, only
        ' gearboxes whose series is listed pass.
        Return New GetriebeFeldFilter(getriebeFeld, Function(moeglicheGetriebe) erlaubteBaureihen.Contains(GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(Auswahl.GetriebeFeld.Baureihe).OptionSelector(moeglicheGetriebe)).Equals(RadVerwenden),
                                      $"Filterung der Baureihen auf [{String.Join(" / ", erlaubteBaureihen)}].")
    End Function

    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As Fahrantrieb) Implements IZubehoer(Of Fahrantrieb).FillDriveControlEntityInstance
        ' Wheel values are written only when a wheel is in use and selected; otherwise those
        ' fields keep what they held. FensaniaRadVerwenden is always written.
        If RadSchluesselFilter.RadVerwenden AndAlso RadSchluesselFilter.AusgewaehltesRad IsNot Nothing Then
            driveControlEntityInstance.A = RadSchluesselFilter.AusgewaehltesRad.Lastangriff
            driveControlEntityInstance.J_r = RadSchluesselFilter.AusgewaehltesRad.Massentraegheit
            driveControlEntityInstance.d_r = RadSchluesselFilter.AusgewaehltesRad.Durchmesser
            driveControlEntityInstance.mi_R = RadSchluesselFilter.AusgewaehltesRad.Reibkoeffizient
            driveControlEntityInstance.c_R = RadSchluesselFilter.AusgewaehltesRad.Rollwiderstand
            driveControlEntityInstance.Rad = RadSchluesselFilter.AusgewaehltesRad
            ' Evaluated against the current gearbox, so the result is True when no gearbox is set.
            driveControlEntityInstance.RadAnbaubar = IstRadAnbaubar()
        End If
        driveControlEntityInstance.FensaniaRadVerwenden = RadVerwenden
    End Sub

    ''' <summary>
    ''' Restores the selection from a saved accessory entirely under _changeIntern, so setting the
    ''' checkbox does not run its toggle handler. The wheel is looked up by the name GetZubehoer
    ''' stores. An unknown name logs a warning and leaves the wheel unused; a known one rebuilds the
    ''' key filter with use enabled and the wheel's diameter.
    ''' </summary>
    Public Sub SetZubehoer(zubehoerEntity As Serialization.V5.Regelstrecke.Zubehoer.Zubehoer) Implements IZubehoer(Of Fahrantrieb).SetZubehoer
        zubehoerEntity.Check4ArgumentNull(NameOf(zubehoerEntity), Nothing)
        Dim _changeIntern_old As Boolean = _changeIntern
        Try
            _changeIntern = True
            ' The saved accessory is converted to the wheel selection type here; an accessory of
            ' another type fails at this conversion.
            Dim getriebeZubehoer As Serialization.V5.Regelstrecke.Zubehoer.Rad.RadAuswahl = zubehoerEntity
            Dim rad = Repositories.Repositories.Current.RadRepository.GetRad(getriebeZubehoer.Rad)
            If rad Is Nothing Then
                Logger.Warn($"Rad [{getriebeZubehoer.Rad}] wurde nicht gefunden.")
                VerwendenCheckBox.Checked = False
                RadSchluesselFilter.RadVerwenden = False
                SetRad(Nothing)
            Else
                VerwendenCheckBox.Checked = True
                RadSchluesselFilter = _radSchluesselFilterFactory.Create(RadfilterManager.VerfuegbareRaeder, True, (rad?.Durchmesser).GetValueOrDefault())
                If _radBeibehalten Then
                    SetRad(RadSchluesselFilter.AusgewaehltesRad)
                Else
                    SetRad(RadSchluesselFilter.GetPriorisiertesRad(Nothing))
                End If
            End If

            ' The combo's enabled state follows the checkbox, whichever branch ran.
            SetControlsEnabled(VerwendenCheckBox.Checked)
        Finally
            _changeIntern = _changeIntern_old
        End Try
    End Sub

    Public Function GetZubehoer() As Serialization.V5.Regelstrecke.Zubehoer.Zubehoer Implements IZubehoer(Of Fahrantrieb).GetZubehoer
        Dim getriebezubehoer As New Serialization.V5.Regelstrecke.Zubehoer.Rad.RadAuswahl
        ' Stores the wheel's name, or Nothing when no wheel is selected; SetZubehoer finds the
        ' wheel again by this name.
        getriebezubehoer.Rad = AusgewaehltesRad?.Benennung
        Return getriebezubehoer
    End Function

    ''' <summary>
    ''' Because this is an iterator, the body runs only when the sequence is enumerated, so the
    ''' selected wheel is checked at that point; with no wheel selected, the sequence is empty.
    ''' Baureihe yields a filter on the series of all wheel interfaces that share the wheel's
    ''' gearbox interface. Baugröße yields a filter on series and size together, and other fields
    ''' yield nothing.
    ''' </summary>
    Public Iterator Function Create(getriebeFeld As GetriebeFeld, ausgewaehlterWertErmitteln As Func(Of GetriebeFeld, String)) As IEnumerable(Of IFeldFilter(Of GetriebeFeld, Entities.Getriebe)) Implements IFeldFilterFactory(Of GetriebeFeld, Entities.Getriebe).Create
        Select Case getriebeFeld
            Case GetriebeFeld.Baureihe
                If RadSchluesselFilter.AusgewaehltesRad Is Nothing Then Return

                Dim erlaubteBaureihen = Repositories.Repositories.Current.RadRepository.GetRadSchnittstellen().Where(Function(r) r.Schnittstelle_Getriebe = RadSchluesselFilter.AusgewaehltesRad.Schnittstelle_Getriebe).Select(Function(s) s.Serie).Distinct()
                Yield GetBaureihenFilter(getriebeFeld, erlaubteBaureihen)
            Case GetriebeFeld.Baugröße
                If RadSchluesselFilter.AusgewaehltesRad Is Nothing Then Return

                Yield New GetriebeFeldFilter(getriebeFeld, AddressOf ZulaessigkeitsFilter, $"Filterung der Baureihe und Baugröße anhand der Radschnittstelle [{RadSchluesselFilter.AusgewaehltesRad.Schnittstelle_Getriebe}]")
        End Select
    End Function

End Class
End Namespace
