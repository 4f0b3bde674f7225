Namespace UI.Verbindungselemente.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Riemenstufe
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
        Me.C_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JM2_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JM1_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DM2_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DM1_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneDM4Button = New Telerik.WinControls.UI.RadButton()
        Me.BerchneDM3Button = New Telerik.WinControls.UI.RadButton()
        Me.BerechneJM4Button = New Telerik.WinControls.UI.RadButton()
        Me.BerechneJM3Button = New Telerik.WinControls.UI.RadButton()
        Me.BerechneAButton = New Telerik.WinControls.UI.RadButton()
        Me.TR_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.S_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Fv_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.FR_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneDM4Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerchneDM3Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJM4Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJM3Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.C_TechnischerWert, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.JM2_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.JM1_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DM2_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DM1_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneDM4Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BerchneDM3Button, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJM4Button, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJM3Button, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.TR_TechnischerWert, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.S_TechnischerWert, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Fv_TechnischerWert, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FR_TechnischerWert, 0, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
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
        'C_TechnischerWert
        '
        Me.C_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C_TechnischerWert.AutoSize = True
        Me.C_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.C_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.C_TechnischerWert.Bezeichnung = "c"
        Me.C_TechnischerWert.BorderHighlighted = False
        Me.C_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.C_TechnischerWert.DefaultEinheitenID = Nothing
        Me.C_TechnischerWert.EinheitenDropDownEnabled = True
        Me.C_TechnischerWert.EinheitenID = New Integer?(0)
        Me.C_TechnischerWert.LabelWidth = 25
        Me.C_TechnischerWert.Location = New System.Drawing.Point(3, 111)
        Me.C_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit
        Me.C_TechnischerWert.Maximum = Nothing
        Me.C_TechnischerWert.Minimum = Nothing
        Me.C_TechnischerWert.Name = "C_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.C_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.C_TechnischerWert, "norrovio_UE_c2")
        Me.C_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.C_TechnischerWert.TabIndex = 51
        '
        'JM2_TechnischerWert
        '
        Me.JM2_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JM2_TechnischerWert.AutoSize = True
        Me.JM2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JM2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JM2_TechnischerWert.Bezeichnung = "J<sub>M2</sub>"
        Me.JM2_TechnischerWert.BorderHighlighted = False
        Me.JM2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JM2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JM2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JM2_TechnischerWert.EinheitenID = New Integer?(0)
        Me.JM2_TechnischerWert.LabelWidth = 25
        Me.JM2_TechnischerWert.Location = New System.Drawing.Point(3, 84)
        Me.JM2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JM2_TechnischerWert.Maximum = Nothing
        Me.JM2_TechnischerWert.Minimum = Nothing
        Me.JM2_TechnischerWert.Name = "JM2_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JM2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.JM2_TechnischerWert, My.Resources.Res_ScreenTips.Riemenstufe_Massentraegheit_M2)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.JM2_TechnischerWert, "norrovio_UE_RS_J2")
        Me.JM2_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JM2_TechnischerWert.TabIndex = 50
        '
        'JM1_TechnischerWert
        '
        Me.JM1_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JM1_TechnischerWert.AutoSize = True
        Me.JM1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JM1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JM1_TechnischerWert.Bezeichnung = "J<sub>M1</sub>"
        Me.JM1_TechnischerWert.BorderHighlighted = False
        Me.JM1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JM1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JM1_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JM1_TechnischerWert.EinheitenID = New Integer?(0)
        Me.JM1_TechnischerWert.LabelWidth = 25
        Me.JM1_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.JM1_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JM1_TechnischerWert.Maximum = Nothing
        Me.JM1_TechnischerWert.Minimum = Nothing
        Me.JM1_TechnischerWert.Name = "JM1_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JM1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.JM1_TechnischerWert, My.Resources.Res_ScreenTips.Riemenstufe_Massentraegheit_M1)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.JM1_TechnischerWert, "norrovio_UE_RS_J1")
        Me.JM1_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JM1_TechnischerWert.TabIndex = 49
        '
        'DM2_TechnischerWert
        '
        Me.DM2_TechnischerWert.AllowZero = False
        Me.DM2_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DM2_TechnischerWert.AutoSize = True
        Me.DM2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DM2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DM2_TechnischerWert.Bezeichnung = "d<sub>M2</sub>"
        Me.DM2_TechnischerWert.BorderHighlighted = False
        Me.DM2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DM2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DM2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DM2_TechnischerWert.EinheitenID = New Integer?(0)
        Me.DM2_TechnischerWert.LabelWidth = 25
        Me.DM2_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.DM2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DM2_TechnischerWert.Maximum = Nothing
        Me.DM2_TechnischerWert.Minimum = Nothing
        Me.DM2_TechnischerWert.Name = "DM2_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DM2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.DM2_TechnischerWert, My.Resources.Res_ScreenTips.Riemenstufe_Teilkreis_M2)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DM2_TechnischerWert, "norrovio_UE_RS_d02")
        Me.DM2_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.DM2_TechnischerWert.TabIndex = 48
        '
        'DM1_TechnischerWert
        '
        Me.DM1_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DM1_TechnischerWert.AutoSize = True
        Me.DM1_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DM1_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DM1_TechnischerWert.Bezeichnung = "d<sub>M1</sub>"
        Me.DM1_TechnischerWert.BorderHighlighted = False
        Me.DM1_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DM1_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DM1_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DM1_TechnischerWert.EinheitenID = New Integer?(0)
        Me.DM1_TechnischerWert.LabelWidth = 25
        Me.DM1_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.DM1_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DM1_TechnischerWert.Maximum = Nothing
        Me.DM1_TechnischerWert.Minimum = Nothing
        Me.DM1_TechnischerWert.Name = "DM1_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DM1_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.DM1_TechnischerWert, My.Resources.Res_ScreenTips.Riemenstufe_Teilkreis_M1)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DM1_TechnischerWert, "norrovio_UE_RS_d01")
        Me.DM1_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.DM1_TechnischerWert.TabIndex = 47
        '
        'BerechneDM4Button
        '
        Me.BerechneDM4Button.Image = My.Resources.Res_Rechner.TeilungsRechner
        Me.BerechneDM4Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneDM4Button.Location = New System.Drawing.Point(201, 3)
        Me.BerechneDM4Button.Name = "BerechneDM4Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneDM4Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneDM4Button, Nothing)
        Me.BerechneDM4Button.Size = New System.Drawing.Size(20, 20)
        Me.BerechneDM4Button.TabIndex = 28
        CType(Me.BerechneDM4Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.TeilungsRechner
        CType(Me.BerechneDM4Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneDM4Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneDM4Button.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        CType(Me.BerechneDM4Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BerchneDM3Button
        '
        Me.BerchneDM3Button.Image = My.Resources.Res_Rechner.TeilungsRechner
        Me.BerchneDM3Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerchneDM3Button.Location = New System.Drawing.Point(201, 30)
        Me.BerchneDM3Button.Name = "BerchneDM3Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerchneDM3Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerchneDM3Button, Nothing)
        Me.BerchneDM3Button.Size = New System.Drawing.Size(20, 20)
        Me.BerchneDM3Button.TabIndex = 29
        CType(Me.BerchneDM3Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.TeilungsRechner
        CType(Me.BerchneDM3Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerchneDM3Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerchneDM3Button.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        CType(Me.BerchneDM3Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BerechneJM4Button
        '
        Me.BerechneJM4Button.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJM4Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJM4Button.Location = New System.Drawing.Point(201, 57)
        Me.BerechneJM4Button.Name = "BerechneJM4Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJM4Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJM4Button, Nothing)
        Me.BerechneJM4Button.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJM4Button.TabIndex = 30
        CType(Me.BerechneJM4Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJM4Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJM4Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneJM4Button.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        CType(Me.BerechneJM4Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BerechneJM3Button
        '
        Me.BerechneJM3Button.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJM3Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJM3Button.Location = New System.Drawing.Point(201, 84)
        Me.BerechneJM3Button.Name = "BerechneJM3Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJM3Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJM3Button, Nothing)
        Me.BerechneJM3Button.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJM3Button.TabIndex = 31
        CType(Me.BerechneJM3Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJM3Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJM3Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneJM3Button.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        CType(Me.BerechneJM3Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BerechneAButton
        '
        Me.BerechneAButton.Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        Me.BerechneAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneAButton.Location = New System.Drawing.Point(201, 273)
        Me.BerechneAButton.Name = "BerechneAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAButton, Nothing)
        Me.BerechneAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneAButton.TabIndex = 46
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TR_TechnischerWert
        '
        Me.TR_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TR_TechnischerWert.AutoSize = True
        Me.TR_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TR_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.TR_TechnischerWert.Bezeichnung = "T<sub>R</sub>"
        Me.TR_TechnischerWert.BorderHighlighted = False
        Me.TR_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TR_TechnischerWert.DefaultEinheitenID = Nothing
        Me.TR_TechnischerWert.EinheitenDropDownEnabled = True
        Me.TR_TechnischerWert.EinheitenID = New Integer?(0)
        Me.TR_TechnischerWert.LabelWidth = 25
        Me.TR_TechnischerWert.Location = New System.Drawing.Point(3, 192)
        Me.TR_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.TR_TechnischerWert.Maximum = Nothing
        Me.TR_TechnischerWert.Minimum = Nothing
        Me.TR_TechnischerWert.Name = "TR_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TR_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TR_TechnischerWert, "norrovio_UE_Tr")
        Me.TR_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.TR_TechnischerWert.TabIndex = 52
        '
        'Eta_TechnischerWert
        '
        Me.Eta_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Eta_TechnischerWert.AutoSize = True
        Me.Eta_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Eta_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Eta_TechnischerWert.Bezeichnung = "η"
        Me.Eta_TechnischerWert.BorderHighlighted = False
        Me.Eta_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Eta_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Eta_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Eta_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Eta_TechnischerWert.LabelWidth = 25
        Me.Eta_TechnischerWert.Location = New System.Drawing.Point(3, 219)
        Me.Eta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.Eta_TechnischerWert.Maximum = Nothing
        Me.Eta_TechnischerWert.Minimum = Nothing
        Me.Eta_TechnischerWert.Name = "Eta_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Eta_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Eta_TechnischerWert, "Maß_Wirkungsgrad")
        Me.Eta_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.Eta_TechnischerWert.TabIndex = 53
        '
        'S_TechnischerWert
        '
        Me.S_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.S_TechnischerWert.AutoSize = True
        Me.S_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.S_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.S_TechnischerWert.Bezeichnung = "s"
        Me.S_TechnischerWert.BorderHighlighted = False
        Me.S_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.S_TechnischerWert.DefaultEinheitenID = Nothing
        Me.S_TechnischerWert.EinheitenDropDownEnabled = True
        Me.S_TechnischerWert.EinheitenID = New Integer?(0)
        Me.S_TechnischerWert.LabelWidth = 25
        Me.S_TechnischerWert.Location = New System.Drawing.Point(3, 246)
        Me.S_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Verdrehspiel
        Me.S_TechnischerWert.Maximum = Nothing
        Me.S_TechnischerWert.Minimum = Nothing
        Me.S_TechnischerWert.Name = "S_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.S_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.S_TechnischerWert, "Maß_Verdrehspiel")
        Me.S_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.S_TechnischerWert.TabIndex = 54
        '
        'A_TechnischerWert
        '
        Me.A_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.A_TechnischerWert.AutoSize = True
        Me.A_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.A_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.A_TechnischerWert.Bezeichnung = "A"
        Me.A_TechnischerWert.BorderHighlighted = False
        Me.A_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.A_TechnischerWert.DefaultEinheitenID = Nothing
        Me.A_TechnischerWert.EinheitenDropDownEnabled = True
        Me.A_TechnischerWert.EinheitenID = New Integer?(0)
        Me.A_TechnischerWert.LabelWidth = 25
        Me.A_TechnischerWert.Location = New System.Drawing.Point(3, 273)
        Me.A_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.A_TechnischerWert.Maximum = Nothing
        Me.A_TechnischerWert.Minimum = Nothing
        Me.A_TechnischerWert.Name = "A_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.A_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.A_TechnischerWert, "norrovio_lblALN_x2")
        Me.A_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.A_TechnischerWert.TabIndex = 55
        '
        'Fv_TechnischerWert
        '
        Me.Fv_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Fv_TechnischerWert.AutoSize = True
        Me.Fv_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Fv_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Fv_TechnischerWert.Bezeichnung = "F<sub>v</sub>"
        Me.Fv_TechnischerWert.BezeichnungAnzeigen = True
        Me.Fv_TechnischerWert.BorderHighlighted = False
        Me.Fv_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Fv_TechnischerWert.ChangeIntern = False
        Me.Fv_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Fv_TechnischerWert.EinheitenID = 0
        Me.Fv_TechnischerWert.LabelWidth = 25
        Me.Fv_TechnischerWert.Location = New System.Drawing.Point(3, 138)
        Me.Fv_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.Fv_TechnischerWert.Maximum = Nothing
        Me.Fv_TechnischerWert.Minimum = Nothing
        Me.Fv_TechnischerWert.Name = "Fv_TechnischerWert"
        Me.Fv_TechnischerWert.RadioButtonChecked = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Fv_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.Fv_TechnischerWert, My.Resources.Res_ScreenTips.Riemenstufe_Trumkraft)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Fv_TechnischerWert, "norrovio_UE_RS_FT")
        Me.Fv_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.Fv_TechnischerWert.TabIndex = 56
        Me.Fv_TechnischerWert.TechnischerWert = Nothing
        '
        'FR_TechnischerWert
        '
        Me.FR_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FR_TechnischerWert.AutoSize = True
        Me.FR_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FR_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FR_TechnischerWert.Bezeichnung = "F<sub>R</sub>"
        Me.FR_TechnischerWert.BezeichnungAnzeigen = True
        Me.FR_TechnischerWert.BorderHighlighted = False
        Me.FR_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FR_TechnischerWert.ChangeIntern = False
        Me.FR_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FR_TechnischerWert.EinheitenID = 0
        Me.FR_TechnischerWert.LabelWidth = 25
        Me.FR_TechnischerWert.Location = New System.Drawing.Point(3, 165)
        Me.FR_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.FR_TechnischerWert.Maximum = Nothing
        Me.FR_TechnischerWert.Minimum = Nothing
        Me.FR_TechnischerWert.Name = "FR_TechnischerWert"
        Me.FR_TechnischerWert.RadioButtonChecked = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FR_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.FR_TechnischerWert, My.Resources.Res_ScreenTips.Riemenstufe_Vorspannkraft)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FR_TechnischerWert, "norrovio_UE_RS_Fv")
        Me.FR_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.FR_TechnischerWert.TabIndex = 57
        Me.FR_TechnischerWert.TechnischerWert = Nothing
        '
        'Riemenstufe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Riemenstufe"
        Me.Size = New System.Drawing.Size(224, 297)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneDM4Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerchneDM3Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJM4Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJM3Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents BerechneDM4Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents BerchneDM3Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents BerechneJM4Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents BerechneJM3Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents DM1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents DM2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents JM1_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents JM2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents C_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TR_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Eta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents S_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents A_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Fv_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitRadioButton
    Friend WithEvents FR_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitRadioButton

End Class
End Namespace
