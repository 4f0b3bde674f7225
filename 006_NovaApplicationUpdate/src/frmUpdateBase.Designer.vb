<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateBase
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateBase))
        Me.pnlFunctions = New System.Windows.Forms.Panel()
        Me.lnkInfo = New System.Windows.Forms.LinkLabel()
        Me.picPrivacy = New System.Windows.Forms.PictureBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.lnkHilfe = New System.Windows.Forms.LinkLabel()
        Me.picInfo = New System.Windows.Forms.PictureBox()
        Me.lnkDatenschutz = New System.Windows.Forms.LinkLabel()
        Me.lblLastWrite = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblAnwendungsversion = New System.Windows.Forms.Label()
        Me.pnlLine = New System.Windows.Forms.Panel()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.lblMenueStep4 = New System.Windows.Forms.Label()
        Me.lblMenueStep3 = New System.Windows.Forms.Label()
        Me.lblMenueStep2 = New System.Windows.Forms.Label()
        Me.lblMenueStep1 = New System.Windows.Forms.Label()
        Me.pnlStep = New System.Windows.Forms.Panel()
        Me.pnlNav = New System.Windows.Forms.Panel()
        Me.InfoTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.AnwendungsdatumLabel = New System.Windows.Forms.Label()
        Me.pnlFunctions.SuspendLayout()
        CType(Me.picPrivacy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.InfoTableLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFunctions
        '
        Me.pnlFunctions.BackColor = System.Drawing.Color.Transparent
        Me.pnlFunctions.Controls.Add(Me.lnkInfo)
        Me.pnlFunctions.Controls.Add(Me.picPrivacy)
        Me.pnlFunctions.Controls.Add(Me.picHelp)
        Me.pnlFunctions.Controls.Add(Me.lnkHilfe)
        Me.pnlFunctions.Controls.Add(Me.picInfo)
        Me.pnlFunctions.Controls.Add(Me.lnkDatenschutz)
        Me.pnlFunctions.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFunctions.Location = New System.Drawing.Point(0, 244)
        Me.pnlFunctions.Name = "pnlFunctions"
        Me.pnlFunctions.Size = New System.Drawing.Size(130, 74)
        Me.pnlFunctions.TabIndex = 14
        '
        'lnkInfo
        '
        Me.lnkInfo.ActiveLinkColor = System.Drawing.Color.RoyalBlue
        Me.lnkInfo.AutoSize = True
        Me.lnkInfo.BackColor = System.Drawing.Color.Transparent
        Me.lnkInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkInfo.LinkColor = System.Drawing.Color.DarkOrange
        Me.lnkInfo.Location = New System.Drawing.Point(30, 50)
        Me.lnkInfo.Name = "lnkInfo"
        Me.lnkInfo.Size = New System.Drawing.Size(46, 13)
        Me.lnkInfo.TabIndex = 12
        Me.lnkInfo.TabStop = True
        Me.lnkInfo.Text = "lnkInfo"
        '
        'picPrivacy
        '
        Me.picPrivacy.BackColor = System.Drawing.Color.Transparent
        Me.picPrivacy.Image = CType(resources.GetObject("picPrivacy.Image"), System.Drawing.Image)
        Me.picPrivacy.Location = New System.Drawing.Point(0, 0)
        Me.picPrivacy.Name = "picPrivacy"
        Me.picPrivacy.Size = New System.Drawing.Size(31, 21)
        Me.picPrivacy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrivacy.TabIndex = 7
        Me.picPrivacy.TabStop = False
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.Image = CType(resources.GetObject("picHelp.Image"), System.Drawing.Image)
        Me.picHelp.Location = New System.Drawing.Point(0, 24)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(31, 21)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 8
        Me.picHelp.TabStop = False
        '
        'lnkHilfe
        '
        Me.lnkHilfe.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lnkHilfe.AutoSize = True
        Me.lnkHilfe.BackColor = System.Drawing.Color.Transparent
        Me.lnkHilfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkHilfe.LinkColor = System.Drawing.Color.RoyalBlue
        Me.lnkHilfe.Location = New System.Drawing.Point(30, 27)
        Me.lnkHilfe.Name = "lnkHilfe"
        Me.lnkHilfe.Size = New System.Drawing.Size(50, 13)
        Me.lnkHilfe.TabIndex = 11
        Me.lnkHilfe.TabStop = True
        Me.lnkHilfe.Text = "lnkHilfe"
        '
        'picInfo
        '
        Me.picInfo.BackColor = System.Drawing.Color.Transparent
        Me.picInfo.Image = CType(resources.GetObject("picInfo.Image"), System.Drawing.Image)
        Me.picInfo.Location = New System.Drawing.Point(0, 47)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Size = New System.Drawing.Size(31, 21)
        Me.picInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInfo.TabIndex = 9
        Me.picInfo.TabStop = False
        '
        'lnkDatenschutz
        '
        Me.lnkDatenschutz.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lnkDatenschutz.AutoSize = True
        Me.lnkDatenschutz.BackColor = System.Drawing.Color.Transparent
        Me.lnkDatenschutz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDatenschutz.LinkColor = System.Drawing.Color.RoyalBlue
        Me.lnkDatenschutz.Location = New System.Drawing.Point(30, 4)
        Me.lnkDatenschutz.Name = "lnkDatenschutz"
        Me.lnkDatenschutz.Size = New System.Drawing.Size(95, 13)
        Me.lnkDatenschutz.TabIndex = 10
        Me.lnkDatenschutz.TabStop = True
        Me.lnkDatenschutz.Text = "lnkDatenschutz"
        '
        'lblLastWrite
        '
        Me.lblLastWrite.AutoSize = True
        Me.lblLastWrite.BackColor = System.Drawing.Color.Transparent
        Me.lblLastWrite.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLastWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastWrite.ForeColor = System.Drawing.Color.Navy
        Me.lblLastWrite.Location = New System.Drawing.Point(151, 33)
        Me.lblLastWrite.Name = "lblLastWrite"
        Me.lblLastWrite.Size = New System.Drawing.Size(74, 13)
        Me.lblLastWrite.TabIndex = 4
        Me.lblLastWrite.Text = "lblLastWrite"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Navy
        Me.lblVersion.Location = New System.Drawing.Point(151, 20)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(62, 13)
        Me.lblVersion.TabIndex = 3
        Me.lblVersion.Text = "lblVersion"
        '
        'lblAnwendungsversion
        '
        Me.lblAnwendungsversion.AutoSize = True
        Me.lblAnwendungsversion.BackColor = System.Drawing.Color.Transparent
        Me.lblAnwendungsversion.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAnwendungsversion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnwendungsversion.Location = New System.Drawing.Point(12, 20)
        Me.lblAnwendungsversion.Margin = New System.Windows.Forms.Padding(12, 0, 3, 0)
        Me.lblAnwendungsversion.Name = "lblAnwendungsversion"
        Me.lblAnwendungsversion.Size = New System.Drawing.Size(133, 13)
        Me.lblAnwendungsversion.TabIndex = 0
        Me.lblAnwendungsversion.Text = "lblAnwendungsversion"
        '
        'pnlLine
        '
        Me.pnlLine.BackColor = System.Drawing.Color.Navy
        Me.InfoTableLayoutPanel.SetColumnSpan(Me.pnlLine, 2)
        Me.pnlLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlLine.Location = New System.Drawing.Point(0, 109)
        Me.pnlLine.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlLine.Name = "pnlLine"
        Me.pnlLine.Size = New System.Drawing.Size(711, 3)
        Me.pnlLine.TabIndex = 6
        '
        'pnlMenu
        '
        Me.pnlMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.pnlMenu.Controls.Add(Me.pnlFunctions)
        Me.pnlMenu.Controls.Add(Me.lblMenueStep4)
        Me.pnlMenu.Controls.Add(Me.lblMenueStep3)
        Me.pnlMenu.Controls.Add(Me.lblMenueStep2)
        Me.pnlMenu.Controls.Add(Me.lblMenueStep1)
        Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMenu.Location = New System.Drawing.Point(0, 112)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(130, 318)
        Me.pnlMenu.TabIndex = 1
        '
        'lblMenueStep4
        '
        Me.lblMenueStep4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenueStep4.ForeColor = System.Drawing.Color.White
        Me.lblMenueStep4.Location = New System.Drawing.Point(12, 81)
        Me.lblMenueStep4.Name = "lblMenueStep4"
        Me.lblMenueStep4.Size = New System.Drawing.Size(112, 23)
        Me.lblMenueStep4.TabIndex = 3
        Me.lblMenueStep4.Text = "lblMenueStep4"
        '
        'lblMenueStep3
        '
        Me.lblMenueStep3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenueStep3.ForeColor = System.Drawing.Color.White
        Me.lblMenueStep3.Location = New System.Drawing.Point(12, 58)
        Me.lblMenueStep3.Name = "lblMenueStep3"
        Me.lblMenueStep3.Size = New System.Drawing.Size(112, 23)
        Me.lblMenueStep3.TabIndex = 2
        Me.lblMenueStep3.Text = "lblMenueStep3"
        '
        'lblMenueStep2
        '
        Me.lblMenueStep2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenueStep2.ForeColor = System.Drawing.Color.White
        Me.lblMenueStep2.Location = New System.Drawing.Point(12, 35)
        Me.lblMenueStep2.Name = "lblMenueStep2"
        Me.lblMenueStep2.Size = New System.Drawing.Size(112, 23)
        Me.lblMenueStep2.TabIndex = 1
        Me.lblMenueStep2.Text = "lblMenueStep2"
        '
        'lblMenueStep1
        '
        Me.lblMenueStep1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenueStep1.ForeColor = System.Drawing.Color.White
        Me.lblMenueStep1.Location = New System.Drawing.Point(12, 12)
        Me.lblMenueStep1.Name = "lblMenueStep1"
        Me.lblMenueStep1.Size = New System.Drawing.Size(112, 23)
        Me.lblMenueStep1.TabIndex = 0
        Me.lblMenueStep1.Text = "lblMenueStep1"
        '
        'pnlStep
        '
        Me.pnlStep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlStep.Location = New System.Drawing.Point(142, 124)
        Me.pnlStep.Name = "pnlStep"
        Me.pnlStep.Size = New System.Drawing.Size(556, 269)
        Me.pnlStep.TabIndex = 2
        '
        'pnlNav
        '
        Me.pnlNav.Location = New System.Drawing.Point(142, 396)
        Me.pnlNav.Name = "pnlNav"
        Me.pnlNav.Size = New System.Drawing.Size(556, 34)
        Me.pnlNav.TabIndex = 3
        '
        'InfoTableLayoutPanel
        '
        Me.InfoTableLayoutPanel.BackColor = System.Drawing.Color.Transparent
        Me.InfoTableLayoutPanel.ColumnCount = 2
        Me.InfoTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.InfoTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.InfoTableLayoutPanel.Controls.Add(Me.AnwendungsdatumLabel, 0, 2)
        Me.InfoTableLayoutPanel.Controls.Add(Me.pnlLine, 0, 3)
        Me.InfoTableLayoutPanel.Controls.Add(Me.lblVersion, 1, 1)
        Me.InfoTableLayoutPanel.Controls.Add(Me.lblLastWrite, 1, 2)
        Me.InfoTableLayoutPanel.Controls.Add(Me.lblAnwendungsversion, 0, 1)
        Me.InfoTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.InfoTableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.InfoTableLayoutPanel.Name = "InfoTableLayoutPanel"
        Me.InfoTableLayoutPanel.RowCount = 4
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTableLayoutPanel.Size = New System.Drawing.Size(711, 112)
        Me.InfoTableLayoutPanel.TabIndex = 5
        '
        'AnwendungsdatumLabel
        '
        Me.AnwendungsdatumLabel.AutoSize = True
        Me.AnwendungsdatumLabel.BackColor = System.Drawing.Color.Transparent
        Me.AnwendungsdatumLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.AnwendungsdatumLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnwendungsdatumLabel.Location = New System.Drawing.Point(12, 33)
        Me.AnwendungsdatumLabel.Margin = New System.Windows.Forms.Padding(12, 0, 3, 0)
        Me.AnwendungsdatumLabel.Name = "AnwendungsdatumLabel"
        Me.AnwendungsdatumLabel.Size = New System.Drawing.Size(126, 13)
        Me.AnwendungsdatumLabel.TabIndex = 7
        Me.AnwendungsdatumLabel.Text = "lblAnwendungsdatum"
        '
        'frmUpdateBase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(711, 430)
        Me.Controls.Add(Me.pnlNav)
        Me.Controls.Add(Me.pnlStep)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.InfoTableLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdateBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MivoTro"
        Me.pnlFunctions.ResumeLayout(False)
        Me.pnlFunctions.PerformLayout()
        CType(Me.picPrivacy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.InfoTableLayoutPanel.ResumeLayout(False)
        Me.InfoTableLayoutPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAnwendungsversion As System.Windows.Forms.Label
    Protected Friend WithEvents pnlStep As System.Windows.Forms.Panel
    Protected WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents lblMenueStep1 As System.Windows.Forms.Label
    Friend WithEvents lblMenueStep4 As System.Windows.Forms.Label
    Friend WithEvents lblMenueStep3 As System.Windows.Forms.Label
    Friend WithEvents lblMenueStep2 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblLastWrite As System.Windows.Forms.Label
    Protected Friend WithEvents pnlNav As System.Windows.Forms.Panel
    Friend WithEvents pnlLine As System.Windows.Forms.Panel
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents picPrivacy As PictureBox
    Friend WithEvents picInfo As PictureBox
    Friend WithEvents lnkInfo As LinkLabel
    Friend WithEvents lnkHilfe As LinkLabel
    Friend WithEvents lnkDatenschutz As LinkLabel
    Friend WithEvents pnlFunctions As Panel
    Friend WithEvents InfoTableLayoutPanel As TableLayoutPanel
    Friend WithEvents AnwendungsdatumLabel As Label
End Class
