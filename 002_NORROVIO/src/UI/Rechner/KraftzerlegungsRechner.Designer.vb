Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KraftzerlegungsRechner
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        ScreenTipExtender = New UI.Controls.ScreenTipExtender(components)
        SkizzePictureBox = New Common.NorrovioPictureBox()
        KraftTechnischerWert = New UI.Controls.TechnischerWert()
        WinkelTechnischerWert = New UI.Controls.TechnischerWert()
        RadialKraftTechnischerWert = New UI.Controls.TechnischerWert()
        AxialKraftTechnischerWert = New UI.Controls.TechnischerWert()
        AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(SkizzePictureBox, ComponentModel.ISupportInitialize).BeginInit()
        CType(AbbrechenRadButton, ComponentModel.ISupportInitialize).BeginInit()
        CType(UebernehmenRadButton, ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel1.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        CType(Me, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' SkizzePictureBox
        ' 
        SkizzePictureBox.DefaultImage = Nothing
        SkizzePictureBox.DefaultSvgImageXml = ""
        SkizzePictureBox.DefaultText = Nothing
        SkizzePictureBox.Image = My.Resources.Res_Rechner.Kraftrechner_Resultierende_Kraft
        SkizzePictureBox.Location = New Point(40, 10)
        SkizzePictureBox.Margin = New Padding(3, 10, 3, 10)
        SkizzePictureBox.Name = "SkizzePictureBox"
        ScreenTipExtender.SetScreenTipFallbackText(SkizzePictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(SkizzePictureBox, Nothing)
        SkizzePictureBox.Size = New Size(160, 160)
        SkizzePictureBox.TabIndex = 1
        SkizzePictureBox.TabStop = False
        ' 
        ' KraftTechnischerWert
        ' 
        KraftTechnischerWert.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        KraftTechnischerWert.AutoSize = True
        KraftTechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        KraftTechnischerWert.BackColor = Color.White
        KraftTechnischerWert.Bezeichnung = "F"
        KraftTechnischerWert.BorderHighlighted = False
        KraftTechnischerWert.BorderHighlightedTooltip = Nothing
        KraftTechnischerWert.DefaultEinheitenID = Nothing
        KraftTechnischerWert.EinheitenDropDownEnabled = True
        KraftTechnischerWert.EinheitenID = 0
        KraftTechnischerWert.LabelWidth = 25
        KraftTechnischerWert.Location = New Point(3, 190)
        KraftTechnischerWert.Margin = New Padding(3, 10, 3, 3)
        KraftTechnischerWert.MassID = DriveControl.Einheiten.Maß.Kraft
        KraftTechnischerWert.Maximum = Nothing
        KraftTechnischerWert.Minimum = Nothing
        KraftTechnischerWert.Name = "KraftTechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(KraftTechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(KraftTechnischerWert, Nothing)
        KraftTechnischerWert.Size = New Size(234, 21)
        KraftTechnischerWert.TabIndex = 2
        ' 
        ' WinkelTechnischerWert
        ' 
        WinkelTechnischerWert.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        WinkelTechnischerWert.AutoSize = True
        WinkelTechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        WinkelTechnischerWert.BackColor = Color.White
        WinkelTechnischerWert.Bezeichnung = "α"
        WinkelTechnischerWert.BorderHighlighted = False
        WinkelTechnischerWert.BorderHighlightedTooltip = Nothing
        WinkelTechnischerWert.DefaultEinheitenID = Nothing
        WinkelTechnischerWert.EinheitenDropDownEnabled = True
        WinkelTechnischerWert.EinheitenID = 0
        WinkelTechnischerWert.LabelWidth = 25
        WinkelTechnischerWert.Location = New Point(3, 217)
        WinkelTechnischerWert.MassID = DriveControl.Einheiten.Maß.Winkel
        WinkelTechnischerWert.Maximum = Nothing
        WinkelTechnischerWert.Minimum = Nothing
        WinkelTechnischerWert.Name = "WinkelTechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(WinkelTechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(WinkelTechnischerWert, Nothing)
        WinkelTechnischerWert.Size = New Size(234, 21)
        WinkelTechnischerWert.TabIndex = 3
        ' 
        ' RadialKraftTechnischerWert
        ' 
        RadialKraftTechnischerWert.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        RadialKraftTechnischerWert.AutoSize = True
        RadialKraftTechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        RadialKraftTechnischerWert.BackColor = Color.White
        RadialKraftTechnischerWert.Bezeichnung = "F<sub>R</sub>"
        RadialKraftTechnischerWert.BorderHighlighted = False
        RadialKraftTechnischerWert.BorderHighlightedTooltip = Nothing
        RadialKraftTechnischerWert.DefaultEinheitenID = Nothing
        RadialKraftTechnischerWert.EinheitenDropDownEnabled = True
        RadialKraftTechnischerWert.EinheitenID = 0
        RadialKraftTechnischerWert.LabelWidth = 25
        RadialKraftTechnischerWert.Location = New Point(3, 251)
        RadialKraftTechnischerWert.Margin = New Padding(3, 10, 3, 3)
        RadialKraftTechnischerWert.MassID = DriveControl.Einheiten.Maß.Kraft
        RadialKraftTechnischerWert.Maximum = Nothing
        RadialKraftTechnischerWert.Minimum = Nothing
        RadialKraftTechnischerWert.Name = "RadialKraftTechnischerWert"
        RadialKraftTechnischerWert.ReadOnly = True
        ScreenTipExtender.SetScreenTipFallbackText(RadialKraftTechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(RadialKraftTechnischerWert, Nothing)
        RadialKraftTechnischerWert.Size = New Size(234, 21)
        RadialKraftTechnischerWert.TabIndex = 6
        ' 
        ' AxialKraftTechnischerWert
        ' 
        AxialKraftTechnischerWert.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        AxialKraftTechnischerWert.AutoSize = True
        AxialKraftTechnischerWert.AutoSizeMode = AutoSizeMode.GrowAndShrink
        AxialKraftTechnischerWert.BackColor = Color.White
        AxialKraftTechnischerWert.Bezeichnung = "F<sub>A</sub>"
        AxialKraftTechnischerWert.BorderHighlighted = False
        AxialKraftTechnischerWert.BorderHighlightedTooltip = Nothing
        AxialKraftTechnischerWert.DefaultEinheitenID = Nothing
        AxialKraftTechnischerWert.EinheitenDropDownEnabled = True
        AxialKraftTechnischerWert.EinheitenID = 0
        AxialKraftTechnischerWert.LabelWidth = 25
        AxialKraftTechnischerWert.Location = New Point(3, 278)
        AxialKraftTechnischerWert.MassID = DriveControl.Einheiten.Maß.Kraft
        AxialKraftTechnischerWert.Maximum = Nothing
        AxialKraftTechnischerWert.Minimum = Nothing
        AxialKraftTechnischerWert.Name = "AxialKraftTechnischerWert"
        AxialKraftTechnischerWert.ReadOnly = True
        ScreenTipExtender.SetScreenTipFallbackText(AxialKraftTechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(AxialKraftTechnischerWert, Nothing)
        AxialKraftTechnischerWert.Size = New Size(234, 21)
        AxialKraftTechnischerWert.TabIndex = 7
        ' 
        ' AbbrechenRadButton
        ' 
        AbbrechenRadButton.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        AbbrechenRadButton.DialogResult = DialogResult.Cancel
        AbbrechenRadButton.Location = New Point(120, 17)
        AbbrechenRadButton.Name = "AbbrechenRadButton"
        ScreenTipExtender.SetScreenTipFallbackText(AbbrechenRadButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(AbbrechenRadButton, Nothing)
        AbbrechenRadButton.Size = New Size(111, 24)
        AbbrechenRadButton.TabIndex = 4
        AbbrechenRadButton.Text = "Abbruch"
        ' 
        ' UebernehmenRadButton
        ' 
        UebernehmenRadButton.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        UebernehmenRadButton.Enabled = False
        UebernehmenRadButton.Location = New Point(3, 17)
        UebernehmenRadButton.Name = "UebernehmenRadButton"
        ScreenTipExtender.SetScreenTipFallbackText(UebernehmenRadButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(UebernehmenRadButton, Nothing)
        UebernehmenRadButton.Size = New Size(111, 24)
        UebernehmenRadButton.TabIndex = 5
        UebernehmenRadButton.Text = "Übernehmen"
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.AutoSize = True
        TableLayoutPanel1.AutoSizeMode = AutoSizeMode.GrowAndShrink
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.Controls.Add(AxialKraftTechnischerWert, 0, 4)
        TableLayoutPanel1.Controls.Add(RadialKraftTechnischerWert, 0, 3)
        TableLayoutPanel1.Controls.Add(WinkelTechnischerWert, 0, 2)
        TableLayoutPanel1.Controls.Add(KraftTechnischerWert, 0, 1)
        TableLayoutPanel1.Controls.Add(SkizzePictureBox, 0, 0)
        TableLayoutPanel1.Controls.Add(TableLayoutPanel2, 0, 5)
        TableLayoutPanel1.Dock = DockStyle.Fill
        TableLayoutPanel1.Location = New Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 6
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.Size = New Size(240, 366)
        TableLayoutPanel1.TabIndex = 0
        ' 
        ' TableLayoutPanel2
        ' 
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel2.Controls.Add(UebernehmenRadButton, 0, 0)
        TableLayoutPanel2.Controls.Add(AbbrechenRadButton, 1, 0)
        TableLayoutPanel2.Dock = DockStyle.Fill
        TableLayoutPanel2.Location = New Point(3, 305)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 1
        TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Absolute, 20F))
        TableLayoutPanel2.Size = New Size(234, 58)
        TableLayoutPanel2.TabIndex = 8
        ' 
        ' KraftzerlegungsRechner
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(240, 366)
        Controls.Add(TableLayoutPanel1)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "KraftzerlegungsRechner"
        Text = "KraftzerlegungsRechner"
        CType(SkizzePictureBox, ComponentModel.ISupportInitialize).EndInit()
        CType(AbbrechenRadButton, ComponentModel.ISupportInitialize).EndInit()
        CType(UebernehmenRadButton, ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        TableLayoutPanel2.ResumeLayout(False)
        CType(Me, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
    Friend WithEvents SkizzePictureBox As Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents KraftTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents WinkelTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents RadialKraftTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents AxialKraftTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
