Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Lib.Filter.Ritzel
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Zubehoer
Imports NLog
Imports Nova.UI.Extensions
Imports PELNOVAN.Tools.Extensions
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI
Imports RitzelZahnstange = NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange

Namespace UI.Ritzel
Public Class RitzelAuswahl
    Inherits NorrovioControl
    Implements IZubehoer(Of RitzelZahnstange)

    Private Shared ReadOnly Logger As Logger = LogManager.GetCurrentClassLogger()

    Public Event ValueChanged As EventHandler Implements IZubehoer(Of RitzelZahnstange).ValueChanged

#Region "Member"

    Private ReadOnly _ritzelDatenbankFilterAktivFarbe As Color

    Private _auslastungsFilterNichtInitialisiert As Boolean

    Private _ritzelSchluesselFilterFactory As RitzelSchluesselFilterManagerFactory

    'Handling von zyklischen Aufrufen
    Private _changeIntern As Boolean 'Änderungen in Dropboxen finden gerade intern statt? 

    'Zurücksetzen des Ritzels nach Umbau verhindern
    Private _getriebeInitialization As Boolean 'Wird das Getriebe zur Zeit noch initialisiert? Keine Ritzelauswahl-Reset!

    ''' <summary>
    ''' Enthält den Zubehör der vorherigen Regelstreckenkalkulation
    ''' </summary>
    Private _letzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs

    ''' <summary>
    ''' Hinweis. Die Variable wird mit "true" gesetzt wenn der "RitzelTabelleOeffnenRadButton_Click" durch den ValueChanged
    ''' im Derivat "RitzelAuslegung" durchgeführt wird.
    ''' </summary>
    Private _ritzelBeibehalten As Boolean

#End Region

    Public Sub New()
        MyBase.New()

        ' Diese Designer wird für die Erstellung des Designers benötigt.
        InitializeComponent()

        ' Filters and repositories are only set up at run time, not in the designer.
        If (Not Me.IsDesignTime(Me.DesignMode)) Then
            AddHandler Application.SpracheGeändert, AddressOf SetTranslations
            _ritzelDatenbankFilterAktivFarbe = Color.FromArgb(56, 154, 173)

            _RitzelfilterManager = New RitzelFilterManager(New RitzelFeldFilterFactory(Nothing, False))

            _ritzelSchluesselFilterFactory = New RitzelSchluesselFilterManagerFactory(NoFeldFilterFactory(Of RitzelFeld, NORROVIO.DriveControl.Entities.Ritzel).Instance)

            ' Filters must exist before the dropdowns are built. The checkbox starts unchecked, so
            ' SetRitzelAndControlsEnabled clears the selection and disables the controls.
            InitDropDownsRitzel()
            SetTranslations()
            SetRitzelAndControlsEnabled()
        End If
    End Sub

    Private Sub RitzelAuswahl_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Removes the handler added in the constructor, so the event source no longer refers to
        ' this control.
        RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
    End Sub

#Region "Getriebeauswahl"


    Public Sub GetriebeAuswahlGeaendert(sender As Object, e As GetriebeAuswahlGeaendertEventArgs) _
        Implements IZubehoer(Of RitzelZahnstange).GetriebeAuswahlGeaendert

        If _changeIntern Then Return '_changeIntern herrscht bereits -> Sofort aus der Sub springen!

        ' The flag is saved and restored rather than reset to False, so a nested call cannot clear
        ' an outer initialization. While it is True, the dropdown cascade does not raise
        ' ValueChanged.
        Dim getriebeInitializationAlt = _getriebeInitialization
        Try
            _getriebeInitialization = True
            RefreshRitzelFilterAndSetVerwendenCheckBox(e.Getriebe)
        Finally
            _getriebeInitialization = getriebeInitializationAlt
        End Try

        ' A kept pinion, or a selected type that is still offered for the new gearbox, is
        ' re-applied. Otherwise the pinion prioritized for the gearbox's output shaft is chosen,
        ' and with no gearbox that argument is Nothing.
        If _ritzelBeibehalten OrElse RitzelSchluesselFilter.VerfuegbareRitzelTypen.Contains(RitzelSchluesselFilter?.AusgewaehltesRitzel?.Ritzel_Typ) Then
            SetRitzel(RitzelSchluesselFilter?.AusgewaehltesRitzel)
        Else
            SetRitzel(RitzelSchluesselFilter.GetPriorisiertesRitzel(e.Getriebe?.OP_AbW))
        End If
    End Sub

#End Region

#Region "Dropdownschritt 1 wenn UpDownComboBoxValue geändert (Auslöser)"

    Private Sub RitzelTypUpDownComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RitzelTypUpDownComboBox.SelectedValueChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If (Not Me.IsDesignTime(Me.DesignMode)) AndAlso Not _changeIntern Then
            ' Only the type dropdown ignores a cleared selection.
            If RitzelTypUpDownComboBox.SelectedValue IsNot Nothing Then
                RitzelAuswahlAendern(RitzelFeld.RitzelTyp)
            End If
        End If
    End Sub

    Private Sub RitzelModulUpDownComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RitzelModulUpDownComboBox.SelectedValueChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If (Not Me.IsDesignTime(Me.DesignMode)) AndAlso Not _changeIntern Then
            RitzelAuswahlAendern(RitzelFeld.Modul)
        End If
    End Sub

    Private Sub RitzelZaehnezahlUpDownComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RitzelZaehnezahlUpDownComboBox.SelectedValueChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If (Not Me.IsDesignTime(Me.DesignMode)) AndAlso Not _changeIntern Then
            RitzelAuswahlAendern(RitzelFeld.Zaehnezahl)
        End If
    End Sub

    Private Sub RitzelSchraegungswinkelUpDownComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RitzelSchraegungswinkelUpDownComboBox.SelectedValueChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If (Not Me.IsDesignTime(Me.DesignMode)) AndAlso Not _changeIntern Then
            RitzelAuswahlAendern(RitzelFeld.Schraegungswinkel)
        End If
    End Sub

#End Region

#Region "Ritzeltabelle"

    Private Sub RitzelTabelleOeffnenRadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RitzelTabelleOeffnenRadButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' LetzteKalkulation has to be set before the table is opened, because its KalkulationsKern
        ' is read directly.
        Using rt As New RitzelTabelle(Ritzel, RitzelfilterManager, _letzteKalkulation.KalkulationsKern, _auslastungsFilterNichtInitialisiert)
            Select Case rt.ShowDialog(Me)
                Case Windows.Forms.DialogResult.OK

                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    If rt.FilterChanged Then
                        'Die Getriebeauswahl hat sich geändert. Die Getriebeauswahl soll dieses
                        'Ändern in den Kalkulationsdaten nicht durchführen. Daher wird der Change dort
                        'auf True bleiben
                        RefreshRitzelFilterAndSetVerwendenCheckBox(RitzelfilterManager.Geometrieabgleich.Getriebe)
                    End If

                    ' The pinion is set before the event is raised. With _ritzelBeibehalten True
                    ' during the event, InitDropDownsRitzel and ChangeSchraegungswinkel re-apply
                    ' this pinion instead of picking the prioritized one.
                    SetRitzel(rt.GewaehltesRitzel)

                    'Neuberechnung weil das Ritzel über die Datenbank ausgewählt wurde.
                    Dim ritzelBeibehaltenAlt = _ritzelBeibehalten
                    Try
                        _ritzelBeibehalten = True

                        RaiseEvent ValueChanged(Me, New EventArgs)
                    Finally
                        _ritzelBeibehalten = ritzelBeibehaltenAlt
                    End Try


                Case Else

                    ' On cancel with a changed filter, the dropdowns are still rebuilt. The keep
                    ' flag makes InitDropDownsRitzel re-apply the current pinion rather than
                    ' reselect by type.
                    If rt.FilterChanged Then
                        'Wenn vorher die Checkbox RitzelAuswahl nicht aktiviert war, wurde kein Ritzel in der Datenbank ausgewählt.
                        'Trotzdem muss bei einer Filterveränderung das Dropdown neu initialisiert werden
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        Dim ritzelBeibehaltenAlt = _ritzelBeibehalten
                        Try
                            _ritzelBeibehalten = True

                            RefreshRitzelFilterAndSetVerwendenCheckBox(RitzelfilterManager.Geometrieabgleich.Getriebe)
                            RaiseEvent ValueChanged(Me, New EventArgs)
                        Finally
                            _ritzelBeibehalten = ritzelBeibehaltenAlt
                        End Try

                    End If


            End Select

            ' Runs after both OK and cancel, so the button colour always reflects the filter
            ' state.
            SetRitzelTabelleButtonHintergrund()

        End Using
    End Sub

    Private Sub RitzelZuruecksetzenRadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RitzelZuruecksetzenRadButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Unchecking raises ToggleStateChanged, which performs the reset.
        VerwendenCheckBox.Checked = False
    End Sub

#End Region

#Region "Eigenschaften"

    Public ReadOnly Property RitzelfilterManager As RitzelFilterManager

    ''' <summary>
    ''' Enthält die aktuell selektierten Ritzel, gefiltert in DDL mehreren Schritten.
    ''' </summary>
    Property RitzelSchluesselFilter As RitzelSchluesselFilterManager

    ''' <summary>
    ''' Ausgewähltes Ritzel
    ''' </summary>
    Public ReadOnly Property Ritzel As NORROVIO.DriveControl.Entities.Ritzel
        Get
            Return RitzelSchluesselFilter?.AusgewaehltesRitzel
        End Get
    End Property

    Public ReadOnly Property RitzelVerwenden As Boolean
        Get
            ' False while no key filter exists.
            Return (RitzelSchluesselFilter?.RitzelVerwenden).GetValueOrDefault()
        End Get
    End Property

#End Region

#Region "Funktionen"

#Region "Properties Translation"

    ''' <summary>
    ''' Enthält für das jeweilige Userinterface "RitzelAuswahl" den
    ''' in der Datenbank hinterlegten Sprachcode (Bezeichner).
    ''' Ist für jeden Bezeichner notwendig, da am Userinterface sowohl Messages, als auch 
    ''' Fenstertitel und verschiedene Controls im Umlauf sind (z.B. "Regelstrecke_RitzelModul...").
    ''' </summary>
    Public ReadOnly Property BezeichnungSprachcode() As String Implements IZubehoer(Of RitzelZahnstange).BezeichnungSprachcode
        Get
            Return "Regelstrecke_Ritzel"
        End Get
    End Property

#End Region

#Region "Properties"

    Public Property RegelstreckenGuid As Guid Implements IZubehoer(Of RitzelZahnstange).RegelstreckenGuid

    Public Property Getriebe As DriveControl.Entities.Getriebe Implements IZubehoer(Of RitzelZahnstange).Getriebe
        Get
            Return RitzelfilterManager.Geometrieabgleich.Getriebe
        End Get
        Set(value As DriveControl.Entities.Getriebe)
            ' The gearbox is not stored here; it goes to the filter manager, which the getter
            ' reads. Unlike GetriebeAuswahlGeaendert, this does not choose a pinion.
            RefreshRitzelFilterAndSetVerwendenCheckBox(value)
        End Set
    End Property

    ''' <summary>
    ''' Enthält Umgebungsbedingungen mit zusätzlichen Faktoren.
    ''' </summary>
    ''' <remarks>
    ''' Wird von der Regelstrecke benötigt um ein Ritzel hinzuzufügen
    ''' </remarks>
    Public Property Umgebungsbedingungen As Umgebungsbedingungen Implements IZubehoer(Of RitzelZahnstange).Umgebungsbedingungen

    Public Property Motor As DriveControl.Entities.Motor Implements IZubehoer(Of RitzelZahnstange).Motor

    Public ReadOnly Property UnterstuetzerZubehoerTyp As Type Implements IZubehoer(Of RitzelZahnstange).UnterstuetzerZubehoerTyp
        Get
            Return GetType(NORROVIO.Serialization.V5.Regelstrecke.Zubehoer.RitzelZahnstange.RitzelAuswahl)
        End Get
    End Property

    Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements IZubehoer(Of RitzelZahnstange).LetzteKalkulation
        Get
            Return _letzteKalkulation
        End Get
        Set(value As Manager.RegelstreckeKalkuliertEventArgs)
            _letzteKalkulation = value
            ' value is dereferenced here, so Nothing cannot be assigned.
            RitzelfilterManager.Auslastungsfilter.Kalkulation = value.KalkulationsKern
        End Set

    End Property

#End Region

#End Region

#Region "Translation"

    Private Sub SetTranslations(sender As Object, e As EventArgs)
        SetTranslations()
    End Sub

#End Region

#Region "Versatile Funktionen"

    ''' <summary>
    ''' Überprüft ob noch ein Ritzel angebaut werden kann
    ''' </summary>
    Public Function IstRitzelAnbaubar() As Boolean

        'Falls z.B. am Zubehör auf die Getriebeauswahl zugegriffen wird und noch kein Getriebe ausgewählt ist
        If Getriebe Is Nothing Then
            ' With no gearbox, a pinion is treated as attachable.
            Return True
        End If

        ' With geometry matching active, True is returned without comparing interfaces. Otherwise
        ' a repository interface for series and size, a selected pinion, and an equal
        ' Schnittstelle_Getriebe are all required.
        If RitzelfilterManager.Geometrieabgleich.FilterAktiv = False Then
            Dim abgeglicheneSchnittstelle = Repositories.Current.RitzelRepository.GetRitzelzahnstangenSchnittstelle(Getriebe.Serie, Getriebe.Baugroesse)

            If abgeglicheneSchnittstelle Is Nothing Then
                Return False
            End If

            If RitzelSchluesselFilter.AusgewaehltesRitzel Is Nothing Then
                Return False
            End If

            If RitzelSchluesselFilter.AusgewaehltesRitzel.Schnittstelle_Getriebe.Equals(abgeglicheneSchnittstelle.Schnittstelle_Getriebe) Then
                Return True
            End If

            Return False

        End If

        Return True

    End Function

