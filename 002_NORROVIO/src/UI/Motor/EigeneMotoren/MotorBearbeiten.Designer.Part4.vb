Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.Cont0n_TechnischerWert.TabIndex = 14
        CType(Me.Cont1n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont1n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont1n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont1n_TechnischerWert.Bezeichnung = "2*"
        Me.Cont1n_TechnischerWert.BorderHighlighted = False
        Me.Cont1n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont1n_TechnischerWert, 2)
        Me.Cont1n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont1n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont1n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont1n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont1n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont1n_TechnischerWert.EinheitenID = 0
        Me.Cont1n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont1n_TechnischerWert.LabelWidth = 40
        Me.Cont1n_TechnischerWert.Location = New System.Drawing.Point(3, 75)
        Me.Cont1n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont1n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont1n_TechnischerWert.Minimum = Nothing
        Me.Cont1n_TechnischerWert.Name = "Cont1n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont1n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont1n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont1n_TechnischerWert, Nothing)
        Me.Cont1n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont1n_TechnischerWert.TabIndex = 15
        CType(Me.Cont2n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont2n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont2n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont2n_TechnischerWert.Bezeichnung = "3*"
        Me.Cont2n_TechnischerWert.BorderHighlighted = False
        Me.Cont2n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont2n_TechnischerWert, 2)
        Me.Cont2n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont2n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont2n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont2n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont2n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont2n_TechnischerWert.EinheitenID = 0
        Me.Cont2n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont2n_TechnischerWert.LabelWidth = 40
        Me.Cont2n_TechnischerWert.Location = New System.Drawing.Point(3, 102)
        Me.Cont2n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont2n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont2n_TechnischerWert.Minimum = Nothing
        Me.Cont2n_TechnischerWert.Name = "Cont2n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont2n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont2n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont2n_TechnischerWert, Nothing)
        Me.Cont2n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont2n_TechnischerWert.TabIndex = 16
        CType(Me.Cont3n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont3n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont3n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont3n_TechnischerWert.Bezeichnung = "4"
        Me.Cont3n_TechnischerWert.BorderHighlighted = False
        Me.Cont3n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont3n_TechnischerWert, 2)
        Me.Cont3n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont3n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont3n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont3n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont3n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont3n_TechnischerWert.EinheitenID = 0
        Me.Cont3n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont3n_TechnischerWert.LabelWidth = 40
        Me.Cont3n_TechnischerWert.Location = New System.Drawing.Point(3, 129)
        Me.Cont3n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont3n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont3n_TechnischerWert.Minimum = Nothing
        Me.Cont3n_TechnischerWert.Name = "Cont3n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont3n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont3n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont3n_TechnischerWert, Nothing)
        Me.Cont3n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont3n_TechnischerWert.TabIndex = 17
        CType(Me.Cont4n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont4n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont4n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont4n_TechnischerWert.Bezeichnung = "5"
        Me.Cont4n_TechnischerWert.BorderHighlighted = False
        Me.Cont4n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont4n_TechnischerWert, 2)
        Me.Cont4n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont4n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont4n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont4n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont4n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont4n_TechnischerWert.EinheitenID = 0
        Me.Cont4n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont4n_TechnischerWert.LabelWidth = 40
        Me.Cont4n_TechnischerWert.Location = New System.Drawing.Point(3, 156)
        Me.Cont4n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont4n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont4n_TechnischerWert.Minimum = Nothing
        Me.Cont4n_TechnischerWert.Name = "Cont4n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont4n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont4n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont4n_TechnischerWert, Nothing)
        Me.Cont4n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont4n_TechnischerWert.TabIndex = 18
        CType(Me.Cont5n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont5n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont5n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont5n_TechnischerWert.Bezeichnung = "6"
        Me.Cont5n_TechnischerWert.BorderHighlighted = False
        Me.Cont5n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont5n_TechnischerWert, 2)
        Me.Cont5n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont5n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont5n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont5n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont5n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont5n_TechnischerWert.EinheitenID = 0
        Me.Cont5n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont5n_TechnischerWert.LabelWidth = 40
        Me.Cont5n_TechnischerWert.Location = New System.Drawing.Point(3, 183)
        Me.Cont5n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont5n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont5n_TechnischerWert.Minimum = Nothing
        Me.Cont5n_TechnischerWert.Name = "Cont5n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont5n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont5n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont5n_TechnischerWert, Nothing)
        Me.Cont5n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont5n_TechnischerWert.TabIndex = 19
        CType(Me.Cont6n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont6n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont6n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont6n_TechnischerWert.Bezeichnung = "7"
        Me.Cont6n_TechnischerWert.BorderHighlighted = False
        Me.Cont6n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont6n_TechnischerWert, 2)
        Me.Cont6n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont6n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont6n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont6n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont6n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont6n_TechnischerWert.EinheitenID = 0
        Me.Cont6n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont6n_TechnischerWert.LabelWidth = 40
        Me.Cont6n_TechnischerWert.Location = New System.Drawing.Point(3, 210)
        Me.Cont6n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont6n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont6n_TechnischerWert.Minimum = Nothing
        Me.Cont6n_TechnischerWert.Name = "Cont6n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont6n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont6n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont6n_TechnischerWert, Nothing)
        Me.Cont6n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont6n_TechnischerWert.TabIndex = 20
        CType(Me.Cont7n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont7n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont7n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont7n_TechnischerWert.Bezeichnung = "8"
        Me.Cont7n_TechnischerWert.BorderHighlighted = False
        Me.Cont7n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont7n_TechnischerWert, 2)
        Me.Cont7n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont7n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont7n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont7n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont7n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont7n_TechnischerWert.EinheitenID = 0
        Me.Cont7n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont7n_TechnischerWert.LabelWidth = 40
        Me.Cont7n_TechnischerWert.Location = New System.Drawing.Point(3, 237)
        Me.Cont7n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont7n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont7n_TechnischerWert.Minimum = Nothing
        Me.Cont7n_TechnischerWert.Name = "Cont7n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont7n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont7n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont7n_TechnischerWert, Nothing)
        Me.Cont7n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont7n_TechnischerWert.TabIndex = 21
        CType(Me.Cont8n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont8n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont8n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont8n_TechnischerWert.Bezeichnung = "9"
        Me.Cont8n_TechnischerWert.BorderHighlighted = False
        Me.Cont8n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont8n_TechnischerWert, 2)
        Me.Cont8n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont8n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont8n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont8n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont8n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont8n_TechnischerWert.EinheitenID = 0
        Me.Cont8n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont8n_TechnischerWert.LabelWidth = 40
        Me.Cont8n_TechnischerWert.Location = New System.Drawing.Point(3, 264)
        Me.Cont8n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont8n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont8n_TechnischerWert.Minimum = Nothing
        Me.Cont8n_TechnischerWert.Name = "Cont8n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont8n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont8n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont8n_TechnischerWert, Nothing)
        Me.Cont8n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont8n_TechnischerWert.TabIndex = 22
        CType(Me.Cont9n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont9n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont9n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont9n_TechnischerWert.Bezeichnung = "10"
        Me.Cont9n_TechnischerWert.BorderHighlighted = False
        Me.Cont9n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel18.SetColumnSpan(Me.Cont9n_TechnischerWert, 2)
        Me.Cont9n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont9n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont9n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont9n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont9n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont9n_TechnischerWert.EinheitenID = 0
        Me.Cont9n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont9n_TechnischerWert.LabelWidth = 40
        Me.Cont9n_TechnischerWert.Location = New System.Drawing.Point(3, 291)
        Me.Cont9n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Cont9n_TechnischerWert.Maximum = CType(80000.0R, Double?)
        Me.Cont9n_TechnischerWert.Minimum = Nothing
        Me.Cont9n_TechnischerWert.Name = "Cont9n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont9n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont9n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont9n_TechnischerWert, Nothing)
        Me.Cont9n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Cont9n_TechnischerWert.TabIndex = 23
        Me.WicklungstemperaturdifferenzLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel18.SetColumnSpan(Me.WicklungstemperaturdifferenzLabel, 2)
        Me.WicklungstemperaturdifferenzLabel.Location = New System.Drawing.Point(51, 315)
        Me.WicklungstemperaturdifferenzLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.WicklungstemperaturdifferenzLabel.Name = "WicklungstemperaturdifferenzLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WicklungstemperaturdifferenzLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WicklungstemperaturdifferenzLabel, Nothing)
        Me.WicklungstemperaturdifferenzLabel.Size = New System.Drawing.Size(167, 18)
        Me.WicklungstemperaturdifferenzLabel.TabIndex = 25
        Me.WicklungstemperaturdifferenzLabel.Text = "Wicklungstemeraturdifferenz [K]"
        CType(Me.Cont0T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont0T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont0T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont0T_TechnischerWert.Bezeichnung = ""
        Me.Cont0T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont0T_TechnischerWert.BorderHighlighted = False
        Me.Cont0T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont0T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont0T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont0T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont0T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont0T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont0T_TechnischerWert.EinheitenID = 0
        Me.Cont0T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont0T_TechnischerWert.LabelWidth = 86
        Me.Cont0T_TechnischerWert.Location = New System.Drawing.Point(227, 48)
        Me.Cont0T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont0T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont0T_TechnischerWert.Minimum = Nothing
        Me.Cont0T_TechnischerWert.Name = "Cont0T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont0T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont0T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont0T_TechnischerWert, Nothing)
        Me.Cont0T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont0T_TechnischerWert.TabIndex = 27
        CType(Me.Cont1T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont1T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont1T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont1T_TechnischerWert.Bezeichnung = ""
        Me.Cont1T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont1T_TechnischerWert.BorderHighlighted = False
        Me.Cont1T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont1T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont1T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont1T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont1T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont1T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont1T_TechnischerWert.EinheitenID = 0
        Me.Cont1T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont1T_TechnischerWert.LabelWidth = 86
        Me.Cont1T_TechnischerWert.Location = New System.Drawing.Point(227, 75)
        Me.Cont1T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont1T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont1T_TechnischerWert.Minimum = Nothing
        Me.Cont1T_TechnischerWert.Name = "Cont1T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont1T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont1T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont1T_TechnischerWert, Nothing)
        Me.Cont1T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont1T_TechnischerWert.TabIndex = 28
        CType(Me.Cont2T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont2T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont2T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont2T_TechnischerWert.Bezeichnung = ""
        Me.Cont2T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont2T_TechnischerWert.BorderHighlighted = False
        Me.Cont2T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont2T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont2T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont2T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont2T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont2T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont2T_TechnischerWert.EinheitenID = 0
        Me.Cont2T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont2T_TechnischerWert.LabelWidth = 86
        Me.Cont2T_TechnischerWert.Location = New System.Drawing.Point(227, 102)
        Me.Cont2T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont2T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont2T_TechnischerWert.Minimum = Nothing
        Me.Cont2T_TechnischerWert.Name = "Cont2T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont2T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont2T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont2T_TechnischerWert, Nothing)
        Me.Cont2T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont2T_TechnischerWert.TabIndex = 29
        CType(Me.Cont3T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont3T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont3T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont3T_TechnischerWert.Bezeichnung = ""
        Me.Cont3T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont3T_TechnischerWert.BorderHighlighted = False
        Me.Cont3T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont3T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont3T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont3T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont3T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont3T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont3T_TechnischerWert.EinheitenID = 0
        Me.Cont3T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont3T_TechnischerWert.LabelWidth = 86
        Me.Cont3T_TechnischerWert.Location = New System.Drawing.Point(227, 129)
        Me.Cont3T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont3T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont3T_TechnischerWert.Minimum = Nothing
        Me.Cont3T_TechnischerWert.Name = "Cont3T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont3T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont3T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont3T_TechnischerWert, Nothing)
        Me.Cont3T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont3T_TechnischerWert.TabIndex = 30
        CType(Me.Cont4T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont4T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont4T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont4T_TechnischerWert.Bezeichnung = ""
        Me.Cont4T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont4T_TechnischerWert.BorderHighlighted = False
        Me.Cont4T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont4T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont4T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont4T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont4T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont4T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont4T_TechnischerWert.EinheitenID = 0
        Me.Cont4T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont4T_TechnischerWert.LabelWidth = 86
        Me.Cont4T_TechnischerWert.Location = New System.Drawing.Point(227, 156)
        Me.Cont4T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont4T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont4T_TechnischerWert.Minimum = Nothing
        Me.Cont4T_TechnischerWert.Name = "Cont4T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont4T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont4T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont4T_TechnischerWert, Nothing)
        Me.Cont4T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont4T_TechnischerWert.TabIndex = 31
        CType(Me.Cont5T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont5T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont5T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont5T_TechnischerWert.Bezeichnung = ""
        Me.Cont5T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont5T_TechnischerWert.BorderHighlighted = False
        Me.Cont5T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont5T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont5T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont5T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont5T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont5T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont5T_TechnischerWert.EinheitenID = 0
        Me.Cont5T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont5T_TechnischerWert.LabelWidth = 86
        Me.Cont5T_TechnischerWert.Location = New System.Drawing.Point(227, 183)
        Me.Cont5T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont5T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont5T_TechnischerWert.Minimum = Nothing
        Me.Cont5T_TechnischerWert.Name = "Cont5T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont5T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont5T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont5T_TechnischerWert, Nothing)
        Me.Cont5T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont5T_TechnischerWert.TabIndex = 32
        CType(Me.Cont6T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont6T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont6T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont6T_TechnischerWert.Bezeichnung = ""
        Me.Cont6T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont6T_TechnischerWert.BorderHighlighted = False
        Me.Cont6T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont6T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont6T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont6T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont6T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont6T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont6T_TechnischerWert.EinheitenID = 0
        Me.Cont6T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont6T_TechnischerWert.LabelWidth = 86
        Me.Cont6T_TechnischerWert.Location = New System.Drawing.Point(227, 210)
        Me.Cont6T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont6T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont6T_TechnischerWert.Minimum = Nothing
        Me.Cont6T_TechnischerWert.Name = "Cont6T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont6T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont6T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont6T_TechnischerWert, Nothing)
        Me.Cont6T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont6T_TechnischerWert.TabIndex = 33
        CType(Me.Cont7T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont7T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont7T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont7T_TechnischerWert.Bezeichnung = ""
        Me.Cont7T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont7T_TechnischerWert.BorderHighlighted = False
        Me.Cont7T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont7T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont7T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont7T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont7T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont7T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont7T_TechnischerWert.EinheitenID = 0
        Me.Cont7T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont7T_TechnischerWert.LabelWidth = 86
        Me.Cont7T_TechnischerWert.Location = New System.Drawing.Point(227, 237)
        Me.Cont7T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont7T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont7T_TechnischerWert.Minimum = Nothing
        Me.Cont7T_TechnischerWert.Name = "Cont7T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont7T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont7T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont7T_TechnischerWert, Nothing)
        Me.Cont7T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont7T_TechnischerWert.TabIndex = 34
        CType(Me.Cont8T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont8T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont8T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont8T_TechnischerWert.Bezeichnung = ""
        Me.Cont8T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont8T_TechnischerWert.BorderHighlighted = False
        Me.Cont8T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont8T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont8T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont8T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont8T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont8T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont8T_TechnischerWert.EinheitenID = 0
        Me.Cont8T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont8T_TechnischerWert.LabelWidth = 86
        Me.Cont8T_TechnischerWert.Location = New System.Drawing.Point(227, 264)
        Me.Cont8T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont8T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont8T_TechnischerWert.Minimum = Nothing
        Me.Cont8T_TechnischerWert.Name = "Cont8T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont8T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont8T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont8T_TechnischerWert, Nothing)
        Me.Cont8T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont8T_TechnischerWert.TabIndex = 35
        CType(Me.Cont9T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Cont9T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cont9T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cont9T_TechnischerWert.Bezeichnung = ""
        Me.Cont9T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Cont9T_TechnischerWert.BorderHighlighted = False
        Me.Cont9T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cont9T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cont9T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cont9T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cont9T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Cont9T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cont9T_TechnischerWert.EinheitenID = 0
        Me.Cont9T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Cont9T_TechnischerWert.LabelWidth = 86
        Me.Cont9T_TechnischerWert.Location = New System.Drawing.Point(227, 291)
        Me.Cont9T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Cont9T_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Cont9T_TechnischerWert.Minimum = Nothing
        Me.Cont9T_TechnischerWert.Name = "Cont9T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Cont9T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cont9T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cont9T_TechnischerWert, Nothing)
        Me.Cont9T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Cont9T_TechnischerWert.TabIndex = 36
        CType(Me.Wicklungstemperaturdifferenz_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Wicklungstemperaturdifferenz_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Wicklungstemperaturdifferenz_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Wicklungstemperaturdifferenz_TechnischerWert.Bezeichnung = ""
        Me.Wicklungstemperaturdifferenz_TechnischerWert.BezeichnungAnzeigen = False
        Me.Wicklungstemperaturdifferenz_TechnischerWert.BorderHighlighted = False
        Me.Wicklungstemperaturdifferenz_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Wicklungstemperaturdifferenz_TechnischerWert.DefaultEinheitenID = CType(1, Short)
        Me.Wicklungstemperaturdifferenz_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wicklungstemperaturdifferenz_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Wicklungstemperaturdifferenz_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Wicklungstemperaturdifferenz_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Wicklungstemperaturdifferenz_TechnischerWert.EinheitenID = 0
        Me.Wicklungstemperaturdifferenz_TechnischerWert.EnableLayoutWhitespace = False
        Me.Wicklungstemperaturdifferenz_TechnischerWert.LabelWidth = 86
        Me.Wicklungstemperaturdifferenz_TechnischerWert.Location = New System.Drawing.Point(51, 336)
        Me.Wicklungstemperaturdifferenz_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Temperatur
        Me.Wicklungstemperaturdifferenz_TechnischerWert.Maximum = CType(1500.0R, Double?)
        Me.Wicklungstemperaturdifferenz_TechnischerWert.Minimum = Nothing
        Me.Wicklungstemperaturdifferenz_TechnischerWert.Name = "Wicklungstemperaturdifferenz_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Wicklungstemperaturdifferenz_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Wicklungstemperaturdifferenz_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Wicklungstemperaturdifferenz_TechnischerWert, Nothing)
        Me.Wicklungstemperaturdifferenz_TechnischerWert.Size = New System.Drawing.Size(170, 20)
        Me.Wicklungstemperaturdifferenz_TechnischerWert.TabIndex = 26
        Me.RadLabel1.Location = New System.Drawing.Point(3, 336)
        Me.RadLabel1.Name = "RadLabel1"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadLabel1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadLabel1, Nothing)
        Me.RadLabel1.Size = New System.Drawing.Size(19, 18)
        Me.RadLabel1.TabIndex = 37
        Me.RadLabel1.Text = "dT"
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.NennkennfeldServomotorHinweisLabel, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.NennkennfeldServomotorServomotorLabel, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.PictureBox6, 1, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel16.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(1158, 100)
        Me.TableLayoutPanel16.TabIndex = 0
        Me.NennkennfeldServomotorHinweisLabel.Location = New System.Drawing.Point(3, 54)
        Me.NennkennfeldServomotorHinweisLabel.Name = "NennkennfeldServomotorHinweisLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldServomotorHinweisLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldServomotorHinweisLabel, Nothing)
        Me.NennkennfeldServomotorHinweisLabel.Size = New System.Drawing.Size(291, 18)
        Me.NennkennfeldServomotorHinweisLabel.TabIndex = 106
        Me.NennkennfeldServomotorHinweisLabel.Text = "Die Auslegung des Motors erfolgt anhand der Kennlinien"
        Me.NennkennfeldServomotorServomotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NennkennfeldServomotorServomotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.NennkennfeldServomotorServomotorLabel.Location = New System.Drawing.Point(3, 15)
        Me.NennkennfeldServomotorServomotorLabel.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.NennkennfeldServomotorServomotorLabel.Name = "NennkennfeldServomotorServomotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldServomotorServomotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldServomotorServomotorLabel, Nothing)
        Me.NennkennfeldServomotorServomotorLabel.Size = New System.Drawing.Size(82, 21)
        Me.NennkennfeldServomotorServomotorLabel.TabIndex = 1
        Me.NennkennfeldServomotorServomotorLabel.Text = "Servomotor"
        Me.PictureBox6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox6.DefaultImage = Nothing
        Me.PictureBox6.DefaultSvgImageXml = ""
        Me.PictureBox6.DefaultText = Nothing
        Me.PictureBox6.Image = My.Resources.Res_Motor.Motoreingabe_Kennfeld_nenn_Icon
        Me.PictureBox6.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.PictureBox6.Location = New System.Drawing.Point(1075, 10)
        Me.PictureBox6.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox6.Name = "PictureBox6"
        Me.TableLayoutPanel16.SetRowSpan(Me.PictureBox6, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox6, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox6, Nothing)
        Me.PictureBox6.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox6.TabIndex = 105
        Me.PictureBox6.TabStop = False
        Me.StartStoppKennfeldSchrittmotorTabPage.Controls.Add(Me.TableLayoutPanel19)
        Me.StartStoppKennfeldSchrittmotorTabPage.Location = New System.Drawing.Point(4, 22)
        Me.StartStoppKennfeldSchrittmotorTabPage.Name = "StartStoppKennfeldSchrittmotorTabPage"
        Me.StartStoppKennfeldSchrittmotorTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.StartStoppKennfeldSchrittmotorTabPage.Size = New System.Drawing.Size(1178, 632)
        Me.StartStoppKennfeldSchrittmotorTabPage.TabIndex = 4
        Me.StartStoppKennfeldSchrittmotorTabPage.Text = "Start-Stopp Kennfeld"
        Me.StartStoppKennfeldSchrittmotorTabPage.UseVisualStyleBackColor = True
        Me.TableLayoutPanel19.ColumnCount = 1
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.RadGroupBox5, 0, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.TableLayoutPanel20, 0, 0)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(10, 3)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 2
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(1158, 619)
        Me.TableLayoutPanel19.TabIndex = 0
        Me.RadGroupBox5.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox5.BackColor = System.Drawing.Color.White
        Me.RadGroupBox5.Controls.Add(Me.TableLayoutPanel21)
        Me.RadGroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox5.HeaderText = ""
        Me.RadGroupBox5.Location = New System.Drawing.Point(3, 103)
        Me.RadGroupBox5.Name = "RadGroupBox5"
        Me.RadGroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox5, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox5, Nothing)
        Me.RadGroupBox5.Size = New System.Drawing.Size(1152, 513)
        Me.RadGroupBox5.TabIndex = 3
        Me.TableLayoutPanel21.ColumnCount = 3
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel21.Controls.Add(Me.NennkennfeldSchrittmotorNenneigenschaftenLabel, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.FS_TechnischerWert, 0, 2)
        Me.TableLayoutPanel21.Controls.Add(Me.FMS_TechnischerWert, 0, 3)
        Me.TableLayoutPanel21.Controls.Add(Me.MS_TechnischerWert, 0, 4)
        Me.TableLayoutPanel21.Controls.Add(Me.NennkennfeldSchrittmotorSchrittzahlLabel, 1, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.As1_TechnischerWert, 1, 2)
        Me.TableLayoutPanel21.Controls.Add(Me.As2_TechnischerWert, 1, 3)
        Me.TableLayoutPanel21.Controls.Add(Me.As3_TechnischerWert, 1, 4)
        Me.TableLayoutPanel21.Controls.Add(Me.As4_TechnischerWert, 1, 5)
        Me.TableLayoutPanel21.Controls.Add(Me.As5_TechnischerWert, 1, 6)
        Me.TableLayoutPanel21.Controls.Add(Me.As6_TechnischerWert, 1, 7)
        Me.TableLayoutPanel21.Controls.Add(Me.As7_TechnischerWert, 1, 8)
        Me.TableLayoutPanel21.Controls.Add(Me.As8_TechnischerWert, 1, 9)
        Me.TableLayoutPanel21.Controls.Add(Me.As9_TechnischerWert, 1, 10)
        Me.TableLayoutPanel21.Controls.Add(Me.As10_TechnischerWert, 1, 11)
        Me.TableLayoutPanel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 13
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(1148, 509)
        Me.TableLayoutPanel21.TabIndex = 0
        Me.NennkennfeldSchrittmotorNenneigenschaftenLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NennkennfeldSchrittmotorNenneigenschaftenLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.NennkennfeldSchrittmotorNenneigenschaftenLabel.Location = New System.Drawing.Point(3, 5)
        Me.NennkennfeldSchrittmotorNenneigenschaftenLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.NennkennfeldSchrittmotorNenneigenschaftenLabel.Name = "NennkennfeldSchrittmotorNenneigenschaftenLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldSchrittmotorNenneigenschaftenLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldSchrittmotorNenneigenschaftenLabel, Nothing)
        Me.NennkennfeldSchrittmotorNenneigenschaftenLabel.Size = New System.Drawing.Size(129, 21)
        Me.NennkennfeldSchrittmotorNenneigenschaftenLabel.TabIndex = 1
        Me.NennkennfeldSchrittmotorNenneigenschaftenLabel.Text = "Nenneigenschaften"
        CType(Me.FS_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.FS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FS_TechnischerWert.Bezeichnung = "f<sub>S</sub>"
        Me.FS_TechnischerWert.BorderHighlighted = False
        Me.FS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FS_TechnischerWert.DefaultEinheitenID = CType(7, Short)
        Me.FS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FS_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FS_TechnischerWert.EinheitenID = 0
        Me.FS_TechnischerWert.EnableLayoutWhitespace = False
        Me.FS_TechnischerWert.LabelWidth = 25
        Me.FS_TechnischerWert.Location = New System.Drawing.Point(3, 60)
        Me.FS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.FS_TechnischerWert.Maximum = Nothing
        Me.FS_TechnischerWert.Minimum = Nothing
        Me.FS_TechnischerWert.Name = "FS_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.FS_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FS_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FS_TechnischerWert, "norrovio_Max_Startfrequenz")
        Me.FS_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.FS_TechnischerWert.TabIndex = 2
        CType(Me.FMS_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.FMS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FMS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FMS_TechnischerWert.Bezeichnung = "f<sub>MS</sub>"
        Me.FMS_TechnischerWert.BorderHighlighted = False
        Me.FMS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FMS_TechnischerWert.DefaultEinheitenID = CType(7, Short)
        Me.FMS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FMS_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FMS_TechnischerWert.EinheitenID = 0
        Me.FMS_TechnischerWert.EnableLayoutWhitespace = False
        Me.FMS_TechnischerWert.LabelWidth = 25
        Me.FMS_TechnischerWert.Location = New System.Drawing.Point(3, 87)
        Me.FMS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.FMS_TechnischerWert.Maximum = Nothing
        Me.FMS_TechnischerWert.Minimum = Nothing
        Me.FMS_TechnischerWert.Name = "FMS_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.FMS_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FMS_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FMS_TechnischerWert, "norrovio_Frequenz")
        Me.FMS_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.FMS_TechnischerWert.TabIndex = 3
    End Sub

End Class
End Namespace
