<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupShellLinks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupShellLinks))
        Me.lblHinweisAktionen = New System.Windows.Forms.Label()
        Me.chkOpen = New System.Windows.Forms.CheckBox()
        Me.chkCreateDeskTopShellLink = New System.Windows.Forms.CheckBox()
        Me.optShellLinksUser = New System.Windows.Forms.RadioButton()
        Me.optShellLinksAll = New System.Windows.Forms.RadioButton()
        Me.lblHinweisShellLinks = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdComplete = New System.Windows.Forms.Button()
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
        'lblHinweisAktionen
        '
        Me.lblHinweisAktionen.Location = New System.Drawing.Point(12, 140)
        Me.lblHinweisAktionen.Name = "lblHinweisAktionen"
        Me.lblHinweisAktionen.Size = New System.Drawing.Size(520, 56)
        Me.lblHinweisAktionen.TabIndex = 11
        Me.lblHinweisAktionen.Text = "lblHinweisAktionen"
        '
        'chkOpen
        '
        Me.chkOpen.Checked = True
        Me.chkOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpen.Location = New System.Drawing.Point(24, 221)
        Me.chkOpen.Name = "chkOpen"
        Me.chkOpen.Size = New System.Drawing.Size(508, 16)
        Me.chkOpen.TabIndex = 10
        Me.chkOpen.Text = "chkOpen"
        '
        'chkCreateDeskTopShellLink
        '
        Me.chkCreateDeskTopShellLink.Checked = True
        Me.chkCreateDeskTopShellLink.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateDeskTopShellLink.Location = New System.Drawing.Point(24, 199)
        Me.chkCreateDeskTopShellLink.Name = "chkCreateDeskTopShellLink"
        Me.chkCreateDeskTopShellLink.Size = New System.Drawing.Size(508, 16)
        Me.chkCreateDeskTopShellLink.TabIndex = 9
        Me.chkCreateDeskTopShellLink.Text = "chkCreateDeskTopShellLink"
        '
        'optShellLinksUser
        '
        Me.optShellLinksUser.Location = New System.Drawing.Point(24, 337)
        Me.optShellLinksUser.Name = "optShellLinksUser"
        Me.optShellLinksUser.Size = New System.Drawing.Size(280, 16)
        Me.optShellLinksUser.TabIndex = 8
        Me.optShellLinksUser.Text = "optShellLinksUser"
        '
        'optShellLinksAll
        '
        Me.optShellLinksAll.Checked = True
        Me.optShellLinksAll.Location = New System.Drawing.Point(24, 359)
        Me.optShellLinksAll.Name = "optShellLinksAll"
        Me.optShellLinksAll.Size = New System.Drawing.Size(280, 16)
        Me.optShellLinksAll.TabIndex = 7
        Me.optShellLinksAll.TabStop = True
        Me.optShellLinksAll.Text = "optShellLinksAll"
        '
        'lblHinweisShellLinks
        '
        Me.lblHinweisShellLinks.Location = New System.Drawing.Point(12, 278)
        Me.lblHinweisShellLinks.Name = "lblHinweisShellLinks"
        Me.lblHinweisShellLinks.Size = New System.Drawing.Size(520, 56)
        Me.lblHinweisShellLinks.TabIndex = 6
        Me.lblHinweisShellLinks.Text = "lblHinweisShellLinks"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.Location = New System.Drawing.Point(297, 15)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(117, 30)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Visible = False
        '
        'cmdComplete
        '
        Me.cmdComplete.BackColor = System.Drawing.Color.White
        Me.cmdComplete.Location = New System.Drawing.Point(420, 15)
        Me.cmdComplete.Name = "cmdComplete"
        Me.cmdComplete.Size = New System.Drawing.Size(117, 30)
        Me.cmdComplete.TabIndex = 12
        Me.cmdComplete.Text = "cmdComplete"
        Me.cmdComplete.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdComplete)
        Me.Panel1.Location = New System.Drawing.Point(0, 406)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 57)
        Me.Panel1.TabIndex = 14
        '
        'frmSetupShellLinks
        '
        Me.ClientSize = New System.Drawing.Size(549, 463)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblHinweisAktionen)
        Me.Controls.Add(Me.chkOpen)
        Me.Controls.Add(Me.chkCreateDeskTopShellLink)
        Me.Controls.Add(Me.optShellLinksUser)
        Me.Controls.Add(Me.optShellLinksAll)
        Me.Controls.Add(Me.lblHinweisShellLinks)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetupShellLinks"
        Me.Controls.SetChildIndex(Me.pnlHead, 0)
        Me.Controls.SetChildIndex(Me.lblHinweisShellLinks, 0)
        Me.Controls.SetChildIndex(Me.optShellLinksAll, 0)
        Me.Controls.SetChildIndex(Me.optShellLinksUser, 0)
        Me.Controls.SetChildIndex(Me.chkCreateDeskTopShellLink, 0)
        Me.Controls.SetChildIndex(Me.chkOpen, 0)
        Me.Controls.SetChildIndex(Me.lblHinweisAktionen, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.pnlHead.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHinweisAktionen As System.Windows.Forms.Label
    Friend WithEvents chkOpen As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateDeskTopShellLink As System.Windows.Forms.CheckBox
    Friend WithEvents optShellLinksUser As System.Windows.Forms.RadioButton
    Friend WithEvents optShellLinksAll As System.Windows.Forms.RadioButton
    Friend WithEvents lblHinweisShellLinks As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdComplete As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