#Region "Besondere Initialisierung"

    ''' <summary>
    ''' The field filter factory is rebuilt with the new gearbox and the current geometry flag
    ''' before RefreshRitzelAfterFilter, which reads VerfuegbareRitzel. The key filter factory is
    ''' replaced on every call.
    ''' </summary>
    Private Sub RefreshRitzelFilterAndSetVerwendenCheckBox(ByVal gewaehltesGetriebe As DriveControl.Entities.Getriebe)
        RitzelfilterManager.AktualisiereRitzelFeldFilterFactory(New RitzelFeldFilterFactory(gewaehltesGetriebe, RitzelfilterManager.Geometrieabgleich.FilterAktiv), gewaehltesGetriebe)
        _ritzelSchluesselFilterFactory = New RitzelSchluesselFilterManagerFactory(NoFeldFilterFactory(Of RitzelFeld, NORROVIO.DriveControl.Entities.Ritzel).Instance)
        RefreshRitzelAfterFilter()
        SetVerwendenCheckBoxEnabled()
    End Sub

    Private Sub SetVerwendenCheckBoxEnabled()
        If Getriebe Is Nothing Then
            ' Without a gearbox, the checkbox is enabled exactly when any pinion is available.
            VerwendenCheckBox.Enabled = RitzelfilterManager.VerfuegbareRitzel.Any
        Else
            VerwendenCheckBox.Enabled = VerwendenCheckBoxEnabled()
        End If
    End Sub

    Private Function VerwendenCheckBoxEnabled() As Boolean

        ' Requires Getriebe to be set; it is only reached from the Else branch of
        ' SetVerwendenCheckBoxEnabled.
        Dim abtriebswellenInOptionFiles As String() = Repositories.Current.GetriebeRepository.GetGetriebeOptionBaureihePrioRegel(Getriebe.Serie)
        Dim erlaubteAbtriebswellen As String() = Repositories.Current.RitzelRepository.GetRitzelAbtriebswellen
        Dim alleGetriebe = Repositories.Current.GetriebeRepository.GetGetriebe

        ' SingleOrDefault throws InvalidOperationException if more than one option value of the
        ' series is an allowed pinion shaft. With no match it returns Nothing and the method
        ' returns False.
        Dim abtriebswelle = abtriebswellenInOptionFiles.SingleOrDefault(
            Function(a) erlaubteAbtriebswellen.Contains(a))

        If String.IsNullOrEmpty(abtriebswelle) Then
            Return False
        End If

        Return alleGetriebe.Any(Function(g) g.Serie = Getriebe.Serie AndAlso
                                            g.Baugroesse = Getriebe.Baugroesse AndAlso
                                            g.OP_AbW = ConvertGetriebeAbtriebswelle(abtriebswelle))

    End Function

    Private Function ConvertGetriebeAbtriebswelle(ritzelAbtriebswelle As String) As GetriebeAbtriebswelle
        ' Enum.Parse is case-sensitive here and throws ArgumentException when the string is not a
        ' member name of GetriebeAbtriebswelle.
        Return CType(System.Enum.Parse(GetType(GetriebeAbtriebswelle), ritzelAbtriebswelle), GetriebeAbtriebswelle)
    End Function

#End Region

    ''' <summary>
    ''' Übersetzt die jeweiligen Beschriftungen der GUI-Controls
    ''' </summary>
    Public Sub SetTranslations()

        RitzelTypUpDownComboBox.Text = Main.gApp.Language.Text("Regelstrecke_Ritzel_RitzelTyp")
        RitzelModulUpDownComboBox.Text = Main.gApp.Language.Text("Regelstrecke_Ritzel_Modul")
        RitzelZaehnezahlUpDownComboBox.Text = Main.gApp.Language.Text("Regelstrecke_Ritzel_Zaehnezahl")
        RitzelSchraegungswinkelUpDownComboBox.Text = Main.gApp.Language.Text("Regelstrecke_Ritzel_Schraegungswinkel")

        VerwendenCheckBox.Text = Main.gApp.Language.Text("Regelstrecke_RitzelVerwenden")

        AktualisiereRitzelTypToolTip(Ritzel)
    End Sub

    ''' <summary>
    ''' Setzt die Farbe des Hintergrund-Buttons (Lupe, Filtereinstellungen oeffnen) entsprechend den 
    ''' Werten der Variablen "_ritzelDatenbankFilterAktivFarbe"
    ''' </summary>
    Private Sub SetRitzelTabelleButtonHintergrund()
        If RitzelfilterManager.FilterAktiv(True) Then
            RitzelTabelleOeffnenRadButton.BackColor = _ritzelDatenbankFilterAktivFarbe
        Else
            ' An empty Color returns the button to its default background.
            RitzelTabelleOeffnenRadButton.BackColor = New Color
        End If

    End Sub

    Public Sub SetDropDownDataSource(ByVal dropDownControl As UpDownComboBox, ByVal dataSource As Object)
        ' The data source is swapped under _changeIntern, because binding raises
        ' SelectedValueChanged and would otherwise start the cascade. Clearing SelectedValue
        ' leaves the choice to the caller.
        Dim changeInternAlt = _changeIntern
        Try
            _changeIntern = True
            dropDownControl.DataSource = dataSource

            ' bedeutet: >>> dropDownControl.SelectedIndex = -1
            dropDownControl.SelectedValue = Nothing

        Finally
            _changeIntern = changeInternAlt
        End Try
    End Sub

