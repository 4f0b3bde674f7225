<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupAGBs
    Inherits NORROVIO.UI.Dialoge.frmNorrovioBaseDialog

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupAGBs))
        Me.lblBitteLesen = New System.Windows.Forms.Label()
        Me.txtNutzungsbedingungen = New System.Windows.Forms.TextBox()
        Me.optNotAccept = New System.Windows.Forms.RadioButton()
        Me.optAccept = New System.Windows.Forms.RadioButton()
        Me.lblNutzungsBedingungen = New System.Windows.Forms.Label()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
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
        'lblBitteLesen
        '
        Me.lblBitteLesen.Location = New System.Drawing.Point(9, 166)
        Me.lblBitteLesen.Name = "lblBitteLesen"
        Me.lblBitteLesen.Size = New System.Drawing.Size(528, 32)
        Me.lblBitteLesen.TabIndex = 4
        Me.lblBitteLesen.Text = "lblBitteLesen"
        '
        'txtNutzungsbedingungen
        '
        Me.txtNutzungsbedingungen.BackColor = System.Drawing.Color.White
        Me.txtNutzungsbedingungen.Location = New System.Drawing.Point(9, 198)
        Me.txtNutzungsbedingungen.Multiline = True
        Me.txtNutzungsbedingungen.Name = "txtNutzungsbedingungen"
        Me.txtNutzungsbedingungen.ReadOnly = True
        Me.txtNutzungsbedingungen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNutzungsbedingungen.Size = New System.Drawing.Size(528, 152)
        Me.txtNutzungsbedingungen.TabIndex = 5
        Me.txtNutzungsbedingungen.Text = "txtNutzungsbedingungen"
        '
        'optNotAccept
        '
        Me.optNotAccept.Checked = True
        Me.optNotAccept.Location = New System.Drawing.Point(9, 385)
        Me.optNotAccept.Name = "optNotAccept"
        Me.optNotAccept.Size = New System.Drawing.Size(472, 16)
        Me.optNotAccept.TabIndex = 7
        Me.optNotAccept.TabStop = True
        Me.optNotAccept.Text = "optNotAccept"
        '
        'optAccept
        '
        Me.optAccept.Location = New System.Drawing.Point(9, 363)
        Me.optAccept.Name = "optAccept"
        Me.optAccept.Size = New System.Drawing.Size(472, 16)
        Me.optAccept.TabIndex = 6
        Me.optAccept.Text = "optAccept"
        '
        'lblNutzungsBedingungen
        '
        Me.lblNutzungsBedingungen.Location = New System.Drawing.Point(9, 142)
        Me.lblNutzungsBedingungen.Name = "lblNutzungsBedingungen"
        Me.lblNutzungsBedingungen.Size = New System.Drawing.Size(528, 16)
        Me.lblNutzungsBedingungen.TabIndex = 3
        Me.lblNutzungsBedingungen.Text = "lblNutzungsBedingungen"
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.White
        Me.cmdBack.Location = New System.Drawing.Point(297, 15)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(117, 30)
        Me.cmdBack.TabIndex = 8
        Me.cmdBack.Text = "cmdBack"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.Color.White
        Me.cmdNext.Location = New System.Drawing.Point(420, 15)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(117, 30)
        Me.cmdNext.TabIndex = 0
        Me.cmdNext.Text = "cmdNext"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmdBack)
        Me.Panel1.Controls.Add(Me.cmdNext)
        Me.Panel1.Location = New System.Drawing.Point(0, 406)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 57)
        Me.Panel1.TabIndex = 9
        '
        'frmSetupAGBs
        '
        Me.ClientSize = New System.Drawing.Size(549, 463)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblBitteLesen)
        Me.Controls.Add(Me.txtNutzungsbedingungen)
        Me.Controls.Add(Me.optNotAccept)
        Me.Controls.Add(Me.optAccept)
        Me.Controls.Add(Me.lblNutzungsBedingungen)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetupAGBs"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Controls.SetChildIndex(Me.pnlHead, 0)
        Me.Controls.SetChildIndex(Me.lblNutzungsBedingungen, 0)
        Me.Controls.SetChildIndex(Me.optAccept, 0)
        Me.Controls.SetChildIndex(Me.optNotAccept, 0)
        Me.Controls.SetChildIndex(Me.txtNutzungsbedingungen, 0)
        Me.Controls.SetChildIndex(Me.lblBitteLesen, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.pnlHead.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBitteLesen As System.Windows.Forms.Label
    Friend WithEvents txtNutzungsbedingungen As System.Windows.Forms.TextBox
    Friend WithEvents optNotAccept As System.Windows.Forms.RadioButton
    Friend WithEvents optAccept As System.Windows.Forms.RadioButton
    Friend WithEvents lblNutzungsBedingungen As System.Windows.Forms.Label
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
