' Sets up the inertia calculator form: its constructor, the properties that hold the current
' single body and the whole system, and the routines that fill captions, drop-downs and the system
' grid. InitialisiereForm is the entry point that runs these in order: recalculate the system,
' translate the texts, bind the two drop-downs and label the grid columns. Most routines save
' _changeIntern, set it to True and restore the saved value in a Finally block, so the whole
' routine runs with the flag set. Replacing GesamtSystem recalculates it and rebinds the grid,
' including its pinned summary row.
Imports NORROVIO.UI.Common
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.DriveControl
Imports NORROVIO.UI.Rechner
Imports NORROVIO.Common
Imports NORROVIO.Extensions
Imports Nova.Web.Tools
Imports Telerik.WinControls.UI
Imports NORROVIO.Lib.Rechner.Mtr.Entitaeten
Imports System.Runtime.CompilerServices
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace UI.Rechner
Partial Public Class MassentraegheitsRechner
    Inherits NorrovioForm

#Region "Constructors"

    ''' <summary>
    ''' Both flags go straight into their fields, not through the properties, so no translation runs
    ''' here. InitialisiereForm applies them later through SetTranslations.
    ''' </summary>
    Public Sub New(ByVal mitSchwerpunktBerechnung As Boolean, ByVal uebernehmenButtonAnzeigen As Boolean)
        ' The previous flag value is kept rather than reset to False, so a caller that already set
        ' the flag keeps it after this constructor returns.
        Dim MyPrevChange = _changeIntern
        Try
            _changeIntern = True

            ' Dieser Aufruf ist für den Designer erforderlich.
            Me.InitializeComponent()

            ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

            _mitSchwerpunktBerechnung = mitSchwerpunktBerechnung
            _uebernehmenUndAbbrechenButtonAnzeigen = uebernehmenButtonAnzeigen

            ' This must run after InitializeComponent, because the spin editor does not exist
            ' before that call.
            Me.SetSpinEditorMaximum()
        Finally
            _changeIntern = MyPrevChange
        End Try
    End Sub

#End Region