#Region "Aufbau der Dropdowns"

#Region "Refresh"

    Public Sub RefreshRitzelAfterFilter()
        InitDropDownsRitzel()
        RitzelSchluesselFilter.AktualisiereVerfuegbareRitzel()

    End Sub

    Private Sub InitRitzelAuswahlManager()
        InitRitzelSchluesselFilter()
    End Sub

    Private Sub InitRitzelSchluesselFilter()

        ' The key filter is only rebuilt when a pinion is in use and pinions are available. The
        ' rebuild carries over the previous type, module, tooth count and angle; otherwise the
        ' existing filter stays.
        If RitzelSchluesselFilter.RitzelVerwenden AndAlso RitzelfilterManager.VerfuegbareRitzel.Count > 0 Then
            RitzelSchluesselFilter = _ritzelSchluesselFilterFactory.Create(RitzelfilterManager.VerfuegbareRitzel, (RitzelSchluesselFilter?.RitzelVerwenden).GetValueOrDefault(), RitzelSchluesselFilter?.AusgewaehlterRitzelTyp, RitzelSchluesselFilter?.AusgewaehltesModul, RitzelSchluesselFilter?.AusgewaehlteZaehnezahl, RitzelSchluesselFilter?.AusgewaehlterSchraegungswinkel)
        End If

    End Sub

