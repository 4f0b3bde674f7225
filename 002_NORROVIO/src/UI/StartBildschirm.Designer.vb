Imports NORROVIO.UI.Common

Namespace UI
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class StartBildschirm
        Inherits NorrovioForm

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
            Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
            Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
            Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
            Me.NorrovioTheme = New NORROVIO.UI.Common.NorrovioTheme()
            Me.NORROVIOLogoPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
            Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
            Me.NewsWebBrowser = New System.Windows.Forms.WebBrowser()
            Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
            Me.BackWardsToolStripButton = New System.Windows.Forms.ToolStripButton()
            Me.ForwardsToolStripButton = New System.Windows.Forms.ToolStripButton()
            Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
            Me.HomeToolStripButton = New System.Windows.Forms.ToolStripButton()
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel = New Telerik.WinControls.UI.RadLabel()
            Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.NeueAuslegungRadGroupBox = New Telerik.WinControls.UI.RadGroupBox()
            Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
            Me.FahrantriebRadButton = New Telerik.WinControls.UI.RadButton()
            Me.KontaktwicklerRadButton = New Telerik.WinControls.UI.RadButton()
            Me.ZentrumswicklerRadButton = New Telerik.WinControls.UI.RadButton()
            Me.SchubkurbelRadButton = New Telerik.WinControls.UI.RadButton()
            Me.FoerderbandRadButton = New Telerik.WinControls.UI.RadButton()
            Me.RiemenRadButton = New Telerik.WinControls.UI.RadButton()
            Me.RitzelZahnstangeRadButton = New Telerik.WinControls.UI.RadButton()
            Me.SpindelRadButton = New Telerik.WinControls.UI.RadButton()
            Me.DrehtischRadButton = New Telerik.WinControls.UI.RadButton()
            Me.AllgemeineLastRadButton = New Telerik.WinControls.UI.RadButton()
            Me.NeueAuslegungLabel = New Telerik.WinControls.UI.RadLabel()
            Me.RadGroupBox3 = New Telerik.WinControls.UI.RadGroupBox()
            Me.ZuletztGeoeffneteDateienRadGridView = New Telerik.WinControls.UI.RadGridView()
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel = New Telerik.WinControls.UI.RadLabel()
            Me.FlowLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
            Me.OeffnenRadButton = New Telerik.WinControls.UI.RadButton()
            Me.DurchsuchenRadButton = New Telerik.WinControls.UI.RadButton()
            CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel3.SuspendLayout()
            CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.RadGroupBox1.SuspendLayout()
            Me.ToolStrip1.SuspendLayout()
            CType(Me.WelcheAktionMoechtenSieDurchfuehrenlLabel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TableLayoutPanel1.SuspendLayout()
            CType(Me.NeueAuslegungRadGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.NeueAuslegungRadGroupBox.SuspendLayout()
            Me.TableLayoutPanel2.SuspendLayout()
            CType(Me.FahrantriebRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.KontaktwicklerRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ZentrumswicklerRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SchubkurbelRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.FoerderbandRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RiemenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RitzelZahnstangeRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SpindelRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.DrehtischRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AllgemeineLastRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.NeueAuslegungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.RadGroupBox3.SuspendLayout()
            CType(Me.ZuletztGeoeffneteDateienRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.FlowLayoutPanel1.SuspendLayout()
            CType(Me.OeffnenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.DurchsuchenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'NORROVIOLogoPictureBox
            '
            Me.NORROVIOLogoPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Right
            Me.NORROVIOLogoPictureBox.DefaultImage = Nothing
            Me.NORROVIOLogoPictureBox.DefaultSvgImageXml = ""
            Me.NORROVIOLogoPictureBox.DefaultText = Nothing
            Me.NORROVIOLogoPictureBox.Image = My.Resources.Resources.NORROVIO_Icon_Schriftzug
            Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(496, 0)
            Me.NORROVIOLogoPictureBox.Margin = New System.Windows.Forms.Padding(0)
            Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
            Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(500, 52)
            Me.NORROVIOLogoPictureBox.TabIndex = 2
            Me.NORROVIOLogoPictureBox.TabStop = False
            '
            'TableLayoutPanel3
            '
            Me.TableLayoutPanel3.ColumnCount = 2
            Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.28916!))
            Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.71084!))
            Me.TableLayoutPanel3.Controls.Add(Me.RadGroupBox1, 1, 1)
            Me.TableLayoutPanel3.Controls.Add(Me.NORROVIOLogoPictureBox, 1, 0)
            Me.TableLayoutPanel3.Controls.Add(Me.WelcheAktionMoechtenSieDurchfuehrenlLabel, 0, 0)
            Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 1)
            Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel3.Location = New System.Drawing.Point(10, 5)
            Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
            Me.TableLayoutPanel3.RowCount = 2
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel3.Size = New System.Drawing.Size(996, 685)
            Me.TableLayoutPanel3.TabIndex = 0
            '
            'RadGroupBox1
            '
            Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.RadGroupBox1.Controls.Add(Me.NewsWebBrowser)
            Me.RadGroupBox1.Controls.Add(Me.ToolStrip1)
            Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RadGroupBox1.HeaderText = ""
            Me.RadGroupBox1.Location = New System.Drawing.Point(475, 56)
            Me.RadGroupBox1.Margin = New System.Windows.Forms.Padding(4)
            Me.RadGroupBox1.Name = "RadGroupBox1"
            Me.RadGroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 3)
            Me.RadGroupBox1.Size = New System.Drawing.Size(517, 625)
            Me.RadGroupBox1.TabIndex = 1
            Me.RadGroupBox1.ThemeName = "ControlDefaultNORROVIO"
            '
            'NewsWebBrowser
            '
            Me.NewsWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
            Me.NewsWebBrowser.Location = New System.Drawing.Point(3, 41)
            Me.NewsWebBrowser.Margin = New System.Windows.Forms.Padding(4)
            Me.NewsWebBrowser.MinimumSize = New System.Drawing.Size(30, 30)
            Me.NewsWebBrowser.Name = "NewsWebBrowser"
            Me.NewsWebBrowser.Size = New System.Drawing.Size(511, 581)
            Me.NewsWebBrowser.TabIndex = 1
            '
            'ToolStrip1
            '
            Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
            Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
            Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackWardsToolStripButton, Me.ForwardsToolStripButton, Me.RefreshToolStripButton, Me.HomeToolStripButton})
            Me.ToolStrip1.Location = New System.Drawing.Point(3, 2)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(511, 39)
            Me.ToolStrip1.TabIndex = 0
            '
            'BackWardsToolStripButton
            '
            Me.BackWardsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.BackWardsToolStripButton.Image = My.Resources.Res_Ribbon.Navi_ZURUECK_32x32px
            Me.BackWardsToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.BackWardsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.BackWardsToolStripButton.Name = "BackWardsToolStripButton"
            Me.BackWardsToolStripButton.Size = New System.Drawing.Size(36, 36)
            '
            'ForwardsToolStripButton
            '
            Me.ForwardsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.ForwardsToolStripButton.Image = My.Resources.Res_Ribbon.Navi_VOR_32x32px
            Me.ForwardsToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.ForwardsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.ForwardsToolStripButton.Name = "ForwardsToolStripButton"
            Me.ForwardsToolStripButton.Size = New System.Drawing.Size(36, 36)
            '
            'RefreshToolStripButton
            '
            Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.RefreshToolStripButton.Image = My.Resources.Res_Ribbon.Navi_REFRESH_32x32px
            Me.RefreshToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.RefreshToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
            Me.RefreshToolStripButton.Size = New System.Drawing.Size(36, 36)
            '
            'HomeToolStripButton
            '
            Me.HomeToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.HomeToolStripButton.Image = My.Resources.Res_Ribbon.Navi_HOME_32x32px
            Me.HomeToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.HomeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.HomeToolStripButton.Name = "HomeToolStripButton"
            Me.HomeToolStripButton.Size = New System.Drawing.Size(36, 36)
            '
            'WelcheAktionMoechtenSieDurchfuehrenlLabel
            '
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.Location = New System.Drawing.Point(3, 24)
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.Name = "WelcheAktionMoechtenSieDurchfuehrenlLabel"
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.Size = New System.Drawing.Size(329, 25)
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.TabIndex = 0
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.Text = "Welche Aktion möchten Sie durchführen?"
            Me.WelcheAktionMoechtenSieDurchfuehrenlLabel.ThemeName = "ControlDefaultNORROVIO"
            '
            'TableLayoutPanel1
            '
            Me.TableLayoutPanel1.ColumnCount = 1
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel1.Controls.Add(Me.NeueAuslegungRadGroupBox, 0, 0)
            Me.TableLayoutPanel1.Controls.Add(Me.RadGroupBox3, 0, 1)
            Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
            Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 52)
            Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
            Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
            Me.TableLayoutPanel1.RowCount = 3
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel1.Size = New System.Drawing.Size(471, 633)
            Me.TableLayoutPanel1.TabIndex = 1
            '
            'NeueAuslegungRadGroupBox
            '
            Me.NeueAuslegungRadGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.NeueAuslegungRadGroupBox.Controls.Add(Me.TableLayoutPanel2)
            Me.NeueAuslegungRadGroupBox.Controls.Add(Me.NeueAuslegungLabel)
            Me.NeueAuslegungRadGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
            Me.NeueAuslegungRadGroupBox.HeaderText = ""
            Me.NeueAuslegungRadGroupBox.Location = New System.Drawing.Point(3, 3)
            Me.NeueAuslegungRadGroupBox.Name = "NeueAuslegungRadGroupBox"
            Me.NeueAuslegungRadGroupBox.Padding = New System.Windows.Forms.Padding(10, 2, 10, 2)
            Me.NeueAuslegungRadGroupBox.Size = New System.Drawing.Size(465, 115)
            Me.NeueAuslegungRadGroupBox.TabIndex = 0
            Me.NeueAuslegungRadGroupBox.ThemeName = "ControlDefaultNORROVIO"
            '
            'TableLayoutPanel2
            '
            Me.TableLayoutPanel2.ColumnCount = 5
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
            Me.TableLayoutPanel2.Controls.Add(Me.FahrantriebRadButton, 4, 1)
            Me.TableLayoutPanel2.Controls.Add(Me.KontaktwicklerRadButton, 3, 1)
            Me.TableLayoutPanel2.Controls.Add(Me.ZentrumswicklerRadButton, 2, 1)
            Me.TableLayoutPanel2.Controls.Add(Me.SchubkurbelRadButton, 1, 1)
            Me.TableLayoutPanel2.Controls.Add(Me.FoerderbandRadButton, 0, 1)
            Me.TableLayoutPanel2.Controls.Add(Me.RiemenRadButton, 4, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.RitzelZahnstangeRadButton, 3, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.SpindelRadButton, 2, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.DrehtischRadButton, 1, 0)
            Me.TableLayoutPanel2.Controls.Add(Me.AllgemeineLastRadButton, 0, 0)
            Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 23)
            Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
            Me.TableLayoutPanel2.RowCount = 2
            Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.TableLayoutPanel2.Size = New System.Drawing.Size(445, 90)
            Me.TableLayoutPanel2.TabIndex = 1
            '
            'FahrantriebRadButton
            '
            Me.FahrantriebRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.FahrantriebRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.FahrantriebRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Fahrantrieb
            Me.FahrantriebRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.FahrantriebRadButton.Location = New System.Drawing.Point(359, 48)
            Me.FahrantriebRadButton.Name = "FahrantriebRadButton"
            Me.FahrantriebRadButton.Size = New System.Drawing.Size(83, 39)
            Me.FahrantriebRadButton.TabIndex = 9
            Me.FahrantriebRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.FahrantriebRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Fahrantrieb
            DirectCast(Me.FahrantriebRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.FahrantriebRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.FahrantriebRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.FahrantriebRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 32)
            DirectCast(Me.FahrantriebRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 32)
            '
            'KontaktwicklerRadButton
            '
            Me.KontaktwicklerRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.KontaktwicklerRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.KontaktwicklerRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Kontaktwickler
            Me.KontaktwicklerRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.KontaktwicklerRadButton.Location = New System.Drawing.Point(270, 48)
            Me.KontaktwicklerRadButton.Name = "KontaktwicklerRadButton"
            Me.KontaktwicklerRadButton.Size = New System.Drawing.Size(83, 39)
            Me.KontaktwicklerRadButton.TabIndex = 8
            Me.KontaktwicklerRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.KontaktwicklerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Kontaktwickler
            DirectCast(Me.KontaktwicklerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.KontaktwicklerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.KontaktwicklerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.KontaktwicklerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 32)
            DirectCast(Me.KontaktwicklerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 32)
            '
            'ZentrumswicklerRadButton
            '
            Me.ZentrumswicklerRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.ZentrumswicklerRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ZentrumswicklerRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Zentrumswickler
            Me.ZentrumswicklerRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.ZentrumswicklerRadButton.Location = New System.Drawing.Point(181, 48)
            Me.ZentrumswicklerRadButton.Name = "ZentrumswicklerRadButton"
            Me.ZentrumswicklerRadButton.Size = New System.Drawing.Size(83, 39)
            Me.ZentrumswicklerRadButton.TabIndex = 7
            Me.ZentrumswicklerRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.ZentrumswicklerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Zentrumswickler
            DirectCast(Me.ZentrumswicklerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.ZentrumswicklerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.ZentrumswicklerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.ZentrumswicklerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 32)
            DirectCast(Me.ZentrumswicklerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 32)
            '
            'SchubkurbelRadButton
            '
            Me.SchubkurbelRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.SchubkurbelRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.SchubkurbelRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Schubkurbel
            Me.SchubkurbelRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.SchubkurbelRadButton.Location = New System.Drawing.Point(92, 48)
            Me.SchubkurbelRadButton.Name = "SchubkurbelRadButton"
            Me.SchubkurbelRadButton.Size = New System.Drawing.Size(83, 39)
            Me.SchubkurbelRadButton.TabIndex = 6
            Me.SchubkurbelRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.SchubkurbelRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Schubkurbel
            DirectCast(Me.SchubkurbelRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.SchubkurbelRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.SchubkurbelRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.SchubkurbelRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 32)
            DirectCast(Me.SchubkurbelRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 32)
            '
            'FoerderbandRadButton
            '
            Me.FoerderbandRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.FoerderbandRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.FoerderbandRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Förderband
            Me.FoerderbandRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.FoerderbandRadButton.Location = New System.Drawing.Point(3, 48)
            Me.FoerderbandRadButton.Name = "FoerderbandRadButton"
            Me.FoerderbandRadButton.Size = New System.Drawing.Size(83, 39)
            Me.FoerderbandRadButton.TabIndex = 5
            Me.FoerderbandRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.FoerderbandRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Förderband
            DirectCast(Me.FoerderbandRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.FoerderbandRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.FoerderbandRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.FoerderbandRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 32)
            DirectCast(Me.FoerderbandRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 32)
            '
            'RiemenRadButton
            '
            Me.RiemenRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.RiemenRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RiemenRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Riemen
            Me.RiemenRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.RiemenRadButton.Location = New System.Drawing.Point(359, 3)
            Me.RiemenRadButton.Name = "RiemenRadButton"
            Me.RiemenRadButton.Size = New System.Drawing.Size(83, 39)
            Me.RiemenRadButton.TabIndex = 4
            Me.RiemenRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.RiemenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Riemen
            DirectCast(Me.RiemenRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.RiemenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.RiemenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.RiemenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 32)
            DirectCast(Me.RiemenRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 32)
            '
            'RitzelZahnstangeRadButton
            '
            Me.RitzelZahnstangeRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.RitzelZahnstangeRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RitzelZahnstangeRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_RitzelZahnstange
            Me.RitzelZahnstangeRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.RitzelZahnstangeRadButton.Location = New System.Drawing.Point(270, 3)
            Me.RitzelZahnstangeRadButton.Name = "RitzelZahnstangeRadButton"
            Me.RitzelZahnstangeRadButton.Size = New System.Drawing.Size(83, 39)
            Me.RitzelZahnstangeRadButton.TabIndex = 3
            Me.RitzelZahnstangeRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.RitzelZahnstangeRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_RitzelZahnstange
            DirectCast(Me.RitzelZahnstangeRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.RitzelZahnstangeRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.RitzelZahnstangeRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.RitzelZahnstangeRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 36)
            DirectCast(Me.RitzelZahnstangeRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 36)
            '
            'SpindelRadButton
            '
            Me.SpindelRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.SpindelRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.SpindelRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Spindel
            Me.SpindelRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.SpindelRadButton.Location = New System.Drawing.Point(181, 3)
            Me.SpindelRadButton.Name = "SpindelRadButton"
            Me.SpindelRadButton.Size = New System.Drawing.Size(83, 39)
            Me.SpindelRadButton.TabIndex = 2
            Me.SpindelRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.SpindelRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Spindel
            DirectCast(Me.SpindelRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.SpindelRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.SpindelRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.SpindelRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 36)
            DirectCast(Me.SpindelRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 36)
            '
            'DrehtischRadButton
            '
            Me.DrehtischRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.DrehtischRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DrehtischRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Drehtisch
            Me.DrehtischRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.DrehtischRadButton.Location = New System.Drawing.Point(92, 3)
            Me.DrehtischRadButton.Name = "DrehtischRadButton"
            Me.DrehtischRadButton.Size = New System.Drawing.Size(83, 39)
            Me.DrehtischRadButton.TabIndex = 1
            Me.DrehtischRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.DrehtischRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_Drehtisch
            DirectCast(Me.DrehtischRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.DrehtischRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.DrehtischRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.DrehtischRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 32)
            DirectCast(Me.DrehtischRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 32)
            '
            'AllgemeineLastRadButton
            '
            Me.AllgemeineLastRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.AllgemeineLastRadButton.Dock = System.Windows.Forms.DockStyle.Fill
            Me.AllgemeineLastRadButton.Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_AllgemeineLast
            Me.AllgemeineLastRadButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            Me.AllgemeineLastRadButton.Location = New System.Drawing.Point(3, 3)
            Me.AllgemeineLastRadButton.Name = "AllgemeineLastRadButton"
            Me.AllgemeineLastRadButton.Size = New System.Drawing.Size(83, 39)
            Me.AllgemeineLastRadButton.TabIndex = 0
            Me.AllgemeineLastRadButton.ThemeName = "ControlDefaultNORROVIO"
            DirectCast(Me.AllgemeineLastRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Ribbon.Applikationen_Umschalter_AllgemeineLast
            DirectCast(Me.AllgemeineLastRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
            DirectCast(Me.AllgemeineLastRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Stretch
            DirectCast(Me.AllgemeineLastRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
            DirectCast(Me.AllgemeineLastRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MinSize = New System.Drawing.Size(64, 32)
            DirectCast(Me.AllgemeineLastRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(64, 32)
            '
            'NeueAuslegungLabel
            '
            Me.NeueAuslegungLabel.Dock = System.Windows.Forms.DockStyle.Top
            Me.NeueAuslegungLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
            Me.NeueAuslegungLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.NeueAuslegungLabel.Location = New System.Drawing.Point(10, 2)
            Me.NeueAuslegungLabel.Name = "NeueAuslegungLabel"
            Me.NeueAuslegungLabel.Size = New System.Drawing.Size(445, 21)
            Me.NeueAuslegungLabel.TabIndex = 0
            Me.NeueAuslegungLabel.Text = "Eine neue Auslegung durchführen"
            Me.NeueAuslegungLabel.ThemeName = "ControlDefaultNORROVIO"
            '
            'RadGroupBox3
            '
            Me.RadGroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
            Me.RadGroupBox3.Controls.Add(Me.ZuletztGeoeffneteDateienRadGridView)
            Me.RadGroupBox3.Controls.Add(Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel)
            Me.RadGroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RadGroupBox3.HeaderText = ""
            Me.RadGroupBox3.Location = New System.Drawing.Point(3, 124)
            Me.RadGroupBox3.Name = "RadGroupBox3"
            Me.RadGroupBox3.Padding = New System.Windows.Forms.Padding(2)
            Me.RadGroupBox3.Size = New System.Drawing.Size(465, 456)
            Me.RadGroupBox3.TabIndex = 1
            Me.RadGroupBox3.ThemeName = "ControlDefaultNORROVIO"
            '
            'ZuletztGeoeffneteDateienRadGridView
            '
            Me.ZuletztGeoeffneteDateienRadGridView.BackColor = System.Drawing.Color.White
            Me.ZuletztGeoeffneteDateienRadGridView.Cursor = System.Windows.Forms.Cursors.Default
            Me.ZuletztGeoeffneteDateienRadGridView.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ZuletztGeoeffneteDateienRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.ZuletztGeoeffneteDateienRadGridView.ForeColor = System.Drawing.Color.Black
            Me.ZuletztGeoeffneteDateienRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
            Me.ZuletztGeoeffneteDateienRadGridView.Location = New System.Drawing.Point(2, 23)
            '
            'ZuletztGeoeffneteDateienRadGridView.MasterTemplate
            '
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.AllowAddNewRow = False
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.AllowDeleteRow = False
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.AllowEditRow = False
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
            GridViewTextBoxColumn1.EnableExpressionEditor = False
            GridViewTextBoxColumn1.FieldName = "Dateiname"
            GridViewTextBoxColumn1.HeaderText = "StartBildschirm_DateinameSpaltenTitel"
            GridViewTextBoxColumn1.MinWidth = 273
            GridViewTextBoxColumn1.Name = "Dateiname"
            GridViewTextBoxColumn1.Width = 273
            GridViewTextBoxColumn2.EnableExpressionEditor = False
            GridViewTextBoxColumn2.FieldName = "Pfad"
            GridViewTextBoxColumn2.HeaderText = "StartBildschirm_PfadSpaltenTitel"
            GridViewTextBoxColumn2.MinWidth = 400
            GridViewTextBoxColumn2.Name = "Pfad"
            GridViewTextBoxColumn2.Width = 400
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2})
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.EnableGrouping = False
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.EnableSorting = False
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.MultiSelect = True
            Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
            Me.ZuletztGeoeffneteDateienRadGridView.Name = "ZuletztGeoeffneteDateienRadGridView"
            Me.ZuletztGeoeffneteDateienRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.ZuletztGeoeffneteDateienRadGridView.Size = New System.Drawing.Size(461, 431)
            Me.ZuletztGeoeffneteDateienRadGridView.TabIndex = 1
            Me.ZuletztGeoeffneteDateienRadGridView.ThemeName = "ControlDefaultNORROVIO"
            '
            'EineZuletztVerwendeteRegelstreckeOeffnenLabel
            '
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.Dock = System.Windows.Forms.DockStyle.Top
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.Location = New System.Drawing.Point(2, 2)
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.Name = "EineZuletztVerwendeteRegelstreckeOeffnenLabel"
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.Size = New System.Drawing.Size(461, 21)
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.TabIndex = 0
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.Text = "Eine zuletzt verwendete Regelstrecke öffnen"
            Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel.ThemeName = "ControlDefaultNORROVIO"
            '
            'FlowLayoutPanel1
            '
            Me.FlowLayoutPanel1.AutoSize = True
            Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel1.Controls.Add(Me.OeffnenRadButton)
            Me.FlowLayoutPanel1.Controls.Add(Me.DurchsuchenRadButton)
            Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 586)
            Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
            Me.FlowLayoutPanel1.Size = New System.Drawing.Size(465, 44)
            Me.FlowLayoutPanel1.TabIndex = 2
            '
            'OeffnenRadButton
            '
            Me.OeffnenRadButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.OeffnenRadButton.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.OeffnenRadButton.Location = New System.Drawing.Point(3, 3)
            Me.OeffnenRadButton.Name = "OeffnenRadButton"
            Me.OeffnenRadButton.Size = New System.Drawing.Size(108, 38)
            Me.OeffnenRadButton.TabIndex = 0
            Me.OeffnenRadButton.Text = "Öffnen"
            Me.OeffnenRadButton.ThemeName = "ControlDefaultNORROVIO"
            '
            'DurchsuchenRadButton
            '
            Me.DurchsuchenRadButton.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.DurchsuchenRadButton.Location = New System.Drawing.Point(117, 3)
            Me.DurchsuchenRadButton.Name = "DurchsuchenRadButton"
            Me.DurchsuchenRadButton.Size = New System.Drawing.Size(108, 38)
            Me.DurchsuchenRadButton.TabIndex = 1
            Me.DurchsuchenRadButton.Text = "Durchsuchen..."
            Me.DurchsuchenRadButton.ThemeName = "ControlDefaultNORROVIO"
            '
            'StartBildschirm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(1016, 695)
            Me.Controls.Add(Me.TableLayoutPanel3)
            Me.MinimumSize = New System.Drawing.Size(800, 600)
            Me.Name = "StartBildschirm"
            Me.Padding = New System.Windows.Forms.Padding(10, 5, 10, 5)
            Me.Text = "Start Bildschirm"
            CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel3.ResumeLayout(False)
            Me.TableLayoutPanel3.PerformLayout()
            CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox1.ResumeLayout(False)
            Me.RadGroupBox1.PerformLayout()
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            CType(Me.WelcheAktionMoechtenSieDurchfuehrenlLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TableLayoutPanel1.ResumeLayout(False)
            Me.TableLayoutPanel1.PerformLayout()
            CType(Me.NeueAuslegungRadGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
            Me.NeueAuslegungRadGroupBox.ResumeLayout(False)
            Me.NeueAuslegungRadGroupBox.PerformLayout()
            Me.TableLayoutPanel2.ResumeLayout(False)
            CType(Me.FahrantriebRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.KontaktwicklerRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ZentrumswicklerRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SchubkurbelRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.FoerderbandRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RiemenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RitzelZahnstangeRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SpindelRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.DrehtischRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AllgemeineLastRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NeueAuslegungLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RadGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
            Me.RadGroupBox3.ResumeLayout(False)
            Me.RadGroupBox3.PerformLayout()
            CType(Me.ZuletztGeoeffneteDateienRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ZuletztGeoeffneteDateienRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.EineZuletztVerwendeteRegelstreckeOeffnenLabel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.FlowLayoutPanel1.ResumeLayout(False)
            CType(Me.OeffnenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.DurchsuchenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents NorrovioTheme As NorrovioTheme
        Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents NORROVIOLogoPictureBox As NorrovioPictureBox
        Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
        Friend WithEvents WelcheAktionMoechtenSieDurchfuehrenlLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents NeueAuslegungRadGroupBox As Telerik.WinControls.UI.RadGroupBox
        Friend WithEvents NeueAuslegungLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Friend WithEvents RadGroupBox3 As Telerik.WinControls.UI.RadGroupBox
        Friend WithEvents EineZuletztVerwendeteRegelstreckeOeffnenLabel As Telerik.WinControls.UI.RadLabel
        Friend WithEvents ZuletztGeoeffneteDateienRadGridView As Telerik.WinControls.UI.RadGridView
        Friend WithEvents AllgemeineLastRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents DrehtischRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents SpindelRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents RitzelZahnstangeRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents RiemenRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents FoerderbandRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents SchubkurbelRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents ZentrumswicklerRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents KontaktwicklerRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents FahrantriebRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents NewsWebBrowser As System.Windows.Forms.WebBrowser
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents BackWardsToolStripButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents ForwardsToolStripButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents HomeToolStripButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents FlowLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
        Friend WithEvents OeffnenRadButton As Telerik.WinControls.UI.RadButton
        Friend WithEvents DurchsuchenRadButton As Telerik.WinControls.UI.RadButton
    End Class
End Namespace
