Namespace UI.Last.Controls.Drehtisch

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Last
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
		Me.Rer_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.TP_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.J2_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.mexz_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
		Me.BerechneJ2Button = New Telerik.WinControls.UI.RadButton()
		Me.BerechneMExzButton = New Telerik.WinControls.UI.RadButton()
		Me.BerechneRButton = New Telerik.WinControls.UI.RadButton()
		Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.BerechneJ2Button, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BerechneMExzButton, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BerechneRButton, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.AutoSize = True
		Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TableLayoutPanel1.ColumnCount = 2
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TableLayoutPanel1.Controls.Add(Me.Rer_TechnischerWert, 0, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.TP_TechnischerWert, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.J2_TechnischerWert, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.mexz_TechnischerWert, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneJ2Button, 1, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneMExzButton, 1, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.BerechneRButton, 1, 3)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 4
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(223, 108)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'Rer_TechnischerWert
		'
		Me.Rer_TechnischerWert.AutoSize = True
		Me.Rer_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Rer_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.Rer_TechnischerWert.Bezeichnung = "R<sub>er</sub>"
		Me.Rer_TechnischerWert.BorderHighlighted = False
		Me.Rer_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.Rer_TechnischerWert.DefaultEinheitenID = Nothing
		Me.Rer_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Rer_TechnischerWert.EinheitenDropDownEnabled = True
		Me.Rer_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
		Me.Rer_TechnischerWert.LabelWidth = 0
		Me.Rer_TechnischerWert.Location = New System.Drawing.Point(3, 84)
		Me.Rer_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
		Me.Rer_TechnischerWert.Maximum = Nothing
		Me.Rer_TechnischerWert.Minimum = Nothing
		Me.Rer_TechnischerWert.Name = "Rer_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Rer_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.Rer_TechnischerWert, My.Resources.Res_ScreenTips.Drehtisch_Ersatzradius)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.Rer_TechnischerWert, "norrovio_Ersatzradius")
		Me.Rer_TechnischerWert.Size = New System.Drawing.Size(191, 21)
		Me.Rer_TechnischerWert.TabIndex = 5
		'
		'TP_TechnischerWert
		'
		Me.TP_TechnischerWert.AllowNegativeValues = True
		Me.TP_TechnischerWert.AutoSize = True
		Me.TP_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TP_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.TP_TechnischerWert.Bezeichnung = "T<sub>P</sub>"
		Me.TP_TechnischerWert.BorderHighlighted = False
		Me.TP_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.TP_TechnischerWert.DefaultEinheitenID = Nothing
		Me.TP_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TP_TechnischerWert.EinheitenDropDownEnabled = True
		Me.TP_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
		Me.TP_TechnischerWert.LabelWidth = 0
		Me.TP_TechnischerWert.Location = New System.Drawing.Point(3, 3)
		Me.TP_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
		Me.TP_TechnischerWert.Maximum = Nothing
		Me.TP_TechnischerWert.Minimum = Nothing
		Me.TP_TechnischerWert.Name = "TP_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TP_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.TP_TechnischerWert, My.Resources.Res_ScreenTips.Drehtisch_Prozessmoment)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.TP_TechnischerWert, "norrovio_Prozessmoment")
		Me.TP_TechnischerWert.Size = New System.Drawing.Size(191, 21)
		Me.TP_TechnischerWert.TabIndex = 0
		'
		'J2_TechnischerWert
		'
		Me.J2_TechnischerWert.AutoSize = True
		Me.J2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.J2_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.J2_TechnischerWert.Bezeichnung = "J"
		Me.J2_TechnischerWert.BorderHighlighted = False
		Me.J2_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.J2_TechnischerWert.DefaultEinheitenID = Nothing
		Me.J2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.J2_TechnischerWert.EinheitenDropDownEnabled = True
		Me.J2_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
		Me.J2_TechnischerWert.LabelWidth = 0
		Me.J2_TechnischerWert.Location = New System.Drawing.Point(3, 30)
		Me.J2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
		Me.J2_TechnischerWert.Maximum = Nothing
		Me.J2_TechnischerWert.Minimum = Nothing
		Me.J2_TechnischerWert.Name = "J2_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.J2_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.J2_TechnischerWert, My.Resources.Res_ScreenTips.Drehtisch_Massentraegheit_Gesamtsystem)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.J2_TechnischerWert, "norrovio_lblALN_J2")
		Me.J2_TechnischerWert.Size = New System.Drawing.Size(191, 21)
		Me.J2_TechnischerWert.TabIndex = 1
		'
		'mexz_TechnischerWert
		'
		Me.mexz_TechnischerWert.AutoSize = True
		Me.mexz_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.mexz_TechnischerWert.BackColor = System.Drawing.Color.White
		Me.mexz_TechnischerWert.Bezeichnung = "m"
		Me.mexz_TechnischerWert.BorderHighlighted = False
		Me.mexz_TechnischerWert.BorderHighlightedTooltip = Nothing
		Me.mexz_TechnischerWert.DefaultEinheitenID = Nothing
		Me.mexz_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.mexz_TechnischerWert.EinheitenDropDownEnabled = True
		Me.mexz_TechnischerWert.EinheitenID = New System.Nullable(Of Integer)(0)
		Me.mexz_TechnischerWert.LabelWidth = 0
		Me.mexz_TechnischerWert.Location = New System.Drawing.Point(3, 57)
		Me.mexz_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
		Me.mexz_TechnischerWert.Maximum = Nothing
		Me.mexz_TechnischerWert.Minimum = Nothing
		Me.mexz_TechnischerWert.Name = "mexz_TechnischerWert"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.mexz_TechnischerWert, Nothing)
		Me.ScreenTipExtender.SetScreenTipImage(Me.mexz_TechnischerWert, My.Resources.Res_ScreenTips.Drehtisch_Gesamtmasse)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.mexz_TechnischerWert, "Maß_Masse")
		Me.mexz_TechnischerWert.Size = New System.Drawing.Size(191, 21)
		Me.mexz_TechnischerWert.TabIndex = 3
		'
		'BerechneJ2Button
		'
		Me.BerechneJ2Button.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneJ2Button.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
		Me.BerechneJ2Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneJ2Button.Location = New System.Drawing.Point(200, 30)
		Me.BerechneJ2Button.Name = "BerechneJ2Button"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJ2Button, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJ2Button, "NORROVIO_Massenträgheitsrechner")
		Me.BerechneJ2Button.Size = New System.Drawing.Size(20, 20)
		Me.BerechneJ2Button.TabIndex = 2
		CType(Me.BerechneJ2Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
		CType(Me.BerechneJ2Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
		CType(Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		CType(Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
		'
		'BerechneMExzButton
		'
		Me.BerechneMExzButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneMExzButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
		Me.BerechneMExzButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneMExzButton.Location = New System.Drawing.Point(200, 57)
		Me.BerechneMExzButton.Name = "BerechneMExzButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMExzButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMExzButton, "NORROVIO_Massenträgheitsrechner")
		Me.BerechneMExzButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneMExzButton.TabIndex = 4
		CType(Me.BerechneMExzButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
		CType(Me.BerechneMExzButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneMExzButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneMExzButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		CType(Me.BerechneMExzButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
		'
		'BerechneRButton
		'
		Me.BerechneRButton.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.BerechneRButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
		Me.BerechneRButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		Me.BerechneRButton.Location = New System.Drawing.Point(200, 84)
		Me.BerechneRButton.Name = "BerechneRButton"
		Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneRButton, Nothing)
		Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneRButton, "NORROVIO_Massenträgheitsrechner")
		Me.BerechneRButton.Size = New System.Drawing.Size(20, 20)
		Me.BerechneRButton.TabIndex = 6
		CType(Me.BerechneRButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
		CType(Me.BerechneRButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		CType(Me.BerechneRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
		CType(Me.BerechneRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
		CType(Me.BerechneRButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
		'
		'Last
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.Name = "Last"
		Me.Size = New System.Drawing.Size(223, 108)
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		CType(Me.BerechneJ2Button, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneMExzButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BerechneRButton, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
	Friend WithEvents TP_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
	Friend WithEvents J2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents mexz_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents Rer_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneJ2Button As Telerik.WinControls.UI.RadButton
	Friend WithEvents BerechneMExzButton As Telerik.WinControls.UI.RadButton
	Friend WithEvents BerechneRButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
