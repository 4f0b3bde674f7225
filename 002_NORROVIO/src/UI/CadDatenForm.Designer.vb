Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CadDatenForm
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.NORROVIOLogoPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FormateGroupBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DreiDGroupBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.IgesCheckBox = New System.Windows.Forms.CheckBox()
        Me.StepCheckBox = New System.Windows.Forms.CheckBox()
        Me.ZweiDGroupBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DwgCheckBox = New System.Windows.Forms.CheckBox()
        Me.PdfCheckBox = New System.Windows.Forms.CheckBox()
        Me.DxfCheckBox = New System.Windows.Forms.CheckBox()
        Me.HinweiseGroupBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Hinweis4Label = New Telerik.WinControls.UI.RadLabel()
        Me.Hinweis1Label = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Hinweis2Label = New Telerik.WinControls.UI.RadLabel()
        Me.CadFilePathTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.OrdnerAuswahlButton = New Telerik.WinControls.UI.RadButton()
        Me.DateiSpeichernButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel7 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.EMailAdresseLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Hinweis3Label = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel8 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.FileUploadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.FileUploadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel9 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.CadGenerierungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.EMailAnButton = New Telerik.WinControls.UI.RadButton()
        Me.SchliessenButton = New Telerik.WinControls.UI.RadButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fbdSuche = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmnuCADPath = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.sep = New System.Windows.Forms.ToolStripSeparator()
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FormateGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.DreiDGroupBox.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ZweiDGroupBox.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.HinweiseGroupBox.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.CadFilePathTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdnerAuswahlButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateiSpeichernButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.FileUploadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.EMailAnButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchliessenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuCADPath.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.NORROVIOLogoPictureBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FormateGroupBox, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.HinweiseGroupBox, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SchliessenButton, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(663, 516)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'NORROVIOLogoPictureBox
        '
        Me.NORROVIOLogoPictureBox.DefaultImage = Nothing
        Me.NORROVIOLogoPictureBox.DefaultSvgImageXml = ""
        Me.NORROVIOLogoPictureBox.DefaultText = Nothing
        Me.NORROVIOLogoPictureBox.Image = My.Resources.NORROVIO_Icon_Schriftzug
        Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(86, 20)
        Me.NORROVIOLogoPictureBox.Margin = New System.Windows.Forms.Padding(20)
        Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
        Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(490, 40)
        Me.NORROVIOLogoPictureBox.TabIndex = 90
        Me.NORROVIOLogoPictureBox.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(3, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(657, 1)
        Me.Panel1.TabIndex = 91
        '
        'FormateGroupBox
        '
        Me.FormateGroupBox.AutoSize = True
        Me.FormateGroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormateGroupBox.Controls.Add(Me.TableLayoutPanel2)
        Me.FormateGroupBox.Location = New System.Drawing.Point(10, 97)
        Me.FormateGroupBox.Margin = New System.Windows.Forms.Padding(10)
        Me.FormateGroupBox.Name = "FormateGroupBox"
        Me.FormateGroupBox.Size = New System.Drawing.Size(200, 117)
        Me.FormateGroupBox.TabIndex = 92
        Me.FormateGroupBox.TabStop = False
        Me.FormateGroupBox.Text = "Ausgabe Formate"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.DreiDGroupBox, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ZweiDGroupBox, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(194, 96)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'DreiDGroupBox
        '
        Me.DreiDGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.DreiDGroupBox.AutoSize = True
        Me.DreiDGroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DreiDGroupBox.Controls.Add(Me.TableLayoutPanel4)
        Me.DreiDGroupBox.Location = New System.Drawing.Point(100, 3)
        Me.DreiDGroupBox.Name = "DreiDGroupBox"
        Me.DreiDGroupBox.Size = New System.Drawing.Size(91, 67)
        Me.DreiDGroupBox.TabIndex = 2
        Me.DreiDGroupBox.TabStop = False
        Me.DreiDGroupBox.Text = "3D"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.IgesCheckBox, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.StepCheckBox, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(85, 46)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'IgesCheckBox
        '
        Me.IgesCheckBox.AutoSize = True
        Me.IgesCheckBox.Location = New System.Drawing.Point(10, 26)
        Me.IgesCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.IgesCheckBox.Name = "IgesCheckBox"
        Me.IgesCheckBox.Size = New System.Drawing.Size(49, 17)
        Me.IgesCheckBox.TabIndex = 2
        Me.IgesCheckBox.Text = "IGES"
        Me.IgesCheckBox.UseVisualStyleBackColor = True
        '
        'StepCheckBox
        '
        Me.StepCheckBox.AutoSize = True
        Me.StepCheckBox.Location = New System.Drawing.Point(10, 3)
        Me.StepCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.StepCheckBox.Name = "StepCheckBox"
        Me.StepCheckBox.Size = New System.Drawing.Size(50, 17)
        Me.StepCheckBox.TabIndex = 1
        Me.StepCheckBox.Text = "STEP"
        Me.StepCheckBox.UseVisualStyleBackColor = True
        '
        'ZweiDGroupBox
        '
        Me.ZweiDGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ZweiDGroupBox.AutoSize = True
        Me.ZweiDGroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ZweiDGroupBox.Controls.Add(Me.TableLayoutPanel3)
        Me.ZweiDGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.ZweiDGroupBox.Name = "ZweiDGroupBox"
        Me.ZweiDGroupBox.Size = New System.Drawing.Size(91, 90)
        Me.ZweiDGroupBox.TabIndex = 1
        Me.ZweiDGroupBox.TabStop = False
        Me.ZweiDGroupBox.Text = "2D"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.DwgCheckBox, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.PdfCheckBox, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DxfCheckBox, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(85, 69)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'DwgCheckBox
        '
        Me.DwgCheckBox.AutoSize = True
        Me.DwgCheckBox.Location = New System.Drawing.Point(10, 49)
        Me.DwgCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.DwgCheckBox.Name = "DwgCheckBox"
        Me.DwgCheckBox.Size = New System.Drawing.Size(53, 17)
        Me.DwgCheckBox.TabIndex = 3
        Me.DwgCheckBox.Text = "DWG"
        Me.DwgCheckBox.UseVisualStyleBackColor = True
        '
        'PdfCheckBox
        '
        Me.PdfCheckBox.AutoSize = True
        Me.PdfCheckBox.Checked = True
        Me.PdfCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PdfCheckBox.Location = New System.Drawing.Point(10, 3)
        Me.PdfCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.PdfCheckBox.Name = "PdfCheckBox"
        Me.PdfCheckBox.Size = New System.Drawing.Size(46, 17)
        Me.PdfCheckBox.TabIndex = 1
        Me.PdfCheckBox.Text = "PDF"
        Me.PdfCheckBox.UseVisualStyleBackColor = True
        '
        'DxfCheckBox
        '
        Me.DxfCheckBox.AutoSize = True
        Me.DxfCheckBox.Location = New System.Drawing.Point(10, 26)
        Me.DxfCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.DxfCheckBox.Name = "DxfCheckBox"
        Me.DxfCheckBox.Size = New System.Drawing.Size(46, 17)
        Me.DxfCheckBox.TabIndex = 2
        Me.DxfCheckBox.Text = "DXF"
        Me.DxfCheckBox.UseVisualStyleBackColor = True
        '
        'HinweiseGroupBox
        '
        Me.HinweiseGroupBox.Controls.Add(Me.TableLayoutPanel5)
        Me.HinweiseGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HinweiseGroupBox.Location = New System.Drawing.Point(10, 227)
        Me.HinweiseGroupBox.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.HinweiseGroupBox.Name = "HinweiseGroupBox"
        Me.HinweiseGroupBox.Size = New System.Drawing.Size(643, 250)
        Me.HinweiseGroupBox.TabIndex = 93
        Me.HinweiseGroupBox.TabStop = False
        Me.HinweiseGroupBox.Text = "Hinweise"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Hinweis4Label, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.Hinweis1Label, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel7, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel8, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel9, 0, 4)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 6
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(637, 229)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Hinweis4Label
        '
        Me.Hinweis4Label.AutoSize = True
        Me.Hinweis4Label.Location = New System.Drawing.Point(5, 183)
        Me.Hinweis4Label.Margin = New System.Windows.Forms.Padding(5)
        Me.Hinweis4Label.Name = "Hinweis4Label"
        Me.Hinweis4Label.Size = New System.Drawing.Size(291, 13)
        Me.Hinweis4Label.TabIndex = 6
        Me.Hinweis4Label.Text = "4. Sie erhalten Ihre gewünschten CAD-Daten per E-Mail"
        '
        'Hinweis1Label
        '
        Me.Hinweis1Label.AutoSize = True
        Me.Hinweis1Label.Location = New System.Drawing.Point(5, 5)
        Me.Hinweis1Label.Margin = New System.Windows.Forms.Padding(5)
        Me.Hinweis1Label.Name = "Hinweis1Label"
        Me.Hinweis1Label.Size = New System.Drawing.Size(248, 13)
        Me.Hinweis1Label.TabIndex = 1
        Me.Hinweis1Label.Text = "1. Bitte wählen Sie das gewünschte Format aus"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.Hinweis2Label, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.CadFilePathTextBox, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.OrdnerAuswahlButton, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.DateiSpeichernButton, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 23)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(637, 52)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Hinweis2Label
        '
        Me.Hinweis2Label.AutoSize = True
        Me.Hinweis2Label.Location = New System.Drawing.Point(5, 5)
        Me.Hinweis2Label.Margin = New System.Windows.Forms.Padding(5)
        Me.Hinweis2Label.Name = "Hinweis2Label"
        Me.Hinweis2Label.Size = New System.Drawing.Size(239, 13)
        Me.Hinweis2Label.TabIndex = 2
        Me.Hinweis2Label.Text = "2. Speichern Sie die Anforderungsdatei unter"
        '
        'CadFilePathTextBox
        '
        Me.CadFilePathTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CadFilePathTextBox.Enabled = True
        Me.CadFilePathTextBox.ReadOnly = True
        Me.CadFilePathTextBox.Location = New System.Drawing.Point(5, 26)
        Me.CadFilePathTextBox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.CadFilePathTextBox.Name = "CadFilePathTextBox"
        Me.CadFilePathTextBox.Size = New System.Drawing.Size(458, 20)
        CType(Me.CadFilePathTextBox.TextBoxElement.Border, Telerik.WinControls.VisualElement).ForeColor = System.Drawing.Color.LightGray
        Me.CadFilePathTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CadFilePathTextBox.ForeColor = System.Drawing.Color.Gray
        Me.CadFilePathTextBox.TabIndex = 3
        '
        'OrdnerAuswahlButton
        '
        Me.OrdnerAuswahlButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.OrdnerAuswahlButton.Image = My.Resources.Oeffnen
        Me.OrdnerAuswahlButton.Location = New System.Drawing.Point(469, 26)
        Me.OrdnerAuswahlButton.Name = "OrdnerAuswahlButton"
        Me.OrdnerAuswahlButton.Size = New System.Drawing.Size(20, 20)
        Me.OrdnerAuswahlButton.TabIndex = 4
        Me.OrdnerAuswahlButton.Text = "RadButton1"
        '
        'DateiSpeichernButton
        '
        Me.DateiSpeichernButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateiSpeichernButton.Location = New System.Drawing.Point(495, 3)
        Me.DateiSpeichernButton.Name = "DateiSpeichernButton"
        Me.TableLayoutPanel6.SetRowSpan(Me.DateiSpeichernButton, 2)
        Me.DateiSpeichernButton.Size = New System.Drawing.Size(139, 46)
        Me.DateiSpeichernButton.TabIndex = 5
        Me.DateiSpeichernButton.Text = "Anforderungsdatei &speichern"
        Me.DateiSpeichernButton.TextWrap = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.EMailAdresseLinkLabel, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Hinweis3Label, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 75)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(637, 23)
        Me.TableLayoutPanel7.TabIndex = 3
        '
        'EMailAdresseLinkLabel
        '
        Me.EMailAdresseLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.EMailAdresseLinkLabel.Location = New System.Drawing.Point(524, 5)
        Me.EMailAdresseLinkLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.EMailAdresseLinkLabel.Name = "EMailAdresseLinkLabel"
        Me.EMailAdresseLinkLabel.Size = New System.Drawing.Size(108, 13)
        Me.EMailAdresseLinkLabel.TabIndex = 18
        Me.EMailAdresseLinkLabel.TabStop = True
        Me.EMailAdresseLinkLabel.Text = "sales@fensania.example"
        Me.EMailAdresseLinkLabel.Visible = False
        '
        'Hinweis3Label
        '
        Me.Hinweis3Label.AutoSize = True
        Me.Hinweis3Label.Location = New System.Drawing.Point(5, 5)
        Me.Hinweis3Label.Margin = New System.Windows.Forms.Padding(5)
        Me.Hinweis3Label.Name = "Hinweis3Label"
        Me.Hinweis3Label.Size = New System.Drawing.Size(238, 13)
        Me.Hinweis3Label.TabIndex = 3
        Me.Hinweis3Label.Text = "3. Senden Sie uns die Anforderungsdatei per"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.FileUploadLabel, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.FileUploadButton, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 98)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(637, 40)
        Me.TableLayoutPanel8.TabIndex = 4
        '
        'FileUploadLabel
        '
        Me.FileUploadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FileUploadLabel.AutoSize = True
        Me.FileUploadLabel.Location = New System.Drawing.Point(169, 13)
        Me.FileUploadLabel.Name = "FileUploadLabel"
        Me.FileUploadLabel.Size = New System.Drawing.Size(192, 13)
        Me.FileUploadLabel.TabIndex = 22
        Me.FileUploadLabel.Text = "schnellstmögliche CAD Generierung"
        '
        'FileUploadButton
        '
        Me.FileUploadButton.Location = New System.Drawing.Point(20, 3)
        Me.FileUploadButton.Margin = New System.Windows.Forms.Padding(20, 3, 20, 3)
        Me.FileUploadButton.Name = "FileUploadButton"
        Me.FileUploadButton.Size = New System.Drawing.Size(126, 34)
        Me.FileUploadButton.TabIndex = 0
        Me.FileUploadButton.Text = "File-Upload"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.CadGenerierungLabel, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.EMailAnButton, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 138)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(637, 40)
        Me.TableLayoutPanel9.TabIndex = 5
        '
        'CadGenerierungLabel
        '
        Me.CadGenerierungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CadGenerierungLabel.AutoSize = True
        Me.CadGenerierungLabel.Location = New System.Drawing.Point(169, 13)
        Me.CadGenerierungLabel.Name = "CadGenerierungLabel"
        Me.CadGenerierungLabel.Size = New System.Drawing.Size(225, 13)
        Me.CadGenerierungLabel.TabIndex = 23
        Me.CadGenerierungLabel.Text = "manuelle CAD Generierung innerhalb 72h "
        '
        'EMailAnButton
        '
        Me.EMailAnButton.Location = New System.Drawing.Point(20, 3)
        Me.EMailAnButton.Margin = New System.Windows.Forms.Padding(20, 3, 20, 3)
        Me.EMailAnButton.Name = "EMailAnButton"
        Me.EMailAnButton.Size = New System.Drawing.Size(126, 34)
        Me.EMailAnButton.TabIndex = 1
        Me.EMailAnButton.Text = "E-Mail sales@fensania.example"
        Me.EMailAnButton.TextWrap = True
        '
        'SchliessenButton
        '
        Me.SchliessenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SchliessenButton.Location = New System.Drawing.Point(533, 483)
        Me.SchliessenButton.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.SchliessenButton.Name = "SchliessenButton"
        Me.SchliessenButton.Size = New System.Drawing.Size(120, 30)
        Me.SchliessenButton.TabIndex = 94
        Me.SchliessenButton.Text = "Schließen"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.UseAnimation = False
        '
        'cmnuCADPath
        '
        Me.cmnuCADPath.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep, Me.KopierenToolStripMenuItem})
        Me.cmnuCADPath.Name = "cmnuDirekthilfe"
        Me.cmnuCADPath.Size = New System.Drawing.Size(166, 32)
        '
        'sep
        '
        Me.sep.Name = "sep"
        Me.sep.Size = New System.Drawing.Size(162, 6)
        '
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.KopierenToolStripMenuItem.Text = "Kopieren"
        '
        'CadDatenForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(663, 516)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CadDatenForm"
        Me.Text = "CadDatenFormJG"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FormateGroupBox.ResumeLayout(False)
        Me.FormateGroupBox.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.DreiDGroupBox.ResumeLayout(False)
        Me.DreiDGroupBox.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ZweiDGroupBox.ResumeLayout(False)
        Me.ZweiDGroupBox.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.HinweiseGroupBox.ResumeLayout(False)
        Me.HinweiseGroupBox.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.CadFilePathTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdnerAuswahlButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateiSpeichernButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.FileUploadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.EMailAnButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchliessenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuCADPath.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents FormateGroupBox As GroupBox
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ZweiDGroupBox As GroupBox
    Friend WithEvents DreiDGroupBox As GroupBox
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents PdfCheckBox As CheckBox
    Friend WithEvents DxfCheckBox As CheckBox
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DwgCheckBox As CheckBox
    Friend WithEvents StepCheckBox As CheckBox
    Friend WithEvents IgesCheckBox As CheckBox
    Friend WithEvents HinweiseGroupBox As GroupBox
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Hinweis1Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Hinweis2Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents CadFilePathTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents OrdnerAuswahlButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents DateiSpeichernButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents fbdSuche As FolderBrowserDialog
    Friend WithEvents TableLayoutPanel7 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Hinweis3Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents EMailAdresseLinkLabel As LinkLabel
    Friend WithEvents TableLayoutPanel8 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents FileUploadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents FileUploadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel9 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents EMailAnButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Hinweis4Label As Telerik.WinControls.UI.RadLabel
    Friend WithEvents CadGenerierungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents cmnuCADPath As ContextMenuStrip
    Friend WithEvents sep As ToolStripSeparator
    Friend WithEvents KopierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NORROVIOLogoPictureBox As Common.NorrovioPictureBox
    Friend WithEvents SchliessenButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
