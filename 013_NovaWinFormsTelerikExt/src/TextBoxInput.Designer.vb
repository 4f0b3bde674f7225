<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TextBoxInput
    Inherits Telerik.WinControls.UI.RadForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CancelRadButton = New Telerik.WinControls.UI.RadButton()
        Me.OkRadButton = New Telerik.WinControls.UI.RadButton()
        Me.RadTextBox1 = New Telerik.WinControls.UI.RadTextBox()
        CType(Me.CancelRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OkRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelRadButton
        '
        Me.CancelRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelRadButton.Location = New System.Drawing.Point(390, 144)
        Me.CancelRadButton.Name = "CancelRadButton"
        Me.CancelRadButton.Size = New System.Drawing.Size(110, 24)
        Me.CancelRadButton.TabIndex = 0
        Me.CancelRadButton.Text = "Cancel"
        Me.CancelRadButton.ThemeName = "Windows7"
        '
        'OkRadButton
        '
        Me.OkRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkRadButton.Location = New System.Drawing.Point(274, 144)
        Me.OkRadButton.Name = "OkRadButton"
        Me.OkRadButton.Size = New System.Drawing.Size(110, 24)
        Me.OkRadButton.TabIndex = 0
        Me.OkRadButton.Text = "OK"
        Me.OkRadButton.ThemeName = "Windows7"
        '
        'RadTextBox1
        '
        Me.RadTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadTextBox1.AutoSize = False
        Me.RadTextBox1.Location = New System.Drawing.Point(12, 12)
        Me.RadTextBox1.Multiline = True
        Me.RadTextBox1.Name = "RadTextBox1"
        Me.RadTextBox1.Size = New System.Drawing.Size(488, 126)
        Me.RadTextBox1.TabIndex = 1
        '
        'TextBoxInput
        '
        Me.AcceptButton = Me.OkRadButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelRadButton
        Me.ClientSize = New System.Drawing.Size(512, 180)
        Me.Controls.Add(Me.RadTextBox1)
        Me.Controls.Add(Me.OkRadButton)
        Me.Controls.Add(Me.CancelRadButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 210)
        Me.Name = "TextBoxInput"
        Me.RootElement.ApplyShapeToControl = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DocumentSelection"
        Me.ThemeName = "Windows7"
        CType(Me.CancelRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OkRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CancelRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents OkRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadTextBox1 As Telerik.WinControls.UI.RadTextBox
End Class
