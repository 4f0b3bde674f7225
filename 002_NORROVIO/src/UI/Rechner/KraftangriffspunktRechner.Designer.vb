Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class KraftangriffspunktRechner
    Inherits UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.MittigerKraftangriffPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.MittigerKraftangriffRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.KraftangriffspunktTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Abstand_m_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Wellenlaenge_L4_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.MittigerKraftangriffPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MittigerKraftangriffRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(507, 246)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.MittigerKraftangriffPictureBox, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.MittigerKraftangriffRadLabel, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(222, 240)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'MittigerKraftangriffPictureBox
        '
        Me.MittigerKraftangriffPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MittigerKraftangriffPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MittigerKraftangriffPictureBox.DefaultImage = Nothing
        Me.MittigerKraftangriffPictureBox.DefaultSvgImageXml = ""
        Me.MittigerKraftangriffPictureBox.DefaultText = Nothing
        Me.MittigerKraftangriffPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MittigerKraftangriffPictureBox.Image = My.Resources.Res_Rechner.Kraftrechner_Halbe_Wellenlaenge
        Me.MittigerKraftangriffPictureBox.Location = New System.Drawing.Point(10, 41)
        Me.MittigerKraftangriffPictureBox.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.MittigerKraftangriffPictureBox.Name = "MittigerKraftangriffPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MittigerKraftangriffPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MittigerKraftangriffPictureBox, Nothing)
        Me.MittigerKraftangriffPictureBox.Size = New System.Drawing.Size(209, 196)
        Me.MittigerKraftangriffPictureBox.TabIndex = 11
        Me.MittigerKraftangriffPictureBox.TabStop = False
        '
        'MittigerKraftangriffRadLabel
        '
        Me.MittigerKraftangriffRadLabel.Location = New System.Drawing.Point(10, 10)
        Me.MittigerKraftangriffRadLabel.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.MittigerKraftangriffRadLabel.Name = "MittigerKraftangriffRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MittigerKraftangriffRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MittigerKraftangriffRadLabel, Nothing)
        Me.MittigerKraftangriffRadLabel.Size = New System.Drawing.Size(96, 18)
        Me.MittigerKraftangriffRadLabel.TabIndex = 10
        Me.MittigerKraftangriffRadLabel.Text = "mittigSprachCode"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.KraftangriffspunktTechnischerWert, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Abstand_m_TechnischerWert, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Wellenlaenge_L4_TechnischerWert, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 5)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(231, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(273, 240)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'KraftangriffspunktTechnischerWert
        '
        Me.KraftangriffspunktTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KraftangriffspunktTechnischerWert.AutoSize = True
        Me.KraftangriffspunktTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.KraftangriffspunktTechnischerWert.BackColor = System.Drawing.Color.White
        Me.KraftangriffspunktTechnischerWert.Bezeichnung = "A"
        Me.KraftangriffspunktTechnischerWert.BorderHighlighted = False
        Me.KraftangriffspunktTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.KraftangriffspunktTechnischerWert.DefaultEinheitenID = Nothing
        Me.KraftangriffspunktTechnischerWert.EinheitenDropDownEnabled = True
        Me.KraftangriffspunktTechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.KraftangriffspunktTechnischerWert.LabelWidth = 25
        Me.KraftangriffspunktTechnischerWert.Location = New System.Drawing.Point(3, 115)
        Me.KraftangriffspunktTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.KraftangriffspunktTechnischerWert.Maximum = Nothing
        Me.KraftangriffspunktTechnischerWert.Minimum = Nothing
        Me.KraftangriffspunktTechnischerWert.Name = "KraftangriffspunktTechnischerWert"
        Me.KraftangriffspunktTechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KraftangriffspunktTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KraftangriffspunktTechnischerWert, Nothing)
        Me.KraftangriffspunktTechnischerWert.Size = New System.Drawing.Size(267, 21)
        Me.KraftangriffspunktTechnischerWert.TabIndex = 9
        '
        'Abstand_m_TechnischerWert
        '
        Me.Abstand_m_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Abstand_m_TechnischerWert.AutoSize = True
        Me.Abstand_m_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Abstand_m_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Abstand_m_TechnischerWert.Bezeichnung = "m"
        Me.Abstand_m_TechnischerWert.BorderHighlighted = False
        Me.Abstand_m_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Abstand_m_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Abstand_m_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Abstand_m_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Abstand_m_TechnischerWert.LabelWidth = 25
        Me.Abstand_m_TechnischerWert.Location = New System.Drawing.Point(3, 88)
        Me.Abstand_m_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.Abstand_m_TechnischerWert.Maximum = Nothing
        Me.Abstand_m_TechnischerWert.Minimum = Nothing
        Me.Abstand_m_TechnischerWert.Name = "Abstand_m_TechnischerWert"
        Me.Abstand_m_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Abstand_m_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Abstand_m_TechnischerWert, Nothing)
        Me.Abstand_m_TechnischerWert.Size = New System.Drawing.Size(267, 21)
        Me.Abstand_m_TechnischerWert.TabIndex = 4
        '
        'Wellenlaenge_L4_TechnischerWert
        '
        Me.Wellenlaenge_L4_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Wellenlaenge_L4_TechnischerWert.AutoSize = True
        Me.Wellenlaenge_L4_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Wellenlaenge_L4_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Wellenlaenge_L4_TechnischerWert.Bezeichnung = "L4"
        Me.Wellenlaenge_L4_TechnischerWert.BorderHighlighted = False
        Me.Wellenlaenge_L4_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Wellenlaenge_L4_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Wellenlaenge_L4_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Wellenlaenge_L4_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.Wellenlaenge_L4_TechnischerWert.LabelWidth = 25
        Me.Wellenlaenge_L4_TechnischerWert.Location = New System.Drawing.Point(3, 61)
        Me.Wellenlaenge_L4_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.Wellenlaenge_L4_TechnischerWert.Maximum = Nothing
        Me.Wellenlaenge_L4_TechnischerWert.Minimum = Nothing
        Me.Wellenlaenge_L4_TechnischerWert.Name = "Wellenlaenge_L4_TechnischerWert"
        Me.Wellenlaenge_L4_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Wellenlaenge_L4_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Wellenlaenge_L4_TechnischerWert, Nothing)
        Me.Wellenlaenge_L4_TechnischerWert.Size = New System.Drawing.Size(267, 21)
        Me.Wellenlaenge_L4_TechnischerWert.TabIndex = 3
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.AbbrechenRadButton, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.UebernehmenRadButton, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 200)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(267, 37)
        Me.TableLayoutPanel4.TabIndex = 10
        '
        'AbbrechenRadButton
        '
        Me.AbbrechenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenRadButton.Location = New System.Drawing.Point(138, 3)
        Me.AbbrechenRadButton.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenRadButton, Nothing)
        Me.AbbrechenRadButton.Size = New System.Drawing.Size(126, 30)
        Me.AbbrechenRadButton.TabIndex = 8
        Me.AbbrechenRadButton.Text = "Abbrechen"
        '
        'UebernehmenRadButton
        '
        Me.UebernehmenRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UebernehmenRadButton.Enabled = False
        Me.UebernehmenRadButton.Location = New System.Drawing.Point(3, 3)
        Me.UebernehmenRadButton.Margin = New System.Windows.Forms.Padding(3, 3, 5, 3)
        Me.UebernehmenRadButton.Name = "UebernehmenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenRadButton, Nothing)
        Me.UebernehmenRadButton.Size = New System.Drawing.Size(125, 30)
        Me.UebernehmenRadButton.TabIndex = 7
        Me.UebernehmenRadButton.Text = "OKi"
        '
        'KraftangriffspunktRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(507, 246)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KraftangriffspunktRechner"
        Me.Text = "KraftangriffspunktRechner"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.MittigerKraftangriffPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MittigerKraftangriffRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents MittigerKraftangriffRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MittigerKraftangriffPictureBox As Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Wellenlaenge_L4_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Abstand_m_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents KraftangriffspunktTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
