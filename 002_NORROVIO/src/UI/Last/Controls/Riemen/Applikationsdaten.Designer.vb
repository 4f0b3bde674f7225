Namespace UI.Last.Controls.Riemen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Applikationsdaten
    Inherits Common.NorrovioControl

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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RiementypControl = New NORROVIO.UI.Last.Controls.Riementyp()
        Me.A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneAButton = New Telerik.WinControls.UI.RadButton()
        Me.D1_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneD1Button = New Telerik.WinControls.UI.RadButton()
        Me.J1_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.D2_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneD2Button = New Telerik.WinControls.UI.RadButton()
        Me.BerechneJ1Button = New Telerik.WinControls.UI.RadButton()
        Me.J2_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJ2Button = New Telerik.WinControls.UI.RadButton()
        Me.FV_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.MR_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJSButton = New Telerik.WinControls.UI.RadButton()
        Me.Gamma_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Mi_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Torsionssteifigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneD1Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneD2Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJ1Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJ2Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJSButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.RiementypControl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.D1_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneD1Button, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.J1_TechnischerWert, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.D2_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneD2Button, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJ1Button, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.J2_TechnischerWert, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJ2Button, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FV_TechnischerWert, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.MR_TechnischerWert, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.DS_TechnischerWert, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.JS_TechnischerWert, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJSButton, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Gamma_TechnischerWert, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Mi_TechnischerWertTextBox, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Torsionssteifigkeit_TechnischerWert, 0, 13)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 14
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 412)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Wird Riementyp
        '
        Me.RiementypControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RiementypControl.AusgewählterRiementyp = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen
        Me.RiementypControl.AutoSize = True
        Me.RiementypControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RiementypControl.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.SetColumnSpan(Me.RiementypControl, 2)
        Me.RiementypControl.Location = New System.Drawing.Point(3, 3)
        Me.RiementypControl.Name = "RiementypControl"
        Me.RiementypControl.Size = New System.Drawing.Size(218, 55)
        Me.RiementypControl.TabIndex = 0
        '
        'Wird Axialer Lastangriffspunkt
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
        Me.A_TechnischerWert.EinheitenID = New Integer?(0)
        Me.A_TechnischerWert.LabelWidth = 19
        Me.A_TechnischerWert.Location = New System.Drawing.Point(3, 64)
        Me.A_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.A_TechnischerWert.Maximum = Nothing
        Me.A_TechnischerWert.Minimum = Nothing
        Me.A_TechnischerWert.Name = "A_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.A_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Radialer_Lastangriffspunkt)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.A_TechnischerWert, "norrovio_lblALN_x2")
        Me.A_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.A_TechnischerWert.TabIndex = 1
        '
        'BerechneAButton
        '
        Me.BerechneAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneAButton.Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        Me.BerechneAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneAButton.Location = New System.Drawing.Point(201, 64)
        Me.BerechneAButton.Name = "BerechneAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAButton, "norrovio_KAPRechner")
        Me.BerechneAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneAButton.TabIndex = 2
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Wird Durchmesser Scheibe1
        '
        Me.D1_TechnischerWert.AllowZero = False
        Me.D1_TechnischerWert.AutoSize = True
        Me.D1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.D1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.D1_TechnischerWert.Bezeichnung = "d<sub>1</sub>"
        Me.D1_TechnischerWert.BorderHighlighted = False
        Me.D1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.D1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.D1_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.D1_TechnischerWert.EinheitenDropDownEnabled = True
        Me.D1_TechnischerWert.EinheitenID = New Integer?(0)
        Me.D1_TechnischerWert.LabelWidth = 21
        Me.D1_TechnischerWert.Location = New System.Drawing.Point(3, 91)
        Me.D1_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.D1_TechnischerWert.Maximum = Nothing
        Me.D1_TechnischerWert.Minimum = Nothing
        Me.D1_TechnischerWert.Name = "D1_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.D1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.D1_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Durchmesser_Scheibe1)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.D1_TechnischerWert, "norrovio_lblDMScheibe1")
        Me.D1_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.D1_TechnischerWert.TabIndex = 3
        '
        'BerechneD1Button
        '
        Me.BerechneD1Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneD1Button.Image = My.Resources.Res_Rechner.TeilungsRechner
        Me.BerechneD1Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneD1Button.Location = New System.Drawing.Point(201, 91)
        Me.BerechneD1Button.Name = "BerechneD1Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneD1Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneD1Button, "norrovio_TKR_Bez")
        Me.BerechneD1Button.Size = New System.Drawing.Size(20, 20)
        Me.BerechneD1Button.TabIndex = 4
        CType(Me.BerechneD1Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.TeilungsRechner
        CType(Me.BerechneD1Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneD1Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneD1Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneD1Button.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Wird Massenträgheit Scheibe1
        '
        Me.J1_TechnischerWert.AutoSize = True
        Me.J1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.J1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.J1_TechnischerWert.Bezeichnung = "J<sub>1</sub>"
        Me.J1_TechnischerWert.BorderHighlighted = False
        Me.J1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.J1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.J1_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.J1_TechnischerWert.EinheitenDropDownEnabled = True
        Me.J1_TechnischerWert.EinheitenID = New Integer?(0)
        Me.J1_TechnischerWert.LabelWidth = 18
        Me.J1_TechnischerWert.Location = New System.Drawing.Point(3, 145)
        Me.J1_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.J1_TechnischerWert.Maximum = Nothing
        Me.J1_TechnischerWert.Minimum = Nothing
        Me.J1_TechnischerWert.Name = "J1_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.J1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.J1_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Massentraegheit_Scheibe1)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.J1_TechnischerWert, "norrovio_lblMTScheibe1")
        Me.J1_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.J1_TechnischerWert.TabIndex = 7
        '
        'Wird Durchmesser Scheibe2
        '
        Me.D2_TechnischerWert.AllowZero = False
        Me.D2_TechnischerWert.AutoSize = True
        Me.D2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.D2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.D2_TechnischerWert.Bezeichnung = "d<sub>2</sub>"
        Me.D2_TechnischerWert.BorderHighlighted = False
        Me.D2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.D2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.D2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.D2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.D2_TechnischerWert.EinheitenID = New Integer?(0)
        Me.D2_TechnischerWert.LabelWidth = 21
        Me.D2_TechnischerWert.Location = New System.Drawing.Point(3, 118)
        Me.D2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.D2_TechnischerWert.Maximum = Nothing
        Me.D2_TechnischerWert.Minimum = Nothing
        Me.D2_TechnischerWert.Name = "D2_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.D2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.D2_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Durchmesser_Scheibe2)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.D2_TechnischerWert, "norrovio_lblDMScheibe2")
        Me.D2_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.D2_TechnischerWert.TabIndex = 5
        '
        'BerechneD2Button
        '
        Me.BerechneD2Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneD2Button.Image = My.Resources.Res_Rechner.TeilungsRechner
        Me.BerechneD2Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneD2Button.Location = New System.Drawing.Point(201, 118)
        Me.BerechneD2Button.Name = "BerechneD2Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneD2Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneD2Button, "norrovio_TKR_Bez")
        Me.BerechneD2Button.Size = New System.Drawing.Size(20, 20)
        Me.BerechneD2Button.TabIndex = 6
        CType(Me.BerechneD2Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.TeilungsRechner
        CType(Me.BerechneD2Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneD2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneD2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneD2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Wird Berechnung TechnischerWert Massenträgheit Scheibe 1
        '
        Me.BerechneJ1Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJ1Button.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJ1Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJ1Button.Location = New System.Drawing.Point(201, 145)
        Me.BerechneJ1Button.Name = "BerechneJ1Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJ1Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJ1Button, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJ1Button.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJ1Button.TabIndex = 8
        CType(Me.BerechneJ1Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJ1Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJ1Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJ1Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneJ1Button.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Wird Massenträgheit Scheibe2
        '
        Me.J2_TechnischerWert.AutoSize = True
        Me.J2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.J2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.J2_TechnischerWert.Bezeichnung = "J<sub>2</sub>"
        Me.J2_TechnischerWert.BorderHighlighted = False
        Me.J2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.J2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.J2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.J2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.J2_TechnischerWert.EinheitenID = New Integer?(0)
        Me.J2_TechnischerWert.LabelWidth = 18
        Me.J2_TechnischerWert.Location = New System.Drawing.Point(3, 172)
        Me.J2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.J2_TechnischerWert.Maximum = Nothing
        Me.J2_TechnischerWert.Minimum = Nothing
        Me.J2_TechnischerWert.Name = "J2_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.J2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.J2_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Massentraegheit_Scheibe2)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.J2_TechnischerWert, "norrovio_lblMTScheibe2")
        Me.J2_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.J2_TechnischerWert.TabIndex = 9
        '
        'Wird Berechnung TechnischerWert Massenträgheit Scheibe 2
        '
        Me.BerechneJ2Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJ2Button.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJ2Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJ2Button.Location = New System.Drawing.Point(201, 172)
        Me.BerechneJ2Button.Name = "BerechneJ2Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJ2Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJ2Button, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJ2Button.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJ2Button.TabIndex = 10
        CType(Me.BerechneJ2Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJ2Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Wird Vorspannkraft
        '
        Me.FV_TechnischerWert.AllowNegativeValues = True
        Me.FV_TechnischerWert.AutoSize = True
        Me.FV_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FV_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FV_TechnischerWert.Bezeichnung = "F<sub>V</sub>"
        Me.FV_TechnischerWert.BorderHighlighted = False
        Me.FV_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FV_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FV_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FV_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FV_TechnischerWert.EinheitenID = New Integer?(0)
        Me.FV_TechnischerWert.LabelWidth = 21
        Me.FV_TechnischerWert.Location = New System.Drawing.Point(3, 199)
        Me.FV_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.FV_TechnischerWert.Maximum = Nothing
        Me.FV_TechnischerWert.Minimum = Nothing
        Me.FV_TechnischerWert.Name = "FV_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FV_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.FV_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Vorspannkraft)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FV_TechnischerWert, "norrovio_lblVorspannkraft")
        Me.FV_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.FV_TechnischerWert.TabIndex = 11
        '
        'Wird Masse Riemen
        '
        Me.MR_TechnischerWert.AutoSize = True
        Me.MR_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MR_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.MR_TechnischerWert.Bezeichnung = "m<sub>R</sub>"
        Me.MR_TechnischerWert.BorderHighlighted = False
        Me.MR_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MR_TechnischerWert.DefaultEinheitenID = Nothing
        Me.MR_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MR_TechnischerWert.EinheitenDropDownEnabled = True
        Me.MR_TechnischerWert.EinheitenID = New Integer?(0)
        Me.MR_TechnischerWert.LabelWidth = 25
        Me.MR_TechnischerWert.Location = New System.Drawing.Point(3, 226)
        Me.MR_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MR_TechnischerWert.Maximum = Nothing
        Me.MR_TechnischerWert.Minimum = Nothing
        Me.MR_TechnischerWert.Name = "MR_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MR_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MR_TechnischerWert, "norrovio_lblMasseRiemen")
        Me.MR_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.MR_TechnischerWert.TabIndex = 12
        '
        'DS_TechnischerWert Wird Durchmesser Spannrolle
        '
        Me.DS_TechnischerWert.AllowZero = False
        Me.DS_TechnischerWert.AutoSize = True
        Me.DS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DS_TechnischerWert.Bezeichnung = "d<sub>S</sub>"
        Me.DS_TechnischerWert.BorderHighlighted = False
        Me.DS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DS_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DS_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DS_TechnischerWert.EinheitenID = New Integer?(0)
        Me.DS_TechnischerWert.LabelWidth = 22
        Me.DS_TechnischerWert.Location = New System.Drawing.Point(3, 253)
        Me.DS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DS_TechnischerWert.Maximum = Nothing
        Me.DS_TechnischerWert.Minimum = Nothing
        Me.DS_TechnischerWert.Name = "DS_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DS_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.DS_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Durchmesser_Spannrolle)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DS_TechnischerWert, "norrovio_lblDMSpannrolle")
        Me.DS_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.DS_TechnischerWert.TabIndex = 13
        '
        'JS_TechnischerWert Wird Massenträgheit Spannrolle
        '
        Me.JS_TechnischerWert.AutoSize = True
        Me.JS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JS_TechnischerWert.Bezeichnung = "J<sub>S</sub>"
        Me.JS_TechnischerWert.BorderHighlighted = False
        Me.JS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JS_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JS_TechnischerWert.EinheitenID = New Integer?(0)
        Me.JS_TechnischerWert.LabelWidth = 19
        Me.JS_TechnischerWert.Location = New System.Drawing.Point(3, 280)
        Me.JS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JS_TechnischerWert.Maximum = Nothing
        Me.JS_TechnischerWert.Minimum = Nothing
        Me.JS_TechnischerWert.Name = "JS_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JS_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.JS_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Massentraegheit_Spannrolle)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.JS_TechnischerWert, "norrovio_lblMTSpannrolle")
        Me.JS_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JS_TechnischerWert.TabIndex = 14
        '
        'BerechneJSButton
        '
        Me.BerechneJSButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJSButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJSButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJSButton.Location = New System.Drawing.Point(201, 280)
        Me.BerechneJSButton.Name = "BerechneJSButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJSButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJSButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJSButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJSButton.TabIndex = 15
        CType(Me.BerechneJSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Gamma_TechnischerWert
        'Wird Rillenwinkel
        Me.Gamma_TechnischerWert.Enabled = False
        Me.Gamma_TechnischerWert.AutoSize = True
        Me.Gamma_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Gamma_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Gamma_TechnischerWert.Bezeichnung = "ε"
        Me.Gamma_TechnischerWert.BorderHighlighted = False
        Me.Gamma_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Gamma_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Gamma_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gamma_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Gamma_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Gamma_TechnischerWert.LabelWidth = 17
        Me.Gamma_TechnischerWert.Location = New System.Drawing.Point(3, 307)
        Me.Gamma_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos
        Me.Gamma_TechnischerWert.Maximum = 89.0R
        Me.Gamma_TechnischerWert.Minimum = 1.0R
        Me.Gamma_TechnischerWert.Name = "Gamma_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Gamma_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.Gamma_TechnischerWert, My.Resources.Res_ScreenTips.Keilwinkel_Epsilon)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Gamma_TechnischerWert, "norrovio_Druck_Gamma")
        Me.Gamma_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.Gamma_TechnischerWert.TabIndex = 16
        '
        'Eta_TechnischerWert Wird Wirkungsgrad
        '
        Me.Eta_TechnischerWert.AllowZero = False
        Me.Eta_TechnischerWert.AutoSize = True
        Me.Eta_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Eta_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Eta_TechnischerWert.Bezeichnung = "η"
        Me.Eta_TechnischerWert.BorderHighlighted = False
        Me.Eta_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Eta_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Eta_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Eta_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Eta_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Eta_TechnischerWert.LabelWidth = 19
        Me.Eta_TechnischerWert.Location = New System.Drawing.Point(3, 361)
        Me.Eta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.Eta_TechnischerWert.Maximum = 1.0R
        Me.Eta_TechnischerWert.Minimum = Nothing
        Me.Eta_TechnischerWert.Name = "Eta_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Eta_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Eta_TechnischerWert, "Maß_Wirkungsgrad")
        Me.Eta_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.Eta_TechnischerWert.TabIndex = 18
        '
        'Wird Reibkooefizient
        '
        Me.Mi_TechnischerWertTextBox.AutoSize = True
        Me.Mi_TechnischerWertTextBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Mi_TechnischerWertTextBox.BackColor = System.Drawing.Color.White
        Me.Mi_TechnischerWertTextBox.Bezeichnung = "µ"
        Me.Mi_TechnischerWertTextBox.BorderHighlighted = False
        Me.Mi_TechnischerWertTextBox.BorderHighlightedTooltip = Nothing
        Me.Mi_TechnischerWertTextBox.DefaultEinheitenID = Nothing
        Me.Mi_TechnischerWertTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Mi_TechnischerWertTextBox.EinheitenDropDownAnzeigen = False
        Me.Mi_TechnischerWertTextBox.EinheitenDropDownEnabled = False
        Me.Mi_TechnischerWertTextBox.EinheitenID = New Integer?(0)
        Me.Mi_TechnischerWertTextBox.LabelWidth = 19
        Me.Mi_TechnischerWertTextBox.Location = New System.Drawing.Point(3, 334)
        Me.Mi_TechnischerWertTextBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos
        Me.Mi_TechnischerWertTextBox.Maximum = 1.0R
        Me.Mi_TechnischerWertTextBox.Minimum = 0.1R
        Me.Mi_TechnischerWertTextBox.Name = "Mi_TechnischerWertTextBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Mi_TechnischerWertTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Mi_TechnischerWertTextBox, "norrovio_TTReibkoeffizient")
        Me.Mi_TechnischerWertTextBox.Size = New System.Drawing.Size(192, 21)
        Me.Mi_TechnischerWertTextBox.TabIndex = 17
        '
        'Torsionssteifigkeit_TechnischerWert Wird Torsionssteifigkeit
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
        Me.Torsionssteifigkeit_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Torsionssteifigkeit_TechnischerWert.LabelWidth = 17
        Me.Torsionssteifigkeit_TechnischerWert.Location = New System.Drawing.Point(3, 388)
        Me.Torsionssteifigkeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit
        Me.Torsionssteifigkeit_TechnischerWert.Maximum = Nothing
        Me.Torsionssteifigkeit_TechnischerWert.Minimum = 0.0R
        Me.Torsionssteifigkeit_TechnischerWert.Name = "Torsionssteifigkeit_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Torsionssteifigkeit_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Torsionssteifigkeit_TechnischerWert, "Mass_Torsionssteifigkeit")
        Me.Torsionssteifigkeit_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.Torsionssteifigkeit_TechnischerWert.TabIndex = 19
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
        Me.Size = New System.Drawing.Size(224, 412)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneD1Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneD2Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJ1Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJ2Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJSButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Protected WithEvents RiementypControl As Riementyp
    Friend WithEvents A_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents D1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneD1Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents D2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneD2Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents J1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJ1Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents J2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJ2Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents FV_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents MR_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents DS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents JS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJSButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Gamma_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Eta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Mi_TechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents Torsionssteifigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

End Class
End Namespace
