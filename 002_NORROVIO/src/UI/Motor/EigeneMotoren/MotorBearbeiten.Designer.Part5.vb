Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits Common.NorrovioForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MotorBearbeiten))
        '
        'MS_TechnischerWert
        '
        Me.MS_TechnischerWert.AutoSize = true
        Me.MS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.MS_TechnischerWert.Bezeichnung = "M<sub>S</sub>"
        Me.MS_TechnischerWert.BorderHighlighted = false
        Me.MS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MS_TechnischerWert.DefaultEinheitenID = Nothing
        Me.MS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MS_TechnischerWert.EinheitenDropDownEnabled = true
        Me.MS_TechnischerWert.EinheitenID = 0
        Me.MS_TechnischerWert.EnableLayoutWhitespace = false
        Me.MS_TechnischerWert.LabelWidth = 25
        Me.MS_TechnischerWert.Location = New System.Drawing.Point(3, 114)
        Me.MS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.MS_TechnischerWert.Maximum = Nothing
        Me.MS_TechnischerWert.Minimum = Nothing
        Me.MS_TechnischerWert.Name = "MS_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.MS_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MS_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MS_TechnischerWert, "norrovio_Max_Startmoment")
        Me.MS_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.MS_TechnischerWert.TabIndex = 4
        '
        'NennkennfeldSchrittmotorSchrittzahlLabel
        '
        Me.NennkennfeldSchrittmotorSchrittzahlLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NennkennfeldSchrittmotorSchrittzahlLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(114,Byte),Integer), CType(CType(131,Byte),Integer))
        Me.NennkennfeldSchrittmotorSchrittzahlLabel.Location = New System.Drawing.Point(290, 31)
        Me.NennkennfeldSchrittmotorSchrittzahlLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NennkennfeldSchrittmotorSchrittzahlLabel.Name = "NennkennfeldSchrittmotorSchrittzahlLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldSchrittmotorSchrittzahlLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldSchrittmotorSchrittzahlLabel, Nothing)
        Me.NennkennfeldSchrittmotorSchrittzahlLabel.Size = New System.Drawing.Size(74, 21)
        Me.NennkennfeldSchrittmotorSchrittzahlLabel.TabIndex = 16
        Me.NennkennfeldSchrittmotorSchrittzahlLabel.Text = "Schrittzahl"
        '
        'As1_TechnischerWert
        '
        Me.As1_TechnischerWert.AutoSize = true
        Me.As1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As1_TechnischerWert.Bezeichnung = "1*"
        Me.As1_TechnischerWert.BorderHighlighted = false
        Me.As1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As1_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As1_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As1_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As1_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As1_TechnischerWert.EinheitenID = 0
        Me.As1_TechnischerWert.EnableLayoutWhitespace = false
        Me.As1_TechnischerWert.LabelWidth = 25
        Me.As1_TechnischerWert.Location = New System.Drawing.Point(290, 60)
        Me.As1_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As1_TechnischerWert.Maximum = Nothing
        Me.As1_TechnischerWert.Minimum = Nothing
        Me.As1_TechnischerWert.Name = "As1_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As1_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As1_TechnischerWert, Nothing)
        Me.As1_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As1_TechnischerWert.TabIndex = 17
        '
        'As2_TechnischerWert
        '
        Me.As2_TechnischerWert.AutoSize = true
        Me.As2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As2_TechnischerWert.Bezeichnung = "2"
        Me.As2_TechnischerWert.BorderHighlighted = false
        Me.As2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As2_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As2_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As2_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As2_TechnischerWert.EinheitenID = 0
        Me.As2_TechnischerWert.EnableLayoutWhitespace = false
        Me.As2_TechnischerWert.LabelWidth = 25
        Me.As2_TechnischerWert.Location = New System.Drawing.Point(290, 87)
        Me.As2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As2_TechnischerWert.Maximum = Nothing
        Me.As2_TechnischerWert.Minimum = Nothing
        Me.As2_TechnischerWert.Name = "As2_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As2_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As2_TechnischerWert, Nothing)
        Me.As2_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As2_TechnischerWert.TabIndex = 18
        '
        'As3_TechnischerWert
        '
        Me.As3_TechnischerWert.AutoSize = true
        Me.As3_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As3_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As3_TechnischerWert.Bezeichnung = "3"
        Me.As3_TechnischerWert.BorderHighlighted = false
        Me.As3_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As3_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As3_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As3_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As3_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As3_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As3_TechnischerWert.EinheitenID = 0
        Me.As3_TechnischerWert.EnableLayoutWhitespace = false
        Me.As3_TechnischerWert.LabelWidth = 25
        Me.As3_TechnischerWert.Location = New System.Drawing.Point(290, 114)
        Me.As3_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As3_TechnischerWert.Maximum = Nothing
        Me.As3_TechnischerWert.Minimum = Nothing
        Me.As3_TechnischerWert.Name = "As3_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As3_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As3_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As3_TechnischerWert, Nothing)
        Me.As3_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As3_TechnischerWert.TabIndex = 19
        '
        'As4_TechnischerWert
        '
        Me.As4_TechnischerWert.AutoSize = true
        Me.As4_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As4_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As4_TechnischerWert.Bezeichnung = "4"
        Me.As4_TechnischerWert.BorderHighlighted = false
        Me.As4_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As4_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As4_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As4_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As4_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As4_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As4_TechnischerWert.EinheitenID = 0
        Me.As4_TechnischerWert.EnableLayoutWhitespace = false
        Me.As4_TechnischerWert.LabelWidth = 25
        Me.As4_TechnischerWert.Location = New System.Drawing.Point(290, 141)
        Me.As4_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As4_TechnischerWert.Maximum = Nothing
        Me.As4_TechnischerWert.Minimum = Nothing
        Me.As4_TechnischerWert.Name = "As4_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As4_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As4_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As4_TechnischerWert, Nothing)
        Me.As4_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As4_TechnischerWert.TabIndex = 20
        '
        'As5_TechnischerWert
        '
        Me.As5_TechnischerWert.AutoSize = true
        Me.As5_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As5_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As5_TechnischerWert.Bezeichnung = "5"
        Me.As5_TechnischerWert.BorderHighlighted = false
        Me.As5_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As5_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As5_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As5_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As5_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As5_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As5_TechnischerWert.EinheitenID = 0
        Me.As5_TechnischerWert.EnableLayoutWhitespace = false
        Me.As5_TechnischerWert.LabelWidth = 25
        Me.As5_TechnischerWert.Location = New System.Drawing.Point(290, 168)
        Me.As5_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As5_TechnischerWert.Maximum = Nothing
        Me.As5_TechnischerWert.Minimum = Nothing
        Me.As5_TechnischerWert.Name = "As5_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As5_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As5_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As5_TechnischerWert, Nothing)
        Me.As5_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As5_TechnischerWert.TabIndex = 21
        '
        'As6_TechnischerWert
        '
        Me.As6_TechnischerWert.AutoSize = true
        Me.As6_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As6_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As6_TechnischerWert.Bezeichnung = "6"
        Me.As6_TechnischerWert.BorderHighlighted = false
        Me.As6_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As6_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As6_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As6_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As6_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As6_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As6_TechnischerWert.EinheitenID = 0
        Me.As6_TechnischerWert.EnableLayoutWhitespace = false
        Me.As6_TechnischerWert.LabelWidth = 25
        Me.As6_TechnischerWert.Location = New System.Drawing.Point(290, 195)
        Me.As6_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As6_TechnischerWert.Maximum = Nothing
        Me.As6_TechnischerWert.Minimum = Nothing
        Me.As6_TechnischerWert.Name = "As6_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As6_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As6_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As6_TechnischerWert, Nothing)
        Me.As6_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As6_TechnischerWert.TabIndex = 22
        '
        'As7_TechnischerWert
        '
        Me.As7_TechnischerWert.AutoSize = true
        Me.As7_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As7_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As7_TechnischerWert.Bezeichnung = "7"
        Me.As7_TechnischerWert.BorderHighlighted = false
        Me.As7_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As7_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As7_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As7_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As7_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As7_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As7_TechnischerWert.EinheitenID = 0
        Me.As7_TechnischerWert.EnableLayoutWhitespace = false
        Me.As7_TechnischerWert.LabelWidth = 25
        Me.As7_TechnischerWert.Location = New System.Drawing.Point(290, 222)
        Me.As7_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As7_TechnischerWert.Maximum = Nothing
        Me.As7_TechnischerWert.Minimum = Nothing
        Me.As7_TechnischerWert.Name = "As7_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As7_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As7_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As7_TechnischerWert, Nothing)
        Me.As7_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As7_TechnischerWert.TabIndex = 23
        '
        'As8_TechnischerWert
        '
        Me.As8_TechnischerWert.AutoSize = true
        Me.As8_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As8_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As8_TechnischerWert.Bezeichnung = "8"
        Me.As8_TechnischerWert.BorderHighlighted = false
        Me.As8_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As8_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As8_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As8_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As8_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As8_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As8_TechnischerWert.EinheitenID = 0
        Me.As8_TechnischerWert.EnableLayoutWhitespace = false
        Me.As8_TechnischerWert.LabelWidth = 25
        Me.As8_TechnischerWert.Location = New System.Drawing.Point(290, 249)
        Me.As8_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As8_TechnischerWert.Maximum = Nothing
        Me.As8_TechnischerWert.Minimum = Nothing
        Me.As8_TechnischerWert.Name = "As8_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As8_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As8_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As8_TechnischerWert, Nothing)
        Me.As8_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As8_TechnischerWert.TabIndex = 24
        '
        'As9_TechnischerWert
        '
        Me.As9_TechnischerWert.AutoSize = true
        Me.As9_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As9_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As9_TechnischerWert.Bezeichnung = "9"
        Me.As9_TechnischerWert.BorderHighlighted = false
        Me.As9_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As9_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As9_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As9_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As9_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As9_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As9_TechnischerWert.EinheitenID = 0
        Me.As9_TechnischerWert.EnableLayoutWhitespace = false
        Me.As9_TechnischerWert.LabelWidth = 25
        Me.As9_TechnischerWert.Location = New System.Drawing.Point(290, 276)
        Me.As9_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As9_TechnischerWert.Maximum = Nothing
        Me.As9_TechnischerWert.Minimum = Nothing
        Me.As9_TechnischerWert.Name = "As9_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As9_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As9_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As9_TechnischerWert, Nothing)
        Me.As9_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As9_TechnischerWert.TabIndex = 25
        '
        'As10_TechnischerWert
        '
        Me.As10_TechnischerWert.AutoSize = true
        Me.As10_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.As10_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.As10_TechnischerWert.Bezeichnung = "10"
        Me.As10_TechnischerWert.BorderHighlighted = false
        Me.As10_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.As10_TechnischerWert.DefaultEinheitenID = Nothing
        Me.As10_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.As10_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.As10_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.As10_TechnischerWert.EinheitenDropDownEnabled = true
        Me.As10_TechnischerWert.EinheitenID = 0
        Me.As10_TechnischerWert.EnableLayoutWhitespace = false
        Me.As10_TechnischerWert.LabelWidth = 25
        Me.As10_TechnischerWert.Location = New System.Drawing.Point(290, 303)
        Me.As10_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.As10_TechnischerWert.Maximum = Nothing
        Me.As10_TechnischerWert.Minimum = Nothing
        Me.As10_TechnischerWert.Name = "As10_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.As10_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.As10_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.As10_TechnischerWert, Nothing)
        Me.As10_TechnischerWert.Size = New System.Drawing.Size(166, 21)
        Me.As10_TechnischerWert.TabIndex = 26
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.AutoSize = true
        Me.TableLayoutPanel20.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel20.ColumnCount = 2
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel20.Controls.Add(Me.NennkennfeldSchrittmotorHinweisLabel, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.NennkennfeldSchrittmotorLabel, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.PictureBox4, 1, 0)
        Me.TableLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel20.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 2
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(1158, 100)
        Me.TableLayoutPanel20.TabIndex = 0
        '
        'NennkennfeldSchrittmotorHinweisLabel
        '
        Me.NennkennfeldSchrittmotorHinweisLabel.Location = New System.Drawing.Point(3, 54)
        Me.NennkennfeldSchrittmotorHinweisLabel.Name = "NennkennfeldSchrittmotorHinweisLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldSchrittmotorHinweisLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldSchrittmotorHinweisLabel, Nothing)
        Me.NennkennfeldSchrittmotorHinweisLabel.Size = New System.Drawing.Size(291, 18)
        Me.NennkennfeldSchrittmotorHinweisLabel.TabIndex = 2
        Me.NennkennfeldSchrittmotorHinweisLabel.Text = "Die Auslegung des Motors erfolgt anhand der Kennlinien"
        '
        'NennkennfeldSchrittmotorLabel
        '
        Me.NennkennfeldSchrittmotorLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NennkennfeldSchrittmotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NennkennfeldSchrittmotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(114,Byte),Integer), CType(CType(131,Byte),Integer))
        Me.NennkennfeldSchrittmotorLabel.Location = New System.Drawing.Point(3, 15)
        Me.NennkennfeldSchrittmotorLabel.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.NennkennfeldSchrittmotorLabel.Name = "NennkennfeldSchrittmotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldSchrittmotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldSchrittmotorLabel, Nothing)
        Me.NennkennfeldSchrittmotorLabel.Size = New System.Drawing.Size(88, 21)
        Me.NennkennfeldSchrittmotorLabel.TabIndex = 1
        Me.NennkennfeldSchrittmotorLabel.Text = "Schrittmotor"
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox4.DefaultImage = Nothing
        Me.PictureBox4.DefaultSvgImageXml = ""
        Me.PictureBox4.DefaultText = Nothing
        Me.PictureBox4.Image = My.Resources.Res_Motor.Motoreingabe_Nenndaten_Icon
        Me.PictureBox4.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.PictureBox4.Location = New System.Drawing.Point(1075, 10)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox4.Name = "PictureBox4"
        Me.TableLayoutPanel20.SetRowSpan(Me.PictureBox4, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox4, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox4, Nothing)
        Me.PictureBox4.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox4.TabIndex = 113
        Me.PictureBox4.TabStop = false
        '
        'MaximalkennfeldServomotorTabPage
        '
        Me.MaximalkennfeldServomotorTabPage.Controls.Add(Me.TableLayoutPanel22)
        Me.MaximalkennfeldServomotorTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MaximalkennfeldServomotorTabPage.Name = "MaximalkennfeldServomotorTabPage"
        Me.MaximalkennfeldServomotorTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.MaximalkennfeldServomotorTabPage.Size = New System.Drawing.Size(1178, 632)
        Me.MaximalkennfeldServomotorTabPage.TabIndex = 5
        Me.MaximalkennfeldServomotorTabPage.Text = "Maximalkennfeld"
        Me.MaximalkennfeldServomotorTabPage.UseVisualStyleBackColor = true
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.ColumnCount = 1
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel22.Controls.Add(Me.RadGroupBox7, 0, 1)
        Me.TableLayoutPanel22.Controls.Add(Me.TableLayoutPanel23, 0, 0)
        Me.TableLayoutPanel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel22.Location = New System.Drawing.Point(10, 3)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.RowCount = 2
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel22.Size = New System.Drawing.Size(1158, 619)
        Me.TableLayoutPanel22.TabIndex = 0
        '
        'RadGroupBox7
        '
        Me.RadGroupBox7.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox7.BackColor = System.Drawing.Color.White
        Me.RadGroupBox7.Controls.Add(Me.TableLayoutPanel24)
        Me.RadGroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox7.HeaderText = ""
        Me.RadGroupBox7.Location = New System.Drawing.Point(3, 103)
        Me.RadGroupBox7.Name = "RadGroupBox7"
        Me.RadGroupBox7.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox7, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox7, Nothing)
        Me.RadGroupBox7.Size = New System.Drawing.Size(1152, 513)
        Me.RadGroupBox7.TabIndex = 3
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.ColumnCount = 2
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65!))
        Me.TableLayoutPanel24.Controls.Add(Me.MaximalkennfeldServomotorXyChartNETCtl, 1, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.TableLayoutPanel25, 0, 0)
        Me.TableLayoutPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel24.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 1
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 509!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(1148, 509)
        Me.TableLayoutPanel24.TabIndex = 0
        '
        'MaximalkennfeldServomotorXyChartNETCtl
        '
        Me.MaximalkennfeldServomotorXyChartNETCtl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MaximalkennfeldServomotorXyChartNETCtl.BackColor = System.Drawing.SystemColors.Control
        Me.MaximalkennfeldServomotorXyChartNETCtl.BackgroundImage = CType(resources.GetObject("MaximalkennfeldServomotorXyChartNETCtl.BackgroundImage"),System.Drawing.Image)
        Me.MaximalkennfeldServomotorXyChartNETCtl.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.lnNone
        Me.MaximalkennfeldServomotorXyChartNETCtl.CausesValidation = false
        Me.MaximalkennfeldServomotorXyChartNETCtl.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.MaximalkennfeldServomotorXyChartNETCtl.DeltaCrosshairs.DeltaHorizTextBorderColor = System.Drawing.Color.Red
        Me.MaximalkennfeldServomotorXyChartNETCtl.DeltaCrosshairs.DeltaVertTextBorderColor = System.Drawing.Color.Red
        Me.MaximalkennfeldServomotorXyChartNETCtl.Location = New System.Drawing.Point(476, 83)
        Me.MaximalkennfeldServomotorXyChartNETCtl.LogEvent.CTRLInstName = "XYChartNETCtl1"
        Me.MaximalkennfeldServomotorXyChartNETCtl.LogEvent.FormName = "Form1"
        Me.MaximalkennfeldServomotorXyChartNETCtl.Name = "MaximalkennfeldServomotorXyChartNETCtl"
        Me.MaximalkennfeldServomotorXyChartNETCtl.Size = New System.Drawing.Size(597, 342)
        Me.MaximalkennfeldServomotorXyChartNETCtl.TabIndex = 24
        Me.MaximalkennfeldServomotorXyChartNETCtl.Title.Font = New System.Drawing.Font("Arial", 8!)
        Me.MaximalkennfeldServomotorXyChartNETCtl.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(211,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(237,Byte),Integer))
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.ColumnCount = 3
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel25.Controls.Add(Me.MaximalkennfeldServomotorMaximalkennfeldLabel, 0, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.MaximalkennfeldServomotorDrehzahlLabel, 1, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.MaximalkennfeldServomotorDrehmomentLabel, 2, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max0n_TechnischerWert, 0, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max0T_TechnischerWert, 2, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max1n_TechnischerWert, 0, 3)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max1T_TechnischerWert, 2, 3)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max2n_TechnischerWert, 0, 4)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max2T_TechnischerWert, 2, 4)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max3n_TechnischerWert, 0, 5)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max3T_TechnischerWert, 2, 5)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max4n_TechnischerWert, 0, 6)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max4T_TechnischerWert, 2, 6)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max5n_TechnischerWert, 0, 7)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max5T_TechnischerWert, 2, 7)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max6n_TechnischerWert, 0, 8)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max6T_TechnischerWert, 2, 8)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max7n_TechnischerWert, 0, 9)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max7T_TechnischerWert, 2, 9)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max8n_TechnischerWert, 0, 10)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max8T_TechnischerWert, 2, 10)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max9T_TechnischerWert, 2, 11)
        Me.TableLayoutPanel25.Controls.Add(Me.Servomotor_Max9n_TechnischerWert, 0, 11)
        Me.TableLayoutPanel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel25.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel25.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.RowCount = 13
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(401, 509)
        Me.TableLayoutPanel25.TabIndex = 25
        '
        'MaximalkennfeldServomotorMaximalkennfeldLabel
        '
        Me.TableLayoutPanel25.SetColumnSpan(Me.MaximalkennfeldServomotorMaximalkennfeldLabel, 2)
        Me.MaximalkennfeldServomotorMaximalkennfeldLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximalkennfeldServomotorMaximalkennfeldLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(114,Byte),Integer), CType(CType(131,Byte),Integer))
        Me.MaximalkennfeldServomotorMaximalkennfeldLabel.Location = New System.Drawing.Point(3, 3)
        Me.MaximalkennfeldServomotorMaximalkennfeldLabel.Name = "MaximalkennfeldServomotorMaximalkennfeldLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldServomotorMaximalkennfeldLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldServomotorMaximalkennfeldLabel, Nothing)
        Me.MaximalkennfeldServomotorMaximalkennfeldLabel.Size = New System.Drawing.Size(117, 21)
        Me.MaximalkennfeldServomotorMaximalkennfeldLabel.TabIndex = 1
        Me.MaximalkennfeldServomotorMaximalkennfeldLabel.Text = "Maximalkennfeld"
        '
        'MaximalkennfeldServomotorDrehzahlLabel
        '
        Me.MaximalkennfeldServomotorDrehzahlLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MaximalkennfeldServomotorDrehzahlLabel.Location = New System.Drawing.Point(51, 27)
        Me.MaximalkennfeldServomotorDrehzahlLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.MaximalkennfeldServomotorDrehzahlLabel.Name = "MaximalkennfeldServomotorDrehzahlLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldServomotorDrehzahlLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldServomotorDrehzahlLabel, Nothing)
        Me.MaximalkennfeldServomotorDrehzahlLabel.Size = New System.Drawing.Size(50, 18)
        Me.MaximalkennfeldServomotorDrehzahlLabel.TabIndex = 2
        Me.MaximalkennfeldServomotorDrehzahlLabel.Text = "Drehzahl"
        '
        'MaximalkennfeldServomotorDrehmomentLabel
        '
        Me.MaximalkennfeldServomotorDrehmomentLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MaximalkennfeldServomotorDrehmomentLabel.Location = New System.Drawing.Point(227, 27)
        Me.MaximalkennfeldServomotorDrehmomentLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.MaximalkennfeldServomotorDrehmomentLabel.Name = "MaximalkennfeldServomotorDrehmomentLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldServomotorDrehmomentLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldServomotorDrehmomentLabel, Nothing)
        Me.MaximalkennfeldServomotorDrehmomentLabel.Size = New System.Drawing.Size(73, 18)
        Me.MaximalkennfeldServomotorDrehmomentLabel.TabIndex = 13
        Me.MaximalkennfeldServomotorDrehmomentLabel.Text = "Drehmoment"
        '
        'Servomotor_Max0n_TechnischerWert
        '
        Me.Servomotor_Max0n_TechnischerWert.AutoSize = true
        Me.Servomotor_Max0n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max0n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max0n_TechnischerWert.Bezeichnung = "1*"
        Me.Servomotor_Max0n_TechnischerWert.BorderHighlighted = false
        Me.Servomotor_Max0n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max0n_TechnischerWert, 2)
        Me.Servomotor_Max0n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max0n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max0n_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.Servomotor_Max0n_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.Servomotor_Max0n_TechnischerWert.EinheitenDropDownEnabled = true
        Me.Servomotor_Max0n_TechnischerWert.EinheitenID = 0
        Me.Servomotor_Max0n_TechnischerWert.EnableLayoutWhitespace = false
        Me.Servomotor_Max0n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max0n_TechnischerWert.Location = New System.Drawing.Point(3, 48)
        Me.Servomotor_Max0n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max0n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max0n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max0n_TechnischerWert.Name = "Servomotor_Max0n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max0n_TechnischerWert, true)
        Me.Servomotor_Max0n_TechnischerWert.ReadOnly = true
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max0n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max0n_TechnischerWert, Nothing)
        Me.Servomotor_Max0n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max0n_TechnischerWert.TabIndex = 14
        '
        'Servomotor_Max0T_TechnischerWert
        '
        Me.Servomotor_Max0T_TechnischerWert.AutoSize = true
        Me.Servomotor_Max0T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max0T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max0T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max0T_TechnischerWert.BezeichnungAnzeigen = false
        Me.Servomotor_Max0T_TechnischerWert.BorderHighlighted = false
        Me.Servomotor_Max0T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max0T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max0T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max0T_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.Servomotor_Max0T_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.Servomotor_Max0T_TechnischerWert.EinheitenDropDownEnabled = true
        Me.Servomotor_Max0T_TechnischerWert.EinheitenID = 0
        Me.Servomotor_Max0T_TechnischerWert.EnableLayoutWhitespace = false
        Me.Servomotor_Max0T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max0T_TechnischerWert.Location = New System.Drawing.Point(227, 48)
        Me.Servomotor_Max0T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max0T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max0T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max0T_TechnischerWert.Name = "Servomotor_Max0T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max0T_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max0T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max0T_TechnischerWert, Nothing)
        Me.Servomotor_Max0T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max0T_TechnischerWert.TabIndex = 15
        '
        'Servomotor_Max1n_TechnischerWert
        '
        Me.Servomotor_Max1n_TechnischerWert.AutoSize = true
        Me.Servomotor_Max1n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max1n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max1n_TechnischerWert.Bezeichnung = "2*"
        Me.Servomotor_Max1n_TechnischerWert.BorderHighlighted = false
        Me.Servomotor_Max1n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max1n_TechnischerWert, 2)
        Me.Servomotor_Max1n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max1n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max1n_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.Servomotor_Max1n_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.Servomotor_Max1n_TechnischerWert.EinheitenDropDownEnabled = true
        Me.Servomotor_Max1n_TechnischerWert.EinheitenID = 0
        Me.Servomotor_Max1n_TechnischerWert.EnableLayoutWhitespace = false
        Me.Servomotor_Max1n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max1n_TechnischerWert.Location = New System.Drawing.Point(3, 75)
        Me.Servomotor_Max1n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max1n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max1n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max1n_TechnischerWert.Name = "Servomotor_Max1n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max1n_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max1n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max1n_TechnischerWert, Nothing)
        Me.Servomotor_Max1n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max1n_TechnischerWert.TabIndex = 16
        '
        'Servomotor_Max1T_TechnischerWert
        '
        Me.Servomotor_Max1T_TechnischerWert.AutoSize = true
        Me.Servomotor_Max1T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max1T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max1T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max1T_TechnischerWert.BezeichnungAnzeigen = false
        Me.Servomotor_Max1T_TechnischerWert.BorderHighlighted = false
        Me.Servomotor_Max1T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max1T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max1T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max1T_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.Servomotor_Max1T_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.Servomotor_Max1T_TechnischerWert.EinheitenDropDownEnabled = true
        Me.Servomotor_Max1T_TechnischerWert.EinheitenID = 0
        Me.Servomotor_Max1T_TechnischerWert.EnableLayoutWhitespace = false
        Me.Servomotor_Max1T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max1T_TechnischerWert.Location = New System.Drawing.Point(227, 75)
        Me.Servomotor_Max1T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max1T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max1T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max1T_TechnischerWert.Name = "Servomotor_Max1T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max1T_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max1T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max1T_TechnischerWert, Nothing)
        Me.Servomotor_Max1T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max1T_TechnischerWert.TabIndex = 17
        '
        'Servomotor_Max2n_TechnischerWert
        '
        Me.Servomotor_Max2n_TechnischerWert.AutoSize = true
        Me.Servomotor_Max2n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max2n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max2n_TechnischerWert.Bezeichnung = "3*"
        Me.Servomotor_Max2n_TechnischerWert.BorderHighlighted = false
        Me.Servomotor_Max2n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max2n_TechnischerWert, 2)
        Me.Servomotor_Max2n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max2n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max2n_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.Servomotor_Max2n_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.Servomotor_Max2n_TechnischerWert.EinheitenDropDownEnabled = true
        Me.Servomotor_Max2n_TechnischerWert.EinheitenID = 0
        Me.Servomotor_Max2n_TechnischerWert.EnableLayoutWhitespace = false
        Me.Servomotor_Max2n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max2n_TechnischerWert.Location = New System.Drawing.Point(3, 102)
        Me.Servomotor_Max2n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max2n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max2n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max2n_TechnischerWert.Name = "Servomotor_Max2n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max2n_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max2n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max2n_TechnischerWert, Nothing)
        Me.Servomotor_Max2n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max2n_TechnischerWert.TabIndex = 18
        '
        'Servomotor_Max2T_TechnischerWert
        '
        Me.Servomotor_Max2T_TechnischerWert.AutoSize = true
        Me.Servomotor_Max2T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max2T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max2T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max2T_TechnischerWert.BezeichnungAnzeigen = false
        Me.Servomotor_Max2T_TechnischerWert.BorderHighlighted = false
        Me.Servomotor_Max2T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max2T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max2T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max2T_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.Servomotor_Max2T_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.Servomotor_Max2T_TechnischerWert.EinheitenDropDownEnabled = true
        Me.Servomotor_Max2T_TechnischerWert.EinheitenID = 0
        Me.Servomotor_Max2T_TechnischerWert.EnableLayoutWhitespace = false
        Me.Servomotor_Max2T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max2T_TechnischerWert.Location = New System.Drawing.Point(227, 102)
        Me.Servomotor_Max2T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max2T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max2T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max2T_TechnischerWert.Name = "Servomotor_Max2T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max2T_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max2T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max2T_TechnischerWert, Nothing)
        Me.Servomotor_Max2T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max2T_TechnischerWert.TabIndex = 19
        '
        'Servomotor_Max3n_TechnischerWert
        '
        Me.Servomotor_Max3n_TechnischerWert.AutoSize = true
        Me.Servomotor_Max3n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max3n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max3n_TechnischerWert.Bezeichnung = "4"
        Me.Servomotor_Max3n_TechnischerWert.BorderHighlighted = false
        Me.Servomotor_Max3n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max3n_TechnischerWert, 2)
        Me.Servomotor_Max3n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max3n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max3n_TechnischerWert.EinheitenDropDownAnzeigen = false
        Me.Servomotor_Max3n_TechnischerWert.EinheitenDropDownCollapsed = true
        Me.Servomotor_Max3n_TechnischerWert.EinheitenDropDownEnabled = true
        Me.Servomotor_Max3n_TechnischerWert.EinheitenID = 0
        Me.Servomotor_Max3n_TechnischerWert.EnableLayoutWhitespace = false
        Me.Servomotor_Max3n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max3n_TechnischerWert.Location = New System.Drawing.Point(3, 129)
        Me.Servomotor_Max3n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max3n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max3n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max3n_TechnischerWert.Name = "Servomotor_Max3n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max3n_TechnischerWert, true)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max3n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max3n_TechnischerWert, Nothing)
        Me.Servomotor_Max3n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max3n_TechnischerWert.TabIndex = 20
        '
        'Servomotor_Max3T_TechnischerWert
        '
        Me.Servomotor_Max3T_TechnischerWert.AutoSize = true
        Me.Servomotor_Max3T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max3T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max3T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max3T_TechnischerWert.BezeichnungAnzeigen = false
        Me.Servomotor_Max3T_TechnischerWert.BorderHighlighted = false
        Me.Servomotor_Max3T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max3T_TechnischerWert.DefaultEinheitenID = Nothing
    End Sub
End Class
End Namespace
