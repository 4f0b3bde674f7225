Namespace UI.Lizenzierung
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ProjektInformationen
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang der Basisklasse und reinigt die Komponentenliste.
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
        Me.DruckmodusRadGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.DateieNameLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.GeaendertEmailValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertEmailLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertTelefonValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertTelefonLabel = New Telerik.WinControls.UI.RadLabel()
        Me.EMailValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.EMailLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TelefonValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TelefonLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertFirmaValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertVonValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertAmValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErstellDatumValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErstellerFirmaValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErstellerValueLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertFirmaLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertVonLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeaendertAmLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErstellDatumLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErstellerFirmaLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErstellerLabel = New Telerik.WinControls.UI.RadLabel()
        Me.InfoLabel = New Telerik.WinControls.UI.RadLabel()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DruckmodusRadGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DruckmodusRadGroupBox.SuspendLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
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
        Me.NORROVIOLogoPictureBox.Image = Global.NORROVIO.My.Resources.Resources.NORROVIO_Icon_Schriftzug
        Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(3, 8)
        Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
        Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(500, 40)
        Me.NORROVIOLogoPictureBox.TabIndex = 101
        Me.NORROVIOLogoPictureBox.TabStop = False
        '
        'DruckmodusRadGroupBox
        '
        Me.DruckmodusRadGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.DruckmodusRadGroupBox.BackColor = System.Drawing.Color.White
        Me.DruckmodusRadGroupBox.Controls.Add(Me.DateieNameLabel)
        Me.DruckmodusRadGroupBox.Controls.Add(Me.TitelLabel)
        Me.DruckmodusRadGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.DruckmodusRadGroupBox.HeaderText = ""
        Me.DruckmodusRadGroupBox.Location = New System.Drawing.Point(3, 67)
        Me.DruckmodusRadGroupBox.Name = "DruckmodusRadGroupBox"
        Me.DruckmodusRadGroupBox.Size = New System.Drawing.Size(500, 75)
        Me.DruckmodusRadGroupBox.TabIndex = 103
        '
        'DateieNameLabel
        '
        Me.DateieNameLabel.AutoSize = True
        Me.DateieNameLabel.Location = New System.Drawing.Point(13, 43)
        Me.DateieNameLabel.Name = "DateieNameLabel"
        Me.DateieNameLabel.Size = New System.Drawing.Size(82, 14)
        Me.DateieNameLabel.TabIndex = 69
        Me.DateieNameLabel.Text = "Dateiname.rsdx"
        '
        'TitelLabel
        '
        Me.TitelLabel.AutoSize = True
        Me.TitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TitelLabel.Location = New System.Drawing.Point(8, 10)
        Me.TitelLabel.Name = "TitelLabel"
        Me.TitelLabel.Size = New System.Drawing.Size(44, 21)
        Me.TitelLabel.TabIndex = 68
        Me.TitelLabel.Text = "Titel"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.BackColor = System.Drawing.Color.White
        Me.RadGroupBox1.Controls.Add(Me.GeaendertEmailValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertEmailLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertTelefonValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertTelefonLabel)
        Me.RadGroupBox1.Controls.Add(Me.EMailValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.EMailLabel)
        Me.RadGroupBox1.Controls.Add(Me.TelefonValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.TelefonLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertFirmaValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertVonValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertAmValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.ErstellDatumValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.ErstellerFirmaValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.ErstellerValueLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertFirmaLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertVonLabel)
        Me.RadGroupBox1.Controls.Add(Me.GeaendertAmLabel)
        Me.RadGroupBox1.Controls.Add(Me.ErstellDatumLabel)
        Me.RadGroupBox1.Controls.Add(Me.ErstellerFirmaLabel)
        Me.RadGroupBox1.Controls.Add(Me.ErstellerLabel)
        Me.RadGroupBox1.Controls.Add(Me.InfoLabel)
        Me.RadGroupBox1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(3, 148)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(500, 230)
        Me.RadGroupBox1.TabIndex = 104
        '
        'GeaendertEmailValueLabel
        '
        Me.GeaendertEmailValueLabel.AutoSize = True
        Me.GeaendertEmailValueLabel.Location = New System.Drawing.Point(188, 189)
        Me.GeaendertEmailValueLabel.Name = "GeaendertEmailValueLabel"
        Me.GeaendertEmailValueLabel.Size = New System.Drawing.Size(109, 14)
        Me.GeaendertEmailValueLabel.TabIndex = 88
        Me.GeaendertEmailValueLabel.Text = "GeaendertEmailValue"
        '
        'GeaendertEmailLabel
        '
        Me.GeaendertEmailLabel.AutoSize = True
        Me.GeaendertEmailLabel.Location = New System.Drawing.Point(13, 189)
        Me.GeaendertEmailLabel.Name = "GeaendertEmailLabel"
        Me.GeaendertEmailLabel.Size = New System.Drawing.Size(86, 14)
        Me.GeaendertEmailLabel.TabIndex = 87
        Me.GeaendertEmailLabel.Text = "Geändert E-Mail:"
        '
        'GeaendertTelefonValueLabel
        '
        Me.GeaendertTelefonValueLabel.AutoSize = True
        Me.GeaendertTelefonValueLabel.Location = New System.Drawing.Point(188, 175)
        Me.GeaendertTelefonValueLabel.Name = "GeaendertTelefonValueLabel"
        Me.GeaendertTelefonValueLabel.Size = New System.Drawing.Size(120, 14)
        Me.GeaendertTelefonValueLabel.TabIndex = 86
        Me.GeaendertTelefonValueLabel.Text = "GeaendertTelefonValue"
        '
        'GeaendertTelefonLabel
        '
        Me.GeaendertTelefonLabel.AutoSize = True
        Me.GeaendertTelefonLabel.Location = New System.Drawing.Point(13, 175)
        Me.GeaendertTelefonLabel.Name = "GeaendertTelefonLabel"
        Me.GeaendertTelefonLabel.Size = New System.Drawing.Size(93, 14)
        Me.GeaendertTelefonLabel.TabIndex = 85
        Me.GeaendertTelefonLabel.Text = "Geändert Telefon:"
        '
        'EMailValueLabel
        '
        Me.EMailValueLabel.AutoSize = True
        Me.EMailValueLabel.Location = New System.Drawing.Point(188, 85)
        Me.EMailValueLabel.Name = "EMailValueLabel"
        Me.EMailValueLabel.Size = New System.Drawing.Size(58, 14)
        Me.EMailValueLabel.TabIndex = 84
        Me.EMailValueLabel.Text = "EMailValue"
        '
        'EMailLabel
        '
        Me.EMailLabel.AutoSize = True
        Me.EMailLabel.Location = New System.Drawing.Point(13, 85)
        Me.EMailLabel.Name = "EMailLabel"
        Me.EMailLabel.Size = New System.Drawing.Size(38, 14)
        Me.EMailLabel.TabIndex = 83
        Me.EMailLabel.Text = "E-Mail:"
        '
        'TelefonValueLabel
        '
        Me.TelefonValueLabel.AutoSize = True
        Me.TelefonValueLabel.Location = New System.Drawing.Point(188, 71)
        Me.TelefonValueLabel.Name = "TelefonValueLabel"
        Me.TelefonValueLabel.Size = New System.Drawing.Size(69, 14)
        Me.TelefonValueLabel.TabIndex = 82
        Me.TelefonValueLabel.Text = "TelefonValue"
        '
        'TelefonLabel
        '
        Me.TelefonLabel.AutoSize = True
        Me.TelefonLabel.Location = New System.Drawing.Point(13, 71)
        Me.TelefonLabel.Name = "TelefonLabel"
        Me.TelefonLabel.Size = New System.Drawing.Size(45, 14)
        Me.TelefonLabel.TabIndex = 81
        Me.TelefonLabel.Text = "Telefon:"
        '
        'GeaendertFirmaValueLabel
        '
        Me.GeaendertFirmaValueLabel.AutoSize = True
        Me.GeaendertFirmaValueLabel.Location = New System.Drawing.Point(188, 161)
        Me.GeaendertFirmaValueLabel.Name = "GeaendertFirmaValueLabel"
        Me.GeaendertFirmaValueLabel.Size = New System.Drawing.Size(105, 14)
        Me.GeaendertFirmaValueLabel.TabIndex = 80
        Me.GeaendertFirmaValueLabel.Text = "GeändertFirmaValue"
        '
        'GeaendertVonValueLabel
        '
        Me.GeaendertVonValueLabel.AutoSize = True
        Me.GeaendertVonValueLabel.Location = New System.Drawing.Point(188, 147)
        Me.GeaendertVonValueLabel.Name = "GeaendertVonValueLabel"
        Me.GeaendertVonValueLabel.Size = New System.Drawing.Size(98, 14)
        Me.GeaendertVonValueLabel.TabIndex = 79
        Me.GeaendertVonValueLabel.Text = "GeändertVonValue"
        '
        'GeaendertAmValueLabel
        '
        Me.GeaendertAmValueLabel.AutoSize = True
        Me.GeaendertAmValueLabel.Location = New System.Drawing.Point(188, 203)
        Me.GeaendertAmValueLabel.Name = "GeaendertAmValueLabel"
        Me.GeaendertAmValueLabel.Size = New System.Drawing.Size(95, 14)
        Me.GeaendertAmValueLabel.TabIndex = 78
        Me.GeaendertAmValueLabel.Text = "GeändertAmValue"
        '
        'ErstellDatumValueLabel
        '
        Me.ErstellDatumValueLabel.AutoSize = True
        Me.ErstellDatumValueLabel.Location = New System.Drawing.Point(188, 99)
        Me.ErstellDatumValueLabel.Name = "ErstellDatumValueLabel"
        Me.ErstellDatumValueLabel.Size = New System.Drawing.Size(92, 14)
        Me.ErstellDatumValueLabel.TabIndex = 77
        Me.ErstellDatumValueLabel.Text = "ErstelldatumValue"
        '
        'ErstellerFirmaValueLabel
        '
        Me.ErstellerFirmaValueLabel.AutoSize = True
        Me.ErstellerFirmaValueLabel.Location = New System.Drawing.Point(188, 57)
        Me.ErstellerFirmaValueLabel.Name = "ErstellerFirmaValueLabel"
        Me.ErstellerFirmaValueLabel.Size = New System.Drawing.Size(60, 14)
        Me.ErstellerFirmaValueLabel.TabIndex = 76
        Me.ErstellerFirmaValueLabel.Text = "FirmaValue"
        '
        'ErstellerValueLabel
        '
        Me.ErstellerValueLabel.AutoSize = True
        Me.ErstellerValueLabel.Location = New System.Drawing.Point(188, 43)
        Me.ErstellerValueLabel.Name = "ErstellerValueLabel"
        Me.ErstellerValueLabel.Size = New System.Drawing.Size(73, 14)
        Me.ErstellerValueLabel.TabIndex = 75
        Me.ErstellerValueLabel.Text = "ErstellerValue"
        '
        'GeaendertFirmaLabel
        '
        Me.GeaendertFirmaLabel.AutoSize = True
        Me.GeaendertFirmaLabel.Location = New System.Drawing.Point(13, 161)
        Me.GeaendertFirmaLabel.Name = "GeaendertFirmaLabel"
        Me.GeaendertFirmaLabel.Size = New System.Drawing.Size(84, 14)
        Me.GeaendertFirmaLabel.TabIndex = 74
        Me.GeaendertFirmaLabel.Text = "Geändert Firma:"
        '
        'GeaendertVonLabel
        '
        Me.GeaendertVonLabel.AutoSize = True
        Me.GeaendertVonLabel.Location = New System.Drawing.Point(13, 147)
        Me.GeaendertVonLabel.Name = "GeaendertVonLabel"
        Me.GeaendertVonLabel.Size = New System.Drawing.Size(76, 14)
        Me.GeaendertVonLabel.TabIndex = 73
        Me.GeaendertVonLabel.Text = "Geändert von:"
        '
        'GeaendertAmLabel
        '
        Me.GeaendertAmLabel.AutoSize = True
        Me.GeaendertAmLabel.Location = New System.Drawing.Point(13, 203)
        Me.GeaendertAmLabel.Name = "GeaendertAmLabel"
        Me.GeaendertAmLabel.Size = New System.Drawing.Size(72, 14)
        Me.GeaendertAmLabel.TabIndex = 72
        Me.GeaendertAmLabel.Text = "Geändert am:"
        '
        'ErstellDatumLabel
        '
        Me.ErstellDatumLabel.AutoSize = True
        Me.ErstellDatumLabel.Location = New System.Drawing.Point(13, 99)
        Me.ErstellDatumLabel.Name = "ErstellDatumLabel"
        Me.ErstellDatumLabel.Size = New System.Drawing.Size(68, 14)
        Me.ErstellDatumLabel.TabIndex = 71
        Me.ErstellDatumLabel.Text = "Erstelldatum:"
        '
        'ErstellerFirmaLabel
        '
        Me.ErstellerFirmaLabel.AutoSize = True
        Me.ErstellerFirmaLabel.Location = New System.Drawing.Point(13, 57)
        Me.ErstellerFirmaLabel.Name = "ErstellerFirmaLabel"
        Me.ErstellerFirmaLabel.Size = New System.Drawing.Size(36, 14)
        Me.ErstellerFirmaLabel.TabIndex = 70
        Me.ErstellerFirmaLabel.Text = "Firma:"
        '
        'ErstellerLabel
        '
        Me.ErstellerLabel.AutoSize = True
        Me.ErstellerLabel.Location = New System.Drawing.Point(13, 43)
        Me.ErstellerLabel.Name = "ErstellerLabel"
        Me.ErstellerLabel.Size = New System.Drawing.Size(49, 14)
        Me.ErstellerLabel.TabIndex = 69
        Me.ErstellerLabel.Text = "Ersteller:"
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.InfoLabel.Location = New System.Drawing.Point(8, 10)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(41, 21)
        Me.InfoLabel.TabIndex = 68
        Me.InfoLabel.Text = "Info"
        '
        'ProjektInformationen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(509, 385)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.DruckmodusRadGroupBox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.NORROVIOLogoPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProjektInformationen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokumentation Regelstrecke"
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DruckmodusRadGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DruckmodusRadGroupBox.ResumeLayout(False)
        Me.DruckmodusRadGroupBox.PerformLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NORROVIOLogoPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Protected WithEvents DruckmodusRadGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DateieNameLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents GeaendertFirmaValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertVonValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertAmValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ErstellDatumValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ErstellerFirmaValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ErstellerValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertFirmaLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertVonLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertAmLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ErstellDatumLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ErstellerFirmaLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ErstellerLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents InfoLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents EMailValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents EMailLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TelefonValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TelefonLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertEmailValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertEmailLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertTelefonValueLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeaendertTelefonLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
