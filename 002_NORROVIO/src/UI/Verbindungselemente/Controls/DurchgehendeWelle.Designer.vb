Namespace UI.Verbindungselemente.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DurchgehendeWelle
    Inherits NORROVIO.UI.Common.NorrovioControl

    'Control overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.C_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.J_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneJButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.C_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.J_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJButton, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(298, 54)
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
		Me.C_TechnischerWert.DefaultEinheitenID = New Short?()
		Me.C_TechnischerWert.EinheitenDropDownEnabled = True
		Me.C_TechnischerWert.EinheitenID = New Integer?(0)
		Me.C_TechnischerWert.LabelWidth = 25
		Me.C_TechnischerWert.Location = New System.Drawing.Point(6, 30)
        Me.C_TechnischerWert.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.C_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Drehsteifigkeit
        Me.C_TechnischerWert.Maximum = New Double?()
        Me.C_TechnischerWert.Minimum = New Double?()
        Me.C_TechnischerWert.Name = "C_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.C_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.C_TechnischerWert, "norrovio_lblVerdrehsteifigkeit")
        Me.C_TechnischerWert.Size = New System.Drawing.Size(260, 21)
        Me.C_TechnischerWert.TabIndex = 36
        '
        'J_TechnischerWert
        '
        Me.J_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.J_TechnischerWert.AutoSize = True
        Me.J_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.J_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.J_TechnischerWert.Bezeichnung = "J"
        Me.J_TechnischerWert.BorderHighlighted = False
        Me.J_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.J_TechnischerWert.DefaultEinheitenID = New Short?()
		Me.J_TechnischerWert.EinheitenDropDownEnabled = True
		Me.J_TechnischerWert.EinheitenID = New Integer?(0)
		Me.J_TechnischerWert.LabelWidth = 25
		Me.J_TechnischerWert.Location = New System.Drawing.Point(6, 3)
        Me.J_TechnischerWert.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.J_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Trägheit
        Me.J_TechnischerWert.Maximum = New Double?()
        Me.J_TechnischerWert.Minimum = New Double?()
        Me.J_TechnischerWert.Name = "J_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.J_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.J_TechnischerWert, "norrovio_lblMassentraegheit")
        Me.J_TechnischerWert.Size = New System.Drawing.Size(260, 21)
        Me.J_TechnischerWert.TabIndex = 35
        '
        'BerechneJButton
        '
        Me.BerechneJButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJButton.Location = New System.Drawing.Point(275, 3)
        Me.BerechneJButton.Name = "BerechneJButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJButton, Nothing)
        Me.BerechneJButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJButton.TabIndex = 34
        CType(Me.BerechneJButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        DirectCast(Me.BerechneJButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        DirectCast(Me.BerechneJButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        DirectCast(Me.BerechneJButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'DurchgehendeWelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "DurchgehendeWelle"
        Me.Size = New System.Drawing.Size(298, 54)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneJButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub

	Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
	Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
	Friend WithEvents BerechneJButton As Telerik.WinControls.UI.RadButton
	Friend WithEvents J_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents C_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
