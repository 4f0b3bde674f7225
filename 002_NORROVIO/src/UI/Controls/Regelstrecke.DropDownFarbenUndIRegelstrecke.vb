' Keeps the gearbox and motor drop-downs consistent with their filter state, and implements the
' IRegelstrecke members that rebuild accessory and load panels, switch motor trace mode, apply a
' new calculation and process messages. A field the filter reports as red is marked unavailable
' and shows the filter's selected text. Otherwise the field gets the fresh list and keeps its
' selection. Around programmatic updates, _changeIntern is saved, set to True and then restored to
' its earlier value rather than to False, so nested calls leave the caller's state unchanged. CAD
' request checks run license, geometry, flange and adapter-plate tests in sequence.
Imports Nova.Types
Imports NORROVIO.UI.Common
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.Extensions
Imports NORROVIO.DriveControl.EigenberechnungCalc
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.My.Resources
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.UI.Controls
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Auswahl
Imports Nova.Types.Extensions
Imports Nova.WinForms.Application
Imports Nova.WinForms.Controls
Imports Nova.WinForms.Extensions
Imports Telerik.WinControls.UI
Imports NORROVIO.UI.Motor
Imports NORROVIO.UI.Getriebe
Imports NORROVIO.UI.Zubehoer
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.DriveControl.Services
Imports NORROVIO.DriveControl.Regelstrecke.Adapterplatten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Lib.Helpers
Imports NORROVIO.Lib.Color
Imports NORROVIO.UI.Ritzel
Imports NORROVIO.Lib.ContainerPruefung
Imports NORROVIO.UI.Manager.Applikation
Imports NORROVIO.DriveControl
Imports NORROVIO.UI.ITzubehoer

Namespace UI.Controls
Partial Public Class Regelstrecke
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements IReagiereAufMeldungenControl
    Implements IRegelstrecke

