Namespace UI.Last
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessuhrenGrafikSettings
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFK = New Telerik.WinControls.UI.RadLabel()
        Me.cmdFKColor = New System.Windows.Forms.Button()
        Me.cboFKLineWidth = New System.Windows.Forms.ComboBox()
        Me.grbProfile = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.lblProfil = New Telerik.WinControls.UI.RadLabel()
        Me.lblFarbe = New Telerik.WinControls.UI.RadLabel()
        Me.lblStaerke = New Telerik.WinControls.UI.RadLabel()
        Me.chkAktiv1 = New System.Windows.Forms.CheckBox()
        Me.cboProfil1 = New System.Windows.Forms.ComboBox()
        Me.cmdColor1 = New System.Windows.Forms.Button()
        Me.cboLineWidth1 = New System.Windows.Forms.ComboBox()
        Me.chkAktiv2 = New System.Windows.Forms.CheckBox()
        Me.cboProfil2 = New System.Windows.Forms.ComboBox()
        Me.cmdColor2 = New System.Windows.Forms.Button()
        Me.cboLineWidth2 = New System.Windows.Forms.ComboBox()
        Me.chkAktiv3 = New System.Windows.Forms.CheckBox()
        Me.cboProfil3 = New System.Windows.Forms.ComboBox()
        Me.cmdColor3 = New System.Windows.Forms.Button()
        Me.cboLineWidth3 = New System.Windows.Forms.ComboBox()
        Me.chkAktiv4 = New System.Windows.Forms.CheckBox()
        Me.cboProfil4 = New System.Windows.Forms.ComboBox()
        Me.cmdColor4 = New System.Windows.Forms.Button()
        Me.cboLineWidth4 = New System.Windows.Forms.ComboBox()
        Me.chkAktiv5 = New System.Windows.Forms.CheckBox()
        Me.cboProfil5 = New System.Windows.Forms.ComboBox()
        Me.cmdColor5 = New System.Windows.Forms.Button()
        Me.cboLineWidth5 = New System.Windows.Forms.ComboBox()
        Me.chkAktiv6 = New System.Windows.Forms.CheckBox()
        Me.cboProfil6 = New System.Windows.Forms.ComboBox()
        Me.cmdColor6 = New System.Windows.Forms.Button()
        Me.cboLineWidth6 = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.ColDialog = New System.Windows.Forms.ColorDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.grbProfile.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grbProfile, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(372, 387)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 273)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 52)
        Me.GroupBox1.TabIndex = 74
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.48!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.52!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.6!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.4!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblFK, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdFKColor, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cboFKLineWidth, 3, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(360, 31)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'lblFK
        '
        Me.lblFK.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFK.Location = New System.Drawing.Point(55, 9)
        Me.lblFK.Name = "lblFK"
        Me.lblFK.Size = New System.Drawing.Size(161, 13)
        Me.lblFK.TabIndex = 68
        Me.lblFK.Text = "Fadenkreuz"
        '
        'cmdFKColor
        '
        Me.cmdFKColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFKColor.BackColor = System.Drawing.Color.Yellow
        Me.cmdFKColor.Location = New System.Drawing.Point(227, 5)
        Me.cmdFKColor.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cmdFKColor.Name = "cmdFKColor"
        Me.cmdFKColor.Size = New System.Drawing.Size(40, 21)
        Me.cmdFKColor.TabIndex = 69
        Me.cmdFKColor.UseVisualStyleBackColor = False
        '
        'cboFKLineWidth
        '
        Me.cboFKLineWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFKLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFKLineWidth.FormattingEnabled = True
        Me.cboFKLineWidth.Location = New System.Drawing.Point(283, 5)
        Me.cboFKLineWidth.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cboFKLineWidth.Name = "cboFKLineWidth"
        Me.cboFKLineWidth.Size = New System.Drawing.Size(69, 21)
        Me.cboFKLineWidth.TabIndex = 70
        '
        'grbProfile
        '
        Me.grbProfile.Controls.Add(Me.TableLayoutPanel3)
        Me.grbProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbProfile.Location = New System.Drawing.Point(3, 3)
        Me.grbProfile.Name = "grbProfile"
        Me.grbProfile.Size = New System.Drawing.Size(366, 264)
        Me.grbProfile.TabIndex = 73
        Me.grbProfile.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.48468!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.51811!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.59888!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.39833!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblProfil, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblFarbe, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblStaerke, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.chkAktiv1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cboProfil1, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdColor1, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cboLineWidth1, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkAktiv2, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cboProfil2, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdColor2, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cboLineWidth2, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.chkAktiv3, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.cboProfil3, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdColor3, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.cboLineWidth3, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.chkAktiv4, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.cboProfil4, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdColor4, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.cboLineWidth4, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.chkAktiv5, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.cboProfil5, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdColor5, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.cboLineWidth5, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.chkAktiv6, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.cboProfil6, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdColor6, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.cboLineWidth6, 3, 6)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(360, 243)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'lblProfil
        '
        Me.lblProfil.AutoSize = True
        Me.lblProfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfil.Location = New System.Drawing.Point(55, 3)
        Me.lblProfil.Margin = New System.Windows.Forms.Padding(3)
        Me.lblProfil.Name = "lblProfil"
        Me.lblProfil.Size = New System.Drawing.Size(36, 13)
        Me.lblProfil.TabIndex = 60
        Me.lblProfil.Text = "Profil"
        '
        'lblFarbe
        '
        Me.lblFarbe.AutoSize = True
        Me.lblFarbe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFarbe.Location = New System.Drawing.Point(222, 3)
        Me.lblFarbe.Margin = New System.Windows.Forms.Padding(3)
        Me.lblFarbe.Name = "lblFarbe"
        Me.lblFarbe.Size = New System.Drawing.Size(39, 13)
        Me.lblFarbe.TabIndex = 62
        Me.lblFarbe.Text = "Farbe"
        '
        'lblStaerke
        '
        Me.lblStaerke.AutoSize = True
        Me.lblStaerke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStaerke.Location = New System.Drawing.Point(278, 3)
        Me.lblStaerke.Margin = New System.Windows.Forms.Padding(3)
        Me.lblStaerke.Name = "lblStaerke"
        Me.lblStaerke.Size = New System.Drawing.Size(44, 13)
        Me.lblStaerke.TabIndex = 63
        Me.lblStaerke.Text = "Stärke"
        '
        'chkAktiv1
        '
        Me.chkAktiv1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv1.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAktiv1.Location = New System.Drawing.Point(12, 22)
        Me.chkAktiv1.Name = "chkAktiv1"
        Me.chkAktiv1.Size = New System.Drawing.Size(37, 31)
        Me.chkAktiv1.TabIndex = 64
        Me.chkAktiv1.Text = "1."
        Me.chkAktiv1.UseVisualStyleBackColor = True
        '
        'cboProfil1
        '
        Me.cboProfil1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProfil1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil1.FormattingEnabled = True
        Me.cboProfil1.Location = New System.Drawing.Point(60, 27)
        Me.cboProfil1.Margin = New System.Windows.Forms.Padding(8, 5, 8, 5)
        Me.cboProfil1.Name = "cboProfil1"
        Me.cboProfil1.Size = New System.Drawing.Size(151, 21)
        Me.cboProfil1.TabIndex = 65
        '
        'cmdColor1
        '
        Me.cmdColor1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdColor1.BackColor = System.Drawing.Color.Red
        Me.cmdColor1.Location = New System.Drawing.Point(227, 27)
        Me.cmdColor1.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cmdColor1.Name = "cmdColor1"
        Me.cmdColor1.Size = New System.Drawing.Size(40, 21)
        Me.cmdColor1.TabIndex = 66
        Me.cmdColor1.UseVisualStyleBackColor = False
        '
        'cboLineWidth1
        '
        Me.cboLineWidth1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLineWidth1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth1.FormattingEnabled = True
        Me.cboLineWidth1.Location = New System.Drawing.Point(283, 27)
        Me.cboLineWidth1.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cboLineWidth1.Name = "cboLineWidth1"
        Me.cboLineWidth1.Size = New System.Drawing.Size(69, 21)
        Me.cboLineWidth1.TabIndex = 67
        '
        'chkAktiv2
        '
        Me.chkAktiv2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv2.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAktiv2.Location = New System.Drawing.Point(12, 59)
        Me.chkAktiv2.Name = "chkAktiv2"
        Me.chkAktiv2.Size = New System.Drawing.Size(37, 31)
        Me.chkAktiv2.TabIndex = 68
        Me.chkAktiv2.Text = "2."
        Me.chkAktiv2.UseVisualStyleBackColor = True
        '
        'cboProfil2
        '
        Me.cboProfil2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProfil2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil2.FormattingEnabled = True
        Me.cboProfil2.Location = New System.Drawing.Point(60, 64)
        Me.cboProfil2.Margin = New System.Windows.Forms.Padding(8, 5, 8, 5)
        Me.cboProfil2.Name = "cboProfil2"
        Me.cboProfil2.Size = New System.Drawing.Size(151, 21)
        Me.cboProfil2.TabIndex = 69
        '
        'cmdColor2
        '
        Me.cmdColor2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdColor2.BackColor = System.Drawing.Color.Blue
        Me.cmdColor2.Location = New System.Drawing.Point(227, 64)
        Me.cmdColor2.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cmdColor2.Name = "cmdColor2"
        Me.cmdColor2.Size = New System.Drawing.Size(40, 21)
        Me.cmdColor2.TabIndex = 70
        Me.cmdColor2.UseVisualStyleBackColor = False
        '
        'cboLineWidth2
        '
        Me.cboLineWidth2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLineWidth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth2.FormattingEnabled = True
        Me.cboLineWidth2.Location = New System.Drawing.Point(283, 64)
        Me.cboLineWidth2.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cboLineWidth2.Name = "cboLineWidth2"
        Me.cboLineWidth2.Size = New System.Drawing.Size(69, 21)
        Me.cboLineWidth2.TabIndex = 71
        '
        'chkAktiv3
        '
        Me.chkAktiv3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv3.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAktiv3.Location = New System.Drawing.Point(12, 96)
        Me.chkAktiv3.Name = "chkAktiv3"
        Me.chkAktiv3.Size = New System.Drawing.Size(37, 31)
        Me.chkAktiv3.TabIndex = 72
        Me.chkAktiv3.Text = "3."
        Me.chkAktiv3.UseVisualStyleBackColor = True
        '
        'cboProfil3
        '
        Me.cboProfil3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProfil3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil3.FormattingEnabled = True
        Me.cboProfil3.Location = New System.Drawing.Point(60, 101)
        Me.cboProfil3.Margin = New System.Windows.Forms.Padding(8, 5, 8, 5)
        Me.cboProfil3.Name = "cboProfil3"
        Me.cboProfil3.Size = New System.Drawing.Size(151, 21)
        Me.cboProfil3.TabIndex = 73
        '
        'cmdColor3
        '
        Me.cmdColor3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdColor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColor3.Location = New System.Drawing.Point(227, 101)
        Me.cmdColor3.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cmdColor3.Name = "cmdColor3"
        Me.cmdColor3.Size = New System.Drawing.Size(40, 21)
        Me.cmdColor3.TabIndex = 74
        Me.cmdColor3.UseVisualStyleBackColor = False
        '
        'cboLineWidth3
        '
        Me.cboLineWidth3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLineWidth3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth3.FormattingEnabled = True
        Me.cboLineWidth3.Location = New System.Drawing.Point(283, 101)
        Me.cboLineWidth3.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cboLineWidth3.Name = "cboLineWidth3"
        Me.cboLineWidth3.Size = New System.Drawing.Size(69, 21)
        Me.cboLineWidth3.TabIndex = 75
        '
        'chkAktiv4
        '
        Me.chkAktiv4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv4.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAktiv4.Location = New System.Drawing.Point(12, 133)
        Me.chkAktiv4.Name = "chkAktiv4"
        Me.chkAktiv4.Size = New System.Drawing.Size(37, 31)
        Me.chkAktiv4.TabIndex = 76
        Me.chkAktiv4.Text = "4."
        Me.chkAktiv4.UseVisualStyleBackColor = True
        '
        'cboProfil4
        '
        Me.cboProfil4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProfil4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil4.FormattingEnabled = True
        Me.cboProfil4.Location = New System.Drawing.Point(60, 138)
        Me.cboProfil4.Margin = New System.Windows.Forms.Padding(8, 5, 8, 5)
        Me.cboProfil4.Name = "cboProfil4"
        Me.cboProfil4.Size = New System.Drawing.Size(151, 21)
        Me.cboProfil4.TabIndex = 77
        '
        'cmdColor4
        '
        Me.cmdColor4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdColor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColor4.Location = New System.Drawing.Point(227, 138)
        Me.cmdColor4.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cmdColor4.Name = "cmdColor4"
        Me.cmdColor4.Size = New System.Drawing.Size(40, 21)
        Me.cmdColor4.TabIndex = 78
        Me.cmdColor4.UseVisualStyleBackColor = False
        '
        'cboLineWidth4
        '
        Me.cboLineWidth4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLineWidth4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth4.FormattingEnabled = True
        Me.cboLineWidth4.Location = New System.Drawing.Point(283, 138)
        Me.cboLineWidth4.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cboLineWidth4.Name = "cboLineWidth4"
        Me.cboLineWidth4.Size = New System.Drawing.Size(69, 21)
        Me.cboLineWidth4.TabIndex = 79
        '
        'chkAktiv5
        '
        Me.chkAktiv5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv5.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAktiv5.Location = New System.Drawing.Point(12, 170)
        Me.chkAktiv5.Name = "chkAktiv5"
        Me.chkAktiv5.Size = New System.Drawing.Size(37, 31)
        Me.chkAktiv5.TabIndex = 80
        Me.chkAktiv5.Text = "5."
        Me.chkAktiv5.UseVisualStyleBackColor = True
        '
        'cboProfil5
        '
        Me.cboProfil5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProfil5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil5.FormattingEnabled = True
        Me.cboProfil5.Location = New System.Drawing.Point(60, 175)
        Me.cboProfil5.Margin = New System.Windows.Forms.Padding(8, 5, 8, 5)
        Me.cboProfil5.Name = "cboProfil5"
        Me.cboProfil5.Size = New System.Drawing.Size(151, 21)
        Me.cboProfil5.TabIndex = 81
        '
        'cmdColor5
        '
        Me.cmdColor5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdColor5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColor5.Location = New System.Drawing.Point(227, 175)
        Me.cmdColor5.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cmdColor5.Name = "cmdColor5"
        Me.cmdColor5.Size = New System.Drawing.Size(40, 21)
        Me.cmdColor5.TabIndex = 82
        Me.cmdColor5.UseVisualStyleBackColor = False
        '
        'cboLineWidth5
        '
        Me.cboLineWidth5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLineWidth5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth5.FormattingEnabled = True
        Me.cboLineWidth5.Location = New System.Drawing.Point(283, 175)
        Me.cboLineWidth5.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cboLineWidth5.Name = "cboLineWidth5"
        Me.cboLineWidth5.Size = New System.Drawing.Size(69, 21)
        Me.cboLineWidth5.TabIndex = 83
        '
        'chkAktiv6
        '
        Me.chkAktiv6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAktiv6.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAktiv6.Location = New System.Drawing.Point(12, 207)
        Me.chkAktiv6.Name = "chkAktiv6"
        Me.chkAktiv6.Size = New System.Drawing.Size(37, 33)
        Me.chkAktiv6.TabIndex = 84
        Me.chkAktiv6.Text = "6."
        Me.chkAktiv6.UseVisualStyleBackColor = True
        '
        'cboProfil6
        '
        Me.cboProfil6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProfil6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfil6.FormattingEnabled = True
        Me.cboProfil6.Location = New System.Drawing.Point(60, 213)
        Me.cboProfil6.Margin = New System.Windows.Forms.Padding(8, 5, 8, 5)
        Me.cboProfil6.Name = "cboProfil6"
        Me.cboProfil6.Size = New System.Drawing.Size(151, 21)
        Me.cboProfil6.TabIndex = 85
        '
        'cmdColor6
        '
        Me.cmdColor6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdColor6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColor6.Location = New System.Drawing.Point(227, 213)
        Me.cmdColor6.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cmdColor6.Name = "cmdColor6"
        Me.cmdColor6.Size = New System.Drawing.Size(40, 21)
        Me.cmdColor6.TabIndex = 86
        Me.cmdColor6.UseVisualStyleBackColor = False
        '
        'cboLineWidth6
        '
        Me.cboLineWidth6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLineWidth6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth6.FormattingEnabled = True
        Me.cboLineWidth6.Location = New System.Drawing.Point(283, 213)
        Me.cboLineWidth6.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.cboLineWidth6.Name = "cboLineWidth6"
        Me.cboLineWidth6.Size = New System.Drawing.Size(69, 21)
        Me.cboLineWidth6.TabIndex = 87
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdAbbrechen, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdOK, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 328)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(372, 59)
        Me.TableLayoutPanel2.TabIndex = 75
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdAbbrechen.Location = New System.Drawing.Point(270, 14)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(92, 30)
        Me.cmdAbbrechen.TabIndex = 71
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdOK.Location = New System.Drawing.Point(172, 14)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(92, 30)
        Me.cmdOK.TabIndex = 72
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'MessuhrenGrafikSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(372, 387)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MessuhrenGrafikSettings"
        Me.Text = "MessuhrenGrafikSettings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.grbProfile.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents grbProfile As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents lblProfil As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblFarbe As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ColDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents lblStaerke As Telerik.WinControls.UI.RadLabel
    Friend WithEvents chkAktiv1 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProfil1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdColor1 As System.Windows.Forms.Button
    Friend WithEvents cboLineWidth1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkAktiv2 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProfil2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdColor2 As System.Windows.Forms.Button
    Friend WithEvents cboLineWidth2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkAktiv3 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProfil3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdColor3 As System.Windows.Forms.Button
    Friend WithEvents cboLineWidth3 As System.Windows.Forms.ComboBox
    Friend WithEvents chkAktiv4 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProfil4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdColor4 As System.Windows.Forms.Button
    Friend WithEvents cboLineWidth4 As System.Windows.Forms.ComboBox
    Friend WithEvents chkAktiv5 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProfil5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdColor5 As System.Windows.Forms.Button
    Friend WithEvents cboLineWidth5 As System.Windows.Forms.ComboBox
    Friend WithEvents chkAktiv6 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProfil6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdColor6 As System.Windows.Forms.Button
    Friend WithEvents cboLineWidth6 As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblFK As Telerik.WinControls.UI.RadLabel
    Friend WithEvents cmdFKColor As System.Windows.Forms.Button
    Friend WithEvents cboFKLineWidth As System.Windows.Forms.ComboBox
End Class
End Namespace
