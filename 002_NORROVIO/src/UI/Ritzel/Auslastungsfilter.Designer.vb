Namespace UI.Ritzel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Auslastungsfilter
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
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.AnzahlRitzelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ZutreffendeRitzelTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungMaxDrehmomentRitzelCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.ÜbersetzungGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.AuslastungMaxDrehmomentRitzelTrackBar = New Telerik.WinControls.UI.RadTrackBar()
        Me.Label2 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungMaxDrehmomentSchnittstelleTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.Label1 = New Telerik.WinControls.UI.RadLabel()
        Me.AuslastungMaxDrehmomentRitzelTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.Label6 = New Telerik.WinControls.UI.RadLabel()
        Me.StandardButton = New Telerik.WinControls.UI.RadButton()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxDrehmomentRitzelCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxDrehmomentSchnittstelleCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbersetzungGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ÜbersetzungGroupBox.SuspendLayout()
        CType(Me.AuslastungMaxDrehmomentSchnittstelleTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxDrehmomentRitzelTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxDrehmomentSchnittstelleTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuslastungMaxDrehmomentRitzelTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandardButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(454, 221)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(129, 33)
        Me.ÜbernehmenButton.TabIndex = 14
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(594, 221)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
        Me.AbbrechenButton.TabIndex = 13
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'AnzahlRitzelLabel
        '
        Me.AnzahlRitzelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AnzahlRitzelLabel.AutoSize = True
        Me.AnzahlRitzelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.AnzahlRitzelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AnzahlRitzelLabel.Location = New System.Drawing.Point(192, 225)
        Me.AnzahlRitzelLabel.Name = "AnzahlRitzelLabel"
        Me.AnzahlRitzelLabel.Size = New System.Drawing.Size(19, 21)
        Me.AnzahlRitzelLabel.TabIndex = 73
        Me.AnzahlRitzelLabel.Text = "0"
        '
        'ZutreffendeRitzelTitelLabel
        '
        Me.ZutreffendeRitzelTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ZutreffendeRitzelTitelLabel.AutoSize = True
        Me.ZutreffendeRitzelTitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZutreffendeRitzelTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ZutreffendeRitzelTitelLabel.Location = New System.Drawing.Point(12, 224)
        Me.ZutreffendeRitzelTitelLabel.Name = "ZutreffendeRitzelTitelLabel"
        Me.ZutreffendeRitzelTitelLabel.Size = New System.Drawing.Size(152, 21)
        Me.ZutreffendeRitzelTitelLabel.TabIndex = 72
        Me.ZutreffendeRitzelTitelLabel.Text = "Zutreffende Ritzel:"
        '
        'AuslastungMaxDrehmomentRitzelCheckBox
        '
        Me.AuslastungMaxDrehmomentRitzelCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AuslastungMaxDrehmomentRitzelCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuslastungMaxDrehmomentRitzelCheckBox.Location = New System.Drawing.Point(25, 25)
        Me.AuslastungMaxDrehmomentRitzelCheckBox.Name = "AuslastungMaxDrehmomentRitzelCheckBox"
        Me.AuslastungMaxDrehmomentRitzelCheckBox.Size = New System.Drawing.Size(233, 24)
        Me.AuslastungMaxDrehmomentRitzelCheckBox.TabIndex = 74
        Me.AuslastungMaxDrehmomentRitzelCheckBox.Text = "Auslastung Drehmoment Ritzel"
        Me.AuslastungMaxDrehmomentRitzelCheckBox.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'AuslastungMaxDrehmomentSchnittstelleCheckBox
        '
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.Location = New System.Drawing.Point(25, 66)
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.Name = "AuslastungMaxDrehmomentSchnittstelleCheckBox"
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.Size = New System.Drawing.Size(278, 24)
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.TabIndex = 75
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.Text = "Auslastung Drehmoment Schnittstelle"
        Me.AuslastungMaxDrehmomentSchnittstelleCheckBox.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'ÜbersetzungGroupBox
        '
        Me.ÜbersetzungGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.ÜbersetzungGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.AuslastungMaxDrehmomentSchnittstelleTrackBar)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.AuslastungMaxDrehmomentRitzelTrackBar)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.Label2)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.AuslastungMaxDrehmomentSchnittstelleTextBox)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.Label3)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.Label1)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.AuslastungMaxDrehmomentRitzelTextBox)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.Label6)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.AuslastungMaxDrehmomentRitzelCheckBox)
        Me.ÜbersetzungGroupBox.Controls.Add(Me.AuslastungMaxDrehmomentSchnittstelleCheckBox)
        Me.ÜbersetzungGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.ÜbersetzungGroupBox.HeaderText = ""
        Me.ÜbersetzungGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ÜbersetzungGroupBox.Name = "ÜbersetzungGroupBox"
        Me.ÜbersetzungGroupBox.Size = New System.Drawing.Size(711, 192)
        Me.ÜbersetzungGroupBox.TabIndex = 79
        '
        'AuslastungMaxDrehmomentSchnittstelleTrackBar
        '
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Location = New System.Drawing.Point(454, 70)
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Maximum = 150.0!
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Minimum = 19.0!
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Name = "AuslastungMaxDrehmomentSchnittstelleTrackBar"
        '
        '
        '
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Size = New System.Drawing.Size(235, 16)
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.TabIndex = 108
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Text = "RadTrackBar2"
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.AuslastungMaxDrehmomentSchnittstelleTrackBar.Value = 100.0!
        '
        'AuslastungMaxDrehmomentRitzelTrackBar
        '
        Me.AuslastungMaxDrehmomentRitzelTrackBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AuslastungMaxDrehmomentRitzelTrackBar.Location = New System.Drawing.Point(454, 29)
        Me.AuslastungMaxDrehmomentRitzelTrackBar.Maximum = 150.0!
        Me.AuslastungMaxDrehmomentRitzelTrackBar.Minimum = 19.0!
        Me.AuslastungMaxDrehmomentRitzelTrackBar.Name = "AuslastungMaxDrehmomentRitzelTrackBar"
        '
        '
        '
        Me.AuslastungMaxDrehmomentRitzelTrackBar.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.AuslastungMaxDrehmomentRitzelTrackBar.Size = New System.Drawing.Size(235, 16)
        Me.AuslastungMaxDrehmomentRitzelTrackBar.SnapMode = Telerik.WinControls.UI.TrackBarSnapModes.None
        Me.AuslastungMaxDrehmomentRitzelTrackBar.TabIndex = 107
        Me.AuslastungMaxDrehmomentRitzelTrackBar.Text = "RadTrackBar1"
        Me.AuslastungMaxDrehmomentRitzelTrackBar.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.AuslastungMaxDrehmomentRitzelTrackBar.Value = 100.0!
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(424, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 17)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "%"
        '
        'AuslastungMaxDrehmomentSchnittstelleTextBox
        '
        Me.AuslastungMaxDrehmomentSchnittstelleTextBox.Location = New System.Drawing.Point(380, 68)
        Me.AuslastungMaxDrehmomentSchnittstelleTextBox.Name = "AuslastungMaxDrehmomentSchnittstelleTextBox"
        Me.AuslastungMaxDrehmomentSchnittstelleTextBox.Size = New System.Drawing.Size(40, 20)
        Me.AuslastungMaxDrehmomentSchnittstelleTextBox.TabIndex = 86
        Me.AuslastungMaxDrehmomentSchnittstelleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(339, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 17)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Max."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(424, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 17)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "%"
        '
        'AuslastungMaxDrehmomentRitzelTextBox
        '
        Me.AuslastungMaxDrehmomentRitzelTextBox.Location = New System.Drawing.Point(380, 27)
        Me.AuslastungMaxDrehmomentRitzelTextBox.Name = "AuslastungMaxDrehmomentRitzelTextBox"
        Me.AuslastungMaxDrehmomentRitzelTextBox.Size = New System.Drawing.Size(40, 20)
        Me.AuslastungMaxDrehmomentRitzelTextBox.TabIndex = 82
        Me.AuslastungMaxDrehmomentRitzelTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(339, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 17)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "Max."
        '
        'StandardButton
        '
        Me.StandardButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StandardButton.Location = New System.Drawing.Point(294, 221)
        Me.StandardButton.Name = "StandardButton"
        Me.StandardButton.Size = New System.Drawing.Size(129, 33)
        Me.StandardButton.TabIndex = 80
        Me.StandardButton.Text = "Standard"
        '
        'Auslastungsfilter
        '
        Me.AcceptButton = Me.ÜbernehmenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(735, 266)
        Me.Controls.Add(Me.StandardButton)
        Me.Controls.Add(Me.ÜbersetzungGroupBox)
        Me.Controls.Add(Me.AnzahlRitzelLabel)
        Me.Controls.Add(Me.ZutreffendeRitzelTitelLabel)
        Me.Controls.Add(Me.ÜbernehmenButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Auslastungsfilter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Auslastungsfilter"
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxDrehmomentRitzelCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxDrehmomentSchnittstelleCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbersetzungGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ÜbersetzungGroupBox.ResumeLayout(False)
        Me.ÜbersetzungGroupBox.PerformLayout()
        CType(Me.AuslastungMaxDrehmomentSchnittstelleTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxDrehmomentRitzelTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxDrehmomentSchnittstelleTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuslastungMaxDrehmomentRitzelTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandardButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AnzahlRitzelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZutreffendeRitzelTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungMaxDrehmomentRitzelCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents AuslastungMaxDrehmomentSchnittstelleCheckBox As Telerik.WinControls.UI.RadCheckBox
    Protected WithEvents ÜbersetzungGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Label6 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungMaxDrehmomentRitzelTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungMaxDrehmomentSchnittstelleTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AuslastungMaxDrehmomentRitzelTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents AuslastungMaxDrehmomentSchnittstelleTrackBar As Telerik.WinControls.UI.RadTrackBar
    Friend WithEvents StandardButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
