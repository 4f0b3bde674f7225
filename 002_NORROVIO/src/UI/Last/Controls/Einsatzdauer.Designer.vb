Namespace UI.Last.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Einsatzdauer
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
        Me.tB_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.LayoutButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.NZTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.NZRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.FormattableLabel1 = New NORROVIO.UI.Controls.FormattableLabel()
        Me.FormattableLabel2 = New NORROVIO.UI.Controls.FormattableLabel()
        Me.FormattableLabel3 = New NORROVIO.UI.Controls.FormattableLabel()
        Me.EinschaltdauerSpinEditor = New Telerik.WinControls.UI.RadSpinEditor()
        Me.FormattableLabel4 = New NORROVIO.UI.Controls.FormattableLabel()
        Me.KAButton = New Telerik.WinControls.UI.RadButton()
        Me.KATextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NZTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NZRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EinschaltdauerSpinEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KATextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.tB_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutButton, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(206, 113)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'tB_TechnischerWert
        '
        Me.tB_TechnischerWert.AutoSize = True
        Me.tB_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tB_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.tB_TechnischerWert.Bezeichnung = "t<sub>B</sub>"
        Me.tB_TechnischerWert.BezeichnungAnzeigen = True
        Me.tB_TechnischerWert.BorderHighlighted = False
        Me.tB_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.tB_TechnischerWert.ChangeIntern = False
        Me.tB_TechnischerWert.DefaultEinheitenID = New System.Nullable(Of Short)(CType(4, Short))
        Me.tB_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tB_TechnischerWert.EinheitenID = CType(0, Short)
        Me.tB_TechnischerWert.LabelWidth = 37
        Me.tB_TechnischerWert.Location = New System.Drawing.Point(2, 2)
        Me.tB_TechnischerWert.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tB_TechnischerWert.MassID = CType(5, NORROVIO.DriveControl.Einheiten.Maß)
        Me.tB_TechnischerWert.Maximum = Nothing
        Me.tB_TechnischerWert.Minimum = Nothing
        Me.tB_TechnischerWert.Name = "tB_TechnischerWert"
        Me.tB_TechnischerWert.RadioButtonChecked = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.tB_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.tB_TechnischerWert, "NORROVIO_Druck_Betriebsstunden")
        Me.tB_TechnischerWert.Size = New System.Drawing.Size(176, 21)
        Me.tB_TechnischerWert.TabIndex = 0
        Me.tB_TechnischerWert.TechnischerWert = Nothing
        '
        'LayoutButton
        '
        Me.LayoutButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LayoutButton.Location = New System.Drawing.Point(183, 59)
        Me.LayoutButton.Name = "LayoutButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LayoutButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LayoutButton, Nothing)
        Me.LayoutButton.Size = New System.Drawing.Size(20, 20)
        Me.LayoutButton.TabIndex = 9
        Me.LayoutButton.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.NZTextBox, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NZRadioButton, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FormattableLabel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FormattableLabel2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.FormattableLabel3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.EinschaltdauerSpinEditor, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.FormattableLabel4, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.KAButton, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.KATextBox, 2, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 25)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(180, 88)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'NZTextBox
        '
        Me.NZTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NZTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.NZTextBox.Location = New System.Drawing.Point(69, 3)
        Me.NZTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.NZTextBox.Maximum = Nothing
        Me.NZTextBox.MaxLength = 20
        Me.NZTextBox.Minimum = Nothing
        Me.NZTextBox.Name = "NZTextBox"
        Me.NZTextBox.NullText = "-"
        Me.NZTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NZTextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NZTextBox, Nothing)
        Me.NZTextBox.SelectionStart = 3
        Me.NZTextBox.Size = New System.Drawing.Size(50, 20)
        Me.NZTextBox.TabIndex = 9
        Me.NZTextBox.Text = "0,1"
        Me.NZTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NZTextBox.Wert = 0.1R
        Me.NZTextBox.WordWrap = False
        '
        'NZRadioButton
        '
        Me.NZRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NZRadioButton.BackColor = System.Drawing.Color.White
        Me.NZRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.NZRadioButton.Location = New System.Drawing.Point(48, 6)
        Me.NZRadioButton.Name = "NZRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NZRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NZRadioButton, Nothing)
        Me.NZRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.NZRadioButton.TabIndex = 8
        '
        'FormattableLabel1
        '
        Me.FormattableLabel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FormattableLabel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormattableLabel1.BackColor = System.Drawing.Color.White
        Me.FormattableLabel1.LabelWidth = 37
        Me.FormattableLabel1.Location = New System.Drawing.Point(5, 3)
        Me.FormattableLabel1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.FormattableLabel1.MaximumSize = New System.Drawing.Size(37, 0)
        Me.FormattableLabel1.MinimumSize = New System.Drawing.Size(37, 0)
        Me.FormattableLabel1.Name = "FormattableLabel1"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FormattableLabel1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FormattableLabel1, "norrovio_Zyklenanzahl")
        Me.FormattableLabel1.Size = New System.Drawing.Size(37, 21)
        Me.FormattableLabel1.TabIndex = 2
        Me.FormattableLabel1.TabStop = False
        Me.FormattableLabel1.Text = "N<sub>Z</sub>"
        Me.FormattableLabel1.ToolTipText = ""
        '
        'FormattableLabel2
        '
        Me.FormattableLabel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FormattableLabel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormattableLabel2.BackColor = System.Drawing.Color.White
        Me.FormattableLabel2.LabelWidth = 37
        Me.FormattableLabel2.Location = New System.Drawing.Point(5, 32)
        Me.FormattableLabel2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.FormattableLabel2.MaximumSize = New System.Drawing.Size(37, 0)
        Me.FormattableLabel2.MinimumSize = New System.Drawing.Size(37, 0)
        Me.FormattableLabel2.Name = "FormattableLabel2"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FormattableLabel2, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FormattableLabel2, "norrovio_tstlblALN_ED")
        Me.FormattableLabel2.Size = New System.Drawing.Size(37, 21)
        Me.FormattableLabel2.TabIndex = 4
        Me.FormattableLabel2.TabStop = False
        Me.FormattableLabel2.Text = "ED"
        Me.FormattableLabel2.ToolTipText = ""
        '
        'FormattableLabel3
        '
        Me.FormattableLabel3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FormattableLabel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormattableLabel3.BackColor = System.Drawing.Color.White
        Me.FormattableLabel3.LabelWidth = 37
        Me.FormattableLabel3.Location = New System.Drawing.Point(5, 62)
        Me.FormattableLabel3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.FormattableLabel3.MaximumSize = New System.Drawing.Size(37, 0)
        Me.FormattableLabel3.MinimumSize = New System.Drawing.Size(37, 0)
        Me.FormattableLabel3.Name = "FormattableLabel3"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FormattableLabel3, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FormattableLabel3, "norrovio_lblKA")
        Me.FormattableLabel3.Size = New System.Drawing.Size(37, 21)
        Me.FormattableLabel3.TabIndex = 7
        Me.FormattableLabel3.TabStop = False
        Me.FormattableLabel3.Text = "K<sub>A</sub>"
        Me.FormattableLabel3.ToolTipText = ""
        '
        'EinschaltdauerSpinEditor
        '
        Me.EinschaltdauerSpinEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EinschaltdauerSpinEditor.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.EinschaltdauerSpinEditor.Location = New System.Drawing.Point(69, 33)
        Me.EinschaltdauerSpinEditor.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.EinschaltdauerSpinEditor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.EinschaltdauerSpinEditor.Name = "EinschaltdauerSpinEditor"
        Me.EinschaltdauerSpinEditor.NullableValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.EinschaltdauerSpinEditor, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.EinschaltdauerSpinEditor, Nothing)
        Me.EinschaltdauerSpinEditor.Size = New System.Drawing.Size(50, 20)
        Me.EinschaltdauerSpinEditor.TabIndex = 10
        Me.EinschaltdauerSpinEditor.TextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.EinschaltdauerSpinEditor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FormattableLabel4
        '
        Me.FormattableLabel4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FormattableLabel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormattableLabel4.BackColor = System.Drawing.Color.White
        Me.FormattableLabel4.LabelWidth = 21
        Me.FormattableLabel4.Location = New System.Drawing.Point(125, 32)
        Me.FormattableLabel4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.FormattableLabel4.MaximumSize = New System.Drawing.Size(21, 0)
        Me.FormattableLabel4.MinimumSize = New System.Drawing.Size(21, 0)
        Me.FormattableLabel4.Name = "FormattableLabel4"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FormattableLabel4, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FormattableLabel4, Nothing)
        Me.FormattableLabel4.Size = New System.Drawing.Size(21, 21)
        Me.FormattableLabel4.TabIndex = 12
        Me.FormattableLabel4.TabStop = False
        Me.FormattableLabel4.Text = "%"
        Me.FormattableLabel4.ToolTipText = ""
        '
        'KAButton
        '
        Me.KAButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.KAButton.Location = New System.Drawing.Point(125, 63)
        Me.KAButton.Name = "KAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KAButton, Nothing)
        Me.KAButton.Size = New System.Drawing.Size(20, 20)
        Me.KAButton.TabIndex = 13
        Me.KAButton.Text = "..."
        '
        'KATextBox
        '
        Me.KATextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KATextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.KATextBox.Location = New System.Drawing.Point(69, 63)
        Me.KATextBox.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.KATextBox.Maximum = Nothing
        Me.KATextBox.MaxLength = 20
        Me.KATextBox.Minimum = Nothing
        Me.KATextBox.Name = "KATextBox"
        Me.KATextBox.NullText = "-"
        Me.KATextBox.RootElement.UseDefaultDisabledPaint = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KATextBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KATextBox, Nothing)
        Me.KATextBox.SelectionStart = 3
        Me.KATextBox.Size = New System.Drawing.Size(50, 20)
        Me.KATextBox.TabIndex = 11
        Me.KATextBox.Text = "0,1"
        Me.KATextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.KATextBox.Wert = 0.1R
        Me.KATextBox.WordWrap = False
        '
        'Einsatzdauer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Einsatzdauer"
        Me.Size = New System.Drawing.Size(206, 113)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NZTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NZRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EinschaltdauerSpinEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KAButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KATextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents tB_TechnischerWert As NORROVIO.UI.Controls.TechnischerWertMitRadioButton
    Friend WithEvents LayoutButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NZTextBox As NORROVIO.UI.Controls.TechnischerWertTextBox
    Friend WithEvents NZRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents FormattableLabel1 As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents FormattableLabel2 As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents FormattableLabel3 As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents EinschaltdauerSpinEditor As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents KATextBox As NORROVIO.UI.Controls.TechnischerWertTextBox
    Friend WithEvents FormattableLabel4 As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents KAButton As Telerik.WinControls.UI.RadButton

End Class
End Namespace
