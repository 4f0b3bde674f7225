Imports Telerik.WinControls.UI

Namespace UI.Motor.Filter
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class Produktfilter
        Inherits NORROVIO.UI.Common.NorrovioForm

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing Then
                    If Not (components Is Nothing) Then
                        components.Dispose()
                    End If
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.HerstellerGroupBox = New Telerik.WinControls.UI.RadGroupBox()
            Me.TableLayoutPanel8 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.RadScrollablePanel1 = New Telerik.WinControls.UI.RadScrollablePanel()
            Me.HerstellerTableLayout = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.TableLayoutPanel9 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.HerstellerLabel = New Telerik.WinControls.UI.RadLabel()
            Me.KeineHerstellerButton = New Telerik.WinControls.UI.RadButton()
            Me.LadenRadButton = New Telerik.WinControls.UI.RadButton()
            Me.SpeichernRadButton = New Telerik.WinControls.UI.RadButton()
            Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.UrsprungGroupBox = New Telerik.WinControls.UI.RadGroupBox()
            Me.TableLayoutPanel5 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.EigeneMotorenRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.UrsprungLabel = New Telerik.WinControls.UI.RadLabel()
            Me.AlleMotorenRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.NORROVIOMotorenRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.MontageartGroupBox = New Telerik.WinControls.UI.RadGroupBox()
            Me.TableLayoutPanel4 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.MontageartLabel = New Telerik.WinControls.UI.RadLabel()
            Me.MontageartB5CheckBox = New Telerik.WinControls.UI.RadCheckBox()
            Me.MontageartB14CheckBox = New Telerik.WinControls.UI.RadCheckBox()
            Me.ProdukttypGroupBox = New Telerik.WinControls.UI.RadGroupBox()
            Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.AbgekündigteProdukteRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.ProdukteLabel = New Telerik.WinControls.UI.RadLabel()
            Me.AlleProdukteRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.AktuelleProdukteRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
            Me.TableLayoutPanel6 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.SchrittmotorenRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.MotortypAlleRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.ServomotorenRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.MotortypLabel = New Telerik.WinControls.UI.RadLabel()
            Me.RadGroupBox2 = New Telerik.WinControls.UI.RadGroupBox()
            Me.TableLayoutPanel7 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.MotorauslegungKennlinieRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.MotorauslegungLabel = New Telerik.WinControls.UI.RadLabel()
            Me.MotorauslegungAlleRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.MotorauslegungNenndatenRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
            Me.TableLayoutPanel10 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.AnzahlMotorenLabel = New Telerik.WinControls.UI.RadLabel()
            Me.ZutreffendeMotorenTitelLabel = New Telerik.WinControls.UI.RadLabel()
            Me.AllesAuswählenButton = New Telerik.WinControls.UI.RadButton()
            Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
            Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
            Me.TelerikMetroTheme = New Telerik.WinControls.Themes.TelerikMetroTheme()
            Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
            Me.TableLayoutPanel1.SuspendLayout()
            CType(Me.HerstellerGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.HerstellerGroupBox.SuspendLayout()
            Me.TableLayoutPanel8.SuspendLayout()
            CType(Me.RadScrollablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.RadScrollablePanel1.PanelContainer.SuspendLayout()
            Me.RadScrollablePanel1.SuspendLayout()
            Me.TableLayoutPanel9.SuspendLayout()
            CType(Me.KeineHerstellerButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LadenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SpeichernRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel2.SuspendLayout()
            CType(Me.UrsprungGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.UrsprungGroupBox.SuspendLayout()
            Me.TableLayoutPanel5.SuspendLayout()
            CType(Me.EigeneMotorenRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AlleMotorenRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.NORROVIOMotorenRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MontageartGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.MontageartGroupBox.SuspendLayout()
            Me.TableLayoutPanel4.SuspendLayout()
            CType(Me.MontageartB5CheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MontageartB14CheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ProdukttypGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ProdukttypGroupBox.SuspendLayout()
            Me.TableLayoutPanel3.SuspendLayout()
            CType(Me.AbgekündigteProdukteRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AlleProdukteRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AktuelleProdukteRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.RadGroupBox1.SuspendLayout()
            Me.TableLayoutPanel6.SuspendLayout()
            CType(Me.SchrittmotorenRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MotortypAlleRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ServomotorenRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.RadGroupBox2.SuspendLayout()
            Me.TableLayoutPanel7.SuspendLayout()
            CType(Me.MotorauslegungKennlinieRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MotorauslegungAlleRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MotorauslegungNenndatenRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel10.SuspendLayout()
            CType(Me.AllesAuswählenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'TableLayoutPanel1
            '
            Me.TableLayoutPanel1.AutoSize = True
            Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel1.ColumnCount = 1
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel1.Controls.Add(Me.HerstellerGroupBox, 0, 1)
            Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel10, 0, 2)
            Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
            Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
            Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
            Me.TableLayoutPanel1.RowCount = 3
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.52252!))
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.27027!))
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.207207!))
            Me.TableLayoutPanel1.Size = New System.Drawing.Size(1008, 709)
            Me.TableLayoutPanel1.TabIndex = 0
            '
            'HerstellerGroupBox
            '
            Me.HerstellerGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.HerstellerGroupBox.Controls.Add(Me.TableLayoutPanel8)
            Me.HerstellerGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.HerstellerGroupBox.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.HerstellerGroupBox.HeaderText = ""
            Me.HerstellerGroupBox.Location = New System.Drawing.Point(13, 170)
            Me.HerstellerGroupBox.Name = "HerstellerGroupBox"
            Me.HerstellerGroupBox.Padding = New System.Windows.Forms.Padding(2)
            Me.HerstellerGroupBox.Size = New System.Drawing.Size(982, 485)
            Me.HerstellerGroupBox.TabIndex = 9
            '
            'TableLayoutPanel8
            '
            Me.TableLayoutPanel8.ColumnCount = 1
            Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel8.Controls.Add(Me.RadScrollablePanel1, 0, 1)
            Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 0, 0)
            Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel8.Location = New System.Drawing.Point(2, 2)
            Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
            Me.TableLayoutPanel8.RowCount = 2
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel8.Size = New System.Drawing.Size(978, 481)
            Me.TableLayoutPanel8.TabIndex = 0
            '
            'RadScrollablePanel1
            '
            Me.RadScrollablePanel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RadScrollablePanel1.Location = New System.Drawing.Point(10, 42)
            Me.RadScrollablePanel1.Margin = New System.Windows.Forms.Padding(10, 3, 10, 10)
            Me.RadScrollablePanel1.Name = "RadScrollablePanel1"
            '
            'RadScrollablePanel1.PanelContainer
            '
            Me.RadScrollablePanel1.PanelContainer.Controls.Add(Me.HerstellerTableLayout)
            Me.RadScrollablePanel1.PanelContainer.Size = New System.Drawing.Size(956, 410)
            Me.RadScrollablePanel1.Size = New System.Drawing.Size(958, 429)
            Me.RadScrollablePanel1.TabIndex = 2
            '
            'HerstellerTableLayout
            '
            Me.HerstellerTableLayout.AutoSize = True
            Me.HerstellerTableLayout.ColumnCount = 6
            Me.HerstellerTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
            Me.HerstellerTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
            Me.HerstellerTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
            Me.HerstellerTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
            Me.HerstellerTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
            Me.HerstellerTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
            Me.HerstellerTableLayout.Location = New System.Drawing.Point(10, 11)
            Me.HerstellerTableLayout.Name = "HerstellerTableLayout"
            Me.HerstellerTableLayout.RowCount = 13
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.HerstellerTableLayout.Size = New System.Drawing.Size(976, 390)
            Me.HerstellerTableLayout.TabIndex = 0
            '
            'TableLayoutPanel9
            '
            Me.TableLayoutPanel9.AutoSize = True
            Me.TableLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel9.ColumnCount = 4
            Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel9.Controls.Add(Me.HerstellerLabel, 0, 0)
            Me.TableLayoutPanel9.Controls.Add(Me.KeineHerstellerButton, 3, 0)
            Me.TableLayoutPanel9.Controls.Add(Me.LadenRadButton, 2, 0)
            Me.TableLayoutPanel9.Controls.Add(Me.SpeichernRadButton, 1, 0)
            Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel9.Location = New System.Drawing.Point(10, 0)
            Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
            Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
            Me.TableLayoutPanel9.RowCount = 1
            Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel9.Size = New System.Drawing.Size(958, 39)
            Me.TableLayoutPanel9.TabIndex = 0
            '
            'HerstellerLabel
            '
            Me.HerstellerLabel.AutoSize = True
            Me.HerstellerLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
            Me.HerstellerLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.HerstellerLabel.Location = New System.Drawing.Point(10, 10)
            Me.HerstellerLabel.Margin = New System.Windows.Forms.Padding(10)
            Me.HerstellerLabel.Name = "HerstellerLabel"
            Me.HerstellerLabel.Size = New System.Drawing.Size(75, 19)
            Me.HerstellerLabel.TabIndex = 7
            Me.HerstellerLabel.Text = "Hersteller"
            '
            'KeineHerstellerButton
            '
            Me.KeineHerstellerButton.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.KeineHerstellerButton.Image = My.Resources.Resources.checkbox_auswahl_Loeschen
            Me.KeineHerstellerButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.KeineHerstellerButton.Location = New System.Drawing.Point(931, 7)
            Me.KeineHerstellerButton.Name = "KeineHerstellerButton"
            Me.KeineHerstellerButton.Size = New System.Drawing.Size(24, 24)
            Me.KeineHerstellerButton.TabIndex = 2
            CType(Me.KeineHerstellerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.checkbox_auswahl_Loeschen
            CType(Me.KeineHerstellerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            CType(Me.KeineHerstellerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            CType(Me.KeineHerstellerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            CType(Me.KeineHerstellerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(16, 16)
            CType(Me.KeineHerstellerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
            '
            'LadenRadButton
            '
            Me.LadenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.LadenRadButton.Image = My.Resources.Resources.checkbox_auswahl_Favoriten
            Me.LadenRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.LadenRadButton.Location = New System.Drawing.Point(901, 7)
            Me.LadenRadButton.Name = "LadenRadButton"
            Me.LadenRadButton.Size = New System.Drawing.Size(24, 24)
            Me.LadenRadButton.TabIndex = 1
            CType(Me.LadenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.checkbox_auswahl_Favoriten
            CType(Me.LadenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            CType(Me.LadenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            CType(Me.LadenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            CType(Me.LadenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(16, 16)
            CType(Me.LadenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
            '
            'SpeichernRadButton
            '
            Me.SpeichernRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.SpeichernRadButton.Image = My.Resources.Resources.Favoriten_speichern
            Me.SpeichernRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.SpeichernRadButton.Location = New System.Drawing.Point(871, 7)
            Me.SpeichernRadButton.Name = "SpeichernRadButton"
            Me.SpeichernRadButton.Size = New System.Drawing.Size(24, 24)
            Me.SpeichernRadButton.TabIndex = 0
            CType(Me.SpeichernRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Resources.Favoriten_speichern
            CType(Me.SpeichernRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            CType(Me.SpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            CType(Me.SpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            CType(Me.SpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(16, 16)
            CType(Me.SpeichernRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
            '
            'TableLayoutPanel2
            '
            Me.TableLayoutPanel2.AutoSize = True
            Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel2.ColumnCount = 5
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.Controls.Add(Me.UrsprungGroupBox, 0, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.MontageartGroupBox, 0, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.ProdukttypGroupBox, 0, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.RadGroupBox1, 3, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.RadGroupBox2, 4, 0)
            Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 10)
            Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
            Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
            Me.TableLayoutPanel2.RowCount = 1
            Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel2.Size = New System.Drawing.Size(988, 157)
            Me.TableLayoutPanel2.TabIndex = 0
            '
            'UrsprungGroupBox
            '
            Me.UrsprungGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.UrsprungGroupBox.Controls.Add(Me.TableLayoutPanel5)
            Me.UrsprungGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.UrsprungGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
            Me.UrsprungGroupBox.HeaderText = ""
            Me.UrsprungGroupBox.Location = New System.Drawing.Point(397, 3)
            Me.UrsprungGroupBox.Name = "UrsprungGroupBox"
            Me.UrsprungGroupBox.Padding = New System.Windows.Forms.Padding(2)
            Me.UrsprungGroupBox.Size = New System.Drawing.Size(191, 151)
            Me.UrsprungGroupBox.TabIndex = 7
            '
            'TableLayoutPanel5
            '
            Me.TableLayoutPanel5.ColumnCount = 1
            Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel5.Controls.Add(Me.EigeneMotorenRadioButton, 0, 3)
            Me.TableLayoutPanel5.Controls.Add(Me.UrsprungLabel, 0, 0)
            Me.TableLayoutPanel5.Controls.Add(Me.AlleMotorenRadioButton, 0, 1)
            Me.TableLayoutPanel5.Controls.Add(Me.NORROVIOMotorenRadioButton, 0, 2)
            Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel5.Location = New System.Drawing.Point(2, 2)
            Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
            Me.TableLayoutPanel5.RowCount = 4
            Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
            Me.TableLayoutPanel5.Size = New System.Drawing.Size(187, 147)
            Me.TableLayoutPanel5.TabIndex = 2
            '
            'EigeneMotorenRadioButton
            '
            Me.EigeneMotorenRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.EigeneMotorenRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.EigeneMotorenRadioButton.Location = New System.Drawing.Point(10, 120)
            Me.EigeneMotorenRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.EigeneMotorenRadioButton.Name = "EigeneMotorenRadioButton"
            Me.EigeneMotorenRadioButton.Size = New System.Drawing.Size(100, 18)
            Me.EigeneMotorenRadioButton.TabIndex = 2
            Me.EigeneMotorenRadioButton.TabStop = False
            Me.EigeneMotorenRadioButton.Text = "Eigene Motoren"
            '
            'UrsprungLabel
            '
            Me.UrsprungLabel.AutoSize = True
            Me.UrsprungLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
            Me.UrsprungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.UrsprungLabel.Location = New System.Drawing.Point(10, 10)
            Me.UrsprungLabel.Margin = New System.Windows.Forms.Padding(10)
            Me.UrsprungLabel.Name = "UrsprungLabel"
            Me.UrsprungLabel.Size = New System.Drawing.Size(71, 19)
            Me.UrsprungLabel.TabIndex = 8
            Me.UrsprungLabel.Text = "Ursprung"
            '
            'AlleMotorenRadioButton
            '
            Me.AlleMotorenRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.AlleMotorenRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.AlleMotorenRadioButton.Location = New System.Drawing.Point(10, 48)
            Me.AlleMotorenRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.AlleMotorenRadioButton.Name = "AlleMotorenRadioButton"
            Me.AlleMotorenRadioButton.Size = New System.Drawing.Size(39, 18)
            Me.AlleMotorenRadioButton.TabIndex = 0
            Me.AlleMotorenRadioButton.TabStop = False
            Me.AlleMotorenRadioButton.Text = "Alle"
            '
            'NORROVIOMotorenRadioButton
            '
            Me.NORROVIOMotorenRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.NORROVIOMotorenRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.NORROVIOMotorenRadioButton.Location = New System.Drawing.Point(10, 84)
            Me.NORROVIOMotorenRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.NORROVIOMotorenRadioButton.Name = "NORROVIOMotorenRadioButton"
            Me.NORROVIOMotorenRadioButton.Size = New System.Drawing.Size(90, 18)
            Me.NORROVIOMotorenRadioButton.TabIndex = 1
            Me.NORROVIOMotorenRadioButton.TabStop = False
            Me.NORROVIOMotorenRadioButton.Text = "NORROVIO-Motoren"
            '
            'MontageartGroupBox
            '
            Me.MontageartGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.MontageartGroupBox.Controls.Add(Me.TableLayoutPanel4)
            Me.MontageartGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.MontageartGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
            Me.MontageartGroupBox.HeaderText = ""
            Me.MontageartGroupBox.Location = New System.Drawing.Point(200, 3)
            Me.MontageartGroupBox.Name = "MontageartGroupBox"
            Me.MontageartGroupBox.Padding = New System.Windows.Forms.Padding(2)
            Me.MontageartGroupBox.Size = New System.Drawing.Size(191, 151)
            Me.MontageartGroupBox.TabIndex = 6
            '
            'TableLayoutPanel4
            '
            Me.TableLayoutPanel4.ColumnCount = 1
            Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel4.Controls.Add(Me.MontageartLabel, 0, 0)
            Me.TableLayoutPanel4.Controls.Add(Me.MontageartB5CheckBox, 0, 1)
            Me.TableLayoutPanel4.Controls.Add(Me.MontageartB14CheckBox, 0, 2)
            Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel4.Location = New System.Drawing.Point(2, 2)
            Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
            Me.TableLayoutPanel4.RowCount = 4
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
            Me.TableLayoutPanel4.Size = New System.Drawing.Size(187, 147)
            Me.TableLayoutPanel4.TabIndex = 1
            '
            'MontageartLabel
            '
            Me.MontageartLabel.AutoSize = True
            Me.MontageartLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
            Me.MontageartLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.MontageartLabel.Location = New System.Drawing.Point(10, 10)
            Me.MontageartLabel.Margin = New System.Windows.Forms.Padding(10)
            Me.MontageartLabel.Name = "MontageartLabel"
            Me.MontageartLabel.Size = New System.Drawing.Size(88, 19)
            Me.MontageartLabel.TabIndex = 5
            Me.MontageartLabel.Text = "Montageart"
            '
            'MontageartB5CheckBox
            '
            Me.MontageartB5CheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.MontageartB5CheckBox.Location = New System.Drawing.Point(10, 42)
            Me.MontageartB5CheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.MontageartB5CheckBox.Name = "MontageartB5CheckBox"
            Me.MontageartB5CheckBox.Size = New System.Drawing.Size(33, 18)
            Me.MontageartB5CheckBox.TabIndex = 0
            Me.MontageartB5CheckBox.Text = "B5"
            '
            'MontageartB14CheckBox
            '
            Me.MontageartB14CheckBox.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.MontageartB14CheckBox.Location = New System.Drawing.Point(10, 78)
            Me.MontageartB14CheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.MontageartB14CheckBox.Name = "MontageartB14CheckBox"
            Me.MontageartB14CheckBox.Size = New System.Drawing.Size(39, 18)
            Me.MontageartB14CheckBox.TabIndex = 1
            Me.MontageartB14CheckBox.Text = "B14"
            '
            'ProdukttypGroupBox
            '
            Me.ProdukttypGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.ProdukttypGroupBox.Controls.Add(Me.TableLayoutPanel3)
            Me.ProdukttypGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ProdukttypGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
            Me.ProdukttypGroupBox.HeaderText = ""
            Me.ProdukttypGroupBox.Location = New System.Drawing.Point(3, 3)
            Me.ProdukttypGroupBox.Name = "ProdukttypGroupBox"
            Me.ProdukttypGroupBox.Padding = New System.Windows.Forms.Padding(2)
            Me.ProdukttypGroupBox.Size = New System.Drawing.Size(191, 151)
            Me.ProdukttypGroupBox.TabIndex = 5
            '
            'TableLayoutPanel3
            '
            Me.TableLayoutPanel3.ColumnCount = 1
            Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel3.Controls.Add(Me.AbgekündigteProdukteRadioButton, 0, 3)
            Me.TableLayoutPanel3.Controls.Add(Me.ProdukteLabel, 0, 0)
            Me.TableLayoutPanel3.Controls.Add(Me.AlleProdukteRadioButton, 0, 1)
            Me.TableLayoutPanel3.Controls.Add(Me.AktuelleProdukteRadioButton, 0, 2)
            Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel3.Location = New System.Drawing.Point(2, 2)
            Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
            Me.TableLayoutPanel3.RowCount = 4
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
            Me.TableLayoutPanel3.Size = New System.Drawing.Size(187, 147)
            Me.TableLayoutPanel3.TabIndex = 0
            '
            'AbgekündigteProdukteRadioButton
            '
            Me.AbgekündigteProdukteRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.AbgekündigteProdukteRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.AbgekündigteProdukteRadioButton.Location = New System.Drawing.Point(10, 120)
            Me.AbgekündigteProdukteRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.AbgekündigteProdukteRadioButton.Name = "AbgekündigteProdukteRadioButton"
            Me.AbgekündigteProdukteRadioButton.Size = New System.Drawing.Size(91, 18)
            Me.AbgekündigteProdukteRadioButton.TabIndex = 2
            Me.AbgekündigteProdukteRadioButton.TabStop = False
            Me.AbgekündigteProdukteRadioButton.Text = "Abgekündigte"
            '
            'ProdukteLabel
            '
            Me.ProdukteLabel.AutoSize = True
            Me.ProdukteLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
            Me.ProdukteLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.ProdukteLabel.Location = New System.Drawing.Point(10, 10)
            Me.ProdukteLabel.Margin = New System.Windows.Forms.Padding(10)
            Me.ProdukteLabel.Name = "ProdukteLabel"
            Me.ProdukteLabel.Size = New System.Drawing.Size(71, 19)
            Me.ProdukteLabel.TabIndex = 1
            Me.ProdukteLabel.Text = "Produkte"
            '
            'AlleProdukteRadioButton
            '
            Me.AlleProdukteRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.AlleProdukteRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.AlleProdukteRadioButton.Location = New System.Drawing.Point(10, 48)
            Me.AlleProdukteRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.AlleProdukteRadioButton.Name = "AlleProdukteRadioButton"
            Me.AlleProdukteRadioButton.Size = New System.Drawing.Size(39, 18)
            Me.AlleProdukteRadioButton.TabIndex = 0
            Me.AlleProdukteRadioButton.TabStop = False
            Me.AlleProdukteRadioButton.Text = "Alle"
            '
            'AktuelleProdukteRadioButton
            '
            Me.AktuelleProdukteRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.AktuelleProdukteRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.AktuelleProdukteRadioButton.Location = New System.Drawing.Point(10, 84)
            Me.AktuelleProdukteRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.AktuelleProdukteRadioButton.Name = "AktuelleProdukteRadioButton"
            Me.AktuelleProdukteRadioButton.Size = New System.Drawing.Size(61, 18)
            Me.AktuelleProdukteRadioButton.TabIndex = 1
            Me.AktuelleProdukteRadioButton.TabStop = False
            Me.AktuelleProdukteRadioButton.Text = "Aktuelle"
            '
            'RadGroupBox1
            '
            Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.RadGroupBox1.Controls.Add(Me.TableLayoutPanel6)
            Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RadGroupBox1.Font = New System.Drawing.Font("Arial", 8.25!)
            Me.RadGroupBox1.HeaderText = ""
            Me.RadGroupBox1.Location = New System.Drawing.Point(594, 3)
            Me.RadGroupBox1.Name = "RadGroupBox1"
            Me.RadGroupBox1.Padding = New System.Windows.Forms.Padding(2)
            Me.RadGroupBox1.Size = New System.Drawing.Size(191, 151)
            Me.RadGroupBox1.TabIndex = 8
            '
            'TableLayoutPanel6
            '
            Me.TableLayoutPanel6.ColumnCount = 1
            Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel6.Controls.Add(Me.SchrittmotorenRadRadioButton, 0, 3)
            Me.TableLayoutPanel6.Controls.Add(Me.MotortypAlleRadRadioButton, 0, 1)
            Me.TableLayoutPanel6.Controls.Add(Me.ServomotorenRadRadioButton, 0, 2)
            Me.TableLayoutPanel6.Controls.Add(Me.MotortypLabel, 0, 0)
            Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel6.Location = New System.Drawing.Point(2, 2)
            Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
            Me.TableLayoutPanel6.RowCount = 4
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
            Me.TableLayoutPanel6.Size = New System.Drawing.Size(187, 147)
            Me.TableLayoutPanel6.TabIndex = 3
            '
            'SchrittmotorenRadRadioButton
            '
            Me.SchrittmotorenRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.SchrittmotorenRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.SchrittmotorenRadRadioButton.Location = New System.Drawing.Point(10, 120)
            Me.SchrittmotorenRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.SchrittmotorenRadRadioButton.Name = "SchrittmotorenRadRadioButton"
            Me.SchrittmotorenRadRadioButton.Size = New System.Drawing.Size(95, 18)
            Me.SchrittmotorenRadRadioButton.TabIndex = 2
            Me.SchrittmotorenRadRadioButton.TabStop = False
            Me.SchrittmotorenRadRadioButton.Text = "Schrittmotoren"
            '
            'MotortypAlleRadRadioButton
            '
            Me.MotortypAlleRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.MotortypAlleRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.MotortypAlleRadRadioButton.Location = New System.Drawing.Point(10, 48)
            Me.MotortypAlleRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.MotortypAlleRadRadioButton.Name = "MotortypAlleRadRadioButton"
            Me.MotortypAlleRadRadioButton.Size = New System.Drawing.Size(39, 18)
            Me.MotortypAlleRadRadioButton.TabIndex = 0
            Me.MotortypAlleRadRadioButton.TabStop = False
            Me.MotortypAlleRadRadioButton.Text = "Alle"
            '
            'ServomotorenRadRadioButton
            '
            Me.ServomotorenRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.ServomotorenRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.ServomotorenRadRadioButton.Location = New System.Drawing.Point(10, 84)
            Me.ServomotorenRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.ServomotorenRadRadioButton.Name = "ServomotorenRadRadioButton"
            Me.ServomotorenRadRadioButton.Size = New System.Drawing.Size(91, 18)
            Me.ServomotorenRadRadioButton.TabIndex = 1
            Me.ServomotorenRadRadioButton.TabStop = False
            Me.ServomotorenRadRadioButton.Text = "Servomotoren"
            '
            'MotortypLabel
            '
            Me.MotortypLabel.AutoSize = True
            Me.MotortypLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
            Me.MotortypLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.MotortypLabel.Location = New System.Drawing.Point(10, 10)
            Me.MotortypLabel.Margin = New System.Windows.Forms.Padding(10)
            Me.MotortypLabel.Name = "MotortypLabel"
            Me.MotortypLabel.Size = New System.Drawing.Size(73, 19)
            Me.MotortypLabel.TabIndex = 4
            Me.MotortypLabel.Text = "Motortyp"
            '
            'RadGroupBox2
            '
            Me.RadGroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.RadGroupBox2.Controls.Add(Me.TableLayoutPanel7)
            Me.RadGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RadGroupBox2.Font = New System.Drawing.Font("Arial", 8.25!)
            Me.RadGroupBox2.HeaderText = ""
            Me.RadGroupBox2.Location = New System.Drawing.Point(791, 3)
            Me.RadGroupBox2.Name = "RadGroupBox2"
            Me.RadGroupBox2.Padding = New System.Windows.Forms.Padding(2)
            Me.RadGroupBox2.Size = New System.Drawing.Size(194, 151)
            Me.RadGroupBox2.TabIndex = 12
            '
            'TableLayoutPanel7
            '
            Me.TableLayoutPanel7.ColumnCount = 1
            Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel7.Controls.Add(Me.MotorauslegungKennlinieRadRadioButton, 0, 3)
            Me.TableLayoutPanel7.Controls.Add(Me.MotorauslegungLabel, 0, 0)
            Me.TableLayoutPanel7.Controls.Add(Me.MotorauslegungAlleRadRadioButton, 0, 1)
            Me.TableLayoutPanel7.Controls.Add(Me.MotorauslegungNenndatenRadRadioButton, 0, 2)
            Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel7.Location = New System.Drawing.Point(2, 2)
            Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
            Me.TableLayoutPanel7.RowCount = 4
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
            Me.TableLayoutPanel7.Size = New System.Drawing.Size(190, 147)
            Me.TableLayoutPanel7.TabIndex = 4
            '
            'MotorauslegungKennlinieRadRadioButton
            '
            Me.MotorauslegungKennlinieRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.MotorauslegungKennlinieRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.MotorauslegungKennlinieRadRadioButton.Location = New System.Drawing.Point(10, 120)
            Me.MotorauslegungKennlinieRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.MotorauslegungKennlinieRadRadioButton.Name = "MotorauslegungKennlinieRadRadioButton"
            Me.MotorauslegungKennlinieRadRadioButton.Size = New System.Drawing.Size(66, 18)
            Me.MotorauslegungKennlinieRadRadioButton.TabIndex = 2
            Me.MotorauslegungKennlinieRadRadioButton.TabStop = False
            Me.MotorauslegungKennlinieRadRadioButton.Text = "Kennlinie"
            '
            'MotorauslegungLabel
            '
            Me.MotorauslegungLabel.AutoSize = True
            Me.MotorauslegungLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
            Me.MotorauslegungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.MotorauslegungLabel.Location = New System.Drawing.Point(10, 10)
            Me.MotorauslegungLabel.Margin = New System.Windows.Forms.Padding(10)
            Me.MotorauslegungLabel.Name = "MotorauslegungLabel"
            Me.MotorauslegungLabel.Size = New System.Drawing.Size(119, 19)
            Me.MotorauslegungLabel.TabIndex = 1
            Me.MotorauslegungLabel.Text = "Motorauslegung"
            '
            'MotorauslegungAlleRadRadioButton
            '
            Me.MotorauslegungAlleRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.MotorauslegungAlleRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.MotorauslegungAlleRadRadioButton.Location = New System.Drawing.Point(10, 48)
            Me.MotorauslegungAlleRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.MotorauslegungAlleRadRadioButton.Name = "MotorauslegungAlleRadRadioButton"
            Me.MotorauslegungAlleRadRadioButton.Size = New System.Drawing.Size(39, 18)
            Me.MotorauslegungAlleRadRadioButton.TabIndex = 0
            Me.MotorauslegungAlleRadRadioButton.TabStop = False
            Me.MotorauslegungAlleRadRadioButton.Text = "Alle"
            '
            'MotorauslegungNenndatenRadRadioButton
            '
            Me.MotorauslegungNenndatenRadRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.MotorauslegungNenndatenRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.MotorauslegungNenndatenRadRadioButton.Location = New System.Drawing.Point(10, 84)
            Me.MotorauslegungNenndatenRadRadioButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
            Me.MotorauslegungNenndatenRadRadioButton.Name = "MotorauslegungNenndatenRadRadioButton"
            Me.MotorauslegungNenndatenRadRadioButton.Size = New System.Drawing.Size(76, 18)
            Me.MotorauslegungNenndatenRadRadioButton.TabIndex = 1
            Me.MotorauslegungNenndatenRadRadioButton.TabStop = False
            Me.MotorauslegungNenndatenRadRadioButton.Text = "Nenndaten"
            '
            'TableLayoutPanel10
            '
            Me.TableLayoutPanel10.ColumnCount = 6
            Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel10.Controls.Add(Me.AnzahlMotorenLabel, 0, 0)
            Me.TableLayoutPanel10.Controls.Add(Me.ZutreffendeMotorenTitelLabel, 0, 0)
            Me.TableLayoutPanel10.Controls.Add(Me.AllesAuswählenButton, 3, 0)
            Me.TableLayoutPanel10.Controls.Add(Me.ÜbernehmenButton, 4, 0)
            Me.TableLayoutPanel10.Controls.Add(Me.AbbrechenButton, 5, 0)
            Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel10.Location = New System.Drawing.Point(13, 661)
            Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
            Me.TableLayoutPanel10.RowCount = 1
            Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel10.Size = New System.Drawing.Size(982, 45)
            Me.TableLayoutPanel10.TabIndex = 10
            '
            'AnzahlMotorenLabel
            '
            Me.AnzahlMotorenLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.AnzahlMotorenLabel.AutoSize = True
            Me.AnzahlMotorenLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
            Me.AnzahlMotorenLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.AnzahlMotorenLabel.Location = New System.Drawing.Point(163, 13)
            Me.AnzahlMotorenLabel.Name = "AnzahlMotorenLabel"
            Me.AnzahlMotorenLabel.Size = New System.Drawing.Size(17, 19)
            Me.AnzahlMotorenLabel.TabIndex = 11
            Me.AnzahlMotorenLabel.Text = "0"
            '
            'ZutreffendeMotorenTitelLabel
            '
            Me.ZutreffendeMotorenTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.ZutreffendeMotorenTitelLabel.AutoSize = True
            Me.ZutreffendeMotorenTitelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
            Me.ZutreffendeMotorenTitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.ZutreffendeMotorenTitelLabel.Location = New System.Drawing.Point(3, 13)
            Me.ZutreffendeMotorenTitelLabel.Name = "ZutreffendeMotorenTitelLabel"
            Me.ZutreffendeMotorenTitelLabel.Size = New System.Drawing.Size(154, 19)
            Me.ZutreffendeMotorenTitelLabel.TabIndex = 10
            Me.ZutreffendeMotorenTitelLabel.Text = "Zutreffende Motoren:"
            '
            'AllesAuswählenButton
            '
            Me.AllesAuswählenButton.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.AllesAuswählenButton.Location = New System.Drawing.Point(563, 6)
            Me.AllesAuswählenButton.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
            Me.AllesAuswählenButton.Name = "AllesAuswählenButton"
            Me.AllesAuswählenButton.Size = New System.Drawing.Size(129, 33)
            Me.AllesAuswählenButton.TabIndex = 0
            Me.AllesAuswählenButton.Text = "Alles auswählen"
            '
            'ÜbernehmenButton
            '
            Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.ÜbernehmenButton.Location = New System.Drawing.Point(715, 6)
            Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
            Me.ÜbernehmenButton.Size = New System.Drawing.Size(129, 33)
            Me.ÜbernehmenButton.TabIndex = 1
            Me.ÜbernehmenButton.Text = "Übernehmen"
            '
            'AbbrechenButton
            '
            Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.AbbrechenButton.Location = New System.Drawing.Point(850, 6)
            Me.AbbrechenButton.Name = "AbbrechenButton"
            Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
            Me.AbbrechenButton.TabIndex = 2
            Me.AbbrechenButton.Text = "Abbrechen"
            '
            'ToolTip
            '
            Me.ToolTip.AutoPopDelay = 30000
            Me.ToolTip.BackColor = System.Drawing.Color.White
            Me.ToolTip.InitialDelay = 500
            Me.ToolTip.ReshowDelay = 100
            '
            'Produktfilter
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(1008, 709)
            Me.Controls.Add(Me.TableLayoutPanel1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "Produktfilter"
            Me.Text = "Produktfilter"
            Me.TableLayoutPanel1.ResumeLayout(False)
            Me.TableLayoutPanel1.PerformLayout()
            CType(Me.HerstellerGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.HerstellerGroupBox.ResumeLayout(False)
            Me.TableLayoutPanel8.ResumeLayout(False)
            Me.TableLayoutPanel8.PerformLayout()
            Me.RadScrollablePanel1.PanelContainer.ResumeLayout(False)
            Me.RadScrollablePanel1.PanelContainer.PerformLayout()
            CType(Me.RadScrollablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadScrollablePanel1.ResumeLayout(False)
            Me.TableLayoutPanel9.ResumeLayout(False)
            Me.TableLayoutPanel9.PerformLayout()
            CType(Me.KeineHerstellerButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LadenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SpeichernRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel2.ResumeLayout(False)
            CType(Me.UrsprungGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.UrsprungGroupBox.ResumeLayout(False)
            Me.TableLayoutPanel5.ResumeLayout(False)
            Me.TableLayoutPanel5.PerformLayout()
            CType(Me.EigeneMotorenRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AlleMotorenRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NORROVIOMotorenRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MontageartGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.MontageartGroupBox.ResumeLayout(False)
            Me.TableLayoutPanel4.ResumeLayout(False)
            Me.TableLayoutPanel4.PerformLayout()
            CType(Me.MontageartB5CheckBox, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MontageartB14CheckBox, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ProdukttypGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ProdukttypGroupBox.ResumeLayout(False)
            Me.TableLayoutPanel3.ResumeLayout(False)
            Me.TableLayoutPanel3.PerformLayout()
            CType(Me.AbgekündigteProdukteRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AlleProdukteRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AktuelleProdukteRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox1.ResumeLayout(False)
            Me.TableLayoutPanel6.ResumeLayout(False)
            Me.TableLayoutPanel6.PerformLayout()
            CType(Me.SchrittmotorenRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotortypAlleRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ServomotorenRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RadGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox2.ResumeLayout(False)
            Me.TableLayoutPanel7.ResumeLayout(False)
            Me.TableLayoutPanel7.PerformLayout()
            CType(Me.MotorauslegungKennlinieRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungAlleRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MotorauslegungNenndatenRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel10.ResumeLayout(False)
            Me.TableLayoutPanel10.PerformLayout()
            CType(Me.AllesAuswählenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents TableLayoutPanel1 As DoubleBufferedTableLayoutPanel
        Friend WithEvents TableLayoutPanel2 As DoubleBufferedTableLayoutPanel
        Friend WithEvents TelerikMetroTheme As Telerik.WinControls.Themes.TelerikMetroTheme
        Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
        Protected WithEvents ProdukttypGroupBox As RadGroupBox
        Friend WithEvents TableLayoutPanel3 As DoubleBufferedTableLayoutPanel
        Friend WithEvents ProdukteLabel As RadLabel
        Friend WithEvents AlleProdukteRadioButton As RadRadioButton
        Friend WithEvents AktuelleProdukteRadioButton As RadRadioButton
        Friend WithEvents AbgekündigteProdukteRadioButton As RadRadioButton
        Protected WithEvents MontageartGroupBox As RadGroupBox
        Friend WithEvents TableLayoutPanel4 As DoubleBufferedTableLayoutPanel
        Friend WithEvents MontageartLabel As RadLabel
        Friend WithEvents MontageartB5CheckBox As RadCheckBox
        Friend WithEvents MontageartB14CheckBox As RadCheckBox
        Protected WithEvents UrsprungGroupBox As RadGroupBox
        Friend WithEvents TableLayoutPanel5 As DoubleBufferedTableLayoutPanel
        Friend WithEvents UrsprungLabel As RadLabel
        Friend WithEvents AlleMotorenRadioButton As RadRadioButton
        Friend WithEvents NORROVIOMotorenRadioButton As RadRadioButton
        Friend WithEvents EigeneMotorenRadioButton As RadRadioButton
        Protected WithEvents RadGroupBox1 As RadGroupBox
        Friend WithEvents TableLayoutPanel6 As DoubleBufferedTableLayoutPanel
        Friend WithEvents MotortypAlleRadRadioButton As RadRadioButton
        Friend WithEvents ServomotorenRadRadioButton As RadRadioButton
        Friend WithEvents MotortypLabel As RadLabel
        Friend WithEvents SchrittmotorenRadRadioButton As RadRadioButton
        Protected WithEvents RadGroupBox2 As RadGroupBox
        Friend WithEvents TableLayoutPanel7 As DoubleBufferedTableLayoutPanel
        Friend WithEvents MotorauslegungLabel As RadLabel
        Friend WithEvents MotorauslegungAlleRadRadioButton As RadRadioButton
        Friend WithEvents MotorauslegungNenndatenRadRadioButton As RadRadioButton
        Friend WithEvents MotorauslegungKennlinieRadRadioButton As RadRadioButton
        Protected WithEvents HerstellerGroupBox As RadGroupBox
        Friend WithEvents TableLayoutPanel8 As DoubleBufferedTableLayoutPanel
        Friend WithEvents TableLayoutPanel9 As DoubleBufferedTableLayoutPanel
        Friend WithEvents KeineHerstellerButton As RadButton
        Friend WithEvents LadenRadButton As RadButton
        Friend WithEvents SpeichernRadButton As RadButton
        Friend WithEvents HerstellerLabel As RadLabel
        Friend WithEvents RadScrollablePanel1 As Telerik.WinControls.UI.RadScrollablePanel
        Friend WithEvents HerstellerTableLayout As DoubleBufferedTableLayoutPanel
        Friend WithEvents TableLayoutPanel10 As DoubleBufferedTableLayoutPanel
        Friend WithEvents ZutreffendeMotorenTitelLabel As RadLabel
        Friend WithEvents AnzahlMotorenLabel As RadLabel
        Friend WithEvents AllesAuswählenButton As RadButton
        Friend WithEvents ÜbernehmenButton As RadButton
        Friend WithEvents AbbrechenButton As RadButton

    End Class
End Namespace
