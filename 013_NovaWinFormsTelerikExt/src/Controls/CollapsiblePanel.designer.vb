Namespace Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CollapsiblePanel
    Inherits System.Windows.Forms.UserControl

    'CollapsiblePanel overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode>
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
    <System.Diagnostics.DebuggerStepThrough>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CollapsiblePanel))
        Dim circleShape1 As Telerik.WinControls.CircleShape = New Telerik.WinControls.CircleShape()
        Me._headerButton = New Telerik.WinControls.UI.RadButton()
        Me._headerLabel = New Telerik.WinControls.UI.RadLabel()
        Me.HeaderPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.LayoutPanel = New Nova.WinForms.TelerikExt.Controls.CollapsiblePanelControlsContainer()
        Me.BodyPanel = New Nova.WinForms.TelerikExt.Controls.CollapsiblePanelContainer()
        CType(Me._headerButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._headerLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderPanel.SuspendLayout()
        Me.LayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_headerButton
        '
        Me._headerButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._headerButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me._headerButton.Location = New System.Drawing.Point(0, 0)
        Me._headerButton.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me._headerButton.Name = "_headerButton"
        Me._headerButton.Size = New System.Drawing.Size(21, 21)
        Me._headerButton.SvgImageXml = resources.GetString("_headerButton.SvgImageXml")
        Me._headerButton.TabIndex = 0
        Me._headerButton.TabStop = False
        CType(Me._headerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).SvgImageXml = resources.GetString("resource.SvgImageXml")
        CType(Me._headerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me._headerButton.GetChildAt(0).Shape = circleShape1
        CType(Me._headerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Center
        CType(Me._headerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        '
        '_headerLabel
        '
        Me._headerLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me._headerLabel.Location = New System.Drawing.Point(24, 1)
        Me._headerLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me._headerLabel.Name = "_headerLabel"
        Me._headerLabel.Size = New System.Drawing.Size(88, 18)
        Me._headerLabel.TabIndex = 1
        Me._headerLabel.Text = "CollapsiblePanel"
        '
        'HeaderPanel
        '
        Me.HeaderPanel.AutoSize = True
        Me.HeaderPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.HeaderPanel.ColumnCount = 2
        Me.HeaderPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.HeaderPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.HeaderPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.HeaderPanel.Controls.Add(Me._headerButton, 0, 0)
        Me.HeaderPanel.Controls.Add(Me._headerLabel, 1, 0)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.RowCount = 1
        Me.HeaderPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.HeaderPanel.Size = New System.Drawing.Size(150, 24)
        Me.HeaderPanel.TabIndex = 0
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.LayoutPanel.Controls.Add(Me.BodyPanel, 0, 1)
        Me.LayoutPanel.Controls.Add(Me.HeaderPanel, 0, 0)
        Me.LayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.LayoutPanel.Name = "LayoutPanel"
        Me.LayoutPanel.RowCount = 2
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(150, 200)
        Me.LayoutPanel.TabIndex = 2
        '
        'BodyPanel
        '
        Me.BodyPanel.AutoSize = True
        Me.BodyPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BodyPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BodyPanel.Location = New System.Drawing.Point(0, 26)
        Me.BodyPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.BodyPanel.Name = "BodyPanel"
        Me.BodyPanel.Size = New System.Drawing.Size(150, 174)
        Me.BodyPanel.TabIndex = 1
        '
        'CollapsiblePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.LayoutPanel)
        Me.Name = "CollapsiblePanel"
        Me.Size = New System.Drawing.Size(150, 200)
        CType(Me._headerButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._headerLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.LayoutPanel.ResumeLayout(False)
        Me.LayoutPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ' header controls
    Private WithEvents _headerButton As Telerik.WinControls.UI.RadButton
    Private WithEvents _headerLabel As Telerik.WinControls.UI.RadLabel
    Private WithEvents HeaderPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel

    ' body and layout panels
    Private WithEvents BodyPanel As Nova.WinForms.TelerikExt.Controls.CollapsiblePanelContainer
    Private WithEvents LayoutPanel As Nova.WinForms.TelerikExt.Controls.CollapsiblePanelControlsContainer

End Class

End Namespace
