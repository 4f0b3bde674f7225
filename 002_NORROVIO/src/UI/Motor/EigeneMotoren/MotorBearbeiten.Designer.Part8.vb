Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits Common.NorrovioForm


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MotorBearbeiten))
        Me.TemperaturLastfaktor0_TechnischerWert.Name = "TemperaturLastfaktor0_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.TemperaturLastfaktor0_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturLastfaktor0_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturLastfaktor0_TechnischerWert, Nothing)
        Me.TemperaturLastfaktor0_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.TemperaturLastfaktor0_TechnischerWert.TabIndex = 10
        '
        'Umgebungstemperatur1_TechnischerWert
        '
        Me.Umgebungstemperatur1_TechnischerWert.AllowNegativeValues = True
        Me.Umgebungstemperatur1_TechnischerWert.AutoSize = True
        Me.Umgebungstemperatur1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Umgebungstemperatur1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Umgebungstemperatur1_TechnischerWert.Bezeichnung = "2"
        Me.Umgebungstemperatur1_TechnischerWert.BorderHighlighted = False
        Me.Umgebungstemperatur1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel33.SetColumnSpan(Me.Umgebungstemperatur1_TechnischerWert, 2)
        Me.Umgebungstemperatur1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Umgebungstemperatur1_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Umgebungstemperatur1_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Umgebungstemperatur1_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Umgebungstemperatur1_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Umgebungstemperatur1_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Umgebungstemperatur1_TechnischerWert.EnableLayoutWhitespace = False
        Me.Umgebungstemperatur1_TechnischerWert.LabelWidth = 18
        Me.Umgebungstemperatur1_TechnischerWert.Location = New System.Drawing.Point(3, 85)
        Me.Umgebungstemperatur1_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Temperatur
        Me.Umgebungstemperatur1_TechnischerWert.Maximum = New Double?(363.15R)
        Me.Umgebungstemperatur1_TechnischerWert.Minimum = New Double?(213.15R)
        Me.Umgebungstemperatur1_TechnischerWert.Name = "Umgebungstemperatur1_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Umgebungstemperatur1_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Umgebungstemperatur1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Umgebungstemperatur1_TechnischerWert, Nothing)
        Me.Umgebungstemperatur1_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Umgebungstemperatur1_TechnischerWert.TabIndex = 11
        '
        'Umgebungstemperatur2_TechnischerWert
        '
        Me.Umgebungstemperatur2_TechnischerWert.AllowNegativeValues = True
        Me.Umgebungstemperatur2_TechnischerWert.AutoSize = True
        Me.Umgebungstemperatur2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Umgebungstemperatur2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Umgebungstemperatur2_TechnischerWert.Bezeichnung = "3"
        Me.Umgebungstemperatur2_TechnischerWert.BorderHighlighted = False
        Me.Umgebungstemperatur2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel33.SetColumnSpan(Me.Umgebungstemperatur2_TechnischerWert, 2)
        Me.Umgebungstemperatur2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Umgebungstemperatur2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Umgebungstemperatur2_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Umgebungstemperatur2_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Umgebungstemperatur2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Umgebungstemperatur2_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Umgebungstemperatur2_TechnischerWert.EnableLayoutWhitespace = False
        Me.Umgebungstemperatur2_TechnischerWert.LabelWidth = 18
        Me.Umgebungstemperatur2_TechnischerWert.Location = New System.Drawing.Point(3, 112)
        Me.Umgebungstemperatur2_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Temperatur
        Me.Umgebungstemperatur2_TechnischerWert.Maximum = New Double?(363.15R)
        Me.Umgebungstemperatur2_TechnischerWert.Minimum = New Double?(213.15R)
        Me.Umgebungstemperatur2_TechnischerWert.Name = "Umgebungstemperatur2_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Umgebungstemperatur2_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Umgebungstemperatur2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Umgebungstemperatur2_TechnischerWert, Nothing)
        Me.Umgebungstemperatur2_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Umgebungstemperatur2_TechnischerWert.TabIndex = 12
        '
        'Umgebungstemperatur3_TechnischerWert
        '
        Me.Umgebungstemperatur3_TechnischerWert.AllowNegativeValues = True
        Me.Umgebungstemperatur3_TechnischerWert.AutoSize = True
        Me.Umgebungstemperatur3_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Umgebungstemperatur3_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Umgebungstemperatur3_TechnischerWert.Bezeichnung = "4"
        Me.Umgebungstemperatur3_TechnischerWert.BorderHighlighted = False
        Me.Umgebungstemperatur3_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel33.SetColumnSpan(Me.Umgebungstemperatur3_TechnischerWert, 2)
        Me.Umgebungstemperatur3_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Umgebungstemperatur3_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Umgebungstemperatur3_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Umgebungstemperatur3_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Umgebungstemperatur3_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Umgebungstemperatur3_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Umgebungstemperatur3_TechnischerWert.EnableLayoutWhitespace = False
        Me.Umgebungstemperatur3_TechnischerWert.LabelWidth = 18
        Me.Umgebungstemperatur3_TechnischerWert.Location = New System.Drawing.Point(3, 139)
        Me.Umgebungstemperatur3_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Temperatur
        Me.Umgebungstemperatur3_TechnischerWert.Maximum = New Double?(363.15R)
        Me.Umgebungstemperatur3_TechnischerWert.Minimum = New Double?(213.15R)
        Me.Umgebungstemperatur3_TechnischerWert.Name = "Umgebungstemperatur3_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Umgebungstemperatur3_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Umgebungstemperatur3_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Umgebungstemperatur3_TechnischerWert, Nothing)
        Me.Umgebungstemperatur3_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Umgebungstemperatur3_TechnischerWert.TabIndex = 13
        '
        'Umgebungstemperatur4_TechnischerWert
        '
        Me.Umgebungstemperatur4_TechnischerWert.AllowNegativeValues = True
        Me.Umgebungstemperatur4_TechnischerWert.AutoSize = True
        Me.Umgebungstemperatur4_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Umgebungstemperatur4_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Umgebungstemperatur4_TechnischerWert.Bezeichnung = "5"
        Me.Umgebungstemperatur4_TechnischerWert.BorderHighlighted = False
        Me.Umgebungstemperatur4_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel33.SetColumnSpan(Me.Umgebungstemperatur4_TechnischerWert, 2)
        Me.Umgebungstemperatur4_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Umgebungstemperatur4_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Umgebungstemperatur4_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Umgebungstemperatur4_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Umgebungstemperatur4_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Umgebungstemperatur4_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Umgebungstemperatur4_TechnischerWert.EnableLayoutWhitespace = False
        Me.Umgebungstemperatur4_TechnischerWert.LabelWidth = 18
        Me.Umgebungstemperatur4_TechnischerWert.Location = New System.Drawing.Point(3, 166)
        Me.Umgebungstemperatur4_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Temperatur
        Me.Umgebungstemperatur4_TechnischerWert.Maximum = New Double?(363.15R)
        Me.Umgebungstemperatur4_TechnischerWert.Minimum = New Double?(213.15R)
        Me.Umgebungstemperatur4_TechnischerWert.Name = "Umgebungstemperatur4_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Umgebungstemperatur4_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Umgebungstemperatur4_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Umgebungstemperatur4_TechnischerWert, Nothing)
        Me.Umgebungstemperatur4_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Umgebungstemperatur4_TechnischerWert.TabIndex = 14
        '
        'TemperaturLastfaktor1_TechnischerWert
        '
        Me.TemperaturLastfaktor1_TechnischerWert.AutoSize = True
        Me.TemperaturLastfaktor1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TemperaturLastfaktor1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.TemperaturLastfaktor1_TechnischerWert.Bezeichnung = ""
        Me.TemperaturLastfaktor1_TechnischerWert.BezeichnungAnzeigen = False
        Me.TemperaturLastfaktor1_TechnischerWert.BorderHighlighted = False
        Me.TemperaturLastfaktor1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TemperaturLastfaktor1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.TemperaturLastfaktor1_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemperaturLastfaktor1_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.TemperaturLastfaktor1_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.TemperaturLastfaktor1_TechnischerWert.EinheitenDropDownEnabled = True
        Me.TemperaturLastfaktor1_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.TemperaturLastfaktor1_TechnischerWert.EnableLayoutWhitespace = False
        Me.TemperaturLastfaktor1_TechnischerWert.LabelWidth = 86
        Me.TemperaturLastfaktor1_TechnischerWert.Location = New System.Drawing.Point(227, 85)
        Me.TemperaturLastfaktor1_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.TemperaturLastfaktor1_TechnischerWert.Maximum = New Double?(1.0R)
        Me.TemperaturLastfaktor1_TechnischerWert.Minimum = New Double?(0.0R)
        Me.TemperaturLastfaktor1_TechnischerWert.Name = "TemperaturLastfaktor1_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.TemperaturLastfaktor1_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturLastfaktor1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturLastfaktor1_TechnischerWert, Nothing)
        Me.TemperaturLastfaktor1_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.TemperaturLastfaktor1_TechnischerWert.TabIndex = 15
        '
        'TemperaturLastfaktor2_TechnischerWert
        '
        Me.TemperaturLastfaktor2_TechnischerWert.AutoSize = True
        Me.TemperaturLastfaktor2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TemperaturLastfaktor2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.TemperaturLastfaktor2_TechnischerWert.Bezeichnung = ""
        Me.TemperaturLastfaktor2_TechnischerWert.BezeichnungAnzeigen = False
        Me.TemperaturLastfaktor2_TechnischerWert.BorderHighlighted = False
        Me.TemperaturLastfaktor2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TemperaturLastfaktor2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.TemperaturLastfaktor2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemperaturLastfaktor2_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.TemperaturLastfaktor2_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.TemperaturLastfaktor2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.TemperaturLastfaktor2_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.TemperaturLastfaktor2_TechnischerWert.EnableLayoutWhitespace = False
        Me.TemperaturLastfaktor2_TechnischerWert.LabelWidth = 86
        Me.TemperaturLastfaktor2_TechnischerWert.Location = New System.Drawing.Point(227, 112)
        Me.TemperaturLastfaktor2_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.TemperaturLastfaktor2_TechnischerWert.Maximum = New Double?(1.0R)
        Me.TemperaturLastfaktor2_TechnischerWert.Minimum = New Double?(0.0R)
        Me.TemperaturLastfaktor2_TechnischerWert.Name = "TemperaturLastfaktor2_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.TemperaturLastfaktor2_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturLastfaktor2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturLastfaktor2_TechnischerWert, Nothing)
        Me.TemperaturLastfaktor2_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.TemperaturLastfaktor2_TechnischerWert.TabIndex = 16
        '
        'TemperaturLastfaktor3_TechnischerWert
        '
        Me.TemperaturLastfaktor3_TechnischerWert.AutoSize = True
        Me.TemperaturLastfaktor3_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TemperaturLastfaktor3_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.TemperaturLastfaktor3_TechnischerWert.Bezeichnung = ""
        Me.TemperaturLastfaktor3_TechnischerWert.BezeichnungAnzeigen = False
        Me.TemperaturLastfaktor3_TechnischerWert.BorderHighlighted = False
        Me.TemperaturLastfaktor3_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TemperaturLastfaktor3_TechnischerWert.DefaultEinheitenID = Nothing
        Me.TemperaturLastfaktor3_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemperaturLastfaktor3_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.TemperaturLastfaktor3_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.TemperaturLastfaktor3_TechnischerWert.EinheitenDropDownEnabled = True
        Me.TemperaturLastfaktor3_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.TemperaturLastfaktor3_TechnischerWert.EnableLayoutWhitespace = False
        Me.TemperaturLastfaktor3_TechnischerWert.LabelWidth = 86
        Me.TemperaturLastfaktor3_TechnischerWert.Location = New System.Drawing.Point(227, 139)
        Me.TemperaturLastfaktor3_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.TemperaturLastfaktor3_TechnischerWert.Maximum = New Double?(1.0R)
        Me.TemperaturLastfaktor3_TechnischerWert.Minimum = New Double?(0.0R)
        Me.TemperaturLastfaktor3_TechnischerWert.Name = "TemperaturLastfaktor3_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.TemperaturLastfaktor3_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturLastfaktor3_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturLastfaktor3_TechnischerWert, Nothing)
        Me.TemperaturLastfaktor3_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.TemperaturLastfaktor3_TechnischerWert.TabIndex = 17
        '
        'TemperaturLastfaktor4_TechnischerWert
        '
        Me.TemperaturLastfaktor4_TechnischerWert.AutoSize = True
        Me.TemperaturLastfaktor4_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TemperaturLastfaktor4_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.TemperaturLastfaktor4_TechnischerWert.Bezeichnung = ""
        Me.TemperaturLastfaktor4_TechnischerWert.BezeichnungAnzeigen = False
        Me.TemperaturLastfaktor4_TechnischerWert.BorderHighlighted = False
        Me.TemperaturLastfaktor4_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TemperaturLastfaktor4_TechnischerWert.DefaultEinheitenID = Nothing
        Me.TemperaturLastfaktor4_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemperaturLastfaktor4_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.TemperaturLastfaktor4_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.TemperaturLastfaktor4_TechnischerWert.EinheitenDropDownEnabled = True
        Me.TemperaturLastfaktor4_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.TemperaturLastfaktor4_TechnischerWert.EnableLayoutWhitespace = False
        Me.TemperaturLastfaktor4_TechnischerWert.LabelWidth = 86
        Me.TemperaturLastfaktor4_TechnischerWert.Location = New System.Drawing.Point(227, 166)
        Me.TemperaturLastfaktor4_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.TemperaturLastfaktor4_TechnischerWert.Maximum = New Double?(1.0R)
        Me.TemperaturLastfaktor4_TechnischerWert.Minimum = New Double?(0.0R)
        Me.TemperaturLastfaktor4_TechnischerWert.Name = "TemperaturLastfaktor4_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.TemperaturLastfaktor4_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturLastfaktor4_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturLastfaktor4_TechnischerWert, Nothing)
        Me.TemperaturLastfaktor4_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.TemperaturLastfaktor4_TechnischerWert.TabIndex = 18
        '
        'TableLayoutPanel31
        '
        Me.TableLayoutPanel31.AutoSize = True
        Me.TableLayoutPanel31.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel31.ColumnCount = 2
        Me.TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel31.Controls.Add(Me.TemperaturHinweisLabel, 0, 1)
        Me.TableLayoutPanel31.Controls.Add(Me.TemperaturServomotorLabel, 0, 0)
        Me.TableLayoutPanel31.Controls.Add(Me.PictureBox14, 1, 0)
        Me.TableLayoutPanel31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel31.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel31.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel31.Name = "TableLayoutPanel31"
        Me.TableLayoutPanel31.RowCount = 2
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel31.Size = New System.Drawing.Size(1158, 100)
        Me.TableLayoutPanel31.TabIndex = 0
        '
        'TemperaturHinweisLabel
        '
        Me.TemperaturHinweisLabel.Location = New System.Drawing.Point(3, 54)
        Me.TemperaturHinweisLabel.Name = "TemperaturHinweisLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturHinweisLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturHinweisLabel, Nothing)
        Me.TemperaturHinweisLabel.Size = New System.Drawing.Size(303, 18)
        Me.TemperaturHinweisLabel.TabIndex = 117
        Me.TemperaturHinweisLabel.Text = "Hier geben Sie die Deratingfaktoren für die Temperatur ein."
        '
        'TemperaturServomotorLabel
        '
        Me.TemperaturServomotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperaturServomotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TemperaturServomotorLabel.Location = New System.Drawing.Point(3, 15)
        Me.TemperaturServomotorLabel.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.TemperaturServomotorLabel.Name = "TemperaturServomotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturServomotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturServomotorLabel, Nothing)
        Me.TemperaturServomotorLabel.Size = New System.Drawing.Size(82, 21)
        Me.TemperaturServomotorLabel.TabIndex = 1
        Me.TemperaturServomotorLabel.Text = "Servomotor"
        '
        'PictureBox14
        '
        Me.PictureBox14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox14.DefaultImage = Nothing
        Me.PictureBox14.DefaultSvgImageXml = ""
        Me.PictureBox14.DefaultText = Nothing
        Me.PictureBox14.Image = My.Resources.Res_Motor.Motoreingabe_Korrekturfaktor_Temperatur_Icon
        Me.PictureBox14.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.PictureBox14.Location = New System.Drawing.Point(1075, 10)
        Me.PictureBox14.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox14.Name = "PictureBox14"
        Me.TableLayoutPanel31.SetRowSpan(Me.PictureBox14, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox14, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox14, Nothing)
        Me.PictureBox14.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox14.TabIndex = 118
        Me.PictureBox14.TabStop = False
        '
        'AufstellhoeheTabPage
        '
        Me.AufstellhoeheTabPage.Controls.Add(Me.TableLayoutPanel34)
        Me.AufstellhoeheTabPage.Location = New System.Drawing.Point(4, 22)
        Me.AufstellhoeheTabPage.Name = "AufstellhoeheTabPage"
        Me.AufstellhoeheTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.AufstellhoeheTabPage.Size = New System.Drawing.Size(1178, 632)
        Me.AufstellhoeheTabPage.TabIndex = 8
        Me.AufstellhoeheTabPage.Text = "Aufstellhöhe"
        Me.AufstellhoeheTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel34
        '
        Me.TableLayoutPanel34.ColumnCount = 1
        Me.TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel34.Controls.Add(Me.RadGroupBox10, 0, 1)
        Me.TableLayoutPanel34.Controls.Add(Me.TableLayoutPanel35, 0, 0)
        Me.TableLayoutPanel34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel34.Location = New System.Drawing.Point(10, 3)
        Me.TableLayoutPanel34.Name = "TableLayoutPanel34"
        Me.TableLayoutPanel34.RowCount = 2
        Me.TableLayoutPanel34.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel34.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel34.Size = New System.Drawing.Size(1158, 619)
        Me.TableLayoutPanel34.TabIndex = 0
        '
        'RadGroupBox10
        '
        Me.RadGroupBox10.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox10.BackColor = System.Drawing.Color.White
        Me.RadGroupBox10.Controls.Add(Me.TableLayoutPanel36)
        Me.RadGroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox10.HeaderText = ""
        Me.RadGroupBox10.Location = New System.Drawing.Point(3, 103)
        Me.RadGroupBox10.Name = "RadGroupBox10"
        Me.RadGroupBox10.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox10, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox10, Nothing)
        Me.RadGroupBox10.Size = New System.Drawing.Size(1152, 513)
        Me.RadGroupBox10.TabIndex = 2
        '
        'TableLayoutPanel36
        '
        Me.TableLayoutPanel36.ColumnCount = 2
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel36.Controls.Add(Me.AufstellhoeheXyChartNETCtl, 1, 0)
        Me.TableLayoutPanel36.Controls.Add(Me.TableLayoutPanel37, 0, 0)
        Me.TableLayoutPanel36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel36.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel36.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel36.Name = "TableLayoutPanel36"
        Me.TableLayoutPanel36.RowCount = 1
        Me.TableLayoutPanel36.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel36.Size = New System.Drawing.Size(1148, 509)
        Me.TableLayoutPanel36.TabIndex = 0
        '
        'AufstellhoeheXyChartNETCtl
        '
        Me.AufstellhoeheXyChartNETCtl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AufstellhoeheXyChartNETCtl.BackColor = System.Drawing.SystemColors.Control
        Me.AufstellhoeheXyChartNETCtl.BackgroundImage = CType(resources.GetObject("AufstellhoeheXyChartNETCtl.BackgroundImage"), System.Drawing.Image)
        Me.AufstellhoeheXyChartNETCtl.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Single
        Me.AufstellhoeheXyChartNETCtl.CausesValidation = False
        Me.AufstellhoeheXyChartNETCtl.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.AufstellhoeheXyChartNETCtl.DeltaCrosshairs.DeltaHorizTextBorderColor = System.Drawing.Color.Red
        Me.AufstellhoeheXyChartNETCtl.DeltaCrosshairs.DeltaVertTextBorderColor = System.Drawing.Color.Red
        Me.AufstellhoeheXyChartNETCtl.Location = New System.Drawing.Point(476, 83)
        Me.AufstellhoeheXyChartNETCtl.LogEvent.CTRLInstName = "XYChartNETCtl1"
        Me.AufstellhoeheXyChartNETCtl.LogEvent.FormName = "Form1"
        Me.AufstellhoeheXyChartNETCtl.Name = "AufstellhoeheXyChartNETCtl"
        Me.AufstellhoeheXyChartNETCtl.Size = New System.Drawing.Size(597, 342)
        Me.AufstellhoeheXyChartNETCtl.TabIndex = 14
        Me.AufstellhoeheXyChartNETCtl.Title.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.AufstellhoeheXyChartNETCtl.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(237, Byte), Integer))
        '
        'TableLayoutPanel37
        '
        Me.TableLayoutPanel37.ColumnCount = 3
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel37.Controls.Add(Me.AufstellhoeheKorrekturAufstellhoeheLabel, 0, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.AufstellhoeheLabel, 1, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.AufstellhoeheLastfaktorLabel, 2, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.Aufstellhoehe_0_TechnischerWert, 0, 2)
        Me.TableLayoutPanel37.Controls.Add(Me.Aufstellhoehe_1_TechnischerWert, 0, 3)
        Me.TableLayoutPanel37.Controls.Add(Me.Aufstellhoehe_2_TechnischerWert, 0, 4)
        Me.TableLayoutPanel37.Controls.Add(Me.Aufstellhoehe_3_TechnischerWert, 0, 5)
        Me.TableLayoutPanel37.Controls.Add(Me.Aufstellhoehe_4_TechnischerWert, 0, 6)
        Me.TableLayoutPanel37.Controls.Add(Me.AufstellhoeheLastfaktor_0_TechnischerWert, 2, 2)
        Me.TableLayoutPanel37.Controls.Add(Me.AufstellhoeheLastfaktor_1_TechnischerWert, 2, 3)
        Me.TableLayoutPanel37.Controls.Add(Me.AufstellhoeheLastfaktor_2_TechnischerWert, 2, 4)
        Me.TableLayoutPanel37.Controls.Add(Me.AufstellhoeheLastfaktor_3_TechnischerWert, 2, 5)
        Me.TableLayoutPanel37.Controls.Add(Me.AufstellhoeheLastfaktor_4_TechnischerWert, 2, 6)
        Me.TableLayoutPanel37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel37.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel37.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel37.Name = "TableLayoutPanel37"
        Me.TableLayoutPanel37.RowCount = 8
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.Size = New System.Drawing.Size(401, 509)
        Me.TableLayoutPanel37.TabIndex = 15
        '
        'AufstellhoeheKorrekturAufstellhoeheLabel
        '
        Me.TableLayoutPanel37.SetColumnSpan(Me.AufstellhoeheKorrekturAufstellhoeheLabel, 2)
        Me.AufstellhoeheKorrekturAufstellhoeheLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AufstellhoeheKorrekturAufstellhoeheLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AufstellhoeheKorrekturAufstellhoeheLabel.Location = New System.Drawing.Point(3, 3)
        Me.AufstellhoeheKorrekturAufstellhoeheLabel.Name = "AufstellhoeheKorrekturAufstellhoeheLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheKorrekturAufstellhoeheLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheKorrekturAufstellhoeheLabel, Nothing)
        Me.AufstellhoeheKorrekturAufstellhoeheLabel.Size = New System.Drawing.Size(152, 21)
        Me.AufstellhoeheKorrekturAufstellhoeheLabel.TabIndex = 1
        Me.AufstellhoeheKorrekturAufstellhoeheLabel.Text = "Korrektur Aufstellhöhe"
        '
        'AufstellhoeheLabel
        '
        Me.AufstellhoeheLabel.Location = New System.Drawing.Point(51, 32)
        Me.AufstellhoeheLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.AufstellhoeheLabel.Name = "AufstellhoeheLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheLabel, Nothing)
        Me.AufstellhoeheLabel.Size = New System.Drawing.Size(69, 18)
        Me.AufstellhoeheLabel.TabIndex = 2
        Me.AufstellhoeheLabel.Text = "Aufstellhöhe"
        '
        'AufstellhoeheLastfaktorLabel
        '
        Me.AufstellhoeheLastfaktorLabel.Location = New System.Drawing.Point(227, 32)
        Me.AufstellhoeheLastfaktorLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.AufstellhoeheLastfaktorLabel.Name = "AufstellhoeheLastfaktorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheLastfaktorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheLastfaktorLabel, Nothing)
        Me.AufstellhoeheLastfaktorLabel.Size = New System.Drawing.Size(55, 18)
        Me.AufstellhoeheLastfaktorLabel.TabIndex = 8
        Me.AufstellhoeheLastfaktorLabel.Text = "Lastfaktor"
        '
        'Aufstellhoehe_0_TechnischerWert
        '
        Me.Aufstellhoehe_0_TechnischerWert.AutoSize = True
        Me.Aufstellhoehe_0_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Aufstellhoehe_0_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Aufstellhoehe_0_TechnischerWert.Bezeichnung = "1"
        Me.Aufstellhoehe_0_TechnischerWert.BorderHighlighted = False
        Me.Aufstellhoehe_0_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.Aufstellhoehe_0_TechnischerWert, 2)
        Me.Aufstellhoehe_0_TechnischerWert.DefaultEinheitenID = New Short?(CType(1, Short))
        Me.Aufstellhoehe_0_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aufstellhoehe_0_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Aufstellhoehe_0_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Aufstellhoehe_0_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Aufstellhoehe_0_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Aufstellhoehe_0_TechnischerWert.EnableLayoutWhitespace = False
        Me.Aufstellhoehe_0_TechnischerWert.LabelWidth = 18
        Me.Aufstellhoehe_0_TechnischerWert.Location = New System.Drawing.Point(3, 58)
        Me.Aufstellhoehe_0_TechnischerWert.MassID = DriveControl.Einheiten.Maß.UNDEFINIERT
        Me.Aufstellhoehe_0_TechnischerWert.Maximum = New Double?(9000.0R)
        Me.Aufstellhoehe_0_TechnischerWert.Minimum = Nothing
        Me.Aufstellhoehe_0_TechnischerWert.Name = "Aufstellhoehe_0_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Aufstellhoehe_0_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Aufstellhoehe_0_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Aufstellhoehe_0_TechnischerWert, Nothing)
        Me.Aufstellhoehe_0_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Aufstellhoehe_0_TechnischerWert.TabIndex = 9
        '
        'Aufstellhoehe_1_TechnischerWert
        '
        Me.Aufstellhoehe_1_TechnischerWert.AutoSize = True
        Me.Aufstellhoehe_1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Aufstellhoehe_1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Aufstellhoehe_1_TechnischerWert.Bezeichnung = "2"
        Me.Aufstellhoehe_1_TechnischerWert.BorderHighlighted = False
        Me.Aufstellhoehe_1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.Aufstellhoehe_1_TechnischerWert, 2)
        Me.Aufstellhoehe_1_TechnischerWert.DefaultEinheitenID = New Short?(CType(1, Short))
        Me.Aufstellhoehe_1_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aufstellhoehe_1_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Aufstellhoehe_1_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Aufstellhoehe_1_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Aufstellhoehe_1_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Aufstellhoehe_1_TechnischerWert.EnableLayoutWhitespace = False
        Me.Aufstellhoehe_1_TechnischerWert.LabelWidth = 18
        Me.Aufstellhoehe_1_TechnischerWert.Location = New System.Drawing.Point(3, 85)
        Me.Aufstellhoehe_1_TechnischerWert.MassID = DriveControl.Einheiten.Maß.UNDEFINIERT
        Me.Aufstellhoehe_1_TechnischerWert.Maximum = New Double?(9000.0R)
        Me.Aufstellhoehe_1_TechnischerWert.Minimum = Nothing
        Me.Aufstellhoehe_1_TechnischerWert.Name = "Aufstellhoehe_1_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Aufstellhoehe_1_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Aufstellhoehe_1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Aufstellhoehe_1_TechnischerWert, Nothing)
        Me.Aufstellhoehe_1_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Aufstellhoehe_1_TechnischerWert.TabIndex = 10
        '
        'Aufstellhoehe_2_TechnischerWert
        '
        Me.Aufstellhoehe_2_TechnischerWert.AutoSize = True
        Me.Aufstellhoehe_2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Aufstellhoehe_2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Aufstellhoehe_2_TechnischerWert.Bezeichnung = "3"
        Me.Aufstellhoehe_2_TechnischerWert.BorderHighlighted = False
        Me.Aufstellhoehe_2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.Aufstellhoehe_2_TechnischerWert, 2)
        Me.Aufstellhoehe_2_TechnischerWert.DefaultEinheitenID = New Short?(CType(1, Short))
        Me.Aufstellhoehe_2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aufstellhoehe_2_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Aufstellhoehe_2_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Aufstellhoehe_2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Aufstellhoehe_2_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Aufstellhoehe_2_TechnischerWert.EnableLayoutWhitespace = False
        Me.Aufstellhoehe_2_TechnischerWert.LabelWidth = 18
        Me.Aufstellhoehe_2_TechnischerWert.Location = New System.Drawing.Point(3, 112)
        Me.Aufstellhoehe_2_TechnischerWert.MassID = DriveControl.Einheiten.Maß.UNDEFINIERT
        Me.Aufstellhoehe_2_TechnischerWert.Maximum = New Double?(9000.0R)
        Me.Aufstellhoehe_2_TechnischerWert.Minimum = Nothing
        Me.Aufstellhoehe_2_TechnischerWert.Name = "Aufstellhoehe_2_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Aufstellhoehe_2_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Aufstellhoehe_2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Aufstellhoehe_2_TechnischerWert, Nothing)
        Me.Aufstellhoehe_2_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Aufstellhoehe_2_TechnischerWert.TabIndex = 11
        '
        'Aufstellhoehe_3_TechnischerWert
        '
        Me.Aufstellhoehe_3_TechnischerWert.AutoSize = True
        Me.Aufstellhoehe_3_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Aufstellhoehe_3_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Aufstellhoehe_3_TechnischerWert.Bezeichnung = "4"
        Me.Aufstellhoehe_3_TechnischerWert.BorderHighlighted = False
        Me.Aufstellhoehe_3_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.Aufstellhoehe_3_TechnischerWert, 2)
        Me.Aufstellhoehe_3_TechnischerWert.DefaultEinheitenID = New Short?(CType(1, Short))
        Me.Aufstellhoehe_3_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aufstellhoehe_3_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Aufstellhoehe_3_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Aufstellhoehe_3_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Aufstellhoehe_3_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Aufstellhoehe_3_TechnischerWert.EnableLayoutWhitespace = False
        Me.Aufstellhoehe_3_TechnischerWert.LabelWidth = 18
        Me.Aufstellhoehe_3_TechnischerWert.Location = New System.Drawing.Point(3, 139)
        Me.Aufstellhoehe_3_TechnischerWert.MassID = DriveControl.Einheiten.Maß.UNDEFINIERT
        Me.Aufstellhoehe_3_TechnischerWert.Maximum = New Double?(9000.0R)
        Me.Aufstellhoehe_3_TechnischerWert.Minimum = Nothing
        Me.Aufstellhoehe_3_TechnischerWert.Name = "Aufstellhoehe_3_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Aufstellhoehe_3_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Aufstellhoehe_3_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Aufstellhoehe_3_TechnischerWert, Nothing)
        Me.Aufstellhoehe_3_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Aufstellhoehe_3_TechnischerWert.TabIndex = 12
        '
        'Aufstellhoehe_4_TechnischerWert
        '
        Me.Aufstellhoehe_4_TechnischerWert.AutoSize = True
        Me.Aufstellhoehe_4_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Aufstellhoehe_4_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Aufstellhoehe_4_TechnischerWert.Bezeichnung = "5"
        Me.Aufstellhoehe_4_TechnischerWert.BorderHighlighted = False
        Me.Aufstellhoehe_4_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.Aufstellhoehe_4_TechnischerWert, 2)
        Me.Aufstellhoehe_4_TechnischerWert.DefaultEinheitenID = New Short?(CType(1, Short))
        Me.Aufstellhoehe_4_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aufstellhoehe_4_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Aufstellhoehe_4_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Aufstellhoehe_4_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Aufstellhoehe_4_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Aufstellhoehe_4_TechnischerWert.EnableLayoutWhitespace = False
        Me.Aufstellhoehe_4_TechnischerWert.LabelWidth = 18
        Me.Aufstellhoehe_4_TechnischerWert.Location = New System.Drawing.Point(3, 166)
        Me.Aufstellhoehe_4_TechnischerWert.MassID = DriveControl.Einheiten.Maß.UNDEFINIERT
        Me.Aufstellhoehe_4_TechnischerWert.Maximum = New Double?(9000.0R)
        Me.Aufstellhoehe_4_TechnischerWert.Minimum = Nothing
        Me.Aufstellhoehe_4_TechnischerWert.Name = "Aufstellhoehe_4_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Aufstellhoehe_4_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Aufstellhoehe_4_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Aufstellhoehe_4_TechnischerWert, Nothing)
        Me.Aufstellhoehe_4_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Aufstellhoehe_4_TechnischerWert.TabIndex = 13
        '
        'AufstellhoeheLastfaktor_0_TechnischerWert
        '
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.AutoSize = True
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.Bezeichnung = ""
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.BezeichnungAnzeigen = False
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.BorderHighlighted = False
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.DefaultEinheitenID = Nothing
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.EinheitenDropDownEnabled = True
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.EnableLayoutWhitespace = False
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.LabelWidth = 86
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.Location = New System.Drawing.Point(227, 58)
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.Maximum = New Double?(1.0R)
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.Minimum = Nothing
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.Name = "AufstellhoeheLastfaktor_0_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.AufstellhoeheLastfaktor_0_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheLastfaktor_0_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheLastfaktor_0_TechnischerWert, Nothing)
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.AufstellhoeheLastfaktor_0_TechnischerWert.TabIndex = 14
        '
        'AufstellhoeheLastfaktor_1_TechnischerWert
        '
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.AutoSize = True
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.Bezeichnung = ""
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.BezeichnungAnzeigen = False
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.BorderHighlighted = False
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.EinheitenDropDownEnabled = True
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.EnableLayoutWhitespace = False
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.LabelWidth = 86
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.Location = New System.Drawing.Point(227, 85)
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.Maximum = New Double?(1.0R)
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.Minimum = Nothing
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.Name = "AufstellhoeheLastfaktor_1_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.AufstellhoeheLastfaktor_1_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheLastfaktor_1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheLastfaktor_1_TechnischerWert, Nothing)
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.AufstellhoeheLastfaktor_1_TechnischerWert.TabIndex = 15
        '
        'AufstellhoeheLastfaktor_2_TechnischerWert
        '
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.AutoSize = True
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.Bezeichnung = ""
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.BezeichnungAnzeigen = False
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.BorderHighlighted = False
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.EnableLayoutWhitespace = False
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.LabelWidth = 86
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.Location = New System.Drawing.Point(227, 112)
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.Maximum = New Double?(1.0R)
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.Minimum = Nothing
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.Name = "AufstellhoeheLastfaktor_2_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.AufstellhoeheLastfaktor_2_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheLastfaktor_2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheLastfaktor_2_TechnischerWert, Nothing)
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.AufstellhoeheLastfaktor_2_TechnischerWert.TabIndex = 16
        '
        'AufstellhoeheLastfaktor_3_TechnischerWert
        '
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.AutoSize = True
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.Bezeichnung = ""
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.BezeichnungAnzeigen = False
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.BorderHighlighted = False
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.DefaultEinheitenID = Nothing
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.EinheitenDropDownEnabled = True
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.EnableLayoutWhitespace = False
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.LabelWidth = 86
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.Location = New System.Drawing.Point(227, 139)
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.Maximum = New Double?(1.0R)
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.Minimum = Nothing
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.Name = "AufstellhoeheLastfaktor_3_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.AufstellhoeheLastfaktor_3_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheLastfaktor_3_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheLastfaktor_3_TechnischerWert, Nothing)
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.AufstellhoeheLastfaktor_3_TechnischerWert.TabIndex = 17
        '
        'AufstellhoeheLastfaktor_4_TechnischerWert
        '
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.AutoSize = True
    End Sub
End Class
End Namespace
