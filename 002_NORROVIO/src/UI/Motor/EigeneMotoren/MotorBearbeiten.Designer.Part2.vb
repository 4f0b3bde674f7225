Imports NORROVIO.UI.Common
Namespace UI.Motor.EigeneMotoren
Partial Public Class MotorBearbeiten
    Inherits NorrovioForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        '
        'MotorauslegungNenndatenauslegungHinweis1Label
        '
        Me.MotorauslegungNenndatenauslegungHinweis1Label.Size = New System.Drawing.Size(559, 33)
        Me.MotorauslegungNenndatenauslegungHinweis1Label.TabIndex = 16
        Me.MotorauslegungNenndatenauslegungHinweis1Label.Text = "Diese ist bei der Interpretaation der Berechnungsergebnisse ungenauer, da nur die" &
    " Nennwerte wie Nenndrehmoment/-drehzahl und max. Drehmoment/Drehzahl berücksicht" &
    "igt werden."
        '
        'MotorauslegungKennlinienHinweis2Label
        '
        Me.MotorauslegungKennlinienHinweis2Label.Location = New System.Drawing.Point(17, 212)
        Me.MotorauslegungKennlinienHinweis2Label.Margin = New System.Windows.Forms.Padding(17, 0, 3, 0)
        Me.MotorauslegungKennlinienHinweis2Label.Name = "MotorauslegungKennlinienHinweis2Label"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorauslegungKennlinienHinweis2Label, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorauslegungKennlinienHinweis2Label, Nothing)
        Me.MotorauslegungKennlinienHinweis2Label.Size = New System.Drawing.Size(254, 18)
        Me.MotorauslegungKennlinienHinweis2Label.TabIndex = 17
        Me.MotorauslegungKennlinienHinweis2Label.Text = "Die Auslegung des Motors wird dadurch genauer."
        '
        'MotorauslegungKennlinienHinweis3Label
        '
        Me.MotorauslegungKennlinienHinweis3Label.Location = New System.Drawing.Point(17, 230)
        Me.MotorauslegungKennlinienHinweis3Label.Margin = New System.Windows.Forms.Padding(17, 0, 3, 0)
        Me.MotorauslegungKennlinienHinweis3Label.Name = "MotorauslegungKennlinienHinweis3Label"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorauslegungKennlinienHinweis3Label, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorauslegungKennlinienHinweis3Label, Nothing)
        Me.MotorauslegungKennlinienHinweis3Label.Size = New System.Drawing.Size(350, 18)
        Me.MotorauslegungKennlinienHinweis3Label.TabIndex = 18
        Me.MotorauslegungKennlinienHinweis3Label.Text = "Da mehr Daten berücksichtigt werden, ist die Erfassung aufwändiger."
        '
        'MotorauslegungNenndatenauslegungHinweis2Label
        '
        Me.MotorauslegungNenndatenauslegungHinweis2Label.Location = New System.Drawing.Point(596, 230)
        Me.MotorauslegungNenndatenauslegungHinweis2Label.Margin = New System.Windows.Forms.Padding(17, 0, 3, 0)
        Me.MotorauslegungNenndatenauslegungHinweis2Label.Name = "MotorauslegungNenndatenauslegungHinweis2Label"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorauslegungNenndatenauslegungHinweis2Label, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorauslegungNenndatenauslegungHinweis2Label, Nothing)
        Me.MotorauslegungNenndatenauslegungHinweis2Label.Size = New System.Drawing.Size(229, 18)
        Me.MotorauslegungNenndatenauslegungHinweis2Label.TabIndex = 19
        Me.MotorauslegungNenndatenauslegungHinweis2Label.Text = "Dafür müssen weniger Daten erfasst werden."
        '
        'MotorauslegungKennlinienHinweis4Label
        '
        Me.MotorauslegungKennlinienHinweis4Label.Location = New System.Drawing.Point(17, 248)
        Me.MotorauslegungKennlinienHinweis4Label.Margin = New System.Windows.Forms.Padding(17, 0, 3, 0)
        Me.MotorauslegungKennlinienHinweis4Label.Name = "MotorauslegungKennlinienHinweis4Label"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorauslegungKennlinienHinweis4Label, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorauslegungKennlinienHinweis4Label, Nothing)
        Me.MotorauslegungKennlinienHinweis4Label.Size = New System.Drawing.Size(375, 18)
        Me.MotorauslegungKennlinienHinweis4Label.TabIndex = 20
        Me.MotorauslegungKennlinienHinweis4Label.Text = "Die berücksichtigte Drehmomentkennlinie wird in etwa diese Form haben:"
        '
        'MotorauslegungNenndatenauslegungHinweis3Label
        '
        Me.MotorauslegungNenndatenauslegungHinweis3Label.Location = New System.Drawing.Point(596, 248)
        Me.MotorauslegungNenndatenauslegungHinweis3Label.Margin = New System.Windows.Forms.Padding(17, 0, 3, 0)
        Me.MotorauslegungNenndatenauslegungHinweis3Label.Name = "MotorauslegungNenndatenauslegungHinweis3Label"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MotorauslegungNenndatenauslegungHinweis3Label, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MotorauslegungNenndatenauslegungHinweis3Label, Nothing)
        Me.MotorauslegungNenndatenauslegungHinweis3Label.Size = New System.Drawing.Size(312, 18)
        Me.MotorauslegungNenndatenauslegungHinweis3Label.TabIndex = 21
        Me.MotorauslegungNenndatenauslegungHinweis3Label.Text = "Die berücksichtigte Drehmomentlinie wird diese Form haben:"
        '
        'KennlinienauslegungPictureBox
        '
        Me.KennlinienauslegungPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.KennlinienauslegungPictureBox.DefaultImage = Nothing
        Me.KennlinienauslegungPictureBox.DefaultSvgImageXml = ""
        Me.KennlinienauslegungPictureBox.DefaultText = Nothing
        Me.KennlinienauslegungPictureBox.Image = My.Resources.Res_Motor.Motoreingabe_Kennlinie_Diagramm
        Me.KennlinienauslegungPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.KennlinienauslegungPictureBox.Location = New System.Drawing.Point(3, 342)
        Me.KennlinienauslegungPictureBox.Name = "KennlinienauslegungPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KennlinienauslegungPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KennlinienauslegungPictureBox, Nothing)
        Me.KennlinienauslegungPictureBox.Size = New System.Drawing.Size(400, 200)
        Me.KennlinienauslegungPictureBox.TabIndex = 22
        Me.KennlinienauslegungPictureBox.TabStop = False
        '
        'NenndatenauslegungPictureBox
        '
        Me.NenndatenauslegungPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NenndatenauslegungPictureBox.DefaultImage = Nothing
        Me.NenndatenauslegungPictureBox.DefaultSvgImageXml = ""
        Me.NenndatenauslegungPictureBox.DefaultText = Nothing
        Me.NenndatenauslegungPictureBox.Image = My.Resources.Res_Motor.Motoreingabe_Nenndaten_Diagramm
        Me.NenndatenauslegungPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.NenndatenauslegungPictureBox.Location = New System.Drawing.Point(582, 342)
        Me.NenndatenauslegungPictureBox.Name = "NenndatenauslegungPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenauslegungPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenauslegungPictureBox, Nothing)
        Me.NenndatenauslegungPictureBox.Size = New System.Drawing.Size(400, 200)
        Me.NenndatenauslegungPictureBox.TabIndex = 23
        Me.NenndatenauslegungPictureBox.TabStop = False
        '
        'NenndatenServomotorTabPage
        '
        Me.NenndatenServomotorTabPage.Controls.Add(Me.TableLayoutPanel5)
        Me.NenndatenServomotorTabPage.Location = New System.Drawing.Point(4, 22)
        Me.NenndatenServomotorTabPage.Name = "NenndatenServomotorTabPage"
        Me.NenndatenServomotorTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.NenndatenServomotorTabPage.Size = New System.Drawing.Size(1178, 632)
        Me.NenndatenServomotorTabPage.TabIndex = 1
        Me.NenndatenServomotorTabPage.Text = "Nenndaten"
        Me.NenndatenServomotorTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.RadGroupBox2, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.RadGroupBox1, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.NenndatenServomotorStromNetzPictureBox, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(10, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1158, 619)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'RadGroupBox2
        '
        Me.RadGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox2.AutoSize = True
        Me.RadGroupBox2.BackColor = System.Drawing.Color.White
        Me.RadGroupBox2.Controls.Add(Me.TableLayoutPanel9)
        Me.RadGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox2.HeaderText = ""
        Me.RadGroupBox2.Location = New System.Drawing.Point(3, 374)
        Me.RadGroupBox2.Name = "RadGroupBox2"
        Me.RadGroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox2, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox2, Nothing)
        Me.RadGroupBox2.Size = New System.Drawing.Size(1152, 242)
        Me.RadGroupBox2.TabIndex = 9
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel9.ColumnCount = 4
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.88304!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.35089!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.88304!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.88304!))
        Me.TableLayoutPanel9.Controls.Add(Me.ElektrischeKennwerteServomotorLabel, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.OptionaleAngabenLabel, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Servomotor_P_TechnischerWert, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Servomotor_U_TechnischerWert, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Servomotor_LN_TechnischerWert, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Servomotor_LMax_TechnischerWert, 2, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Servomotor_L0_TechnischerWert, 2, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Servomotor_kT_TechnischerWert, 3, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Servomotor_tM_TechnischerWert, 3, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.SpannungstypServomotorRadDropDownList, 1, 2)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 5
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(1148, 238)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'ElektrischeKennwerteServomotorLabel
        '
        Me.ElektrischeKennwerteServomotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElektrischeKennwerteServomotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ElektrischeKennwerteServomotorLabel.Location = New System.Drawing.Point(3, 3)
        Me.ElektrischeKennwerteServomotorLabel.Name = "ElektrischeKennwerteServomotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ElektrischeKennwerteServomotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ElektrischeKennwerteServomotorLabel, Nothing)
        Me.ElektrischeKennwerteServomotorLabel.Size = New System.Drawing.Size(146, 21)
        Me.ElektrischeKennwerteServomotorLabel.TabIndex = 1
        Me.ElektrischeKennwerteServomotorLabel.Text = "Elektrische Kennwerte"
        '
        'OptionaleAngabenLabel
        '
        Me.OptionaleAngabenLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionaleAngabenLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.OptionaleAngabenLabel.Location = New System.Drawing.Point(464, 3)
        Me.OptionaleAngabenLabel.Name = "OptionaleAngabenLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.OptionaleAngabenLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.OptionaleAngabenLabel, Nothing)
        Me.OptionaleAngabenLabel.Size = New System.Drawing.Size(129, 21)
        Me.OptionaleAngabenLabel.TabIndex = 9
        Me.OptionaleAngabenLabel.Text = "Optionale Angaben"
        '
        'Servomotor_P_TechnischerWert
        '
        Me.Servomotor_P_TechnischerWert.AutoSize = True
        Me.Servomotor_P_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_P_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_P_TechnischerWert.Bezeichnung = "P"
        Me.Servomotor_P_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_P_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_P_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_P_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_P_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_P_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_P_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_P_TechnischerWert.LabelWidth = 40
        Me.Servomotor_P_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.Servomotor_P_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Leistung
        Me.Servomotor_P_TechnischerWert.Maximum = Nothing
        Me.Servomotor_P_TechnischerWert.Minimum = Nothing
        Me.Servomotor_P_TechnischerWert.Name = "Servomotor_P_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_P_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_P_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_P_TechnischerWert, "Maß_Leistung")
        Me.Servomotor_P_TechnischerWert.Size = New System.Drawing.Size(337, 21)
        Me.Servomotor_P_TechnischerWert.TabIndex = 10
        '
        'Servomotor_U_TechnischerWert
        '
        Me.Servomotor_U_TechnischerWert.AutoSize = True
        Me.Servomotor_U_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_U_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_U_TechnischerWert.Bezeichnung = "U"
        Me.Servomotor_U_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_U_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_U_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_U_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_U_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_U_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_U_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_U_TechnischerWert.LabelWidth = 40
        Me.Servomotor_U_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.Servomotor_U_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Spannung
        Me.Servomotor_U_TechnischerWert.Maximum = Nothing
        Me.Servomotor_U_TechnischerWert.Minimum = Nothing
        Me.Servomotor_U_TechnischerWert.Name = "Servomotor_U_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_U_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_U_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_U_TechnischerWert, "norrovio_Netzspannung")
        Me.Servomotor_U_TechnischerWert.Size = New System.Drawing.Size(337, 21)
        Me.Servomotor_U_TechnischerWert.TabIndex = 11
        '
        'Servomotor_LN_TechnischerWert
        '
        Me.Servomotor_LN_TechnischerWert.AutoSize = True
        Me.Servomotor_LN_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_LN_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_LN_TechnischerWert.Bezeichnung = "l<sub>N</sub>"
        Me.Servomotor_LN_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_LN_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_LN_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_LN_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_LN_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_LN_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_LN_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_LN_TechnischerWert.LabelWidth = 40
        Me.Servomotor_LN_TechnischerWert.Location = New System.Drawing.Point(464, 30)
        Me.Servomotor_LN_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.Servomotor_LN_TechnischerWert.Maximum = Nothing
        Me.Servomotor_LN_TechnischerWert.Minimum = Nothing
        Me.Servomotor_LN_TechnischerWert.Name = "Servomotor_LN_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_LN_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_LN_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_LN_TechnischerWert, "norrovio_Nennstrom")
        Me.Servomotor_LN_TechnischerWert.Size = New System.Drawing.Size(337, 21)
        Me.Servomotor_LN_TechnischerWert.TabIndex = 12
        '
        'Servomotor_LMax_TechnischerWert
        '
        Me.Servomotor_LMax_TechnischerWert.AutoSize = True
        Me.Servomotor_LMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_LMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_LMax_TechnischerWert.Bezeichnung = "l<sub>max</sub>"
        Me.Servomotor_LMax_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_LMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_LMax_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_LMax_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_LMax_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_LMax_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_LMax_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_LMax_TechnischerWert.LabelWidth = 40
        Me.Servomotor_LMax_TechnischerWert.Location = New System.Drawing.Point(464, 57)
        Me.Servomotor_LMax_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.Servomotor_LMax_TechnischerWert.Maximum = Nothing
        Me.Servomotor_LMax_TechnischerWert.Minimum = Nothing
        Me.Servomotor_LMax_TechnischerWert.Name = "Servomotor_LMax_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_LMax_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_LMax_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_LMax_TechnischerWert, "norrovio_Max_Strom")
        Me.Servomotor_LMax_TechnischerWert.Size = New System.Drawing.Size(337, 21)
        Me.Servomotor_LMax_TechnischerWert.TabIndex = 13
        '
        'Servomotor_L0_TechnischerWert
        '
        Me.Servomotor_L0_TechnischerWert.AutoSize = True
        Me.Servomotor_L0_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_L0_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_L0_TechnischerWert.Bezeichnung = "l<sub>0</sub>"
        Me.Servomotor_L0_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_L0_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_L0_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_L0_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_L0_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_L0_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_L0_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_L0_TechnischerWert.LabelWidth = 40
        Me.Servomotor_L0_TechnischerWert.Location = New System.Drawing.Point(464, 84)
        Me.Servomotor_L0_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Me.Servomotor_L0_TechnischerWert.Maximum = Nothing
        Me.Servomotor_L0_TechnischerWert.Minimum = Nothing
        Me.Servomotor_L0_TechnischerWert.Name = "Servomotor_L0_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_L0_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_L0_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_L0_TechnischerWert, "norrovio_Stillstandsstrom")
        Me.Servomotor_L0_TechnischerWert.Size = New System.Drawing.Size(337, 21)
        Me.Servomotor_L0_TechnischerWert.TabIndex = 14
        '
        'Servomotor_kT_TechnischerWert
        '
        Me.Servomotor_kT_TechnischerWert.AutoSize = True
        Me.Servomotor_kT_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_kT_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_kT_TechnischerWert.Bezeichnung = "k<sub>T</sub>"
        Me.Servomotor_kT_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_kT_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_kT_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_kT_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_kT_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_kT_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_kT_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_kT_TechnischerWert.LabelWidth = 40
        Me.Servomotor_kT_TechnischerWert.Location = New System.Drawing.Point(807, 30)
        Me.Servomotor_kT_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmomentkonstante
        Me.Servomotor_kT_TechnischerWert.Maximum = Nothing
        Me.Servomotor_kT_TechnischerWert.Minimum = Nothing
        Me.Servomotor_kT_TechnischerWert.Name = "Servomotor_kT_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_kT_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_kT_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_kT_TechnischerWert, "Maß_Drehmomentkonstante")
        Me.Servomotor_kT_TechnischerWert.Size = New System.Drawing.Size(338, 21)
        Me.Servomotor_kT_TechnischerWert.TabIndex = 15
        '
        'Servomotor_tM_TechnischerWert
        '
        Me.Servomotor_tM_TechnischerWert.AutoSize = True
        Me.Servomotor_tM_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_tM_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_tM_TechnischerWert.Bezeichnung = "t<sub>M</sub>"
        Me.Servomotor_tM_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_tM_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_tM_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_tM_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_tM_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_tM_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_tM_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_tM_TechnischerWert.LabelWidth = 40
        Me.Servomotor_tM_TechnischerWert.Location = New System.Drawing.Point(807, 57)
        Me.Servomotor_tM_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Zeit
        Me.Servomotor_tM_TechnischerWert.Maximum = Nothing
        Me.Servomotor_tM_TechnischerWert.Minimum = Nothing
        Me.Servomotor_tM_TechnischerWert.Name = "Servomotor_tM_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_tM_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_tM_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_tM_TechnischerWert, "norrovio_Zeitkonstante")
        Me.Servomotor_tM_TechnischerWert.Size = New System.Drawing.Size(338, 21)
        Me.Servomotor_tM_TechnischerWert.TabIndex = 16
        '
        'SpannungstypServomotorRadDropDownList
        '
        Me.SpannungstypServomotorRadDropDownList.DropDownAnimationEnabled = True
        Me.SpannungstypServomotorRadDropDownList.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.SpannungstypServomotorRadDropDownList.Location = New System.Drawing.Point(346, 57)
        Me.SpannungstypServomotorRadDropDownList.Name = "SpannungstypServomotorRadDropDownList"
        Me.changeMonitorExtender.SetObserve(Me.SpannungstypServomotorRadDropDownList, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SpannungstypServomotorRadDropDownList, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SpannungstypServomotorRadDropDownList, Nothing)
        Me.SpannungstypServomotorRadDropDownList.Size = New System.Drawing.Size(53, 20)
        Me.SpannungstypServomotorRadDropDownList.TabIndex = 17
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.BackColor = System.Drawing.Color.White
        Me.RadGroupBox1.Controls.Add(Me.TableLayoutPanel7)
        Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(3, 103)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox1, Nothing)
        Me.RadGroupBox1.Size = New System.Drawing.Size(1152, 165)
        Me.RadGroupBox1.TabIndex = 3
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.NenndatenServomotorNenndatenPictureBox, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 161.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1148, 161)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'NenndatenServomotorNenndatenPictureBox
        '
        Me.NenndatenServomotorNenndatenPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NenndatenServomotorNenndatenPictureBox.DefaultImage = Nothing
        Me.NenndatenServomotorNenndatenPictureBox.DefaultSvgImageXml = ""
        Me.NenndatenServomotorNenndatenPictureBox.DefaultText = Nothing
        Me.NenndatenServomotorNenndatenPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NenndatenServomotorNenndatenPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.NenndatenServomotorNenndatenPictureBox.Location = New System.Drawing.Point(577, 3)
        Me.NenndatenServomotorNenndatenPictureBox.Name = "NenndatenServomotorNenndatenPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenServomotorNenndatenPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenServomotorNenndatenPictureBox, Nothing)
        Me.NenndatenServomotorNenndatenPictureBox.Size = New System.Drawing.Size(568, 155)
        Me.NenndatenServomotorNenndatenPictureBox.TabIndex = 101
        Me.NenndatenServomotorNenndatenPictureBox.TabStop = False
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Servomotor_J_TechnischerWert, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.NenndatenServomotorLabel, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Servomotor_TNenn_TechnischerWert, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Servomotor_TMax_TechnischerWert, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Servomotor_T0_TechnischerWert, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Servomotor_nNenn_TechnischerWert, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Servomotor_nMax_TechnischerWert, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Servomotor_m_TechnischerWert, 1, 4)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 6
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(574, 161)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'Servomotor_J_TechnischerWert
        '
        Me.Servomotor_J_TechnischerWert.AutoSize = True
        Me.Servomotor_J_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_J_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_J_TechnischerWert.Bezeichnung = "J"
        Me.Servomotor_J_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_J_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_J_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_J_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_J_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_J_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_J_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_J_TechnischerWert.LabelWidth = 40
        Me.Servomotor_J_TechnischerWert.Location = New System.Drawing.Point(3, 111)
        Me.Servomotor_J_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.Servomotor_J_TechnischerWert.Maximum = Nothing
        Me.Servomotor_J_TechnischerWert.Minimum = Nothing
        Me.Servomotor_J_TechnischerWert.Name = "Servomotor_J_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_J_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_J_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_J_TechnischerWert, "norrovio_lblMassentraegheit")
        Me.Servomotor_J_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.Servomotor_J_TechnischerWert.TabIndex = 5
        '
        'NenndatenServomotorLabel
        '
        Me.NenndatenServomotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NenndatenServomotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.NenndatenServomotorLabel.Location = New System.Drawing.Point(3, 3)
        Me.NenndatenServomotorLabel.Name = "NenndatenServomotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenServomotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenServomotorLabel, Nothing)
        Me.NenndatenServomotorLabel.Size = New System.Drawing.Size(77, 21)
        Me.NenndatenServomotorLabel.TabIndex = 1
        Me.NenndatenServomotorLabel.Text = "Nenndaten"
        '
        'Servomotor_TNenn_TechnischerWert
        '
        Me.Servomotor_TNenn_TechnischerWert.AutoSize = True
        Me.Servomotor_TNenn_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_TNenn_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_TNenn_TechnischerWert.Bezeichnung = "T<sub>N</sub>"
        Me.Servomotor_TNenn_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_TNenn_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_TNenn_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_TNenn_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_TNenn_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_TNenn_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_TNenn_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_TNenn_TechnischerWert.LabelWidth = 40
        Me.Servomotor_TNenn_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.Servomotor_TNenn_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_TNenn_TechnischerWert.Maximum = Nothing
        Me.Servomotor_TNenn_TechnischerWert.Minimum = Nothing
        Me.Servomotor_TNenn_TechnischerWert.Name = "Servomotor_TNenn_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_TNenn_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_TNenn_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_TNenn_TechnischerWert, "norrovio_lblMot_TNenn")
        Me.Servomotor_TNenn_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.Servomotor_TNenn_TechnischerWert.TabIndex = 2
        '
        'Servomotor_TMax_TechnischerWert
        '
        Me.Servomotor_TMax_TechnischerWert.AutoSize = True
        Me.Servomotor_TMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_TMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_TMax_TechnischerWert.Bezeichnung = "T<sub>Max</sub>"
        Me.Servomotor_TMax_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_TMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_TMax_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_TMax_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_TMax_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_TMax_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_TMax_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_TMax_TechnischerWert.LabelWidth = 40
        Me.Servomotor_TMax_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.Servomotor_TMax_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_TMax_TechnischerWert.Maximum = Nothing
        Me.Servomotor_TMax_TechnischerWert.Minimum = Nothing
        Me.Servomotor_TMax_TechnischerWert.Name = "Servomotor_TMax_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_TMax_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_TMax_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_TMax_TechnischerWert, "NORROVIO_Getriebe_T2max")
        Me.Servomotor_TMax_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.Servomotor_TMax_TechnischerWert.TabIndex = 3
        '
        'Servomotor_T0_TechnischerWert
        '
        Me.Servomotor_T0_TechnischerWert.AutoSize = True
        Me.Servomotor_T0_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_T0_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_T0_TechnischerWert.Bezeichnung = "T<sub>0</sub>"
        Me.Servomotor_T0_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_T0_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_T0_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_T0_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_T0_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_T0_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_T0_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_T0_TechnischerWert.LabelWidth = 40
        Me.Servomotor_T0_TechnischerWert.Location = New System.Drawing.Point(3, 84)
        Me.Servomotor_T0_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.Servomotor_T0_TechnischerWert.Maximum = Nothing
        Me.Servomotor_T0_TechnischerWert.Minimum = Nothing
        Me.Servomotor_T0_TechnischerWert.Name = "Servomotor_T0_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_T0_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_T0_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_T0_TechnischerWert, "NORROVIO_Druck_Stillstandsdrehmoment")
        Me.Servomotor_T0_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.Servomotor_T0_TechnischerWert.TabIndex = 4
        '
        'Servomotor_nNenn_TechnischerWert
        '
        Me.Servomotor_nNenn_TechnischerWert.AutoSize = True
        Me.Servomotor_nNenn_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_nNenn_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_nNenn_TechnischerWert.Bezeichnung = "n<sub>N</sub>"
        Me.Servomotor_nNenn_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_nNenn_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_nNenn_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_nNenn_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_nNenn_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_nNenn_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_nNenn_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_nNenn_TechnischerWert.LabelWidth = 40
        Me.Servomotor_nNenn_TechnischerWert.Location = New System.Drawing.Point(290, 30)
        Me.Servomotor_nNenn_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_nNenn_TechnischerWert.Maximum = Nothing
        Me.Servomotor_nNenn_TechnischerWert.Minimum = Nothing
        Me.Servomotor_nNenn_TechnischerWert.Name = "Servomotor_nNenn_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_nNenn_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_nNenn_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_nNenn_TechnischerWert, "norrovio_lblNenndrehzahl")
        Me.Servomotor_nNenn_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.Servomotor_nNenn_TechnischerWert.TabIndex = 6
        '
        'Servomotor_nMax_TechnischerWert
        '
        Me.Servomotor_nMax_TechnischerWert.AutoSize = True
        Me.Servomotor_nMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_nMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_nMax_TechnischerWert.Bezeichnung = "n<sub>Max</sub>"
        Me.Servomotor_nMax_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_nMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_nMax_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_nMax_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_nMax_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_nMax_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_nMax_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_nMax_TechnischerWert.LabelWidth = 40
        Me.Servomotor_nMax_TechnischerWert.Location = New System.Drawing.Point(290, 57)
        Me.Servomotor_nMax_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.Servomotor_nMax_TechnischerWert.Maximum = Nothing
        Me.Servomotor_nMax_TechnischerWert.Minimum = Nothing
        Me.Servomotor_nMax_TechnischerWert.Name = "Servomotor_nMax_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_nMax_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_nMax_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_nMax_TechnischerWert, "NORROVIO_Druck_MaximaleDrehzahl")
        Me.Servomotor_nMax_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.Servomotor_nMax_TechnischerWert.TabIndex = 7
        '
        'Servomotor_m_TechnischerWert
        '
        Me.Servomotor_m_TechnischerWert.AutoSize = True
        Me.Servomotor_m_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Servomotor_m_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Servomotor_m_TechnischerWert.Bezeichnung = "m"
        Me.Servomotor_m_TechnischerWert.BorderHighlighted = False
        Me.Servomotor_m_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Servomotor_m_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Servomotor_m_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Servomotor_m_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Servomotor_m_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Servomotor_m_TechnischerWert.EnableLayoutWhitespace = False
        Me.Servomotor_m_TechnischerWert.LabelWidth = 40
        Me.Servomotor_m_TechnischerWert.Location = New System.Drawing.Point(290, 111)
        Me.Servomotor_m_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.Servomotor_m_TechnischerWert.Maximum = Nothing
        Me.Servomotor_m_TechnischerWert.Minimum = Nothing
        Me.Servomotor_m_TechnischerWert.Name = "Servomotor_m_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Servomotor_m_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Servomotor_m_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Servomotor_m_TechnischerWert, "Maß_Masse")
        Me.Servomotor_m_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Me.Servomotor_m_TechnischerWert.TabIndex = 8
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.NenndatenServomotorAngebenLabel, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.ServomotorLabel, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.PictureBox1, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1158, 100)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'NenndatenServomotorAngebenLabel
        '
        Me.NenndatenServomotorAngebenLabel.Location = New System.Drawing.Point(3, 54)
        Me.NenndatenServomotorAngebenLabel.Name = "NenndatenServomotorAngebenLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenServomotorAngebenLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenServomotorAngebenLabel, Nothing)
        Me.NenndatenServomotorAngebenLabel.Size = New System.Drawing.Size(215, 18)
        Me.NenndatenServomotorAngebenLabel.TabIndex = 2
        Me.NenndatenServomotorAngebenLabel.Text = "Bitte die Nenndaten des Motors angeben."
        '
        'ServomotorLabel
        '
        Me.ServomotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServomotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ServomotorLabel.Location = New System.Drawing.Point(3, 15)
        Me.ServomotorLabel.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.ServomotorLabel.Name = "ServomotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ServomotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ServomotorLabel, Nothing)
        Me.ServomotorLabel.Size = New System.Drawing.Size(82, 21)
        Me.ServomotorLabel.TabIndex = 1
        Me.ServomotorLabel.Text = "Servomotor"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox1.DefaultImage = Nothing
        Me.PictureBox1.DefaultSvgImageXml = ""
        Me.PictureBox1.DefaultText = Nothing
        Me.PictureBox1.Image = My.Resources.Res_Motor.Motoreingabe_Nenndaten_Icon
        Me.PictureBox1.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(1075, 10)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.TableLayoutPanel6.SetRowSpan(Me.PictureBox1, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox1, Nothing)
        Me.PictureBox1.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'NenndatenServomotorStromNetzPictureBox
        '
        Me.NenndatenServomotorStromNetzPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.NenndatenServomotorStromNetzPictureBox.DefaultImage = Nothing
        Me.NenndatenServomotorStromNetzPictureBox.DefaultSvgImageXml = ""
        Me.NenndatenServomotorStromNetzPictureBox.DefaultText = Nothing
        Me.NenndatenServomotorStromNetzPictureBox.Image = My.Resources.Res_Motor.Motoreingabe_Strom_Netz_Icon
        Me.NenndatenServomotorStromNetzPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom

    End Sub

End Class
End Namespace
