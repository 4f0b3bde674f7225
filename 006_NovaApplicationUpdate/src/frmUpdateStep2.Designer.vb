<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateStep2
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
        Me.cmdStep3 = New System.Windows.Forms.Button
        Me.cmdStep1 = New System.Windows.Forms.Button
        Me.FileListControl = New FileListControl
        Me.pnlStep.SuspendLayout()
        Me.pnlNav.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStep
        '
        Me.pnlStep.Controls.Add(Me.FileListControl)
        '
        'pnlNav
        '
        Me.pnlNav.Controls.Add(Me.cmdStep1)
        Me.pnlNav.Controls.Add(Me.cmdStep3)
        '
        'cmdStep3
        '
        Me.cmdStep3.Location = New System.Drawing.Point(444, 8)
        Me.cmdStep3.Name = "cmdStep3"
        Me.cmdStep3.Size = New System.Drawing.Size(109, 23)
        Me.cmdStep3.TabIndex = 5
        Me.cmdStep3.Text = "cmdStep3"
        Me.cmdStep3.UseVisualStyleBackColor = True
        '
        'cmdStep1
        '
        Me.cmdStep1.Location = New System.Drawing.Point(329, 8)
        Me.cmdStep1.Name = "cmdStep1"
        Me.cmdStep1.Size = New System.Drawing.Size(109, 23)
        Me.cmdStep1.TabIndex = 6
        Me.cmdStep1.Text = "cmdStep1"
        Me.cmdStep1.UseVisualStyleBackColor = True
        '
        'FileListControl
        '
        Me.FileListControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileListControl.FileList = Nothing
        Me.FileListControl.Location = New System.Drawing.Point(0, 0)
        Me.FileListControl.Name = "FileListControl"
        Me.FileListControl.Size = New System.Drawing.Size(556, 255)
        Me.FileListControl.TabIndex = 0
        '
        'frmUpdateStep2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(711, 430)
        Me.Name = "frmUpdateStep2"
        Me.pnlStep.ResumeLayout(False)
        Me.pnlNav.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdStep1 As System.Windows.Forms.Button
    Friend WithEvents cmdStep3 As System.Windows.Forms.Button
    Friend WithEvents FileListControl As Nova.ApplicationUpdate.FileListControl
End Class
