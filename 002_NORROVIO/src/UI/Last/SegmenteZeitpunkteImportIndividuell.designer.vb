Namespace UI.Last
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SegmenteZeitpunkteImportIndividuell
    Inherits UI.Common.NorrovioForm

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
        Me.components = New System.ComponentModel.Container()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.WertUndEinheitenFlowLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
        Me.LastRadGridView = New Telerik.WinControls.UI.RadGridView()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.KurvenverlaufRadSeparator = New Telerik.WinControls.UI.RadSeparator()
        Me.TrackingtypRadSeparator = New Telerik.WinControls.UI.RadSeparator()
        Me.RadSeparator1 = New Telerik.WinControls.UI.RadSeparator()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DateiAuswählenButton = New Telerik.WinControls.UI.RadButton()
        Me.DateiWaehlenRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RadPanel2 = New Telerik.WinControls.UI.RadPanel()
        Me.InkrementalRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.AbsolutRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.ZeitangabeTabelleRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.kT_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TrackingtypCheckBoxenRadPanel = New Telerik.WinControls.UI.RadPanel()
        Me.MotormomentRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.StromstaerkeRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.TrackingTypRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.KurvenverlaufCheckBoxenRadPanel = New Telerik.WinControls.UI.RadPanel()
        Me.OriginaldatenRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.InterpoliertRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.KurvenverlaufRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel7 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.HinweisLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.LastRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.KurvenverlaufRadSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackingtypRadSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.DateiAuswählenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateiWaehlenRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.RadPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel2.SuspendLayout()
        CType(Me.InkrementalRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbsolutRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZeitangabeTabelleRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.TrackingtypCheckBoxenRadPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TrackingtypCheckBoxenRadPanel.SuspendLayout()
        CType(Me.MotormomentRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StromstaerkeRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackingTypRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.KurvenverlaufCheckBoxenRadPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KurvenverlaufCheckBoxenRadPanel.SuspendLayout()
        CType(Me.OriginaldatenRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InterpoliertRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KurvenverlaufRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.WertUndEinheitenFlowLayoutPanel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LastRadGridView, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1021, 716)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'WertUndEinheitenFlowLayoutPanel
        '
        Me.WertUndEinheitenFlowLayoutPanel.AutoSize = True
        Me.WertUndEinheitenFlowLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.WertUndEinheitenFlowLayoutPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.WertUndEinheitenFlowLayoutPanel.Location = New System.Drawing.Point(3, 179)
        Me.WertUndEinheitenFlowLayoutPanel.Name = "WertUndEinheitenFlowLayoutPanel"
        Me.WertUndEinheitenFlowLayoutPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.WertUndEinheitenFlowLayoutPanel.Size = New System.Drawing.Size(1015, 3)
        Me.WertUndEinheitenFlowLayoutPanel.TabIndex = 20
        Me.WertUndEinheitenFlowLayoutPanel.WrapContents = False
        '
        'LastRadGridView
        '
        Me.LastRadGridView.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LastRadGridView.Cursor = System.Windows.Forms.Cursors.Default
        Me.LastRadGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LastRadGridView.ForeColor = System.Drawing.Color.Black
        Me.LastRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LastRadGridView.Location = New System.Drawing.Point(3, 188)
        '
        '
        '
        Me.LastRadGridView.MasterTemplate.AddNewRowPosition = Telerik.WinControls.UI.SystemRowPosition.Bottom
        Me.LastRadGridView.MasterTemplate.AllowAddNewRow = False
        Me.LastRadGridView.MasterTemplate.AllowColumnReorder = False
        Me.LastRadGridView.MasterTemplate.AllowColumnResize = False
        Me.LastRadGridView.MasterTemplate.AllowDeleteRow = False
        Me.LastRadGridView.MasterTemplate.AllowDragToGroup = False
        Me.LastRadGridView.MasterTemplate.AllowEditRow = False
        Me.LastRadGridView.MasterTemplate.AllowRowResize = False
        Me.LastRadGridView.MasterTemplate.EnableGrouping = False
        Me.LastRadGridView.MasterTemplate.EnableSorting = False
        Me.LastRadGridView.MasterTemplate.ShowColumnHeaders = False
        Me.LastRadGridView.MasterTemplate.ShowFilterCellOperatorText = False
        Me.LastRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.LastRadGridView.Name = "LastRadGridView"
        Me.LastRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LastRadGridView, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LastRadGridView, Nothing)
        Me.LastRadGridView.Size = New System.Drawing.Size(1015, 453)
        Me.LastRadGridView.TabIndex = 11
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.KurvenverlaufRadSeparator, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TrackingtypRadSeparator, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RadSeparator1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 6, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1015, 170)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'KurvenverlaufRadSeparator
        '
        Me.KurvenverlaufRadSeparator.Location = New System.Drawing.Point(731, 3)
        Me.KurvenverlaufRadSeparator.MinimumSize = New System.Drawing.Size(10, 120)
        Me.KurvenverlaufRadSeparator.Name = "KurvenverlaufRadSeparator"
        Me.KurvenverlaufRadSeparator.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KurvenverlaufRadSeparator.RootElement.MinSize = New System.Drawing.Size(10, 120)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KurvenverlaufRadSeparator, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KurvenverlaufRadSeparator, Nothing)
        Me.KurvenverlaufRadSeparator.Size = New System.Drawing.Size(10, 120)
        Me.KurvenverlaufRadSeparator.TabIndex = 24
        '
        'TrackingtypRadSeparator
        '
        Me.TrackingtypRadSeparator.Location = New System.Drawing.Point(477, 3)
        Me.TrackingtypRadSeparator.MinimumSize = New System.Drawing.Size(10, 120)
        Me.TrackingtypRadSeparator.Name = "TrackingtypRadSeparator"
        Me.TrackingtypRadSeparator.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackingtypRadSeparator.RootElement.MinSize = New System.Drawing.Size(10, 120)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TrackingtypRadSeparator, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TrackingtypRadSeparator, Nothing)
        Me.TrackingtypRadSeparator.Size = New System.Drawing.Size(10, 120)
        Me.TrackingtypRadSeparator.TabIndex = 23
        '
        'RadSeparator1
        '
        Me.RadSeparator1.Location = New System.Drawing.Point(177, 3)
        Me.RadSeparator1.MinimumSize = New System.Drawing.Size(10, 120)
        Me.RadSeparator1.Name = "RadSeparator1"
        Me.RadSeparator1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadSeparator1.RootElement.MinSize = New System.Drawing.Size(10, 120)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadSeparator1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadSeparator1, Nothing)
        Me.RadSeparator1.Size = New System.Drawing.Size(10, 120)
        Me.RadSeparator1.TabIndex = 22
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.DateiAuswählenButton, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.DateiWaehlenRadLabel, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(168, 164)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'DateiAuswählenButton
        '
        Me.DateiAuswählenButton.Image = My.Resources.Res_Ribbon.Regelstrecke_Oeffnen
        Me.DateiAuswählenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.DateiAuswählenButton.Location = New System.Drawing.Point(3, 27)
        Me.DateiAuswählenButton.Name = "DateiAuswählenButton"
        Me.DateiAuswählenButton.Padding = New System.Windows.Forms.Padding(4, 0, 8, 0)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DateiAuswählenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DateiAuswählenButton, Nothing)
        Me.DateiAuswählenButton.Size = New System.Drawing.Size(162, 79)
        Me.DateiAuswählenButton.TabIndex = 30
        Me.DateiAuswählenButton.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        CType(Me.DateiAuswählenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Regelstrecke_Oeffnen
        CType(Me.DateiAuswählenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.DateiAuswählenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        CType(Me.DateiAuswählenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).DisplayStyle = Telerik.WinControls.DisplayStyle.ImageAndText
        CType(Me.DateiAuswählenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Padding = New System.Windows.Forms.Padding(4, 0, 8, 0)
        CType(Me.DateiAuswählenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Center
        CType(Me.DateiAuswählenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ScaleSize = New System.Drawing.Size(50, 50)
        CType(Me.DateiAuswählenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.DateiAuswählenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).DefaultSize = New System.Drawing.Size(0, 0)
        CType(Me.DateiAuswählenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).AutoSize = True
        CType(Me.DateiAuswählenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.WrapAroundChildren
        CType(Me.DateiAuswählenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).FitToSizeMode = Telerik.WinControls.RadFitToSizeMode.FitToParentBounds
        CType(Me.DateiAuswählenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).RightToLeft = False
        '
        'DateiWaehlenRadLabel
        '
        Me.DateiWaehlenRadLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateiWaehlenRadLabel.Location = New System.Drawing.Point(3, 3)
        Me.DateiWaehlenRadLabel.Name = "DateiWaehlenRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DateiWaehlenRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DateiWaehlenRadLabel, Nothing)
        Me.DateiWaehlenRadLabel.Size = New System.Drawing.Size(94, 18)
        Me.DateiWaehlenRadLabel.TabIndex = 29
        Me.DateiWaehlenRadLabel.Text = "Datei auswählen"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.RadPanel2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.ZeitangabeTabelleRadLabel, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(193, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(278, 164)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'RadPanel2
        '
        Me.RadPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadPanel2.Controls.Add(Me.InkrementalRadRadioButton)
        Me.RadPanel2.Controls.Add(Me.AbsolutRadRadioButton)
        Me.RadPanel2.Location = New System.Drawing.Point(3, 27)
        Me.RadPanel2.Name = "RadPanel2"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadPanel2, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadPanel2, Nothing)
        Me.RadPanel2.Size = New System.Drawing.Size(272, 61)
        Me.RadPanel2.TabIndex = 72
        '
        'InkrementalRadRadioButton
        '
        Me.InkrementalRadRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InkrementalRadRadioButton.Location = New System.Drawing.Point(3, 10)
        Me.InkrementalRadRadioButton.Name = "InkrementalRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.InkrementalRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.InkrementalRadRadioButton, Nothing)
        Me.InkrementalRadRadioButton.Size = New System.Drawing.Size(251, 18)
        Me.InkrementalRadRadioButton.TabIndex = 21
        Me.InkrementalRadRadioButton.Text = "inkremental (10 ms / 10 ms / 10 ms / 10 ms ...)"
        Me.InkrementalRadRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'AbsolutRadRadioButton
        '
        Me.AbsolutRadRadioButton.Location = New System.Drawing.Point(3, 34)
        Me.AbsolutRadRadioButton.Name = "AbsolutRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbsolutRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbsolutRadRadioButton, Nothing)
        Me.AbsolutRadRadioButton.Size = New System.Drawing.Size(229, 18)
        Me.AbsolutRadRadioButton.TabIndex = 22
        Me.AbsolutRadRadioButton.TabStop = False
        Me.AbsolutRadRadioButton.Text = "absolut (10 ms / 20 ms / 30 ms / 40 ms ...)"
        '
        'ZeitangabeTabelleRadLabel
        '
        Me.ZeitangabeTabelleRadLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeitangabeTabelleRadLabel.Location = New System.Drawing.Point(3, 3)
        Me.ZeitangabeTabelleRadLabel.Name = "ZeitangabeTabelleRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZeitangabeTabelleRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZeitangabeTabelleRadLabel, Nothing)
        Me.ZeitangabeTabelleRadLabel.Size = New System.Drawing.Size(142, 18)
        Me.ZeitangabeTabelleRadLabel.TabIndex = 24
        Me.ZeitangabeTabelleRadLabel.Text = "Zeitangabe in der Tabelle"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.kT_TechnischerWert, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TrackingtypCheckBoxenRadPanel, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TrackingTypRadLabel, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(493, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(232, 164)
        Me.TableLayoutPanel5.TabIndex = 4
        '
        'kT_TechnischerWert
        '
        Me.kT_TechnischerWert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.kT_TechnischerWert.AutoSize = True
        Me.kT_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.kT_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.kT_TechnischerWert.Bezeichnung = "k<sub>T</sub>"
        Me.kT_TechnischerWert.BorderHighlighted = False
        Me.kT_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.kT_TechnischerWert.DefaultEinheitenID = Nothing
        Me.kT_TechnischerWert.EinheitenDropDownEnabled = True
        Me.kT_TechnischerWert.EinheitenID = New Integer?(0)
        Me.kT_TechnischerWert.Location = New System.Drawing.Point(3, 94)
        Me.kT_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmomentkonstante
        Me.kT_TechnischerWert.Maximum = Nothing
        Me.kT_TechnischerWert.Minimum = Nothing
        Me.kT_TechnischerWert.Name = "kT_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.kT_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.kT_TechnischerWert, "Motor_Trace_Import_Motorkonstante")
        Me.kT_TechnischerWert.Size = New System.Drawing.Size(226, 21)
        Me.kT_TechnischerWert.TabIndex = 74
        Me.kT_TechnischerWert.Visible = False
        '
        'TrackingtypCheckBoxenRadPanel
        '
        Me.TrackingtypCheckBoxenRadPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackingtypCheckBoxenRadPanel.Controls.Add(Me.MotormomentRadRadioButton)
        Me.TrackingtypCheckBoxenRadPanel.Controls.Add(Me.StromstaerkeRadRadioButton)
        Me.TrackingtypCheckBoxenRadPanel.Location = New System.Drawing.Point(3, 27)
        Me.TrackingtypCheckBoxenRadPanel.Name = "TrackingtypCheckBoxenRadPanel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TrackingtypCheckBoxenRadPanel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TrackingtypCheckBoxenRadPanel, Nothing)
        Me.TrackingtypCheckBoxenRadPanel.Size = New System.Drawing.Size(226, 61)
        Me.TrackingtypCheckBoxenRadPanel.TabIndex = 73
        '
        'MotormomentRadRadioButton
        '
        Me.MotormomentRadRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MotormomentRadRadioButton.Location = New System.Drawing.Point(3, 10)
        Me.MotormomentRadRadioButton.Name = "MotormomentRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotormomentRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotormomentRadRadioButton, Nothing)
        Me.MotormomentRadRadioButton.Size = New System.Drawing.Size(94, 18)
        Me.MotormomentRadRadioButton.TabIndex = 22
        Me.MotormomentRadRadioButton.TabStop = False
        Me.MotormomentRadRadioButton.Text = "Motormoment"
        Me.MotormomentRadRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'StromstaerkeRadRadioButton
        '
        Me.StromstaerkeRadRadioButton.Location = New System.Drawing.Point(3, 34)
        Me.StromstaerkeRadRadioButton.Name = "StromstaerkeRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.StromstaerkeRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.StromstaerkeRadRadioButton, Nothing)
        Me.StromstaerkeRadRadioButton.Size = New System.Drawing.Size(80, 18)
        Me.StromstaerkeRadRadioButton.TabIndex = 23
        Me.StromstaerkeRadRadioButton.TabStop = False
        Me.StromstaerkeRadRadioButton.Text = "Stromstärke"
        '
        'TrackingTypRadLabel
        '
        Me.TrackingTypRadLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrackingTypRadLabel.Location = New System.Drawing.Point(3, 3)
        Me.TrackingTypRadLabel.Name = "TrackingTypRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TrackingTypRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TrackingTypRadLabel, Nothing)
        Me.TrackingTypRadLabel.Size = New System.Drawing.Size(70, 18)
        Me.TrackingTypRadLabel.TabIndex = 25
        Me.TrackingTypRadLabel.Text = "Trackingtyp"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.KurvenverlaufCheckBoxenRadPanel, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.KurvenverlaufRadLabel, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(747, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(265, 164)
        Me.TableLayoutPanel6.TabIndex = 5
        '
        'KurvenverlaufCheckBoxenRadPanel
        '
        Me.KurvenverlaufCheckBoxenRadPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KurvenverlaufCheckBoxenRadPanel.Controls.Add(Me.OriginaldatenRadRadioButton)
        Me.KurvenverlaufCheckBoxenRadPanel.Controls.Add(Me.InterpoliertRadRadioButton)
        Me.KurvenverlaufCheckBoxenRadPanel.Location = New System.Drawing.Point(3, 27)
        Me.KurvenverlaufCheckBoxenRadPanel.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.KurvenverlaufCheckBoxenRadPanel.Name = "KurvenverlaufCheckBoxenRadPanel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KurvenverlaufCheckBoxenRadPanel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KurvenverlaufCheckBoxenRadPanel, Nothing)
        Me.KurvenverlaufCheckBoxenRadPanel.Size = New System.Drawing.Size(242, 61)
        Me.KurvenverlaufCheckBoxenRadPanel.TabIndex = 74
        '
        'OriginaldatenRadRadioButton
        '
        Me.OriginaldatenRadRadioButton.Location = New System.Drawing.Point(3, 34)
        Me.OriginaldatenRadRadioButton.Name = "OriginaldatenRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.OriginaldatenRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.OriginaldatenRadRadioButton, My.Resources.Res_ScreenTips.MotorTraceImport_Original_Kurve)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.OriginaldatenRadRadioButton, "Datenimport_OriginaldatenToolTip")
        Me.OriginaldatenRadRadioButton.Size = New System.Drawing.Size(153, 18)
        Me.OriginaldatenRadRadioButton.TabIndex = 27
        Me.OriginaldatenRadRadioButton.TabStop = False
        Me.OriginaldatenRadRadioButton.Text = "Originaldaten (sprunghaft)"
        '
        'InterpoliertRadRadioButton
        '
        Me.InterpoliertRadRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InterpoliertRadRadioButton.Location = New System.Drawing.Point(3, 10)
        Me.InterpoliertRadRadioButton.Name = "InterpoliertRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.InterpoliertRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.InterpoliertRadRadioButton, My.Resources.Res_ScreenTips.MotorTraceImport_Interpoliert_Kurve)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.InterpoliertRadRadioButton, "Datenimport_InterpoliertToolTip")
        Me.InterpoliertRadRadioButton.Size = New System.Drawing.Size(113, 18)
        Me.InterpoliertRadRadioButton.TabIndex = 26
        Me.InterpoliertRadRadioButton.TabStop = False
        Me.InterpoliertRadRadioButton.Text = "Interpoliert (linear)"
        Me.InterpoliertRadRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'KurvenverlaufRadLabel
        '
        Me.KurvenverlaufRadLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KurvenverlaufRadLabel.Location = New System.Drawing.Point(3, 3)
        Me.KurvenverlaufRadLabel.Name = "KurvenverlaufRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KurvenverlaufRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KurvenverlaufRadLabel, Nothing)
        Me.KurvenverlaufRadLabel.Size = New System.Drawing.Size(81, 18)
        Me.KurvenverlaufRadLabel.TabIndex = 26
        Me.KurvenverlaufRadLabel.Text = "Kurvenverlauf"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.HinweisLabel, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.AbbrechenButton, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ÜbernehmenButton, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 647)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1015, 66)
        Me.TableLayoutPanel7.TabIndex = 12
        '
        'HinweisLabel
        '
        Me.HinweisLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.HinweisLabel.AutoSize = True
        Me.HinweisLabel.Location = New System.Drawing.Point(3, 26)
        Me.HinweisLabel.Name = "HinweisLabel"
        Me.HinweisLabel.Size = New System.Drawing.Size(51, 13)
        Me.HinweisLabel.TabIndex = 71
        Me.HinweisLabel.Text = "Hinweis:"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(865, 16)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenButton, Nothing)
        Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
        Me.AbbrechenButton.TabIndex = 16
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(713, 16)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ÜbernehmenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ÜbernehmenButton, Nothing)
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(129, 33)
        Me.ÜbernehmenButton.TabIndex = 17
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'SegmenteZeitpunkteImportIndividuell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1021, 716)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "SegmenteZeitpunkteImportIndividuell"
        Me.Text = "SegmenteZeitpunkteImportIndividuell"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.LastRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.KurvenverlaufRadSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackingtypRadSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.DateiAuswählenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateiWaehlenRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.RadPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel2.ResumeLayout(False)
        Me.RadPanel2.PerformLayout()
        CType(Me.InkrementalRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbsolutRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZeitangabeTabelleRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.TrackingtypCheckBoxenRadPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TrackingtypCheckBoxenRadPanel.ResumeLayout(False)
        Me.TrackingtypCheckBoxenRadPanel.PerformLayout()
        CType(Me.MotormomentRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StromstaerkeRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackingTypRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.KurvenverlaufCheckBoxenRadPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KurvenverlaufCheckBoxenRadPanel.ResumeLayout(False)
        Me.KurvenverlaufCheckBoxenRadPanel.PerformLayout()
        CType(Me.OriginaldatenRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InterpoliertRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KurvenverlaufRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DateiWaehlenRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DateiAuswählenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents KurvenverlaufRadSeparator As Telerik.WinControls.UI.RadSeparator
    Friend WithEvents TrackingtypRadSeparator As Telerik.WinControls.UI.RadSeparator
    Friend WithEvents RadSeparator1 As Telerik.WinControls.UI.RadSeparator
    Friend WithEvents ZeitangabeTabelleRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TrackingTypRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents RadPanel2 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents InkrementalRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents AbsolutRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents TrackingtypCheckBoxenRadPanel As Telerik.WinControls.UI.RadPanel
    Friend WithEvents MotormomentRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents StromstaerkeRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents kT_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents KurvenverlaufCheckBoxenRadPanel As Telerik.WinControls.UI.RadPanel
    Friend WithEvents OriginaldatenRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents InterpoliertRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents KurvenverlaufRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LastRadGridView As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TableLayoutPanel7 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents HinweisLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents WertUndEinheitenFlowLayoutPanel As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
End Class
End Namespace
