Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Programminfo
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SchließenButton = New Telerik.WinControls.UI.RadButton()
        Me.NORROVIOLogoPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Adresse = New Nova.UI.AddressNova()
        Me.PictureBox2 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.CopyrightLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.UpdateStatePictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Ladekringel = New Telerik.WinControls.UI.RadWaitingBar()
        Me.DotsRingWaitingBarIndicatorElement4 = New Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement()
        Me.UpdateStateLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DetailsLabel = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.RechnerTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.UpdatesSuchenAktualisierenButton = New Telerik.WinControls.UI.RadButton()
        Me.VersionTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.VersionLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DatumTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.VersionsdatumLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BenutzerTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BenutzerLabel = New Telerik.WinControls.UI.RadLabel()
        Me.RechnerLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DotsRingWaitingBarIndicatorElement1 = New Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement()
        Me.DotsRingWaitingBarIndicatorElement2 = New Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement()
        Me.DotsRingWaitingBarIndicatorElement3 = New Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement()
        Me.SearchUpdatesBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ExecuteUpdateBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SchließenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.UpdateStatePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ladekringel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.UpdatesSuchenAktualisierenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SchließenButton, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.NORROVIOLogoPictureBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(614, 392)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'SchließenButton
        '
        Me.SchließenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SchließenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchließenButton.Location = New System.Drawing.Point(497, 359)
        Me.SchließenButton.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.SchließenButton.Name = "SchließenButton"
        Me.SchließenButton.Size = New System.Drawing.Size(107, 30)
        Me.SchließenButton.TabIndex = 91
        Me.SchließenButton.Text = "Schließen"
        '
        'NORROVIOLogoPictureBox
        '
        Me.NORROVIOLogoPictureBox.DefaultImage = Nothing
        Me.NORROVIOLogoPictureBox.DefaultSvgImageXml = ""
        Me.NORROVIOLogoPictureBox.DefaultText = Nothing
        Me.NORROVIOLogoPictureBox.Image = My.Resources.Resources.NORROVIO_Icon_Schriftzug
        Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(57, 20)
        Me.NORROVIOLogoPictureBox.Margin = New System.Windows.Forms.Padding(20)
        Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
        Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(500, 40)
        Me.NORROVIOLogoPictureBox.TabIndex = 89
        Me.NORROVIOLogoPictureBox.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(3, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(608, 1)
        Me.Panel1.TabIndex = 90
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Adresse, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CopyrightLabel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 90)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(594, 263)
        Me.TableLayoutPanel2.TabIndex = 92
        '
        'Adresse
        '
        Me.Adresse.BackColor = System.Drawing.Color.White
        Me.Adresse.Email = "mailto:info@softwarehaus.example"
        Me.Adresse.Link = "http://www.softwarehaus.example"
        Me.Adresse.Location = New System.Drawing.Point(3, 90)
        Me.Adresse.Name = "Adresse"
        Me.Adresse.Size = New System.Drawing.Size(110, 145)
        Me.Adresse.TabIndex = 72
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox2.DefaultImage = Nothing
        Me.PictureBox2.DefaultSvgImageXml = ""
        Me.PictureBox2.DefaultText = Nothing
        Me.PictureBox2.Image = My.Resources.Resources.NovaIcon
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.TableLayoutPanel2.SetRowSpan(Me.PictureBox2, 2)
        Me.PictureBox2.Size = New System.Drawing.Size(104, 81)
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.AutoSize = True
        Me.CopyrightLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CopyrightLabel.ForeColor = System.Drawing.Color.Black
        Me.CopyrightLabel.Location = New System.Drawing.Point(181, 0)
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.CopyrightLabel.Size = New System.Drawing.Size(258, 19)
        Me.CopyrightLabel.TabIndex = 70
        Me.CopyrightLabel.Text = "Copyright © 2007-2017 Fensania GmbH"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.UpdateStatePictureBox, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Ladekringel, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.UpdateStateLabel, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DetailsLabel, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(181, 22)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(410, 62)
        Me.TableLayoutPanel3.TabIndex = 71
        '
        'UpdateStatePictureBox
        '
        Me.UpdateStatePictureBox.DefaultImage = Nothing
        Me.UpdateStatePictureBox.DefaultSvgImageXml = ""
        Me.UpdateStatePictureBox.DefaultText = Nothing
        Me.UpdateStatePictureBox.Location = New System.Drawing.Point(48, 15)
        Me.UpdateStatePictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.UpdateStatePictureBox.Name = "UpdateStatePictureBox"
        Me.UpdateStatePictureBox.Size = New System.Drawing.Size(32, 32)
        Me.UpdateStatePictureBox.TabIndex = 92
        Me.UpdateStatePictureBox.TabStop = False
        '
        'Ladekringel
        '
        Me.Ladekringel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Ladekringel.Location = New System.Drawing.Point(3, 13)
        Me.Ladekringel.Name = "Ladekringel"
        Me.Ladekringel.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Ladekringel.Size = New System.Drawing.Size(42, 36)
        Me.Ladekringel.StretchIndicatorsHorizontally = True
        Me.Ladekringel.StretchIndicatorsVertically = False
        Me.Ladekringel.TabIndex = 91
        Me.Ladekringel.Text = "RadWaitingBar1"
        Me.Ladekringel.ThemeName = "ControlDefault"
        Me.Ladekringel.WaitingDirection = Telerik.WinControls.ProgressOrientation.Right
        Me.Ladekringel.WaitingIndicators.Add(Me.DotsRingWaitingBarIndicatorElement4)
        Me.Ladekringel.WaitingIndicatorSize = New System.Drawing.Size(30, 30)
        Me.Ladekringel.WaitingSpeed = 35
        Me.Ladekringel.WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsRing
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).StretchIndicatorsHorizontally = True
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).StretchIndicatorsVertically = False
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingIndicatorSize = New System.Drawing.Size(30, 30)
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingBarOrientation = System.Windows.Forms.Orientation.Vertical
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingDirection = Telerik.WinControls.ProgressOrientation.Right
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingSpeed = 35
        CType(Me.Ladekringel.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingStep = 1
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarContentElement).WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsRing
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).ProgressOrientation = Telerik.WinControls.ProgressOrientation.Right
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).Dash = False
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).BackColor2 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).BackColor3 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).BackColor4 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.Ladekringel.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        '
        'DotsRingWaitingBarIndicatorElement4
        '
        Me.DotsRingWaitingBarIndicatorElement4.DotRadius = 1
        Me.DotsRingWaitingBarIndicatorElement4.ElementColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement4.ElementColor2 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement4.ElementColor3 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement4.Name = "DotsRingWaitingBarIndicatorElement4"
        Me.DotsRingWaitingBarIndicatorElement4.Radius = 10
        '
        'UpdateStateLabel
        '
        Me.UpdateStateLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.UpdateStateLabel.AutoSize = True
        Me.UpdateStateLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UpdateStateLabel.ForeColor = System.Drawing.Color.Black
        Me.UpdateStateLabel.Location = New System.Drawing.Point(83, 21)
        Me.UpdateStateLabel.Name = "UpdateStateLabel"
        Me.UpdateStateLabel.Size = New System.Drawing.Size(146, 19)
        Me.UpdateStateLabel.TabIndex = 81
        Me.UpdateStateLabel.Text = "Suche nach Updates ..."
        Me.UpdateStateLabel.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DetailsLabel
        '
        Me.DetailsLabel.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.DetailsLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DetailsLabel.AutoSize = True
        Me.DetailsLabel.DisabledLinkColor = System.Drawing.Color.DimGray
        Me.DetailsLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.DetailsLabel.LinkColor = System.Drawing.Color.DimGray
        Me.DetailsLabel.Location = New System.Drawing.Point(235, 24)
        Me.DetailsLabel.Name = "DetailsLabel"
        Me.DetailsLabel.Size = New System.Drawing.Size(42, 13)
        Me.DetailsLabel.TabIndex = 90
        Me.DetailsLabel.TabStop = True
        Me.DetailsLabel.Text = "Details"
        Me.DetailsLabel.Visible = False
        Me.DetailsLabel.VisitedLinkColor = System.Drawing.Color.DimGray
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.RechnerTitelLabel, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.UpdatesSuchenAktualisierenButton, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.VersionTitelLabel, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.VersionLabel, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.DatumTitelLabel, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.VersionsdatumLabel, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.BenutzerTitelLabel, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.BenutzerLabel, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.RechnerLabel, 1, 6)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(181, 90)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 7
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.03962!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.48019!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.48019!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.03962!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.48019!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.48019!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(410, 170)
        Me.TableLayoutPanel4.TabIndex = 73
        '
        'RechnerTitelLabel
        '
        Me.RechnerTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RechnerTitelLabel.AutoSize = True
        Me.RechnerTitelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RechnerTitelLabel.ForeColor = System.Drawing.Color.Black
        Me.RechnerTitelLabel.Location = New System.Drawing.Point(3, 146)
        Me.RechnerTitelLabel.Name = "RechnerTitelLabel"
        Me.RechnerTitelLabel.Size = New System.Drawing.Size(61, 19)
        Me.RechnerTitelLabel.TabIndex = 89
        Me.RechnerTitelLabel.Text = "Rechner:"
        '
        'UpdatesSuchenAktualisierenButton
        '
        Me.UpdatesSuchenAktualisierenButton.Location = New System.Drawing.Point(3, 3)
        Me.UpdatesSuchenAktualisierenButton.Name = "UpdatesSuchenAktualisierenButton"
        Me.UpdatesSuchenAktualisierenButton.Size = New System.Drawing.Size(129, 30)
        Me.UpdatesSuchenAktualisierenButton.TabIndex = 82
        Me.UpdatesSuchenAktualisierenButton.Text = "&Jetzt aktualisieren"
        '
        'VersionTitelLabel
        '
        Me.VersionTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VersionTitelLabel.AutoSize = True
        Me.VersionTitelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.VersionTitelLabel.ForeColor = System.Drawing.Color.Black
        Me.VersionTitelLabel.Location = New System.Drawing.Point(3, 55)
        Me.VersionTitelLabel.Name = "VersionTitelLabel"
        Me.VersionTitelLabel.Size = New System.Drawing.Size(57, 19)
        Me.VersionTitelLabel.TabIndex = 83
        Me.VersionTitelLabel.Text = "Version:"
        '
        'VersionLabel
        '
        Me.VersionLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.VersionLabel.ForeColor = System.Drawing.Color.Black
        Me.VersionLabel.Location = New System.Drawing.Point(208, 55)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(50, 19)
        Me.VersionLabel.TabIndex = 84
        Me.VersionLabel.Text = "4.0.0.0"
        '
        'DatumTitelLabel
        '
        Me.DatumTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DatumTitelLabel.AutoSize = True
        Me.DatumTitelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DatumTitelLabel.ForeColor = System.Drawing.Color.Black
        Me.DatumTitelLabel.Location = New System.Drawing.Point(3, 79)
        Me.DatumTitelLabel.Name = "DatumTitelLabel"
        Me.DatumTitelLabel.Size = New System.Drawing.Size(54, 19)
        Me.DatumTitelLabel.TabIndex = 85
        Me.DatumTitelLabel.Text = "Datum:"
        '
        'VersionsdatumLabel
        '
        Me.VersionsdatumLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VersionsdatumLabel.AutoSize = True
        Me.VersionsdatumLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.VersionsdatumLabel.ForeColor = System.Drawing.Color.Black
        Me.VersionsdatumLabel.Location = New System.Drawing.Point(208, 79)
        Me.VersionsdatumLabel.Name = "VersionsdatumLabel"
        Me.VersionsdatumLabel.Size = New System.Drawing.Size(137, 19)
        Me.VersionsdatumLabel.TabIndex = 86
        Me.VersionsdatumLabel.Text = "12.09.2017 15:52:58"
        '
        'BenutzerTitelLabel
        '
        Me.BenutzerTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BenutzerTitelLabel.AutoSize = True
        Me.BenutzerTitelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BenutzerTitelLabel.ForeColor = System.Drawing.Color.Black
        Me.BenutzerTitelLabel.Location = New System.Drawing.Point(3, 120)
        Me.BenutzerTitelLabel.Name = "BenutzerTitelLabel"
        Me.BenutzerTitelLabel.Size = New System.Drawing.Size(66, 19)
        Me.BenutzerTitelLabel.TabIndex = 87
        Me.BenutzerTitelLabel.Text = "Benutzer:"
        '
        'BenutzerLabel
        '
        Me.BenutzerLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BenutzerLabel.AutoSize = True
        Me.BenutzerLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BenutzerLabel.ForeColor = System.Drawing.Color.Black
        Me.BenutzerLabel.Location = New System.Drawing.Point(208, 120)
        Me.BenutzerLabel.Name = "BenutzerLabel"
        Me.BenutzerLabel.Size = New System.Drawing.Size(100, 19)
        Me.BenutzerLabel.TabIndex = 88
        Me.BenutzerLabel.Text = "DOMAIN\benutzer"
        '
        'RechnerLabel
        '
        Me.RechnerLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RechnerLabel.AutoSize = True
        Me.RechnerLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RechnerLabel.ForeColor = System.Drawing.Color.Black
        Me.RechnerLabel.Location = New System.Drawing.Point(208, 146)
        Me.RechnerLabel.Name = "RechnerLabel"
        Me.RechnerLabel.Size = New System.Drawing.Size(79, 19)
        Me.RechnerLabel.TabIndex = 90
        Me.RechnerLabel.Text = "rechner01.example"
        '
        'DotsRingWaitingBarIndicatorElement1
        '
        Me.DotsRingWaitingBarIndicatorElement1.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement1.DotRadius = 1
        Me.DotsRingWaitingBarIndicatorElement1.ElementColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement1.ElementColor2 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement1.ElementColor3 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement1.Name = "DotsRingWaitingBarIndicatorElement1"
        Me.DotsRingWaitingBarIndicatorElement1.Radius = 10
        Me.DotsRingWaitingBarIndicatorElement1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement1.UseCompatibleTextRendering = False
        '
        'DotsRingWaitingBarIndicatorElement2
        '
        Me.DotsRingWaitingBarIndicatorElement2.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement2.DotRadius = 1
        Me.DotsRingWaitingBarIndicatorElement2.ElementColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement2.ElementColor2 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement2.ElementColor3 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement2.Name = "DotsRingWaitingBarIndicatorElement2"
        Me.DotsRingWaitingBarIndicatorElement2.Radius = 10
        Me.DotsRingWaitingBarIndicatorElement2.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement2.UseCompatibleTextRendering = False
        '
        'DotsRingWaitingBarIndicatorElement3
        '
        Me.DotsRingWaitingBarIndicatorElement3.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement3.DotRadius = 1
        Me.DotsRingWaitingBarIndicatorElement3.ElementColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement3.ElementColor2 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement3.ElementColor3 = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DotsRingWaitingBarIndicatorElement3.Name = "DotsRingWaitingBarIndicatorElement3"
        Me.DotsRingWaitingBarIndicatorElement3.Radius = 10
        Me.DotsRingWaitingBarIndicatorElement3.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsRingWaitingBarIndicatorElement3.UseCompatibleTextRendering = False
        '
        'SearchUpdatesBackgroundWorker
        '
        '
        'ExecuteUpdateBackgroundWorker
        '
        '
        'Programminfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(614, 392)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Programminfo"
        Me.Text = "Programminfo"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.SchließenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.UpdateStatePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ladekringel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.UpdatesSuchenAktualisierenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SearchUpdatesBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ExecuteUpdateBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NORROVIOLogoPictureBox As Common.NorrovioPictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SchließenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents PictureBox2 As Common.NorrovioPictureBox
    Friend WithEvents CopyrightLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DotsRingWaitingBarIndicatorElement1 As Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement
    Friend WithEvents DotsRingWaitingBarIndicatorElement2 As Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement
    Friend WithEvents DotsRingWaitingBarIndicatorElement3 As Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement
    Friend WithEvents UpdateStateLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DetailsLabel As LinkLabel
    Friend WithEvents Ladekringel As Telerik.WinControls.UI.RadWaitingBar
    Friend WithEvents DotsRingWaitingBarIndicatorElement4 As Telerik.WinControls.UI.DotsRingWaitingBarIndicatorElement
    Friend WithEvents Adresse As Nova.UI.AddressNova
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Private WithEvents UpdatesSuchenAktualisierenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents VersionTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents VersionLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DatumTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents VersionsdatumLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BenutzerTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BenutzerLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RechnerTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RechnerLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents UpdateStatePictureBox As Common.NorrovioPictureBox
End Class
End Namespace