#End Region

    Public Sub InitDropDownsRitzel()

        'Erstbenutzung beinhaltet Reset, alles andere Ritzel aus der DB selektieren
        If RitzelSchluesselFilter Is Nothing Then
            ' First use builds the key filter from the available pinions with no selections.
            RitzelSchluesselFilter = _ritzelSchluesselFilterFactory.Create(RitzelfilterManager.VerfuegbareRitzel)
        Else
            InitRitzelAuswahlManager()
        End If

        SetDropDownDataSource(RitzelTypUpDownComboBox, RitzelSchluesselFilter.VerfuegbareRitzelTypen)

        ' In the Else branch, SetDropDownDataSource has already restored _changeIntern. If the
        ' caller did not hold the flag, this assignment fires the type handler and runs the whole
        ' cascade.
        If _ritzelBeibehalten = True Then
            'Ritzel aus alter Kalkulation zurücksetzen
            SetRitzel(RitzelSchluesselFilter.AusgewaehltesRitzel)
        Else
            RitzelTypUpDownComboBox.SelectedValue = RitzelSchluesselFilter.AusgewaehlterRitzelTyp
        End If

        SetVerwendenCheckBoxEnabled()

    End Sub

#End Region

#Region "Dropdownschritte alle"

    ''' <summary>
    ''' Legt fest, ab welchem Dropdown ausgehend die Ritzel aktualisiert werden müssen
    ''' </summary>
    ''' <param name="startFeld">Der Startpunkt der Aktualisierung</param>
    ''' <remarks>
    ''' Die Methode ist lokale Variable: "_changeIntern", weil die Änderungen an den DropdownControls interne Aufrufe 
    ''' der Sub "RitzelAuswahlAendern()" auslösen würden!
    ''' </remarks>
    Private Sub RitzelAuswahlAendern(ByVal startFeld As RitzelFeld)
        ' The cascade runs type, then module, then tooth count, then helix angle. Each step
        ' refills the next dropdown from the narrowed key filter and recurses into the next field,
        ' so starting at any field refreshes everything below it. _changeIntern stays True for the
        ' whole chain so that the SelectedValue assignments inside the Change methods do not
        ' re-enter through the SelectedValueChanged handlers. The old value is restored in Finally
        ' so that an outer caller's flag survives.
        Dim changeInternAlt = _changeIntern
        Try
            _changeIntern = True

