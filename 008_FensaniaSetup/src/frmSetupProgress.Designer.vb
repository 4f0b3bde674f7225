<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupProgress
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupProgress))
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lblKomponente = New System.Windows.Forms.Label()
        Me.lblKomponenteInfo = New System.Windows.Forms.Label()
        Me.lblHinweis = New System.Windows.Forms.Label()
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.lblDatei = New System.Windows.Forms.Label()
        Me.lblFileDest = New System.Windows.Forms.Label()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.lblDest = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlHead.SuspendLayout()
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
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(13, 375)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(528, 16)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.TabIndex = 0
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(91, 306)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(447, 32)
        Me.lblFile.TabIndex = 6
        Me.lblFile.Text = "lblFile"
        '
        'lblKomponente
        '
        Me.lblKomponente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKomponente.Location = New System.Drawing.Point(10, 242)
        Me.lblKomponente.Name = "lblKomponente"
        Me.lblKomponente.Size = New System.Drawing.Size(528, 16)
        Me.lblKomponente.TabIndex = 5
        Me.lblKomponente.Text = "lblKomponente"
        '
        'lblKomponenteInfo
        '
        Me.lblKomponenteInfo.Location = New System.Drawing.Point(10, 226)
        Me.lblKomponenteInfo.Name = "lblKomponenteInfo"
        Me.lblKomponenteInfo.Size = New System.Drawing.Size(528, 16)
        Me.lblKomponenteInfo.TabIndex = 4
        Me.lblKomponenteInfo.Text = "lblKomponenteInfo"
        '
        'lblHinweis
        '
        Me.lblHinweis.Location = New System.Drawing.Point(10, 138)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(528, 64)
        Me.lblHinweis.TabIndex = 3
        Me.lblHinweis.Text = "lblHinweis"
        '
        'BackgroundWorker
        '
        Me.BackgroundWorker.WorkerReportsProgress = True
        Me.BackgroundWorker.WorkerSupportsCancellation = True
        '
        'lblDatei
        '
        Me.lblDatei.AutoSize = True
        Me.lblDatei.Location = New System.Drawing.Point(10, 280)
        Me.lblDatei.Name = "lblDatei"
        Me.lblDatei.Size = New System.Drawing.Size(42, 13)
        Me.lblDatei.TabIndex = 7
        Me.lblDatei.Text = "lblDatei"
        '
        'lblFileDest
        '
        Me.lblFileDest.Location = New System.Drawing.Point(91, 347)
        Me.lblFileDest.Name = "lblFileDest"
        Me.lblFileDest.Size = New System.Drawing.Size(443, 13)
        Me.lblFileDest.TabIndex = 8
        Me.lblFileDest.Text = "lblFileDest"
        '
        'lblSource
        '
        Me.lblSource.AutoSize = True
        Me.lblSource.Location = New System.Drawing.Point(24, 306)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(51, 13)
        Me.lblSource.TabIndex = 9
        Me.lblSource.Text = "lblSource"
        '
        'lblDest
        '
        Me.lblDest.AutoSize = True
        Me.lblDest.Location = New System.Drawing.Point(24, 347)
        Me.lblDest.Name = "lblDest"
        Me.lblDest.Size = New System.Drawing.Size(39, 13)
        Me.lblDest.TabIndex = 10
        Me.lblDest.Text = "lblDest"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(0, 406)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 57)
        Me.Panel1.TabIndex = 11
        '
        'frmSetupProgress
        '
        Me.ClientSize = New System.Drawing.Size(549, 463)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblDest)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.lblFileDest)
        Me.Controls.Add(Me.lblDatei)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblKomponente)
        Me.Controls.Add(Me.lblKomponenteInfo)
        Me.Controls.Add(Me.lblHinweis)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetupProgress"
        Me.Controls.SetChildIndex(Me.pnlHead, 0)
        Me.Controls.SetChildIndex(Me.lblHinweis, 0)
        Me.Controls.SetChildIndex(Me.lblKomponenteInfo, 0)
        Me.Controls.SetChildIndex(Me.lblKomponente, 0)
        Me.Controls.SetChildIndex(Me.lblFile, 0)
        Me.Controls.SetChildIndex(Me.ProgressBar, 0)
        Me.Controls.SetChildIndex(Me.lblDatei, 0)
        Me.Controls.SetChildIndex(Me.lblFileDest, 0)
        Me.Controls.SetChildIndex(Me.lblSource, 0)
        Me.Controls.SetChildIndex(Me.lblDest, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.pnlHead.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblKomponente As System.Windows.Forms.Label
    Friend WithEvents lblKomponenteInfo As System.Windows.Forms.Label
    Friend WithEvents lblHinweis As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblDatei As System.Windows.Forms.Label
    Friend WithEvents lblFileDest As System.Windows.Forms.Label
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents lblDest As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