#Region "Properties"

    Public Property MitSchwerpunktBerechnung() As Boolean
        Get
            Return _mitSchwerpunktBerechnung
        End Get
        Set(ByVal value As Boolean)
            _mitSchwerpunktBerechnung = value
            ' Translation also sets which controls are visible, so changing the flag takes effect
            ' on the open form at once.
            Me.SetTranslations()
        End Set
    End Property

    Public Property UebernehmenUndAbbrechenButtonAnzeigen() As Boolean
        Get
            Return _uebernehmenUndAbbrechenButtonAnzeigen
        End Get
        Set(ByVal value As Boolean)
            _uebernehmenUndAbbrechenButtonAnzeigen = value
            ' SetTranslations reads this property to choose between the apply/cancel pair and a
            ' single close button.
            SetTranslations()
        End Set
    End Property

    ''' <summary>
    ''' Lazily creates an empty single body around a new entity on first read. The field is assigned
    ''' before SynchronisiereEinzelkoerper runs, so any read of this property during that call
    ''' returns the new instance instead of creating another one.
    ''' </summary>
    Private Property Einzelkoerper() As [Lib].Rechner.Mtr.Einzelkoerper
        Get
            If _aktuellerEinzelkoerper Is Nothing Then
                _aktuellerEinzelkoerper = New [Lib].Rechner.Mtr.Einzelkoerper(New DriveControl.Rechner.Mtr.Entities.EinzelKoerper)
                SynchronisiereEinzelkoerper()
            End If
            Return _aktuellerEinzelkoerper
        End Get
        Set(ByVal value As [Lib].Rechner.Mtr.Einzelkoerper)
            _aktuellerEinzelkoerper = value
        End Set
    End Property

    ''' <summary>
    ''' The getter creates an empty system on demand but does not calculate it or bind it to the
    ''' grid. Only the setter does both.
    ''' </summary>
    Public Property GesamtSystem() As [Lib].Rechner.Mtr.Gesamtsystem
        Get
            If _gesamtSystem Is Nothing Then
                _gesamtSystem = New [Lib].Rechner.Mtr.Gesamtsystem(New NORROVIO.DriveControl.Rechner.Mtr.Entities.Gesamtsystem)
            End If
            Return _gesamtSystem
        End Get
        Set(ByVal value As [Lib].Rechner.Mtr.Gesamtsystem)
            _gesamtSystem = value
            ' A Nothing value skips the calculation. InitialisiereGesamtsystemGridDataSource then
            ' exits early, and the grid keeps its previous rows.
            _gesamtSystem?.Berechne()
            InitialisiereGesamtsystemGridDataSource()
        End Set
    End Property

#End Region

#Region "Functions"

    ''' <summary>
    ''' The Decimal(Integer()) constructor takes the raw bits {low, mid, high, flags}, so these
    ''' arrays give the plain values 100 and 10 as the upper limit for the count.
    ''' </summary>
    Private Sub SetSpinEditorMaximum()
        If Main.gApp.IstNORROVIO45 Then
            Me.AnzahlRadSpinEditor.Maximum = New System.Decimal(New Integer() {100, 0, 0, 0})
        Else
            Me.AnzahlRadSpinEditor.Maximum = New System.Decimal(New Integer() {10, 0, 0, 0})
        End If

    End Sub

    ''' <summary>
    ''' Labels get their translated text at once. Screen tips get only a text code, which
    ''' ScreenTipExtender resolves.
    ''' </summary>
    Private Sub SetTranslations()
        Dim MyPrevChange = _changeIntern
        Try
            _changeIntern = True
            Me.Text = Main.gApp.Language.Text("norrovio_MTRFormCaption")
            ScreenTipExtender.SetScreenTipTextCode(NeuesSystemRadButton, "norrovio_ToolTip_Neu")
            ScreenTipExtender.SetScreenTipTextCode(SystemOeffnenRadButton, "NORROVIO_MTROeffnen")
            ScreenTipExtender.SetScreenTipTextCode(SystemSpeichernRadButton, "Menu_SpeichernUnter")

            EinzelKoerperLabel.Text = Main.gApp.Language.Text("norrovio_MTREinzelKoerper")
            BeschreibungFormattableLabel.Text = Main.gApp.Language.Text("norrovio_Beschreibung")
            MaterialFormattableLabel.Text = Main.gApp.Language.Text("Regelstrecke_Material")
            AnzahlFormattableLabel.Text = Main.gApp.Language.Text("Maß_Anzahl")
            DichteTechnischerWert.Bezeichnung = Main.gApp.Language.Text("Maß_Dichte")
            MasseTechnischerWert.Bezeichnung = Main.gApp.Language.Text("Maß_Masse")
            TraegheitTechnischerWert.Bezeichnung = Main.gApp.Language.Text("Maß_Traegheit")
            KoerperAddierenRadioButton.Text = Main.gApp.Language.Text("norrovio_MTRAdd")
            KoerperSubtrahierenRadioButton.Text = Main.gApp.Language.Text("norrovio_MTRSub")
            KoerperAddierenSubtrahierenFormattableLabel.Text = Main.gApp.Language.Text("norrovio_MTRKoerper")
            VerteilungAufEinenPunktRadioButton.Text = Main.gApp.Language.Text("norrovio_MTRAufEinenPunkt")
            VerteilungGleichmaessigUeber360RadioButton.Text = Main.gApp.Language.Text("norrovio_MTRGleich360")
            VerteilungWinkelverteilungRadioButton.Text = Main.gApp.Language.Text("norrovio_MTRWinkelVer")

            'Screentips
            ScreenTipExtender.SetScreenTipTextCode(AchsenAbstandTechnischerWert, "norrovio_MTR_Z")
            ScreenTipExtender.SetScreenTipTextCode(StartWinkelTechnischerWert, "norrovio_Startwinkel")
            ScreenTipExtender.SetScreenTipTextCode(VerteilungsWinkelTechnischerWert, "norrovio_MTR_deltaTTT")
            ScreenTipExtender.SetScreenTipTextCode(AllgemeineTraegheitControl.TraegheitTechnischerWert, "norrovio_lblMassentraegheit")
            ScreenTipExtender.SetScreenTipTextCode(AllgemeineTraegheitControl.MasseTechnischerWert, "Maß_Masse")
            ScreenTipExtender.SetScreenTipTextCode(KegelstumpfControl.HoeheTechnischerWert, "norrovio_MTR_Hoehe")
            ScreenTipExtender.SetScreenTipTextCode(KegelstumpfControl.DurchmesserObenTechnischerWert, "norrovio_MTR_KegelDUnten")
            ScreenTipExtender.SetScreenTipTextCode(KegelstumpfControl.DurchmesserUntenTechnischerWert, "norrovio_MTR_KegelDOben")
            ScreenTipExtender.SetScreenTipTextCode(KugelControl.DurchmesserTechnischerWert, "norrovio_MTR_Durchmesser")
            ScreenTipExtender.SetScreenTipTextCode(QuaderControl.HoeheTechnischerWert, "norrovio_MTR_Hoehe")
            ScreenTipExtender.SetScreenTipTextCode(QuaderControl.BreiteTechnischerWert, "norrovio_MTR_Breite")
            ScreenTipExtender.SetScreenTipTextCode(QuaderControl.LaengeTechnischerWert, "Maß_Laenge")
            ScreenTipExtender.SetScreenTipTextCode(ZylinderControl.LaengeTechnischerWert, "Maß_Laenge")
            ScreenTipExtender.SetScreenTipTextCode(ZylinderControl.AussendurchmesserTechnischerWert, "norrovio_MTR_ZylDAussen")
            ScreenTipExtender.SetScreenTipTextCode(ZylinderControl.InnendurchmesserTechnischerWert, "norrovio_MTR_ZylDInnen")

            GesamtsystemLabel.Text = Main.gApp.Language.Text("norrovio_MTRGesamtsystem")
            ScreenTipExtender.SetScreenTipTextCode(AbweichenderStartpunktGesamtTechnischerWert, "norrovio_MTR_As")
            ScreenTipExtender.SetScreenTipTextCode(AbweichenderStartpunktEKTechnischerWert, "norrovio_MTR_Aek")

            ScreenTipExtender.SetScreenTipTextCode(KoerperHinzufuegenButton, "norrovio_MTRNewTTT")
            ScreenTipExtender.SetScreenTipTextCode(KoerperUeberschreibenButton, "norrovio_MTRReplaceTTT")
            ScreenTipExtender.SetScreenTipTextCode(KoerperLoeschenButton, "norrovio_MTRDelTTT")
            ScreenTipExtender.SetScreenTipTextCode(AlleLoeschenButton, "norrovio_MTRDelAllTTT")
            UebernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
            ' Embedded use shows Übernehmen with Abbrechen. Otherwise the apply button is hidden
            ' and the remaining button is relabelled as a close button.
            If Me.UebernehmenUndAbbrechenButtonAnzeigen Then
                UebernehmenButton.Visible = True
                AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
            Else
                UebernehmenButton.Visible = False
                AbbrechenButton.Text = Main.gApp.Language.Text("norrovio_cmdSchliessen")
            End If
            ' The two deviating start point inputs are only relevant when the centre of gravity is
            ' calculated, so they are shown or hidden with that flag.
            AbweichenderStartpunktGesamtTechnischerWert.Visible = Me.MitSchwerpunktBerechnung
            AbweichenderStartpunktEKTechnischerWert.Visible = Me.MitSchwerpunktBerechnung
        Finally
            _changeIntern = MyPrevChange
        End Try
    End Sub

    ''' <summary>
    ''' Makes the grid row bound to the given body the current row and clears the flag on all other
    ''' rows. Matching uses the bound item's Equals, so it depends on how that type defines
    ''' equality.
    ''' </summary>
    Private Sub MarkiereEinzelkoerperImGesamtsystemGrid(ByVal koerper As [Lib].Rechner.Mtr.Einzelkoerper)
        For Each row As GridViewRowInfo In GesamtSystemGrid.Rows
            row.IsCurrent = row.DataBoundItem.Equals(koerper)
        Next
    End Sub

    ''' <summary>
    ''' The order matters. The system is calculated before any totals are shown, and SetTranslations
    ''' runs before the drop-downs are bound. The visibility of the shape controls is synchronised
    ''' only after the shape drop-down has its default value.
    ''' </summary>
    Private Sub InitialisiereForm()
        ' This goes through the lazy getter, so a form without an assigned system starts from an
        ' empty one.
        Gesamtsystem.Berechne()
        Me.SetDefaultIcon()
        InitialisiereTechnischeWerte()
        Me.SetTranslations()
        InitialisiereMaterialComboBox()
        InitialisiereKoerperformComboBox()
        SynchronisiereKoerperFormControlsSichtbarkeitZuKoerperFormComboBox()
        InitialisiereGesamtsystemGrid()
    End Sub

    Private Sub InitialisiereGesamtsystemGridDataSource()
        Dim MyPrevChange = _changeIntern
        Try
            _changeIntern = True
            ' Exit Sub inside Try still runs the Finally block, so the flag is restored on this
            ' path as well.
            If _gesamtSystem Is Nothing Then Exit Sub
            ' Clearing first forces a full rebind even when the same list instance is assigned
            ' again, so rows reflect a recalculated system.
            GesamtSystemGrid.DataSource = Nothing
            GesamtSystemGrid.DataSource = GesamtSystem.EinzelkoerperListe
            ' The footer holds system totals that change with each calculation, so it is rebuilt
            ' on every rebind.
            FooterZeileEinfuegen()
        Finally
            _changeIntern = MyPrevChange
        End Try
    End Sub

    ''' <summary>
    ''' Each unit-bearing header gets the configured display unit in brackets. For example, a
    ''' configured mass unit with the text kg gives the translated mass caption followed by " [kg]".
    ''' R and SP are fixed prefixes, not translated.
    ''' </summary>
    Private Sub InitialisiereGesamtsystemGrid()
        Dim sp As DriveControl.Einheiten.Einheitensystem = DriveControl.Einheiten.Einheitensystem.Instance
        DirectCast(Me.GesamtSystemGrid.Columns.Item("Beschreibung"), GridViewDataColumn).HeaderText = Main.gApp.Language.Text("norrovio_Beschreibung")
        DirectCast(Me.GesamtSystemGrid.Columns.Item("Anzahl"), GridViewDataColumn).HeaderText = Main.gApp.Language.Text("norrovio_MTRAnzahlAbk")
        DirectCast(Me.GesamtSystemGrid.Columns.Item("Koerperform"), GridViewDataColumn).HeaderText = Main.gApp.Language.Text("norrovio_lblTyp")
        DirectCast(Me.GesamtSystemGrid.Columns.Item("Masse"), GridViewDataColumn).HeaderText = Main.gApp.Language.Text("Maß_Masse") & " [" & NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Masse).Einheit & "]"
        DirectCast(Me.GesamtSystemGrid.Columns.Item("Traegheit"), GridViewDataColumn).HeaderText = Main.gApp.Language.Text("Maß_Traegheit") & " [" & NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Trägheit).Einheit & "]"
        DirectCast(Me.GesamtSystemGrid.Columns.Item("ErsatzRadius"), GridViewDataColumn).HeaderText = "R" & " [" & NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Länge).Einheit & "]"
        DirectCast(Me.GesamtSystemGrid.Columns.Item("ErsatzWinkel"), GridViewDataColumn).HeaderText = Main.gApp.Language.Text("Maß_Winkel") & " [" & NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Winkel).Einheit & "]"
        DirectCast(Me.GesamtSystemGrid.Columns.Item("Schwerpunkt"), GridViewDataColumn).HeaderText = "SP" & " [" & NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Länge).Einheit & "]"

    End Sub

    ''' <summary>
    ''' Builds a single summary row showing the system totals under the matching columns. The "="
    ''' goes in the sign column so the row reads as a result line.
    ''' </summary>
    Private Sub FooterZeileEinfuegen()

        ' Wir löschen vorhandene Footerzeilen. Je nach Visual Style können wir die sowieso nicht unterscheiden. 
        Me.GesamtSystemGrid.SummaryRowsBottom.Clear()

        Dim newRow As New GridViewSummaryRowItem

        Dim sp As DriveControl.Einheiten.Einheitensystem = DriveControl.Einheiten.Einheitensystem.Instance

        newRow.Add(New SettableSummaryRowItem("VorzeichenAlsSymbol", "="))
        ' Each total is stored in the calculation unit, converted to the configured display unit,
        ' then formatted. This matches the units that InitialisiereGesamtsystemGrid writes into
        ' the headers.
        newRow.Add(New SettableSummaryRowItem("Masse", ZahlenformatManager.Instance.GetZahlFormatiert(sp.Umrechnen(Me.GesamtSystem.Entity.Masse, sp.GetKalkEinheit(CType(DriveControl.Einheiten.Maß.Masse, Short)), NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Masse)))))
        newRow.Add(New SettableSummaryRowItem("Traegheit", ZahlenformatManager.Instance.GetZahlFormatiert(sp.Umrechnen(Me.GesamtSystem.Entity.Traegheit, sp.GetKalkEinheit(CType(DriveControl.Einheiten.Maß.Trägheit, Short)), NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Trägheit)))))
        newRow.Add(New SettableSummaryRowItem("ErsatzRadius", ZahlenformatManager.Instance.GetZahlFormatiert(sp.Umrechnen(Me.GesamtSystem.Entity.ErsatzRadius, sp.GetKalkEinheit(CType(DriveControl.Einheiten.Maß.Länge, Short)), NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Länge)))))
        newRow.Add(New SettableSummaryRowItem("ErsatzWinkel", ZahlenformatManager.Instance.GetZahlFormatiert(sp.Umrechnen(Me.GesamtSystem.Entity.ErsatzWinkel, sp.GetKalkEinheit(CType(DriveControl.Einheiten.Maß.Winkel, Short)), NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Winkel)))))
        newRow.Add(New SettableSummaryRowItem("Schwerpunkt", ZahlenformatManager.Instance.GetZahlFormatiert(sp.Umrechnen(Me.GesamtSystem.Entity.Schwerpunkt, sp.GetKalkEinheit(CType(DriveControl.Einheiten.Maß.Länge, Short)), NORROVIO.Tools.GetKonfigurationseinheit(Einheiten.Maß.Länge)))))

        Me.GesamtSystemGrid.SummaryRowsBottom.Add(newRow)
        ' Index 0 is the row added just above, because the bottom summary rows were cleared at the
        ' start of this routine.
        Me.GesamtSystemGrid.MasterView.SummaryRows(0).PinPosition = PinnedRowPosition.Bottom
    End Sub

    Private Sub InitialisiereKoerperformComboBox()
        Dim MyPrevChange = _changeIntern
        Try
            _changeIntern = True
            KoerperFormenDropDown.DisplayMember = "SprachCode"
            KoerperFormenDropDown.ValueMember = "KoerperFormID"
            ' The items' language codes are overwritten in place with translated text before
            ' binding, so DisplayMember "SprachCode" shows readable names.
            Dim FormItems = Entitaeten.KoerperForm.GetMtrComboBoxItems
            For Each item In FormItems
                item.SprachCode = Main.gApp.Language.Text(item.SprachCode)
            Next

            KoerperFormenDropDown.DataSource = FormItems

            ' The drop-down starts on Keine, so no body shape is preselected when the form opens.
            KoerperFormenDropDown.SelectedValue = NORROVIO.DriveControl.Rechner.Mtr.Enums.Koerperform.Keine
        Finally
            _changeIntern = MyPrevChange
        End Try
    End Sub

    Private Sub InitialisiereMaterialComboBox()
        Dim MyPrevChange = _changeIntern
        Try
            _changeIntern = True
            MaterialDropDown.DisplayMember = "SprachCode"
            MaterialDropDown.ValueMember = "MaterialID"
            ' Projects each material to its ID and translated name, matching the DisplayMember and
            ' ValueMember set above.
            MaterialDropDown.DataSource = (From mat In MaterialProvider.Alle Select New With {.MaterialID = mat.MaterialID, .SprachCode = Main.gApp.Language.Text(mat.SprachCode)})

            ' Steel is the default. Its density is looked up from the selected value, so the cast
            ' below relies on the binding having accepted Stahl as a valid value.
            MaterialDropDown.SelectedValue = DriveControl.Rechner.Mtr.Enums.Material.Stahl
            DichteTechnischerWert.KalkWert = MaterialProvider.Finde(CType(MaterialDropDown.SelectedValue, DriveControl.Rechner.Mtr.Enums.Material)).Dichte

            ' Density comes from the chosen material, so the user cannot edit it here.
            DichteTechnischerWert.ReadOnly = True

        Finally
            _changeIntern = MyPrevChange
        End Try

    End Sub

#End Region

End Class
End Namespace
