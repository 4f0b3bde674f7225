Namespace UI.Last.Controls.Schubkurbel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bewegungsprofil
    Inherits NORROVIO.UI.Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.PosMax_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.LayoutButton = New Telerik.WinControls.UI.RadButton()
        Me.AlphaS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.SL_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.PosMin_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.KurbelUntenPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.PositionLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BewegungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.RotationPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.KurbelObenPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.BewegungSwitch = New Telerik.WinControls.UI.RadToggleSwitch()
        Me.PositionSwitch = New Telerik.WinControls.UI.RadToggleSwitch()
        Me.LinearPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.TelerikMetroTheme = New Telerik.WinControls.Themes.TelerikMetroTheme()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.KurbelUntenPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RotationPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KurbelObenPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewegungSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PositionSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.PosMax_TechnischerWert, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutButton, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.AlphaS_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SL_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PosMin_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(252, 160)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PosMax_TechnischerWert
        '
        Me.PosMax_TechnischerWert.AllowNegativeValues = True
        Me.PosMax_TechnischerWert.AutoSize = True
        Me.PosMax_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PosMax_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.PosMax_TechnischerWert.Bezeichnung = "pos<sub>max</sub>"
        Me.PosMax_TechnischerWert.BorderHighlighted = False
        Me.PosMax_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.PosMax_TechnischerWert.DefaultEinheitenID = Nothing
        Me.PosMax_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosMax_TechnischerWert.EinheitenDropDownEnabled = True
        Me.PosMax_TechnischerWert.EinheitenID = CType(0, Integer)
        Me.PosMax_TechnischerWert.EnableLayoutWhitespace = False
        Me.PosMax_TechnischerWert.LabelWidth = 44
        Me.PosMax_TechnischerWert.Location = New System.Drawing.Point(3, 136)
        Me.PosMax_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Weg
        Me.PosMax_TechnischerWert.Maximum = Nothing
        Me.PosMax_TechnischerWert.Minimum = Nothing
        Me.PosMax_TechnischerWert.Name = "PosMax_TechnischerWert"
        Me.PosMax_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PosMax_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.PosMax_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Maximale_Position_Last)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PosMax_TechnischerWert, "norrovio_lblPosMax")
        Me.PosMax_TechnischerWert.Size = New System.Drawing.Size(220, 21)
        Me.PosMax_TechnischerWert.TabIndex = 4
        '
        'LayoutButton
        '
        Me.LayoutButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LayoutButton.Location = New System.Drawing.Point(229, 136)
        Me.LayoutButton.Name = "LayoutButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LayoutButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LayoutButton, Nothing)
        Me.LayoutButton.Size = New System.Drawing.Size(20, 20)
        Me.LayoutButton.TabIndex = 8
        Me.LayoutButton.TabStop = False
        CType(Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'AlphaS_TechnischerWert
        '
        Me.AlphaS_TechnischerWert.AllowNegativeValues = True
        Me.AlphaS_TechnischerWert.AutoSize = True
        Me.AlphaS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AlphaS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.AlphaS_TechnischerWert.Bezeichnung = "α<sub>S</sub>"
        Me.AlphaS_TechnischerWert.BorderHighlighted = False
        Me.AlphaS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.AlphaS_TechnischerWert.DefaultEinheitenID = Nothing
        Me.AlphaS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AlphaS_TechnischerWert.EinheitenDropDownEnabled = True
        Me.AlphaS_TechnischerWert.EinheitenID = CType(0, Integer)
        Me.AlphaS_TechnischerWert.LabelWidth = 22
        Me.AlphaS_TechnischerWert.Location = New System.Drawing.Point(3, 55)
        Me.AlphaS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.AlphaS_TechnischerWert.Maximum = Nothing
        Me.AlphaS_TechnischerWert.Minimum = Nothing
        Me.AlphaS_TechnischerWert.Name = "AlphaS_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AlphaS_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.AlphaS_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Startwinkel_Kurbel)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AlphaS_TechnischerWert, "norrovio_SK_StartWinkel")
        Me.AlphaS_TechnischerWert.Size = New System.Drawing.Size(220, 21)
        Me.AlphaS_TechnischerWert.TabIndex = 1
        '
        'SL_TechnischerWert
        '
        Me.SL_TechnischerWert.AutoSize = True
        Me.SL_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SL_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.SL_TechnischerWert.Bezeichnung = "S<sub>L</sub>"
        Me.SL_TechnischerWert.BorderHighlighted = False
        Me.SL_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.SL_TechnischerWert.DefaultEinheitenID = Nothing
        Me.SL_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SL_TechnischerWert.EinheitenDropDownEnabled = True
        Me.SL_TechnischerWert.EinheitenID = CType(0, Integer)
        Me.SL_TechnischerWert.LabelWidth = 20
        Me.SL_TechnischerWert.Location = New System.Drawing.Point(3, 82)
        Me.SL_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Weg
        Me.SL_TechnischerWert.Maximum = Nothing
        Me.SL_TechnischerWert.Minimum = Nothing
        Me.SL_TechnischerWert.Name = "SL_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SL_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.SL_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Startposition_Last)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SL_TechnischerWert, "norrovio_lblLinearStartPos")
        Me.SL_TechnischerWert.Size = New System.Drawing.Size(220, 21)
        Me.SL_TechnischerWert.TabIndex = 2
        '
        'PosMin_TechnischerWert
        '
        Me.PosMin_TechnischerWert.AllowNegativeValues = True
        Me.PosMin_TechnischerWert.AutoSize = True
        Me.PosMin_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PosMin_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.PosMin_TechnischerWert.Bezeichnung = "pos<sub>min</sub>"
        Me.PosMin_TechnischerWert.BorderHighlighted = False
        Me.PosMin_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.PosMin_TechnischerWert.DefaultEinheitenID = Nothing
        Me.PosMin_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosMin_TechnischerWert.EinheitenDropDownEnabled = True
        Me.PosMin_TechnischerWert.EinheitenID = CType(0, Integer)
        Me.PosMin_TechnischerWert.EnableLayoutWhitespace = False
        Me.PosMin_TechnischerWert.Location = New System.Drawing.Point(3, 109)
        Me.PosMin_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Weg
        Me.PosMin_TechnischerWert.Maximum = Nothing
        Me.PosMin_TechnischerWert.Minimum = Nothing
        Me.PosMin_TechnischerWert.Name = "PosMin_TechnischerWert"
        Me.PosMin_TechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PosMin_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.PosMin_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Schubkurbel_Minimale_Position_Last)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PosMin_TechnischerWert, "norrovio_lblPosMin")
        Me.PosMin_TechnischerWert.Size = New System.Drawing.Size(220, 21)
        Me.PosMin_TechnischerWert.TabIndex = 3
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.KurbelUntenPictureBox, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PositionLabel, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BewegungLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RotationPictureBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.KurbelObenPictureBox, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BewegungSwitch, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PositionSwitch, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LinearPictureBox, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(252, 52)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'KurbelUntenPictureBox
        '
        Me.KurbelUntenPictureBox.DefaultImage = Nothing
        Me.KurbelUntenPictureBox.DefaultSvgImageXml = ""
        Me.KurbelUntenPictureBox.DefaultText = Nothing
        Me.KurbelUntenPictureBox.Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.KurbelUnten
        Me.KurbelUntenPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.KurbelUntenPictureBox.Location = New System.Drawing.Point(206, 26)
        Me.KurbelUntenPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.KurbelUntenPictureBox.Name = "KurbelUntenPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KurbelUntenPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KurbelUntenPictureBox, Nothing)
        Me.KurbelUntenPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.KurbelUntenPictureBox.TabIndex = 20
        Me.KurbelUntenPictureBox.TabStop = False
        '
        'PositionLabel
        '
        Me.PositionLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PositionLabel.AutoSize = True
        Me.PositionLabel.Location = New System.Drawing.Point(3, 32)
        Me.PositionLabel.Name = "PositionLabel"
        Me.PositionLabel.Size = New System.Drawing.Size(47, 13)
        Me.PositionLabel.TabIndex = 2
        Me.PositionLabel.Text = "Position:"
        '
        'BewegungLabel
        '
        Me.BewegungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BewegungLabel.AutoSize = True
        Me.BewegungLabel.Location = New System.Drawing.Point(3, 6)
        Me.BewegungLabel.Name = "BewegungLabel"
        Me.BewegungLabel.Size = New System.Drawing.Size(61, 13)
        Me.BewegungLabel.TabIndex = 0
        Me.BewegungLabel.Text = "Bewegung:"
        '
        'RotationPictureBox
        '
        Me.RotationPictureBox.DefaultImage = Nothing
        Me.RotationPictureBox.DefaultSvgImageXml = ""
        Me.RotationPictureBox.DefaultText = Nothing
        Me.RotationPictureBox.Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.Wickler_Bewegung_rotierend
        Me.RotationPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.RotationPictureBox.Location = New System.Drawing.Point(112, 0)
        Me.RotationPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.RotationPictureBox.Name = "RotationPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RotationPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RotationPictureBox, Nothing)
        Me.RotationPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.RotationPictureBox.TabIndex = 12
        Me.RotationPictureBox.TabStop = False
        '
        'KurbelObenPictureBox
        '
        Me.KurbelObenPictureBox.DefaultImage = Nothing
        Me.KurbelObenPictureBox.DefaultSvgImageXml = ""
        Me.KurbelObenPictureBox.DefaultText = Nothing
        Me.KurbelObenPictureBox.Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.KurbelOben
        Me.KurbelObenPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.KurbelObenPictureBox.Location = New System.Drawing.Point(112, 26)
        Me.KurbelObenPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.KurbelObenPictureBox.Name = "KurbelObenPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KurbelObenPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KurbelObenPictureBox, Nothing)
        Me.KurbelObenPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.KurbelObenPictureBox.TabIndex = 16
        Me.KurbelObenPictureBox.TabStop = False
        '
        'BewegungSwitch
        '
        Me.BewegungSwitch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BewegungSwitch.AnimationFrames = 10
        Me.BewegungSwitch.AnimationInterval = 5
        Me.BewegungSwitch.Location = New System.Drawing.Point(161, 3)
        Me.BewegungSwitch.Name = "BewegungSwitch"
        Me.BewegungSwitch.OffText = ""
        Me.BewegungSwitch.OnText = ""
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BewegungSwitch, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BewegungSwitch, Nothing)
        Me.BewegungSwitch.Size = New System.Drawing.Size(42, 20)
        Me.BewegungSwitch.TabIndex = 1
        Me.BewegungSwitch.ThemeName = "TelerikMetro"
        Me.BewegungSwitch.ToggleStateMode = Telerik.WinControls.UI.ToggleStateMode.Drag
        Me.BewegungSwitch.Value = False
        CType(Me.BewegungSwitch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).ThumbOffset = 0
        CType(Me.BewegungSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).Text = ""
        CType(Me.BewegungSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.BewegungSwitch.GetChildAt(0).GetChildAt(3), Telerik.WinControls.UI.ToggleSwitchThumbElement).BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        '
        'PositionSwitch
        '
        Me.PositionSwitch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PositionSwitch.AnimationFrames = 10
        Me.PositionSwitch.AnimationInterval = 5
        Me.PositionSwitch.Location = New System.Drawing.Point(161, 29)
        Me.PositionSwitch.Name = "PositionSwitch"
        Me.PositionSwitch.OffText = ""
        Me.PositionSwitch.OnText = ""
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.PositionSwitch, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.PositionSwitch, Nothing)
        Me.PositionSwitch.Size = New System.Drawing.Size(42, 20)
        Me.PositionSwitch.TabIndex = 3
        Me.PositionSwitch.ThemeName = "TelerikMetro"
        Me.PositionSwitch.ToggleStateMode = Telerik.WinControls.UI.ToggleStateMode.Drag
        Me.PositionSwitch.Value = False
        CType(Me.PositionSwitch.GetChildAt(0), Telerik.WinControls.UI.RadToggleSwitchElement).ThumbOffset = 0
        CType(Me.PositionSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).Text = ""
        CType(Me.PositionSwitch.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.ToggleSwitchPartElement).BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        CType(Me.PositionSwitch.GetChildAt(0).GetChildAt(3), Telerik.WinControls.UI.ToggleSwitchThumbElement).BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        '
        'LinearPictureBox
        '
        Me.LinearPictureBox.DefaultImage = Nothing
        Me.LinearPictureBox.DefaultSvgImageXml = ""
        Me.LinearPictureBox.DefaultText = Nothing
        Me.LinearPictureBox.Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.Wickler_Bewegung_linear
        Me.LinearPictureBox.ImageLayout = Telerik.WinControls.UI.RadImageLayout.Zoom
        Me.LinearPictureBox.Location = New System.Drawing.Point(206, 0)
        Me.LinearPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.LinearPictureBox.Name = "LinearPictureBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LinearPictureBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LinearPictureBox, Nothing)
        Me.LinearPictureBox.Size = New System.Drawing.Size(46, 26)
        Me.LinearPictureBox.TabIndex = 19
        Me.LinearPictureBox.TabStop = False
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 30000
        Me.ToolTip.BackColor = System.Drawing.Color.White
        Me.ToolTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        '
        'Bewegungsprofil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Bewegungsprofil"
        Me.Size = New System.Drawing.Size(252, 160)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.KurbelUntenPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RotationPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KurbelObenPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewegungSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PositionSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents LayoutButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AlphaS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents SL_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents PosMin_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents PosMax_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BewegungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PositionLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RotationPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents KurbelObenPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Protected WithEvents BewegungSwitch As Telerik.WinControls.UI.RadToggleSwitch
    Protected WithEvents PositionSwitch As Telerik.WinControls.UI.RadToggleSwitch
    Friend WithEvents LinearPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents KurbelUntenPictureBox As NORROVIO.UI.Common.NorrovioPictureBox
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents TelerikMetroTheme As Telerik.WinControls.Themes.TelerikMetroTheme
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
End Namespace
