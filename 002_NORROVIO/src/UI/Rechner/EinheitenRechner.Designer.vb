Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EinheitenRechner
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SchliessenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.ZielgroesseRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.MassRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.MassRadDropDownList = New Telerik.WinControls.UI.RadDropDownList()
        Me.AusgangsgroesseRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AusgangsgroesseEinheitenDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.AusgangsgroesseTechnischerWertTextBox = New NORROVIO.UI.Controls.TechnischerWertTextBox()
        Me.ZielgroesseTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SchliessenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZielgroesseRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MassRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MassRadDropDownList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AusgangsgroesseRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.AusgangsgroesseTechnischerWertTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SchliessenRadButton, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.ZielgroesseRadLabel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.MassRadLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.MassRadDropDownList, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.AusgangsgroesseRadLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ZielgroesseTechnischerWert, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(15, 0, 15, 0)
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(270, 213)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'SchliessenRadButton
        '
        Me.SchliessenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SchliessenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchliessenRadButton.Location = New System.Drawing.Point(57, 165)
        Me.SchliessenRadButton.Name = "SchliessenRadButton"
        Me.SchliessenRadButton.Size = New System.Drawing.Size(155, 27)
        Me.SchliessenRadButton.TabIndex = 8
        Me.SchliessenRadButton.Text = "Schließen"
        '
        'ZielgroesseRadLabel
        '
        Me.ZielgroesseRadLabel.Location = New System.Drawing.Point(18, 97)
        Me.ZielgroesseRadLabel.Name = "ZielgroesseRadLabel"
        Me.ZielgroesseRadLabel.Size = New System.Drawing.Size(53, 18)
        Me.ZielgroesseRadLabel.TabIndex = 6
        Me.ZielgroesseRadLabel.Text = "Zielgröße"
        '
        'MassRadLabel
        '
        Me.MassRadLabel.Location = New System.Drawing.Point(18, 3)
        Me.MassRadLabel.Name = "MassRadLabel"
        Me.MassRadLabel.Size = New System.Drawing.Size(94, 18)
        Me.MassRadLabel.TabIndex = 2
        Me.MassRadLabel.Text = "Einheiten-Gruppe"
        '
        'MassRadDropDownList
        '
        Me.MassRadDropDownList.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MassRadDropDownList.DropDownAnimationEnabled = True
        Me.MassRadDropDownList.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.MassRadDropDownList.Location = New System.Drawing.Point(21, 27)
        Me.MassRadDropDownList.Margin = New System.Windows.Forms.Padding(6, 3, 4, 3)
        Me.MassRadDropDownList.Name = "MassRadDropDownList"
        Me.MassRadDropDownList.Size = New System.Drawing.Size(230, 20)
        Me.MassRadDropDownList.TabIndex = 3
        '
        'AusgangsgroesseRadLabel
        '
        Me.AusgangsgroesseRadLabel.Location = New System.Drawing.Point(18, 53)
        Me.AusgangsgroesseRadLabel.Name = "AusgangsgroesseRadLabel"
        Me.AusgangsgroesseRadLabel.Size = New System.Drawing.Size(84, 18)
        Me.AusgangsgroesseRadLabel.TabIndex = 4
        Me.AusgangsgroesseRadLabel.Text = "Ausgangsgröße"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.AusgangsgroesseTechnischerWertTextBox, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.AusgangsgroesseEinheitenDropDown, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(16, 74)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(238, 20)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'AusgangsgroesseEinheitenDropDown
        '
        Me.AusgangsgroesseEinheitenDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AusgangsgroesseEinheitenDropDown.BackColor = System.Drawing.Color.White
        Me.AusgangsgroesseEinheitenDropDown.Location = New System.Drawing.Point(123, 0)
        Me.AusgangsgroesseEinheitenDropDown.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AusgangsgroesseEinheitenDropDown.MassID = CType(1US, NORROVIO.DriveControl.Einheiten.Maß)
        Me.AusgangsgroesseEinheitenDropDown.Name = "AusgangsgroesseEinheitenDropDown"
        Me.AusgangsgroesseEinheitenDropDown.Size = New System.Drawing.Size(111, 20)
        Me.AusgangsgroesseEinheitenDropDown.TabIndex = 8
        '
        'AusgangsgroesseTechnischerWertTextBox
        '
        Me.AusgangsgroesseTechnischerWertTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AusgangsgroesseTechnischerWertTextBox.CalculatorButtonVisibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.AusgangsgroesseTechnischerWertTextBox.Location = New System.Drawing.Point(5, 0)
        Me.AusgangsgroesseTechnischerWertTextBox.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.AusgangsgroesseTechnischerWertTextBox.Maximum = Nothing
        Me.AusgangsgroesseTechnischerWertTextBox.MaxLength = 20
        Me.AusgangsgroesseTechnischerWertTextBox.Minimum = Nothing
        Me.AusgangsgroesseTechnischerWertTextBox.Name = "AusgangsgroesseTechnischerWertTextBox"
        Me.AusgangsgroesseTechnischerWertTextBox.NullText = "-"
        Me.AusgangsgroesseTechnischerWertTextBox.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.AusgangsgroesseTechnischerWertTextBox.RootElement.UseDefaultDisabledPaint = False
        Me.AusgangsgroesseTechnischerWertTextBox.SelectionStart = 1
        Me.AusgangsgroesseTechnischerWertTextBox.Size = New System.Drawing.Size(111, 20)
        Me.AusgangsgroesseTechnischerWertTextBox.TabIndex = 7
        Me.AusgangsgroesseTechnischerWertTextBox.Text = "0"
        Me.AusgangsgroesseTechnischerWertTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AusgangsgroesseTechnischerWertTextBox.Wert = 0R
        Me.AusgangsgroesseTechnischerWertTextBox.WordWrap = False
        '
        'ZielgroesseTechnischerWert
        '
        Me.ZielgroesseTechnischerWert.AutoSize = True
        Me.ZielgroesseTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ZielgroesseTechnischerWert.BackColor = System.Drawing.Color.White
        Me.ZielgroesseTechnischerWert.Bezeichnung = ""
        Me.ZielgroesseTechnischerWert.BezeichnungAnzeigen = False
        Me.ZielgroesseTechnischerWert.BorderHighlighted = False
        Me.ZielgroesseTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.ZielgroesseTechnischerWert.DefaultEinheitenID = Nothing
        Me.ZielgroesseTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZielgroesseTechnischerWert.EinheitenDropDownEnabled = True
        Me.ZielgroesseTechnischerWert.EinheitenID = 0
        Me.ZielgroesseTechnischerWert.EnableLayoutWhitespace = False
        Me.ZielgroesseTechnischerWert.LabelWidth = 86
        Me.ZielgroesseTechnischerWert.Location = New System.Drawing.Point(18, 121)
        Me.ZielgroesseTechnischerWert.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.ZielgroesseTechnischerWert.MassID = CType(0US, NORROVIO.DriveControl.Einheiten.Maß)
        Me.ZielgroesseTechnischerWert.Maximum = Nothing
        Me.ZielgroesseTechnischerWert.Minimum = Nothing
        Me.ZielgroesseTechnischerWert.Name = "ZielgroesseTechnischerWert"
        Me.ZielgroesseTechnischerWert.ReadOnly = True
        Me.ZielgroesseTechnischerWert.Size = New System.Drawing.Size(237, 20)
        Me.ZielgroesseTechnischerWert.TabIndex = 7
        '
        'EinheitenRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(270, 213)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EinheitenRechner"
        Me.Text = "EinheitenRechner"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.SchliessenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZielgroesseRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MassRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MassRadDropDownList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AusgangsgroesseRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.AusgangsgroesseTechnischerWertTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MassRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MassRadDropDownList As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents AusgangsgroesseRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AusgangsgroesseTechnischerWertTextBox As NORROVIO.UI.Controls.TechnischerWertTextBox
    Friend WithEvents AusgangsgroesseEinheitenDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents ZielgroesseRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZielgroesseTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SchliessenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
