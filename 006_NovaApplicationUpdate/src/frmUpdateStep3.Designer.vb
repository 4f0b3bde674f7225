<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateStep3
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
        Me.cmdStep2 = New System.Windows.Forms.Button
        Me.cmdStep4 = New System.Windows.Forms.Button
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.FileListControl = New FileListControl
        Me.pnlStep.SuspendLayout()
        Me.pnlNav.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStep
        '
        Me.pnlStep.Controls.Add(Me.FileListControl)
        Me.pnlStep.Controls.Add(Me.pnlStatus)
        '
        'pnlNav
        '
        Me.pnlNav.Controls.Add(Me.cmdStep2)
        Me.pnlNav.Controls.Add(Me.cmdStep4)
        '
        'cmdStep2
        '
        Me.cmdStep2.Location = New System.Drawing.Point(329, 3)
        Me.cmdStep2.Name = "cmdStep2"
        Me.cmdStep2.Size = New System.Drawing.Size(109, 23)
        Me.cmdStep2.TabIndex = 10
        Me.cmdStep2.Text = "cmdStep2"
        Me.cmdStep2.UseVisualStyleBackColor = True
        '
        'cmdStep4
        '
        Me.cmdStep4.Enabled = False
        Me.cmdStep4.Location = New System.Drawing.Point(444, 3)
        Me.cmdStep4.Name = "cmdStep4"
        Me.cmdStep4.Size = New System.Drawing.Size(109, 23)
        Me.cmdStep4.TabIndex = 9
        Me.cmdStep4.Text = "cmdStep4"
        Me.cmdStep4.UseVisualStyleBackColor = True
        '
        'pnlStatus
        '
        Me.pnlStatus.Controls.Add(Me.ProgressBar)
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Location = New System.Drawing.Point(0, 219)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(556, 50)
        Me.pnlStatus.TabIndex = 1
        '
        'ProgressBar
        '
        Me.ProgressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar.Location = New System.Drawing.Point(0, 27)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(556, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 1
        '
        'FileListControl
        '
        Me.FileListControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileListControl.FileList = Nothing
        Me.FileListControl.Location = New System.Drawing.Point(0, 0)
        Me.FileListControl.Name = "FileListControl"
        Me.FileListControl.Size = New System.Drawing.Size(556, 219)
        Me.FileListControl.TabIndex = 2
        '
        'frmUpdateStep3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(711, 430)
        Me.ControlBox = False
        Me.Name = "frmUpdateStep3"
        Me.pnlStep.ResumeLayout(False)
        Me.pnlNav.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdStep2 As System.Windows.Forms.Button
    Friend WithEvents cmdStep4 As System.Windows.Forms.Button
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FileListControl As Nova.ApplicationUpdate.FileListControl
End Class
