Namespace UI.Einstellungen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Benutzerversion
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
        Me.components = New System.ComponentModel.Container()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.KundeRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.VertreterRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.InternerEinsatzRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.ExpertenmodusCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.TracingCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KundeRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VertreterRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InternerEinsatzRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpertenmodusCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TracingCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(12, 188)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ÜbernehmenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ÜbernehmenButton, Nothing)
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(102, 30)
        Me.ÜbernehmenButton.TabIndex = 5
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(125, 188)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenButton, Nothing)
        Me.AbbrechenButton.Size = New System.Drawing.Size(102, 30)
        Me.AbbrechenButton.TabIndex = 4
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'KundeRadioButton
        '
        Me.KundeRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.KundeRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KundeRadioButton.Location = New System.Drawing.Point(12, 22)
        Me.KundeRadioButton.Name = "KundeRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KundeRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KundeRadioButton, Nothing)
        Me.KundeRadioButton.Size = New System.Drawing.Size(59, 21)
        Me.KundeRadioButton.TabIndex = 0
        Me.KundeRadioButton.Text = "Kunde"
        Me.KundeRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'VertreterRadioButton
        '
        Me.VertreterRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VertreterRadioButton.Location = New System.Drawing.Point(12, 49)
        Me.VertreterRadioButton.Name = "VertreterRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VertreterRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VertreterRadioButton, Nothing)
        Me.VertreterRadioButton.Size = New System.Drawing.Size(73, 21)
        Me.VertreterRadioButton.TabIndex = 1
        Me.VertreterRadioButton.TabStop = False
        Me.VertreterRadioButton.Text = "Vertreter"
        '
        'InternerEinsatzRadioButton
        '
        Me.InternerEinsatzRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InternerEinsatzRadioButton.Location = New System.Drawing.Point(12, 76)
        Me.InternerEinsatzRadioButton.Name = "InternerEinsatzRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.InternerEinsatzRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.InternerEinsatzRadioButton, Nothing)
        Me.InternerEinsatzRadioButton.Size = New System.Drawing.Size(112, 21)
        Me.InternerEinsatzRadioButton.TabIndex = 2
        Me.InternerEinsatzRadioButton.TabStop = False
        Me.InternerEinsatzRadioButton.Text = "Interner Einsatz"
        '
        'ExpertenmodusCheckBox
        '
        Me.ExpertenmodusCheckBox.Location = New System.Drawing.Point(12, 122)
        Me.ExpertenmodusCheckBox.Name = "ExpertenmodusCheckBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ExpertenmodusCheckBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ExpertenmodusCheckBox, Nothing)
        Me.ExpertenmodusCheckBox.Size = New System.Drawing.Size(118, 18)
        Me.ExpertenmodusCheckBox.TabIndex = 3
        Me.ExpertenmodusCheckBox.Text = "mit Expertenmodus"
        '
        'TracingCheckBox
        '
        Me.TracingCheckBox.Location = New System.Drawing.Point(12, 146)
        Me.TracingCheckBox.Name = "TracingCheckBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TracingCheckBox, "Tracing-Fenster beim Start von NORROVIO automatisch anzeigen")
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TracingCheckBox, Nothing)
        Me.TracingCheckBox.Size = New System.Drawing.Size(86, 18)
        Me.TracingCheckBox.TabIndex = 6
        Me.TracingCheckBox.Text = "Auto-Tracing"
        '
        'Benutzerversion
        '
        Me.AcceptButton = Me.ÜbernehmenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(239, 228)
        Me.Controls.Add(Me.TracingCheckBox)
        Me.Controls.Add(Me.ExpertenmodusCheckBox)
        Me.Controls.Add(Me.InternerEinsatzRadioButton)
        Me.Controls.Add(Me.VertreterRadioButton)
        Me.Controls.Add(Me.KundeRadioButton)
        Me.Controls.Add(Me.ÜbernehmenButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Benutzerversion"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen"
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KundeRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VertreterRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InternerEinsatzRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpertenmodusCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TracingCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents KundeRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents VertreterRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents InternerEinsatzRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ExpertenmodusCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents TracingCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
End Class
End Namespace
