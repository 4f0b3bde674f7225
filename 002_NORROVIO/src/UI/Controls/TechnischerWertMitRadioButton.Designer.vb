Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TechnischerWertMitRadioButton
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements Nova.UI.Extender.ChangeMonitor.IChangeMonitorControl
    Implements IScreenTipSupportControl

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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BezeichnungLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.TechnischerWertRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.WertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.EinheitenDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.LayoutTextBox = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TechnischerWertRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WertTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EinheitenDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BezeichnungLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TechnischerWertRadRadioButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.WertTextBox, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.EinheitenDropDown, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutTextBox, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(176, 41)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BezeichnungLabel
        '
        Me.BezeichnungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BezeichnungLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BezeichnungLabel.BackColor = System.Drawing.Color.White
        Me.BezeichnungLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BezeichnungLabel.LabelWidth = 37
        Me.BezeichnungLabel.Location = New System.Drawing.Point(3, 0)
        Me.BezeichnungLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BezeichnungLabel.MaximumSize = New System.Drawing.Size(37, 0)
        Me.BezeichnungLabel.MinimumSize = New System.Drawing.Size(25, 0)
        Me.BezeichnungLabel.Name = "BezeichnungLabel"
        Me.BezeichnungLabel.Size = New System.Drawing.Size(37, 21)
        Me.BezeichnungLabel.TabIndex = 0
        Me.BezeichnungLabel.TabStop = False
        Me.BezeichnungLabel.Text = "Bez. <sub>d</sub><sup>u</sup>"
        Me.BezeichnungLabel.ToolTipText = ""
        '
        'TechnischerWertRadRadioButton
        '
        Me.TechnischerWertRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TechnischerWertRadRadioButton.Location = New System.Drawing.Point(46, 3)
        Me.TechnischerWertRadRadioButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TechnischerWertRadRadioButton.Name = "TechnischerWertRadRadioButton"
        Me.TechnischerWertRadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.TechnischerWertRadRadioButton.TabIndex = 1
        '
        'WertTextBox
        '
        Me.WertTextBox.AllowZero = False
        Me.WertTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.WertTextBox.Location = New System.Drawing.Point(67, 0)
        Me.WertTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.WertTextBox.Maximum = Nothing
        Me.WertTextBox.MaxLength = 20
        Me.WertTextBox.Minimum = Nothing
        Me.WertTextBox.Name = "WertTextBox"
        Me.WertTextBox.NullText = "-"
        Me.WertTextBox.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.WertTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.WertTextBox.SelectionStart = 3
        Me.WertTextBox.Size = New System.Drawing.Size(50, 20)
        Me.WertTextBox.TabIndex = 2
        Me.WertTextBox.Text = "0,1"
        Me.WertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.WertTextBox.Wert = 0.1R
        Me.WertTextBox.WordWrap = False
        '
        'EinheitenDropDown
        '
        Me.EinheitenDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EinheitenDropDown.DefaultItemsCountInDropDown = 8
        Me.EinheitenDropDown.DisplayMember = "Einheit"
        Me.EinheitenDropDown.DropDownAnimationEnabled = True
        Me.EinheitenDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.EinheitenDropDown.Location = New System.Drawing.Point(123, 0)
        Me.EinheitenDropDown.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.EinheitenDropDown.Name = "EinheitenDropDown"
        Me.EinheitenDropDown.Size = New System.Drawing.Size(50, 20)
        Me.EinheitenDropDown.TabIndex = 3
        Me.EinheitenDropDown.ValueMember = "EinheitenID"
        '
        'LayoutTextBox
        '
        Me.LayoutTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LayoutTextBox.Location = New System.Drawing.Point(64, 21)
        Me.LayoutTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutTextBox.Name = "LayoutTextBox"
        Me.LayoutTextBox.Size = New System.Drawing.Size(56, 20)
        Me.LayoutTextBox.TabIndex = 4
        '
        'TechnischerWertMitRadioButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "TechnischerWertMitRadioButton"
        Me.Size = New System.Drawing.Size(176, 41)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.TechnischerWertRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EinheitenDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents WertTextBox As TechnischerWertTextBox
    Protected WithEvents EinheitenDropDown As Telerik.WinControls.UI.RadDropDownList
    Protected WithEvents BezeichnungLabel As FormattableLabel
    Friend WithEvents TechnischerWertRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents LayoutTextBox As TextBox
End Class
End Namespace
