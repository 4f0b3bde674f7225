<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupOptions
    Inherits NORROVIO.UI.Dialoge.frmNorrovioBaseDialog

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupOptions))
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lvwTasks = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colSpace = New System.Windows.Forms.ColumnHeader()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblVerzeichnis = New System.Windows.Forms.Label()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdInstall = New System.Windows.Forms.Button()
        Me.lblSpeicherBedarfInfo = New System.Windows.Forms.Label()
        Me.lblVerfuegbarInfo = New System.Windows.Forms.Label()
        Me.lblSpeicherBedarf = New System.Windows.Forms.Label()
        Me.lblVerfuegbar = New System.Windows.Forms.Label()
        Me.lblRechte = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fraZielverzeichnis = New System.Windows.Forms.GroupBox()
        Me.txtVerzeichnis = New Fensania.Setup.PathTextBox()
        Me.lblZielverzeichnis = New System.Windows.Forms.Label()
        Me.FreiWaehlbarerOrdnerRadioButton = New System.Windows.Forms.RadioButton()
        Me.ProgrammeOrdnerRadioButton = New System.Windows.Forms.RadioButton()
        Me.NetzwerkOrdnerRadioButton = New System.Windows.Forms.RadioButton()
        Me.pnlHead.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.fraZielverzeichnis.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHead
        '
        Me.pnlHead.BackgroundImage = My.Resources.Resources.NORROVIO_Icon_Schriftzug
        Me.pnlHead.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlHead.Size = New System.Drawing.Size(549, 94)
        '
        'PanelLine
        '
        Me.PanelLine.Size = New System.Drawing.Size(549, 1)
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(12, 322)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(528, 40)
        Me.lblInfo.TabIndex = 7
        Me.lblInfo.Text = "lblInfo"
        '
        'lvwTasks
        '
        Me.lvwTasks.CheckBoxes = True
        Me.lvwTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colSpace})
        Me.lvwTasks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwTasks.HideSelection = False
        Me.lvwTasks.Location = New System.Drawing.Point(12, 365)
        Me.lvwTasks.MultiSelect = False
        Me.lvwTasks.Name = "lvwTasks"
        Me.lvwTasks.Size = New System.Drawing.Size(528, 50)
        Me.lvwTasks.TabIndex = 6
        Me.lvwTasks.UseCompatibleStateImageBehavior = False
        Me.lvwTasks.View = System.Windows.Forms.View.Details
        Me.lvwTasks.Visible = False
        '
        'colName
        '
        Me.colName.Text = "colName"
        Me.colName.Width = 300
        '
        'colSpace
        '
        Me.colSpace.Text = "colSpace"
        Me.colSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colSpace.Width = 200
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(498, 18)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(24, 20)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "..."
        '
        'lblVerzeichnis
        '
        Me.lblVerzeichnis.Location = New System.Drawing.Point(12, 97)
        Me.lblVerzeichnis.Name = "lblVerzeichnis"
        Me.lblVerzeichnis.Size = New System.Drawing.Size(528, 16)
        Me.lblVerzeichnis.TabIndex = 3
        Me.lblVerzeichnis.Text = "lblVerzeichnis"
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.White
        Me.cmdBack.Location = New System.Drawing.Point(297, 15)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(117, 30)
        Me.cmdBack.TabIndex = 12
        Me.cmdBack.Text = "cmdBack"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'cmdInstall
        '
        Me.cmdInstall.BackColor = System.Drawing.Color.White
        Me.cmdInstall.Location = New System.Drawing.Point(420, 15)
        Me.cmdInstall.Name = "cmdInstall"
        Me.cmdInstall.Size = New System.Drawing.Size(117, 30)
        Me.cmdInstall.TabIndex = 0
        Me.cmdInstall.Text = "cmdInstall"
        Me.cmdInstall.UseVisualStyleBackColor = False
        '
        'lblSpeicherBedarfInfo
        '
        Me.lblSpeicherBedarfInfo.AutoSize = True
        Me.lblSpeicherBedarfInfo.Location = New System.Drawing.Point(12, 276)
        Me.lblSpeicherBedarfInfo.Name = "lblSpeicherBedarfInfo"
        Me.lblSpeicherBedarfInfo.Size = New System.Drawing.Size(108, 13)
        Me.lblSpeicherBedarfInfo.TabIndex = 8
        Me.lblSpeicherBedarfInfo.Text = "lblSpeicherBedarfInfo"
        '
        'lblVerfuegbarInfo
        '
        Me.lblVerfuegbarInfo.AutoSize = True
        Me.lblVerfuegbarInfo.Location = New System.Drawing.Point(12, 298)
        Me.lblVerfuegbarInfo.Name = "lblVerfuegbarInfo"
        Me.lblVerfuegbarInfo.Size = New System.Drawing.Size(87, 13)
        Me.lblVerfuegbarInfo.TabIndex = 9
        Me.lblVerfuegbarInfo.Text = "lblVerfuegbarInfo"
        '
        'lblSpeicherBedarf
        '
        Me.lblSpeicherBedarf.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpeicherBedarf.Location = New System.Drawing.Point(172, 276)
        Me.lblSpeicherBedarf.Name = "lblSpeicherBedarf"
        Me.lblSpeicherBedarf.Size = New System.Drawing.Size(119, 13)
        Me.lblSpeicherBedarf.TabIndex = 10
        Me.lblSpeicherBedarf.Text = "lblSpeicherBedarf"
        Me.lblSpeicherBedarf.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVerfuegbar
        '
        Me.lblVerfuegbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVerfuegbar.Location = New System.Drawing.Point(155, 298)
        Me.lblVerfuegbar.Name = "lblVerfuegbar"
        Me.lblVerfuegbar.Size = New System.Drawing.Size(136, 13)
        Me.lblVerfuegbar.TabIndex = 11
        Me.lblVerfuegbar.Text = "lblVerfuegbar"
        Me.lblVerfuegbar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRechte
        '
        Me.lblRechte.AutoSize = True
        Me.lblRechte.ForeColor = System.Drawing.Color.Red
        Me.lblRechte.Location = New System.Drawing.Point(6, 42)
        Me.lblRechte.Name = "lblRechte"
        Me.lblRechte.Size = New System.Drawing.Size(52, 13)
        Me.lblRechte.TabIndex = 13
        Me.lblRechte.Text = "lblRechte"
        Me.lblRechte.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmdBack)
        Me.Panel1.Controls.Add(Me.cmdInstall)
        Me.Panel1.Location = New System.Drawing.Point(0, 416)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 57)
        Me.Panel1.TabIndex = 14
        '
        'fraZielverzeichnis
        '
        Me.fraZielverzeichnis.Controls.Add(Me.txtVerzeichnis)
        Me.fraZielverzeichnis.Controls.Add(Me.btnBrowse)
        Me.fraZielverzeichnis.Controls.Add(Me.lblRechte)
        Me.fraZielverzeichnis.Location = New System.Drawing.Point(12, 208)
        Me.fraZielverzeichnis.Name = "fraZielverzeichnis"
        Me.fraZielverzeichnis.Size = New System.Drawing.Size(528, 65)
        Me.fraZielverzeichnis.TabIndex = 15
        Me.fraZielverzeichnis.TabStop = False
        Me.fraZielverzeichnis.Text = "Zielverzeichnis"
        '
        'txtVerzeichnis
        '
        Me.txtVerzeichnis.BackColor = System.Drawing.SystemColors.Window
        Me.txtVerzeichnis.HighlightColor = System.Drawing.Color.Red
        Me.txtVerzeichnis.Location = New System.Drawing.Point(6, 19)
        Me.txtVerzeichnis.Message = Nothing
        Me.txtVerzeichnis.Name = "txtVerzeichnis"
        Me.txtVerzeichnis.Path = "txtVerzeichnis"
        Me.txtVerzeichnis.Size = New System.Drawing.Size(486, 20)
        Me.txtVerzeichnis.TabIndex = 4
        Me.txtVerzeichnis.Text = "txtVerzeichnis"
        '
        'lblZielverzeichnis
        '
        Me.lblZielverzeichnis.Location = New System.Drawing.Point(12, 178)
        Me.lblZielverzeichnis.Name = "lblZielverzeichnis"
        Me.lblZielverzeichnis.Size = New System.Drawing.Size(528, 27)
        Me.lblZielverzeichnis.TabIndex = 16
        Me.lblZielverzeichnis.Text = "lblZielverzeichnis"
        '
        'FreiWaehlbarerOrdnerRadioButton
        '
        Me.FreiWaehlbarerOrdnerRadioButton.AutoSize = True
        Me.FreiWaehlbarerOrdnerRadioButton.Checked = True
        Me.FreiWaehlbarerOrdnerRadioButton.Location = New System.Drawing.Point(12, 116)
        Me.FreiWaehlbarerOrdnerRadioButton.Name = "FreiWaehlbarerOrdnerRadioButton"
        Me.FreiWaehlbarerOrdnerRadioButton.Size = New System.Drawing.Size(226, 17)
        Me.FreiWaehlbarerOrdnerRadioButton.TabIndex = 17
        Me.FreiWaehlbarerOrdnerRadioButton.TabStop = True
        Me.FreiWaehlbarerOrdnerRadioButton.Text = "Alle Dateien in einen frei wählbaren Ordner"
        Me.FreiWaehlbarerOrdnerRadioButton.UseVisualStyleBackColor = True
        '
        'ProgrammeOrdnerRadioButton
        '
        Me.ProgrammeOrdnerRadioButton.AutoSize = True
        Me.ProgrammeOrdnerRadioButton.Location = New System.Drawing.Point(12, 135)
        Me.ProgrammeOrdnerRadioButton.Name = "ProgrammeOrdnerRadioButton"
        Me.ProgrammeOrdnerRadioButton.Size = New System.Drawing.Size(257, 17)
        Me.ProgrammeOrdnerRadioButton.TabIndex = 18
        Me.ProgrammeOrdnerRadioButton.Text = "Programme Ordner und aktueller Benutzer Ordner"
        Me.ProgrammeOrdnerRadioButton.UseVisualStyleBackColor = True
        '
        'NetzwerkOrdnerRadioButton
        '
        Me.NetzwerkOrdnerRadioButton.AutoSize = True
        Me.NetzwerkOrdnerRadioButton.Location = New System.Drawing.Point(12, 153)
        Me.NetzwerkOrdnerRadioButton.Name = "NetzwerkOrdnerRadioButton"
        Me.NetzwerkOrdnerRadioButton.Size = New System.Drawing.Size(249, 17)
        Me.NetzwerkOrdnerRadioButton.TabIndex = 19
        Me.NetzwerkOrdnerRadioButton.Text = "Netzwerk Ordner und aktueller Benutzer Ordner"
        Me.NetzwerkOrdnerRadioButton.UseVisualStyleBackColor = True
        '
        'frmSetupOptions
        '
        Me.ClientSize = New System.Drawing.Size(549, 473)
        Me.ControlBox = False
        Me.Controls.Add(Me.NetzwerkOrdnerRadioButton)
        Me.Controls.Add(Me.ProgrammeOrdnerRadioButton)
        Me.Controls.Add(Me.FreiWaehlbarerOrdnerRadioButton)
        Me.Controls.Add(Me.lblZielverzeichnis)
        Me.Controls.Add(Me.fraZielverzeichnis)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblVerfuegbar)
        Me.Controls.Add(Me.lblSpeicherBedarf)
        Me.Controls.Add(Me.lblVerfuegbarInfo)
        Me.Controls.Add(Me.lblSpeicherBedarfInfo)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lvwTasks)
        Me.Controls.Add(Me.lblVerzeichnis)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetupOptions"
        Me.Text = "7"
        Me.Controls.SetChildIndex(Me.pnlHead, 0)
        Me.Controls.SetChildIndex(Me.lblVerzeichnis, 0)
        Me.Controls.SetChildIndex(Me.lvwTasks, 0)
        Me.Controls.SetChildIndex(Me.lblInfo, 0)
        Me.Controls.SetChildIndex(Me.lblSpeicherBedarfInfo, 0)
        Me.Controls.SetChildIndex(Me.lblVerfuegbarInfo, 0)
        Me.Controls.SetChildIndex(Me.lblSpeicherBedarf, 0)
        Me.Controls.SetChildIndex(Me.lblVerfuegbar, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.fraZielverzeichnis, 0)
        Me.Controls.SetChildIndex(Me.lblZielverzeichnis, 0)
        Me.Controls.SetChildIndex(Me.FreiWaehlbarerOrdnerRadioButton, 0)
        Me.Controls.SetChildIndex(Me.ProgrammeOrdnerRadioButton, 0)
        Me.Controls.SetChildIndex(Me.NetzwerkOrdnerRadioButton, 0)
        Me.pnlHead.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.fraZielverzeichnis.ResumeLayout(False)
        Me.fraZielverzeichnis.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lvwTasks As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSpace As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtVerzeichnis As Fensania.Setup.PathTextBox
    Friend WithEvents lblVerzeichnis As System.Windows.Forms.Label
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdInstall As System.Windows.Forms.Button
    Friend WithEvents lblSpeicherBedarfInfo As System.Windows.Forms.Label
    Friend WithEvents lblVerfuegbarInfo As System.Windows.Forms.Label
    Friend WithEvents lblSpeicherBedarf As System.Windows.Forms.Label
    Friend WithEvents lblVerfuegbar As System.Windows.Forms.Label
    Friend WithEvents lblRechte As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fraZielverzeichnis As System.Windows.Forms.GroupBox
    Friend WithEvents lblZielverzeichnis As System.Windows.Forms.Label
    Friend WithEvents FreiWaehlbarerOrdnerRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ProgrammeOrdnerRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NetzwerkOrdnerRadioButton As System.Windows.Forms.RadioButton
End Class