#Region "Drop Down Farben setzen"

    ''' <summary>
    ''' Colors the gearbox series, size and ratio fields in that order, then each option control, so
    ''' a parent's unavailable state is already set when ResetDataSource handles its child.
    ''' </summary>
    Private Sub SetDropDownFarbenGetriebe()
        Dim intern = _changeIntern
        _changeIntern = True

        SetDropDownFarbe(GetriebeBaureiheDropDown, GetriebeColorManager.BaureiheRot, GetriebeSchluesselFilter.AusgewählteBaureihe, GetriebeSchluesselFilter.VerfügbareBaureihen)
        ' Size and ratio are formatted with the drop-down's own FormatString, so the unavailable
        ' text and the integer parse in SetDropDownFarbe see the same text the list displays.
        SetDropDownFarbe(GetriebeBaugrößeDropDown, GetriebeColorManager.BaugrößeRot, GetriebeSchluesselFilter.AusgewählteBaugröße.ToString(GetriebeBaugrößeDropDown.FormatString), GetriebeSchluesselFilter.VerfügbareBaugrößen)
        SetDropDownFarbe(GetriebeÜbersetzungDropDown, GetriebeColorManager.ÜbersetzungRot, GetriebeSchluesselFilter.AusgewählteÜbersetzung.ToString(GetriebeÜbersetzungDropDown.FormatString), GetriebeSchluesselFilter.VerfügbareÜbersetzungen)

        ' Option fields use the GetriebeEigenschaft overload, which takes a WertMitBezeichnung
        ' list built for the current application language.
        For Each eigenschaft As KeyValuePair(Of GetriebeFeld, GetriebeEigenschaft) In _getriebeEigenschaften.Value
            SetDropDownFarbe(eigenschaft.Value, GetriebeColorManager.GetriebeOptionRot(eigenschaft.Key), GetriebeOptionenFilter.AusgewaehlterWert(eigenschaft.Key), GetriebeOptionenFilter.VerfuegbareGetriebeOptionen(eigenschaft.Key, Main.gApp.Language))
        Next

        _changeIntern = intern
    End Sub

    Private Sub SetDropDownFarbenMotor()
        Dim intern = _changeIntern
        _changeIntern = True

        SetDropDownFarbe(MotorHerstellerDropDown, MotorColorManager.HerstellerRot, MotorenSchluesselFilter.AusgewählterHersteller, MotorenSchluesselFilter.VerfügbareHersteller)
        SetDropDownFarbe(MotorBaureiheDropDown, MotorColorManager.BaureiheRot, MotorenSchluesselFilter.AusgewählteBaureihe, MotorenSchluesselFilter.VerfügbareBaureihen)
        SetDropDownFarbe(MotorGrundtypDropDown, MotorColorManager.GrundtypRot, MotorenSchluesselFilter.AusgewählterGrundtyp, MotorenSchluesselFilter.VerfügbareGrundtypen)
        SetDropDownFarbe(MotorSpezialtypDropDown, MotorColorManager.SpezialtypRot, MotorenSchluesselFilter.AusgewählterSpezialtyp, MotorenSchluesselFilter.VerfügbareSpezialtypen)

        ' A default KeyValuePair (key 0.0, value Nothing) means no voltage is selected, so the
        ' text stays empty and SetDropDownFarbe skips re-parsing it. Otherwise
        ' KeyValuePair.ToString yields the "[key, value]" form that SetDropDownFarbe splits apart
        ' again.
        Dim aktuelleSpannung As String = String.Empty
        If Not MotorenSchluesselFilter.AusgewaehlteSpannung.Equals(New KeyValuePair(Of Double, String)()) Then
            aktuelleSpannung = MotorenSchluesselFilter.AusgewaehlteSpannung.ToString
        End If

        Dim verfuegbareSpannungen As KeyValuePair(Of Double, String)() = MotorenSchluesselFilter.GetVerfuegbareSpannungen()
        ' Keyed by the display string from GetSpannungString, with each original pair as the
        ' value. Two voltages with the same display string would make ToDictionary throw.
        Dim verfuegbareMotorFrequenzen = verfuegbareSpannungen _
                            .ToDictionary(Function(m) RegelstreckenHelper.GetSpannungString(m.Key, m.Value))

        SetDropDownFarbe(MotorSpannungUpDownDropDown, MotorColorManager.SpannungRot, aktuelleSpannung, verfuegbareMotorFrequenzen)

        _changeIntern = intern
    End Sub


    ''' <summary>
    ''' Red fields get their list from ResetDataSource, which also handles the parent cascade, and
    ''' show the given text as the unavailable marker. Otherwise the list is rebound. With nothing
    ''' selected, the value matching the text is selected. With a value already selected, it is
    ''' captured before rebinding and assigned again afterwards.
    ''' </summary>
    Private Sub SetDropDownFarbe(dropDownControl As UpDownComboBox, feldRot As Boolean, textBeiRotemFeld As String, dataSource As Object)
        Dim intern = _changeIntern
        _changeIntern = True

        If feldRot Then
            ResetDataSource(dropDownControl, dataSource)
            dropDownControl.NichtVerfügbarText = textBeiRotemFeld
            dropDownControl.IstNichtVerfügbar = True
        Else
            If dropDownControl.SelectedValue Is Nothing Then
                dropDownControl.DataSource = dataSource
                Dim textBeiRotemFeldInt As Integer = 0
                ' Numeric text is selected as an Integer so it can match integer list values. For
                ' example "3" becomes 3, while text such as "K" stays a string.
                If Integer.TryParse(textBeiRotemFeld, textBeiRotemFeldInt) Then
                    dropDownControl.SelectedValue = CInt(textBeiRotemFeld)
                Else
                    dropDownControl.SelectedValue = textBeiRotemFeld
                End If
                ' For the voltage field, the selection just made is replaced by a rebuilt pair.
                ' "[400.0, 50 Hz]" is trimmed to "400.0, 50 Hz", split at ", " into "400.0" and
                ' "50 Hz", and becomes (400.0, "50 Hz").
                If dropDownControl Is MotorSpannungUpDownDropDown AndAlso Not String.IsNullOrEmpty(textBeiRotemFeld) Then
                    'Kodiert als: "[400.0, 50 Hz]"
                    Dim spannungBestandteile = textBeiRotemFeld.Trim("["c, "]"c).Split(New String() {", "}, StringSplitOptions.None)
                    Dim kvp As New KeyValuePair(Of Double, String)(CDbl(spannungBestandteile(0)), spannungBestandteile(1))
                    dropDownControl.SelectedValue = kvp
                End If
            Else
                Dim selectedValue = dropDownControl.SelectedValue
                dropDownControl.DataSource = dataSource
                dropDownControl.SelectedValue = selectedValue
            End If
            ' Both non-red branches clear the unavailable mark, including the one where a value
            ' was already selected.
            dropDownControl.IstNichtVerfügbar = False
        End If

        _changeIntern = intern
    End Sub

    ''' <summary>
    ''' When the field is not red, the list is replaced only if its contents differ, so an unchanged
    ''' list is not rebound. When red, the list is always set, the selection is cleared with index
    ''' -1, and the marker text and unavailable color are shown. This overload does not touch
    ''' _changeIntern and relies on its caller to have set it.
    ''' </summary>
    Private Sub SetDropDownFarbe(eigenschaft As GetriebeEigenschaft, feldRot As Boolean, textBeiRotemFeld As String, dataSource As IList(Of WertMitBezeichnung))
        If Not feldRot Then
            eigenschaft.DropDownForeColor = NORROVIOColors.VerfuegbarForeColor
            If Not WertMitBezeichnungListenSindGleich(eigenschaft.DataSource, dataSource) Then
                eigenschaft.DataSource = dataSource
            End If
        Else
            eigenschaft.DataSource = dataSource
            eigenschaft.SelectedIndex = -1
            eigenschaft.DropDownText = textBeiRotemFeld
            eigenschaft.DropDownForeColor = NORROVIOColors.NichtVerfuegbarForeColor
        End If
    End Sub

    ''' <summary>
    ''' Two Nothing lists count as equal, and exactly one Nothing counts as different. Otherwise
    ''' SequenceEqual compares element by element in order using the elements' Equals.
    ''' </summary>
    Private Function WertMitBezeichnungListenSindGleich(liste1 As IList(Of WertMitBezeichnung), liste2 As IList(Of WertMitBezeichnung)) As Boolean
        Return (liste1 Is Nothing AndAlso liste2 Is Nothing) OrElse (liste1 IsNot Nothing AndAlso liste2 IsNot Nothing AndAlso liste1.SequenceEqual(liste2))
    End Function

    ''' <summary>
    ''' The gearbox series and motor manufacturer fields head their chains and keep their current
    ''' list when red. Every other field gets the new list, which is cleared again if its parent is
    ''' unavailable. For example, a red gearbox series leaves size with no list, and a red size
    ''' leaves ratio with none. Gearbox parents are tested through IstNichtVerfügbar, motor parents
    ''' through their ForeColor.
    ''' </summary>
    Private Sub ResetDataSource(dropDownControl As UpDownComboBox, dataSource As Object)
        If dropDownControl IsNot GetriebeBaureiheDropDown AndAlso dropDownControl IsNot MotorHerstellerDropDown Then
            dropDownControl.DataSource = dataSource
            If dropDownControl Is GetriebeBaugrößeDropDown AndAlso GetriebeBaureiheDropDown.IstNichtVerfügbar Then
                dropDownControl.DataSource = Nothing
            End If
            If dropDownControl Is GetriebeÜbersetzungDropDown AndAlso GetriebeBaugrößeDropDown.IstNichtVerfügbar Then
                dropDownControl.DataSource = Nothing
            End If
            If dropDownControl Is MotorBaureiheDropDown AndAlso MotorHerstellerDropDown.ForeColor = NORROVIOColors.NichtVerfuegbarForeColor Then
                dropDownControl.DataSource = Nothing
            End If
            If dropDownControl Is MotorGrundtypDropDown AndAlso MotorBaureiheDropDown.ForeColor = NORROVIOColors.NichtVerfuegbarForeColor Then
                dropDownControl.DataSource = Nothing
            End If
            If dropDownControl Is MotorSpezialtypDropDown AndAlso MotorGrundtypDropDown.ForeColor = NORROVIOColors.NichtVerfuegbarForeColor Then
                dropDownControl.DataSource = Nothing
            End If
            If dropDownControl Is MotorSpannungUpDownDropDown AndAlso MotorSpezialtypDropDown.ForeColor = NORROVIOColors.NichtVerfuegbarForeColor Then
                dropDownControl.DataSource = Nothing
            End If
        End If
    End Sub
#End Region

#Region "Spezialfunktionen Getriebe"
    ''' <summary>
    ''' Gets the web link for the current gearbox series and replaces every "/de/" segment with the
    ''' URL part of the language matching the UI's two-letter ISO code. An empty or Nothing link
    ''' opens nothing.
    ''' </summary>
    Private Sub OpenLinkPage()
        Dim link As String = NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeLink(Getriebe.Serie)
        If Not String.IsNullOrEmpty(link) Then
            Dim selectedLanguage As String = Main.gApp.Language.TwoLetterIsoLanguageName
            Dim sprache As Language = NORROVIO.DriveControl.Repositories.Repositories.Current.DropDownsRepository.GetLanguage(selectedLanguage)
            link = link.Replace("/de/", sprache.URLLanguagePart)
            ' Using disposes only the Process object. StartLink may return Nothing, which
            ' Using accepts.
            Using p = Nova.Tools.StartLink(link)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Lets the control appear as its Titel wherever it is turned into text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Titel
    End Function
