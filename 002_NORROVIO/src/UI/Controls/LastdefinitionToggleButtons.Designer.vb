Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LastdefinitionToggleButtons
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
        Me.components = New System.ComponentModel.Container()
        Me.FlowLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
        Me.LasteingabeKonstantToggleButton = New Telerik.WinControls.UI.RadToggleButton()
        Me.LasteingabeDreieckToggleButton = New Telerik.WinControls.UI.RadToggleButton()
        Me.LasteingabeTrapezToggleButton = New Telerik.WinControls.UI.RadToggleButton()
        Me.LasteingabeKomplexToggleButton = New Telerik.WinControls.UI.RadToggleButton()
        Me.NorrovioTheme = New NORROVIO.UI.Common.NorrovioTheme()
        Me.ScreenTipExtender = New ScreenTipExtender(Me.components)
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.LasteingabeKonstantToggleButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LasteingabeDreieckToggleButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LasteingabeTrapezToggleButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LasteingabeKomplexToggleButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.LasteingabeKonstantToggleButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.LasteingabeDreieckToggleButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.LasteingabeTrapezToggleButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.LasteingabeKomplexToggleButton)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(104, 20)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'LasteingabeKonstantToggleButton
        '
        Me.LasteingabeKonstantToggleButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.LasteingabeKonstantToggleButton.Image = My.Resources.Res_Regelstrecke.Lastfall_konst_Geschwindigkeit
        Me.LasteingabeKonstantToggleButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LasteingabeKonstantToggleButton.Location = New System.Drawing.Point(3, 0)
        Me.LasteingabeKonstantToggleButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LasteingabeKonstantToggleButton.Name = "LasteingabeKonstantToggleButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LasteingabeKonstantToggleButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LasteingabeKonstantToggleButton, "norrovio_tstcmdALN_Konst")
        Me.LasteingabeKonstantToggleButton.Size = New System.Drawing.Size(20, 20)
        Me.LasteingabeKonstantToggleButton.TabIndex = 0
        Me.LasteingabeKonstantToggleButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.LasteingabeKonstantToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.LasteingabeKonstantToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.LasteingabeKonstantToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'LasteingabeDreieckToggleButton
        '
        Me.LasteingabeDreieckToggleButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.LasteingabeDreieckToggleButton.Image = My.Resources.Res_Regelstrecke.DreiecksBetrieb
        Me.LasteingabeDreieckToggleButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LasteingabeDreieckToggleButton.Location = New System.Drawing.Point(29, 0)
        Me.LasteingabeDreieckToggleButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LasteingabeDreieckToggleButton.Name = "LasteingabeDreieckToggleButton"
        Me.LasteingabeDreieckToggleButton.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LasteingabeDreieckToggleButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LasteingabeDreieckToggleButton, "norrovio_tstcmdALN_Dreieck")
        Me.LasteingabeDreieckToggleButton.Size = New System.Drawing.Size(20, 20)
        Me.LasteingabeDreieckToggleButton.TabIndex = 1
        Me.LasteingabeDreieckToggleButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.LasteingabeDreieckToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.LasteingabeDreieckToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.LasteingabeDreieckToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'LasteingabeTrapezToggleButton
        '
        Me.LasteingabeTrapezToggleButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.LasteingabeTrapezToggleButton.Image = My.Resources.Res_Regelstrecke.Lastfall_1_3Regel
        Me.LasteingabeTrapezToggleButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LasteingabeTrapezToggleButton.Location = New System.Drawing.Point(55, 0)
        Me.LasteingabeTrapezToggleButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LasteingabeTrapezToggleButton.Name = "LasteingabeTrapezToggleButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LasteingabeTrapezToggleButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LasteingabeTrapezToggleButton, "norrovio_tstcmdALN_Trapez")
        Me.LasteingabeTrapezToggleButton.Size = New System.Drawing.Size(20, 20)
        Me.LasteingabeTrapezToggleButton.TabIndex = 2
        Me.LasteingabeTrapezToggleButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.LasteingabeTrapezToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.LasteingabeTrapezToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.LasteingabeTrapezToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'LasteingabeKomplexToggleButton
        '
        Me.LasteingabeKomplexToggleButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.LasteingabeKomplexToggleButton.Image = My.Resources.Res_Regelstrecke.Lastfall_komplexe_Lasteingabe
        Me.LasteingabeKomplexToggleButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LasteingabeKomplexToggleButton.Location = New System.Drawing.Point(81, 0)
        Me.LasteingabeKomplexToggleButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LasteingabeKomplexToggleButton.Name = "LasteingabeKomplexToggleButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LasteingabeKomplexToggleButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LasteingabeKomplexToggleButton, "norrovio_KompBewegung")
        Me.LasteingabeKomplexToggleButton.Size = New System.Drawing.Size(20, 20)
        Me.LasteingabeKomplexToggleButton.TabIndex = 3
        Me.LasteingabeKomplexToggleButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.LasteingabeKomplexToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.LasteingabeKomplexToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.LasteingabeKomplexToggleButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'LastdefinitionToggleButtons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Name = "LastdefinitionToggleButtons"
        Me.Size = New System.Drawing.Size(104, 20)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.LasteingabeKonstantToggleButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LasteingabeDreieckToggleButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LasteingabeTrapezToggleButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LasteingabeKomplexToggleButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FlowLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
    Friend WithEvents LasteingabeKonstantToggleButton As Telerik.WinControls.UI.RadToggleButton
    Friend WithEvents LasteingabeDreieckToggleButton As Telerik.WinControls.UI.RadToggleButton
    Friend WithEvents LasteingabeTrapezToggleButton As Telerik.WinControls.UI.RadToggleButton
    Friend WithEvents LasteingabeKomplexToggleButton As Telerik.WinControls.UI.RadToggleButton
    Friend WithEvents NorrovioTheme As NORROVIO.UI.Common.NorrovioTheme
    Friend WithEvents ScreenTipExtender As ScreenTipExtender

End Class
End Namespace
