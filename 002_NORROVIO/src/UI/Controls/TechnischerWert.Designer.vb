Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TechnischerWert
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


    'Required by the Control object.
    Private components as ComponentModel.IContainer

    'NOTE: The following procedure is required by the Control object.
    'It can be modified using the Control object.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
		BezeichnungLabel = New NORROVIO.UI.Controls.FormattableLabel()
		LayoutCheckBox = New Telerik.WinControls.UI.RadCheckBox()
		WertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
		EinheitenDropDown = New Telerik.WinControls.UI.RadDropDownList()
		LayoutTextBox = New Global.System.Windows.Forms.TextBox()
		TableLayoutPanel1.SuspendLayout()
		CType(LayoutCheckBox, ComponentModel.ISupportInitialize).BeginInit()
		CType(WertTextBox, ComponentModel.ISupportInitialize).BeginInit()
		CType(EinheitenDropDown, ComponentModel.ISupportInitialize).BeginInit()
		SuspendLayout()
		' 
		' TableLayoutPanel1
		' 
		TableLayoutPanel1.AutoSize = True
		TableLayoutPanel1.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
		TableLayoutPanel1.ColumnCount = 4
		TableLayoutPanel1.ColumnStyles.Add(New Windows.Forms.ColumnStyle())
		TableLayoutPanel1.ColumnStyles.Add(New Windows.Forms.ColumnStyle())
		TableLayoutPanel1.ColumnStyles.Add(New Windows.Forms.ColumnStyle(Windows.Forms.SizeType.Percent, 50F))
		TableLayoutPanel1.ColumnStyles.Add(New Windows.Forms.ColumnStyle(Windows.Forms.SizeType.Percent, 50F))
		TableLayoutPanel1.Controls.Add(BezeichnungLabel, 0, 0)
		TableLayoutPanel1.Controls.Add(LayoutCheckBox, 1, 0)
		TableLayoutPanel1.Controls.Add(WertTextBox, 2, 0)
		TableLayoutPanel1.Controls.Add(EinheitenDropDown, 3, 0)
		TableLayoutPanel1.Controls.Add(LayoutTextBox, 2, 1)
		TableLayoutPanel1.Dock = Windows.Forms.DockStyle.Fill
		TableLayoutPanel1.Location = New Drawing.Point(0, 0)
		TableLayoutPanel1.Margin = New Windows.Forms.Padding(0)
		TableLayoutPanel1.Name = "TableLayoutPanel1"
		TableLayoutPanel1.RowCount = 2
		TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle())
		TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle())
		TableLayoutPanel1.Size = New Drawing.Size(204, 41)
		TableLayoutPanel1.TabIndex = 0
		' 
		' BezeichnungLabel
		' 
		BezeichnungLabel.Anchor = Windows.Forms.AnchorStyles.Left
		BezeichnungLabel.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
		BezeichnungLabel.BackColor = Drawing.Color.White
		BezeichnungLabel.Location = New Drawing.Point(3, 0)
		BezeichnungLabel.Margin = New Windows.Forms.Padding(3, 0, 3, 0)
		BezeichnungLabel.Name = "BezeichnungLabel"
		BezeichnungLabel.Size = New Drawing.Size(37, 21)
		BezeichnungLabel.TabIndex = 0
		BezeichnungLabel.TabStop = False
		BezeichnungLabel.Text = "Bez. <sub>d</sub><sup>u</sup>"
		BezeichnungLabel.ToolTipText = ""
		' 
		' LayoutCheckBox
		' 
		LayoutCheckBox.Anchor = Windows.Forms.AnchorStyles.None
		LayoutCheckBox.Location = New Drawing.Point(46, 3)
		LayoutCheckBox.Margin = New Windows.Forms.Padding(3, 0, 3, 0)
		LayoutCheckBox.Name = "LayoutCheckBox"
		LayoutCheckBox.Size = New Drawing.Size(15, 15)
		LayoutCheckBox.TabIndex = 1
		LayoutCheckBox.TabStop = False
		' 
		' WertTextBox
		' 
		WertTextBox.Anchor = Windows.Forms.AnchorStyles.Left Or Windows.Forms.AnchorStyles.Right
		WertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
		WertTextBox.Location = New Drawing.Point(67, 0)
		WertTextBox.Margin = New Windows.Forms.Padding(3, 0, 3, 0)
		WertTextBox.Maximum = Nothing
		WertTextBox.MaxLength = 20
		WertTextBox.Minimum = Nothing
		WertTextBox.Name = "WertTextBox"
		WertTextBox.NullText = "-"
		WertTextBox.RootElement.MinSize = New Drawing.Size(0, 20)
		WertTextBox.RootElement.UseDefaultDisabledPaint = False
		WertTextBox.SelectionStart = 3
		WertTextBox.Size = New Drawing.Size(64, 20)
		WertTextBox.TabIndex = 2
		WertTextBox.Text = "0,1"
		WertTextBox.TextAlign = HorizontalAlignment.Right
		WertTextBox.Wert = 0.1
		WertTextBox.WordWrap = False
		' 
		' EinheitenDropDown
		' 
		EinheitenDropDown.Anchor = Windows.Forms.AnchorStyles.Left Or Windows.Forms.AnchorStyles.Right
		EinheitenDropDown.DisplayMember = "Einheit"
		EinheitenDropDown.DropDownAnimationEnabled = True
		EinheitenDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
		EinheitenDropDown.Location = New Drawing.Point(137, 0)
		EinheitenDropDown.Margin = New Windows.Forms.Padding(3, 0, 3, 0)
		EinheitenDropDown.Name = "EinheitenDropDown"
		EinheitenDropDown.Size = New Drawing.Size(64, 20)
		EinheitenDropDown.TabIndex = 3
		EinheitenDropDown.ValueMember = "EinheitenID"
		' 
		' LayoutTextBox
		' 
		LayoutTextBox.Anchor = Windows.Forms.AnchorStyles.Left Or Windows.Forms.AnchorStyles.Right
		LayoutTextBox.Location = New Drawing.Point(64, 21)
		LayoutTextBox.Margin = New Windows.Forms.Padding(0)
		LayoutTextBox.Name = "LayoutTextBox"
		LayoutTextBox.Size = New Drawing.Size(70, 20)
		LayoutTextBox.TabIndex = 4
		LayoutTextBox.TabStop = False
		' 
		' TechnischerWert
		' 
		AutoScaleDimensions = New Drawing.SizeF(6F, 13F)
		AutoScaleMode = Windows.Forms.AutoScaleMode.Font
		AutoSize = True
		AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
		Controls.Add(TableLayoutPanel1)
		Name = "TechnischerWert"
		Size = New Drawing.Size(204, 41)
		TableLayoutPanel1.ResumeLayout(False)
		TableLayoutPanel1.PerformLayout()
		CType(LayoutCheckBox, ComponentModel.ISupportInitialize).EndInit()
		CType(WertTextBox, ComponentModel.ISupportInitialize).EndInit()
		CType(EinheitenDropDown, ComponentModel.ISupportInitialize).EndInit()
		ResumeLayout(False)
		PerformLayout()
	End Sub
	Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
	Friend WithEvents BezeichnungLabel As FormattableLabel
    Friend WithEvents WertTextBox As TechnischerWertTextBox
    Friend WithEvents EinheitenDropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents LayoutTextBox As Windows.Forms.TextBox
	Friend WithEvents LayoutCheckBox As Telerik.WinControls.UI.RadCheckBox

End Class
End Namespace