#End Region

#Region "Anfragen"

    ''' <summary>
    ''' True only when a motor exists, is asynchronous and is designed for inverter operation.
    ''' </summary>
    Private Function TechnischeDatenMotorDTWertAnzeigen() As Boolean
        Return (Motor IsNot Nothing AndAlso Motor.Motortyp = DriveControl.Motortyp.Asynchron AndAlso Motor.Motorauslegung = DriveControl.Motorauslegung.Umrichter)
    End Function
#End Region

    ''' <summary>
    ''' Runs the checks in a fixed order and returns False with a localized reason at the first
    ''' failure, so the order decides which reason the user sees. Motor.Flanschtyp is read without a
    ''' null check, so a motor must be selected before this is called.
    ''' </summary>
    Private Function CadAnfrageMoeglich() As CommentedValue(Of Boolean)
        Dim lizenz As New NORROVIO.Activation.License
        If String.IsNullOrWhiteSpace(lizenz.EMail) Then
            Return New CommentedValue(Of Boolean)(False, Main.gApp.Language.Text("UngueltigeEMailAdresse"))
        End If

        If NORROVIO.Lib.Filter.Getriebefilter.GetriebeGeometrieabgleich.MotorEinbauPrüfen(Motor, Getriebe).Any() Then
            Return New CommentedValue(Of Boolean)(False, Main.gApp.Language.Text("norrovio_Motor_nicht_anbaubar"))
        End If

        If Motor.Flanschtyp <> "B5" Then
            ' The reason joins the mounting-type text, the actual flange type, a line break and
            ' the contact-sales text.
            Return New CommentedValue(Of Boolean)(False, $"{Main.gApp.Language.Text("norrovio_MotorMontageart")} {Motor.Flanschtyp}{vbCrLf}{Main.gApp.Language.Text("norrovio_VertriebKontaktieren")}")
        End If

        'Adapter- und Schrumpfplatten prüfen
        If Not AdapterplattenAnbaubarkeitPruefen(False) Then
            Return New CommentedValue(Of Boolean)(False, Main.gApp.Language.Text("norrovio_Motor_nicht_anbaubar"))
        End If

        ' Success carries no reason text.
        Return New CommentedValue(Of Boolean)(True)
    End Function

    ''' <summary>
    ''' Prüft, ob die Adapterplatten anbaubar sind
    ''' </summary>
    ''' <param name="OP_An_r_oder_t_Erlaubt">True: für Kalkulationen (OP_An = r oder t ist erlaubt), False: für Anfragen (OP_An muss eindeutig sein)</param>
    Private Function AdapterplattenAnbaubarkeitPruefen(OP_An_r_oder_t_Erlaubt As Boolean) As Boolean
        ' "A" is never fittable. "R" and "T" are decided only by the flag: True for calculations,
        ' False for requests. For example, OP_An "R" during a request returns False. Any other
        ' value needs an adapter plate with a minimum flange shaft length and a matching
        ' shaft-diameter record.
        If Getriebe.OP_An = "A" Then
            Return False
        End If

        If Getriebe.OP_An = "R" OrElse Getriebe.OP_An = "T" Then
            Return OP_An_r_oder_t_Erlaubt
        End If

        If AdapterplattenManager.GetMinMotorflanschWellenlaengeAdapterplatte(Getriebe, Motor) Is Nothing Then
            Return False
        End If

        ' A record must match all three values at once: motor shaft diameter Dw, gearbox D30 and
        ' OP_Spa.
        Return NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeMotorwellenDurchmesser().Any(Function(m) m.Dw = Motor.DMotorwelle AndAlso m.D30 = Getriebe.D30 AndAlso m.OP_Spa = Getriebe.OP_Spa)
    End Function

