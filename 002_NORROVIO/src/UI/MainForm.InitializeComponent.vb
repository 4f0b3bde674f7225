Namespace UI
Partial Class MainForm

    ''' <summary>
    ''' Creates the main window: the ribbon with its tabs, groups and buttons, the application menu,
    ''' the dock with the document container and tab strip (holding the "+" tab), the desktop alert
    ''' and the update worker. The ribbon images are set here; texts and tool tips later by SetTranslations
    ''' and InitRibbon* (MainForm.AuslegungUndRibbon.vb); the tool windows are added in MainForm.ToolWindows.vb.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Windows8Theme = New Telerik.WinControls.Themes.Windows8Theme()
        Me.NorrovioTheme = New Common.NorrovioTheme()
        Me.Ribbon = New Telerik.WinControls.UI.RadRibbonBar()
        Me.RegelstreckeRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.DateiOptionenRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.NeuButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.ÖffnenButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.HinzuladenButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.SpeichernButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.TitelUndKommentarButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.RegelstreckenfunktionenRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.AuslegungDuplizierenButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.AuslegungVergleichenButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.ProjektinformationenRadRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.ProjektInformationenRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.MotorTraceImportRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.MotorTraceImportToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.ApplikationRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.ApplikationAllgemeinerLastfallToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationDrehtischToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationSpindelToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationRitzelZahnstangeToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationRiemenToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationFörderbandToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationSchubkurbelToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationZentrumswicklerToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationKontaktwicklerToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.ApplikationFahrantriebToggleButton = New Telerik.WinControls.UI.RadToggleButtonElement()
        Me.SonderwelleRechnerRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.JsonExportRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.ToolsRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.RechnerRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.LeistungsrechnerButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.EinheitenrechnerButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.MassenträgheitsrechnerButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.EnergierechnerButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.PositionsRechnerButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.UnitTestingButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.DokumentationRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.DokumentationRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RegelstreckeDokumentierenButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.BestellanfrageGetriebeButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.CadPdfButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.EinstellungenRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.EinstellungenRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.AllgemeinButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.SpracheButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.EinheitenButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.BenutzerversionButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.EigeneMotorenButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.StandardFensterAnordnungButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.FensaniaRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.KatalogePdfRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.KatalogePDFDropDownButton = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.LizenzierungRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.LizenzierungRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.LizenzierungsformularButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.OnlineUpdateButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.HilfeRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.HomepageKontaktRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.HomepageButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.KontaktButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.HilfeRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.HilfeButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.InfoButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.ReleaseInformationenButton = New Telerik.WinControls.UI.RadButtonElement()
        Me.TemplatesOeffnenRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement1 = New Telerik.WinControls.UI.RadButtonElement()
        Me.NeuesProjektMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.ProjektÖffnenMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.ProjektSchließenMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.SpeichernMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.SpeichernUnterMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.NORROVIOBeendenMenuItem = New Telerik.WinControls.UI.RadMenuItem()
        Me.ZuletztVerwendetHeaderItem = New Telerik.WinControls.UI.RadMenuHeaderItem()
        Me.Dock = New Telerik.WinControls.UI.Docking.RadDock()
        Me.DocumentContainer = New Telerik.WinControls.UI.Docking.DocumentContainer()
        Me.DocumentTabStrip = New Telerik.WinControls.UI.Docking.DocumentTabStrip()
        Me.AddTabDocumentWindow = New Telerik.WinControls.UI.Docking.DocumentWindow()
        Me.DesktopAlert = New Telerik.WinControls.UI.RadDesktopAlert(Me.components)
        Me.UpdatesBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Dock.SuspendLayout()
        CType(Me.DocumentContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DocumentContainer.SuspendLayout()
        CType(Me.DocumentTabStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DocumentTabStrip.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.CommandTabs.AddRange(New Telerik.WinControls.RadItem() {Me.RegelstreckeRibbonTab, Me.ApplikationRibbonTab, Me.ToolsRibbonTab, Me.DokumentationRibbonTab, Me.EinstellungenRibbonTab, Me.FensaniaRibbonTab, Me.LizenzierungRibbonTab, Me.HilfeRibbonTab})
        Me.Ribbon.StartMenuItems.AddRange(New Telerik.WinControls.RadItem() {Me.NeuesProjektMenuItem, Me.ProjektÖffnenMenuItem, Me.ProjektSchließenMenuItem, Me.SpeichernMenuItem, Me.SpeichernUnterMenuItem, Me.NORROVIOBeendenMenuItem})
        Me.Ribbon.StartMenuRightColumnItems.AddRange(New Telerik.WinControls.RadItem() {Me.ZuletztVerwendetHeaderItem})
        Me.Ribbon.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.Size = New System.Drawing.Size(1280, 162)
        Me.Ribbon.TabIndex = 0
        Me.Ribbon.Text = "NORROVIO"
        '
        'RegelstreckeRibbonTab
        '
        Me.RegelstreckeRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.DateiOptionenRibbonBarGroup, Me.RegelstreckenfunktionenRibbonBarGroup, Me.ProjektinformationenRadRibbonBarGroup, Me.MotorTraceImportRibbonBarGroup})
        Me.RegelstreckeRibbonTab.Name = "RegelstreckeRibbonTab"
        Me.RegelstreckeRibbonTab.Text = "Regelstrecke"
        '
        'DateiOptionenRibbonBarGroup
        '
        Me.DateiOptionenRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.NeuButton, Me.ÖffnenButton, Me.HinzuladenButton, Me.SpeichernButton, Me.TitelUndKommentarButton})
        Me.DateiOptionenRibbonBarGroup.Name = "DateiOptionenRibbonBarGroup"
        Me.NeuButton.Name = "NeuButton"
        Me.NeuButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Neu
        Me.ÖffnenButton.Name = "ÖffnenButton"
        Me.ÖffnenButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Oeffnen
        Me.HinzuladenButton.Name = "HinzuladenButton"
        Me.HinzuladenButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Hinzuladen
        Me.SpeichernButton.Name = "SpeichernButton"
        Me.SpeichernButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Speichern
        Me.TitelUndKommentarButton.Name = "TitelUndKommentarButton"
        Me.TitelUndKommentarButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Kommentar
        '
        'RegelstreckenfunktionenRibbonBarGroup
        '
        Me.RegelstreckenfunktionenRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.AuslegungDuplizierenButton, Me.AuslegungVergleichenButton})
        Me.RegelstreckenfunktionenRibbonBarGroup.Name = "RegelstreckenfunktionenRibbonBarGroup"
        Me.AuslegungDuplizierenButton.Name = "AuslegungDuplizierenButton"
        Me.AuslegungDuplizierenButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Kopieren
        Me.AuslegungVergleichenButton.Name = "AuslegungVergleichenButton"
        Me.AuslegungVergleichenButton.Image = My.Resources.Res_Ribbon.Tools_Regelstreckenvergleich
        '
        'ProjektinformationenRadRibbonBarGroup
        '
        Me.ProjektinformationenRadRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ProjektInformationenRadButtonElement})
        Me.ProjektinformationenRadRibbonBarGroup.Name = "ProjektinformationenRadRibbonBarGroup"
        Me.ProjektInformationenRadButtonElement.Name = "ProjektInformationenRadButtonElement"
        '
        'MotorTraceImportRibbonBarGroup
        '
        Me.MotorTraceImportRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MotorTraceImportToggleButton})
        Me.MotorTraceImportRibbonBarGroup.Name = "MotorTraceImportRibbonBarGroup"
        Me.MotorTraceImportToggleButton.Name = "MotorTraceImportToggleButton"
        '
        'ApplikationRibbonTab
        '
        Me.ApplikationRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ApplikationRibbonBarGroup, Me.SonderwelleRechnerRadButtonElement, Me.JsonExportRadButtonElement})
        Me.ApplikationRibbonTab.Name = "ApplikationRibbonTab"
        Me.ApplikationRibbonTab.Text = "Applikation"
        '
        'ApplikationRibbonBarGroup
        '
        Me.ApplikationRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ApplikationAllgemeinerLastfallToggleButton, Me.ApplikationDrehtischToggleButton, Me.ApplikationSpindelToggleButton, Me.ApplikationRitzelZahnstangeToggleButton, Me.ApplikationRiemenToggleButton, Me.ApplikationFörderbandToggleButton, Me.ApplikationSchubkurbelToggleButton, Me.ApplikationZentrumswicklerToggleButton, Me.ApplikationKontaktwicklerToggleButton, Me.ApplikationFahrantriebToggleButton})
        Me.ApplikationRibbonBarGroup.Name = "ApplikationRibbonBarGroup"
        Me.ApplikationAllgemeinerLastfallToggleButton.Name = "ApplikationAllgemeinerLastfallToggleButton"
        Me.ApplikationAllgemeinerLastfallToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_AllgemeineLast
        Me.ApplikationDrehtischToggleButton.Name = "ApplikationDrehtischToggleButton"
        Me.ApplikationDrehtischToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Drehtisch
        Me.ApplikationSpindelToggleButton.Name = "ApplikationSpindelToggleButton"
        Me.ApplikationSpindelToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Spindel
        Me.ApplikationRitzelZahnstangeToggleButton.Name = "ApplikationRitzelZahnstangeToggleButton"
        Me.ApplikationRitzelZahnstangeToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_RitzelZahnstange
        Me.ApplikationRiemenToggleButton.Name = "ApplikationRiemenToggleButton"
        Me.ApplikationRiemenToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Riemen
        Me.ApplikationFörderbandToggleButton.Name = "ApplikationFörderbandToggleButton"
        Me.ApplikationFörderbandToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Förderband
        Me.ApplikationSchubkurbelToggleButton.Name = "ApplikationSchubkurbelToggleButton"
        Me.ApplikationSchubkurbelToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Schubkurbel
        Me.ApplikationZentrumswicklerToggleButton.Name = "ApplikationZentrumswicklerToggleButton"
        Me.ApplikationZentrumswicklerToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Zentrumswickler
        Me.ApplikationKontaktwicklerToggleButton.Name = "ApplikationKontaktwicklerToggleButton"
        Me.ApplikationKontaktwicklerToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Kontaktwickler
        Me.ApplikationFahrantriebToggleButton.Name = "ApplikationFahrantriebToggleButton"
        Me.ApplikationFahrantriebToggleButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Fahrantrieb
        Me.SonderwelleRechnerRadButtonElement.Name = "SonderwelleRechnerRadButtonElement"
        Me.SonderwelleRechnerRadButtonElement.Image = My.Resources.Res_Ribbon.Tools_Sonderwellenrechner
        Me.JsonExportRadButtonElement.Name = "JsonExportRadButtonElement"
        Me.JsonExportRadButtonElement.Image = My.Resources.Res_Ribbon.Tools_JsonExport
        '
        'ToolsRibbonTab
        '
        Me.ToolsRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RechnerRibbonBarGroup})
        Me.ToolsRibbonTab.Name = "ToolsRibbonTab"
        Me.ToolsRibbonTab.Text = "Tools"
        '
        'RechnerRibbonBarGroup
        '
        Me.RechnerRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.LeistungsrechnerButton, Me.EinheitenrechnerButton, Me.MassenträgheitsrechnerButton, Me.EnergierechnerButton, Me.PositionsRechnerButton, Me.UnitTestingButton})
        Me.RechnerRibbonBarGroup.Name = "RechnerRibbonBarGroup"
        Me.LeistungsrechnerButton.Name = "LeistungsrechnerButton"
        Me.LeistungsrechnerButton.Image = My.Resources.Res_Ribbon.Tools_Leistungsrechner
        Me.EinheitenrechnerButton.Name = "EinheitenrechnerButton"
        Me.EinheitenrechnerButton.Image = My.Resources.Res_Ribbon.Tools_Einheitenrechner
        Me.MassenträgheitsrechnerButton.Name = "MassenträgheitsrechnerButton"
        Me.MassenträgheitsrechnerButton.Image = My.Resources.Res_Ribbon.Tools_Massenträgheitsrechner
        Me.EnergierechnerButton.Name = "EnergierechnerButton"
        Me.EnergierechnerButton.Image = My.Resources.Res_Ribbon.Tools_Energierechner
        Me.PositionsRechnerButton.Name = "PositionsRechnerButton"
        Me.PositionsRechnerButton.Image = My.Resources.Res_Ribbon.Tools_Positioniergenauigkeit
        Me.UnitTestingButton.Name = "UnitTestingButton"
        Me.UnitTestingButton.Image = My.Resources.Res_Ribbon.UnitTest
        '
        'DokumentationRibbonTab
        '
        Me.DokumentationRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.DokumentationRibbonBarGroup})
        Me.DokumentationRibbonTab.Name = "DokumentationRibbonTab"
        Me.DokumentationRibbonTab.Text = "Dokumentation"
        '
        'DokumentationRibbonBarGroup
        '
        Me.DokumentationRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RegelstreckeDokumentierenButton, Me.BestellanfrageGetriebeButton, Me.CadPdfButton})
        Me.DokumentationRibbonBarGroup.Name = "DokumentationRibbonBarGroup"
        Me.RegelstreckeDokumentierenButton.Name = "RegelstreckeDokumentierenButton"
        Me.RegelstreckeDokumentierenButton.Image = My.Resources.Res_Ribbon.Dokumentation_RegelstreckeDokumentieren
        Me.BestellanfrageGetriebeButton.Name = "BestellanfrageGetriebeButton"
        Me.BestellanfrageGetriebeButton.Image = My.Resources.Res_Ribbon.Dokumentation_Bestellanfrage
        Me.CadPdfButton.Name = "CadPdfButton"
        Me.CadPdfButton.Image = My.Resources.Res_Ribbon.Dokumentation_CAD_PDF
        '
        'EinstellungenRibbonTab
        '
        Me.EinstellungenRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.EinstellungenRibbonBarGroup})
        Me.EinstellungenRibbonTab.Name = "EinstellungenRibbonTab"
        Me.EinstellungenRibbonTab.Text = "Einstellungen"
        '
        'EinstellungenRibbonBarGroup
        '
        Me.EinstellungenRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.AllgemeinButton, Me.SpracheButton, Me.EinheitenButton, Me.BenutzerversionButton, Me.EigeneMotorenButton, Me.StandardFensterAnordnungButton})
        Me.EinstellungenRibbonBarGroup.Name = "EinstellungenRibbonBarGroup"
        Me.AllgemeinButton.Name = "AllgemeinButton"
        Me.AllgemeinButton.Image = My.Resources.Res_Ribbon.Einstellungen_Allgemein
        Me.SpracheButton.Name = "SpracheButton"
        Me.EinheitenButton.Name = "EinheitenButton"
        Me.EinheitenButton.Image = My.Resources.Res_Ribbon.Einstellungen_Einheiten
        Me.BenutzerversionButton.Name = "BenutzerversionButton"
        Me.BenutzerversionButton.Image = My.Resources.Res_Ribbon.Einstellungen_Benutzerversion
        Me.EigeneMotorenButton.Name = "EigeneMotorenButton"
        Me.EigeneMotorenButton.Image = My.Resources.Res_Ribbon.Einstellungen_Eigene_Motoren
        Me.StandardFensterAnordnungButton.Name = "StandardFensterAnordnungButton"
        Me.StandardFensterAnordnungButton.Image = My.Resources.Res_Ribbon.Einstellungen_Standard_Fenster
        '
        'FensaniaRibbonTab
        '
        Me.FensaniaRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.KatalogePdfRibbonBarGroup})
        Me.FensaniaRibbonTab.Name = "FensaniaRibbonTab"
        Me.FensaniaRibbonTab.Text = "Fensania"
        '
        'KatalogePdfRibbonBarGroup
        '
        Me.KatalogePdfRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.KatalogePDFDropDownButton})
        Me.KatalogePdfRibbonBarGroup.Name = "KatalogePdfRibbonBarGroup"
        Me.KatalogePDFDropDownButton.Name = "KatalogePDFDropDownButton"
        Me.KatalogePDFDropDownButton.Image = My.Resources.Res_Ribbon.Fensania_Katalog
        '
        'LizenzierungRibbonTab
        '
        Me.LizenzierungRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.LizenzierungRibbonBarGroup})
        Me.LizenzierungRibbonTab.Name = "LizenzierungRibbonTab"
        Me.LizenzierungRibbonTab.Text = "Lizenzierung"
        '
        'LizenzierungRibbonBarGroup
        '
        Me.LizenzierungRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.LizenzierungsformularButton, Me.OnlineUpdateButton})
        Me.LizenzierungRibbonBarGroup.Name = "LizenzierungRibbonBarGroup"
        Me.LizenzierungsformularButton.Name = "LizenzierungsformularButton"
        Me.LizenzierungsformularButton.Image = My.Resources.Res_Ribbon.Lizenzierung_Formular
        Me.OnlineUpdateButton.Name = "OnlineUpdateButton"
        Me.OnlineUpdateButton.Image = My.Resources.Res_Ribbon.Lizenzierung_Onlineupdate
        '
        'HilfeRibbonTab
        '
        Me.HilfeRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.HomepageKontaktRibbonBarGroup, Me.HilfeRibbonBarGroup})
        Me.HilfeRibbonTab.Name = "HilfeRibbonTab"
        Me.HilfeRibbonTab.Text = "Hilfe"
        '
        'HomepageKontaktRibbonBarGroup
        '
        Me.HomepageKontaktRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.HomepageButton, Me.KontaktButton})
        Me.HomepageKontaktRibbonBarGroup.Name = "HomepageKontaktRibbonBarGroup"
        Me.HomepageButton.Name = "HomepageButton"
        Me.HomepageButton.Image = My.Resources.Res_Ribbon.Fensania_Homepage
        Me.KontaktButton.Name = "KontaktButton"
        Me.KontaktButton.Image = My.Resources.Res_Ribbon.Fensania_Kontakt
        '
        'HilfeRibbonBarGroup
        '
        Me.HilfeRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.HilfeButton, Me.InfoButton, Me.ReleaseInformationenButton, Me.TemplatesOeffnenRadButtonElement})
        Me.HilfeRibbonBarGroup.Name = "HilfeRibbonBarGroup"
        Me.HilfeButton.Name = "HilfeButton"
        Me.HilfeButton.Image = My.Resources.Res_Ribbon.Hilfe_Hilfe
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.Image = My.Resources.Res_Ribbon.Hilfe_Info
        Me.ReleaseInformationenButton.Name = "ReleaseInformationenButton"
        Me.ReleaseInformationenButton.Image = My.Resources.Res_Ribbon.Hilfe_Releaseinformationen
        Me.TemplatesOeffnenRadButtonElement.Name = "TemplatesOeffnenRadButtonElement"
        Me.TemplatesOeffnenRadButtonElement.Image = My.Resources.Res_Ribbon.Hilfe_Template
        Me.RadButtonElement1.Name = "RadButtonElement1"
        Me.NeuesProjektMenuItem.Name = "NeuesProjektMenuItem"
        Me.NeuesProjektMenuItem.Image = My.Resources.Res_Ribbon.Projekt_Neu
        Me.ProjektÖffnenMenuItem.Name = "ProjektÖffnenMenuItem"
        Me.ProjektÖffnenMenuItem.Image = My.Resources.Res_Ribbon.Regelstrecke_Oeffnen
        Me.ProjektSchließenMenuItem.Name = "ProjektSchließenMenuItem"
        Me.ProjektSchließenMenuItem.Image = My.Resources.Res_Ribbon.Regelstrecke_Schliessen
        Me.SpeichernMenuItem.Name = "SpeichernMenuItem"
        Me.SpeichernMenuItem.Image = My.Resources.Res_Ribbon.Regelstrecke_Speichern
        Me.SpeichernUnterMenuItem.Name = "SpeichernUnterMenuItem"
        Me.SpeichernUnterMenuItem.Image = My.Resources.Res_Ribbon.Regelstrecke_Speichern_unter
        Me.NORROVIOBeendenMenuItem.Name = "NORROVIOBeendenMenuItem"
        Me.NORROVIOBeendenMenuItem.Image = My.Resources.Res_Ribbon.Regelstrecke_Programm_Beenden
        Me.ZuletztVerwendetHeaderItem.Name = "ZuletztVerwendetHeaderItem"
        '
        'Dock
        '
        Me.Dock.Controls.Add(Me.DocumentContainer)
        Me.Dock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dock.Location = New System.Drawing.Point(0, 162)
        Me.Dock.Name = "Dock"
        Me.Dock.Size = New System.Drawing.Size(1280, 638)
        Me.Dock.TabIndex = 1
        '
        'DocumentContainer
        '
        Me.DocumentContainer.Name = "DocumentContainer"
        Me.DocumentContainer.Controls.Add(Me.DocumentTabStrip)
        '
        'DocumentTabStrip
        '
        Me.DocumentTabStrip.Controls.Add(Me.AddTabDocumentWindow)
        Me.DocumentTabStrip.Name = "DocumentTabStrip"
        '
        'AddTabDocumentWindow
        '
        Me.AddTabDocumentWindow.Name = "AddTabDocumentWindow"
        Me.AddTabDocumentWindow.Text = ""
        '
        'UpdatesBackgroundWorker
        '
        Me.UpdatesBackgroundWorker.WorkerReportsProgress = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.Dock)
        Me.Controls.Add(Me.Ribbon)
        Me.KeyPreview = True
        Me.AllowDrop = True
        Me.Name = "MainForm"
        Me.Text = "NORROVIO"
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentTabStrip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DocumentTabStrip.ResumeLayout(False)
        CType(Me.DocumentContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DocumentContainer.ResumeLayout(False)
        CType(Me.Dock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Dock.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
