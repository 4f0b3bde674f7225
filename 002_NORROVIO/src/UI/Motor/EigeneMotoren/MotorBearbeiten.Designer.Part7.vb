Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MotorBearbeiten))
        Me.Schrittmotor_Max4f_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max4f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max4f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max4f_TechnischerWert.Bezeichnung = "5"
        Me.Schrittmotor_Max4f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max4f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max4f_TechnischerWert, 2)
        Me.Schrittmotor_Max4f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max4f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max4f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max4f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max4f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max4f_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max4f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max4f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max4f_TechnischerWert.Location = New System.Drawing.Point(3, 166)
        Me.Schrittmotor_Max4f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max4f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max4f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max4f_TechnischerWert.Name = "Schrittmotor_Max4f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max4f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max4f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max4f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max4f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max4f_TechnischerWert.TabIndex = 19
        '
        'Schrittmotor_Max5f_TechnischerWert
        '
        Me.Schrittmotor_Max5f_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max5f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max5f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max5f_TechnischerWert.Bezeichnung = "6"
        Me.Schrittmotor_Max5f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max5f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max5f_TechnischerWert, 2)
        Me.Schrittmotor_Max5f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max5f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max5f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max5f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max5f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max5f_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max5f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max5f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max5f_TechnischerWert.Location = New System.Drawing.Point(3, 193)
        Me.Schrittmotor_Max5f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max5f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max5f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max5f_TechnischerWert.Name = "Schrittmotor_Max5f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max5f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max5f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max5f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max5f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max5f_TechnischerWert.TabIndex = 20
        '
        'Schrittmotor_Max6f_TechnischerWert
        '
        Me.Schrittmotor_Max6f_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max6f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max6f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max6f_TechnischerWert.Bezeichnung = "7"
        Me.Schrittmotor_Max6f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max6f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max6f_TechnischerWert, 2)
        Me.Schrittmotor_Max6f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max6f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max6f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max6f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max6f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max6f_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max6f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max6f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max6f_TechnischerWert.Location = New System.Drawing.Point(3, 220)
        Me.Schrittmotor_Max6f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max6f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max6f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max6f_TechnischerWert.Name = "Schrittmotor_Max6f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max6f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max6f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max6f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max6f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max6f_TechnischerWert.TabIndex = 21
        '
        'Schrittmotor_Max7f_TechnischerWert
        '
        Me.Schrittmotor_Max7f_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max7f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max7f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max7f_TechnischerWert.Bezeichnung = "8"
        Me.Schrittmotor_Max7f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max7f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max7f_TechnischerWert, 2)
        Me.Schrittmotor_Max7f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max7f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max7f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max7f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max7f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max7f_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max7f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max7f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max7f_TechnischerWert.Location = New System.Drawing.Point(3, 247)
        Me.Schrittmotor_Max7f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max7f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max7f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max7f_TechnischerWert.Name = "Schrittmotor_Max7f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max7f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max7f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max7f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max7f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max7f_TechnischerWert.TabIndex = 22
        '
        'Schrittmotor_Max8f_TechnischerWert
        '
        Me.Schrittmotor_Max8f_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max8f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max8f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max8f_TechnischerWert.Bezeichnung = "9"
        Me.Schrittmotor_Max8f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max8f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max8f_TechnischerWert, 2)
        Me.Schrittmotor_Max8f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max8f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max8f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max8f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max8f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max8f_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max8f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max8f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max8f_TechnischerWert.Location = New System.Drawing.Point(3, 274)
        Me.Schrittmotor_Max8f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max8f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max8f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max8f_TechnischerWert.Name = "Schrittmotor_Max8f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max8f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max8f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max8f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max8f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max8f_TechnischerWert.TabIndex = 23
        '
        'Schrittmotor_Max9f_TechnischerWert
        '
        Me.Schrittmotor_Max9f_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max9f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max9f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max9f_TechnischerWert.Bezeichnung = "10"
        Me.Schrittmotor_Max9f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max9f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max9f_TechnischerWert, 2)
        Me.Schrittmotor_Max9f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max9f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max9f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max9f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max9f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max9f_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max9f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max9f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max9f_TechnischerWert.Location = New System.Drawing.Point(3, 301)
        Me.Schrittmotor_Max9f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max9f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max9f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max9f_TechnischerWert.Name = "Schrittmotor_Max9f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max9f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max9f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max9f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max9f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max9f_TechnischerWert.TabIndex = 24
        '
        'Schrittmotor_Max0T_TechnischerWert
        '
        Me.Schrittmotor_Max0T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max0T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max0T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max0T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max0T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max0T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max0T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max0T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max0T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max0T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max0T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max0T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max0T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max0T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max0T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max0T_TechnischerWert.Location = New System.Drawing.Point(227, 58)
        Me.Schrittmotor_Max0T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max0T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max0T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max0T_TechnischerWert.Name = "Schrittmotor_Max0T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max0T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max0T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max0T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max0T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max0T_TechnischerWert.TabIndex = 25
        '
        'Schrittmotor_Max1T_TechnischerWert
        '
        Me.Schrittmotor_Max1T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max1T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max1T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max1T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max1T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max1T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max1T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max1T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max1T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max1T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max1T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max1T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max1T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max1T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max1T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max1T_TechnischerWert.Location = New System.Drawing.Point(227, 85)
        Me.Schrittmotor_Max1T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max1T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max1T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max1T_TechnischerWert.Name = "Schrittmotor_Max1T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max1T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max1T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max1T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max1T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max1T_TechnischerWert.TabIndex = 26
        '
        'Schrittmotor_Max2T_TechnischerWert
        '
        Me.Schrittmotor_Max2T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max2T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max2T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max2T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max2T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max2T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max2T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max2T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max2T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max2T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max2T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max2T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max2T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max2T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max2T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max2T_TechnischerWert.Location = New System.Drawing.Point(227, 112)
        Me.Schrittmotor_Max2T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max2T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max2T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max2T_TechnischerWert.Name = "Schrittmotor_Max2T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max2T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max2T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max2T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max2T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max2T_TechnischerWert.TabIndex = 27
        '
        'Schrittmotor_Max3T_TechnischerWert
        '
        Me.Schrittmotor_Max3T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max3T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max3T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max3T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max3T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max3T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max3T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max3T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max3T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max3T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max3T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max3T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max3T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max3T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max3T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max3T_TechnischerWert.Location = New System.Drawing.Point(227, 139)
        Me.Schrittmotor_Max3T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max3T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max3T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max3T_TechnischerWert.Name = "Schrittmotor_Max3T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max3T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max3T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max3T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max3T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max3T_TechnischerWert.TabIndex = 28
        '
        'Schrittmotor_Max4T_TechnischerWert
        '
        Me.Schrittmotor_Max4T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max4T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max4T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max4T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max4T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max4T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max4T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max4T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max4T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max4T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max4T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max4T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max4T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max4T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max4T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max4T_TechnischerWert.Location = New System.Drawing.Point(227, 166)
        Me.Schrittmotor_Max4T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max4T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max4T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max4T_TechnischerWert.Name = "Schrittmotor_Max4T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max4T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max4T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max4T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max4T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max4T_TechnischerWert.TabIndex = 29
        '
        'Schrittmotor_Max5T_TechnischerWert
        '
        Me.Schrittmotor_Max5T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max5T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max5T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max5T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max5T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max5T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max5T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max5T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max5T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max5T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max5T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max5T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max5T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max5T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max5T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max5T_TechnischerWert.Location = New System.Drawing.Point(227, 193)
        Me.Schrittmotor_Max5T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max5T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max5T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max5T_TechnischerWert.Name = "Schrittmotor_Max5T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max5T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max5T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max5T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max5T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max5T_TechnischerWert.TabIndex = 30
        '
        'Schrittmotor_Max6T_TechnischerWert
        '
        Me.Schrittmotor_Max6T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max6T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max6T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max6T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max6T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max6T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max6T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max6T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max6T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max6T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max6T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max6T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max6T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max6T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max6T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max6T_TechnischerWert.Location = New System.Drawing.Point(227, 220)
        Me.Schrittmotor_Max6T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max6T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max6T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max6T_TechnischerWert.Name = "Schrittmotor_Max6T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max6T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max6T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max6T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max6T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max6T_TechnischerWert.TabIndex = 31
        '
        'Schrittmotor_Max7T_TechnischerWert
        '
        Me.Schrittmotor_Max7T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max7T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max7T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max7T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max7T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max7T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max7T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max7T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max7T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max7T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max7T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max7T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max7T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max7T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max7T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max7T_TechnischerWert.Location = New System.Drawing.Point(227, 247)
        Me.Schrittmotor_Max7T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max7T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max7T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max7T_TechnischerWert.Name = "Schrittmotor_Max7T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max7T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max7T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max7T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max7T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max7T_TechnischerWert.TabIndex = 32
        '
        'Schrittmotor_Max8T_TechnischerWert
        '
        Me.Schrittmotor_Max8T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max8T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max8T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max8T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max8T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max8T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max8T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max8T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max8T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max8T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max8T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max8T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max8T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max8T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max8T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max8T_TechnischerWert.Location = New System.Drawing.Point(227, 274)
        Me.Schrittmotor_Max8T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max8T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max8T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max8T_TechnischerWert.Name = "Schrittmotor_Max8T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max8T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max8T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max8T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max8T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max8T_TechnischerWert.TabIndex = 33
        '
        'Schrittmotor_Max9T_TechnischerWert
        '
        Me.Schrittmotor_Max9T_TechnischerWert.AutoSize = True
        Me.Schrittmotor_Max9T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max9T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max9T_TechnischerWert.Bezeichnung = ""
        Me.Schrittmotor_Max9T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Schrittmotor_Max9T_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max9T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Schrittmotor_Max9T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max9T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max9T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max9T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max9T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max9T_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Schrittmotor_Max9T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max9T_TechnischerWert.LabelWidth = 86
        Me.Schrittmotor_Max9T_TechnischerWert.Location = New System.Drawing.Point(227, 301)
        Me.Schrittmotor_Max9T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Schrittmotor_Max9T_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max9T_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max9T_TechnischerWert.Name = "Schrittmotor_Max9T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max9T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max9T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max9T_TechnischerWert, Nothing)
        Me.Schrittmotor_Max9T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Schrittmotor_Max9T_TechnischerWert.TabIndex = 34
        '
        'TableLayoutPanel27
        '
        Me.TableLayoutPanel27.AutoSize = True
        Me.TableLayoutPanel27.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel27.ColumnCount = 2
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel27.Controls.Add(Me.MaximalkennfeldSchrittmotorHinweisLabel, 0, 1)
        Me.TableLayoutPanel27.Controls.Add(Me.MaximalkennfeldSchrittmotorLabel, 0, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.PictureBox8, 1, 0)
        Me.TableLayoutPanel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel27.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel27.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        Me.TableLayoutPanel27.RowCount = 2
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel27.Size = New System.Drawing.Size(1158, 100)
        Me.TableLayoutPanel27.TabIndex = 0
        '
        'MaximalkennfeldSchrittmotorHinweisLabel
        '
        Me.MaximalkennfeldSchrittmotorHinweisLabel.Location = New System.Drawing.Point(3, 54)
        Me.MaximalkennfeldSchrittmotorHinweisLabel.Name = "MaximalkennfeldSchrittmotorHinweisLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldSchrittmotorHinweisLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldSchrittmotorHinweisLabel, Nothing)
        Me.MaximalkennfeldSchrittmotorHinweisLabel.Size = New System.Drawing.Size(291, 18)
        Me.MaximalkennfeldSchrittmotorHinweisLabel.TabIndex = 2
        Me.MaximalkennfeldSchrittmotorHinweisLabel.Text = "Die Auslegung des Motors erfolgt anhand der Kennlinien"
        '
        'MaximalkennfeldSchrittmotorLabel
        '
        Me.MaximalkennfeldSchrittmotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximalkennfeldSchrittmotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.MaximalkennfeldSchrittmotorLabel.Location = New System.Drawing.Point(3, 15)
        Me.MaximalkennfeldSchrittmotorLabel.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.MaximalkennfeldSchrittmotorLabel.Name = "MaximalkennfeldSchrittmotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldSchrittmotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldSchrittmotorLabel, Nothing)
        Me.MaximalkennfeldSchrittmotorLabel.Size = New System.Drawing.Size(88, 21)
        Me.MaximalkennfeldSchrittmotorLabel.TabIndex = 1
        Me.MaximalkennfeldSchrittmotorLabel.Text = "Schrittmotor"
        '
        'PictureBox8
        '
        Me.PictureBox8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox8.DefaultImage = Nothing
        Me.PictureBox8.DefaultSvgImageXml = ""
        Me.PictureBox8.DefaultText = Nothing
        Me.PictureBox8.Image = My.Resources.Res_Motor.Motoreingabe_Kennfeld_maximal_Icon
        Me.PictureBox8.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.PictureBox8.Location = New System.Drawing.Point(1075, 10)
        Me.PictureBox8.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox8.Name = "PictureBox8"
        Me.TableLayoutPanel27.SetRowSpan(Me.PictureBox8, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox8, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox8, Nothing)
        Me.PictureBox8.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox8.TabIndex = 118
        Me.PictureBox8.TabStop = False
        '
        'TemperaturTabPage
        '
        Me.TemperaturTabPage.Controls.Add(Me.TableLayoutPanel30)
        Me.TemperaturTabPage.Location = New System.Drawing.Point(4, 22)
        Me.TemperaturTabPage.Name = "TemperaturTabPage"
        Me.TemperaturTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.TemperaturTabPage.Size = New System.Drawing.Size(1178, 632)
        Me.TemperaturTabPage.TabIndex = 7
        Me.TemperaturTabPage.Text = "Temperatur"
        Me.TemperaturTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel30
        '
        Me.TableLayoutPanel30.ColumnCount = 1
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel30.Controls.Add(Me.RadGroupBox9, 0, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.TableLayoutPanel31, 0, 0)
        Me.TableLayoutPanel30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel30.Location = New System.Drawing.Point(10, 3)
        Me.TableLayoutPanel30.Name = "TableLayoutPanel30"
        Me.TableLayoutPanel30.RowCount = 2
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel30.Size = New System.Drawing.Size(1158, 619)
        Me.TableLayoutPanel30.TabIndex = 0
        '
        'RadGroupBox9
        '
        Me.RadGroupBox9.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox9.BackColor = System.Drawing.Color.White
        Me.RadGroupBox9.Controls.Add(Me.TableLayoutPanel32)
        Me.RadGroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox9.HeaderText = ""
        Me.RadGroupBox9.Location = New System.Drawing.Point(3, 103)
        Me.RadGroupBox9.Name = "RadGroupBox9"
        Me.RadGroupBox9.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox9, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox9, Nothing)
        Me.RadGroupBox9.Size = New System.Drawing.Size(1152, 513)
        Me.RadGroupBox9.TabIndex = 2
        '
        'TableLayoutPanel32
        '
        Me.TableLayoutPanel32.ColumnCount = 2
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel32.Controls.Add(Me.TemperaturXyChartNETCtl, 1, 0)
        Me.TableLayoutPanel32.Controls.Add(Me.TableLayoutPanel33, 0, 0)
        Me.TableLayoutPanel32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel32.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel32.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel32.Name = "TableLayoutPanel32"
        Me.TableLayoutPanel32.RowCount = 1
        Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel32.Size = New System.Drawing.Size(1148, 509)
        Me.TableLayoutPanel32.TabIndex = 2
        '
        'TemperaturXyChartNETCtl
        '
        Me.TemperaturXyChartNETCtl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TemperaturXyChartNETCtl.BackColor = System.Drawing.SystemColors.Control
        Me.TemperaturXyChartNETCtl.BackgroundImage = CType(resources.GetObject("TemperaturXyChartNETCtl.BackgroundImage"), System.Drawing.Image)
        Me.TemperaturXyChartNETCtl.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.None
        Me.TemperaturXyChartNETCtl.CausesValidation = False
        Me.TemperaturXyChartNETCtl.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.TemperaturXyChartNETCtl.DeltaCrosshairs.DeltaHorizTextBorderColor = System.Drawing.Color.Red
        Me.TemperaturXyChartNETCtl.DeltaCrosshairs.DeltaVertTextBorderColor = System.Drawing.Color.Red
        Me.TemperaturXyChartNETCtl.Location = New System.Drawing.Point(476, 83)
        Me.TemperaturXyChartNETCtl.LogEvent.CTRLInstName = "XYChartNETCtl1"
        Me.TemperaturXyChartNETCtl.LogEvent.FormName = "Form1"
        Me.TemperaturXyChartNETCtl.Name = "TemperaturXyChartNETCtl"
        Me.TemperaturXyChartNETCtl.Size = New System.Drawing.Size(597, 342)
        Me.TemperaturXyChartNETCtl.TabIndex = 14
        Me.TemperaturXyChartNETCtl.Title.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TemperaturXyChartNETCtl.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(237, Byte), Integer))
        '
        'TableLayoutPanel33
        '
        Me.TableLayoutPanel33.ColumnCount = 3
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel33.Controls.Add(Me.TemperaturKorrekturUmgebungstempererturLabel, 0, 0)
        Me.TableLayoutPanel33.Controls.Add(Me.TemperaturUTempLabel, 1, 1)
        Me.TableLayoutPanel33.Controls.Add(Me.TemperaturLastfaktorLabel, 2, 1)
        Me.TableLayoutPanel33.Controls.Add(Me.Umgebungstemperatur0_TechnischerWert, 0, 2)
        Me.TableLayoutPanel33.Controls.Add(Me.TemperaturLastfaktor0_TechnischerWert, 2, 2)
        Me.TableLayoutPanel33.Controls.Add(Me.Umgebungstemperatur1_TechnischerWert, 0, 3)
        Me.TableLayoutPanel33.Controls.Add(Me.Umgebungstemperatur2_TechnischerWert, 0, 4)
        Me.TableLayoutPanel33.Controls.Add(Me.Umgebungstemperatur3_TechnischerWert, 0, 5)
        Me.TableLayoutPanel33.Controls.Add(Me.Umgebungstemperatur4_TechnischerWert, 0, 6)
        Me.TableLayoutPanel33.Controls.Add(Me.TemperaturLastfaktor1_TechnischerWert, 2, 3)
        Me.TableLayoutPanel33.Controls.Add(Me.TemperaturLastfaktor2_TechnischerWert, 2, 4)
        Me.TableLayoutPanel33.Controls.Add(Me.TemperaturLastfaktor3_TechnischerWert, 2, 5)
        Me.TableLayoutPanel33.Controls.Add(Me.TemperaturLastfaktor4_TechnischerWert, 2, 6)
        Me.TableLayoutPanel33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel33.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel33.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel33.Name = "TableLayoutPanel33"
        Me.TableLayoutPanel33.RowCount = 8
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.Size = New System.Drawing.Size(401, 509)
        Me.TableLayoutPanel33.TabIndex = 15
        '
        'TemperaturKorrekturUmgebungstempererturLabel
        '
        Me.TableLayoutPanel33.SetColumnSpan(Me.TemperaturKorrekturUmgebungstempererturLabel, 3)
        Me.TemperaturKorrekturUmgebungstempererturLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperaturKorrekturUmgebungstempererturLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TemperaturKorrekturUmgebungstempererturLabel.Location = New System.Drawing.Point(3, 3)
        Me.TemperaturKorrekturUmgebungstempererturLabel.Name = "TemperaturKorrekturUmgebungstempererturLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturKorrekturUmgebungstempererturLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturKorrekturUmgebungstempererturLabel, Nothing)
        Me.TemperaturKorrekturUmgebungstempererturLabel.Size = New System.Drawing.Size(219, 21)
        Me.TemperaturKorrekturUmgebungstempererturLabel.TabIndex = 1
        Me.TemperaturKorrekturUmgebungstempererturLabel.Text = "Korrektur Umgebungstemperatur"
        '
        'TemperaturUTempLabel
        '
        Me.TemperaturUTempLabel.Location = New System.Drawing.Point(51, 32)
        Me.TemperaturUTempLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TemperaturUTempLabel.Name = "TemperaturUTempLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturUTempLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturUTempLabel, Nothing)
        Me.TemperaturUTempLabel.Size = New System.Drawing.Size(49, 18)
        Me.TemperaturUTempLabel.TabIndex = 2
        Me.TemperaturUTempLabel.Text = "U-Temp."
        '
        'TemperaturLastfaktorLabel
        '
        Me.TemperaturLastfaktorLabel.Location = New System.Drawing.Point(227, 32)
        Me.TemperaturLastfaktorLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TemperaturLastfaktorLabel.Name = "TemperaturLastfaktorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TemperaturLastfaktorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TemperaturLastfaktorLabel, Nothing)
        Me.TemperaturLastfaktorLabel.Size = New System.Drawing.Size(55, 18)
        Me.TemperaturLastfaktorLabel.TabIndex = 8
        Me.TemperaturLastfaktorLabel.Text = "Lastfaktor"
        '
        'Umgebungstemperatur0_TechnischerWert
        '
        Me.Umgebungstemperatur0_TechnischerWert.AllowNegativeValues = True
        Me.Umgebungstemperatur0_TechnischerWert.AutoSize = True
        Me.Umgebungstemperatur0_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Umgebungstemperatur0_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Umgebungstemperatur0_TechnischerWert.Bezeichnung = "1"
        Me.Umgebungstemperatur0_TechnischerWert.BorderHighlighted = False
        Me.Umgebungstemperatur0_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel33.SetColumnSpan(Me.Umgebungstemperatur0_TechnischerWert, 2)
        Me.Umgebungstemperatur0_TechnischerWert.DefaultEinheitenID = CType(2, Short?)
        Me.Umgebungstemperatur0_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Umgebungstemperatur0_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Umgebungstemperatur0_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Umgebungstemperatur0_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Umgebungstemperatur0_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.Umgebungstemperatur0_TechnischerWert.EnableLayoutWhitespace = False
        Me.Umgebungstemperatur0_TechnischerWert.LabelWidth = 18
        Me.Umgebungstemperatur0_TechnischerWert.Location = New System.Drawing.Point(3, 58)
        Me.Umgebungstemperatur0_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Temperatur
        Me.Umgebungstemperatur0_TechnischerWert.Maximum = CType(363.15R, Double?)
        Me.Umgebungstemperatur0_TechnischerWert.Minimum = CType(213.15R, Double?)
        Me.Umgebungstemperatur0_TechnischerWert.Name = "Umgebungstemperatur0_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Umgebungstemperatur0_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Umgebungstemperatur0_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Umgebungstemperatur0_TechnischerWert, Nothing)
        Me.Umgebungstemperatur0_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Umgebungstemperatur0_TechnischerWert.TabIndex = 9
        '
        'TemperaturLastfaktor0_TechnischerWert
        '
        Me.TemperaturLastfaktor0_TechnischerWert.AutoSize = True
        Me.TemperaturLastfaktor0_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TemperaturLastfaktor0_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.TemperaturLastfaktor0_TechnischerWert.Bezeichnung = ""
        Me.TemperaturLastfaktor0_TechnischerWert.BezeichnungAnzeigen = False
        Me.TemperaturLastfaktor0_TechnischerWert.BorderHighlighted = False
        Me.TemperaturLastfaktor0_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TemperaturLastfaktor0_TechnischerWert.DefaultEinheitenID = Nothing
        Me.TemperaturLastfaktor0_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemperaturLastfaktor0_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.TemperaturLastfaktor0_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.TemperaturLastfaktor0_TechnischerWert.EinheitenDropDownEnabled = True
        Me.TemperaturLastfaktor0_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.TemperaturLastfaktor0_TechnischerWert.EnableLayoutWhitespace = False
        Me.TemperaturLastfaktor0_TechnischerWert.LabelWidth = 86
        Me.TemperaturLastfaktor0_TechnischerWert.Location = New System.Drawing.Point(227, 58)
        Me.TemperaturLastfaktor0_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.TemperaturLastfaktor0_TechnischerWert.Maximum = CType(1.0R, Double?)
        Me.TemperaturLastfaktor0_TechnischerWert.Minimum = CType(0.0R, Double?)
    End Sub
End Class
End Namespace
