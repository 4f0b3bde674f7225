Namespace UI.Motor.EigeneMotoren
Partial Class MotorBearbeiten
    Inherits Common.NorrovioForm


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.Bezeichnung = ""
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.BezeichnungAnzeigen = False
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.EinheitenDropDownAnzeigen = False
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.EnableLayoutWhitespace = False
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.LabelWidth = 86
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.Location = New System.Drawing.Point(227, 166)
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.Maximum = New Double?(1.0R)
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.Name = "AufstellhoeheLastfaktor_4_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.AufstellhoeheLastfaktor_4_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheLastfaktor_4_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheLastfaktor_4_TechnischerWert, Nothing)
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.Size = New System.Drawing.Size(171, 21)
        Me.AufstellhoeheLastfaktor_4_TechnischerWert.TabIndex = 18
        '
        'TableLayoutPanel35
        '
        Me.TableLayoutPanel35.AutoSize = True
        Me.TableLayoutPanel35.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel35.ColumnCount = 2
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel35.Controls.Add(Me.AufstellhoeheHinweisLabel, 0, 1)
        Me.TableLayoutPanel35.Controls.Add(Me.AufstellhoeheServomotorLabel, 0, 0)
        Me.TableLayoutPanel35.Controls.Add(Me.PictureBox16, 1, 0)
        Me.TableLayoutPanel35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel35.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel35.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel35.Name = "TableLayoutPanel35"
        Me.TableLayoutPanel35.RowCount = 2
        Me.TableLayoutPanel35.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel35.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel35.Size = New System.Drawing.Size(1158, 100)
        Me.TableLayoutPanel35.TabIndex = 0
        '
        'AufstellhoeheHinweisLabel
        '
        Me.AufstellhoeheHinweisLabel.Location = New System.Drawing.Point(3, 54)
        Me.AufstellhoeheHinweisLabel.Name = "AufstellhoeheHinweisLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheHinweisLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheHinweisLabel, Nothing)
        Me.AufstellhoeheHinweisLabel.Size = New System.Drawing.Size(303, 18)
        Me.AufstellhoeheHinweisLabel.TabIndex = 117
        Me.AufstellhoeheHinweisLabel.Text = "Hier geben Sie die Deratingfaktoren für die Aufstellhöhe ein."
        '
        'AufstellhoeheServomotorLabel
        '
        Me.AufstellhoeheServomotorLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AufstellhoeheServomotorLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AufstellhoeheServomotorLabel.Location = New System.Drawing.Point(3, 15)
        Me.AufstellhoeheServomotorLabel.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.AufstellhoeheServomotorLabel.Name = "AufstellhoeheServomotorLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AufstellhoeheServomotorLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AufstellhoeheServomotorLabel, Nothing)
        Me.AufstellhoeheServomotorLabel.Size = New System.Drawing.Size(82, 21)
        Me.AufstellhoeheServomotorLabel.TabIndex = 1
        Me.AufstellhoeheServomotorLabel.Text = "Servomotor"
        '
        'PictureBox16
        '
        Me.PictureBox16.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox16.DefaultImage = Nothing
        Me.PictureBox16.DefaultSvgImageXml = ""
        Me.PictureBox16.DefaultText = Nothing
        Me.PictureBox16.Image = My.Resources.Res_Motor.Motoreingabe_Aufstellhoehe_Icon
        Me.PictureBox16.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.PictureBox16.Location = New System.Drawing.Point(1075, 10)
        Me.PictureBox16.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox16.Name = "PictureBox16"
        Me.TableLayoutPanel35.SetRowSpan(Me.PictureBox16, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox16, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox16, Nothing)
        Me.PictureBox16.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox16.TabIndex = 118
        Me.PictureBox16.TabStop = False
        '
        'GeometrieTabPage
        '
        Me.GeometrieTabPage.Controls.Add(Me.TableLayoutPanel38)
        Me.GeometrieTabPage.Location = New System.Drawing.Point(4, 22)
        Me.GeometrieTabPage.Name = "GeometrieTabPage"
        Me.GeometrieTabPage.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.GeometrieTabPage.Size = New System.Drawing.Size(1178, 632)
        Me.GeometrieTabPage.TabIndex = 9
        Me.GeometrieTabPage.Text = "Geometrie"
        Me.GeometrieTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel38
        '
        Me.TableLayoutPanel38.ColumnCount = 1
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel38.Controls.Add(Me.TableLayoutPanel39, 0, 0)
        Me.TableLayoutPanel38.Controls.Add(Me.TableLayoutPanel40, 0, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.TableLayoutPanel41, 0, 2)
        Me.TableLayoutPanel38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel38.Location = New System.Drawing.Point(10, 3)
        Me.TableLayoutPanel38.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel38.Name = "TableLayoutPanel38"
        Me.TableLayoutPanel38.RowCount = 3
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel38.Size = New System.Drawing.Size(1158, 619)
        Me.TableLayoutPanel38.TabIndex = 0
        '
        'TableLayoutPanel39
        '
        Me.TableLayoutPanel39.AutoSize = True
        Me.TableLayoutPanel39.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel39.ColumnCount = 2
        Me.TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel39.Controls.Add(Me.GeometrieHinweisLabel, 0, 1)
        Me.TableLayoutPanel39.Controls.Add(Me.AbmessungenLabel, 0, 0)
        Me.TableLayoutPanel39.Controls.Add(Me.PictureBox17, 1, 0)
        Me.TableLayoutPanel39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel39.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel39.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel39.Name = "TableLayoutPanel39"
        Me.TableLayoutPanel39.RowCount = 2
        Me.TableLayoutPanel39.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel39.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel39.Size = New System.Drawing.Size(1158, 100)
        Me.TableLayoutPanel39.TabIndex = 0
        '
        'GeometrieHinweisLabel
        '
        Me.GeometrieHinweisLabel.Location = New System.Drawing.Point(3, 54)
        Me.GeometrieHinweisLabel.Name = "GeometrieHinweisLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometrieHinweisLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometrieHinweisLabel, Nothing)
        Me.GeometrieHinweisLabel.Size = New System.Drawing.Size(303, 18)
        Me.GeometrieHinweisLabel.TabIndex = 1
        Me.GeometrieHinweisLabel.Text = "Hier geben Sie die Abmessungen des Motors ein."
        '
        'AbmessungenLabel
        '
        Me.AbmessungenLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbmessungenLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AbmessungenLabel.Location = New System.Drawing.Point(3, 15)
        Me.AbmessungenLabel.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.AbmessungenLabel.Name = "AbmessungenLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbmessungenLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbmessungenLabel, Nothing)
        Me.AbmessungenLabel.Size = New System.Drawing.Size(95, 21)
        Me.AbmessungenLabel.TabIndex = 0
        Me.AbmessungenLabel.Text = "Abmessungen"
        '
        'PictureBox17
        '
        Me.PictureBox17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox17.DefaultImage = Nothing
        Me.PictureBox17.DefaultSvgImageXml = ""
        Me.PictureBox17.DefaultText = Nothing
        Me.PictureBox17.Image = My.Resources.Res_Motor.Motoreingabe_Abmessungen_Icon
        Me.PictureBox17.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.PictureBox17.Location = New System.Drawing.Point(1075, 10)
        Me.PictureBox17.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox17.Name = "PictureBox17"
        Me.TableLayoutPanel39.SetRowSpan(Me.PictureBox17, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox17, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox17, Nothing)
        Me.PictureBox17.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox17.TabIndex = 2
        Me.PictureBox17.TabStop = False
        '
        'TableLayoutPanel40
        '
        Me.TableLayoutPanel40.AutoSize = True
        Me.TableLayoutPanel40.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel40.ColumnCount = 5
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.Controls.Add(Me.FlanschtypLabel, 0, 0)
        Me.TableLayoutPanel40.Controls.Add(Me.FlanschtypB5RadRadioButton, 1, 0)
        Me.TableLayoutPanel40.Controls.Add(Me.PictureBox19, 2, 0)
        Me.TableLayoutPanel40.Controls.Add(Me.FlanschtypB14RadRadioButton, 3, 0)
        Me.TableLayoutPanel40.Controls.Add(Me.PictureBox11, 4, 0)
        Me.TableLayoutPanel40.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel40.Location = New System.Drawing.Point(0, 100)
        Me.TableLayoutPanel40.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel40.Name = "TableLayoutPanel40"
        Me.TableLayoutPanel40.RowCount = 1
        Me.TableLayoutPanel40.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel40.Size = New System.Drawing.Size(1158, 100)
        Me.TableLayoutPanel40.TabIndex = 1
        '
        'FlanschtypLabel
        '
        Me.FlanschtypLabel.Location = New System.Drawing.Point(3, 40)
        Me.FlanschtypLabel.Name = "FlanschtypLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FlanschtypLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FlanschtypLabel, Nothing)
        Me.FlanschtypLabel.Size = New System.Drawing.Size(90, 18)
        Me.FlanschtypLabel.TabIndex = 0
        Me.FlanschtypLabel.Text = "Flansch"
        '
        'FlanschtypB5RadRadioButton
        '
        Me.FlanschtypB5RadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FlanschtypB5RadRadioButton.Location = New System.Drawing.Point(99, 39)
        Me.FlanschtypB5RadRadioButton.Name = "FlanschtypB5RadRadioButton"
        Me.changeMonitorExtender.SetObserve(Me.FlanschtypB5RadRadioButton, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FlanschtypB5RadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FlanschtypB5RadRadioButton, Nothing)
        Me.FlanschtypB5RadRadioButton.Size = New System.Drawing.Size(200, 18)
        Me.FlanschtypB5RadRadioButton.TabIndex = 1
        Me.FlanschtypB5RadRadioButton.Text = "B5"
        '
        'FlanschtypB14RadRadioButton
        '
        Me.FlanschtypB14RadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FlanschtypB14RadRadioButton.Location = New System.Drawing.Point(401, 39)
        Me.FlanschtypB14RadRadioButton.Name = "FlanschtypB14RadRadioButton"
        Me.changeMonitorExtender.SetObserve(Me.FlanschtypB14RadRadioButton, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FlanschtypB14RadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FlanschtypB14RadRadioButton, Nothing)
        Me.FlanschtypB14RadRadioButton.Size = New System.Drawing.Size(200, 18)
        Me.FlanschtypB14RadRadioButton.TabIndex = 3
        Me.FlanschtypB14RadRadioButton.Text = "B14"
        '
        'PictureBox19
        '
        Me.PictureBox19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox19.DefaultImage = Nothing
        Me.PictureBox19.DefaultSvgImageXml = ""
        Me.PictureBox19.DefaultText = Nothing
        Me.PictureBox19.Image = My.Resources.Res_Motor.Motoreingabe_Motor_B5_Anbau_Icon
        Me.PictureBox19.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.PictureBox19.Location = New System.Drawing.Point(305, 10)
        Me.PictureBox19.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox19.Name = "PictureBox19"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox19, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox19, Nothing)
        Me.PictureBox19.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox19.TabIndex = 2
        Me.PictureBox19.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox11.DefaultImage = Nothing
        Me.PictureBox11.DefaultSvgImageXml = ""
        Me.PictureBox11.DefaultText = Nothing
        Me.PictureBox11.Image = My.Resources.Res_Motor.Motoreingabe_Motor_B14_Anbau_Icon
        Me.PictureBox11.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.PictureBox11.Location = New System.Drawing.Point(607, 10)
        Me.PictureBox11.Margin = New System.Windows.Forms.Padding(10, 10, 3, 10)
        Me.PictureBox11.Name = "PictureBox11"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PictureBox11, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PictureBox11, Nothing)
        Me.PictureBox11.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox11.TabIndex = 4
        Me.PictureBox11.TabStop = False
        '
        'TableLayoutPanel41
        '
        Me.TableLayoutPanel41.ColumnCount = 1
        Me.TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel41.Controls.Add(Me.TableLayoutPanel42, 0, 0)
        Me.TableLayoutPanel41.Controls.Add(Me.TableLayoutPanel43, 0, 1)
        Me.TableLayoutPanel41.Controls.Add(Me.TableLayoutPanel44, 0, 2)
        Me.TableLayoutPanel41.Controls.Add(Me.TableLayoutPanel45, 0, 3)
        Me.TableLayoutPanel41.Controls.Add(Me.TableLayoutPanel46, 0, 4)
        Me.TableLayoutPanel41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel41.Location = New System.Drawing.Point(0, 200)
        Me.TableLayoutPanel41.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel41.Name = "TableLayoutPanel41"
        Me.TableLayoutPanel41.RowCount = 5
        Me.TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel41.Size = New System.Drawing.Size(1158, 419)
        Me.TableLayoutPanel41.TabIndex = 2
        '
        'TableLayoutPanel42
        '
        Me.TableLayoutPanel42.AutoSize = True
        Me.TableLayoutPanel42.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel42.ColumnCount = 3
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel42.Controls.Add(Me.DLochkreis_TechnischerWert, 0, 0)
        Me.TableLayoutPanel42.Controls.Add(Me.Zentrierbundansatz_TechnischerWert, 1, 0)
        Me.TableLayoutPanel42.Controls.Add(Me.NutzbareMotorwellenlaenge_TechnischerWert, 2, 0)
        Me.TableLayoutPanel42.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel42.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel42.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel42.Name = "TableLayoutPanel42"
        Me.TableLayoutPanel42.RowCount = 1
        Me.TableLayoutPanel42.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel42.Size = New System.Drawing.Size(1158, 33)
        Me.TableLayoutPanel42.TabIndex = 0
        '
        'DLochkreis_TechnischerWert
        '
        Me.DLochkreis_TechnischerWert.AutoSize = True
        Me.DLochkreis_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.DLochkreis_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.DLochkreis_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.DLochkreis_TechnischerWert.Name = "DLochkreis_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.DLochkreis_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DLochkreis_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DLochkreis_TechnischerWert, Nothing)
        Me.DLochkreis_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.DLochkreis_TechnischerWert.TabIndex = 0
        '
        'Zentrierbundansatz_TechnischerWert
        '
        Me.Zentrierbundansatz_TechnischerWert.AutoSize = True
        Me.Zentrierbundansatz_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Zentrierbundansatz_TechnischerWert.Location = New System.Drawing.Point(109, 3)
        Me.Zentrierbundansatz_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.Zentrierbundansatz_TechnischerWert.Name = "Zentrierbundansatz_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Zentrierbundansatz_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Zentrierbundansatz_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Zentrierbundansatz_TechnischerWert, Nothing)
        Me.Zentrierbundansatz_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.Zentrierbundansatz_TechnischerWert.TabIndex = 1
        '
        'NutzbareMotorwellenlaenge_TechnischerWert
        '
        Me.NutzbareMotorwellenlaenge_TechnischerWert.AutoSize = True
        Me.NutzbareMotorwellenlaenge_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.NutzbareMotorwellenlaenge_TechnischerWert.Location = New System.Drawing.Point(215, 3)
        Me.NutzbareMotorwellenlaenge_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.NutzbareMotorwellenlaenge_TechnischerWert.Name = "NutzbareMotorwellenlaenge_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.NutzbareMotorwellenlaenge_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NutzbareMotorwellenlaenge_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NutzbareMotorwellenlaenge_TechnischerWert, Nothing)
        Me.NutzbareMotorwellenlaenge_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.NutzbareMotorwellenlaenge_TechnischerWert.TabIndex = 2
        '
        'TableLayoutPanel43
        '
        Me.TableLayoutPanel43.AutoSize = True
        Me.TableLayoutPanel43.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel43.ColumnCount = 3
        Me.TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel43.Controls.Add(Me.DurchmesserVierkantmass_TechnischerWert, 0, 0)
        Me.TableLayoutPanel43.Controls.Add(Me.DMotorwelle_TechnischerWert, 1, 0)
        Me.TableLayoutPanel43.Controls.Add(Me.DZentrierbund_TechnischerWert, 2, 0)
        Me.TableLayoutPanel43.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel43.Location = New System.Drawing.Point(0, 33)
        Me.TableLayoutPanel43.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel43.Name = "TableLayoutPanel43"
        Me.TableLayoutPanel43.RowCount = 1
        Me.TableLayoutPanel43.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel43.Size = New System.Drawing.Size(1158, 33)
        Me.TableLayoutPanel43.TabIndex = 1
        '
        'DurchmesserVierkantmass_TechnischerWert
        '
        Me.DurchmesserVierkantmass_TechnischerWert.AutoSize = True
        Me.DurchmesserVierkantmass_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.DurchmesserVierkantmass_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.DurchmesserVierkantmass_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.DurchmesserVierkantmass_TechnischerWert.Name = "DurchmesserVierkantmass_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.DurchmesserVierkantmass_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DurchmesserVierkantmass_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DurchmesserVierkantmass_TechnischerWert, Nothing)
        Me.DurchmesserVierkantmass_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.DurchmesserVierkantmass_TechnischerWert.TabIndex = 0
        '
        'DMotorwelle_TechnischerWert
        '
        Me.DMotorwelle_TechnischerWert.AutoSize = True
        Me.DMotorwelle_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.DMotorwelle_TechnischerWert.Location = New System.Drawing.Point(109, 3)
        Me.DMotorwelle_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.DMotorwelle_TechnischerWert.Name = "DMotorwelle_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.DMotorwelle_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DMotorwelle_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DMotorwelle_TechnischerWert, Nothing)
        Me.DMotorwelle_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.DMotorwelle_TechnischerWert.TabIndex = 1
        '
        'DZentrierbund_TechnischerWert
        '
        Me.DZentrierbund_TechnischerWert.AutoSize = True
        Me.DZentrierbund_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.DZentrierbund_TechnischerWert.Location = New System.Drawing.Point(215, 3)
        Me.DZentrierbund_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.DZentrierbund_TechnischerWert.Name = "DZentrierbund_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.DZentrierbund_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DZentrierbund_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DZentrierbund_TechnischerWert, Nothing)
        Me.DZentrierbund_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.DZentrierbund_TechnischerWert.TabIndex = 2
        '
        'TableLayoutPanel44
        '
        Me.TableLayoutPanel44.AutoSize = True
        Me.TableLayoutPanel44.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel44.ColumnCount = 3
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel44.Controls.Add(Me.GewindeMotorMontageRadDropDownList, 0, 0)
        Me.TableLayoutPanel44.Controls.Add(Me.GewindeMotorMontageInfoRadButton, 1, 0)
        Me.TableLayoutPanel44.Controls.Add(Me.Zentrierbundlaenge_TechnischerWert, 2, 0)
        Me.TableLayoutPanel44.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel44.Location = New System.Drawing.Point(0, 66)
        Me.TableLayoutPanel44.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel44.Name = "TableLayoutPanel44"
        Me.TableLayoutPanel44.RowCount = 1
        Me.TableLayoutPanel44.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel44.Size = New System.Drawing.Size(1158, 33)
        Me.TableLayoutPanel44.TabIndex = 2
        '
        'GewindeMotorMontageRadDropDownList
        '
        Me.GewindeMotorMontageRadDropDownList.Location = New System.Drawing.Point(3, 3)
        Me.GewindeMotorMontageRadDropDownList.Name = "GewindeMotorMontageRadDropDownList"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GewindeMotorMontageRadDropDownList, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GewindeMotorMontageRadDropDownList, Nothing)
        Me.GewindeMotorMontageRadDropDownList.Size = New System.Drawing.Size(100, 20)
        Me.GewindeMotorMontageRadDropDownList.TabIndex = 0
        '
        'GewindeMotorMontageInfoRadButton
        '
        Me.GewindeMotorMontageInfoRadButton.Location = New System.Drawing.Point(109, 3)
        Me.GewindeMotorMontageInfoRadButton.Name = "GewindeMotorMontageInfoRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GewindeMotorMontageInfoRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GewindeMotorMontageInfoRadButton, Nothing)
        Me.GewindeMotorMontageInfoRadButton.Size = New System.Drawing.Size(20, 20)
        Me.GewindeMotorMontageInfoRadButton.TabIndex = 1
        '
        'Zentrierbundlaenge_TechnischerWert
        '
        Me.Zentrierbundlaenge_TechnischerWert.AutoSize = True
        Me.Zentrierbundlaenge_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Zentrierbundlaenge_TechnischerWert.Location = New System.Drawing.Point(135, 3)
        Me.Zentrierbundlaenge_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.Zentrierbundlaenge_TechnischerWert.Name = "Zentrierbundlaenge_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Zentrierbundlaenge_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Zentrierbundlaenge_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Zentrierbundlaenge_TechnischerWert, Nothing)
        Me.Zentrierbundlaenge_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.Zentrierbundlaenge_TechnischerWert.TabIndex = 2
        '
        'TableLayoutPanel45
        '
        Me.TableLayoutPanel45.AutoSize = True
        Me.TableLayoutPanel45.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel45.ColumnCount = 1
        Me.TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel45.Controls.Add(Me.Motorwellenlaenge_TechnischerWert, 0, 0)
        Me.TableLayoutPanel45.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel45.Location = New System.Drawing.Point(0, 99)
        Me.TableLayoutPanel45.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel45.Name = "TableLayoutPanel45"
        Me.TableLayoutPanel45.RowCount = 1
        Me.TableLayoutPanel45.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel45.Size = New System.Drawing.Size(1158, 33)
        Me.TableLayoutPanel45.TabIndex = 3
        '
        'Motorwellenlaenge_TechnischerWert
        '
        Me.Motorwellenlaenge_TechnischerWert.AutoSize = True
        Me.Motorwellenlaenge_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Motorwellenlaenge_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.Motorwellenlaenge_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.Motorwellenlaenge_TechnischerWert.Name = "Motorwellenlaenge_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Motorwellenlaenge_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Motorwellenlaenge_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Motorwellenlaenge_TechnischerWert, Nothing)
        Me.Motorwellenlaenge_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.Motorwellenlaenge_TechnischerWert.TabIndex = 0
        '
        'TableLayoutPanel46
        '
        Me.TableLayoutPanel46.AutoSize = True
        Me.TableLayoutPanel46.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel46.ColumnCount = 3
        Me.TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel46.Controls.Add(Me.GeometrieEinheitLabel, 0, 0)
        Me.TableLayoutPanel46.Controls.Add(Me.EinheitenDropDown, 1, 0)
        Me.TableLayoutPanel46.Controls.Add(Me.Motorgehaeuselaenge_TechnischerWert, 2, 0)
        Me.TableLayoutPanel46.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel46.Location = New System.Drawing.Point(0, 132)
        Me.TableLayoutPanel46.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel46.Name = "TableLayoutPanel46"
        Me.TableLayoutPanel46.RowCount = 1
        Me.TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel46.Size = New System.Drawing.Size(1158, 33)
        Me.TableLayoutPanel46.TabIndex = 4
        '
        'GeometrieEinheitLabel
        '
        Me.GeometrieEinheitLabel.Location = New System.Drawing.Point(3, 6)
        Me.GeometrieEinheitLabel.Name = "GeometrieEinheitLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeometrieEinheitLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeometrieEinheitLabel, Nothing)
        Me.GeometrieEinheitLabel.Size = New System.Drawing.Size(45, 18)
        Me.GeometrieEinheitLabel.TabIndex = 0
        Me.GeometrieEinheitLabel.Text = "Einheit"
        '
        'EinheitenDropDown
        '
        Me.EinheitenDropDown.Location = New System.Drawing.Point(54, 3)
        Me.EinheitenDropDown.MassID = DriveControl.Einheiten.Maß.Länge
        Me.EinheitenDropDown.Name = "EinheitenDropDown"
        Me.EinheitenDropDown.Size = New System.Drawing.Size(80, 20)
        Me.EinheitenDropDown.TabIndex = 1
        '
        'Motorgehaeuselaenge_TechnischerWert
        '
        Me.Motorgehaeuselaenge_TechnischerWert.AutoSize = True
        Me.Motorgehaeuselaenge_TechnischerWert.EinheitenDropDownCollapsed = True
        Me.Motorgehaeuselaenge_TechnischerWert.Location = New System.Drawing.Point(140, 3)
        Me.Motorgehaeuselaenge_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.Motorgehaeuselaenge_TechnischerWert.Name = "Motorgehaeuselaenge_TechnischerWert"
        Me.changeMonitorExtender.SetObserve(Me.Motorgehaeuselaenge_TechnischerWert, True)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Motorgehaeuselaenge_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Motorgehaeuselaenge_TechnischerWert, Nothing)
        Me.Motorgehaeuselaenge_TechnischerWert.Size = New System.Drawing.Size(100, 27)
        Me.Motorgehaeuselaenge_TechnischerWert.TabIndex = 2
        '
        'MontageartGroupBox
        '
        Me.MontageartGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.MontageartGroupBox.BackColor = System.Drawing.Color.White
        Me.MontageartGroupBox.Controls.Add(Me.TableLayoutPanel2)
        Me.MontageartGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MontageartGroupBox.HeaderText = ""
        Me.MontageartGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.MontageartGroupBox.Name = "MontageartGroupBox"
        Me.MontageartGroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MontageartGroupBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MontageartGroupBox, Nothing)
        Me.MontageartGroupBox.Size = New System.Drawing.Size(1186, 80)
        Me.MontageartGroupBox.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.HerstellerTitelLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BaureiheTitelLabel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GrundtypTitelLabel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SpezialtypTitelLabel, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.HerstellerTextBox, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BaureiheTextBox, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GrundtypTextBox, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SpezialtypTextbox, 3, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1182, 76)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'HerstellerTextBox
        '
        Me.HerstellerTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HerstellerTextBox.Location = New System.Drawing.Point(3, 39)
        Me.HerstellerTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.HerstellerTextBox.MaxLength = 255
        Me.HerstellerTextBox.Name = "HerstellerTextBox"
    End Sub
End Class
End Namespace
