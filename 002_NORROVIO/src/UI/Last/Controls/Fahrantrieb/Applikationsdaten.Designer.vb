Namespace UI.Last.Controls.Fahrantrieb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Applikationsdaten
    Inherits NORROVIO.UI.Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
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
        Me.BerechneAButton = New Telerik.WinControls.UI.RadButton()
        Me.BerechneJRButton = New Telerik.WinControls.UI.RadButton()
        Me.BerechneMFButton = New Telerik.WinControls.UI.RadButton()
        Me.A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DR_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JR_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DRG_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JRG_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.MF_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.MIR_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Cr_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.FF_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.OeffneAnzahlAntriebsraederRadButton = New Telerik.WinControls.UI.RadButton()
        Me.BerechneJRGButton = New Telerik.WinControls.UI.RadButton()
        Me.NR_UpDownListMitLabel = New NORROVIO.UI.Controls.DropDownListMitLabel()
        Me.NRG_UpDownListMitLabel = New NORROVIO.UI.Controls.DropDownListMitLabel()
        Me.Typ_UpDownListMitLabel = New NORROVIO.UI.Controls.DropDownListMitLabel()
        Me.Linearsteifigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJRButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneMFButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OeffneAnzahlAntriebsraederRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJRGButton, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJRButton, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneMFButton, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DR_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.JR_TechnischerWert, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.DRG_TechnischerWert, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.JRG_TechnischerWert, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.MF_TechnischerWert, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.MIR_TechnischerWert, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Cr_TechnischerWert, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.FF_TechnischerWert, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.OeffneAnzahlAntriebsraederRadButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJRGButton, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.NR_UpDownListMitLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.NRG_UpDownListMitLabel, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Typ_UpDownListMitLabel, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Linearsteifigkeit_TechnischerWert, 0, 15)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 16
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 401)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BerechneAButton
        '
        Me.BerechneAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneAButton.Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        Me.BerechneAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneAButton.Location = New System.Drawing.Point(201, 33)
        Me.BerechneAButton.Name = "BerechneAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAButton, "norrovio_KAPRechner")
        Me.BerechneAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneAButton.TabIndex = 2
        DirectCast(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        DirectCast(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DirectCast(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        DirectCast(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        DirectCast(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'BerechneJRButton
        '
        Me.BerechneJRButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJRButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJRButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJRButton.Location = New System.Drawing.Point(201, 114)
        Me.BerechneJRButton.Name = "BerechneJRButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJRButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJRButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJRButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJRButton.TabIndex = 6
        DirectCast(Me.BerechneJRButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        DirectCast(Me.BerechneJRButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DirectCast(Me.BerechneJRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        DirectCast(Me.BerechneJRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        DirectCast(Me.BerechneJRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'BerechneMFButton
        '
        Me.BerechneMFButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneMFButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneMFButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneMFButton.Location = New System.Drawing.Point(201, 222)
        Me.BerechneMFButton.Name = "BerechneMFButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMFButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMFButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneMFButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneMFButton.TabIndex = 14
        DirectCast(Me.BerechneMFButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        DirectCast(Me.BerechneMFButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DirectCast(Me.BerechneMFButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        DirectCast(Me.BerechneMFButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        DirectCast(Me.BerechneMFButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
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
        Me.A_TechnischerWert.EinheitenID = New Integer?(0)
        Me.A_TechnischerWert.LabelWidth = 25
        Me.A_TechnischerWert.Location = New System.Drawing.Point(3, 33)
        Me.A_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.A_TechnischerWert.Maximum = Nothing
        Me.A_TechnischerWert.Minimum = Nothing
        Me.A_TechnischerWert.Name = "A_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.A_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Radialer_Lastangriffspunkt)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.A_TechnischerWert, "norrovio_lblALN_x2")
        Me.A_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.A_TechnischerWert.TabIndex = 1
        '
        'DR_TechnischerWert
        '
        Me.DR_TechnischerWert.AutoSize = True
        Me.DR_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DR_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DR_TechnischerWert.Bezeichnung = "d<sub>r</sub>"
        Me.DR_TechnischerWert.BorderHighlighted = False
        Me.DR_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DR_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DR_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DR_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DR_TechnischerWert.EinheitenID = New Integer?(0)
        Me.DR_TechnischerWert.LabelWidth = 25
        Me.DR_TechnischerWert.Location = New System.Drawing.Point(3, 87)
        Me.DR_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DR_TechnischerWert.Maximum = Nothing
        Me.DR_TechnischerWert.Minimum = Nothing
        Me.DR_TechnischerWert.Name = "DR_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DR_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.DR_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Durchmesser_Antriebsraeder)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DR_TechnischerWert, "norrovio_lblFan_DurchmesserAntriebsraeder")
        Me.DR_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.DR_TechnischerWert.TabIndex = 4
        '
        'JR_TechnischerWert
        '
        Me.JR_TechnischerWert.AutoSize = True
        Me.JR_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JR_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JR_TechnischerWert.Bezeichnung = "J<sub>r</sub>"
        Me.JR_TechnischerWert.BorderHighlighted = False
        Me.JR_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JR_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JR_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JR_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JR_TechnischerWert.EinheitenID = New Integer?(0)
        Me.JR_TechnischerWert.LabelWidth = 25
        Me.JR_TechnischerWert.Location = New System.Drawing.Point(3, 114)
        Me.JR_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JR_TechnischerWert.Maximum = Nothing
        Me.JR_TechnischerWert.Minimum = Nothing
        Me.JR_TechnischerWert.Name = "JR_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JR_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.JR_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Massentraegheit_Antriebsraeder)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.JR_TechnischerWert, "norrovio_lblFan_MassentraegheitAntriebsraeder")
        Me.JR_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JR_TechnischerWert.TabIndex = 5
        '
        'DRG_TechnischerWert
        '
        Me.DRG_TechnischerWert.AllowNegativeValues = True
        Me.DRG_TechnischerWert.AutoSize = True
        Me.DRG_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DRG_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DRG_TechnischerWert.Bezeichnung = "d<sub>rg</sub>"
        Me.DRG_TechnischerWert.BorderHighlighted = False
        Me.DRG_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DRG_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DRG_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DRG_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DRG_TechnischerWert.EinheitenID = New Integer?(0)
        Me.DRG_TechnischerWert.LabelWidth = 25
        Me.DRG_TechnischerWert.Location = New System.Drawing.Point(3, 168)
        Me.DRG_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DRG_TechnischerWert.Maximum = Nothing
        Me.DRG_TechnischerWert.Minimum = Nothing
        Me.DRG_TechnischerWert.Name = "DRG_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DRG_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.DRG_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Durchmesser_getriebene_Raeder)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DRG_TechnischerWert, "norrovio_lblFan_DurchmesserGetriebeneRaeder")
        Me.DRG_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.DRG_TechnischerWert.TabIndex = 8
        '
        'JRG_TechnischerWert
        '
        Me.JRG_TechnischerWert.AutoSize = True
        Me.JRG_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JRG_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JRG_TechnischerWert.Bezeichnung = "J<sub>rg</sub>"
        Me.JRG_TechnischerWert.BorderHighlighted = False
        Me.JRG_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JRG_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JRG_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JRG_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JRG_TechnischerWert.EinheitenID = New Integer?(0)
        Me.JRG_TechnischerWert.LabelWidth = 25
        Me.JRG_TechnischerWert.Location = New System.Drawing.Point(3, 195)
        Me.JRG_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JRG_TechnischerWert.Maximum = Nothing
        Me.JRG_TechnischerWert.Minimum = Nothing
        Me.JRG_TechnischerWert.Name = "JRG_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JRG_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.JRG_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Massentraegheit_getriebene_Raeder)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.JRG_TechnischerWert, "norrovio_lblFan_MassentraegheitGetriebeneRaeder")
        Me.JRG_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JRG_TechnischerWert.TabIndex = 9
        '
        'MF_TechnischerWert
        '
        Me.MF_TechnischerWert.AutoSize = True
        Me.MF_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MF_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.MF_TechnischerWert.Bezeichnung = "m<sub>F</sub>"
        Me.MF_TechnischerWert.BorderHighlighted = False
        Me.MF_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MF_TechnischerWert.DefaultEinheitenID = Nothing
        Me.MF_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MF_TechnischerWert.EinheitenDropDownEnabled = True
        Me.MF_TechnischerWert.EinheitenID = New Integer?(0)
        Me.MF_TechnischerWert.LabelWidth = 25
        Me.MF_TechnischerWert.Location = New System.Drawing.Point(3, 222)
        Me.MF_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MF_TechnischerWert.Maximum = Nothing
        Me.MF_TechnischerWert.Minimum = Nothing
        Me.MF_TechnischerWert.Name = "MF_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MF_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.MF_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Massen_Farhrzeug)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MF_TechnischerWert, "norrovio_lblFan_MasseFahrzeug")
        Me.MF_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.MF_TechnischerWert.TabIndex = 13
        '
        'MIR_TechnischerWert
        '
        Me.MIR_TechnischerWert.AutoSize = True
        Me.MIR_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MIR_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.MIR_TechnischerWert.Bezeichnung = "µ<sub>R</sub>"
        Me.MIR_TechnischerWert.BorderHighlighted = False
        Me.MIR_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MIR_TechnischerWert.DefaultEinheitenID = Nothing
        Me.MIR_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MIR_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.MIR_TechnischerWert.EinheitenDropDownEnabled = True
        Me.MIR_TechnischerWert.EinheitenID = New Integer?(0)
        Me.MIR_TechnischerWert.LabelWidth = 25
        Me.MIR_TechnischerWert.Location = New System.Drawing.Point(3, 249)
        Me.MIR_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos
        Me.MIR_TechnischerWert.Maximum = CType(1.0R, Double?)
        Me.MIR_TechnischerWert.Minimum = CType(0.0R, Double?)
        Me.MIR_TechnischerWert.Name = "MIR_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MIR_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.MIR_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Haftreibung_am_Rad)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MIR_TechnischerWert, "norrovio_lblFan_HaftreibungRad")
        Me.MIR_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.MIR_TechnischerWert.TabIndex = 15
        '
        'Cr_TechnischerWert
        '
        Me.Cr_TechnischerWert.AutoSize = True
        Me.Cr_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cr_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Cr_TechnischerWert.Bezeichnung = "c<sub>R</sub>"
        Me.Cr_TechnischerWert.BorderHighlighted = False
        Me.Cr_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Cr_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Cr_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cr_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.Cr_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Cr_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Cr_TechnischerWert.LabelWidth = 25
        Me.Cr_TechnischerWert.Location = New System.Drawing.Point(3, 276)
        Me.Cr_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dimensionslos
        Me.Cr_TechnischerWert.Maximum = CType(1.0R, Double?)
        Me.Cr_TechnischerWert.Minimum = CType(0.0R, Double?)
        Me.Cr_TechnischerWert.Name = "Cr_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Cr_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.Cr_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Rollwiderstand)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Cr_TechnischerWert, "norrovio_lblFan_Rollwiderstand")
        Me.Cr_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.Cr_TechnischerWert.TabIndex = 16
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
        Me.Eta_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Eta_TechnischerWert.LabelWidth = 25
        Me.Eta_TechnischerWert.Location = New System.Drawing.Point(3, 303)
        Me.Eta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.Eta_TechnischerWert.Maximum = CType(1.0R, Double?)
        Me.Eta_TechnischerWert.Minimum = Nothing
        Me.Eta_TechnischerWert.Name = "Eta_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Eta_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Eta_TechnischerWert, "Maß_Wirkungsgrad")
        Me.Eta_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.Eta_TechnischerWert.TabIndex = 17
        '
        'FF_TechnischerWert
        '
        Me.FF_TechnischerWert.AutoSize = True
        Me.FF_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FF_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FF_TechnischerWert.Bezeichnung = "F<sub>f</sub>"
        Me.FF_TechnischerWert.BorderHighlighted = False
        Me.FF_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FF_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FF_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FF_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FF_TechnischerWert.EinheitenID = New Integer?(0)
        Me.FF_TechnischerWert.LabelWidth = 25
        Me.FF_TechnischerWert.Location = New System.Drawing.Point(3, 357)
        Me.FF_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.FF_TechnischerWert.Maximum = Nothing
        Me.FF_TechnischerWert.Minimum = Nothing
        Me.FF_TechnischerWert.Name = "FF_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FF_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FF_TechnischerWert, "norrovio_lblFan_Anpresskraft")
        Me.FF_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.FF_TechnischerWert.TabIndex = 19
        '
        'OeffneAnzahlAntriebsraederRadButton
        '
        Me.OeffneAnzahlAntriebsraederRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.OeffneAnzahlAntriebsraederRadButton, 2)
        Me.OeffneAnzahlAntriebsraederRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OeffneAnzahlAntriebsraederRadButton.Image = My.Resources.Res_Laststeuerelemente.Schaltflaeche_Radantrieb
        Me.OeffneAnzahlAntriebsraederRadButton.Location = New System.Drawing.Point(32, 3)
        Me.OeffneAnzahlAntriebsraederRadButton.Name = "OeffneAnzahlAntriebsraederRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.OeffneAnzahlAntriebsraederRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.OeffneAnzahlAntriebsraederRadButton, Nothing)
        Me.OeffneAnzahlAntriebsraederRadButton.Size = New System.Drawing.Size(159, 24)
        Me.OeffneAnzahlAntriebsraederRadButton.TabIndex = 0
        Me.OeffneAnzahlAntriebsraederRadButton.Text = "Räder Antrieb wählen"
        Me.OeffneAnzahlAntriebsraederRadButton.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.OeffneAnzahlAntriebsraederRadButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'BerechneJRGButton
        '
        Me.BerechneJRGButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJRGButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJRGButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJRGButton.Location = New System.Drawing.Point(201, 195)
        Me.BerechneJRGButton.Name = "BerechneJRGButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJRGButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJRGButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJRGButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJRGButton.TabIndex = 10
        DirectCast(Me.BerechneJRGButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        DirectCast(Me.BerechneJRGButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DirectCast(Me.BerechneJRGButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        DirectCast(Me.BerechneJRGButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        DirectCast(Me.BerechneJRGButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'NR_UpDownListMitLabel
        '
        Me.NR_UpDownListMitLabel.AutoSize = True
        Me.NR_UpDownListMitLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.NR_UpDownListMitLabel.BackColor = System.Drawing.Color.White
        Me.NR_UpDownListMitLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NR_UpDownListMitLabel.Location = New System.Drawing.Point(3, 60)
        Me.NR_UpDownListMitLabel.MinimumSize = New System.Drawing.Size(100, 0)
        Me.NR_UpDownListMitLabel.Name = "NR_UpDownListMitLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NR_UpDownListMitLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.NR_UpDownListMitLabel, My.Resources.Res_ScreenTips.Fahrantrieb_Anzahl_angetriebene_Raeder)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NR_UpDownListMitLabel, "norrovio_lblFan_AnzahlAntriebsraeder")
        Me.NR_UpDownListMitLabel.Size = New System.Drawing.Size(192, 21)
        Me.NR_UpDownListMitLabel.TabIndex = 20
        Me.NR_UpDownListMitLabel.Text = "n<sub>r</sub>"
        '
        'NRG_UpDownListMitLabel
        '
        Me.NRG_UpDownListMitLabel.AutoSize = True
        Me.NRG_UpDownListMitLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.NRG_UpDownListMitLabel.BackColor = System.Drawing.Color.White
        Me.NRG_UpDownListMitLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NRG_UpDownListMitLabel.Location = New System.Drawing.Point(3, 141)
        Me.NRG_UpDownListMitLabel.MinimumSize = New System.Drawing.Size(100, 0)
        Me.NRG_UpDownListMitLabel.Name = "NRG_UpDownListMitLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NRG_UpDownListMitLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.NRG_UpDownListMitLabel, My.Resources.Res_ScreenTips.Fahrantrieb_Anzahl_getriebene_Raeder)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NRG_UpDownListMitLabel, "norrovio_lblFan_AnzahlGetriebeneRaeder")
        Me.NRG_UpDownListMitLabel.Size = New System.Drawing.Size(192, 21)
        Me.NRG_UpDownListMitLabel.TabIndex = 21
        Me.NRG_UpDownListMitLabel.Text = "n<sub>rg</sub>"
        '
        'Typ_UpDownListMitLabel
        '
        Me.Typ_UpDownListMitLabel.AutoSize = True
        Me.Typ_UpDownListMitLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Typ_UpDownListMitLabel.BackColor = System.Drawing.Color.White
        Me.Typ_UpDownListMitLabel.DisplayMember = "DisplayName"
        Me.Typ_UpDownListMitLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Typ_UpDownListMitLabel.Location = New System.Drawing.Point(3, 330)
        Me.Typ_UpDownListMitLabel.MinimumSize = New System.Drawing.Size(100, 0)
        Me.Typ_UpDownListMitLabel.Name = "Typ_UpDownListMitLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Typ_UpDownListMitLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Typ_UpDownListMitLabel, "norrovio_lblFan_TypAntrieb")
        Me.Typ_UpDownListMitLabel.Size = New System.Drawing.Size(192, 21)
        Me.Typ_UpDownListMitLabel.TabIndex = 22
        Me.Typ_UpDownListMitLabel.Text = "Typ"
        Me.Typ_UpDownListMitLabel.ValueMember = "TypID"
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
        Me.Linearsteifigkeit_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Linearsteifigkeit_TechnischerWert.LabelWidth = 17
        Me.Linearsteifigkeit_TechnischerWert.Location = New System.Drawing.Point(3, 384)
        Me.Linearsteifigkeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.LineareSteifigkeit
        Me.Linearsteifigkeit_TechnischerWert.Maximum = CType(Nothing, Double?)
        Me.Linearsteifigkeit_TechnischerWert.Minimum = CType(0.0R, Double?)
        Me.Linearsteifigkeit_TechnischerWert.Name = "Linearsteifigkeit_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Linearsteifigkeit_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Linearsteifigkeit_TechnischerWert, "Mass_Linearsteifigkeit")
        Me.Linearsteifigkeit_TechnischerWert.Size = New System.Drawing.Size(192, 14)
        Me.Linearsteifigkeit_TechnischerWert.TabIndex = 23
        '
        'Applikationsdaten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Applikationsdaten"
        Me.Size = New System.Drawing.Size(224, 401)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJRButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneMFButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OeffneAnzahlAntriebsraederRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJRGButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents BerechneJRButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents BerechneMFButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents FF_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents OeffneAnzahlAntriebsraederRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents A_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents DR_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents JR_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents DRG_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents JRG_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents MF_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents MIR_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents Cr_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents Eta_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents BerechneJRGButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
    Friend WithEvents NR_UpDownListMitLabel As UI.Controls.DropDownListMitLabel
    Friend WithEvents NRG_UpDownListMitLabel As UI.Controls.DropDownListMitLabel
    Friend WithEvents Typ_UpDownListMitLabel As UI.Controls.DropDownListMitLabel
    Friend WithEvents Linearsteifigkeit_TechnischerWert As UI.Controls.TechnischerWert
End Class
End Namespace
