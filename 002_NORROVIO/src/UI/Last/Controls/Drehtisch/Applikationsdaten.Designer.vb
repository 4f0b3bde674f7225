Namespace UI.Last.Controls.Drehtisch
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Applikationsdaten
    Inherits NORROVIO.UI.Common.NorrovioControl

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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.Eta_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Alpha_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.Phi_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneAButton = New Telerik.WinControls.UI.RadButton()
        Me.Torsionssteifigkeit_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Eta_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Alpha_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Phi_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Torsionssteifigkeit_TechnischerWert, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 135)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Eta_TechnischerWert
        '
        Me.Eta_TechnischerWert.AutoSize = True
        Me.Eta_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Eta_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Eta_TechnischerWert.Bezeichnung = "η"
        Me.Eta_TechnischerWert.BorderHighlighted = False
        Me.Eta_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Eta_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Eta_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Eta_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Eta_TechnischerWert.EinheitenID = 0
        Me.Eta_TechnischerWert.LabelWidth = 19
        Me.Eta_TechnischerWert.Location = New System.Drawing.Point(3, 84)
        Me.Eta_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad
        Me.Eta_TechnischerWert.Maximum = 1.0R
        Me.Eta_TechnischerWert.Minimum = 0R
        Me.Eta_TechnischerWert.Name = "Eta_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Eta_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Eta_TechnischerWert, "Maß_Wirkungsgrad")
        Me.Eta_TechnischerWert.Size = New System.Drawing.Size(187, 21)
        Me.Eta_TechnischerWert.TabIndex = 4
        '
        'A_TechnischerWert
        '
        Me.A_TechnischerWert.AllowNegativeValues = True
        Me.A_TechnischerWert.AutoSize = True
        Me.A_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.A_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.A_TechnischerWert.Bezeichnung = "A"
        Me.A_TechnischerWert.BorderHighlighted = False
        Me.A_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.A_TechnischerWert.DefaultEinheitenID = Nothing
        Me.A_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.A_TechnischerWert.EinheitenDropDownEnabled = True
        Me.A_TechnischerWert.EinheitenID = 0
        Me.A_TechnischerWert.LabelWidth = 19
        Me.A_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.A_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.A_TechnischerWert.Maximum = Nothing
        Me.A_TechnischerWert.Minimum = Nothing
        Me.A_TechnischerWert.Name = "A_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.A_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Drehtisch_Radialer_Lastangriffspunkt)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.A_TechnischerWert, "norrovio_lblALN_x2")
        Me.A_TechnischerWert.Size = New System.Drawing.Size(187, 21)
        Me.A_TechnischerWert.TabIndex = 0
        '
        'Alpha_TechnischerWert
        '
        Me.Alpha_TechnischerWert.AllowNegativeValues = True
        Me.Alpha_TechnischerWert.AutoSize = True
        Me.Alpha_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Alpha_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Alpha_TechnischerWert.Bezeichnung = "α"
        Me.Alpha_TechnischerWert.BorderHighlighted = False
        Me.Alpha_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Alpha_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Alpha_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Alpha_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Alpha_TechnischerWert.EinheitenID = 0
        Me.Alpha_TechnischerWert.LabelWidth = 19
        Me.Alpha_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.Alpha_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.Alpha_TechnischerWert.Maximum = Nothing
        Me.Alpha_TechnischerWert.Minimum = Nothing
        Me.Alpha_TechnischerWert.Name = "Alpha_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Alpha_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.Alpha_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Drehtisch_Neigung)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Alpha_TechnischerWert, "norrovio_Walpha")
        Me.Alpha_TechnischerWert.Size = New System.Drawing.Size(187, 21)
        Me.Alpha_TechnischerWert.TabIndex = 2
        '
        'Phi_TechnischerWert
        '
        Me.Phi_TechnischerWert.AllowNegativeValues = True
        Me.Phi_TechnischerWert.AutoSize = True
        Me.Phi_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Phi_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Phi_TechnischerWert.Bezeichnung = "φ"
        Me.Phi_TechnischerWert.BorderHighlighted = False
        Me.Phi_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Phi_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Phi_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Phi_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Phi_TechnischerWert.EinheitenID = 0
        Me.Phi_TechnischerWert.LabelWidth = 20
        Me.Phi_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.Phi_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.Phi_TechnischerWert.Maximum = Nothing
        Me.Phi_TechnischerWert.Minimum = Nothing
        Me.Phi_TechnischerWert.Name = "Phi_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Phi_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.Phi_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.Drehtisch_Startwinkel)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Phi_TechnischerWert, "norrovio_Startwinkel")
        Me.Phi_TechnischerWert.Size = New System.Drawing.Size(187, 21)
        Me.Phi_TechnischerWert.TabIndex = 3
        '
        'BerechneAButton
        '
        Me.BerechneAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneAButton.Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        Me.BerechneAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneAButton.Location = New System.Drawing.Point(196, 3)
        Me.BerechneAButton.Name = "BerechneAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAButton, "norrovio_KAPRechner")
        Me.BerechneAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneAButton.TabIndex = 1
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Torsionssteifigkeit_TechnischerWert
        '
        Me.Torsionssteifigkeit_TechnischerWert.AutoSize = True
        Me.Torsionssteifigkeit_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Torsionssteifigkeit_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Torsionssteifigkeit_TechnischerWert.Bezeichnung = "c"
        Me.Torsionssteifigkeit_TechnischerWert.BorderHighlighted = False
        Me.Torsionssteifigkeit_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Torsionssteifigkeit_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Torsionssteifigkeit_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Torsionssteifigkeit_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Torsionssteifigkeit_TechnischerWert.EinheitenID = 0
        Me.Torsionssteifigkeit_TechnischerWert.LabelWidth = 17
        Me.Torsionssteifigkeit_TechnischerWert.Location = New System.Drawing.Point(3, 111)
        Me.Torsionssteifigkeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit
        Me.Torsionssteifigkeit_TechnischerWert.Maximum = Nothing
        Me.Torsionssteifigkeit_TechnischerWert.Minimum = 0R
        Me.Torsionssteifigkeit_TechnischerWert.Name = "Torsionssteifigkeit_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Torsionssteifigkeit_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Torsionssteifigkeit_TechnischerWert, "Mass_Torsionssteifigkeit")
        Me.Torsionssteifigkeit_TechnischerWert.Size = New System.Drawing.Size(187, 21)
        Me.Torsionssteifigkeit_TechnischerWert.TabIndex = 5
        '
        'Applikationsdaten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Applikationsdaten"
        Me.Size = New System.Drawing.Size(219, 135)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents A_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Alpha_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Phi_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents Eta_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents Torsionssteifigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
