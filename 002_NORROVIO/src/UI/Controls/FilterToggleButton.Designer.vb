Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterToggleButton
    Inherits NORROVIO.UI.Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.TextLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Switch = New Telerik.WinControls.UI.RadToggleSwitch()
        Me.PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.TelerikMetroTheme = New Telerik.WinControls.Themes.TelerikMetroTheme()
        CType(Me.GroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox.SuspendLayout()
        CType(Me.TextLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Switch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox
        '
        Me.GroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.GroupBox.Controls.Add(Me.TextLabel)
        Me.GroupBox.Controls.Add(Me.Switch)
        Me.GroupBox.Controls.Add(Me.PictureBox)
        Me.GroupBox.HeaderText = ""
        Me.GroupBox.Location = New System.Drawing.Point(1, 1)
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.Size = New System.Drawing.Size(132, 108)
        Me.GroupBox.TabIndex = 0
        '
        'TextLabel
        '
        Me.TextLabel.AutoSize = False
        Me.TextLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextLabel.Location = New System.Drawing.Point(4, 88)
        Me.TextLabel.Name = "TextLabel"
        Me.TextLabel.Size = New System.Drawing.Size(124, 18)
        Me.TextLabel.TabIndex = 10
        Me.TextLabel.Text = "(Text)"
        Me.TextLabel.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Switch
        '
        Me.Switch.AnimationFrames = 10
        Me.Switch.AnimationInterval = 5
        Me.Switch.Location = New System.Drawing.Point(9, 66)
        Me.Switch.Name = "Switch"
        Me.Switch.OffText = ""
        Me.Switch.OnText = ""
        Me.Switch.Size = New System.Drawing.Size(113, 20)
        Me.Switch.TabIndex = 9
        Me.Switch.ThemeName = "TelerikMetro"
        Me.Switch.ToggleStateMode = Telerik.WinControls.UI.ToggleStateMode.Drag
        CType(Me.Switch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).ThumbOffset = 93
        CType(CType(Me.Switch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).Text = ""
        CType(CType(Me.Switch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(CType(Me.Switch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).GetChildAt(3), Telerik.WinControls.UI.ToggleSwitchThumbElement).BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        '
        'PictureBox
        '
        Me.PictureBox.BackColor = System.Drawing.Color.White
        Me.PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox.Location = New System.Drawing.Point(1, 2)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(130, 60)
        Me.PictureBox.TabIndex = 8
        Me.PictureBox.TabStop = False
        '
        'FilterToggleButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox)
        Me.DoubleBuffered = True
        Me.Name = "FilterToggleButton"
        Me.Size = New System.Drawing.Size(134, 110)
        CType(Me.GroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox.ResumeLayout(False)
        CType(Me.TextLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Switch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Protected WithEvents Switch As Telerik.WinControls.UI.RadToggleSwitch
    Protected WithEvents PictureBox As Common.NorrovioPictureBox
    Protected WithEvents TextLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents GroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents TelerikMetroTheme As Telerik.WinControls.Themes.TelerikMetroTheme
End Class
End Namespace
