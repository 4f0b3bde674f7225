Namespace UI.Getriebe
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Op8SonderabtriebswelleForm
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
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.RTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.D4TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.D3TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.L6TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.L5TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.L4TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.L3TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.WerkstoffDropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.lblWS = New Telerik.WinControls.UI.RadLabel()
        Me.PictureBox2 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.WellenauswahlLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WellenauswahlRadDropDownList = New Telerik.WinControls.UI.RadDropDownList()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.WerkstoffDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.WellenauswahlRadDropDownList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(547, 398)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(527, 338)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.BTechnischerWert, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.RTechnischerWert, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.D4TechnischerWert, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.D3TechnischerWert, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.L6TechnischerWert, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.L5TechnischerWert, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.L4TechnischerWert, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.L3TechnischerWert, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 8)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(319, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 9
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(205, 332)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'BTechnischerWert
        '
        Me.BTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTechnischerWert.AutoSize = True
        Me.BTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTechnischerWert.BackColor = System.Drawing.Color.White
        Me.BTechnischerWert.Bezeichnung = "B"
        Me.BTechnischerWert.BorderHighlighted = False
        Me.BTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.BTechnischerWert.DefaultEinheitenID = CType(3, Short)
        Me.BTechnischerWert.EinheitenDropDownEnabled = True
        Me.BTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.BTechnischerWert.EnableLayoutWhitespace = False
        Me.BTechnischerWert.LabelWidth = 35
        Me.BTechnischerWert.Location = New System.Drawing.Point(3, 259)
        Me.BTechnischerWert.MassID = CType(15, NORROVIO.DriveControl.Einheiten.Maß)
        Me.BTechnischerWert.Maximum = CType(Nothing, Double?)
        Me.BTechnischerWert.Minimum = CType(Nothing, Double?)
        Me.BTechnischerWert.Name = "BTechnischerWert"
        Me.BTechnischerWert.ReadOnly = True
        Me.BTechnischerWert.Size = New System.Drawing.Size(199, 21)
        Me.BTechnischerWert.TabIndex = 27
        '
        'RTechnischerWert
        '
        Me.RTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTechnischerWert.AutoSize = True
        Me.RTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RTechnischerWert.BackColor = System.Drawing.Color.White
        Me.RTechnischerWert.Bezeichnung = "R"
        Me.RTechnischerWert.BorderHighlighted = False
        Me.RTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.RTechnischerWert.DefaultEinheitenID = CType(3, Short)
        Me.RTechnischerWert.EinheitenDropDownEnabled = True
        Me.RTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.RTechnischerWert.EnableLayoutWhitespace = False
        Me.RTechnischerWert.LabelWidth = 35
        Me.RTechnischerWert.Location = New System.Drawing.Point(3, 223)
        Me.RTechnischerWert.MassID = CType(15, NORROVIO.DriveControl.Einheiten.Maß)
        Me.RTechnischerWert.Maximum = CType(Nothing, Double?)
        Me.RTechnischerWert.Minimum = CType(Nothing, Double?)
        Me.RTechnischerWert.Name = "RTechnischerWert"
        Me.RTechnischerWert.Size = New System.Drawing.Size(199, 21)
        Me.RTechnischerWert.TabIndex = 26
        '
        'D4TechnischerWert
        '
        Me.D4TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.D4TechnischerWert.AutoSize = True
        Me.D4TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.D4TechnischerWert.BackColor = System.Drawing.Color.White
        Me.D4TechnischerWert.Bezeichnung = "D4"
        Me.D4TechnischerWert.BorderHighlighted = False
        Me.D4TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.D4TechnischerWert.DefaultEinheitenID = CType(3, Short)
        Me.D4TechnischerWert.EinheitenDropDownEnabled = True
        Me.D4TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.D4TechnischerWert.EnableLayoutWhitespace = False
        Me.D4TechnischerWert.LabelWidth = 35
        Me.D4TechnischerWert.Location = New System.Drawing.Point(3, 187)
        Me.D4TechnischerWert.MassID = CType(15, NORROVIO.DriveControl.Einheiten.Maß)
        Me.D4TechnischerWert.Maximum = CType(Nothing, Double?)
        Me.D4TechnischerWert.Minimum = CType(Nothing, Double?)
        Me.D4TechnischerWert.Name = "D4TechnischerWert"
        Me.D4TechnischerWert.ReadOnly = True
        Me.D4TechnischerWert.Size = New System.Drawing.Size(199, 21)
        Me.D4TechnischerWert.TabIndex = 25
        '
        'D3TechnischerWert
        '
        Me.D3TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.D3TechnischerWert.AutoSize = True
        Me.D3TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.D3TechnischerWert.BackColor = System.Drawing.Color.White
        Me.D3TechnischerWert.Bezeichnung = "D3"
        Me.D3TechnischerWert.BorderHighlighted = False
        Me.D3TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.D3TechnischerWert.DefaultEinheitenID = CType(3, Short)
        Me.D3TechnischerWert.EinheitenDropDownEnabled = True
        Me.D3TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.D3TechnischerWert.EnableLayoutWhitespace = False
        Me.D3TechnischerWert.LabelWidth = 35
        Me.D3TechnischerWert.Location = New System.Drawing.Point(3, 151)
        Me.D3TechnischerWert.MassID = CType(15, NORROVIO.DriveControl.Einheiten.Maß)
        Me.D3TechnischerWert.Maximum = CType(Nothing, Double?)
        Me.D3TechnischerWert.Minimum = CType(Nothing, Double?)
        Me.D3TechnischerWert.Name = "D3TechnischerWert"
        Me.D3TechnischerWert.Size = New System.Drawing.Size(199, 21)
        Me.D3TechnischerWert.TabIndex = 24
        '
        'L6TechnischerWert
        '
        Me.L6TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L6TechnischerWert.AutoSize = True
        Me.L6TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L6TechnischerWert.BackColor = System.Drawing.Color.White
        Me.L6TechnischerWert.Bezeichnung = "L6"
        Me.L6TechnischerWert.BorderHighlighted = False
        Me.L6TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.L6TechnischerWert.DefaultEinheitenID = CType(3, Short)
        Me.L6TechnischerWert.EinheitenDropDownEnabled = True
        Me.L6TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.L6TechnischerWert.EnableLayoutWhitespace = False
        Me.L6TechnischerWert.LabelWidth = 35
        Me.L6TechnischerWert.Location = New System.Drawing.Point(3, 115)
        Me.L6TechnischerWert.MassID = CType(15, NORROVIO.DriveControl.Einheiten.Maß)
        Me.L6TechnischerWert.Maximum = CType(Nothing, Double?)
        Me.L6TechnischerWert.Minimum = CType(Nothing, Double?)
        Me.L6TechnischerWert.Name = "L6TechnischerWert"
        Me.L6TechnischerWert.Size = New System.Drawing.Size(199, 21)
        Me.L6TechnischerWert.TabIndex = 23
        '
        'L5TechnischerWert
        '
        Me.L5TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L5TechnischerWert.AutoSize = True
        Me.L5TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L5TechnischerWert.BackColor = System.Drawing.Color.White
        Me.L5TechnischerWert.Bezeichnung = "L5"
        Me.L5TechnischerWert.BorderHighlighted = False
        Me.L5TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.L5TechnischerWert.DefaultEinheitenID = CType(3, Short)
        Me.L5TechnischerWert.EinheitenDropDownEnabled = True
        Me.L5TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.L5TechnischerWert.EnableLayoutWhitespace = False
        Me.L5TechnischerWert.LabelWidth = 35
        Me.L5TechnischerWert.Location = New System.Drawing.Point(3, 79)
        Me.L5TechnischerWert.MassID = CType(15, NORROVIO.DriveControl.Einheiten.Maß)
        Me.L5TechnischerWert.Maximum = CType(Nothing, Double?)
        Me.L5TechnischerWert.Minimum = CType(Nothing, Double?)
        Me.L5TechnischerWert.Name = "L5TechnischerWert"
        Me.L5TechnischerWert.Size = New System.Drawing.Size(199, 21)
        Me.L5TechnischerWert.TabIndex = 22
        '
        'L4TechnischerWert
        '
        Me.L4TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L4TechnischerWert.AutoSize = True
        Me.L4TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L4TechnischerWert.BackColor = System.Drawing.Color.White
        Me.L4TechnischerWert.Bezeichnung = "L4"
        Me.L4TechnischerWert.BorderHighlighted = False
        Me.L4TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.L4TechnischerWert.DefaultEinheitenID = CType(3, Short)
        Me.L4TechnischerWert.EinheitenDropDownEnabled = True
        Me.L4TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.L4TechnischerWert.EnableLayoutWhitespace = False
        Me.L4TechnischerWert.LabelWidth = 35
        Me.L4TechnischerWert.Location = New System.Drawing.Point(3, 43)
        Me.L4TechnischerWert.MassID = CType(15, NORROVIO.DriveControl.Einheiten.Maß)
        Me.L4TechnischerWert.Maximum = CType(Nothing, Double?)
        Me.L4TechnischerWert.Minimum = CType(Nothing, Double?)
        Me.L4TechnischerWert.Name = "L4TechnischerWert"
        Me.L4TechnischerWert.Size = New System.Drawing.Size(199, 21)
        Me.L4TechnischerWert.TabIndex = 21
        '
        'L3TechnischerWert
        '
        Me.L3TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L3TechnischerWert.AutoSize = True
        Me.L3TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.L3TechnischerWert.BackColor = System.Drawing.Color.White
        Me.L3TechnischerWert.Bezeichnung = "L3"
        Me.L3TechnischerWert.BorderHighlighted = False
        Me.L3TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.L3TechnischerWert.DefaultEinheitenID = CType(3, Short)
        Me.L3TechnischerWert.EinheitenDropDownEnabled = True
        Me.L3TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.L3TechnischerWert.EnableLayoutWhitespace = False
        Me.L3TechnischerWert.LabelWidth = 35
        Me.L3TechnischerWert.Location = New System.Drawing.Point(3, 7)
        Me.L3TechnischerWert.MassID = CType(15, NORROVIO.DriveControl.Einheiten.Maß)
        Me.L3TechnischerWert.Maximum = CType(Nothing, Double?)
        Me.L3TechnischerWert.Minimum = CType(Nothing, Double?)
        Me.L3TechnischerWert.Name = "L3TechnischerWert"
        Me.L3TechnischerWert.ReadOnly = True
        Me.L3TechnischerWert.Size = New System.Drawing.Size(199, 21)
        Me.L3TechnischerWert.TabIndex = 20
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.WerkstoffDropDown, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblWS, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 288)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(205, 44)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'WerkstoffDropDown
        '
        Me.WerkstoffDropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WerkstoffDropDown.DefaultItemsCountInDropDown = 8
        Me.WerkstoffDropDown.DropDownAnimationEnabled = True
        Me.WerkstoffDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.WerkstoffDropDown.Location = New System.Drawing.Point(67, 12)
        Me.WerkstoffDropDown.Name = "WerkstoffDropDown"
        Me.WerkstoffDropDown.Size = New System.Drawing.Size(135, 20)
        Me.WerkstoffDropDown.TabIndex = 31
        '
        'lblWS
        '
        Me.lblWS.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWS.AutoSize = True
        Me.lblWS.Location = New System.Drawing.Point(3, 15)
        Me.lblWS.Name = "lblWS"
        Me.lblWS.Size = New System.Drawing.Size(58, 13)
        Me.lblWS.TabIndex = 18
        Me.lblWS.Text = "Werkstoff"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.DefaultImage = Nothing
        Me.PictureBox2.DefaultSvgImageXml = ""
        Me.PictureBox2.DefaultText = Nothing
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = My.Resources.Res_Regelstrecke.Op8SonderabtriebswelleZeichnung
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(310, 332)
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.AbbrechenButton, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ÜbernehmenButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(10, 338)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(527, 60)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(414, 14)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(110, 32)
        Me.AbbrechenButton.TabIndex = 32
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(291, 14)
        Me.ÜbernehmenButton.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(110, 32)
        Me.ÜbernehmenButton.TabIndex = 31
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.WellenauswahlLabel, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.WellenauswahlRadDropDownList, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(278, 60)
        Me.TableLayoutPanel6.TabIndex = 33
        '
        'WellenauswahlLabel
        '
        Me.WellenauswahlLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.WellenauswahlLabel.AutoSize = True
        Me.WellenauswahlLabel.Location = New System.Drawing.Point(3, 23)
        Me.WellenauswahlLabel.Name = "WellenauswahlLabel"
        Me.WellenauswahlLabel.Size = New System.Drawing.Size(86, 13)
        Me.WellenauswahlLabel.TabIndex = 35
        Me.WellenauswahlLabel.Text = "Wellenauswahl"
        '
        'WellenauswahlRadDropDownList
        '
        Me.WellenauswahlRadDropDownList.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WellenauswahlRadDropDownList.DisplayMember = "Value"
        Me.WellenauswahlRadDropDownList.DropDownAnimationEnabled = True
        Me.WellenauswahlRadDropDownList.Location = New System.Drawing.Point(95, 20)
        Me.WellenauswahlRadDropDownList.Name = "WellenauswahlRadDropDownList"
        Me.WellenauswahlRadDropDownList.Size = New System.Drawing.Size(180, 20)
        Me.WellenauswahlRadDropDownList.TabIndex = 34
        Me.WellenauswahlRadDropDownList.ValueMember = "Key"
        Me.WellenauswahlRadDropDownList.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        '
        'Op8SonderabtriebswelleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(547, 398)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Op8SonderabtriebswelleForm"
        Me.Text = "Op0SonderabtriebswelleForm"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.WerkstoffDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.WellenauswahlRadDropDownList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents lblWS As Telerik.WinControls.UI.RadLabel
    Friend WithEvents WerkstoffDropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents L3TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents L4TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents L5TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents L6TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents D3TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents D4TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents RTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents PictureBox2 As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents WellenauswahlLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents WellenauswahlRadDropDownList As Telerik.WinControls.UI.RadDropDownList
End Class
End Namespace
