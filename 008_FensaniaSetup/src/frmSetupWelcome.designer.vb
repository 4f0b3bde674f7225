<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupWelcome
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupWelcome))
        Me.lblWelcome = New System.Windows.Forms.Label()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.grpLanguage = New System.Windows.Forms.GroupBox()
        Me.lblComboBox = New System.Windows.Forms.Label()
        Me.cboLanguage = New System.Windows.Forms.ComboBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlHead.SuspendLayout()
        Me.grpLanguage.SuspendLayout()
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
        'lblWelcome
        '
        Me.lblWelcome.AutoSize = True
        Me.lblWelcome.Location = New System.Drawing.Point(13, 152)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(62, 13)
        Me.lblWelcome.TabIndex = 3
        Me.lblWelcome.Text = "lblWelcome"
        '
        'lblHint
        '
        Me.lblHint.Location = New System.Drawing.Point(13, 186)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(521, 47)
        Me.lblHint.TabIndex = 4
        Me.lblHint.Text = "lblHint"
        '
        'grpLanguage
        '
        Me.grpLanguage.Controls.Add(Me.lblComboBox)
        Me.grpLanguage.Controls.Add(Me.cboLanguage)
        Me.grpLanguage.Location = New System.Drawing.Point(16, 236)
        Me.grpLanguage.Name = "grpLanguage"
        Me.grpLanguage.Size = New System.Drawing.Size(521, 59)
        Me.grpLanguage.TabIndex = 5
        Me.grpLanguage.TabStop = False
        Me.grpLanguage.Text = "grpLanguage"
        '
        'lblComboBox
        '
        Me.lblComboBox.AutoSize = True
        Me.lblComboBox.Location = New System.Drawing.Point(17, 22)
        Me.lblComboBox.Name = "lblComboBox"
        Me.lblComboBox.Size = New System.Drawing.Size(68, 13)
        Me.lblComboBox.TabIndex = 0
        Me.lblComboBox.Text = "lblComboBox"
        '
        'cboLanguage
        '
        Me.cboLanguage.BackColor = System.Drawing.Color.White
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(244, 19)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(197, 21)
        Me.cboLanguage.TabIndex = 1
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.Color.White
        Me.cmdNext.Location = New System.Drawing.Point(417, 15)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(117, 30)
        Me.cmdNext.TabIndex = 0
        Me.cmdNext.Text = "cmdNext"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.Location = New System.Drawing.Point(294, 15)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(117, 30)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdNext)
        Me.Panel1.Location = New System.Drawing.Point(0, 406)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 57)
        Me.Panel1.TabIndex = 7
        '
        'frmSetupWelcome
        '
        Me.ClientSize = New System.Drawing.Size(549, 463)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpLanguage)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.lblWelcome)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetupWelcome"
        Me.Controls.SetChildIndex(Me.pnlHead, 0)
        Me.Controls.SetChildIndex(Me.lblWelcome, 0)
        Me.Controls.SetChildIndex(Me.lblHint, 0)
        Me.Controls.SetChildIndex(Me.grpLanguage, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.pnlHead.ResumeLayout(False)
        Me.grpLanguage.ResumeLayout(False)
        Me.grpLanguage.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents grpLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblComboBox As System.Windows.Forms.Label
    Friend WithEvents cboLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
