Namespace UI.Utilities
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Regelstreckenvergleich
    Inherits NORROVIO.UI.Common.NorrovioForm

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
        Me.Regelstreckenergebnisse1 = New NORROVIO.UI.Controls.Ergebnisse()
        Me.Regelstreckenergebnisse2 = New NORROVIO.UI.Controls.Ergebnisse()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Auslegung1Label = New Telerik.WinControls.UI.RadLabel()
        Me.Auslegung2Label = New Telerik.WinControls.UI.RadLabel()
        Me.Auslegung1DropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.Auslegung2DropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.Auslegung1GetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Auslegung2GetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BorderPanel1 = New Nova.WinForms.TelerikExt.Controls.BorderPanel()
        Me.RegelstreckenergebnisseLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SchliessenButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.Auslegung1Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Auslegung2Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Auslegung1DropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Auslegung2DropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Auslegung1GetriebeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Auslegung2GetriebeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BorderPanel1.SuspendLayout()
        Me.RegelstreckenergebnisseLayoutPanel.SuspendLayout()
        CType(Me.SchliessenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Regelstreckenergebnisse1
        '
        Me.Regelstreckenergebnisse1.AutoSize = True
        Me.Regelstreckenergebnisse1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Regelstreckenergebnisse1.BackColor = System.Drawing.Color.White
        Me.Regelstreckenergebnisse1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Regelstreckenergebnisse1.DrawBorder = False
        Me.Regelstreckenergebnisse1.Expected = Nothing
        Me.Regelstreckenergebnisse1.Location = New System.Drawing.Point(3, 3)
        Me.Regelstreckenergebnisse1.Name = "Regelstreckenergebnisse1"
        Me.Regelstreckenergebnisse1.ShowScrollBar = False
        Me.Regelstreckenergebnisse1.Size = New System.Drawing.Size(195, 524)
        Me.Regelstreckenergebnisse1.TabIndex = 0
        '
        'Regelstreckenergebnisse2
        '
        Me.Regelstreckenergebnisse2.AutoSize = True
        Me.Regelstreckenergebnisse2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Regelstreckenergebnisse2.BackColor = System.Drawing.Color.White
        Me.Regelstreckenergebnisse2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Regelstreckenergebnisse2.DrawBorder = False
        Me.Regelstreckenergebnisse2.Expected = Nothing
        Me.Regelstreckenergebnisse2.Location = New System.Drawing.Point(204, 3)
        Me.Regelstreckenergebnisse2.Name = "Regelstreckenergebnisse2"
        Me.Regelstreckenergebnisse2.Size = New System.Drawing.Size(195, 524)
        Me.Regelstreckenergebnisse2.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Auslegung1Label, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Auslegung2Label, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Auslegung1DropDown, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Auslegung2DropDown, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Auslegung1GetriebeLabel, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Auslegung2GetriebeLabel, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.BorderPanel1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.SchliessenButton, 1, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(404, 686)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Auslegung1Label
        '
        Me.Auslegung1Label.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auslegung1Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Auslegung1Label.Location = New System.Drawing.Point(3, 3)
        Me.Auslegung1Label.Name = "Auslegung1Label"
        Me.Auslegung1Label.Size = New System.Drawing.Size(105, 25)
        Me.Auslegung1Label.TabIndex = 0
        Me.Auslegung1Label.Text = "Auslegung 1"
        '
        'Auslegung2Label
        '
        Me.Auslegung2Label.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auslegung2Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Auslegung2Label.Location = New System.Drawing.Point(205, 3)
        Me.Auslegung2Label.Name = "Auslegung2Label"
        Me.Auslegung2Label.Size = New System.Drawing.Size(105, 25)
        Me.Auslegung2Label.TabIndex = 1
        Me.Auslegung2Label.Text = "Auslegung 2"
        '
        'Auslegung1DropDown
        '
        Me.Auslegung1DropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Auslegung1DropDown.DefaultItemsCountInDropDown = 8
        Me.Auslegung1DropDown.DisplayMember = "Titel"
        Me.Auslegung1DropDown.DropDownAnimationEnabled = True
        Me.Auslegung1DropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.Auslegung1DropDown.Location = New System.Drawing.Point(3, 34)
        Me.Auslegung1DropDown.Name = "Auslegung1DropDown"
        Me.Auslegung1DropDown.Size = New System.Drawing.Size(196, 20)
        Me.Auslegung1DropDown.TabIndex = 2
        Me.Auslegung1DropDown.ValueMember = "GUID"
        '
        'Auslegung2DropDown
        '
        Me.Auslegung2DropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Auslegung2DropDown.DefaultItemsCountInDropDown = 8
        Me.Auslegung2DropDown.DisplayMember = "Titel"
        Me.Auslegung2DropDown.DropDownAnimationEnabled = True
        Me.Auslegung2DropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.Auslegung2DropDown.Location = New System.Drawing.Point(205, 34)
        Me.Auslegung2DropDown.Name = "Auslegung2DropDown"
        Me.Auslegung2DropDown.Size = New System.Drawing.Size(196, 20)
        Me.Auslegung2DropDown.TabIndex = 3
        Me.Auslegung2DropDown.ValueMember = "GUID"
        '
        'Auslegung1GetriebeLabel
        '
        Me.Auslegung1GetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auslegung1GetriebeLabel.Location = New System.Drawing.Point(3, 60)
        Me.Auslegung1GetriebeLabel.Name = "Auslegung1GetriebeLabel"
        Me.Auslegung1GetriebeLabel.Size = New System.Drawing.Size(132, 18)
        Me.Auslegung1GetriebeLabel.TabIndex = 4
        Me.Auslegung1GetriebeLabel.Text = "(kein Getriebe gewählt)"
        '
        'Auslegung2GetriebeLabel
        '
        Me.Auslegung2GetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auslegung2GetriebeLabel.Location = New System.Drawing.Point(205, 60)
        Me.Auslegung2GetriebeLabel.Name = "Auslegung2GetriebeLabel"
        Me.Auslegung2GetriebeLabel.Size = New System.Drawing.Size(132, 18)
        Me.Auslegung2GetriebeLabel.TabIndex = 5
        Me.Auslegung2GetriebeLabel.Text = "(kein Getriebe gewählt)"
        '
        'BorderPanel1
        '
        Me.BorderPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.TableLayoutPanel2.SetColumnSpan(Me.BorderPanel1, 2)
        Me.BorderPanel1.Controls.Add(Me.RegelstreckenergebnisseLayoutPanel)
        Me.BorderPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BorderPanel1.Location = New System.Drawing.Point(0, 81)
        Me.BorderPanel1.Name = "BorderPanel1"
        Me.BorderPanel1.Size = New System.Drawing.Size(404, 532)
        Me.BorderPanel1.TabIndex = 7
        '
        'RegelstreckenergebnisseLayoutPanel
        '
        Me.RegelstreckenergebnisseLayoutPanel.AutoSize = True
        Me.RegelstreckenergebnisseLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RegelstreckenergebnisseLayoutPanel.ColumnCount = 2
        Me.RegelstreckenergebnisseLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.RegelstreckenergebnisseLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.RegelstreckenergebnisseLayoutPanel.Controls.Add(Me.Regelstreckenergebnisse1, 0, 0)
        Me.RegelstreckenergebnisseLayoutPanel.Controls.Add(Me.Regelstreckenergebnisse2, 1, 0)
        Me.RegelstreckenergebnisseLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RegelstreckenergebnisseLayoutPanel.Location = New System.Drawing.Point(1, 1)
        Me.RegelstreckenergebnisseLayoutPanel.Name = "RegelstreckenergebnisseLayoutPanel"
        Me.RegelstreckenergebnisseLayoutPanel.RowCount = 1
        Me.RegelstreckenergebnisseLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RegelstreckenergebnisseLayoutPanel.Size = New System.Drawing.Size(402, 530)
        Me.RegelstreckenergebnisseLayoutPanel.TabIndex = 0
        '
        'SchliessenButton
        '
        Me.SchliessenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SchliessenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchliessenButton.Location = New System.Drawing.Point(271, 633)
        Me.SchliessenButton.Margin = New System.Windows.Forms.Padding(3, 20, 3, 20)
        Me.SchliessenButton.Name = "SchliessenButton"
        Me.SchliessenButton.Size = New System.Drawing.Size(130, 33)
        Me.SchliessenButton.TabIndex = 6
        Me.SchliessenButton.Text = "Schließen"
        '
        'Regelstreckenvergleich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.SchliessenButton
        Me.ClientSize = New System.Drawing.Size(424, 686)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.MinimizeBox = False
        Me.Name = "RegelstreckenVergleichMd"
        Me.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Regelstreckenvergleich"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.Auslegung1Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Auslegung2Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Auslegung1DropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Auslegung2DropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Auslegung1GetriebeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Auslegung2GetriebeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BorderPanel1.ResumeLayout(False)
        Me.BorderPanel1.PerformLayout()
        Me.RegelstreckenergebnisseLayoutPanel.ResumeLayout(False)
        Me.RegelstreckenergebnisseLayoutPanel.PerformLayout()
        CType(Me.SchliessenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Regelstreckenergebnisse1 As NORROVIO.UI.Controls.Ergebnisse
    Friend WithEvents Regelstreckenergebnisse2 As NORROVIO.UI.Controls.Ergebnisse
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Auslegung1Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Auslegung2Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Auslegung1GetriebeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Auslegung2GetriebeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SchliessenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Auslegung1DropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Auslegung2DropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents BorderPanel1 As Nova.WinForms.TelerikExt.Controls.BorderPanel
    Friend WithEvents RegelstreckenergebnisseLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
End Class
End Namespace
