Namespace UI.Last.Controls.AllgemeinerLastfall
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Applikationsdaten
    Inherits NORROVIO.UI.Common.NorrovioControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Komponenten-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BerechneAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents A_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents R_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents Torsionssteifigkeit_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    'Der Komponenten-Designer benötigt diese Prozedur.
    'Sie kann mit dem Komponenten-Designer bearbeitet werden.  
    'Die Bearbeitung mit dem Code-Editor ist nicht möglich.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.R_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneAButton = New Telerik.WinControls.UI.RadButton()
        Me.A_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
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
        Me.TableLayoutPanel1.Controls.Add(Me.R_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneAButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.A_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Torsionssteifigkeit_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(218, 81)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'R_TechnischerWert
        '
        Me.R_TechnischerWert.AllowNegativeValues = True
        Me.R_TechnischerWert.AutoSize = True
        Me.R_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.R_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.R_TechnischerWert.Bezeichnung = "R"
        Me.R_TechnischerWert.BorderHighlighted = False
        Me.R_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.R_TechnischerWert.DefaultEinheitenID = Nothing
        Me.R_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R_TechnischerWert.EinheitenDropDownEnabled = True
        Me.R_TechnischerWert.EinheitenID = New Integer?(0)
        Me.R_TechnischerWert.LabelWidth = 19
        Me.R_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.R_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.R_TechnischerWert.Maximum = Nothing
        Me.R_TechnischerWert.Minimum = Nothing
        Me.R_TechnischerWert.Name = "R_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.R_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.R_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.AllgemeinerLastfall_Axialer_Lastangriffspunkt)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.R_TechnischerWert, "norrovio_lblALN_y2")
        Me.R_TechnischerWert.Size = New System.Drawing.Size(186, 21)
        Me.R_TechnischerWert.TabIndex = 2
        '
        'BerechneAButton
        '
        Me.BerechneAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneAButton.Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        Me.BerechneAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneAButton.Location = New System.Drawing.Point(195, 3)
        Me.BerechneAButton.Name = "BerechneAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAButton, "norrovio_KAPRechner")
        Me.BerechneAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneAButton.TabIndex = 1
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Laststeuerelemente.KraftangriffspunktRechner
        CType(Me.BerechneAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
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
        Me.A_TechnischerWert.EinheitenID = New Integer?(0)
        Me.A_TechnischerWert.LabelWidth = 19
        Me.A_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.A_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.A_TechnischerWert.Maximum = Nothing
        Me.A_TechnischerWert.Minimum = Nothing
        Me.A_TechnischerWert.Name = "A_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.A_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert, Global.NORROVIO.My.Resources.Res_ScreenTips.AllgemeinerLastfall_Radialer_Lastangriffspunkt)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.A_TechnischerWert, "norrovio_lblALN_x2")
        Me.A_TechnischerWert.Size = New System.Drawing.Size(186, 21)
        Me.A_TechnischerWert.TabIndex = 0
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
        Me.Torsionssteifigkeit_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Torsionssteifigkeit_TechnischerWert.LabelWidth = 17
        Me.Torsionssteifigkeit_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.Torsionssteifigkeit_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit
        Me.Torsionssteifigkeit_TechnischerWert.Maximum = Nothing
        Me.Torsionssteifigkeit_TechnischerWert.Minimum = 0.0R
        Me.Torsionssteifigkeit_TechnischerWert.Name = "Torsionssteifigkeit_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Torsionssteifigkeit_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Torsionssteifigkeit_TechnischerWert, "Mass_Torsionssteifigkeit")
        Me.Torsionssteifigkeit_TechnischerWert.Size = New System.Drawing.Size(186, 21)
        Me.Torsionssteifigkeit_TechnischerWert.TabIndex = 6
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
        Me.Size = New System.Drawing.Size(218, 81)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneAButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
