Namespace UI.Getriebe.Filter
Partial Class Produktfilter
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeserieGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel17 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeserieGetriebeCheckBoxenPanel = New System.Windows.Forms.Panel()
        Me.GetriebeserieTableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel18 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeserieLabel = New Telerik.WinControls.UI.RadLabel()
        Me.KeineGetriebeButton = New Telerik.WinControls.UI.RadButton()
        Me.LadenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.SpeichernRadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel14 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel15 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ÜbersetzungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel16 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ÜbersetzungMinLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ÜbersetzungTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.ÜbersetzungMaxLabel = New Telerik.WinControls.UI.RadLabel()
        Me.VerdrehspielGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel11 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel12 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.OpenPositionsrechnerRadButton = New Telerik.WinControls.UI.RadButton()
        Me.VerdrehspielLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel13 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.VerdrehspielMinLabel = New Telerik.WinControls.UI.RadLabel()
        Me.VerdrehspielTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.VerdrehspielMaxLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AusführungAbtriebswelleGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel7 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AusführungAbtriebswelleLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel8 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel10 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.FlanschwellePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.HohlwellePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.FlanschwelleCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.HohlwelleCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.TableLayoutPanel9 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.VerzahnteAbtriebswellePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.AbtriebswellePassfederPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.GlatteAbtriebswellePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.GlatteAbtriebswelleCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.AbtriebswellePassfederCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.VerzahnteAbtriebswelleCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RadGroupBox2 = New Telerik.WinControls.UI.RadGroupBox()
        Me.DoubleBufferedTableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbgekuendigteProdukteRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.AktuelleProdukteRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.AlleProdukteRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.ProdukteRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SchutzartGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.IP69KCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.SchutzartLabel = New Telerik.WinControls.UI.RadLabel()
        Me.IP54CheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.IP65CheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.IP54PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.IP65PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.IP69KPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.GetriebetypGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.WinkelgetriebePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.GetriebetypLabel = New Telerik.WinControls.UI.RadLabel()
        Me.KoaxialgetriebePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.KoaxialgetriebeCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.WinkelgetriebeCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.TableLayoutPanel19 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.AllesAuswählenButton = New Telerik.WinControls.UI.RadButton()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ZutreffendeGetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AnzahlGetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.TelerikMetroTheme = New Telerik.WinControls.Themes.TelerikMetroTheme()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.GetriebeserieGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetriebeserieGroupBox.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.GetriebeserieGetriebeCheckBoxenPanel.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        CType(Me.GetriebeserieLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KeineGetriebeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LadenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeichernRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.ÜbersetzungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.ÜbersetzungMinLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbersetzungTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbersetzungMaxLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerdrehspielGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VerdrehspielGroupBox.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        CType(Me.OpenPositionsrechnerRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerdrehspielLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel13.SuspendLayout()
        CType(Me.VerdrehspielMinLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerdrehspielTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerdrehspielMaxLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AusführungAbtriebswelleGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AusführungAbtriebswelleGroupBox.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.AusführungAbtriebswelleLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.FlanschHohlwelleMitPassstiftborhungPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlanschwellePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HohlwellePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlanschwelleCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HohlwelleCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlanschHohlwelleMitPassstiftbohrungCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.VerzahnteAbtriebswellePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbtriebswellePassfederPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GlatteAbtriebswellePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GlatteAbtriebswelleCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbtriebswellePassfederCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerzahnteAbtriebswelleCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox2.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel1.SuspendLayout()
        CType(Me.AbgekuendigteProdukteRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AktuelleProdukteRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlleProdukteRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProdukteRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchutzartGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SchutzartGroupBox.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.IP69KCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchutzartLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IP54CheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IP65CheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IP54PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IP65PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IP69KPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebetypGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetriebetypGroupBox.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.WinkelgetriebePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebetypLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KoaxialgetriebePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KoaxialgetriebeCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinkelgetriebeCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel19.SuspendLayout()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllesAuswählenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.ZutreffendeGetriebeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnzahlGetriebeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel19, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1008, 689)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GetriebeserieGroupBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1008, 623)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'GetriebeserieGroupBox
        '
        Me.GetriebeserieGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.GetriebeserieGroupBox.Controls.Add(Me.TableLayoutPanel17)
        Me.GetriebeserieGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeserieGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.GetriebeserieGroupBox.HeaderText = ""
        Me.GetriebeserieGroupBox.Location = New System.Drawing.Point(605, 13)
        Me.GetriebeserieGroupBox.Name = "GetriebeserieGroupBox"
        Me.GetriebeserieGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.GetriebeserieGroupBox.Size = New System.Drawing.Size(390, 607)
        Me.GetriebeserieGroupBox.TabIndex = 22
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.AutoSize = True
        Me.TableLayoutPanel17.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.GetriebeserieGetriebeCheckBoxenPanel, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel18, 0, 0)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 2
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(386, 603)
        Me.TableLayoutPanel17.TabIndex = 0
        '
        'GetriebeserieGetriebeCheckBoxenPanel
        '
        Me.GetriebeserieGetriebeCheckBoxenPanel.AutoScroll = True
        Me.GetriebeserieGetriebeCheckBoxenPanel.Controls.Add(Me.GetriebeserieTableLayoutPanel)
        Me.GetriebeserieGetriebeCheckBoxenPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeserieGetriebeCheckBoxenPanel.Location = New System.Drawing.Point(10, 40)
        Me.GetriebeserieGetriebeCheckBoxenPanel.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.GetriebeserieGetriebeCheckBoxenPanel.Name = "GetriebeserieGetriebeCheckBoxenPanel"
        Me.GetriebeserieGetriebeCheckBoxenPanel.Size = New System.Drawing.Size(366, 560)
        Me.GetriebeserieGetriebeCheckBoxenPanel.TabIndex = 0
        '
        'GetriebeserieTableLayoutPanel
        '
        Me.GetriebeserieTableLayoutPanel.AutoSize = True
        Me.GetriebeserieTableLayoutPanel.ColumnCount = 2
        Me.GetriebeserieTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.GetriebeserieTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.GetriebeserieTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.GetriebeserieTableLayoutPanel.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.GetriebeserieTableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.GetriebeserieTableLayoutPanel.MinimumSize = New System.Drawing.Size(0, 500)
        Me.GetriebeserieTableLayoutPanel.Name = "GetriebeserieTableLayoutPanel"
        Me.GetriebeserieTableLayoutPanel.RowCount = 19
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263157!))
        Me.GetriebeserieTableLayoutPanel.Size = New System.Drawing.Size(366, 500)
        Me.GetriebeserieTableLayoutPanel.TabIndex = 0
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.AutoSize = True
        Me.TableLayoutPanel18.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel18.ColumnCount = 4
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel18.Controls.Add(Me.GetriebeserieLabel, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.KeineGetriebeButton, 3, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.LadenRadButton, 2, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.SpeichernRadButton, 1, 0)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(380, 31)
        Me.TableLayoutPanel18.TabIndex = 0
        '
        'GetriebeserieLabel
        '
        Me.GetriebeserieLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.GetriebeserieLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetriebeserieLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.GetriebeserieLabel.Location = New System.Drawing.Point(5, 5)
        Me.GetriebeserieLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.GetriebeserieLabel.Name = "GetriebeserieLabel"
        Me.GetriebeserieLabel.Size = New System.Drawing.Size(111, 21)
        Me.GetriebeserieLabel.TabIndex = 69
        Me.GetriebeserieLabel.Text = "Getriebeserie"
        '
        'KeineGetriebeButton
        '
        Me.KeineGetriebeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeineGetriebeButton.Image = My.Resources.Resources.checkbox_auswahl_Loeschen
        Me.KeineGetriebeButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.KeineGetriebeButton.Location = New System.Drawing.Point(353, 4)
        Me.KeineGetriebeButton.Name = "KeineGetriebeButton"
        Me.KeineGetriebeButton.Size = New System.Drawing.Size(24, 24)
        Me.KeineGetriebeButton.TabIndex = 2
        CType(Me.KeineGetriebeButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.checkbox_auswahl_Loeschen
        CType(Me.KeineGetriebeButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.KeineGetriebeButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
        CType(Me.KeineGetriebeButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.KeineGetriebeButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(16, 16)
        CType(Me.KeineGetriebeButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
        '
        'LadenRadButton
        '
        Me.LadenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LadenRadButton.Image = My.Resources.Resources.checkbox_auswahl_Favoriten
        Me.LadenRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LadenRadButton.Location = New System.Drawing.Point(323, 4)
        Me.LadenRadButton.Name = "LadenRadButton"
        Me.LadenRadButton.Size = New System.Drawing.Size(24, 24)
        Me.LadenRadButton.TabIndex = 1
        CType(Me.LadenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.checkbox_auswahl_Favoriten
        CType(Me.LadenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.LadenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
        CType(Me.LadenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.LadenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(16, 16)
        CType(Me.LadenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
        '
        'SpeichernRadButton
        '
        Me.SpeichernRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpeichernRadButton.Image = My.Resources.Resources.Favoriten_speichern
        Me.SpeichernRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.SpeichernRadButton.Location = New System.Drawing.Point(293, 4)
        Me.SpeichernRadButton.Name = "SpeichernRadButton"
        Me.SpeichernRadButton.Size = New System.Drawing.Size(24, 24)
        Me.SpeichernRadButton.TabIndex = 0
        CType(Me.SpeichernRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.Favoriten_speichern
        CType(Me.SpeichernRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.SpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
        CType(Me.SpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.SpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(16, 16)
        CType(Me.SpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.RadGroupBox1, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.VerdrehspielGroupBox, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.AusführungAbtriebswelleGroupBox, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(592, 613)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.TableLayoutPanel14)
        Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(3, 498)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.RadGroupBox1.Size = New System.Drawing.Size(586, 112)
        Me.RadGroupBox1.TabIndex = 25
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.AutoSize = True
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel15, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel16, 0, 1)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 2
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(582, 108)
        Me.TableLayoutPanel14.TabIndex = 0
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.AutoSize = True
        Me.TableLayoutPanel15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.ÜbersetzungLabel, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(582, 31)
        Me.TableLayoutPanel15.TabIndex = 0
        '
        'ÜbersetzungLabel
        '
        Me.ÜbersetzungLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÜbersetzungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ÜbersetzungLabel.Location = New System.Drawing.Point(5, 5)
        Me.ÜbersetzungLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.ÜbersetzungLabel.Name = "ÜbersetzungLabel"
        Me.ÜbersetzungLabel.Size = New System.Drawing.Size(107, 21)
        Me.ÜbersetzungLabel.TabIndex = 72
        Me.ÜbersetzungLabel.Text = "Übersetzung"
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.AutoSize = True
        Me.TableLayoutPanel16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.ÜbersetzungMinLabel, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.ÜbersetzungTrackBar, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.ÜbersetzungMaxLabel, 1, 1)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(0, 31)
        Me.TableLayoutPanel16.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(582, 77)
        Me.TableLayoutPanel16.TabIndex = 1
        '
        'ÜbersetzungMinLabel
        '
        Me.ÜbersetzungMinLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÜbersetzungMinLabel.Location = New System.Drawing.Point(40, 53)
        Me.ÜbersetzungMinLabel.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me.ÜbersetzungMinLabel.Name = "ÜbersetzungMinLabel"
        Me.ÜbersetzungMinLabel.Size = New System.Drawing.Size(14, 19)
        Me.ÜbersetzungMinLabel.TabIndex = 20
        Me.ÜbersetzungMinLabel.Text = "3"
        '
        'ÜbersetzungTrackBar
        '
        Me.ÜbersetzungTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TableLayoutPanel16.SetColumnSpan(Me.ÜbersetzungTrackBar, 2)
        Me.ÜbersetzungTrackBar.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÜbersetzungTrackBar.LargeTickFrequency = 100
        Me.ÜbersetzungTrackBar.Location = New System.Drawing.Point(40, 12)
        Me.ÜbersetzungTrackBar.Maximum = 512.0!
        Me.ÜbersetzungTrackBar.Minimum = CType(3, Single)
        Me.ÜbersetzungTrackBar.MinimumSize = New System.Drawing.Size(0, 35)
        Me.ÜbersetzungTrackBar.Name = "ÜbersetzungTrackBar"
        Me.ÜbersetzungTrackBar.Size = New System.Drawing.Size(502, 35)
        Me.ÜbersetzungTrackBar.SmallTickFrequency = 10
        Me.ÜbersetzungTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.ÜbersetzungTrackBar.TabIndex = 0
        Me.ÜbersetzungTrackBar.ThemeName = "TelerikMetro"
        Me.ÜbersetzungTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.BottomRight
        Me.ÜbersetzungTrackBar.TrackBarMode = Telerik.WinControls.UI.TrackBarRangeMode.Range
        Me.ÜbersetzungTrackBar.Value = CType(3, Single)
        '
        'ÜbersetzungMaxLabel
        '
        Me.ÜbersetzungMaxLabel.AutoSize = False
        Me.ÜbersetzungMaxLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ÜbersetzungMaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÜbersetzungMaxLabel.Location = New System.Drawing.Point(294, 53)
        Me.ÜbersetzungMaxLabel.Margin = New System.Windows.Forms.Padding(3, 3, 40, 3)
        Me.ÜbersetzungMaxLabel.Name = "ÜbersetzungMaxLabel"
        Me.ÜbersetzungMaxLabel.Size = New System.Drawing.Size(248, 21)
        Me.ÜbersetzungMaxLabel.TabIndex = 21
        Me.ÜbersetzungMaxLabel.Text = "512"
        Me.ÜbersetzungMaxLabel.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        '
        'VerdrehspielGroupBox
        '
        Me.VerdrehspielGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.VerdrehspielGroupBox.Controls.Add(Me.TableLayoutPanel11)
        Me.VerdrehspielGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VerdrehspielGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.VerdrehspielGroupBox.HeaderText = ""
        Me.VerdrehspielGroupBox.Location = New System.Drawing.Point(3, 380)
        Me.VerdrehspielGroupBox.Name = "VerdrehspielGroupBox"
        Me.VerdrehspielGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.VerdrehspielGroupBox.Size = New System.Drawing.Size(586, 112)
        Me.VerdrehspielGroupBox.TabIndex = 24
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.AutoSize = True
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel12, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel13, 0, 1)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(582, 108)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.AutoSize = True
        Me.TableLayoutPanel12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.OpenPositionsrechnerRadButton, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.VerdrehspielLabel, 0, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel12.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 1
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(582, 31)
        Me.TableLayoutPanel12.TabIndex = 0
        '
        'OpenPositionsrechnerRadButton
        '
        Me.OpenPositionsrechnerRadButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OpenPositionsrechnerRadButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.OpenPositionsrechnerRadButton.Image = My.Resources.Res_Ribbon.Tools_Positioniergenauigkeit
        Me.OpenPositionsrechnerRadButton.Location = New System.Drawing.Point(554, 3)
        Me.OpenPositionsrechnerRadButton.Name = "OpenPositionsrechnerRadButton"
        Me.OpenPositionsrechnerRadButton.Size = New System.Drawing.Size(25, 24)
        Me.OpenPositionsrechnerRadButton.TabIndex = 71
        CType(Me.OpenPositionsrechnerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Tools_Positioniergenauigkeit
        CType(Me.OpenPositionsrechnerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        CType(Me.OpenPositionsrechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.OpenPositionsrechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.OpenPositionsrechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(22, 22)
        CType(Me.OpenPositionsrechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(22, 22)
        '
        'VerdrehspielLabel
        '
        Me.VerdrehspielLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerdrehspielLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.VerdrehspielLabel.Location = New System.Drawing.Point(5, 5)
        Me.VerdrehspielLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.VerdrehspielLabel.Name = "VerdrehspielLabel"
        Me.VerdrehspielLabel.Size = New System.Drawing.Size(106, 21)
        Me.VerdrehspielLabel.TabIndex = 70
        Me.VerdrehspielLabel.Text = "Verdrehspiel"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.AutoSize = True
        Me.TableLayoutPanel13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.VerdrehspielMinLabel, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.VerdrehspielTrackBar, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.VerdrehspielMaxLabel, 1, 1)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(0, 31)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(582, 77)
        Me.TableLayoutPanel13.TabIndex = 1
        '
        'VerdrehspielMinLabel
        '
        Me.VerdrehspielMinLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerdrehspielMinLabel.Location = New System.Drawing.Point(40, 53)
        Me.VerdrehspielMinLabel.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me.VerdrehspielMinLabel.Name = "VerdrehspielMinLabel"
        Me.VerdrehspielMinLabel.Size = New System.Drawing.Size(14, 19)
        Me.VerdrehspielMinLabel.TabIndex = 15
        Me.VerdrehspielMinLabel.Text = "1"
        Me.VerdrehspielMinLabel.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'VerdrehspielTrackBar
        '
        Me.VerdrehspielTrackBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TableLayoutPanel13.SetColumnSpan(Me.VerdrehspielTrackBar, 2)
        Me.VerdrehspielTrackBar.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerdrehspielTrackBar.Location = New System.Drawing.Point(40, 7)
        Me.VerdrehspielTrackBar.Maximum = 28.0!
        Me.VerdrehspielTrackBar.Minimum = CType(1, Single)
        Me.VerdrehspielTrackBar.MinimumSize = New System.Drawing.Size(0, 40)
        Me.VerdrehspielTrackBar.Name = "VerdrehspielTrackBar"
        Me.VerdrehspielTrackBar.Size = New System.Drawing.Size(502, 40)
        Me.VerdrehspielTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.VerdrehspielTrackBar.TabIndex = 0
        Me.VerdrehspielTrackBar.ThemeName = "TelerikMetro"
        Me.VerdrehspielTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.BottomRight
        Me.VerdrehspielTrackBar.TrackBarMode = Telerik.WinControls.UI.TrackBarRangeMode.Range
        Me.VerdrehspielTrackBar.Value = CType(1, Single)
        '
        'VerdrehspielMaxLabel
        '
        Me.VerdrehspielMaxLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerdrehspielMaxLabel.AutoSize = False
        Me.VerdrehspielMaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerdrehspielMaxLabel.Location = New System.Drawing.Point(508, 53)
        Me.VerdrehspielMaxLabel.Margin = New System.Windows.Forms.Padding(3, 3, 40, 3)
        Me.VerdrehspielMaxLabel.Name = "VerdrehspielMaxLabel"
        Me.VerdrehspielMaxLabel.Size = New System.Drawing.Size(34, 21)
        Me.VerdrehspielMaxLabel.TabIndex = 17
        Me.VerdrehspielMaxLabel.Text = "28"
        Me.VerdrehspielMaxLabel.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        '
        'AusführungAbtriebswelleGroupBox
        '
        Me.AusführungAbtriebswelleGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.AusführungAbtriebswelleGroupBox.Controls.Add(Me.TableLayoutPanel7)
        Me.AusführungAbtriebswelleGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AusführungAbtriebswelleGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.AusführungAbtriebswelleGroupBox.HeaderText = ""
        Me.AusführungAbtriebswelleGroupBox.Location = New System.Drawing.Point(3, 160)
        Me.AusführungAbtriebswelleGroupBox.Name = "AusführungAbtriebswelleGroupBox"
        Me.AusführungAbtriebswelleGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.AusführungAbtriebswelleGroupBox.Size = New System.Drawing.Size(586, 214)
        Me.AusführungAbtriebswelleGroupBox.TabIndex = 23
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.AusführungAbtriebswelleLabel, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(582, 210)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'AusführungAbtriebswelleLabel
        '
        Me.AusführungAbtriebswelleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AusführungAbtriebswelleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AusführungAbtriebswelleLabel.Location = New System.Drawing.Point(5, 5)
        Me.AusführungAbtriebswelleLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.AusführungAbtriebswelleLabel.Name = "AusführungAbtriebswelleLabel"
        Me.AusführungAbtriebswelleLabel.Size = New System.Drawing.Size(209, 21)
        Me.AusführungAbtriebswelleLabel.TabIndex = 69
        Me.AusführungAbtriebswelleLabel.Text = "Ausführung Abtriebswelle"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel10, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 31)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(582, 179)
        Me.TableLayoutPanel8.TabIndex = 70
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.FlanschHohlwelleMitPassstiftborhungPictureBox, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.FlanschwellePictureBox, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.HohlwellePictureBox, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.FlanschwelleCheckBox, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.HohlwelleCheckBox, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.FlanschHohlwelleMitPassstiftbohrungCheckBox, 1, 2)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(291, 0)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 3
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(291, 179)
        Me.TableLayoutPanel10.TabIndex = 1
        '
        'FlanschHohlwelleMitPassstiftborhungPictureBox
        '
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.DefaultImage = Nothing
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.DefaultSvgImageXml = ""
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.DefaultText = Nothing
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.Image = My.Resources.Res_Produktfilter.OP_AbW_FlanschHohlwelle_Passstiftbohrung
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.Location = New System.Drawing.Point(30, 124)
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.Margin = New System.Windows.Forms.Padding(30, 5, 20, 5)
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.Name = "FlanschHohlwelleMitPassstiftborhungPictureBox"
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.Size = New System.Drawing.Size(48, 48)
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.TabIndex = 75
        Me.FlanschHohlwelleMitPassstiftborhungPictureBox.TabStop = False
        '
        'FlanschwellePictureBox
        '
        Me.FlanschwellePictureBox.DefaultImage = Nothing
        Me.FlanschwellePictureBox.DefaultSvgImageXml = ""
        Me.FlanschwellePictureBox.DefaultText = Nothing
        Me.FlanschwellePictureBox.Image = My.Resources.Res_Produktfilter.OP_AbW_Flanschwelle
        Me.FlanschwellePictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.FlanschwellePictureBox.Location = New System.Drawing.Point(30, 5)
        Me.FlanschwellePictureBox.Margin = New System.Windows.Forms.Padding(30, 5, 20, 5)
        Me.FlanschwellePictureBox.Name = "FlanschwellePictureBox"
        Me.FlanschwellePictureBox.Size = New System.Drawing.Size(48, 48)
        Me.FlanschwellePictureBox.TabIndex = 69
        Me.FlanschwellePictureBox.TabStop = False
        '
        'HohlwellePictureBox
        '
        Me.HohlwellePictureBox.DefaultImage = Nothing
        Me.HohlwellePictureBox.DefaultSvgImageXml = ""
        Me.HohlwellePictureBox.DefaultText = Nothing
        Me.HohlwellePictureBox.Image = My.Resources.Res_Produktfilter.OP_AbW_Hohlwelle
        Me.HohlwellePictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.HohlwellePictureBox.Location = New System.Drawing.Point(30, 64)
        Me.HohlwellePictureBox.Margin = New System.Windows.Forms.Padding(30, 5, 20, 5)
        Me.HohlwellePictureBox.Name = "HohlwellePictureBox"
        Me.HohlwellePictureBox.Size = New System.Drawing.Size(48, 48)
        Me.HohlwellePictureBox.TabIndex = 71
        Me.HohlwellePictureBox.TabStop = False
        '
        'FlanschwelleCheckBox
        '
        Me.FlanschwelleCheckBox.AutoSize = False
        Me.FlanschwelleCheckBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlanschwelleCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlanschwelleCheckBox.Location = New System.Drawing.Point(101, 3)
        Me.FlanschwelleCheckBox.Name = "FlanschwelleCheckBox"
        Me.FlanschwelleCheckBox.Size = New System.Drawing.Size(187, 53)
        Me.FlanschwelleCheckBox.TabIndex = 0
        Me.FlanschwelleCheckBox.Text = "Flanschwelle"
        '
        'HohlwelleCheckBox
        '
        Me.HohlwelleCheckBox.AutoSize = False
        Me.HohlwelleCheckBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HohlwelleCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HohlwelleCheckBox.Location = New System.Drawing.Point(101, 62)
        Me.HohlwelleCheckBox.Name = "HohlwelleCheckBox"
        Me.HohlwelleCheckBox.Size = New System.Drawing.Size(187, 53)
        Me.HohlwelleCheckBox.TabIndex = 1
        Me.HohlwelleCheckBox.Text = "Hohlwelle"
        '
        'FlanschHohlwelleMitPassstiftbohrungCheckBox
        '
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.AutoSize = False
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.Location = New System.Drawing.Point(101, 121)
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.MaximumSize = New System.Drawing.Size(210, 0)
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.Name = "FlanschHohlwelleMitPassstiftbohrungCheckBox"
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.Size = New System.Drawing.Size(187, 55)
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.TabIndex = 2
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.Text = "Flansch-Hohlwelle mit Passstiftbohrung"
        Me.FlanschHohlwelleMitPassstiftbohrungCheckBox.TextWrap = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.VerzahnteAbtriebswellePictureBox, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.AbtriebswellePassfederPictureBox, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.GlatteAbtriebswellePictureBox, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.GlatteAbtriebswelleCheckBox, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.AbtriebswellePassfederCheckBox, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.VerzahnteAbtriebswelleCheckBox, 1, 2)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 3
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(291, 179)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'VerzahnteAbtriebswellePictureBox
        '
        Me.VerzahnteAbtriebswellePictureBox.DefaultImage = Nothing
        Me.VerzahnteAbtriebswellePictureBox.DefaultSvgImageXml = ""
        Me.VerzahnteAbtriebswellePictureBox.DefaultText = Nothing
        Me.VerzahnteAbtriebswellePictureBox.Image = My.Resources.Res_Produktfilter.OP_AbW_VerzahnteAbtriebswelle
        Me.VerzahnteAbtriebswellePictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.VerzahnteAbtriebswellePictureBox.Location = New System.Drawing.Point(30, 124)
        Me.VerzahnteAbtriebswellePictureBox.Margin = New System.Windows.Forms.Padding(30, 5, 20, 5)
        Me.VerzahnteAbtriebswellePictureBox.Name = "VerzahnteAbtriebswellePictureBox"
        Me.VerzahnteAbtriebswellePictureBox.Size = New System.Drawing.Size(48, 48)
        Me.VerzahnteAbtriebswellePictureBox.TabIndex = 73
        Me.VerzahnteAbtriebswellePictureBox.TabStop = False
        '
        'AbtriebswellePassfederPictureBox
        '
        Me.AbtriebswellePassfederPictureBox.DefaultImage = Nothing
        Me.AbtriebswellePassfederPictureBox.DefaultSvgImageXml = ""
        Me.AbtriebswellePassfederPictureBox.DefaultText = Nothing
        Me.AbtriebswellePassfederPictureBox.Image = My.Resources.Res_Produktfilter.OP_AbW_AbtriebswellePassfeder
        Me.AbtriebswellePassfederPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.AbtriebswellePassfederPictureBox.Location = New System.Drawing.Point(30, 64)
        Me.AbtriebswellePassfederPictureBox.Margin = New System.Windows.Forms.Padding(30, 5, 20, 5)
        Me.AbtriebswellePassfederPictureBox.Name = "AbtriebswellePassfederPictureBox"
        Me.AbtriebswellePassfederPictureBox.Size = New System.Drawing.Size(48, 48)
        Me.AbtriebswellePassfederPictureBox.TabIndex = 67
        Me.AbtriebswellePassfederPictureBox.TabStop = False
        '
        'GlatteAbtriebswellePictureBox
        '
        Me.GlatteAbtriebswellePictureBox.DefaultImage = Nothing
        Me.GlatteAbtriebswellePictureBox.DefaultSvgImageXml = ""
        Me.GlatteAbtriebswellePictureBox.DefaultText = Nothing
        Me.GlatteAbtriebswellePictureBox.Image = My.Resources.Res_Produktfilter.OP_AbW_GlatteAbtriebswelle
        Me.GlatteAbtriebswellePictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.GlatteAbtriebswellePictureBox.Location = New System.Drawing.Point(30, 5)
        Me.GlatteAbtriebswellePictureBox.Margin = New System.Windows.Forms.Padding(30, 5, 20, 5)
        Me.GlatteAbtriebswellePictureBox.Name = "GlatteAbtriebswellePictureBox"
        Me.GlatteAbtriebswellePictureBox.Size = New System.Drawing.Size(48, 48)
        Me.GlatteAbtriebswellePictureBox.TabIndex = 65
        Me.GlatteAbtriebswellePictureBox.TabStop = False
        '
        'GlatteAbtriebswelleCheckBox
        '
        Me.GlatteAbtriebswelleCheckBox.AutoSize = False
        Me.GlatteAbtriebswelleCheckBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GlatteAbtriebswelleCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GlatteAbtriebswelleCheckBox.Location = New System.Drawing.Point(101, 3)
        Me.GlatteAbtriebswelleCheckBox.Name = "GlatteAbtriebswelleCheckBox"
        Me.GlatteAbtriebswelleCheckBox.Size = New System.Drawing.Size(187, 53)
        Me.GlatteAbtriebswelleCheckBox.TabIndex = 0
        Me.GlatteAbtriebswelleCheckBox.Text = "Glatte Abtriebswelle"
        Me.GlatteAbtriebswelleCheckBox.TextWrap = True
        '
        'AbtriebswellePassfederCheckBox
        '
        Me.AbtriebswellePassfederCheckBox.AutoSize = False
        Me.AbtriebswellePassfederCheckBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AbtriebswellePassfederCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbtriebswellePassfederCheckBox.Location = New System.Drawing.Point(101, 62)
        Me.AbtriebswellePassfederCheckBox.Name = "AbtriebswellePassfederCheckBox"
        Me.AbtriebswellePassfederCheckBox.Size = New System.Drawing.Size(187, 53)
        Me.AbtriebswellePassfederCheckBox.TabIndex = 1
        Me.AbtriebswellePassfederCheckBox.Text = "Abtriebswelle mit Passfeder"
        Me.AbtriebswellePassfederCheckBox.TextWrap = True
        '
        'VerzahnteAbtriebswelleCheckBox
        '
        Me.VerzahnteAbtriebswelleCheckBox.AutoSize = False
        Me.VerzahnteAbtriebswelleCheckBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VerzahnteAbtriebswelleCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerzahnteAbtriebswelleCheckBox.Location = New System.Drawing.Point(101, 121)
        Me.VerzahnteAbtriebswelleCheckBox.MaximumSize = New System.Drawing.Size(210, 0)
        Me.VerzahnteAbtriebswelleCheckBox.Name = "VerzahnteAbtriebswelleCheckBox"
        Me.VerzahnteAbtriebswelleCheckBox.Size = New System.Drawing.Size(187, 55)
        Me.VerzahnteAbtriebswelleCheckBox.TabIndex = 2
        Me.VerzahnteAbtriebswelleCheckBox.Text = "Verzahnte Abtriebswelle (DIN 5480)"
        Me.VerzahnteAbtriebswelleCheckBox.TextWrap = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.57224!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.54054!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.91216!))
        Me.TableLayoutPanel4.Controls.Add(Me.RadGroupBox2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.SchutzartGroupBox, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GetriebetypGroupBox, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(592, 157)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'RadGroupBox2
        '
        Me.RadGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox2.Controls.Add(Me.DoubleBufferedTableLayoutPanel1)
        Me.RadGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox2.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.RadGroupBox2.HeaderText = ""
        Me.RadGroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.RadGroupBox2.Name = "RadGroupBox2"
        Me.RadGroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.RadGroupBox2.Size = New System.Drawing.Size(163, 151)
        Me.RadGroupBox2.TabIndex = 18
        '
        'DoubleBufferedTableLayoutPanel1
        '
        Me.DoubleBufferedTableLayoutPanel1.ColumnCount = 1
        Me.DoubleBufferedTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.AbgekuendigteProdukteRadioButton, 0, 3)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.AktuelleProdukteRadioButton, 0, 2)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.AlleProdukteRadioButton, 0, 1)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.ProdukteRadLabel, 0, 0)
        Me.DoubleBufferedTableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedTableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.DoubleBufferedTableLayoutPanel1.Name = "DoubleBufferedTableLayoutPanel1"
        Me.DoubleBufferedTableLayoutPanel1.RowCount = 4
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.DoubleBufferedTableLayoutPanel1.Size = New System.Drawing.Size(159, 147)
        Me.DoubleBufferedTableLayoutPanel1.TabIndex = 0
        '
        'AbgekuendigteProdukteRadioButton
        '
        Me.AbgekuendigteProdukteRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AbgekuendigteProdukteRadioButton.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.AbgekuendigteProdukteRadioButton.Location = New System.Drawing.Point(10, 116)
        Me.AbgekuendigteProdukteRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.AbgekuendigteProdukteRadioButton.Name = "AbgekuendigteProdukteRadioButton"
        Me.AbgekuendigteProdukteRadioButton.Size = New System.Drawing.Size(118, 24)
        Me.AbgekuendigteProdukteRadioButton.TabIndex = 79
        Me.AbgekuendigteProdukteRadioButton.TabStop = False
        Me.AbgekuendigteProdukteRadioButton.Text = "Abgekündigte"
        '
        'AktuelleProdukteRadioButton
        '
        Me.AktuelleProdukteRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AktuelleProdukteRadioButton.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.AktuelleProdukteRadioButton.Location = New System.Drawing.Point(10, 78)
        Me.AktuelleProdukteRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.AktuelleProdukteRadioButton.Name = "AktuelleProdukteRadioButton"
        Me.AktuelleProdukteRadioButton.Size = New System.Drawing.Size(77, 24)
        Me.AktuelleProdukteRadioButton.TabIndex = 78
        Me.AktuelleProdukteRadioButton.TabStop = False
        Me.AktuelleProdukteRadioButton.Text = "Aktuelle"
        '
        'AlleProdukteRadioButton
        '
        Me.AlleProdukteRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AlleProdukteRadioButton.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.AlleProdukteRadioButton.Location = New System.Drawing.Point(10, 41)
        Me.AlleProdukteRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.AlleProdukteRadioButton.Name = "AlleProdukteRadioButton"
        Me.AlleProdukteRadioButton.Size = New System.Drawing.Size(47, 24)
        Me.AlleProdukteRadioButton.TabIndex = 77
        Me.AlleProdukteRadioButton.TabStop = False
        Me.AlleProdukteRadioButton.Text = "Alle"
        '
        'ProdukteRadLabel
        '
        Me.ProdukteRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DoubleBufferedTableLayoutPanel1.SetColumnSpan(Me.ProdukteRadLabel, 2)
        Me.ProdukteRadLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProdukteRadLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ProdukteRadLabel.Location = New System.Drawing.Point(5, 5)
        Me.ProdukteRadLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.ProdukteRadLabel.Name = "ProdukteRadLabel"
        Me.ProdukteRadLabel.Size = New System.Drawing.Size(79, 25)
        Me.ProdukteRadLabel.TabIndex = 76
        Me.ProdukteRadLabel.Text = "Produkte"
        '
        'SchutzartGroupBox
        '
        Me.SchutzartGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.SchutzartGroupBox.Controls.Add(Me.TableLayoutPanel6)
        Me.SchutzartGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchutzartGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.SchutzartGroupBox.HeaderText = ""
        Me.SchutzartGroupBox.Location = New System.Drawing.Point(411, 3)
        Me.SchutzartGroupBox.Name = "SchutzartGroupBox"
        Me.SchutzartGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.SchutzartGroupBox.Size = New System.Drawing.Size(178, 151)
        Me.SchutzartGroupBox.TabIndex = 17
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.IP69KCheckBox, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.SchutzartLabel, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.IP54CheckBox, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.IP65CheckBox, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.IP54PictureBox, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.IP65PictureBox, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.IP69KPictureBox, 1, 3)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(174, 147)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'IP69KCheckBox
        '
        Me.IP69KCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.IP69KCheckBox.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IP69KCheckBox.Location = New System.Drawing.Point(16, 119)
        Me.IP69KCheckBox.Name = "IP69KCheckBox"
        Me.IP69KCheckBox.Size = New System.Drawing.Size(15, 15)
        Me.IP69KCheckBox.TabIndex = 2
        '
        'SchutzartLabel
        '
        Me.TableLayoutPanel6.SetColumnSpan(Me.SchutzartLabel, 2)
        Me.SchutzartLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchutzartLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.SchutzartLabel.Location = New System.Drawing.Point(5, 5)
        Me.SchutzartLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.SchutzartLabel.Name = "SchutzartLabel"
        Me.SchutzartLabel.Size = New System.Drawing.Size(82, 21)
        Me.SchutzartLabel.TabIndex = 69
        Me.SchutzartLabel.Text = "Schutzart"
        '
        'IP54CheckBox
        '
        Me.IP54CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.IP54CheckBox.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IP54CheckBox.Location = New System.Drawing.Point(16, 42)
        Me.IP54CheckBox.Name = "IP54CheckBox"
        Me.IP54CheckBox.Size = New System.Drawing.Size(15, 15)
        Me.IP54CheckBox.TabIndex = 0
        '
        'IP65CheckBox
        '
        Me.IP65CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.IP65CheckBox.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IP65CheckBox.Location = New System.Drawing.Point(16, 80)
        Me.IP65CheckBox.Name = "IP65CheckBox"
        Me.IP65CheckBox.Size = New System.Drawing.Size(15, 15)
        Me.IP65CheckBox.TabIndex = 1
        '
        'IP54PictureBox
        '
        Me.IP54PictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.IP54PictureBox.DefaultImage = Nothing
        Me.IP54PictureBox.DefaultSvgImageXml = ""
        Me.IP54PictureBox.DefaultText = Nothing
        Me.IP54PictureBox.Image = My.Resources.Res_Produktfilter.Schutzart_IP54
        Me.IP54PictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.IP54PictureBox.Location = New System.Drawing.Point(37, 37)
        Me.IP54PictureBox.Name = "IP54PictureBox"
        Me.IP54PictureBox.Size = New System.Drawing.Size(60, 25)
        Me.IP54PictureBox.TabIndex = 73
        Me.IP54PictureBox.TabStop = False
        '
        'IP65PictureBox
        '
        Me.IP65PictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.IP65PictureBox.DefaultImage = Nothing
        Me.IP65PictureBox.DefaultSvgImageXml = ""
        Me.IP65PictureBox.DefaultText = Nothing
        Me.IP65PictureBox.Image = My.Resources.Res_Produktfilter.Schutzart_IP65
        Me.IP65PictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.IP65PictureBox.Location = New System.Drawing.Point(37, 75)
        Me.IP65PictureBox.Name = "IP65PictureBox"
        Me.IP65PictureBox.Size = New System.Drawing.Size(60, 25)
        Me.IP65PictureBox.TabIndex = 74
        Me.IP65PictureBox.TabStop = False
        '
        'IP69KPictureBox
        '
        Me.IP69KPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.IP69KPictureBox.DefaultImage = Nothing
        Me.IP69KPictureBox.DefaultSvgImageXml = ""
        Me.IP69KPictureBox.DefaultText = Nothing
        Me.IP69KPictureBox.Image = My.Resources.Res_Produktfilter.Schutzart_IP69K
        Me.IP69KPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.IP69KPictureBox.Location = New System.Drawing.Point(37, 114)
        Me.IP69KPictureBox.Name = "IP69KPictureBox"
        Me.IP69KPictureBox.Size = New System.Drawing.Size(60, 25)
        Me.IP69KPictureBox.TabIndex = 75
        Me.IP69KPictureBox.TabStop = False
        '
        'GetriebetypGroupBox
        '
        Me.GetriebetypGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.GetriebetypGroupBox.Controls.Add(Me.TableLayoutPanel5)
        Me.GetriebetypGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebetypGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.GetriebetypGroupBox.HeaderText = ""
        Me.GetriebetypGroupBox.Location = New System.Drawing.Point(172, 3)
        Me.GetriebetypGroupBox.Name = "GetriebetypGroupBox"
        Me.GetriebetypGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.GetriebetypGroupBox.Size = New System.Drawing.Size(233, 151)
        Me.GetriebetypGroupBox.TabIndex = 16
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.WinkelgetriebePictureBox, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.GetriebetypLabel, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.KoaxialgetriebePictureBox, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.KoaxialgetriebeCheckBox, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.WinkelgetriebeCheckBox, 1, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(229, 147)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'WinkelgetriebePictureBox
        '
        Me.WinkelgetriebePictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WinkelgetriebePictureBox.DefaultImage = Nothing
        Me.WinkelgetriebePictureBox.DefaultSvgImageXml = ""
        Me.WinkelgetriebePictureBox.DefaultText = Nothing
        Me.WinkelgetriebePictureBox.Image = My.Resources.Res_Produktfilter.Typ_Winkelgetriebe
        Me.WinkelgetriebePictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.WinkelgetriebePictureBox.Location = New System.Drawing.Point(30, 94)
        Me.WinkelgetriebePictureBox.Margin = New System.Windows.Forms.Padding(30, 5, 20, 5)
        Me.WinkelgetriebePictureBox.Name = "WinkelgetriebePictureBox"
        Me.WinkelgetriebePictureBox.Size = New System.Drawing.Size(48, 48)
        Me.WinkelgetriebePictureBox.TabIndex = 70
        Me.WinkelgetriebePictureBox.TabStop = False
        '
        'GetriebetypLabel
        '
        Me.GetriebetypLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel5.SetColumnSpan(Me.GetriebetypLabel, 2)
        Me.GetriebetypLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetriebetypLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.GetriebetypLabel.Location = New System.Drawing.Point(5, 5)
        Me.GetriebetypLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.GetriebetypLabel.Name = "GetriebetypLabel"
        Me.GetriebetypLabel.Size = New System.Drawing.Size(100, 21)
        Me.GetriebetypLabel.TabIndex = 68
        Me.GetriebetypLabel.Text = "Getriebetyp"
        '
        'KoaxialgetriebePictureBox
        '
        Me.KoaxialgetriebePictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.KoaxialgetriebePictureBox.DefaultImage = Nothing
        Me.KoaxialgetriebePictureBox.DefaultSvgImageXml = ""
        Me.KoaxialgetriebePictureBox.DefaultText = Nothing
        Me.KoaxialgetriebePictureBox.Image = My.Resources.Res_Produktfilter.Typ_Koaxialgetriebe
        Me.KoaxialgetriebePictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.KoaxialgetriebePictureBox.Location = New System.Drawing.Point(30, 36)
        Me.KoaxialgetriebePictureBox.Margin = New System.Windows.Forms.Padding(30, 5, 20, 5)
        Me.KoaxialgetriebePictureBox.Name = "KoaxialgetriebePictureBox"
        Me.KoaxialgetriebePictureBox.Size = New System.Drawing.Size(48, 48)
        Me.KoaxialgetriebePictureBox.TabIndex = 69
        Me.KoaxialgetriebePictureBox.TabStop = False
        '
        'KoaxialgetriebeCheckBox
        '
        Me.KoaxialgetriebeCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.KoaxialgetriebeCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KoaxialgetriebeCheckBox.Location = New System.Drawing.Point(101, 48)
        Me.KoaxialgetriebeCheckBox.Name = "KoaxialgetriebeCheckBox"
        Me.KoaxialgetriebeCheckBox.Size = New System.Drawing.Size(127, 24)
        Me.KoaxialgetriebeCheckBox.TabIndex = 0
        Me.KoaxialgetriebeCheckBox.Text = "Koaxialgetriebe"
        '
        'WinkelgetriebeCheckBox
        '
        Me.WinkelgetriebeCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WinkelgetriebeCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinkelgetriebeCheckBox.Location = New System.Drawing.Point(101, 106)
        Me.WinkelgetriebeCheckBox.Name = "WinkelgetriebeCheckBox"
        Me.WinkelgetriebeCheckBox.Size = New System.Drawing.Size(125, 24)
        Me.WinkelgetriebeCheckBox.TabIndex = 1
        Me.WinkelgetriebeCheckBox.Text = "Winkelgetriebe"
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.AutoSize = True
        Me.TableLayoutPanel19.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel19.ColumnCount = 4
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.ÜbernehmenButton, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.AllesAuswählenButton, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.FlowLayoutPanel2, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.AbbrechenButton, 3, 0)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(3, 626)
        Me.TableLayoutPanel19.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(995, 60)
        Me.TableLayoutPanel19.TabIndex = 1
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ÜbernehmenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(728, 13)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(129, 33)
        Me.ÜbernehmenButton.TabIndex = 1
        Me.ÜbernehmenButton.Text = "Abbrechen"
        '
        'AllesAuswählenButton
        '
        Me.AllesAuswählenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AllesAuswählenButton.Location = New System.Drawing.Point(576, 13)
        Me.AllesAuswählenButton.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.AllesAuswählenButton.Name = "AllesAuswählenButton"
        Me.AllesAuswählenButton.Size = New System.Drawing.Size(129, 33)
        Me.AllesAuswählenButton.TabIndex = 0
        Me.AllesAuswählenButton.Text = "Übernehmen"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.ZutreffendeGetriebeLabel)
        Me.FlowLayoutPanel2.Controls.Add(Me.AnzahlGetriebeLabel)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 16)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(205, 27)
        Me.FlowLayoutPanel2.TabIndex = 0
        '
        'ZutreffendeGetriebeLabel
        '
        Me.ZutreffendeGetriebeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ZutreffendeGetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZutreffendeGetriebeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ZutreffendeGetriebeLabel.Location = New System.Drawing.Point(3, 3)
        Me.ZutreffendeGetriebeLabel.Name = "ZutreffendeGetriebeLabel"
        Me.ZutreffendeGetriebeLabel.Size = New System.Drawing.Size(174, 21)
        Me.ZutreffendeGetriebeLabel.TabIndex = 71
        Me.ZutreffendeGetriebeLabel.Text = "Zutreffende Getriebe:"
        '
        'AnzahlGetriebeLabel
        '
        Me.AnzahlGetriebeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AnzahlGetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.AnzahlGetriebeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AnzahlGetriebeLabel.Location = New System.Drawing.Point(183, 3)
        Me.AnzahlGetriebeLabel.Name = "AnzahlGetriebeLabel"
        Me.AnzahlGetriebeLabel.Size = New System.Drawing.Size(19, 21)
        Me.AnzahlGetriebeLabel.TabIndex = 72
        Me.AnzahlGetriebeLabel.Text = "0"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenButton.Location = New System.Drawing.Point(863, 13)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
        Me.AbbrechenButton.TabIndex = 2
        Me.AbbrechenButton.Text = "Alles auswählen"
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 30000
        Me.ToolTip.BackColor = System.Drawing.Color.White
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        '
        'Produktfilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 689)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Produktfilter"
        Me.Text = "Produktfilter"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.GetriebeserieGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetriebeserieGroupBox.ResumeLayout(False)
        Me.GetriebeserieGroupBox.PerformLayout()
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.GetriebeserieGetriebeCheckBoxenPanel.ResumeLayout(False)
        Me.GetriebeserieGetriebeCheckBoxenPanel.PerformLayout()
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        CType(Me.GetriebeserieLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KeineGetriebeButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LadenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeichernRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        CType(Me.ÜbersetzungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        CType(Me.ÜbersetzungMinLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbersetzungTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbersetzungMaxLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerdrehspielGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VerdrehspielGroupBox.ResumeLayout(False)
        Me.VerdrehspielGroupBox.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        CType(Me.OpenPositionsrechnerRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerdrehspielLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        CType(Me.VerdrehspielMinLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerdrehspielTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerdrehspielMaxLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AusführungAbtriebswelleGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AusführungAbtriebswelleGroupBox.ResumeLayout(False)
        Me.AusführungAbtriebswelleGroupBox.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.AusführungAbtriebswelleLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        CType(Me.FlanschHohlwelleMitPassstiftborhungPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlanschwellePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HohlwellePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlanschwelleCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HohlwelleCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlanschHohlwelleMitPassstiftbohrungCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        CType(Me.VerzahnteAbtriebswellePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbtriebswellePassfederPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GlatteAbtriebswellePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GlatteAbtriebswelleCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbtriebswellePassfederCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerzahnteAbtriebswelleCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox2.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel1.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel1.PerformLayout()
        CType(Me.AbgekuendigteProdukteRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AktuelleProdukteRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlleProdukteRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProdukteRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchutzartGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SchutzartGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.IP69KCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchutzartLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IP54CheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IP65CheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IP54PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IP65PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IP69KPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebetypGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetriebetypGroupBox.ResumeLayout(False)
        Me.GetriebetypGroupBox.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.WinkelgetriebePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebetypLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KoaxialgetriebePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KoaxialgetriebeCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinkelgetriebeCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllesAuswählenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.ZutreffendeGetriebeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnzahlGetriebeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
