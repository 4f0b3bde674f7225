<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateStep1
    Inherits frmUpdateBase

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
        Me.lblWillkommen = New System.Windows.Forms.Label
        Me.cmdStep2 = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.pnlStep.SuspendLayout()
        Me.pnlNav.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStep
        '
        Me.pnlStep.Controls.Add(Me.lblWillkommen)
        '
        'pnlNav
        '
        Me.pnlNav.Controls.Add(Me.cmdAbbrechen)
        Me.pnlNav.Controls.Add(Me.cmdStep2)
        '
        'lblWillkommen
        '
        Me.lblWillkommen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWillkommen.Location = New System.Drawing.Point(0, 0)
        Me.lblWillkommen.Name = "lblWillkommen"
        Me.lblWillkommen.Size = New System.Drawing.Size(556, 248)
        Me.lblWillkommen.TabIndex = 3
        Me.lblWillkommen.Text = "lblWillkommen"
        '
        'cmdStep2
        '
        Me.cmdStep2.Location = New System.Drawing.Point(444, 3)
        Me.cmdStep2.Name = "cmdStep2"
        Me.cmdStep2.Size = New System.Drawing.Size(109, 23)
        Me.cmdStep2.TabIndex = 2
        Me.cmdStep2.Text = "cmdStep2"
        Me.cmdStep2.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(329, 3)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(109, 23)
        Me.cmdAbbrechen.TabIndex = 3
        Me.cmdAbbrechen.Text = "cmdAbbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'frmUpdateStep1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(711, 430)
        Me.Name = "frmUpdateStep1"
        Me.pnlStep.ResumeLayout(False)
        Me.pnlNav.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblWillkommen As System.Windows.Forms.Label
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents cmdStep2 As System.Windows.Forms.Button

End Class
