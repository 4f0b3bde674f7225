Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BestellAnfrageForm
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
        Me.lblBemerkungen = New Telerik.WinControls.UI.RadLabel()
        Me.lblBestellbezeichnung = New Telerik.WinControls.UI.RadLabel()
        Me.lblHinweis = New Telerik.WinControls.UI.RadLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NORROVIOLogoPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.OkRadButton = New Telerik.WinControls.UI.RadButton()
        Me.txtBemerkungen = New Telerik.WinControls.UI.RadTextBox()
        Me.StaffelmengeGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.lblPos1Ueberschrift = New Telerik.WinControls.UI.RadLabel()
        Me.lblPos1 = New Telerik.WinControls.UI.RadLabel()
        Me.lblPos2Ueberschrift = New Telerik.WinControls.UI.RadLabel()
        Me.lblPos2 = New Telerik.WinControls.UI.RadLabel()
        Me.lblPos3Ueberschrift = New Telerik.WinControls.UI.RadLabel()
        Me.lblPos3 = New Telerik.WinControls.UI.RadLabel()
        Me.txtPos1 = New Telerik.WinControls.UI.RadTextBox()
        Me.txtPos2 = New Telerik.WinControls.UI.RadTextBox()
        Me.txtPos3 = New Telerik.WinControls.UI.RadTextBox()
        Me.StaffelmengeRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.lblBemerkungen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBestellbezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OkRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBemerkungen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StaffelmengeGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StaffelmengeGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.lblPos1Ueberschrift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPos1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPos2Ueberschrift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPos2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPos3Ueberschrift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPos3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPos1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPos2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPos3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StaffelmengeRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblBemerkungen, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBestellbezeichnung, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHinweis, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NORROVIOLogoPictureBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBemerkungen, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.StaffelmengeGroupBox, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(514, 354)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblBemerkungen
        '
        Me.lblBemerkungen.Location = New System.Drawing.Point(10, 252)
        Me.lblBemerkungen.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.lblBemerkungen.Name = "lblBemerkungen"
        Me.lblBemerkungen.Size = New System.Drawing.Size(82, 13)
        Me.lblBemerkungen.TabIndex = 96
        Me.lblBemerkungen.Text = "Bemerkungen:"
        '
        'lblBestellbezeichnung
        '
        Me.lblBestellbezeichnung.Location = New System.Drawing.Point(10, 91)
        Me.lblBestellbezeichnung.Margin = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.lblBestellbezeichnung.Name = "lblBestellbezeichnung"
        Me.lblBestellbezeichnung.Size = New System.Drawing.Size(121, 13)
        Me.lblBestellbezeichnung.TabIndex = 94
        Me.lblBestellbezeichnung.Text = "lblBestellbezeichnung"
        '
        'lblHinweis
        '
        Me.lblHinweis.Location = New System.Drawing.Point(10, 68)
        Me.lblHinweis.Margin = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(41, 13)
        Me.lblHinweis.TabIndex = 93
        Me.lblHinweis.Text = "Hiweis"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(3, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(508, 1)
        Me.Panel1.TabIndex = 92
        '
        'NORROVIOLogoPictureBox
        '
        Me.NORROVIOLogoPictureBox.DefaultImage = Nothing
        Me.NORROVIOLogoPictureBox.DefaultSvgImageXml = ""
        Me.NORROVIOLogoPictureBox.DefaultText = Nothing
        Me.NORROVIOLogoPictureBox.Image = My.Resources.Resources.NORROVIO_Icon_Schriftzug
        Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(8, 8)
        Me.NORROVIOLogoPictureBox.Margin = New System.Windows.Forms.Padding(8)
        Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
        Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(498, 40)
        Me.NORROVIOLogoPictureBox.TabIndex = 91
        Me.NORROVIOLogoPictureBox.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.AbbrechenButton, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.OkRadButton, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 320)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(508, 31)
        Me.TableLayoutPanel3.TabIndex = 98
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(405, 3)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(100, 25)
        Me.AbbrechenButton.TabIndex = 1
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'OkRadButton
        '
        Me.OkRadButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OkRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkRadButton.Location = New System.Drawing.Point(299, 3)
        Me.OkRadButton.Name = "OkRadButton"
        Me.OkRadButton.Size = New System.Drawing.Size(100, 25)
        Me.OkRadButton.TabIndex = 0
        Me.OkRadButton.Text = "OK"
        '
        'txtBemerkungen
        '
        Me.txtBemerkungen.AutoSize = False
        Me.txtBemerkungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBemerkungen.Location = New System.Drawing.Point(10, 268)
        Me.txtBemerkungen.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.txtBemerkungen.Multiline = True
        Me.txtBemerkungen.Name = "txtBemerkungen"
        Me.txtBemerkungen.Size = New System.Drawing.Size(501, 46)
        Me.txtBemerkungen.TabIndex = 6
        '
        'StaffelmengeGroupBox
        '
        Me.StaffelmengeGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.StaffelmengeGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.StaffelmengeGroupBox.Controls.Add(Me.StaffelmengeRadLabel)
        Me.StaffelmengeGroupBox.Controls.Add(Me.TableLayoutPanel2)
        Me.StaffelmengeGroupBox.HeaderText = ""
        Me.StaffelmengeGroupBox.Location = New System.Drawing.Point(10, 137)
        Me.StaffelmengeGroupBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.StaffelmengeGroupBox.Name = "StaffelmengeGroupBox"
        Me.StaffelmengeGroupBox.Size = New System.Drawing.Size(412, 86)
        Me.StaffelmengeGroupBox.TabIndex = 99
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.lblPos1Ueberschrift, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPos1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPos2Ueberschrift, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPos2, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPos3Ueberschrift, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPos3, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPos1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPos2, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPos3, 4, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(7, 24)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(399, 57)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'lblPos1Ueberschrift
        '
        Me.lblPos1Ueberschrift.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPos1Ueberschrift.Location = New System.Drawing.Point(3, 7)
        Me.lblPos1Ueberschrift.Name = "lblPos1Ueberschrift"
        Me.lblPos1Ueberschrift.Size = New System.Drawing.Size(37, 13)
        Me.lblPos1Ueberschrift.TabIndex = 2
        Me.lblPos1Ueberschrift.Text = "Pos. 1"
        '
        'lblPos1
        '
        Me.lblPos1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPos1.Location = New System.Drawing.Point(94, 36)
        Me.lblPos1.Name = "lblPos1"
        Me.lblPos1.Size = New System.Drawing.Size(38, 13)
        Me.lblPos1.TabIndex = 4
        Me.lblPos1.Text = " Stück"
        '
        'lblPos2Ueberschrift
        '
        Me.lblPos2Ueberschrift.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPos2Ueberschrift.Location = New System.Drawing.Point(138, 7)
        Me.lblPos2Ueberschrift.Name = "lblPos2Ueberschrift"
        Me.lblPos2Ueberschrift.Size = New System.Drawing.Size(37, 13)
        Me.lblPos2Ueberschrift.TabIndex = 5
        Me.lblPos2Ueberschrift.Text = "Pos. 2"
        '
        'lblPos2
        '
        Me.lblPos2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPos2.Location = New System.Drawing.Point(228, 36)
        Me.lblPos2.Name = "lblPos2"
        Me.lblPos2.Size = New System.Drawing.Size(35, 13)
        Me.lblPos2.TabIndex = 7
        Me.lblPos2.Text = "Stück"
        '
        'lblPos3Ueberschrift
        '
        Me.lblPos3Ueberschrift.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPos3Ueberschrift.Location = New System.Drawing.Point(269, 7)
        Me.lblPos3Ueberschrift.Name = "lblPos3Ueberschrift"
        Me.lblPos3Ueberschrift.Size = New System.Drawing.Size(37, 13)
        Me.lblPos3Ueberschrift.TabIndex = 8
        Me.lblPos3Ueberschrift.Text = "Pos. 3"
        '
        'lblPos3
        '
        Me.lblPos3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPos3.Location = New System.Drawing.Point(359, 36)
        Me.lblPos3.Name = "lblPos3"
        Me.lblPos3.Size = New System.Drawing.Size(35, 13)
        Me.lblPos3.TabIndex = 10
        Me.lblPos3.Text = "Stück"
        '
        'txtPos1
        '
        Me.txtPos1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPos1.Location = New System.Drawing.Point(3, 32)
        Me.txtPos1.Name = "txtPos1"
        Me.txtPos1.Size = New System.Drawing.Size(85, 20)
        Me.txtPos1.TabIndex = 0
        '
        'txtPos2
        '
        Me.txtPos2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPos2.Enabled = False
        Me.txtPos2.Location = New System.Drawing.Point(138, 32)
        Me.txtPos2.Name = "txtPos2"
        Me.txtPos2.Size = New System.Drawing.Size(84, 20)
        Me.txtPos2.TabIndex = 1
        '
        'txtPos3
        '
        Me.txtPos3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPos3.Enabled = False
        Me.txtPos3.Location = New System.Drawing.Point(269, 32)
        Me.txtPos3.Name = "txtPos3"
        Me.txtPos3.Size = New System.Drawing.Size(84, 20)
        Me.txtPos3.TabIndex = 2
        '
        'StaffelmengeRadLabel
        '
        Me.StaffelmengeRadLabel.Location = New System.Drawing.Point(7, 7)
        Me.StaffelmengeRadLabel.Name = "StaffelmengeRadLabel"
        Me.StaffelmengeRadLabel.Size = New System.Drawing.Size(58, 18)
        Me.StaffelmengeRadLabel.TabIndex = 2
        Me.StaffelmengeRadLabel.Text = "RadLabel1"
        '
        'BestellAnfrageForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(514, 354)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BestellAnfrageForm"
        Me.Text = "BestellAnfrageForm"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.lblBemerkungen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBestellbezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OkRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBemerkungen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StaffelmengeGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StaffelmengeGroupBox.ResumeLayout(False)
        Me.StaffelmengeGroupBox.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.lblPos1Ueberschrift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPos1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPos2Ueberschrift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPos2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPos3Ueberschrift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPos3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPos1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPos2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPos3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StaffelmengeRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NORROVIOLogoPictureBox As Common.NorrovioPictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHinweis As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblBestellbezeichnung As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblBemerkungen As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents OkRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents txtBemerkungen As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents StaffelmengeGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents lblPos1Ueberschrift As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPos1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPos2Ueberschrift As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPos2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPos3Ueberschrift As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblPos3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents txtPos1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtPos2 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtPos3 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents StaffelmengeRadLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
