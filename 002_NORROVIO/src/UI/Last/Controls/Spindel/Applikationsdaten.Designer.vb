Namespace UI.Last.Controls.Spindel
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
    Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
    Me.Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.P_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.D_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.JS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.BerechneJSButton = New Telerik.WinControls.UI.RadButton()
    Me.MiS_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWert()
    Me.Alpha_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.MT_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.BerechneMTButton = New Telerik.WinControls.UI.RadButton()
    Me.MC_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.BerechneMCButton = New Telerik.WinControls.UI.RadButton()
    Me.MiT_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWert()
    Me.Mr_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.Linearsteifigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
    Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
    Me.TableLayoutPanel1.SuspendLayout()
    CType(Me.BerechneJSButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BerechneMTButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BerechneMCButton, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.AutoSize = True
    Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.TableLayoutPanel1.ColumnCount = 2
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 9)
    Me.TableLayoutPanel1.Controls.Add(Me.P_TechnischerWert, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.D_TechnischerWert, 0, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.JS_TechnischerWert, 0, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.BerechneJSButton, 1, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.MiS_TechnischerWertTextBox, 0, 3)
    Me.TableLayoutPanel1.Controls.Add(Me.Alpha_TechnischerWert, 0, 4)
    Me.TableLayoutPanel1.Controls.Add(Me.MT_TechnischerWert, 0, 5)
    Me.TableLayoutPanel1.Controls.Add(Me.BerechneMTButton, 1, 5)
    Me.TableLayoutPanel1.Controls.Add(Me.MC_TechnischerWert, 0, 6)
    Me.TableLayoutPanel1.Controls.Add(Me.BerechneMCButton, 1, 6)
    Me.TableLayoutPanel1.Controls.Add(Me.MiT_TechnischerWertTextBox, 0, 7)
    Me.TableLayoutPanel1.Controls.Add(Me.Mr_TechnischerWert, 0, 8)
    Me.TableLayoutPanel1.Controls.Add(Me.Linearsteifigkeit_TechnischerWert, 0, 10)
    Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
    Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 11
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
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 297)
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
    Me.Eta_TechnischerWert.Location = New System.Drawing.Point(3, 246)
    Me.Eta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
    Me.Eta_TechnischerWert.Maximum = CType(1.0R, Double?)
    Me.Eta_TechnischerWert.Minimum = Nothing
    Me.Eta_TechnischerWert.Name = "Eta_TechnischerWert"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Eta_TechnischerWert, Nothing)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.Eta_TechnischerWert, "norrovio_UE_eta")
    Me.Eta_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.Eta_TechnischerWert.TabIndex = 12
    '
    'P_TechnischerWert
    '
    Me.P_TechnischerWert.AllowZero = False
    Me.P_TechnischerWert.AutoSize = True
    Me.P_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.P_TechnischerWert.BackColor = System.Drawing.Color.White
    Me.P_TechnischerWert.Bezeichnung = "P"
    Me.P_TechnischerWert.BorderHighlighted = False
    Me.P_TechnischerWert.BorderHighlightedTooltip = Nothing
    Me.P_TechnischerWert.DefaultEinheitenID = Nothing
    Me.P_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
    Me.P_TechnischerWert.EinheitenDropDownEnabled = True
    Me.P_TechnischerWert.EinheitenID = 0
    Me.P_TechnischerWert.LabelWidth = 19
    Me.P_TechnischerWert.Location = New System.Drawing.Point(3, 3)
    Me.P_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.SteigungProUmdrehung
    Me.P_TechnischerWert.Maximum = Nothing
    Me.P_TechnischerWert.Minimum = Nothing
    Me.P_TechnischerWert.Name = "P_TechnischerWert"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.P_TechnischerWert, Nothing)
    Me.ScreenTipExtender.SetScreenTipImage(Me.P_TechnischerWert, My.Resources.Res_ScreenTips.Spindel_Steigung)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.P_TechnischerWert, "norrovio_lblGewPSpindel")
    Me.P_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.P_TechnischerWert.TabIndex = 0
    '
    'D_TechnischerWert
    '
    Me.D_TechnischerWert.AutoSize = True
    Me.D_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.D_TechnischerWert.BackColor = System.Drawing.Color.White
    Me.D_TechnischerWert.Bezeichnung = "d"
    Me.D_TechnischerWert.BorderHighlighted = False
    Me.D_TechnischerWert.BorderHighlightedTooltip = Nothing
    Me.D_TechnischerWert.DefaultEinheitenID = Nothing
    Me.D_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
    Me.D_TechnischerWert.EinheitenDropDownEnabled = True
    Me.D_TechnischerWert.EinheitenID = 0
    Me.D_TechnischerWert.LabelWidth = 19
    Me.D_TechnischerWert.Location = New System.Drawing.Point(3, 30)
    Me.D_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
    Me.D_TechnischerWert.Maximum = Nothing
    Me.D_TechnischerWert.Minimum = Nothing
    Me.D_TechnischerWert.Name = "D_TechnischerWert"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.D_TechnischerWert, Nothing)
    Me.ScreenTipExtender.SetScreenTipImage(Me.D_TechnischerWert, My.Resources.Res_ScreenTips.Spindel_Durchmesser)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.D_TechnischerWert, "norrovio_lblDurchmesserSpindel")
    Me.D_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.D_TechnischerWert.TabIndex = 1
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
    Me.JS_TechnischerWert.Location = New System.Drawing.Point(3, 57)
    Me.JS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
    Me.JS_TechnischerWert.Maximum = Nothing
    Me.JS_TechnischerWert.Minimum = Nothing
    Me.JS_TechnischerWert.Name = "JS_TechnischerWert"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JS_TechnischerWert, Nothing)
    Me.ScreenTipExtender.SetScreenTipImage(Me.JS_TechnischerWert, My.Resources.Res_ScreenTips.Spindel_Massentraegheit)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.JS_TechnischerWert, "norrovio_lblMassentraegheitSpindel")
    Me.JS_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.JS_TechnischerWert.TabIndex = 2
    '
    'BerechneJSButton
    '
    Me.BerechneJSButton.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.BerechneJSButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
    Me.BerechneJSButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
    Me.BerechneJSButton.Location = New System.Drawing.Point(201, 57)
    Me.BerechneJSButton.Name = "BerechneJSButton"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJSButton, Nothing)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJSButton, "NORROVIO_Massenträgheitsrechner")
    Me.BerechneJSButton.Size = New System.Drawing.Size(20, 20)
    Me.BerechneJSButton.TabIndex = 3
    CType(Me.BerechneJSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
    CType(Me.BerechneJSButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
    CType(Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
    CType(Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
    CType(Me.BerechneJSButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
    '
    'MiS_TechnischerWertTextBox
    '
    Me.MiS_TechnischerWertTextBox.AutoSize = True
    Me.MiS_TechnischerWertTextBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.MiS_TechnischerWertTextBox.BackColor = System.Drawing.Color.White
    Me.MiS_TechnischerWertTextBox.Bezeichnung = "µ<sub>S</sub>"
    Me.MiS_TechnischerWertTextBox.BorderHighlighted = False
    Me.MiS_TechnischerWertTextBox.BorderHighlightedTooltip = Nothing
    Me.MiS_TechnischerWertTextBox.DefaultEinheitenID = Nothing
    Me.MiS_TechnischerWertTextBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MiS_TechnischerWertTextBox.EinheitenDropDownAnzeigen = False
    Me.MiS_TechnischerWertTextBox.EinheitenDropDownEnabled = False
    Me.MiS_TechnischerWertTextBox.EinheitenID = 0
    Me.MiS_TechnischerWertTextBox.LabelWidth = 22
    Me.MiS_TechnischerWertTextBox.Location = New System.Drawing.Point(3, 84)
    Me.MiS_TechnischerWertTextBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos
    Me.MiS_TechnischerWertTextBox.Maximum = CType(1.0R, Double?)
    Me.MiS_TechnischerWertTextBox.Minimum = CType(0R, Double?)
    Me.MiS_TechnischerWertTextBox.Name = "MiS_TechnischerWertTextBox"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MiS_TechnischerWertTextBox, Nothing)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.MiS_TechnischerWertTextBox, "norrovio_TTReibkoeffizientSpindel")
    Me.MiS_TechnischerWertTextBox.Size = New System.Drawing.Size(192, 21)
    Me.MiS_TechnischerWertTextBox.TabIndex = 4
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
    Me.ScreenTipExtender.SetScreenTipImage(Me.Alpha_TechnischerWert, My.Resources.Res_ScreenTips.Spindel_Neigungswinkel)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.Alpha_TechnischerWert, "norrovio_Walpha")
    Me.Alpha_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.Alpha_TechnischerWert.TabIndex = 5
    '
    'MT_TechnischerWert
    '
    Me.MT_TechnischerWert.AutoSize = True
    Me.MT_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.MT_TechnischerWert.BackColor = System.Drawing.Color.White
    Me.MT_TechnischerWert.Bezeichnung = "m<sub>T</sub>"
    Me.MT_TechnischerWert.BorderHighlighted = False
    Me.MT_TechnischerWert.BorderHighlightedTooltip = Nothing
    Me.MT_TechnischerWert.DefaultEinheitenID = Nothing
    Me.MT_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MT_TechnischerWert.EinheitenDropDownEnabled = True
    Me.MT_TechnischerWert.EinheitenID = 0
    Me.MT_TechnischerWert.LabelWidth = 24
    Me.MT_TechnischerWert.Location = New System.Drawing.Point(3, 138)
    Me.MT_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
    Me.MT_TechnischerWert.Maximum = Nothing
    Me.MT_TechnischerWert.Minimum = Nothing
    Me.MT_TechnischerWert.Name = "MT_TechnischerWert"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MT_TechnischerWert, Nothing)
    Me.ScreenTipExtender.SetScreenTipImage(Me.MT_TechnischerWert, My.Resources.Res_ScreenTips.Spindel_Gesamtmasse_Tisch)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.MT_TechnischerWert, "norrovio_lblTischmasse")
    Me.MT_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.MT_TechnischerWert.TabIndex = 6
    '
    'BerechneMTButton
    '
    Me.BerechneMTButton.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.BerechneMTButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
    Me.BerechneMTButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
    Me.BerechneMTButton.Location = New System.Drawing.Point(201, 138)
    Me.BerechneMTButton.Name = "BerechneMTButton"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMTButton, Nothing)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMTButton, "NORROVIO_Massenträgheitsrechner")
    Me.BerechneMTButton.Size = New System.Drawing.Size(20, 20)
    Me.BerechneMTButton.TabIndex = 7
    CType(Me.BerechneMTButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
    CType(Me.BerechneMTButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
    CType(Me.BerechneMTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
    CType(Me.BerechneMTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
    CType(Me.BerechneMTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
    '
    'MC_TechnischerWert
    '
    Me.MC_TechnischerWert.AutoSize = True
    Me.MC_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.MC_TechnischerWert.BackColor = System.Drawing.Color.White
    Me.MC_TechnischerWert.Bezeichnung = "m<sub>C</sub>"
    Me.MC_TechnischerWert.BorderHighlighted = False
    Me.MC_TechnischerWert.BorderHighlightedTooltip = Nothing
    Me.MC_TechnischerWert.DefaultEinheitenID = Nothing
    Me.MC_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MC_TechnischerWert.EinheitenDropDownEnabled = True
    Me.MC_TechnischerWert.EinheitenID = 0
    Me.MC_TechnischerWert.LabelWidth = LabelWidth
    Me.MC_TechnischerWert.Location = New System.Drawing.Point(3, 165)
    Me.MC_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
    Me.MC_TechnischerWert.Maximum = Nothing
    Me.MC_TechnischerWert.Minimum = Nothing
    Me.MC_TechnischerWert.Name = "MC_TechnischerWert"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MC_TechnischerWert, Nothing)
    Me.ScreenTipExtender.SetScreenTipImage(Me.MC_TechnischerWert, My.Resources.Res_ScreenTips.Spindel_Ausgleichsmasse)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.MC_TechnischerWert, "norrovio_RZS_cm")
    Me.MC_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.MC_TechnischerWert.TabIndex = 8
    '
    'BerechneMCButton
    '
    Me.BerechneMCButton.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.BerechneMCButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
    Me.BerechneMCButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
    Me.BerechneMCButton.Location = New System.Drawing.Point(201, 165)
    Me.BerechneMCButton.Name = "BerechneMCButton"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMCButton, Nothing)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMCButton, "NORROVIO_Massenträgheitsrechner")
    Me.BerechneMCButton.Size = New System.Drawing.Size(20, 20)
    Me.BerechneMCButton.TabIndex = 9
    CType(Me.BerechneMCButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
    CType(Me.BerechneMCButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
    CType(Me.BerechneMCButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
    CType(Me.BerechneMCButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
    CType(Me.BerechneMCButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
    '
    'MiT_TechnischerWertTextBox
    '
    Me.MiT_TechnischerWertTextBox.AutoSize = True
    Me.MiT_TechnischerWertTextBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.MiT_TechnischerWertTextBox.BackColor = System.Drawing.Color.White
    Me.MiT_TechnischerWertTextBox.Bezeichnung = "µ<sub>T</sub>"
    Me.MiT_TechnischerWertTextBox.BorderHighlighted = False
    Me.MiT_TechnischerWertTextBox.BorderHighlightedTooltip = Nothing
    Me.MiT_TechnischerWertTextBox.DefaultEinheitenID = Nothing
    Me.MiT_TechnischerWertTextBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MiT_TechnischerWertTextBox.EinheitenDropDownAnzeigen = False
    Me.MiT_TechnischerWertTextBox.EinheitenDropDownEnabled = False
    Me.MiT_TechnischerWertTextBox.EinheitenID = 0
    Me.MiT_TechnischerWertTextBox.LabelWidth = 21
    Me.MiT_TechnischerWertTextBox.Location = New System.Drawing.Point(3, 192)
    Me.MiT_TechnischerWertTextBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos
    Me.MiT_TechnischerWertTextBox.Maximum = CType(1.0R, Double?)
    Me.MiT_TechnischerWertTextBox.Minimum = CType(0R, Double?)
    Me.MiT_TechnischerWertTextBox.Name = "MiT_TechnischerWertTextBox"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MiT_TechnischerWertTextBox, Nothing)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.MiT_TechnischerWertTextBox, "norrovio_TTReibkoeffizient")
    Me.MiT_TechnischerWertTextBox.Size = New System.Drawing.Size(192, 21)
    Me.MiT_TechnischerWertTextBox.TabIndex = 10
    '
    'Mr_TechnischerWert
    '
    Me.Mr_TechnischerWert.AutoSize = True
    Me.Mr_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Mr_TechnischerWert.BackColor = System.Drawing.Color.White
    Me.Mr_TechnischerWert.Bezeichnung = "M<sub>r</sub>"
    Me.Mr_TechnischerWert.BorderHighlighted = False
    Me.Mr_TechnischerWert.BorderHighlightedTooltip = Nothing
    Me.Mr_TechnischerWert.DefaultEinheitenID = Nothing
    Me.Mr_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Mr_TechnischerWert.EinheitenDropDownEnabled = True
    Me.Mr_TechnischerWert.EinheitenID = 0
    Me.Mr_TechnischerWert.LabelWidth = 23
    Me.Mr_TechnischerWert.Location = New System.Drawing.Point(3, 219)
    Me.Mr_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
    Me.Mr_TechnischerWert.Maximum = Nothing
    Me.Mr_TechnischerWert.Minimum = Nothing
    Me.Mr_TechnischerWert.Name = "Mr_TechnischerWert"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Mr_TechnischerWert, Nothing)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.Mr_TechnischerWert, "norrovio_UE_Tr")
    Me.Mr_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.Mr_TechnischerWert.TabIndex = 11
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
    Me.Linearsteifigkeit_TechnischerWert.Location = New System.Drawing.Point(3, 273)
    Me.Linearsteifigkeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.LineareSteifigkeit
    Me.Linearsteifigkeit_TechnischerWert.Maximum = Nothing
    Me.Linearsteifigkeit_TechnischerWert.Minimum = CType(0R, Double?)
    Me.Linearsteifigkeit_TechnischerWert.Name = "Linearsteifigkeit_TechnischerWert"
    Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Linearsteifigkeit_TechnischerWert, Nothing)
    Me.ScreenTipExtender.SetScreenTipTextCode(Me.Linearsteifigkeit_TechnischerWert, "Mass_Linearsteifigkeit")
    Me.Linearsteifigkeit_TechnischerWert.Size = New System.Drawing.Size(192, 21)
    Me.Linearsteifigkeit_TechnischerWert.TabIndex = 13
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
    Me.Size = New System.Drawing.Size(224, 297)
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TableLayoutPanel1.PerformLayout()
    CType(Me.BerechneJSButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BerechneMTButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BerechneMCButton, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel

  Friend WithEvents P_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

  Friend WithEvents D_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

  Friend WithEvents JS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

  Friend WithEvents BerechneJSButton As Telerik.WinControls.UI.RadButton

  Friend WithEvents MiS_TechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWert

  Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender

  Friend WithEvents Alpha_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

  Friend WithEvents MT_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

  Friend WithEvents BerechneMTButton As Telerik.WinControls.UI.RadButton

  Friend WithEvents MC_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert

  Friend WithEvents BerechneMCButton As Telerik.WinControls.UI.RadButton

  Friend WithEvents MiT_TechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWert

  Friend WithEvents Mr_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
  Friend WithEvents Eta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
  Friend WithEvents Linearsteifigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
