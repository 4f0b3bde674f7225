Namespace UI.Last.Controls.Förderband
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.FP_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.M_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneMButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneMButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.FP_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.M_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneMButton, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 54)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'FP_TechnischerWert
        '
        Me.FP_TechnischerWert.AllowNegativeValues = True
        Me.FP_TechnischerWert.AutoSize = True
        Me.FP_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FP_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FP_TechnischerWert.Bezeichnung = "F<sub>P</sub>"
        Me.FP_TechnischerWert.BorderHighlighted = False
        Me.FP_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FP_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FP_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FP_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FP_TechnischerWert.EinheitenID = 0
        Me.FP_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.FP_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.FP_TechnischerWert.Maximum = Nothing
        Me.FP_TechnischerWert.Minimum = Nothing
        Me.FP_TechnischerWert.Name = "FP_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FP_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.FP_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Zusaetzliche_Prozesskraft)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FP_TechnischerWert, "norrovio_RZS_Fp")
        Me.FP_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.FP_TechnischerWert.TabIndex = 2
        '
        'M_TechnischerWert
        '
        Me.M_TechnischerWert.AutoSize = True
        Me.M_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.M_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.M_TechnischerWert.Bezeichnung = "m"
        Me.M_TechnischerWert.BorderHighlighted = False
        Me.M_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.M_TechnischerWert.DefaultEinheitenID = Nothing
        Me.M_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.M_TechnischerWert.EinheitenDropDownEnabled = True
        Me.M_TechnischerWert.EinheitenID = 0
        Me.M_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.M_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.M_TechnischerWert.Maximum = Nothing
        Me.M_TechnischerWert.Minimum = Nothing
        Me.M_TechnischerWert.Name = "M_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.M_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.M_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Masse_der_Last)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.M_TechnischerWert, "norrovio_TTLastmasse")
        Me.M_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.M_TechnischerWert.TabIndex = 0
        '
        'BerechneMButton
        '
        Me.BerechneMButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneMButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BerechneMButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneMButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneMButton.Location = New System.Drawing.Point(201, 3)
        Me.BerechneMButton.Name = "BerechneMButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneMButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneMButton.TabIndex = 1
        CType(Me.BerechneMButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneMButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Last
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Last"
        Me.Size = New System.Drawing.Size(224, 54)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneMButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents M_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents FP_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneMButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender

End Class
End Namespace
