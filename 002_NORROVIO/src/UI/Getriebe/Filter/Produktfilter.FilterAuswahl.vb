' Lets the user narrow a gearbox product list by series, gearbox type, protection class, output
' shaft design, backlash and ratio ranges, and lifecycle status. On load it builds one image
' checkbox per series from the repository, applies translated texts, then writes the current
' filter back into the controls. OnFilterChange turns the control state into a new
' GetriebeProduktfilterArgs via GetFilterArgs, stores it on FilterManager.Produktfilter, and
' refreshes every control from the result, with _changeIntern held True while that happens.
' Closing with Cancel puts back _startFilterArgs. The favourites button colour shows whether the
' checked series match the configured favourites.
Imports NORROVIO.DriveControl.Repositories
Imports Telerik.WinControls.UI
Imports NORROVIO.Lib.Filter
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.Lib
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Extensions
Imports System.Windows.Forms

Namespace UI.Getriebe.Filter
Partial Public Class Produktfilter
    Inherits NorrovioForm

    ''' <summary>
    ''' Ticks are formatted only once _formInitialized is set. The bounds come from the options
    ''' available in the current filter, not from the track bar's own range, and the formatting
    ''' itself is left to FormatTrackBar.
    ''' </summary>
    Private Sub ÜbersetzungTrackBar_TickFormatting(sender As Object, e As TickFormattingEventArgs) Handles ÜbersetzungTrackBar.TickFormatting
        If _formInitialized Then
            Dim valueMin As Double = FilterManager.Produktfilter.VerfügbareOptionen.ÜbersetzungMin
            Dim valueMax As Double = FilterManager.Produktfilter.VerfügbareOptionen.ÜbersetzungMax

            FormatTrackBar(e, valueMin, valueMax, ÜbersetzungTrackBar)
        End If
    End Sub

    ''' <summary>
    ''' Detaches the CheckedChanged handlers attached in LadeGetriebeserien, so the generated series
    ''' checkboxes no longer point back at FilterChanged once the form is disposed.
    ''' </summary>
    Public Sub Me_Disposed() Handles Me.Disposed
        For Each ctl As GetriebeserieImageCheckBox In _getriebeserienCheckBoxen
            RemoveHandler ctl.CheckedChanged, AddressOf FilterChanged
        Next
    End Sub

    ''' <summary>
    ''' The series checkboxes are created first because SetFavoritenButtonHintergrundFarbe,
    ''' GetFilterArgs and the SetControls steps all read _getriebeserienCheckBoxen.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        LadeGetriebeserien()

        SetTranslations()

        SetControls()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor

        ' Every change made during the session was already written to FilterManager by
        ' OnFilterChange, so Cancel has to restore the arguments held in _startFilterArgs. Any
        ' other dialog result keeps the latest arguments.
        If DialogResult = Windows.Forms.DialogResult.Cancel Then
            FilterManager.Produktfilter.FilterArgs = _startFilterArgs
        End If
    End Sub

    Private Sub SetFavoritenButtonHintergrundFarbe(aktiv As Boolean)
        LadenRadButton.BackColor = If(aktiv, _filterAktivFarbe, System.Drawing.Color.Empty)
    End Sub

    ''' <summary>
    ''' Compares the configured favourites with the checked series as sets plus a length check. For
    ''' example, config {A,B} with {B,A} checked gives an empty Except and equal lengths, so the
    ''' button is highlighted. With {A,B,C} checked, Except is still empty but 2 ≠ 3, so it is not.
    ''' </summary>
    Private Sub SetFavoritenButtonHintergrundFarbe()
        Dim configFavoriten As String() = Main.gApp.Environment.Config.GetriebeserieAuswahl
        Dim aktuelleFavoriten As String() = _getriebeserienCheckBoxen.Where(Function(c) c.Checked).Select(Function(c) c.Text).ToArray

        ' Prüfen ob ein Element von Favoriten in aktuelle Auswahl nicht enthalten ist. 
        Dim favoritenEqualsAkutelleAuswahl As Boolean = Not (configFavoriten.Except(aktuelleFavoriten).Any) AndAlso (configFavoriten.Length = aktuelleFavoriten.Length)
        SetFavoritenButtonHintergrundFarbe(favoritenEqualsAkutelleAuswahl)
    End Sub

    ''' <summary>
    ''' The configured series selection is applied only the first time in the application session.
    ''' After GetriebeProduktfilterGeladen is set, the checkbox states are left as they are, and the
    ''' filter and the count label are rebuilt from them.
    ''' </summary>
    Private Sub GespeicherteGetriebeserieAuswahlErmitteln()
        If Not Main.gApp.GetriebeProduktfilterGeladen Then
            For Each ctl As GetriebeserieImageCheckBox In _getriebeserienCheckBoxen
                ctl.Checked = Main.gApp.Environment.Config.GetriebeserieAuswahl.Contains(ctl.Text)
            Next
        End If

        Main.gApp.GetriebeProduktfilterGeladen = True

        FilterManager.Produktfilter.FilterArgs = GetFilterArgs()

        ' The "#,##0" format groups thousands, so 12345 is shown as 12,345, with the separator
        ' taken from the current culture.
        AnzahlGetriebeLabel.Text = FilterManager.VerfügbareGetriebe().Count.ToString("#,##0")
    End Sub


    ''' <summary>
    ''' Reports which handle was moved away from the available bounds, checking the start before the
    ''' end. For example, with bounds 3..100, the range 5..100 gives Left, 3..80 gives Right, 5..80
    ''' also gives Left, and 3..100 gives Nothing. The comparison uses exact Double equality.
    ''' </summary>
    Private Function GetTrackBarRegler(trackBar As RadTrackBar, valueMin As Double, valueMax As Double) As NORROVIO.Lib.Enums.Orientation?
        Dim rangeMin As Double = trackBar.Ranges.First().Start
        Dim rangeMax As Double = trackBar.Ranges.First().End

        If Not (rangeMin.Equals(valueMin)) Then Return NORROVIO.Lib.Enums.Orientation.Left
        If Not (rangeMax.Equals(valueMax)) Then Return NORROVIO.Lib.Enums.Orientation.Right
        Return Nothing
    End Function


    Private Sub LadeGetriebeserien()
        ' The repository list is ordered by Sortierung so that the checkboxes are added to the
        ' panel in that sequence.
        Dim baureihen As List(Of GetriebeBaureihe) = Repositories.Current.GetriebeRepository.GetGetriebeBaureihen()
        'sortieren nach Sortierfeld
        baureihen = baureihen.OrderBy(Function(baureihe) baureihe.Sortierung).ToList

        _getriebeserienCheckBoxen = New List(Of GetriebeserieImageCheckBox)
        For Each baureihe As GetriebeBaureihe In baureihen
            Dim ctl = New GetriebeserieImageCheckBox
            ' The picture is looked up by the resource name stored in Grafik_Produktfilter.
            ' ResourceManager.GetObject returns Nothing for a name it does not know.
            ctl.Image = My.Resources.Res_Produktfilter.ResourceManager.GetObject(baureihe.Grafik_Produktfilter)
            ctl.Text = baureihe.Serie
            ' Text and Baureihe both hold Serie, so the favourite comparison (by Text) and the
            ' filter arguments (by Baureihe) use the same values.
            ctl.Baureihe = baureihe.Serie

            AddHandler ctl.CheckedChanged, AddressOf FilterChanged

            _getriebeserienCheckBoxen.Add(ctl)
            GetriebeserieTableLayoutPanel.Controls.Add(ctl)
        Next

        ' The panel holds two checkboxes per row. With 7 series, Ceiling(3.5) = 4 rows are needed,
        ' so a panel with 6 rows loses 2. If more rows are needed than exist, the count is
        ' negative and nothing is removed.
        Dim unnötigeZeilen = GetriebeserieTableLayoutPanel.RowCount - CInt(Math.Ceiling(_getriebeserienCheckBoxen.Count / 2))
        EntferneLetzteZeilen(GetriebeserieTableLayoutPanel, unnötigeZeilen)

        SetFavoritenButtonHintergrundFarbe()
    End Sub

    ''' <summary>
    ''' Removes rows from the bottom, taking away the last RowStyle and then lowering RowCount each
    ''' time. RowStyles must hold at least RowCount entries. The final Invalidate repaints the
    ''' shrunken panel.
    ''' </summary>
    Private Sub EntferneLetzteZeilen(tableLayoutPanel As DoubleBufferedTableLayoutPanel, anzahl As Integer)
        For i = 1 To anzahl
            tableLayoutPanel.RowStyles.RemoveAt(tableLayoutPanel.RowCount - 1)
            tableLayoutPanel.RowCount -= 1
        Next

        tableLayoutPanel.Invalidate()
    End Sub

    ''' <summary>
    ''' Each button is checked only if its enum value matches, so for any value other than these
    ''' three, all three buttons end up unchecked.
    ''' </summary>
    Private Sub SetControlsLifecycleStatus()
        AlleProdukteRadioButton.IsChecked = FilterManager.Produktfilter.FilterArgs.LifecycleFilter = Getriebefilter.GetriebeLifecycleFilter.alle
        AktuelleProdukteRadioButton.IsChecked = FilterManager.Produktfilter.FilterArgs.LifecycleFilter = Getriebefilter.GetriebeLifecycleFilter.aktuell
        AbgekuendigteProdukteRadioButton.IsChecked = FilterManager.Produktfilter.FilterArgs.LifecycleFilter = Getriebefilter.GetriebeLifecycleFilter.Abgekuendigt
    End Sub

    ''' <summary>
    ''' Select Case True returns the first checked button in the listed order. If none is checked,
    ''' the exception propagates out through GetFilterArgs and OnFilterChange.
    ''' </summary>
    Private Function GetAusgewaehlteLifecycleStatus() As Getriebefilter.GetriebeLifecycleFilter
        Select Case True
            Case AlleProdukteRadioButton.IsChecked
                Return Getriebefilter.GetriebeLifecycleFilter.alle
            Case AktuelleProdukteRadioButton.IsChecked
                Return Getriebefilter.GetriebeLifecycleFilter.aktuell
            Case AbgekuendigteProdukteRadioButton.IsChecked
                Return Getriebefilter.GetriebeLifecycleFilter.Abgekuendigt
            Case Else
                Throw New Nova.UI.UnknownControlStateException("Ungültige Auswahl für den Produkttyp!")
        End Select
    End Function

    ''' <summary>
    ''' KeineGetriebeButton gets a tooltip twice below, and the later SetToolTip call decides the
    ''' text that is shown.
    ''' </summary>
    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("norrovio_GPFilter")
        ProdukteRadLabel.Text = Main.gApp.Language.Text("norrovio_Produkte")
        AlleProdukteRadioButton.Text = Main.gApp.Language.Text("Auswahl_Alle")
        AktuelleProdukteRadioButton.Text = Main.gApp.Language.Text("norrovio_optAktuelleProdukte")
        AbgekuendigteProdukteRadioButton.Text = Main.gApp.Language.Text("norrovio_FilterMotNichtAktuell")

        GetriebetypLabel.Text = Main.gApp.Language.Text("norrovio_Getriebetyp")
        KoaxialgetriebeCheckBox.Text = Main.gApp.Language.Text("norrovio_Koaxialtyp")
        WinkelgetriebeCheckBox.Text = Main.gApp.Language.Text("norrovio_WinkelTyp")

        SchutzartLabel.Text = Main.gApp.Language.Text("norrovio_Schutzart")

        GetriebeserieLabel.Text = Main.gApp.Language.Text("norrovio_Getriebeserie")
        AusführungAbtriebswelleLabel.Text = Main.gApp.Language.Text("Regelstrecke_AusführungAbtriebswelle")
        GlatteAbtriebswelleCheckBox.Text = Main.gApp.Language.Text("Pkey_OPAbW_B")
        FlanschwelleCheckBox.Text = Main.gApp.Language.Text("norrovio_OPAbW_OPF")
        AbtriebswellePassfederCheckBox.Text = Main.gApp.Language.Text("norrovio_OPAbW_OP7")
        HohlwelleCheckBox.Text = Main.gApp.Language.Text("norrovio_OPAbW_OP22_24")
        VerzahnteAbtriebswelleCheckBox.Text = Main.gApp.Language.Text("Pkey_OPAbW_C")
        FlanschHohlwelleMitPassstiftbohrungCheckBox.Text = Main.gApp.Language.Text("norrovio_OPAbw_OPFH")

        VerdrehspielLabel.Text = Main.gApp.Language.Text("Maß_Verdrehspiel")
        ÜbersetzungLabel.Text = Main.gApp.Language.Text("Regelstrecke_GetriebeÜbersetzung")

        ZutreffendeGetriebeLabel.Text = $"{Main.gApp.Language.Text("norrovio_ZutrGetribe")}:"
        AllesAuswählenButton.Text = Main.gApp.Language.Text("norrovio_mnuSelectAll", False)

        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
        ÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")

        ToolTip.SetToolTip(KeineGetriebeButton, Main.gApp.Language.Text("GetriebeProduktfilter_AuswahlLoeschen"))

        ' The count label is placed 3 pixels right of the translated label, because the label's
        ' width depends on the language. For example, X = 10 and Width = 120 give X = 133.
        Dim LeftLabel = (ZutreffendeGetriebeLabel.Location.X + ZutreffendeGetriebeLabel.Width + 3)
        AnzahlGetriebeLabel.Location = New Point(LeftLabel, ZutreffendeGetriebeLabel.Location.Y)

        ToolTip.SetToolTip(SpeichernRadButton, Main.gApp.Language.Text("Produktfilter_Favoriten_Speichern"))
        ToolTip.SetToolTip(LadenRadButton, Main.gApp.Language.Text("Produktfilter_Favoriten_Laden"))
        ToolTip.SetToolTip(KeineGetriebeButton, Main.gApp.Language.Text("Produktfilter_Alle_Abwählen"))
        ToolTip.SetToolTip(OpenPositionsrechnerRadButton, Main.gApp.Language.Text("Ribbon_Positionsrechner"))

    End Sub

    ''' <summary>
    ''' Reads every control into one set of arguments. Both track bars use only their first range.
    ''' </summary>
    Private Function GetFilterArgs() As Getriebefilter.GetriebeProduktfilterArgs
        Dim ausgewählteBaureihen As String() = GetAusgewählteBaureihen()
        Dim lifecycleFilter As Getriebefilter.GetriebeLifecycleFilter = GetAusgewaehlteLifecycleStatus()
        Dim ausgewählteAbtriebswellenAusführungen As GetriebeAbtriebswelle() = GetAusgewählteAbtriebswellenAusführungen()
        Dim ausgewählteGetriebetypen As Getriebetyp() = GetAusgewählteGetriebetypen()
        Dim verdrehspielMin As Single = VerdrehspielTrackBar.Ranges(0).Start
        Dim verdrehspielMax As Single = VerdrehspielTrackBar.Ranges(0).End
        ' The ratio range bounds are converted to Integer by Visual Basic's round-half-to-even
        ' rule, so 12.5 becomes 12 and 13.5 becomes 14.
        Dim übersetzungMin As Integer = ÜbersetzungTrackBar.Ranges(0).Start
        Dim übersetzungMax As Integer = ÜbersetzungTrackBar.Ranges(0).End
        Dim ausgewählteSchutzarten As GetriebeSchutzart() = GetAusgewählteSchutzarten()

        Dim getriebeDetails = New GetriebeRepository.GetriebeDetails(ausgewählteBaureihen,
                                                                     ausgewählteAbtriebswellenAusführungen,
                                                                     ausgewählteGetriebetypen,
                                                                     verdrehspielMin, verdrehspielMax, übersetzungMin, übersetzungMax,
                                                                     ausgewählteSchutzarten)

        Return New Getriebefilter.GetriebeProduktfilterArgs(getriebeDetails, lifecycleFilter)

    End Function

    ''' <summary>
    ''' The arguments have to be stored before SetControls runs, because SetControls reads the
    ''' options back from FilterManager.Produktfilter.
    ''' </summary>
    Private Sub OnFilterChange()
        FilterManager.Produktfilter.FilterArgs = GetFilterArgs()

        SetControls()

    End Sub


    ''' <summary>
    ''' Returns the Baureihe values of the checked series in panel order. The result is empty when
    ''' no series is checked.
    ''' </summary>
    Private Function GetAusgewählteBaureihen() As String()
        Return _getriebeserienCheckBoxen.Where(Function(checkBox) checkBox.Checked).Select(Function(checkBox) checkBox.Baureihe).ToArray
    End Function

    ''' <summary>
    ''' Each shaft the repository lists for a category is passed to AddToListIfChecked together with
    ''' that category's checkbox, so one checkbox covers a whole group of shaft variants.
    ''' </summary>
    Private Function GetAusgewählteAbtriebswellenAusführungen() As GetriebeAbtriebswelle()
        Dim ausgewählteAbtriebswellen As New List(Of GetriebeAbtriebswelle)

        For Each abtriebswelle In GetriebeRepository.GetGlatteAbtriebswellen()
            AddToListIfChecked(ausgewählteAbtriebswellen, GlatteAbtriebswelleCheckBox, abtriebswelle)
        Next

        For Each abtriebswelle In GetriebeRepository.GetFlanschWellen()
            AddToListIfChecked(ausgewählteAbtriebswellen, FlanschwelleCheckBox, abtriebswelle)
        Next

        For Each abtriebswelle In GetriebeRepository.GetAbtriebswellenMitPassfeder()
            AddToListIfChecked(ausgewählteAbtriebswellen, AbtriebswellePassfederCheckBox, abtriebswelle)
        Next

        For Each abtriebswelle In GetriebeRepository.GetHohlwellen()
            AddToListIfChecked(ausgewählteAbtriebswellen, HohlwelleCheckBox, abtriebswelle)
        Next

        For Each abtriebswelle In GetriebeRepository.GetVerzahnteAbtriebswellen()
            AddToListIfChecked(ausgewählteAbtriebswellen, VerzahnteAbtriebswelleCheckBox, abtriebswelle)
        Next

        For Each abtriebswelle In GetriebeRepository.GetFlanschAbtriebshohlwellenMitPassstiftbohrung()
            AddToListIfChecked(ausgewählteAbtriebswellen, FlanschHohlwelleMitPassstiftbohrungCheckBox, abtriebswelle)
        Next


        Return ausgewählteAbtriebswellen.ToArray()
    End Function

    ''' <summary>
    ''' Koaxial maps to Getriebetyp.KA and Winkel maps to Getriebetyp.W.
    ''' </summary>
    Private Function GetAusgewählteGetriebetypen() As Getriebetyp()
        Dim ausgewählteGetriebetyp As New List(Of Getriebetyp)

        AddToListIfChecked(ausgewählteGetriebetyp, KoaxialgetriebeCheckBox, Getriebetyp.KA)
        AddToListIfChecked(ausgewählteGetriebetyp, WinkelgetriebeCheckBox, Getriebetyp.W)

        Return ausgewählteGetriebetyp.ToArray()
    End Function

    ''' <summary>
    ''' Uses Text rather than Baureihe. Both are set from Serie in LadeGetriebeserien, so this
    ''' returns the same values as GetAusgewählteBaureihen.
    ''' </summary>
    Private Function GetAusgewaehlteGetriebeserien() As String()
        Return _getriebeserienCheckBoxen.Where(Function(c) c.Checked).Select(Function(c) c.Text).ToArray
    End Function

    ''' <summary>
    ''' Collects the checked protection classes in the fixed order IP54, IP65, IP69K.
    ''' </summary>
    Private Function GetAusgewählteSchutzarten() As GetriebeSchutzart()
        Dim ausgewählteSchutzarten As New List(Of GetriebeSchutzart)

        AddToListIfChecked(ausgewählteSchutzarten, IP54CheckBox, GetriebeSchutzart.IP54)
        AddToListIfChecked(ausgewählteSchutzarten, IP65CheckBox, GetriebeSchutzart.IP65)
        AddToListIfChecked(ausgewählteSchutzarten, IP69KCheckBox, GetriebeSchutzart.IP69K)

        Return ausgewählteSchutzarten.ToArray()
    End Function

    ''' <summary>
    ''' Writes the stored filter back into every control group. _changeIntern is True for the whole
    ''' pass and False again only after the count label and the apply button are updated.
    ''' </summary>
    Private Sub SetControls()
        _changeIntern = True


        SetControlsGetriebetyp()
        SetControlsSchutzart()
        SetControlsBaureihe()
        SetControlsAusführungAbtriebswelle()
        SetControlsVerdrehspiel()
        SetControlsÜbersetzung()
        SetControlsLifecycleStatus()
        ' The count comes from FilterManager.VerfügbareGetriebe, while the apply button uses
        ' FilterManager.Produktfilter.VerfügbareGetriebe. The button is enabled only when that
        ' second count is above zero.
        AnzahlGetriebeLabel.Text = FilterManager.VerfügbareGetriebe().Count.ToString("#,##0")
        ÜbernehmenButton.Enabled = FilterManager.Produktfilter.VerfügbareGetriebe().Count > 0

        _changeIntern = False
    End Sub

    ''' <summary>
    ''' The checked state comes from the stored filter arguments. Enabling is decided by
    ''' SetCheckBoxEnabled from the options currently available and the defaults, and the same
    ''' pattern is used for protection class and shaft design.
    ''' </summary>
    Private Sub SetControlsGetriebetyp()
        KoaxialgetriebeCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.Koaxialgetriebe
        SetCheckBoxEnabled(KoaxialgetriebeCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.Koaxialgetriebe, Defaults.VerfügbareOptionen.Koaxialgetriebe)

        WinkelgetriebeCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.Winkelgetriebe
        SetCheckBoxEnabled(WinkelgetriebeCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.Winkelgetriebe, Defaults.VerfügbareOptionen.Winkelgetriebe)
    End Sub

    ''' <summary>
    ''' Sets IP54, IP65 and IP69K in turn, each from its own option in the arguments, the available
    ''' options and the defaults.
    ''' </summary>
    Private Sub SetControlsSchutzart()
        IP54CheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.SchutzartIP54
        SetCheckBoxEnabled(IP54CheckBox, FilterManager.Produktfilter.VerfügbareOptionen.SchutzartIP54, Defaults.VerfügbareOptionen.SchutzartIP54)

        IP65CheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.SchutzartIP65
        SetCheckBoxEnabled(IP65CheckBox, FilterManager.Produktfilter.VerfügbareOptionen.SchutzartIP65, Defaults.VerfügbareOptionen.SchutzartIP65)

        IP69KCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.SchutzartIP69K
        SetCheckBoxEnabled(IP69KCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.SchutzartIP69K, Defaults.VerfügbareOptionen.SchutzartIP69K)
    End Sub


    ''' <summary>
    ''' Sets the six shaft design checkboxes from their own options. They match the categories that
    ''' GetAusgewählteAbtriebswellenAusführungen reads back.
    ''' </summary>
    Private Sub SetControlsAusführungAbtriebswelle()
        GlatteAbtriebswelleCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.GlatteAbtriebswelle
        SetCheckBoxEnabled(GlatteAbtriebswelleCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.GlatteAbtriebswelle, Defaults.VerfügbareOptionen.GlatteAbtriebswelle)

        FlanschwelleCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.Flanschwelle
        SetCheckBoxEnabled(FlanschwelleCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.Flanschwelle, Defaults.VerfügbareOptionen.Flanschwelle)

        AbtriebswellePassfederCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.AbtriebswelleMitPassfeder
        SetCheckBoxEnabled(AbtriebswellePassfederCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.AbtriebswelleMitPassfeder, Defaults.VerfügbareOptionen.AbtriebswelleMitPassfeder)

        HohlwelleCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.Hohlwelle
        SetCheckBoxEnabled(HohlwelleCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.Hohlwelle, Defaults.VerfügbareOptionen.Hohlwelle)

        VerzahnteAbtriebswelleCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.VerzahnteAbtriebswelle
        SetCheckBoxEnabled(VerzahnteAbtriebswelleCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.VerzahnteAbtriebswelle, Defaults.VerfügbareOptionen.VerzahnteAbtriebswelle)

        FlanschHohlwelleMitPassstiftbohrungCheckBox.Checked = FilterManager.Produktfilter.FilterArgs.VerfügbareOptionen.FlanschAbtriebshohlwelleMitPassstiftbohrung
        SetCheckBoxEnabled(FlanschHohlwelleMitPassstiftbohrungCheckBox, FilterManager.Produktfilter.VerfügbareOptionen.FlanschAbtriebshohlwelleMitPassstiftbohrung, Defaults.VerfügbareOptionen.FlanschAbtriebshohlwelleMitPassstiftbohrung)
    End Sub


End Class
End Namespace