#Region "Zuweisung der Getriebeeigenschaften"

    ''' <summary>
    ''' Maps each GetriebeFeld to its control and wires each control's SelectedValueChanged handler.
    ''' Two controls with the same GetriebeFeld make Dictionary.Add throw. Each call attaches the
    ''' handler to every found control again.
    ''' </summary>
    Private Function GetGetriebeEigenschaften() As Dictionary(Of GetriebeFeld, GetriebeEigenschaft)
        Dim eigenschaften As New Dictionary(Of GetriebeFeld, GetriebeEigenschaft)()
        For Each eigenschaft As GetriebeEigenschaft In Me.FindControls(Of GetriebeEigenschaft)()
            AddHandler eigenschaft.SelectedValueChanged, AddressOf GetriebeEigenschaft_SelectedValueChanged
            eigenschaften.Add(eigenschaft.GetriebeFeld, eigenschaft)
        Next
        Return eigenschaften
    End Function
#End Region

    ''' <summary>
    ''' Returns Nothing for a Nothing message, which MeldungenVerarbeiten uses to clear the tooltip.
    ''' </summary>
    Private Function GetMeldungstext(meldung As DriveControl.Regelstrecke.Meldungen.Meldung) As String
        Return meldung?.GetMeldungsText(Main.gApp.Language)
    End Function

    ''' <summary>
    ''' Enables or disables every gearbox option control together.
    ''' </summary>
    Private Sub SetzeGetriebeEinstellungenAktivStatus(aktivieren As Boolean)
        For Each eigenschaft As GetriebeEigenschaft In _getriebeEigenschaften.Value.Values
            eigenschaft.Enabled = aktivieren
        Next
    End Sub

#Region "Meldungen"
    ''' <summary>
    ''' Erzeugt eine Abhaengigkeit zwischen Meldungscode und Control
    ''' </summary>
    ''' <returns>Dictionary mit Key = Meldungscode und Control = Value. Hier als Liste, da z.B. die Wirkungsgrad-Textbox und die Margin-Grafik gehighlighted werden sollen</returns>
    Public Function GetMeldungscodeHighlighedControlsMapping() As IDictionary(Of String, IEnumerable(Of IHighlightMeldungen)) Implements IReagiereAufMeldungenControl.GetMeldungscodeHighlighedControlsMapping
        ' Only the low-temperature gearbox message is mapped, and it highlights the T2Z
        ' technical-data control. MeldungenVerarbeiten walks this mapping on each call.
        Dim mapping As New Dictionary(Of String, IEnumerable(Of IHighlightMeldungen))
        mapping.Add("Getriebe_Tieftemperatur",
                        New IHighlightMeldungen() {TechnischeDatenGetriebe_T2Z})
        Return mapping
    End Function
#End Region

#Region "IRegelstrecke"

    ''' <summary>
    ''' Drawing and layout are suspended while the panel is emptied and refilled, then the view
    ''' scrolls to the top and is redrawn. The sequence is stored as an array so
    ''' RefreshRitzelVerbindungsElemente can enumerate it later without running the source again.
    ''' </summary>
    Public Sub ZubehoerControlsAktualisieren(zubehoerControls As IEnumerable(Of ControlContainerMappingElementBase(Of IZubehoer))) Implements IRegelstrecke.ZubehoerControlsAktualisieren
        GetriebeItemsScrollablePanel.SuspendDrawing()
        GetriebeZubehoerTableLayoutPanel.SuspendLayout()

        _zubehoerControls = zubehoerControls.ToArray()
        GetriebeZubehoerTableLayoutPanel.Controls.Clear()
        For Each Elem As ControlContainerMappingElementBase(Of IZubehoer) In _zubehoerControls
            GetriebeZubehoerTableLayoutPanel.Controls.Add(Elem.Container)
        Next
        GetriebeItemsScrollablePanel.VerticalScrollbar.PerformFirst()

        GetriebeZubehoerTableLayoutPanel.ResumeLayout()
        GetriebeItemsScrollablePanel.ResumeDrawing(True)
    End Sub

    Public Sub SetMotorTraceModus(motorTraceModusAktiv As Boolean) Implements IRegelstrecke.SetMotorTraceModus
        ' The early return means the event fires only when the mode actually changes.
        If _motorTraceImportModusAktiv = motorTraceModusAktiv Then
            Return
        End If

        _motorTraceImportModusAktiv = motorTraceModusAktiv
        RaiseEvent MotorTraceModusChanged(Me, New MotorTraceModusEventArgs(motorTraceModusAktiv))

        ' The three load-input toggle buttons are disabled while trace mode is active.
        LastdefinitionToggleButtons.LasteingabeKonstantToggleButton.Enabled = Not motorTraceModusAktiv
        LastdefinitionToggleButtons.LasteingabeDreieckToggleButton.Enabled = Not motorTraceModusAktiv
        LastdefinitionToggleButtons.LasteingabeTrapezToggleButton.Enabled = Not motorTraceModusAktiv

        If motorTraceModusAktiv Then
            ' Single throws unless each list holds exactly one continuous shaft. Leaving trace
            ' mode swaps only the images back and keeps these connection elements.
            _verbindungselemente.MotorGetriebe = Verbindungselement.GetVerbindungselementeListe(VerbindungselementEinbauOrt.MotorGetriebe).Single(Function(v) v.Typ = VerbindungselementTyp.DurchgehendeWelle)
            _verbindungselemente.GetriebeLast = Verbindungselement.GetVerbindungselementeListe(VerbindungselementEinbauOrt.GetriebeLast).Single(Function(v) v.Typ = VerbindungselementTyp.DurchgehendeWelle)

            VerbindungselementGetriebeLastPictureBox.Image = CType(My.Resources.Res_Regelstrecke.ResourceManager.GetObject(Verbindungselement_Eingabe_DurchgehendeWelle), Bitmap)
            VerbindungselementMotorGetriebePictureBox.Image = CType(My.Resources.Res_Regelstrecke.ResourceManager.GetObject(Verbindungselement_Eingabe_DurchgehendeWelle), Bitmap)
        Else
            VerbindungselementGetriebeLastPictureBox.Image = CType(My.Resources.Res_Regelstrecke.ResourceManager.GetObject(Verbindungselement_DurchgehendeWelle), Bitmap)
            VerbindungselementMotorGetriebePictureBox.Image = CType(My.Resources.Res_Regelstrecke.ResourceManager.GetObject(Verbindungselement_DurchgehendeWelle), Bitmap)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the load panel the same way as the accessory panel, but keeps no reference to the
    ''' given controls.
    ''' </summary>
    Public Sub LastControlsAktualisieren(lastControls As IEnumerable(Of Control)) Implements IRegelstrecke.LastControlsAktualisieren
        LastItemsScrollablePanel.SuspendDrawing()
        LastItemsTableLayoutPanel.SuspendLayout()

        LastItemsTableLayoutPanel.Controls.Clear()
        For Each Elem As Control In lastControls
            LastItemsTableLayoutPanel.Controls.Add(Elem)
        Next
        LastItemsScrollablePanel.VerticalScrollbar.PerformFirst()

        LastItemsTableLayoutPanel.ResumeLayout()
        LastItemsScrollablePanel.ResumeDrawing(True)
    End Sub

    Public Sub LastfallAnzeigeAktualisieren(neuerLastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements IRegelstrecke.LastfallAnzeigeAktualisieren
        Dim intern = _changeIntern
        ' Try/Finally restores the flag even if setting LasteingabeModus throws.
        Try
            _changeIntern = True
            LastdefinitionToggleButtons.LasteingabeModus = neuerLastfall
        Finally
            _changeIntern = intern
        End Try
    End Sub

    Public Sub LastfaelleAktualisieren(erlaubteLastfaelle As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)) Implements IRegelstrecke.LastfaelleAktualisieren
        LastdefinitionToggleButtons.LastfaelleAktualisieren(erlaubteLastfaelle)
    End Sub

    Public Sub LastImageAktualisieren(lastImage As Image) Implements IRegelstrecke.LastImageAktualisieren
        LastPictureBox.Image = lastImage
    End Sub

    ''' <summary>
    ''' The setter stores the value, updates the gauges, optionally passes Calc to both load
    ''' filters, and then refreshes gearbox, motors, pinion connection and gearbox data under
    ''' _changeIntern. It dereferences the value, so Nothing is not accepted.
    ''' </summary>
    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements IRegelstrecke.LetzteKalkulation
        Get
            Return _letzteKalkulation
        End Get
        Set(value As RegelstreckeKalkuliertEventArgs)
            _letzteKalkulation = value
            SetMessuhren()
            If _letzteKalkulation.AuslastungsFilterAktualisieren Then
                GetriebefilterManager.Auslastungsfilter.Kalkulation = Calc
                MotorenfilterManager.Auslastungsfilter.Kalkulation = Calc
            End If
            Dim intern = _changeIntern
            If _letzteKalkulation.Regelstrecke IsNot Nothing Then
                Try
                    _changeIntern = True
                    RefreshGetriebeAfterFilter()
                    RefreshMotorenAfterFilter()
                    RefreshRitzelVerbindungsElemente()
                    ReadTechnischeDatenGetriebe(Me.Getriebe)
                Finally
                    _changeIntern = intern
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' The load-side picture is shown by default. The first accessory that is a pinion selection
    ''' with RitzelVerwenden set turns the load-side connection into a new continuous shaft, updates
    ''' the connection elements, hides the picture and ends the loop. Without stored accessories,
    ''' only the picture is made visible.
    ''' </summary>
    Private Sub RefreshRitzelVerbindungsElemente()
        VerbindungselementGetriebeLastPictureBox.Visible = True
        If _zubehoerControls Is Nothing Then
            Return
        End If


        For Each ctr As ControlContainerMappingElementBase(Of IZubehoer) In _zubehoerControls
            Dim ritzelAuswahl = TryCast(ctr.Control, RitzelAuswahl)
            If ritzelAuswahl IsNot Nothing AndAlso ritzelAuswahl.RitzelVerwenden Then
                Dim durchgehendewelle = New NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle()
                _verbindungselemente.GetriebeLast = durchgehendewelle
                AktualisiereVerbindungselemente()
                VerbindungselementGetriebeLastPictureBox.Visible = False

                Return
            End If
        Next
    End Sub

    Public Function MeldungenErmitteln() As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung) Implements IRegelstrecke.MeldungenErmitteln
        ' The lifecycle message is appended after the geometry messages only when one exists, so
        ' the result never holds a Nothing entry.
        Dim getriebeLifecycleMeldung = GetGetriebeLifecycleStatusMeldung()

        If getriebeLifecycleMeldung Is Nothing Then
            Return GeometrieabgleichDurchführen()
        End If

        Return GeometrieabgleichDurchführen().Concat({getriebeLifecycleMeldung})
    End Function

    ''' <summary>
    ''' Every mapped control is updated on each call, so highlights for messages that are gone are
    ''' switched off. SingleOrDefault throws if two messages share a mapped code. A Nothing array
    ''' clears all highlights and tooltips.
    ''' </summary>
    Public Sub MeldungenVerarbeiten(meldungen() As DriveControl.Regelstrecke.Meldungen.Meldung) Implements IRegelstrecke.MeldungenVerarbeiten
        Dim meldungscodeControlsMapping = GetMeldungscodeHighlighedControlsMapping()
        For Each kvp In meldungscodeControlsMapping
            Dim meldung = meldungen?.SingleOrDefault(Function(m) m.Meldungscode = kvp.Key)
            Dim hatMeldung As Boolean = (meldung IsNot Nothing)
            For Each meldungsCtrl In kvp.Value
                meldungsCtrl.BorderHighlighted = hatMeldung
                meldungsCtrl.BorderHighlightedTooltip = GetMeldungstext(meldung)
            Next
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The first call, when either stored factory is missing, stores both factories, initializes
    ''' managers and drop-downs, and returns without using the field filter factory. Later calls
    ''' update the field filter factory and rebuild the filters around the current gearbox.
    ''' </summary>
    Public Sub GetriebeFactoryAktualisieren(getriebeSchluesselFactory As GetriebeSchluesselFilterManagerFactory,
                                       getriebeOptionenFactory As GetriebeOptionenFilterManagerFactory,
                                       getriebeFeldFilterFactory As NORROVIO.Lib.Filter.IFeldFilterFactory(Of NORROVIO.Lib.Filter.Auswahl.GetriebeFeld, NORROVIO.DriveControl.Entities.Getriebe)) Implements IRegelstrecke.GetriebeFactoryAktualisieren
        If _getriebeSchluesselFilterManagerFactory Is Nothing OrElse _getriebeOptionenFilterManagerFactory Is Nothing Then
            _getriebeSchluesselFilterManagerFactory = getriebeSchluesselFactory
            _getriebeOptionenFilterManagerFactory = getriebeOptionenFactory

            InitManager()
            InitDropDowns()
            Return
        End If

        _getriebeSchluesselFilterManagerFactory = getriebeSchluesselFactory
        _getriebeOptionenFilterManagerFactory = getriebeOptionenFactory

        GetriebefilterManager.Produktfilter.AktualisiereGetriebeFeldFilterFactory(getriebeFeldFilterFactory)
        ' Without a gearbox, SetGetriebe is called with Nothing and the filters are not rebuilt.
        If Me.Getriebe Is Nothing Then
            SetGetriebe(Me.Getriebe)
        Else
            ' The product filter is switched off while the key and option filters are rebuilt from
            ' the current series, size and ratio, then set back to its earlier state.
            Dim filterAktiv = GetriebefilterManager.Produktfilter.FilterAktiv
            GetriebefilterManager.Produktfilter.FilterAktiv = False
            _getriebeSchluesselFilter = _getriebeSchluesselFilterManagerFactory.Create(GetriebefilterManager.VerfügbareGetriebe, Me.Getriebe?.Serie, Me.Getriebe?.Baugroesse, Me.Getriebe?.Uebersetzung)
            ' Benutzerwerte are read from GetriebeOptionenFilter before _getriebeOptionenFilter is
            ' reassigned, carrying the user's option values into the new filter.
            _getriebeOptionenFilter = _getriebeOptionenFilterManagerFactory.Create(GetriebeSchluesselFilter.VerfügbareGetriebe, Me.Getriebe?.Serie, GetriebeOptionenFilter.Benutzerwerte, _motor)
            SetGetriebe(_getriebeOptionenFilter.GetPriorisiertesGetriebe(GetriebeSchluesselFilter.VerfügbareGetriebe))

            GetriebefilterManager.Produktfilter.FilterAktiv = filterAktiv
        End If
    End Sub
End Class
End Namespace
