Imports NORROVIO.UI.Common

Namespace UI.Last.Controls.AllgemeinerLastfall
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Last
    Inherits NorrovioControl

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
        Me.TP_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.J2_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.FR_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJ2Button = New Telerik.WinControls.UI.RadButton()
        Me.FA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.KraftzerlegungsrechnerButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneJ2Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KraftzerlegungsrechnerButton, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Controls.Add(Me.TP_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.J2_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FR_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJ2Button, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FA_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.KraftzerlegungsrechnerButton, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(220, 108)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TP_TechnischerWert
        '
        Me.TP_TechnischerWert.AllowNegativeValues = True
        Me.TP_TechnischerWert.AutoSize = True
        Me.TP_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TP_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.TP_TechnischerWert.Bezeichnung = "T"
        Me.TP_TechnischerWert.BorderHighlighted = False
        Me.TP_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TP_TechnischerWert.DefaultEinheitenID = Nothing
        Me.TP_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TP_TechnischerWert.EinheitenDropDownEnabled = True
        Me.TP_TechnischerWert.EinheitenID = 0
        Me.TP_TechnischerWert.LabelWidth = 0
        Me.TP_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.TP_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.TP_TechnischerWert.Maximum = Nothing
        Me.TP_TechnischerWert.Minimum = Nothing
        Me.TP_TechnischerWert.Name = "TP_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TP_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.TP_TechnischerWert, My.Resources.Res_ScreenTips.AllgemeinerLastfall_Prozessmoment)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TP_TechnischerWert, "Maß_Drehmoment")
        Me.TP_TechnischerWert.Size = New System.Drawing.Size(188, 21)
        Me.TP_TechnischerWert.TabIndex = 0
        '
        'J2_TechnischerWert
        '
        Me.J2_TechnischerWert.AutoSize = True
        Me.J2_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.J2_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.J2_TechnischerWert.Bezeichnung = "J"
        Me.J2_TechnischerWert.BorderHighlighted = False
        Me.J2_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.J2_TechnischerWert.DefaultEinheitenID = Nothing
        Me.J2_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.J2_TechnischerWert.EinheitenDropDownEnabled = True
        Me.J2_TechnischerWert.EinheitenID = 0
        Me.J2_TechnischerWert.LabelWidth = 0
        Me.J2_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.J2_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.J2_TechnischerWert.Maximum = Nothing
        Me.J2_TechnischerWert.Minimum = Nothing
        Me.J2_TechnischerWert.Name = "J2_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.J2_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.J2_TechnischerWert, My.Resources.Res_ScreenTips.AllgemeinerLastfall_Massentraegheitsmoment)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.J2_TechnischerWert, "norrovio_lblALN_J2")
        Me.J2_TechnischerWert.Size = New System.Drawing.Size(188, 21)
        Me.J2_TechnischerWert.TabIndex = 1
        '
        'FR_TechnischerWert
        '
        Me.FR_TechnischerWert.AllowNegativeValues = True
        Me.FR_TechnischerWert.AutoSize = True
        Me.FR_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FR_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FR_TechnischerWert.Bezeichnung = "F<sub>R</sub>"
        Me.FR_TechnischerWert.BorderHighlighted = False
        Me.FR_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FR_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FR_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FR_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FR_TechnischerWert.EinheitenID = 0
        Me.FR_TechnischerWert.LabelWidth = 0
        Me.FR_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.FR_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.FR_TechnischerWert.Maximum = Nothing
        Me.FR_TechnischerWert.Minimum = Nothing
        Me.FR_TechnischerWert.Name = "FR_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FR_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.FR_TechnischerWert, My.Resources.Res_ScreenTips.AllgemeinerLastfall_Radialkraft)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FR_TechnischerWert, "norrovio_lblALN_Fq")
        Me.FR_TechnischerWert.Size = New System.Drawing.Size(188, 21)
        Me.FR_TechnischerWert.TabIndex = 3
        '
        'BerechneJ2Button
        '
        Me.BerechneJ2Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJ2Button.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJ2Button.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJ2Button.Location = New System.Drawing.Point(197, 30)
        Me.BerechneJ2Button.Name = "BerechneJ2Button"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJ2Button, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJ2Button, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJ2Button.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJ2Button.TabIndex = 2
        CType(Me.BerechneJ2Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJ2Button.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneJ2Button.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'FA_TechnischerWert
        '
        Me.FA_TechnischerWert.AllowNegativeValues = True
        Me.FA_TechnischerWert.AutoSize = True
        Me.FA_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FA_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FA_TechnischerWert.Bezeichnung = "F<sub>A</sub>"
        Me.FA_TechnischerWert.BorderHighlighted = False
        Me.FA_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FA_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FA_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FA_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FA_TechnischerWert.EinheitenID = 0
        Me.FA_TechnischerWert.LabelWidth = 0
        Me.FA_TechnischerWert.Location = New System.Drawing.Point(3, 84)
        Me.FA_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.FA_TechnischerWert.Maximum = Nothing
        Me.FA_TechnischerWert.Minimum = Nothing
        Me.FA_TechnischerWert.Name = "FA_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FA_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.FA_TechnischerWert, My.Resources.Res_ScreenTips.AllgemeinerLastfall_Axialkraft)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FA_TechnischerWert, "norrovio_lblALN_Fax")
        Me.FA_TechnischerWert.Size = New System.Drawing.Size(188, 21)
        Me.FA_TechnischerWert.TabIndex = 5
        '
        'KraftzerlegungsrechnerButton
        '
        Me.KraftzerlegungsrechnerButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.KraftzerlegungsrechnerButton.Image = My.Resources.Res_Laststeuerelemente.Kraftrechner
        Me.KraftzerlegungsrechnerButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.KraftzerlegungsrechnerButton.Location = New System.Drawing.Point(197, 71)
        Me.KraftzerlegungsrechnerButton.Name = "KraftzerlegungsrechnerButton"
        Me.TableLayoutPanel1.SetRowSpan(Me.KraftzerlegungsrechnerButton, 2)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KraftzerlegungsrechnerButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KraftzerlegungsrechnerButton, "NORROVIO_Kraftzerlegungsrechner")
        Me.KraftzerlegungsrechnerButton.Size = New System.Drawing.Size(20, 20)
        Me.KraftzerlegungsrechnerButton.TabIndex = 4
        CType(Me.KraftzerlegungsrechnerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Laststeuerelemente.Kraftrechner
        CType(Me.KraftzerlegungsrechnerButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.KraftzerlegungsrechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.KraftzerlegungsrechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.KraftzerlegungsrechnerButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Last
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Last"
        Me.Size = New System.Drawing.Size(220, 108)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneJ2Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KraftzerlegungsrechnerButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TP_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents J2_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents FR_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents FA_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJ2Button As Telerik.WinControls.UI.RadButton
    Friend WithEvents KraftzerlegungsrechnerButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender

End Class
End Namespace
