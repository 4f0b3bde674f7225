Namespace UI.Last
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FahrantriebsAnzahlAntriebsRaederAuswahlForm
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DirektRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Direkt21RadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.Direkt22RadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.Direkt22bRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.Direkt24RadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.Direkt21PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Direkt22PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Direkt22bPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.Direkt24PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.GefedertRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Gefedert24PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Gefedert24RadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.MecanumLinksRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.MecanumRechtsRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.MecanumLinks40PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.MecanumLinks40RadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.MecanumRechts40PictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.MecanumRechts40RadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.TableLayoutPanel7 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DirektRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Direkt21RadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Direkt22RadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Direkt22bRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Direkt24RadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Direkt21PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Direkt22PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Direkt22bPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Direkt24PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GefedertRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gefedert24PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.Gefedert24RadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.MecanumLinksRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MecanumRechtsRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MecanumLinks40PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MecanumLinks40RadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MecanumRechts40PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MecanumRechts40RadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel6, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Gefedert24PictureBox, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.GefedertRadLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DirektRadLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 0, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(366, 488)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DirektRadLabel
        '
        Me.DirektRadLabel.BackColor = System.Drawing.Color.Transparent
        Me.DirektRadLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.DirektRadLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.DirektRadLabel.Location = New System.Drawing.Point(3, 3)
        Me.DirektRadLabel.Name = "DirektRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DirektRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DirektRadLabel, Nothing)
        Me.DirektRadLabel.Size = New System.Drawing.Size(46, 21)
        Me.DirektRadLabel.TabIndex = 6
        Me.DirektRadLabel.Text = "Direkt"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Direkt24PictureBox, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Direkt22bPictureBox, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Direkt22PictureBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Direkt21PictureBox, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 27)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(366, 96)
        Me.TableLayoutPanel2.TabIndex = 7
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Direkt24RadRadioButton, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Direkt22bRadRadioButton, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Direkt22RadRadioButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Direkt21RadRadioButton, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 123)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(366, 21)
        Me.TableLayoutPanel3.TabIndex = 8
        '
        'Direkt21RadRadioButton
        '
        Me.Direkt21RadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Direkt21RadRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.Direkt21RadRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Direkt21RadRadioButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.Direkt21RadRadioButton.Location = New System.Drawing.Point(38, 3)
        Me.Direkt21RadRadioButton.Name = "Direkt21RadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Direkt21RadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Direkt21RadRadioButton, Nothing)
        Me.Direkt21RadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.Direkt21RadRadioButton.TabIndex = 84
        Me.Direkt21RadRadioButton.TabStop = False
        Me.Direkt21RadRadioButton.Text = "Glatt"
        '
        'Direkt22RadRadioButton
        '
        Me.Direkt22RadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Direkt22RadRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.Direkt22RadRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Direkt22RadRadioButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.Direkt22RadRadioButton.Location = New System.Drawing.Point(129, 3)
        Me.Direkt22RadRadioButton.Name = "Direkt22RadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Direkt22RadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Direkt22RadRadioButton, Nothing)
        Me.Direkt22RadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.Direkt22RadRadioButton.TabIndex = 86
        Me.Direkt22RadRadioButton.TabStop = False
        Me.Direkt22RadRadioButton.Text = "Glatt"
        '
        'Direkt22bRadRadioButton
        '
        Me.Direkt22bRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Direkt22bRadRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.Direkt22bRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Direkt22bRadRadioButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.Direkt22bRadRadioButton.Location = New System.Drawing.Point(220, 3)
        Me.Direkt22bRadRadioButton.Name = "Direkt22bRadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Direkt22bRadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Direkt22bRadRadioButton, Nothing)
        Me.Direkt22bRadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.Direkt22bRadRadioButton.TabIndex = 88
        Me.Direkt22bRadRadioButton.TabStop = False
        Me.Direkt22bRadRadioButton.Text = "Glatt"
        '
        'Direkt24RadRadioButton
        '
        Me.Direkt24RadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Direkt24RadRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.Direkt24RadRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Direkt24RadRadioButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.Direkt24RadRadioButton.Location = New System.Drawing.Point(312, 3)
        Me.Direkt24RadRadioButton.Name = "Direkt24RadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Direkt24RadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Direkt24RadRadioButton, Nothing)
        Me.Direkt24RadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.Direkt24RadRadioButton.TabIndex = 90
        Me.Direkt24RadRadioButton.TabStop = False
        Me.Direkt24RadRadioButton.Text = "Glatt"
        '
        'Direkt21PictureBox
        '
        Me.Direkt21PictureBox.DefaultImage = Nothing
        Me.Direkt21PictureBox.DefaultSvgImageXml = ""
        Me.Direkt21PictureBox.DefaultText = Nothing
        Me.Direkt21PictureBox.Image = My.Resources.Res_Laststeuerelemente.AntriebDirekt21
        Me.Direkt21PictureBox.Location = New System.Drawing.Point(5, 3)
        Me.Direkt21PictureBox.Name = "Direkt21PictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Direkt21PictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Direkt21PictureBox, Nothing)
        Me.Direkt21PictureBox.Size = New System.Drawing.Size(80, 90)
        Me.Direkt21PictureBox.TabIndex = 85
        Me.Direkt21PictureBox.TabStop = False
        '
        'Direkt22PictureBox
        '
        Me.Direkt22PictureBox.DefaultImage = Nothing
        Me.Direkt22PictureBox.DefaultSvgImageXml = ""
        Me.Direkt22PictureBox.DefaultText = Nothing
        Me.Direkt22PictureBox.Image = My.Resources.Res_Laststeuerelemente.AntriebDirekt22
        Me.Direkt22PictureBox.Location = New System.Drawing.Point(96, 3)
        Me.Direkt22PictureBox.Name = "Direkt22PictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Direkt22PictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Direkt22PictureBox, Nothing)
        Me.Direkt22PictureBox.Size = New System.Drawing.Size(80, 90)
        Me.Direkt22PictureBox.TabIndex = 87
        Me.Direkt22PictureBox.TabStop = False
        '
        'Direkt22bPictureBox
        '
        Me.Direkt22bPictureBox.DefaultImage = Nothing
        Me.Direkt22bPictureBox.DefaultSvgImageXml = ""
        Me.Direkt22bPictureBox.DefaultText = Nothing
        Me.Direkt22bPictureBox.Image = My.Resources.Res_Laststeuerelemente.AntriebDirekt22b
        Me.Direkt22bPictureBox.Location = New System.Drawing.Point(187, 3)
        Me.Direkt22bPictureBox.Name = "Direkt22bPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Direkt22bPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Direkt22bPictureBox, Nothing)
        Me.Direkt22bPictureBox.Size = New System.Drawing.Size(80, 90)
        Me.Direkt22bPictureBox.TabIndex = 89
        Me.Direkt22bPictureBox.TabStop = False
        '
        'Direkt24PictureBox
        '
        Me.Direkt24PictureBox.DefaultImage = Nothing
        Me.Direkt24PictureBox.DefaultSvgImageXml = ""
        Me.Direkt24PictureBox.DefaultText = Nothing
        Me.Direkt24PictureBox.Image = My.Resources.Res_Laststeuerelemente.AntriebDirekt24
        Me.Direkt24PictureBox.Location = New System.Drawing.Point(279, 3)
        Me.Direkt24PictureBox.Name = "Direkt24PictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Direkt24PictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Direkt24PictureBox, Nothing)
        Me.Direkt24PictureBox.Size = New System.Drawing.Size(80, 90)
        Me.Direkt24PictureBox.TabIndex = 91
        Me.Direkt24PictureBox.TabStop = False
        '
        'GefedertRadLabel
        '
        Me.GefedertRadLabel.BackColor = System.Drawing.Color.Transparent
        Me.GefedertRadLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GefedertRadLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.GefedertRadLabel.Location = New System.Drawing.Point(3, 147)
        Me.GefedertRadLabel.Name = "GefedertRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GefedertRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GefedertRadLabel, Nothing)
        Me.GefedertRadLabel.Size = New System.Drawing.Size(62, 21)
        Me.GefedertRadLabel.TabIndex = 9
        Me.GefedertRadLabel.Text = "Gefedert"
        '
        'Gefedert24PictureBox
        '
        Me.Gefedert24PictureBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Gefedert24PictureBox.DefaultImage = Nothing
        Me.Gefedert24PictureBox.DefaultSvgImageXml = ""
        Me.Gefedert24PictureBox.DefaultText = Nothing
        Me.Gefedert24PictureBox.Image = My.Resources.Res_Laststeuerelemente.AntriebGefedert24
        Me.Gefedert24PictureBox.Location = New System.Drawing.Point(3, 174)
        Me.Gefedert24PictureBox.Name = "Gefedert24PictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Gefedert24PictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Gefedert24PictureBox, Nothing)
        Me.Gefedert24PictureBox.Size = New System.Drawing.Size(80, 90)
        Me.Gefedert24PictureBox.TabIndex = 85
        Me.Gefedert24PictureBox.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Gefedert24RadRadioButton, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 267)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(366, 21)
        Me.TableLayoutPanel4.TabIndex = 86
        '
        'Gefedert24RadRadioButton
        '
        Me.Gefedert24RadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Gefedert24RadRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.Gefedert24RadRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Gefedert24RadRadioButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.Gefedert24RadRadioButton.Location = New System.Drawing.Point(38, 3)
        Me.Gefedert24RadRadioButton.Name = "Gefedert24RadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Gefedert24RadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Gefedert24RadRadioButton, Nothing)
        Me.Gefedert24RadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.Gefedert24RadRadioButton.TabIndex = 84
        Me.Gefedert24RadRadioButton.TabStop = False
        Me.Gefedert24RadRadioButton.Text = "Glatt"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.MecanumRechtsRadLabel, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.MecanumLinksRadLabel, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 288)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(366, 27)
        Me.TableLayoutPanel5.TabIndex = 87
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.MecanumLinks40PictureBox, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.MecanumLinks40RadRadioButton, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.MecanumRechts40PictureBox, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.MecanumRechts40RadRadioButton, 2, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 315)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(366, 117)
        Me.TableLayoutPanel6.TabIndex = 88
        '
        'MecanumLinksRadLabel
        '
        Me.MecanumLinksRadLabel.BackColor = System.Drawing.Color.Transparent
        Me.MecanumLinksRadLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MecanumLinksRadLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.MecanumLinksRadLabel.Location = New System.Drawing.Point(3, 3)
        Me.MecanumLinksRadLabel.Name = "MecanumLinksRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MecanumLinksRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MecanumLinksRadLabel, Nothing)
        Me.MecanumLinksRadLabel.Size = New System.Drawing.Size(105, 21)
        Me.MecanumLinksRadLabel.TabIndex = 6
        Me.MecanumLinksRadLabel.Text = "Mecanum Links"
        '
        'MecanumRechtsRadLabel
        '
        Me.MecanumRechtsRadLabel.BackColor = System.Drawing.Color.Transparent
        Me.MecanumRechtsRadLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MecanumRechtsRadLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.MecanumRechtsRadLabel.Location = New System.Drawing.Point(186, 3)
        Me.MecanumRechtsRadLabel.Name = "MecanumRechtsRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MecanumRechtsRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MecanumRechtsRadLabel, Nothing)
        Me.MecanumRechtsRadLabel.Size = New System.Drawing.Size(114, 21)
        Me.MecanumRechtsRadLabel.TabIndex = 7
        Me.MecanumRechtsRadLabel.Text = "Mecanum Rechts"
        '
        'MecanumLinks40PictureBox
        '
        Me.MecanumLinks40PictureBox.DefaultImage = Nothing
        Me.MecanumLinks40PictureBox.DefaultSvgImageXml = ""
        Me.MecanumLinks40PictureBox.DefaultText = Nothing
        Me.MecanumLinks40PictureBox.Image = My.Resources.Res_Laststeuerelemente.AntriebMecanumLinks40
        Me.MecanumLinks40PictureBox.Location = New System.Drawing.Point(3, 3)
        Me.MecanumLinks40PictureBox.Name = "MecanumLinks40PictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MecanumLinks40PictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MecanumLinks40PictureBox, Nothing)
        Me.MecanumLinks40PictureBox.Size = New System.Drawing.Size(92, 90)
        Me.MecanumLinks40PictureBox.TabIndex = 89
        Me.MecanumLinks40PictureBox.TabStop = False
        '
        'MecanumLinks40RadRadioButton
        '
        Me.MecanumLinks40RadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MecanumLinks40RadRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.MecanumLinks40RadRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MecanumLinks40RadRadioButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.MecanumLinks40RadRadioButton.Location = New System.Drawing.Point(41, 99)
        Me.MecanumLinks40RadRadioButton.Name = "MecanumLinks40RadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MecanumLinks40RadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MecanumLinks40RadRadioButton, Nothing)
        Me.MecanumLinks40RadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.MecanumLinks40RadRadioButton.TabIndex = 90
        Me.MecanumLinks40RadRadioButton.TabStop = False
        Me.MecanumLinks40RadRadioButton.Text = "Glatt"
        '
        'MecanumRechts40PictureBox
        '
        Me.MecanumRechts40PictureBox.DefaultImage = Nothing
        Me.MecanumRechts40PictureBox.DefaultSvgImageXml = ""
        Me.MecanumRechts40PictureBox.DefaultText = Nothing
        Me.MecanumRechts40PictureBox.Image = My.Resources.Res_Laststeuerelemente.AntriebMecanumRechts40
        Me.MecanumRechts40PictureBox.Location = New System.Drawing.Point(186, 3)
        Me.MecanumRechts40PictureBox.Name = "MecanumRechts40PictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MecanumRechts40PictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MecanumRechts40PictureBox, Nothing)
        Me.MecanumRechts40PictureBox.Size = New System.Drawing.Size(92, 90)
        Me.MecanumRechts40PictureBox.TabIndex = 91
        Me.MecanumRechts40PictureBox.TabStop = False
        '
        'MecanumRechts40RadRadioButton
        '
        Me.MecanumRechts40RadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MecanumRechts40RadRadioButton.DisplayStyle = Telerik.WinControls.DisplayStyle.None
        Me.MecanumRechts40RadRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MecanumRechts40RadRadioButton.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.MecanumRechts40RadRadioButton.Location = New System.Drawing.Point(224, 99)
        Me.MecanumRechts40RadRadioButton.Name = "MecanumRechts40RadRadioButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MecanumRechts40RadRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MecanumRechts40RadRadioButton, Nothing)
        Me.MecanumRechts40RadRadioButton.Size = New System.Drawing.Size(15, 15)
        Me.MecanumRechts40RadRadioButton.TabIndex = 92
        Me.MecanumRechts40RadRadioButton.TabStop = False
        Me.MecanumRechts40RadRadioButton.Text = "Glatt"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.UebernehmenRadButton, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.AbbrechenButton, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 435)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(360, 50)
        Me.TableLayoutPanel7.TabIndex = 89
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(257, 12)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenButton, Nothing)
        Me.AbbrechenButton.Size = New System.Drawing.Size(100, 25)
        Me.AbbrechenButton.TabIndex = 24
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'UebernehmenRadButton
        '
        Me.UebernehmenRadButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UebernehmenRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UebernehmenRadButton.Location = New System.Drawing.Point(131, 12)
        Me.UebernehmenRadButton.Name = "UebernehmenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenRadButton, Nothing)
        Me.UebernehmenRadButton.Size = New System.Drawing.Size(100, 25)
        Me.UebernehmenRadButton.TabIndex = 25
        Me.UebernehmenRadButton.Text = "&Übernehmen"
        '
        'FahrantriebsAnzahlAntriebsRaederAuswahlForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 488)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FahrantriebsAnzahlAntriebsRaederAuswahlForm"
        Me.Text = "FahrantriebsAnzahlAntriebsRaederAuswahlForm"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.DirektRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.Direkt21RadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Direkt22RadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Direkt22bRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Direkt24RadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Direkt21PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Direkt22PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Direkt22bPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Direkt24PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GefedertRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gefedert24PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.Gefedert24RadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.MecanumLinksRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MecanumRechtsRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MecanumLinks40PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MecanumLinks40RadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MecanumRechts40PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MecanumRechts40RadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Protected WithEvents DirektRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Direkt21RadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents Direkt22RadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents Direkt22bRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents Direkt24RadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents Direkt21PictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents Direkt22PictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents Direkt22bPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents Direkt24PictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Protected WithEvents GefedertRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Gefedert24PictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents TableLayoutPanel4 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Gefedert24RadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents TableLayoutPanel5 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Protected WithEvents MecanumLinksRadLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents MecanumRechtsRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MecanumLinks40PictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents MecanumLinks40RadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents MecanumRechts40PictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents MecanumRechts40RadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents TableLayoutPanel7 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton

End Class
End Namespace
