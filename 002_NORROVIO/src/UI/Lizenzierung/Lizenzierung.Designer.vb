Namespace UI.Lizenzierung
Partial Class Lizenzierung
    Inherits Common.NorrovioForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RadGroupBox2 = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel7 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel8 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.FirmaTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.FirmaTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.NachnameTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.AnredeDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.AnredeTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TitelTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TitelDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.VornameTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.VornameTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.NachnameTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.PersönlicheDatenTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel9 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.StraßeTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.PLZTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.OrtTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.LandTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.PLZTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.StraßeTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.OrtTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.LandDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.ExtraRadDropDownList = New Telerik.WinControls.UI.RadDropDownList()
        Me.ExtraLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel10 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TelefonTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.TelefonTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.FaxTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.FaxTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.FunktionTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.FunktionTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.BrancheTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BrancheDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.TableLayoutPanel11 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.EMailTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.EMailTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.EMailWiederholenTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.EMailWiederholenTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.KommunikationsspracheTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.KommunikationsspracheDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.StatusTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ErneutButton = New Telerik.WinControls.UI.RadButton()
        Me.RadSeparator1 = New Telerik.WinControls.UI.RadSeparator()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.NORROVIOLogoPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.SpracheTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SpracheDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Ladekringel = New Telerik.WinControls.UI.RadWaitingBar()
        Me.DotsRingWaitingBarIndicatorElement1 = New Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement()
        Me.FlowLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
        Me.SchließenButton = New Telerik.WinControls.UI.RadButton()
        Me.RegistrierenButton = New Telerik.WinControls.UI.RadButton()
        Me.OfflineAktivierungButton = New Telerik.WinControls.UI.RadButton()
        Me.StatusWorker = New System.ComponentModel.BackgroundWorker()
        Me.RegistrierungsWorker = New System.ComponentModel.BackgroundWorker()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.NorrovioTheme = New NORROVIO.UI.Common.NorrovioTheme()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.StatusLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DetailsLabel = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.FirmaTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirmaTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NachnameTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnredeDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnredeTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitelTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitelDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VornameTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VornameTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NachnameTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PersönlicheDatenTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.StraßeTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLZTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrtTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LandTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLZTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StraßeTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrtTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LandDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraRadDropDownList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.TelefonTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TelefonTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaxTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaxTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FunktionTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FunktionTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrancheTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrancheDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.EMailTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EMailTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EMailWiederholenTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EMailWiederholenTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KommunikationsspracheTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KommunikationsspracheDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.StatusTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.ErneutButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpracheTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpracheDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Ladekringel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.SchließenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RegistrierenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OfflineAktivierungButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.StatusPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RadGroupBox2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.RadGroupBox1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.RadSeparator1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 2.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(744, 517)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'RadGroupBox2
        '
        Me.RadGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox2.Controls.Add(Me.TableLayoutPanel7)
        Me.RadGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox2.HeaderText = ""
        Me.RadGroupBox2.Location = New System.Drawing.Point(3, 157)
        Me.RadGroupBox2.Name = "RadGroupBox2"
        Me.RadGroupBox2.Padding = New System.Windows.Forms.Padding(10, 2, 10, 10)
        Me.RadGroupBox2.Size = New System.Drawing.Size(738, 278)
        Me.RadGroupBox2.TabIndex = 0
        Me.RadGroupBox2.ThemeName = "ControlDefaultNORROVIO"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.PersönlicheDatenTitelLabel, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel9, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel10, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel11, 0, 4)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(10, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 5
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.94145!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.51464!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.51464!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.51464!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.51464!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(718, 266)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 5
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.FirmaTextBox, 4, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.FirmaTitelLabel, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.NachnameTitelLabel, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.AnredeDropDown, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.AnredeTitelLabel, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TitelTitelLabel, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TitelDropDown, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.VornameTitelLabel, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.VornameTextBox, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.NachnameTextBox, 3, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 37)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(718, 57)
        Me.TableLayoutPanel8.TabIndex = 1
        '
        'FirmaTextBox
        '
        Me.FirmaTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirmaTextBox.Location = New System.Drawing.Point(432, 32)
        Me.FirmaTextBox.MaxLength = 255
        Me.FirmaTextBox.Name = "FirmaTextBox"
        Me.FirmaTextBox.NullText = "Pflichtfeld"
        Me.FirmaTextBox.Size = New System.Drawing.Size(283, 20)
        Me.FirmaTextBox.TabIndex = 9
        Me.FirmaTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'FirmaTitelLabel
        '
        Me.FirmaTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirmaTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FirmaTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.FirmaTitelLabel.Location = New System.Drawing.Point(432, 4)
        Me.FirmaTitelLabel.Name = "FirmaTitelLabel"
        Me.FirmaTitelLabel.Size = New System.Drawing.Size(283, 19)
        Me.FirmaTitelLabel.TabIndex = 8
        Me.FirmaTitelLabel.Text = "Firma"
        Me.FirmaTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'NachnameTitelLabel
        '
        Me.NachnameTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NachnameTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NachnameTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.NachnameTitelLabel.Location = New System.Drawing.Point(282, 4)
        Me.NachnameTitelLabel.Name = "NachnameTitelLabel"
        Me.NachnameTitelLabel.Size = New System.Drawing.Size(144, 19)
        Me.NachnameTitelLabel.TabIndex = 6
        Me.NachnameTitelLabel.Text = "Nachname"
        Me.NachnameTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'AnredeDropDown
        '
        Me.AnredeDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnredeDropDown.DefaultItemsCountInDropDown = 8
        Me.AnredeDropDown.DisplayMember = "Bezeichnung"
        Me.AnredeDropDown.DropDownAnimationEnabled = True
        Me.AnredeDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.AnredeDropDown.Location = New System.Drawing.Point(3, 32)
        Me.AnredeDropDown.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.AnredeDropDown.Name = "AnredeDropDown"
        Me.AnredeDropDown.NullText = "Pflichtfeld"
        Me.AnredeDropDown.Size = New System.Drawing.Size(73, 20)
        Me.AnredeDropDown.TabIndex = 1
        Me.AnredeDropDown.ThemeName = "ControlDefaultNORROVIO"
        Me.AnredeDropDown.ValueMember = "ID"
        '
        'AnredeTitelLabel
        '
        Me.AnredeTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnredeTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AnredeTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AnredeTitelLabel.Location = New System.Drawing.Point(3, 4)
        Me.AnredeTitelLabel.Name = "AnredeTitelLabel"
        Me.AnredeTitelLabel.Size = New System.Drawing.Size(80, 19)
        Me.AnredeTitelLabel.TabIndex = 0
        Me.AnredeTitelLabel.Text = "Anrede"
        Me.AnredeTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'TitelTitelLabel
        '
        Me.TitelTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitelTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TitelTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TitelTitelLabel.Location = New System.Drawing.Point(89, 4)
        Me.TitelTitelLabel.Name = "TitelTitelLabel"
        Me.TitelTitelLabel.Size = New System.Drawing.Size(80, 19)
        Me.TitelTitelLabel.TabIndex = 2
        Me.TitelTitelLabel.Text = "Titel"
        Me.TitelTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'TitelDropDown
        '
        Me.TitelDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitelDropDown.DefaultItemsCountInDropDown = 8
        Me.TitelDropDown.DisplayMember = "Bezeichnung"
        Me.TitelDropDown.DropDownAnimationEnabled = True
        Me.TitelDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.TitelDropDown.Location = New System.Drawing.Point(89, 32)
        Me.TitelDropDown.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.TitelDropDown.Name = "TitelDropDown"
        Me.TitelDropDown.Size = New System.Drawing.Size(73, 20)
        Me.TitelDropDown.TabIndex = 3
        Me.TitelDropDown.ThemeName = "ControlDefaultNORROVIO"
        Me.TitelDropDown.ValueMember = "ID"
        '
        'VornameTitelLabel
        '
        Me.VornameTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VornameTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VornameTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.VornameTitelLabel.Location = New System.Drawing.Point(175, 4)
        Me.VornameTitelLabel.Name = "VornameTitelLabel"
        Me.VornameTitelLabel.Size = New System.Drawing.Size(101, 19)
        Me.VornameTitelLabel.TabIndex = 4
        Me.VornameTitelLabel.Text = "Vorname"
        Me.VornameTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'VornameTextBox
        '
        Me.VornameTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VornameTextBox.Location = New System.Drawing.Point(175, 32)
        Me.VornameTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.VornameTextBox.MaxLength = 255
        Me.VornameTextBox.Name = "VornameTextBox"
        Me.VornameTextBox.NullText = "Pflichtfeld"
        Me.VornameTextBox.Size = New System.Drawing.Size(94, 20)
        Me.VornameTextBox.TabIndex = 5
        Me.VornameTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'NachnameTextBox
        '
        Me.NachnameTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NachnameTextBox.Location = New System.Drawing.Point(282, 32)
        Me.NachnameTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.NachnameTextBox.MaxLength = 255
        Me.NachnameTextBox.Name = "NachnameTextBox"
        Me.NachnameTextBox.NullText = "Pflichtfeld"
        Me.NachnameTextBox.Size = New System.Drawing.Size(137, 20)
        Me.NachnameTextBox.TabIndex = 7
        Me.NachnameTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'PersönlicheDatenTitelLabel
        '
        Me.PersönlicheDatenTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PersönlicheDatenTitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersönlicheDatenTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.PersönlicheDatenTitelLabel.Location = New System.Drawing.Point(3, 6)
        Me.PersönlicheDatenTitelLabel.Name = "PersönlicheDatenTitelLabel"
        Me.PersönlicheDatenTitelLabel.Size = New System.Drawing.Size(712, 25)
        Me.PersönlicheDatenTitelLabel.TabIndex = 0
        Me.PersönlicheDatenTitelLabel.Text = "Persönliche Daten"
        Me.PersönlicheDatenTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 5
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.36904!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.737098!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.52678!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.29016!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.07692!))
        Me.TableLayoutPanel9.Controls.Add(Me.StraßeTitelLabel, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.PLZTitelLabel, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.OrtTitelLabel, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.LandTitelLabel, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.PLZTextBox, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.StraßeTextBox, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.OrtTextBox, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.LandDropDown, 3, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.ExtraRadDropDownList, 4, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.ExtraLabel, 4, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 94)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(718, 57)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'StraßeTitelLabel
        '
        Me.StraßeTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StraßeTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StraßeTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.StraßeTitelLabel.Location = New System.Drawing.Point(3, 4)
        Me.StraßeTitelLabel.Name = "StraßeTitelLabel"
        Me.StraßeTitelLabel.Size = New System.Drawing.Size(161, 19)
        Me.StraßeTitelLabel.TabIndex = 0
        Me.StraßeTitelLabel.Text = "Straße"
        Me.StraßeTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'PLZTitelLabel
        '
        Me.PLZTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PLZTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PLZTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PLZTitelLabel.Location = New System.Drawing.Point(170, 4)
        Me.PLZTitelLabel.Name = "PLZTitelLabel"
        Me.PLZTitelLabel.Size = New System.Drawing.Size(63, 19)
        Me.PLZTitelLabel.TabIndex = 2
        Me.PLZTitelLabel.Text = "PLZ"
        Me.PLZTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'OrtTitelLabel
        '
        Me.OrtTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrtTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OrtTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.OrtTitelLabel.Location = New System.Drawing.Point(239, 4)
        Me.OrtTitelLabel.Name = "OrtTitelLabel"
        Me.OrtTitelLabel.Size = New System.Drawing.Size(119, 19)
        Me.OrtTitelLabel.TabIndex = 4
        Me.OrtTitelLabel.Text = "Ort"
        Me.OrtTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'LandTitelLabel
        '
        Me.LandTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LandTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LandTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.LandTitelLabel.Location = New System.Drawing.Point(364, 4)
        Me.LandTitelLabel.Name = "LandTitelLabel"
        Me.LandTitelLabel.Size = New System.Drawing.Size(182, 19)
        Me.LandTitelLabel.TabIndex = 6
        Me.LandTitelLabel.Text = "Land"
        Me.LandTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'PLZTextBox
        '
        Me.PLZTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PLZTextBox.Location = New System.Drawing.Point(170, 32)
        Me.PLZTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.PLZTextBox.MaxLength = 50
        Me.PLZTextBox.Name = "PLZTextBox"
        Me.PLZTextBox.NullText = "Pflichtfeld"
        Me.PLZTextBox.Size = New System.Drawing.Size(56, 20)
        Me.PLZTextBox.TabIndex = 3
        Me.PLZTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'StraßeTextBox
        '
        Me.StraßeTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StraßeTextBox.Location = New System.Drawing.Point(3, 32)
        Me.StraßeTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.StraßeTextBox.MaxLength = 255
        Me.StraßeTextBox.Name = "StraßeTextBox"
        Me.StraßeTextBox.NullText = "Pflichtfeld"
        Me.StraßeTextBox.Size = New System.Drawing.Size(154, 20)
        Me.StraßeTextBox.TabIndex = 1
        Me.StraßeTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'OrtTextBox
        '
        Me.OrtTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrtTextBox.Location = New System.Drawing.Point(239, 32)
        Me.OrtTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.OrtTextBox.MaxLength = 255
        Me.OrtTextBox.Name = "OrtTextBox"
        Me.OrtTextBox.NullText = "Pflichtfeld"
        Me.OrtTextBox.Size = New System.Drawing.Size(112, 20)
        Me.OrtTextBox.TabIndex = 5
        Me.OrtTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'LandDropDown
        '
        Me.LandDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LandDropDown.DefaultItemsCountInDropDown = 8
        Me.LandDropDown.DisplayMember = "Country"
        Me.LandDropDown.DropDownAnimationEnabled = True
        Me.LandDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.LandDropDown.Location = New System.Drawing.Point(364, 32)
        Me.LandDropDown.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.LandDropDown.Name = "LandDropDown"
        Me.LandDropDown.NullText = "Pflichtfeld"
        Me.LandDropDown.Size = New System.Drawing.Size(175, 20)
        Me.LandDropDown.TabIndex = 7
        Me.LandDropDown.ThemeName = "ControlDefaultNORROVIO"
        Me.LandDropDown.ValueMember = "LandID"
        '
        'ExtraRadDropDownList
        '
        Me.ExtraRadDropDownList.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExtraRadDropDownList.DefaultItemsCountInDropDown = 8
        Me.ExtraRadDropDownList.DisplayMember = "Staat"
        Me.ExtraRadDropDownList.DropDownAnimationEnabled = True
        Me.ExtraRadDropDownList.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.ExtraRadDropDownList.Location = New System.Drawing.Point(552, 32)
        Me.ExtraRadDropDownList.MinimumSize = New System.Drawing.Size(161, 20)
        Me.ExtraRadDropDownList.Name = "ExtraRadDropDownList"
        Me.ExtraRadDropDownList.Size = New System.Drawing.Size(163, 20)
        Me.ExtraRadDropDownList.TabIndex = 9
        Me.ExtraRadDropDownList.ThemeName = "ControlDefaultNORROVIO"
        Me.ExtraRadDropDownList.ValueMember = "Staat"
        Me.ExtraRadDropDownList.Visible = False
        '
        'ExtraLabel
        '
        Me.ExtraLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ExtraLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExtraLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ExtraLabel.Location = New System.Drawing.Point(552, 4)
        Me.ExtraLabel.Name = "ExtraLabel"
        Me.ExtraLabel.Size = New System.Drawing.Size(33, 19)
        Me.ExtraLabel.TabIndex = 8
        Me.ExtraLabel.Text = "Extra"
        Me.ExtraLabel.ThemeName = "ControlDefaultNORROVIO"
        Me.ExtraLabel.Visible = False
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.TelefonTextBox, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.TelefonTitelLabel, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.FaxTitelLabel, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.FaxTextBox, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.FunktionTitelLabel, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.FunktionTextBox, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.BrancheTitelLabel, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.BrancheDropDown, 3, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 151)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(718, 57)
        Me.TableLayoutPanel10.TabIndex = 3
        '
        'TelefonTextBox
        '
        Me.TelefonTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TelefonTextBox.Location = New System.Drawing.Point(3, 32)
        Me.TelefonTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.TelefonTextBox.MaxLength = 255
        Me.TelefonTextBox.Name = "TelefonTextBox"
        Me.TelefonTextBox.Size = New System.Drawing.Size(159, 20)
        Me.TelefonTextBox.TabIndex = 1
        Me.TelefonTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'TelefonTitelLabel
        '
        Me.TelefonTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TelefonTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TelefonTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TelefonTitelLabel.Location = New System.Drawing.Point(3, 4)
        Me.TelefonTitelLabel.Name = "TelefonTitelLabel"
        Me.TelefonTitelLabel.Size = New System.Drawing.Size(166, 19)
        Me.TelefonTitelLabel.TabIndex = 0
        Me.TelefonTitelLabel.Text = "Telefon"
        Me.TelefonTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'FaxTitelLabel
        '
        Me.FaxTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FaxTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FaxTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.FaxTitelLabel.Location = New System.Drawing.Point(175, 4)
        Me.FaxTitelLabel.Name = "FaxTitelLabel"
        Me.FaxTitelLabel.Size = New System.Drawing.Size(166, 19)
        Me.FaxTitelLabel.TabIndex = 2
        Me.FaxTitelLabel.Text = "Fax"
        Me.FaxTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'FaxTextBox
        '
        Me.FaxTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FaxTextBox.Location = New System.Drawing.Point(175, 32)
        Me.FaxTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.FaxTextBox.MaxLength = 255
        Me.FaxTextBox.Name = "FaxTextBox"
        Me.FaxTextBox.Size = New System.Drawing.Size(159, 20)
        Me.FaxTextBox.TabIndex = 3
        Me.FaxTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'FunktionTitelLabel
        '
        Me.FunktionTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FunktionTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FunktionTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.FunktionTitelLabel.Location = New System.Drawing.Point(347, 4)
        Me.FunktionTitelLabel.Name = "FunktionTitelLabel"
        Me.FunktionTitelLabel.Size = New System.Drawing.Size(166, 19)
        Me.FunktionTitelLabel.TabIndex = 4
        Me.FunktionTitelLabel.Text = "Funktion"
        Me.FunktionTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'FunktionTextBox
        '
        Me.FunktionTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FunktionTextBox.Location = New System.Drawing.Point(347, 32)
        Me.FunktionTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.FunktionTextBox.MaxLength = 255
        Me.FunktionTextBox.Name = "FunktionTextBox"
        Me.FunktionTextBox.Size = New System.Drawing.Size(159, 20)
        Me.FunktionTextBox.TabIndex = 5
        Me.FunktionTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'BrancheTitelLabel
        '
        Me.BrancheTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrancheTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrancheTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.BrancheTitelLabel.Location = New System.Drawing.Point(519, 4)
        Me.BrancheTitelLabel.Name = "BrancheTitelLabel"
        Me.BrancheTitelLabel.Size = New System.Drawing.Size(196, 19)
        Me.BrancheTitelLabel.TabIndex = 6
        Me.BrancheTitelLabel.Text = "Branche"
        Me.BrancheTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'BrancheDropDown
        '
        Me.BrancheDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrancheDropDown.DefaultItemsCountInDropDown = 8
        Me.BrancheDropDown.DisplayMember = "Branche"
        Me.BrancheDropDown.DropDownAnimationEnabled = True
        Me.BrancheDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.BrancheDropDown.Location = New System.Drawing.Point(519, 32)
        Me.BrancheDropDown.Name = "BrancheDropDown"
        Me.BrancheDropDown.Size = New System.Drawing.Size(196, 20)
        Me.BrancheDropDown.TabIndex = 7
        Me.BrancheDropDown.ThemeName = "ControlDefaultNORROVIO"
        Me.BrancheDropDown.ValueMember = "BranchenID"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.EMailTextBox, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.EMailTitelLabel, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.EMailWiederholenTitelLabel, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.EMailWiederholenTextBox, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.KommunikationsspracheTitelLabel, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.KommunikationsspracheDropDown, 2, 1)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(0, 208)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(718, 58)
        Me.TableLayoutPanel11.TabIndex = 4
        '
        'EMailTextBox
        '
        Me.EMailTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EMailTextBox.Location = New System.Drawing.Point(3, 33)
        Me.EMailTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.EMailTextBox.MaxLength = 255
        Me.EMailTextBox.Name = "EMailTextBox"
        Me.EMailTextBox.NullText = "Pflichtfeld"
        Me.EMailTextBox.Size = New System.Drawing.Size(245, 20)
        Me.EMailTextBox.TabIndex = 1
        Me.EMailTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'EMailTitelLabel
        '
        Me.EMailTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EMailTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EMailTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.EMailTitelLabel.Location = New System.Drawing.Point(3, 5)
        Me.EMailTitelLabel.Name = "EMailTitelLabel"
        Me.EMailTitelLabel.Size = New System.Drawing.Size(252, 19)
        Me.EMailTitelLabel.TabIndex = 0
        Me.EMailTitelLabel.Text = "E-Mail"
        Me.EMailTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'EMailWiederholenTitelLabel
        '
        Me.EMailWiederholenTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EMailWiederholenTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EMailWiederholenTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.EMailWiederholenTitelLabel.Location = New System.Drawing.Point(261, 5)
        Me.EMailWiederholenTitelLabel.Name = "EMailWiederholenTitelLabel"
        Me.EMailWiederholenTitelLabel.Size = New System.Drawing.Size(252, 19)
        Me.EMailWiederholenTitelLabel.TabIndex = 2
        Me.EMailWiederholenTitelLabel.Text = "E-Mail wiederholen"
        Me.EMailWiederholenTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'EMailWiederholenTextBox
        '
        Me.EMailWiederholenTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EMailWiederholenTextBox.Location = New System.Drawing.Point(261, 33)
        Me.EMailWiederholenTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.EMailWiederholenTextBox.MaxLength = 255
        Me.EMailWiederholenTextBox.Name = "EMailWiederholenTextBox"
        Me.EMailWiederholenTextBox.NullText = "Pflichtfeld"
        Me.EMailWiederholenTextBox.Size = New System.Drawing.Size(245, 20)
        Me.EMailWiederholenTextBox.TabIndex = 3
        Me.EMailWiederholenTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'KommunikationsspracheTitelLabel
        '
        Me.KommunikationsspracheTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KommunikationsspracheTitelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KommunikationsspracheTitelLabel.ForeColor = System.Drawing.Color.DimGray
        Me.KommunikationsspracheTitelLabel.Location = New System.Drawing.Point(519, 5)
        Me.KommunikationsspracheTitelLabel.Name = "KommunikationsspracheTitelLabel"
        Me.KommunikationsspracheTitelLabel.Size = New System.Drawing.Size(196, 19)
        Me.KommunikationsspracheTitelLabel.TabIndex = 4
        Me.KommunikationsspracheTitelLabel.Text = "Kommunikationssprache"
        Me.KommunikationsspracheTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'KommunikationsspracheDropDown
        '
        Me.KommunikationsspracheDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KommunikationsspracheDropDown.DefaultItemsCountInDropDown = 8
        Me.KommunikationsspracheDropDown.DisplayMember = "SprachabhängigeBezeichnung"
        Me.KommunikationsspracheDropDown.DropDownAnimationEnabled = True
        Me.KommunikationsspracheDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.KommunikationsspracheDropDown.Location = New System.Drawing.Point(519, 33)
        Me.KommunikationsspracheDropDown.Name = "KommunikationsspracheDropDown"
        Me.KommunikationsspracheDropDown.Size = New System.Drawing.Size(196, 20)
        Me.KommunikationsspracheDropDown.TabIndex = 5
        Me.KommunikationsspracheDropDown.ThemeName = "ControlDefaultNORROVIO"
        Me.KommunikationsspracheDropDown.ValueMember = "LngID"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.TableLayoutPanel5)
        Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(3, 80)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.RadGroupBox1.Size = New System.Drawing.Size(738, 71)
        Me.RadGroupBox1.TabIndex = 5
        Me.RadGroupBox1.ThemeName = "ControlDefaultNORROVIO"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.StatusTitelLabel, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(734, 67)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'StatusTitelLabel
        '
        Me.StatusTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.StatusTitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.StatusTitelLabel.Location = New System.Drawing.Point(3, 4)
        Me.StatusTitelLabel.Name = "StatusTitelLabel"
        Me.StatusTitelLabel.Size = New System.Drawing.Size(56, 25)
        Me.StatusTitelLabel.TabIndex = 0
        Me.StatusTitelLabel.Text = "Status"
        Me.StatusTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.ErneutButton, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 34)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(734, 33)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'ErneutButton
        '
        Me.ErneutButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ErneutButton.Location = New System.Drawing.Point(619, 3)
        Me.ErneutButton.Name = "ErneutButton"
        Me.ErneutButton.Size = New System.Drawing.Size(112, 27)
        Me.ErneutButton.TabIndex = 1
        Me.ErneutButton.Text = "Erneut senden"
        Me.ErneutButton.ThemeName = "ControlDefaultNORROVIO"
        Me.ErneutButton.Visible = False
        '
        'RadSeparator1
        '
        Me.RadSeparator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSeparator1.Location = New System.Drawing.Point(3, 70)
        Me.RadSeparator1.Name = "RadSeparator1"
        Me.RadSeparator1.Size = New System.Drawing.Size(738, 4)
        Me.RadSeparator1.TabIndex = 3
        Me.RadSeparator1.ThemeName = "ControlDefaultNORROVIO"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.NORROVIOLogoPictureBox, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SpracheTitelLabel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SpracheDropDown, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(738, 61)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'NORROVIOLogoPictureBox
        '
        Me.NORROVIOLogoPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NORROVIOLogoPictureBox.DefaultImage = Nothing
        Me.NORROVIOLogoPictureBox.DefaultSvgImageXml = ""
        Me.NORROVIOLogoPictureBox.DefaultText = Nothing
        Me.NORROVIOLogoPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NORROVIOLogoPictureBox.Image = Global.NORROVIO.My.Resources.Resources.NORROVIO_Icon_Schriftzug
        Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
        Me.TableLayoutPanel2.SetRowSpan(Me.NORROVIOLogoPictureBox, 2)
        Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(363, 55)
        Me.NORROVIOLogoPictureBox.TabIndex = 78
        Me.NORROVIOLogoPictureBox.TabStop = False
        '
        'SpracheTitelLabel
        '
        Me.SpracheTitelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SpracheTitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpracheTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.SpracheTitelLabel.Location = New System.Drawing.Point(593, 3)
        Me.SpracheTitelLabel.Name = "SpracheTitelLabel"
        Me.SpracheTitelLabel.Size = New System.Drawing.Size(69, 24)
        Me.SpracheTitelLabel.TabIndex = 0
        Me.SpracheTitelLabel.Text = "Sprache"
        Me.SpracheTitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'SpracheDropDown
        '
        Me.SpracheDropDown.DefaultItemsCountInDropDown = 8
        Me.SpracheDropDown.DisplayMember = "SprachabhängigeBezeichnung"
        Me.SpracheDropDown.DropDownAnimationEnabled = True
        Me.SpracheDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.SpracheDropDown.Location = New System.Drawing.Point(593, 33)
        Me.SpracheDropDown.Name = "SpracheDropDown"
        Me.SpracheDropDown.Size = New System.Drawing.Size(112, 20)
        Me.SpracheDropDown.TabIndex = 1
        Me.SpracheDropDown.ThemeName = "ControlDefaultNORROVIO"
        Me.SpracheDropDown.ValueMember = "LngID"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Ladekringel, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel2, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 441)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(738, 73)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'Ladekringel
        '
        Me.Ladekringel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Ladekringel.Location = New System.Drawing.Point(30, 15)
        Me.Ladekringel.Margin = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me.Ladekringel.Name = "Ladekringel"
        Me.Ladekringel.Size = New System.Drawing.Size(42, 42)
        Me.Ladekringel.TabIndex = 0
        Me.Ladekringel.Text = "RadWaitingBar1"
        Me.Ladekringel.ThemeName = "ControlDefaultNORROVIO"
        Me.Ladekringel.WaitingIndicators.Add(Me.DotsRingWaitingBarIndicatorElement1)
        Me.Ladekringel.WaitingSpeed = 50
        Me.Ladekringel.WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsRing
        Me.DotsRingWaitingBarIndicatorElement1.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement1.ElementColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement1.ElementColor2 = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement1.ElementColor3 = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement1.Name = "DotsRingWaitingBarIndicatorElement1"
        Me.DotsRingWaitingBarIndicatorElement1.RotationDirection = Telerik.WinControls.UI.RotationDirection.Clockwise
        Me.DotsRingWaitingBarIndicatorElement1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement1.UseCompatibleTextRendering = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel2.Controls.Add(Me.SchließenButton)
        Me.FlowLayoutPanel2.Controls.Add(Me.RegistrierenButton)
        Me.FlowLayoutPanel2.Controls.Add(Me.OfflineAktivierungButton)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(277, 17)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(461, 38)
        Me.FlowLayoutPanel2.TabIndex = 1
        '
        'SchließenButton
        '
        Me.SchließenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SchließenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchließenButton.Location = New System.Drawing.Point(316, 3)
        Me.SchließenButton.Name = "SchließenButton"
        Me.SchließenButton.Size = New System.Drawing.Size(142, 32)
        Me.SchließenButton.TabIndex = 2
        Me.SchließenButton.Text = "Schließen"
        Me.SchließenButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'RegistrierenButton
        '
        Me.RegistrierenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RegistrierenButton.Location = New System.Drawing.Point(168, 3)
        Me.RegistrierenButton.Name = "RegistrierenButton"
        Me.RegistrierenButton.Size = New System.Drawing.Size(142, 32)
        Me.RegistrierenButton.TabIndex = 1
        Me.RegistrierenButton.Text = "Registrieren"
        Me.RegistrierenButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'OfflineAktivierungButton
        '
        Me.OfflineAktivierungButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OfflineAktivierungButton.Location = New System.Drawing.Point(3, 3)
        Me.OfflineAktivierungButton.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.OfflineAktivierungButton.Name = "OfflineAktivierungButton"
        Me.OfflineAktivierungButton.Size = New System.Drawing.Size(142, 32)
        Me.OfflineAktivierungButton.TabIndex = 0
        Me.OfflineAktivierungButton.Text = "Offline-Aktivierung"
        Me.OfflineAktivierungButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'StatusWorker
        '
        Me.StatusWorker.WorkerReportsProgress = True
        Me.StatusWorker.WorkerSupportsCancellation = True
        '
        'RegistrierungsWorker
        '
        Me.RegistrierungsWorker.WorkerReportsProgress = True
        Me.RegistrierungsWorker.WorkerSupportsCancellation = True
        '
        'Timer
        '
        Me.Timer.Interval = 3000
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.DetailsLabel, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.StatusLabel, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.StatusPictureBox, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(550, 34)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'StatusPictureBox
        '
        Me.StatusPictureBox.DefaultImage = Nothing
        Me.StatusPictureBox.DefaultSvgImageXml = ""
        Me.StatusPictureBox.DefaultText = Nothing
        Me.StatusPictureBox.Image = Global.NORROVIO.My.Resources.Resources.waitingClock_32x32
        Me.StatusPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.StatusPictureBox.Name = "StatusPictureBox"
        Me.StatusPictureBox.Size = New System.Drawing.Size(28, 28)
        Me.StatusPictureBox.TabIndex = 85
        Me.StatusPictureBox.TabStop = False
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.StatusLabel.ForeColor = System.Drawing.Color.DimGray
        Me.StatusLabel.Location = New System.Drawing.Point(37, 6)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(431, 21)
        Me.StatusLabel.TabIndex = 86
        Me.StatusLabel.Text = "E-Mail wurde versandt. Bitte bestätigen Sie die Registrierung."
        '
        'DetailsLabel
        '
        Me.DetailsLabel.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.DetailsLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DetailsLabel.AutoSize = True
        Me.DetailsLabel.DisabledLinkColor = System.Drawing.Color.DimGray
        Me.DetailsLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.DetailsLabel.LinkColor = System.Drawing.Color.DimGray
        Me.DetailsLabel.Location = New System.Drawing.Point(474, 10)
        Me.DetailsLabel.Name = "DetailsLabel"
        Me.DetailsLabel.Size = New System.Drawing.Size(42, 13)
        Me.DetailsLabel.TabIndex = 87
        Me.DetailsLabel.TabStop = True
        Me.DetailsLabel.Text = "Details"
        Me.DetailsLabel.Visible = False
        Me.DetailsLabel.VisitedLinkColor = System.Drawing.Color.DimGray
        '
        'Lizenzierung
        '
        Me.AcceptButton = Me.RegistrierenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.SchließenButton
        Me.ClientSize = New System.Drawing.Size(764, 517)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Lizenzierung"
        Me.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Text = "Lizenzierung"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.FirmaTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirmaTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NachnameTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnredeDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnredeTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitelTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitelDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VornameTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VornameTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NachnameTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PersönlicheDatenTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.StraßeTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLZTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrtTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LandTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLZTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StraßeTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrtTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LandDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraRadDropDownList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.TelefonTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TelefonTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaxTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaxTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FunktionTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FunktionTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrancheTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrancheDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.EMailTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EMailTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EMailWiederholenTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EMailWiederholenTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KommunikationsspracheTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KommunikationsspracheDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.StatusTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.ErneutButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpracheTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpracheDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.Ladekringel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.SchließenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RegistrierenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OfflineAktivierungButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.StatusPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
