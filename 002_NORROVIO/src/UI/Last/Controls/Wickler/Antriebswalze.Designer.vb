Namespace UI.Last.Controls.Wickler
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Antriebswalze
	Inherits Common.NorrovioControl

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
        Me.MA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JA_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJAButton = New Telerik.WinControls.UI.RadButton()
        Me.BerechneMAButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender1 = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneJAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneMAButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.MA_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DA_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.JA_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJAButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneMAButton, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 81)
        Me.TableLayoutPanel1.TabIndex = 0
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
        Me.MA_TechnischerWert.EinheitenID = 0
        Me.MA_TechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.MA_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Masse
        Me.MA_TechnischerWert.Maximum = Nothing
        Me.MA_TechnischerWert.Minimum = Nothing
        Me.MA_TechnischerWert.Name = "MA_TechnischerWert"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.MA_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.MA_TechnischerWert, "norrovio_lblWMa")
        Me.MA_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.MA_TechnischerWert.TabIndex = 3
        '
        'DA_TechnischerWert
        '
        Me.DA_TechnischerWert.AutoSize = True
        Me.DA_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DA_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DA_TechnischerWert.Bezeichnung = "D<sub>A</sub>"
        Me.DA_TechnischerWert.BorderHighlighted = False
        Me.DA_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DA_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DA_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DA_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DA_TechnischerWert.EinheitenID = 0
        Me.DA_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.DA_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Länge
        Me.DA_TechnischerWert.Maximum = Nothing
        Me.DA_TechnischerWert.Minimum = Nothing
        Me.DA_TechnischerWert.Name = "DA_TechnischerWert"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.DA_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.DA_TechnischerWert, "norrovio_lblWDa")
        Me.DA_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.DA_TechnischerWert.TabIndex = 0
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
        Me.JA_TechnischerWert.EinheitenID = 0
        Me.JA_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.JA_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Trägheit
        Me.JA_TechnischerWert.Maximum = Nothing
        Me.JA_TechnischerWert.Minimum = Nothing
        Me.JA_TechnischerWert.Name = "JA_TechnischerWert"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.JA_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.JA_TechnischerWert, "norrovio_lblWJa")
        Me.JA_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JA_TechnischerWert.TabIndex = 1
        '
        'BerechneJAButton
        '
        Me.BerechneJAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneJAButton.Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJAButton.Location = New System.Drawing.Point(201, 30)
        Me.BerechneJAButton.Name = "BerechneJAButton"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.BerechneJAButton, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.BerechneJAButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJAButton.TabIndex = 2
        CType(Me.BerechneJAButton.GetChildAt(0),Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJAButton.GetChildAt(0),Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0),Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0),Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneJAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0),Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'BerechneMAButton
        '
        Me.BerechneMAButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechneMAButton.Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneMAButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneMAButton.Location = New System.Drawing.Point(201, 57)
        Me.BerechneMAButton.Name = "BerechneMAButton"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.BerechneMAButton, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.BerechneMAButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneMAButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneMAButton.TabIndex = 4
        CType(Me.BerechneMAButton.GetChildAt(0),Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneMAButton.GetChildAt(0),Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneMAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0),Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneMAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0),Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneMAButton.GetChildAt(0).GetChildAt(1).GetChildAt(0),Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New System.Drawing.Size(16, 16)
        '
        'Antriebswalze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Antriebswalze"
        Me.Size = New System.Drawing.Size(224, 81)
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        CType(Me.BerechneJAButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneMAButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

	Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
	Friend WithEvents DA_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents JA_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents MA_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
	Friend WithEvents BerechneJAButton As Telerik.WinControls.UI.RadButton
	Friend WithEvents BerechneMAButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender1 As NORROVIO.UI.Controls.ScreenTipExtender
End Class
End Namespace
