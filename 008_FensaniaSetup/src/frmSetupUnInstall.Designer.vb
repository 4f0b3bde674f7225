<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupUnInstall
    Inherits NORROVIO.UI.Dialoge.frmNorrovioBaseDialog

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupUnInstall))
        Me.lblPath = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lblKomponente = New System.Windows.Forms.Label()
        Me.lblKomponenteInfo = New System.Windows.Forms.Label()
        Me.lblHinweis = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdUninstall = New System.Windows.Forms.Button()
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.cmdComplete = New System.Windows.Forms.Button()
        Me.lblRechte = New System.Windows.Forms.Label()
        Me.lblPathSettings = New System.Windows.Forms.Label()
        Me.chkDeleteSettings = New System.Windows.Forms.CheckBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlHead.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        'lblPath
        '
        Me.lblPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.lblPath.Location = New System.Drawing.Point(10, 170)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(528, 16)
        Me.lblPath.TabIndex = 11
        Me.lblPath.Text = "lblPath"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(10, 306)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(528, 16)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.TabIndex = 10
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(10, 280)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(528, 16)
        Me.lblFile.TabIndex = 9
        Me.lblFile.Text = "lblFile"
        '
        'lblKomponente
        '
        Me.lblKomponente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKomponente.Location = New System.Drawing.Point(10, 256)
        Me.lblKomponente.Name = "lblKomponente"
        Me.lblKomponente.Size = New System.Drawing.Size(528, 16)
        Me.lblKomponente.TabIndex = 8
        Me.lblKomponente.Text = "lblKomponente"
        '
        'lblKomponenteInfo
        '
        Me.lblKomponenteInfo.Location = New System.Drawing.Point(10, 240)
        Me.lblKomponenteInfo.Name = "lblKomponenteInfo"
        Me.lblKomponenteInfo.Size = New System.Drawing.Size(528, 16)
        Me.lblKomponenteInfo.TabIndex = 7
        Me.lblKomponenteInfo.Text = "lblKomponenteInfo"
        '
        'lblHinweis
        '
        Me.lblHinweis.Location = New System.Drawing.Point(10, 138)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(528, 32)
        Me.lblHinweis.TabIndex = 6
        Me.lblHinweis.Text = "lblHinweis"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.Location = New System.Drawing.Point(420, 15)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(117, 30)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdUninstall
        '
        Me.cmdUninstall.BackColor = System.Drawing.Color.White
        Me.cmdUninstall.Location = New System.Drawing.Point(297, 15)
        Me.cmdUninstall.Name = "cmdUninstall"
        Me.cmdUninstall.Size = New System.Drawing.Size(117, 30)
        Me.cmdUninstall.TabIndex = 12
        Me.cmdUninstall.Text = "cmdUninstall"
        Me.cmdUninstall.UseVisualStyleBackColor = False
        '
        'BackgroundWorker
        '
        Me.BackgroundWorker.WorkerReportsProgress = True
        Me.BackgroundWorker.WorkerSupportsCancellation = True
        '
        'cmdComplete
        '
        Me.cmdComplete.BackColor = System.Drawing.Color.White
        Me.cmdComplete.Location = New System.Drawing.Point(297, 14)
        Me.cmdComplete.Name = "cmdComplete"
        Me.cmdComplete.Size = New System.Drawing.Size(117, 30)
        Me.cmdComplete.TabIndex = 14
        Me.cmdComplete.Text = "cmdComplete"
        Me.cmdComplete.UseVisualStyleBackColor = False
        '
        'lblRechte
        '
        Me.lblRechte.AutoSize = True
        Me.lblRechte.ForeColor = System.Drawing.Color.Red
        Me.lblRechte.Location = New System.Drawing.Point(12, 350)
        Me.lblRechte.Name = "lblRechte"
        Me.lblRechte.Size = New System.Drawing.Size(52, 13)
        Me.lblRechte.TabIndex = 15
        Me.lblRechte.Text = "lblRechte"
        Me.lblRechte.Visible = False
        '
        'lblPathSettings
        '
        Me.lblPathSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.lblPathSettings.Location = New System.Drawing.Point(10, 215)
        Me.lblPathSettings.Name = "lblPathSettings"
        Me.lblPathSettings.Size = New System.Drawing.Size(528, 16)
        Me.lblPathSettings.TabIndex = 16
        Me.lblPathSettings.Text = "lblPathSettings"
        '
        'chkDeleteSettings
        '
        Me.chkDeleteSettings.AutoSize = True
        Me.chkDeleteSettings.Location = New System.Drawing.Point(13, 195)
        Me.chkDeleteSettings.Name = "chkDeleteSettings"
        Me.chkDeleteSettings.Size = New System.Drawing.Size(113, 17)
        Me.chkDeleteSettings.TabIndex = 17
        Me.chkDeleteSettings.Text = "chkDeleteSettings"
        Me.chkDeleteSettings.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmdUninstall)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdComplete)
        Me.Panel1.Location = New System.Drawing.Point(0, 406)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 57)
        Me.Panel1.TabIndex = 18
        '
        'frmSetupUnInstall
        '
        Me.ClientSize = New System.Drawing.Size(549, 463)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkDeleteSettings)
        Me.Controls.Add(Me.lblPathSettings)
        Me.Controls.Add(Me.lblRechte)
        Me.Controls.Add(Me.lblPath)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblKomponente)
        Me.Controls.Add(Me.lblKomponenteInfo)
        Me.Controls.Add(Me.lblHinweis)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetupUnInstall"
        Me.Controls.SetChildIndex(Me.pnlHead, 0)
        Me.Controls.SetChildIndex(Me.lblHinweis, 0)
        Me.Controls.SetChildIndex(Me.lblKomponenteInfo, 0)
        Me.Controls.SetChildIndex(Me.lblKomponente, 0)
        Me.Controls.SetChildIndex(Me.lblFile, 0)
        Me.Controls.SetChildIndex(Me.ProgressBar, 0)
        Me.Controls.SetChildIndex(Me.lblPath, 0)
        Me.Controls.SetChildIndex(Me.lblRechte, 0)
        Me.Controls.SetChildIndex(Me.lblPathSettings, 0)
        Me.Controls.SetChildIndex(Me.chkDeleteSettings, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.pnlHead.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblKomponente As System.Windows.Forms.Label
    Friend WithEvents lblKomponenteInfo As System.Windows.Forms.Label
    Friend WithEvents lblHinweis As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdUninstall As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents cmdComplete As System.Windows.Forms.Button
    Friend WithEvents lblRechte As System.Windows.Forms.Label
    Friend WithEvents lblPathSettings As System.Windows.Forms.Label
    Friend WithEvents chkDeleteSettings As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