#Region "Abarbeitung Dropdown-Struktur"

            If startFeld = RitzelFeld.RitzelTyp Then
                ChangeRitzelTyp()

                'Zur DB-Datenerfassung: Nach ackt_RitzelTyp ist der Dropdown-Filter 1. Ordnung aktiv 
                RitzelAuswahlAendern(RitzelFeld.Modul)
            End If

            If startFeld = RitzelFeld.Modul Then

                ChangeModul()

                'Zur DB-Datenerfassung: Nach ackt_Modul ist der Dropdown-Filter 2. Ordnung aktiv 
                RitzelAuswahlAendern(RitzelFeld.Zaehnezahl)
            End If

            If startFeld = RitzelFeld.Zaehnezahl Then
                ChangeZaehnezahl()

                'Zur DB-Datenerfassung: Nach ackt_RitzelZAnzahl ist der Dropdown-Filter 3. Ordnung aktiv 
                RitzelAuswahlAendern(RitzelFeld.Schraegungswinkel)
            End If

            If startFeld = RitzelFeld.Schraegungswinkel Then
                ChangeSchraegungswinkel()

                'Event nur auslösen, wenn nicht im Rahmen der initialisierung ausgelößt.
                If Not _getriebeInitialization Then
                    RaiseEvent ValueChanged(Me, New EventArgs)
                End If
            End If

#End Region

        Finally
            _changeIntern = changeInternAlt
        End Try

    End Sub

    Private Sub ChangeRitzelTyp()
        'Der gewählte RitzelTyp wird hier dem Ritzelfilterarray für die Auswahl zugewiesen und die Bzw. aktualisiert
        RitzelSchluesselFilter.AusgewaehlterRitzelTyp = RitzelTypUpDownComboBox.SelectedValue.ToString()
        SetDropDownDataSource(RitzelModulUpDownComboBox, RitzelSchluesselFilter.VerfuegbareModule)
        RitzelModulUpDownComboBox.SelectedValue = RitzelSchluesselFilter.AusgewaehltesModul
    End Sub

    Private Sub ChangeModul()
        ' DirectCast needs a boxed Double or Nothing; a boxed value of another numeric type throws
        ' InvalidCastException.
        RitzelSchluesselFilter.AusgewaehltesModul = DirectCast(RitzelModulUpDownComboBox.SelectedValue, Double?)
        SetDropDownDataSource(RitzelZaehnezahlUpDownComboBox, RitzelSchluesselFilter.VerfuegbareZaehnezahl)
        RitzelZaehnezahlUpDownComboBox.SelectedValue = RitzelSchluesselFilter.AusgewaehlteZaehnezahl
    End Sub

    Private Sub ChangeZaehnezahl()
        RitzelSchluesselFilter.AusgewaehlteZaehnezahl = DirectCast(RitzelZaehnezahlUpDownComboBox.SelectedValue, Integer?)
        SetDropDownDataSource(RitzelSchraegungswinkelUpDownComboBox, RitzelSchluesselFilter.VerfuegbareSchraegungswinkel)
        RitzelSchraegungswinkelUpDownComboBox.SelectedValue = RitzelSchluesselFilter.AusgewaehlterSchraegungswinkel
    End Sub

    Private Sub ChangeSchraegungswinkel()

        RitzelSchluesselFilter.AusgewaehlterSchraegungswinkel = DirectCast(RitzelSchraegungswinkelUpDownComboBox.SelectedValue, Double?)
        If Not _ritzelBeibehalten Then
            ' Nothing is passed, so in this path the priority does not depend on the gearbox
            ' output shaft.
            Dim prioritaetsRitzel = RitzelSchluesselFilter.GetPriorisiertesRitzel(Nothing)
            AktualisiereSelektiertesRitzel(prioritaetsRitzel)
        End If

    End Sub

#End Region

