Namespace UI.Last.Controls.Schubkurbel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lastausgleich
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
        Me.DA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.MA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneMAButton = New Telerik.WinControls.UI.RadButton()
        Me.JA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJAButton = New Telerik.WinControls.UI.RadButton()
        Me.LA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneMAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneJAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.DA_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.MA_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneMAButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.JA_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJAButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LA_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 108)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DA_TechnischerWert
        '
        Me.DA_TechnischerWert.AllowNegativeValues = True
        Me.DA_TechnischerWert.AutoSize = True
        Me.DA_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DA_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DA_TechnischerWert.Bezeichnung = "d<sub>A</sub>"
        Me.DA_TechnischerWert.BorderHighlighted = False
        Me.DA_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DA_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DA_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DA_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DA_TechnischerWert.EinheitenID = New Integer?(0)
        Me.DA_TechnischerWert.Location = New System.Drawing.Point(3, 84)
        Me.DA_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.DA_TechnischerWert.Maximum = Nothing
        Me.DA_TechnischerWert.Minimum = Nothing
        Me.DA_TechnischerWert.Name = "DA_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DA_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.DA_TechnischerWert, My.Resources.Res_ScreenTips.Schubkurbel_Winkel_Ausgleichsmasse_zur_Kurbel)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DA_TechnischerWert, "norrovio_WinkelAMzurKurbel")
        Me.DA_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.DA_TechnischerWert.TabIndex = 5
        '
        'MA_TechnischerWert
        '
        Me.MA_TechnischerWert.AutoSize = True
        Me.MA_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MA_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.MA_TechnischerWert.Bezeichnung = "m<sub>A</sub>"
        Me.MA_TechnischerWert.BorderHighlighted = False
        Me.MA_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MA_TechnischerWert.DefaultEinheitenID = Nothing
        Me.MA_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MA_TechnischerWert.EinheitenDropDownEnabled = True
        Me.MA_TechnischerWert.EinheitenID = New Integer?(0)
        Me.MA_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.MA_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MA_TechnischerWert.Maximum = Nothing
        Me.MA_TechnischerWert.Minimum = Nothing
        Me.MA_TechnischerWert.Name = "MA_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MA_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.MA_TechnischerWert, My.Resources.Res_ScreenTips.Schubkurbel_Ausgleichsmasse_Kurbel)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MA_TechnischerWert, "norrovio_lblMAusgleichKurbel")
        Me.MA_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.MA_TechnischerWert.TabIndex = 0
        '
        'BerechneMAButton
        '
        Me.BerechneMAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneMAButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneMAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneMAButton.Location = New System.Drawing.Point(201, 3)
        Me.BerechneMAButton.Name = "BerechneMAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMAButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneMAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneMAButton.TabIndex = 1
        CType(Me.BerechneMAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneMAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneMAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneMAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneMAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
        '
        'JA_TechnischerWert
        '
        Me.JA_TechnischerWert.AutoSize = True
        Me.JA_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JA_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JA_TechnischerWert.Bezeichnung = "J<sub>A</sub>"
        Me.JA_TechnischerWert.BorderHighlighted = False
        Me.JA_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JA_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JA_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JA_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JA_TechnischerWert.EinheitenID = New Integer?(0)
        Me.JA_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.JA_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JA_TechnischerWert.Maximum = Nothing
        Me.JA_TechnischerWert.Minimum = Nothing
        Me.JA_TechnischerWert.Name = "JA_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JA_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.JA_TechnischerWert, My.Resources.Res_ScreenTips.Schubkurbel_Massentraegheit_Ausgleichsmasse)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.JA_TechnischerWert, "norrovio_lblJAusgleichKurbel")
        Me.JA_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JA_TechnischerWert.TabIndex = 2
        '
        'BerechneJAButton
        '
        Me.BerechneJAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJAButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJAButton.Location = New System.Drawing.Point(201, 30)
        Me.BerechneJAButton.Name = "BerechneJAButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJAButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJAButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJAButton.TabIndex = 3
        CType(Me.BerechneJAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJAButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.RadElement).MaxSize = New System.Drawing.Size(16, 16)
        '
        'LA_TechnischerWert
        '
        Me.LA_TechnischerWert.AutoSize = True
        Me.LA_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LA_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.LA_TechnischerWert.Bezeichnung = "l<sub>A</sub>"
        Me.LA_TechnischerWert.BorderHighlighted = False
        Me.LA_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.LA_TechnischerWert.DefaultEinheitenID = Nothing
        Me.LA_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LA_TechnischerWert.EinheitenDropDownEnabled = True
        Me.LA_TechnischerWert.EinheitenID = New Integer?(0)
        Me.LA_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.LA_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.LA_TechnischerWert.Maximum = Nothing
        Me.LA_TechnischerWert.Minimum = Nothing
        Me.LA_TechnischerWert.Name = "LA_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LA_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.LA_TechnischerWert, My.Resources.Res_ScreenTips.Schubkurbel_Abstand_Ausgleichsmasse_zum_Kurbeldrehpunkt)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LA_TechnischerWert, "norrovio_lblLAusgleichmasse")
        Me.LA_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.LA_TechnischerWert.TabIndex = 4
        '
        'Lastausgleich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Lastausgleich"
        Me.Size = New System.Drawing.Size(224, 108)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneMAButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneJAButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MA_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents BerechneMAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents JA_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents BerechneJAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents LA_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents DA_TechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender

End Class
End Namespace
