Namespace UI.Dialoge

    ''' <summary>
    ''' Base of the NORROVIO dialog windows (the setup's step windows): a fixed dialog with a white head panel
    ''' (pnlHead, the logo as its background image) and a line beneath it (PanelLine). SetTexte writes the
    ''' texts of the current UI language; each dialog overrides it.
    ''' </summary>
    Public Class frmNorrovioBaseDialog
        Inherits System.Windows.Forms.Form

        Public Sub New()
            InitializeComponent()
        End Sub

        Public Overridable Sub SetTexte()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.pnlHead = New System.Windows.Forms.Panel()
            Me.PanelLine = New System.Windows.Forms.Panel()
            Me.pnlHead.SuspendLayout()
            Me.SuspendLayout()
            '
            'pnlHead
            '
            Me.pnlHead.BackColor = System.Drawing.Color.White
            Me.pnlHead.Controls.Add(Me.PanelLine)
            Me.pnlHead.Location = New System.Drawing.Point(0, 0)
            Me.pnlHead.Name = "pnlHead"
            Me.pnlHead.Size = New System.Drawing.Size(549, 94)
            Me.pnlHead.TabIndex = 0
            '
            'PanelLine
            '
            Me.PanelLine.BackColor = System.Drawing.Color.Gray
            Me.PanelLine.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.PanelLine.Name = "PanelLine"
            Me.PanelLine.Size = New System.Drawing.Size(549, 1)
            Me.PanelLine.TabIndex = 0
            '
            'frmNorrovioBaseDialog
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.ClientSize = New System.Drawing.Size(549, 463)
            Me.Controls.Add(Me.pnlHead)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmNorrovioBaseDialog"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.pnlHead.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub

        Protected Friend WithEvents pnlHead As System.Windows.Forms.Panel
        Protected Friend WithEvents PanelLine As System.Windows.Forms.Panel

    End Class

End Namespace
