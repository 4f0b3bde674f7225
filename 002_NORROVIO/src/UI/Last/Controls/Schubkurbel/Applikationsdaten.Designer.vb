Namespace UI.Last.Controls.Schubkurbel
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
		MiTextBox = New NORROVIO.UI.Controls.TechnischerWert()
		A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneAButton = New Telerik.WinControls.UI.RadButton()
		LK_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		MK_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneMKButton = New Telerik.WinControls.UI.RadButton()
		JK_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneJKButton = New Telerik.WinControls.UI.RadButton()
		SK_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
		LS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		MS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneMSButton = New Telerik.WinControls.UI.RadButton()
		JS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneJSButton = New Telerik.WinControls.UI.RadButton()
		SS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
		Alpha_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		X_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Torsionssteifigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BerechneMKButton, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BerechneJKButton, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BerechneMSButton, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.TableLayoutPanel1.Controls.Add(Me.MiTextBox, 0, 12)
		Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.LK_TechnischerWert, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.MK_TechnischerWert, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneMKButton, 1, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.JK_TechnischerWert, 0, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneJKButton, 1, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.SK_TechnischerWert, 0, 4)
		Me.TableLayoutPanel1.Controls.Add(Me.LS_TechnischerWert, 0, 5)
		Me.TableLayoutPanel1.Controls.Add(Me.MS_TechnischerWert, 0, 6)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneMSButton, 1, 6)
		Me.TableLayoutPanel1.Controls.Add(Me.JS_TechnischerWert, 0, 7)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneJSButton, 1, 7)
		Me.TableLayoutPanel1.Controls.Add(Me.SS_TechnischerWert, 0, 8)
		Me.TableLayoutPanel1.Controls.Add(Me.Alpha_TechnischerWert, 0, 9)
		Me.TableLayoutPanel1.Controls.Add(Me.X_TechnischerWert, 0, 10)
		Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 11)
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
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(284, 378)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'MiTextBox
		'
		Me.MiTextBox.AutoSize = True
		Me.MiTextBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.MiTextBox.BackColor = System.Drawing.Color.White
		Me.MiTextBox.Bezeichnung = "µ"
		Me.MiTextBox.BorderHighlighted = False
		Me.MiTextBox.BorderHighlightedTooltip = Nothing
		Me.MiTextBox.DefaultEinheitenID = Nothing
		Me.MiTextBox.Dock = System.Windows.Forms.DockStyle.Fill
		Me.MiTextBox.EinheitenDropDownAnzeigen = False
		Me.MiTextBox.EinheitenDropDownEnabled = False
		Me.MiTextBox.EinheitenID = 0
		Me.MiTextBox.LabelWidth = 19
		Me.MiTextBox.Location = New System.Drawing.Point(3, 327)
		Me.MiTextBox.MassID = CType(6, Short)
		Me.MiTextBox.Maximum = 1
		Me.MiTextBox.Minimum = 0
		Me.MiTextBox.Name = "MiTextBox"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MiTextBox, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.MiTextBox, "norrovio_TTReibkoeffizient")
		Me.MiTextBox.Size = New System.Drawing.Size(252, 21)
		Me.MiTextBox.TabIndex = 18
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
		Me.A_TechnischerWert.MassID = CType(1, Short)
		Me.A_TechnischerWert.Maximum = Nothing
		Me.A_TechnischerWert.Minimum = Nothing
		Me.A_TechnischerWert.Name = "A_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.A_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Radialer_Lastangriffspunkt)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.A_TechnischerWert, "norrovio_lblALN_x2")
		Me.A_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.A_TechnischerWert.TabIndex = 1
		'
		'BerechneAButton
		'
		Me.BerechneAButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneAButton.Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
		Me.BerechneAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneAButton.Location = New System.Drawing.Point(261, 3)
		Me.BerechneAButton.Name = "BerechneAButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAButton, "norrovio_KAPRechner")
		Me.BerechneAButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneAButton.TabIndex = 2
		CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
		CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
		'
		'LK_TechnischerWert
		'
		Me.LK_TechnischerWert.AllowZero = False
		Me.LK_TechnischerWert.AutoSize = True
		Me.LK_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.LK_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.LK_TechnischerWert.Bezeichnung = "l<sub>K</sub>"
		Me.LK_TechnischerWert.BorderHighlighted = False
		Me.LK_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.LK_TechnischerWert.DefaultEinheitenID = Nothing
		Me.LK_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LK_TechnischerWert.EinheitenDropDownEnabled = True
		Me.LK_TechnischerWert.EinheitenID = 0
		Me.LK_TechnischerWert.LabelWidth = 18
		Me.LK_TechnischerWert.Location = New System.Drawing.Point(3, 30)
		Me.LK_TechnischerWert.MassID = CType(1, Short)
		Me.LK_TechnischerWert.Maximum = Nothing
		Me.LK_TechnischerWert.Minimum = Nothing
		Me.LK_TechnischerWert.Name = "LK_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LK_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.LK_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Laenge_Kurbel)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.LK_TechnischerWert, "norrovio_lblLKurbel")
		Me.LK_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.LK_TechnischerWert.TabIndex = 3
		'
		'MK_TechnischerWert
		'
		Me.MK_TechnischerWert.AutoSize = True
		Me.MK_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.MK_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.MK_TechnischerWert.Bezeichnung = "m<sub>K</sub>"
		Me.MK_TechnischerWert.BorderHighlighted = False
		Me.MK_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.MK_TechnischerWert.DefaultEinheitenID = Nothing
		Me.MK_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.MK_TechnischerWert.EinheitenDropDownEnabled = True
		Me.MK_TechnischerWert.EinheitenID = 0
		Me.MK_TechnischerWert.LabelWidth = LabelWidth
		Me.MK_TechnischerWert.Location = New System.Drawing.Point(3, 57)
		Me.MK_TechnischerWert.MassID = CType(9, Short)
		Me.MK_TechnischerWert.Maximum = Nothing
		Me.MK_TechnischerWert.Minimum = Nothing
		Me.MK_TechnischerWert.Name = "MK_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MK_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.MK_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Masse_Kurbel)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.MK_TechnischerWert, "norrovio_lblMKurbel")
		Me.MK_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.MK_TechnischerWert.TabIndex = 4
		'
		'BerechneMKButton
		'
		Me.BerechneMKButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneMKButton.Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
		Me.BerechneMKButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneMKButton.Location = New System.Drawing.Point(261, 57)
		Me.BerechneMKButton.Name = "BerechneMKButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMKButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMKButton, "NORROVIO_Massenträgheitsrechner")
		Me.BerechneMKButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneMKButton.TabIndex = 5
		CType(Me.BerechneMKButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
		CType(Me.BerechneMKButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneMKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneMKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		Me.BerechneMKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
		'
		'JK_TechnischerWert
		'
		Me.JK_TechnischerWert.AutoSize = True
		Me.JK_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.JK_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.JK_TechnischerWert.Bezeichnung = "J<sub>K</sub>"
		Me.JK_TechnischerWert.BorderHighlighted = False
		Me.JK_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.JK_TechnischerWert.DefaultEinheitenID = Nothing
		Me.JK_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.JK_TechnischerWert.EinheitenDropDownEnabled = True
		Me.JK_TechnischerWert.EinheitenID = 0
		Me.JK_TechnischerWert.LabelWidth = 19
		Me.JK_TechnischerWert.Location = New System.Drawing.Point(3, 84)
		Me.JK_TechnischerWert.MassID = CType(17, Short)
		Me.JK_TechnischerWert.Maximum = Nothing
		Me.JK_TechnischerWert.Minimum = Nothing
		Me.JK_TechnischerWert.Name = "JK_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JK_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.JK_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Massentraegheit_Kurbel)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.JK_TechnischerWert, "norrovio_lblJKurbel")
		Me.JK_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.JK_TechnischerWert.TabIndex = 6
		'
		'BerechneJKButton
		'
		Me.BerechneJKButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneJKButton.Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
		Me.BerechneJKButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneJKButton.Location = New System.Drawing.Point(261, 84)
		Me.BerechneJKButton.Name = "BerechneJKButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJKButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJKButton, "NORROVIO_Massenträgheitsrechner")
		Me.BerechneJKButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneJKButton.TabIndex = 7
		CType(Me.BerechneJKButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
		CType(Me.BerechneJKButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneJKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneJKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		Me.BerechneJKButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
		'
		'SK_TechnischerWert
		'
		Me.SK_TechnischerWert.AllowZero = False
		Me.SK_TechnischerWert.AutoSize = True
		Me.SK_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SK_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.SK_TechnischerWert.Bezeichnung = "S<sub>K</sub>"
		Me.SK_TechnischerWert.BezeichnungAnzeigen = True
		Me.SK_TechnischerWert.BorderHighlighted = False
		Me.SK_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.SK_TechnischerWert.DefaultEinheitenID = Nothing
		Me.SK_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SK_TechnischerWert.EinheitenID = 0
		Me.SK_TechnischerWert.LabelWidth = LabelWidth
		Me.SK_TechnischerWert.Location = New System.Drawing.Point(3, 111)
		Me.SK_TechnischerWert.MassID = CType(1, Short)
		Me.SK_TechnischerWert.Maximum = Nothing
		Me.SK_TechnischerWert.Minimum = Nothing
		Me.SK_TechnischerWert.Name = "SK_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SK_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.SK_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Schwerpunkt_Kurbel)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.SK_TechnischerWert, "norrovio_lblMSchwerPtKurbel")
		Me.SK_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.SK_TechnischerWert.TabIndex = 8
		Me.SK_TechnischerWert.TechnischerWert = Nothing
		'
		'LS_TechnischerWert
		'
		Me.LS_TechnischerWert.AllowZero = False
		Me.LS_TechnischerWert.AutoSize = True
		Me.LS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.LS_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.LS_TechnischerWert.Bezeichnung = "L<sub>S</sub>"
		Me.LS_TechnischerWert.BorderHighlighted = False
		Me.LS_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.LS_TechnischerWert.DefaultEinheitenID = Nothing
		Me.LS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LS_TechnischerWert.EinheitenDropDownEnabled = True
		Me.LS_TechnischerWert.EinheitenID = 0
		Me.LS_TechnischerWert.LabelWidth = 21
		Me.LS_TechnischerWert.Location = New System.Drawing.Point(3, 138)
		Me.LS_TechnischerWert.MassID = CType(1, Short)
		Me.LS_TechnischerWert.Maximum = Nothing
		Me.LS_TechnischerWert.Minimum = Nothing
		Me.LS_TechnischerWert.Name = "LS_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LS_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.LS_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Laenge_Schubstange)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.LS_TechnischerWert, "norrovio_lblLSchubstange")
		Me.LS_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.LS_TechnischerWert.TabIndex = 9
		'
		'MS_TechnischerWert
		'
		Me.MS_TechnischerWert.AutoSize = True
		Me.MS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.MS_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.MS_TechnischerWert.Bezeichnung = "m<sub>S</sub>"
		Me.MS_TechnischerWert.BorderHighlighted = False
		Me.MS_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.MS_TechnischerWert.DefaultEinheitenID = Nothing
		Me.MS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.MS_TechnischerWert.EinheitenDropDownEnabled = True
		Me.MS_TechnischerWert.EinheitenID = 0
		Me.MS_TechnischerWert.LabelWidth = LabelWidth
		Me.MS_TechnischerWert.Location = New System.Drawing.Point(3, 165)
		Me.MS_TechnischerWert.MassID = CType(9, Short)
		Me.MS_TechnischerWert.Maximum = Nothing
		Me.MS_TechnischerWert.Minimum = Nothing
		Me.MS_TechnischerWert.Name = "MS_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MS_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.MS_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Masse_Schubstange)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.MS_TechnischerWert, "norrovio_lblMSchubstange")
		Me.MS_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.MS_TechnischerWert.TabIndex = 10
		'
		'BerechneMSButton
		'
		Me.BerechneMSButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneMSButton.Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
		Me.BerechneMSButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneMSButton.Location = New System.Drawing.Point(261, 165)
		Me.BerechneMSButton.Name = "BerechneMSButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMSButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMSButton, "NORROVIO_Massenträgheitsrechner")
		Me.BerechneMSButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneMSButton.TabIndex = 11
		CType(Me.BerechneMSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
		CType(Me.BerechneMSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneMSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneMSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		Me.BerechneMSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
		'
		'JS_TechnischerWert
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
		Me.JS_TechnischerWert.EinheitenID = 0
		Me.JS_TechnischerWert.LabelWidth = 19
		Me.JS_TechnischerWert.Location = New System.Drawing.Point(3, 192)
		Me.JS_TechnischerWert.MassID = CType(17, Short)
		Me.JS_TechnischerWert.Maximum = Nothing
		Me.JS_TechnischerWert.Minimum = Nothing
		Me.JS_TechnischerWert.Name = "JS_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JS_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.JS_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Massentraegheit_Schubstange)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.JS_TechnischerWert, "norrovio_lblJSchubstange")
		Me.JS_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.JS_TechnischerWert.TabIndex = 12
		'
		'BerechneJSButton
		'
		Me.BerechneJSButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneJSButton.Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
		Me.BerechneJSButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneJSButton.Location = New System.Drawing.Point(261, 192)
		Me.BerechneJSButton.Name = "BerechneJSButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJSButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJSButton, "NORROVIO_Massenträgheitsrechner")
		Me.BerechneJSButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneJSButton.TabIndex = 13
		CType(Me.BerechneJSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
		CType(Me.BerechneJSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
		'
		'SS_TechnischerWert
		'
		Me.SS_TechnischerWert.AllowZero = False
		Me.SS_TechnischerWert.AutoSize = True
		Me.SS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.SS_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.SS_TechnischerWert.Bezeichnung = "S<sub>S</sub>"
		Me.SS_TechnischerWert.BezeichnungAnzeigen = True
		Me.SS_TechnischerWert.BorderHighlighted = False
		Me.SS_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.SS_TechnischerWert.DefaultEinheitenID = Nothing
		Me.SS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SS_TechnischerWert.EinheitenID = 0
		Me.SS_TechnischerWert.LabelWidth = LabelWidth
		Me.SS_TechnischerWert.Location = New System.Drawing.Point(3, 219)
		Me.SS_TechnischerWert.MassID = CType(1, Short)
		Me.SS_TechnischerWert.Maximum = Nothing
		Me.SS_TechnischerWert.Minimum = Nothing
		Me.SS_TechnischerWert.Name = "SS_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SS_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.SS_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Schwerpunkt_Schubstange)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.SS_TechnischerWert, "norrovio_lblMSchwerPtSchubstange")
		Me.SS_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.SS_TechnischerWert.TabIndex = 14
		Me.SS_TechnischerWert.TechnischerWert = Nothing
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
		Me.Alpha_TechnischerWert.Location = New System.Drawing.Point(3, 246)
		Me.Alpha_TechnischerWert.MassID = CType(6, Short)
		Me.Alpha_TechnischerWert.Maximum = Nothing
		Me.Alpha_TechnischerWert.Minimum = Nothing
		Me.Alpha_TechnischerWert.Name = "Alpha_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Alpha_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.Alpha_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Neigung_Schubkurbel)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Alpha_TechnischerWert, "norrovio_Walpha")
		Me.Alpha_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.Alpha_TechnischerWert.TabIndex = 15
		'
		'X_TechnischerWert
		'
		Me.X_TechnischerWert.AllowNegativeValues = True
		Me.X_TechnischerWert.AutoSize = True
		Me.X_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.X_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.X_TechnischerWert.Bezeichnung = "x"
		Me.X_TechnischerWert.BorderHighlighted = False
		Me.X_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.X_TechnischerWert.DefaultEinheitenID = Nothing
		Me.X_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.X_TechnischerWert.EinheitenDropDownEnabled = True
		Me.X_TechnischerWert.EinheitenID = 0
		Me.X_TechnischerWert.LabelWidth = 17
		Me.X_TechnischerWert.Location = New System.Drawing.Point(3, 273)
		Me.X_TechnischerWert.MassID = CType(1, Short)
		Me.X_TechnischerWert.Maximum = Nothing
		Me.X_TechnischerWert.Minimum = Nothing
		Me.X_TechnischerWert.Name = "X_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.X_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.X_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Offset)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.X_TechnischerWert, "norrovio_lblSchubkurbelOffset")
		Me.X_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.X_TechnischerWert.TabIndex = 16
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
		Me.Eta_TechnischerWert.Location = New System.Drawing.Point(3, 300)
		Me.Eta_TechnischerWert.MassID = CType(7, Short)
		Me.Eta_TechnischerWert.Maximum = 1
		Me.Eta_TechnischerWert.Minimum = Nothing
		Me.Eta_TechnischerWert.Name = "Eta_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Eta_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Eta_TechnischerWert, "Maß_Wirkungsgrad")
		Me.Eta_TechnischerWert.Size = New System.Drawing.Size(252, 21)
		Me.Eta_TechnischerWert.TabIndex = 17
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
		Me.Torsionssteifigkeit_TechnischerWert.Location = New System.Drawing.Point(3, 354)
		Me.Torsionssteifigkeit_TechnischerWert.MassID = CType(19, Short)
		Me.Torsionssteifigkeit_TechnischerWert.Maximum = Nothing
		Me.Torsionssteifigkeit_TechnischerWert.Minimum = 0.0R
		Me.Torsionssteifigkeit_TechnischerWert.Name = "Torsionssteifigkeit_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Torsionssteifigkeit_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Torsionssteifigkeit_TechnischerWert, "Mass_Torsionssteifigkeit")
		Me.Torsionssteifigkeit_TechnischerWert.Size = New System.Drawing.Size(252, 21)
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
		Me.Size = New System.Drawing.Size(284, 378)
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneMKButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneJKButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneMSButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneJSButton, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents A_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents LK_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents MK_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneMKButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents JK_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneJKButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SK_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents LS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents MS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneMSButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents JS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneJSButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents Alpha_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents X_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Eta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents MiTextBox As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents Torsionssteifigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