#Region "Dropdownschritt 2 - RitzelVerwenden (Checkbox)"

    ''' <summary>
    ''' Legt fest, ob evtl. vorhandene Dropdown-Filter noch angewendet werden sollen.
    ''' </summary>
    ''' <param name="zuSetzendesRitzel">Evtl. noch angewendete Filter aufheben.</param>
    ''' <remarks>
    ''' Wird dieser Sub ein Ritzel übergeben das keines der Filterkriterien erfüllt, so wird das Ritzel trotzdem gesetzt.
    ''' Die Methode prüft nicht, ob die geänderten Filter wieder passende Ritzel finden.
    ''' </remarks>
    Private Sub SetRitzel(ByVal zuSetzendesRitzel As NORROVIO.DriveControl.Entities.Ritzel)

        Dim changeInternAlt = _changeIntern
        Try
            _changeIntern = True

            ' With the checkbox off, any pinion passed in is dropped, so the selection is cleared
            ' whenever the pinion is not used.
            If Not VerwendenCheckBox.Checked Then '! Verwenden-Checkbox Änderung darf nicht durchlaufen werden
                zuSetzendesRitzel = Nothing
            End If

            AktualisiereSelektiertesRitzel(zuSetzendesRitzel)

            If zuSetzendesRitzel Is Nothing Then ' d.h. Filter funktioniert nicht bei GetriebeAuswahl
                ResetRitzelAuswahl()
                _changeIntern = changeInternAlt
                Return
            End If

            ' A pinion outside the available set only rebuilds the key filter from its type,
            ' module, tooth count and angle, and stays the selected pinion. The dropdowns are left
            ' as they are: they offer only available values, and the filter's setters fall back
            ' to those, or throw where there are none.
            If Not RitzelfilterManager.VerfuegbareRitzel.Contains(zuSetzendesRitzel) Then
                RitzelSchluesselFilter = _ritzelSchluesselFilterFactory.Create(RitzelfilterManager.VerfuegbareRitzel, RitzelSchluesselFilter.RitzelVerwenden, zuSetzendesRitzel.Ritzel_Typ, zuSetzendesRitzel.Modul, zuSetzendesRitzel.Zaehnezahl, zuSetzendesRitzel.Schraegungswinkel)
                RitzelSchluesselFilter.AusgewaehltesRitzel = zuSetzendesRitzel
                Return
            End If

            ' Per field, the dropdown and the filter field are set before the next dropdown's
            ' source is read, since the offered modules, tooth counts and angles depend on the
            ' fields above. Direct DataSource assignment is possible here because _changeIntern is
            ' already True.
            With zuSetzendesRitzel
                ' RitzelTyp
                RitzelTypUpDownComboBox.SelectedValue = .Ritzel_Typ
                RitzelSchluesselFilter.AusgewaehlterRitzelTyp = .Ritzel_Typ

                ' Modul und Kegelzahn
                RitzelModulUpDownComboBox.DataSource = RitzelSchluesselFilter.VerfuegbareModule
                RitzelModulUpDownComboBox.SelectedValue = .Modul
                RitzelSchluesselFilter.AusgewaehltesModul = .Modul

                ' Zähnezahl
                RitzelZaehnezahlUpDownComboBox.DataSource = RitzelSchluesselFilter.VerfuegbareZaehnezahl
                RitzelZaehnezahlUpDownComboBox.SelectedValue = .Zaehnezahl
                RitzelSchluesselFilter.AusgewaehlteZaehnezahl = .Zaehnezahl

                ' Schraegungswinkel
                RitzelSchraegungswinkelUpDownComboBox.DataSource = RitzelSchluesselFilter.VerfuegbareSchraegungswinkel
                RitzelSchraegungswinkelUpDownComboBox.SelectedValue = .Schraegungswinkel
                RitzelSchluesselFilter.AusgewaehlterSchraegungswinkel = .Schraegungswinkel
            End With

        Finally
            _changeIntern = changeInternAlt
        End Try
    End Sub

    ''' <summary>
    ''' Legt das Tooltip (textcode, image) eines Ritzeltyps fest.
    ''' </summary>
    ''' <param name="aktuellesRitzel">Ritzel aus dessen Daten der Typ und das Tooltip ermittelt wird.</param>
    Private Sub AktualisiereRitzelTypToolTip(ByVal aktuellesRitzel As NORROVIO.DriveControl.Entities.Ritzel)

        Dim TTimage As Image
        Dim TTTextCode As String

        If aktuellesRitzel Is Nothing Then
            TTimage = Nothing
            TTTextCode = Nothing
        Else
            ' The resource and text code are named after the pinion type; type X gives
            ' "Ritzeltyp_X" and "Regelstrecke_Ritzel_RitzelTyp_X". A missing resource yields no
            ' image.
            TTimage = CType(My.Resources.Res_ScreenTips.ResourceManager.GetObject($"Ritzeltyp_{aktuellesRitzel.Ritzel_Typ}"), Bitmap)
            TTTextCode = $"Regelstrecke_Ritzel_RitzelTyp_{aktuellesRitzel.Ritzel_Typ}"
        End If

        ScreenTipExtender.SetScreenTipImage(RitzelTypUpDownComboBox, TTimage)
        ScreenTipExtender.SetScreenTipTextCode(RitzelTypUpDownComboBox, TTTextCode)
    End Sub

    Private Sub AktualisiereSelektiertesRitzel(ByVal zuSetzendesRitzel As NORROVIO.DriveControl.Entities.Ritzel)

        ' The load filter receives the pinion as the preselection for the table.
        RitzelfilterManager.Auslastungsfilter.FilterArgs.VorselektiertesRitzel = zuSetzendesRitzel

        AktualisiereRitzelTypToolTip(zuSetzendesRitzel)
    End Sub

    Private Sub ResetRitzelAuswahl()
        Dim changeInternAlt = _changeIntern
        Try
            _changeIntern = True

            If RitzelSchluesselFilter Is Nothing Then
                Return
            End If

            ' RitzelTyp
            RitzelTypUpDownComboBox.SelectedValue = Nothing 'bedeutet: >>> "cbo_ackt".SelectedIndex = -1
            RitzelTypUpDownComboBox.DropDownElement.Text = Nothing
            RitzelSchluesselFilter.AusgewaehlterRitzelTyp = Nothing

            ' Modul
            RitzelModulUpDownComboBox.DataSource = Nothing
            RitzelModulUpDownComboBox.DropDownElement.Text = Nothing
            RitzelSchluesselFilter.AusgewaehltesModul = Nothing

            ' Zähnezahl
            RitzelZaehnezahlUpDownComboBox.DataSource = Nothing
            RitzelZaehnezahlUpDownComboBox.DropDownElement.Text = Nothing
            RitzelSchluesselFilter.AusgewaehlteZaehnezahl = Nothing

            ' Schraegungswinkel
            RitzelSchraegungswinkelUpDownComboBox.DataSource = Nothing
            RitzelSchraegungswinkelUpDownComboBox.DropDownElement.Text = Nothing
            RitzelSchluesselFilter.AusgewaehlterSchraegungswinkel = Nothing

        Finally
            _changeIntern = changeInternAlt
        End Try
    End Sub


    ''' <summary>
    ''' Sorgt für das Zurücksetzen des DropDownFilter und zeigt die nicht gefilterten Controls an
    ''' </summary>
    ''' <param name="sender">Checkbox - Eigenschaft für das Verwenden des Ritzels (Anzeigen der Ritzel-DropDownCkeckboxen)</param>
    Private Sub VerwendenCheckBox_ToggleStateChanged(ByVal sender As Object, ByVal args As StateChangedEventArgs) Handles VerwendenCheckBox.ToggleStateChanged

        'Wenn über die allgemeine Suche das Ritzel gesetzt wurde, kann der Event derzeit nicht deaktiviert und hier interne change dispatching angewendet werden
        If Me.IsDesignTime(Me.DesignMode) OrElse _changeIntern Then
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Switching off resets the whole filter manager and builds a key filter with
        ' RitzelVerwenden False. Switching on only activates geometry matching.
        If args.ToggleState = ToggleState.Off Then
            'Filterarray auf "true" setzen
            RitzelfilterManager.ResetFilterManager()

            RitzelSchluesselFilter = _ritzelSchluesselFilterFactory.Create(RitzelfilterManager.VerfuegbareRitzel, False)
            AktualisiereRitzelTypToolTip(Nothing)

        ElseIf args.ToggleState = ToggleState.On Then
            'Filterarray auf "true" setzen
            RitzelfilterManager.Geometrieabgleich.FilterAktiv = True

            RitzelSchluesselFilter = _ritzelSchluesselFilterFactory.Create(RitzelfilterManager.VerfuegbareRitzel, True)

        End If

        SetRitzelTabelleButtonHintergrund()
        SetRitzelAndControlsEnabled()

        ' Listeners receive ValueChanged after SetRitzelAndControlsEnabled applies the
        ' prioritized pinion and enables the controls.
        RaiseEvent ValueChanged(Me, New EventArgs)

    End Sub

    Private Sub SetRitzelAndControlsEnabled()
        Dim checkedVerwenden = VerwendenCheckBox.Checked
        If checkedVerwenden Then
            ' The priority uses the gearbox output shaft, or Nothing when no gearbox is set.
            SetRitzel(RitzelSchluesselFilter.GetPriorisiertesRitzel(RitzelfilterManager.Geometrieabgleich.Getriebe?.OP_AbW))
        Else
            SetRitzel(Nothing)
        End If
        SetControlsEnabled(checkedVerwenden)
    End Sub

    Private Sub SetControlsEnabled(ByVal verwenden As Boolean)
        RitzelTabelleOeffnenRadButton.Enabled = verwenden
        RitzelZuruecksetzenRadButton.Enabled = verwenden

        RitzelTypUpDownComboBox.Enabled = verwenden
        RitzelModulUpDownComboBox.Enabled = verwenden
        RitzelZaehnezahlUpDownComboBox.Enabled = verwenden
        RitzelSchraegungswinkelUpDownComboBox.Enabled = verwenden
    End Sub

