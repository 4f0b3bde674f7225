Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinkelRechner
    Inherits UI.Common.NorrovioForm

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
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.WinkelTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SchraegverzahnungGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.RechtssteigendRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.LinkssteigendRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.DefaultRadButton = New Telerik.WinControls.UI.RadButton()
        Me.Grad_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.GradRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Winkelminuten_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.WinkelminutenRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Winkelsekunden_TechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.WinkelsekundenRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SchraegverzahnungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(Me.SchraegverzahnungGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SchraegverzahnungGroupBox.SuspendLayout()
        CType(Me.RechtssteigendRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkssteigendRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grad_TechnischerWertTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GradRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Winkelminuten_TechnischerWertTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinkelminutenRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Winkelsekunden_TechnischerWertTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinkelsekundenRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WinkelTechnischerWert
        '
        Me.WinkelTechnischerWert.AllowNegativeValues = True
        Me.WinkelTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WinkelTechnischerWert.AutoSize = True
        Me.WinkelTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.WinkelTechnischerWert.BackColor = System.Drawing.Color.White
        Me.WinkelTechnischerWert.Bezeichnung = "Winkel"
        Me.WinkelTechnischerWert.BorderHighlighted = False
        Me.WinkelTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.WinkelTechnischerWert.DefaultEinheitenID = Nothing
        Me.WinkelTechnischerWert.EinheitenDropDownEnabled = True
        Me.WinkelTechnischerWert.EinheitenID = New Integer?(0)
        Me.WinkelTechnischerWert.LabelWidth = 46
        Me.WinkelTechnischerWert.Location = New System.Drawing.Point(8, 13)
        Me.WinkelTechnischerWert.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.WinkelTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.WinkelTechnischerWert.Maximum = New Double?(45.0R)
        Me.WinkelTechnischerWert.Minimum = New Double?(-45.0R)
        Me.WinkelTechnischerWert.Name = "WinkelTechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelTechnischerWert, Nothing)
        Me.WinkelTechnischerWert.Size = New System.Drawing.Size(279, 21)
        Me.WinkelTechnischerWert.TabIndex = 0
        '
        'SchraegverzahnungGroupBox
        '
        Me.SchraegverzahnungGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.SchraegverzahnungGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchraegverzahnungGroupBox.Controls.Add(Me.RechtssteigendRadioButton)
        Me.SchraegverzahnungGroupBox.Controls.Add(Me.LinkssteigendRadioButton)
        Me.SchraegverzahnungGroupBox.HeaderText = ""
        Me.SchraegverzahnungGroupBox.HeaderTextAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.SchraegverzahnungGroupBox.Location = New System.Drawing.Point(8, 58)
        Me.SchraegverzahnungGroupBox.Name = "SchraegverzahnungGroupBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SchraegverzahnungGroupBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SchraegverzahnungGroupBox, Nothing)
        Me.SchraegverzahnungGroupBox.Size = New System.Drawing.Size(279, 52)
        Me.SchraegverzahnungGroupBox.TabIndex = 43
        '
        'RechtssteigendRadioButton
        '
        Me.RechtssteigendRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RechtssteigendRadioButton.Location = New System.Drawing.Point(5, 28)
        Me.RechtssteigendRadioButton.Name = "RechtssteigendRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RechtssteigendRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RechtssteigendRadioButton, Nothing)
        Me.RechtssteigendRadioButton.Size = New System.Drawing.Size(94, 16)
        Me.RechtssteigendRadioButton.TabIndex = 1
        Me.RechtssteigendRadioButton.TabStop = False
        Me.RechtssteigendRadioButton.Text = "rechtssteigend"
        '
        'LinkssteigendRadioButton
        '
        Me.LinkssteigendRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LinkssteigendRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkssteigendRadioButton.Location = New System.Drawing.Point(5, 6)
        Me.LinkssteigendRadioButton.Name = "LinkssteigendRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LinkssteigendRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LinkssteigendRadioButton, Nothing)
        Me.LinkssteigendRadioButton.Size = New System.Drawing.Size(86, 16)
        Me.LinkssteigendRadioButton.TabIndex = 0
        Me.LinkssteigendRadioButton.Text = "linkssteigend"
        Me.LinkssteigendRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'DefaultRadButton
        '
        Me.DefaultRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DefaultRadButton.Location = New System.Drawing.Point(3, 3)
        Me.DefaultRadButton.Name = "DefaultRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DefaultRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DefaultRadButton, Nothing)
        Me.DefaultRadButton.Size = New System.Drawing.Size(72, 24)
        Me.DefaultRadButton.TabIndex = 0
        Me.DefaultRadButton.Text = "19° 31' 42"""
        '
        'Grad_TechnischerWertTextBox
        '
        Me.Grad_TechnischerWertTextBox.AllowNegativeValues = True
        Me.Grad_TechnischerWertTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Grad_TechnischerWertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Hidden
        Me.Grad_TechnischerWertTextBox.Location = New System.Drawing.Point(113, 5)
        Me.Grad_TechnischerWertTextBox.Maximum = New Double?(45.0R)
        Me.Grad_TechnischerWertTextBox.MaxLength = 20
        Me.Grad_TechnischerWertTextBox.Minimum = New Double?(-45.0R)
        Me.Grad_TechnischerWertTextBox.Name = "Grad_TechnischerWertTextBox"
        Me.Grad_TechnischerWertTextBox.NullText = "-"
        Me.Grad_TechnischerWertTextBox.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.Grad_TechnischerWertTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Grad_TechnischerWertTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Grad_TechnischerWertTextBox, Nothing)
        Me.Grad_TechnischerWertTextBox.SelectionStart = 1
        Me.Grad_TechnischerWertTextBox.Size = New System.Drawing.Size(32, 20)
        Me.Grad_TechnischerWertTextBox.TabIndex = 1
        Me.Grad_TechnischerWertTextBox.Text = "0"
        Me.Grad_TechnischerWertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Grad_TechnischerWertTextBox.Wert = 0.0R
        '
        'GradRadLabel
        '
        Me.GradRadLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GradRadLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradRadLabel.Location = New System.Drawing.Point(151, 3)
        Me.GradRadLabel.Name = "GradRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GradRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GradRadLabel, Nothing)
        Me.GradRadLabel.Size = New System.Drawing.Size(14, 25)
        Me.GradRadLabel.TabIndex = 4
        Me.GradRadLabel.Text = "°"
        Me.GradRadLabel.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'Winkelminuten_TechnischerWertTextBox
        '
        Me.Winkelminuten_TechnischerWertTextBox.AllowNegativeValues = True
        Me.Winkelminuten_TechnischerWertTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Winkelminuten_TechnischerWertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Hidden
        Me.Winkelminuten_TechnischerWertTextBox.Location = New System.Drawing.Point(171, 5)
        Me.Winkelminuten_TechnischerWertTextBox.Maximum = CType(Nothing, Double?)
        Me.Winkelminuten_TechnischerWertTextBox.MaxLength = 20
        Me.Winkelminuten_TechnischerWertTextBox.Minimum = New Double?(0.0R)
        Me.Winkelminuten_TechnischerWertTextBox.Name = "Winkelminuten_TechnischerWertTextBox"
        Me.Winkelminuten_TechnischerWertTextBox.NullText = "-"
        Me.Winkelminuten_TechnischerWertTextBox.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.Winkelminuten_TechnischerWertTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Winkelminuten_TechnischerWertTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Winkelminuten_TechnischerWertTextBox, Nothing)
        Me.Winkelminuten_TechnischerWertTextBox.SelectionStart = 1
        Me.Winkelminuten_TechnischerWertTextBox.Size = New System.Drawing.Size(32, 20)
        Me.Winkelminuten_TechnischerWertTextBox.TabIndex = 2
        Me.Winkelminuten_TechnischerWertTextBox.Text = "0"
        Me.Winkelminuten_TechnischerWertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Winkelminuten_TechnischerWertTextBox.Wert = 0.0R
        '
        'WinkelminutenRadLabel
        '
        Me.WinkelminutenRadLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WinkelminutenRadLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinkelminutenRadLabel.Location = New System.Drawing.Point(209, 3)
        Me.WinkelminutenRadLabel.Name = "WinkelminutenRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelminutenRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelminutenRadLabel, Nothing)
        Me.WinkelminutenRadLabel.Size = New System.Drawing.Size(13, 25)
        Me.WinkelminutenRadLabel.TabIndex = 6
        Me.WinkelminutenRadLabel.Text = "'"
        Me.WinkelminutenRadLabel.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'Winkelsekunden_TechnischerWertTextBox
        '
        Me.Winkelsekunden_TechnischerWertTextBox.AllowNegativeValues = True
        Me.Winkelsekunden_TechnischerWertTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Winkelsekunden_TechnischerWertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.Winkelsekunden_TechnischerWertTextBox.Location = New System.Drawing.Point(228, 5)
        Me.Winkelsekunden_TechnischerWertTextBox.Maximum = CType(Nothing, Double?)
        Me.Winkelsekunden_TechnischerWertTextBox.MaxLength = 20
        Me.Winkelsekunden_TechnischerWertTextBox.Minimum = New Double?(0.0R)
        Me.Winkelsekunden_TechnischerWertTextBox.Name = "Winkelsekunden_TechnischerWertTextBox"
        Me.Winkelsekunden_TechnischerWertTextBox.NullText = "-"
        Me.Winkelsekunden_TechnischerWertTextBox.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.Winkelsekunden_TechnischerWertTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Winkelsekunden_TechnischerWertTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Winkelsekunden_TechnischerWertTextBox, Nothing)
        Me.Winkelsekunden_TechnischerWertTextBox.SelectionStart = 1
        Me.Winkelsekunden_TechnischerWertTextBox.Size = New System.Drawing.Size(32, 20)
        Me.Winkelsekunden_TechnischerWertTextBox.TabIndex = 3
        Me.Winkelsekunden_TechnischerWertTextBox.Text = "0"
        Me.Winkelsekunden_TechnischerWertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Winkelsekunden_TechnischerWertTextBox.Wert = 0.0R
        '
        'WinkelsekundenRadLabel
        '
        Me.WinkelsekundenRadLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WinkelsekundenRadLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinkelsekundenRadLabel.Location = New System.Drawing.Point(266, 3)
        Me.WinkelsekundenRadLabel.Name = "WinkelsekundenRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelsekundenRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelsekundenRadLabel, Nothing)
        Me.WinkelsekundenRadLabel.Size = New System.Drawing.Size(16, 25)
        Me.WinkelsekundenRadLabel.TabIndex = 8
        Me.WinkelsekundenRadLabel.Text = """"
        Me.WinkelsekundenRadLabel.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'UebernehmenRadButton
        '
        Me.UebernehmenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UebernehmenRadButton.Location = New System.Drawing.Point(14, 16)
        Me.UebernehmenRadButton.Name = "UebernehmenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenRadButton, Nothing)
        Me.UebernehmenRadButton.Size = New System.Drawing.Size(110, 32)
        Me.UebernehmenRadButton.TabIndex = 0
        Me.UebernehmenRadButton.Text = "Übernehmen"
        '
        'AbbrechenRadButton
        '
        Me.AbbrechenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenRadButton.Location = New System.Drawing.Point(154, 16)
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenRadButton, Nothing)
        Me.AbbrechenRadButton.Size = New System.Drawing.Size(110, 32)
        Me.AbbrechenRadButton.TabIndex = 1
        Me.AbbrechenRadButton.Text = "Abbrechen"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SchraegverzahnungGroupBox, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SchraegverzahnungLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.WinkelTechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(295, 219)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'SchraegverzahnungLabel
        '
        Me.SchraegverzahnungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SchraegverzahnungLabel.AutoSize = True
        Me.SchraegverzahnungLabel.Location = New System.Drawing.Point(8, 42)
        Me.SchraegverzahnungLabel.Name = "SchraegverzahnungLabel"
        Me.SchraegverzahnungLabel.Size = New System.Drawing.Size(103, 13)
        Me.SchraegverzahnungLabel.TabIndex = 42
        Me.SchraegverzahnungLabel.Text = "Schrägverzahnung"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.WinkelsekundenRadLabel, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Winkelsekunden_TechnischerWertTextBox, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.WinkelminutenRadLabel, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Winkelminuten_TechnischerWertTextBox, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GradRadLabel, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Grad_TechnischerWertTextBox, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DefaultRadButton, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 113)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(285, 31)
        Me.TableLayoutPanel2.TabIndex = 44
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.AbbrechenRadButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.UebernehmenRadButton, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 147)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(279, 64)
        Me.TableLayoutPanel3.TabIndex = 45
        '
        'WinkelRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(295, 219)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WinkelRechner"
        Me.Text = "WinkelRechner"
        CType(Me.SchraegverzahnungGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SchraegverzahnungGroupBox.ResumeLayout(False)
        Me.SchraegverzahnungGroupBox.PerformLayout()
        CType(Me.RechtssteigendRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkssteigendRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grad_TechnischerWertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GradRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Winkelminuten_TechnischerWertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinkelminutenRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Winkelsekunden_TechnischerWertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinkelsekundenRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents WinkelTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents SchraegverzahnungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SchraegverzahnungGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RechtssteigendRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents LinkssteigendRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DefaultRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Grad_TechnischerWertTextBox As UI.Controls.TechnischerWertTextBox
    Friend WithEvents GradRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Winkelminuten_TechnischerWertTextBox As UI.Controls.TechnischerWertTextBox
    Friend WithEvents WinkelminutenRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Winkelsekunden_TechnischerWertTextBox As UI.Controls.TechnischerWertTextBox
    Friend WithEvents WinkelsekundenRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
