' Implements a modal product filter dialog for motors. It offers radio-button groups for product
' status, origin, motor type and sizing, two mounting-type check boxes, and a grid of manufacturer
' check boxes built at load time from the distinct manufacturers of all motors. Every user change
' rebuilds a MotorenProduktfilterArgs from the controls and stores it on the manager's
' Produktfilter at once. The controls are then re-read from those args, so check states, enabled
' states and the matching-motor count stay in step. The _ChangeIntern flag suppresses that loop
' while code itself sets controls, and Cancel restores the args captured in the constructor.
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Filter.Motorenfilter
Imports Nova.UI
Imports Telerik.WinControls.UI

Namespace UI.Motor.Filter
    Partial Public Class Produktfilter

        ''' <summary>
        ''' Captures the manager's current filter args before the dialog can change them, so that a
        ''' cancelled dialog can put them back in Me_FormClosing.
        ''' </summary>
        Public Sub New(ByVal filterManager As MotorenfilterManager)
            MyBase.New()

            'Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            Me.FilterManager = filterManager
            _StartFilterArgs = filterManager.Produktfilter.FilterArgs
            ' Background colour for LadenRadButton when the checked manufacturers match the saved
            ' favourites.
            _filterAktivFarbe = Color.FromArgb(56, 154, 173)
        End Sub

        ''' <summary>
        ''' Number of columns in the manufacturer grid; SetTableLayout derives the row count from
        ''' it.
        ''' </summary>
        Private Const HerstellerTableLayoutColCount As Integer = 6
        Private ReadOnly _StartFilterArgs As MotorenProduktfilterArgs
        ''' <summary>
        ''' Re-entrancy guard: true while code changes controls, so FilterChanged ignores the
        ''' resulting CheckStateChanged events. Callers save the old value and restore it in
        ''' Finally, so a nested guarded call leaves the outer state intact.
        ''' </summary>
        Private _ChangeIntern As Boolean
        ''' <summary>
        ''' Standard settings, loaded once on first use through Defaults and compared with check
        ''' states in SetCheckBoxEnabled.
        ''' </summary>
        Private _Defaults As MotorenProduktfilterArgs
        Private _FavoritMotorenChanged As Boolean
        Private _filterAktivFarbe As Color

#Region "    Filtereinstellungen"

        Private Property FilterManager As MotorenfilterManager

        Private ReadOnly Property Defaults As MotorenProduktfilterArgs
            Get
                If _Defaults Is Nothing Then
                    _Defaults = MotorenProduktfilterManager.GetStandardEinstellungen()
                End If

                Return _Defaults
            End Get
        End Property

        ''' <summary>
        ''' Becomes true once the favourites are saved in this dialog and never resets; read-only
        ''' for code outside the dialog.
        ''' </summary>
        Public ReadOnly Property FavoritMotorenChanged As Boolean
            Get
                Return _FavoritMotorenChanged
            End Get
        End Property

        ''' <summary>
        ''' Stores the currently checked manufacturer names as favourites in the config and saves
        ''' it. The load button is then recomputed as active, because the selection now equals the
        ''' favourites.
        ''' </summary>
        Private Sub SpeichernRadButton_Click(sender As Object, e As EventArgs) Handles SpeichernRadButton.Click
            Cursor.Current = Cursors.WaitCursor

            Main.GApp.Environment.Config.MotorenHerstellerAuswahl = GetAusgewählteHersteller().ToList()
            gApp.Environment.Config.Save()
            _FavoritMotorenChanged = True
            SetFavoritenButtonHintergrundFarbe()
        End Sub

        ''' <summary>
        ''' Clearing the application-wide loaded flag makes GespeicherteHerstellerAuswahlErmitteln
        ''' re-apply the saved favourites instead of skipping them. Because _ChangeIntern is not set
        ''' here, each manufacturer box whose state changes raises FilterChanged and updates the
        ''' filter on its own. The button is then highlighted directly, without comparing
        ''' selections.
        ''' </summary>
        Private Sub LadenRadButton_Click(sender As Object, e As EventArgs) Handles LadenRadButton.Click
            Cursor.Current = Cursors.WaitCursor

            gApp.MotorenProduktfilterGeladen = False
            GespeicherteHerstellerAuswahlErmitteln()
            SetControls()
            SetFavoritenButtonHintergrundFarbe(aktiv:=True)
        End Sub

        Private Sub AllesAuswählenButton_Click(sender As Object, e As EventArgs) Handles AllesAuswählenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Resets the filter on the manager; SetControls then shows the reset args, and the
            ' highlight is recomputed because the reset selection may or may not match the
            ' favourites.
            FilterManager.Produktfilter.Reset()
            SetControls()
            SetFavoritenButtonHintergrundFarbe()
        End Sub

        Private Sub KeineHerstellerButton_Click(sender As Object, e As EventArgs) Handles KeineHerstellerButton.Click
            Cursor.Current = Cursors.WaitCursor

            Dim vIntern As Boolean = _ChangeIntern

            Try
                ' Guarded so that unchecking N boxes does not run N filter updates. A single
                ' OnFilterChange follows in Finally, which also runs if unchecking throws.
                _ChangeIntern = True
                For Each checkbox As RadCheckBox In GetHerstellerCheckBoxen()
                    checkbox.Checked = False
                Next
            Finally
                _ChangeIntern = vIntern
                OnFilterChange()
                SetFavoritenButtonHintergrundFarbe()
            End Try
        End Sub

        Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles ÜbernehmenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The args are rebuilt from the controls once more before OK; setting DialogResult
            ' closes the modal dialog.
            FilterManager.Produktfilter.FilterArgs = GetFilterArgs()
            DialogResult = DialogResult.OK
        End Sub

        Private Sub AbbrechenButton_Click(sender As Object, e As EventArgs) Handles AbbrechenButton.Click
            Cursor.Current = Cursors.WaitCursor

            DialogResult = DialogResult.Cancel
        End Sub

        ''' <summary>
        ''' Shared handler for the designer-created options and, through AddHandler in
        ''' CreateHerstellerCheckBoxen, for every manufacturer box. Events raised while
        ''' _ChangeIntern is true come from code and are ignored, so SetControls does not re-enter
        ''' OnFilterChange.
        ''' </summary>
        Private Sub FilterChanged(sender As Object, e As EventArgs) Handles AlleProdukteRadioButton.CheckStateChanged, AktuelleProdukteRadioButton.CheckStateChanged, AbgekündigteProdukteRadioButton.CheckStateChanged, MontageartB5CheckBox.CheckStateChanged, MontageartB14CheckBox.CheckStateChanged, AlleMotorenRadioButton.CheckStateChanged, NORROVIOMotorenRadioButton.CheckStateChanged, EigeneMotorenRadioButton.CheckStateChanged, MotortypAlleRadRadioButton.CheckStateChanged, ServomotorenRadRadioButton.CheckStateChanged, SchrittmotorenRadRadioButton.CheckStateChanged, MotorauslegungAlleRadRadioButton.CheckStateChanged, MotorauslegungNenndatenRadRadioButton.CheckStateChanged, MotorauslegungKennlinieRadRadioButton.CheckStateChanged
            Cursor.Current = Cursors.WaitCursor

            If Not _ChangeIntern Then
                OnFilterChange()
                Me.SetFavoritenButtonHintergrundFarbe()
            End If
        End Sub

        ''' <summary>
        ''' Everything runs guarded, so no control change during setup triggers a filter update.
        ''' Order matters: SetTableLayout fixes RowCount before CreateHerstellerCheckBoxen fills the
        ''' grid, and the boxes must exist before SetControls and the favourites step can read or
        ''' set them.
        ''' </summary>
        Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Dim vIntern As Boolean = _ChangeIntern

            Try
                _ChangeIntern = True
                Me.SetDefaultIcon()

                SetTranslations()
                SetTableLayout()

                CreateHerstellerCheckBoxen()
                SetControls()
                GespeicherteHerstellerAuswahlErmitteln()
                ' The second SetControls shows the args that
                ' GespeicherteHerstellerAuswahlErmitteln just rebuilt from the favourites.
                SetControls()
                SetFavoritenButtonHintergrundFarbe()
            Finally
                _ChangeIntern = vIntern
            End Try
        End Sub

        ''' <summary>
        ''' Applies the saved favourites only while the application-wide flag is false, and any
        ''' manufacturer missing from that list ends up unchecked. Afterwards the flag stays set for
        ''' later dialogs until LadenRadButton clears it. In both cases the filter args are rebuilt
        ''' from the current controls and the count label is updated.
        ''' </summary>
        Private Sub GespeicherteHerstellerAuswahlErmitteln()
            If Not gApp.MotorenProduktfilterGeladen Then
                For Each checkbox In GetHerstellerCheckBoxen()
                    Dim hersteller = checkbox.Text
                    checkbox.Checked = Main.GApp.Environment.Config.MotorenHerstellerAuswahl.Contains(hersteller)
                Next
            End If

            gApp.MotorenProduktfilterGeladen = True
            FilterManager.Produktfilter.FilterArgs = GetFilterArgs()
            ' Format #,##0 groups thousands, e.g. 1234 shows as 1,234 under an English culture.
            AnzahlMotorenLabel.Text = FilterManager.VerfügbareMotoren.Count.ToString("#,##0")
        End Sub

        Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            Cursor.Current = Cursors.WaitCursor

            ' FilterArgs are written live while the user edits, so a cancelled dialog must restore
            ' the start args. WinForms also reports Cancel when a modal dialog is closed from its
            ' title bar, so that path restores them as well.
            If DialogResult = DialogResult.Cancel Then
                FilterManager.Produktfilter.FilterArgs = _StartFilterArgs
            End If
        End Sub

        Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
            Cursor.Current = Cursors.WaitCursor

            ' Detaches the handlers that CreateHerstellerCheckBoxen attached to the dynamically
            ' created boxes.
            For Each checkbox In GetHerstellerCheckBoxen()
                RemoveHandler checkbox.CheckStateChanged, AddressOf FilterChanged
            Next
        End Sub

        Private Sub SetFavoritenButtonHintergrundFarbe(aktiv As Boolean)
            ' Color.Empty returns the button to its default background.
            LadenRadButton.BackColor = If(aktiv, _filterAktivFarbe, Color.Empty)
        End Sub

        ''' <summary>
        ''' The favourites count as active when the checked manufacturer names equal the saved list:
        ''' no favourite is unchecked and the counts agree. Example: favourites {A, B} with A and B
        ''' checked gives true. With A, B and C checked, Except is empty but 2 ≠ 3, so false. With
        ''' only A checked, B remains after Except, so false.
        ''' </summary>
        Private Sub SetFavoritenButtonHintergrundFarbe()
            Dim favoriten As List(Of String) = gApp.Environment.Config.MotorenHerstellerAuswahl
            Dim herstellerCheckboxen = GetHerstellerCheckBoxen()
            Dim herstellerCheckboxenChecked As String() = herstellerCheckboxen.Where(Function(c) c.Checked).Select(Function(c) c.Text).ToArray()

            Dim filterAktiv As Boolean = Not favoriten.Except(herstellerCheckboxenChecked).Any() AndAlso favoriten.Count = herstellerCheckboxenChecked.Length

            SetFavoritenButtonHintergrundFarbe(filterAktiv)
        End Sub

        Private Sub SetTranslations()
            Text = gApp.Language.Text("norrovio_MPFilter")
            ProdukteLabel.Text = gApp.Language.Text("norrovio_Produkte")
            AlleProdukteRadioButton.Text = gApp.Language.Text("Auswahl_Alle")
            AktuelleProdukteRadioButton.Text = gApp.Language.Text("norrovio_optAktuelleProdukte")
            AbgekündigteProdukteRadioButton.Text = gApp.Language.Text("norrovio_FilterMotNichtAktuell")
            MontageartLabel.Text = Main.GApp.Language.Text("norrovio_cboMontageart")
            UrsprungLabel.Text = gApp.Language.Text("norrovio_MUrsprung")
            AlleMotorenRadioButton.Text = gApp.Language.Text("Auswahl_Alle")
            NORROVIOMotorenRadioButton.Text = gApp.Language.Text("norrovio_NORROVIOMotoren")
            EigeneMotorenRadioButton.Text = gApp.Language.Text("Ribbon_EigeneMotoren")
            HerstellerLabel.Text = Main.GApp.Language.Text("Regelstrecke_MotorHersteller")
            ZutreffendeMotorenTitelLabel.Text = String.Format("{0}:", gApp.Language.Text("norrovio_ZutrMotoren"))
            AllesAuswählenButton.Text = gApp.Language.Text("norrovio_mnuSelectAll", False)
            AbbrechenButton.Text = GApp.Language.Text("NORROVIO_Abbrechen")
            ÜbernehmenButton.Text = GApp.Language.Text("NORROVIO_Übernehmen")
            MotortypLabel.Text = gApp.Language.Text("mot_Motortyp")
            MotortypAlleRadRadioButton.Text = gApp.Language.Text("Auswahl_Alle")
            ServomotorenRadRadioButton.Text = gApp.Language.Text("NORROVIO_Servomotoren")
            SchrittmotorenRadRadioButton.Text = gApp.Language.Text("NORROVIO_Schrittmotoren")
            MotorauslegungLabel.Text = gApp.Language.Text("mot_Motorauslegung")
            MotorauslegungAlleRadRadioButton.Text = gApp.Language.Text("Auswahl_Alle")
            MotorauslegungKennlinieRadRadioButton.Text = gApp.Language.Text("mot_Motorauslegung_Kennlinien")
            MotorauslegungNenndatenRadRadioButton.Text = gApp.Language.Text("mot_Motorauslegung_Nenndaten")

            ToolTip.SetToolTip(KeineHerstellerButton, gApp.Language.Text("GetriebeProduktfilter_AuswahlLoeschen"))

            ' Placed after the translations because the title label's width depends on its
            ' translated text; the count label sits 3 pixels to its right on the same line.
            Dim vLocationX As Integer = ZutreffendeMotorenTitelLabel.Location.X + ZutreffendeMotorenTitelLabel.Width + 3
            AnzahlMotorenLabel.Location = New Point(vLocationX, ZutreffendeMotorenTitelLabel.Location.Y)

            ToolTip.SetToolTip(SpeichernRadButton, gApp.Language.Text("Produktfilter_Favoriten_Speichern"))
            ToolTip.SetToolTip(LadenRadButton, gApp.Language.Text("Produktfilter_Favoriten_Laden"))
            ToolTip.SetToolTip(KeineHerstellerButton, gApp.Language.Text("Produktfilter_Alle_Abwählen"))
        End Sub

        ''' <summary>
        ''' Only RadCheckBox children of the grid count, in the order they were added, i.e. sorted
        ''' by manufacturer name.
        ''' </summary>
        Private Function GetHerstellerCheckBoxen() As RadCheckBox()
            Return HerstellerTableLayout.Controls.OfType(Of RadCheckBox).ToArray()
        End Function

#End Region

#Region " Funktionen "

        ''' <summary>
        ''' Reads each option group from its controls into the six-part args. The four radio-group
        ''' readers throw UnknownControlStateException if none of their buttons is checked.
        ''' </summary>
        Private Function GetFilterArgs() As MotorenProduktfilterArgs
            Dim vHersteller As String() = GetAusgewählteHersteller()
            Dim vProduktypen As Boolean() = GetAusgewählteProdukttypen()
            Dim vMontagearten As String() = GetAusgewählteMontagearten()
            Dim vUrsprünge As Boolean() = GetAusgewählteHerkunft()
            Dim vMotortypen As Motortyp() = GetAusgewaehlteMotortypen()
            Dim vAuslegungen As Motorauslegung() = GetAusgewaehlteMotorauslegungen()

            Return New MotorenProduktfilterArgs(vHersteller, vProduktypen, vMontagearten, vUrsprünge, vMotortypen, vAuslegungen)
        End Function

        Private Function GetAusgewählteHersteller() As String()
            Dim vResult As New List(Of String)()
            For Each checkbox In GetHerstellerCheckBoxen()
                If checkbox.Checked Then
                    vResult.Add(checkbox.Text)
                End If
            Next

            Return vResult.ToArray()
        End Function

        ''' <summary>
        ''' Returns the accepted values of a per-product Boolean: current products map to False,
        ''' discontinued ones to True, and Alle passes both. Select Case True picks the first button
        ''' whose IsChecked is true.
        ''' </summary>
        Private Function GetAusgewählteProdukttypen() As Boolean()
            Select Case True
                Case AlleProdukteRadioButton.IsChecked
                    Return New Boolean() {True, False}
                Case AktuelleProdukteRadioButton.IsChecked
                    Return New Boolean() {False}
                Case AbgekündigteProdukteRadioButton.IsChecked
                    Return New Boolean() {True}
                Case Else
                    Throw New UnknownControlStateException("Ungültige Auswahl für den Produkttyp!")
            End Select
        End Function

        ''' <summary>
        ''' An empty array results when neither mounting box is checked.
        ''' </summary>
        Private Function GetAusgewählteMontagearten() As String()
            Dim vResult As New List(Of String)()

            If MontageartB5CheckBox.Checked Then
                vResult.Add("B5")
            End If
            If MontageartB14CheckBox.Checked Then
                vResult.Add("B14")
            End If

            Return vResult.ToArray()
        End Function

        Private Function GetAusgewählteHerkunft() As Boolean()
            Select Case True
                Case AlleMotorenRadioButton.IsChecked
                    ' Same scheme as the product type: Alle passes both values, NORROVIO False,
                    ' Eigene True.
                    Return New Boolean() {True, False}
                Case NORROVIOMotorenRadioButton.IsChecked
                    Return New Boolean() {False}
                Case EigeneMotorenRadioButton.IsChecked
                    Return New Boolean() {True}
                Case Else
                    Throw New UnknownControlStateException("Ungültige Auswahl für den Ursprung!")
            End Select
        End Function

        ''' <summary>
        ''' Alle lists both motor types explicitly; any other state of the three buttons throws.
        ''' </summary>
        Private Function GetAusgewaehlteMotortypen() As Motortyp()
            Select Case True
                Case MotortypAlleRadRadioButton.IsChecked
                    Return New Motortyp() {Motortyp.Servomotor, Motortyp.Schrittmotor}
                Case ServomotorenRadRadioButton.IsChecked
                    Return New Motortyp() {Motortyp.Servomotor}
                Case SchrittmotorenRadRadioButton.IsChecked
                    Return New Motortyp() {Motortyp.Schrittmotor}
                Case Else
                    Throw New UnknownControlStateException("Ungültige Auswahl für den Motortyp!")
            End Select
        End Function

        ''' <summary>
        ''' Alle lists both sizing kinds explicitly; any other state of the three buttons throws.
        ''' </summary>
        Private Function GetAusgewaehlteMotorauslegungen() As Motorauslegung()
            Select Case True
                Case MotorauslegungAlleRadRadioButton.IsChecked
                    Return New Motorauslegung() {Motorauslegung.Nenndatenauslegung, Motorauslegung.Kennlinienauslegung}
                Case MotorauslegungNenndatenRadRadioButton.IsChecked
                    Return New Motorauslegung() {Motorauslegung.Nenndatenauslegung}
                Case MotorauslegungKennlinieRadRadioButton.IsChecked
                    Return New Motorauslegung() {Motorauslegung.Kennlinienauslegung}
                Case Else
                    Throw New UnknownControlStateException("Ungültige Auswahl für die Motorauslegung!")
            End Select
        End Function

        ''' <summary>
        ''' Creates one RadCheckBox per distinct manufacturer of all motors, sorted by name, and
        ''' fills the grid column by column. A column fills down to RowCount rows, then the next
        ''' column starts at row 0. Example: with RowCount 3 and seven manufacturers, columns 0 and
        ''' 1 get three boxes each and the seventh lands at column 2, row 0.
        ''' </summary>
        Private Sub CreateHerstellerCheckBoxen()
            Dim vAnzahlZeilen As Integer = HerstellerTableLayout.RowCount
            Dim vZellZeile As Integer = 0
            Dim vZellSpalte As Integer = 0
            For Each hersteller In FilterManager.Produktfilter.AlleMotoren().Select(Function(m) m.Hersteller).Distinct().OrderBy(Function(h) h).ToArray
                Dim herstellerCheckbox As New RadCheckBox()
                herstellerCheckbox.Text = hersteller

                AddHandler herstellerCheckbox.CheckStateChanged, AddressOf FilterChanged

                If vAnzahlZeilen = vZellZeile Then
                    vZellSpalte += 1
                    vZellZeile = 0
                End If
                Me.HerstellerTableLayout.Controls.Add(herstellerCheckbox, vZellSpalte, vZellZeile)
                vZellZeile += 1
            Next
        End Sub

        ''' <summary>
        ''' Pushes the manager's current args into every control under the guard, then shows the
        ''' number of matching motors. OK is enabled only when at least one motor matches, so an
        ''' empty result cannot be applied through OK.
        ''' </summary>
        Private Sub SetControls()
            Dim vIntern As Boolean = _ChangeIntern

            Try
                _ChangeIntern = True
                SetControlsProdukttypen()
                SetControlsMontageart()
                SetControlsUrsprung()
                SetControlsMotortypen()
                SetControlsMotorauslegungen()
                SetControlsHersteller()

                AnzahlMotorenLabel.Text = FilterManager.VerfügbareMotoren().Count.ToString("#,##0")
                ÜbernehmenButton.Enabled = FilterManager.VerfügbareMotoren().Count > 0
            Finally
                _ChangeIntern = vIntern
            End Try
        End Sub

        Private Sub SetControlsProdukttypen()
            AlleProdukteRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.AlleProdukte
            AktuelleProdukteRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.AktuelleProdukte
            AbgekündigteProdukteRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.AbgekündigteProdukte
        End Sub

        ''' <summary>
        ''' The check state comes from the args' options, while the enabled state uses the filter's
        ''' own available options together with the default.
        ''' </summary>
        Private Sub SetControlsMontageart()
            MontageartB5CheckBox.Checked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.MontageartB5
            SetCheckBoxEnabled(MontageartB5CheckBox, FilterManager.Produktfilter().VerfügbareOptionen.MontageartB5, Defaults.VerfügbareOptionen.MontageartB5)

            MontageartB14CheckBox.Checked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.MontageartB14
            SetCheckBoxEnabled(MontageartB14CheckBox, FilterManager.Produktfilter().VerfügbareOptionen.MontageartB14, Defaults.VerfügbareOptionen.MontageartB14)
        End Sub

        Private Sub SetControlsUrsprung()
            AlleMotorenRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.UrsprungAlle
            NORROVIOMotorenRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.UrsprungNORROVIO
            EigeneMotorenRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.UrsprungEigene
        End Sub

        Private Sub SetControlsMotortypen()
            MotortypAlleRadRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.MotortypAlle
            ServomotorenRadRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.MotortypServomotoren
            SchrittmotorenRadRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.MotortypSchrittmotoren
        End Sub

        Private Sub SetControlsMotorauslegungen()
            MotorauslegungAlleRadRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.MotorauslegungAlle
            MotorauslegungKennlinieRadRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.MotorauslegungKennlinie
            MotorauslegungNenndatenRadRadioButton.IsChecked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.MotorauslegungNenndaten
        End Sub

        ''' <summary>
        ''' Each box is looked up by its text, so check state, availability and default for a
        ''' manufacturer are all keyed by the displayed name.
        ''' </summary>
        Private Sub SetControlsHersteller()
            For Each checkbox In GetHerstellerCheckBoxen()
                Dim hersteller As String = checkbox.Text
                checkbox.Checked = FilterManager.Produktfilter().FilterArgs.VerfügbareOptionen.Hersteller(hersteller)
                SetCheckBoxEnabled(checkbox, FilterManager.Produktfilter().VerfügbareOptionen.Hersteller(hersteller), Defaults.VerfügbareOptionen.Hersteller(hersteller))
            Next
        End Sub

        Private Sub SetTableLayout()

            Dim anzahlHersteller As Integer = FilterManager.Produktfilter().AlleMotoren().Select(Function(m) m.Hersteller).Distinct().Count()
            ' Row count is the manufacturer count divided by six, rounded up: 14 manufacturers
            ' give 14 / 6 ≈ 2.33, so 3 rows. The / operator divides as Double, so Math.Ceiling
            ' sees the fraction.
            Dim anzahlZeilen As Integer = CInt(Math.Ceiling(anzahlHersteller / HerstellerTableLayoutColCount))

            HerstellerTableLayout.ColumnCount = HerstellerTableLayoutColCount
            HerstellerTableLayout.RowCount = anzahlZeilen

        End Sub

        ''' <summary>
        ''' Core update step: controls to args to manager, then manager back to controls. As a
        ''' result, options that became unavailable are disabled and the count is refreshed.
        ''' </summary>
        Private Sub OnFilterChange()
            FilterManager.Produktfilter().FilterArgs = GetFilterArgs()

            SetControls()
        End Sub

        ''' <summary>
        ''' Appends valueToAdd to the caller's list only when the box is checked; the list is
        ''' changed in place.
        ''' </summary>
        Private Sub AddToListIfChecked(Of T)(ByVal list As List(Of T), ByVal checkBox As RadCheckBox, ByVal valueToAdd As T)
            If checkBox.Checked Then
                list.Add(valueToAdd)
            End If
        End Sub

        Private Sub SetCheckBoxEnabled(ByVal checkBox As RadCheckBox, ByVal optionVerfügbar As Boolean, ByVal standardEinstellung As Boolean)
            ' A box stays enabled while its option is available. An unavailable box stays enabled
            ' only while its state differs from the default, so the user can still return it to
            ' the default. Example: unavailable, default checked, currently unchecked gives False
            ' OrElse Not (False = True) = True; once it is checked again it becomes disabled.
            checkBox.Enabled = optionVerfügbar OrElse Not (checkBox.Checked = standardEinstellung)
        End Sub

#End Region

    End Class
End Namespace
