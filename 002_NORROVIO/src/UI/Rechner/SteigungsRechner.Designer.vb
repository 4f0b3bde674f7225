Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SteigungsRechner
    Inherits NORROVIO.UI.Common.NorrovioForm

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
        Me.WinkelTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SteigungTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.NorrovioPictureBox1 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorrovioPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.WinkelTechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SteigungTechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.NorrovioPictureBox1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(254, 261)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'WinkelTechnischerWert
        '
        Me.WinkelTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WinkelTechnischerWert.AutoSize = True
        Me.WinkelTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.WinkelTechnischerWert.BackColor = System.Drawing.Color.White
        Me.WinkelTechnischerWert.Bezeichnung = "α"
        Me.WinkelTechnischerWert.BorderHighlighted = False
        Me.WinkelTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.WinkelTechnischerWert.DefaultEinheitenID = Nothing
        Me.WinkelTechnischerWert.EinheitenDropDownEnabled = True
        Me.WinkelTechnischerWert.EinheitenID = 0
        Me.WinkelTechnischerWert.LabelWidth = 20
        Me.WinkelTechnischerWert.Location = New System.Drawing.Point(3, 185)
        Me.WinkelTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.WinkelTechnischerWert.Maximum = Nothing
        Me.WinkelTechnischerWert.Minimum = Nothing
        Me.WinkelTechnischerWert.Name = "WinkelTechnischerWert"
        Me.WinkelTechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelTechnischerWert, Nothing)
        Me.WinkelTechnischerWert.Size = New System.Drawing.Size(248, 21)
        Me.WinkelTechnischerWert.TabIndex = 8
        '
        'SteigungTechnischerWert
        '
        Me.SteigungTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SteigungTechnischerWert.AutoSize = True
        Me.SteigungTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SteigungTechnischerWert.BackColor = System.Drawing.Color.White
        Me.SteigungTechnischerWert.Bezeichnung = "st"
        Me.SteigungTechnischerWert.BorderHighlighted = False
        Me.SteigungTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SteigungTechnischerWert.DefaultEinheitenID = Nothing
        Me.SteigungTechnischerWert.EinheitenDropDownEnabled = True
        Me.SteigungTechnischerWert.EinheitenID = 0
        Me.SteigungTechnischerWert.LabelWidth = 20
        Me.SteigungTechnischerWert.Location = New System.Drawing.Point(3, 158)
        Me.SteigungTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.SteigungTechnischerWert.Maximum = Nothing
        Me.SteigungTechnischerWert.Minimum = Nothing
        Me.SteigungTechnischerWert.Name = "SteigungTechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SteigungTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SteigungTechnischerWert, Nothing)
        Me.SteigungTechnischerWert.Size = New System.Drawing.Size(248, 21)
        Me.SteigungTechnischerWert.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.AbbrechenRadButton, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.UebernehmenRadButton, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 209)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(254, 52)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'AbbrechenRadButton
        '
        Me.AbbrechenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenRadButton.Location = New System.Drawing.Point(135, 10)
        Me.AbbrechenRadButton.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenRadButton, Nothing)
        Me.AbbrechenRadButton.Size = New System.Drawing.Size(110, 32)
        Me.AbbrechenRadButton.TabIndex = 4
        Me.AbbrechenRadButton.Text = "Abbrechen"
        '
        'UebernehmenRadButton
        '
        Me.UebernehmenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UebernehmenRadButton.Location = New System.Drawing.Point(8, 10)
        Me.UebernehmenRadButton.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.UebernehmenRadButton.Name = "UebernehmenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenRadButton, Nothing)
        Me.UebernehmenRadButton.Size = New System.Drawing.Size(110, 32)
        Me.UebernehmenRadButton.TabIndex = 3
        Me.UebernehmenRadButton.Text = "Uebernehmen"
        '
        'NorrovioPictureBox1
        '
        Me.NorrovioPictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NorrovioPictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NorrovioPictureBox1.Image = Global.NORROVIO.My.Resources.Res_Rechner.Steigungsrechner
        Me.NorrovioPictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.NorrovioPictureBox1.Name = "NorrovioPictureBox1"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NorrovioPictureBox1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NorrovioPictureBox1, Nothing)
        Me.NorrovioPictureBox1.Size = New System.Drawing.Size(248, 149)
        Me.NorrovioPictureBox1.TabIndex = 10
        '
        'SteigungsRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 261)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SteigungsRechner"
        Me.Text = "SteigungsRechnerJG"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorrovioPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents SteigungTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents WinkelTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
    Friend WithEvents NorrovioPictureBox1 As Common.NorrovioPictureBox
End Class
End Namespace
