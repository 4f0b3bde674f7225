Namespace UI.Lizenzierung
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfflineAktivierung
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
        Me.OfflineaktivierungTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AktivierenButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.Schritt4Label = New Telerik.WinControls.UI.RadLabel()
        Me.AktivierungsschlüsselTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.Schritt3Label = New Telerik.WinControls.UI.RadLabel()
        Me.SpeichernButton = New Telerik.WinControls.UI.RadButton()
        Me.Schritt1Label = New Telerik.WinControls.UI.RadLabel()
        Me.NORROVIOLogoPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.ActivationLinkUrlLabel = New LinkLabel()
        Me.Schritt2Label = New Telerik.WinControls.UI.RadLabel()
        Me.object_fb964971_81be_4afa_b519_b77736ccc2c9 = New Telerik.WinControls.RootRadElement()
        CType(Me.AktivierenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AktivierungsschlüsselTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeichernButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OfflineaktivierungTitelLabel
        '
        Me.OfflineaktivierungTitelLabel.AutoSize = True
        Me.OfflineaktivierungTitelLabel.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold)
        Me.OfflineaktivierungTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.OfflineaktivierungTitelLabel.Location = New System.Drawing.Point(11, 80)
        Me.OfflineaktivierungTitelLabel.Name = "OfflineaktivierungTitelLabel"
        Me.OfflineaktivierungTitelLabel.Size = New System.Drawing.Size(213, 30)
        Me.OfflineaktivierungTitelLabel.TabIndex = 0
        Me.OfflineaktivierungTitelLabel.Text = "Offline-Aktivierung"
        '
        'AktivierenButton
        '
        Me.AktivierenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AktivierenButton.Enabled = False
        Me.AktivierenButton.Location = New System.Drawing.Point(260, 357)
        Me.AktivierenButton.Name = "AktivierenButton"
        Me.AktivierenButton.Size = New System.Drawing.Size(142, 32)
        Me.AktivierenButton.TabIndex = 8
        Me.AktivierenButton.Text = "Aktivieren"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(417, 357)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(142, 32)
        Me.AbbrechenButton.TabIndex = 7
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'Schritt4Label
        '
        Me.Schritt4Label.AutoSize = True
        Me.Schritt4Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Schritt4Label.ForeColor = System.Drawing.Color.DimGray
        Me.Schritt4Label.Location = New System.Drawing.Point(12, 281)
        Me.Schritt4Label.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.Schritt4Label.MaximumSize = New System.Drawing.Size(537, 0)
        Me.Schritt4Label.Name = "Schritt4Label"
        Me.Schritt4Label.Size = New System.Drawing.Size(421, 42)
        Me.Schritt4Label.TabIndex = 5
        Me.Schritt4Label.Text = "4.) Geben Sie den erhaltenen Aktivierungsschlüssel hier ein:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zeile 2"
        '
        'AktivierungsschlüsselTextBox
        '
        Me.AktivierungsschlüsselTextBox.Location = New System.Drawing.Point(16, 328)
        Me.AktivierungsschlüsselTextBox.MaxLength = 255
        Me.AktivierungsschlüsselTextBox.Name = "AktivierungsschlüsselTextBox"
        Me.AktivierungsschlüsselTextBox.Size = New System.Drawing.Size(543, 20)
        Me.AktivierungsschlüsselTextBox.TabIndex = 6
        '
        'Schritt3Label
        '
        Me.Schritt3Label.AutoSize = True
        Me.Schritt3Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Schritt3Label.ForeColor = System.Drawing.Color.DimGray
        Me.Schritt3Label.Location = New System.Drawing.Point(12, 238)
        Me.Schritt3Label.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.Schritt3Label.MaximumSize = New System.Drawing.Size(537, 0)
        Me.Schritt3Label.Name = "Schritt3Label"
        Me.Schritt3Label.Size = New System.Drawing.Size(408, 42)
        Me.Schritt3Label.TabIndex = 4
        Me.Schritt3Label.Text = "3.) Laden Sie die gespeicherte Datei auf der Website hoch." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zeile 2"
        '
        'SpeichernButton
        '
        Me.SpeichernButton.Image = Global.NORROVIO.My.Resources.Res_Ribbon.Regelstrecke_Speichern
        Me.SpeichernButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.SpeichernButton.Location = New System.Drawing.Point(537, 121)
        Me.SpeichernButton.Name = "SpeichernButton"
        Me.SpeichernButton.Size = New System.Drawing.Size(22, 21)
        Me.SpeichernButton.TabIndex = 2
        Me.SpeichernButton.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        CType(Me.SpeichernButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Ribbon.Regelstrecke_Speichern
        CType(Me.SpeichernButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.SpeichernButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        CType(Me.SpeichernButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Center
        CType(Me.SpeichernButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        '
        'Schritt1Label
        '
        Me.Schritt1Label.AutoSize = True
        Me.Schritt1Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Schritt1Label.ForeColor = System.Drawing.Color.DimGray
        Me.Schritt1Label.Location = New System.Drawing.Point(12, 121)
        Me.Schritt1Label.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.Schritt1Label.MaximumSize = New System.Drawing.Size(595, 0)
        Me.Schritt1Label.Name = "Schritt1Label"
        Me.Schritt1Label.Size = New System.Drawing.Size(421, 42)
        Me.Schritt1Label.TabIndex = 1
        Me.Schritt1Label.Text = "1.) Speichern Sie den Lizenzantrag an einem beliebigen Ort." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zeile 2"
        '
        'NORROVIOLogoPictureBox
        '
        Me.NORROVIOLogoPictureBox.Image = Global.NORROVIO.My.Resources.Resources.NORROVIO_Icon_Schriftzug
        Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(16, 12)
        Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
        Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(500, 40)
        Me.NORROVIOLogoPictureBox.TabIndex = 79
        Me.NORROVIOLogoPictureBox.TabStop = False
        '
        'ActivationLinkUrlLabel
        '
        Me.ActivationLinkUrlLabel.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.ActivationLinkUrlLabel.AutoSize = True
        Me.ActivationLinkUrlLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ActivationLinkUrlLabel.LinkColor = System.Drawing.Color.DimGray
        Me.ActivationLinkUrlLabel.Location = New System.Drawing.Point(34, 212)
        Me.ActivationLinkUrlLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.ActivationLinkUrlLabel.MaximumSize = New System.Drawing.Size(545, 0)
        Me.ActivationLinkUrlLabel.Name = "ActivationLinkUrlLabel"
        Me.ActivationLinkUrlLabel.Size = New System.Drawing.Size(106, 21)
        Me.ActivationLinkUrlLabel.TabIndex = 80
        Me.ActivationLinkUrlLabel.TabStop = True
        Me.ActivationLinkUrlLabel.Text = "activationLink"
        Me.ActivationLinkUrlLabel.VisitedLinkColor = System.Drawing.Color.DimGray
        '
        'Schritt2Label
        '
        Me.Schritt2Label.AutoSize = True
        Me.Schritt2Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Schritt2Label.ForeColor = System.Drawing.Color.DimGray
        Me.Schritt2Label.Location = New System.Drawing.Point(12, 165)
        Me.Schritt2Label.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.Schritt2Label.MaximumSize = New System.Drawing.Size(595, 0)
        Me.Schritt2Label.Name = "Schritt2Label"
        Me.Schritt2Label.Size = New System.Drawing.Size(468, 42)
        Me.Schritt2Label.TabIndex = 81
        Me.Schritt2Label.Text = "2.) Rufen Sie folgende Webadresse über einen Internetrechner auf:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zeile 2"
        '
        'object_fb964971_81be_4afa_b519_b77736ccc2c9
        '
        Me.object_fb964971_81be_4afa_b519_b77736ccc2c9.Name = "object_fb964971_81be_4afa_b519_b77736ccc2c9"
        Me.object_fb964971_81be_4afa_b519_b77736ccc2c9.StretchHorizontally = True
        Me.object_fb964971_81be_4afa_b519_b77736ccc2c9.StretchVertically = True
        '
        'OfflineAktivierung
        '
        Me.AcceptButton = Me.AktivierenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(571, 401)
        Me.Controls.Add(Me.Schritt2Label)
        Me.Controls.Add(Me.ActivationLinkUrlLabel)
        Me.Controls.Add(Me.NORROVIOLogoPictureBox)
        Me.Controls.Add(Me.Schritt4Label)
        Me.Controls.Add(Me.AktivierungsschlüsselTextBox)
        Me.Controls.Add(Me.Schritt3Label)
        Me.Controls.Add(Me.SpeichernButton)
        Me.Controls.Add(Me.Schritt1Label)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.Controls.Add(Me.AktivierenButton)
        Me.Controls.Add(Me.OfflineaktivierungTitelLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OfflineAktivierung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OfflineAktivierung"
        CType(Me.AktivierenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AktivierungsschlüsselTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeichernButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OfflineaktivierungTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AktivierenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Schritt4Label As Telerik.WinControls.UI.RadLabel
    Protected WithEvents AktivierungsschlüsselTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Schritt3Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SpeichernButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Schritt1Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NORROVIOLogoPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents ActivationLinkUrlLabel As LinkLabel
    Friend WithEvents Schritt2Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents object_fb964971_81be_4afa_b519_b77736ccc2c9 As Telerik.WinControls.RootRadElement
End Class
End Namespace
