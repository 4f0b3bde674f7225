Namespace UI.Einstellungen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Einheiten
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
        Me.EinheitenGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.AnzeigeeinheitenLabel = New Telerik.WinControls.UI.RadLabel()
        Me.EinheitensystemLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BenutzerdefiniertRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.TemperaturLabel = New Telerik.WinControls.UI.RadLabel()
        Me.RuckLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WirkungsgradLabel = New Telerik.WinControls.UI.RadLabel()
        Me.USRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.MetrischRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.LeistungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.StreckeDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.VerdrehspielLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WirkungsgradDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.LeistungDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.LineareSteifigkeitLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TemperaturDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.GeschwindigkeitDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.VerdrehspielDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.DrehsteifigkeitLabel = New Telerik.WinControls.UI.RadLabel()
        Me.StreckeLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BeschleunigungDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.LineareSteifigkeitDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.MasseLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WinkelruckLabel = New Telerik.WinControls.UI.RadLabel()
        Me.RuckDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.DrehsteifigkeitDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.SpannungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GeschwindigkeitLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WinkelDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.MasseDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.WinkelbeschleunigungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ZeitLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DrehzahlDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.SpannungDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.KraftLabel = New Telerik.WinControls.UI.RadLabel()
        Me.BeschleunigungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WinkelbeschleunigungDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.KraftDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.DrehzahlLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DichteLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WinkelruckDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.DrehmomentDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.DrehmomentLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TrägheitDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.ZeitDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.TrägheitLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WinkelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DichteDropDown = New NORROVIO.UI.Controls.EinheitenDropDown()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.UmrechnenDerWerteLabel = New Telerik.WinControls.UI.RadLabel()
        Me.NichtUmrechnenInNeueEinheitRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.UmrechnenInNeueEinheitRadRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        CType(Me.EinheitenGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EinheitenGroupBox.SuspendLayout()
        CType(Me.BenutzerdefiniertRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.USRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MetrischRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.NichtUmrechnenInNeueEinheitRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UmrechnenInNeueEinheitRadRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EinheitenGroupBox
        '
        Me.EinheitenGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.EinheitenGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.EinheitenGroupBox.BackColor = System.Drawing.Color.White
        Me.EinheitenGroupBox.Controls.Add(Me.AnzeigeeinheitenLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.EinheitensystemLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.BenutzerdefiniertRadioButton)
        Me.EinheitenGroupBox.Controls.Add(Me.TemperaturLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.RuckLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.WirkungsgradLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.USRadioButton)
        Me.EinheitenGroupBox.Controls.Add(Me.MetrischRadioButton)
        Me.EinheitenGroupBox.Controls.Add(Me.LeistungLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.StreckeDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.VerdrehspielLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.WirkungsgradDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.LeistungDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.LineareSteifigkeitLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.TemperaturDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.GeschwindigkeitDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.VerdrehspielDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.DrehsteifigkeitLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.StreckeLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.BeschleunigungDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.LineareSteifigkeitDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.MasseLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.WinkelruckLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.RuckDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.DrehsteifigkeitDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.SpannungLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.GeschwindigkeitLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.WinkelDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.MasseDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.WinkelbeschleunigungLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.ZeitLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.DrehzahlDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.SpannungDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.KraftLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.BeschleunigungLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.WinkelbeschleunigungDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.KraftDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.DrehzahlLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.DichteLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.WinkelruckDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.DrehmomentDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.DrehmomentLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.TrägheitDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.ZeitDropDown)
        Me.EinheitenGroupBox.Controls.Add(Me.TrägheitLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.WinkelLabel)
        Me.EinheitenGroupBox.Controls.Add(Me.DichteDropDown)
        Me.EinheitenGroupBox.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.EinheitenGroupBox.HeaderText = ""
        Me.EinheitenGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.EinheitenGroupBox.Name = "EinheitenGroupBox"
        Me.EinheitenGroupBox.Size = New System.Drawing.Size(732, 336)
        Me.EinheitenGroupBox.TabIndex = 1
        '
        'AnzeigeeinheitenLabel
        '
        Me.AnzeigeeinheitenLabel.AutoSize = True
        Me.AnzeigeeinheitenLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnzeigeeinheitenLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.AnzeigeeinheitenLabel.Location = New System.Drawing.Point(14, 89)
        Me.AnzeigeeinheitenLabel.Name = "AnzeigeeinheitenLabel"
        Me.AnzeigeeinheitenLabel.Size = New System.Drawing.Size(145, 21)
        Me.AnzeigeeinheitenLabel.TabIndex = 70
        Me.AnzeigeeinheitenLabel.Text = "Anzeigeeinheiten"
        '
        'EinheitensystemLabel
        '
        Me.EinheitensystemLabel.AutoSize = True
        Me.EinheitensystemLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EinheitensystemLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.EinheitensystemLabel.Location = New System.Drawing.Point(14, 13)
        Me.EinheitensystemLabel.Name = "EinheitensystemLabel"
        Me.EinheitensystemLabel.Size = New System.Drawing.Size(136, 21)
        Me.EinheitensystemLabel.TabIndex = 69
        Me.EinheitensystemLabel.Text = "Einheitensystem"
        '
        'BenutzerdefiniertRadioButton
        '
        Me.BenutzerdefiniertRadioButton.Enabled = False
        Me.BenutzerdefiniertRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BenutzerdefiniertRadioButton.Location = New System.Drawing.Point(184, 48)
        Me.BenutzerdefiniertRadioButton.Name = "BenutzerdefiniertRadioButton"
        Me.BenutzerdefiniertRadioButton.Size = New System.Drawing.Size(125, 21)
        Me.BenutzerdefiniertRadioButton.TabIndex = 67
        Me.BenutzerdefiniertRadioButton.TabStop = False
        Me.BenutzerdefiniertRadioButton.Text = "Benutzerdefiniert"
        '
        'TemperaturLabel
        '
        Me.TemperaturLabel.AutoSize = True
        Me.TemperaturLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TemperaturLabel.Location = New System.Drawing.Point(506, 302)
        Me.TemperaturLabel.Name = "TemperaturLabel"
        Me.TemperaturLabel.Size = New System.Drawing.Size(79, 19)
        Me.TemperaturLabel.TabIndex = 66
        Me.TemperaturLabel.Text = "Temperatur"
        '
        'RuckLabel
        '
        Me.RuckLabel.AutoSize = True
        Me.RuckLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RuckLabel.Location = New System.Drawing.Point(16, 215)
        Me.RuckLabel.Name = "RuckLabel"
        Me.RuckLabel.Size = New System.Drawing.Size(38, 19)
        Me.RuckLabel.TabIndex = 49
        Me.RuckLabel.Text = "Ruck"
        '
        'WirkungsgradLabel
        '
        Me.WirkungsgradLabel.AutoSize = True
        Me.WirkungsgradLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.WirkungsgradLabel.Location = New System.Drawing.Point(506, 273)
        Me.WirkungsgradLabel.Name = "WirkungsgradLabel"
        Me.WirkungsgradLabel.Size = New System.Drawing.Size(95, 19)
        Me.WirkungsgradLabel.TabIndex = 65
        Me.WirkungsgradLabel.Text = "Wirkungsgrad"
        '
        'USRadioButton
        '
        Me.USRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.USRadioButton.Location = New System.Drawing.Point(127, 48)
        Me.USRadioButton.Name = "USRadioButton"
        Me.USRadioButton.Size = New System.Drawing.Size(38, 21)
        Me.USRadioButton.TabIndex = 2
        Me.USRadioButton.TabStop = False
        Me.USRadioButton.Text = "US"
        '
        'MetrischRadioButton
        '
        Me.MetrischRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MetrischRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MetrischRadioButton.Location = New System.Drawing.Point(33, 48)
        Me.MetrischRadioButton.Name = "MetrischRadioButton"
        Me.MetrischRadioButton.Size = New System.Drawing.Size(73, 21)
        Me.MetrischRadioButton.TabIndex = 1
        Me.MetrischRadioButton.TabStop = False
        Me.MetrischRadioButton.Text = "Metrisch"
        Me.MetrischRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'LeistungLabel
        '
        Me.LeistungLabel.AutoSize = True
        Me.LeistungLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LeistungLabel.Location = New System.Drawing.Point(506, 244)
        Me.LeistungLabel.Name = "LeistungLabel"
        Me.LeistungLabel.Size = New System.Drawing.Size(61, 19)
        Me.LeistungLabel.TabIndex = 64
        Me.LeistungLabel.Text = "Leistung"
        '
        'StreckeDropDown
        '
        Me.StreckeDropDown.Location = New System.Drawing.Point(142, 128)
        Me.StreckeDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Weg
        Me.StreckeDropDown.Name = "StreckeDropDown"
        Me.StreckeDropDown.Size = New System.Drawing.Size(88, 20)
        Me.StreckeDropDown.TabIndex = 4
        '
        'VerdrehspielLabel
        '
        Me.VerdrehspielLabel.AutoSize = True
        Me.VerdrehspielLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.VerdrehspielLabel.Location = New System.Drawing.Point(506, 215)
        Me.VerdrehspielLabel.Name = "VerdrehspielLabel"
        Me.VerdrehspielLabel.Size = New System.Drawing.Size(84, 19)
        Me.VerdrehspielLabel.TabIndex = 63
        Me.VerdrehspielLabel.Text = "Verdrehspiel"
        '
        'WirkungsgradDropDown
        '
        Me.WirkungsgradDropDown.Location = New System.Drawing.Point(625, 273)
        Me.WirkungsgradDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.WirkungsgradDropDown.Name = "WirkungsgradDropDown"
        Me.WirkungsgradDropDown.Size = New System.Drawing.Size(88, 20)
        Me.WirkungsgradDropDown.TabIndex = 42
        '
        'LeistungDropDown
        '
        Me.LeistungDropDown.Location = New System.Drawing.Point(625, 244)
        Me.LeistungDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Leistung
        Me.LeistungDropDown.Name = "LeistungDropDown"
        Me.LeistungDropDown.Size = New System.Drawing.Size(88, 20)
        Me.LeistungDropDown.TabIndex = 40
        '
        'LineareSteifigkeitLabel
        '
        Me.LineareSteifigkeitLabel.AutoSize = True
        Me.LineareSteifigkeitLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LineareSteifigkeitLabel.Location = New System.Drawing.Point(506, 186)
        Me.LineareSteifigkeitLabel.Name = "LineareSteifigkeitLabel"
        Me.LineareSteifigkeitLabel.Size = New System.Drawing.Size(93, 19)
        Me.LineareSteifigkeitLabel.TabIndex = 62
        Me.LineareSteifigkeitLabel.Text = "Lin. Steifigkeit"
        '
        'TemperaturDropDown
        '
        Me.TemperaturDropDown.Location = New System.Drawing.Point(625, 302)
        Me.TemperaturDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Temperatur
        Me.TemperaturDropDown.Name = "TemperaturDropDown"
        Me.TemperaturDropDown.Size = New System.Drawing.Size(88, 20)
        Me.TemperaturDropDown.TabIndex = 44
        '
        'GeschwindigkeitDropDown
        '
        Me.GeschwindigkeitDropDown.Location = New System.Drawing.Point(142, 157)
        Me.GeschwindigkeitDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Geschwindigkeit
        Me.GeschwindigkeitDropDown.Name = "GeschwindigkeitDropDown"
        Me.GeschwindigkeitDropDown.Size = New System.Drawing.Size(88, 20)
        Me.GeschwindigkeitDropDown.TabIndex = 6
        '
        'VerdrehspielDropDown
        '
        Me.VerdrehspielDropDown.Location = New System.Drawing.Point(625, 215)
        Me.VerdrehspielDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Verdrehspiel
        Me.VerdrehspielDropDown.Name = "VerdrehspielDropDown"
        Me.VerdrehspielDropDown.Size = New System.Drawing.Size(88, 20)
        Me.VerdrehspielDropDown.TabIndex = 38
        '
        'DrehsteifigkeitLabel
        '
        Me.DrehsteifigkeitLabel.AutoSize = True
        Me.DrehsteifigkeitLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DrehsteifigkeitLabel.Location = New System.Drawing.Point(506, 157)
        Me.DrehsteifigkeitLabel.Name = "DrehsteifigkeitLabel"
        Me.DrehsteifigkeitLabel.Size = New System.Drawing.Size(97, 19)
        Me.DrehsteifigkeitLabel.TabIndex = 61
        Me.DrehsteifigkeitLabel.Text = "Drehsteifigkeit"
        '
        'StreckeLabel
        '
        Me.StreckeLabel.AutoSize = True
        Me.StreckeLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StreckeLabel.Location = New System.Drawing.Point(16, 127)
        Me.StreckeLabel.Name = "StreckeLabel"
        Me.StreckeLabel.Size = New System.Drawing.Size(53, 19)
        Me.StreckeLabel.TabIndex = 46
        Me.StreckeLabel.Text = "Strecke"
        '
        'BeschleunigungDropDown
        '
        Me.BeschleunigungDropDown.Location = New System.Drawing.Point(142, 186)
        Me.BeschleunigungDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Beschleunigung
        Me.BeschleunigungDropDown.Name = "BeschleunigungDropDown"
        Me.BeschleunigungDropDown.Size = New System.Drawing.Size(88, 20)
        Me.BeschleunigungDropDown.TabIndex = 8
        '
        'LineareSteifigkeitDropDown
        '
        Me.LineareSteifigkeitDropDown.Location = New System.Drawing.Point(625, 186)
        Me.LineareSteifigkeitDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.LineareSteifigkeit
        Me.LineareSteifigkeitDropDown.Name = "LineareSteifigkeitDropDown"
        Me.LineareSteifigkeitDropDown.Size = New System.Drawing.Size(88, 20)
        Me.LineareSteifigkeitDropDown.TabIndex = 36
        '
        'MasseLabel
        '
        Me.MasseLabel.AutoSize = True
        Me.MasseLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MasseLabel.Location = New System.Drawing.Point(506, 127)
        Me.MasseLabel.Name = "MasseLabel"
        Me.MasseLabel.Size = New System.Drawing.Size(48, 19)
        Me.MasseLabel.TabIndex = 60
        Me.MasseLabel.Text = "Masse"
        '
        'WinkelruckLabel
        '
        Me.WinkelruckLabel.AutoSize = True
        Me.WinkelruckLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.WinkelruckLabel.Location = New System.Drawing.Point(254, 127)
        Me.WinkelruckLabel.Name = "WinkelruckLabel"
        Me.WinkelruckLabel.Size = New System.Drawing.Size(136, 19)
        Me.WinkelruckLabel.TabIndex = 53
        Me.WinkelruckLabel.Text = "Drehbewegung Ruck"
        '
        'RuckDropDown
        '
        Me.RuckDropDown.Location = New System.Drawing.Point(142, 215)
        Me.RuckDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Ruck
        Me.RuckDropDown.Name = "RuckDropDown"
        Me.RuckDropDown.Size = New System.Drawing.Size(88, 20)
        Me.RuckDropDown.TabIndex = 10
        '
        'DrehsteifigkeitDropDown
        '
        Me.DrehsteifigkeitDropDown.Location = New System.Drawing.Point(625, 157)
        Me.DrehsteifigkeitDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit
        Me.DrehsteifigkeitDropDown.Name = "DrehsteifigkeitDropDown"
        Me.DrehsteifigkeitDropDown.Size = New System.Drawing.Size(88, 20)
        Me.DrehsteifigkeitDropDown.TabIndex = 34
        '
        'SpannungLabel
        '
        Me.SpannungLabel.AutoSize = True
        Me.SpannungLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SpannungLabel.Location = New System.Drawing.Point(254, 302)
        Me.SpannungLabel.Name = "SpannungLabel"
        Me.SpannungLabel.Size = New System.Drawing.Size(71, 19)
        Me.SpannungLabel.TabIndex = 59
        Me.SpannungLabel.Text = "Spannung"
        '
        'GeschwindigkeitLabel
        '
        Me.GeschwindigkeitLabel.AutoSize = True
        Me.GeschwindigkeitLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GeschwindigkeitLabel.Location = New System.Drawing.Point(16, 157)
        Me.GeschwindigkeitLabel.Name = "GeschwindigkeitLabel"
        Me.GeschwindigkeitLabel.Size = New System.Drawing.Size(108, 19)
        Me.GeschwindigkeitLabel.TabIndex = 47
        Me.GeschwindigkeitLabel.Text = "Geschwindigkeit"
        '
        'WinkelDropDown
        '
        Me.WinkelDropDown.Location = New System.Drawing.Point(142, 244)
        Me.WinkelDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.WinkelDropDown.Name = "WinkelDropDown"
        Me.WinkelDropDown.Size = New System.Drawing.Size(88, 20)
        Me.WinkelDropDown.TabIndex = 12
        '
        'MasseDropDown
        '
        Me.MasseDropDown.Location = New System.Drawing.Point(625, 128)
        Me.MasseDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MasseDropDown.Name = "MasseDropDown"
        Me.MasseDropDown.Size = New System.Drawing.Size(88, 20)
        Me.MasseDropDown.TabIndex = 32
        '
        'WinkelbeschleunigungLabel
        '
        Me.WinkelbeschleunigungLabel.AutoSize = True
        Me.WinkelbeschleunigungLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.WinkelbeschleunigungLabel.Location = New System.Drawing.Point(16, 302)
        Me.WinkelbeschleunigungLabel.Name = "WinkelbeschleunigungLabel"
        Me.WinkelbeschleunigungLabel.Size = New System.Drawing.Size(91, 19)
        Me.WinkelbeschleunigungLabel.TabIndex = 52
        Me.WinkelbeschleunigungLabel.Text = "Winkelbeschl."
        '
        'ZeitLabel
        '
        Me.ZeitLabel.AutoSize = True
        Me.ZeitLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ZeitLabel.Location = New System.Drawing.Point(254, 157)
        Me.ZeitLabel.Name = "ZeitLabel"
        Me.ZeitLabel.Size = New System.Drawing.Size(32, 19)
        Me.ZeitLabel.TabIndex = 54
        Me.ZeitLabel.Text = "Zeit"
        '
        'DrehzahlDropDown
        '
        Me.DrehzahlDropDown.Location = New System.Drawing.Point(142, 273)
        Me.DrehzahlDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.DrehzahlDropDown.Name = "DrehzahlDropDown"
        Me.DrehzahlDropDown.Size = New System.Drawing.Size(88, 20)
        Me.DrehzahlDropDown.TabIndex = 14
        '
        'SpannungDropDown
        '
        Me.SpannungDropDown.Location = New System.Drawing.Point(399, 302)
        Me.SpannungDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Spannung
        Me.SpannungDropDown.Name = "SpannungDropDown"
        Me.SpannungDropDown.Size = New System.Drawing.Size(88, 20)
        Me.SpannungDropDown.TabIndex = 30
        '
        'KraftLabel
        '
        Me.KraftLabel.AutoSize = True
        Me.KraftLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.KraftLabel.Location = New System.Drawing.Point(254, 273)
        Me.KraftLabel.Name = "KraftLabel"
        Me.KraftLabel.Size = New System.Drawing.Size(38, 19)
        Me.KraftLabel.TabIndex = 58
        Me.KraftLabel.Text = "Kraft"
        '
        'BeschleunigungLabel
        '
        Me.BeschleunigungLabel.AutoSize = True
        Me.BeschleunigungLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BeschleunigungLabel.Location = New System.Drawing.Point(16, 186)
        Me.BeschleunigungLabel.Name = "BeschleunigungLabel"
        Me.BeschleunigungLabel.Size = New System.Drawing.Size(105, 19)
        Me.BeschleunigungLabel.TabIndex = 48
        Me.BeschleunigungLabel.Text = "Beschleunigung"
        '
        'WinkelbeschleunigungDropDown
        '
        Me.WinkelbeschleunigungDropDown.Location = New System.Drawing.Point(142, 302)
        Me.WinkelbeschleunigungDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkelbeschleunigung
        Me.WinkelbeschleunigungDropDown.Name = "WinkelbeschleunigungDropDown"
        Me.WinkelbeschleunigungDropDown.Size = New System.Drawing.Size(88, 20)
        Me.WinkelbeschleunigungDropDown.TabIndex = 16
        '
        'KraftDropDown
        '
        Me.KraftDropDown.Location = New System.Drawing.Point(399, 273)
        Me.KraftDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.KraftDropDown.Name = "KraftDropDown"
        Me.KraftDropDown.Size = New System.Drawing.Size(88, 20)
        Me.KraftDropDown.TabIndex = 28
        '
        'DrehzahlLabel
        '
        Me.DrehzahlLabel.AutoSize = True
        Me.DrehzahlLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DrehzahlLabel.Location = New System.Drawing.Point(16, 273)
        Me.DrehzahlLabel.Name = "DrehzahlLabel"
        Me.DrehzahlLabel.Size = New System.Drawing.Size(63, 19)
        Me.DrehzahlLabel.TabIndex = 51
        Me.DrehzahlLabel.Text = "Drehzahl"
        '
        'DichteLabel
        '
        Me.DichteLabel.AutoSize = True
        Me.DichteLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DichteLabel.Location = New System.Drawing.Point(254, 186)
        Me.DichteLabel.Name = "DichteLabel"
        Me.DichteLabel.Size = New System.Drawing.Size(48, 19)
        Me.DichteLabel.TabIndex = 55
        Me.DichteLabel.Text = "Dichte"
        '
        'WinkelruckDropDown
        '
        Me.WinkelruckDropDown.Location = New System.Drawing.Point(399, 128)
        Me.WinkelruckDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkelruck
        Me.WinkelruckDropDown.Name = "WinkelruckDropDown"
        Me.WinkelruckDropDown.Size = New System.Drawing.Size(88, 20)
        Me.WinkelruckDropDown.TabIndex = 18
        '
        'DrehmomentDropDown
        '
        Me.DrehmomentDropDown.Location = New System.Drawing.Point(399, 244)
        Me.DrehmomentDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.DrehmomentDropDown.Name = "DrehmomentDropDown"
        Me.DrehmomentDropDown.Size = New System.Drawing.Size(88, 20)
        Me.DrehmomentDropDown.TabIndex = 26
        '
        'DrehmomentLabel
        '
        Me.DrehmomentLabel.AutoSize = True
        Me.DrehmomentLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DrehmomentLabel.Location = New System.Drawing.Point(254, 244)
        Me.DrehmomentLabel.Name = "DrehmomentLabel"
        Me.DrehmomentLabel.Size = New System.Drawing.Size(91, 19)
        Me.DrehmomentLabel.TabIndex = 57
        Me.DrehmomentLabel.Text = "Drehmoment"
        '
        'TrägheitDropDown
        '
        Me.TrägheitDropDown.Location = New System.Drawing.Point(399, 215)
        Me.TrägheitDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.TrägheitDropDown.Name = "TrägheitDropDown"
        Me.TrägheitDropDown.Size = New System.Drawing.Size(88, 20)
        Me.TrägheitDropDown.TabIndex = 24
        '
        'ZeitDropDown
        '
        Me.ZeitDropDown.Location = New System.Drawing.Point(399, 157)
        Me.ZeitDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Zeit
        Me.ZeitDropDown.Name = "ZeitDropDown"
        Me.ZeitDropDown.Size = New System.Drawing.Size(88, 20)
        Me.ZeitDropDown.TabIndex = 20
        '
        'TrägheitLabel
        '
        Me.TrägheitLabel.AutoSize = True
        Me.TrägheitLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TrägheitLabel.Location = New System.Drawing.Point(254, 215)
        Me.TrägheitLabel.Name = "TrägheitLabel"
        Me.TrägheitLabel.Size = New System.Drawing.Size(58, 19)
        Me.TrägheitLabel.TabIndex = 56
        Me.TrägheitLabel.Text = "Trägheit"
        '
        'WinkelLabel
        '
        Me.WinkelLabel.AutoSize = True
        Me.WinkelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.WinkelLabel.Location = New System.Drawing.Point(16, 244)
        Me.WinkelLabel.Name = "WinkelLabel"
        Me.WinkelLabel.Size = New System.Drawing.Size(50, 19)
        Me.WinkelLabel.TabIndex = 50
        Me.WinkelLabel.Text = "Winkel"
        '
        'DichteDropDown
        '
        Me.DichteDropDown.Location = New System.Drawing.Point(399, 186)
        Me.DichteDropDown.MassID = NORROVIO.DriveControl.Einheiten.Maß.Dichte
        Me.DichteDropDown.Name = "DichteDropDown"
        Me.DichteDropDown.Size = New System.Drawing.Size(88, 20)
        Me.DichteDropDown.TabIndex = 22
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(529, 479)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(102, 30)
        Me.ÜbernehmenButton.TabIndex = 18
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(642, 479)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(102, 30)
        Me.AbbrechenButton.TabIndex = 17
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadGroupBox1.BackColor = System.Drawing.Color.White
        Me.RadGroupBox1.Controls.Add(Me.UmrechnenDerWerteLabel)
        Me.RadGroupBox1.Controls.Add(Me.NichtUmrechnenInNeueEinheitRadRadioButton)
        Me.RadGroupBox1.Controls.Add(Me.UmrechnenInNeueEinheitRadRadioButton)
        Me.RadGroupBox1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.RadGroupBox1.HeaderText = ""
        Me.RadGroupBox1.Location = New System.Drawing.Point(12, 354)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(732, 119)
        Me.RadGroupBox1.TabIndex = 20
        '
        'UmrechnenDerWerteLabel
        '
        Me.UmrechnenDerWerteLabel.AutoSize = True
        Me.UmrechnenDerWerteLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UmrechnenDerWerteLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.UmrechnenDerWerteLabel.Location = New System.Drawing.Point(14, 13)
        Me.UmrechnenDerWerteLabel.Name = "UmrechnenDerWerteLabel"
        Me.UmrechnenDerWerteLabel.Size = New System.Drawing.Size(443, 21)
        Me.UmrechnenDerWerteLabel.TabIndex = 69
        Me.UmrechnenDerWerteLabel.Text = "Umrechnung der Eingabewerte bei Änderung der Einheit"
        '
        'NichtUmrechnenInNeueEinheitRadRadioButton
        '
        Me.NichtUmrechnenInNeueEinheitRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.NichtUmrechnenInNeueEinheitRadRadioButton.Location = New System.Drawing.Point(33, 75)
        Me.NichtUmrechnenInNeueEinheitRadRadioButton.Name = "NichtUmrechnenInNeueEinheitRadRadioButton"
        Me.NichtUmrechnenInNeueEinheitRadRadioButton.Size = New System.Drawing.Size(306, 21)
        Me.NichtUmrechnenInNeueEinheitRadRadioButton.TabIndex = 2
        Me.NichtUmrechnenInNeueEinheitRadRadioButton.TabStop = False
        Me.NichtUmrechnenInNeueEinheitRadRadioButton.Text = "Nur die Einheit ändern, Werte nicht umrechnen"
        '
        'UmrechnenInNeueEinheitRadRadioButton
        '
        Me.UmrechnenInNeueEinheitRadRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UmrechnenInNeueEinheitRadRadioButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UmrechnenInNeueEinheitRadRadioButton.Location = New System.Drawing.Point(33, 48)
        Me.UmrechnenInNeueEinheitRadRadioButton.Name = "UmrechnenInNeueEinheitRadRadioButton"
        Me.UmrechnenInNeueEinheitRadRadioButton.Size = New System.Drawing.Size(268, 21)
        Me.UmrechnenInNeueEinheitRadRadioButton.TabIndex = 1
        Me.UmrechnenInNeueEinheitRadRadioButton.TabStop = False
        Me.UmrechnenInNeueEinheitRadRadioButton.Text = "Eingabewerte in neue Einheit umrechnen"
        Me.UmrechnenInNeueEinheitRadRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'Einheiten
        '
        Me.AcceptButton = Me.ÜbernehmenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(756, 519)
        Me.Controls.Add(Me.RadGroupBox1)
        Me.Controls.Add(Me.ÜbernehmenButton)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.Controls.Add(Me.EinheitenGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Einheiten"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen"
        CType(Me.EinheitenGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EinheitenGroupBox.ResumeLayout(False)
        Me.EinheitenGroupBox.PerformLayout()
        CType(Me.BenutzerdefiniertRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.USRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MetrischRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.NichtUmrechnenInNeueEinheitRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UmrechnenInNeueEinheitRadRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents EinheitenGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents USRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents MetrischRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents WinkelbeschleunigungDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents DrehzahlDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents WinkelDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents RuckDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents BeschleunigungDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents GeschwindigkeitDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents StreckeDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents SpannungDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents KraftDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents DrehmomentDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents TrägheitDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents DichteDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents ZeitDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents WinkelruckDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents TemperaturDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents WirkungsgradDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents LeistungDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents VerdrehspielDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents LineareSteifigkeitDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents DrehsteifigkeitDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents MasseDropDown As NORROVIO.UI.Controls.EinheitenDropDown
    Friend WithEvents StreckeLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TemperaturLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents WirkungsgradLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LeistungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents VerdrehspielLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LineareSteifigkeitLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DrehsteifigkeitLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MasseLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SpannungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents WinkelbeschleunigungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents KraftLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DrehzahlLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DrehmomentLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents WinkelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TrägheitLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RuckLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DichteLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BeschleunigungLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZeitLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents GeschwindigkeitLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents WinkelruckLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents BenutzerdefiniertRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents EinheitensystemLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents AnzeigeeinheitenLabel As Telerik.WinControls.UI.RadLabel
    Protected WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents UmrechnenDerWerteLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NichtUmrechnenInNeueEinheitRadRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents UmrechnenInNeueEinheitRadRadioButton As Telerik.WinControls.UI.RadRadioButton
End Class
End Namespace
