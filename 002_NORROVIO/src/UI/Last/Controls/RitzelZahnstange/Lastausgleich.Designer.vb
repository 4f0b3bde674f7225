Namespace UI.Last.Controls.RitzelZahnstange
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lastausgleich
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.FC_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.MC_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneMCButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneMCButton, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Controls.Add(Me.FC_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MC_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneMCButton, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 54)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'FC_TechnischerWert
        '
        Me.FC_TechnischerWert.AllowNegativeValues = True
        Me.FC_TechnischerWert.AutoSize = True
        Me.FC_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FC_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FC_TechnischerWert.Bezeichnung = "F<sub>C</sub>"
        Me.FC_TechnischerWert.BorderHighlighted = False
        Me.FC_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FC_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FC_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FC_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FC_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.FC_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.FC_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.FC_TechnischerWert.Maximum = Nothing
        Me.FC_TechnischerWert.Minimum = Nothing
        Me.FC_TechnischerWert.Name = "FC_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.FC_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.FC_TechnischerWert, My.Resources.Res_ScreenTips.RitzelZahnstange_Ausgleichskraft)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.FC_TechnischerWert, "norrovio_RZS_Fv")
        Me.FC_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.FC_TechnischerWert.TabIndex = 2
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
        Me.MC_TechnischerWert.EinheitenID = CType(0, Integer?)
        Me.MC_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.MC_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MC_TechnischerWert.Maximum = Nothing
        Me.MC_TechnischerWert.Minimum = Nothing
        Me.MC_TechnischerWert.Name = "MC_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MC_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.MC_TechnischerWert, My.Resources.Res_ScreenTips.RitzelZahnstange_Ausgleichsmasse)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MC_TechnischerWert, "norrovio_RZS_cm")
        Me.MC_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.MC_TechnischerWert.TabIndex = 0
        '
        'BerechneMCButton
        '
        Me.BerechneMCButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneMCButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneMCButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneMCButton.Location = New System.Drawing.Point(201, 3)
        Me.BerechneMCButton.Name = "BerechneMCButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMCButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMCButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneMCButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneMCButton.TabIndex = 1
        CType(Me.BerechneMCButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneMCButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneMCButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneMCButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneMCButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Lastausgleich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Lastausgleich"
        Me.Size = New System.Drawing.Size(224, 54)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneMCButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents MC_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneMCButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents FC_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender

End Class
End Namespace
