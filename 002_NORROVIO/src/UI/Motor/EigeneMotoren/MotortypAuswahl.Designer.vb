Namespace UI.Motor.EigeneMotoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MotortypAuswahl
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SchrittmotorRadButton = New Telerik.WinControls.UI.RadButton()
        Me.ServomotorRadButton = New Telerik.WinControls.UI.RadButton()
        Me.BitteWaehlenSieDenMotortypLabel = New Telerik.WinControls.UI.RadLabel()
        CType(Me.SchrittmotorRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServomotorRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SchrittmotorRadButton
        '
        Me.SchrittmotorRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SchrittmotorRadButton.Image = My.Resources.Res_Motor.Motoreingabe_Stepper_Motor_Icon
        Me.SchrittmotorRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.SchrittmotorRadButton.Location = New System.Drawing.Point(193, 37)
        Me.SchrittmotorRadButton.Name = "SchrittmotorRadButton"
        Me.SchrittmotorRadButton.Size = New System.Drawing.Size(171, 126)
        Me.SchrittmotorRadButton.TabIndex = 2
        Me.SchrittmotorRadButton.Text = "Schrittmotor"
        Me.SchrittmotorRadButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'ServomotorRadButton
        '
        Me.ServomotorRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ServomotorRadButton.Image = My.Resources.Res_Motor.Motoreingabe_Servo_Motor_Icon
        Me.ServomotorRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ServomotorRadButton.Location = New System.Drawing.Point(16, 37)
        Me.ServomotorRadButton.Name = "ServomotorRadButton"
        Me.ServomotorRadButton.Size = New System.Drawing.Size(171, 126)
        Me.ServomotorRadButton.TabIndex = 1
        Me.ServomotorRadButton.Text = "Servomotor"
        Me.ServomotorRadButton.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'BitteWaehlenSieDenMotortypLabel
        '
        Me.BitteWaehlenSieDenMotortypLabel.AutoSize = True
        Me.BitteWaehlenSieDenMotortypLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BitteWaehlenSieDenMotortypLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.BitteWaehlenSieDenMotortypLabel.Location = New System.Drawing.Point(12, 9)
        Me.BitteWaehlenSieDenMotortypLabel.Name = "BitteWaehlenSieDenMotortypLabel"
        Me.BitteWaehlenSieDenMotortypLabel.Size = New System.Drawing.Size(242, 21)
        Me.BitteWaehlenSieDenMotortypLabel.TabIndex = 0
        Me.BitteWaehlenSieDenMotortypLabel.Text = "Bitte wählen Sie den Motortyp"
        '
        'MotortypAuswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(381, 175)
        Me.Controls.Add(Me.BitteWaehlenSieDenMotortypLabel)
        Me.Controls.Add(Me.SchrittmotorRadButton)
        Me.Controls.Add(Me.ServomotorRadButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MotortypAuswahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MotortypAuswahl"
        CType(Me.SchrittmotorRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServomotorRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SchrittmotorRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ServomotorRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents BitteWaehlenSieDenMotortypLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