#End Region

#End Region

#Region "Zubehör und Regelstreckenzubehör"

    Public Sub SetDefaults() Implements IContainerInformation.SetDefaults
    End Sub

    Private Function GetAbtriebswelleFilter(ByVal feld As GetriebeFeld, ByVal erlaubteAbtriebswellen As String()) As GetriebeFeldFilter
        ' The predicate compares membership with RitzelVerwenden, which is read each time the
        ' filter runs. With a pinion in use, only gearboxes whose output shaft option is in the
        ' list pass. Without one, only gearboxes whose shaft is not in the list pass; for example,
        ' a listed shaft gives True, which is not equal to False, so that gearbox is excluded.
        Return New GetriebeFeldFilter(feld, Function(g) erlaubteAbtriebswellen.Contains(DirectCast(GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(GetriebeFeld.AusführungAbtriebswelle), FeldEinstellung(Of DriveControl.Entities.Getriebe)).OptionSelector.Invoke(g)) = RitzelVerwenden, $"Filterung der Ausführungsabtriebswelle auf [{String.Join(" / ", erlaubteAbtriebswellen)}].")
    End Function

    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As RitzelZahnstange) _
        Implements IZubehoer(Of RitzelZahnstange).FillDriveControlEntityInstance

        ' The fields below are only written when a pinion is used and selected; otherwise the
        ' instance keeps whatever values it already had. FensaniaRitzelVerwenden after the block is
        ' always written.
        If RitzelSchluesselFilter.RitzelVerwenden AndAlso RitzelSchluesselFilter.AusgewaehltesRitzel IsNot Nothing Then

            'IST_A ist die Entfernung vom Getriebeanbaupunkt bis zum Verzahnungsanfang
            If Getriebe IsNot Nothing Then
                ' Distance from the gearbox mounting point to the start of the toothing. Only
                ' Verzahnungsbreite is halved. For example, l3 = 100, l4 = 20, Gesamtbreite = 60
                ' and Verzahnungsbreite = 40 give 100 - 20 + 60 - 20 = 120.
                driveControlEntityInstance.A = Getriebe.FensaniaGetriebe.abtrieb_l3 - Getriebe.FensaniaGetriebe.abtrieb_l4 +
                RitzelSchluesselFilter.AusgewaehltesRitzel.Gesamtbreite -
                RitzelSchluesselFilter.AusgewaehltesRitzel.Verzahnungsbreite / 2
            End If

            driveControlEntityInstance.Jr = RitzelSchluesselFilter.AusgewaehltesRitzel.J_Ritzel
            driveControlEntityInstance.d = RitzelSchluesselFilter.AusgewaehltesRitzel.Waelzkreisdurchmesser
            driveControlEntityInstance.Beta = RitzelSchluesselFilter.AusgewaehltesRitzel.Schraegungswinkel

            driveControlEntityInstance.Ritzel = RitzelSchluesselFilter.AusgewaehltesRitzel
            driveControlEntityInstance.RitzelAnbaubar = IstRitzelAnbaubar()

        End If

        driveControlEntityInstance.FensaniaRitzelVerwenden = RitzelVerwenden

    End Sub

    Public Sub SetZubehoer(ByVal zubehoerEntity As NORROVIO.Serialization.V5.Regelstrecke.Zubehoer.Zubehoer) _
        Implements IZubehoer(Of RitzelZahnstange).SetZubehoer
        zubehoerEntity.Check4ArgumentNull(NameOf(zubehoerEntity), Nothing)

        Dim changeInternAlt = _changeIntern
        Try
            _changeIntern = True

            ' The entity must be a RitzelAuswahl; any other Zubehoer type throws
            ' InvalidCastException.
            Dim zubehoerRitzelAuswahl = CType(zubehoerEntity, NORROVIO.Serialization.V5.Regelstrecke.Zubehoer.RitzelZahnstange.RitzelAuswahl)

            ' Gibt es ein Ritzel in der Auslastung?
            Dim gefundenesRitzel = Repositories.Current.RitzelRepository.GetRitzel(zubehoerRitzelAuswahl.Ritzel, zubehoerRitzelAuswahl.Schnittstelle_Getriebe)

            ' Checked is set under _changeIntern, so the toggle handler does not run, and
            ' RitzelVerwenden and the dropdowns are cleared here instead.
            If gefundenesRitzel Is Nothing Then
                Logger.Warn($"Ritzel [{zubehoerRitzelAuswahl.Ritzel}] [{zubehoerRitzelAuswahl.Schnittstelle_Getriebe}] wurde nicht gefunden.")
                VerwendenCheckBox.Checked = False
                ' RitzelVerwenden has to be cleared by hand because the toggle handler does not
                ' run.
                RitzelSchluesselFilter.RitzelVerwenden = False
                SetRitzel(Nothing)
            Else
                ' Ritzelfilter setzen
                VerwendenCheckBox.Checked = True

                ' verfügbare Ritzel vom Getriebeausgewählte Ritzel kommen vom Getriebeauswahl
                RitzelSchluesselFilter = _ritzelSchluesselFilterFactory.Create(RitzelfilterManager.VerfuegbareRitzel, True, gefundenesRitzel?.Ritzel_Typ, gefundenesRitzel?.Modul, gefundenesRitzel?.Zaehnezahl, gefundenesRitzel?.Schraegungswinkel)

                RitzelfilterManager.Geometrieabgleich.FilterAktiv = True

                'Ritzel aus dem Zubehör wenn es gefunden wurde das ausgewählte Ritzel setzen.
                RitzelSchluesselFilter.AusgewaehltesRitzel = gefundenesRitzel


                SetRitzel(gefundenesRitzel)

            End If

            ' The toggle handler was skipped, so the enabled state is applied here from the
            ' checkbox.
            SetControlsEnabled(VerwendenCheckBox.Checked)

        Finally
            _changeIntern = changeInternAlt
        End Try

    End Sub

    Public Function GetZubehoer() As NORROVIO.Serialization.V5.Regelstrecke.Zubehoer.Zubehoer _
        Implements IZubehoer(Of RitzelZahnstange).GetZubehoer

        ' Erstelle Ritzel Auswahl 
        Dim zubehoerRitzelAuswahl As New NORROVIO.Serialization.V5.Regelstrecke.Zubehoer.RitzelZahnstange.RitzelAuswahl()

        ' Pinion and gearbox interface together form the lookup key used by SetZubehoer. Without a
        ' selected pinion, both are saved as Nothing.
        zubehoerRitzelAuswahl.Ritzel = Ritzel?.mn
        zubehoerRitzelAuswahl.Schnittstelle_Getriebe = Ritzel?.Schnittstelle_Getriebe

        Return zubehoerRitzelAuswahl
    End Function

