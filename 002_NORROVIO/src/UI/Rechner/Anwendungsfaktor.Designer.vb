Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Anwendungsfaktor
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
        Me.ArbeitsweiseAntriebsmaschineTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ArbeitsweiseApplikationTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.ArbeitsweiseAntriebsmaschineDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.ArbeitsweiseApplikationDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.AnwendungsfaktorTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AnwendungsfaktorTextBox = New Telerik.WinControls.UI.RadTextBox()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArbeitsweiseAntriebsmaschineDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArbeitsweiseApplikationDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnwendungsfaktorTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ArbeitsweiseAntriebsmaschineTitelLabel
        '
        Me.ArbeitsweiseAntriebsmaschineTitelLabel.AutoSize = True
        Me.ArbeitsweiseAntriebsmaschineTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ArbeitsweiseAntriebsmaschineTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ArbeitsweiseAntriebsmaschineTitelLabel.Location = New System.Drawing.Point(13, 13)
        Me.ArbeitsweiseAntriebsmaschineTitelLabel.Name = "ArbeitsweiseAntriebsmaschineTitelLabel"
        Me.ArbeitsweiseAntriebsmaschineTitelLabel.Size = New System.Drawing.Size(191, 15)
        Me.ArbeitsweiseAntriebsmaschineTitelLabel.TabIndex = 0
        Me.ArbeitsweiseAntriebsmaschineTitelLabel.Text = "Arbeitsweise der Antriebsmaschine"
        '
        'ArbeitsweiseApplikationTitelLabel
        '
        Me.ArbeitsweiseApplikationTitelLabel.AutoSize = True
        Me.ArbeitsweiseApplikationTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ArbeitsweiseApplikationTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ArbeitsweiseApplikationTitelLabel.Location = New System.Drawing.Point(13, 68)
        Me.ArbeitsweiseApplikationTitelLabel.Name = "ArbeitsweiseApplikationTitelLabel"
        Me.ArbeitsweiseApplikationTitelLabel.Size = New System.Drawing.Size(157, 15)
        Me.ArbeitsweiseApplikationTitelLabel.TabIndex = 2
        Me.ArbeitsweiseApplikationTitelLabel.Text = "Arbeitsweise der Applikation"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(140, 187)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(110, 29)
        Me.AbbrechenButton.TabIndex = 6
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ÜbernehmenButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ÜbernehmenButton.Enabled = False
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(16, 187)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(110, 29)
        Me.ÜbernehmenButton.TabIndex = 7
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'ArbeitsweiseAntriebsmaschineDropDown
        '
        Me.ArbeitsweiseAntriebsmaschineDropDown.DefaultItemsCountInDropDown = 8
        Me.ArbeitsweiseAntriebsmaschineDropDown.DisplayMember = "Bezeichnung"
        Me.ArbeitsweiseAntriebsmaschineDropDown.DropDownAnimationEnabled = False
        Me.ArbeitsweiseAntriebsmaschineDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.ArbeitsweiseAntriebsmaschineDropDown.Location = New System.Drawing.Point(16, 34)
        Me.ArbeitsweiseAntriebsmaschineDropDown.Name = "ArbeitsweiseAntriebsmaschineDropDown"
        Me.ArbeitsweiseAntriebsmaschineDropDown.Size = New System.Drawing.Size(199, 20)
        Me.ArbeitsweiseAntriebsmaschineDropDown.TabIndex = 1
        Me.ArbeitsweiseAntriebsmaschineDropDown.ValueMember = "ID"
        '
        'ArbeitsweiseApplikationDropDown
        '
        Me.ArbeitsweiseApplikationDropDown.DefaultItemsCountInDropDown = 8
        Me.ArbeitsweiseApplikationDropDown.DisplayMember = "Bezeichnung"
        Me.ArbeitsweiseApplikationDropDown.DropDownAnimationEnabled = False
        Me.ArbeitsweiseApplikationDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.ArbeitsweiseApplikationDropDown.Location = New System.Drawing.Point(16, 89)
        Me.ArbeitsweiseApplikationDropDown.Name = "ArbeitsweiseApplikationDropDown"
        Me.ArbeitsweiseApplikationDropDown.Size = New System.Drawing.Size(199, 20)
        Me.ArbeitsweiseApplikationDropDown.TabIndex = 3
        Me.ArbeitsweiseApplikationDropDown.ValueMember = "ID"
        '
        'AnwendungsfaktorTitelLabel
        '
        Me.AnwendungsfaktorTitelLabel.AutoSize = True
        Me.AnwendungsfaktorTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AnwendungsfaktorTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AnwendungsfaktorTitelLabel.Location = New System.Drawing.Point(13, 124)
        Me.AnwendungsfaktorTitelLabel.Name = "AnwendungsfaktorTitelLabel"
        Me.AnwendungsfaktorTitelLabel.Size = New System.Drawing.Size(108, 15)
        Me.AnwendungsfaktorTitelLabel.TabIndex = 4
        Me.AnwendungsfaktorTitelLabel.Text = "Anwendungsfaktor"
        '
        'AnwendungsfaktorTextBox
        '
        Me.AnwendungsfaktorTextBox.Location = New System.Drawing.Point(16, 145)
        Me.AnwendungsfaktorTextBox.MaxLength = 255
        Me.AnwendungsfaktorTextBox.Name = "AnwendungsfaktorTextBox"
        Me.AnwendungsfaktorTextBox.ReadOnly = True
        Me.AnwendungsfaktorTextBox.Size = New System.Drawing.Size(67, 20)
        Me.AnwendungsfaktorTextBox.TabIndex = 5
        '
        'Anwendungsfaktor
        '
        Me.AcceptButton = Me.ÜbernehmenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(265, 227)
        Me.Controls.Add(Me.AnwendungsfaktorTextBox)
        Me.Controls.Add(Me.AnwendungsfaktorTitelLabel)
        Me.Controls.Add(Me.ArbeitsweiseApplikationDropDown)
        Me.Controls.Add(Me.ArbeitsweiseAntriebsmaschineDropDown)
        Me.Controls.Add(Me.ÜbernehmenButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.Controls.Add(Me.ArbeitsweiseApplikationTitelLabel)
        Me.Controls.Add(Me.ArbeitsweiseAntriebsmaschineTitelLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Anwendungsfaktor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Anwendungsfaktor"
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArbeitsweiseAntriebsmaschineDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArbeitsweiseApplikationDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnwendungsfaktorTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ArbeitsweiseAntriebsmaschineTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ArbeitsweiseApplikationTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Protected WithEvents ArbeitsweiseAntriebsmaschineDropDown As Telerik.WinControls.UI.RadDropDownList
    Protected WithEvents ArbeitsweiseApplikationDropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents AnwendungsfaktorTitelLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents AnwendungsfaktorTextBox As Telerik.WinControls.UI.RadTextBox
End Class
End Namespace
