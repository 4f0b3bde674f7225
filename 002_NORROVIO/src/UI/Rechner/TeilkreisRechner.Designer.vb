Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TeilkreisRechner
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
        Me.ModulEinheitRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DiametralPitchEinheitRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ZaehnezahlRadSpinEditor = New Telerik.WinControls.UI.RadSpinEditor()
        Me.ModulRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.DiametralPitchRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.WinkelRechnerRadButton = New Telerik.WinControls.UI.RadButton()
        Me.UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DiametralPitchTechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.DiametralPitchFormattableLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.ModulTechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.ModulFormattableLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.ZaehnezahlFormattableLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.TeilkreisDurchmesserTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.WinkelTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        CType(Me.ModulEinheitRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiametralPitchEinheitRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZaehnezahlRadSpinEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ModulRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiametralPitchRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinkelRechnerRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DiametralPitchTechnischerWertTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ModulTechnischerWertTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ModulEinheitRadLabel
        '
        Me.ModulEinheitRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ModulEinheitRadLabel.Location = New System.Drawing.Point(126, 4)
        Me.ModulEinheitRadLabel.Name = "ModulEinheitRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ModulEinheitRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ModulEinheitRadLabel, Nothing)
        Me.ModulEinheitRadLabel.Size = New System.Drawing.Size(26, 18)
        Me.ModulEinheitRadLabel.TabIndex = 10
        Me.ModulEinheitRadLabel.Text = "mm"
        '
        'DiametralPitchEinheitRadLabel
        '
        Me.DiametralPitchEinheitRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DiametralPitchEinheitRadLabel.Location = New System.Drawing.Point(126, 4)
        Me.DiametralPitchEinheitRadLabel.Name = "DiametralPitchEinheitRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DiametralPitchEinheitRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DiametralPitchEinheitRadLabel, Nothing)
        Me.DiametralPitchEinheitRadLabel.Size = New System.Drawing.Size(29, 18)
        Me.DiametralPitchEinheitRadLabel.TabIndex = 11
        Me.DiametralPitchEinheitRadLabel.Text = "1/ in"
        '
        'ZaehnezahlRadSpinEditor
        '
        Me.ZaehnezahlRadSpinEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ZaehnezahlRadSpinEditor.Location = New System.Drawing.Point(37, 3)
        Me.ZaehnezahlRadSpinEditor.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ZaehnezahlRadSpinEditor.Name = "ZaehnezahlRadSpinEditor"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZaehnezahlRadSpinEditor, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZaehnezahlRadSpinEditor, Nothing)
        Me.ZaehnezahlRadSpinEditor.Size = New System.Drawing.Size(83, 20)
        Me.ZaehnezahlRadSpinEditor.TabIndex = 9
        Me.ZaehnezahlRadSpinEditor.TabStop = False
        Me.ZaehnezahlRadSpinEditor.TextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ModulRadRadioButton
        '
        Me.ModulRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ModulRadRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ModulRadRadioButton.Location = New System.Drawing.Point(13, 16)
        Me.ModulRadRadioButton.Name = "ModulRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ModulRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ModulRadRadioButton, Nothing)
        Me.ModulRadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.ModulRadRadioButton.TabIndex = 5
        Me.ModulRadRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'DiametralPitchRadRadioButton
        '
        Me.DiametralPitchRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DiametralPitchRadRadioButton.Location = New System.Drawing.Point(13, 43)
        Me.DiametralPitchRadRadioButton.Name = "DiametralPitchRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DiametralPitchRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DiametralPitchRadRadioButton, Nothing)
        Me.DiametralPitchRadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.DiametralPitchRadRadioButton.TabIndex = 6
        Me.DiametralPitchRadRadioButton.TabStop = False
        '
        'WinkelRechnerRadButton
        '
        Me.WinkelRechnerRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WinkelRechnerRadButton.Image = Global.NORROVIO.My.Resources.Res_Rechner.BerechneBeta
        Me.WinkelRechnerRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.WinkelRechnerRadButton.Location = New System.Drawing.Point(248, 138)
        Me.WinkelRechnerRadButton.Name = "WinkelRechnerRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelRechnerRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelRechnerRadButton, Nothing)
        Me.WinkelRechnerRadButton.Size = New System.Drawing.Size(24, 24)
        Me.WinkelRechnerRadButton.TabIndex = 8
        CType(Me.WinkelRechnerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = Global.NORROVIO.My.Resources.Res_Rechner.BerechneBeta
        CType(Me.WinkelRechnerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.WinkelRechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.WinkelRechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(20, 20)
        '
        'UebernehmenRadButton
        '
        Me.UebernehmenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UebernehmenRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UebernehmenRadButton.Location = New System.Drawing.Point(9, 15)
        Me.UebernehmenRadButton.Name = "UebernehmenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenRadButton, Nothing)
        Me.UebernehmenRadButton.Size = New System.Drawing.Size(110, 32)
        Me.UebernehmenRadButton.TabIndex = 7
        Me.UebernehmenRadButton.Text = "Uebernehmen"
        '
        'AbbrechenRadButton
        '
        Me.AbbrechenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenRadButton.Location = New System.Drawing.Point(139, 15)
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenRadButton, Nothing)
        Me.AbbrechenRadButton.Size = New System.Drawing.Size(110, 32)
        Me.AbbrechenRadButton.TabIndex = 8
        Me.AbbrechenRadButton.Text = "Abbrechen"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.DiametralPitchRadRadioButton, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ModulRadRadioButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TeilkreisDurchmesserTechnischerWert, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.WinkelRechnerRadButton, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.WinkelTechnischerWert, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 7)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(285, 260)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.44444!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.55556!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.DiametralPitchEinheitRadLabel, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DiametralPitchTechnischerWertTextBox, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DiametralPitchFormattableLabel, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(31, 37)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(214, 27)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.44444!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.55556!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ModulEinheitRadLabel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ModulTechnischerWertTextBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ModulFormattableLabel, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(31, 10)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(214, 27)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.44444!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.55556!))
        Me.TableLayoutPanel4.Controls.Add(Me.ZaehnezahlRadSpinEditor, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ZaehnezahlFormattableLabel, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(31, 86)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(214, 27)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel5, 3)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.AbbrechenRadButton, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.UebernehmenRadButton, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(13, 195)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(259, 62)
        Me.TableLayoutPanel5.TabIndex = 10
        '
        'DiametralPitchTechnischerWertTextBox
        '
        Me.DiametralPitchTechnischerWertTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DiametralPitchTechnischerWertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.DiametralPitchTechnischerWertTextBox.Enabled = False
        Me.DiametralPitchTechnischerWertTextBox.Location = New System.Drawing.Point(37, 3)
        Me.DiametralPitchTechnischerWertTextBox.Maximum = Nothing
        Me.DiametralPitchTechnischerWertTextBox.MaxLength = 20
        Me.DiametralPitchTechnischerWertTextBox.Minimum = Nothing
        Me.DiametralPitchTechnischerWertTextBox.Name = "DiametralPitchTechnischerWertTextBox"
        Me.DiametralPitchTechnischerWertTextBox.NullText = "-"
        Me.DiametralPitchTechnischerWertTextBox.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.DiametralPitchTechnischerWertTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DiametralPitchTechnischerWertTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DiametralPitchTechnischerWertTextBox, Nothing)
        Me.DiametralPitchTechnischerWertTextBox.SelectionStart = 1
        Me.DiametralPitchTechnischerWertTextBox.Size = New System.Drawing.Size(83, 20)
        Me.DiametralPitchTechnischerWertTextBox.TabIndex = 10
        Me.DiametralPitchTechnischerWertTextBox.Text = "0"
        Me.DiametralPitchTechnischerWertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DiametralPitchTechnischerWertTextBox.Wert = 0R
        Me.DiametralPitchTechnischerWertTextBox.WordWrap = False
        '
        'DiametralPitchFormattableLabel
        '
        Me.DiametralPitchFormattableLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DiametralPitchFormattableLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DiametralPitchFormattableLabel.BackColor = System.Drawing.Color.White
        Me.DiametralPitchFormattableLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.DiametralPitchFormattableLabel.LabelWidth = 28
        Me.DiametralPitchFormattableLabel.Location = New System.Drawing.Point(3, 3)
        Me.DiametralPitchFormattableLabel.MaximumSize = New System.Drawing.Size(28, 0)
        Me.DiametralPitchFormattableLabel.MinimumSize = New System.Drawing.Size(28, 0)
        Me.DiametralPitchFormattableLabel.Name = "DiametralPitchFormattableLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DiametralPitchFormattableLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DiametralPitchFormattableLabel, Nothing)
        Me.DiametralPitchFormattableLabel.Size = New System.Drawing.Size(28, 21)
        Me.DiametralPitchFormattableLabel.TabIndex = 7
        Me.DiametralPitchFormattableLabel.TabStop = False
        Me.DiametralPitchFormattableLabel.Text = "P<sub>d</sub>"
        Me.DiametralPitchFormattableLabel.ToolTipText = ""
        '
        'ModulTechnischerWertTextBox
        '
        Me.ModulTechnischerWertTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ModulTechnischerWertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.ModulTechnischerWertTextBox.Location = New System.Drawing.Point(37, 3)
        Me.ModulTechnischerWertTextBox.Maximum = Nothing
        Me.ModulTechnischerWertTextBox.MaxLength = 20
        Me.ModulTechnischerWertTextBox.Minimum = Nothing
        Me.ModulTechnischerWertTextBox.Name = "ModulTechnischerWertTextBox"
        Me.ModulTechnischerWertTextBox.NullText = "-"
        Me.ModulTechnischerWertTextBox.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.ModulTechnischerWertTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ModulTechnischerWertTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ModulTechnischerWertTextBox, Nothing)
        Me.ModulTechnischerWertTextBox.SelectionStart = 1
        Me.ModulTechnischerWertTextBox.Size = New System.Drawing.Size(83, 20)
        Me.ModulTechnischerWertTextBox.TabIndex = 9
        Me.ModulTechnischerWertTextBox.Text = "0"
        Me.ModulTechnischerWertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ModulTechnischerWertTextBox.Wert = 0R
        Me.ModulTechnischerWertTextBox.WordWrap = False
        '
        'ModulFormattableLabel
        '
        Me.ModulFormattableLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ModulFormattableLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ModulFormattableLabel.BackColor = System.Drawing.Color.White
        Me.ModulFormattableLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.ModulFormattableLabel.LabelWidth = 28
        Me.ModulFormattableLabel.Location = New System.Drawing.Point(3, 3)
        Me.ModulFormattableLabel.MaximumSize = New System.Drawing.Size(28, 0)
        Me.ModulFormattableLabel.MinimumSize = New System.Drawing.Size(28, 0)
        Me.ModulFormattableLabel.Name = "ModulFormattableLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ModulFormattableLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ModulFormattableLabel, Nothing)
        Me.ModulFormattableLabel.Size = New System.Drawing.Size(28, 21)
        Me.ModulFormattableLabel.TabIndex = 6
        Me.ModulFormattableLabel.TabStop = False
        Me.ModulFormattableLabel.Text = "m<sub>n</sub>"
        Me.ModulFormattableLabel.ToolTipText = ""
        '
        'ZaehnezahlFormattableLabel
        '
        Me.ZaehnezahlFormattableLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ZaehnezahlFormattableLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ZaehnezahlFormattableLabel.BackColor = System.Drawing.Color.White
        Me.ZaehnezahlFormattableLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.ZaehnezahlFormattableLabel.LabelWidth = 28
        Me.ZaehnezahlFormattableLabel.Location = New System.Drawing.Point(3, 3)
        Me.ZaehnezahlFormattableLabel.MaximumSize = New System.Drawing.Size(28, 0)
        Me.ZaehnezahlFormattableLabel.MinimumSize = New System.Drawing.Size(28, 0)
        Me.ZaehnezahlFormattableLabel.Name = "ZaehnezahlFormattableLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZaehnezahlFormattableLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZaehnezahlFormattableLabel, Nothing)
        Me.ZaehnezahlFormattableLabel.Size = New System.Drawing.Size(28, 21)
        Me.ZaehnezahlFormattableLabel.TabIndex = 8
        Me.ZaehnezahlFormattableLabel.TabStop = False
        Me.ZaehnezahlFormattableLabel.Text = "z<sub>p</sub>"
        Me.ZaehnezahlFormattableLabel.ToolTipText = ""
        '
        'TeilkreisDurchmesserTechnischerWert
        '
        Me.TeilkreisDurchmesserTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeilkreisDurchmesserTechnischerWert.AutoSize = True
        Me.TeilkreisDurchmesserTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TeilkreisDurchmesserTechnischerWert.BackColor = System.Drawing.Color.White
        Me.TeilkreisDurchmesserTechnischerWert.Bezeichnung = "d<sub>0</sub>"
        Me.TeilkreisDurchmesserTechnischerWert.BorderHighlighted = False
        Me.TeilkreisDurchmesserTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TeilkreisDurchmesserTechnischerWert.DefaultEinheitenID = Nothing
        Me.TeilkreisDurchmesserTechnischerWert.EinheitenDropDownEnabled = True
        Me.TeilkreisDurchmesserTechnischerWert.EinheitenID = 0
        Me.TeilkreisDurchmesserTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.TeilkreisDurchmesserTechnischerWert.EnableLayoutWhitespace = False
        Me.TeilkreisDurchmesserTechnischerWert.LabelWidth = 25
        Me.TeilkreisDurchmesserTechnischerWert.Location = New System.Drawing.Point(34, 168)
        Me.TeilkreisDurchmesserTechnischerWert.Maximum = Nothing
        Me.TeilkreisDurchmesserTechnischerWert.Minimum = Nothing
        Me.TeilkreisDurchmesserTechnischerWert.Name = "TeilkreisDurchmesserTechnischerWert"
        Me.TeilkreisDurchmesserTechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TeilkreisDurchmesserTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TeilkreisDurchmesserTechnischerWert, Nothing)
        Me.TeilkreisDurchmesserTechnischerWert.Size = New System.Drawing.Size(208, 21)
        Me.TeilkreisDurchmesserTechnischerWert.TabIndex = 7
        '
        'WinkelTechnischerWert
        '
        Me.WinkelTechnischerWert.AllowNegativeValues = True
        Me.WinkelTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WinkelTechnischerWert.AutoSize = True
        Me.WinkelTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.WinkelTechnischerWert.BackColor = System.Drawing.Color.White
        Me.WinkelTechnischerWert.Bezeichnung = "β"
        Me.WinkelTechnischerWert.BorderHighlighted = False
        Me.WinkelTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.WinkelTechnischerWert.DefaultEinheitenID = Nothing
        Me.WinkelTechnischerWert.EinheitenDropDownEnabled = True
        Me.WinkelTechnischerWert.EinheitenID = 0
        Me.WinkelTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.WinkelTechnischerWert.EnableLayoutWhitespace = False
        Me.WinkelTechnischerWert.LabelWidth = 25
        Me.WinkelTechnischerWert.Location = New System.Drawing.Point(34, 139)
        Me.WinkelTechnischerWert.Maximum = Nothing
        Me.WinkelTechnischerWert.Minimum = Nothing
        Me.WinkelTechnischerWert.Name = "WinkelTechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelTechnischerWert, Nothing)
        Me.WinkelTechnischerWert.Size = New System.Drawing.Size(208, 21)
        Me.WinkelTechnischerWert.TabIndex = 9
        '
        'TeilkreisRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(285, 260)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TeilkreisRechner"
        Me.Text = "TeilkreisRechner"
        CType(Me.ModulEinheitRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiametralPitchEinheitRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZaehnezahlRadSpinEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModulRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiametralPitchRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinkelRechnerRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.DiametralPitchTechnischerWertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModulTechnischerWertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ModulFormattableLabel As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents ModulTechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWertTextBox
    Friend WithEvents ModulEinheitRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DiametralPitchFormattableLabel As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents DiametralPitchTechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWertTextBox
    Friend WithEvents DiametralPitchEinheitRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZaehnezahlFormattableLabel As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents ZaehnezahlRadSpinEditor As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents DiametralPitchRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ModulRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents TeilkreisDurchmesserTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents WinkelRechnerRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents WinkelTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
