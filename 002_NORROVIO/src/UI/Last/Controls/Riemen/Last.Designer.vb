Namespace UI.Last.Controls.Riemen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Last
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
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TP_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JL_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJLButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(Me.BerechneJLButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TP_TechnischerWert
        '
        Me.TP_TechnischerWert.AllowNegativeValues = True
        Me.TP_TechnischerWert.AutoSize = True
        Me.TP_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TP_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.TP_TechnischerWert.Bezeichnung = "T<sub>P</sub>"
        Me.TP_TechnischerWert.BorderHighlighted = False
        Me.TP_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TP_TechnischerWert.DefaultEinheitenID = Nothing
        Me.TP_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TP_TechnischerWert.EinheitenDropDownEnabled = True
        Me.TP_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.TP_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.TP_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.TP_TechnischerWert.Maximum = Nothing
        Me.TP_TechnischerWert.Minimum = Nothing
        Me.TP_TechnischerWert.Name = "TP_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.TP_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.TP_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_TP)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.TP_TechnischerWert, "norrovio_Prozessmoment")
        Me.TP_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.TP_TechnischerWert.TabIndex = 0
        '
        'JL_TechnischerWert
        '
        Me.JL_TechnischerWert.AutoSize = True
        Me.JL_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JL_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JL_TechnischerWert.Bezeichnung = "J<sub>L</sub>"
        Me.JL_TechnischerWert.BorderHighlighted = False
        Me.JL_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JL_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JL_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JL_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JL_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.JL_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.JL_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JL_TechnischerWert.Maximum = Nothing
        Me.JL_TechnischerWert.Minimum = Nothing
        Me.JL_TechnischerWert.Name = "JL_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.JL_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.JL_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Massentraegheit_Last)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.JL_TechnischerWert, "norrovio_lblMTLast")
        Me.JL_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JL_TechnischerWert.TabIndex = 1
        '
        'BerechneJLButton
        '
        Me.BerechneJLButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJLButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJLButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJLButton.Location = New System.Drawing.Point(201, 30)
        Me.BerechneJLButton.Name = "BerechneJLButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneJLButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneJLButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJLButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJLButton.TabIndex = 2
        CType(Me.BerechneJLButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJLButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJLButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJLButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneJLButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.JL_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TP_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJLButton, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 54)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Last
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Last"
        Me.Size = New System.Drawing.Size(224, 54)
        CType(Me.BerechneJLButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TP_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents JL_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJLButton As Telerik.WinControls.UI.RadButton

End Class
End Namespace
