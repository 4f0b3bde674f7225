Namespace UI.Last
Partial Class KomplexeLastDefinition
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KomplexeLastDefinition))
        Me.cmnuBearbeiten = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZusatzdatenBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuAnfuegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAnfSegment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAnfBewegung = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAnfEinfuegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAddMirrored = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEinfuegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEinfSegment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEinfBewegung = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEinfPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuAusschneiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuKopieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLoeschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAlleLoeschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepAuf2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuGruppeAufloesen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLastProfiler = New System.Windows.Forms.MenuStrip()
        Me.mnuDatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOeffnen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpeichern = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBearbeiten = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAnfuegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnfSegment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnfBewegung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnfEinfuegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddMirrored = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEinfuegen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEinfSegment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEinfBewegung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEinfPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAusschneiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKopieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLoeschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAlleLoeschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepAuf1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAufloesen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SegmentHinzufuegenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BewegungHinzufuegenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCrosshair = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeltaCross = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.tsbMove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbOneGraph = New System.Windows.Forms.ToolStripButton()
        Me.tsbTwoGraphs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.DynamikToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.LastToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.NorrovioTheme = New NORROVIO.UI.Common.NorrovioTheme()
        Me.UebernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.NurDatenRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.NurProfileRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.DatenUndProfileRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.LastRadGridView = New Telerik.WinControls.UI.RadGridView()
        Me.XyChart = New XYChartNet.XYChartNETCtl()
        Me.ContentSplitContainer = New Telerik.WinControls.UI.RadSplitContainer()
        Me.XyChartSplitPanel = New Telerik.WinControls.UI.SplitPanel()
        Me.LastGridSplitPanel = New Telerik.WinControls.UI.SplitPanel()
        Me.cmnuBearbeiten.SuspendLayout()
        Me.mnuLastProfiler.SuspendLayout()
        Me.tstMain.SuspendLayout()
        CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NurDatenRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NurProfileRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatenUndProfileRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.LastRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContentSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentSplitContainer.SuspendLayout()
        CType(Me.XyChartSplitPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XyChartSplitPanel.SuspendLayout()
        CType(Me.LastGridSplitPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LastGridSplitPanel.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmnuBearbeiten
        '
        Me.cmnuBearbeiten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuEdit, Me.ZusatzdatenBearbeitenToolStripMenuItem, Me.ToolStripMenuItem6, Me.cmnuAnfuegen, Me.cmnuEinfuegen, Me.ToolStripMenuItem5, Me.cmnuAusschneiden, Me.cmnuKopieren, Me.ToolStripMenuItem9, Me.cmnuLoeschen, Me.cmnuAlleLoeschen, Me.sepAuf2, Me.cmnuGruppeAufloesen})
        Me.cmnuBearbeiten.Name = "cmnuBearbeiten"
        Me.cmnuBearbeiten.Size = New System.Drawing.Size(202, 226)
        '
        'cmnuEdit
        '
        Me.cmnuEdit.Image = My.Resources.Resources.Bearbeiten
        Me.cmnuEdit.Name = "cmnuEdit"
        Me.cmnuEdit.Size = New System.Drawing.Size(201, 22)
        Me.cmnuEdit.Text = "Bearbeiten"
        '
        'ZusatzdatenBearbeitenToolStripMenuItem
        '
        Me.ZusatzdatenBearbeitenToolStripMenuItem.Name = "ZusatzdatenBearbeitenToolStripMenuItem"
        Me.ZusatzdatenBearbeitenToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ZusatzdatenBearbeitenToolStripMenuItem.Text = "Zusatzdaten bearbeiten"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(198, 6)
        '
        'cmnuAnfuegen
        '
        Me.cmnuAnfuegen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuAnfSegment, Me.cmnuAnfBewegung, Me.cmnuAnfEinfuegen, Me.cmnuAddMirrored})
        Me.cmnuAnfuegen.Image = My.Resources.Res_Last.Anfuegen
        Me.cmnuAnfuegen.Name = "cmnuAnfuegen"
        Me.cmnuAnfuegen.Size = New System.Drawing.Size(201, 22)
        Me.cmnuAnfuegen.Text = "Anfügen"
        '
        'cmnuAnfSegment
        '
        Me.cmnuAnfSegment.Image = My.Resources.Res_Toolbar._12_Anfuegen_Segment
        Me.cmnuAnfSegment.Name = "cmnuAnfSegment"
        Me.cmnuAnfSegment.Size = New System.Drawing.Size(152, 22)
        Me.cmnuAnfSegment.Text = "&Segment"
        '
        'cmnuAnfBewegung
        '
        Me.cmnuAnfBewegung.Image = My.Resources.Res_Toolbar._13_Anfuegen_Bewegung
        Me.cmnuAnfBewegung.Name = "cmnuAnfBewegung"
        Me.cmnuAnfBewegung.Size = New System.Drawing.Size(152, 22)
        Me.cmnuAnfBewegung.Text = "&Bewegung"
        '
        'cmnuAnfEinfuegen
        '
        Me.cmnuAnfEinfuegen.Image = My.Resources.Resources.AusAblage
        Me.cmnuAnfEinfuegen.Name = "cmnuAnfEinfuegen"
        Me.cmnuAnfEinfuegen.Size = New System.Drawing.Size(152, 22)
        Me.cmnuAnfEinfuegen.Text = "&Einfügen"
        '
        'cmnuAddMirrored
        '
        Me.cmnuAddMirrored.Image = My.Resources.Res_Last.LastSpiegeln
        Me.cmnuAddMirrored.Name = "cmnuAddMirrored"
        Me.cmnuAddMirrored.Size = New System.Drawing.Size(152, 22)
        Me.cmnuAddMirrored.Text = "Last gespiegelt"
        '
        'cmnuEinfuegen
        '
        Me.cmnuEinfuegen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuEinfSegment, Me.cmnuEinfBewegung, Me.cmnuEinfPaste})
        Me.cmnuEinfuegen.Image = My.Resources.Res_Last.Einfuegen
        Me.cmnuEinfuegen.Name = "cmnuEinfuegen"
        Me.cmnuEinfuegen.Size = New System.Drawing.Size(201, 22)
        Me.cmnuEinfuegen.Text = "&Einfügen"
        '
        'cmnuEinfSegment
        '
        Me.cmnuEinfSegment.Image = My.Resources.Res_Last.Segment
        Me.cmnuEinfSegment.Name = "cmnuEinfSegment"
        Me.cmnuEinfSegment.Size = New System.Drawing.Size(130, 22)
        Me.cmnuEinfSegment.Text = "&Segment"
        '
        'cmnuEinfBewegung
        '
        Me.cmnuEinfBewegung.Image = My.Resources.Res_Last.Bewegung
        Me.cmnuEinfBewegung.Name = "cmnuEinfBewegung"
        Me.cmnuEinfBewegung.Size = New System.Drawing.Size(130, 22)
        Me.cmnuEinfBewegung.Text = "&Bewegung"
        '
        'cmnuEinfPaste
        '
        Me.cmnuEinfPaste.Image = My.Resources.Resources.AusAblage
        Me.cmnuEinfPaste.Name = "cmnuEinfPaste"
        Me.cmnuEinfPaste.Size = New System.Drawing.Size(130, 22)
        Me.cmnuEinfPaste.Text = "&Einfügen"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(198, 6)
        '
        'cmnuAusschneiden
        '
        Me.cmnuAusschneiden.Image = My.Resources.Resources.Ausschneiden
        Me.cmnuAusschneiden.Name = "cmnuAusschneiden"
        Me.cmnuAusschneiden.Size = New System.Drawing.Size(201, 22)
        Me.cmnuAusschneiden.Text = "&Ausschneiden in Ablage"
        '
        'cmnuKopieren
        '
        Me.cmnuKopieren.Image = My.Resources.Resources.Kopieren
        Me.cmnuKopieren.Name = "cmnuKopieren"
        Me.cmnuKopieren.Size = New System.Drawing.Size(201, 22)
        Me.cmnuKopieren.Text = "&Kopieren in Ablage"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(198, 6)
        '
        'cmnuLoeschen
        '
        Me.cmnuLoeschen.Image = My.Resources.Res_Last.Loeschen
        Me.cmnuLoeschen.Name = "cmnuLoeschen"
        Me.cmnuLoeschen.Size = New System.Drawing.Size(201, 22)
        Me.cmnuLoeschen.Text = "Löschen"
        '
        'cmnuAlleLoeschen
        '
        Me.cmnuAlleLoeschen.Image = My.Resources.Res_Last.AlleLoeschen
        Me.cmnuAlleLoeschen.Name = "cmnuAlleLoeschen"
        Me.cmnuAlleLoeschen.Size = New System.Drawing.Size(201, 22)
        Me.cmnuAlleLoeschen.Text = "&Alle löschen"
        '
        'sepAuf2
        '
        Me.sepAuf2.Name = "sepAuf2"
        Me.sepAuf2.Size = New System.Drawing.Size(198, 6)
        '
        'cmnuGruppeAufloesen
        '
        Me.cmnuGruppeAufloesen.Image = My.Resources.Res_Last.GruppeAufloesen
        Me.cmnuGruppeAufloesen.Name = "cmnuGruppeAufloesen"
        Me.cmnuGruppeAufloesen.Size = New System.Drawing.Size(201, 22)
        Me.cmnuGruppeAufloesen.Text = "&Gruppe auflösen"
        '
        'mnuLastProfiler
        '
        Me.mnuLastProfiler.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDatei, Me.mnuBearbeiten})
        Me.mnuLastProfiler.Location = New System.Drawing.Point(0, 0)
        Me.mnuLastProfiler.Name = "mnuLastProfiler"
        Me.mnuLastProfiler.Size = New System.Drawing.Size(992, 24)
        Me.mnuLastProfiler.TabIndex = 0
        Me.mnuLastProfiler.Text = "MenuStrip1"
        '
        'mnuDatei
        '
        Me.mnuDatei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOeffnen, Me.mnuSpeichern, Me.ToolStripMenuItem11, Me.mnuExport, Me.mnuImport})
        Me.mnuDatei.Name = "mnuDatei"
        Me.mnuDatei.Size = New System.Drawing.Size(46, 20)
        Me.mnuDatei.Text = "&Datei"
        '
        'mnuOeffnen
        '
        Me.mnuOeffnen.Image = My.Resources.Resources.Oeffnen
        Me.mnuOeffnen.Name = "mnuOeffnen"
        Me.mnuOeffnen.Size = New System.Drawing.Size(126, 22)
        Me.mnuOeffnen.Text = "&Öffnen"
        '
        'mnuSpeichern
        '
        Me.mnuSpeichern.Image = My.Resources.Resources.ToolStripSpeichern
        Me.mnuSpeichern.Name = "mnuSpeichern"
        Me.mnuSpeichern.Size = New System.Drawing.Size(126, 22)
        Me.mnuSpeichern.Text = "&Speichern"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(123, 6)
        '
        'mnuExport
        '
        Me.mnuExport.Image = My.Resources.Resources.Export
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(126, 22)
        Me.mnuExport.Text = "&Export"
        '
        'mnuImport
        '
        Me.mnuImport.Image = My.Resources.Resources.Import
        Me.mnuImport.Name = "mnuImport"
        Me.mnuImport.Size = New System.Drawing.Size(126, 22)
        Me.mnuImport.Text = "&Import"
        '
        'mnuBearbeiten
        '
        Me.mnuBearbeiten.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit, Me.ToolStripMenuItem7, Me.mnuAnfuegen, Me.mnuEinfuegen, Me.ToolStripMenuItem1, Me.mnuAusschneiden, Me.mnuKopieren, Me.ToolStripMenuItem2, Me.mnuLoeschen, Me.mnuAlleLoeschen, Me.sepAuf1, Me.mnuAufloesen})
        Me.mnuBearbeiten.Name = "mnuBearbeiten"
        Me.mnuBearbeiten.Size = New System.Drawing.Size(75, 20)
        Me.mnuBearbeiten.Text = "&Bearbeiten"
        '
        'mnuEdit
        '
        Me.mnuEdit.Image = My.Resources.Resources.Bearbeiten
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(201, 22)
        Me.mnuEdit.Text = "Bearbeiten"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(198, 6)
        '
        'mnuAnfuegen
        '
        Me.mnuAnfuegen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnfSegment, Me.mnuAnfBewegung, Me.mnuAnfEinfuegen, Me.mnuAddMirrored})
        Me.mnuAnfuegen.Image = My.Resources.Res_Last.Anfuegen
        Me.mnuAnfuegen.Name = "mnuAnfuegen"
        Me.mnuAnfuegen.Size = New System.Drawing.Size(201, 22)
        Me.mnuAnfuegen.Text = "&Anfügen"
        '
        'mnuAnfSegment
        '
        Me.mnuAnfSegment.Image = My.Resources.Res_Last.Anfuegen_Segment
        Me.mnuAnfSegment.Name = "mnuAnfSegment"
        Me.mnuAnfSegment.Size = New System.Drawing.Size(152, 22)
        Me.mnuAnfSegment.Text = "&Segment"
        '
        'mnuAnfBewegung
        '
        Me.mnuAnfBewegung.Image = My.Resources.Res_Last.Anfuegen_Bewegung
        Me.mnuAnfBewegung.Name = "mnuAnfBewegung"
        Me.mnuAnfBewegung.Size = New System.Drawing.Size(152, 22)
        Me.mnuAnfBewegung.Text = "&Bewegung"
        '
        'mnuAnfEinfuegen
        '
        Me.mnuAnfEinfuegen.Image = My.Resources.Resources.AusAblage
        Me.mnuAnfEinfuegen.Name = "mnuAnfEinfuegen"
        Me.mnuAnfEinfuegen.Size = New System.Drawing.Size(152, 22)
        Me.mnuAnfEinfuegen.Text = "aus &Ablage"
        '
        'mnuAddMirrored
        '
        Me.mnuAddMirrored.Image = My.Resources.Res_Last.LastSpiegeln
        Me.mnuAddMirrored.Name = "mnuAddMirrored"
        Me.mnuAddMirrored.Size = New System.Drawing.Size(152, 22)
        Me.mnuAddMirrored.Text = "Last gespiegelt"
        '
        'mnuEinfuegen
        '
        Me.mnuEinfuegen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEinfSegment, Me.mnuEinfBewegung, Me.mnuEinfPaste})
        Me.mnuEinfuegen.Image = My.Resources.Res_Last.Einfuegen
        Me.mnuEinfuegen.Name = "mnuEinfuegen"
        Me.mnuEinfuegen.Size = New System.Drawing.Size(201, 22)
        Me.mnuEinfuegen.Text = "&Einfügen"
        '
        'mnuEinfSegment
        '
        Me.mnuEinfSegment.Image = My.Resources.Res_Last.Segment
        Me.mnuEinfSegment.Name = "mnuEinfSegment"
        Me.mnuEinfSegment.Size = New System.Drawing.Size(132, 22)
        Me.mnuEinfSegment.Text = "&Segment"
        '
        'mnuEinfBewegung
        '
        Me.mnuEinfBewegung.Image = My.Resources.Res_Last.Bewegung
        Me.mnuEinfBewegung.Name = "mnuEinfBewegung"
        Me.mnuEinfBewegung.Size = New System.Drawing.Size(132, 22)
        Me.mnuEinfBewegung.Text = "&Bewegung"
        '
        'mnuEinfPaste
        '
        Me.mnuEinfPaste.Image = My.Resources.Resources.AusAblage
        Me.mnuEinfPaste.Name = "mnuEinfPaste"
        Me.mnuEinfPaste.Size = New System.Drawing.Size(132, 22)
        Me.mnuEinfPaste.Text = "aus &Ablage"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(198, 6)
        '
        'mnuAusschneiden
        '
        Me.mnuAusschneiden.Image = My.Resources.Resources.Ausschneiden
        Me.mnuAusschneiden.Name = "mnuAusschneiden"
        Me.mnuAusschneiden.Size = New System.Drawing.Size(201, 22)
        Me.mnuAusschneiden.Text = "&Ausschneiden in Ablage"
        '
        'mnuKopieren
        '
        Me.mnuKopieren.Image = My.Resources.Resources.Kopieren
        Me.mnuKopieren.Name = "mnuKopieren"
        Me.mnuKopieren.Size = New System.Drawing.Size(201, 22)
        Me.mnuKopieren.Text = "&Kopieren in Ablage"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(198, 6)
        '
        'mnuLoeschen
        '
        Me.mnuLoeschen.Image = My.Resources.Res_Last.Loeschen
        Me.mnuLoeschen.Name = "mnuLoeschen"
        Me.mnuLoeschen.Size = New System.Drawing.Size(201, 22)
        Me.mnuLoeschen.Text = "&Löschen"
        '
        'mnuAlleLoeschen
        '
        Me.mnuAlleLoeschen.Image = My.Resources.Res_Last.AlleLoeschen
        Me.mnuAlleLoeschen.Name = "mnuAlleLoeschen"
        Me.mnuAlleLoeschen.Size = New System.Drawing.Size(201, 22)
        Me.mnuAlleLoeschen.Text = "&Alle löschen"
        '
        'sepAuf1
        '
        Me.sepAuf1.Name = "sepAuf1"
        Me.sepAuf1.Size = New System.Drawing.Size(198, 6)
        '
        'mnuAufloesen
        '
        Me.mnuAufloesen.Image = My.Resources.Res_Last.GruppeAufloesen
        Me.mnuAufloesen.Name = "mnuAufloesen"
        Me.mnuAufloesen.Size = New System.Drawing.Size(201, 22)
        Me.mnuAufloesen.Text = "&Gruppe auflösen"
        '
        'tstMain
        '
        Me.tstMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOpen, Me.tsbSave, Me.ToolStripSeparator5, Me.SegmentHinzufuegenToolStripButton, Me.BewegungHinzufuegenToolStripButton, Me.ToolStripSeparator1, Me.tsbExport, Me.tsbImport, Me.ToolStripSeparator6, Me.tsbPrintSettings, Me.tsbPrintPreview, Me.tsbPrint, Me.ToolStripSeparator7, Me.tsbCrosshair, Me.tsbDeltaCross, Me.tsbZoomIn, Me.tsbZoomOut, Me.tsbMove, Me.ToolStripSeparator8, Me.tsbOneGraph, Me.tsbTwoGraphs, Me.ToolStripSeparator9, Me.tsbSettings, Me.ToolStripSeparator10, Me.ToolStripComboBox1, Me.DynamikToolStripButton, Me.LastToolStripButton})
        Me.tstMain.Location = New System.Drawing.Point(0, 24)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(992, 39)
        Me.tstMain.TabIndex = 1
        Me.tstMain.Text = "ToolStrip1"
        '
        'tsbOpen
        '
        Me.tsbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpen.Image = My.Resources.Res_Toolbar._17_Offener_Ordner
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbOpen.Size = New System.Drawing.Size(41, 36)
        Me.tsbOpen.Text = "ToolStripButton2"
        Me.tsbOpen.ToolTipText = "Lastprofiler öffnen"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = My.Resources.Res_Toolbar._16_Speichern
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbSave.Size = New System.Drawing.Size(41, 36)
        Me.tsbSave.Text = "ToolStripButton3"
        Me.tsbSave.ToolTipText = "Lastprofiler speichern"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'SegmentHinzufuegenToolStripButton
        '
        Me.SegmentHinzufuegenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SegmentHinzufuegenToolStripButton.Image = My.Resources.Res_Toolbar._12_Anfuegen_Segment
        Me.SegmentHinzufuegenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SegmentHinzufuegenToolStripButton.Name = "SegmentHinzufuegenToolStripButton"
        Me.SegmentHinzufuegenToolStripButton.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.SegmentHinzufuegenToolStripButton.Size = New System.Drawing.Size(41, 36)
        Me.SegmentHinzufuegenToolStripButton.Text = "ToolStripButton1"
        '
        'BewegungHinzufuegenToolStripButton
        '
        Me.BewegungHinzufuegenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BewegungHinzufuegenToolStripButton.Image = My.Resources.Res_Toolbar._13_Anfuegen_Bewegung
        Me.BewegungHinzufuegenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BewegungHinzufuegenToolStripButton.Name = "BewegungHinzufuegenToolStripButton"
        Me.BewegungHinzufuegenToolStripButton.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.BewegungHinzufuegenToolStripButton.Size = New System.Drawing.Size(41, 36)
        Me.BewegungHinzufuegenToolStripButton.Text = "ToolStripButton2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tsbExport
        '
        Me.tsbExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExport.Image = My.Resources.Res_Toolbar._01_Export_in_Excel
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbExport.Size = New System.Drawing.Size(41, 36)
        Me.tsbExport.Text = "ToolStripButton16"
        Me.tsbExport.ToolTipText = "Export in Excel"
        '
        'tsbImport
        '
        Me.tsbImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImport.Image = My.Resources.Res_Toolbar._02_Import_aus_Excel
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbImport.Size = New System.Drawing.Size(41, 36)
        Me.tsbImport.Text = "ToolStripButton17"
        Me.tsbImport.ToolTipText = "Import aus Excel"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripSeparator6.Visible = False
        '
        'tsbPrintSettings
        '
        Me.tsbPrintSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintSettings.Image = My.Resources.Resources.PrintSettings
        Me.tsbPrintSettings.ImageTransparentColor = System.Drawing.SystemColors.ControlDarkDark
        Me.tsbPrintSettings.Name = "tsbPrintSettings"
        Me.tsbPrintSettings.Size = New System.Drawing.Size(36, 36)
        Me.tsbPrintSettings.Text = "ToolStripButton4"
        Me.tsbPrintSettings.ToolTipText = "Druckeinstellungen"
        Me.tsbPrintSettings.Visible = False
        '
        'tsbPrintPreview
        '
        Me.tsbPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintPreview.Image = My.Resources.Resources.PrintPreview
        Me.tsbPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintPreview.Name = "tsbPrintPreview"
        Me.tsbPrintPreview.Size = New System.Drawing.Size(36, 36)
        Me.tsbPrintPreview.Text = "ToolStripButton5"
        Me.tsbPrintPreview.ToolTipText = "Druckvorschau"
        Me.tsbPrintPreview.Visible = False
        '
        'tsbPrint
        '
        Me.tsbPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = My.Resources.Resources.Print
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(36, 36)
        Me.tsbPrint.Text = "ToolStripButton1"
        Me.tsbPrint.ToolTipText = "Drucken"
        Me.tsbPrint.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripSeparator7.Visible = False
        '
        'tsbCrosshair
        '
        Me.tsbCrosshair.Checked = True
        Me.tsbCrosshair.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbCrosshair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCrosshair.Image = My.Resources.Res_Toolbar._03_Fadenkreuz
        Me.tsbCrosshair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCrosshair.Name = "tsbCrosshair"
        Me.tsbCrosshair.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbCrosshair.Size = New System.Drawing.Size(41, 36)
        Me.tsbCrosshair.Text = "ToolStripButton6"
        Me.tsbCrosshair.ToolTipText = "Fadenkreuz"
        '
        'tsbDeltaCross
        '
        Me.tsbDeltaCross.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeltaCross.Image = My.Resources.Res_Toolbar._04_Delta_Fadenkreuz
        Me.tsbDeltaCross.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeltaCross.Name = "tsbDeltaCross"
        Me.tsbDeltaCross.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbDeltaCross.Size = New System.Drawing.Size(41, 36)
        Me.tsbDeltaCross.Text = "ToolStripButton1"
        Me.tsbDeltaCross.ToolTipText = "Delta-Fadenkreuz"
        '
        'tsbZoomIn
        '
        Me.tsbZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZoomIn.Image = My.Resources.Res_Toolbar._05_Zoom_einschalten
        Me.tsbZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbZoomIn.Name = "tsbZoomIn"
        Me.tsbZoomIn.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbZoomIn.Size = New System.Drawing.Size(41, 36)
        Me.tsbZoomIn.Text = "ToolStripButton2"
        Me.tsbZoomIn.ToolTipText = "Zoom einschalten"
        '
        'tsbZoomOut
        '
        Me.tsbZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZoomOut.Image = My.Resources.Res_Toolbar._06_Originalgroesse
        Me.tsbZoomOut.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbZoomOut.Name = "tsbZoomOut"
        Me.tsbZoomOut.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbZoomOut.Size = New System.Drawing.Size(41, 36)
        Me.tsbZoomOut.Text = "ToolStripButton1"
        Me.tsbZoomOut.ToolTipText = "Originalgröße"
        '
        'tsbMove
        '
        Me.tsbMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMove.Image = My.Resources.Res_Toolbar._07_Verschieben
        Me.tsbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMove.Name = "tsbMove"
        Me.tsbMove.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbMove.Size = New System.Drawing.Size(41, 36)
        Me.tsbMove.Text = "ToolStripButton1"
        Me.tsbMove.ToolTipText = "Verschieben"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'tsbOneGraph
        '
        Me.tsbOneGraph.Checked = True
        Me.tsbOneGraph.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbOneGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOneGraph.Image = My.Resources.Res_Toolbar._08_1_Diagramm
        Me.tsbOneGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOneGraph.Name = "tsbOneGraph"
        Me.tsbOneGraph.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbOneGraph.Size = New System.Drawing.Size(41, 36)
        Me.tsbOneGraph.Text = "ToolStripButton1"
        Me.tsbOneGraph.ToolTipText = "Ein Diagramm"
        '
        'tsbTwoGraphs
        '
        Me.tsbTwoGraphs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTwoGraphs.Image = My.Resources.Res_Toolbar._09_2_Diagramme
        Me.tsbTwoGraphs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTwoGraphs.Name = "tsbTwoGraphs"
        Me.tsbTwoGraphs.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbTwoGraphs.Size = New System.Drawing.Size(41, 36)
        Me.tsbTwoGraphs.Text = "ToolStripButton1"
        Me.tsbTwoGraphs.ToolTipText = "Zwei Diagramme"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'tsbSettings
        '
        Me.tsbSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSettings.Image = My.Resources.Res_Toolbar._11_Diagramm_Optionen
        Me.tsbSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSettings.Name = "tsbSettings"
        Me.tsbSettings.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbSettings.Size = New System.Drawing.Size(41, 36)
        Me.tsbSettings.Text = "ToolStripButton1"
        Me.tsbSettings.ToolTipText = "Diagrammoptionen"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"Dynamik", "Zusätzliche Daten"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(121, 39)
        Me.ToolStripComboBox1.Visible = False
        '
        'DynamikToolStripButton
        '
        Me.DynamikToolStripButton.Checked = True
        Me.DynamikToolStripButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DynamikToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DynamikToolStripButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.DynamikToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DynamikToolStripButton.Name = "DynamikToolStripButton"
        Me.DynamikToolStripButton.Size = New System.Drawing.Size(76, 36)
        Me.DynamikToolStripButton.Text = "Dynamik"
        '
        'LastToolStripButton
        '
        Me.LastToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LastToolStripButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.LastToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LastToolStripButton.Name = "LastToolStripButton"
        Me.LastToolStripButton.Size = New System.Drawing.Size(42, 36)
        Me.LastToolStripButton.Text = "Last"
        '
        'UebernehmenButton
        '
        Me.UebernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UebernehmenButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UebernehmenButton.Location = New System.Drawing.Point(725, 11)
        Me.UebernehmenButton.Name = "UebernehmenButton"
        Me.UebernehmenButton.Size = New System.Drawing.Size(129, 33)
        Me.UebernehmenButton.TabIndex = 3
        Me.UebernehmenButton.Text = "Übernehmen"
        Me.UebernehmenButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(860, 11)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
        Me.AbbrechenButton.TabIndex = 4
        Me.AbbrechenButton.Text = "Abbrechen"
        Me.AbbrechenButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'NurDatenRadRadioButton
        '
        Me.NurDatenRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NurDatenRadRadioButton.Location = New System.Drawing.Point(10, 19)
        Me.NurDatenRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.NurDatenRadRadioButton.Name = "NurDatenRadRadioButton"
        Me.NurDatenRadRadioButton.Size = New System.Drawing.Size(72, 18)
        Me.NurDatenRadRadioButton.TabIndex = 0
        Me.NurDatenRadRadioButton.TabStop = False
        Me.NurDatenRadRadioButton.Text = "Nur Daten"
        Me.NurDatenRadRadioButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'NurProfileRadRadioButton
        '
        Me.NurProfileRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NurProfileRadRadioButton.Location = New System.Drawing.Point(95, 19)
        Me.NurProfileRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.NurProfileRadRadioButton.Name = "NurProfileRadRadioButton"
        Me.NurProfileRadRadioButton.Size = New System.Drawing.Size(74, 18)
        Me.NurProfileRadRadioButton.TabIndex = 1
        Me.NurProfileRadRadioButton.TabStop = False
        Me.NurProfileRadRadioButton.Text = "Nur Profile"
        Me.NurProfileRadRadioButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'DatenUndProfileRadRadioButton
        '
        Me.DatenUndProfileRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DatenUndProfileRadRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DatenUndProfileRadRadioButton.Location = New System.Drawing.Point(182, 19)
        Me.DatenUndProfileRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.DatenUndProfileRadRadioButton.Name = "DatenUndProfileRadRadioButton"
        Me.DatenUndProfileRadRadioButton.Size = New System.Drawing.Size(108, 18)
        Me.DatenUndProfileRadRadioButton.TabIndex = 2
        Me.DatenUndProfileRadRadioButton.Text = "Daten und Profile"
        Me.DatenUndProfileRadRadioButton.ThemeName = "ControlDefaultNORROVIO"
        Me.DatenUndProfileRadRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.UebernehmenButton, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AbbrechenButton, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DatenUndProfileRadRadioButton, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NurDatenRadRadioButton, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NurProfileRadRadioButton, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 616)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(992, 56)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'LastRadGridView
        '
        Me.LastRadGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastRadGridView.Location = New System.Drawing.Point(0, 0)
        '
        'LastRadGridView
        '
        Me.LastRadGridView.MasterTemplate.AllowAddNewRow = False
        Me.LastRadGridView.MasterTemplate.AllowDeleteRow = False
        Me.LastRadGridView.MasterTemplate.AllowEditRow = False
        Me.LastRadGridView.MasterTemplate.EnableGrouping = False
        Me.LastRadGridView.MasterTemplate.EnableSorting = False
        Me.LastRadGridView.MasterTemplate.MultiSelect = True
        Me.LastRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.LastRadGridView.Name = "LastRadGridView"
        Me.LastRadGridView.Size = New System.Drawing.Size(992, 160)
        Me.LastRadGridView.TabIndex = 0
        Me.LastRadGridView.ThemeName = "ControlDefaultNORROVIO"
        '
        'XyChart
        '
        Me.XyChart.BackColor = System.Drawing.SystemColors.Control
        Me.XyChart.BackgroundImage = CType(resources.GetObject("XyChart.BackgroundImage"), System.Drawing.Image)
        Me.XyChart.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.None
        Me.XyChart.CausesValidation = False
        Me.XyChart.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.XyChart.DeltaCrosshairs.DeltaHorizTextBorderColor = System.Drawing.Color.Red
        Me.XyChart.DeltaCrosshairs.DeltaVertTextBorderColor = System.Drawing.Color.Red
        Me.XyChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XyChart.Location = New System.Drawing.Point(0, 0)
        Me.XyChart.LogEvent.CTRLInstName = "XYChartNETCtl1"
        Me.XyChart.LogEvent.FormName = "Form1"
        Me.XyChart.Name = "XyChart"
        Me.XyChart.Size = New System.Drawing.Size(992, 389)
        Me.XyChart.TabIndex = 0
        Me.XyChart.Title.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.XyChart.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(237, Byte), Integer))
        '
        'ContentSplitContainer
        '
        Me.ContentSplitContainer.Controls.Add(Me.XyChartSplitPanel)
        Me.ContentSplitContainer.Controls.Add(Me.LastGridSplitPanel)
        Me.ContentSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentSplitContainer.Location = New System.Drawing.Point(0, 63)
        Me.ContentSplitContainer.Name = "ContentSplitContainer"
        Me.ContentSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '
        '
        Me.ContentSplitContainer.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.ContentSplitContainer.Size = New System.Drawing.Size(992, 553)
        Me.ContentSplitContainer.TabIndex = 4
        Me.ContentSplitContainer.TabStop = False
        '
        'XyChartSplitPanel
        '
        Me.XyChartSplitPanel.Controls.Add(Me.XyChart)
        Me.XyChartSplitPanel.Location = New System.Drawing.Point(0, 0)
        Me.XyChartSplitPanel.Name = "XyChartSplitPanel"
        '
        '
        '
        Me.XyChartSplitPanel.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.XyChartSplitPanel.Size = New System.Drawing.Size(992, 389)
        Me.XyChartSplitPanel.SizeInfo.RelativeRatio = New System.Drawing.SizeF(0.0!, 0.708561!)
        Me.XyChartSplitPanel.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Relative
        Me.XyChartSplitPanel.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, 114)
        Me.XyChartSplitPanel.TabIndex = 0
        Me.XyChartSplitPanel.TabStop = False
        '
        'LastGridSplitPanel
        '
        Me.LastGridSplitPanel.Controls.Add(Me.LastRadGridView)
        Me.LastGridSplitPanel.Location = New System.Drawing.Point(0, 393)
        Me.LastGridSplitPanel.Name = "LastGridSplitPanel"
        '
        '
        '
        Me.LastGridSplitPanel.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.LastGridSplitPanel.Size = New System.Drawing.Size(992, 160)
        Me.LastGridSplitPanel.SizeInfo.RelativeRatio = New System.Drawing.SizeF(0.0!, 0.291439!)
        Me.LastGridSplitPanel.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Relative
        Me.LastGridSplitPanel.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, -114)
        Me.LastGridSplitPanel.TabIndex = 1
        Me.LastGridSplitPanel.TabStop = False
        '
        'KomplexeLastDefinition
        '
        Me.AcceptButton = Me.UebernehmenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(992, 672)
        Me.Controls.Add(Me.ContentSplitContainer)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.tstMain)
        Me.Controls.Add(Me.mnuLastProfiler)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(600, 600)
        Me.Name = "KomplexeLastDefinition"
        Me.Text = "KomplexeLastDefinition"
        Me.cmnuBearbeiten.ResumeLayout(False)
        Me.mnuLastProfiler.ResumeLayout(False)
        Me.mnuLastProfiler.PerformLayout()
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NurDatenRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NurProfileRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatenUndProfileRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.LastRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContentSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentSplitContainer.ResumeLayout(False)
        CType(Me.XyChartSplitPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XyChartSplitPanel.ResumeLayout(False)
        CType(Me.LastGridSplitPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LastGridSplitPanel.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
