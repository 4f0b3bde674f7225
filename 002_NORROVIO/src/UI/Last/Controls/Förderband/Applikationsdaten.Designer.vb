Namespace UI.Last.Controls.Förderband
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Applikationsdaten
    Inherits NORROVIO.UI.Common.NorrovioControl

    'Control überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        components = New System.ComponentModel.Container()
        ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(components)
        BerechneJSButton = New Telerik.WinControls.UI.RadButton()
        BerechneJAButton = New Telerik.WinControls.UI.RadButton()
        BerechneJTButton = New Telerik.WinControls.UI.RadButton()
        BerechneDButton = New Telerik.WinControls.UI.RadButton()
        BerechneAButton = New Telerik.WinControls.UI.RadButton()
        Mi_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWert()
        Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Gamma_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        JS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        DS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        MB_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Alpha_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        FV_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        JA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        JT_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        D_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Linearsteifigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        RiementypControl = New Riementyp()
        TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(BerechneJSButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BerechneJAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BerechneJTButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BerechneDButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BerechneAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' BerechneJSButton
        ' 
        BerechneJSButton.Anchor = AnchorStyles.None
        BerechneJSButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        BerechneJSButton.ImageAlignment = ContentAlignment.MiddleCenter
        BerechneJSButton.Location = New Point(201, 280)
        BerechneJSButton.Name = "BerechneJSButton"
        ScreenTipExtender.SetScreenTipFallbackText(BerechneJSButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(BerechneJSButton, "NORROVIO_Massenträgheitsrechner")
        BerechneJSButton.Size = New Size(20, 20)
        BerechneJSButton.TabIndex = 14
        CType(BerechneJSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(BerechneJSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = ContentAlignment.MiddleCenter
        CType(BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = ImageLayout.Zoom
        CType(BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New Size(16, 16)
        ' 
        ' BerechneJAButton
        ' 
        BerechneJAButton.Anchor = AnchorStyles.None
        BerechneJAButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        BerechneJAButton.ImageAlignment = ContentAlignment.MiddleCenter
        BerechneJAButton.Location = New Point(201, 145)
        BerechneJAButton.Name = "BerechneJAButton"
        ScreenTipExtender.SetScreenTipFallbackText(BerechneJAButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(BerechneJAButton, "NORROVIO_Massenträgheitsrechner")
        BerechneJAButton.Size = New Size(20, 20)
        BerechneJAButton.TabIndex = 8
        CType(BerechneJAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(BerechneJAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = ContentAlignment.MiddleCenter
        CType(BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = ImageLayout.Zoom
        CType(BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New Size(16, 16)
        ' 
        ' BerechneJTButton
        ' 
        BerechneJTButton.Anchor = AnchorStyles.None
        BerechneJTButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        BerechneJTButton.ImageAlignment = ContentAlignment.MiddleCenter
        BerechneJTButton.Location = New Point(201, 118)
        BerechneJTButton.Name = "BerechneJTButton"
        ScreenTipExtender.SetScreenTipFallbackText(BerechneJTButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(BerechneJTButton, "NORROVIO_Massenträgheitsrechner")
        BerechneJTButton.Size = New Size(20, 20)
        BerechneJTButton.TabIndex = 6
        CType(BerechneJTButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(BerechneJTButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = ContentAlignment.MiddleCenter
        CType(BerechneJTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = ImageLayout.Zoom
        CType(BerechneJTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(BerechneJTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New Size(16, 16)
        ' 
        ' BerechneDButton
        ' 
        BerechneDButton.Anchor = AnchorStyles.None
        BerechneDButton.Image = My.Resources.Res_Rechner.TeilungsRechner
        BerechneDButton.ImageAlignment = ContentAlignment.MiddleCenter
        BerechneDButton.Location = New Point(201, 91)
        BerechneDButton.Name = "BerechneDButton"
        ScreenTipExtender.SetScreenTipFallbackText(BerechneDButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(BerechneDButton, "norrovio_TKR_Bez")
        BerechneDButton.Size = New Size(20, 20)
        BerechneDButton.TabIndex = 4
        CType(BerechneDButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.TeilungsRechner
        CType(BerechneDButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = ContentAlignment.MiddleCenter
        CType(BerechneDButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = ImageLayout.Zoom
        CType(BerechneDButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(BerechneDButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New Size(16, 16)
        ' 
        ' BerechneAButton
        ' 
        BerechneAButton.Anchor = AnchorStyles.None
        BerechneAButton.Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        BerechneAButton.ImageAlignment = ContentAlignment.MiddleCenter
        BerechneAButton.Location = New Point(201, 64)
        BerechneAButton.Name = "BerechneAButton"
        ScreenTipExtender.SetScreenTipFallbackText(BerechneAButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(BerechneAButton, "norrovio_KAPRechner")
        BerechneAButton.Size = New Size(20, 20)
        BerechneAButton.TabIndex = 2
        CType(BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        CType(BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = ContentAlignment.MiddleCenter
        CType(BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = ImageLayout.Zoom
        CType(BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New Size(16, 16)
        ' 
        ' Mi_TechnischerWertTextBox
        ' 
        Mi_TechnischerWertTextBox.AutoSize = True
        Mi_TechnischerWertTextBox.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Mi_TechnischerWertTextBox.BackColor = Color.White
        Mi_TechnischerWertTextBox.Bezeichnung = "µ"
        Mi_TechnischerWertTextBox.BorderHighlighted = False
        Mi_TechnischerWertTextBox.BorderHighlightedTooltip = Nothing
        Mi_TechnischerWertTextBox.DefaultEinheitenID = Nothing
        Mi_TechnischerWertTextBox.Dock = DockStyle.Fill
        Mi_TechnischerWertTextBox.EinheitenDropDownAnzeigen = False
        Mi_TechnischerWertTextBox.EinheitenDropDownEnabled = False
        Mi_TechnischerWertTextBox.EinheitenID = 0
        Mi_TechnischerWertTextBox.LabelWidth = 19
        Mi_TechnischerWertTextBox.Location = New Point(3, 334)
        Mi_TechnischerWertTextBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos
        Mi_TechnischerWertTextBox.Maximum = 1R
        Mi_TechnischerWertTextBox.Minimum = 0.1R
        Mi_TechnischerWertTextBox.Name = "Mi_TechnischerWertTextBox"
        ScreenTipExtender.SetScreenTipFallbackText(Mi_TechnischerWertTextBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Mi_TechnischerWertTextBox, "norrovio_TTReibkoeffizient")
        Mi_TechnischerWertTextBox.Size = New Size(192, 21)
        Mi_TechnischerWertTextBox.TabIndex = 16
        ' 
        ' Eta_TechnischerWert
        ' 
        Eta_TechnischerWert.AllowZero = False
        Eta_TechnischerWert.AutoSize = True
        Eta_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Eta_TechnischerWert.BackColor = Color.White
        Eta_TechnischerWert.Bezeichnung = "η"
        Eta_TechnischerWert.BorderHighlighted = False
        Eta_TechnischerWert.BorderHighlightedTooltip = Nothing
        Eta_TechnischerWert.DefaultEinheitenID = Nothing
        Eta_TechnischerWert.Dock = DockStyle.Fill
        Eta_TechnischerWert.EinheitenDropDownEnabled = True
        Eta_TechnischerWert.EinheitenID = 0
        Eta_TechnischerWert.LabelWidth = 19
        Eta_TechnischerWert.Location = New Point(3, 361)
        Eta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Eta_TechnischerWert.Maximum = 1.0R
        Eta_TechnischerWert.Minimum = CType(Nothing, Double?)
        Eta_TechnischerWert.Name = "Eta_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(Eta_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Eta_TechnischerWert, "Maß_Wirkungsgrad")
        Eta_TechnischerWert.Size = New Size(192, 21)
        Eta_TechnischerWert.TabIndex = 17
        ' 
        ' Gamma_TechnischerWert
        ' 
        Gamma_TechnischerWert.AutoSize = True
        Gamma_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Gamma_TechnischerWert.BackColor = Color.White
        Gamma_TechnischerWert.Bezeichnung = "ε"
        Gamma_TechnischerWert.BorderHighlighted = False
        Gamma_TechnischerWert.BorderHighlightedTooltip = Nothing
        Gamma_TechnischerWert.DefaultEinheitenID = Nothing
        Gamma_TechnischerWert.Dock = DockStyle.Fill
        Gamma_TechnischerWert.EinheitenDropDownEnabled = True
        Gamma_TechnischerWert.EinheitenID = 0
        Gamma_TechnischerWert.Enabled = False
        Gamma_TechnischerWert.LabelWidth = 17
        Gamma_TechnischerWert.Location = New Point(3, 307)
        Gamma_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos
        Gamma_TechnischerWert.Maximum = 89R
        Gamma_TechnischerWert.Minimum = 1R
        Gamma_TechnischerWert.Name = "Gamma_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(Gamma_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(Gamma_TechnischerWert, My.Resources.Res_ScreenTips.Keilwinkel_Epsilon)
        ScreenTipExtender.SetScreenTipTextCode(Gamma_TechnischerWert, "norrovio_Druck_Gamma")
        Gamma_TechnischerWert.Size = New Size(192, 21)
        Gamma_TechnischerWert.TabIndex = 15
        ' 
        ' JS_TechnischerWert
        ' 
        JS_TechnischerWert.AutoSize = True
        JS_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        JS_TechnischerWert.BackColor = Color.White
        JS_TechnischerWert.Bezeichnung = "J<sub>S</sub>"
        JS_TechnischerWert.BorderHighlighted = False
        JS_TechnischerWert.BorderHighlightedTooltip = Nothing
        JS_TechnischerWert.DefaultEinheitenID = Nothing
        JS_TechnischerWert.Dock = DockStyle.Fill
        JS_TechnischerWert.EinheitenDropDownEnabled = True
        JS_TechnischerWert.EinheitenID = 0
        JS_TechnischerWert.LabelWidth = 19
        JS_TechnischerWert.Location = New Point(3, 280)
        JS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        JS_TechnischerWert.Maximum = CType(Nothing, Double?)
        JS_TechnischerWert.Minimum = CType(Nothing, Double?)
        JS_TechnischerWert.Name = "JS_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(JS_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(JS_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Massentraegheit_Spannrolle)
        ScreenTipExtender.SetScreenTipTextCode(JS_TechnischerWert, "norrovio_lblMTSpannrolle")
        JS_TechnischerWert.Size = New Size(192, 21)
        JS_TechnischerWert.TabIndex = 13
        ' 
        ' DS_TechnischerWert
        ' 
        DS_TechnischerWert.AutoSize = True
        DS_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        DS_TechnischerWert.BackColor = Color.White
        DS_TechnischerWert.Bezeichnung = "d<sub>S</sub>"
        DS_TechnischerWert.BorderHighlighted = False
        DS_TechnischerWert.BorderHighlightedTooltip = Nothing
        DS_TechnischerWert.DefaultEinheitenID = Nothing
        DS_TechnischerWert.Dock = DockStyle.Fill
        DS_TechnischerWert.EinheitenDropDownEnabled = True
        DS_TechnischerWert.EinheitenID = 0
        DS_TechnischerWert.LabelWidth = 22
        DS_TechnischerWert.Location = New Point(3, 253)
        DS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        DS_TechnischerWert.Maximum = CType(Nothing, Double?)
        DS_TechnischerWert.Minimum = CType(Nothing, Double?)
        DS_TechnischerWert.Name = "DS_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(DS_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(DS_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Durchmesser_Spannrolle)
        ScreenTipExtender.SetScreenTipTextCode(DS_TechnischerWert, "norrovio_lblDMSpannrolle")
        DS_TechnischerWert.Size = New Size(192, 21)
        DS_TechnischerWert.TabIndex = 12
        ' 
        ' MB_TechnischerWert
        ' 
        MB_TechnischerWert.AutoSize = True
        MB_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        MB_TechnischerWert.BackColor = Color.White
        MB_TechnischerWert.Bezeichnung = "m<sub>B</sub>"
        MB_TechnischerWert.BorderHighlighted = False
        MB_TechnischerWert.BorderHighlightedTooltip = Nothing
        MB_TechnischerWert.DefaultEinheitenID = Nothing
        MB_TechnischerWert.Dock = DockStyle.Fill
        MB_TechnischerWert.EinheitenDropDownEnabled = True
        MB_TechnischerWert.EinheitenID = 0
        MB_TechnischerWert.LabelWidth = 25
        MB_TechnischerWert.Location = New Point(3, 226)
        MB_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        MB_TechnischerWert.Maximum = CType(Nothing, Double?)
        MB_TechnischerWert.Minimum = CType(Nothing, Double?)
        MB_TechnischerWert.Name = "MB_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(MB_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(MB_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Masse_Band)
        ScreenTipExtender.SetScreenTipTextCode(MB_TechnischerWert, "norrovio_lblMasseBand")
        MB_TechnischerWert.Size = New Size(192, 21)
        MB_TechnischerWert.TabIndex = 11
        ' 
        ' Alpha_TechnischerWert
        ' 
        Alpha_TechnischerWert.AllowNegativeValues = True
        Alpha_TechnischerWert.AutoSize = True
        Alpha_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Alpha_TechnischerWert.BackColor = Color.White
        Alpha_TechnischerWert.Bezeichnung = "α"
        Alpha_TechnischerWert.BorderHighlighted = False
        Alpha_TechnischerWert.BorderHighlightedTooltip = Nothing
        Alpha_TechnischerWert.DefaultEinheitenID = Nothing
        Alpha_TechnischerWert.Dock = DockStyle.Fill
        Alpha_TechnischerWert.EinheitenDropDownEnabled = True
        Alpha_TechnischerWert.EinheitenID = 0
        Alpha_TechnischerWert.LabelWidth = 19
        Alpha_TechnischerWert.Location = New Point(3, 199)
        Alpha_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Alpha_TechnischerWert.Maximum = CType(Nothing, Double?)
        Alpha_TechnischerWert.Minimum = CType(Nothing, Double?)
        Alpha_TechnischerWert.Name = "Alpha_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(Alpha_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(Alpha_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Neigung)
        ScreenTipExtender.SetScreenTipTextCode(Alpha_TechnischerWert, "norrovio_Walpha")
        Alpha_TechnischerWert.Size = New Size(192, 21)
        Alpha_TechnischerWert.TabIndex = 10
        ' 
        ' FV_TechnischerWert
        ' 
        FV_TechnischerWert.AllowNegativeValues = True
        FV_TechnischerWert.AutoSize = True
        FV_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        FV_TechnischerWert.BackColor = Color.White
        FV_TechnischerWert.Bezeichnung = "F<sub>V</sub>"
        FV_TechnischerWert.BorderHighlighted = False
        FV_TechnischerWert.BorderHighlightedTooltip = Nothing
        FV_TechnischerWert.DefaultEinheitenID = Nothing
        FV_TechnischerWert.Dock = DockStyle.Fill
        FV_TechnischerWert.EinheitenDropDownEnabled = True
        FV_TechnischerWert.EinheitenID = 0
        FV_TechnischerWert.LabelWidth = 21
        FV_TechnischerWert.Location = New Point(3, 172)
        FV_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        FV_TechnischerWert.Maximum = CType(Nothing, Double?)
        FV_TechnischerWert.Minimum = CType(Nothing, Double?)
        FV_TechnischerWert.Name = "FV_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(FV_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(FV_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Vorspannkraft)
        ScreenTipExtender.SetScreenTipTextCode(FV_TechnischerWert, "norrovio_lblVorspannkraft")
        FV_TechnischerWert.Size = New Size(192, 21)
        FV_TechnischerWert.TabIndex = 9
        ' 
        ' JA_TechnischerWert
        ' 
        JA_TechnischerWert.AutoSize = True
        JA_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        JA_TechnischerWert.BackColor = Color.White
        JA_TechnischerWert.Bezeichnung = "J<sub>A</sub>"
        JA_TechnischerWert.BorderHighlighted = False
        JA_TechnischerWert.BorderHighlightedTooltip = Nothing
        JA_TechnischerWert.DefaultEinheitenID = Nothing
        JA_TechnischerWert.Dock = DockStyle.Fill
        JA_TechnischerWert.EinheitenDropDownEnabled = True
        JA_TechnischerWert.EinheitenID = 0
        JA_TechnischerWert.LabelWidth = 19
        JA_TechnischerWert.Location = New Point(3, 145)
        JA_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        JA_TechnischerWert.Maximum = CType(Nothing, Double?)
        JA_TechnischerWert.Minimum = CType(Nothing, Double?)
        JA_TechnischerWert.Name = "JA_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(JA_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(JA_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Massentraegheit_Anbauteile)
        ScreenTipExtender.SetScreenTipTextCode(JA_TechnischerWert, "norrovio_lblMTAnbauteile")
        JA_TechnischerWert.Size = New Size(192, 21)
        JA_TechnischerWert.TabIndex = 7
        ' 
        ' JT_TechnischerWert
        ' 
        JT_TechnischerWert.AutoSize = True
        JT_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        JT_TechnischerWert.BackColor = Color.White
        JT_TechnischerWert.Bezeichnung = "J<sub>T</sub>"
        JT_TechnischerWert.BorderHighlighted = False
        JT_TechnischerWert.BorderHighlightedTooltip = Nothing
        JT_TechnischerWert.DefaultEinheitenID = Nothing
        JT_TechnischerWert.Dock = DockStyle.Fill
        JT_TechnischerWert.EinheitenDropDownEnabled = True
        JT_TechnischerWert.EinheitenID = 0
        JT_TechnischerWert.LabelWidth = 18
        JT_TechnischerWert.Location = New Point(3, 118)
        JT_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        JT_TechnischerWert.Maximum = CType(Nothing, Double?)
        JT_TechnischerWert.Minimum = CType(Nothing, Double?)
        JT_TechnischerWert.Name = "JT_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(JT_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(JT_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Massentraegheit_Trommel)
        ScreenTipExtender.SetScreenTipTextCode(JT_TechnischerWert, "norrovio_lblMTTromel")
        JT_TechnischerWert.Size = New Size(192, 21)
        JT_TechnischerWert.TabIndex = 5
        ' 
        ' D_TechnischerWert
        ' 
        D_TechnischerWert.AllowZero = False
        D_TechnischerWert.AutoSize = True
        D_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        D_TechnischerWert.BackColor = Color.White
        D_TechnischerWert.Bezeichnung = "d"
        D_TechnischerWert.BorderHighlighted = False
        D_TechnischerWert.BorderHighlightedTooltip = Nothing
        D_TechnischerWert.DefaultEinheitenID = Nothing
        D_TechnischerWert.Dock = DockStyle.Fill
        D_TechnischerWert.EinheitenDropDownEnabled = True
        D_TechnischerWert.EinheitenID = 0
        D_TechnischerWert.LabelWidth = 19
        D_TechnischerWert.Location = New Point(3, 91)
        D_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        D_TechnischerWert.Maximum = CType(Nothing, Double?)
        D_TechnischerWert.Minimum = CType(Nothing, Double?)
        D_TechnischerWert.Name = "D_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(D_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(D_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Durchmesser_Trommel)
        ScreenTipExtender.SetScreenTipTextCode(D_TechnischerWert, "norrovio_lblDTrommel")
        D_TechnischerWert.Size = New Size(192, 21)
        D_TechnischerWert.TabIndex = 3
        ' 
        ' A_TechnischerWert
        ' 
        A_TechnischerWert.AllowNegativeValues = True
        A_TechnischerWert.AutoSize = True
        A_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        A_TechnischerWert.BackColor = Color.White
        A_TechnischerWert.Bezeichnung = "A"
        A_TechnischerWert.BorderHighlighted = False
        A_TechnischerWert.BorderHighlightedTooltip = Nothing
        A_TechnischerWert.DefaultEinheitenID = Nothing
        A_TechnischerWert.Dock = DockStyle.Fill
        A_TechnischerWert.EinheitenDropDownEnabled = True
        A_TechnischerWert.EinheitenID = 0
        A_TechnischerWert.LabelWidth = 19
        A_TechnischerWert.Location = New Point(3, 64)
        A_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        A_TechnischerWert.Maximum = CType(Nothing, Double?)
        A_TechnischerWert.Minimum = CType(Nothing, Double?)
        A_TechnischerWert.Name = "A_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(A_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Radialer_Lastangriffspunkt)
        ScreenTipExtender.SetScreenTipTextCode(A_TechnischerWert, "norrovio_lblALN_x2")
        A_TechnischerWert.Size = New Size(192, 21)
        A_TechnischerWert.TabIndex = 1
        ' 
        ' Linearsteifigkeit_TechnischerWert
        ' 
        Linearsteifigkeit_TechnischerWert.AutoSize = True
        Linearsteifigkeit_TechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Linearsteifigkeit_TechnischerWert.BackColor = Color.White
        Linearsteifigkeit_TechnischerWert.Bezeichnung = "c"
        Linearsteifigkeit_TechnischerWert.BorderHighlighted = False
        Linearsteifigkeit_TechnischerWert.BorderHighlightedTooltip = Nothing
        Linearsteifigkeit_TechnischerWert.DefaultEinheitenID = Nothing
        Linearsteifigkeit_TechnischerWert.Dock = DockStyle.Fill
        Linearsteifigkeit_TechnischerWert.EinheitenDropDownEnabled = True
        Linearsteifigkeit_TechnischerWert.EinheitenID = 0
        Linearsteifigkeit_TechnischerWert.LabelWidth = 17
        Linearsteifigkeit_TechnischerWert.Location = New Point(3, 388)
        Linearsteifigkeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.LineareSteifigkeit
        Linearsteifigkeit_TechnischerWert.Maximum = CType(Nothing, Double?)
        Linearsteifigkeit_TechnischerWert.Minimum = 0.0R
        Linearsteifigkeit_TechnischerWert.Name = "Linearsteifigkeit_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(Linearsteifigkeit_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Linearsteifigkeit_TechnischerWert, "Mass_Linearsteifigkeit")
        Linearsteifigkeit_TechnischerWert.Size = New Size(192, 21)
        Linearsteifigkeit_TechnischerWert.TabIndex = 18
        ' 
        ' RiementypControl
        ' 
        RiementypControl.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        RiementypControl.AusgewählterRiementyp = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen
        RiementypControl.AutoSize = True
        RiementypControl.AutoSizeMode = AutoSizeMode.GrowAndShrink
        RiementypControl.BackColor = Color.White
        TableLayoutPanel1.SetColumnSpan(RiementypControl, 2)
        RiementypControl.Location = New Point(3, 3)
        RiementypControl.Name = "RiementypControl"
        RiementypControl.Size = New Size(218, 55)
        RiementypControl.TabIndex = 0
        ' 
        ' TableLayoutPanel1
        ' 
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.D_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneDButton, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.JT_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJTButton, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.JA_TechnischerWert, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJAButton, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FV_TechnischerWert, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Alpha_TechnischerWert, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.MB_TechnischerWert, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.DS_TechnischerWert, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.JS_TechnischerWert, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJSButton, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Gamma_TechnischerWert, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Mi_TechnischerWertTextBox, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.RiementypControl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Linearsteifigkeit_TechnischerWert, 0, 13)
        Me.TableLayoutPanel1.Dock = DockStyle.Fill
        Me.TableLayoutPanel1.Location = New Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 14
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle())
        Me.TableLayoutPanel1.Size = New Size(224, 412)
        Me.TableLayoutPanel1.TabIndex = 0
        ' 
        ' Applikationsdaten
        ' 
        AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        AutoScaleMode = AutoScaleMode.Font
        AutoSize = True
        AutoSizeMode = AutoSizeMode.GrowAndShrink
        BackColor = Color.White
        Controls.Add(TableLayoutPanel1)
        Name = "Applikationsdaten"
        Size = New Size(224, 412)
        CType(BerechneJSButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BerechneJAButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BerechneJTButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BerechneDButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Protected WithEvents RiementypControl As Riementyp
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents A_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents D_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneDButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents JT_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJTButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents JA_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents FV_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Alpha_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents MB_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents DS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents JS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJSButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Gamma_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Eta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Mi_TechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Linearsteifigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

End Class
End Namespace
