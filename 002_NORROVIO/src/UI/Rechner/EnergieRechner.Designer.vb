Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnergieRechner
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
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ErnergiePreisTechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.LCCRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErgebnisLCCRadTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.EnergiepreisRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.WaehrungsSymbolRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.EnergieEinheitenDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.BerechnungsGrundlageGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.VerlustleistungTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BetriebsdauerTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BerechnenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.SchließenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.ErnergiePreisTechnischerWertTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LCCRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErgebnisLCCRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnergiepreisRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.WaehrungsSymbolRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechnungsGrundlageGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BerechnungsGrundlageGroupBox.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.BerechnenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchließenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RadGroupBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechnungsGrundlageGroupBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(314, 227)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.TableLayoutPanel4)
        Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(3, 88)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox1, Nothing)
        Me.RadGroupBox1.Size = New System.Drawing.Size(308, 79)
        Me.RadGroupBox1.TabIndex = 2
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.92704!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.07296!))
        Me.TableLayoutPanel4.Controls.Add(Me.ErnergiePreisTechnischerWertTextBox, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LCCRadLabel, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.ErgebnisLCCRadTextBox, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.EnergiepreisRadLabel, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(304, 75)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'ErnergiePreisTechnischerWertTextBox
        '
        Me.ErnergiePreisTechnischerWertTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ErnergiePreisTechnischerWertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.ErnergiePreisTechnischerWertTextBox.Location = New System.Drawing.Point(75, 8)
        Me.ErnergiePreisTechnischerWertTextBox.Maximum = Nothing
        Me.ErnergiePreisTechnischerWertTextBox.MaxLength = 20
        Me.ErnergiePreisTechnischerWertTextBox.Minimum = Nothing
        Me.ErnergiePreisTechnischerWertTextBox.Name = "ErnergiePreisTechnischerWertTextBox"
        Me.ErnergiePreisTechnischerWertTextBox.NullText = "-"
        Me.ErnergiePreisTechnischerWertTextBox.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.ErnergiePreisTechnischerWertTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ErnergiePreisTechnischerWertTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ErnergiePreisTechnischerWertTextBox, "norrovio_EnergiePreis")
        Me.ErnergiePreisTechnischerWertTextBox.SelectionStart = 1
        Me.ErnergiePreisTechnischerWertTextBox.Size = New System.Drawing.Size(107, 20)
        Me.ErnergiePreisTechnischerWertTextBox.TabIndex = 8
        Me.ErnergiePreisTechnischerWertTextBox.Text = "0"
        Me.ErnergiePreisTechnischerWertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ErnergiePreisTechnischerWertTextBox.Wert = 0.0R
        Me.ErnergiePreisTechnischerWertTextBox.WordWrap = False
        '
        'LCCRadLabel
        '
        Me.LCCRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LCCRadLabel.Location = New System.Drawing.Point(3, 47)
        Me.LCCRadLabel.MinimumSize = New System.Drawing.Size(66, 0)
        Me.LCCRadLabel.Name = "LCCRadLabel"
        Me.LCCRadLabel.RootElement.MinSize = New System.Drawing.Size(66, 0)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LCCRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LCCRadLabel, Nothing)
        Me.LCCRadLabel.Size = New System.Drawing.Size(66, 18)
        Me.LCCRadLabel.TabIndex = 6
        Me.LCCRadLabel.Text = "LCC"
        '
        'ErgebnisLCCRadTextBox
        '
        Me.ErgebnisLCCRadTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ErgebnisLCCRadTextBox.Location = New System.Drawing.Point(75, 46)
        Me.ErgebnisLCCRadTextBox.Name = "ErgebnisLCCRadTextBox"
        Me.ErgebnisLCCRadTextBox.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ErgebnisLCCRadTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ErgebnisLCCRadTextBox, Nothing)
        Me.ErgebnisLCCRadTextBox.Size = New System.Drawing.Size(107, 20)
        Me.ErgebnisLCCRadTextBox.TabIndex = 9
        Me.ErgebnisLCCRadTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EnergiepreisRadLabel
        '
        Me.EnergiepreisRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.EnergiepreisRadLabel.Location = New System.Drawing.Point(3, 9)
        Me.EnergiepreisRadLabel.MinimumSize = New System.Drawing.Size(66, 0)
        Me.EnergiepreisRadLabel.Name = "EnergiepreisRadLabel"
        Me.EnergiepreisRadLabel.RootElement.MinSize = New System.Drawing.Size(66, 0)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.EnergiepreisRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.EnergiepreisRadLabel, Nothing)
        Me.EnergiepreisRadLabel.Size = New System.Drawing.Size(66, 18)
        Me.EnergiepreisRadLabel.TabIndex = 1
        Me.EnergiepreisRadLabel.Text = "EP"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.WaehrungsSymbolRadLabel, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.EnergieEinheitenDropDown, 1, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(185, 0)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(119, 37)
        Me.TableLayoutPanel5.TabIndex = 12
        '
        'WaehrungsSymbolRadLabel
        '
        Me.WaehrungsSymbolRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WaehrungsSymbolRadLabel.Location = New System.Drawing.Point(3, 9)
        Me.WaehrungsSymbolRadLabel.Name = "WaehrungsSymbolRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WaehrungsSymbolRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WaehrungsSymbolRadLabel, Nothing)
        Me.WaehrungsSymbolRadLabel.Size = New System.Drawing.Size(29, 18)
        Me.WaehrungsSymbolRadLabel.TabIndex = 12
        Me.WaehrungsSymbolRadLabel.Text = "$    /"
        '
        'EnergieEinheitenDropDown
        '
        Me.EnergieEinheitenDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnergieEinheitenDropDown.BackColor = System.Drawing.Color.White
        Me.EnergieEinheitenDropDown.Location = New System.Drawing.Point(38, 8)
        Me.EnergieEinheitenDropDown.Margin = New System.Windows.Forms.Padding(3, 3, 7, 3)
        Me.EnergieEinheitenDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Energie
        Me.EnergieEinheitenDropDown.Name = "EnergieEinheitenDropDown"
        Me.EnergieEinheitenDropDown.Size = New System.Drawing.Size(74, 20)
        Me.EnergieEinheitenDropDown.TabIndex = 11
        '
        'BerechnungsGrundlageGroupBox
        '
        Me.BerechnungsGrundlageGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.BerechnungsGrundlageGroupBox.Controls.Add(Me.TableLayoutPanel3)
        Me.BerechnungsGrundlageGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BerechnungsGrundlageGroupBox.HeaderText = ""
        Me.BerechnungsGrundlageGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.BerechnungsGrundlageGroupBox.Name = "BerechnungsGrundlageGroupBox"
        Me.BerechnungsGrundlageGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechnungsGrundlageGroupBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechnungsGrundlageGroupBox, Nothing)
        Me.BerechnungsGrundlageGroupBox.Size = New System.Drawing.Size(308, 79)
        Me.BerechnungsGrundlageGroupBox.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.VerlustleistungTechnischerWert, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.BetriebsdauerTechnischerWert, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(304, 75)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'VerlustleistungTechnischerWert
        '
        Me.VerlustleistungTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerlustleistungTechnischerWert.AutoSize = True
        Me.VerlustleistungTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VerlustleistungTechnischerWert.BackColor = System.Drawing.Color.White
        Me.VerlustleistungTechnischerWert.Bezeichnung = "P<sub>V</sub>"
        Me.VerlustleistungTechnischerWert.BorderHighlighted = False
        Me.VerlustleistungTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.VerlustleistungTechnischerWert.DefaultEinheitenID = Nothing
        Me.VerlustleistungTechnischerWert.EinheitenDropDownEnabled = True
        Me.VerlustleistungTechnischerWert.EinheitenID = 0
        Me.VerlustleistungTechnischerWert.LabelWidth = 25
        Me.VerlustleistungTechnischerWert.Location = New System.Drawing.Point(3, 45)
        Me.VerlustleistungTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Leistung
        Me.VerlustleistungTechnischerWert.Maximum = Nothing
        Me.VerlustleistungTechnischerWert.Minimum = Nothing
        Me.VerlustleistungTechnischerWert.Name = "VerlustleistungTechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerlustleistungTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerlustleistungTechnischerWert, Nothing)
        Me.VerlustleistungTechnischerWert.Size = New System.Drawing.Size(298, 21)
        Me.VerlustleistungTechnischerWert.TabIndex = 2
        '
        'BetriebsdauerTechnischerWert
        '
        Me.BetriebsdauerTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BetriebsdauerTechnischerWert.AutoSize = True
        Me.BetriebsdauerTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BetriebsdauerTechnischerWert.BackColor = System.Drawing.Color.White
        Me.BetriebsdauerTechnischerWert.Bezeichnung = "t<sub>B</sub>"
        Me.BetriebsdauerTechnischerWert.BorderHighlighted = False
        Me.BetriebsdauerTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.BetriebsdauerTechnischerWert.DefaultEinheitenID = Nothing
        Me.BetriebsdauerTechnischerWert.EinheitenDropDownEnabled = True
        Me.BetriebsdauerTechnischerWert.EinheitenID = 0
        Me.BetriebsdauerTechnischerWert.LabelWidth = 25
        Me.BetriebsdauerTechnischerWert.Location = New System.Drawing.Point(3, 8)
        Me.BetriebsdauerTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Zeit
        Me.BetriebsdauerTechnischerWert.Maximum = Nothing
        Me.BetriebsdauerTechnischerWert.Minimum = Nothing
        Me.BetriebsdauerTechnischerWert.Name = "BetriebsdauerTechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BetriebsdauerTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BetriebsdauerTechnischerWert, Nothing)
        Me.BetriebsdauerTechnischerWert.Size = New System.Drawing.Size(298, 21)
        Me.BetriebsdauerTechnischerWert.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.BerechnenRadButton, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SchließenRadButton, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 173)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(308, 51)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'BerechnenRadButton
        '
        Me.BerechnenRadButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BerechnenRadButton.Location = New System.Drawing.Point(72, 10)
        Me.BerechnenRadButton.Name = "BerechnenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechnenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechnenRadButton, Nothing)
        Me.BerechnenRadButton.Size = New System.Drawing.Size(110, 30)
        Me.BerechnenRadButton.TabIndex = 4
        Me.BerechnenRadButton.Text = "Berechnen"
        '
        'SchließenRadButton
        '
        Me.SchließenRadButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SchließenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchließenRadButton.Location = New System.Drawing.Point(195, 10)
        Me.SchließenRadButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.SchließenRadButton.Name = "SchließenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SchließenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SchließenRadButton, Nothing)
        Me.SchließenRadButton.Size = New System.Drawing.Size(110, 30)
        Me.SchließenRadButton.TabIndex = 3
        Me.SchließenRadButton.Text = "Schließen"
        '
        'EnergieRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(314, 227)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "EnergieRechner"
        Me.Text = "EnergieRechner"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.ErnergiePreisTechnischerWertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LCCRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErgebnisLCCRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnergiepreisRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.WaehrungsSymbolRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechnungsGrundlageGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BerechnungsGrundlageGroupBox.ResumeLayout(False)
        Me.BerechnungsGrundlageGroupBox.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.BerechnenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchließenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents BerechnungsGrundlageGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents SchließenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents BerechnenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BetriebsdauerTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents VerlustleistungTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents EnergiepreisRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LCCRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ErnergiePreisTechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWertTextBox
    Friend WithEvents ErgebnisLCCRadTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents EnergieEinheitenDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents WaehrungsSymbolRadLabel As Telerik.WinControls.UI.RadLabel

End Class
End Namespace
