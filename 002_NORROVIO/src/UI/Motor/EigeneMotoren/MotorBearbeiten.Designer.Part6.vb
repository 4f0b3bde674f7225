Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MotorBearbeiten))
        '
        'Servomotor_Max3T_TechnischerWert
        '
        Me.Servomotor_Max3T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max3T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max3T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max3T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max3T_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max3T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max3T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max3T_TechnischerWert.Location = New System.Drawing.Point(227, 129)
        Me.Servomotor_Max3T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max3T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max3T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max3T_TechnischerWert.Name = "Servomotor_Max3T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max3T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max3T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max3T_TechnischerWert, Nothing)
        Me.Servomotor_Max3T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max3T_TechnischerWert.TabIndex = 21
        '
        'Servomotor_Max4n_TechnischerWert
        '
        CType(Me.Servomotor_Max4n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max4n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max4n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max4n_TechnischerWert.Bezeichnung = "5"
        Me.Servomotor_Max4n_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max4n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max4n_TechnischerWert, 2)
        Me.Servomotor_Max4n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max4n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max4n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max4n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max4n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max4n_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max4n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max4n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max4n_TechnischerWert.Location = New System.Drawing.Point(3, 156)
        Me.Servomotor_Max4n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max4n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max4n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max4n_TechnischerWert.Name = "Servomotor_Max4n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max4n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max4n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max4n_TechnischerWert, Nothing)
        Me.Servomotor_Max4n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max4n_TechnischerWert.TabIndex = 22
        '
        'Servomotor_Max4T_TechnischerWert
        '
        CType(Me.Servomotor_Max4T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max4T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max4T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max4T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max4T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Servomotor_Max4T_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max4T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max4T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max4T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max4T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max4T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max4T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max4T_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max4T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max4T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max4T_TechnischerWert.Location = New System.Drawing.Point(227, 156)
        Me.Servomotor_Max4T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max4T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max4T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max4T_TechnischerWert.Name = "Servomotor_Max4T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max4T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max4T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max4T_TechnischerWert, Nothing)
        Me.Servomotor_Max4T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max4T_TechnischerWert.TabIndex = 23
        '
        'Servomotor_Max5n_TechnischerWert
        '
        CType(Me.Servomotor_Max5n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max5n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max5n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max5n_TechnischerWert.Bezeichnung = "6"
        Me.Servomotor_Max5n_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max5n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max5n_TechnischerWert, 2)
        Me.Servomotor_Max5n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max5n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max5n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max5n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max5n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max5n_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max5n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max5n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max5n_TechnischerWert.Location = New System.Drawing.Point(3, 183)
        Me.Servomotor_Max5n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max5n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max5n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max5n_TechnischerWert.Name = "Servomotor_Max5n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max5n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max5n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max5n_TechnischerWert, Nothing)
        Me.Servomotor_Max5n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max5n_TechnischerWert.TabIndex = 24
        '
        'Servomotor_Max5T_TechnischerWert
        '
        CType(Me.Servomotor_Max5T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max5T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max5T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max5T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max5T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Servomotor_Max5T_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max5T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max5T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max5T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max5T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max5T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max5T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max5T_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max5T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max5T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max5T_TechnischerWert.Location = New System.Drawing.Point(227, 183)
        Me.Servomotor_Max5T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max5T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max5T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max5T_TechnischerWert.Name = "Servomotor_Max5T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max5T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max5T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max5T_TechnischerWert, Nothing)
        Me.Servomotor_Max5T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max5T_TechnischerWert.TabIndex = 25
        '
        'Servomotor_Max6n_TechnischerWert
        '
        CType(Me.Servomotor_Max6n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max6n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max6n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max6n_TechnischerWert.Bezeichnung = "7"
        Me.Servomotor_Max6n_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max6n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max6n_TechnischerWert, 2)
        Me.Servomotor_Max6n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max6n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max6n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max6n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max6n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max6n_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max6n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max6n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max6n_TechnischerWert.Location = New System.Drawing.Point(3, 210)
        Me.Servomotor_Max6n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max6n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max6n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max6n_TechnischerWert.Name = "Servomotor_Max6n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max6n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max6n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max6n_TechnischerWert, Nothing)
        Me.Servomotor_Max6n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max6n_TechnischerWert.TabIndex = 26
        '
        'Servomotor_Max6T_TechnischerWert
        '
        CType(Me.Servomotor_Max6T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max6T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max6T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max6T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max6T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Servomotor_Max6T_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max6T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max6T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max6T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max6T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max6T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max6T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max6T_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max6T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max6T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max6T_TechnischerWert.Location = New System.Drawing.Point(227, 210)
        Me.Servomotor_Max6T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max6T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max6T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max6T_TechnischerWert.Name = "Servomotor_Max6T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max6T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max6T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max6T_TechnischerWert, Nothing)
        Me.Servomotor_Max6T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max6T_TechnischerWert.TabIndex = 27
        '
        'Servomotor_Max7n_TechnischerWert
        '
        CType(Me.Servomotor_Max7n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max7n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max7n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max7n_TechnischerWert.Bezeichnung = "8"
        Me.Servomotor_Max7n_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max7n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max7n_TechnischerWert, 2)
        Me.Servomotor_Max7n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max7n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max7n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max7n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max7n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max7n_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max7n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max7n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max7n_TechnischerWert.Location = New System.Drawing.Point(3, 237)
        Me.Servomotor_Max7n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max7n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max7n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max7n_TechnischerWert.Name = "Servomotor_Max7n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max7n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max7n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max7n_TechnischerWert, Nothing)
        Me.Servomotor_Max7n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max7n_TechnischerWert.TabIndex = 28
        '
        'Servomotor_Max7T_TechnischerWert
        '
        CType(Me.Servomotor_Max7T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max7T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max7T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max7T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max7T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Servomotor_Max7T_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max7T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max7T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max7T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max7T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max7T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max7T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max7T_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max7T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max7T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max7T_TechnischerWert.Location = New System.Drawing.Point(227, 237)
        Me.Servomotor_Max7T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max7T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max7T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max7T_TechnischerWert.Name = "Servomotor_Max7T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max7T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max7T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max7T_TechnischerWert, Nothing)
        Me.Servomotor_Max7T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max7T_TechnischerWert.TabIndex = 29
        '
        'Servomotor_Max8n_TechnischerWert
        '
        CType(Me.Servomotor_Max8n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max8n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max8n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max8n_TechnischerWert.Bezeichnung = "9"
        Me.Servomotor_Max8n_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max8n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max8n_TechnischerWert, 2)
        Me.Servomotor_Max8n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max8n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max8n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max8n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max8n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max8n_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max8n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max8n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max8n_TechnischerWert.Location = New System.Drawing.Point(3, 264)
        Me.Servomotor_Max8n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max8n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max8n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max8n_TechnischerWert.Name = "Servomotor_Max8n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max8n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max8n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max8n_TechnischerWert, Nothing)
        Me.Servomotor_Max8n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max8n_TechnischerWert.TabIndex = 30
        '
        'Servomotor_Max8T_TechnischerWert
        '
        CType(Me.Servomotor_Max8T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max8T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max8T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max8T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max8T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Servomotor_Max8T_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max8T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max8T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max8T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max8T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max8T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max8T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max8T_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max8T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max8T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max8T_TechnischerWert.Location = New System.Drawing.Point(227, 264)
        Me.Servomotor_Max8T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max8T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max8T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max8T_TechnischerWert.Name = "Servomotor_Max8T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max8T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max8T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max8T_TechnischerWert, Nothing)
        Me.Servomotor_Max8T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max8T_TechnischerWert.TabIndex = 31
        '
        'Servomotor_Max9T_TechnischerWert
        '
        CType(Me.Servomotor_Max9T_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max9T_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max9T_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max9T_TechnischerWert.Bezeichnung = ""
        Me.Servomotor_Max9T_TechnischerWert.BezeichnungAnzeigen = False
        Me.Servomotor_Max9T_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max9T_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_Max9T_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max9T_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max9T_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max9T_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max9T_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max9T_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max9T_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max9T_TechnischerWert.LabelWidth = 86
        Me.Servomotor_Max9T_TechnischerWert.Location = New System.Drawing.Point(227, 291)
        Me.Servomotor_Max9T_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_Max9T_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max9T_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max9T_TechnischerWert.Name = "Servomotor_Max9T_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max9T_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max9T_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max9T_TechnischerWert, Nothing)
        Me.Servomotor_Max9T_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.Servomotor_Max9T_TechnischerWert.TabIndex = 33
        '
        'Servomotor_Max9n_TechnischerWert
        '
        CType(Me.Servomotor_Max9n_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Servomotor_Max9n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_Max9n_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_Max9n_TechnischerWert.Bezeichnung = "10"
        Me.Servomotor_Max9n_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_Max9n_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel25.SetColumnSpan(Me.Servomotor_Max9n_TechnischerWert, 2)
        Me.Servomotor_Max9n_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_Max9n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_Max9n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Servomotor_Max9n_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Servomotor_Max9n_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_Max9n_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Servomotor_Max9n_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_Max9n_TechnischerWert.LabelWidth = 40
        Me.Servomotor_Max9n_TechnischerWert.Location = New System.Drawing.Point(3, 291)
        Me.Servomotor_Max9n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_Max9n_TechnischerWert.Maximum = Nothing
        Me.Servomotor_Max9n_TechnischerWert.Minimum = Nothing
        Me.Servomotor_Max9n_TechnischerWert.Name = "Servomotor_Max9n_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_Max9n_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_Max9n_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_Max9n_TechnischerWert, Nothing)
        Me.Servomotor_Max9n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Servomotor_Max9n_TechnischerWert.TabIndex = 32
        '
        'TableLayoutPanel23
        '
        CType(Me.TableLayoutPanel23, System.Windows.Forms.Panel).AutoSize = True
        CType(Me.TableLayoutPanel23, System.Windows.Forms.Panel).AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel23.ColumnCount = 2
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.MaximalkennfeldServomotorHinweisLabel, 0, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.MaximalkennfeldServomotorLabel, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.PictureBox10, 1, 0)
        CType(Me.TableLayoutPanel23, System.Windows.Forms.Control).Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.TableLayoutPanel23, System.Windows.Forms.Control).Location = New System.Drawing.Point(0, 0)
        CType(Me.TableLayoutPanel23, System.Windows.Forms.Control).Margin = New System.Windows.Forms.Padding(0)
        CType(Me.TableLayoutPanel23, System.Windows.Forms.Control).Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.RowCount = 2
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle())
        CType(Me.TableLayoutPanel23, System.Windows.Forms.Control).Size = New System.Drawing.Size(1158, 100)
        CType(Me.TableLayoutPanel23, System.Windows.Forms.Control).TabIndex = 0
        '
        'MaximalkennfeldServomotorHinweisLabel
        '
        Me.MaximalkennfeldServomotorHinweisLabel.Location = New System.Drawing.Point(3, 54)
        Me.MaximalkennfeldServomotorHinweisLabel.Name = "MaximalkennfeldServomotorHinweisLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldServomotorHinweisLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldServomotorHinweisLabel, Nothing)
        CType(Me.MaximalkennfeldServomotorHinweisLabel, System.Windows.Forms.Control).Size = New System.Drawing.Size(291, 18)
        CType(Me.MaximalkennfeldServomotorHinweisLabel, System.Windows.Forms.Control).TabIndex = 2
        CType(Me.MaximalkennfeldServomotorHinweisLabel, Telerik.WinControls.RadControl).Text = "Die Auslegung des Motors erfolgt anhand der Kennlinien"
        '
        'MaximalkennfeldServomotorLabel
        '
        CType(Me.MaximalkennfeldServomotorLabel, Telerik.WinControls.RadControl).Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me.MaximalkennfeldServomotorLabel, Telerik.WinControls.RadControl).ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.MaximalkennfeldServomotorLabel, System.Windows.Forms.Control).Location = New System.Drawing.Point(3, 15)
        CType(Me.MaximalkennfeldServomotorLabel, System.Windows.Forms.Control).Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        CType(Me.MaximalkennfeldServomotorLabel, System.Windows.Forms.Control).Name = "MaximalkennfeldServomotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldServomotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldServomotorLabel, Nothing)
        CType(Me.MaximalkennfeldServomotorLabel, System.Windows.Forms.Control).Size = New System.Drawing.Size(82, 21)
        CType(Me.MaximalkennfeldServomotorLabel, System.Windows.Forms.Control).TabIndex = 1
        CType(Me.MaximalkennfeldServomotorLabel, Telerik.WinControls.RadControl).Text = "Servomotor"
        '
        'PictureBox10
        '
        Me.PictureBox10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox10.DefaultImage = Nothing
        Me.PictureBox10.DefaultSvgImageXml = ""
        Me.PictureBox10.DefaultText = Nothing
        Me.PictureBox10.Image = Global.NORROVIO.My.Resources.Res_Motor.Motoreingabe_Kennfeld_maximal_Icon
        Me.PictureBox10.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        CType(Me.PictureBox10, System.Windows.Forms.Control).Location = New System.Drawing.Point(1075, 10)
        CType(Me.PictureBox10, System.Windows.Forms.Control).Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        CType(Me.PictureBox10, System.Windows.Forms.Control).Name = "PictureBox10"
        Me.TableLayoutPanel23.SetRowSpan(Me.PictureBox10, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox10, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox10, Nothing)
        CType(Me.PictureBox10, System.Windows.Forms.Control).Size = New System.Drawing.Size(80, 80)
        CType(Me.PictureBox10, System.Windows.Forms.Control).TabIndex = 111
        CType(Me.PictureBox10, System.Windows.Forms.Control).TabStop = False
        '
        'MaximalkennfeldSchrittmotorTabPage
        '
        Me.MaximalkennfeldSchrittmotorTabPage.Controls.Add(Me.TableLayoutPanel26)
        Me.MaximalkennfeldSchrittmotorTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MaximalkennfeldSchrittmotorTabPage.Name = "MaximalkennfeldSchrittmotorTabPage"
        Me.MaximalkennfeldSchrittmotorTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.MaximalkennfeldSchrittmotorTabPage.Size = New System.Drawing.Size(1178, 632)
        Me.MaximalkennfeldSchrittmotorTabPage.TabIndex = 6
        Me.MaximalkennfeldSchrittmotorTabPage.Text = "Maximalkennfeld"
        Me.MaximalkennfeldSchrittmotorTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel26
        '
        Me.TableLayoutPanel26.ColumnCount = 1
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel26.Controls.Add(Me.RadGroupBox8, 0, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.TableLayoutPanel27, 0, 0)
        CType(Me.TableLayoutPanel26, System.Windows.Forms.Control).Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.TableLayoutPanel26, System.Windows.Forms.Control).Location = New System.Drawing.Point(10, 3)
        CType(Me.TableLayoutPanel26, System.Windows.Forms.Control).Name = "TableLayoutPanel26"
        Me.TableLayoutPanel26.RowCount = 2
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        CType(Me.TableLayoutPanel26, System.Windows.Forms.Control).Size = New System.Drawing.Size(1158, 619)
        CType(Me.TableLayoutPanel26, System.Windows.Forms.Control).TabIndex = 0
        '
        'RadGroupBox8
        '
        CType(Me.RadGroupBox8, System.Windows.Forms.Control).AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        CType(Me.RadGroupBox8, Telerik.WinControls.RadControl).BackColor = System.Drawing.Color.White
        CType(Me.RadGroupBox8, System.Windows.Forms.Control).Controls.Add(Me.TableLayoutPanel28)
        CType(Me.RadGroupBox8, System.Windows.Forms.Control).Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox8.HeaderText = ""
        CType(Me.RadGroupBox8, System.Windows.Forms.Control).Location = New System.Drawing.Point(3, 103)
        CType(Me.RadGroupBox8, System.Windows.Forms.Control).Name = "RadGroupBox8"
        Me.RadGroupBox8.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox8, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox8, Nothing)
        CType(Me.RadGroupBox8, System.Windows.Forms.Control).Size = New System.Drawing.Size(1152, 513)
        CType(Me.RadGroupBox8, System.Windows.Forms.Control).TabIndex = 3
        '
        'TableLayoutPanel28
        '
        Me.TableLayoutPanel28.ColumnCount = 2
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel28.Controls.Add(Me.MaximalkennfeldSchrittmotorXyChartNETCtl, 1, 0)
        Me.TableLayoutPanel28.Controls.Add(Me.TableLayoutPanel29, 0, 0)
        CType(Me.TableLayoutPanel28, System.Windows.Forms.Control).Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.TableLayoutPanel28, System.Windows.Forms.Control).Location = New System.Drawing.Point(2, 2)
        CType(Me.TableLayoutPanel28, System.Windows.Forms.Control).Margin = New System.Windows.Forms.Padding(0)
        CType(Me.TableLayoutPanel28, System.Windows.Forms.Control).Name = "TableLayoutPanel28"
        Me.TableLayoutPanel28.RowCount = 1
        Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        CType(Me.TableLayoutPanel28, System.Windows.Forms.Control).Size = New System.Drawing.Size(1148, 509)
        CType(Me.TableLayoutPanel28, System.Windows.Forms.Control).TabIndex = 0
        '
        'MaximalkennfeldSchrittmotorXyChartNETCtl
        '
        CType(Me.MaximalkennfeldSchrittmotorXyChartNETCtl, System.Windows.Forms.Control).Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.BackColor = System.Drawing.SystemColors.Control
        CType(Me.MaximalkennfeldSchrittmotorXyChartNETCtl, System.Windows.Forms.Control).BackgroundImage = CType(resources.GetObject("MaximalkennfeldSchrittmotorXyChartNETCtl.BackgroundImage"), System.Drawing.Image)
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.Border.LineOption = CType(0, XYChartNet.XYChartNETCtl.LineOptions)
        CType(Me.MaximalkennfeldSchrittmotorXyChartNETCtl, System.Windows.Forms.Control).CausesValidation = False
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.DeltaCrosshairs.DeltaHorizTextBorderColor = System.Drawing.Color.Red
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.DeltaCrosshairs.DeltaVertTextBorderColor = System.Drawing.Color.Red
        CType(Me.MaximalkennfeldSchrittmotorXyChartNETCtl, System.Windows.Forms.Control).Location = New System.Drawing.Point(476, 83)
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.LogEvent.CTRLInstName = "XYChartNETCtl1"
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.LogEvent.FormName = "Form1"
        CType(Me.MaximalkennfeldSchrittmotorXyChartNETCtl, System.Windows.Forms.Control).Name = "MaximalkennfeldSchrittmotorXyChartNETCtl"
        CType(Me.MaximalkennfeldSchrittmotorXyChartNETCtl, System.Windows.Forms.Control).Size = New System.Drawing.Size(597, 342)
        CType(Me.MaximalkennfeldSchrittmotorXyChartNETCtl, System.Windows.Forms.Control).TabIndex = 24
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.Title.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.MaximalkennfeldSchrittmotorXyChartNETCtl.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(237, Byte), Integer))
        '
        'TableLayoutPanel29
        '
        Me.TableLayoutPanel29.ColumnCount = 3
        Me.TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel29.Controls.Add(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, 0, 0)
        Me.TableLayoutPanel29.Controls.Add(Me.MaximalkennfeldSchrittmotorFrequenzLabel, 1, 1)
        Me.TableLayoutPanel29.Controls.Add(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, 2, 1)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max0f_TechnischerWert, 0, 2)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max1f_TechnischerWert, 0, 3)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max2f_TechnischerWert, 0, 4)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max3f_TechnischerWert, 0, 5)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max4f_TechnischerWert, 0, 6)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max5f_TechnischerWert, 0, 7)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max6f_TechnischerWert, 0, 8)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max7f_TechnischerWert, 0, 9)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max8f_TechnischerWert, 0, 10)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max9f_TechnischerWert, 0, 11)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max0T_TechnischerWert, 2, 2)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max1T_TechnischerWert, 2, 3)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max2T_TechnischerWert, 2, 4)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max3T_TechnischerWert, 2, 5)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max4T_TechnischerWert, 2, 6)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max5T_TechnischerWert, 2, 7)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max6T_TechnischerWert, 2, 8)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max7T_TechnischerWert, 2, 9)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max8T_TechnischerWert, 2, 10)
        Me.TableLayoutPanel29.Controls.Add(Me.Schrittmotor_Max9T_TechnischerWert, 2, 11)
        CType(Me.TableLayoutPanel29, System.Windows.Forms.Control).Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.TableLayoutPanel29, System.Windows.Forms.Control).Location = New System.Drawing.Point(0, 0)
        CType(Me.TableLayoutPanel29, System.Windows.Forms.Control).Margin = New System.Windows.Forms.Padding(0)
        CType(Me.TableLayoutPanel29, System.Windows.Forms.Control).Name = "TableLayoutPanel29"
        Me.TableLayoutPanel29.RowCount = 13
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        CType(Me.TableLayoutPanel29, System.Windows.Forms.Control).Size = New System.Drawing.Size(401, 509)
        CType(Me.TableLayoutPanel29, System.Windows.Forms.Control).TabIndex = 25
        '
        'MaximalkennfeldSchrittmotorMaximalkennfeldLabel
        '
        Me.TableLayoutPanel29.SetColumnSpan(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, 2)
        CType(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, Telerik.WinControls.RadControl).Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, Telerik.WinControls.RadControl).ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, System.Windows.Forms.Control).Location = New System.Drawing.Point(3, 3)
        CType(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, System.Windows.Forms.Control).Name = "MaximalkennfeldSchrittmotorMaximalkennfeldLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, Nothing)
        CType(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, System.Windows.Forms.Control).Size = New System.Drawing.Size(117, 21)
        CType(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, System.Windows.Forms.Control).TabIndex = 1
        CType(Me.MaximalkennfeldSchrittmotorMaximalkennfeldLabel, Telerik.WinControls.RadControl).Text = "Maximalkennfeld"
        '
        'MaximalkennfeldSchrittmotorFrequenzLabel
        '
        CType(Me.MaximalkennfeldSchrittmotorFrequenzLabel, System.Windows.Forms.Control).Location = New System.Drawing.Point(51, 32)
        CType(Me.MaximalkennfeldSchrittmotorFrequenzLabel, System.Windows.Forms.Control).Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        CType(Me.MaximalkennfeldSchrittmotorFrequenzLabel, System.Windows.Forms.Control).Name = "MaximalkennfeldSchrittmotorFrequenzLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldSchrittmotorFrequenzLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldSchrittmotorFrequenzLabel, Nothing)
        CType(Me.MaximalkennfeldSchrittmotorFrequenzLabel, System.Windows.Forms.Control).Size = New System.Drawing.Size(52, 18)
        CType(Me.MaximalkennfeldSchrittmotorFrequenzLabel, System.Windows.Forms.Control).TabIndex = 13
        CType(Me.MaximalkennfeldSchrittmotorFrequenzLabel, Telerik.WinControls.RadControl).Text = "Frequenz"
        '
        'MaximalkennfeldSchrittmotorDrehmomentLabel
        '
        CType(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, System.Windows.Forms.Control).Location = New System.Drawing.Point(227, 32)
        CType(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, System.Windows.Forms.Control).Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        CType(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, System.Windows.Forms.Control).Name = "MaximalkennfeldSchrittmotorDrehmomentLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, Nothing)
        CType(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, System.Windows.Forms.Control).Size = New System.Drawing.Size(73, 18)
        CType(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, System.Windows.Forms.Control).TabIndex = 14
        CType(Me.MaximalkennfeldSchrittmotorDrehmomentLabel, Telerik.WinControls.RadControl).Text = "Drehmoment"
        '
        'Schrittmotor_Max0f_TechnischerWert
        '
        CType(Me.Schrittmotor_Max0f_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Schrittmotor_Max0f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max0f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max0f_TechnischerWert.Bezeichnung = "1*"
        Me.Schrittmotor_Max0f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max0f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max0f_TechnischerWert, 2)
        Me.Schrittmotor_Max0f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max0f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max0f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max0f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max0f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max0f_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Schrittmotor_Max0f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max0f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max0f_TechnischerWert.Location = New System.Drawing.Point(3, 58)
        Me.Schrittmotor_Max0f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max0f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max0f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max0f_TechnischerWert.Name = "Schrittmotor_Max0f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max0f_TechnischerWert, True)
        Me.Schrittmotor_Max0f_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max0f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max0f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max0f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max0f_TechnischerWert.TabIndex = 15
        '
        'Schrittmotor_Max1f_TechnischerWert
        '
        CType(Me.Schrittmotor_Max1f_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Schrittmotor_Max1f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max1f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max1f_TechnischerWert.Bezeichnung = "2*"
        Me.Schrittmotor_Max1f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max1f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max1f_TechnischerWert, 2)
        Me.Schrittmotor_Max1f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max1f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max1f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max1f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max1f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max1f_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Schrittmotor_Max1f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max1f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max1f_TechnischerWert.Location = New System.Drawing.Point(3, 85)
        Me.Schrittmotor_Max1f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max1f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max1f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max1f_TechnischerWert.Name = "Schrittmotor_Max1f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max1f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max1f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max1f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max1f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max1f_TechnischerWert.TabIndex = 16
        '
        'Schrittmotor_Max2f_TechnischerWert
        '
        CType(Me.Schrittmotor_Max2f_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Schrittmotor_Max2f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max2f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max2f_TechnischerWert.Bezeichnung = "3*"
        Me.Schrittmotor_Max2f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max2f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max2f_TechnischerWert, 2)
        Me.Schrittmotor_Max2f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max2f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max2f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max2f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max2f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max2f_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Schrittmotor_Max2f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max2f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max2f_TechnischerWert.Location = New System.Drawing.Point(3, 112)
        Me.Schrittmotor_Max2f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max2f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max2f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max2f_TechnischerWert.Name = "Schrittmotor_Max2f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max2f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max2f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max2f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max2f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max2f_TechnischerWert.TabIndex = 17
        '
        'Schrittmotor_Max3f_TechnischerWert
        '
        CType(Me.Schrittmotor_Max3f_TechnischerWert, System.Windows.Forms.UserControl).AutoSize = True
        Me.Schrittmotor_Max3f_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Schrittmotor_Max3f_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Schrittmotor_Max3f_TechnischerWert.Bezeichnung = "4"
        Me.Schrittmotor_Max3f_TechnischerWert.BorderHighlighted = False
        Me.Schrittmotor_Max3f_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TableLayoutPanel29.SetColumnSpan(Me.Schrittmotor_Max3f_TechnischerWert, 2)
        Me.Schrittmotor_Max3f_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Schrittmotor_Max3f_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Schrittmotor_Max3f_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Schrittmotor_Max3f_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Schrittmotor_Max3f_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Schrittmotor_Max3f_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
        Me.Schrittmotor_Max3f_TechnischerWert.EnableLayoutWhitespace = False
        Me.Schrittmotor_Max3f_TechnischerWert.LabelWidth = 40
        Me.Schrittmotor_Max3f_TechnischerWert.Location = New System.Drawing.Point(3, 139)
        Me.Schrittmotor_Max3f_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Schrittmotor_Max3f_TechnischerWert.Maximum = Nothing
        Me.Schrittmotor_Max3f_TechnischerWert.Minimum = Nothing
        Me.Schrittmotor_Max3f_TechnischerWert.Name = "Schrittmotor_Max3f_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Schrittmotor_Max3f_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_Max3f_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_Max3f_TechnischerWert, Nothing)
        Me.Schrittmotor_Max3f_TechnischerWert.Size = New System.Drawing.Size(218, 21)
        Me.Schrittmotor_Max3f_TechnischerWert.TabIndex = 18
    End Sub

End Class
End Namespace
