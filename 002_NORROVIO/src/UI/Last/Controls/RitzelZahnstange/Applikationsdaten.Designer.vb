Namespace UI.Last.Controls.RitzelZahnstange
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Applikationsdaten
    Inherits NORROVIO.UI.Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
		Me.Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneAButton = New Telerik.WinControls.UI.RadButton()
		Me.D_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.JR_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneJRButton = New Telerik.WinControls.UI.RadButton()
		Me.BerechneDButton = New Telerik.WinControls.UI.RadButton()
		Me.Beta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneBetaButton = New Telerik.WinControls.UI.RadButton()
		Me.Alpha_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.Mi_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWert()
		Me.Linearsteifigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BerechneJRButton, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BerechneDButton, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BerechneBetaButton, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.AutoSize = True
		Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TableLayoutPanel1.ColumnCount = 2
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 6)
		Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.D_TechnischerWert, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.JR_TechnischerWert, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneJRButton, 1, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneDButton, 1, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.Beta_TechnischerWert, 0, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneBetaButton, 1, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.Alpha_TechnischerWert, 0, 4)
		Me.TableLayoutPanel1.Controls.Add(Me.Mi_TechnischerWertTextBox, 0, 5)
		Me.TableLayoutPanel1.Controls.Add(Me.Linearsteifigkeit_TechnischerWert, 0, 7)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 8
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(220, 216)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'Eta_TechnischerWert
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
		Me.Eta_TechnischerWert.EinheitenID = 0
		Me.Eta_TechnischerWert.LabelWidth = 19
		Me.Eta_TechnischerWert.Location = New System.Drawing.Point(3, 165)
		Me.Eta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
		Me.Eta_TechnischerWert.Maximum = 1.0R
		Me.Eta_TechnischerWert.Minimum = Nothing
		Me.Eta_TechnischerWert.Name = "Eta_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Eta_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Eta_TechnischerWert, "Maß_Wirkungsgrad")
		Me.Eta_TechnischerWert.Size = New System.Drawing.Size(188, 21)
		Me.Eta_TechnischerWert.TabIndex = 10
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
		Me.A_TechnischerWert.LabelWidth = 19
		Me.A_TechnischerWert.Location = New System.Drawing.Point(3, 3)
		Me.A_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
		Me.A_TechnischerWert.Maximum = Nothing
		Me.A_TechnischerWert.Minimum = Nothing
		Me.A_TechnischerWert.Name = "A_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.A_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert, My.Resources.Res_ScreenTips.RitzelZahnstange_Radialer_Lastangriffspunkt)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.A_TechnischerWert, "norrovio_lblALN_x2")
		Me.A_TechnischerWert.Size = New System.Drawing.Size(188, 21)
		Me.A_TechnischerWert.TabIndex = 0
		'
		'BerechneAButton
		'
		Me.BerechneAButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneAButton.Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
		Me.BerechneAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneAButton.Location = New System.Drawing.Point(197, 3)
		Me.BerechneAButton.Name = "BerechneAButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAButton, "norrovio_KAPRechner")
		Me.BerechneAButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneAButton.TabIndex = 1
		CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
		CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
		'
		'D_TechnischerWert
		'
		Me.D_TechnischerWert.AllowZero = False
		Me.D_TechnischerWert.AutoSize = True
		Me.D_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.D_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.D_TechnischerWert.Bezeichnung = "d<sub>0</sub>"
		Me.D_TechnischerWert.BorderHighlighted = False
		Me.D_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.D_TechnischerWert.DefaultEinheitenID = Nothing
		Me.D_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.D_TechnischerWert.EinheitenDropDownEnabled = True
		Me.D_TechnischerWert.EinheitenID = 0
		Me.D_TechnischerWert.LabelWidth = 21
		Me.D_TechnischerWert.Location = New System.Drawing.Point(3, 30)
		Me.D_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
		Me.D_TechnischerWert.Maximum = Nothing
		Me.D_TechnischerWert.Minimum = Nothing
		Me.D_TechnischerWert.Name = "D_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.D_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.D_TechnischerWert, My.Resources.Res_ScreenTips.RitzelZahnstange_Teilkreisdurchmesser)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.D_TechnischerWert, "norrovio_TTTeilkreisD")
		Me.D_TechnischerWert.Size = New System.Drawing.Size(188, 21)
		Me.D_TechnischerWert.TabIndex = 2
		'
		'JR_TechnischerWert
		'
		Me.JR_TechnischerWert.AutoSize = True
		Me.JR_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.JR_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.JR_TechnischerWert.Bezeichnung = "J<sub>p</sub>"
		Me.JR_TechnischerWert.BorderHighlighted = False
		Me.JR_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.JR_TechnischerWert.DefaultEinheitenID = Nothing
		Me.JR_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.JR_TechnischerWert.EinheitenDropDownEnabled = True
		Me.JR_TechnischerWert.EinheitenID = 0
		Me.JR_TechnischerWert.LabelWidth = 18
		Me.JR_TechnischerWert.Location = New System.Drawing.Point(3, 57)
		Me.JR_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
		Me.JR_TechnischerWert.Maximum = Nothing
		Me.JR_TechnischerWert.Minimum = Nothing
		Me.JR_TechnischerWert.Name = "JR_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JR_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.JR_TechnischerWert, "norrovio_lblMassentraegheitRitzel")
		Me.JR_TechnischerWert.Size = New System.Drawing.Size(188, 21)
		Me.JR_TechnischerWert.TabIndex = 4
		'
		'BerechneJRButton
		'
		Me.BerechneJRButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneJRButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
		Me.BerechneJRButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneJRButton.Location = New System.Drawing.Point(197, 57)
		Me.BerechneJRButton.Name = "BerechneJRButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJRButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJRButton, "NORROVIO_Massenträgheitsrechner")
		Me.BerechneJRButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneJRButton.TabIndex = 5
		CType(Me.BerechneJRButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
		CType(Me.BerechneJRButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneJRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneJRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		CType(Me.BerechneJRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
		'
		'BerechneDButton
		'
		Me.BerechneDButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneDButton.Image = My.Resources.Res_Rechner.TeilungsRechner
		Me.BerechneDButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneDButton.Location = New System.Drawing.Point(197, 30)
		Me.BerechneDButton.Name = "BerechneDButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneDButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneDButton, "norrovio_TKR_Bez")
		Me.BerechneDButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneDButton.TabIndex = 3
		CType(Me.BerechneDButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.TeilungsRechner
		CType(Me.BerechneDButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneDButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneDButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		CType(Me.BerechneDButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
		'
		'Beta_TechnischerWert
		'
		Me.Beta_TechnischerWert.AllowNegativeValues = True
		Me.Beta_TechnischerWert.AutoSize = True
		Me.Beta_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Beta_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.Beta_TechnischerWert.Bezeichnung = "β"
		Me.Beta_TechnischerWert.BorderHighlighted = False
		Me.Beta_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.Beta_TechnischerWert.DefaultEinheitenID = Nothing
		Me.Beta_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Beta_TechnischerWert.EinheitenDropDownEnabled = True
		Me.Beta_TechnischerWert.EinheitenID = 0
		Me.Beta_TechnischerWert.LabelWidth = 18
		Me.Beta_TechnischerWert.Location = New System.Drawing.Point(3, 84)
		Me.Beta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
		Me.Beta_TechnischerWert.Maximum = 45.0R
		Me.Beta_TechnischerWert.Minimum = -45.0R
		Me.Beta_TechnischerWert.Name = "Beta_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Beta_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.Beta_TechnischerWert, My.Resources.Res_ScreenTips.RitzelZahnstange_Schraegungswinkel)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Beta_TechnischerWert, "norrovio_RZS_betta")
		Me.Beta_TechnischerWert.Size = New System.Drawing.Size(188, 21)
		Me.Beta_TechnischerWert.TabIndex = 6
		'
		'BerechneBetaButton
		'
		Me.BerechneBetaButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneBetaButton.Image = My.Resources.Res_Rechner.BerechneBeta
		Me.BerechneBetaButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneBetaButton.Location = New System.Drawing.Point(197, 84)
		Me.BerechneBetaButton.Name = "BerechneBetaButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneBetaButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneBetaButton, "norrovio_WinkelRechner")
		Me.BerechneBetaButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneBetaButton.TabIndex = 7
		CType(Me.BerechneBetaButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.BerechneBeta
		CType(Me.BerechneBetaButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneBetaButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
		CType(Me.BerechneBetaButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		CType(Me.BerechneBetaButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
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
		Me.Alpha_TechnischerWert.LabelWidth = 19
		Me.Alpha_TechnischerWert.Location = New System.Drawing.Point(3, 111)
		Me.Alpha_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
		Me.Alpha_TechnischerWert.Maximum = Nothing
		Me.Alpha_TechnischerWert.Minimum = Nothing
		Me.Alpha_TechnischerWert.Name = "Alpha_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Alpha_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.Alpha_TechnischerWert, My.Resources.Res_ScreenTips.RitzelZahnstange_Neigungswinkel)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Alpha_TechnischerWert, "norrovio_Walpha")
		Me.Alpha_TechnischerWert.Size = New System.Drawing.Size(188, 21)
		Me.Alpha_TechnischerWert.TabIndex = 8
		'
		'Mi_TechnischerWertTextBox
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
		Me.Mi_TechnischerWertTextBox.EinheitenID = 0
		Me.Mi_TechnischerWertTextBox.LabelWidth = 19
		Me.Mi_TechnischerWertTextBox.Location = New System.Drawing.Point(3, 138)
		Me.Mi_TechnischerWertTextBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
		Me.Mi_TechnischerWertTextBox.Maximum = 1.0R
		Me.Mi_TechnischerWertTextBox.Minimum = 0.0R
		Me.Mi_TechnischerWertTextBox.Name = "Mi_TechnischerWertTextBox"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Mi_TechnischerWertTextBox, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Mi_TechnischerWertTextBox, "norrovio_TTReibkoeffizient")
		Me.Mi_TechnischerWertTextBox.Size = New System.Drawing.Size(188, 21)
		Me.Mi_TechnischerWertTextBox.TabIndex = 9
		'
		'Linearsteifigkeit_TechnischerWert
		'
		Me.Linearsteifigkeit_TechnischerWert.AutoSize = True
		Me.Linearsteifigkeit_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Linearsteifigkeit_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.Linearsteifigkeit_TechnischerWert.Bezeichnung = "c"
		Me.Linearsteifigkeit_TechnischerWert.BorderHighlighted = False
		Me.Linearsteifigkeit_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.Linearsteifigkeit_TechnischerWert.DefaultEinheitenID = Nothing
		Me.Linearsteifigkeit_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Linearsteifigkeit_TechnischerWert.EinheitenDropDownEnabled = True
		Me.Linearsteifigkeit_TechnischerWert.EinheitenID = 0
		Me.Linearsteifigkeit_TechnischerWert.LabelWidth = 17
		Me.Linearsteifigkeit_TechnischerWert.Location = New System.Drawing.Point(3, 192)
		Me.Linearsteifigkeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.LineareSteifigkeit
		Me.Linearsteifigkeit_TechnischerWert.Maximum = Nothing
		Me.Linearsteifigkeit_TechnischerWert.Minimum = 0.0R
		Me.Linearsteifigkeit_TechnischerWert.Name = "Linearsteifigkeit_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Linearsteifigkeit_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Linearsteifigkeit_TechnischerWert, "Mass_Linearsteifigkeit")
		Me.Linearsteifigkeit_TechnischerWert.Size = New System.Drawing.Size(188, 21)
		Me.Linearsteifigkeit_TechnischerWert.TabIndex = 14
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
		Me.Size = New System.Drawing.Size(220, 216)
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneJRButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneDButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneBetaButton, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
	Friend WithEvents A_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
	Friend WithEvents D_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneDButton As Telerik.WinControls.UI.RadButton
	Friend WithEvents JR_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneJRButton As Telerik.WinControls.UI.RadButton
	Friend WithEvents Beta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneBetaButton As Telerik.WinControls.UI.RadButton
	Friend WithEvents Alpha_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents Mi_TechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents Eta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
	Friend WithEvents Linearsteifigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

End Class
End Namespace
