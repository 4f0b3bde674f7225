Imports Telerik.WinControls.UI

Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProxyEinstellungen
    Inherits Common.NorrovioControl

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.KeineRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.TitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BenutzerdefiniertRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.BenutzerTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.PasswortTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.DomäneTextBox = New Telerik.WinControls.UI.RadTextBox()
        CType(Me.KeineRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BenutzerdefiniertRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BenutzerTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswortTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DomäneTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KeineRadioButton
        '
        Me.KeineRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.KeineRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.KeineRadioButton.Location = New System.Drawing.Point(20, 45)
        Me.KeineRadioButton.Name = "KeineRadioButton"
        Me.KeineRadioButton.Size = New System.Drawing.Size(54, 21)
        Me.KeineRadioButton.TabIndex = 1
        Me.KeineRadioButton.TabStop = False
        Me.KeineRadioButton.Text = "Keine"
        Me.KeineRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'TitelLabel
        '
        Me.TitelLabel.AutoSize = True
        Me.TitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TitelLabel.Location = New System.Drawing.Point(9, 9)
        Me.TitelLabel.Name = "TitelLabel"
        Me.TitelLabel.Size = New System.Drawing.Size(196, 21)
        Me.TitelLabel.TabIndex = 0
        Me.TitelLabel.Text = "Proxy-Authentifizierung"
        '
        'BenutzerdefiniertRadioButton
        '
        Me.BenutzerdefiniertRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BenutzerdefiniertRadioButton.Location = New System.Drawing.Point(20, 73)
        Me.BenutzerdefiniertRadioButton.Name = "BenutzerdefiniertRadioButton"
        Me.BenutzerdefiniertRadioButton.Size = New System.Drawing.Size(217, 21)
        Me.BenutzerdefiniertRadioButton.TabIndex = 2
        Me.BenutzerdefiniertRadioButton.TabStop = False
        Me.BenutzerdefiniertRadioButton.Text = "Benutzerdefinierte Einstellungen"
        '
        'BenutzerTextBox
        '
        Me.BenutzerTextBox.Enabled = False
        Me.BenutzerTextBox.Location = New System.Drawing.Point(38, 108)
        Me.BenutzerTextBox.MaxLength = 255
        Me.BenutzerTextBox.Name = "BenutzerTextBox"
        Me.BenutzerTextBox.NullText = "Benutzer"
        Me.BenutzerTextBox.Size = New System.Drawing.Size(144, 20)
        Me.BenutzerTextBox.TabIndex = 3
        '
        'PasswortTextBox
        '
        Me.PasswortTextBox.Enabled = False
        Me.PasswortTextBox.Location = New System.Drawing.Point(38, 134)
        Me.PasswortTextBox.MaxLength = 255
        Me.PasswortTextBox.Name = "PasswortTextBox"
        Me.PasswortTextBox.NullText = "Passwort"
        Me.PasswortTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.PasswortTextBox.Size = New System.Drawing.Size(144, 20)
        Me.PasswortTextBox.TabIndex = 4
        '
        'DomäneTextBox
        '
        Me.DomäneTextBox.Enabled = False
        Me.DomäneTextBox.Location = New System.Drawing.Point(38, 160)
        Me.DomäneTextBox.MaxLength = 255
        Me.DomäneTextBox.Name = "DomäneTextBox"
        Me.DomäneTextBox.NullText = "Domäne"
        Me.DomäneTextBox.Size = New System.Drawing.Size(144, 20)
        Me.DomäneTextBox.TabIndex = 5
        '
        'ProxyEinstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.DomäneTextBox)
        Me.Controls.Add(Me.PasswortTextBox)
        Me.Controls.Add(Me.BenutzerTextBox)
        Me.Controls.Add(Me.BenutzerdefiniertRadioButton)
        Me.Controls.Add(Me.TitelLabel)
        Me.Controls.Add(Me.KeineRadioButton)
        Me.Name = "ProxyEinstellungen"
        Me.Size = New System.Drawing.Size(282, 196)
        CType(Me.KeineRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BenutzerdefiniertRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BenutzerTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswortTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DomäneTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected WithEvents BenutzerTextBox As RadTextBox
    Protected WithEvents PasswortTextBox As RadTextBox
    Protected WithEvents DomäneTextBox As RadTextBox
    Protected WithEvents KeineRadioButton As RadRadioButton
    Protected WithEvents TitelLabel As RadLabel
    Protected WithEvents BenutzerdefiniertRadioButton As RadRadioButton
End Class
End Namespace
