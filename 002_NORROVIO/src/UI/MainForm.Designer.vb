Namespace UI
Partial Class MainForm
    Inherits NORROVIO.UI.Common.NorrovioForm

    Friend WithEvents ÖffnenButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents HinzuladenButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents SpeichernButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents TitelUndKommentarButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RegelstreckenfunktionenRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents AuslegungDuplizierenButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents AuslegungVergleichenButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents ProjektinformationenRadRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents ProjektInformationenRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents ToolsRibbonTab As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents DokumentationRibbonTab As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents EinstellungenRibbonTab As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents FensaniaRibbonTab As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents LizenzierungRibbonTab As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents HilfeRibbonTab As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents ApplikationRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents ApplikationAllgemeinerLastfallToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationDrehtischToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationSpindelToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationRitzelZahnstangeToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationRiemenToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationFörderbandToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationSchubkurbelToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationZentrumswicklerToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationKontaktwicklerToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents ApplikationFahrantriebToggleButton As Telerik.WinControls.UI.RadToggleButtonElement
    Friend WithEvents RechnerRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents LeistungsrechnerButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents EinheitenrechnerButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents MassenträgheitsrechnerButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents EnergierechnerButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents DokumentationRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RegelstreckeDokumentierenButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents BestellanfrageGetriebeButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents CadPdfButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents EinstellungenRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents SpracheButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents AllgemeinButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents EinheitenButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents BenutzerversionButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents EigeneMotorenButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents StandardFensterAnordnungButton As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents KatalogePdfRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents KatalogePDFDropDownButton As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents HomepageKontaktRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
End Class
End Namespace
