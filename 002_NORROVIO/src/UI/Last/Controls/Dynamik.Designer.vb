Namespace UI.Last.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dynamik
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
        Me.t_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.s2_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.n2_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.alpha_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.LayoutButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.t_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.s2_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.n2_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.alpha_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutButton, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(278, 108)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        't_TechnischerWert
        '
        Me.t_TechnischerWert.AutoSize = True
        Me.t_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.t_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.t_TechnischerWert.Bezeichnung = "t"
        Me.t_TechnischerWert.BezeichnungAnzeigen = True
        Me.t_TechnischerWert.BorderHighlighted = False
        Me.t_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.t_TechnischerWert.Checked = True
        Me.t_TechnischerWert.DefaultEinheitenID = Nothing
        Me.t_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.t_TechnischerWert.EinheitenID = CType(0, Short)
        Me.t_TechnischerWert.Location = New System.Drawing.Point(0, 3)
        Me.t_TechnischerWert.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.t_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Zeit
        Me.t_TechnischerWert.Maximum = Nothing
        Me.t_TechnischerWert.Minimum = Nothing
        Me.t_TechnischerWert.Name = "t_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.t_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.t_TechnischerWert, "Maß_Zeit")
        Me.t_TechnischerWert.Size = New System.Drawing.Size(252, 21)
        Me.t_TechnischerWert.TabIndex = 0
        Me.t_TechnischerWert.TechnischerWert = Nothing
        '
        's2_TechnischerWert
        '
        Me.s2_TechnischerWert.AutoSize = True
        Me.s2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.s2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.s2_TechnischerWert.Bezeichnung = "s<sub>2</sub>"
        Me.s2_TechnischerWert.BezeichnungAnzeigen = True
        Me.s2_TechnischerWert.BorderHighlighted = False
        Me.s2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.s2_TechnischerWert.CheckBoxEnabled = False
        Me.s2_TechnischerWert.ControlsEnabled = False
        Me.s2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.s2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.s2_TechnischerWert.EinheitenID = CType(0, Short)
        Me.s2_TechnischerWert.Location = New System.Drawing.Point(0, 30)
        Me.s2_TechnischerWert.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.s2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.s2_TechnischerWert.Maximum = Nothing
        Me.s2_TechnischerWert.Minimum = Nothing
        Me.s2_TechnischerWert.Name = "s2_TechnischerWert"
        Me.s2_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.s2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.s2_TechnischerWert, "Maß_Strecke")
        Me.s2_TechnischerWert.Size = New System.Drawing.Size(252, 21)
        Me.s2_TechnischerWert.TabIndex = 1
        Me.s2_TechnischerWert.TechnischerWert = Nothing
        '
        'n2_TechnischerWert
        '
        Me.n2_TechnischerWert.AutoSize = True
        Me.n2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.n2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.n2_TechnischerWert.Bezeichnung = "n<sub>2</sub>"
        Me.n2_TechnischerWert.BezeichnungAnzeigen = True
        Me.n2_TechnischerWert.BorderHighlighted = False
        Me.n2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.n2_TechnischerWert.Checked = True
        Me.n2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.n2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.n2_TechnischerWert.EinheitenID = CType(0, Short)
        Me.n2_TechnischerWert.Location = New System.Drawing.Point(0, 57)
        Me.n2_TechnischerWert.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.n2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.n2_TechnischerWert.Maximum = Nothing
        Me.n2_TechnischerWert.Minimum = Nothing
        Me.n2_TechnischerWert.Name = "n2_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.n2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.n2_TechnischerWert, Nothing)
        Me.n2_TechnischerWert.Size = New System.Drawing.Size(252, 21)
        Me.n2_TechnischerWert.TabIndex = 2
        Me.n2_TechnischerWert.TechnischerWert = Nothing
        '
        'alpha_TechnischerWert
        '
        Me.alpha_TechnischerWert.AutoSize = True
        Me.alpha_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.alpha_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.alpha_TechnischerWert.Bezeichnung = "α<sub>2</sub>"
        Me.alpha_TechnischerWert.BezeichnungAnzeigen = True
        Me.alpha_TechnischerWert.BorderHighlighted = False
        Me.alpha_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.alpha_TechnischerWert.CheckBoxEnabled = False
        Me.alpha_TechnischerWert.ControlsEnabled = False
        Me.alpha_TechnischerWert.DefaultEinheitenID = Nothing
        Me.alpha_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.alpha_TechnischerWert.EinheitenID = CType(0, Short)
        Me.alpha_TechnischerWert.Location = New System.Drawing.Point(0, 84)
        Me.alpha_TechnischerWert.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.alpha_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkelbeschleunigung
        Me.alpha_TechnischerWert.Maximum = Nothing
        Me.alpha_TechnischerWert.Minimum = Nothing
        Me.alpha_TechnischerWert.Name = "alpha_TechnischerWert"
        Me.alpha_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.alpha_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.alpha_TechnischerWert, "Maß_Beschleunigung")
        Me.alpha_TechnischerWert.Size = New System.Drawing.Size(252, 21)
        Me.alpha_TechnischerWert.TabIndex = 3
        Me.alpha_TechnischerWert.TechnischerWert = Nothing
        '
        'LayoutButton
        '
        Me.LayoutButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LayoutButton.Location = New System.Drawing.Point(255, 84)
        Me.LayoutButton.Name = "LayoutButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LayoutButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LayoutButton, Nothing)
        Me.LayoutButton.Size = New System.Drawing.Size(20, 20)
        Me.LayoutButton.TabIndex = 4
        Me.LayoutButton.TabStop = False
        '
        'Dynamik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Dynamik"
        Me.Size = New System.Drawing.Size(278, 108)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents t_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents s2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents n2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents alpha_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents LayoutButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