#End Region

#Region "Delegieren von Filterfunktionen"

    ''' <summary>
    ''' Yields the gearbox field filters that follow the pinion choice. Baugroesse yields nothing
    ''' unless a pinion is selected and geometry matching is active. The repository is queried and
    ''' AusgewaehltesRitzel is read each time a gearbox is tested.
    ''' </summary>
    Public Iterator Function Create(getriebeFeld As GetriebeFeld, ausgewaehlterWertErmitteln As Func(Of GetriebeFeld, String)) As IEnumerable(Of IFeldFilter(Of GetriebeFeld, DriveControl.Entities.Getriebe)) _
        Implements IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe).Create

        Dim abtriebswellen = Repositories.Current.RitzelRepository.GetRitzelAbtriebswellen

        Select Case getriebeFeld
            Case GetriebeFeld.Baureihe
                'Wenn ein Ritzel gefunden wurde, dann soll die Auswahlliste dem Ritzel folgen.
                If RitzelSchluesselFilter.AusgewaehltesRitzel Is Nothing Then
                    Yield GetAbtriebswelleFilter(getriebeFeld, abtriebswellen)
                ElseIf RitzelfilterManager.Geometrieabgleich.FilterAktiv Then
                    ' Only series that share an interface with the selected pinion's
                    ' Schnittstelle_Getriebe pass.
                    Yield New GetriebeFeldFilter(getriebeFeld, Function(g) Repositories.Current.RitzelRepository.GetRitzelzahnstangenSchnittstellen(RitzelSchluesselFilter.AusgewaehltesRitzel.Schnittstelle_Getriebe).Any(Function(schnittstelle) schnittstelle.Serie = g.Serie), $"Filterung der Baureihe anhand der Ritzelschnittstelle [{RitzelSchluesselFilter.AusgewaehltesRitzel.Schnittstelle_Getriebe}].")
                Else
                    ' Without geometry matching, the shaft filter uses the shafts allowed for the
                    ' selected pinion type instead of all pinion shafts.
                    Yield GetAbtriebswelleFilter(getriebeFeld, Repositories.Current.RitzelRepository.GetAbtriebswelle(RitzelSchluesselFilter.AusgewaehltesRitzel.Ritzel_Typ))
                End If

            Case GetriebeFeld.Baugröße
                'Wenn ein Ritzel gefunden wurde, dann soll die Auswahlliste dem Ritzel folgen.
                If RitzelSchluesselFilter.AusgewaehltesRitzel IsNot Nothing AndAlso RitzelfilterManager.Geometrieabgleich.FilterAktiv Then
                    Yield New GetriebeFeldFilter(getriebeFeld, Function(g) Repositories.Current.RitzelRepository.GetRitzelzahnstangenSchnittstellen(RitzelSchluesselFilter.AusgewaehltesRitzel.Schnittstelle_Getriebe).Any(Function(schnittstelle) schnittstelle.Baugroesse = g.Baugroesse AndAlso schnittstelle.Serie = g.Serie), $"Filterung der Baureihe und Baugröße anhand der Ritzelschnittstelle [{RitzelSchluesselFilter.AusgewaehltesRitzel.Schnittstelle_Getriebe}]")
                End If

            Case GetriebeFeld.AusführungAbtriebswelle
                Yield GetAbtriebswelleFilter(getriebeFeld, abtriebswellen)
        End Select

    End Function


#End Region

End Class
End Namespace
