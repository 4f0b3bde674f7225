Imports Nova.WinForms
Imports Telerik.WinControls
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Themes

Imports Nova.WinForms.ExtensionMethods
Imports NORROVIO.UI.Controls

Namespace UI.Rechner

    Partial Class MassentraegheitsRechner

        Inherits NORROVIO.UI.Common.NorrovioForm

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()

            Me.components = New System.ComponentModel.Container()
            Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
            Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
            Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
            Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
            Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
            Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
            Dim GridViewDecimalColumn4 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
            Dim GridViewDecimalColumn5 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
            Dim GridViewDecimalColumn6 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
            Dim TableViewDefinition3 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
            Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.EinzelKoerperLabel = New Telerik.WinControls.UI.RadLabel()
            Me.FlowLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
            Me.NeuesSystemRadButton = New Telerik.WinControls.UI.RadButton()
            Me.SystemOeffnenRadButton = New Telerik.WinControls.UI.RadButton()
            Me.SystemSpeichernRadButton = New Telerik.WinControls.UI.RadButton()
            Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.AbweichenderStartpunktGesamtTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
            Me.KoerperFormenDropDown = New Telerik.WinControls.UI.RadDropDownList()
            Me.KoerperFormPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
            Me.FlowLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
            Me.KoerperAddierenSubtrahierenFormattableLabel = New NORROVIO.UI.Controls.FormattableLabel()
            Me.KoerperAddierenRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.KoerperSubtrahierenRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.TraegheitTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
            Me.MasseTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
            Me.DichteTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
            Me.AchsenAbstandTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
            Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.BeschreibungFormattableLabel = New NORROVIO.UI.Controls.FormattableLabel()
            Me.BeschreibungTextBox = New Telerik.WinControls.UI.RadTextBox()
            Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.KugelControl = New NORROVIO.UI.Rechner.Controls.Kugel()
            Me.KegelstumpfControl = New NORROVIO.UI.Rechner.Controls.Kegelstumpf()
            Me.QuaderControl = New NORROVIO.UI.Rechner.Controls.Quader()
            Me.ZylinderControl = New NORROVIO.UI.Rechner.Controls.Zylinder()
            Me.AllgemeineTraegheitControl = New NORROVIO.UI.Rechner.Controls.AllgemeineTraegheit()
            Me.TableLayoutPanel7 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.MaterialDropDown = New Telerik.WinControls.UI.RadDropDownList()
            Me.MaterialFormattableLabel = New NORROVIO.UI.Controls.FormattableLabel()
            Me.FlowLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
            Me.KoerperHinzufuegenButton = New Telerik.WinControls.UI.RadButton()
            Me.KoerperUeberschreibenButton = New Telerik.WinControls.UI.RadButton()
            Me.KoerperLoeschenButton = New Telerik.WinControls.UI.RadButton()
            Me.AlleLoeschenButton = New Telerik.WinControls.UI.RadButton()
            Me.TableLayoutPanel8 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.AbweichenderStartpunktEKTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
            Me.VerteilungsWinkelTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
            Me.StartWinkelTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
            Me.WinkelVerteilungGroupBox = New Telerik.WinControls.UI.RadGroupBox()
            Me.VerteilungGleichmaessigUeber360RadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.VerteilungAufEinenPunktRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.VerteilungWinkelverteilungRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.WinkelverteilungPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
            Me.TableLayoutPanel9 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.AnzahlRadSpinEditor = New Telerik.WinControls.UI.RadSpinEditor()
            Me.AnzahlFormattableLabel = New NORROVIO.UI.Controls.FormattableLabel()
            Me.GesamtsystemLabel = New Telerik.WinControls.UI.RadLabel()
            Me.GesamtSystemGrid = New Telerik.WinControls.UI.RadGridView()
            Me.FlowLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
            Me.UebernehmenButton = New Telerik.WinControls.UI.RadButton()
            Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
            Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
            Me.TableLayoutPanel1.SuspendLayout()
            Me.FlowLayoutPanel1.SuspendLayout()
            CType(Me.NeuesSystemRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SystemOeffnenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SystemSpeichernRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel2.SuspendLayout()
            Me.TableLayoutPanel3.SuspendLayout()
            CType(Me.KoerperFormenDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.KoerperFormPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.FlowLayoutPanel3.SuspendLayout()
            CType(Me.KoerperAddierenRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.KoerperSubtrahierenRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel4.SuspendLayout()
            Me.TableLayoutPanel5.SuspendLayout()
            CType(Me.BeschreibungTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel6.SuspendLayout()
            Me.TableLayoutPanel7.SuspendLayout()
            CType(Me.MaterialDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.FlowLayoutPanel2.SuspendLayout()
            CType(Me.KoerperHinzufuegenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.KoerperUeberschreibenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.KoerperLoeschenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AlleLoeschenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel8.SuspendLayout()
            CType(Me.WinkelVerteilungGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WinkelVerteilungGroupBox.SuspendLayout()
            CType(Me.VerteilungGleichmaessigUeber360RadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.VerteilungAufEinenPunktRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.VerteilungWinkelverteilungRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.WinkelverteilungPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel9.SuspendLayout()
            CType(Me.AnzahlRadSpinEditor, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GesamtSystemGrid, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GesamtSystemGrid.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.FlowLayoutPanel4.SuspendLayout()
            CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'TableLayoutPanel1
            '
            Me.TableLayoutPanel1.ColumnCount = 1
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel1.Controls.Add(Me.EinzelKoerperLabel, 0, 1)
            Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
            Me.TableLayoutPanel1.Controls.Add(Me.GesamtsystemLabel, 0, 3)
            Me.TableLayoutPanel1.Controls.Add(Me.GesamtSystemGrid, 0, 4)
            Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel4, 0, 5)
            Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
            Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
            Me.TableLayoutPanel1.RowCount = 6
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.Size = New System.Drawing.Size(889, 689)
            Me.TableLayoutPanel1.TabIndex = 0
            '
            'EinzelKoerperLabel
            '
            Me.EinzelKoerperLabel.AutoSize = True
            Me.EinzelKoerperLabel.BackColor = System.Drawing.Color.Transparent
            Me.EinzelKoerperLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.EinzelKoerperLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.EinzelKoerperLabel.Location = New System.Drawing.Point(3, 54)
            Me.EinzelKoerperLabel.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
            Me.EinzelKoerperLabel.Name = "EinzelKoerperLabel"
            Me.EinzelKoerperLabel.Size = New System.Drawing.Size(106, 21)
            Me.EinzelKoerperLabel.TabIndex = 81
            Me.EinzelKoerperLabel.Text = "Einzelkörper"
            '
            'FlowLayoutPanel1
            '
            Me.FlowLayoutPanel1.AutoSize = True
            Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel1.Controls.Add(Me.NeuesSystemRadButton)
            Me.FlowLayoutPanel1.Controls.Add(Me.SystemOeffnenRadButton)
            Me.FlowLayoutPanel1.Controls.Add(Me.SystemSpeichernRadButton)
            Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
            Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
            Me.FlowLayoutPanel1.Size = New System.Drawing.Size(883, 38)
            Me.FlowLayoutPanel1.TabIndex = 0
            '
            'NeuesSystemRadButton
            '
            Me.NeuesSystemRadButton.Image = Global.NORROVIO.My.Resources.Res_Ribbon.Projekt_Neu
            Me.NeuesSystemRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.NeuesSystemRadButton.Location = New System.Drawing.Point(3, 3)
            Me.NeuesSystemRadButton.Name = "NeuesSystemRadButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NeuesSystemRadButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.NeuesSystemRadButton, Nothing)
            Me.NeuesSystemRadButton.Size = New System.Drawing.Size(32, 32)
            Me.NeuesSystemRadButton.TabIndex = 9
            CType(Me.NeuesSystemRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Ribbon.Projekt_Neu
            CType(Me.NeuesSystemRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            CType(Me.NeuesSystemRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
            CType(Me.NeuesSystemRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            CType(Me.NeuesSystemRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(24, 24)
            '
            'SystemOeffnenRadButton
            '
            Me.SystemOeffnenRadButton.Image = Global.NORROVIO.My.Resources.Res_Ribbon.Regelstrecke_Oeffnen
            Me.SystemOeffnenRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.SystemOeffnenRadButton.Location = New System.Drawing.Point(41, 3)
            Me.SystemOeffnenRadButton.Name = "SystemOeffnenRadButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SystemOeffnenRadButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.SystemOeffnenRadButton, Nothing)
            Me.SystemOeffnenRadButton.Size = New System.Drawing.Size(32, 32)
            Me.SystemOeffnenRadButton.TabIndex = 10
            CType(Me.SystemOeffnenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Ribbon.Regelstrecke_Oeffnen
            CType(Me.SystemOeffnenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            CType(Me.SystemOeffnenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
            CType(Me.SystemOeffnenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            CType(Me.SystemOeffnenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(24, 24)
            '
            'SystemSpeichernRadButton
            '
            Me.SystemSpeichernRadButton.Image = Global.NORROVIO.My.Resources.Res_Ribbon.Regelstrecke_Speichern_unter
            Me.SystemSpeichernRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.SystemSpeichernRadButton.Location = New System.Drawing.Point(79, 3)
            Me.SystemSpeichernRadButton.Name = "SystemSpeichernRadButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SystemSpeichernRadButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.SystemSpeichernRadButton, Nothing)
            Me.SystemSpeichernRadButton.Size = New System.Drawing.Size(32, 32)
            Me.SystemSpeichernRadButton.TabIndex = 11
            CType(Me.SystemSpeichernRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Ribbon.Regelstrecke_Speichern_unter
            CType(Me.SystemSpeichernRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            CType(Me.SystemSpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
            CType(Me.SystemSpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            CType(Me.SystemSpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(24, 24)
            '
            'TableLayoutPanel2
            '
            Me.TableLayoutPanel2.AutoSize = True
            Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel2.ColumnCount = 3
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel8, 2, 0)
            Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 85)
            Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
            Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
            Me.TableLayoutPanel2.RowCount = 1
            Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel2.Size = New System.Drawing.Size(879, 313)
            Me.TableLayoutPanel2.TabIndex = 82
            '
            'TableLayoutPanel3
            '
            Me.TableLayoutPanel3.AutoSize = True
            Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel3.ColumnCount = 1
            Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel3.Controls.Add(Me.AbweichenderStartpunktGesamtTechnischerWert, 0, 3)
            Me.TableLayoutPanel3.Controls.Add(Me.KoerperFormenDropDown, 0, 0)
            Me.TableLayoutPanel3.Controls.Add(Me.KoerperFormPictureBox, 0, 1)
            Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel3, 0, 2)
            Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 0)
            Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(5, 0, 10, 0)
            Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
            Me.TableLayoutPanel3.RowCount = 5
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel3.Size = New System.Drawing.Size(277, 313)
            Me.TableLayoutPanel3.TabIndex = 4
            '
            'AbweichenderStartpunktGesamtTechnischerWert
            '
            Me.AbweichenderStartpunktGesamtTechnischerWert.AutoSize = True
            Me.AbweichenderStartpunktGesamtTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.AbweichenderStartpunktGesamtTechnischerWert.BackColor = System.Drawing.Color.White
            Me.AbweichenderStartpunktGesamtTechnischerWert.Bezeichnung = "As"
            Me.AbweichenderStartpunktGesamtTechnischerWert.BorderHighlighted = False
            Me.AbweichenderStartpunktGesamtTechnischerWert.BorderHighlightedTooltip = Nothing
            Me.AbweichenderStartpunktGesamtTechnischerWert.DefaultEinheitenID = Nothing
            Me.AbweichenderStartpunktGesamtTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
            Me.AbweichenderStartpunktGesamtTechnischerWert.EinheitenDropDownEnabled = True
            Me.AbweichenderStartpunktGesamtTechnischerWert.EinheitenID = 0
            Me.AbweichenderStartpunktGesamtTechnischerWert.LabelWidth = 60
            Me.AbweichenderStartpunktGesamtTechnischerWert.Location = New System.Drawing.Point(0, 283)
            Me.AbweichenderStartpunktGesamtTechnischerWert.Margin = New System.Windows.Forms.Padding(0)
            Me.AbweichenderStartpunktGesamtTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
            Me.AbweichenderStartpunktGesamtTechnischerWert.Maximum = Nothing
            Me.AbweichenderStartpunktGesamtTechnischerWert.Minimum = Nothing
            Me.AbweichenderStartpunktGesamtTechnischerWert.Name = "AbweichenderStartpunktGesamtTechnischerWert"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbweichenderStartpunktGesamtTechnischerWert, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbweichenderStartpunktGesamtTechnischerWert, Nothing)
            Me.AbweichenderStartpunktGesamtTechnischerWert.Size = New System.Drawing.Size(277, 21)
            Me.AbweichenderStartpunktGesamtTechnischerWert.TabIndex = 6
            '
            'KoerperFormenDropDown
            '
            Me.KoerperFormenDropDown.DefaultItemsCountInDropDown = 8
            Me.KoerperFormenDropDown.Dock = System.Windows.Forms.DockStyle.Fill
            Me.KoerperFormenDropDown.DropDownAnimationEnabled = True
            Me.KoerperFormenDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
            Me.KoerperFormenDropDown.Location = New System.Drawing.Point(3, 3)
            Me.KoerperFormenDropDown.Name = "KoerperFormenDropDown"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KoerperFormenDropDown, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.KoerperFormenDropDown, Nothing)
            Me.KoerperFormenDropDown.Size = New System.Drawing.Size(271, 20)
            Me.KoerperFormenDropDown.TabIndex = 2
            '
            'KoerperFormPictureBox
            '
            Me.KoerperFormPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.KoerperFormPictureBox.DefaultImage = Nothing
            Me.KoerperFormPictureBox.DefaultSvgImageXml = ""
            Me.KoerperFormPictureBox.DefaultText = Nothing
            Me.KoerperFormPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.KoerperFormPictureBox.Image = Global.NORROVIO.My.Resources.Res_Rechner.MTR_Allgemeine_Traegheit
            Me.KoerperFormPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
            Me.KoerperFormPictureBox.Location = New System.Drawing.Point(0, 26)
            Me.KoerperFormPictureBox.Margin = New System.Windows.Forms.Padding(0)
            Me.KoerperFormPictureBox.Name = "KoerperFormPictureBox"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KoerperFormPictureBox, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.KoerperFormPictureBox, Nothing)
            Me.KoerperFormPictureBox.Size = New System.Drawing.Size(277, 230)
            Me.KoerperFormPictureBox.TabIndex = 4
            Me.KoerperFormPictureBox.TabStop = False
            '
            'FlowLayoutPanel3
            '
            Me.FlowLayoutPanel3.AutoSize = True
            Me.FlowLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel3.Controls.Add(Me.KoerperAddierenSubtrahierenFormattableLabel)
            Me.FlowLayoutPanel3.Controls.Add(Me.KoerperAddierenRadioButton)
            Me.FlowLayoutPanel3.Controls.Add(Me.KoerperSubtrahierenRadioButton)
            Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.FlowLayoutPanel3.Location = New System.Drawing.Point(0, 256)
            Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
            Me.FlowLayoutPanel3.Size = New System.Drawing.Size(277, 27)
            Me.FlowLayoutPanel3.TabIndex = 5
            '
            'KoerperAddierenSubtrahierenFormattableLabel
            '
            Me.KoerperAddierenSubtrahierenFormattableLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.KoerperAddierenSubtrahierenFormattableLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.KoerperAddierenSubtrahierenFormattableLabel.BackColor = System.Drawing.Color.White
            Me.KoerperAddierenSubtrahierenFormattableLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.KoerperAddierenSubtrahierenFormattableLabel.LabelWidth = 46
            Me.KoerperAddierenSubtrahierenFormattableLabel.Location = New System.Drawing.Point(3, 3)
            Me.KoerperAddierenSubtrahierenFormattableLabel.Name = "KoerperAddierenSubtrahierenFormattableLabel"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KoerperAddierenSubtrahierenFormattableLabel, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.KoerperAddierenSubtrahierenFormattableLabel, Nothing)
            Me.KoerperAddierenSubtrahierenFormattableLabel.Size = New System.Drawing.Size(46, 21)
            Me.KoerperAddierenSubtrahierenFormattableLabel.TabIndex = 82
            Me.KoerperAddierenSubtrahierenFormattableLabel.TabStop = False
            Me.KoerperAddierenSubtrahierenFormattableLabel.Text = "Körper"
            Me.KoerperAddierenSubtrahierenFormattableLabel.ToolTipText = ""
            '
            'KoerperAddierenRadioButton
            '
            Me.KoerperAddierenRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.KoerperAddierenRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
            Me.KoerperAddierenRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.KoerperAddierenRadioButton.Location = New System.Drawing.Point(55, 5)
            Me.KoerperAddierenRadioButton.Name = "KoerperAddierenRadioButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KoerperAddierenRadioButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.KoerperAddierenRadioButton, Nothing)
            Me.KoerperAddierenRadioButton.Size = New System.Drawing.Size(64, 16)
            Me.KoerperAddierenRadioButton.TabIndex = 83
            Me.KoerperAddierenRadioButton.Text = "addieren"
            Me.KoerperAddierenRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
            '
            'KoerperSubtrahierenRadioButton
            '
            Me.KoerperSubtrahierenRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.KoerperSubtrahierenRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.KoerperSubtrahierenRadioButton.Location = New System.Drawing.Point(125, 5)
            Me.KoerperSubtrahierenRadioButton.Name = "KoerperSubtrahierenRadioButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KoerperSubtrahierenRadioButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.KoerperSubtrahierenRadioButton, Nothing)
            Me.KoerperSubtrahierenRadioButton.Size = New System.Drawing.Size(83, 16)
            Me.KoerperSubtrahierenRadioButton.TabIndex = 84
            Me.KoerperSubtrahierenRadioButton.TabStop = False
            Me.KoerperSubtrahierenRadioButton.Text = "subtrahieren"
            '
            'TableLayoutPanel4
            '
            Me.TableLayoutPanel4.AutoSize = True
            Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel4.ColumnCount = 1
            Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel4.Controls.Add(Me.TraegheitTechnischerWert, 0, 6)
            Me.TableLayoutPanel4.Controls.Add(Me.MasseTechnischerWert, 0, 5)
            Me.TableLayoutPanel4.Controls.Add(Me.DichteTechnischerWert, 0, 4)
            Me.TableLayoutPanel4.Controls.Add(Me.AchsenAbstandTechnischerWert, 0, 2)
            Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 0)
            Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel6, 0, 1)
            Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel7, 0, 3)
            Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel2, 0, 7)
            Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel4.Location = New System.Drawing.Point(302, 0)
            Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
            Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
            Me.TableLayoutPanel4.RowCount = 9
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel4.Size = New System.Drawing.Size(273, 313)
            Me.TableLayoutPanel4.TabIndex = 5
            '
            'TraegheitTechnischerWert
            '
            Me.TraegheitTechnischerWert.AutoSize = True
            Me.TraegheitTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TraegheitTechnischerWert.BackColor = System.Drawing.Color.White
            Me.TraegheitTechnischerWert.Bezeichnung = "Trägheit"
            Me.TraegheitTechnischerWert.BorderHighlighted = False
            Me.TraegheitTechnischerWert.BorderHighlightedTooltip = Nothing
            Me.TraegheitTechnischerWert.DefaultEinheitenID = Nothing
            Me.TraegheitTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TraegheitTechnischerWert.EinheitenDropDownEnabled = True
            Me.TraegheitTechnischerWert.EinheitenID = 0
            Me.TraegheitTechnischerWert.LabelWidth = 60
            Me.TraegheitTechnischerWert.Location = New System.Drawing.Point(3, 218)
            Me.TraegheitTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
            Me.TraegheitTechnischerWert.Maximum = Nothing
            Me.TraegheitTechnischerWert.Minimum = Nothing
            Me.TraegheitTechnischerWert.Name = "TraegheitTechnischerWert"
            Me.TraegheitTechnischerWert.ReadOnly = True
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TraegheitTechnischerWert, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.TraegheitTechnischerWert, Nothing)
            Me.TraegheitTechnischerWert.Size = New System.Drawing.Size(267, 21)
            Me.TraegheitTechnischerWert.TabIndex = 11
            '
            'MasseTechnischerWert
            '
            Me.MasseTechnischerWert.AutoSize = True
            Me.MasseTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.MasseTechnischerWert.BackColor = System.Drawing.Color.White
            Me.MasseTechnischerWert.Bezeichnung = "Masse"
            Me.MasseTechnischerWert.BorderHighlighted = False
            Me.MasseTechnischerWert.BorderHighlightedTooltip = Nothing
            Me.MasseTechnischerWert.DefaultEinheitenID = Nothing
            Me.MasseTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
            Me.MasseTechnischerWert.EinheitenDropDownEnabled = True
            Me.MasseTechnischerWert.EinheitenID = 0
            Me.MasseTechnischerWert.LabelWidth = 60
            Me.MasseTechnischerWert.Location = New System.Drawing.Point(3, 191)
            Me.MasseTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
            Me.MasseTechnischerWert.Maximum = Nothing
            Me.MasseTechnischerWert.Minimum = Nothing
            Me.MasseTechnischerWert.Name = "MasseTechnischerWert"
            Me.MasseTechnischerWert.ReadOnly = True
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MasseTechnischerWert, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.MasseTechnischerWert, Nothing)
            Me.MasseTechnischerWert.Size = New System.Drawing.Size(267, 21)
            Me.MasseTechnischerWert.TabIndex = 10
            '
            'DichteTechnischerWert
            '
            Me.DichteTechnischerWert.AutoSize = True
            Me.DichteTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.DichteTechnischerWert.BackColor = System.Drawing.Color.White
            Me.DichteTechnischerWert.Bezeichnung = "Dichte"
            Me.DichteTechnischerWert.BorderHighlighted = False
            Me.DichteTechnischerWert.BorderHighlightedTooltip = Nothing
            Me.DichteTechnischerWert.DefaultEinheitenID = Nothing
            Me.DichteTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DichteTechnischerWert.EinheitenDropDownEnabled = True
            Me.DichteTechnischerWert.EinheitenID = 0
            Me.DichteTechnischerWert.LabelWidth = 60
            Me.DichteTechnischerWert.Location = New System.Drawing.Point(3, 164)
            Me.DichteTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dichte
            Me.DichteTechnischerWert.Maximum = Nothing
            Me.DichteTechnischerWert.Minimum = Nothing
            Me.DichteTechnischerWert.Name = "DichteTechnischerWert"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DichteTechnischerWert, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.DichteTechnischerWert, Nothing)
            Me.DichteTechnischerWert.Size = New System.Drawing.Size(267, 21)
            Me.DichteTechnischerWert.TabIndex = 9
            '
            'AchsenAbstandTechnischerWert
            '
            Me.AchsenAbstandTechnischerWert.AutoSize = True
            Me.AchsenAbstandTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.AchsenAbstandTechnischerWert.BackColor = System.Drawing.Color.White
            Me.AchsenAbstandTechnischerWert.Bezeichnung = "Z"
            Me.AchsenAbstandTechnischerWert.BorderHighlighted = False
            Me.AchsenAbstandTechnischerWert.BorderHighlightedTooltip = Nothing
            Me.AchsenAbstandTechnischerWert.DefaultEinheitenID = Nothing
            Me.AchsenAbstandTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
            Me.AchsenAbstandTechnischerWert.EinheitenDropDownEnabled = True
            Me.AchsenAbstandTechnischerWert.EinheitenID = 0
            Me.AchsenAbstandTechnischerWert.LabelWidth = 60
            Me.AchsenAbstandTechnischerWert.Location = New System.Drawing.Point(3, 110)
            Me.AchsenAbstandTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
            Me.AchsenAbstandTechnischerWert.Maximum = Nothing
            Me.AchsenAbstandTechnischerWert.Minimum = Nothing
            Me.AchsenAbstandTechnischerWert.Name = "AchsenAbstandTechnischerWert"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AchsenAbstandTechnischerWert, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.AchsenAbstandTechnischerWert, Nothing)
            Me.AchsenAbstandTechnischerWert.Size = New System.Drawing.Size(267, 21)
            Me.AchsenAbstandTechnischerWert.TabIndex = 7
            '
            'TableLayoutPanel5
            '
            Me.TableLayoutPanel5.AutoSize = True
            Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel5.ColumnCount = 2
            Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel5.Controls.Add(Me.BeschreibungFormattableLabel, 0, 0)
            Me.TableLayoutPanel5.Controls.Add(Me.BeschreibungTextBox, 1, 0)
            Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
            Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
            Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
            Me.TableLayoutPanel5.RowCount = 1
            Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel5.Size = New System.Drawing.Size(273, 27)
            Me.TableLayoutPanel5.TabIndex = 5
            '
            'BeschreibungFormattableLabel
            '
            Me.BeschreibungFormattableLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.BeschreibungFormattableLabel.BackColor = System.Drawing.Color.White
            Me.BeschreibungFormattableLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.BeschreibungFormattableLabel.LabelWidth = 85
            Me.BeschreibungFormattableLabel.Location = New System.Drawing.Point(6, 3)
            Me.BeschreibungFormattableLabel.Margin = New System.Windows.Forms.Padding(6, 3, 0, 3)
            Me.BeschreibungFormattableLabel.MinimumSize = New System.Drawing.Size(85, 0)
            Me.BeschreibungFormattableLabel.Name = "BeschreibungFormattableLabel"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BeschreibungFormattableLabel, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.BeschreibungFormattableLabel, Nothing)
            Me.BeschreibungFormattableLabel.Size = New System.Drawing.Size(85, 21)
            Me.BeschreibungFormattableLabel.TabIndex = 82
            Me.BeschreibungFormattableLabel.TabStop = False
            Me.BeschreibungFormattableLabel.Text = "Beschr."
            Me.BeschreibungFormattableLabel.ToolTipText = ""
            '
            'BeschreibungTextBox
            '
            Me.BeschreibungTextBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.BeschreibungTextBox.Location = New System.Drawing.Point(93, 3)
            Me.BeschreibungTextBox.Margin = New System.Windows.Forms.Padding(2, 3, 6, 3)
            Me.BeschreibungTextBox.Name = "BeschreibungTextBox"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BeschreibungTextBox, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.BeschreibungTextBox, Nothing)
            Me.BeschreibungTextBox.Size = New System.Drawing.Size(174, 20)
            Me.BeschreibungTextBox.TabIndex = 81
            '
            'TableLayoutPanel6
            '
            Me.TableLayoutPanel6.ColumnCount = 1
            Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel6.Controls.Add(Me.KugelControl, 0, 4)
            Me.TableLayoutPanel6.Controls.Add(Me.KegelstumpfControl, 0, 4)
            Me.TableLayoutPanel6.Controls.Add(Me.QuaderControl, 0, 2)
            Me.TableLayoutPanel6.Controls.Add(Me.ZylinderControl, 0, 1)
            Me.TableLayoutPanel6.Controls.Add(Me.AllgemeineTraegheitControl, 0, 0)
            Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 27)
            Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
            Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
            Me.TableLayoutPanel6.RowCount = 5
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel6.Size = New System.Drawing.Size(273, 80)
            Me.TableLayoutPanel6.TabIndex = 6
            '
            'KugelControl
            '
            Me.KugelControl.AutoSize = True
            Me.KugelControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.KugelControl.BackColor = System.Drawing.Color.Transparent
            Me.KugelControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.KugelControl.Location = New System.Drawing.Point(0, 216)
            Me.KugelControl.Margin = New System.Windows.Forms.Padding(0)
            Me.KugelControl.Name = "KugelControl"
            Me.KugelControl.Size = New System.Drawing.Size(273, 27)
            Me.KugelControl.TabIndex = 87
            '
            'KegelstumpfControl
            '
            Me.KegelstumpfControl.AutoSize = True
            Me.KegelstumpfControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.KegelstumpfControl.BackColor = System.Drawing.Color.Transparent
            Me.KegelstumpfControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.KegelstumpfControl.Location = New System.Drawing.Point(0, 243)
            Me.KegelstumpfControl.Margin = New System.Windows.Forms.Padding(0)
            Me.KegelstumpfControl.Name = "KegelstumpfControl"
            Me.KegelstumpfControl.Size = New System.Drawing.Size(273, 81)
            Me.KegelstumpfControl.TabIndex = 86
            '
            'QuaderControl
            '
            Me.QuaderControl.AutoSize = True
            Me.QuaderControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.QuaderControl.BackColor = System.Drawing.Color.Transparent
            Me.QuaderControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.QuaderControl.Location = New System.Drawing.Point(0, 135)
            Me.QuaderControl.Margin = New System.Windows.Forms.Padding(0)
            Me.QuaderControl.Name = "QuaderControl"
            Me.QuaderControl.Size = New System.Drawing.Size(273, 81)
            Me.QuaderControl.TabIndex = 3
            '
            'ZylinderControl
            '
            Me.ZylinderControl.AutoSize = True
            Me.ZylinderControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.ZylinderControl.BackColor = System.Drawing.Color.Transparent
            Me.ZylinderControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ZylinderControl.Location = New System.Drawing.Point(0, 54)
            Me.ZylinderControl.Margin = New System.Windows.Forms.Padding(0)
            Me.ZylinderControl.Name = "ZylinderControl"
            Me.ZylinderControl.Size = New System.Drawing.Size(273, 81)
            Me.ZylinderControl.TabIndex = 2
            '
            'AllgemeineTraegheitControl
            '
            Me.AllgemeineTraegheitControl.AutoSize = True
            Me.AllgemeineTraegheitControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.AllgemeineTraegheitControl.BackColor = System.Drawing.Color.Transparent
            Me.AllgemeineTraegheitControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.AllgemeineTraegheitControl.Location = New System.Drawing.Point(0, 0)
            Me.AllgemeineTraegheitControl.Margin = New System.Windows.Forms.Padding(0)
            Me.AllgemeineTraegheitControl.Name = "AllgemeineTraegheitControl"
            Me.AllgemeineTraegheitControl.Size = New System.Drawing.Size(273, 54)
            Me.AllgemeineTraegheitControl.TabIndex = 1
            '
            'TableLayoutPanel7
            '
            Me.TableLayoutPanel7.AutoSize = True
            Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel7.ColumnCount = 2
            Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel7.Controls.Add(Me.MaterialDropDown, 0, 0)
            Me.TableLayoutPanel7.Controls.Add(Me.MaterialFormattableLabel, 0, 0)
            Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 134)
            Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
            Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
            Me.TableLayoutPanel7.RowCount = 1
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel7.Size = New System.Drawing.Size(273, 27)
            Me.TableLayoutPanel7.TabIndex = 8
            '
            'MaterialDropDown
            '
            Me.MaterialDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.MaterialDropDown.DefaultItemsCountInDropDown = 8
            Me.MaterialDropDown.DisplayMember = "Einheit"
            Me.MaterialDropDown.DropDownAnimationEnabled = True
            Me.MaterialDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
            Me.MaterialDropDown.Location = New System.Drawing.Point(93, 3)
            Me.MaterialDropDown.Margin = New System.Windows.Forms.Padding(2, 3, 6, 3)
            Me.MaterialDropDown.Name = "MaterialDropDown"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaterialDropDown, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaterialDropDown, Nothing)
            Me.MaterialDropDown.Size = New System.Drawing.Size(174, 20)
            Me.MaterialDropDown.TabIndex = 81
            Me.MaterialDropDown.ValueMember = "EinheitenID"
            '
            'MaterialFormattableLabel
            '
            Me.MaterialFormattableLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.MaterialFormattableLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.MaterialFormattableLabel.BackColor = System.Drawing.Color.White
            Me.MaterialFormattableLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.MaterialFormattableLabel.LabelWidth = 85
            Me.MaterialFormattableLabel.Location = New System.Drawing.Point(6, 3)
            Me.MaterialFormattableLabel.Margin = New System.Windows.Forms.Padding(6, 3, 0, 3)
            Me.MaterialFormattableLabel.MinimumSize = New System.Drawing.Size(85, 0)
            Me.MaterialFormattableLabel.Name = "MaterialFormattableLabel"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MaterialFormattableLabel, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.MaterialFormattableLabel, Nothing)
            Me.MaterialFormattableLabel.Size = New System.Drawing.Size(85, 21)
            Me.MaterialFormattableLabel.TabIndex = 80
            Me.MaterialFormattableLabel.TabStop = False
            Me.MaterialFormattableLabel.Text = "Material"
            Me.MaterialFormattableLabel.ToolTipText = ""
            '
            'FlowLayoutPanel2
            '
            Me.FlowLayoutPanel2.AutoSize = True
            Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel2.Controls.Add(Me.KoerperHinzufuegenButton)
            Me.FlowLayoutPanel2.Controls.Add(Me.KoerperUeberschreibenButton)
            Me.FlowLayoutPanel2.Controls.Add(Me.KoerperLoeschenButton)
            Me.FlowLayoutPanel2.Controls.Add(Me.AlleLoeschenButton)
            Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
            Me.FlowLayoutPanel2.Location = New System.Drawing.Point(142, 245)
            Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
            Me.FlowLayoutPanel2.Size = New System.Drawing.Size(128, 29)
            Me.FlowLayoutPanel2.TabIndex = 12
            '
            'KoerperHinzufuegenButton
            '
            Me.KoerperHinzufuegenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.KoerperHinzufuegenButton.BackColor = System.Drawing.Color.Transparent
            Me.KoerperHinzufuegenButton.BackgroundImage = Global.NORROVIO.My.Resources.Resources.Liste_Anfügen
            Me.KoerperHinzufuegenButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
            Me.KoerperHinzufuegenButton.Location = New System.Drawing.Point(3, 3)
            Me.KoerperHinzufuegenButton.Name = "KoerperHinzufuegenButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KoerperHinzufuegenButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.KoerperHinzufuegenButton, Nothing)
            Me.KoerperHinzufuegenButton.Size = New System.Drawing.Size(23, 23)
            Me.KoerperHinzufuegenButton.TabIndex = 3
            '
            'KoerperUeberschreibenButton
            '
            Me.KoerperUeberschreibenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.KoerperUeberschreibenButton.BackColor = System.Drawing.Color.Transparent
            Me.KoerperUeberschreibenButton.BackgroundImage = Global.NORROVIO.My.Resources.Resources.Liste_Einfügen
            Me.KoerperUeberschreibenButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
            Me.KoerperUeberschreibenButton.Location = New System.Drawing.Point(32, 3)
            Me.KoerperUeberschreibenButton.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
            Me.KoerperUeberschreibenButton.Name = "KoerperUeberschreibenButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KoerperUeberschreibenButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.KoerperUeberschreibenButton, Nothing)
            Me.KoerperUeberschreibenButton.Size = New System.Drawing.Size(23, 23)
            Me.KoerperUeberschreibenButton.TabIndex = 4
            '
            'KoerperLoeschenButton
            '
            Me.KoerperLoeschenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.KoerperLoeschenButton.BackColor = System.Drawing.Color.Transparent
            Me.KoerperLoeschenButton.BackgroundImage = Global.NORROVIO.My.Resources.Resources.Liste_Löschen
            Me.KoerperLoeschenButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
            Me.KoerperLoeschenButton.Location = New System.Drawing.Point(73, 3)
            Me.KoerperLoeschenButton.Name = "KoerperLoeschenButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KoerperLoeschenButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.KoerperLoeschenButton, Nothing)
            Me.KoerperLoeschenButton.Size = New System.Drawing.Size(23, 23)
            Me.KoerperLoeschenButton.TabIndex = 5
            '
            'AlleLoeschenButton
            '
            Me.AlleLoeschenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.AlleLoeschenButton.BackColor = System.Drawing.Color.Transparent
            Me.AlleLoeschenButton.BackgroundImage = Global.NORROVIO.My.Resources.Resources.Liste_AlleLöschen
            Me.AlleLoeschenButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
            Me.AlleLoeschenButton.Location = New System.Drawing.Point(102, 3)
            Me.AlleLoeschenButton.Name = "AlleLoeschenButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AlleLoeschenButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.AlleLoeschenButton, Nothing)
            Me.AlleLoeschenButton.Size = New System.Drawing.Size(23, 23)
            Me.AlleLoeschenButton.TabIndex = 6
            '
            'TableLayoutPanel8
            '
            Me.TableLayoutPanel8.AutoSize = True
            Me.TableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel8.ColumnCount = 1
            Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel8.Controls.Add(Me.AbweichenderStartpunktEKTechnischerWert, 0, 5)
            Me.TableLayoutPanel8.Controls.Add(Me.VerteilungsWinkelTechnischerWert, 0, 4)
            Me.TableLayoutPanel8.Controls.Add(Me.StartWinkelTechnischerWert, 0, 3)
            Me.TableLayoutPanel8.Controls.Add(Me.WinkelVerteilungGroupBox, 0, 2)
            Me.TableLayoutPanel8.Controls.Add(Me.WinkelverteilungPictureBox, 0, 0)
            Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 0, 1)
            Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel8.Location = New System.Drawing.Point(585, 0)
            Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
            Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
            Me.TableLayoutPanel8.RowCount = 7
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel8.Size = New System.Drawing.Size(294, 313)
            Me.TableLayoutPanel8.TabIndex = 6
            '
            'AbweichenderStartpunktEKTechnischerWert
            '
            Me.AbweichenderStartpunktEKTechnischerWert.AutoSize = True
            Me.AbweichenderStartpunktEKTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.AbweichenderStartpunktEKTechnischerWert.BackColor = System.Drawing.Color.White
            Me.AbweichenderStartpunktEKTechnischerWert.Bezeichnung = "A*"
            Me.AbweichenderStartpunktEKTechnischerWert.BorderHighlighted = False
            Me.AbweichenderStartpunktEKTechnischerWert.BorderHighlightedTooltip = Nothing
            Me.AbweichenderStartpunktEKTechnischerWert.DefaultEinheitenID = Nothing
            Me.AbweichenderStartpunktEKTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
            Me.AbweichenderStartpunktEKTechnischerWert.EinheitenDropDownEnabled = True
            Me.AbweichenderStartpunktEKTechnischerWert.EinheitenID = 0
            Me.AbweichenderStartpunktEKTechnischerWert.LabelWidth = 60
            Me.AbweichenderStartpunktEKTechnischerWert.Location = New System.Drawing.Point(3, 289)
            Me.AbweichenderStartpunktEKTechnischerWert.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
            Me.AbweichenderStartpunktEKTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
            Me.AbweichenderStartpunktEKTechnischerWert.Maximum = Nothing
            Me.AbweichenderStartpunktEKTechnischerWert.Minimum = Nothing
            Me.AbweichenderStartpunktEKTechnischerWert.Name = "AbweichenderStartpunktEKTechnischerWert"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbweichenderStartpunktEKTechnischerWert, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbweichenderStartpunktEKTechnischerWert, Nothing)
            Me.AbweichenderStartpunktEKTechnischerWert.Size = New System.Drawing.Size(291, 21)
            Me.AbweichenderStartpunktEKTechnischerWert.TabIndex = 14
            '
            'VerteilungsWinkelTechnischerWert
            '
            Me.VerteilungsWinkelTechnischerWert.AutoSize = True
            Me.VerteilungsWinkelTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.VerteilungsWinkelTechnischerWert.BackColor = System.Drawing.Color.White
            Me.VerteilungsWinkelTechnischerWert.Bezeichnung = "delta"
            Me.VerteilungsWinkelTechnischerWert.BorderHighlighted = False
            Me.VerteilungsWinkelTechnischerWert.BorderHighlightedTooltip = Nothing
            Me.VerteilungsWinkelTechnischerWert.DefaultEinheitenID = Nothing
            Me.VerteilungsWinkelTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
            Me.VerteilungsWinkelTechnischerWert.EinheitenDropDownEnabled = True
            Me.VerteilungsWinkelTechnischerWert.EinheitenID = 0
            Me.VerteilungsWinkelTechnischerWert.LabelWidth = 60
            Me.VerteilungsWinkelTechnischerWert.Location = New System.Drawing.Point(3, 262)
            Me.VerteilungsWinkelTechnischerWert.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
            Me.VerteilungsWinkelTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
            Me.VerteilungsWinkelTechnischerWert.Maximum = Nothing
            Me.VerteilungsWinkelTechnischerWert.Minimum = Nothing
            Me.VerteilungsWinkelTechnischerWert.Name = "VerteilungsWinkelTechnischerWert"
            Me.VerteilungsWinkelTechnischerWert.ReadOnly = True
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerteilungsWinkelTechnischerWert, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerteilungsWinkelTechnischerWert, Nothing)
            Me.VerteilungsWinkelTechnischerWert.Size = New System.Drawing.Size(291, 21)
            Me.VerteilungsWinkelTechnischerWert.TabIndex = 13
            '
            'StartWinkelTechnischerWert
            '
            Me.StartWinkelTechnischerWert.AutoSize = True
            Me.StartWinkelTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.StartWinkelTechnischerWert.BackColor = System.Drawing.Color.White
            Me.StartWinkelTechnischerWert.Bezeichnung = "alpha"
            Me.StartWinkelTechnischerWert.BorderHighlighted = False
            Me.StartWinkelTechnischerWert.BorderHighlightedTooltip = Nothing
            Me.StartWinkelTechnischerWert.DefaultEinheitenID = Nothing
            Me.StartWinkelTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
            Me.StartWinkelTechnischerWert.EinheitenDropDownEnabled = True
            Me.StartWinkelTechnischerWert.EinheitenID = 0
            Me.StartWinkelTechnischerWert.LabelWidth = 60
            Me.StartWinkelTechnischerWert.Location = New System.Drawing.Point(3, 235)
            Me.StartWinkelTechnischerWert.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
            Me.StartWinkelTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
            Me.StartWinkelTechnischerWert.Maximum = Nothing
            Me.StartWinkelTechnischerWert.Minimum = Nothing
            Me.StartWinkelTechnischerWert.Name = "StartWinkelTechnischerWert"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.StartWinkelTechnischerWert, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.StartWinkelTechnischerWert, Nothing)
            Me.StartWinkelTechnischerWert.Size = New System.Drawing.Size(291, 21)
            Me.StartWinkelTechnischerWert.TabIndex = 12
            '
            'WinkelVerteilungGroupBox
            '
            Me.WinkelVerteilungGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.WinkelVerteilungGroupBox.Controls.Add(Me.VerteilungGleichmaessigUeber360RadioButton)
            Me.WinkelVerteilungGroupBox.Controls.Add(Me.VerteilungAufEinenPunktRadioButton)
            Me.WinkelVerteilungGroupBox.Controls.Add(Me.VerteilungWinkelverteilungRadioButton)
            Me.WinkelVerteilungGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.WinkelVerteilungGroupBox.HeaderText = ""
            Me.WinkelVerteilungGroupBox.Location = New System.Drawing.Point(3, 150)
            Me.WinkelVerteilungGroupBox.Name = "WinkelVerteilungGroupBox"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelVerteilungGroupBox, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelVerteilungGroupBox, Nothing)
            Me.WinkelVerteilungGroupBox.Size = New System.Drawing.Size(288, 79)
            Me.WinkelVerteilungGroupBox.TabIndex = 11
            '
            'VerteilungGleichmaessigUeber360RadioButton
            '
            Me.VerteilungGleichmaessigUeber360RadioButton.Enabled = False
            Me.VerteilungGleichmaessigUeber360RadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.VerteilungGleichmaessigUeber360RadioButton.Location = New System.Drawing.Point(5, 32)
            Me.VerteilungGleichmaessigUeber360RadioButton.Name = "VerteilungGleichmaessigUeber360RadioButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerteilungGleichmaessigUeber360RadioButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerteilungGleichmaessigUeber360RadioButton, Nothing)
            Me.VerteilungGleichmaessigUeber360RadioButton.Size = New System.Drawing.Size(134, 16)
            Me.VerteilungGleichmaessigUeber360RadioButton.TabIndex = 1
            Me.VerteilungGleichmaessigUeber360RadioButton.TabStop = False
            Me.VerteilungGleichmaessigUeber360RadioButton.Text = "gleichmäßig über 360°"
            '
            'VerteilungAufEinenPunktRadioButton
            '
            Me.VerteilungAufEinenPunktRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
            Me.VerteilungAufEinenPunktRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.VerteilungAufEinenPunktRadioButton.Location = New System.Drawing.Point(5, 10)
            Me.VerteilungAufEinenPunktRadioButton.Name = "VerteilungAufEinenPunktRadioButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerteilungAufEinenPunktRadioButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerteilungAufEinenPunktRadioButton, Nothing)
            Me.VerteilungAufEinenPunktRadioButton.Size = New System.Drawing.Size(99, 16)
            Me.VerteilungAufEinenPunktRadioButton.TabIndex = 0
            Me.VerteilungAufEinenPunktRadioButton.Text = "auf einen Punkt"
            Me.VerteilungAufEinenPunktRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
            '
            'VerteilungWinkelverteilungRadioButton
            '
            Me.VerteilungWinkelverteilungRadioButton.Enabled = False
            Me.VerteilungWinkelverteilungRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.VerteilungWinkelverteilungRadioButton.Location = New System.Drawing.Point(5, 54)
            Me.VerteilungWinkelverteilungRadioButton.Name = "VerteilungWinkelverteilungRadioButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerteilungWinkelverteilungRadioButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerteilungWinkelverteilungRadioButton, Nothing)
            Me.VerteilungWinkelverteilungRadioButton.Size = New System.Drawing.Size(104, 16)
            Me.VerteilungWinkelverteilungRadioButton.TabIndex = 2
            Me.VerteilungWinkelverteilungRadioButton.TabStop = False
            Me.VerteilungWinkelverteilungRadioButton.Text = "Winkelverteilung"
            '
            'WinkelverteilungPictureBox
            '
            Me.WinkelverteilungPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.WinkelverteilungPictureBox.DefaultImage = Nothing
            Me.WinkelverteilungPictureBox.DefaultSvgImageXml = ""
            Me.WinkelverteilungPictureBox.DefaultText = Nothing
            Me.WinkelverteilungPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.WinkelverteilungPictureBox.Image = Global.NORROVIO.My.Resources.Res_Rechner.MTR_Startwinkel_alpha
            Me.WinkelverteilungPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
            Me.WinkelverteilungPictureBox.Location = New System.Drawing.Point(3, 3)
            Me.WinkelverteilungPictureBox.Name = "WinkelverteilungPictureBox"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WinkelverteilungPictureBox, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.WinkelverteilungPictureBox, Nothing)
            Me.WinkelverteilungPictureBox.Size = New System.Drawing.Size(288, 114)
            Me.WinkelverteilungPictureBox.TabIndex = 5
            Me.WinkelverteilungPictureBox.TabStop = False
            '
            'TableLayoutPanel9
            '
            Me.TableLayoutPanel9.AutoSize = True
            Me.TableLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel9.ColumnCount = 2
            Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel9.Controls.Add(Me.AnzahlRadSpinEditor, 0, 0)
            Me.TableLayoutPanel9.Controls.Add(Me.AnzahlFormattableLabel, 0, 0)
            Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 120)
            Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
            Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
            Me.TableLayoutPanel9.RowCount = 1
            Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel9.Size = New System.Drawing.Size(294, 27)
            Me.TableLayoutPanel9.TabIndex = 6
            '
            'AnzahlRadSpinEditor
            '
            Me.AnzahlRadSpinEditor.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.AnzahlRadSpinEditor.Location = New System.Drawing.Point(225, 3)
            Me.AnzahlRadSpinEditor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            Me.AnzahlRadSpinEditor.Name = "AnzahlRadSpinEditor"
            Me.AnzahlRadSpinEditor.NullableValue = New Decimal(New Integer() {1, 0, 0, 0})
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AnzahlRadSpinEditor, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.AnzahlRadSpinEditor, Nothing)
            Me.AnzahlRadSpinEditor.Size = New System.Drawing.Size(66, 20)
            Me.AnzahlRadSpinEditor.TabIndex = 84
            Me.AnzahlRadSpinEditor.TabStop = False
            Me.AnzahlRadSpinEditor.TextAlignment = System.Windows.Forms.HorizontalAlignment.Center
            Me.AnzahlRadSpinEditor.Value = New Decimal(New Integer() {1, 0, 0, 0})
            '
            'AnzahlFormattableLabel
            '
            Me.AnzahlFormattableLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.AnzahlFormattableLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.AnzahlFormattableLabel.BackColor = System.Drawing.Color.White
            Me.AnzahlFormattableLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.AnzahlFormattableLabel.LabelWidth = 68
            Me.AnzahlFormattableLabel.Location = New System.Drawing.Point(6, 3)
            Me.AnzahlFormattableLabel.Margin = New System.Windows.Forms.Padding(6, 3, 0, 3)
            Me.AnzahlFormattableLabel.MinimumSize = New System.Drawing.Size(68, 0)
            Me.AnzahlFormattableLabel.Name = "AnzahlFormattableLabel"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AnzahlFormattableLabel, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.AnzahlFormattableLabel, Nothing)
            Me.AnzahlFormattableLabel.Size = New System.Drawing.Size(68, 21)
            Me.AnzahlFormattableLabel.TabIndex = 83
            Me.AnzahlFormattableLabel.TabStop = False
            Me.AnzahlFormattableLabel.Text = "Anzahl"
            Me.AnzahlFormattableLabel.ToolTipText = ""
            '
            'GesamtsystemLabel
            '
            Me.GesamtsystemLabel.AutoSize = True
            Me.GesamtsystemLabel.BackColor = System.Drawing.Color.Transparent
            Me.GesamtsystemLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.GesamtsystemLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.GesamtsystemLabel.Location = New System.Drawing.Point(3, 408)
            Me.GesamtsystemLabel.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
            Me.GesamtsystemLabel.Name = "GesamtsystemLabel"
            Me.GesamtsystemLabel.Size = New System.Drawing.Size(120, 21)
            Me.GesamtsystemLabel.TabIndex = 83
            Me.GesamtsystemLabel.Text = "Gesamtsystem"
            '
            'GesamtSystemGrid
            '
            Me.GesamtSystemGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.GesamtSystemGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.GesamtSystemGrid.Cursor = System.Windows.Forms.Cursors.Default
            Me.GesamtSystemGrid.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.GesamtSystemGrid.ForeColor = System.Drawing.Color.Black
            Me.GesamtSystemGrid.ImeMode = System.Windows.Forms.ImeMode.NoControl
            Me.GesamtSystemGrid.Location = New System.Drawing.Point(3, 442)
            '
            'GesamtSystemGrid.MasterTemplate
            '
            Me.GesamtSystemGrid.MasterTemplate.AllowAddNewRow = False
            Me.GesamtSystemGrid.MasterTemplate.AllowColumnReorder = False
            Me.GesamtSystemGrid.MasterTemplate.AllowDeleteRow = False
            Me.GesamtSystemGrid.MasterTemplate.AllowEditRow = False
            Me.GesamtSystemGrid.MasterTemplate.AllowRowResize = False
            Me.GesamtSystemGrid.MasterTemplate.AutoExpandGroups = True
            Me.GesamtSystemGrid.MasterTemplate.BottomPinnedRowsMode = Telerik.WinControls.UI.GridViewBottomPinnedRowsMode.Fixed
            GridViewTextBoxColumn5.EnableExpressionEditor = False
            GridViewTextBoxColumn5.FieldName = "VorzeichenAlsSymbol"
            GridViewTextBoxColumn5.Name = "VorzeichenAlsSymbol"
            GridViewTextBoxColumn5.ReadOnly = True
            GridViewTextBoxColumn5.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
            GridViewTextBoxColumn5.Width = 31
            GridViewTextBoxColumn6.EnableExpressionEditor = False
            GridViewTextBoxColumn6.FieldName = "Entity.Beschreibung"
            GridViewTextBoxColumn6.HeaderText = "Beschreibung"
            GridViewTextBoxColumn6.Name = "Beschreibung"
            GridViewTextBoxColumn6.ReadOnly = True
            GridViewTextBoxColumn6.Width = 160
            GridViewDecimalColumn1.DataType = GetType(Integer)
            GridViewDecimalColumn1.EnableExpressionEditor = False
            GridViewDecimalColumn1.FieldName = "Entity.Anzahl"
            GridViewDecimalColumn1.HeaderText = "Anz."
            GridViewDecimalColumn1.Name = "Anzahl"
            GridViewDecimalColumn1.ReadOnly = True
            GridViewDecimalColumn1.ShowUpDownButtons = False
            GridViewDecimalColumn1.Width = 36
            GridViewTextBoxColumn7.EnableExpressionEditor = False
            GridViewTextBoxColumn7.FieldName = "Entity.KoerperForm"
            GridViewTextBoxColumn7.HeaderText = "Typ"
            GridViewTextBoxColumn7.MinWidth = 0
            GridViewTextBoxColumn7.Name = "KoerperForm"
            GridViewTextBoxColumn7.ReadOnly = True
            GridViewTextBoxColumn7.Width = 150
            GridViewDecimalColumn2.EnableExpressionEditor = False
            GridViewDecimalColumn2.FieldName = "Entity.Masse"
            GridViewDecimalColumn2.HeaderText = "Masse"
            GridViewDecimalColumn2.Name = "Masse"
            GridViewDecimalColumn2.ReadOnly = True
            GridViewDecimalColumn2.Width = 100
            GridViewDecimalColumn3.EnableExpressionEditor = False
            GridViewDecimalColumn3.FieldName = "Entity.Traegheit"
            GridViewDecimalColumn3.HeaderText = "Traegheit"
            GridViewDecimalColumn3.Name = "Traegheit"
            GridViewDecimalColumn3.ReadOnly = True
            GridViewDecimalColumn3.Width = 100
            GridViewDecimalColumn4.EnableExpressionEditor = False
            GridViewDecimalColumn4.FieldName = "Entity.ErsatzRadius"
            GridViewDecimalColumn4.HeaderText = "ErsatzRadius"
            GridViewDecimalColumn4.Name = "ErsatzRadius"
            GridViewDecimalColumn4.ReadOnly = True
            GridViewDecimalColumn4.Width = 85
            GridViewDecimalColumn5.EnableExpressionEditor = False
            GridViewDecimalColumn5.FieldName = "Entity.ErsatzWinkel"
            GridViewDecimalColumn5.HeaderText = "ErsatzWinkel"
            GridViewDecimalColumn5.Name = "ErsatzWinkel"
            GridViewDecimalColumn5.ReadOnly = True
            GridViewDecimalColumn5.Width = 85
            GridViewDecimalColumn6.EnableExpressionEditor = False
            GridViewDecimalColumn6.FieldName = "Schwerpunkt"
            GridViewDecimalColumn6.HeaderText = "Schwerpunkt"
            GridViewDecimalColumn6.Name = "Schwerpunkt"
            GridViewDecimalColumn6.ReadOnly = True
            GridViewDecimalColumn6.Width = 85
            Me.GesamtSystemGrid.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewDecimalColumn1, GridViewTextBoxColumn7, GridViewDecimalColumn2, GridViewDecimalColumn3, GridViewDecimalColumn4, GridViewDecimalColumn5, GridViewDecimalColumn6})
            Me.GesamtSystemGrid.MasterTemplate.EnableGrouping = False
            Me.GesamtSystemGrid.MasterTemplate.EnableSorting = False
            Me.GesamtSystemGrid.MasterTemplate.ShowTotals = True
            Me.GesamtSystemGrid.MasterTemplate.ViewDefinition = TableViewDefinition3
            Me.GesamtSystemGrid.Name = "GesamtSystemGrid"
            Me.GesamtSystemGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GesamtSystemGrid, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.GesamtSystemGrid, Nothing)
            Me.GesamtSystemGrid.ShowGroupPanel = False
            Me.GesamtSystemGrid.Size = New System.Drawing.Size(883, 180)
            Me.GesamtSystemGrid.TabIndex = 84
            '
            'FlowLayoutPanel4
            '
            Me.FlowLayoutPanel4.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.FlowLayoutPanel4.AutoSize = True
            Me.FlowLayoutPanel4.Controls.Add(Me.UebernehmenButton)
            Me.FlowLayoutPanel4.Controls.Add(Me.AbbrechenButton)
            Me.FlowLayoutPanel4.Location = New System.Drawing.Point(670, 639)
            Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
            Me.FlowLayoutPanel4.Size = New System.Drawing.Size(216, 36)
            Me.FlowLayoutPanel4.TabIndex = 85
            '
            'UebernehmenButton
            '
            Me.UebernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.UebernehmenButton.Location = New System.Drawing.Point(3, 3)
            Me.UebernehmenButton.Name = "UebernehmenButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenButton, Nothing)
            Me.UebernehmenButton.Size = New System.Drawing.Size(102, 30)
            Me.UebernehmenButton.TabIndex = 8
            Me.UebernehmenButton.Text = "Übernehmen"
            '
            'AbbrechenButton
            '
            Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.AbbrechenButton.Location = New System.Drawing.Point(111, 3)
            Me.AbbrechenButton.Name = "AbbrechenButton"
            Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenButton, Nothing)
            Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenButton, Nothing)
            Me.AbbrechenButton.Size = New System.Drawing.Size(102, 30)
            Me.AbbrechenButton.TabIndex = 9
            Me.AbbrechenButton.Text = "Abbrechen"
            '
            'MassentraegheitsRechner
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(889, 689)
            Me.Controls.Add(Me.TableLayoutPanel1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "MassentraegheitsRechner"
            Me.Text = "MassentraegheitsRechner"
            Me.TableLayoutPanel1.ResumeLayout(False)
            Me.TableLayoutPanel1.PerformLayout()
            Me.FlowLayoutPanel1.ResumeLayout(False)
            CType(Me.NeuesSystemRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SystemOeffnenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SystemSpeichernRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel2.ResumeLayout(False)
            Me.TableLayoutPanel2.PerformLayout()
            Me.TableLayoutPanel3.ResumeLayout(False)
            Me.TableLayoutPanel3.PerformLayout()
            CType(Me.KoerperFormenDropDown, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.KoerperFormPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.FlowLayoutPanel3.ResumeLayout(False)
            Me.FlowLayoutPanel3.PerformLayout()
            CType(Me.KoerperAddierenRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.KoerperSubtrahierenRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel4.ResumeLayout(False)
            Me.TableLayoutPanel4.PerformLayout()
            Me.TableLayoutPanel5.ResumeLayout(False)
            Me.TableLayoutPanel5.PerformLayout()
            CType(Me.BeschreibungTextBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel6.ResumeLayout(False)
            Me.TableLayoutPanel6.PerformLayout()
            Me.TableLayoutPanel7.ResumeLayout(False)
            Me.TableLayoutPanel7.PerformLayout()
            CType(Me.MaterialDropDown, System.ComponentModel.ISupportInitialize).EndInit()
            Me.FlowLayoutPanel2.ResumeLayout(False)
            CType(Me.KoerperHinzufuegenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.KoerperUeberschreibenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.KoerperLoeschenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AlleLoeschenButton, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel8.ResumeLayout(False)
            Me.TableLayoutPanel8.PerformLayout()
            CType(Me.WinkelVerteilungGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WinkelVerteilungGroupBox.ResumeLayout(False)
            Me.WinkelVerteilungGroupBox.PerformLayout()
            CType(Me.VerteilungGleichmaessigUeber360RadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.VerteilungAufEinenPunktRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.VerteilungWinkelverteilungRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.WinkelverteilungPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel9.ResumeLayout(False)
            Me.TableLayoutPanel9.PerformLayout()
            CType(Me.AnzahlRadSpinEditor, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GesamtSystemGrid.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GesamtSystemGrid, System.ComponentModel.ISupportInitialize).EndInit()
            Me.FlowLayoutPanel4.ResumeLayout(False)
            CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub


    End Class

End Namespace
