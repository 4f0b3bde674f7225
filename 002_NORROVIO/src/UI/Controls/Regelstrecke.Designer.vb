Namespace UI.Controls
Partial Class Regelstrecke
    Inherits NORROVIO.UI.Common.NorrovioControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.HintergrundPictureBox = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Messuhr5 = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.MotorPictureBox = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Messuhr4 = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.VerbindungselementMotorGetriebePictureBox = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Messuhr3 = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.GetriebePictureBox = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Messuhr2 = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.VerbindungselementGetriebeLastPictureBox = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Messuhr1 = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.LastPictureBox = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Messuhr0 = New Global.NORROVIO.UI.Common.NorrovioPictureBox()
        Me.ControlsTableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.MotorGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.MotorTableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.MotorSpannungUpDownDropDown = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.MotorLabel = New Telerik.WinControls.UI.RadLabel()
        Me.FlowLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
        Me.MotorZurücksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.PDFMotorButton = New Telerik.WinControls.UI.RadButton()
        Me.MotorentabelleÖffnenButton = New Telerik.WinControls.UI.RadButton()
        Me.MotorFavoritRadButton = New Telerik.WinControls.UI.RadButton()
        Me.MotorHerstellerDropDown = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.MotorBaureiheDropDown = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.MotorGrundtypDropDown = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.MotorSpezialtypDropDown = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.RadScrollablePanel1 = New Telerik.WinControls.UI.RadScrollablePanel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GeometriedatenPanel = New Nova.WinForms.TelerikExt.Controls.CollapsiblePanel()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GeometriedatenD60 = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.GeometriedatenL60 = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.GeometriedatenD61 = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.GeometriedatenL61 = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.GeometriedatenD65 = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.GeometriedatenFlanschLabelTextBoxControl = New Global.NORROVIO.UI.Controls.LabelTextBoxControl()
        Me.GeometriedatenGewindeLabelTextBoxControl = New Global.NORROVIO.UI.Controls.LabelTextBoxControl()
        Me.TechnischeDatenMotorPanel = New Nova.WinForms.TelerikExt.Controls.CollapsiblePanel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TechnischeDatenMotor_TN = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenMotor_Tmax = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenMotor_nN = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenMotor_nmax = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenMotor_J = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenMotor_P = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenMotor_dT = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.SchrittmotorRadCollapsiblePanel = New Nova.WinForms.TelerikExt.Controls.CollapsiblePanel()
        Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SchrittzahlUpDownComboBox = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.GetriebeGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.GetriebeTableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DoubleBufferedFlowLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
        Me.GetriebeZurücksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.PDFGetriebeButton = New Telerik.WinControls.UI.RadButton()
        Me.UmgebungsbedingungenButton = New Telerik.WinControls.UI.RadButton()
        Me.GetriebetabelleÖffnenButton = New Telerik.WinControls.UI.RadButton()
        Me.GetriebeFavoritRadButton = New Telerik.WinControls.UI.RadButton()
        Me.GetriebeGrafikRadButton = New Telerik.WinControls.UI.RadButton()
        Me.GetriebeWoehlerlinienGrafikRadButton = New Telerik.WinControls.UI.RadButton()
        Me.GetriebeBaureiheDropDown = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.GetriebeBaugrößeDropDown = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.GetriebeÜbersetzungDropDown = New Global.NORROVIO.UI.Controls.UpDownComboBox()
        Me.GetriebeItemsScrollablePanel = New Telerik.WinControls.UI.RadScrollablePanel()
        Me.DoubleBufferedTableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeEigenschaftenPanel = New Nova.WinForms.TelerikExt.Controls.CollapsiblePanel()
        Me.DoubleBufferedTableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GetriebeEigenschaftenVerdrehspiel = New Global.NORROVIO.UI.Controls.GetriebeEigenschaft()
        Me.GetriebeEigenschaftenSchmierung = New Global.NORROVIO.UI.Controls.GetriebeEigenschaft()
        Me.GetriebeEigenschaftenOberfläche = New Global.NORROVIO.UI.Controls.GetriebeEigenschaft()
        Me.GetriebeEigenschaftenAusführungAbtriebswelle = New Global.NORROVIO.UI.Controls.GetriebeEigenschaft()
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch = New Global.NORROVIO.UI.Controls.GetriebeEigenschaft()
        Me.GetriebeEigenschaftenAntriebssystem = New Global.NORROVIO.UI.Controls.GetriebeEigenschaft()
        Me.GetriebeEigenschaftenDurchmesserSpannsystem = New Global.NORROVIO.UI.Controls.GetriebeEigenschaft()
        Me.GetriebeEigenschaftenAusführungAntrieb = New Global.NORROVIO.UI.Controls.GetriebeEigenschaft()
        Me.GetriebeZubehoerTableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TechnischeDatenGetriebePanel = New Nova.WinForms.TelerikExt.Controls.CollapsiblePanel()
        Me.DoubleBufferedTableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TechnischeDatenGetriebe_J1 = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenGetriebe_P = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenGetriebe_n1D = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenGetriebe_n1max = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischerDatenGetriebe_Verdrehspiel = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenGetriebe_T2Z = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenGetriebe_T2D = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.TechnischeDatenGetriebe_T2max = New Global.NORROVIO.UI.Controls.TechnischerWert()
        Me.LastGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.LastTableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.LastLabel = New Telerik.WinControls.UI.RadLabel()
        Me.LastdefinitionToggleButtons = New Global.NORROVIO.UI.Controls.LastdefinitionToggleButtons()
        Me.LastItemsScrollablePanel = New Telerik.WinControls.UI.RadScrollablePanel()
        Me.LastItemsTableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.PDFLastButton = New Telerik.WinControls.UI.RadButton()
        Me.LastZurücksetzenButton = New Telerik.WinControls.UI.RadButton()
        Me.NorrovioTheme = New Global.NORROVIO.UI.Common.NorrovioTheme()
        Me.ScreenTipExtender = New Global.NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.HintergrundPictureBox.SuspendLayout()
        CType(Me.Messuhr5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Messuhr4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerbindungselementMotorGetriebePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Messuhr3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Messuhr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerbindungselementGetriebeLastPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Messuhr1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Messuhr0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ControlsTableLayoutPanel.SuspendLayout()
        CType(Me.MotorGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MotorGroupBox.SuspendLayout()
        Me.MotorTableLayoutPanel.SuspendLayout()
        CType(Me.MotorLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.MotorZurücksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PDFMotorButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorentabelleÖffnenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorFavoritRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadScrollablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadScrollablePanel1.PanelContainer.SuspendLayout()
        Me.RadScrollablePanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GeometriedatenPanel.PanelContainer.SuspendLayout()
        Me.GeometriedatenPanel.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TechnischeDatenMotorPanel.PanelContainer.SuspendLayout()
        Me.TechnischeDatenMotorPanel.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SchrittmotorRadCollapsiblePanel.PanelContainer.SuspendLayout()
        Me.SchrittmotorRadCollapsiblePanel.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.GetriebeGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetriebeGroupBox.SuspendLayout()
        Me.GetriebeTableLayoutPanel.SuspendLayout()
        CType(Me.GetriebeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DoubleBufferedFlowLayoutPanel1.SuspendLayout()
        CType(Me.GetriebeZurücksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PDFGetriebeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UmgebungsbedingungenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebetabelleÖffnenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebeFavoritRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebeGrafikRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebeWoehlerlinienGrafikRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetriebeItemsScrollablePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetriebeItemsScrollablePanel.PanelContainer.SuspendLayout()
        Me.GetriebeItemsScrollablePanel.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel1.SuspendLayout()
        Me.GetriebeEigenschaftenPanel.PanelContainer.SuspendLayout()
        Me.GetriebeEigenschaftenPanel.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel3.SuspendLayout()
        Me.TechnischeDatenGetriebePanel.PanelContainer.SuspendLayout()
        Me.TechnischeDatenGetriebePanel.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel2.SuspendLayout()
        CType(Me.LastGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LastGroupBox.SuspendLayout()
        Me.LastTableLayoutPanel.SuspendLayout()
        CType(Me.LastLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastItemsScrollablePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LastItemsScrollablePanel.PanelContainer.SuspendLayout()
        Me.LastItemsScrollablePanel.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.PDFLastButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastZurücksetzenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HintergrundPictureBox
        '
        Me.HintergrundPictureBox.AutoSize = True
        Me.HintergrundPictureBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.HintergrundPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.HintergrundPictureBox.ColumnCount = 11
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.336611!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.67323!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.875!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.75!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.875!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.67323!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.875!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.625!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.67323!))
        Me.HintergrundPictureBox.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.336611!))
        Me.HintergrundPictureBox.Controls.Add(Me.Messuhr5, 0, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.MotorPictureBox, 1, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.Messuhr4, 2, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.VerbindungselementMotorGetriebePictureBox, 3, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.Messuhr3, 4, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.GetriebePictureBox, 5, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.Messuhr2, 6, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.VerbindungselementGetriebeLastPictureBox, 7, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.Messuhr1, 8, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.LastPictureBox, 9, 0)
        Me.HintergrundPictureBox.Controls.Add(Me.Messuhr0, 10, 0)
        Me.HintergrundPictureBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.HintergrundPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.HintergrundPictureBox.Name = "HintergrundPictureBox"
        Me.HintergrundPictureBox.RowCount = 2
        Me.HintergrundPictureBox.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.HintergrundPictureBox.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.HintergrundPictureBox.Size = New System.Drawing.Size(800, 110)
        Me.HintergrundPictureBox.TabIndex = 68
        '
        'Messuhr5
        '
        Me.Messuhr5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Messuhr5.BackColor = System.Drawing.Color.Transparent
        Me.Messuhr5.DefaultImage = Nothing
        Me.Messuhr5.DefaultSvgImageXml = ""
        Me.Messuhr5.DefaultText = Nothing
        Me.Messuhr5.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv
        Me.Messuhr5.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.Messuhr5.Location = New System.Drawing.Point(33, 19)
        Me.Messuhr5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Messuhr5.Name = "Messuhr5"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Messuhr5, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Messuhr5, Nothing)
        Me.Messuhr5.Size = New System.Drawing.Size(30, 36)
        Me.Messuhr5.TabIndex = 62
        Me.Messuhr5.TabStop = False
        '
        'MotorPictureBox
        '
        Me.MotorPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.MotorPictureBox.DefaultImage = Nothing
        Me.MotorPictureBox.DefaultSvgImageXml = ""
        Me.MotorPictureBox.DefaultText = Nothing
        Me.MotorPictureBox.Image = My.Resources.Res_Regelstrecke.MotorUndefiniert
        Me.MotorPictureBox.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.MotorPictureBox.Location = New System.Drawing.Point(69, 15)
        Me.MotorPictureBox.Name = "MotorPictureBox"
        Me.HintergrundPictureBox.SetRowSpan(Me.MotorPictureBox, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorPictureBox, "Regelstrecke_Kennfeld_Motor")
        Me.MotorPictureBox.Size = New System.Drawing.Size(127, 80)
        Me.MotorPictureBox.TabIndex = 63
        Me.MotorPictureBox.TabStop = False
        '
        'Messuhr4
        '
        Me.Messuhr4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Messuhr4.BackColor = System.Drawing.Color.Transparent
        Me.Messuhr4.DefaultImage = Nothing
        Me.Messuhr4.DefaultSvgImageXml = ""
        Me.Messuhr4.DefaultText = Nothing
        Me.Messuhr4.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv
        Me.Messuhr4.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.Messuhr4.Location = New System.Drawing.Point(202, 19)
        Me.Messuhr4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Messuhr4.Name = "Messuhr4"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Messuhr4, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Messuhr4, Nothing)
        Me.Messuhr4.Size = New System.Drawing.Size(30, 36)
        Me.Messuhr4.TabIndex = 64
        Me.Messuhr4.TabStop = False
        '
        'VerbindungselementMotorGetriebePictureBox
        '
        Me.VerbindungselementMotorGetriebePictureBox.BackColor = System.Drawing.Color.Transparent
        Me.VerbindungselementMotorGetriebePictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VerbindungselementMotorGetriebePictureBox.DefaultImage = Nothing
        Me.VerbindungselementMotorGetriebePictureBox.DefaultSvgImageXml = ""
        Me.VerbindungselementMotorGetriebePictureBox.DefaultText = Nothing
        Me.VerbindungselementMotorGetriebePictureBox.Image = My.Resources.Res_Regelstrecke.Verbindungselement_DurchgehendeWelle
        Me.VerbindungselementMotorGetriebePictureBox.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.VerbindungselementMotorGetriebePictureBox.Location = New System.Drawing.Point(241, 31)
        Me.VerbindungselementMotorGetriebePictureBox.Name = "VerbindungselementMotorGetriebePictureBox"
        Me.HintergrundPictureBox.SetRowSpan(Me.VerbindungselementMotorGetriebePictureBox, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerbindungselementMotorGetriebePictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerbindungselementMotorGetriebePictureBox, Nothing)
        Me.VerbindungselementMotorGetriebePictureBox.Size = New System.Drawing.Size(47, 47)
        Me.VerbindungselementMotorGetriebePictureBox.TabIndex = 71
        Me.VerbindungselementMotorGetriebePictureBox.TabStop = False
        '
        'Messuhr3
        '
        Me.Messuhr3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Messuhr3.BackColor = System.Drawing.Color.Transparent
        Me.Messuhr3.DefaultImage = Nothing
        Me.Messuhr3.DefaultSvgImageXml = ""
        Me.Messuhr3.DefaultText = Nothing
        Me.Messuhr3.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv
        Me.Messuhr3.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.Messuhr3.Location = New System.Drawing.Point(298, 19)
        Me.Messuhr3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Messuhr3.Name = "Messuhr3"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Messuhr3, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Messuhr3, Nothing)
        Me.Messuhr3.Size = New System.Drawing.Size(30, 36)
        Me.Messuhr3.TabIndex = 65
        Me.Messuhr3.TabStop = False
        '
        'GetriebePictureBox
        '
        Me.GetriebePictureBox.BackColor = System.Drawing.Color.Transparent
        Me.GetriebePictureBox.DefaultImage = Nothing
        Me.GetriebePictureBox.DefaultSvgImageXml = ""
        Me.GetriebePictureBox.DefaultText = Nothing
        Me.GetriebePictureBox.Image = My.Resources.Res_Regelstrecke.GetriebeUndefiniert
        Me.GetriebePictureBox.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.GetriebePictureBox.Location = New System.Drawing.Point(334, 11)
        Me.GetriebePictureBox.Name = "GetriebePictureBox"
        Me.HintergrundPictureBox.SetRowSpan(Me.GetriebePictureBox, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebePictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebePictureBox, "Regelstrecke_Kennfeld_Getriebe")
        Me.GetriebePictureBox.Size = New System.Drawing.Size(127, 88)
        Me.GetriebePictureBox.TabIndex = 66
        Me.GetriebePictureBox.TabStop = False
        '
        'Messuhr2
        '
        Me.Messuhr2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Messuhr2.BackColor = System.Drawing.Color.Transparent
        Me.Messuhr2.DefaultImage = Nothing
        Me.Messuhr2.DefaultSvgImageXml = ""
        Me.Messuhr2.DefaultText = Nothing
        Me.Messuhr2.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv
        Me.Messuhr2.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.Messuhr2.Location = New System.Drawing.Point(467, 19)
        Me.Messuhr2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Messuhr2.Name = "Messuhr2"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Messuhr2, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Messuhr2, Nothing)
        Me.Messuhr2.Size = New System.Drawing.Size(30, 36)
        Me.Messuhr2.TabIndex = 67
        Me.Messuhr2.TabStop = False
        '
        'VerbindungselementGetriebeLastPictureBox
        '
        Me.VerbindungselementGetriebeLastPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.VerbindungselementGetriebeLastPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VerbindungselementGetriebeLastPictureBox.DefaultImage = Nothing
        Me.VerbindungselementGetriebeLastPictureBox.DefaultSvgImageXml = ""
        Me.VerbindungselementGetriebeLastPictureBox.DefaultText = Nothing
        Me.VerbindungselementGetriebeLastPictureBox.Image = My.Resources.Res_Regelstrecke.Verbindungselement_DurchgehendeWelle
        Me.VerbindungselementGetriebeLastPictureBox.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.VerbindungselementGetriebeLastPictureBox.Location = New System.Drawing.Point(506, 31)
        Me.VerbindungselementGetriebeLastPictureBox.Name = "VerbindungselementGetriebeLastPictureBox"
        Me.HintergrundPictureBox.SetRowSpan(Me.VerbindungselementGetriebeLastPictureBox, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerbindungselementGetriebeLastPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerbindungselementGetriebeLastPictureBox, Nothing)
        Me.VerbindungselementGetriebeLastPictureBox.Size = New System.Drawing.Size(47, 47)
        Me.VerbindungselementGetriebeLastPictureBox.TabIndex = 67
        Me.VerbindungselementGetriebeLastPictureBox.TabStop = False
        '
        'Messuhr1
        '
        Me.Messuhr1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Messuhr1.BackColor = System.Drawing.Color.Transparent
        Me.Messuhr1.DefaultImage = Nothing
        Me.Messuhr1.DefaultSvgImageXml = ""
        Me.Messuhr1.DefaultText = Nothing
        Me.Messuhr1.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv
        Me.Messuhr1.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.Messuhr1.Location = New System.Drawing.Point(563, 19)
        Me.Messuhr1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Messuhr1.Name = "Messuhr1"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Messuhr1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Messuhr1, Nothing)
        Me.Messuhr1.Size = New System.Drawing.Size(30, 36)
        Me.Messuhr1.TabIndex = 68
        Me.Messuhr1.TabStop = False
        '
        'LastPictureBox
        '
        Me.LastPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LastPictureBox.DefaultImage = Nothing
        Me.LastPictureBox.DefaultSvgImageXml = ""
        Me.LastPictureBox.DefaultText = Nothing
        Me.LastPictureBox.Image = My.Resources.Res_Regelstrecke.Last_AllgemeineLast
        Me.LastPictureBox.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.LastPictureBox.Location = New System.Drawing.Point(599, 18)
        Me.LastPictureBox.Name = "LastPictureBox"
        Me.HintergrundPictureBox.SetRowSpan(Me.LastPictureBox, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LastPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LastPictureBox, Nothing)
        Me.LastPictureBox.Size = New System.Drawing.Size(127, 73)
        Me.LastPictureBox.TabIndex = 70
        Me.LastPictureBox.TabStop = False
        '
        'Messuhr0
        '
        Me.Messuhr0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Messuhr0.BackColor = System.Drawing.Color.Transparent
        Me.Messuhr0.DefaultImage = Nothing
        Me.Messuhr0.DefaultSvgImageXml = ""
        Me.Messuhr0.DefaultText = Nothing
        Me.Messuhr0.Image = My.Resources.Res_Regelstrecke.MessuhrInaktiv
        Me.Messuhr0.ImageLayout = CType(5, Telerik.WinControls.UI.RadImageLayout)
        Me.Messuhr0.Location = New System.Drawing.Point(732, 19)
        Me.Messuhr0.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Messuhr0.Name = "Messuhr0"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Messuhr0, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Messuhr0, Nothing)
        Me.Messuhr0.Size = New System.Drawing.Size(30, 36)
        Me.Messuhr0.TabIndex = 69
        Me.Messuhr0.TabStop = False
        '
        'ControlsTableLayoutPanel
        '
        Me.ControlsTableLayoutPanel.ColumnCount = 3
        Me.ControlsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.ControlsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.ControlsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.ControlsTableLayoutPanel.Controls.Add(Me.MotorGroupBox, 0, 0)
        Me.ControlsTableLayoutPanel.Controls.Add(Me.GetriebeGroupBox, 1, 0)
        Me.ControlsTableLayoutPanel.Controls.Add(Me.LastGroupBox, 2, 0)
        Me.ControlsTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlsTableLayoutPanel.Location = New System.Drawing.Point(0, 110)
        Me.ControlsTableLayoutPanel.Name = "ControlsTableLayoutPanel"
        Me.ControlsTableLayoutPanel.RowCount = 1
        Me.ControlsTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ControlsTableLayoutPanel.Size = New System.Drawing.Size(800, 509)
        Me.ControlsTableLayoutPanel.TabIndex = 69
        '
        'MotorGroupBox
        '
        Me.MotorGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.MotorGroupBox.Controls.Add(Me.MotorTableLayoutPanel)
        Me.MotorGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MotorGroupBox.HeaderText = ""
        Me.MotorGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.MotorGroupBox.Name = "MotorGroupBox"
        Me.MotorGroupBox.Padding = New System.Windows.Forms.Padding(2, 10, 2, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorGroupBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorGroupBox, Nothing)
        Me.MotorGroupBox.Size = New System.Drawing.Size(260, 503)
        Me.MotorGroupBox.TabIndex = 0
        Me.MotorGroupBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'MotorTableLayoutPanel
        '
        Me.MotorTableLayoutPanel.ColumnCount = 2
        Me.MotorTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MotorTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MotorTableLayoutPanel.Controls.Add(Me.MotorSpannungUpDownDropDown, 0, 5)
        Me.MotorTableLayoutPanel.Controls.Add(Me.MotorLabel, 0, 0)
        Me.MotorTableLayoutPanel.Controls.Add(Me.FlowLayoutPanel1, 1, 0)
        Me.MotorTableLayoutPanel.Controls.Add(Me.MotorHerstellerDropDown, 0, 1)
        Me.MotorTableLayoutPanel.Controls.Add(Me.MotorBaureiheDropDown, 0, 2)
        Me.MotorTableLayoutPanel.Controls.Add(Me.MotorGrundtypDropDown, 0, 3)
        Me.MotorTableLayoutPanel.Controls.Add(Me.MotorSpezialtypDropDown, 0, 4)
        Me.MotorTableLayoutPanel.Controls.Add(Me.RadScrollablePanel1, 0, 6)
        Me.MotorTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MotorTableLayoutPanel.Location = New System.Drawing.Point(2, 10)
        Me.MotorTableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.MotorTableLayoutPanel.Name = "MotorTableLayoutPanel"
        Me.MotorTableLayoutPanel.RowCount = 7
        Me.MotorTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MotorTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MotorTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MotorTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MotorTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MotorTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MotorTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MotorTableLayoutPanel.Size = New System.Drawing.Size(256, 491)
        Me.MotorTableLayoutPanel.TabIndex = 5
        '
        'MotorSpannungUpDownDropDown
        '
        Me.MotorSpannungUpDownDropDown.AutoSize = True
        Me.MotorSpannungUpDownDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MotorSpannungUpDownDropDown.BackColor = System.Drawing.Color.White
        Me.MotorTableLayoutPanel.SetColumnSpan(Me.MotorSpannungUpDownDropDown, 2)
        Me.MotorSpannungUpDownDropDown.DisplayMember = "Key"
        Me.MotorSpannungUpDownDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MotorSpannungUpDownDropDown.FormatString = ""
        Me.MotorSpannungUpDownDropDown.LabelWidth = 80
        Me.MotorSpannungUpDownDropDown.Location = New System.Drawing.Point(3, 137)
        Me.MotorSpannungUpDownDropDown.Name = "MotorSpannungUpDownDropDown"
        Me.MotorSpannungUpDownDropDown.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorSpannungUpDownDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorSpannungUpDownDropDown, Nothing)
        Me.MotorSpannungUpDownDropDown.ShowUpDownButtons = True
        Me.MotorSpannungUpDownDropDown.Size = New System.Drawing.Size(250, 21)
        Me.MotorSpannungUpDownDropDown.TabIndex = 6
        Me.MotorSpannungUpDownDropDown.Text = "Spannung"
        Me.MotorSpannungUpDownDropDown.ToolTipSprachcodeNächstesElement = ""
        Me.MotorSpannungUpDownDropDown.ToolTipSprachcodeVorherigesElement = ""
        Me.MotorSpannungUpDownDropDown.ValueMember = "Value"
        '
        'MotorLabel
        '
        Me.MotorLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.MotorLabel.Location = New System.Drawing.Point(3, 3)
        Me.MotorLabel.Name = "MotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorLabel, Nothing)
        Me.MotorLabel.Size = New System.Drawing.Size(43, 19)
        Me.MotorLabel.TabIndex = 0
        Me.MotorLabel.Text = "Motor"
        Me.MotorLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.MotorZurücksetzenButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.PDFMotorButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.MotorentabelleÖffnenButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.MotorFavoritRadButton)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(49, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(207, 26)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'MotorZurücksetzenButton
        '
        Me.MotorZurücksetzenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorZurücksetzenButton.Image = My.Resources.Res_Regelstrecke.MotorZuruecksetzen
        Me.MotorZurücksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MotorZurücksetzenButton.Location = New System.Drawing.Point(184, 3)
        Me.MotorZurücksetzenButton.Name = "MotorZurücksetzenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorZurücksetzenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorZurücksetzenButton, "norrovio_tstcmdM_Loeschen")
        Me.MotorZurücksetzenButton.Size = New System.Drawing.Size(20, 20)
        Me.MotorZurücksetzenButton.TabIndex = 1
        Me.MotorZurücksetzenButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.MotorZurücksetzenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Regelstrecke.MotorZuruecksetzen
        CType(Me.MotorZurücksetzenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.MotorZurücksetzenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.MotorZurücksetzenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'PDFMotorButton
        '
        Me.PDFMotorButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PDFMotorButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.PDFMotorButton.Location = New System.Drawing.Point(158, 3)
        Me.PDFMotorButton.Name = "PDFMotorButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PDFMotorButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PDFMotorButton, "Ribbon_MotorDokumentieren")
        Me.PDFMotorButton.Size = New System.Drawing.Size(20, 20)
        Me.PDFMotorButton.TabIndex = 2
        Me.PDFMotorButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.PDFMotorButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.PDFMotorButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.PDFMotorButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.PDFMotorButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'MotorentabelleÖffnenButton
        '
        Me.MotorentabelleÖffnenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorentabelleÖffnenButton.Image = My.Resources.Res_Regelstrecke.Motorentabelle
        Me.MotorentabelleÖffnenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MotorentabelleÖffnenButton.Location = New System.Drawing.Point(132, 3)
        Me.MotorentabelleÖffnenButton.Name = "MotorentabelleÖffnenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorentabelleÖffnenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorentabelleÖffnenButton, "NORROVIO_Motorauswahl")
        Me.MotorentabelleÖffnenButton.Size = New System.Drawing.Size(20, 20)
        Me.MotorentabelleÖffnenButton.TabIndex = 3
        Me.MotorentabelleÖffnenButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.MotorentabelleÖffnenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Regelstrecke.Motorentabelle
        CType(Me.MotorentabelleÖffnenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.MotorentabelleÖffnenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.MotorentabelleÖffnenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'MotorFavoritRadButton
        '
        Me.MotorFavoritRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MotorFavoritRadButton.Image = My.Resources.Resources.checkbox_auswahl_Favoriten
        Me.MotorFavoritRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MotorFavoritRadButton.Location = New System.Drawing.Point(106, 3)
        Me.MotorFavoritRadButton.Name = "MotorFavoritRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorFavoritRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorFavoritRadButton, "Produktfilter_Favoriten_Laden")
        Me.MotorFavoritRadButton.Size = New System.Drawing.Size(20, 20)
        Me.MotorFavoritRadButton.TabIndex = 4
        Me.MotorFavoritRadButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.MotorFavoritRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.checkbox_auswahl_Favoriten
        CType(Me.MotorFavoritRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.MotorFavoritRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.MotorFavoritRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'MotorHerstellerDropDown
        '
        Me.MotorHerstellerDropDown.AutoSize = True
        Me.MotorHerstellerDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MotorHerstellerDropDown.BackColor = System.Drawing.Color.White
        Me.MotorTableLayoutPanel.SetColumnSpan(Me.MotorHerstellerDropDown, 2)
        Me.MotorHerstellerDropDown.DisplayMember = ""
        Me.MotorHerstellerDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MotorHerstellerDropDown.FormatString = ""
        Me.MotorHerstellerDropDown.LabelWidth = 80
        Me.MotorHerstellerDropDown.Location = New System.Drawing.Point(3, 29)
        Me.MotorHerstellerDropDown.Name = "MotorHerstellerDropDown"
        Me.MotorHerstellerDropDown.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorHerstellerDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorHerstellerDropDown, Nothing)
        Me.MotorHerstellerDropDown.ShowUpDownButtons = True
        Me.MotorHerstellerDropDown.Size = New System.Drawing.Size(250, 21)
        Me.MotorHerstellerDropDown.TabIndex = 2
        Me.MotorHerstellerDropDown.Text = "Hersteller"
        Me.MotorHerstellerDropDown.ToolTipSprachcodeNächstesElement = "Regelstrecke_NächsterHersteller"
        Me.MotorHerstellerDropDown.ToolTipSprachcodeVorherigesElement = "Regelstrecke_VorherigerHersteller"
        Me.MotorHerstellerDropDown.ValueMember = ""
        '
        'MotorBaureiheDropDown
        '
        Me.MotorBaureiheDropDown.AutoSize = True
        Me.MotorBaureiheDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MotorBaureiheDropDown.BackColor = System.Drawing.Color.White
        Me.MotorTableLayoutPanel.SetColumnSpan(Me.MotorBaureiheDropDown, 2)
        Me.MotorBaureiheDropDown.DisplayMember = ""
        Me.MotorBaureiheDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MotorBaureiheDropDown.FormatString = ""
        Me.MotorBaureiheDropDown.LabelWidth = 80
        Me.MotorBaureiheDropDown.Location = New System.Drawing.Point(3, 56)
        Me.MotorBaureiheDropDown.Name = "MotorBaureiheDropDown"
        Me.MotorBaureiheDropDown.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorBaureiheDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorBaureiheDropDown, Nothing)
        Me.MotorBaureiheDropDown.ShowUpDownButtons = True
        Me.MotorBaureiheDropDown.Size = New System.Drawing.Size(250, 21)
        Me.MotorBaureiheDropDown.TabIndex = 1
        Me.MotorBaureiheDropDown.Text = "Baureihe"
        Me.MotorBaureiheDropDown.ToolTipSprachcodeNächstesElement = "Regelstrecke_NächsteBaureihe"
        Me.MotorBaureiheDropDown.ToolTipSprachcodeVorherigesElement = "Regelstrecke_VorherigeBaureihe"
        Me.MotorBaureiheDropDown.ValueMember = ""
        '
        'MotorGrundtypDropDown
        '
        Me.MotorGrundtypDropDown.AutoSize = True
        Me.MotorGrundtypDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MotorGrundtypDropDown.BackColor = System.Drawing.Color.White
        Me.MotorTableLayoutPanel.SetColumnSpan(Me.MotorGrundtypDropDown, 2)
        Me.MotorGrundtypDropDown.DisplayMember = ""
        Me.MotorGrundtypDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MotorGrundtypDropDown.FormatString = ""
        Me.MotorGrundtypDropDown.LabelWidth = 80
        Me.MotorGrundtypDropDown.Location = New System.Drawing.Point(3, 83)
        Me.MotorGrundtypDropDown.Name = "MotorGrundtypDropDown"
        Me.MotorGrundtypDropDown.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorGrundtypDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorGrundtypDropDown, Nothing)
        Me.MotorGrundtypDropDown.ShowUpDownButtons = True
        Me.MotorGrundtypDropDown.Size = New System.Drawing.Size(250, 21)
        Me.MotorGrundtypDropDown.TabIndex = 3
        Me.MotorGrundtypDropDown.Text = "Grundtyp"
        Me.MotorGrundtypDropDown.ToolTipSprachcodeNächstesElement = "Regelstrecke_NächsterGrundtyp"
        Me.MotorGrundtypDropDown.ToolTipSprachcodeVorherigesElement = "Regelstrecke_VorherigerGrundtyp"
        Me.MotorGrundtypDropDown.ValueMember = ""
        '
        'MotorSpezialtypDropDown
        '
        Me.MotorSpezialtypDropDown.AutoSize = True
        Me.MotorSpezialtypDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MotorSpezialtypDropDown.BackColor = System.Drawing.Color.White
        Me.MotorTableLayoutPanel.SetColumnSpan(Me.MotorSpezialtypDropDown, 2)
        Me.MotorSpezialtypDropDown.DisplayMember = ""
        Me.MotorSpezialtypDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MotorSpezialtypDropDown.FormatString = ""
        Me.MotorSpezialtypDropDown.LabelWidth = 80
        Me.MotorSpezialtypDropDown.Location = New System.Drawing.Point(3, 110)
        Me.MotorSpezialtypDropDown.Name = "MotorSpezialtypDropDown"
        Me.MotorSpezialtypDropDown.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorSpezialtypDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorSpezialtypDropDown, Nothing)
        Me.MotorSpezialtypDropDown.ShowUpDownButtons = True
        Me.MotorSpezialtypDropDown.Size = New System.Drawing.Size(250, 21)
        Me.MotorSpezialtypDropDown.TabIndex = 4
        Me.MotorSpezialtypDropDown.Text = "Spezialtyp"
        Me.MotorSpezialtypDropDown.ToolTipSprachcodeNächstesElement = "Regelstrecke_NächsterSpezialtyp"
        Me.MotorSpezialtypDropDown.ToolTipSprachcodeVorherigesElement = "Regelstrecke_VorherigerSpezialtyp"
        Me.MotorSpezialtypDropDown.ValueMember = ""
        '
        'RadScrollablePanel1
        '
        Me.MotorTableLayoutPanel.SetColumnSpan(Me.RadScrollablePanel1, 2)
        Me.RadScrollablePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadScrollablePanel1.Location = New System.Drawing.Point(3, 164)
        Me.RadScrollablePanel1.Name = "RadScrollablePanel1"
        Me.RadScrollablePanel1.Padding = New System.Windows.Forms.Padding(0)
        '
        'RadScrollablePanel1.PanelContainer
        '
        Me.RadScrollablePanel1.PanelContainer.Controls.Add(Me.TableLayoutPanel2)
        Me.RadScrollablePanel1.PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.RadScrollablePanel1.PanelContainer.Size = New System.Drawing.Size(233, 324)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadScrollablePanel1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadScrollablePanel1, Nothing)
        Me.RadScrollablePanel1.Size = New System.Drawing.Size(250, 324)
        Me.RadScrollablePanel1.TabIndex = 5
        CType(Me.RadScrollablePanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GeometriedatenPanel, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TechnischeDatenMotorPanel, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SchrittmotorRadCollapsiblePanel, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(233, 525)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'GeometriedatenPanel
        '
        Me.GeometriedatenPanel.AutoSize = True
        Me.GeometriedatenPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeometriedatenPanel.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.GeometriedatenPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeometriedatenPanel.ExpandedHeight = 223
        Me.GeometriedatenPanel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeometriedatenPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.GeometriedatenPanel.Location = New System.Drawing.Point(3, 299)
        Me.GeometriedatenPanel.Name = "GeometriedatenPanel"
        '
        'GeometriedatenPanel.PanelContainer
        '
        Me.GeometriedatenPanel.PanelContainer.Controls.Add(Me.TableLayoutPanel4)
        Me.GeometriedatenPanel.PanelContainer.Name = "PanelContainer"
        Me.GeometriedatenPanel.PanelContainer.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.GeometriedatenPanel.Size = New System.Drawing.Size(227, 223)
        Me.GeometriedatenPanel.TabIndex = 1
        Me.GeometriedatenPanel.Text = "Geometriedaten"
        Me.GeometriedatenPanel.ThemeName = Nothing
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.GeometriedatenD60, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GeometriedatenL60, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.GeometriedatenD61, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.GeometriedatenL61, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.GeometriedatenD65, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.GeometriedatenFlanschLabelTextBoxControl, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.GeometriedatenGewindeLabelTextBoxControl, 0, 6)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(1, 4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 7
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(225, 189)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'GeometriedatenD60
        '
        Me.GeometriedatenD60.AutoSize = True
        Me.GeometriedatenD60.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeometriedatenD60.BackColor = System.Drawing.Color.White
        Me.GeometriedatenD60.Bezeichnung = "D60"
        Me.GeometriedatenD60.BorderHighlighted = False
        Me.GeometriedatenD60.BorderHighlightedTooltip = Nothing
        Me.GeometriedatenD60.DefaultEinheitenID = Nothing
        Me.GeometriedatenD60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeometriedatenD60.EinheitenDropDownEnabled = True
        Me.GeometriedatenD60.EinheitenID = 0
        Me.GeometriedatenD60.EnableLayoutWhitespace = False
        Me.GeometriedatenD60.LabelWidth = 40
        Me.GeometriedatenD60.Location = New System.Drawing.Point(3, 3)
        Me.GeometriedatenD60.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.GeometriedatenD60.Maximum = Nothing
        Me.GeometriedatenD60.Minimum = Nothing
        Me.GeometriedatenD60.Name = "GeometriedatenD60"
        Me.GeometriedatenD60.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometriedatenD60, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.GeometriedatenD60, My.Resources.Res_ScreenTips.Motor_Geometrie_D60)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometriedatenD60, "norrovio_lblMotorwellendurchm")
        Me.GeometriedatenD60.Size = New System.Drawing.Size(219, 21)
        Me.GeometriedatenD60.TabIndex = 0
        '
        'GeometriedatenL60
        '
        Me.GeometriedatenL60.AutoSize = True
        Me.GeometriedatenL60.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeometriedatenL60.BackColor = System.Drawing.Color.White
        Me.GeometriedatenL60.Bezeichnung = "L60"
        Me.GeometriedatenL60.BorderHighlighted = False
        Me.GeometriedatenL60.BorderHighlightedTooltip = Nothing
        Me.GeometriedatenL60.DefaultEinheitenID = Nothing
        Me.GeometriedatenL60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeometriedatenL60.EinheitenDropDownEnabled = True
        Me.GeometriedatenL60.EinheitenID = 0
        Me.GeometriedatenL60.EnableLayoutWhitespace = False
        Me.GeometriedatenL60.LabelWidth = 40
        Me.GeometriedatenL60.Location = New System.Drawing.Point(3, 30)
        Me.GeometriedatenL60.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.GeometriedatenL60.Maximum = Nothing
        Me.GeometriedatenL60.Minimum = Nothing
        Me.GeometriedatenL60.Name = "GeometriedatenL60"
        Me.GeometriedatenL60.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometriedatenL60, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.GeometriedatenL60, My.Resources.Res_ScreenTips.Motor_Geometrie_L60)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometriedatenL60, "norrovio_Motorwellenlänge")
        Me.GeometriedatenL60.Size = New System.Drawing.Size(219, 21)
        Me.GeometriedatenL60.TabIndex = 1
        '
        'GeometriedatenD61
        '
        Me.GeometriedatenD61.AutoSize = True
        Me.GeometriedatenD61.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeometriedatenD61.BackColor = System.Drawing.Color.White
        Me.GeometriedatenD61.Bezeichnung = "D61"
        Me.GeometriedatenD61.BorderHighlighted = False
        Me.GeometriedatenD61.BorderHighlightedTooltip = Nothing
        Me.GeometriedatenD61.DefaultEinheitenID = Nothing
        Me.GeometriedatenD61.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeometriedatenD61.EinheitenDropDownEnabled = True
        Me.GeometriedatenD61.EinheitenID = 0
        Me.GeometriedatenD61.EnableLayoutWhitespace = False
        Me.GeometriedatenD61.LabelWidth = 40
        Me.GeometriedatenD61.Location = New System.Drawing.Point(3, 57)
        Me.GeometriedatenD61.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.GeometriedatenD61.Maximum = Nothing
        Me.GeometriedatenD61.Minimum = Nothing
        Me.GeometriedatenD61.Name = "GeometriedatenD61"
        Me.GeometriedatenD61.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometriedatenD61, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.GeometriedatenD61, My.Resources.Res_ScreenTips.Motor_Geometrie_D61)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometriedatenD61, "NORROVIO_Motor_D21")
        Me.GeometriedatenD61.Size = New System.Drawing.Size(219, 21)
        Me.GeometriedatenD61.TabIndex = 2
        '
        'GeometriedatenL61
        '
        Me.GeometriedatenL61.AutoSize = True
        Me.GeometriedatenL61.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeometriedatenL61.BackColor = System.Drawing.Color.White
        Me.GeometriedatenL61.Bezeichnung = "L61"
        Me.GeometriedatenL61.BorderHighlighted = False
        Me.GeometriedatenL61.BorderHighlightedTooltip = Nothing
        Me.GeometriedatenL61.DefaultEinheitenID = Nothing
        Me.GeometriedatenL61.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeometriedatenL61.EinheitenDropDownEnabled = True
        Me.GeometriedatenL61.EinheitenID = 0
        Me.GeometriedatenL61.EnableLayoutWhitespace = False
        Me.GeometriedatenL61.LabelWidth = 40
        Me.GeometriedatenL61.Location = New System.Drawing.Point(3, 84)
        Me.GeometriedatenL61.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.GeometriedatenL61.Maximum = Nothing
        Me.GeometriedatenL61.Minimum = Nothing
        Me.GeometriedatenL61.Name = "GeometriedatenL61"
        Me.GeometriedatenL61.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometriedatenL61, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.GeometriedatenL61, My.Resources.Res_ScreenTips.Motor_Geometrie_L61)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometriedatenL61, "norrovio_lblZentrierbundlaenge")
        Me.GeometriedatenL61.Size = New System.Drawing.Size(219, 21)
        Me.GeometriedatenL61.TabIndex = 3
        '
        'GeometriedatenD65
        '
        Me.GeometriedatenD65.AutoSize = True
        Me.GeometriedatenD65.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeometriedatenD65.BackColor = System.Drawing.Color.White
        Me.GeometriedatenD65.Bezeichnung = "D65"
        Me.GeometriedatenD65.BorderHighlighted = False
        Me.GeometriedatenD65.BorderHighlightedTooltip = Nothing
        Me.GeometriedatenD65.DefaultEinheitenID = Nothing
        Me.GeometriedatenD65.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeometriedatenD65.EinheitenDropDownEnabled = True
        Me.GeometriedatenD65.EinheitenID = 0
        Me.GeometriedatenD65.EnableLayoutWhitespace = False
        Me.GeometriedatenD65.LabelWidth = 40
        Me.GeometriedatenD65.Location = New System.Drawing.Point(3, 111)
        Me.GeometriedatenD65.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.GeometriedatenD65.Maximum = Nothing
        Me.GeometriedatenD65.Minimum = Nothing
        Me.GeometriedatenD65.Name = "GeometriedatenD65"
        Me.GeometriedatenD65.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometriedatenD65, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.GeometriedatenD65, My.Resources.Res_ScreenTips.Motor_Geometrie_D65)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometriedatenD65, "NORROVIO_Motor_D22")
        Me.GeometriedatenD65.Size = New System.Drawing.Size(219, 21)
        Me.GeometriedatenD65.TabIndex = 4
        '
        'GeometriedatenFlanschLabelTextBoxControl
        '
        Me.GeometriedatenFlanschLabelTextBoxControl.AutoSize = True
        Me.GeometriedatenFlanschLabelTextBoxControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeometriedatenFlanschLabelTextBoxControl.BackColor = System.Drawing.Color.White
        Me.GeometriedatenFlanschLabelTextBoxControl.Bezeichnung = "Flansch"
        Me.GeometriedatenFlanschLabelTextBoxControl.BorderHighlighted = False
        Me.GeometriedatenFlanschLabelTextBoxControl.BorderHighlightedTooltip = Nothing
        Me.GeometriedatenFlanschLabelTextBoxControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeometriedatenFlanschLabelTextBoxControl.LabelWidth = 40
        Me.GeometriedatenFlanschLabelTextBoxControl.Location = New System.Drawing.Point(3, 138)
        Me.GeometriedatenFlanschLabelTextBoxControl.Name = "GeometriedatenFlanschLabelTextBoxControl"
        Me.GeometriedatenFlanschLabelTextBoxControl.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometriedatenFlanschLabelTextBoxControl, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.GeometriedatenFlanschLabelTextBoxControl, My.Resources.Res_ScreenTips.Motor_Geometrie_F)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometriedatenFlanschLabelTextBoxControl, "NORROVIO_Motor_Flansch")
        Me.GeometriedatenFlanschLabelTextBoxControl.Size = New System.Drawing.Size(219, 21)
        Me.GeometriedatenFlanschLabelTextBoxControl.TabIndex = 7
        '
        'GeometriedatenGewindeLabelTextBoxControl
        '
        Me.GeometriedatenGewindeLabelTextBoxControl.AutoSize = True
        Me.GeometriedatenGewindeLabelTextBoxControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GeometriedatenGewindeLabelTextBoxControl.BackColor = System.Drawing.Color.White
        Me.GeometriedatenGewindeLabelTextBoxControl.Bezeichnung = "Gewinde"
        Me.GeometriedatenGewindeLabelTextBoxControl.BorderHighlighted = False
        Me.GeometriedatenGewindeLabelTextBoxControl.BorderHighlightedTooltip = Nothing
        Me.GeometriedatenGewindeLabelTextBoxControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeometriedatenGewindeLabelTextBoxControl.LabelWidth = 40
        Me.GeometriedatenGewindeLabelTextBoxControl.Location = New System.Drawing.Point(3, 165)
        Me.GeometriedatenGewindeLabelTextBoxControl.Name = "GeometriedatenGewindeLabelTextBoxControl"
        Me.GeometriedatenGewindeLabelTextBoxControl.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometriedatenGewindeLabelTextBoxControl, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.GeometriedatenGewindeLabelTextBoxControl, My.Resources.Res_ScreenTips.Motor_Geometrie_H)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometriedatenGewindeLabelTextBoxControl, "NORROVIO_Motor_Gewinde")
        Me.GeometriedatenGewindeLabelTextBoxControl.Size = New System.Drawing.Size(219, 21)
        Me.GeometriedatenGewindeLabelTextBoxControl.TabIndex = 8
        '
        'TechnischeDatenMotorPanel
        '
        Me.TechnischeDatenMotorPanel.AutoSize = True
        Me.TechnischeDatenMotorPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenMotorPanel.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.TechnischeDatenMotorPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenMotorPanel.ExpandedHeight = 223
        Me.TechnischeDatenMotorPanel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TechnischeDatenMotorPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TechnischeDatenMotorPanel.Location = New System.Drawing.Point(3, 70)
        Me.TechnischeDatenMotorPanel.Name = "TechnischeDatenMotorPanel"
        '
        'TechnischeDatenMotorPanel.PanelContainer
        '
        Me.TechnischeDatenMotorPanel.PanelContainer.Controls.Add(Me.TableLayoutPanel3)
        Me.TechnischeDatenMotorPanel.PanelContainer.Name = "PanelContainer"
        Me.TechnischeDatenMotorPanel.PanelContainer.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TechnischeDatenMotorPanel.Size = New System.Drawing.Size(227, 223)
        Me.TechnischeDatenMotorPanel.TabIndex = 1
        Me.TechnischeDatenMotorPanel.Text = "Technische Daten"
        Me.TechnischeDatenMotorPanel.ThemeName = Nothing
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TechnischeDatenMotor_TN, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TechnischeDatenMotor_Tmax, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TechnischeDatenMotor_nN, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TechnischeDatenMotor_nmax, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TechnischeDatenMotor_J, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.TechnischeDatenMotor_P, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.TechnischeDatenMotor_dT, 0, 6)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(1, 4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(225, 189)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'TechnischeDatenMotor_TN
        '
        Me.TechnischeDatenMotor_TN.AutoSize = True
        Me.TechnischeDatenMotor_TN.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenMotor_TN.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenMotor_TN.Bezeichnung = "T<sub>N</sub>"
        Me.TechnischeDatenMotor_TN.BorderHighlighted = False
        Me.TechnischeDatenMotor_TN.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenMotor_TN.DefaultEinheitenID = Nothing
        Me.TechnischeDatenMotor_TN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenMotor_TN.EinheitenDropDownEnabled = True
        Me.TechnischeDatenMotor_TN.EinheitenID = 0
        Me.TechnischeDatenMotor_TN.EnableLayoutWhitespace = False
        Me.TechnischeDatenMotor_TN.LabelWidth = 40
        Me.TechnischeDatenMotor_TN.Location = New System.Drawing.Point(3, 3)
        Me.TechnischeDatenMotor_TN.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.TechnischeDatenMotor_TN.Maximum = Nothing
        Me.TechnischeDatenMotor_TN.Minimum = Nothing
        Me.TechnischeDatenMotor_TN.Name = "TechnischeDatenMotor_TN"
        Me.TechnischeDatenMotor_TN.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenMotor_TN, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenMotor_TN, "norrovio_lblMot_TNenn")
        Me.TechnischeDatenMotor_TN.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenMotor_TN.TabIndex = 0
        '
        'TechnischeDatenMotor_Tmax
        '
        Me.TechnischeDatenMotor_Tmax.AutoSize = True
        Me.TechnischeDatenMotor_Tmax.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenMotor_Tmax.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenMotor_Tmax.Bezeichnung = "T<sub>max</sub>"
        Me.TechnischeDatenMotor_Tmax.BorderHighlighted = False
        Me.TechnischeDatenMotor_Tmax.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenMotor_Tmax.DefaultEinheitenID = Nothing
        Me.TechnischeDatenMotor_Tmax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenMotor_Tmax.EinheitenDropDownEnabled = True
        Me.TechnischeDatenMotor_Tmax.EinheitenID = 0
        Me.TechnischeDatenMotor_Tmax.EnableLayoutWhitespace = False
        Me.TechnischeDatenMotor_Tmax.LabelWidth = 40
        Me.TechnischeDatenMotor_Tmax.Location = New System.Drawing.Point(3, 30)
        Me.TechnischeDatenMotor_Tmax.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.TechnischeDatenMotor_Tmax.Maximum = Nothing
        Me.TechnischeDatenMotor_Tmax.Minimum = Nothing
        Me.TechnischeDatenMotor_Tmax.Name = "TechnischeDatenMotor_Tmax"
        Me.TechnischeDatenMotor_Tmax.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenMotor_Tmax, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenMotor_Tmax, "norrovio_lblMot_TMax")
        Me.TechnischeDatenMotor_Tmax.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenMotor_Tmax.TabIndex = 1
        '
        'TechnischeDatenMotor_nN
        '
        Me.TechnischeDatenMotor_nN.AutoSize = True
        Me.TechnischeDatenMotor_nN.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenMotor_nN.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenMotor_nN.Bezeichnung = "n<sub>N</sub>"
        Me.TechnischeDatenMotor_nN.BorderHighlighted = False
        Me.TechnischeDatenMotor_nN.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenMotor_nN.DefaultEinheitenID = Nothing
        Me.TechnischeDatenMotor_nN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenMotor_nN.EinheitenDropDownEnabled = True
        Me.TechnischeDatenMotor_nN.EinheitenID = 0
        Me.TechnischeDatenMotor_nN.EnableLayoutWhitespace = False
        Me.TechnischeDatenMotor_nN.LabelWidth = 40
        Me.TechnischeDatenMotor_nN.Location = New System.Drawing.Point(3, 57)
        Me.TechnischeDatenMotor_nN.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.TechnischeDatenMotor_nN.Maximum = Nothing
        Me.TechnischeDatenMotor_nN.Minimum = Nothing
        Me.TechnischeDatenMotor_nN.Name = "TechnischeDatenMotor_nN"
        Me.TechnischeDatenMotor_nN.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenMotor_nN, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenMotor_nN, "norrovio_lblMot_nNenn")
        Me.TechnischeDatenMotor_nN.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenMotor_nN.TabIndex = 2
        '
        'TechnischeDatenMotor_nmax
        '
        Me.TechnischeDatenMotor_nmax.AutoSize = True
        Me.TechnischeDatenMotor_nmax.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenMotor_nmax.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenMotor_nmax.Bezeichnung = "n<sub>max</sub>"
        Me.TechnischeDatenMotor_nmax.BorderHighlighted = False
        Me.TechnischeDatenMotor_nmax.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenMotor_nmax.DefaultEinheitenID = Nothing
        Me.TechnischeDatenMotor_nmax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenMotor_nmax.EinheitenDropDownEnabled = True
        Me.TechnischeDatenMotor_nmax.EinheitenID = 0
        Me.TechnischeDatenMotor_nmax.EnableLayoutWhitespace = False
        Me.TechnischeDatenMotor_nmax.LabelWidth = 40
        Me.TechnischeDatenMotor_nmax.Location = New System.Drawing.Point(3, 84)
        Me.TechnischeDatenMotor_nmax.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.TechnischeDatenMotor_nmax.Maximum = Nothing
        Me.TechnischeDatenMotor_nmax.Minimum = Nothing
        Me.TechnischeDatenMotor_nmax.Name = "TechnischeDatenMotor_nmax"
        Me.TechnischeDatenMotor_nmax.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenMotor_nmax, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenMotor_nmax, "Ergebnisse_MaxMotordrehzahl")
        Me.TechnischeDatenMotor_nmax.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenMotor_nmax.TabIndex = 3
        '
        'TechnischeDatenMotor_J
        '
        Me.TechnischeDatenMotor_J.AutoSize = True
        Me.TechnischeDatenMotor_J.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenMotor_J.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenMotor_J.Bezeichnung = "J"
        Me.TechnischeDatenMotor_J.BorderHighlighted = False
        Me.TechnischeDatenMotor_J.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenMotor_J.DefaultEinheitenID = Nothing
        Me.TechnischeDatenMotor_J.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenMotor_J.EinheitenDropDownEnabled = True
        Me.TechnischeDatenMotor_J.EinheitenID = 0
        Me.TechnischeDatenMotor_J.EnableLayoutWhitespace = False
        Me.TechnischeDatenMotor_J.LabelWidth = 40
        Me.TechnischeDatenMotor_J.Location = New System.Drawing.Point(3, 111)
        Me.TechnischeDatenMotor_J.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.TechnischeDatenMotor_J.Maximum = Nothing
        Me.TechnischeDatenMotor_J.Minimum = Nothing
        Me.TechnischeDatenMotor_J.Name = "TechnischeDatenMotor_J"
        Me.TechnischeDatenMotor_J.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenMotor_J, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenMotor_J, "norrovio_lblMot_J")
        Me.TechnischeDatenMotor_J.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenMotor_J.TabIndex = 4
        '
        'TechnischeDatenMotor_P
        '
        Me.TechnischeDatenMotor_P.AutoSize = True
        Me.TechnischeDatenMotor_P.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenMotor_P.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenMotor_P.Bezeichnung = "P"
        Me.TechnischeDatenMotor_P.BorderHighlighted = False
        Me.TechnischeDatenMotor_P.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenMotor_P.DefaultEinheitenID = Nothing
        Me.TechnischeDatenMotor_P.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenMotor_P.EinheitenDropDownEnabled = True
        Me.TechnischeDatenMotor_P.EinheitenID = 0
        Me.TechnischeDatenMotor_P.EnableLayoutWhitespace = False
        Me.TechnischeDatenMotor_P.LabelWidth = 40
        Me.TechnischeDatenMotor_P.Location = New System.Drawing.Point(3, 138)
        Me.TechnischeDatenMotor_P.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Leistung
        Me.TechnischeDatenMotor_P.Maximum = Nothing
        Me.TechnischeDatenMotor_P.Minimum = Nothing
        Me.TechnischeDatenMotor_P.Name = "TechnischeDatenMotor_P"
        Me.TechnischeDatenMotor_P.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenMotor_P, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenMotor_P, "Maß_Leistung")
        Me.TechnischeDatenMotor_P.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenMotor_P.TabIndex = 5
        '
        'TechnischeDatenMotor_dT
        '
        Me.TechnischeDatenMotor_dT.AutoSize = True
        Me.TechnischeDatenMotor_dT.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenMotor_dT.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenMotor_dT.Bezeichnung = "dT"
        Me.TechnischeDatenMotor_dT.BorderHighlighted = False
        Me.TechnischeDatenMotor_dT.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenMotor_dT.DefaultEinheitenID = 1S
        Me.TechnischeDatenMotor_dT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenMotor_dT.EinheitenDropDownEnabled = False
        Me.TechnischeDatenMotor_dT.EinheitenID = 0
        Me.TechnischeDatenMotor_dT.EnableLayoutWhitespace = False
        Me.TechnischeDatenMotor_dT.LabelWidth = 40
        Me.TechnischeDatenMotor_dT.Location = New System.Drawing.Point(3, 165)
        Me.TechnischeDatenMotor_dT.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Temperatur
        Me.TechnischeDatenMotor_dT.Maximum = Nothing
        Me.TechnischeDatenMotor_dT.Minimum = Nothing
        Me.TechnischeDatenMotor_dT.Name = "TechnischeDatenMotor_dT"
        Me.TechnischeDatenMotor_dT.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenMotor_dT, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenMotor_dT, "Maß_MaxWicklungstemperaturdifferenz")
        Me.TechnischeDatenMotor_dT.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenMotor_dT.TabIndex = 6
        '
        'SchrittmotorRadCollapsiblePanel
        '
        Me.SchrittmotorRadCollapsiblePanel.AutoSize = True
        Me.SchrittmotorRadCollapsiblePanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SchrittmotorRadCollapsiblePanel.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.SchrittmotorRadCollapsiblePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchrittmotorRadCollapsiblePanel.ExpandedHeight = 61
        Me.SchrittmotorRadCollapsiblePanel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchrittmotorRadCollapsiblePanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.SchrittmotorRadCollapsiblePanel.Location = New System.Drawing.Point(3, 3)
        Me.SchrittmotorRadCollapsiblePanel.Name = "SchrittmotorRadCollapsiblePanel"
        '
        'SchrittmotorRadCollapsiblePanel.PanelContainer
        '
        Me.SchrittmotorRadCollapsiblePanel.PanelContainer.Controls.Add(Me.TableLayoutPanel6)
        Me.SchrittmotorRadCollapsiblePanel.PanelContainer.Name = "PanelContainer"
        Me.SchrittmotorRadCollapsiblePanel.PanelContainer.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.SchrittmotorRadCollapsiblePanel.Size = New System.Drawing.Size(227, 61)
        Me.SchrittmotorRadCollapsiblePanel.TabIndex = 1
        Me.SchrittmotorRadCollapsiblePanel.Text = "Schrittmotor"
        Me.SchrittmotorRadCollapsiblePanel.ThemeName = Nothing
        Me.SchrittmotorRadCollapsiblePanel.Visible = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.SchrittzahlUpDownComboBox, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(1, 4)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(225, 27)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'SchrittzahlUpDownComboBox
        '
        Me.SchrittzahlUpDownComboBox.AutoSize = True
        Me.SchrittzahlUpDownComboBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SchrittzahlUpDownComboBox.BackColor = System.Drawing.Color.White
        Me.SchrittzahlUpDownComboBox.DisplayMember = ""
        Me.SchrittzahlUpDownComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchrittzahlUpDownComboBox.FormatString = ""
        Me.SchrittzahlUpDownComboBox.LabelWidth = 64
        Me.SchrittzahlUpDownComboBox.Location = New System.Drawing.Point(3, 3)
        Me.SchrittzahlUpDownComboBox.Name = "SchrittzahlUpDownComboBox"
        Me.SchrittzahlUpDownComboBox.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SchrittzahlUpDownComboBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SchrittzahlUpDownComboBox, "norrovio_Schrittzahl")
        Me.SchrittzahlUpDownComboBox.ShowUpDownButtons = True
        Me.SchrittzahlUpDownComboBox.Size = New System.Drawing.Size(219, 21)
        Me.SchrittzahlUpDownComboBox.TabIndex = 0
        Me.SchrittzahlUpDownComboBox.Text = "Schrittzahl"
        Me.SchrittzahlUpDownComboBox.ToolTipSprachcodeNächstesElement = "Regelstrecke_NaechsteSchrittzahl"
        Me.SchrittzahlUpDownComboBox.ToolTipSprachcodeVorherigesElement = "Regelstrecke_VorherigeSchrittzahl"
        Me.SchrittzahlUpDownComboBox.ValueMember = ""
        '
        'GetriebeGroupBox
        '
        Me.GetriebeGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.GetriebeGroupBox.Controls.Add(Me.GetriebeTableLayoutPanel)
        Me.GetriebeGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeGroupBox.HeaderText = ""
        Me.GetriebeGroupBox.Location = New System.Drawing.Point(269, 3)
        Me.GetriebeGroupBox.Name = "GetriebeGroupBox"
        Me.GetriebeGroupBox.Padding = New System.Windows.Forms.Padding(2, 10, 2, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeGroupBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeGroupBox, Nothing)
        Me.GetriebeGroupBox.Size = New System.Drawing.Size(260, 503)
        Me.GetriebeGroupBox.TabIndex = 1
        Me.GetriebeGroupBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'GetriebeTableLayoutPanel
        '
        Me.GetriebeTableLayoutPanel.ColumnCount = 2
        Me.GetriebeTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.GetriebeTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GetriebeTableLayoutPanel.Controls.Add(Me.GetriebeLabel, 0, 0)
        Me.GetriebeTableLayoutPanel.Controls.Add(Me.DoubleBufferedFlowLayoutPanel1, 1, 0)
        Me.GetriebeTableLayoutPanel.Controls.Add(Me.GetriebeBaureiheDropDown, 0, 1)
        Me.GetriebeTableLayoutPanel.Controls.Add(Me.GetriebeBaugrößeDropDown, 0, 2)
        Me.GetriebeTableLayoutPanel.Controls.Add(Me.GetriebeÜbersetzungDropDown, 0, 3)
        Me.GetriebeTableLayoutPanel.Controls.Add(Me.GetriebeItemsScrollablePanel, 0, 4)
        Me.GetriebeTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeTableLayoutPanel.Location = New System.Drawing.Point(2, 10)
        Me.GetriebeTableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.GetriebeTableLayoutPanel.Name = "GetriebeTableLayoutPanel"
        Me.GetriebeTableLayoutPanel.RowCount = 5
        Me.GetriebeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GetriebeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GetriebeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GetriebeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GetriebeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GetriebeTableLayoutPanel.Size = New System.Drawing.Size(256, 491)
        Me.GetriebeTableLayoutPanel.TabIndex = 0
        '
        'GetriebeLabel
        '
        Me.GetriebeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetriebeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.GetriebeLabel.Location = New System.Drawing.Point(3, 3)
        Me.GetriebeLabel.Name = "GetriebeLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeLabel, Nothing)
        Me.GetriebeLabel.Size = New System.Drawing.Size(56, 19)
        Me.GetriebeLabel.TabIndex = 1
        Me.GetriebeLabel.Text = "Getriebe"
        Me.GetriebeLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'DoubleBufferedFlowLayoutPanel1
        '
        Me.DoubleBufferedFlowLayoutPanel1.AutoSize = True
        Me.DoubleBufferedFlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DoubleBufferedFlowLayoutPanel1.Controls.Add(Me.GetriebeZurücksetzenButton)
        Me.DoubleBufferedFlowLayoutPanel1.Controls.Add(Me.PDFGetriebeButton)
        Me.DoubleBufferedFlowLayoutPanel1.Controls.Add(Me.UmgebungsbedingungenButton)
        Me.DoubleBufferedFlowLayoutPanel1.Controls.Add(Me.GetriebetabelleÖffnenButton)
        Me.DoubleBufferedFlowLayoutPanel1.Controls.Add(Me.GetriebeFavoritRadButton)
        Me.DoubleBufferedFlowLayoutPanel1.Controls.Add(Me.GetriebeGrafikRadButton)
        Me.DoubleBufferedFlowLayoutPanel1.Controls.Add(Me.GetriebeWoehlerlinienGrafikRadButton)
        Me.DoubleBufferedFlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedFlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.DoubleBufferedFlowLayoutPanel1.Location = New System.Drawing.Point(62, 0)
        Me.DoubleBufferedFlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.DoubleBufferedFlowLayoutPanel1.Name = "DoubleBufferedFlowLayoutPanel1"
        Me.DoubleBufferedFlowLayoutPanel1.Size = New System.Drawing.Size(194, 26)
        Me.DoubleBufferedFlowLayoutPanel1.TabIndex = 1
        '
        'GetriebeZurücksetzenButton
        '
        Me.GetriebeZurücksetzenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GetriebeZurücksetzenButton.Image = My.Resources.Res_Regelstrecke.GetriebeZuruecksetzen
        Me.GetriebeZurücksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.GetriebeZurücksetzenButton.Location = New System.Drawing.Point(171, 3)
        Me.GetriebeZurücksetzenButton.Name = "GetriebeZurücksetzenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeZurücksetzenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeZurücksetzenButton, "norrovio_tstcmdG_Loeschen")
        Me.GetriebeZurücksetzenButton.Size = New System.Drawing.Size(20, 20)
        Me.GetriebeZurücksetzenButton.TabIndex = 1
        Me.GetriebeZurücksetzenButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.GetriebeZurücksetzenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Regelstrecke.GetriebeZuruecksetzen
        CType(Me.GetriebeZurücksetzenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.GetriebeZurücksetzenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.GetriebeZurücksetzenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'PDFGetriebeButton
        '
        Me.PDFGetriebeButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PDFGetriebeButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.PDFGetriebeButton.Location = New System.Drawing.Point(145, 3)
        Me.PDFGetriebeButton.Name = "PDFGetriebeButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PDFGetriebeButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PDFGetriebeButton, "Ribbon_GetriebeDokumentieren")
        Me.PDFGetriebeButton.Size = New System.Drawing.Size(20, 20)
        Me.PDFGetriebeButton.TabIndex = 2
        Me.PDFGetriebeButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.PDFGetriebeButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.PDFGetriebeButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.PDFGetriebeButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.PDFGetriebeButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'UmgebungsbedingungenButton
        '
        Me.UmgebungsbedingungenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UmgebungsbedingungenButton.Image = My.Resources.Resources.Umgebungsbedingungen
        Me.UmgebungsbedingungenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.UmgebungsbedingungenButton.Location = New System.Drawing.Point(119, 3)
        Me.UmgebungsbedingungenButton.Name = "UmgebungsbedingungenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UmgebungsbedingungenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UmgebungsbedingungenButton, "norrovio_UmgebungsBedingungen")
        Me.UmgebungsbedingungenButton.Size = New System.Drawing.Size(20, 20)
        Me.UmgebungsbedingungenButton.TabIndex = 3
        Me.UmgebungsbedingungenButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.UmgebungsbedingungenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.Umgebungsbedingungen
        CType(Me.UmgebungsbedingungenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.UmgebungsbedingungenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.UmgebungsbedingungenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'GetriebetabelleÖffnenButton
        '
        Me.GetriebetabelleÖffnenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GetriebetabelleÖffnenButton.Image = My.Resources.Res_Regelstrecke.Getriebetabelle
        Me.GetriebetabelleÖffnenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.GetriebetabelleÖffnenButton.Location = New System.Drawing.Point(93, 3)
        Me.GetriebetabelleÖffnenButton.Name = "GetriebetabelleÖffnenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebetabelleÖffnenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebetabelleÖffnenButton, "NORROVIO_Getriebeauswahl")
        Me.GetriebetabelleÖffnenButton.Size = New System.Drawing.Size(20, 20)
        Me.GetriebetabelleÖffnenButton.TabIndex = 4
        Me.GetriebetabelleÖffnenButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.GetriebetabelleÖffnenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Regelstrecke.Getriebetabelle
        CType(Me.GetriebetabelleÖffnenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.GetriebetabelleÖffnenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.GetriebetabelleÖffnenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'GetriebeFavoritRadButton
        '
        Me.GetriebeFavoritRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GetriebeFavoritRadButton.Image = My.Resources.Resources.checkbox_auswahl_Favoriten
        Me.GetriebeFavoritRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.GetriebeFavoritRadButton.Location = New System.Drawing.Point(67, 3)
        Me.GetriebeFavoritRadButton.Name = "GetriebeFavoritRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeFavoritRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeFavoritRadButton, "Produktfilter_Favoriten_Laden")
        Me.GetriebeFavoritRadButton.Size = New System.Drawing.Size(20, 20)
        Me.GetriebeFavoritRadButton.TabIndex = 5
        Me.GetriebeFavoritRadButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.GetriebeFavoritRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.checkbox_auswahl_Favoriten
        CType(Me.GetriebeFavoritRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.GetriebeFavoritRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.GetriebeFavoritRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'GetriebeGrafikRadButton
        '
        Me.GetriebeGrafikRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GetriebeGrafikRadButton.Image = My.Resources.Res_Regelstrecke.Verlustleistung_Getriebe
        Me.GetriebeGrafikRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.GetriebeGrafikRadButton.Location = New System.Drawing.Point(41, 3)
        Me.GetriebeGrafikRadButton.Name = "GetriebeGrafikRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeGrafikRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeGrafikRadButton, "NORROVIO_Verlustleistung")
        Me.GetriebeGrafikRadButton.Size = New System.Drawing.Size(20, 20)
        Me.GetriebeGrafikRadButton.TabIndex = 6
        Me.GetriebeGrafikRadButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.GetriebeGrafikRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Regelstrecke.Verlustleistung_Getriebe
        CType(Me.GetriebeGrafikRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.GetriebeGrafikRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.GetriebeGrafikRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'GetriebeWoehlerlinienGrafikRadButton
        '
        Me.GetriebeWoehlerlinienGrafikRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GetriebeWoehlerlinienGrafikRadButton.Image = My.Resources.Res_Regelstrecke.Woehlerkurve_Getriebe
        Me.GetriebeWoehlerlinienGrafikRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.GetriebeWoehlerlinienGrafikRadButton.Location = New System.Drawing.Point(15, 3)
        Me.GetriebeWoehlerlinienGrafikRadButton.Name = "GetriebeWoehlerlinienGrafikRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeWoehlerlinienGrafikRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeWoehlerlinienGrafikRadButton, "NORROVIO_GetriebeWoehlerlinien")
        Me.GetriebeWoehlerlinienGrafikRadButton.Size = New System.Drawing.Size(20, 20)
        Me.GetriebeWoehlerlinienGrafikRadButton.TabIndex = 7
        Me.GetriebeWoehlerlinienGrafikRadButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.GetriebeWoehlerlinienGrafikRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Regelstrecke.Woehlerkurve_Getriebe
        CType(Me.GetriebeWoehlerlinienGrafikRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.GetriebeWoehlerlinienGrafikRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.GetriebeWoehlerlinienGrafikRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'GetriebeBaureiheDropDown
        '
        Me.GetriebeBaureiheDropDown.AutoSize = True
        Me.GetriebeBaureiheDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeBaureiheDropDown.BackColor = System.Drawing.Color.White
        Me.GetriebeTableLayoutPanel.SetColumnSpan(Me.GetriebeBaureiheDropDown, 2)
        Me.GetriebeBaureiheDropDown.DisplayMember = "Serie"
        Me.GetriebeBaureiheDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeBaureiheDropDown.FormatString = ""
        Me.GetriebeBaureiheDropDown.LabelWidth = 76
        Me.GetriebeBaureiheDropDown.Location = New System.Drawing.Point(3, 29)
        Me.GetriebeBaureiheDropDown.Name = "GetriebeBaureiheDropDown"
        Me.GetriebeBaureiheDropDown.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeBaureiheDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeBaureiheDropDown, Nothing)
        Me.GetriebeBaureiheDropDown.ShowUpDownButtons = True
        Me.GetriebeBaureiheDropDown.Size = New System.Drawing.Size(250, 21)
        Me.GetriebeBaureiheDropDown.TabIndex = 2
        Me.GetriebeBaureiheDropDown.Text = "Baureihe"
        Me.GetriebeBaureiheDropDown.ToolTipSprachcodeNächstesElement = "Regelstrecke_NächsteBaureihe"
        Me.GetriebeBaureiheDropDown.ToolTipSprachcodeVorherigesElement = "Regelstrecke_VorherigeBaureihe"
        Me.GetriebeBaureiheDropDown.ValueMember = "Serie"
        '
        'GetriebeBaugrößeDropDown
        '
        Me.GetriebeBaugrößeDropDown.AutoSize = True
        Me.GetriebeBaugrößeDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeBaugrößeDropDown.BackColor = System.Drawing.Color.White
        Me.GetriebeTableLayoutPanel.SetColumnSpan(Me.GetriebeBaugrößeDropDown, 2)
        Me.GetriebeBaugrößeDropDown.DisplayMember = ""
        Me.GetriebeBaugrößeDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeBaugrößeDropDown.FormatString = "00#"
        Me.GetriebeBaugrößeDropDown.LabelWidth = 76
        Me.GetriebeBaugrößeDropDown.Location = New System.Drawing.Point(3, 56)
        Me.GetriebeBaugrößeDropDown.Name = "GetriebeBaugrößeDropDown"
        Me.GetriebeBaugrößeDropDown.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeBaugrößeDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeBaugrößeDropDown, Nothing)
        Me.GetriebeBaugrößeDropDown.ShowUpDownButtons = True
        Me.GetriebeBaugrößeDropDown.Size = New System.Drawing.Size(250, 21)
        Me.GetriebeBaugrößeDropDown.TabIndex = 3
        Me.GetriebeBaugrößeDropDown.Text = "Baugröße"
        Me.GetriebeBaugrößeDropDown.ToolTipSprachcodeNächstesElement = "Regelstrecke_GrößereBaugröße"
        Me.GetriebeBaugrößeDropDown.ToolTipSprachcodeVorherigesElement = "Regelstrecke_KleinereBaugröße"
        Me.GetriebeBaugrößeDropDown.ValueMember = ""
        '
        'GetriebeÜbersetzungDropDown
        '
        Me.GetriebeÜbersetzungDropDown.AutoSize = True
        Me.GetriebeÜbersetzungDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeÜbersetzungDropDown.BackColor = System.Drawing.Color.White
        Me.GetriebeTableLayoutPanel.SetColumnSpan(Me.GetriebeÜbersetzungDropDown, 2)
        Me.GetriebeÜbersetzungDropDown.DisplayMember = ""
        Me.GetriebeÜbersetzungDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeÜbersetzungDropDown.FormatString = "00#.###"
        Me.GetriebeÜbersetzungDropDown.LabelWidth = 76
        Me.GetriebeÜbersetzungDropDown.Location = New System.Drawing.Point(3, 83)
        Me.GetriebeÜbersetzungDropDown.Name = "GetriebeÜbersetzungDropDown"
        Me.GetriebeÜbersetzungDropDown.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeÜbersetzungDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeÜbersetzungDropDown, Nothing)
        Me.GetriebeÜbersetzungDropDown.ShowUpDownButtons = True
        Me.GetriebeÜbersetzungDropDown.Size = New System.Drawing.Size(250, 21)
        Me.GetriebeÜbersetzungDropDown.TabIndex = 4
        Me.GetriebeÜbersetzungDropDown.Text = "Übersetzung"
        Me.GetriebeÜbersetzungDropDown.ToolTipSprachcodeNächstesElement = "Regelstrecke_GrößereÜbersetzung"
        Me.GetriebeÜbersetzungDropDown.ToolTipSprachcodeVorherigesElement = "Regelstrecke_KleinereÜbersetzung"
        Me.GetriebeÜbersetzungDropDown.ValueMember = ""
        '
        'GetriebeItemsScrollablePanel
        '
        Me.GetriebeTableLayoutPanel.SetColumnSpan(Me.GetriebeItemsScrollablePanel, 2)
        Me.GetriebeItemsScrollablePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeItemsScrollablePanel.Location = New System.Drawing.Point(3, 110)
        Me.GetriebeItemsScrollablePanel.Name = "GetriebeItemsScrollablePanel"
        Me.GetriebeItemsScrollablePanel.Padding = New System.Windows.Forms.Padding(0)
        '
        'GetriebeItemsScrollablePanel.PanelContainer
        '
        Me.GetriebeItemsScrollablePanel.PanelContainer.Controls.Add(Me.DoubleBufferedTableLayoutPanel1)
        Me.GetriebeItemsScrollablePanel.PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.GetriebeItemsScrollablePanel.PanelContainer.Size = New System.Drawing.Size(233, 378)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GetriebeItemsScrollablePanel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GetriebeItemsScrollablePanel, Nothing)
        Me.GetriebeItemsScrollablePanel.Size = New System.Drawing.Size(250, 378)
        Me.GetriebeItemsScrollablePanel.TabIndex = 6
        CType(Me.GetriebeItemsScrollablePanel.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'DoubleBufferedTableLayoutPanel1
        '
        Me.DoubleBufferedTableLayoutPanel1.AutoSize = True
        Me.DoubleBufferedTableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DoubleBufferedTableLayoutPanel1.ColumnCount = 1
        Me.DoubleBufferedTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.GetriebeEigenschaftenPanel, 0, 0)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.GetriebeZubehoerTableLayoutPanel, 0, 1)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.TechnischeDatenGetriebePanel, 0, 2)
        Me.DoubleBufferedTableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DoubleBufferedTableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.DoubleBufferedTableLayoutPanel1.Name = "DoubleBufferedTableLayoutPanel1"
        Me.DoubleBufferedTableLayoutPanel1.RowCount = 3
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel1.Size = New System.Drawing.Size(233, 504)
        Me.DoubleBufferedTableLayoutPanel1.TabIndex = 1
        '
        'GetriebeEigenschaftenPanel
        '
        Me.GetriebeEigenschaftenPanel.AutoSize = True
        Me.GetriebeEigenschaftenPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenPanel.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.GetriebeEigenschaftenPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenPanel.ExpandedHeight = 242
        Me.GetriebeEigenschaftenPanel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetriebeEigenschaftenPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.GetriebeEigenschaftenPanel.Location = New System.Drawing.Point(3, 3)
        Me.GetriebeEigenschaftenPanel.Name = "GetriebeEigenschaftenPanel"
        '
        'GetriebeEigenschaftenPanel.PanelContainer
        '
        Me.GetriebeEigenschaftenPanel.PanelContainer.Controls.Add(Me.DoubleBufferedTableLayoutPanel3)
        Me.GetriebeEigenschaftenPanel.PanelContainer.Name = "PanelContainer"
        Me.GetriebeEigenschaftenPanel.PanelContainer.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.GetriebeEigenschaftenPanel.Size = New System.Drawing.Size(227, 242)
        Me.GetriebeEigenschaftenPanel.TabIndex = 2
        Me.GetriebeEigenschaftenPanel.Text = "Eigenschaften"
        Me.GetriebeEigenschaftenPanel.ThemeName = Nothing
        '
        'DoubleBufferedTableLayoutPanel3
        '
        Me.DoubleBufferedTableLayoutPanel3.AutoSize = True
        Me.DoubleBufferedTableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DoubleBufferedTableLayoutPanel3.ColumnCount = 1
        Me.DoubleBufferedTableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.GetriebeEigenschaftenVerdrehspiel, 0, 0)
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.GetriebeEigenschaftenSchmierung, 0, 1)
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.GetriebeEigenschaftenOberfläche, 0, 2)
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.GetriebeEigenschaftenAusführungAbtriebswelle, 0, 3)
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.GetriebeEigenschaftenAusführungAbtriebsflansch, 0, 4)
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.GetriebeEigenschaftenAntriebssystem, 0, 5)
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.GetriebeEigenschaftenDurchmesserSpannsystem, 0, 6)
        Me.DoubleBufferedTableLayoutPanel3.Controls.Add(Me.GetriebeEigenschaftenAusführungAntrieb, 0, 7)
        Me.DoubleBufferedTableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedTableLayoutPanel3.Location = New System.Drawing.Point(1, 4)
        Me.DoubleBufferedTableLayoutPanel3.Name = "DoubleBufferedTableLayoutPanel3"
        Me.DoubleBufferedTableLayoutPanel3.RowCount = 8
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel3.Size = New System.Drawing.Size(225, 208)
        Me.DoubleBufferedTableLayoutPanel3.TabIndex = 1
        '
        'GetriebeEigenschaftenVerdrehspiel
        '
        Me.GetriebeEigenschaftenVerdrehspiel.AutoSize = True
        Me.GetriebeEigenschaftenVerdrehspiel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenVerdrehspiel.BackColor = System.Drawing.Color.White
        Me.GetriebeEigenschaftenVerdrehspiel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenVerdrehspiel.Enabled = False
        Me.GetriebeEigenschaftenVerdrehspiel.GetriebeFeld = Global.NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.Verdrehspiel
        Me.GetriebeEigenschaftenVerdrehspiel.Location = New System.Drawing.Point(3, 3)
        Me.GetriebeEigenschaftenVerdrehspiel.Name = "GetriebeEigenschaftenVerdrehspiel"
        Me.GetriebeEigenschaftenVerdrehspiel.Size = New System.Drawing.Size(219, 20)
        Me.GetriebeEigenschaftenVerdrehspiel.TabIndex = 0
        Me.GetriebeEigenschaftenVerdrehspiel.Text = "Verdrehspiel"
        '
        'GetriebeEigenschaftenSchmierung
        '
        Me.GetriebeEigenschaftenSchmierung.AutoSize = True
        Me.GetriebeEigenschaftenSchmierung.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenSchmierung.BackColor = System.Drawing.Color.White
        Me.GetriebeEigenschaftenSchmierung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenSchmierung.Enabled = False
        Me.GetriebeEigenschaftenSchmierung.GetriebeFeld = Global.NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.Schmierung
        Me.GetriebeEigenschaftenSchmierung.Location = New System.Drawing.Point(3, 29)
        Me.GetriebeEigenschaftenSchmierung.Name = "GetriebeEigenschaftenSchmierung"
        Me.GetriebeEigenschaftenSchmierung.Size = New System.Drawing.Size(219, 20)
        Me.GetriebeEigenschaftenSchmierung.TabIndex = 1
        Me.GetriebeEigenschaftenSchmierung.Text = "Schmierung"
        '
        'GetriebeEigenschaftenOberfläche
        '
        Me.GetriebeEigenschaftenOberfläche.AutoSize = True
        Me.GetriebeEigenschaftenOberfläche.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenOberfläche.BackColor = System.Drawing.Color.White
        Me.GetriebeEigenschaftenOberfläche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenOberfläche.Enabled = False
        Me.GetriebeEigenschaftenOberfläche.GetriebeFeld = Global.NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.Oberfläche
        Me.GetriebeEigenschaftenOberfläche.Location = New System.Drawing.Point(3, 55)
        Me.GetriebeEigenschaftenOberfläche.Name = "GetriebeEigenschaftenOberfläche"
        Me.GetriebeEigenschaftenOberfläche.Size = New System.Drawing.Size(219, 20)
        Me.GetriebeEigenschaftenOberfläche.TabIndex = 2
        Me.GetriebeEigenschaftenOberfläche.Text = "Oberfläche"
        '
        'GetriebeEigenschaftenAusführungAbtriebswelle
        '
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.AutoSize = True
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.BackColor = System.Drawing.Color.White
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.Enabled = False
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.GetriebeFeld = Global.NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.AusführungAbtriebswelle
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.Location = New System.Drawing.Point(3, 81)
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.Name = "GetriebeEigenschaftenAusführungAbtriebswelle"
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.Size = New System.Drawing.Size(219, 20)
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.TabIndex = 3
        Me.GetriebeEigenschaftenAusführungAbtriebswelle.Text = "Ausführung Abtriebswelle"
        '
        'GetriebeEigenschaftenAusführungAbtriebsflansch
        '
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.AutoSize = True
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.BackColor = System.Drawing.Color.White
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.Enabled = False
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.GetriebeFeld = Global.NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.AusführungAbtriebsflansch
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.Location = New System.Drawing.Point(3, 107)
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.Name = "GetriebeEigenschaftenAusführungAbtriebsflansch"
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.Size = New System.Drawing.Size(219, 20)
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.TabIndex = 4
        Me.GetriebeEigenschaftenAusführungAbtriebsflansch.Text = "Ausführung Abtriebsflansch"
        '
        'GetriebeEigenschaftenAntriebssystem
        '
        Me.GetriebeEigenschaftenAntriebssystem.AutoSize = True
        Me.GetriebeEigenschaftenAntriebssystem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenAntriebssystem.BackColor = System.Drawing.Color.White
        Me.GetriebeEigenschaftenAntriebssystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenAntriebssystem.Enabled = False
        Me.GetriebeEigenschaftenAntriebssystem.GetriebeFeld = Global.NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.Antriebssystem
        Me.GetriebeEigenschaftenAntriebssystem.Location = New System.Drawing.Point(3, 133)
        Me.GetriebeEigenschaftenAntriebssystem.Name = "GetriebeEigenschaftenAntriebssystem"
        Me.GetriebeEigenschaftenAntriebssystem.Size = New System.Drawing.Size(219, 20)
        Me.GetriebeEigenschaftenAntriebssystem.TabIndex = 5
        Me.GetriebeEigenschaftenAntriebssystem.Text = "Antriebssystem"
        '
        'GetriebeEigenschaftenDurchmesserSpannsystem
        '
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.AutoSize = True
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.BackColor = System.Drawing.Color.White
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.Enabled = False
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.GetriebeFeld = Global.NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.DurchmesserSpannsystem
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.Location = New System.Drawing.Point(3, 159)
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.Name = "GetriebeEigenschaftenDurchmesserSpannsystem"
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.Size = New System.Drawing.Size(219, 20)
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.TabIndex = 6
        Me.GetriebeEigenschaftenDurchmesserSpannsystem.Text = "Durchmesser Spannsystem"
        '
        'GetriebeEigenschaftenAusführungAntrieb
        '
        Me.GetriebeEigenschaftenAusführungAntrieb.AutoSize = True
        Me.GetriebeEigenschaftenAusführungAntrieb.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeEigenschaftenAusführungAntrieb.BackColor = System.Drawing.Color.White
        Me.GetriebeEigenschaftenAusführungAntrieb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeEigenschaftenAusführungAntrieb.Enabled = False
        Me.GetriebeEigenschaftenAusführungAntrieb.GetriebeFeld = Global.NORROVIO.Lib.Filter.Auswahl.GetriebeFeld.AusführungAntrieb
        Me.GetriebeEigenschaftenAusführungAntrieb.Location = New System.Drawing.Point(3, 185)
        Me.GetriebeEigenschaftenAusführungAntrieb.Name = "GetriebeEigenschaftenAusführungAntrieb"
        Me.GetriebeEigenschaftenAusführungAntrieb.Size = New System.Drawing.Size(219, 20)
        Me.GetriebeEigenschaftenAusführungAntrieb.TabIndex = 7
        Me.GetriebeEigenschaftenAusführungAntrieb.Text = "Ausführung Antrieb"
        '
        'GetriebeZubehoerTableLayoutPanel
        '
        Me.GetriebeZubehoerTableLayoutPanel.AutoSize = True
        Me.GetriebeZubehoerTableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GetriebeZubehoerTableLayoutPanel.ColumnCount = 1
        Me.GetriebeZubehoerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.GetriebeZubehoerTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetriebeZubehoerTableLayoutPanel.Location = New System.Drawing.Point(0, 248)
        Me.GetriebeZubehoerTableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.GetriebeZubehoerTableLayoutPanel.Name = "GetriebeZubehoerTableLayoutPanel"
        Me.GetriebeZubehoerTableLayoutPanel.RowCount = 1
        Me.GetriebeZubehoerTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GetriebeZubehoerTableLayoutPanel.Size = New System.Drawing.Size(233, 1)
        Me.GetriebeZubehoerTableLayoutPanel.TabIndex = 3
        '
        'TechnischeDatenGetriebePanel
        '
        Me.TechnischeDatenGetriebePanel.AutoSize = True
        Me.TechnischeDatenGetriebePanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenGetriebePanel.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.TechnischeDatenGetriebePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenGetriebePanel.ExpandedHeight = 250
        Me.TechnischeDatenGetriebePanel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TechnischeDatenGetriebePanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TechnischeDatenGetriebePanel.Location = New System.Drawing.Point(3, 251)
        Me.TechnischeDatenGetriebePanel.Name = "TechnischeDatenGetriebePanel"
        '
        'TechnischeDatenGetriebePanel.PanelContainer
        '
        Me.TechnischeDatenGetriebePanel.PanelContainer.Controls.Add(Me.DoubleBufferedTableLayoutPanel2)
        Me.TechnischeDatenGetriebePanel.PanelContainer.Name = "PanelContainer"
        Me.TechnischeDatenGetriebePanel.PanelContainer.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TechnischeDatenGetriebePanel.Size = New System.Drawing.Size(227, 250)
        Me.TechnischeDatenGetriebePanel.TabIndex = 1
        Me.TechnischeDatenGetriebePanel.Text = "Technische Daten"
        Me.TechnischeDatenGetriebePanel.ThemeName = Nothing
        '
        'DoubleBufferedTableLayoutPanel2
        '
        Me.DoubleBufferedTableLayoutPanel2.AutoSize = True
        Me.DoubleBufferedTableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DoubleBufferedTableLayoutPanel2.ColumnCount = 1
        Me.DoubleBufferedTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.TechnischeDatenGetriebe_J1, 0, 6)
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.TechnischeDatenGetriebe_P, 0, 7)
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.TechnischeDatenGetriebe_n1D, 0, 3)
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.TechnischeDatenGetriebe_n1max, 0, 4)
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.TechnischerDatenGetriebe_Verdrehspiel, 0, 5)
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.TechnischeDatenGetriebe_T2Z, 0, 0)
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.TechnischeDatenGetriebe_T2D, 0, 2)
        Me.DoubleBufferedTableLayoutPanel2.Controls.Add(Me.TechnischeDatenGetriebe_T2max, 0, 1)
        Me.DoubleBufferedTableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedTableLayoutPanel2.Location = New System.Drawing.Point(1, 4)
        Me.DoubleBufferedTableLayoutPanel2.Name = "DoubleBufferedTableLayoutPanel2"
        Me.DoubleBufferedTableLayoutPanel2.RowCount = 8
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.DoubleBufferedTableLayoutPanel2.Size = New System.Drawing.Size(225, 216)
        Me.DoubleBufferedTableLayoutPanel2.TabIndex = 0
        '
        'TechnischeDatenGetriebe_J1
        '
        Me.TechnischeDatenGetriebe_J1.AutoSize = True
        Me.TechnischeDatenGetriebe_J1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenGetriebe_J1.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenGetriebe_J1.Bezeichnung = "J<sub>1</sub>"
        Me.TechnischeDatenGetriebe_J1.BorderHighlighted = False
        Me.TechnischeDatenGetriebe_J1.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenGetriebe_J1.DefaultEinheitenID = Nothing
        Me.TechnischeDatenGetriebe_J1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenGetriebe_J1.EinheitenDropDownEnabled = True
        Me.TechnischeDatenGetriebe_J1.EinheitenID = 0
        Me.TechnischeDatenGetriebe_J1.EnableLayoutWhitespace = False
        Me.TechnischeDatenGetriebe_J1.LabelWidth = 40
        Me.TechnischeDatenGetriebe_J1.Location = New System.Drawing.Point(3, 165)
        Me.TechnischeDatenGetriebe_J1.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.TechnischeDatenGetriebe_J1.Maximum = Nothing
        Me.TechnischeDatenGetriebe_J1.Minimum = Nothing
        Me.TechnischeDatenGetriebe_J1.Name = "TechnischeDatenGetriebe_J1"
        Me.TechnischeDatenGetriebe_J1.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenGetriebe_J1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenGetriebe_J1, "NORROVIO_Druck_Massentraegheit")
        Me.TechnischeDatenGetriebe_J1.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenGetriebe_J1.TabIndex = 4
        '
        'TechnischeDatenGetriebe_P
        '
        Me.TechnischeDatenGetriebe_P.AutoSize = True
        Me.TechnischeDatenGetriebe_P.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenGetriebe_P.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenGetriebe_P.Bezeichnung = "p"
        Me.TechnischeDatenGetriebe_P.BorderHighlighted = False
        Me.TechnischeDatenGetriebe_P.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenGetriebe_P.DefaultEinheitenID = Nothing
        Me.TechnischeDatenGetriebe_P.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenGetriebe_P.EinheitenDropDownAnzeigen = False
        Me.TechnischeDatenGetriebe_P.EinheitenDropDownEnabled = True
        Me.TechnischeDatenGetriebe_P.EinheitenID = 0
        Me.TechnischeDatenGetriebe_P.EnableLayoutWhitespace = False
        Me.TechnischeDatenGetriebe_P.LabelWidth = 40
        Me.TechnischeDatenGetriebe_P.Location = New System.Drawing.Point(3, 192)
        Me.TechnischeDatenGetriebe_P.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Anzahl
        Me.TechnischeDatenGetriebe_P.Maximum = Nothing
        Me.TechnischeDatenGetriebe_P.Minimum = Nothing
        Me.TechnischeDatenGetriebe_P.Name = "TechnischeDatenGetriebe_P"
        Me.TechnischeDatenGetriebe_P.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenGetriebe_P, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenGetriebe_P, "norrovio_lblAnzStufen")
        Me.TechnischeDatenGetriebe_P.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenGetriebe_P.TabIndex = 5
        '
        'TechnischeDatenGetriebe_n1D
        '
        Me.TechnischeDatenGetriebe_n1D.AutoSize = True
        Me.TechnischeDatenGetriebe_n1D.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenGetriebe_n1D.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenGetriebe_n1D.Bezeichnung = "n<sub>1D</sub>"
        Me.TechnischeDatenGetriebe_n1D.BorderHighlighted = False
        Me.TechnischeDatenGetriebe_n1D.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenGetriebe_n1D.DefaultEinheitenID = Nothing
        Me.TechnischeDatenGetriebe_n1D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenGetriebe_n1D.EinheitenDropDownEnabled = True
        Me.TechnischeDatenGetriebe_n1D.EinheitenID = 0
        Me.TechnischeDatenGetriebe_n1D.EnableLayoutWhitespace = False
        Me.TechnischeDatenGetriebe_n1D.LabelWidth = 40
        Me.TechnischeDatenGetriebe_n1D.Location = New System.Drawing.Point(3, 84)
        Me.TechnischeDatenGetriebe_n1D.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.TechnischeDatenGetriebe_n1D.Maximum = Nothing
        Me.TechnischeDatenGetriebe_n1D.Minimum = Nothing
        Me.TechnischeDatenGetriebe_n1D.Name = "TechnischeDatenGetriebe_n1D"
        Me.TechnischeDatenGetriebe_n1D.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenGetriebe_n1D, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenGetriebe_n1D, "NORROVIO_Getriebe_n1D")
        Me.TechnischeDatenGetriebe_n1D.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenGetriebe_n1D.TabIndex = 2
        '
        'TechnischeDatenGetriebe_n1max
        '
        Me.TechnischeDatenGetriebe_n1max.AutoSize = True
        Me.TechnischeDatenGetriebe_n1max.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenGetriebe_n1max.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenGetriebe_n1max.Bezeichnung = "n<sub>1max</sub>"
        Me.TechnischeDatenGetriebe_n1max.BorderHighlighted = False
        Me.TechnischeDatenGetriebe_n1max.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenGetriebe_n1max.DefaultEinheitenID = Nothing
        Me.TechnischeDatenGetriebe_n1max.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenGetriebe_n1max.EinheitenDropDownEnabled = True
        Me.TechnischeDatenGetriebe_n1max.EinheitenID = 0
        Me.TechnischeDatenGetriebe_n1max.EnableLayoutWhitespace = False
        Me.TechnischeDatenGetriebe_n1max.LabelWidth = 40
        Me.TechnischeDatenGetriebe_n1max.Location = New System.Drawing.Point(3, 111)
        Me.TechnischeDatenGetriebe_n1max.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.TechnischeDatenGetriebe_n1max.Maximum = Nothing
        Me.TechnischeDatenGetriebe_n1max.Minimum = Nothing
        Me.TechnischeDatenGetriebe_n1max.Name = "TechnischeDatenGetriebe_n1max"
        Me.TechnischeDatenGetriebe_n1max.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenGetriebe_n1max, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenGetriebe_n1max, "NORROVIO_MaxMechanischeAntriebsdrehzahl")
        Me.TechnischeDatenGetriebe_n1max.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenGetriebe_n1max.TabIndex = 3
        '
        'TechnischerDatenGetriebe_Verdrehspiel
        '
        Me.TechnischerDatenGetriebe_Verdrehspiel.AutoSize = True
        Me.TechnischerDatenGetriebe_Verdrehspiel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischerDatenGetriebe_Verdrehspiel.BackColor = System.Drawing.Color.White
        Me.TechnischerDatenGetriebe_Verdrehspiel.Bezeichnung = "φ"
        Me.TechnischerDatenGetriebe_Verdrehspiel.BorderHighlighted = False
        Me.TechnischerDatenGetriebe_Verdrehspiel.BorderHighlightedTooltip = Nothing
        Me.TechnischerDatenGetriebe_Verdrehspiel.DefaultEinheitenID = Nothing
        Me.TechnischerDatenGetriebe_Verdrehspiel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischerDatenGetriebe_Verdrehspiel.EinheitenDropDownEnabled = True
        Me.TechnischerDatenGetriebe_Verdrehspiel.EinheitenID = 0
        Me.TechnischerDatenGetriebe_Verdrehspiel.EnableLayoutWhitespace = False
        Me.TechnischerDatenGetriebe_Verdrehspiel.LabelWidth = 40
        Me.TechnischerDatenGetriebe_Verdrehspiel.Location = New System.Drawing.Point(3, 138)
        Me.TechnischerDatenGetriebe_Verdrehspiel.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.TechnischerDatenGetriebe_Verdrehspiel.Maximum = Nothing
        Me.TechnischerDatenGetriebe_Verdrehspiel.Minimum = Nothing
        Me.TechnischerDatenGetriebe_Verdrehspiel.Name = "TechnischerDatenGetriebe_Verdrehspiel"
        Me.TechnischerDatenGetriebe_Verdrehspiel.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischerDatenGetriebe_Verdrehspiel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischerDatenGetriebe_Verdrehspiel, "Maß_Verdrehspiel")
        Me.TechnischerDatenGetriebe_Verdrehspiel.Size = New System.Drawing.Size(219, 21)
        Me.TechnischerDatenGetriebe_Verdrehspiel.TabIndex = 8
        '
        'TechnischeDatenGetriebe_T2Z
        '
        Me.TechnischeDatenGetriebe_T2Z.AutoSize = True
        Me.TechnischeDatenGetriebe_T2Z.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenGetriebe_T2Z.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenGetriebe_T2Z.Bezeichnung = "T<sub>2Z</sub>"
        Me.TechnischeDatenGetriebe_T2Z.BorderHighlighted = False
        Me.TechnischeDatenGetriebe_T2Z.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenGetriebe_T2Z.DefaultEinheitenID = Nothing
        Me.TechnischeDatenGetriebe_T2Z.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenGetriebe_T2Z.EinheitenDropDownEnabled = True
        Me.TechnischeDatenGetriebe_T2Z.EinheitenID = 0
        Me.TechnischeDatenGetriebe_T2Z.EnableLayoutWhitespace = False
        Me.TechnischeDatenGetriebe_T2Z.LabelWidth = 40
        Me.TechnischeDatenGetriebe_T2Z.Location = New System.Drawing.Point(3, 3)
        Me.TechnischeDatenGetriebe_T2Z.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.TechnischeDatenGetriebe_T2Z.Maximum = Nothing
        Me.TechnischeDatenGetriebe_T2Z.Minimum = Nothing
        Me.TechnischeDatenGetriebe_T2Z.Name = "TechnischeDatenGetriebe_T2Z"
        Me.TechnischeDatenGetriebe_T2Z.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenGetriebe_T2Z, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenGetriebe_T2Z, "NORROVIO_Getriebe_T2Z")
        Me.TechnischeDatenGetriebe_T2Z.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenGetriebe_T2Z.TabIndex = 7
        '
        'TechnischeDatenGetriebe_T2D
        '
        Me.TechnischeDatenGetriebe_T2D.AutoSize = True
        Me.TechnischeDatenGetriebe_T2D.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenGetriebe_T2D.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenGetriebe_T2D.Bezeichnung = "T<sub>2D</sub>"
        Me.TechnischeDatenGetriebe_T2D.BorderHighlighted = False
        Me.TechnischeDatenGetriebe_T2D.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenGetriebe_T2D.DefaultEinheitenID = Nothing
        Me.TechnischeDatenGetriebe_T2D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenGetriebe_T2D.EinheitenDropDownEnabled = True
        Me.TechnischeDatenGetriebe_T2D.EinheitenID = 0
        Me.TechnischeDatenGetriebe_T2D.EnableLayoutWhitespace = False
        Me.TechnischeDatenGetriebe_T2D.LabelWidth = 40
        Me.TechnischeDatenGetriebe_T2D.Location = New System.Drawing.Point(3, 57)
        Me.TechnischeDatenGetriebe_T2D.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.TechnischeDatenGetriebe_T2D.Maximum = Nothing
        Me.TechnischeDatenGetriebe_T2D.Minimum = Nothing
        Me.TechnischeDatenGetriebe_T2D.Name = "TechnischeDatenGetriebe_T2D"
        Me.TechnischeDatenGetriebe_T2D.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenGetriebe_T2D, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenGetriebe_T2D, "NORROVIO_Getriebe_T2D")
        Me.TechnischeDatenGetriebe_T2D.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenGetriebe_T2D.TabIndex = 6
        '
        'TechnischeDatenGetriebe_T2max
        '
        Me.TechnischeDatenGetriebe_T2max.AutoSize = True
        Me.TechnischeDatenGetriebe_T2max.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TechnischeDatenGetriebe_T2max.BackColor = System.Drawing.Color.White
        Me.TechnischeDatenGetriebe_T2max.Bezeichnung = "T<sub>2max</sub>"
        Me.TechnischeDatenGetriebe_T2max.BorderHighlighted = False
        Me.TechnischeDatenGetriebe_T2max.BorderHighlightedTooltip = Nothing
        Me.TechnischeDatenGetriebe_T2max.DefaultEinheitenID = Nothing
        Me.TechnischeDatenGetriebe_T2max.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TechnischeDatenGetriebe_T2max.EinheitenDropDownEnabled = True
        Me.TechnischeDatenGetriebe_T2max.EinheitenID = 0
        Me.TechnischeDatenGetriebe_T2max.EnableLayoutWhitespace = False
        Me.TechnischeDatenGetriebe_T2max.LabelWidth = 40
        Me.TechnischeDatenGetriebe_T2max.Location = New System.Drawing.Point(3, 30)
        Me.TechnischeDatenGetriebe_T2max.MassID = Global.NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.TechnischeDatenGetriebe_T2max.Maximum = Nothing
        Me.TechnischeDatenGetriebe_T2max.Minimum = Nothing
        Me.TechnischeDatenGetriebe_T2max.Name = "TechnischeDatenGetriebe_T2max"
        Me.TechnischeDatenGetriebe_T2max.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TechnischeDatenGetriebe_T2max, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TechnischeDatenGetriebe_T2max, "NORROVIO_Getriebe_T2max")
        Me.TechnischeDatenGetriebe_T2max.Size = New System.Drawing.Size(219, 21)
        Me.TechnischeDatenGetriebe_T2max.TabIndex = 1
        '
        'LastGroupBox
        '
        Me.LastGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.LastGroupBox.Controls.Add(Me.LastTableLayoutPanel)
        Me.LastGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastGroupBox.HeaderText = ""
        Me.LastGroupBox.Location = New System.Drawing.Point(535, 3)
        Me.LastGroupBox.Name = "LastGroupBox"
        Me.LastGroupBox.Padding = New System.Windows.Forms.Padding(2, 10, 2, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LastGroupBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LastGroupBox, Nothing)
        Me.LastGroupBox.Size = New System.Drawing.Size(262, 503)
        Me.LastGroupBox.TabIndex = 2
        Me.LastGroupBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'LastTableLayoutPanel
        '
        Me.LastTableLayoutPanel.ColumnCount = 3
        Me.LastTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.LastTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LastTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.LastTableLayoutPanel.Controls.Add(Me.LastLabel, 0, 0)
        Me.LastTableLayoutPanel.Controls.Add(Me.LastdefinitionToggleButtons, 1, 0)
        Me.LastTableLayoutPanel.Controls.Add(Me.LastItemsScrollablePanel, 0, 1)
        Me.LastTableLayoutPanel.Controls.Add(Me.TableLayoutPanel7, 2, 0)
        Me.LastTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastTableLayoutPanel.Location = New System.Drawing.Point(2, 10)
        Me.LastTableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LastTableLayoutPanel.Name = "LastTableLayoutPanel"
        Me.LastTableLayoutPanel.RowCount = 2
        Me.LastTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LastTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LastTableLayoutPanel.Size = New System.Drawing.Size(258, 491)
        Me.LastTableLayoutPanel.TabIndex = 0
        '
        'LastLabel
        '
        Me.LastLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LastLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.LastLabel.Location = New System.Drawing.Point(3, 3)
        Me.LastLabel.Name = "LastLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LastLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LastLabel, Nothing)
        Me.LastLabel.Size = New System.Drawing.Size(30, 19)
        Me.LastLabel.TabIndex = 2
        Me.LastLabel.Text = "Last"
        Me.LastLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'LastdefinitionToggleButtons
        '
        Me.LastdefinitionToggleButtons.AutoSize = True
        Me.LastdefinitionToggleButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LastdefinitionToggleButtons.BackColor = System.Drawing.Color.White
        Me.LastdefinitionToggleButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastdefinitionToggleButtons.Location = New System.Drawing.Point(39, 3)
        Me.LastdefinitionToggleButtons.Name = "LastdefinitionToggleButtons"
        Me.LastdefinitionToggleButtons.Size = New System.Drawing.Size(164, 20)
        Me.LastdefinitionToggleButtons.TabIndex = 3
        '
        'LastItemsScrollablePanel
        '
        Me.LastTableLayoutPanel.SetColumnSpan(Me.LastItemsScrollablePanel, 3)
        Me.LastItemsScrollablePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastItemsScrollablePanel.Location = New System.Drawing.Point(3, 29)
        Me.LastItemsScrollablePanel.Name = "LastItemsScrollablePanel"
        Me.LastItemsScrollablePanel.Padding = New System.Windows.Forms.Padding(0)
        '
        'LastItemsScrollablePanel.PanelContainer
        '
        Me.LastItemsScrollablePanel.PanelContainer.Controls.Add(Me.LastItemsTableLayoutPanel)
        Me.LastItemsScrollablePanel.PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.LastItemsScrollablePanel.PanelContainer.Size = New System.Drawing.Size(252, 459)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LastItemsScrollablePanel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LastItemsScrollablePanel, Nothing)
        Me.LastItemsScrollablePanel.Size = New System.Drawing.Size(252, 459)
        Me.LastItemsScrollablePanel.TabIndex = 4
        CType(Me.LastItemsScrollablePanel.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'LastItemsTableLayoutPanel
        '
        Me.LastItemsTableLayoutPanel.AutoSize = True
        Me.LastItemsTableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LastItemsTableLayoutPanel.ColumnCount = 1
        Me.LastItemsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LastItemsTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.LastItemsTableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.LastItemsTableLayoutPanel.Name = "LastItemsTableLayoutPanel"
        Me.LastItemsTableLayoutPanel.RowCount = 1
        Me.LastItemsTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LastItemsTableLayoutPanel.Size = New System.Drawing.Size(252, 0)
        Me.LastItemsTableLayoutPanel.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.PDFLastButton, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LastZurücksetzenButton, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(206, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(52, 26)
        Me.TableLayoutPanel7.TabIndex = 5
        '
        'PDFLastButton
        '
        Me.PDFLastButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PDFLastButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.PDFLastButton.Location = New System.Drawing.Point(3, 3)
        Me.PDFLastButton.Name = "PDFLastButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PDFLastButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PDFLastButton, "Ribbon_LastDokumentieren")
        Me.PDFLastButton.Size = New System.Drawing.Size(20, 20)
        Me.PDFLastButton.TabIndex = 8
        Me.PDFLastButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.PDFLastButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.PDFLastButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.PDFLastButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.PDFLastButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'LastZurücksetzenButton
        '
        Me.LastZurücksetzenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LastZurücksetzenButton.Image = My.Resources.Res_Regelstrecke.Lastfall_Reset
        Me.LastZurücksetzenButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LastZurücksetzenButton.Location = New System.Drawing.Point(29, 3)
        Me.LastZurücksetzenButton.Name = "LastZurücksetzenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LastZurücksetzenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LastZurücksetzenButton, "norrovio_tstcmdL_Loeschen")
        Me.LastZurücksetzenButton.Size = New System.Drawing.Size(20, 20)
        Me.LastZurücksetzenButton.TabIndex = 7
        Me.LastZurücksetzenButton.ThemeName = "ControlDefaultNORROVIO"
        CType(Me.LastZurücksetzenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Regelstrecke.Lastfall_Reset
        CType(Me.LastZurücksetzenButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.LastZurücksetzenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.LastZurücksetzenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.LastZurücksetzenButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Regelstrecke
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ControlsTableLayoutPanel)
        Me.Controls.Add(Me.HintergrundPictureBox)
        Me.Name = "Regelstrecke"
        Me.Size = New System.Drawing.Size(800, 619)
        Me.HintergrundPictureBox.ResumeLayout(False)
        CType(Me.Messuhr5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Messuhr4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerbindungselementMotorGetriebePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Messuhr3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Messuhr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerbindungselementGetriebeLastPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Messuhr1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Messuhr0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ControlsTableLayoutPanel.ResumeLayout(False)
        CType(Me.MotorGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MotorGroupBox.ResumeLayout(False)
        Me.MotorTableLayoutPanel.ResumeLayout(False)
        Me.MotorTableLayoutPanel.PerformLayout()
        CType(Me.MotorLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.MotorZurücksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PDFMotorButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorentabelleÖffnenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorFavoritRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadScrollablePanel1.PanelContainer.ResumeLayout(False)
        Me.RadScrollablePanel1.PanelContainer.PerformLayout()
        CType(Me.RadScrollablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadScrollablePanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GeometriedatenPanel.PanelContainer.ResumeLayout(False)
        Me.GeometriedatenPanel.PanelContainer.PerformLayout()
        Me.GeometriedatenPanel.ResumeLayout(False)
        Me.GeometriedatenPanel.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TechnischeDatenMotorPanel.PanelContainer.ResumeLayout(False)
        Me.TechnischeDatenMotorPanel.PanelContainer.PerformLayout()
        Me.TechnischeDatenMotorPanel.ResumeLayout(False)
        Me.TechnischeDatenMotorPanel.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.SchrittmotorRadCollapsiblePanel.PanelContainer.ResumeLayout(False)
        Me.SchrittmotorRadCollapsiblePanel.PanelContainer.PerformLayout()
        Me.SchrittmotorRadCollapsiblePanel.ResumeLayout(False)
        Me.SchrittmotorRadCollapsiblePanel.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.GetriebeGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetriebeGroupBox.ResumeLayout(False)
        Me.GetriebeTableLayoutPanel.ResumeLayout(False)
        Me.GetriebeTableLayoutPanel.PerformLayout()
        CType(Me.GetriebeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DoubleBufferedFlowLayoutPanel1.ResumeLayout(False)
        CType(Me.GetriebeZurücksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PDFGetriebeButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UmgebungsbedingungenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebetabelleÖffnenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebeFavoritRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebeGrafikRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetriebeWoehlerlinienGrafikRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetriebeItemsScrollablePanel.PanelContainer.ResumeLayout(False)
        Me.GetriebeItemsScrollablePanel.PanelContainer.PerformLayout()
        CType(Me.GetriebeItemsScrollablePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetriebeItemsScrollablePanel.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel1.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel1.PerformLayout()
        Me.GetriebeEigenschaftenPanel.PanelContainer.ResumeLayout(False)
        Me.GetriebeEigenschaftenPanel.PanelContainer.PerformLayout()
        Me.GetriebeEigenschaftenPanel.ResumeLayout(False)
        Me.GetriebeEigenschaftenPanel.PerformLayout()
        Me.DoubleBufferedTableLayoutPanel3.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel3.PerformLayout()
        Me.TechnischeDatenGetriebePanel.PanelContainer.ResumeLayout(False)
        Me.TechnischeDatenGetriebePanel.PanelContainer.PerformLayout()
        Me.TechnischeDatenGetriebePanel.ResumeLayout(False)
        Me.TechnischeDatenGetriebePanel.PerformLayout()
        Me.DoubleBufferedTableLayoutPanel2.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel2.PerformLayout()
        CType(Me.LastGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LastGroupBox.ResumeLayout(False)
        Me.LastTableLayoutPanel.ResumeLayout(False)
        Me.LastTableLayoutPanel.PerformLayout()
        CType(Me.LastLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LastItemsScrollablePanel.PanelContainer.ResumeLayout(False)
        Me.LastItemsScrollablePanel.PanelContainer.PerformLayout()
        CType(Me.LastItemsScrollablePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LastItemsScrollablePanel.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.PDFLastButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastZurücksetzenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
