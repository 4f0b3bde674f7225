Namespace UI.Motor.EigeneMotoren
Partial Public Class MotorBearbeiten
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MotorBearbeiten))
        NenndatenServomotorStromNetzPictureBox.Location = New System.Drawing.Point(1075, 281)
        NenndatenServomotorStromNetzPictureBox.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        NenndatenServomotorStromNetzPictureBox.Name = "NenndatenServomotorStromNetzPictureBox"
        ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenServomotorStromNetzPictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenServomotorStromNetzPictureBox, Nothing)
        NenndatenServomotorStromNetzPictureBox.Size = New System.Drawing.Size(80, 80)
        NenndatenServomotorStromNetzPictureBox.TabIndex = 8
        NenndatenServomotorStromNetzPictureBox.TabStop = False
        NenndatenSchrittmotorTabPage.Controls.Add(Me.TableLayoutPanel10)
        NenndatenSchrittmotorTabPage.Location = New System.Drawing.Point(4, 22)
        NenndatenSchrittmotorTabPage.Name = "NenndatenSchrittmotorTabPage"
        NenndatenSchrittmotorTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        NenndatenSchrittmotorTabPage.Size = New System.Drawing.Size(1178, 632)
        NenndatenSchrittmotorTabPage.TabIndex = 2
        NenndatenSchrittmotorTabPage.Text = "Nenndaten"
        NenndatenSchrittmotorTabPage.UseVisualStyleBackColor = True
        TableLayoutPanel10.ColumnCount = 1
        TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel10.Controls.Add(NenndatenSchrittmotorStromNetzPictureBox, 0, 3)
        TableLayoutPanel10.Controls.Add(Me.RadGroupBox4, 0, 3)
        TableLayoutPanel10.Controls.Add(Me.RadGroupBox3, 0, 1)
        TableLayoutPanel10.Controls.Add(TableLayoutPanel11, 0, 0)
        TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel10.Location = New System.Drawing.Point(10, 3)
        TableLayoutPanel10.Name = "TableLayoutPanel10"
        TableLayoutPanel10.RowCount = 4
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.[Absolute], 20.0!))
        TableLayoutPanel10.Size = New System.Drawing.Size(1158, 619)
        TableLayoutPanel10.TabIndex = 0
        NenndatenSchrittmotorStromNetzPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        NenndatenSchrittmotorStromNetzPictureBox.DefaultImage = Nothing
        NenndatenSchrittmotorStromNetzPictureBox.DefaultSvgImageXml = ""
        NenndatenSchrittmotorStromNetzPictureBox.DefaultText = Nothing
        NenndatenSchrittmotorStromNetzPictureBox.Image = My.Resources.Res_Motor.Motoreingabe_Strom_Netz_Icon
        NenndatenSchrittmotorStromNetzPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Stretch
        NenndatenSchrittmotorStromNetzPictureBox.Location = New System.Drawing.Point(1075, 281)
        NenndatenSchrittmotorStromNetzPictureBox.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        NenndatenSchrittmotorStromNetzPictureBox.Name = "NenndatenSchrittmotorStromNetzPictureBox"
        ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenSchrittmotorStromNetzPictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenSchrittmotorStromNetzPictureBox, Nothing)
        NenndatenSchrittmotorStromNetzPictureBox.Size = New System.Drawing.Size(80, 80)
        NenndatenSchrittmotorStromNetzPictureBox.TabIndex = 8
        NenndatenSchrittmotorStromNetzPictureBox.TabStop = False
        RadGroupBox4.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        RadGroupBox4.BackColor = System.Drawing.Color.White
        RadGroupBox4.Controls.Add(TableLayoutPanel14)
        RadGroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        RadGroupBox4.HeaderText = ""
        RadGroupBox4.Location = New System.Drawing.Point(3, 374)
        RadGroupBox4.Name = "RadGroupBox4"
        RadGroupBox4.Padding = New System.Windows.Forms.Padding(2)
        ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox4, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox4, Nothing)
        RadGroupBox4.Size = New System.Drawing.Size(1152, 242)
        RadGroupBox4.TabIndex = 9
        TableLayoutPanel14.ColumnCount = 4
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.30302!))
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.30304!))
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.30302!))
        TableLayoutPanel14.Controls.Add(ElektrischeKennwerteSchrittmotorLabel, 0, 0)
        TableLayoutPanel14.Controls.Add(Me.Schrittmotor_P_TechnischerWert, 0, 1)
        TableLayoutPanel14.Controls.Add(Me.Schrittmotor_U_TechnischerWert, 0, 2)
        TableLayoutPanel14.Controls.Add(Me.Schrittmotor_LN_TechnischerWert, 2, 1)
        TableLayoutPanel14.Controls.Add(SpannungstypSchrittmotorRadDropDownList, 1, 2)
        TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel14.Location = New System.Drawing.Point(2, 2)
        TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel14.Name = "TableLayoutPanel14"
        TableLayoutPanel14.RowCount = 5
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel14.Size = New System.Drawing.Size(1148, 238)
        TableLayoutPanel14.TabIndex = 0
        ElektrischeKennwerteSchrittmotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ElektrischeKennwerteSchrittmotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        ElektrischeKennwerteSchrittmotorLabel.Location = New System.Drawing.Point(3, 3)
        ElektrischeKennwerteSchrittmotorLabel.Name = "ElektrischeKennwerteSchrittmotorLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.ElektrischeKennwerteSchrittmotorLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.ElektrischeKennwerteSchrittmotorLabel, Nothing)
        ElektrischeKennwerteSchrittmotorLabel.Size = New System.Drawing.Size(146, 21)
        ElektrischeKennwerteSchrittmotorLabel.TabIndex = 1
        ElektrischeKennwerteSchrittmotorLabel.Text = "Elektrische Kennwerte"
        Schrittmotor_P_TechnischerWert.AutoSize = True
        Schrittmotor_P_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Schrittmotor_P_TechnischerWert.BackColor = System.Drawing.Color.White
        Schrittmotor_P_TechnischerWert.Bezeichnung = "P"
        Schrittmotor_P_TechnischerWert.BorderHighlighted = False
        Schrittmotor_P_TechnischerWert.BorderHighlightedTooltip = Nothing
        Schrittmotor_P_TechnischerWert.DefaultEinheitenID = Nothing
        Schrittmotor_P_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Schrittmotor_P_TechnischerWert.EinheitenDropDownEnabled = True
        Schrittmotor_P_TechnischerWert.EinheitenID = New Integer?(0)
        Schrittmotor_P_TechnischerWert.EnableLayoutWhitespace = False
        Schrittmotor_P_TechnischerWert.LabelWidth = 40
        Schrittmotor_P_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Schrittmotor_P_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Leistung
        Schrittmotor_P_TechnischerWert.Maximum = Nothing
        Schrittmotor_P_TechnischerWert.Minimum = Nothing
        Schrittmotor_P_TechnischerWert.Name = "Schrittmotor_P_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Schrittmotor_P_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_P_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_P_TechnischerWert, "Maß_Leistung")
        Schrittmotor_P_TechnischerWert.Size = New System.Drawing.Size(341, 21)
        Schrittmotor_P_TechnischerWert.TabIndex = 12
        Schrittmotor_U_TechnischerWert.AutoSize = True
        Schrittmotor_U_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Schrittmotor_U_TechnischerWert.BackColor = System.Drawing.Color.White
        Schrittmotor_U_TechnischerWert.Bezeichnung = "U"
        Schrittmotor_U_TechnischerWert.BorderHighlighted = False
        Schrittmotor_U_TechnischerWert.BorderHighlightedTooltip = Nothing
        Schrittmotor_U_TechnischerWert.DefaultEinheitenID = Nothing
        Schrittmotor_U_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Schrittmotor_U_TechnischerWert.EinheitenDropDownEnabled = True
        Schrittmotor_U_TechnischerWert.EinheitenID = New Integer?(0)
        Schrittmotor_U_TechnischerWert.EnableLayoutWhitespace = False
        Schrittmotor_U_TechnischerWert.LabelWidth = 40
        Schrittmotor_U_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Schrittmotor_U_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Spannung
        Schrittmotor_U_TechnischerWert.Maximum = Nothing
        Schrittmotor_U_TechnischerWert.Minimum = Nothing
        Schrittmotor_U_TechnischerWert.Name = "Schrittmotor_U_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Schrittmotor_U_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_U_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_U_TechnischerWert, "norrovio_Netzspannung")
        Schrittmotor_U_TechnischerWert.Size = New System.Drawing.Size(341, 21)
        Schrittmotor_U_TechnischerWert.TabIndex = 13
        Schrittmotor_LN_TechnischerWert.AutoSize = True
        Schrittmotor_LN_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Schrittmotor_LN_TechnischerWert.BackColor = System.Drawing.Color.White
        Schrittmotor_LN_TechnischerWert.Bezeichnung = "l<sub>N</sub>"
        Schrittmotor_LN_TechnischerWert.BorderHighlighted = False
        Schrittmotor_LN_TechnischerWert.BorderHighlightedTooltip = Nothing
        Schrittmotor_LN_TechnischerWert.DefaultEinheitenID = Nothing
        Schrittmotor_LN_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Schrittmotor_LN_TechnischerWert.EinheitenDropDownEnabled = True
        Schrittmotor_LN_TechnischerWert.EinheitenID = New Integer?(0)
        Schrittmotor_LN_TechnischerWert.EnableLayoutWhitespace = False
        Schrittmotor_LN_TechnischerWert.LabelWidth = 40
        Schrittmotor_LN_TechnischerWert.Location = New System.Drawing.Point(454, 30)
        Schrittmotor_LN_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Strom
        Schrittmotor_LN_TechnischerWert.Maximum = Nothing
        Schrittmotor_LN_TechnischerWert.Minimum = Nothing
        Schrittmotor_LN_TechnischerWert.Name = "Schrittmotor_LN_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Schrittmotor_LN_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_LN_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_LN_TechnischerWert, "norrovio_Nennstrom")
        Schrittmotor_LN_TechnischerWert.Size = New System.Drawing.Size(341, 21)
        Schrittmotor_LN_TechnischerWert.TabIndex = 14
        SpannungstypSchrittmotorRadDropDownList.DropDownAnimationEnabled = True
        SpannungstypSchrittmotorRadDropDownList.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        SpannungstypSchrittmotorRadDropDownList.Location = New System.Drawing.Point(350, 57)
        SpannungstypSchrittmotorRadDropDownList.Name = "SpannungstypSchrittmotorRadDropDownList"
        changeMonitorExtender.SetObserve(Me.SpannungstypSchrittmotorRadDropDownList, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.SpannungstypSchrittmotorRadDropDownList, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SpannungstypSchrittmotorRadDropDownList, Nothing)
        SpannungstypSchrittmotorRadDropDownList.Size = New System.Drawing.Size(53, 20)
        SpannungstypSchrittmotorRadDropDownList.TabIndex = 18
        RadGroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        RadGroupBox3.BackColor = System.Drawing.Color.White
        RadGroupBox3.Controls.Add(TableLayoutPanel12)
        RadGroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        RadGroupBox3.HeaderText = ""
        RadGroupBox3.Location = New System.Drawing.Point(3, 103)
        RadGroupBox3.Name = "RadGroupBox3"
        RadGroupBox3.Padding = New System.Windows.Forms.Padding(2)
        ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox3, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox3, Nothing)
        RadGroupBox3.Size = New System.Drawing.Size(1152, 165)
        RadGroupBox3.TabIndex = 3
        TableLayoutPanel12.ColumnCount = 2
        TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel12.Controls.Add(NenndatenSchrittmotorNenndatenPictureBox, 1, 0)
        TableLayoutPanel12.Controls.Add(TableLayoutPanel13, 0, 0)
        TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel12.Location = New System.Drawing.Point(2, 2)
        TableLayoutPanel12.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel12.Name = "TableLayoutPanel12"
        TableLayoutPanel12.RowCount = 1
        TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel12.Size = New System.Drawing.Size(1148, 161)
        TableLayoutPanel12.TabIndex = 0
        NenndatenSchrittmotorNenndatenPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        NenndatenSchrittmotorNenndatenPictureBox.DefaultImage = Nothing
        NenndatenSchrittmotorNenndatenPictureBox.DefaultSvgImageXml = ""
        NenndatenSchrittmotorNenndatenPictureBox.DefaultText = Nothing
        NenndatenSchrittmotorNenndatenPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        NenndatenSchrittmotorNenndatenPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Stretch
        NenndatenSchrittmotorNenndatenPictureBox.Location = New System.Drawing.Point(577, 3)
        NenndatenSchrittmotorNenndatenPictureBox.Name = "NenndatenSchrittmotorNenndatenPictureBox"
        ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenSchrittmotorNenndatenPictureBox, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenSchrittmotorNenndatenPictureBox, Nothing)
        NenndatenSchrittmotorNenndatenPictureBox.Size = New System.Drawing.Size(568, 155)
        NenndatenSchrittmotorNenndatenPictureBox.TabIndex = 101
        NenndatenSchrittmotorNenndatenPictureBox.TabStop = False
        TableLayoutPanel13.ColumnCount = 2
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel13.Controls.Add(NenndatenSchrittmotorNenndatenLabel, 0, 0)
        TableLayoutPanel13.Controls.Add(Me.Schrittmotor_TMax_TechnischerWert, 0, 1)
        TableLayoutPanel13.Controls.Add(Me.Schrittmotor_T0_TechnischerWert, 0, 2)
        TableLayoutPanel13.Controls.Add(Me.Schrittmotor_J_TechnischerWert, 0, 3)
        TableLayoutPanel13.Controls.Add(Me.Schrittmotor_nMax_TechnischerWert, 1, 1)
        TableLayoutPanel13.Controls.Add(Me.Schrittmotor_m_TechnischerWert, 1, 3)
        TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel13.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel13.Name = "TableLayoutPanel13"
        TableLayoutPanel13.RowCount = 5
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.[Absolute], 20.0!))
        TableLayoutPanel13.Size = New System.Drawing.Size(574, 161)
        TableLayoutPanel13.TabIndex = 102
        NenndatenSchrittmotorNenndatenLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NenndatenSchrittmotorNenndatenLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        NenndatenSchrittmotorNenndatenLabel.Location = New System.Drawing.Point(3, 3)
        NenndatenSchrittmotorNenndatenLabel.Name = "NenndatenSchrittmotorNenndatenLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenSchrittmotorNenndatenLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenSchrittmotorNenndatenLabel, Nothing)
        NenndatenSchrittmotorNenndatenLabel.Size = New System.Drawing.Size(77, 21)
        NenndatenSchrittmotorNenndatenLabel.TabIndex = 1
        NenndatenSchrittmotorNenndatenLabel.Text = "Nenndaten"
        Schrittmotor_TMax_TechnischerWert.AutoSize = True
        Schrittmotor_TMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Schrittmotor_TMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Schrittmotor_TMax_TechnischerWert.Bezeichnung = "T<sub>Max</sub>"
        Schrittmotor_TMax_TechnischerWert.BorderHighlighted = False
        Schrittmotor_TMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Schrittmotor_TMax_TechnischerWert.DefaultEinheitenID = Nothing
        Schrittmotor_TMax_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Schrittmotor_TMax_TechnischerWert.EinheitenDropDownEnabled = True
        Schrittmotor_TMax_TechnischerWert.EinheitenID = New Integer?(0)
        Schrittmotor_TMax_TechnischerWert.EnableLayoutWhitespace = False
        Schrittmotor_TMax_TechnischerWert.LabelWidth = 40
        Schrittmotor_TMax_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Schrittmotor_TMax_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Schrittmotor_TMax_TechnischerWert.Maximum = Nothing
        Schrittmotor_TMax_TechnischerWert.Minimum = Nothing
        Schrittmotor_TMax_TechnischerWert.Name = "Schrittmotor_TMax_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Schrittmotor_TMax_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_TMax_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_TMax_TechnischerWert, "NORROVIO_Getriebe_T2max")
        Schrittmotor_TMax_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Schrittmotor_TMax_TechnischerWert.TabIndex = 9
        Schrittmotor_T0_TechnischerWert.AutoSize = True
        Schrittmotor_T0_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Schrittmotor_T0_TechnischerWert.BackColor = System.Drawing.Color.White
        Schrittmotor_T0_TechnischerWert.Bezeichnung = "T<sub>0</sub>"
        Schrittmotor_T0_TechnischerWert.BorderHighlighted = False
        Schrittmotor_T0_TechnischerWert.BorderHighlightedTooltip = Nothing
        Schrittmotor_T0_TechnischerWert.DefaultEinheitenID = Nothing
        Schrittmotor_T0_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Schrittmotor_T0_TechnischerWert.EinheitenDropDownEnabled = True
        Schrittmotor_T0_TechnischerWert.EinheitenID = New Integer?(0)
        Schrittmotor_T0_TechnischerWert.EnableLayoutWhitespace = False
        Schrittmotor_T0_TechnischerWert.LabelWidth = 40
        Schrittmotor_T0_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Schrittmotor_T0_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Schrittmotor_T0_TechnischerWert.Maximum = Nothing
        Schrittmotor_T0_TechnischerWert.Minimum = Nothing
        Schrittmotor_T0_TechnischerWert.Name = "Schrittmotor_T0_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Schrittmotor_T0_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_T0_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_T0_TechnischerWert, "norrovio_lblHaltemoment")
        Schrittmotor_T0_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Schrittmotor_T0_TechnischerWert.TabIndex = 10
        Schrittmotor_J_TechnischerWert.AutoSize = True
        Schrittmotor_J_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Schrittmotor_J_TechnischerWert.BackColor = System.Drawing.Color.White
        Schrittmotor_J_TechnischerWert.Bezeichnung = "J"
        Schrittmotor_J_TechnischerWert.BorderHighlighted = False
        Schrittmotor_J_TechnischerWert.BorderHighlightedTooltip = Nothing
        Schrittmotor_J_TechnischerWert.DefaultEinheitenID = Nothing
        Schrittmotor_J_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Schrittmotor_J_TechnischerWert.EinheitenDropDownEnabled = True
        Schrittmotor_J_TechnischerWert.EinheitenID = New Integer?(0)
        Schrittmotor_J_TechnischerWert.EnableLayoutWhitespace = False
        Schrittmotor_J_TechnischerWert.LabelWidth = 40
        Schrittmotor_J_TechnischerWert.Location = New System.Drawing.Point(3, 84)
        Schrittmotor_J_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Schrittmotor_J_TechnischerWert.Maximum = Nothing
        Schrittmotor_J_TechnischerWert.Minimum = Nothing
        Schrittmotor_J_TechnischerWert.Name = "Schrittmotor_J_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Schrittmotor_J_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_J_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_J_TechnischerWert, "norrovio_lblMassentraegheit")
        Schrittmotor_J_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Schrittmotor_J_TechnischerWert.TabIndex = 11
        Schrittmotor_nMax_TechnischerWert.AutoSize = True
        Schrittmotor_nMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Schrittmotor_nMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Schrittmotor_nMax_TechnischerWert.Bezeichnung = "n<sub>Max</sub>"
        Schrittmotor_nMax_TechnischerWert.BorderHighlighted = False
        Schrittmotor_nMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Schrittmotor_nMax_TechnischerWert.DefaultEinheitenID = Nothing
        Schrittmotor_nMax_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Schrittmotor_nMax_TechnischerWert.EinheitenDropDownEnabled = True
        Schrittmotor_nMax_TechnischerWert.EinheitenID = New Integer?(0)
        Schrittmotor_nMax_TechnischerWert.EnableLayoutWhitespace = False
        Schrittmotor_nMax_TechnischerWert.LabelWidth = 40
        Schrittmotor_nMax_TechnischerWert.Location = New System.Drawing.Point(290, 30)
        Schrittmotor_nMax_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Schrittmotor_nMax_TechnischerWert.Maximum = Nothing
        Schrittmotor_nMax_TechnischerWert.Minimum = Nothing
        Schrittmotor_nMax_TechnischerWert.Name = "Schrittmotor_nMax_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Schrittmotor_nMax_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_nMax_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_nMax_TechnischerWert, "NORROVIO_Druck_MaximaleDrehzahl")
        Schrittmotor_nMax_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Schrittmotor_nMax_TechnischerWert.TabIndex = 12
        Schrittmotor_m_TechnischerWert.AutoSize = True
        Schrittmotor_m_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Schrittmotor_m_TechnischerWert.BackColor = System.Drawing.Color.White
        Schrittmotor_m_TechnischerWert.Bezeichnung = "m"
        Schrittmotor_m_TechnischerWert.BorderHighlighted = False
        Schrittmotor_m_TechnischerWert.BorderHighlightedTooltip = Nothing
        Schrittmotor_m_TechnischerWert.DefaultEinheitenID = Nothing
        Schrittmotor_m_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Schrittmotor_m_TechnischerWert.EinheitenDropDownEnabled = True
        Schrittmotor_m_TechnischerWert.EinheitenID = New Integer?(0)
        Schrittmotor_m_TechnischerWert.EnableLayoutWhitespace = False
        Schrittmotor_m_TechnischerWert.LabelWidth = 40
        Schrittmotor_m_TechnischerWert.Location = New System.Drawing.Point(290, 84)
        Schrittmotor_m_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Schrittmotor_m_TechnischerWert.Maximum = Nothing
        Schrittmotor_m_TechnischerWert.Minimum = Nothing
        Schrittmotor_m_TechnischerWert.Name = "Schrittmotor_m_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Schrittmotor_m_TechnischerWert, True)
        ScreenTipExtender.SetScreenTipFallbackText(Me.Schrittmotor_m_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Schrittmotor_m_TechnischerWert, "Maß_Masse")
        Schrittmotor_m_TechnischerWert.Size = New System.Drawing.Size(281, 21)
        Schrittmotor_m_TechnischerWert.TabIndex = 13
        TableLayoutPanel11.ColumnCount = 2
        TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        TableLayoutPanel11.Controls.Add(NenndatenSchrittmotorAngebenLabel, 0, 1)
        TableLayoutPanel11.Controls.Add(SchrittmotorLabel, 0, 0)
        TableLayoutPanel11.Controls.Add(NorrovioPictureBox1, 1, 0)
        TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel11.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel11.Name = "TableLayoutPanel11"
        TableLayoutPanel11.RowCount = 2
        TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel11.Size = New System.Drawing.Size(1158, 100)
        TableLayoutPanel11.TabIndex = 0
        NenndatenSchrittmotorAngebenLabel.Location = New System.Drawing.Point(3, 54)
        NenndatenSchrittmotorAngebenLabel.Name = "NenndatenSchrittmotorAngebenLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.NenndatenSchrittmotorAngebenLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NenndatenSchrittmotorAngebenLabel, Nothing)
        NenndatenSchrittmotorAngebenLabel.Size = New System.Drawing.Size(215, 18)
        NenndatenSchrittmotorAngebenLabel.TabIndex = 2
        NenndatenSchrittmotorAngebenLabel.Text = "Bitte die Nenndaten des Motors angeben."
        SchrittmotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SchrittmotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        SchrittmotorLabel.Location = New System.Drawing.Point(3, 15)
        SchrittmotorLabel.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        SchrittmotorLabel.Name = "SchrittmotorLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.SchrittmotorLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.SchrittmotorLabel, Nothing)
        SchrittmotorLabel.Size = New System.Drawing.Size(88, 21)
        SchrittmotorLabel.TabIndex = 1
        SchrittmotorLabel.Text = "Schrittmotor"
        NorrovioPictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Right
        NorrovioPictureBox1.DefaultImage = Nothing
        NorrovioPictureBox1.DefaultSvgImageXml = ""
        NorrovioPictureBox1.DefaultText = Nothing
        NorrovioPictureBox1.Image = My.Resources.Res_Motor.Motoreingabe_Nenndaten_Icon
        NorrovioPictureBox1.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Stretch
        NorrovioPictureBox1.Location = New System.Drawing.Point(1075, 10)
        NorrovioPictureBox1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        NorrovioPictureBox1.Name = "NorrovioPictureBox1"
        TableLayoutPanel11.SetRowSpan(NorrovioPictureBox1, 2)
        ScreenTipExtender.SetScreenTipFallbackText(Me.NorrovioPictureBox1, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NorrovioPictureBox1, Nothing)
        NorrovioPictureBox1.Size = New System.Drawing.Size(80, 80)
        NorrovioPictureBox1.TabIndex = 7
        NorrovioPictureBox1.TabStop = False
        NennkennfeldServomotorTabPage.Controls.Add(Me.TableLayoutPanel15)
        NennkennfeldServomotorTabPage.Location = New System.Drawing.Point(4, 22)
        NennkennfeldServomotorTabPage.Name = "NennkennfeldServomotorTabPage"
        NennkennfeldServomotorTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        NennkennfeldServomotorTabPage.Size = New System.Drawing.Size(1178, 632)
        NennkennfeldServomotorTabPage.TabIndex = 3
        NennkennfeldServomotorTabPage.Text = "Nennkennfeld"
        NennkennfeldServomotorTabPage.UseVisualStyleBackColor = True
        TableLayoutPanel15.ColumnCount = 1
        TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel15.Controls.Add(Me.RadGroupBox6, 0, 1)
        TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel16, 0, 0)
        TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel15.Location = New System.Drawing.Point(10, 3)
        TableLayoutPanel15.Name = "TableLayoutPanel15"
        TableLayoutPanel15.RowCount = 2
        TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel15.Size = New System.Drawing.Size(1158, 619)
        TableLayoutPanel15.TabIndex = 0
        RadGroupBox6.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        RadGroupBox6.BackColor = System.Drawing.Color.White
        RadGroupBox6.Controls.Add(TableLayoutPanel17)
        RadGroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        RadGroupBox6.HeaderText = ""
        RadGroupBox6.Location = New System.Drawing.Point(3, 103)
        RadGroupBox6.Name = "RadGroupBox6"
        RadGroupBox6.Padding = New System.Windows.Forms.Padding(2)
        ScreenTipExtender.SetScreenTipFallbackText(Me.RadGroupBox6, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.RadGroupBox6, Nothing)
        RadGroupBox6.Size = New System.Drawing.Size(1152, 513)
        RadGroupBox6.TabIndex = 3
        TableLayoutPanel17.ColumnCount = 2
        TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        TableLayoutPanel17.Controls.Add(Me.NennkennfeldServomotorXyChartNETCtl, 1, 0)
        TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel18, 0, 0)
        TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel17.Location = New System.Drawing.Point(2, 2)
        TableLayoutPanel17.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel17.Name = "TableLayoutPanel17"
        TableLayoutPanel17.RowCount = 1
        TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel17.Size = New System.Drawing.Size(1148, 509)
        TableLayoutPanel17.TabIndex = 0
        NennkennfeldServomotorXyChartNETCtl.Anchor = System.Windows.Forms.AnchorStyles.None
        NennkennfeldServomotorXyChartNETCtl.BackColor = System.Drawing.SystemColors.Control
        NennkennfeldServomotorXyChartNETCtl.BackgroundImage = CType(resources.GetObject("NennkennfeldServomotorXyChartNETCtl.BackgroundImage"), System.Drawing.Image)
        NennkennfeldServomotorXyChartNETCtl.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Visible
        NennkennfeldServomotorXyChartNETCtl.CausesValidation = False
        NennkennfeldServomotorXyChartNETCtl.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        NennkennfeldServomotorXyChartNETCtl.DeltaCrosshairs.DeltaHorizTextBorderColor = System.Drawing.Color.Red
        NennkennfeldServomotorXyChartNETCtl.DeltaCrosshairs.DeltaVertTextBorderColor = System.Drawing.Color.Red
        NennkennfeldServomotorXyChartNETCtl.Location = New System.Drawing.Point(476, 83)
        NennkennfeldServomotorXyChartNETCtl.LogEvent.CTRLInstName = "XYChartNETCtl1"
        NennkennfeldServomotorXyChartNETCtl.LogEvent.FormName = "Form1"
        NennkennfeldServomotorXyChartNETCtl.Name = "NennkennfeldServomotorXyChartNETCtl"
        NennkennfeldServomotorXyChartNETCtl.Size = New System.Drawing.Size(597, 342)
        NennkennfeldServomotorXyChartNETCtl.TabIndex = 24
        NennkennfeldServomotorXyChartNETCtl.Title.Font = New System.Drawing.Font("Arial", 8.0!)
        NennkennfeldServomotorXyChartNETCtl.Toolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(237, Byte), Integer))
        TableLayoutPanel18.AutoSize = True
        TableLayoutPanel18.ColumnCount = 3
        TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel18.Controls.Add(Me.NennkennfeldServomotorNennkennfeldLabel, 0, 0)
        TableLayoutPanel18.Controls.Add(Me.NennkennfeldServomotorDrehzahlLabel, 1, 1)
        TableLayoutPanel18.Controls.Add(Me.NennkennfeldServomotorDrehmomentLabel, 2, 1)
        TableLayoutPanel18.Controls.Add(Me.Cont0n_TechnischerWert, 0, 2)
        TableLayoutPanel18.Controls.Add(Me.Cont1n_TechnischerWert, 0, 3)
        TableLayoutPanel18.Controls.Add(Me.Cont2n_TechnischerWert, 0, 4)
        TableLayoutPanel18.Controls.Add(Me.Cont3n_TechnischerWert, 0, 5)
        TableLayoutPanel18.Controls.Add(Me.Cont4n_TechnischerWert, 0, 6)
        TableLayoutPanel18.Controls.Add(Me.Cont5n_TechnischerWert, 0, 7)
        TableLayoutPanel18.Controls.Add(Me.Cont6n_TechnischerWert, 0, 8)
        TableLayoutPanel18.Controls.Add(Me.Cont7n_TechnischerWert, 0, 9)
        TableLayoutPanel18.Controls.Add(Me.Cont8n_TechnischerWert, 0, 10)
        TableLayoutPanel18.Controls.Add(Me.Cont9n_TechnischerWert, 0, 11)
        TableLayoutPanel18.Controls.Add(Me.WicklungstemperaturdifferenzLabel, 1, 12)
        TableLayoutPanel18.Controls.Add(Me.Cont0T_TechnischerWert, 2, 2)
        TableLayoutPanel18.Controls.Add(Me.Cont1T_TechnischerWert, 2, 3)
        TableLayoutPanel18.Controls.Add(Me.Cont2T_TechnischerWert, 2, 4)
        TableLayoutPanel18.Controls.Add(Me.Cont3T_TechnischerWert, 2, 5)
        TableLayoutPanel18.Controls.Add(Me.Cont4T_TechnischerWert, 2, 6)
        TableLayoutPanel18.Controls.Add(Me.Cont5T_TechnischerWert, 2, 7)
        TableLayoutPanel18.Controls.Add(Me.Cont6T_TechnischerWert, 2, 8)
        TableLayoutPanel18.Controls.Add(Me.Cont7T_TechnischerWert, 2, 9)
        TableLayoutPanel18.Controls.Add(Me.Cont8T_TechnischerWert, 2, 10)
        TableLayoutPanel18.Controls.Add(Me.Cont9T_TechnischerWert, 2, 11)
        TableLayoutPanel18.Controls.Add(Me.Wicklungstemperaturdifferenz_TechnischerWert, 1, 13)
        TableLayoutPanel18.Controls.Add(Me.RadLabel1, 0, 13)
        TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel18.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel18.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel18.Name = "TableLayoutPanel18"
        TableLayoutPanel18.RowCount = 15
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel18.Size = New System.Drawing.Size(401, 509)
        TableLayoutPanel18.TabIndex = 25
        TableLayoutPanel18.SetColumnSpan(NennkennfeldServomotorNennkennfeldLabel, 2)
        NennkennfeldServomotorNennkennfeldLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NennkennfeldServomotorNennkennfeldLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        NennkennfeldServomotorNennkennfeldLabel.Location = New System.Drawing.Point(3, 3)
        NennkennfeldServomotorNennkennfeldLabel.Name = "NennkennfeldServomotorNennkennfeldLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldServomotorNennkennfeldLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldServomotorNennkennfeldLabel, Nothing)
        NennkennfeldServomotorNennkennfeldLabel.Size = New System.Drawing.Size(96, 21)
        NennkennfeldServomotorNennkennfeldLabel.TabIndex = 1
        NennkennfeldServomotorNennkennfeldLabel.Text = "Nennkennfeld"
        NennkennfeldServomotorDrehzahlLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        NennkennfeldServomotorDrehzahlLabel.Location = New System.Drawing.Point(51, 27)
        NennkennfeldServomotorDrehzahlLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        NennkennfeldServomotorDrehzahlLabel.Name = "NennkennfeldServomotorDrehzahlLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldServomotorDrehzahlLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldServomotorDrehzahlLabel, Nothing)
        NennkennfeldServomotorDrehzahlLabel.Size = New System.Drawing.Size(50, 18)
        NennkennfeldServomotorDrehzahlLabel.TabIndex = 2
        NennkennfeldServomotorDrehzahlLabel.Text = "Drehzahl"
        NennkennfeldServomotorDrehmomentLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        NennkennfeldServomotorDrehmomentLabel.Location = New System.Drawing.Point(227, 27)
        NennkennfeldServomotorDrehmomentLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        NennkennfeldServomotorDrehmomentLabel.Name = "NennkennfeldServomotorDrehmomentLabel"
        ScreenTipExtender.SetScreenTipFallbackText(Me.NennkennfeldServomotorDrehmomentLabel, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.NennkennfeldServomotorDrehmomentLabel, Nothing)
        NennkennfeldServomotorDrehmomentLabel.Size = New System.Drawing.Size(73, 18)
        NennkennfeldServomotorDrehmomentLabel.TabIndex = 13
        NennkennfeldServomotorDrehmomentLabel.Text = "Drehmoment"
        Cont0n_TechnischerWert.AutoSize = True
        Cont0n_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Cont0n_TechnischerWert.BackColor = System.Drawing.Color.White
        Cont0n_TechnischerWert.Bezeichnung = "1*"
        Cont0n_TechnischerWert.BorderHighlighted = False
        Cont0n_TechnischerWert.BorderHighlightedTooltip = Nothing
        TableLayoutPanel18.SetColumnSpan(Cont0n_TechnischerWert, 2)
        Cont0n_TechnischerWert.DefaultEinheitenID = Nothing
        Cont0n_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Cont0n_TechnischerWert.EinheitenDropDownAnzeigen = False
        Cont0n_TechnischerWert.EinheitenDropDownCollapsed = True
        Cont0n_TechnischerWert.EinheitenDropDownEnabled = True
        Cont0n_TechnischerWert.EinheitenID = New Integer?(0)
        Cont0n_TechnischerWert.EnableLayoutWhitespace = False
        Cont0n_TechnischerWert.LabelWidth = 40
        Cont0n_TechnischerWert.Location = New System.Drawing.Point(3, 48)
        Cont0n_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Cont0n_TechnischerWert.Maximum = Nothing
        Cont0n_TechnischerWert.Minimum = Nothing
        Cont0n_TechnischerWert.Name = "Cont0n_TechnischerWert"
        changeMonitorExtender.SetObserve(Me.Cont0n_TechnischerWert, True)
        Cont0n_TechnischerWert.ReadOnly = True
        ScreenTipExtender.SetScreenTipFallbackText(Me.Cont0n_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.Cont0n_TechnischerWert, Nothing)
        Cont0n_TechnischerWert.Size = New System.Drawing.Size(218, 21)
    End Sub


End Class
End Namespace
