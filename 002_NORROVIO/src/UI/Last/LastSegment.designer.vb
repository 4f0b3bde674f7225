Namespace UI.Last
Partial Class LastSegment
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LastSegment))
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.LastSegmentRadPageView = New Telerik.WinControls.UI.RadPageView()
        Me.SegmentprofilRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.StatusGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.HinweiseTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.lblStatus = New Telerik.WinControls.UI.RadLabel()
        Me.SegmentGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SegmentTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.lblProfiltypSegment = New Telerik.WinControls.UI.RadLabel()
        Me.ProfiltypSegmentDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.SegmentZeitCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SegmentZeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SegmentWegCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SegmentWeg_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SegmentGeschwindigkeitCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SegmentStartLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SegmentStartGeschwindigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SegmentBeschleunigungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SegmentBeschlMax_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SegmentRuckCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SegmentRuckProzentual_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.SegmentRuckAbsolut_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.SegmentPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.SegmentRuckMax_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SegmentBeschleunigungCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SegmentEndGeschwindigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SegmentEndeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BeschleunigungstypTableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SegmentBeschleunigungEndeRadioButton = New System.Windows.Forms.RadioButton()
        Me.SegmentBeschleunigungStartRadioButton = New System.Windows.Forms.RadioButton()
        Me.SegmentStartGeschwindkeitHolenButton = New Telerik.WinControls.UI.RadButton()
        Me.BewegungsprofilRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.HinweiseBewegungGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.HinweiseLabel = New Telerik.WinControls.UI.RadLabel()
        Me.lblBewStatus = New Telerik.WinControls.UI.RadLabel()
        Me.fraBewegung = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel7 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BewegungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.lblProfiltypBewegung = New Telerik.WinControls.UI.RadLabel()
        Me.ZeitBewegungCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.ZeitBewegung_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.WegBewegungCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.WegBewegung_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.GeschwindigkeitBewegungCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.BewegungStartGeschwindigkeitHolenButton = New Telerik.WinControls.UI.RadButton()
        Me.BewegungStartLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BewegungMaximumLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BewegungEndeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeschwindkeitStartBewegung_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.GeschwindigkeitMaxBewegung_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.GeschwindigkeitEndeBewegung_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BewegungBeschleunigungCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.BewegungBeschleunigungBeschlLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BewegungBeschleunigungBremsenLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BeschleunigungBewegungAbsolut_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BremsenBewegungAbsolut_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BremsenBewegungUeberZeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.RuckBewegungCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.lblStartRuck = New Telerik.WinControls.UI.RadLabel()
        Me.lblEndRuck = New Telerik.WinControls.UI.RadLabel()
        Me.RuckStartProzentual_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.RuckStartAbsolut_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.RuckEndeProzentual_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.RuckEndeAbsolut_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BeschleunigungsregelBewegungDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.BewegungZusDauerEndgeschwLabel = New Telerik.WinControls.UI.RadLabel()
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel13 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BeschleunigungBewegungUeberZeitRadioButton = New System.Windows.Forms.RadioButton()
        Me.BeschleunigungBewegungAbsolutRadioButton = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel14 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RuckAbsolutBewegungRadioButton = New System.Windows.Forms.RadioButton()
        Me.RuckProzentualBewegungRadioButton = New System.Windows.Forms.RadioButton()
        Me.BewegungPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.ZusätzlicheDatenSegmentRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ZusatzdatenSegmentGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.ZusaetzlicheDaten1TableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SegmentLayoutLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.lblSegConst = New Telerik.WinControls.UI.RadLabel()
        Me.lblSegZDAnfang = New Telerik.WinControls.UI.RadLabel()
        Me.lblSegZDEnde = New Telerik.WinControls.UI.RadLabel()
        Me.fraBewZD = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ZusatzdatenBewegungGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.ZusaetzlicheDaten2TableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BewegungLayoutLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.lblPhase2 = New Telerik.WinControls.UI.RadLabel()
        Me.lblPhase1 = New Telerik.WinControls.UI.RadLabel()
        Me.lblConst = New Telerik.WinControls.UI.RadLabel()
        Me.lblPhase3 = New Telerik.WinControls.UI.RadLabel()
        Me.lblPhase4 = New Telerik.WinControls.UI.RadLabel()
        Me.PositionshinweiseRadPageViewPage = New Telerik.WinControls.UI.RadPageViewPage()
        Me.TableLayoutPanel10 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.lblHMaxWeg = New Telerik.WinControls.UI.RadLabel()
        Me.lblHPosStart = New Telerik.WinControls.UI.RadLabel()
        Me.lblHPosMinMax = New Telerik.WinControls.UI.RadLabel()
        Me.lblHBewRichtung = New Telerik.WinControls.UI.RadLabel()
        Me.SchubkurbelAusgangsposition_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SchubkurbelPosMin_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SchubkurbelBewegungsrichtungPositivRadioButton = New System.Windows.Forms.RadioButton()
        Me.SchubkurbelMaxWeg_TechnischerWeg = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SchubkurbelPosMax_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SchubkurbelBewegungsrichtungNegativRadioButton = New System.Windows.Forms.RadioButton()
        Me.ZeitintervallNameTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.TableLayoutPanel12 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.UebernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.PruefenButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.XYChart = New XYChartNet.XYChartNETCtl()
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.tsbCrosshair = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeltaCross = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.tsbMove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSettings = New System.Windows.Forms.ToolStripButton()
        Me.ChangeMonitorExtender = New Nova.UI.Extender.ChangeMonitor.ChangeMonitorExtender(Me.components)
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.LastSegmentRadPageView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LastSegmentRadPageView.SuspendLayout()
        Me.SegmentprofilRadPageViewPage.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.StatusGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusGroupBox.SuspendLayout()
        CType(Me.HinweiseTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SegmentGroupBox.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.SegmentTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProfiltypSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfiltypSegmentDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentZeitCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentWegCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentGeschwindigkeitCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentStartLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentBeschleunigungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentRuckCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentBeschleunigungCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentEndeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BeschleunigungstypTableLayoutPanel.SuspendLayout()
        CType(Me.SegmentStartGeschwindkeitHolenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BewegungsprofilRadPageViewPage.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.HinweiseBewegungGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HinweiseBewegungGroupBox.SuspendLayout()
        CType(Me.HinweiseLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBewStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraBewegung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBewegung.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.BewegungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProfiltypBewegung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZeitBewegungCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WegBewegungCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeschwindigkeitBewegungCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungStartGeschwindigkeitHolenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungStartLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungMaximumLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungEndeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungBeschleunigungCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungBeschleunigungBeschlLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungBeschleunigungBremsenLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RuckBewegungCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStartRuck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblEndRuck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeschleunigungsregelBewegungDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungZusDauerEndgeschwLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        CType(Me.BewegungPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ZusätzlicheDatenSegmentRadPageViewPage.SuspendLayout()
        CType(Me.ZusatzdatenSegmentGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ZusatzdatenSegmentGroupBox.SuspendLayout()
        Me.ZusaetzlicheDaten1TableLayoutPanel.SuspendLayout()
        CType(Me.lblSegConst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSegZDAnfang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSegZDEnde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBewZD.SuspendLayout()
        CType(Me.ZusatzdatenBewegungGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ZusatzdatenBewegungGroupBox.SuspendLayout()
        Me.ZusaetzlicheDaten2TableLayoutPanel.SuspendLayout()
        CType(Me.lblPhase2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPhase1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblConst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPhase3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPhase4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PositionshinweiseRadPageViewPage.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.lblHMaxWeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHPosStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHPosMinMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHBewRichtung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZeitintervallNameTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel12.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PruefenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tstMain.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1111, 766)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LastSegmentRadPageView, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ZeitintervallNameTextBox, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel12, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(584, 762)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'LastSegmentRadPageView
        '
        Me.LastSegmentRadPageView.Controls.Add(Me.SegmentprofilRadPageViewPage)
        Me.LastSegmentRadPageView.Controls.Add(Me.BewegungsprofilRadPageViewPage)
        Me.LastSegmentRadPageView.Controls.Add(Me.ZusätzlicheDatenSegmentRadPageViewPage)
        Me.LastSegmentRadPageView.Controls.Add(Me.fraBewZD)
        Me.LastSegmentRadPageView.Controls.Add(Me.PositionshinweiseRadPageViewPage)
        Me.LastSegmentRadPageView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastSegmentRadPageView.Location = New System.Drawing.Point(3, 29)
        Me.LastSegmentRadPageView.Name = "LastSegmentRadPageView"
        ScreenTipExtender.SetScreenTipFallbackText(Me.LastSegmentRadPageView, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.LastSegmentRadPageView, Nothing)
        Me.LastSegmentRadPageView.SelectedPage = Me.SegmentprofilRadPageViewPage
        Me.LastSegmentRadPageView.Size = New System.Drawing.Size(578, 690)
        Me.LastSegmentRadPageView.TabIndex = 2
        CType(Me.LastSegmentRadPageView.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        '
        'SegmentprofilRadPageViewPage
        '
        Me.SegmentprofilRadPageViewPage.BackColor = System.Drawing.Color.White
        Me.SegmentprofilRadPageViewPage.Controls.Add(Me.TableLayoutPanel4)
        Me.SegmentprofilRadPageViewPage.ItemSize = New System.Drawing.SizeF(87.0!, 28.0!)
        Me.SegmentprofilRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.SegmentprofilRadPageViewPage.Margin = New System.Windows.Forms.Padding(2)
        Me.SegmentprofilRadPageViewPage.Name = "SegmentprofilRadPageViewPage"
        Me.SegmentprofilRadPageViewPage.Size = New System.Drawing.Size(557, 642)
        Me.SegmentprofilRadPageViewPage.Text = "Segmentprofil"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.StatusGroupBox, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.SegmentGroupBox, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(557, 642)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'StatusGroupBox
        '
        Me.StatusGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.StatusGroupBox.BackColor = System.Drawing.Color.White
        Me.StatusGroupBox.Controls.Add(Me.HinweiseTitelLabel)
        Me.StatusGroupBox.Controls.Add(Me.lblStatus)
        Me.StatusGroupBox.HeaderText = ""
        Me.StatusGroupBox.Location = New System.Drawing.Point(3, 576)
        Me.StatusGroupBox.Name = "StatusGroupBox"
        ScreenTipExtender.SetScreenTipFallbackText(Me.StatusGroupBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.StatusGroupBox, Nothing)
        Me.StatusGroupBox.Size = New System.Drawing.Size(491, 63)
        Me.StatusGroupBox.TabIndex = 3
        '
        'HinweiseTitelLabel
        '
        Me.HinweiseTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.HinweiseTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.HinweiseTitelLabel.Location = New System.Drawing.Point(4, 4)
        Me.HinweiseTitelLabel.Name = "HinweiseTitelLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.HinweiseTitelLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.HinweiseTitelLabel, Nothing)
        Me.HinweiseTitelLabel.Size = New System.Drawing.Size(64, 21)
        Me.HinweiseTitelLabel.TabIndex = 0
        Me.HinweiseTitelLabel.Text = "Hinweise"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Location = New System.Drawing.Point(9, 27)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStatus.Name = "lblStatus"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblStatus, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblStatus, Nothing)
        Me.lblStatus.Size = New System.Drawing.Size(2, 2)
        Me.lblStatus.TabIndex = 1
        '
        'SegmentGroupBox
        '
        Me.SegmentGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.SegmentGroupBox.AutoSize = True
        Me.SegmentGroupBox.BackColor = System.Drawing.Color.White
        Me.SegmentGroupBox.Controls.Add(Me.TableLayoutPanel5)
        Me.SegmentGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SegmentGroupBox.HeaderText = ""
        Me.SegmentGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.SegmentGroupBox.Name = "SegmentGroupBox"
        Me.SegmentGroupBox.Padding = New System.Windows.Forms.Padding(2)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentGroupBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentGroupBox, Nothing)
        Me.SegmentGroupBox.Size = New System.Drawing.Size(551, 567)
        Me.SegmentGroupBox.TabIndex = 2
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 5
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 2.993975!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.985942!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.12245!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.10204!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.18367!))
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentTitelLabel, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblProfiltypSegment, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ProfiltypSegmentDropDown, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentZeitCheckBox, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentZeit_TechnischerWert, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentWegCheckBox, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentWeg_TechnischerWert, 2, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentGeschwindigkeitCheckBox, 1, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentStartLabel, 2, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentStartGeschwindigkeit_TechnischerWert, 2, 9)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentBeschleunigungLabel, 2, 13)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentBeschlMax_TechnischerWert, 2, 14)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentRuckCheckBox, 1, 15)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentRuckProzentual_TechnischerWert, 2, 17)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentRuckAbsolut_TechnischerWert, 2, 18)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentPictureBox, 2, 11)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentRuckMax_TechnischerWert, 2, 16)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentBeschleunigungCheckBox, 1, 12)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentEndGeschwindigkeit_TechnischerWert, 3, 9)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentEndeLabel, 3, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.BeschleunigungstypTableLayoutPanel, 3, 14)
        Me.TableLayoutPanel5.Controls.Add(Me.SegmentStartGeschwindkeitHolenButton, 1, 9)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 20
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(547, 563)
        Me.TableLayoutPanel5.TabIndex = 4
        '
        'SegmentTitelLabel
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.SegmentTitelLabel, 3)
        Me.SegmentTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.SegmentTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.SegmentTitelLabel.Location = New System.Drawing.Point(3, 3)
        Me.SegmentTitelLabel.Name = "SegmentTitelLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentTitelLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentTitelLabel, Nothing)
        Me.SegmentTitelLabel.Size = New System.Drawing.Size(63, 21)
        Me.SegmentTitelLabel.TabIndex = 1
        Me.SegmentTitelLabel.Text = "Segment"
        '
        'lblProfiltypSegment
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.lblProfiltypSegment, 2)
        Me.lblProfiltypSegment.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfiltypSegment.Location = New System.Drawing.Point(18, 29)
        Me.lblProfiltypSegment.Margin = New System.Windows.Forms.Padding(2)
        Me.lblProfiltypSegment.Name = "lblProfiltypSegment"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblProfiltypSegment, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblProfiltypSegment, Nothing)
        Me.lblProfiltypSegment.Size = New System.Drawing.Size(48, 18)
        Me.lblProfiltypSegment.TabIndex = 2
        Me.lblProfiltypSegment.Text = "Profiltyp"
        '
        'ProfiltypSegmentDropDown
        '
        Me.ProfiltypSegmentDropDown.DefaultItemsCountInDropDown = 8
        Me.ProfiltypSegmentDropDown.DisplayMember = "Name"
        Me.ProfiltypSegmentDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProfiltypSegmentDropDown.DropDownAnimationEnabled = True
        Me.ProfiltypSegmentDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.ProfiltypSegmentDropDown.Location = New System.Drawing.Point(57, 52)
        Me.ProfiltypSegmentDropDown.Name = "ProfiltypSegmentDropDown"
        Me.ChangeMonitorExtender.SetObserve(Me.ProfiltypSegmentDropDown, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.ProfiltypSegmentDropDown, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.ProfiltypSegmentDropDown, Nothing)
        Me.ProfiltypSegmentDropDown.Size = New System.Drawing.Size(190, 20)
        Me.ProfiltypSegmentDropDown.TabIndex = 34
        Me.ProfiltypSegmentDropDown.ValueMember = "Typ"
        '
        'SegmentZeitCheckBox
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.SegmentZeitCheckBox, 2)
        Me.SegmentZeitCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SegmentZeitCheckBox.Location = New System.Drawing.Point(18, 77)
        Me.SegmentZeitCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SegmentZeitCheckBox.Name = "SegmentZeitCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentZeitCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentZeitCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentZeitCheckBox, Nothing)
        Me.SegmentZeitCheckBox.Size = New System.Drawing.Size(39, 18)
        Me.SegmentZeitCheckBox.TabIndex = 35
        Me.SegmentZeitCheckBox.Text = "Zeit"
        '
        'SegmentZeit_TechnischerWert
        '
        Me.SegmentZeit_TechnischerWert.AutoSize = True
        Me.SegmentZeit_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentZeit_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SegmentZeit_TechnischerWert.Bezeichnung = "Bez."
        Me.SegmentZeit_TechnischerWert.BezeichnungAnzeigen = False
        Me.SegmentZeit_TechnischerWert.BorderHighlighted = False
        Me.SegmentZeit_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SegmentZeit_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SegmentZeit_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SegmentZeit_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SegmentZeit_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SegmentZeit_TechnischerWert.EnableLayoutWhitespace = False
        Me.SegmentZeit_TechnischerWert.LabelWidth = 86
        Me.SegmentZeit_TechnischerWert.Location = New System.Drawing.Point(57, 100)
        Me.SegmentZeit_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SegmentZeit_TechnischerWert.Maximum = Nothing
        Me.SegmentZeit_TechnischerWert.Minimum = Nothing
        Me.SegmentZeit_TechnischerWert.Name = "SegmentZeit_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentZeit_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentZeit_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentZeit_TechnischerWert, Nothing)
        Me.SegmentZeit_TechnischerWert.Size = New System.Drawing.Size(190, 20)
        Me.SegmentZeit_TechnischerWert.TabIndex = 36
        '
        'SegmentWegCheckBox
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.SegmentWegCheckBox, 2)
        Me.SegmentWegCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SegmentWegCheckBox.Location = New System.Drawing.Point(18, 125)
        Me.SegmentWegCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SegmentWegCheckBox.Name = "SegmentWegCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentWegCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentWegCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentWegCheckBox, Nothing)
        Me.SegmentWegCheckBox.Size = New System.Drawing.Size(43, 18)
        Me.SegmentWegCheckBox.TabIndex = 37
        Me.SegmentWegCheckBox.Text = "Weg"
        '
        'SegmentWeg_TechnischerWert
        '
        Me.SegmentWeg_TechnischerWert.AllowNegativeValues = True
        Me.SegmentWeg_TechnischerWert.AutoSize = True
        Me.SegmentWeg_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentWeg_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SegmentWeg_TechnischerWert.Bezeichnung = "Bez."
        Me.SegmentWeg_TechnischerWert.BezeichnungAnzeigen = False
        Me.SegmentWeg_TechnischerWert.BorderHighlighted = False
        Me.SegmentWeg_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SegmentWeg_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SegmentWeg_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SegmentWeg_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SegmentWeg_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SegmentWeg_TechnischerWert.EnableLayoutWhitespace = False
        Me.SegmentWeg_TechnischerWert.LabelWidth = 86
        Me.SegmentWeg_TechnischerWert.Location = New System.Drawing.Point(57, 148)
        Me.SegmentWeg_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SegmentWeg_TechnischerWert.Maximum = Nothing
        Me.SegmentWeg_TechnischerWert.Minimum = Nothing
        Me.SegmentWeg_TechnischerWert.Name = "SegmentWeg_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentWeg_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentWeg_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentWeg_TechnischerWert, Nothing)
        Me.SegmentWeg_TechnischerWert.Size = New System.Drawing.Size(190, 20)
        Me.SegmentWeg_TechnischerWert.TabIndex = 38
        '
        'SegmentGeschwindigkeitCheckBox
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.SegmentGeschwindigkeitCheckBox, 2)
        Me.SegmentGeschwindigkeitCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SegmentGeschwindigkeitCheckBox.Location = New System.Drawing.Point(18, 173)
        Me.SegmentGeschwindigkeitCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SegmentGeschwindigkeitCheckBox.Name = "SegmentGeschwindigkeitCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentGeschwindigkeitCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentGeschwindigkeitCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentGeschwindigkeitCheckBox, Nothing)
        Me.SegmentGeschwindigkeitCheckBox.Size = New System.Drawing.Size(102, 18)
        Me.SegmentGeschwindigkeitCheckBox.TabIndex = 39
        Me.SegmentGeschwindigkeitCheckBox.Text = "Geschwindigkeit"
        '
        'SegmentStartLabel
        '
        Me.SegmentStartLabel.Location = New System.Drawing.Point(55, 194)
        Me.SegmentStartLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.SegmentStartLabel.Name = "SegmentStartLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentStartLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentStartLabel, Nothing)
        Me.SegmentStartLabel.Size = New System.Drawing.Size(30, 18)
        Me.SegmentStartLabel.TabIndex = 40
        Me.SegmentStartLabel.Text = "Start"
        '
        'SegmentStartGeschwindigkeit_TechnischerWert
        '
        Me.SegmentStartGeschwindigkeit_TechnischerWert.AllowNegativeValues = True
        Me.SegmentStartGeschwindigkeit_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SegmentStartGeschwindigkeit_TechnischerWert.AutoSize = True
        Me.SegmentStartGeschwindigkeit_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentStartGeschwindigkeit_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SegmentStartGeschwindigkeit_TechnischerWert.Bezeichnung = ""
        Me.SegmentStartGeschwindigkeit_TechnischerWert.BezeichnungAnzeigen = False
        Me.SegmentStartGeschwindigkeit_TechnischerWert.BorderHighlighted = False
        Me.SegmentStartGeschwindigkeit_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SegmentStartGeschwindigkeit_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SegmentStartGeschwindigkeit_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.SegmentStartGeschwindigkeit_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SegmentStartGeschwindigkeit_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SegmentStartGeschwindigkeit_TechnischerWert.EnableLayoutWhitespace = False
        Me.SegmentStartGeschwindigkeit_TechnischerWert.LabelWidth = 86
        Me.SegmentStartGeschwindigkeit_TechnischerWert.Location = New System.Drawing.Point(57, 216)
        Me.SegmentStartGeschwindigkeit_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SegmentStartGeschwindigkeit_TechnischerWert.Maximum = Nothing
        Me.SegmentStartGeschwindigkeit_TechnischerWert.Minimum = Nothing
        Me.SegmentStartGeschwindigkeit_TechnischerWert.Name = "SegmentStartGeschwindigkeit_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentStartGeschwindigkeit_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentStartGeschwindigkeit_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentStartGeschwindigkeit_TechnischerWert, Nothing)
        Me.SegmentStartGeschwindigkeit_TechnischerWert.Size = New System.Drawing.Size(190, 20)
        Me.SegmentStartGeschwindigkeit_TechnischerWert.TabIndex = 43
        '
        'SegmentBeschleunigungLabel
        '
        Me.SegmentBeschleunigungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SegmentBeschleunigungLabel.BackColor = System.Drawing.Color.White
        Me.SegmentBeschleunigungLabel.Location = New System.Drawing.Point(55, 345)
        Me.SegmentBeschleunigungLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.SegmentBeschleunigungLabel.Name = "SegmentBeschleunigungLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentBeschleunigungLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentBeschleunigungLabel, Nothing)
        Me.SegmentBeschleunigungLabel.Size = New System.Drawing.Size(40, 18)
        Me.SegmentBeschleunigungLabel.TabIndex = 47
        Me.SegmentBeschleunigungLabel.Text = "Beschl."
        '
        'SegmentBeschlMax_TechnischerWert
        '
        Me.SegmentBeschlMax_TechnischerWert.AllowNegativeValues = True
        Me.SegmentBeschlMax_TechnischerWert.AutoSize = True
        Me.SegmentBeschlMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentBeschlMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SegmentBeschlMax_TechnischerWert.Bezeichnung = "Bez."
        Me.SegmentBeschlMax_TechnischerWert.BezeichnungAnzeigen = False
        Me.SegmentBeschlMax_TechnischerWert.BorderHighlighted = False
        Me.SegmentBeschlMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SegmentBeschlMax_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SegmentBeschlMax_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SegmentBeschlMax_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SegmentBeschlMax_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SegmentBeschlMax_TechnischerWert.EnableLayoutWhitespace = False
        Me.SegmentBeschlMax_TechnischerWert.LabelWidth = 86
        Me.SegmentBeschlMax_TechnischerWert.Location = New System.Drawing.Point(57, 367)
        Me.SegmentBeschlMax_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SegmentBeschlMax_TechnischerWert.Maximum = Nothing
        Me.SegmentBeschlMax_TechnischerWert.Minimum = Nothing
        Me.SegmentBeschlMax_TechnischerWert.Name = "SegmentBeschlMax_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentBeschlMax_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentBeschlMax_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentBeschlMax_TechnischerWert, Nothing)
        Me.SegmentBeschlMax_TechnischerWert.Size = New System.Drawing.Size(190, 20)
        Me.SegmentBeschlMax_TechnischerWert.TabIndex = 48
        '
        'SegmentRuckCheckBox
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.SegmentRuckCheckBox, 2)
        Me.SegmentRuckCheckBox.Location = New System.Drawing.Point(18, 392)
        Me.SegmentRuckCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SegmentRuckCheckBox.Name = "SegmentRuckCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentRuckCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentRuckCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentRuckCheckBox, Nothing)
        Me.SegmentRuckCheckBox.Size = New System.Drawing.Size(44, 18)
        Me.SegmentRuckCheckBox.TabIndex = 50
        Me.SegmentRuckCheckBox.Text = "Ruck"
        '
        'SegmentRuckProzentual_TechnischerWert
        '
        Me.SegmentRuckProzentual_TechnischerWert.AutoSize = True
        Me.SegmentRuckProzentual_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentRuckProzentual_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SegmentRuckProzentual_TechnischerWert.Bezeichnung = "Bez. <sub>d</sub><sup>u</sup>"
        Me.SegmentRuckProzentual_TechnischerWert.BezeichnungAnzeigen = False
        Me.SegmentRuckProzentual_TechnischerWert.BorderHighlighted = False
        Me.SegmentRuckProzentual_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SegmentRuckProzentual_TechnischerWert.ChangeIntern = False
        Me.SegmentRuckProzentual_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SegmentRuckProzentual_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SegmentRuckProzentual_TechnischerWert.EinheitenID = 0
        Me.SegmentRuckProzentual_TechnischerWert.LabelWidth = 37
        Me.SegmentRuckProzentual_TechnischerWert.Location = New System.Drawing.Point(57, 439)
        Me.SegmentRuckProzentual_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SegmentRuckProzentual_TechnischerWert.Maximum = Nothing
        Me.SegmentRuckProzentual_TechnischerWert.Minimum = Nothing
        Me.SegmentRuckProzentual_TechnischerWert.Name = "SegmentRuckProzentual_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentRuckProzentual_TechnischerWert, True)
        Me.SegmentRuckProzentual_TechnischerWert.RadioButtonChecked = False
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentRuckProzentual_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentRuckProzentual_TechnischerWert, Nothing)
        Me.SegmentRuckProzentual_TechnischerWert.Size = New System.Drawing.Size(190, 20)
        Me.SegmentRuckProzentual_TechnischerWert.TabIndex = 52
        Me.SegmentRuckProzentual_TechnischerWert.TechnischerWert = Nothing
        '
        'SegmentRuckAbsolut_TechnischerWert
        '
        Me.SegmentRuckAbsolut_TechnischerWert.AutoSize = True
        Me.SegmentRuckAbsolut_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentRuckAbsolut_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SegmentRuckAbsolut_TechnischerWert.Bezeichnung = "Bez. <sub>d</sub><sup>u</sup>"
        Me.SegmentRuckAbsolut_TechnischerWert.BezeichnungAnzeigen = False
        Me.SegmentRuckAbsolut_TechnischerWert.BorderHighlighted = False
        Me.SegmentRuckAbsolut_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SegmentRuckAbsolut_TechnischerWert.ChangeIntern = False
        Me.SegmentRuckAbsolut_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SegmentRuckAbsolut_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SegmentRuckAbsolut_TechnischerWert.EinheitenID = 0
        Me.SegmentRuckAbsolut_TechnischerWert.LabelWidth = 37
        Me.SegmentRuckAbsolut_TechnischerWert.Location = New System.Drawing.Point(57, 465)
        Me.SegmentRuckAbsolut_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SegmentRuckAbsolut_TechnischerWert.Maximum = Nothing
        Me.SegmentRuckAbsolut_TechnischerWert.Minimum = Nothing
        Me.SegmentRuckAbsolut_TechnischerWert.Name = "SegmentRuckAbsolut_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentRuckAbsolut_TechnischerWert, True)
        Me.SegmentRuckAbsolut_TechnischerWert.RadioButtonChecked = False
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentRuckAbsolut_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentRuckAbsolut_TechnischerWert, Nothing)
        Me.SegmentRuckAbsolut_TechnischerWert.Size = New System.Drawing.Size(190, 20)
        Me.SegmentRuckAbsolut_TechnischerWert.TabIndex = 53
        Me.SegmentRuckAbsolut_TechnischerWert.TechnischerWert = Nothing
        '
        'SegmentPictureBox
        '
        Me.SegmentPictureBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.SetColumnSpan(Me.SegmentPictureBox, 2)
        Me.SegmentPictureBox.DefaultImage = Nothing
        Me.SegmentPictureBox.DefaultSvgImageXml = ""
        Me.SegmentPictureBox.DefaultText = Nothing
        Me.SegmentPictureBox.Image = My.Resources.Res_Last.SegmentProfiltyp
        Me.SegmentPictureBox.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.SegmentPictureBox.Location = New System.Drawing.Point(57, 242)
        Me.SegmentPictureBox.Name = "SegmentPictureBox"
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentPictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentPictureBox, Nothing)
        Me.SegmentPictureBox.Size = New System.Drawing.Size(225, 75)
        Me.SegmentPictureBox.TabIndex = 45
        Me.SegmentPictureBox.TabStop = False
        '
        'SegmentRuckMax_TechnischerWert
        '
        Me.SegmentRuckMax_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SegmentRuckMax_TechnischerWert.AutoSize = True
        Me.SegmentRuckMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentRuckMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SegmentRuckMax_TechnischerWert.Bezeichnung = "Bez."
        Me.SegmentRuckMax_TechnischerWert.BezeichnungAnzeigen = False
        Me.SegmentRuckMax_TechnischerWert.BorderHighlighted = False
        Me.SegmentRuckMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SegmentRuckMax_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SegmentRuckMax_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.SegmentRuckMax_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SegmentRuckMax_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SegmentRuckMax_TechnischerWert.EnableLayoutWhitespace = False
        Me.SegmentRuckMax_TechnischerWert.LabelWidth = 86
        Me.SegmentRuckMax_TechnischerWert.Location = New System.Drawing.Point(56, 414)
        Me.SegmentRuckMax_TechnischerWert.Margin = New System.Windows.Forms.Padding(2)
        Me.SegmentRuckMax_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SegmentRuckMax_TechnischerWert.Maximum = Nothing
        Me.SegmentRuckMax_TechnischerWert.Minimum = Nothing
        Me.SegmentRuckMax_TechnischerWert.Name = "SegmentRuckMax_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentRuckMax_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentRuckMax_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentRuckMax_TechnischerWert, Nothing)
        Me.SegmentRuckMax_TechnischerWert.Size = New System.Drawing.Size(192, 20)
        Me.SegmentRuckMax_TechnischerWert.TabIndex = 51
        '
        'SegmentBeschleunigungCheckBox
        '
        Me.TableLayoutPanel5.SetColumnSpan(Me.SegmentBeschleunigungCheckBox, 4)
        Me.SegmentBeschleunigungCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SegmentBeschleunigungCheckBox.Location = New System.Drawing.Point(19, 323)
        Me.SegmentBeschleunigungCheckBox.Name = "SegmentBeschleunigungCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentBeschleunigungCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentBeschleunigungCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentBeschleunigungCheckBox, Nothing)
        Me.SegmentBeschleunigungCheckBox.Size = New System.Drawing.Size(99, 18)
        Me.SegmentBeschleunigungCheckBox.TabIndex = 55
        Me.SegmentBeschleunigungCheckBox.Text = "Beschleunigung"
        '
        'SegmentEndGeschwindigkeit_TechnischerWert
        '
        Me.SegmentEndGeschwindigkeit_TechnischerWert.AllowNegativeValues = True
        Me.SegmentEndGeschwindigkeit_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SegmentEndGeschwindigkeit_TechnischerWert.AutoSize = True
        Me.SegmentEndGeschwindigkeit_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentEndGeschwindigkeit_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SegmentEndGeschwindigkeit_TechnischerWert.Bezeichnung = ""
        Me.SegmentEndGeschwindigkeit_TechnischerWert.BezeichnungAnzeigen = False
        Me.SegmentEndGeschwindigkeit_TechnischerWert.BorderHighlighted = False
        Me.SegmentEndGeschwindigkeit_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SegmentEndGeschwindigkeit_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SegmentEndGeschwindigkeit_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SegmentEndGeschwindigkeit_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SegmentEndGeschwindigkeit_TechnischerWert.EnableLayoutWhitespace = False
        Me.SegmentEndGeschwindigkeit_TechnischerWert.LabelWidth = 86
        Me.SegmentEndGeschwindigkeit_TechnischerWert.Location = New System.Drawing.Point(253, 216)
        Me.SegmentEndGeschwindigkeit_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SegmentEndGeschwindigkeit_TechnischerWert.Maximum = Nothing
        Me.SegmentEndGeschwindigkeit_TechnischerWert.Minimum = Nothing
        Me.SegmentEndGeschwindigkeit_TechnischerWert.Name = "SegmentEndGeschwindigkeit_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentEndGeschwindigkeit_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentEndGeschwindigkeit_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentEndGeschwindigkeit_TechnischerWert, Nothing)
        Me.SegmentEndGeschwindigkeit_TechnischerWert.Size = New System.Drawing.Size(185, 20)
        Me.SegmentEndGeschwindigkeit_TechnischerWert.TabIndex = 44
        '
        'SegmentEndeLabel
        '
        Me.SegmentEndeLabel.Location = New System.Drawing.Point(251, 194)
        Me.SegmentEndeLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.SegmentEndeLabel.Name = "SegmentEndeLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentEndeLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentEndeLabel, Nothing)
        Me.SegmentEndeLabel.Size = New System.Drawing.Size(31, 18)
        Me.SegmentEndeLabel.TabIndex = 42
        Me.SegmentEndeLabel.Text = "Ende"
        '
        'BeschleunigungstypTableLayoutPanel
        '
        Me.BeschleunigungstypTableLayoutPanel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BeschleunigungstypTableLayoutPanel.AutoSize = True
        Me.BeschleunigungstypTableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BeschleunigungstypTableLayoutPanel.ColumnCount = 2
        Me.BeschleunigungstypTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BeschleunigungstypTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BeschleunigungstypTableLayoutPanel.Controls.Add(Me.SegmentBeschleunigungEndeRadioButton, 1, 0)
        Me.BeschleunigungstypTableLayoutPanel.Controls.Add(Me.SegmentBeschleunigungStartRadioButton, 0, 0)
        Me.BeschleunigungstypTableLayoutPanel.Location = New System.Drawing.Point(250, 365)
        Me.BeschleunigungstypTableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.BeschleunigungstypTableLayoutPanel.Name = "BeschleunigungstypTableLayoutPanel"
        Me.BeschleunigungstypTableLayoutPanel.RowCount = 1
        Me.BeschleunigungstypTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BeschleunigungstypTableLayoutPanel.Size = New System.Drawing.Size(114, 23)
        Me.BeschleunigungstypTableLayoutPanel.TabIndex = 54
        '
        'SegmentBeschleunigungEndeRadioButton
        '
        Me.SegmentBeschleunigungEndeRadioButton.AutoSize = True
        Me.SegmentBeschleunigungEndeRadioButton.Location = New System.Drawing.Point(60, 3)
        Me.SegmentBeschleunigungEndeRadioButton.Name = "SegmentBeschleunigungEndeRadioButton"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentBeschleunigungEndeRadioButton, True)
        Me.SegmentBeschleunigungEndeRadioButton.Size = New System.Drawing.Size(51, 17)
        Me.SegmentBeschleunigungEndeRadioButton.TabIndex = 2
        Me.SegmentBeschleunigungEndeRadioButton.Text = "Ende"
        Me.SegmentBeschleunigungEndeRadioButton.UseVisualStyleBackColor = True
        '
        'SegmentBeschleunigungStartRadioButton
        '
        Me.SegmentBeschleunigungStartRadioButton.AutoSize = True
        Me.SegmentBeschleunigungStartRadioButton.Checked = True
        Me.SegmentBeschleunigungStartRadioButton.Location = New System.Drawing.Point(3, 3)
        Me.SegmentBeschleunigungStartRadioButton.Name = "SegmentBeschleunigungStartRadioButton"
        Me.ChangeMonitorExtender.SetObserve(Me.SegmentBeschleunigungStartRadioButton, True)
        Me.SegmentBeschleunigungStartRadioButton.Size = New System.Drawing.Size(49, 17)
        Me.SegmentBeschleunigungStartRadioButton.TabIndex = 1
        Me.SegmentBeschleunigungStartRadioButton.TabStop = True
        Me.SegmentBeschleunigungStartRadioButton.Text = "Start"
        Me.SegmentBeschleunigungStartRadioButton.UseVisualStyleBackColor = True
        '
        'SegmentStartGeschwindkeitHolenButton
        '
        Me.SegmentStartGeschwindkeitHolenButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SegmentStartGeschwindkeitHolenButton.Image = My.Resources.Res_Last.StartGeschwindkeitHolen
        Me.SegmentStartGeschwindkeitHolenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.SegmentStartGeschwindkeitHolenButton.Location = New System.Drawing.Point(17, 214)
        Me.SegmentStartGeschwindkeitHolenButton.Margin = New System.Windows.Forms.Padding(1)
        Me.SegmentStartGeschwindkeitHolenButton.Name = "SegmentStartGeschwindkeitHolenButton"
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentStartGeschwindkeitHolenButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentStartGeschwindkeitHolenButton, "norrovio_GeschwUebernahme")
        Me.SegmentStartGeschwindkeitHolenButton.Size = New System.Drawing.Size(24, 24)
        Me.SegmentStartGeschwindkeitHolenButton.TabIndex = 41
        '
        'BewegungsprofilRadPageViewPage
        '
        Me.BewegungsprofilRadPageViewPage.BackColor = System.Drawing.Color.White
        Me.BewegungsprofilRadPageViewPage.Controls.Add(Me.TableLayoutPanel6)
        Me.BewegungsprofilRadPageViewPage.ItemSize = New System.Drawing.SizeF(100.0!, 28.0!)
        Me.BewegungsprofilRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.BewegungsprofilRadPageViewPage.Margin = New System.Windows.Forms.Padding(2)
        Me.BewegungsprofilRadPageViewPage.Name = "BewegungsprofilRadPageViewPage"
        Me.BewegungsprofilRadPageViewPage.Size = New System.Drawing.Size(557, 642)
        Me.BewegungsprofilRadPageViewPage.Text = "Bewegungsprofil"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.HinweiseBewegungGroupBox, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.fraBewegung, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(557, 642)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'HinweiseBewegungGroupBox
        '
        Me.HinweiseBewegungGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.HinweiseBewegungGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HinweiseBewegungGroupBox.Controls.Add(Me.HinweiseLabel)
        Me.HinweiseBewegungGroupBox.Controls.Add(Me.lblBewStatus)
        Me.HinweiseBewegungGroupBox.HeaderText = ""
        Me.HinweiseBewegungGroupBox.Location = New System.Drawing.Point(3, 576)
        Me.HinweiseBewegungGroupBox.Name = "HinweiseBewegungGroupBox"
        ScreenTipExtender.SetScreenTipFallbackText(Me.HinweiseBewegungGroupBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.HinweiseBewegungGroupBox, Nothing)
        Me.HinweiseBewegungGroupBox.Size = New System.Drawing.Size(551, 63)
        Me.HinweiseBewegungGroupBox.TabIndex = 24
        '
        'HinweiseLabel
        '
        Me.HinweiseLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HinweiseLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.HinweiseLabel.Location = New System.Drawing.Point(6, 6)
        Me.HinweiseLabel.Name = "HinweiseLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.HinweiseLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.HinweiseLabel, Nothing)
        Me.HinweiseLabel.Size = New System.Drawing.Size(64, 21)
        Me.HinweiseLabel.TabIndex = 0
        Me.HinweiseLabel.Text = "Hinweise"
        '
        'lblBewStatus
        '
        Me.lblBewStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBewStatus.Location = New System.Drawing.Point(9, 27)
        Me.lblBewStatus.Name = "lblBewStatus"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblBewStatus, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblBewStatus, Nothing)
        Me.lblBewStatus.Size = New System.Drawing.Size(2, 2)
        Me.lblBewStatus.TabIndex = 1
        '
        'fraBewegung
        '
        Me.fraBewegung.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.fraBewegung.BackColor = System.Drawing.Color.White
        Me.fraBewegung.Controls.Add(Me.TableLayoutPanel7)
        Me.fraBewegung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fraBewegung.HeaderText = ""
        Me.fraBewegung.Location = New System.Drawing.Point(3, 3)
        Me.fraBewegung.Name = "fraBewegung"
        Me.fraBewegung.Padding = New System.Windows.Forms.Padding(2)
        ScreenTipExtender.SetScreenTipFallbackText(Me.fraBewegung, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.fraBewegung, Nothing)
        Me.fraBewegung.Size = New System.Drawing.Size(551, 567)
        Me.fraBewegung.TabIndex = 2
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 5
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungLabel, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblProfiltypBewegung, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.ZeitBewegungCheckBox, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.ZeitBewegung_TechnischerWert, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.WegBewegungCheckBox, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.WegBewegung_TechnischerWert, 2, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.GeschwindigkeitBewegungCheckBox, 1, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungStartGeschwindigkeitHolenButton, 1, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungStartLabel, 2, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungMaximumLabel, 3, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungEndeLabel, 4, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.GeschwindkeitStartBewegung_TechnischerWert, 2, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.GeschwindigkeitMaxBewegung_TechnischerWert, 3, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.GeschwindigkeitEndeBewegung_TechnischerWert, 4, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungBeschleunigungCheckBox, 1, 11)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungBeschleunigungBeschlLabel, 2, 12)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungBeschleunigungBremsenLabel, 3, 12)
        Me.TableLayoutPanel7.Controls.Add(Me.BeschleunigungBewegungAbsolut_TechnischerWert, 2, 13)
        Me.TableLayoutPanel7.Controls.Add(Me.BeschleunigungBewegungUeberZeit_TechnischerWert, 2, 14)
        Me.TableLayoutPanel7.Controls.Add(Me.BremsenBewegungAbsolut_TechnischerWert, 3, 13)
        Me.TableLayoutPanel7.Controls.Add(Me.BremsenBewegungUeberZeit_TechnischerWert, 3, 14)
        Me.TableLayoutPanel7.Controls.Add(Me.RuckBewegungCheckBox, 1, 15)
        Me.TableLayoutPanel7.Controls.Add(Me.lblStartRuck, 2, 16)
        Me.TableLayoutPanel7.Controls.Add(Me.lblEndRuck, 3, 16)
        Me.TableLayoutPanel7.Controls.Add(Me.RuckStartProzentual_TechnischerWert, 2, 17)
        Me.TableLayoutPanel7.Controls.Add(Me.RuckStartAbsolut_TechnischerWert, 2, 18)
        Me.TableLayoutPanel7.Controls.Add(Me.RuckEndeProzentual_TechnischerWert, 3, 17)
        Me.TableLayoutPanel7.Controls.Add(Me.RuckEndeAbsolut_TechnischerWert, 3, 18)
        Me.TableLayoutPanel7.Controls.Add(Me.BeschleunigungsregelBewegungDropDown, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungZusDauerEndgeschwLabel, 4, 9)
        Me.TableLayoutPanel7.Controls.Add(Me.KonstanteGeschwindigkeitBewegung_TechnischerWert, 4, 10)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel13, 1, 13)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel14, 1, 17)
        Me.TableLayoutPanel7.Controls.Add(Me.BewegungPictureBox, 2, 10)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 20
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(547, 563)
        Me.TableLayoutPanel7.TabIndex = 2
        '
        'BewegungLabel
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.BewegungLabel, 4)
        Me.BewegungLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewegungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.BewegungLabel.Location = New System.Drawing.Point(3, 3)
        Me.BewegungLabel.Name = "BewegungLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungLabel, Nothing)
        Me.BewegungLabel.Size = New System.Drawing.Size(73, 21)
        Me.BewegungLabel.TabIndex = 1
        Me.BewegungLabel.Text = "Bewegung"
        '
        'lblProfiltypBewegung
        '
        Me.lblProfiltypBewegung.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel7.SetColumnSpan(Me.lblProfiltypBewegung, 2)
        Me.lblProfiltypBewegung.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfiltypBewegung.Location = New System.Drawing.Point(18, 31)
        Me.lblProfiltypBewegung.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblProfiltypBewegung.Name = "lblProfiltypBewegung"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblProfiltypBewegung, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblProfiltypBewegung, Nothing)
        Me.lblProfiltypBewegung.Size = New System.Drawing.Size(122, 18)
        Me.lblProfiltypBewegung.TabIndex = 2
        Me.lblProfiltypBewegung.Text = "Acceleration regulation"
        '
        'ZeitBewegungCheckBox
        '
        Me.ZeitBewegungCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel7.SetColumnSpan(Me.ZeitBewegungCheckBox, 2)
        Me.ZeitBewegungCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeitBewegungCheckBox.Location = New System.Drawing.Point(18, 55)
        Me.ZeitBewegungCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.ZeitBewegungCheckBox.Name = "ZeitBewegungCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.ZeitBewegungCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.ZeitBewegungCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.ZeitBewegungCheckBox, Nothing)
        Me.ZeitBewegungCheckBox.Size = New System.Drawing.Size(39, 18)
        Me.ZeitBewegungCheckBox.TabIndex = 34
        Me.ZeitBewegungCheckBox.Text = "Zeit"
        '
        'ZeitBewegung_TechnischerWert
        '
        Me.ZeitBewegung_TechnischerWert.AutoSize = True
        Me.ZeitBewegung_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ZeitBewegung_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.ZeitBewegung_TechnischerWert.Bezeichnung = "Bez."
        Me.ZeitBewegung_TechnischerWert.BezeichnungAnzeigen = False
        Me.ZeitBewegung_TechnischerWert.BorderHighlighted = False
        Me.ZeitBewegung_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.ZeitBewegung_TechnischerWert.DefaultEinheitenID = Nothing
        Me.ZeitBewegung_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZeitBewegung_TechnischerWert.EinheitenDropDownEnabled = True
        Me.ZeitBewegung_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.ZeitBewegung_TechnischerWert.EnableLayoutWhitespace = False
        Me.ZeitBewegung_TechnischerWert.LabelWidth = 86
        Me.ZeitBewegung_TechnischerWert.Location = New System.Drawing.Point(57, 78)
        Me.ZeitBewegung_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.ZeitBewegung_TechnischerWert.Maximum = Nothing
        Me.ZeitBewegung_TechnischerWert.Minimum = Nothing
        Me.ZeitBewegung_TechnischerWert.Name = "ZeitBewegung_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.ZeitBewegung_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.ZeitBewegung_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.ZeitBewegung_TechnischerWert, Nothing)
        Me.ZeitBewegung_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.ZeitBewegung_TechnischerWert.TabIndex = 35
        '
        'WegBewegungCheckBox
        '
        Me.WegBewegungCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel7.SetColumnSpan(Me.WegBewegungCheckBox, 2)
        Me.WegBewegungCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WegBewegungCheckBox.Location = New System.Drawing.Point(18, 103)
        Me.WegBewegungCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.WegBewegungCheckBox.Name = "WegBewegungCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.WegBewegungCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.WegBewegungCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.WegBewegungCheckBox, Nothing)
        Me.WegBewegungCheckBox.Size = New System.Drawing.Size(43, 18)
        Me.WegBewegungCheckBox.TabIndex = 36
        Me.WegBewegungCheckBox.Text = "Weg"
        '
        'WegBewegung_TechnischerWert
        '
        Me.WegBewegung_TechnischerWert.AllowNegativeValues = True
        Me.WegBewegung_TechnischerWert.AutoSize = True
        Me.WegBewegung_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.WegBewegung_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.WegBewegung_TechnischerWert.Bezeichnung = "Bez."
        Me.WegBewegung_TechnischerWert.BezeichnungAnzeigen = False
        Me.WegBewegung_TechnischerWert.BorderHighlighted = False
        Me.WegBewegung_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.WegBewegung_TechnischerWert.DefaultEinheitenID = Nothing
        Me.WegBewegung_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WegBewegung_TechnischerWert.EinheitenDropDownEnabled = True
        Me.WegBewegung_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.WegBewegung_TechnischerWert.EnableLayoutWhitespace = False
        Me.WegBewegung_TechnischerWert.LabelWidth = 86
        Me.WegBewegung_TechnischerWert.Location = New System.Drawing.Point(57, 126)
        Me.WegBewegung_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.WegBewegung_TechnischerWert.Maximum = Nothing
        Me.WegBewegung_TechnischerWert.Minimum = Nothing
        Me.WegBewegung_TechnischerWert.Name = "WegBewegung_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.WegBewegung_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.WegBewegung_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.WegBewegung_TechnischerWert, Nothing)
        Me.WegBewegung_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.WegBewegung_TechnischerWert.TabIndex = 37
        '
        'GeschwindigkeitBewegungCheckBox
        '
        Me.GeschwindigkeitBewegungCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel7.SetColumnSpan(Me.GeschwindigkeitBewegungCheckBox, 2)
        Me.GeschwindigkeitBewegungCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeschwindigkeitBewegungCheckBox.Location = New System.Drawing.Point(18, 151)
        Me.GeschwindigkeitBewegungCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.GeschwindigkeitBewegungCheckBox.Name = "GeschwindigkeitBewegungCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.GeschwindigkeitBewegungCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.GeschwindigkeitBewegungCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.GeschwindigkeitBewegungCheckBox, Nothing)
        Me.GeschwindigkeitBewegungCheckBox.Size = New System.Drawing.Size(102, 18)
        Me.GeschwindigkeitBewegungCheckBox.TabIndex = 38
        Me.GeschwindigkeitBewegungCheckBox.Text = "Geschwindigkeit"
        '
        'BewegungStartGeschwindigkeitHolenButton
        '
        Me.BewegungStartGeschwindigkeitHolenButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BewegungStartGeschwindigkeitHolenButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BewegungStartGeschwindigkeitHolenButton.Image = My.Resources.Res_Last.StartGeschwindkeitHolen
        Me.BewegungStartGeschwindigkeitHolenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BewegungStartGeschwindigkeitHolenButton.Location = New System.Drawing.Point(17, 192)
        Me.BewegungStartGeschwindigkeitHolenButton.Margin = New System.Windows.Forms.Padding(1)
        Me.BewegungStartGeschwindigkeitHolenButton.Name = "BewegungStartGeschwindigkeitHolenButton"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungStartGeschwindigkeitHolenButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungStartGeschwindigkeitHolenButton, "norrovio_GeschwUebernahme")
        Me.BewegungStartGeschwindigkeitHolenButton.Size = New System.Drawing.Size(24, 24)
        Me.BewegungStartGeschwindigkeitHolenButton.TabIndex = 39
        '
        'BewegungStartLabel
        '
        Me.BewegungStartLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BewegungStartLabel.Location = New System.Drawing.Point(55, 172)
        Me.BewegungStartLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.BewegungStartLabel.Name = "BewegungStartLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungStartLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungStartLabel, Nothing)
        Me.BewegungStartLabel.Size = New System.Drawing.Size(46, 18)
        Me.BewegungStartLabel.TabIndex = 40
        Me.BewegungStartLabel.Text = "Start (1)"
        '
        'BewegungMaximumLabel
        '
        Me.BewegungMaximumLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BewegungMaximumLabel.Location = New System.Drawing.Point(219, 172)
        Me.BewegungMaximumLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.BewegungMaximumLabel.Name = "BewegungMaximumLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungMaximumLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungMaximumLabel, Nothing)
        Me.BewegungMaximumLabel.Size = New System.Drawing.Size(72, 18)
        Me.BewegungMaximumLabel.TabIndex = 41
        Me.BewegungMaximumLabel.Text = "Maximum (2)"
        '
        'BewegungEndeLabel
        '
        Me.BewegungEndeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BewegungEndeLabel.Location = New System.Drawing.Point(383, 172)
        Me.BewegungEndeLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.BewegungEndeLabel.Name = "BewegungEndeLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungEndeLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungEndeLabel, Nothing)
        Me.BewegungEndeLabel.Size = New System.Drawing.Size(47, 18)
        Me.BewegungEndeLabel.TabIndex = 42
        Me.BewegungEndeLabel.Text = "Ende (3)"
        '
        'GeschwindkeitStartBewegung_TechnischerWert
        '
        Me.GeschwindkeitStartBewegung_TechnischerWert.AllowNegativeValues = True
        Me.GeschwindkeitStartBewegung_TechnischerWert.AutoSize = True
        Me.GeschwindkeitStartBewegung_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeschwindkeitStartBewegung_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.GeschwindkeitStartBewegung_TechnischerWert.Bezeichnung = ""
        Me.GeschwindkeitStartBewegung_TechnischerWert.BezeichnungAnzeigen = False
        Me.GeschwindkeitStartBewegung_TechnischerWert.BorderHighlighted = False
        Me.GeschwindkeitStartBewegung_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.GeschwindkeitStartBewegung_TechnischerWert.DefaultEinheitenID = Nothing
        Me.GeschwindkeitStartBewegung_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeschwindkeitStartBewegung_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.GeschwindkeitStartBewegung_TechnischerWert.EinheitenDropDownEnabled = True
        Me.GeschwindkeitStartBewegung_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.GeschwindkeitStartBewegung_TechnischerWert.EnableLayoutWhitespace = False
        Me.GeschwindkeitStartBewegung_TechnischerWert.LabelWidth = 86
        Me.GeschwindkeitStartBewegung_TechnischerWert.Location = New System.Drawing.Point(57, 194)
        Me.GeschwindkeitStartBewegung_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.GeschwindkeitStartBewegung_TechnischerWert.Maximum = Nothing
        Me.GeschwindkeitStartBewegung_TechnischerWert.Minimum = Nothing
        Me.GeschwindkeitStartBewegung_TechnischerWert.Name = "GeschwindkeitStartBewegung_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.GeschwindkeitStartBewegung_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.GeschwindkeitStartBewegung_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.GeschwindkeitStartBewegung_TechnischerWert, Nothing)
        Me.GeschwindkeitStartBewegung_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.GeschwindkeitStartBewegung_TechnischerWert.TabIndex = 43
        '
        'GeschwindigkeitMaxBewegung_TechnischerWert
        '
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.AllowNegativeValues = True
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.AutoSize = True
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.Bezeichnung = ""
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.BezeichnungAnzeigen = False
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.BorderHighlighted = False
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.DefaultEinheitenID = Nothing
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.EinheitenDropDownEnabled = True
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.EnableLayoutWhitespace = False
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.LabelWidth = 86
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.Location = New System.Drawing.Point(221, 194)
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.Maximum = Nothing
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.Minimum = Nothing
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.Name = "GeschwindigkeitMaxBewegung_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.GeschwindigkeitMaxBewegung_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.GeschwindigkeitMaxBewegung_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.GeschwindigkeitMaxBewegung_TechnischerWert, Nothing)
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.GeschwindigkeitMaxBewegung_TechnischerWert.TabIndex = 44
        '
        'GeschwindigkeitEndeBewegung_TechnischerWert
        '
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.AllowNegativeValues = True
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.AutoSize = True
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.Bezeichnung = ""
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.BezeichnungAnzeigen = False
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.BorderHighlighted = False
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.DefaultEinheitenID = Nothing
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.EinheitenDropDownEnabled = True
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.EnableLayoutWhitespace = False
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.LabelWidth = 86
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.Location = New System.Drawing.Point(385, 194)
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.Maximum = Nothing
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.Minimum = Nothing
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.Name = "GeschwindigkeitEndeBewegung_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.GeschwindigkeitEndeBewegung_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.GeschwindigkeitEndeBewegung_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.GeschwindigkeitEndeBewegung_TechnischerWert, Nothing)
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.Size = New System.Drawing.Size(159, 20)
        Me.GeschwindigkeitEndeBewegung_TechnischerWert.TabIndex = 45
        '
        'BewegungBeschleunigungCheckBox
        '
        Me.BewegungBeschleunigungCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel7.SetColumnSpan(Me.BewegungBeschleunigungCheckBox, 2)
        Me.BewegungBeschleunigungCheckBox.Enabled = False
        Me.BewegungBeschleunigungCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewegungBeschleunigungCheckBox.Location = New System.Drawing.Point(18, 313)
        Me.BewegungBeschleunigungCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.BewegungBeschleunigungCheckBox.Name = "BewegungBeschleunigungCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.BewegungBeschleunigungCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungBeschleunigungCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungBeschleunigungCheckBox, Nothing)
        Me.BewegungBeschleunigungCheckBox.Size = New System.Drawing.Size(99, 18)
        Me.BewegungBeschleunigungCheckBox.TabIndex = 49
        Me.BewegungBeschleunigungCheckBox.Text = "Beschleunigung"
        '
        'BewegungBeschleunigungBeschlLabel
        '
        Me.BewegungBeschleunigungBeschlLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BewegungBeschleunigungBeschlLabel.BackColor = System.Drawing.Color.White
        Me.BewegungBeschleunigungBeschlLabel.Location = New System.Drawing.Point(55, 334)
        Me.BewegungBeschleunigungBeschlLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.BewegungBeschleunigungBeschlLabel.Name = "BewegungBeschleunigungBeschlLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungBeschleunigungBeschlLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungBeschleunigungBeschlLabel, Nothing)
        Me.BewegungBeschleunigungBeschlLabel.Size = New System.Drawing.Size(40, 18)
        Me.BewegungBeschleunigungBeschlLabel.TabIndex = 50
        Me.BewegungBeschleunigungBeschlLabel.Text = "Beschl."
        '
        'BewegungBeschleunigungBremsenLabel
        '
        Me.BewegungBeschleunigungBremsenLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BewegungBeschleunigungBremsenLabel.BackColor = System.Drawing.Color.White
        Me.BewegungBeschleunigungBremsenLabel.Location = New System.Drawing.Point(219, 334)
        Me.BewegungBeschleunigungBremsenLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.BewegungBeschleunigungBremsenLabel.Name = "BewegungBeschleunigungBremsenLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungBeschleunigungBremsenLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungBeschleunigungBremsenLabel, Nothing)
        Me.BewegungBeschleunigungBremsenLabel.Size = New System.Drawing.Size(49, 18)
        Me.BewegungBeschleunigungBremsenLabel.TabIndex = 51
        Me.BewegungBeschleunigungBremsenLabel.Text = "Bremsen"
        '
        'BeschleunigungBewegungAbsolut_TechnischerWert
        '
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.AllowNegativeValues = True
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.AutoSize = True
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.Bezeichnung = ""
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.BezeichnungAnzeigen = False
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.BorderHighlighted = False
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.DefaultEinheitenID = Nothing
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.EinheitenDropDownEnabled = True
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.EnableLayoutWhitespace = False
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.LabelWidth = 86
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.Location = New System.Drawing.Point(57, 356)
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.Maximum = Nothing
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.Minimum = Nothing
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.Name = "BeschleunigungBewegungAbsolut_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.BeschleunigungBewegungAbsolut_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.BeschleunigungBewegungAbsolut_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BeschleunigungBewegungAbsolut_TechnischerWert, Nothing)
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.BeschleunigungBewegungAbsolut_TechnischerWert.TabIndex = 54
        '
        'BeschleunigungBewegungUeberZeit_TechnischerWert
        '
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.AllowNegativeValues = True
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.AutoSize = True
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.Bezeichnung = ""
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.BezeichnungAnzeigen = False
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.BorderHighlighted = False
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.DefaultEinheitenID = Nothing
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.EinheitenDropDownEnabled = True
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.EnableLayoutWhitespace = False
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.LabelWidth = 86
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.Location = New System.Drawing.Point(57, 382)
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.Maximum = Nothing
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.Minimum = Nothing
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.Name = "BeschleunigungBewegungUeberZeit_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.BeschleunigungBewegungUeberZeit_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.BeschleunigungBewegungUeberZeit_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BeschleunigungBewegungUeberZeit_TechnischerWert, Nothing)
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.BeschleunigungBewegungUeberZeit_TechnischerWert.TabIndex = 55
        '
        'BremsenBewegungAbsolut_TechnischerWert
        '
        Me.BremsenBewegungAbsolut_TechnischerWert.AllowNegativeValues = True
        Me.BremsenBewegungAbsolut_TechnischerWert.AutoSize = True
        Me.BremsenBewegungAbsolut_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BremsenBewegungAbsolut_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.BremsenBewegungAbsolut_TechnischerWert.Bezeichnung = ""
        Me.BremsenBewegungAbsolut_TechnischerWert.BezeichnungAnzeigen = False
        Me.BremsenBewegungAbsolut_TechnischerWert.BorderHighlighted = False
        Me.BremsenBewegungAbsolut_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.BremsenBewegungAbsolut_TechnischerWert.DefaultEinheitenID = Nothing
        Me.BremsenBewegungAbsolut_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BremsenBewegungAbsolut_TechnischerWert.EinheitenDropDownEnabled = True
        Me.BremsenBewegungAbsolut_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.BremsenBewegungAbsolut_TechnischerWert.EnableLayoutWhitespace = False
        Me.BremsenBewegungAbsolut_TechnischerWert.LabelWidth = 86
        Me.BremsenBewegungAbsolut_TechnischerWert.Location = New System.Drawing.Point(221, 356)
        Me.BremsenBewegungAbsolut_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.BremsenBewegungAbsolut_TechnischerWert.Maximum = Nothing
        Me.BremsenBewegungAbsolut_TechnischerWert.Minimum = Nothing
        Me.BremsenBewegungAbsolut_TechnischerWert.Name = "BremsenBewegungAbsolut_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.BremsenBewegungAbsolut_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.BremsenBewegungAbsolut_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BremsenBewegungAbsolut_TechnischerWert, Nothing)
        Me.BremsenBewegungAbsolut_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.BremsenBewegungAbsolut_TechnischerWert.TabIndex = 56
        '
        'BremsenBewegungUeberZeit_TechnischerWert
        '
        Me.BremsenBewegungUeberZeit_TechnischerWert.AllowNegativeValues = True
        Me.BremsenBewegungUeberZeit_TechnischerWert.AutoSize = True
        Me.BremsenBewegungUeberZeit_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BremsenBewegungUeberZeit_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.BremsenBewegungUeberZeit_TechnischerWert.Bezeichnung = ""
        Me.BremsenBewegungUeberZeit_TechnischerWert.BezeichnungAnzeigen = False
        Me.BremsenBewegungUeberZeit_TechnischerWert.BorderHighlighted = False
        Me.BremsenBewegungUeberZeit_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.BremsenBewegungUeberZeit_TechnischerWert.DefaultEinheitenID = Nothing
        Me.BremsenBewegungUeberZeit_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BremsenBewegungUeberZeit_TechnischerWert.EinheitenDropDownEnabled = True
        Me.BremsenBewegungUeberZeit_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.BremsenBewegungUeberZeit_TechnischerWert.EnableLayoutWhitespace = False
        Me.BremsenBewegungUeberZeit_TechnischerWert.LabelWidth = 86
        Me.BremsenBewegungUeberZeit_TechnischerWert.Location = New System.Drawing.Point(221, 382)
        Me.BremsenBewegungUeberZeit_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.BremsenBewegungUeberZeit_TechnischerWert.Maximum = Nothing
        Me.BremsenBewegungUeberZeit_TechnischerWert.Minimum = Nothing
        Me.BremsenBewegungUeberZeit_TechnischerWert.Name = "BremsenBewegungUeberZeit_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.BremsenBewegungUeberZeit_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.BremsenBewegungUeberZeit_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BremsenBewegungUeberZeit_TechnischerWert, Nothing)
        Me.BremsenBewegungUeberZeit_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.BremsenBewegungUeberZeit_TechnischerWert.TabIndex = 57
        '
        'RuckBewegungCheckBox
        '
        Me.RuckBewegungCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel7.SetColumnSpan(Me.RuckBewegungCheckBox, 2)
        Me.RuckBewegungCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RuckBewegungCheckBox.Location = New System.Drawing.Point(18, 407)
        Me.RuckBewegungCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.RuckBewegungCheckBox.Name = "RuckBewegungCheckBox"
        Me.ChangeMonitorExtender.SetObserve(Me.RuckBewegungCheckBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.RuckBewegungCheckBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.RuckBewegungCheckBox, Nothing)
        Me.RuckBewegungCheckBox.Size = New System.Drawing.Size(44, 18)
        Me.RuckBewegungCheckBox.TabIndex = 58
        Me.RuckBewegungCheckBox.Text = "Ruck"
        '
        'lblStartRuck
        '
        Me.lblStartRuck.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblStartRuck.BackColor = System.Drawing.Color.White
        Me.lblStartRuck.Location = New System.Drawing.Point(55, 428)
        Me.lblStartRuck.Margin = New System.Windows.Forms.Padding(1)
        Me.lblStartRuck.Name = "lblStartRuck"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblStartRuck, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblStartRuck, Nothing)
        Me.lblStartRuck.Size = New System.Drawing.Size(40, 18)
        Me.lblStartRuck.TabIndex = 59
        Me.lblStartRuck.Text = "Beschl."
        '
        'lblEndRuck
        '
        Me.lblEndRuck.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEndRuck.BackColor = System.Drawing.Color.White
        Me.lblEndRuck.Location = New System.Drawing.Point(219, 428)
        Me.lblEndRuck.Margin = New System.Windows.Forms.Padding(1)
        Me.lblEndRuck.Name = "lblEndRuck"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblEndRuck, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblEndRuck, Nothing)
        Me.lblEndRuck.Size = New System.Drawing.Size(49, 18)
        Me.lblEndRuck.TabIndex = 60
        Me.lblEndRuck.Text = "Bremsen"
        '
        'RuckStartProzentual_TechnischerWert
        '
        Me.RuckStartProzentual_TechnischerWert.AutoSize = True
        Me.RuckStartProzentual_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RuckStartProzentual_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.RuckStartProzentual_TechnischerWert.Bezeichnung = ""
        Me.RuckStartProzentual_TechnischerWert.BezeichnungAnzeigen = False
        Me.RuckStartProzentual_TechnischerWert.BorderHighlighted = False
        Me.RuckStartProzentual_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.RuckStartProzentual_TechnischerWert.DefaultEinheitenID = Nothing
        Me.RuckStartProzentual_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RuckStartProzentual_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.RuckStartProzentual_TechnischerWert.EinheitenDropDownEnabled = True
        Me.RuckStartProzentual_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.RuckStartProzentual_TechnischerWert.EnableLayoutWhitespace = False
        Me.RuckStartProzentual_TechnischerWert.LabelWidth = 86
        Me.RuckStartProzentual_TechnischerWert.Location = New System.Drawing.Point(57, 450)
        Me.RuckStartProzentual_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.RuckStartProzentual_TechnischerWert.Maximum = Nothing
        Me.RuckStartProzentual_TechnischerWert.Minimum = Nothing
        Me.RuckStartProzentual_TechnischerWert.Name = "RuckStartProzentual_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.RuckStartProzentual_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.RuckStartProzentual_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.RuckStartProzentual_TechnischerWert, Nothing)
        Me.RuckStartProzentual_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.RuckStartProzentual_TechnischerWert.TabIndex = 63
        '
        'RuckStartAbsolut_TechnischerWert
        '
        Me.RuckStartAbsolut_TechnischerWert.AutoSize = True
        Me.RuckStartAbsolut_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RuckStartAbsolut_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.RuckStartAbsolut_TechnischerWert.Bezeichnung = ""
        Me.RuckStartAbsolut_TechnischerWert.BezeichnungAnzeigen = False
        Me.RuckStartAbsolut_TechnischerWert.BorderHighlighted = False
        Me.RuckStartAbsolut_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.RuckStartAbsolut_TechnischerWert.DefaultEinheitenID = Nothing
        Me.RuckStartAbsolut_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RuckStartAbsolut_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.RuckStartAbsolut_TechnischerWert.EinheitenDropDownEnabled = True
        Me.RuckStartAbsolut_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.RuckStartAbsolut_TechnischerWert.EnableLayoutWhitespace = False
        Me.RuckStartAbsolut_TechnischerWert.LabelWidth = 86
        Me.RuckStartAbsolut_TechnischerWert.Location = New System.Drawing.Point(57, 476)
        Me.RuckStartAbsolut_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.RuckStartAbsolut_TechnischerWert.Maximum = Nothing
        Me.RuckStartAbsolut_TechnischerWert.Minimum = Nothing
        Me.RuckStartAbsolut_TechnischerWert.Name = "RuckStartAbsolut_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.RuckStartAbsolut_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.RuckStartAbsolut_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.RuckStartAbsolut_TechnischerWert, Nothing)
        Me.RuckStartAbsolut_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.RuckStartAbsolut_TechnischerWert.TabIndex = 64
        '
        'RuckEndeProzentual_TechnischerWert
        '
        Me.RuckEndeProzentual_TechnischerWert.AutoSize = True
        Me.RuckEndeProzentual_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RuckEndeProzentual_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.RuckEndeProzentual_TechnischerWert.Bezeichnung = ""
        Me.RuckEndeProzentual_TechnischerWert.BezeichnungAnzeigen = False
        Me.RuckEndeProzentual_TechnischerWert.BorderHighlighted = False
        Me.RuckEndeProzentual_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.RuckEndeProzentual_TechnischerWert.DefaultEinheitenID = Nothing
        Me.RuckEndeProzentual_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RuckEndeProzentual_TechnischerWert.EinheitenDropDownEnabled = True
        Me.RuckEndeProzentual_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.RuckEndeProzentual_TechnischerWert.EnableLayoutWhitespace = False
        Me.RuckEndeProzentual_TechnischerWert.LabelWidth = 86
        Me.RuckEndeProzentual_TechnischerWert.Location = New System.Drawing.Point(221, 450)
        Me.RuckEndeProzentual_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.RuckEndeProzentual_TechnischerWert.Maximum = Nothing
        Me.RuckEndeProzentual_TechnischerWert.Minimum = Nothing
        Me.RuckEndeProzentual_TechnischerWert.Name = "RuckEndeProzentual_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.RuckEndeProzentual_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.RuckEndeProzentual_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.RuckEndeProzentual_TechnischerWert, Nothing)
        Me.RuckEndeProzentual_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.RuckEndeProzentual_TechnischerWert.TabIndex = 65
        '
        'RuckEndeAbsolut_TechnischerWert
        '
        Me.RuckEndeAbsolut_TechnischerWert.AutoSize = True
        Me.RuckEndeAbsolut_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RuckEndeAbsolut_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.RuckEndeAbsolut_TechnischerWert.Bezeichnung = ""
        Me.RuckEndeAbsolut_TechnischerWert.BezeichnungAnzeigen = False
        Me.RuckEndeAbsolut_TechnischerWert.BorderHighlighted = False
        Me.RuckEndeAbsolut_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.RuckEndeAbsolut_TechnischerWert.DefaultEinheitenID = Nothing
        Me.RuckEndeAbsolut_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RuckEndeAbsolut_TechnischerWert.EinheitenDropDownEnabled = True
        Me.RuckEndeAbsolut_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.RuckEndeAbsolut_TechnischerWert.EnableLayoutWhitespace = False
        Me.RuckEndeAbsolut_TechnischerWert.LabelWidth = 86
        Me.RuckEndeAbsolut_TechnischerWert.Location = New System.Drawing.Point(221, 476)
        Me.RuckEndeAbsolut_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.RuckEndeAbsolut_TechnischerWert.Maximum = Nothing
        Me.RuckEndeAbsolut_TechnischerWert.Minimum = Nothing
        Me.RuckEndeAbsolut_TechnischerWert.Name = "RuckEndeAbsolut_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.RuckEndeAbsolut_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.RuckEndeAbsolut_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.RuckEndeAbsolut_TechnischerWert, Nothing)
        Me.RuckEndeAbsolut_TechnischerWert.Size = New System.Drawing.Size(158, 20)
        Me.RuckEndeAbsolut_TechnischerWert.TabIndex = 66
        '
        'BeschleunigungsregelBewegungDropDown
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.BeschleunigungsregelBewegungDropDown, 2)
        Me.BeschleunigungsregelBewegungDropDown.DefaultItemsCountInDropDown = 8
        Me.BeschleunigungsregelBewegungDropDown.DisplayMember = "Name"
        Me.BeschleunigungsregelBewegungDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BeschleunigungsregelBewegungDropDown.DropDownAnimationEnabled = True
        Me.BeschleunigungsregelBewegungDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.BeschleunigungsregelBewegungDropDown.Location = New System.Drawing.Point(221, 30)
        Me.BeschleunigungsregelBewegungDropDown.Name = "BeschleunigungsregelBewegungDropDown"
        Me.ChangeMonitorExtender.SetObserve(Me.BeschleunigungsregelBewegungDropDown, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.BeschleunigungsregelBewegungDropDown, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BeschleunigungsregelBewegungDropDown, Nothing)
        Me.BeschleunigungsregelBewegungDropDown.Size = New System.Drawing.Size(323, 20)
        Me.BeschleunigungsregelBewegungDropDown.TabIndex = 33
        Me.BeschleunigungsregelBewegungDropDown.ValueMember = "Typ"
        '
        'BewegungZusDauerEndgeschwLabel
        '
        Me.BewegungZusDauerEndgeschwLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BewegungZusDauerEndgeschwLabel.Location = New System.Drawing.Point(385, 220)
        Me.BewegungZusDauerEndgeschwLabel.MaximumSize = New System.Drawing.Size(137, 0)
        Me.BewegungZusDauerEndgeschwLabel.Name = "BewegungZusDauerEndgeschwLabel"
        Me.BewegungZusDauerEndgeschwLabel.RootElement.MaxSize = New System.Drawing.Size(137, 0)
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungZusDauerEndgeschwLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungZusDauerEndgeschwLabel, Nothing)
        Me.BewegungZusDauerEndgeschwLabel.Size = New System.Drawing.Size(137, 18)
        Me.BewegungZusDauerEndgeschwLabel.TabIndex = 46
        Me.BewegungZusDauerEndgeschwLabel.Text = "Zus. Dauer Endgeschw. (4)"
        '
        'KonstanteGeschwindigkeitBewegung_TechnischerWert
        '
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.AutoSize = True
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.Bezeichnung = ""
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.BezeichnungAnzeigen = False
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.BorderHighlighted = False
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.DefaultEinheitenID = Nothing
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.EinheitenDropDownEnabled = True
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.EnableLayoutWhitespace = False
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.LabelWidth = 86
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.Location = New System.Drawing.Point(385, 244)
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.MassID = CType(5, NORROVIO.DriveControl.Einheiten.Maß)
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.Maximum = Nothing
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.Minimum = Nothing
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.Name = "KonstanteGeschwindigkeitBewegung_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.KonstanteGeschwindigkeitBewegung_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.KonstanteGeschwindigkeitBewegung_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.KonstanteGeschwindigkeitBewegung_TechnischerWert, Nothing)
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.Size = New System.Drawing.Size(159, 20)
        Me.KonstanteGeschwindigkeitBewegung_TechnischerWert.TabIndex = 47
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.AutoSize = True
        Me.TableLayoutPanel13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel13.ColumnCount = 1
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.BeschleunigungBewegungUeberZeitRadioButton, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.BeschleunigungBewegungAbsolutRadioButton, 0, 0)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(16, 353)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel7.SetRowSpan(Me.TableLayoutPanel13, 2)
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(38, 52)
        Me.TableLayoutPanel13.TabIndex = 68
        '
        'BeschleunigungBewegungUeberZeitRadioButton
        '
        Me.BeschleunigungBewegungUeberZeitRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BeschleunigungBewegungUeberZeitRadioButton.AutoSize = True
        Me.BeschleunigungBewegungUeberZeitRadioButton.Enabled = False
        Me.BeschleunigungBewegungUeberZeitRadioButton.Location = New System.Drawing.Point(21, 32)
        Me.BeschleunigungBewegungUeberZeitRadioButton.Name = "BeschleunigungBewegungUeberZeitRadioButton"
        Me.ChangeMonitorExtender.SetObserve(Me.BeschleunigungBewegungUeberZeitRadioButton, True)
        Me.BeschleunigungBewegungUeberZeitRadioButton.Size = New System.Drawing.Size(14, 13)
        Me.BeschleunigungBewegungUeberZeitRadioButton.TabIndex = 37
        Me.BeschleunigungBewegungUeberZeitRadioButton.UseVisualStyleBackColor = True
        '
        'BeschleunigungBewegungAbsolutRadioButton
        '
        Me.BeschleunigungBewegungAbsolutRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BeschleunigungBewegungAbsolutRadioButton.AutoSize = True
        Me.BeschleunigungBewegungAbsolutRadioButton.Checked = True
        Me.BeschleunigungBewegungAbsolutRadioButton.Enabled = False
        Me.BeschleunigungBewegungAbsolutRadioButton.Location = New System.Drawing.Point(21, 6)
        Me.BeschleunigungBewegungAbsolutRadioButton.Name = "BeschleunigungBewegungAbsolutRadioButton"
        Me.ChangeMonitorExtender.SetObserve(Me.BeschleunigungBewegungAbsolutRadioButton, True)
        Me.BeschleunigungBewegungAbsolutRadioButton.Size = New System.Drawing.Size(14, 13)
        Me.BeschleunigungBewegungAbsolutRadioButton.TabIndex = 36
        Me.BeschleunigungBewegungAbsolutRadioButton.TabStop = True
        Me.BeschleunigungBewegungAbsolutRadioButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.AutoSize = True
        Me.TableLayoutPanel14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.RuckAbsolutBewegungRadioButton, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.RuckProzentualBewegungRadioButton, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(16, 447)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 2
        Me.TableLayoutPanel7.SetRowSpan(Me.TableLayoutPanel14, 2)
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(38, 52)
        Me.TableLayoutPanel14.TabIndex = 69
        '
        'RuckAbsolutBewegungRadioButton
        '
        Me.RuckAbsolutBewegungRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.RuckAbsolutBewegungRadioButton.AutoSize = True
        Me.RuckAbsolutBewegungRadioButton.Enabled = False
        Me.RuckAbsolutBewegungRadioButton.Location = New System.Drawing.Point(21, 32)
        Me.RuckAbsolutBewegungRadioButton.Name = "RuckAbsolutBewegungRadioButton"
        Me.ChangeMonitorExtender.SetObserve(Me.RuckAbsolutBewegungRadioButton, True)
        Me.RuckAbsolutBewegungRadioButton.Size = New System.Drawing.Size(14, 13)
        Me.RuckAbsolutBewegungRadioButton.TabIndex = 20
        Me.RuckAbsolutBewegungRadioButton.UseVisualStyleBackColor = True
        '
        'RuckProzentualBewegungRadioButton
        '
        Me.RuckProzentualBewegungRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.RuckProzentualBewegungRadioButton.AutoSize = True
        Me.RuckProzentualBewegungRadioButton.Checked = True
        Me.RuckProzentualBewegungRadioButton.Enabled = False
        Me.RuckProzentualBewegungRadioButton.Location = New System.Drawing.Point(21, 6)
        Me.RuckProzentualBewegungRadioButton.Name = "RuckProzentualBewegungRadioButton"
        Me.ChangeMonitorExtender.SetObserve(Me.RuckProzentualBewegungRadioButton, True)
        Me.RuckProzentualBewegungRadioButton.Size = New System.Drawing.Size(14, 13)
        Me.RuckProzentualBewegungRadioButton.TabIndex = 17
        Me.RuckProzentualBewegungRadioButton.TabStop = True
        Me.RuckProzentualBewegungRadioButton.UseVisualStyleBackColor = True
        '
        'BewegungPictureBox
        '
        Me.BewegungPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel7.SetColumnSpan(Me.BewegungPictureBox, 2)
        Me.BewegungPictureBox.DefaultImage = Nothing
        Me.BewegungPictureBox.DefaultSvgImageXml = ""
        Me.BewegungPictureBox.DefaultText = Nothing
        Me.BewegungPictureBox.Image = My.Resources.Res_Last.BewegungsProfiltyp
        Me.BewegungPictureBox.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.BewegungPictureBox.Location = New System.Drawing.Point(54, 241)
        Me.BewegungPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.BewegungPictureBox.Name = "BewegungPictureBox"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungPictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungPictureBox, Nothing)
        Me.BewegungPictureBox.Size = New System.Drawing.Size(278, 70)
        Me.BewegungPictureBox.TabIndex = 67
        Me.BewegungPictureBox.TabStop = False
        '
        'ZusätzlicheDatenSegmentRadPageViewPage
        '
        Me.ZusätzlicheDatenSegmentRadPageViewPage.BackColor = System.Drawing.Color.White
        Me.ZusätzlicheDatenSegmentRadPageViewPage.Controls.Add(Me.ZusatzdatenSegmentGroupBox)
        Me.ZusätzlicheDatenSegmentRadPageViewPage.ItemSize = New System.Drawing.SizeF(105.0!, 28.0!)
        Me.ZusätzlicheDatenSegmentRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.ZusätzlicheDatenSegmentRadPageViewPage.Margin = New System.Windows.Forms.Padding(2)
        Me.ZusätzlicheDatenSegmentRadPageViewPage.Name = "ZusätzlicheDatenSegmentRadPageViewPage"
        Me.ZusätzlicheDatenSegmentRadPageViewPage.Size = New System.Drawing.Size(557, 642)
        Me.ZusätzlicheDatenSegmentRadPageViewPage.Text = "Zusätzliche Daten"
        '
        'ZusatzdatenSegmentGroupBox
        '
        Me.ZusatzdatenSegmentGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.ZusatzdatenSegmentGroupBox.Controls.Add(Me.ZusaetzlicheDaten1TableLayoutPanel)
        Me.ZusatzdatenSegmentGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZusatzdatenSegmentGroupBox.HeaderText = ""
        Me.ZusatzdatenSegmentGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.ZusatzdatenSegmentGroupBox.Name = "ZusatzdatenSegmentGroupBox"
        Me.ZusatzdatenSegmentGroupBox.Padding = New System.Windows.Forms.Padding(2)
        ScreenTipExtender.SetScreenTipFallbackText(Me.ZusatzdatenSegmentGroupBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.ZusatzdatenSegmentGroupBox, Nothing)
        Me.ZusatzdatenSegmentGroupBox.Size = New System.Drawing.Size(557, 642)
        Me.ZusatzdatenSegmentGroupBox.TabIndex = 39
        '
        'ZusaetzlicheDaten1TableLayoutPanel
        '
        Me.ZusaetzlicheDaten1TableLayoutPanel.ColumnCount = 4
        Me.ZusaetzlicheDaten1TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.ZusaetzlicheDaten1TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.ZusaetzlicheDaten1TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.ZusaetzlicheDaten1TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.ZusaetzlicheDaten1TableLayoutPanel.Controls.Add(Me.SegmentLayoutLabel, 0, 0)
        Me.ZusaetzlicheDaten1TableLayoutPanel.Controls.Add(Me.lblSegConst, 1, 0)
        Me.ZusaetzlicheDaten1TableLayoutPanel.Controls.Add(Me.lblSegZDAnfang, 2, 0)
        Me.ZusaetzlicheDaten1TableLayoutPanel.Controls.Add(Me.lblSegZDEnde, 3, 0)
        Me.ZusaetzlicheDaten1TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZusaetzlicheDaten1TableLayoutPanel.Location = New System.Drawing.Point(2, 2)
        Me.ZusaetzlicheDaten1TableLayoutPanel.Name = "ZusaetzlicheDaten1TableLayoutPanel"
        Me.ZusaetzlicheDaten1TableLayoutPanel.RowCount = 1
        Me.ZusaetzlicheDaten1TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ZusaetzlicheDaten1TableLayoutPanel.Size = New System.Drawing.Size(553, 638)
        Me.ZusaetzlicheDaten1TableLayoutPanel.TabIndex = 0
        '
        'SegmentLayoutLabel
        '
        Me.SegmentLayoutLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SegmentLayoutLabel.BackColor = System.Drawing.Color.White
        Me.SegmentLayoutLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.SegmentLayoutLabel.LabelWidth = 40
        Me.SegmentLayoutLabel.Location = New System.Drawing.Point(3, 3)
        Me.SegmentLayoutLabel.MaximumSize = New System.Drawing.Size(40, 0)
        Me.SegmentLayoutLabel.MinimumSize = New System.Drawing.Size(40, 0)
        Me.SegmentLayoutLabel.Name = "SegmentLayoutLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.SegmentLayoutLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SegmentLayoutLabel, Nothing)
        Me.SegmentLayoutLabel.Size = New System.Drawing.Size(40, 21)
        Me.SegmentLayoutLabel.TabIndex = 12
        Me.SegmentLayoutLabel.TabStop = False
        Me.SegmentLayoutLabel.Text = "J"
        Me.SegmentLayoutLabel.ToolTipText = ""
        '
        'lblSegConst
        '
        Me.lblSegConst.Location = New System.Drawing.Point(46, 10)
        Me.lblSegConst.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.lblSegConst.Name = "lblSegConst"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblSegConst, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblSegConst, Nothing)
        Me.lblSegConst.Size = New System.Drawing.Size(45, 18)
        Me.lblSegConst.TabIndex = 9
        Me.lblSegConst.Text = "Konstant"
        '
        'lblSegZDAnfang
        '
        Me.lblSegZDAnfang.Location = New System.Drawing.Point(101, 10)
        Me.lblSegZDAnfang.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.lblSegZDAnfang.Name = "lblSegZDAnfang"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblSegZDAnfang, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblSegZDAnfang, Nothing)
        Me.lblSegZDAnfang.Size = New System.Drawing.Size(30, 18)
        Me.lblSegZDAnfang.TabIndex = 10
        Me.lblSegZDAnfang.Text = "Start"
        '
        'lblSegZDEnde
        '
        Me.lblSegZDEnde.Location = New System.Drawing.Point(259, 10)
        Me.lblSegZDEnde.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.lblSegZDEnde.Name = "lblSegZDEnde"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblSegZDEnde, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblSegZDEnde, Nothing)
        Me.lblSegZDEnde.Size = New System.Drawing.Size(31, 18)
        Me.lblSegZDEnde.TabIndex = 11
        Me.lblSegZDEnde.Text = "Ende"
        '
        'fraBewZD
        '
        Me.fraBewZD.BackColor = System.Drawing.Color.White
        Me.fraBewZD.Controls.Add(Me.ZusatzdatenBewegungGroupBox)
        Me.fraBewZD.ItemSize = New System.Drawing.SizeF(105.0!, 28.0!)
        Me.fraBewZD.Location = New System.Drawing.Point(10, 37)
        Me.fraBewZD.Margin = New System.Windows.Forms.Padding(2)
        Me.fraBewZD.Name = "fraBewZD"
        Me.fraBewZD.Size = New System.Drawing.Size(557, 642)
        Me.fraBewZD.Text = "Zusätzliche Daten"
        '
        'ZusatzdatenBewegungGroupBox
        '
        Me.ZusatzdatenBewegungGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.ZusatzdatenBewegungGroupBox.Controls.Add(Me.ZusaetzlicheDaten2TableLayoutPanel)
        Me.ZusatzdatenBewegungGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZusatzdatenBewegungGroupBox.HeaderText = ""
        Me.ZusatzdatenBewegungGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.ZusatzdatenBewegungGroupBox.Name = "ZusatzdatenBewegungGroupBox"
        Me.ZusatzdatenBewegungGroupBox.Padding = New System.Windows.Forms.Padding(2)
        ScreenTipExtender.SetScreenTipFallbackText(Me.ZusatzdatenBewegungGroupBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.ZusatzdatenBewegungGroupBox, Nothing)
        Me.ZusatzdatenBewegungGroupBox.Size = New System.Drawing.Size(557, 642)
        Me.ZusatzdatenBewegungGroupBox.TabIndex = 40
        '
        'ZusaetzlicheDaten2TableLayoutPanel
        '
        Me.ZusaetzlicheDaten2TableLayoutPanel.ColumnCount = 7
        Me.ZusaetzlicheDaten2TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.ZusaetzlicheDaten2TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.ZusaetzlicheDaten2TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.ZusaetzlicheDaten2TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.ZusaetzlicheDaten2TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.ZusaetzlicheDaten2TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.ZusaetzlicheDaten2TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.ZusaetzlicheDaten2TableLayoutPanel.Controls.Add(Me.BewegungLayoutLabel, 0, 0)
        Me.ZusaetzlicheDaten2TableLayoutPanel.Controls.Add(Me.lblPhase2, 3, 0)
        Me.ZusaetzlicheDaten2TableLayoutPanel.Controls.Add(Me.lblPhase1, 2, 0)
        Me.ZusaetzlicheDaten2TableLayoutPanel.Controls.Add(Me.lblConst, 1, 0)
        Me.ZusaetzlicheDaten2TableLayoutPanel.Controls.Add(Me.lblPhase3, 4, 0)
        Me.ZusaetzlicheDaten2TableLayoutPanel.Controls.Add(Me.lblPhase4, 5, 0)
        Me.ZusaetzlicheDaten2TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZusaetzlicheDaten2TableLayoutPanel.Location = New System.Drawing.Point(2, 2)
        Me.ZusaetzlicheDaten2TableLayoutPanel.Name = "ZusaetzlicheDaten2TableLayoutPanel"
        Me.ZusaetzlicheDaten2TableLayoutPanel.RowCount = 1
        Me.ZusaetzlicheDaten2TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ZusaetzlicheDaten2TableLayoutPanel.Size = New System.Drawing.Size(553, 638)
        Me.ZusaetzlicheDaten2TableLayoutPanel.TabIndex = 0
        '
        'BewegungLayoutLabel
        '
        Me.BewegungLayoutLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BewegungLayoutLabel.BackColor = System.Drawing.Color.Transparent
        Me.BewegungLayoutLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BewegungLayoutLabel.LabelWidth = 30
        Me.BewegungLayoutLabel.Location = New System.Drawing.Point(3, 3)
        Me.BewegungLayoutLabel.MaximumSize = New System.Drawing.Size(30, 0)
        Me.BewegungLayoutLabel.MinimumSize = New System.Drawing.Size(30, 0)
        Me.BewegungLayoutLabel.Name = "BewegungLayoutLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungLayoutLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BewegungLayoutLabel, Nothing)
        Me.BewegungLayoutLabel.Size = New System.Drawing.Size(30, 21)
        Me.BewegungLayoutLabel.TabIndex = 11
        Me.BewegungLayoutLabel.TabStop = False
        Me.BewegungLayoutLabel.ToolTipText = ""
        '
        'lblPhase2
        '
        Me.lblPhase2.Location = New System.Drawing.Point(191, 10)
        Me.lblPhase2.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.lblPhase2.Name = "lblPhase2"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblPhase2, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblPhase2, Nothing)
        Me.lblPhase2.Size = New System.Drawing.Size(65, 33)
        Me.lblPhase2.TabIndex = 8
        Me.lblPhase2.Text = "Phase 2:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Konst. Fahrt"
        '
        'lblPhase1
        '
        Me.lblPhase1.Location = New System.Drawing.Point(101, 10)
        Me.lblPhase1.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.lblPhase1.Name = "lblPhase1"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblPhase1, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblPhase1, Nothing)
        Me.lblPhase1.Size = New System.Drawing.Size(52, 33)
        Me.lblPhase1.TabIndex = 7
        Me.lblPhase1.Text = "Phase 1:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Beschl."
        '
        'lblConst
        '
        Me.lblConst.Location = New System.Drawing.Point(36, 22)
        Me.lblConst.Margin = New System.Windows.Forms.Padding(0, 22, 10, 10)
        Me.lblConst.Name = "lblConst"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblConst, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblConst, Nothing)
        Me.lblConst.Size = New System.Drawing.Size(50, 18)
        Me.lblConst.TabIndex = 6
        Me.lblConst.Text = "Konstant"
        '
        'lblPhase3
        '
        Me.lblPhase3.Location = New System.Drawing.Point(281, 10)
        Me.lblPhase3.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.lblPhase3.Name = "lblPhase3"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblPhase3, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblPhase3, Nothing)
        Me.lblPhase3.Size = New System.Drawing.Size(52, 33)
        Me.lblPhase3.TabIndex = 9
        Me.lblPhase3.Text = "Phase 3:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bremsen"
        '
        'lblPhase4
        '
        Me.ZusaetzlicheDaten2TableLayoutPanel.SetColumnSpan(Me.lblPhase4, 2)
        Me.lblPhase4.Location = New System.Drawing.Point(371, 10)
        Me.lblPhase4.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.lblPhase4.Name = "lblPhase4"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblPhase4, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblPhase4, Nothing)
        Me.lblPhase4.Size = New System.Drawing.Size(77, 33)
        Me.lblPhase4.TabIndex = 10
        Me.lblPhase4.Text = "Phase 4:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Konst.Geschw."
        '
        'PositionshinweiseRadPageViewPage
        '
        Me.PositionshinweiseRadPageViewPage.BackColor = System.Drawing.Color.White
        Me.PositionshinweiseRadPageViewPage.Controls.Add(Me.TableLayoutPanel10)
        Me.PositionshinweiseRadPageViewPage.ItemSize = New System.Drawing.SizeF(104.0!, 28.0!)
        Me.PositionshinweiseRadPageViewPage.Location = New System.Drawing.Point(10, 37)
        Me.PositionshinweiseRadPageViewPage.Margin = New System.Windows.Forms.Padding(2)
        Me.PositionshinweiseRadPageViewPage.Name = "PositionshinweiseRadPageViewPage"
        Me.PositionshinweiseRadPageViewPage.Size = New System.Drawing.Size(557, 642)
        Me.PositionshinweiseRadPageViewPage.Text = "Positionshinweise"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel10.Controls.Add(Me.lblHMaxWeg, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblHPosStart, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblHPosMinMax, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblHBewRichtung, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.SchubkurbelAusgangsposition_TechnischerWert, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.SchubkurbelPosMin_TechnischerWert, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.SchubkurbelBewegungsrichtungPositivRadioButton, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.SchubkurbelMaxWeg_TechnischerWeg, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.SchubkurbelPosMax_TechnischerWert, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.SchubkurbelBewegungsrichtungNegativRadioButton, 2, 2)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 5
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(557, 642)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'lblHMaxWeg
        '
        Me.lblHMaxWeg.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHMaxWeg.Location = New System.Drawing.Point(5, 94)
        Me.lblHMaxWeg.Margin = New System.Windows.Forms.Padding(5)
        Me.lblHMaxWeg.Name = "lblHMaxWeg"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblHMaxWeg, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblHMaxWeg, Nothing)
        Me.lblHMaxWeg.Size = New System.Drawing.Size(84, 18)
        Me.lblHMaxWeg.TabIndex = 10
        Me.lblHMaxWeg.Text = "Maximaler Weg"
        '
        'lblHPosStart
        '
        Me.lblHPosStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHPosStart.Location = New System.Drawing.Point(5, 6)
        Me.lblHPosStart.Margin = New System.Windows.Forms.Padding(5)
        Me.lblHPosStart.Name = "lblHPosStart"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblHPosStart, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblHPosStart, Nothing)
        Me.lblHPosStart.Size = New System.Drawing.Size(96, 18)
        Me.lblHPosStart.TabIndex = 2
        Me.lblHPosStart.Text = "Ausgangsposition"
        '
        'lblHPosMinMax
        '
        Me.lblHPosMinMax.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHPosMinMax.Location = New System.Drawing.Point(5, 36)
        Me.lblHPosMinMax.Margin = New System.Windows.Forms.Padding(5)
        Me.lblHPosMinMax.Name = "lblHPosMinMax"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblHPosMinMax, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblHPosMinMax, Nothing)
        Me.lblHPosMinMax.Size = New System.Drawing.Size(98, 18)
        Me.lblHPosMinMax.TabIndex = 4
        Me.lblHPosMinMax.Text = "Pos min / Pos max"
        '
        'lblHBewRichtung
        '
        Me.lblHBewRichtung.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHBewRichtung.Location = New System.Drawing.Point(5, 65)
        Me.lblHBewRichtung.Margin = New System.Windows.Forms.Padding(5)
        Me.lblHBewRichtung.Name = "lblHBewRichtung"
        ScreenTipExtender.SetScreenTipFallbackText(Me.lblHBewRichtung, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.lblHBewRichtung, Nothing)
        Me.lblHBewRichtung.Size = New System.Drawing.Size(105, 18)
        Me.lblHBewRichtung.TabIndex = 7
        Me.lblHBewRichtung.Text = "Bewegungsrichtung"
        '
        'SchubkurbelAusgangsposition_TechnischerWert
        '
        Me.SchubkurbelAusgangsposition_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchubkurbelAusgangsposition_TechnischerWert.AutoSize = True
        Me.SchubkurbelAusgangsposition_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SchubkurbelAusgangsposition_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SchubkurbelAusgangsposition_TechnischerWert.Bezeichnung = ""
        Me.SchubkurbelAusgangsposition_TechnischerWert.BezeichnungAnzeigen = False
        Me.SchubkurbelAusgangsposition_TechnischerWert.BorderHighlighted = False
        Me.SchubkurbelAusgangsposition_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SchubkurbelAusgangsposition_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SchubkurbelAusgangsposition_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SchubkurbelAusgangsposition_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SchubkurbelAusgangsposition_TechnischerWert.EnableLayoutWhitespace = False
        Me.SchubkurbelAusgangsposition_TechnischerWert.LabelWidth = 86
        Me.SchubkurbelAusgangsposition_TechnischerWert.Location = New System.Drawing.Point(189, 5)
        Me.SchubkurbelAusgangsposition_TechnischerWert.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SchubkurbelAusgangsposition_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SchubkurbelAusgangsposition_TechnischerWert.Maximum = Nothing
        Me.SchubkurbelAusgangsposition_TechnischerWert.Minimum = Nothing
        Me.SchubkurbelAusgangsposition_TechnischerWert.Name = "SchubkurbelAusgangsposition_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SchubkurbelAusgangsposition_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SchubkurbelAusgangsposition_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SchubkurbelAusgangsposition_TechnischerWert, Nothing)
        Me.SchubkurbelAusgangsposition_TechnischerWert.Size = New System.Drawing.Size(177, 20)
        Me.SchubkurbelAusgangsposition_TechnischerWert.TabIndex = 11
        '
        'SchubkurbelPosMin_TechnischerWert
        '
        Me.SchubkurbelPosMin_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchubkurbelPosMin_TechnischerWert.AutoSize = True
        Me.SchubkurbelPosMin_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SchubkurbelPosMin_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SchubkurbelPosMin_TechnischerWert.Bezeichnung = ""
        Me.SchubkurbelPosMin_TechnischerWert.BezeichnungAnzeigen = False
        Me.SchubkurbelPosMin_TechnischerWert.BorderHighlighted = False
        Me.SchubkurbelPosMin_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SchubkurbelPosMin_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SchubkurbelPosMin_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SchubkurbelPosMin_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SchubkurbelPosMin_TechnischerWert.EnableLayoutWhitespace = False
        Me.SchubkurbelPosMin_TechnischerWert.LabelWidth = 86
        Me.SchubkurbelPosMin_TechnischerWert.Location = New System.Drawing.Point(189, 35)
        Me.SchubkurbelPosMin_TechnischerWert.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SchubkurbelPosMin_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SchubkurbelPosMin_TechnischerWert.Maximum = Nothing
        Me.SchubkurbelPosMin_TechnischerWert.Minimum = Nothing
        Me.SchubkurbelPosMin_TechnischerWert.Name = "SchubkurbelPosMin_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SchubkurbelPosMin_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SchubkurbelPosMin_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SchubkurbelPosMin_TechnischerWert, Nothing)
        Me.SchubkurbelPosMin_TechnischerWert.Size = New System.Drawing.Size(177, 20)
        Me.SchubkurbelPosMin_TechnischerWert.TabIndex = 12
        '
        'SchubkurbelBewegungsrichtungPositivRadioButton
        '
        Me.SchubkurbelBewegungsrichtungPositivRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SchubkurbelBewegungsrichtungPositivRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchubkurbelBewegungsrichtungPositivRadioButton.Location = New System.Drawing.Point(188, 65)
        Me.SchubkurbelBewegungsrichtungPositivRadioButton.Name = "SchubkurbelBewegungsrichtungPositivRadioButton"
        Me.ChangeMonitorExtender.SetObserve(Me.SchubkurbelBewegungsrichtungPositivRadioButton, True)
        Me.SchubkurbelBewegungsrichtungPositivRadioButton.Size = New System.Drawing.Size(159, 17)
        Me.SchubkurbelBewegungsrichtungPositivRadioButton.TabIndex = 13
        Me.SchubkurbelBewegungsrichtungPositivRadioButton.Text = "positiv (Richtung pos max)"
        Me.SchubkurbelBewegungsrichtungPositivRadioButton.UseVisualStyleBackColor = True
        '
        'SchubkurbelMaxWeg_TechnischerWeg
        '
        Me.SchubkurbelMaxWeg_TechnischerWeg.AllowNegativeValues = True
        Me.SchubkurbelMaxWeg_TechnischerWeg.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchubkurbelMaxWeg_TechnischerWeg.AutoSize = True
        Me.SchubkurbelMaxWeg_TechnischerWeg.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SchubkurbelMaxWeg_TechnischerWeg.BackColor = System.Drawing.Color.White
        Me.SchubkurbelMaxWeg_TechnischerWeg.Bezeichnung = ""
        Me.SchubkurbelMaxWeg_TechnischerWeg.BezeichnungAnzeigen = False
        Me.SchubkurbelMaxWeg_TechnischerWeg.BorderHighlighted = False
        Me.SchubkurbelMaxWeg_TechnischerWeg.BorderHighlightedTooltip = Nothing
        Me.SchubkurbelMaxWeg_TechnischerWeg.DefaultEinheitenID = Nothing
        Me.SchubkurbelMaxWeg_TechnischerWeg.EinheitenDropDownEnabled = True
        Me.SchubkurbelMaxWeg_TechnischerWeg.EinheitenID = CType(0, Integer?)
        Me.SchubkurbelMaxWeg_TechnischerWeg.EnableLayoutWhitespace = False
        Me.SchubkurbelMaxWeg_TechnischerWeg.LabelWidth = 86
        Me.SchubkurbelMaxWeg_TechnischerWeg.Location = New System.Drawing.Point(189, 93)
        Me.SchubkurbelMaxWeg_TechnischerWeg.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SchubkurbelMaxWeg_TechnischerWeg.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SchubkurbelMaxWeg_TechnischerWeg.Maximum = Nothing
        Me.SchubkurbelMaxWeg_TechnischerWeg.Minimum = Nothing
        Me.SchubkurbelMaxWeg_TechnischerWeg.Name = "SchubkurbelMaxWeg_TechnischerWeg"
        Me.ChangeMonitorExtender.SetObserve(Me.SchubkurbelMaxWeg_TechnischerWeg, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SchubkurbelMaxWeg_TechnischerWeg, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SchubkurbelMaxWeg_TechnischerWeg, Nothing)
        Me.SchubkurbelMaxWeg_TechnischerWeg.Size = New System.Drawing.Size(177, 20)
        Me.SchubkurbelMaxWeg_TechnischerWeg.TabIndex = 14
        '
        'SchubkurbelPosMax_TechnischerWert
        '
        Me.SchubkurbelPosMax_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchubkurbelPosMax_TechnischerWert.AutoSize = True
        Me.SchubkurbelPosMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SchubkurbelPosMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SchubkurbelPosMax_TechnischerWert.Bezeichnung = ""
        Me.SchubkurbelPosMax_TechnischerWert.BezeichnungAnzeigen = False
        Me.SchubkurbelPosMax_TechnischerWert.BorderHighlighted = False
        Me.SchubkurbelPosMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SchubkurbelPosMax_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SchubkurbelPosMax_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SchubkurbelPosMax_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.SchubkurbelPosMax_TechnischerWert.EnableLayoutWhitespace = False
        Me.SchubkurbelPosMax_TechnischerWert.LabelWidth = 86
        Me.SchubkurbelPosMax_TechnischerWert.Location = New System.Drawing.Point(374, 35)
        Me.SchubkurbelPosMax_TechnischerWert.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SchubkurbelPosMax_TechnischerWert.MassID = CType(0, NORROVIO.DriveControl.Einheiten.Maß)
        Me.SchubkurbelPosMax_TechnischerWert.Maximum = Nothing
        Me.SchubkurbelPosMax_TechnischerWert.Minimum = Nothing
        Me.SchubkurbelPosMax_TechnischerWert.Name = "SchubkurbelPosMax_TechnischerWert"
        Me.ChangeMonitorExtender.SetObserve(Me.SchubkurbelPosMax_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SchubkurbelPosMax_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SchubkurbelPosMax_TechnischerWert, Nothing)
        Me.SchubkurbelPosMax_TechnischerWert.Size = New System.Drawing.Size(179, 20)
        Me.SchubkurbelPosMax_TechnischerWert.TabIndex = 15
        '
        'SchubkurbelBewegungsrichtungNegativRadioButton
        '
        Me.SchubkurbelBewegungsrichtungNegativRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SchubkurbelBewegungsrichtungNegativRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchubkurbelBewegungsrichtungNegativRadioButton.Location = New System.Drawing.Point(373, 65)
        Me.SchubkurbelBewegungsrichtungNegativRadioButton.Name = "SchubkurbelBewegungsrichtungNegativRadioButton"
        Me.ChangeMonitorExtender.SetObserve(Me.SchubkurbelBewegungsrichtungNegativRadioButton, True)
        Me.SchubkurbelBewegungsrichtungNegativRadioButton.Size = New System.Drawing.Size(161, 17)
        Me.SchubkurbelBewegungsrichtungNegativRadioButton.TabIndex = 16
        Me.SchubkurbelBewegungsrichtungNegativRadioButton.Text = "negativ (Richtung pos min)"
        Me.SchubkurbelBewegungsrichtungNegativRadioButton.UseVisualStyleBackColor = True
        '
        'ZeitintervallNameTextBox
        '
        Me.ZeitintervallNameTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ZeitintervallNameTextBox.Location = New System.Drawing.Point(3, 3)
        Me.ZeitintervallNameTextBox.Name = "ZeitintervallNameTextBox"
        Me.ChangeMonitorExtender.SetObserve(Me.ZeitintervallNameTextBox, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.ZeitintervallNameTextBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.ZeitintervallNameTextBox, Nothing)
        Me.ZeitintervallNameTextBox.Size = New System.Drawing.Size(578, 20)
        Me.ZeitintervallNameTextBox.TabIndex = 1
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.AutoSize = True
        Me.TableLayoutPanel12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel12.ColumnCount = 3
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00001!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.Controls.Add(Me.AbbrechenButton, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.UebernehmenButton, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.PruefenButton, 0, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 725)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 1
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(578, 34)
        Me.TableLayoutPanel12.TabIndex = 3
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(455, 3)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenButton, Nothing)
        Me.AbbrechenButton.Size = New System.Drawing.Size(120, 28)
        Me.AbbrechenButton.TabIndex = 30
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'UebernehmenButton
        '
        Me.UebernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UebernehmenButton.Location = New System.Drawing.Point(328, 3)
        Me.UebernehmenButton.Name = "UebernehmenButton"
        ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenButton, Nothing)
        Me.UebernehmenButton.Size = New System.Drawing.Size(120, 28)
        Me.UebernehmenButton.TabIndex = 29
        Me.UebernehmenButton.Text = "Übernehmen"
        '
        'PruefenButton
        '
        Me.PruefenButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PruefenButton.Location = New System.Drawing.Point(3, 3)
        Me.PruefenButton.Name = "PruefenButton"
        ScreenTipExtender.SetScreenTipFallbackText(Me.PruefenButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.PruefenButton, Nothing)
        Me.PruefenButton.Size = New System.Drawing.Size(120, 28)
        Me.PruefenButton.TabIndex = 28
        Me.PruefenButton.Text = "Prüfen"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.XYChart, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.tstMain, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(590, 2)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(519, 762)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'XYChart
        '
        Me.XYChart.BackColor = System.Drawing.SystemColors.Control
        Me.XYChart.BackgroundImage = CType(resources.GetObject("XYChart.BackgroundImage"), System.Drawing.Image)
        Me.XYChart.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.None
        Me.XYChart.CausesValidation = False
        Me.XYChart.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.XYChart.DeltaCrosshairs.DeltaHorizTextBorderColor = System.Drawing.Color.Red
        Me.XYChart.DeltaCrosshairs.DeltaVertTextBorderColor = System.Drawing.Color.Red
        Me.XYChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XYChart.Location = New System.Drawing.Point(2, 33)
        Me.XYChart.LogEvent.CTRLInstName = "XYChartNETCtl1"
        Me.XYChart.LogEvent.FormName = "Form1"
        Me.XYChart.Margin = New System.Windows.Forms.Padding(2)
        Me.XYChart.Name = "XYChart"
        Me.XYChart.Size = New System.Drawing.Size(515, 727)
        Me.XYChart.TabIndex = 3
        Me.XYChart.Title.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.XYChart.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(237, Byte), Integer))
        '
        'tstMain
        '
        Me.tstMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCrosshair, Me.tsbDeltaCross, Me.tsbZoomIn, Me.tsbZoomOut, Me.tsbMove, Me.ToolStripSeparator9, Me.tsbSettings})
        Me.tstMain.Location = New System.Drawing.Point(0, 0)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(519, 31)
        Me.tstMain.TabIndex = 2
        Me.tstMain.Text = "ToolStrip1"
        '
        'tsbCrosshair
        '
        Me.tsbCrosshair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCrosshair.Image = My.Resources.Resources.Crosshair
        Me.tsbCrosshair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCrosshair.Name = "tsbCrosshair"
        Me.tsbCrosshair.Size = New System.Drawing.Size(28, 28)
        Me.tsbCrosshair.Text = "ToolStripButton6"
        Me.tsbCrosshair.ToolTipText = "Fadenkreuz"
        '
        'tsbDeltaCross
        '
        Me.tsbDeltaCross.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeltaCross.Image = My.Resources.Resources.DeltaCrosshair
        Me.tsbDeltaCross.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeltaCross.Name = "tsbDeltaCross"
        Me.tsbDeltaCross.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeltaCross.Text = "ToolStripButton1"
        '
        'tsbZoomIn
        '
        Me.tsbZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZoomIn.Image = My.Resources.Resources.ZoomIn
        Me.tsbZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbZoomIn.Name = "tsbZoomIn"
        Me.tsbZoomIn.Size = New System.Drawing.Size(28, 28)
        Me.tsbZoomIn.Text = "ToolStripButton2"
        Me.tsbZoomIn.ToolTipText = "Zoom einschalten"
        '
        'tsbZoomOut
        '
        Me.tsbZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZoomOut.Image = My.Resources.Resources.ZoomOut
        Me.tsbZoomOut.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbZoomOut.Name = "tsbZoomOut"
        Me.tsbZoomOut.Size = New System.Drawing.Size(28, 28)
        Me.tsbZoomOut.Text = "ToolStripButton1"
        Me.tsbZoomOut.ToolTipText = "Originalgröße"
        '
        'tsbMove
        '
        Me.tsbMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMove.Enabled = False
        Me.tsbMove.Image = My.Resources.Resources.Move
        Me.tsbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMove.Name = "tsbMove"
        Me.tsbMove.Size = New System.Drawing.Size(28, 28)
        Me.tsbMove.Text = "ToolStripButton1"
        Me.tsbMove.ToolTipText = "Verschieben"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSettings
        '
        Me.tsbSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSettings.Image = My.Resources.Resources.ToolStripSettings
        Me.tsbSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSettings.Name = "tsbSettings"
        Me.tsbSettings.Size = New System.Drawing.Size(28, 28)
        Me.tsbSettings.Text = "ToolStripButton1"
        Me.tsbSettings.ToolTipText = "Diagrammoptionen"
        Me.tsbSettings.Visible = False
        '
        'LastSegment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1111, 766)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LastSegment"
        Me.Text = "LastSegment"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.LastSegmentRadPageView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LastSegmentRadPageView.ResumeLayout(False)
        Me.SegmentprofilRadPageViewPage.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.StatusGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusGroupBox.ResumeLayout(False)
        Me.StatusGroupBox.PerformLayout()
        CType(Me.HinweiseTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SegmentGroupBox.ResumeLayout(False)
        Me.SegmentGroupBox.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.SegmentTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProfiltypSegment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfiltypSegmentDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentZeitCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentWegCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentGeschwindigkeitCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentStartLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentBeschleunigungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentRuckCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentBeschleunigungCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentEndeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BeschleunigungstypTableLayoutPanel.ResumeLayout(False)
        Me.BeschleunigungstypTableLayoutPanel.PerformLayout()
        CType(Me.SegmentStartGeschwindkeitHolenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BewegungsprofilRadPageViewPage.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.HinweiseBewegungGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HinweiseBewegungGroupBox.ResumeLayout(False)
        Me.HinweiseBewegungGroupBox.PerformLayout()
        CType(Me.HinweiseLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBewStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraBewegung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBewegung.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.BewegungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProfiltypBewegung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZeitBewegungCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WegBewegungCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeschwindigkeitBewegungCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungStartGeschwindigkeitHolenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungStartLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungMaximumLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungEndeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungBeschleunigungCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungBeschleunigungBeschlLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungBeschleunigungBremsenLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RuckBewegungCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStartRuck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblEndRuck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeschleunigungsregelBewegungDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungZusDauerEndgeschwLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        CType(Me.BewegungPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ZusätzlicheDatenSegmentRadPageViewPage.ResumeLayout(False)
        CType(Me.ZusatzdatenSegmentGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ZusatzdatenSegmentGroupBox.ResumeLayout(False)
        Me.ZusaetzlicheDaten1TableLayoutPanel.ResumeLayout(False)
        Me.ZusaetzlicheDaten1TableLayoutPanel.PerformLayout()
        CType(Me.lblSegConst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSegZDAnfang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSegZDEnde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBewZD.ResumeLayout(False)
        CType(Me.ZusatzdatenBewegungGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ZusatzdatenBewegungGroupBox.ResumeLayout(False)
        Me.ZusaetzlicheDaten2TableLayoutPanel.ResumeLayout(False)
        Me.ZusaetzlicheDaten2TableLayoutPanel.PerformLayout()
        CType(Me.lblPhase2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPhase1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblConst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPhase3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPhase4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PositionshinweiseRadPageViewPage.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.lblHMaxWeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHPosStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHPosMinMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHBewRichtung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZeitintervallNameTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel12.ResumeLayout(False)
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PruefenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
