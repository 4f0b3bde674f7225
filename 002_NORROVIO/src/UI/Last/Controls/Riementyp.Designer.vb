Namespace UI.Last.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Riementyp
    Inherits Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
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
        components = New ComponentModel.Container()
        TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        GlatterRiemenRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        GlattPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        KeilPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        ZahnPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        KeilriemenRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        ZahnriemenRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        ScreenTipExtender = New UI.Controls.ScreenTipExtender(components)
        TableLayoutPanel1.SuspendLayout()
        CType(GlatterRiemenRadioButton, ComponentModel.ISupportInitialize).BeginInit()
        CType(GlattPictureBox, ComponentModel.ISupportInitialize).BeginInit()
        CType(KeilPictureBox, ComponentModel.ISupportInitialize).BeginInit()
        CType(ZahnPictureBox, ComponentModel.ISupportInitialize).BeginInit()
        CType(KeilriemenRadioButton, ComponentModel.ISupportInitialize).BeginInit()
        CType(ZahnriemenRadioButton, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.AutoSize = True
        TableLayoutPanel1.AutoSizeMode = AutoSizeMode.GrowAndShrink
        TableLayoutPanel1.BackColor = Color.White
        TableLayoutPanel1.ColumnCount = 3
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333F))
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333F))
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333F))
        TableLayoutPanel1.Controls.Add(GlatterRiemenRadioButton, 0, 1)
        TableLayoutPanel1.Controls.Add(GlattPictureBox, 0, 0)
        TableLayoutPanel1.Controls.Add(KeilPictureBox, 1, 0)
        TableLayoutPanel1.Controls.Add(ZahnPictureBox, 2, 0)
        TableLayoutPanel1.Controls.Add(KeilriemenRadioButton, 1, 1)
        TableLayoutPanel1.Controls.Add(ZahnriemenRadioButton, 2, 1)
        TableLayoutPanel1.Dock = DockStyle.Fill
        TableLayoutPanel1.Location = New Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 2
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.Size = New Size(198, 55)
        TableLayoutPanel1.TabIndex = 0
        ' 
        ' GlatterRiemenRadioButton
        ' 
        GlatterRiemenRadioButton.Anchor = AnchorStyles.None
        GlatterRiemenRadioButton.CheckState = CheckState.Checked
        GlatterRiemenRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        GlatterRiemenRadioButton.ImageAlignment = ContentAlignment.TopCenter
        GlatterRiemenRadioButton.Location = New Point(25, 35)
        GlatterRiemenRadioButton.Margin = New Padding(3, 5, 3, 5)
        GlatterRiemenRadioButton.Name = "GlatterRiemenRadioButton"
        ScreenTipExtender.SetScreenTipFallbackText(GlatterRiemenRadioButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(GlatterRiemenRadioButton, "norrovio_riementyp_glatt")
        GlatterRiemenRadioButton.Size = New Size(15, 15)
        GlatterRiemenRadioButton.TabIndex = 1
        GlatterRiemenRadioButton.Text = "Glatt"
        GlatterRiemenRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        ' 
        ' GlattPictureBox
        ' 
        GlattPictureBox.DefaultImage = Nothing
        GlattPictureBox.DefaultSvgImageXml = ""
        GlattPictureBox.DefaultText = Nothing
        GlattPictureBox.Image = My.Resources.Res_Laststeuerelemente.Riemen_Glatt
        GlattPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        GlattPictureBox.Location = New Point(3, 0)
        GlattPictureBox.Margin = New Padding(3, 0, 3, 0)
        GlattPictureBox.MinimumSize = New Size(60, 30)
        GlattPictureBox.Name = "GlattPictureBox"
        GlattPictureBox.RootElement.MinSize = New Size(60, 30)
        ScreenTipExtender.SetScreenTipFallbackText(GlattPictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(GlattPictureBox, Nothing)
        GlattPictureBox.Size = New Size(60, 30)
        GlattPictureBox.TabIndex = 0
        GlattPictureBox.TabStop = False
        ' 
        ' KeilPictureBox
        ' 
        KeilPictureBox.DefaultImage = Nothing
        KeilPictureBox.DefaultSvgImageXml = ""
        KeilPictureBox.DefaultText = Nothing
        KeilPictureBox.Image = My.Resources.Res_Laststeuerelemente.Riemen_Keil
        KeilPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        KeilPictureBox.Location = New Point(69, 0)
        KeilPictureBox.Margin = New Padding(3, 0, 3, 0)
        KeilPictureBox.MinimumSize = New Size(60, 30)
        KeilPictureBox.Name = "KeilPictureBox"
        KeilPictureBox.RootElement.MinSize = New Size(60, 30)
        ScreenTipExtender.SetScreenTipFallbackText(KeilPictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(KeilPictureBox, Nothing)
        KeilPictureBox.Size = New Size(60, 30)
        KeilPictureBox.TabIndex = 2
        KeilPictureBox.TabStop = False
        ' 
        ' ZahnPictureBox
        ' 
        ZahnPictureBox.DefaultImage = Nothing
        ZahnPictureBox.DefaultSvgImageXml = ""
        ZahnPictureBox.DefaultText = Nothing
        ZahnPictureBox.Image = My.Resources.Res_Laststeuerelemente.Riemen_Zahn
        ZahnPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        ZahnPictureBox.Location = New Point(135, 0)
        ZahnPictureBox.Margin = New Padding(3, 0, 3, 0)
        ZahnPictureBox.MinimumSize = New Size(60, 30)
        ZahnPictureBox.Name = "ZahnPictureBox"
        ZahnPictureBox.RootElement.MinSize = New Size(60, 30)
        ScreenTipExtender.SetScreenTipFallbackText(ZahnPictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(ZahnPictureBox, Nothing)
        ZahnPictureBox.Size = New Size(60, 30)
        ZahnPictureBox.TabIndex = 4
        ZahnPictureBox.TabStop = False
        ' 
        ' KeilriemenRadioButton
        ' 
        KeilriemenRadioButton.Anchor = AnchorStyles.None
        KeilriemenRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        KeilriemenRadioButton.Location = New Point(91, 35)
        KeilriemenRadioButton.Margin = New Padding(3, 5, 3, 5)
        KeilriemenRadioButton.Name = "KeilriemenRadioButton"
        ScreenTipExtender.SetScreenTipFallbackText(KeilriemenRadioButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(KeilriemenRadioButton, "norrovio_riementyp_keil")
        KeilriemenRadioButton.Size = New Size(15, 15)
        KeilriemenRadioButton.TabIndex = 3
        KeilriemenRadioButton.TabStop = False
        KeilriemenRadioButton.Text = "Keil"
        ' 
        ' ZahnriemenRadioButton
        ' 
        ZahnriemenRadioButton.Anchor = AnchorStyles.None
        ZahnriemenRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        ZahnriemenRadioButton.Location = New Point(157, 35)
        ZahnriemenRadioButton.Margin = New Padding(3, 5, 3, 5)
        ZahnriemenRadioButton.Name = "ZahnriemenRadioButton"
        ScreenTipExtender.SetScreenTipFallbackText(ZahnriemenRadioButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(ZahnriemenRadioButton, "norrovio_riementyp_zahn")
        ZahnriemenRadioButton.Size = New Size(15, 15)
        ZahnriemenRadioButton.TabIndex = 5
        ZahnriemenRadioButton.TabStop = False
        ZahnriemenRadioButton.Text = "Zahn"
        ' 
        ' Riementyp
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        AutoSize = True
        AutoSizeMode = AutoSizeMode.GrowAndShrink
        Controls.Add(TableLayoutPanel1)
        Name = "Riementyp"
        Size = New Size(198, 55)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        CType(GlatterRiemenRadioButton, ComponentModel.ISupportInitialize).EndInit()
        CType(GlattPictureBox, ComponentModel.ISupportInitialize).EndInit()
        CType(KeilPictureBox, ComponentModel.ISupportInitialize).EndInit()
        CType(ZahnPictureBox, ComponentModel.ISupportInitialize).EndInit()
        CType(KeilriemenRadioButton, ComponentModel.ISupportInitialize).EndInit()
        CType(ZahnriemenRadioButton, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents GlattPictureBox As Common.NorrovioPictureBox
    Friend WithEvents KeilPictureBox As Common.NorrovioPictureBox
    Friend WithEvents ZahnPictureBox As Common.NorrovioPictureBox
    Friend WithEvents GlatterRiemenRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents KeilriemenRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ZahnriemenRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender

End Class
End Namespace
