Namespace UI.Last.Controls.Fahrantrieb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lastausgleich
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
        Me.BerechneMButton = New Telerik.WinControls.UI.RadButton()
        Me.MC_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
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
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneMButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.MC_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 27)
        Me.TableLayoutPanel1.TabIndex = 0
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
        Me.BerechneMButton.TabIndex = 2
        CType(Me.BerechneMButton.GetChildAt(0), Global.Telerik.WinControls.UI.RadButtonItem).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneMButton.GetChildAt(0), Global.Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Global.Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Global.Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Global.Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Global.Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'MC_TechnischerWert
        '
        Me.MC_TechnischerWert.AutoSize = True
        Me.MC_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MC_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.MC_TechnischerWert.Bezeichnung = "m<sub>C</sub>"
        Me.MC_TechnischerWert.BorderHighlighted = False
        Me.MC_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MC_TechnischerWert.DefaultEinheitenID = Nothing
        Me.MC_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MC_TechnischerWert.EinheitenDropDownEnabled = True
        Me.MC_TechnischerWert.EinheitenID = 0
        Me.MC_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.MC_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MC_TechnischerWert.Maximum = Nothing
        Me.MC_TechnischerWert.Minimum = Nothing
        Me.MC_TechnischerWert.Name = "MC_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MC_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.MC_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Ausgleichsmasse)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MC_TechnischerWert, "norrovio_RZS_cm")
        Me.MC_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.MC_TechnischerWert.TabIndex = 1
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
        Me.Size = New System.Drawing.Size(224, 27)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneMButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MC_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneMButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
End Class
End Namespace
