Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TechnischerWertMitCheckBox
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BezeichnungLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.CheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.WertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.EinheitenDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.LayoutTextBox = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.CheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.WertTextBox, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.EinheitenDropDown, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutTextBox, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(264, 41)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BezeichnungLabel
        '
        Me.BezeichnungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BezeichnungLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BezeichnungLabel.BackColor = System.Drawing.Color.White
        Me.BezeichnungLabel.Location = New System.Drawing.Point(3, 0)
        Me.BezeichnungLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BezeichnungLabel.MinimumSize = New System.Drawing.Size(25, 0)
        Me.BezeichnungLabel.Name = "BezeichnungLabel"
        Me.BezeichnungLabel.Size = New System.Drawing.Size(37, 21)
        Me.BezeichnungLabel.TabIndex = 0
        Me.BezeichnungLabel.TabStop = False
        Me.BezeichnungLabel.Text = "Bez. <sub>d</sub><sup>u</sup>"
        Me.BezeichnungLabel.ToolTipText = ""
        '
        'CheckBox
        '
        Me.CheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox.Location = New System.Drawing.Point(46, 3)
        Me.CheckBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.CheckBox.Name = "CheckBox"
        Me.CheckBox.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox.TabIndex = 1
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
        Me.WertTextBox.Size = New System.Drawing.Size(94, 20)
        Me.WertTextBox.TabIndex = 2
        Me.WertTextBox.Text = "0,1"
        Me.WertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.WertTextBox.Wert = 0.1
        Me.WertTextBox.WordWrap = False
        '
        'EinheitenDropDown
        '
        Me.EinheitenDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EinheitenDropDown.DefaultItemsCountInDropDown = 8
        Me.EinheitenDropDown.DisplayMember = "Einheit"
        Me.EinheitenDropDown.DropDownAnimationEnabled = True
        Me.EinheitenDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.EinheitenDropDown.Location = New System.Drawing.Point(167, 0)
        Me.EinheitenDropDown.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.EinheitenDropDown.Name = "EinheitenDropDown"
        Me.EinheitenDropDown.Size = New System.Drawing.Size(94, 20)
        Me.EinheitenDropDown.TabIndex = 3
        Me.EinheitenDropDown.ValueMember = "EinheitenID"
        '
        'LayoutTextBox
        '
        Me.LayoutTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LayoutTextBox.Location = New System.Drawing.Point(64, 21)
        Me.LayoutTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutTextBox.Name = "LayoutTextBox"
        Me.LayoutTextBox.Size = New System.Drawing.Size(100, 20)
        Me.LayoutTextBox.TabIndex = 4
        Me.LayoutTextBox.TabStop = False
        '
        'TechnischerWertMitCheckBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "TechnischerWertMitCheckBox"
        Me.Size = New System.Drawing.Size(264, 41)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.CheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EinheitenDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents EinheitenDropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents CheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents BezeichnungLabel As NORROVIO.UI.Controls.FormattableLabel
    Friend WithEvents WertTextBox As TechnischerWertTextBox
    Friend WithEvents LayoutTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
