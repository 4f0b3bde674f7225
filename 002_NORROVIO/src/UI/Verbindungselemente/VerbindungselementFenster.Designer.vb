Namespace UI.Verbindungselemente
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class VerbindungselementFenster
    Inherits Common.NorrovioForm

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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ControlGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Wellenkupplung = New NORROVIO.UI.Verbindungselemente.Controls.Wellenkupplung()
        Me.Stirnradstufe = New NORROVIO.UI.Verbindungselemente.Controls.Stirnradstufe()
        Me.Riemenstufe = New NORROVIO.UI.Verbindungselemente.Controls.Riemenstufe()
        Me.DurchgehendeWelle = New NORROVIO.UI.Verbindungselemente.Controls.DurchgehendeWelle()
        Me.VerbindungselementeDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BildPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ControlGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ControlGroupBox.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.VerbindungselementeDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.BildPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ControlGroupBox, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.VerbindungselementeDropDown, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(302, 523)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ControlGroupBox
        '
        Me.ControlGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.ControlGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ControlGroupBox.Controls.Add(Me.TableLayoutPanel4)
        Me.ControlGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.ControlGroupBox.HeaderText = ""
        Me.ControlGroupBox.Location = New System.Drawing.Point(8, 115)
        Me.ControlGroupBox.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.ControlGroupBox.Name = "ControlGroupBox"
        Me.ControlGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.ControlGroupBox.Size = New System.Drawing.Size(286, 345)
        Me.ControlGroupBox.TabIndex = 3
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Wellenkupplung, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Stirnradstufe, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Riemenstufe, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.DurchgehendeWelle, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(282, 726)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Wellenkupplung
        '
        Me.Wellenkupplung.AutoSize = True
        Me.Wellenkupplung.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Wellenkupplung.BackColor = System.Drawing.Color.White
        Me.Wellenkupplung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wellenkupplung.Location = New System.Drawing.Point(3, 642)
        Me.Wellenkupplung.MassenTraegheitGesamtsystem = Nothing
        Me.Wellenkupplung.Name = "Wellenkupplung"
        Me.Wellenkupplung.Size = New System.Drawing.Size(276, 81)
        Me.Wellenkupplung.TabIndex = 4
        '
        'Stirnradstufe
        '
        Me.Stirnradstufe.AutoSize = True
        Me.Stirnradstufe.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Stirnradstufe.BackColor = System.Drawing.Color.White
        Me.Stirnradstufe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Stirnradstufe.EinbauOrt = NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementEinbauOrt.NichtEingebaut
        Me.Stirnradstufe.Getriebe = Nothing
        Me.Stirnradstufe.Location = New System.Drawing.Point(3, 366)
        Me.Stirnradstufe.MassenTraegheitGesamtsystemJM3 = Nothing
        Me.Stirnradstufe.MassenTraegheitGesamtsystemJM4 = Nothing
        Me.Stirnradstufe.Name = "Stirnradstufe"
        Me.Stirnradstufe.Size = New System.Drawing.Size(276, 270)
        Me.Stirnradstufe.TabIndex = 3
        '
        'Riemenstufe
        '
        Me.Riemenstufe.AutoSize = True
        Me.Riemenstufe.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Riemenstufe.BackColor = System.Drawing.Color.White
        Me.Riemenstufe.ChangeIntern = False
        Me.Riemenstufe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Riemenstufe.EinbauOrt = NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementEinbauOrt.NichtEingebaut
        Me.Riemenstufe.FVMode = True
        Me.Riemenstufe.Getriebe = Nothing
        Me.Riemenstufe.Location = New System.Drawing.Point(3, 63)
        Me.Riemenstufe.MassenTraegheitGesamtsystemJM3 = Nothing
        Me.Riemenstufe.MassenTraegheitGesamtsystemJM4 = Nothing
        Me.Riemenstufe.Name = "Riemenstufe"
        Me.Riemenstufe.Size = New System.Drawing.Size(276, 297)
        Me.Riemenstufe.TabIndex = 2
        '
        'DurchgehendeWelle
        '
        Me.DurchgehendeWelle.AutoSize = True
        Me.DurchgehendeWelle.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DurchgehendeWelle.BackColor = System.Drawing.Color.White
        Me.DurchgehendeWelle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DurchgehendeWelle.Location = New System.Drawing.Point(3, 3)
        Me.DurchgehendeWelle.MassenTraegheitGesamtsystem = Nothing
        Me.DurchgehendeWelle.Name = "DurchgehendeWelle"
        Me.DurchgehendeWelle.Size = New System.Drawing.Size(276, 54)
        Me.DurchgehendeWelle.TabIndex = 1
        '
        'VerbindungselementeDropDown
        '
        Me.VerbindungselementeDropDown.DisplayMember = "Bezeichnung"
        Me.VerbindungselementeDropDown.DropDownAnimationEnabled = True
        Me.VerbindungselementeDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.VerbindungselementeDropDown.Location = New System.Drawing.Point(8, 84)
        Me.VerbindungselementeDropDown.Margin = New System.Windows.Forms.Padding(8)
        Me.VerbindungselementeDropDown.Name = "VerbindungselementeDropDown"
        Me.VerbindungselementeDropDown.Size = New System.Drawing.Size(158, 20)
        Me.VerbindungselementeDropDown.TabIndex = 2
        Me.VerbindungselementeDropDown.ValueMember = "Typ"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TitelLabel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BildPictureBox, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(302, 76)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TitelLabel
        '
        Me.TitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitelLabel.AutoSize = True
        Me.TitelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TitelLabel.Location = New System.Drawing.Point(79, 19)
        Me.TitelLabel.MaximumSize = New System.Drawing.Size(185, 0)
        Me.TitelLabel.Name = "TitelLabel"
        Me.TitelLabel.Size = New System.Drawing.Size(185, 38)
        Me.TitelLabel.TabIndex = 2
        Me.TitelLabel.Text = "Verbindung zwischen Getriebe und Applikation"
        '
        'BildPictureBox
        '
        Me.BildPictureBox.DefaultImage = Nothing
        Me.BildPictureBox.DefaultSvgImageXml = ""
        Me.BildPictureBox.DefaultText = Nothing
        Me.BildPictureBox.Location = New System.Drawing.Point(8, 8)
        Me.BildPictureBox.Margin = New System.Windows.Forms.Padding(8)
        Me.BildPictureBox.Name = "BildPictureBox"
        Me.BildPictureBox.Size = New System.Drawing.Size(60, 60)
        Me.BildPictureBox.TabIndex = 1
        Me.BildPictureBox.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.AbbrechenButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ÜbernehmenButton, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 466)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Padding = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(296, 54)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(164, 13)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(116, 28)
        Me.AbbrechenButton.TabIndex = 6
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ÜbernehmenButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(16, 13)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(116, 28)
        Me.ÜbernehmenButton.TabIndex = 5
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'VerbindungselementFenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(302, 523)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(291, 522)
        Me.Name = "VerbindungselementFenster"
        Me.Text = "Form1"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.ControlGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ControlGroupBox.ResumeLayout(False)
        Me.ControlGroupBox.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.VerbindungselementeDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.BildPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BildPictureBox As Common.NorrovioPictureBox
    Friend WithEvents TitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents VerbindungselementeDropDown As Telerik.WinControls.UI.RadDropDownList
    Protected WithEvents ControlGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DurchgehendeWelle As Controls.DurchgehendeWelle
    Friend WithEvents Riemenstufe As Controls.Riemenstufe
    Friend WithEvents Stirnradstufe As Controls.Stirnradstufe
    Friend WithEvents Wellenkupplung As Controls.Wellenkupplung
End Class
End Namespace
