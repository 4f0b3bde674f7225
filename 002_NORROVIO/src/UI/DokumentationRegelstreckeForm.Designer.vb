Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DokumentationRegelstreckeForm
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NORROVIOLogoPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.ErgebnisseRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.MessuhrenRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.ÜbertragungselementeRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.MotorRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.GetriebeRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.OkRadButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.LastCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.DruckmodusRadGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.DruckmodusLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ExpertenmodusRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.NormalmodusRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.DatentabelleZyklusRadCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErgebnisseRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessuhrenRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbertragungselementeRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebeRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OkRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DruckmodusRadGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DruckmodusRadGroupBox.SuspendLayout()
        CType(Me.DruckmodusLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpertenmodusRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NormalmodusRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatentabelleZyklusRadCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(-8, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(641, 1)
        Me.Panel1.TabIndex = 102
        '
        'NORROVIOLogoPictureBox
        '
        Me.NORROVIOLogoPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NORROVIOLogoPictureBox.Image = My.Resources.Resources.NORROVIO_Icon_Schriftzug
        Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(3, 8)
        Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
        Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(500, 40)
        Me.NORROVIOLogoPictureBox.TabIndex = 101
        Me.NORROVIOLogoPictureBox.TabStop = False
        '
        'ErgebnisseRadCheckBox
        '
        Me.ErgebnisseRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ErgebnisseRadCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErgebnisseRadCheckBox.Location = New System.Drawing.Point(24, 163)
        Me.ErgebnisseRadCheckBox.Name = "ErgebnisseRadCheckBox"
        Me.ErgebnisseRadCheckBox.Size = New System.Drawing.Size(74, 18)
        Me.ErgebnisseRadCheckBox.TabIndex = 94
        Me.ErgebnisseRadCheckBox.Text = "Ergebnisse"
        '
        'MessuhrenRadCheckBox
        '
        Me.MessuhrenRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MessuhrenRadCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MessuhrenRadCheckBox.Location = New System.Drawing.Point(24, 187)
        Me.MessuhrenRadCheckBox.Name = "MessuhrenRadCheckBox"
        Me.MessuhrenRadCheckBox.Size = New System.Drawing.Size(72, 18)
        Me.MessuhrenRadCheckBox.TabIndex = 95
        Me.MessuhrenRadCheckBox.Text = "Meßuhren"
        '
        'ÜbertragungselementeRadCheckBox
        '
        Me.ÜbertragungselementeRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ÜbertragungselementeRadCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ÜbertragungselementeRadCheckBox.Location = New System.Drawing.Point(24, 139)
        Me.ÜbertragungselementeRadCheckBox.Name = "ÜbertragungselementeRadCheckBox"
        Me.ÜbertragungselementeRadCheckBox.Size = New System.Drawing.Size(135, 18)
        Me.ÜbertragungselementeRadCheckBox.TabIndex = 96
        Me.ÜbertragungselementeRadCheckBox.Text = "Übertragungselemente"
        '
        'MotorRadCheckBox
        '
        Me.MotorRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorRadCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MotorRadCheckBox.Location = New System.Drawing.Point(24, 115)
        Me.MotorRadCheckBox.Name = "MotorRadCheckBox"
        Me.MotorRadCheckBox.Size = New System.Drawing.Size(51, 18)
        Me.MotorRadCheckBox.TabIndex = 97
        Me.MotorRadCheckBox.Text = "Motor"
        '
        'GetriebeRadCheckBox
        '
        Me.GetriebeRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GetriebeRadCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GetriebeRadCheckBox.Location = New System.Drawing.Point(24, 91)
        Me.GetriebeRadCheckBox.Name = "GetriebeRadCheckBox"
        Me.GetriebeRadCheckBox.Size = New System.Drawing.Size(63, 18)
        Me.GetriebeRadCheckBox.TabIndex = 98
        Me.GetriebeRadCheckBox.Text = "Getriebe"
        '
        'OkRadButton
        '
        Me.OkRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OkRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkRadButton.Location = New System.Drawing.Point(291, 215)
        Me.OkRadButton.Name = "OkRadButton"
        Me.OkRadButton.Size = New System.Drawing.Size(100, 25)
        Me.OkRadButton.TabIndex = 100
        Me.OkRadButton.Text = "OK"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(397, 215)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(100, 25)
        Me.AbbrechenButton.TabIndex = 99
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'LastCheckBox
        '
        Me.LastCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LastCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LastCheckBox.Location = New System.Drawing.Point(24, 67)
        Me.LastCheckBox.Name = "LastCheckBox"
        Me.LastCheckBox.Size = New System.Drawing.Size(40, 18)
        Me.LastCheckBox.TabIndex = 93
        Me.LastCheckBox.Text = "Last"
        '
        'DruckmodusRadGroupBox
        '
        Me.DruckmodusRadGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.DruckmodusRadGroupBox.BackColor = System.Drawing.Color.White
        Me.DruckmodusRadGroupBox.Controls.Add(Me.DruckmodusLabel)
        Me.DruckmodusRadGroupBox.Controls.Add(Me.ExpertenmodusRadRadioButton)
        Me.DruckmodusRadGroupBox.Controls.Add(Me.NormalmodusRadRadioButton)
        Me.DruckmodusRadGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.DruckmodusRadGroupBox.HeaderText = ""
        Me.DruckmodusRadGroupBox.Location = New System.Drawing.Point(365, 67)
        Me.DruckmodusRadGroupBox.Name = "DruckmodusRadGroupBox"
        Me.DruckmodusRadGroupBox.Size = New System.Drawing.Size(132, 105)
        Me.DruckmodusRadGroupBox.TabIndex = 103
        '
        'DruckmodusLabel
        '
        Me.DruckmodusLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DruckmodusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DruckmodusLabel.Location = New System.Drawing.Point(8, 10)
        Me.DruckmodusLabel.Name = "DruckmodusLabel"
        Me.DruckmodusLabel.Size = New System.Drawing.Size(106, 25)
        Me.DruckmodusLabel.TabIndex = 68
        Me.DruckmodusLabel.Text = "Druckmodus"
        '
        'ExpertenmodusRadRadioButton
        '
        Me.ExpertenmodusRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExpertenmodusRadRadioButton.Location = New System.Drawing.Point(12, 71)
        Me.ExpertenmodusRadRadioButton.Name = "ExpertenmodusRadRadioButton"
        Me.ExpertenmodusRadRadioButton.Size = New System.Drawing.Size(115, 21)
        Me.ExpertenmodusRadRadioButton.TabIndex = 2
        Me.ExpertenmodusRadRadioButton.TabStop = False
        Me.ExpertenmodusRadRadioButton.Text = "Expertenmodus"
        '
        'NormalmodusRadRadioButton
        '
        Me.NormalmodusRadRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NormalmodusRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.NormalmodusRadRadioButton.Location = New System.Drawing.Point(12, 45)
        Me.NormalmodusRadRadioButton.Name = "NormalmodusRadRadioButton"
        Me.NormalmodusRadRadioButton.Size = New System.Drawing.Size(108, 21)
        Me.NormalmodusRadRadioButton.TabIndex = 1
        Me.NormalmodusRadRadioButton.TabStop = False
        Me.NormalmodusRadRadioButton.Text = "Normalmodus"
        '
        'DatentabelleZyklusRadCheckBox
        '
        Me.DatentabelleZyklusRadCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DatentabelleZyklusRadCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DatentabelleZyklusRadCheckBox.Location = New System.Drawing.Point(24, 211)
        Me.DatentabelleZyklusRadCheckBox.Name = "DatentabelleZyklusRadCheckBox"
        Me.DatentabelleZyklusRadCheckBox.Size = New System.Drawing.Size(118, 18)
        Me.DatentabelleZyklusRadCheckBox.TabIndex = 104
        Me.DatentabelleZyklusRadCheckBox.Text = "Datentabelle Zyklus"
        '
        'DokumentationRegelstreckeForm
        '
        Me.AcceptButton = Me.OkRadButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(509, 252)
        Me.Controls.Add(Me.DatentabelleZyklusRadCheckBox)
        Me.Controls.Add(Me.DruckmodusRadGroupBox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.NORROVIOLogoPictureBox)
        Me.Controls.Add(Me.ErgebnisseRadCheckBox)
        Me.Controls.Add(Me.MessuhrenRadCheckBox)
        Me.Controls.Add(Me.ÜbertragungselementeRadCheckBox)
        Me.Controls.Add(Me.MotorRadCheckBox)
        Me.Controls.Add(Me.GetriebeRadCheckBox)
        Me.Controls.Add(Me.OkRadButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.Controls.Add(Me.LastCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DokumentationRegelstreckeForm"
        Me.Text = "Dokumentation Regelstrecke"
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErgebnisseRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessuhrenRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbertragungselementeRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebeRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OkRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DruckmodusRadGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DruckmodusRadGroupBox.ResumeLayout(False)
        Me.DruckmodusRadGroupBox.PerformLayout()
        CType(Me.DruckmodusLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpertenmodusRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NormalmodusRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatentabelleZyklusRadCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents NORROVIOLogoPictureBox As Common.NorrovioPictureBox
    Protected WithEvents ErgebnisseRadCheckBox As Telerik.WinControls.UI.RadCheckBox
    Protected WithEvents MessuhrenRadCheckBox As Telerik.WinControls.UI.RadCheckBox
    Protected WithEvents ÜbertragungselementeRadCheckBox As Telerik.WinControls.UI.RadCheckBox
    Protected WithEvents MotorRadCheckBox As Telerik.WinControls.UI.RadCheckBox
    Protected WithEvents GetriebeRadCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents OkRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Protected WithEvents LastCheckBox As Telerik.WinControls.UI.RadCheckBox
    Protected WithEvents DruckmodusRadGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents DruckmodusLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ExpertenmodusRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents NormalmodusRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Protected WithEvents DatentabelleZyklusRadCheckBox As Telerik.WinControls.UI.RadCheckBox
End Class
End Namespace
