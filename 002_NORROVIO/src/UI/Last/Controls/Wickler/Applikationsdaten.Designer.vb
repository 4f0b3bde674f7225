Namespace UI.Last.Controls.Wickler
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Applikationsdaten
    Inherits NORROVIO.UI.Common.NorrovioControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer 

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TelerikMetroTheme = New Telerik.WinControls.Themes.TelerikMetroTheme()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.WickelartSwitch = New Telerik.WinControls.UI.RadToggleSwitch()
        Me.RichtungSwitch = New Telerik.WinControls.UI.RadToggleSwitch()
        Me.BewegungSwitch = New Telerik.WinControls.UI.RadToggleSwitch()
        Me.A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneAButton = New Telerik.WinControls.UI.RadButton()
        Me.DWK_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JWK_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJWKButton = New Telerik.WinControls.UI.RadButton()
        Me.MWK_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneMWKButton = New Telerik.WinControls.UI.RadButton()
        Me.Alpha_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.LinearPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.BandPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.AufwickelnPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.RotationPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.SpulePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.AbwickelnPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.BewegungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WickelartLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WickelrichtungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Torsionssteifigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(Me.WickelartSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RichtungSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJWKButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneMWKButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BandPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AufwickelnPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RotationPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpulePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbwickelnPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WickelartLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WickelrichtungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'WickelartSwitch
        '
        Me.WickelartSwitch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WickelartSwitch.AnimationFrames = 10
        Me.WickelartSwitch.AnimationInterval = 5
        Me.WickelartSwitch.Location = New System.Drawing.Point(168, 3)
        Me.WickelartSwitch.MinimumSize = New System.Drawing.Size(30, 0)
        Me.WickelartSwitch.Name = "WickelartSwitch"
        Me.WickelartSwitch.OffText = ""
        Me.WickelartSwitch.OnText = ""
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WickelartSwitch, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WickelartSwitch, Nothing)
        Me.WickelartSwitch.Size = New System.Drawing.Size(45, 20)
        Me.WickelartSwitch.TabIndex = 0
        Me.WickelartSwitch.ThemeName = "TelerikMetro"
        Me.WickelartSwitch.ToggleStateMode = Telerik.WinControls.UI.ToggleStateMode.Drag
        CType(Me.WickelartSwitch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).ThumbOffset = 25
        CType(Me.WickelartSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).Text = ""
        CType(Me.WickelartSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.WickelartSwitch.GetChildAt(0).GetChildAt(3), Telerik.WinControls.UI.ToggleSwitchThumbElement).BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        '
        'RichtungSwitch
        '
        Me.RichtungSwitch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RichtungSwitch.AnimationFrames = 10
        Me.RichtungSwitch.AnimationInterval = 5
        Me.RichtungSwitch.Location = New System.Drawing.Point(168, 29)
        Me.RichtungSwitch.MinimumSize = New System.Drawing.Size(30, 0)
        Me.RichtungSwitch.Name = "RichtungSwitch"
        Me.RichtungSwitch.OffText = ""
        Me.RichtungSwitch.OnText = ""
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RichtungSwitch, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RichtungSwitch, Nothing)
        Me.RichtungSwitch.Size = New System.Drawing.Size(45, 20)
        Me.RichtungSwitch.TabIndex = 1
        Me.RichtungSwitch.ThemeName = "TelerikMetro"
        Me.RichtungSwitch.ToggleStateMode = Telerik.WinControls.UI.ToggleStateMode.Drag
        CType(Me.RichtungSwitch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).ThumbOffset = 25
        CType(Me.RichtungSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).Text = ""
        CType(Me.RichtungSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.RichtungSwitch.GetChildAt(0).GetChildAt(3), Telerik.WinControls.UI.ToggleSwitchThumbElement).BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        '
        'BewegungSwitch
        '
        Me.BewegungSwitch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BewegungSwitch.AnimationFrames = 10
        Me.BewegungSwitch.AnimationInterval = 5
        Me.BewegungSwitch.Location = New System.Drawing.Point(168, 55)
        Me.BewegungSwitch.MinimumSize = New System.Drawing.Size(30, 0)
        Me.BewegungSwitch.Name = "BewegungSwitch"
        Me.BewegungSwitch.OffText = ""
        Me.BewegungSwitch.OnText = ""
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungSwitch, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BewegungSwitch, Nothing)
        Me.BewegungSwitch.Size = New System.Drawing.Size(45, 20)
        Me.BewegungSwitch.TabIndex = 2
        Me.BewegungSwitch.ThemeName = "TelerikMetro"
        Me.BewegungSwitch.ToggleStateMode = Telerik.WinControls.UI.ToggleStateMode.Drag
        CType(Me.BewegungSwitch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).ThumbOffset = 25
        CType(Me.BewegungSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).Text = ""
        CType(Me.BewegungSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.BewegungSwitch.GetChildAt(0).GetChildAt(3), Telerik.WinControls.UI.ToggleSwitchThumbElement).BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        '
        'A_TechnischerWert
        '
        Me.A_TechnischerWert.AllowNegativeValues = True
        Me.A_TechnischerWert.AutoSize = True
        Me.A_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.A_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.A_TechnischerWert.Bezeichnung = "A"
        Me.A_TechnischerWert.BorderHighlighted = False
        Me.A_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.A_TechnischerWert.DefaultEinheitenID = Nothing
        Me.A_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.A_TechnischerWert.EinheitenDropDownEnabled = True
        Me.A_TechnischerWert.EinheitenID = 0
        Me.A_TechnischerWert.LabelWidth = 25
        Me.A_TechnischerWert.Location = New System.Drawing.Point(3, 81)
        Me.A_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.A_TechnischerWert.Maximum = Nothing
        Me.A_TechnischerWert.Minimum = Nothing
        Me.A_TechnischerWert.Name = "A_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.A_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.A_TechnischerWert, "norrovio_lblALN_x2")
        Me.A_TechnischerWert.Size = New System.Drawing.Size(230, 21)
        Me.A_TechnischerWert.TabIndex = 0
        Me.A_TechnischerWert.Tag = "norrovio_lblALN_x2"
        '
        'BerechneAButton
        '
        Me.BerechneAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneAButton.Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        Me.BerechneAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneAButton.Location = New System.Drawing.Point(239, 81)
        Me.BerechneAButton.Name = "BerechneAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAButton, "norrovio_KAPRechner")
        Me.BerechneAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneAButton.TabIndex = 1
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'DWK_TechnischerWert
        '
        Me.DWK_TechnischerWert.AutoSize = True
        Me.DWK_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DWK_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DWK_TechnischerWert.Bezeichnung = "D<sub>WK</sub>"
        Me.DWK_TechnischerWert.BorderHighlighted = False
        Me.DWK_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DWK_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DWK_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DWK_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DWK_TechnischerWert.EinheitenID = 0
        Me.DWK_TechnischerWert.EnableLayoutWhitespace = False
        Me.DWK_TechnischerWert.LabelWidth = 30
        Me.DWK_TechnischerWert.Location = New System.Drawing.Point(3, 108)
        Me.DWK_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DWK_TechnischerWert.Maximum = Nothing
        Me.DWK_TechnischerWert.Minimum = Nothing
        Me.DWK_TechnischerWert.Name = "DWK_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DWK_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DWK_TechnischerWert, "norrovio_lblWDwk")
        Me.DWK_TechnischerWert.Size = New System.Drawing.Size(230, 21)
        Me.DWK_TechnischerWert.TabIndex = 2
        '
        'DS_TechnischerWert
        '
        Me.DS_TechnischerWert.AutoSize = True
        Me.DS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DS_TechnischerWert.Bezeichnung = "D<sub>S</sub>"
        Me.DS_TechnischerWert.BorderHighlighted = False
        Me.DS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DS_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DS_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DS_TechnischerWert.EinheitenID = 0
        Me.DS_TechnischerWert.EnableLayoutWhitespace = False
        Me.DS_TechnischerWert.LabelWidth = 25
        Me.DS_TechnischerWert.Location = New System.Drawing.Point(3, 135)
        Me.DS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DS_TechnischerWert.Maximum = Nothing
        Me.DS_TechnischerWert.Minimum = Nothing
        Me.DS_TechnischerWert.Name = "DS_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DS_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DS_TechnischerWert, "norrovio_lblWDst")
        Me.DS_TechnischerWert.Size = New System.Drawing.Size(230, 21)
        Me.DS_TechnischerWert.TabIndex = 3
        '
        'JWK_TechnischerWert
        '
        Me.JWK_TechnischerWert.AutoSize = True
        Me.JWK_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JWK_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JWK_TechnischerWert.Bezeichnung = "J<sub>WK</sub>"
        Me.JWK_TechnischerWert.BorderHighlighted = False
        Me.JWK_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JWK_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JWK_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JWK_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JWK_TechnischerWert.EinheitenID = 0
        Me.JWK_TechnischerWert.EnableLayoutWhitespace = False
        Me.JWK_TechnischerWert.LabelWidth = 26
        Me.JWK_TechnischerWert.Location = New System.Drawing.Point(3, 162)
        Me.JWK_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JWK_TechnischerWert.Maximum = Nothing
        Me.JWK_TechnischerWert.Minimum = Nothing
        Me.JWK_TechnischerWert.Name = "JWK_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JWK_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.JWK_TechnischerWert, "norrovio_lblWJwk")
        Me.JWK_TechnischerWert.Size = New System.Drawing.Size(230, 21)
        Me.JWK_TechnischerWert.TabIndex = 4
        '
        'BerechneJWKButton
        '
        Me.BerechneJWKButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJWKButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJWKButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJWKButton.Location = New System.Drawing.Point(239, 162)
        Me.BerechneJWKButton.Name = "BerechneJWKButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJWKButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJWKButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJWKButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJWKButton.TabIndex = 5
        CType(Me.BerechneJWKButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJWKButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJWKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJWKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneJWKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'MWK_TechnischerWert
        '
        Me.MWK_TechnischerWert.AutoSize = True
        Me.MWK_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MWK_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.MWK_TechnischerWert.Bezeichnung = "m<sub>WK</sub>"
        Me.MWK_TechnischerWert.BorderHighlighted = False
        Me.MWK_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MWK_TechnischerWert.DefaultEinheitenID = Nothing
        Me.MWK_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MWK_TechnischerWert.EinheitenDropDownEnabled = True
        Me.MWK_TechnischerWert.EinheitenID = 0
        Me.MWK_TechnischerWert.EnableLayoutWhitespace = False
        Me.MWK_TechnischerWert.LabelWidth = 32
        Me.MWK_TechnischerWert.Location = New System.Drawing.Point(3, 189)
        Me.MWK_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MWK_TechnischerWert.Maximum = Nothing
        Me.MWK_TechnischerWert.Minimum = Nothing
        Me.MWK_TechnischerWert.Name = "MWK_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MWK_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MWK_TechnischerWert, "norrovio_lblWmwk")
        Me.MWK_TechnischerWert.Size = New System.Drawing.Size(230, 21)
        Me.MWK_TechnischerWert.TabIndex = 6
        '
        'BerechneMWKButton
        '
        Me.BerechneMWKButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneMWKButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneMWKButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneMWKButton.Location = New System.Drawing.Point(239, 189)
        Me.BerechneMWKButton.Name = "BerechneMWKButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMWKButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMWKButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneMWKButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneMWKButton.TabIndex = 7
        CType(Me.BerechneMWKButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneMWKButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneMWKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
        CType(Me.BerechneMWKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneMWKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Alpha_TechnischerWert
        '
        Me.Alpha_TechnischerWert.AllowNegativeValues = True
        Me.Alpha_TechnischerWert.AutoSize = True
        Me.Alpha_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Alpha_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Alpha_TechnischerWert.Bezeichnung = "α"
        Me.Alpha_TechnischerWert.BorderHighlighted = False
        Me.Alpha_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Alpha_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Alpha_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Alpha_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Alpha_TechnischerWert.EinheitenID = 0
        Me.Alpha_TechnischerWert.LabelWidth = 25
        Me.Alpha_TechnischerWert.Location = New System.Drawing.Point(3, 216)
        Me.Alpha_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.Alpha_TechnischerWert.Maximum = Nothing
        Me.Alpha_TechnischerWert.Minimum = Nothing
        Me.Alpha_TechnischerWert.Name = "Alpha_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Alpha_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Alpha_TechnischerWert, "norrovio_WAlpha")
        Me.Alpha_TechnischerWert.Size = New System.Drawing.Size(230, 21)
        Me.Alpha_TechnischerWert.TabIndex = 8
        '
        'Eta_TechnischerWert
        '
        Me.Eta_TechnischerWert.AutoSize = True
        Me.Eta_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Eta_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Eta_TechnischerWert.Bezeichnung = "η"
        Me.Eta_TechnischerWert.BorderHighlighted = False
        Me.Eta_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Eta_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Eta_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Eta_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Eta_TechnischerWert.EinheitenID = 0
        Me.Eta_TechnischerWert.LabelWidth = 25
        Me.Eta_TechnischerWert.Location = New System.Drawing.Point(3, 243)
        Me.Eta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.Eta_TechnischerWert.Maximum = New Double?(1.0R)
        Me.Eta_TechnischerWert.Minimum = Nothing
        Me.Eta_TechnischerWert.Name = "Eta_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Eta_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Eta_TechnischerWert, "Maß_Wirkungsgrad")
        Me.Eta_TechnischerWert.Size = New System.Drawing.Size(230, 21)
        Me.Eta_TechnischerWert.TabIndex = 9
        '
        'LinearPictureBox
        '
        Me.LinearPictureBox.DefaultImage = Nothing
        Me.LinearPictureBox.DefaultSvgImageXml = ""
        Me.LinearPictureBox.DefaultText = Nothing
        Me.LinearPictureBox.Image = My.Resources.Res_Laststeuerelemente.Wickler_Bewegung_linear
        Me.LinearPictureBox.Location = New System.Drawing.Point(216, 52)
        Me.LinearPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.LinearPictureBox.Name = "LinearPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LinearPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LinearPictureBox, Nothing)
        Me.LinearPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.LinearPictureBox.TabIndex = 56
        Me.LinearPictureBox.TabStop = False
        '
        'BandPictureBox
        '
        Me.BandPictureBox.DefaultImage = Nothing
        Me.BandPictureBox.DefaultSvgImageXml = ""
        Me.BandPictureBox.DefaultText = Nothing
        Me.BandPictureBox.Image = My.Resources.Res_Laststeuerelemente.Wickler_Wickelart_Band
        Me.BandPictureBox.Location = New System.Drawing.Point(119, 0)
        Me.BandPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.BandPictureBox.Name = "BandPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BandPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BandPictureBox, Nothing)
        Me.BandPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.BandPictureBox.TabIndex = 37
        Me.BandPictureBox.TabStop = False
        '
        'AufwickelnPictureBox
        '
        Me.AufwickelnPictureBox.DefaultImage = Nothing
        Me.AufwickelnPictureBox.DefaultSvgImageXml = ""
        Me.AufwickelnPictureBox.DefaultText = Nothing
        Me.AufwickelnPictureBox.Image = My.Resources.Res_Laststeuerelemente.Wickler_Wickelrichtung_aufwickeln
        Me.AufwickelnPictureBox.Location = New System.Drawing.Point(119, 26)
        Me.AufwickelnPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.AufwickelnPictureBox.Name = "AufwickelnPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufwickelnPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufwickelnPictureBox, Nothing)
        Me.AufwickelnPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.AufwickelnPictureBox.TabIndex = 44
        Me.AufwickelnPictureBox.TabStop = False
        '
        'RotationPictureBox
        '
        Me.RotationPictureBox.DefaultImage = Nothing
        Me.RotationPictureBox.DefaultSvgImageXml = ""
        Me.RotationPictureBox.DefaultText = Nothing
        Me.RotationPictureBox.Image = My.Resources.Res_Laststeuerelemente.Wickler_Bewegung_rotierend
        Me.RotationPictureBox.Location = New System.Drawing.Point(119, 52)
        Me.RotationPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.RotationPictureBox.Name = "RotationPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RotationPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RotationPictureBox, Nothing)
        Me.RotationPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.RotationPictureBox.TabIndex = 50
        Me.RotationPictureBox.TabStop = False
        '
        'SpulePictureBox
        '
        Me.SpulePictureBox.DefaultImage = Nothing
        Me.SpulePictureBox.DefaultSvgImageXml = ""
        Me.SpulePictureBox.DefaultText = Nothing
        Me.SpulePictureBox.Image = My.Resources.Res_Laststeuerelemente.Wickler_Wickelart_Spule
        Me.SpulePictureBox.Location = New System.Drawing.Point(216, 0)
        Me.SpulePictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.SpulePictureBox.Name = "SpulePictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SpulePictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SpulePictureBox, Nothing)
        Me.SpulePictureBox.Size = New System.Drawing.Size(46, 26)
        Me.SpulePictureBox.TabIndex = 54
        Me.SpulePictureBox.TabStop = False
        '
        'AbwickelnPictureBox
        '
        Me.AbwickelnPictureBox.DefaultImage = Nothing
        Me.AbwickelnPictureBox.DefaultSvgImageXml = ""
        Me.AbwickelnPictureBox.DefaultText = Nothing
        Me.AbwickelnPictureBox.Image = My.Resources.Res_Laststeuerelemente.Wickler_Wickelrichtung_abwickeln
        Me.AbwickelnPictureBox.Location = New System.Drawing.Point(216, 26)
        Me.AbwickelnPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.AbwickelnPictureBox.Name = "AbwickelnPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbwickelnPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbwickelnPictureBox, Nothing)
        Me.AbwickelnPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.AbwickelnPictureBox.TabIndex = 55
        Me.AbwickelnPictureBox.TabStop = False
        '
        'BewegungLabel
        '
        Me.BewegungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BewegungLabel.Location = New System.Drawing.Point(3, 56)
        Me.BewegungLabel.Name = "BewegungLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BewegungLabel, "norrovio_Bewegung")
        Me.BewegungLabel.Size = New System.Drawing.Size(61, 18)
        Me.BewegungLabel.TabIndex = 5
        Me.BewegungLabel.Text = "Bewegung:"
        '
        'WickelartLabel
        '
        Me.WickelartLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WickelartLabel.Location = New System.Drawing.Point(3, 4)
        Me.WickelartLabel.Name = "WickelartLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WickelartLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WickelartLabel, "Regelstrecke_Wickelart")
        Me.WickelartLabel.Size = New System.Drawing.Size(55, 18)
        Me.WickelartLabel.TabIndex = 1
        Me.WickelartLabel.Text = "Wickelart:"
        '
        'WickelrichtungLabel
        '
        Me.WickelrichtungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WickelrichtungLabel.Location = New System.Drawing.Point(3, 30)
        Me.WickelrichtungLabel.Name = "WickelrichtungLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WickelrichtungLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WickelrichtungLabel, "Regelstrecke_Wickelrichtung")
        Me.WickelrichtungLabel.Size = New System.Drawing.Size(53, 18)
        Me.WickelrichtungLabel.TabIndex = 3
        Me.WickelrichtungLabel.Text = "Richtung:"
        '
        'Torsionssteifigkeit_TechnischerWert
        '
        Me.Torsionssteifigkeit_TechnischerWert.AutoSize = True
        Me.Torsionssteifigkeit_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Torsionssteifigkeit_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Torsionssteifigkeit_TechnischerWert.Bezeichnung = "c"
        Me.Torsionssteifigkeit_TechnischerWert.BorderHighlighted = False
        Me.Torsionssteifigkeit_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Torsionssteifigkeit_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Torsionssteifigkeit_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Torsionssteifigkeit_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Torsionssteifigkeit_TechnischerWert.EinheitenID = 0
        Me.Torsionssteifigkeit_TechnischerWert.LabelWidth = 17
        Me.Torsionssteifigkeit_TechnischerWert.Location = New System.Drawing.Point(3, 270)
        Me.Torsionssteifigkeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit
        Me.Torsionssteifigkeit_TechnischerWert.Maximum = Nothing
        Me.Torsionssteifigkeit_TechnischerWert.Minimum = New Double?(0.0R)
        Me.Torsionssteifigkeit_TechnischerWert.Name = "Torsionssteifigkeit_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Torsionssteifigkeit_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Torsionssteifigkeit_TechnischerWert, "Mass_Torsionssteifigkeit")
        Me.Torsionssteifigkeit_TechnischerWert.Size = New System.Drawing.Size(230, 21)
        Me.Torsionssteifigkeit_TechnischerWert.TabIndex = 10
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 30000
        Me.ToolTip.BackColor = System.Drawing.Color.White
        Me.ToolTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.DWK_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DS_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.JWK_TechnischerWert, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJWKButton, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.MWK_TechnischerWert, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneMWKButton, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Alpha_TechnischerWert, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Torsionssteifigkeit_TechnischerWert, 0, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(262, 294)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.LinearPictureBox, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.BewegungLabel, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.WickelartLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.WickelrichtungLabel, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BandPictureBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AufwickelnPictureBox, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.RotationPictureBox, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.WickelartSwitch, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RichtungSwitch, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BewegungSwitch, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SpulePictureBox, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AbwickelnPictureBox, 3, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(262, 78)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Applikationsdaten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Applikationsdaten"
        Me.Size = New System.Drawing.Size(262, 294)
        CType(Me.WickelartSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RichtungSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJWKButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneMWKButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BandPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AufwickelnPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RotationPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpulePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbwickelnPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WickelartLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WickelrichtungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TelerikMetroTheme As Telerik.WinControls.Themes.TelerikMetroTheme
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents WickelartLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents WickelrichtungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BewegungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BandPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents AufwickelnPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents RotationPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Protected WithEvents WickelartSwitch As Telerik.WinControls.UI.RadToggleSwitch
    Protected WithEvents RichtungSwitch As Telerik.WinControls.UI.RadToggleSwitch
    Protected WithEvents BewegungSwitch As Telerik.WinControls.UI.RadToggleSwitch
    Friend WithEvents SpulePictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents AbwickelnPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents LinearPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents A_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents DWK_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents DS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents JWK_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJWKButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents MWK_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneMWKButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Alpha_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Eta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Torsionssteifigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
