Namespace UI.Last.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessuhrenGrafik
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessuhrenGrafik))
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCrosshair = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeltaCross = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.tsbMove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Diagramme1ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Diagramme2ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Diagramme3ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSettings = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.XyChartMU = New XYChartNet.XYChartNETCtl()
        Me.tstMain.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tstMain
        '
        Me.tstMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExport, Me.tsbPrintSettings, Me.tsbPrintPreview, Me.tsbPrint, Me.ToolStripSeparator7, Me.tsbCrosshair, Me.tsbDeltaCross, Me.tsbZoomIn, Me.tsbZoomOut, Me.tsbMove, Me.ToolStripSeparator8, Me.Diagramme1ToolStripButton, Me.Diagramme2ToolStripButton, Me.Diagramme3ToolStripButton, Me.ToolStripSeparator9, Me.tsbSettings})
        Me.tstMain.Location = New System.Drawing.Point(0, 0)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(650, 39)
        Me.tstMain.TabIndex = 8
        Me.tstMain.Text = "ToolStrip1"
        '
        'tsbExport
        '
        Me.tsbExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExport.Image = My.Resources.Res_Toolbar._01_Export_in_Excel
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbExport.Size = New System.Drawing.Size(41, 36)
        Me.tsbExport.Text = "ToolStripButton16"
        Me.tsbExport.ToolTipText = "Export in Excel"
        '
        'tsbPrintSettings
        '
        Me.tsbPrintSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintSettings.Image = My.Resources.Resources.PrintSettings
        Me.tsbPrintSettings.ImageTransparentColor = System.Drawing.SystemColors.ControlDarkDark
        Me.tsbPrintSettings.Name = "tsbPrintSettings"
        Me.tsbPrintSettings.Size = New System.Drawing.Size(36, 36)
        Me.tsbPrintSettings.Text = "ToolStripButton4"
        Me.tsbPrintSettings.ToolTipText = "Druckeinstellungen"
        Me.tsbPrintSettings.Visible = False
        '
        'tsbPrintPreview
        '
        Me.tsbPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintPreview.Image = My.Resources.Resources.PrintPreview
        Me.tsbPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintPreview.Name = "tsbPrintPreview"
        Me.tsbPrintPreview.Size = New System.Drawing.Size(36, 36)
        Me.tsbPrintPreview.Text = "ToolStripButton5"
        Me.tsbPrintPreview.ToolTipText = "Druckvorschau"
        Me.tsbPrintPreview.Visible = False
        '
        'tsbPrint
        '
        Me.tsbPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = My.Resources.Resources.Print
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(36, 36)
        Me.tsbPrint.Text = "ToolStripButton1"
        Me.tsbPrint.ToolTipText = "Drucken"
        Me.tsbPrint.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripSeparator7.Visible = False
        '
        'tsbCrosshair
        '
        Me.tsbCrosshair.Checked = True
        Me.tsbCrosshair.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbCrosshair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCrosshair.Image = My.Resources.Res_Toolbar._03_Fadenkreuz
        Me.tsbCrosshair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCrosshair.Name = "tsbCrosshair"
        Me.tsbCrosshair.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbCrosshair.Size = New System.Drawing.Size(41, 36)
        Me.tsbCrosshair.Text = "ToolStripButton6"
        Me.tsbCrosshair.ToolTipText = "Fadenkreuz"
        '
        'tsbDeltaCross
        '
        Me.tsbDeltaCross.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeltaCross.Image = My.Resources.Res_Toolbar._04_Delta_Fadenkreuz
        Me.tsbDeltaCross.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeltaCross.Name = "tsbDeltaCross"
        Me.tsbDeltaCross.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbDeltaCross.Size = New System.Drawing.Size(41, 36)
        Me.tsbDeltaCross.Text = "ToolStripButton1"
        '
        'tsbZoomIn
        '
        Me.tsbZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZoomIn.Image = My.Resources.Res_Toolbar._05_Zoom_einschalten
        Me.tsbZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbZoomIn.Name = "tsbZoomIn"
        Me.tsbZoomIn.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbZoomIn.Size = New System.Drawing.Size(41, 36)
        Me.tsbZoomIn.Text = "ToolStripButton2"
        Me.tsbZoomIn.ToolTipText = "Zoom einschalten"
        '
        'tsbZoomOut
        '
        Me.tsbZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZoomOut.Image = My.Resources.Res_Toolbar._06_Originalgroesse
        Me.tsbZoomOut.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbZoomOut.Name = "tsbZoomOut"
        Me.tsbZoomOut.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbZoomOut.Size = New System.Drawing.Size(41, 36)
        Me.tsbZoomOut.Text = "ToolStripButton1"
        Me.tsbZoomOut.ToolTipText = "Originalgröße"
        '
        'tsbMove
        '
        Me.tsbMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMove.Image = My.Resources.Res_Toolbar._07_Verschieben
        Me.tsbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMove.Name = "tsbMove"
        Me.tsbMove.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbMove.Size = New System.Drawing.Size(41, 36)
        Me.tsbMove.Text = "ToolStripButton1"
        Me.tsbMove.ToolTipText = "Verschieben"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'Diagramme1ToolStripButton
        '
        Me.Diagramme1ToolStripButton.Checked = True
        Me.Diagramme1ToolStripButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Diagramme1ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Diagramme1ToolStripButton.Image = My.Resources.Res_Toolbar._08_1_Diagramm
        Me.Diagramme1ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Diagramme1ToolStripButton.Name = "Diagramme1ToolStripButton"
        Me.Diagramme1ToolStripButton.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Diagramme1ToolStripButton.Size = New System.Drawing.Size(41, 36)
        Me.Diagramme1ToolStripButton.Text = "Ein Diagramm"
        Me.Diagramme1ToolStripButton.ToolTipText = "Ein Diagramm"
        '
        'Diagramme2ToolStripButton
        '
        Me.Diagramme2ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Diagramme2ToolStripButton.Image = My.Resources.Res_Toolbar._09_2_Diagramme
        Me.Diagramme2ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Diagramme2ToolStripButton.Name = "Diagramme2ToolStripButton"
        Me.Diagramme2ToolStripButton.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Diagramme2ToolStripButton.Size = New System.Drawing.Size(41, 36)
        Me.Diagramme2ToolStripButton.Text = "Zwei Diagramme"
        Me.Diagramme2ToolStripButton.ToolTipText = "Zwei Diagramme"
        '
        'Diagramme3ToolStripButton
        '
        Me.Diagramme3ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Diagramme3ToolStripButton.Image = My.Resources.Res_Toolbar._10_3_Diagramme
        Me.Diagramme3ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Diagramme3ToolStripButton.Name = "Diagramme3ToolStripButton"
        Me.Diagramme3ToolStripButton.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Diagramme3ToolStripButton.Size = New System.Drawing.Size(41, 36)
        Me.Diagramme3ToolStripButton.Text = "Drei Diagramme"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'tsbSettings
        '
        Me.tsbSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSettings.Image = My.Resources.Res_Toolbar._11_Diagramm_Optionen
        Me.tsbSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSettings.Name = "tsbSettings"
        Me.tsbSettings.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.tsbSettings.Size = New System.Drawing.Size(41, 36)
        Me.tsbSettings.Text = "ToolStripButton1"
        Me.tsbSettings.ToolTipText = "Diagrammoptionen"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.XyChartMU)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Size = New System.Drawing.Size(650, 446)
        Me.SplitContainer1.SplitterDistance = 421
        Me.SplitContainer1.TabIndex = 9
        '
        'XyChartMU
        '
        Me.XyChartMU.BackColor = System.Drawing.SystemColors.Control
        Me.XyChartMU.BackgroundImage = CType(resources.GetObject("XyChartMU.BackgroundImage"), System.Drawing.Image)
        Me.XyChartMU.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.TOGGLEOFF
        Me.XyChartMU.CausesValidation = False
        Me.XyChartMU.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.XyChartMU.DeltaCrosshairs.DeltaHorizTextBorderColor = System.Drawing.Color.Red
        Me.XyChartMU.DeltaCrosshairs.DeltaVertTextBorderColor = System.Drawing.Color.Red
        Me.XyChartMU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XyChartMU.Location = New System.Drawing.Point(0, 0)
        Me.XyChartMU.LogEvent.CTRLInstName = "XYChartNETCtl1"
        Me.XyChartMU.LogEvent.FormName = "Form1"
        Me.XyChartMU.Name = "XyChartMU"
        Me.XyChartMU.Size = New System.Drawing.Size(650, 446)
        Me.XyChartMU.TabIndex = 15
        Me.XyChartMU.Title.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.XyChartMU.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(237, Byte), Integer))
        '
        'MessuhrenGrafik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tstMain)
        Me.DoubleBuffered = True
        Me.Name = "MessuhrenGrafik"
        Me.Size = New System.Drawing.Size(650, 485)
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tstMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCrosshair As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeltaCross As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Diagramme1ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Diagramme2ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Diagramme3ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents XyChartMU As XYChartNet.XYChartNETCtl
End Class
End Namespace
