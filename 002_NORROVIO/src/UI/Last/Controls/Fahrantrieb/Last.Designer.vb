Namespace UI.Last.Controls.Fahrantrieb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Last
    Inherits NORROVIO.UI.Common.NorrovioControl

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
        components = New ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.FZ_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.M_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.FP_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneMButton = New Telerik.WinControls.UI.RadButton()
        Me.ZentripetalkraftRechnerRadButton = New Telerik.WinControls.UI.RadButton()
        Me.Alpha_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneAlphaRadButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BerechneMButton, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZentripetalkraftRechnerRadButton, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechneAlphaRadButton, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' TableLayoutPanel1
        ' 
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New Windows.Forms.ColumnStyle(Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanel1.ColumnStyles.Add(New Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.FZ_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.M_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FP_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneMButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ZentripetalkraftRechnerRadButton, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Alpha_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneAlphaRadButton, 1, 3)
        Me.TableLayoutPanel1.Dock = Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle(Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanel1.Size = New Drawing.Size(221, 108)
        Me.TableLayoutPanel1.TabIndex = 0
        ' 
        ' FZ_TechnischerWert
        ' 
        Me.FZ_TechnischerWert.AllowNegativeValues = True
        Me.FZ_TechnischerWert.AutoSize = True
        Me.FZ_TechnischerWert.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FZ_TechnischerWert.BackColor = Drawing.Color.White
        Me.FZ_TechnischerWert.Bezeichnung = "F<sub>Z</sub>"
        Me.FZ_TechnischerWert.BorderHighlighted = False
        Me.FZ_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FZ_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FZ_TechnischerWert.Dock = Windows.Forms.DockStyle.Fill
        Me.FZ_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FZ_TechnischerWert.EinheitenID = 0
        Me.FZ_TechnischerWert.LabelWidth = 21
        Me.FZ_TechnischerWert.Location = New Drawing.Point(3, 57)
        Me.FZ_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Kraft
        Me.FZ_TechnischerWert.Maximum = Nothing
        Me.FZ_TechnischerWert.Minimum = Nothing
        Me.FZ_TechnischerWert.Name = "FZ_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(Me.FZ_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.FZ_TechnischerWert, "norrovio_RZS_Fz")
        Me.FZ_TechnischerWert.Size = New Drawing.Size(189, 21)
        Me.FZ_TechnischerWert.TabIndex = 3
        ' 
        ' M_TechnischerWert
        ' 
        Me.M_TechnischerWert.AutoSize = True
        Me.M_TechnischerWert.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.M_TechnischerWert.BackColor = Drawing.Color.White
        Me.M_TechnischerWert.Bezeichnung = "m"
        Me.M_TechnischerWert.BorderHighlighted = False
        Me.M_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.M_TechnischerWert.DefaultEinheitenID = Nothing
        Me.M_TechnischerWert.Dock = Windows.Forms.DockStyle.Fill
        Me.M_TechnischerWert.EinheitenDropDownEnabled = True
        Me.M_TechnischerWert.EinheitenID = 0
        Me.M_TechnischerWert.LabelWidth = 22
        Me.M_TechnischerWert.Location = New Drawing.Point(3, 3)
        Me.M_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Masse
        Me.M_TechnischerWert.Maximum = Nothing
        Me.M_TechnischerWert.Minimum = Nothing
        Me.M_TechnischerWert.Name = "M_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(Me.M_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(Me.M_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Masse)
        ScreenTipExtender.SetScreenTipTextCode(Me.M_TechnischerWert, "norrovio_TTLastmasse")
        Me.M_TechnischerWert.Size = New Drawing.Size(189, 21)
        Me.M_TechnischerWert.TabIndex = 0
        ' 
        ' FP_TechnischerWert
        ' 
        Me.FP_TechnischerWert.AllowNegativeValues = True
        Me.FP_TechnischerWert.AutoSize = True
        Me.FP_TechnischerWert.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FP_TechnischerWert.BackColor = Drawing.Color.White
        Me.FP_TechnischerWert.Bezeichnung = "F<sub>P</sub>"
        Me.FP_TechnischerWert.BorderHighlighted = False
        Me.FP_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FP_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FP_TechnischerWert.Dock = Windows.Forms.DockStyle.Fill
        Me.FP_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FP_TechnischerWert.EinheitenID = 0
        Me.FP_TechnischerWert.LabelWidth = 20
        Me.FP_TechnischerWert.Location = New Drawing.Point(3, 30)
        Me.FP_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Kraft
        Me.FP_TechnischerWert.Maximum = Nothing
        Me.FP_TechnischerWert.Minimum = Nothing
        Me.FP_TechnischerWert.Name = "FP_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(Me.FP_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(Me.FP_TechnischerWert, My.Resources.Res_ScreenTips.Fahrantrieb_Prozesskraft)
        ScreenTipExtender.SetScreenTipTextCode(Me.FP_TechnischerWert, "norrovio_RZS_Fp")
        Me.FP_TechnischerWert.Size = New Drawing.Size(189, 21)
        Me.FP_TechnischerWert.TabIndex = 2
        ' 
        ' BerechneMButton
        ' 
        Me.BerechneMButton.Anchor = Windows.Forms.AnchorStyles.None
        Me.BerechneMButton.BackgroundImageLayout = Windows.Forms.ImageLayout.Center
        Me.BerechneMButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneMButton.ImageAlignment = Drawing.ContentAlignment.MiddleCenter
        Me.BerechneMButton.Location = New Drawing.Point(198, 3)
        Me.BerechneMButton.Name = "BerechneMButton"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneMButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BerechneMButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneMButton.Size = New Drawing.Size(20, 20)
        Me.BerechneMButton.TabIndex = 1
        CType(Me.BerechneMButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneMButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.BerechneMButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MaxSize = New Drawing.Size(16, 16)
        ' 
        ' ZentripetalkraftRechnerRadButton
        ' 
        Me.ZentripetalkraftRechnerRadButton.Anchor = Windows.Forms.AnchorStyles.None
        Me.ZentripetalkraftRechnerRadButton.BackgroundImageLayout = Windows.Forms.ImageLayout.Center
        Me.ZentripetalkraftRechnerRadButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.ZentripetalkraftRechnerRadButton.Image = My.Resources.Res_Rechner.ZentripetalRechner
        Me.ZentripetalkraftRechnerRadButton.ImageAlignment = Drawing.ContentAlignment.MiddleCenter
        Me.ZentripetalkraftRechnerRadButton.Location = New Drawing.Point(198, 57)
        Me.ZentripetalkraftRechnerRadButton.Name = "ZentripetalkraftRechnerRadButton"
        ScreenTipExtender.SetScreenTipFallbackText(Me.ZentripetalkraftRechnerRadButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.ZentripetalkraftRechnerRadButton, "NORROVIO_ZentripetalkraftRechner")
        Me.ZentripetalkraftRechnerRadButton.Size = New Drawing.Size(20, 20)
        Me.ZentripetalkraftRechnerRadButton.TabIndex = 4
        Me.ZentripetalkraftRechnerRadButton.Text = "Fz"
        CType(Me.ZentripetalkraftRechnerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = My.Resources.Res_Rechner.ZentripetalRechner
        CType(Me.ZentripetalkraftRechnerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = Drawing.ContentAlignment.MiddleCenter
        CType(Me.ZentripetalkraftRechnerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        CType(Me.ZentripetalkraftRechnerRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Text = "Fz"
        CType(Me.ZentripetalkraftRechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = Windows.Forms.ImageLayout.Zoom
        CType(Me.ZentripetalkraftRechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        CType(Me.ZentripetalkraftRechnerRadButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).MinSize = New Drawing.Size(16, 16)
        ' 
        ' Alpha_TechnischerWert
        ' 
        Me.Alpha_TechnischerWert.AllowNegativeValues = True
        Me.Alpha_TechnischerWert.AutoSize = True
        Me.Alpha_TechnischerWert.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Alpha_TechnischerWert.BackColor = Drawing.Color.White
        Me.Alpha_TechnischerWert.Bezeichnung = "α"
        Me.Alpha_TechnischerWert.BorderHighlighted = False
        Me.Alpha_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Alpha_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Alpha_TechnischerWert.Dock = Windows.Forms.DockStyle.Fill
        Me.Alpha_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Alpha_TechnischerWert.EinheitenID = 0
        Me.Alpha_TechnischerWert.LabelWidth = 19
        Me.Alpha_TechnischerWert.Location = New Drawing.Point(3, 84)
        Me.Alpha_TechnischerWert.MassID = DriveControl.Einheiten.Maß.Winkel
        Me.Alpha_TechnischerWert.Maximum = Nothing
        Me.Alpha_TechnischerWert.Minimum = Nothing
        Me.Alpha_TechnischerWert.Name = "Alpha_TechnischerWert"
        ScreenTipExtender.SetScreenTipFallbackText(Me.Alpha_TechnischerWert, Nothing)
        ScreenTipExtender.SetScreenTipImage(Me.Alpha_TechnischerWert, My.Resources.Res_ScreenTips.Steigungsrechner)
        ScreenTipExtender.SetScreenTipTextCode(Me.Alpha_TechnischerWert, "norrovio_Walpha")
        Me.Alpha_TechnischerWert.Size = New Drawing.Size(189, 21)
        Me.Alpha_TechnischerWert.TabIndex = 12
        ' 
        ' BerechneAlphaRadButton
        ' 
        Me.BerechneAlphaRadButton.Anchor = Windows.Forms.AnchorStyles.None
        Me.BerechneAlphaRadButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Text
        Me.BerechneAlphaRadButton.Image = My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneAlphaRadButton.ImageAlignment = Drawing.ContentAlignment.MiddleCenter
        Me.BerechneAlphaRadButton.Location = New Drawing.Point(198, 84)
        Me.BerechneAlphaRadButton.Name = "BerechneAlphaRadButton"
        ScreenTipExtender.SetScreenTipFallbackText(Me.BerechneAlphaRadButton, Nothing)
        ScreenTipExtender.SetScreenTipTextCode(Me.BerechneAlphaRadButton, "NORROVIO_Steigungsrechner")
        Me.BerechneAlphaRadButton.Size = New Drawing.Size(20, 20)
        Me.BerechneAlphaRadButton.TabIndex = 13
        Me.BerechneAlphaRadButton.Text = "%"
        ' 
        ' Last
        ' 
        AutoScaleDimensions = New Drawing.SizeF(6F, 13F)
        AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        AutoSize = True
        AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        BackColor = Drawing.Color.White
        Controls.Add(Me.TableLayoutPanel1)
        Name = "Last"
        Size = New Drawing.Size(221, 108)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BerechneMButton, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZentripetalkraftRechnerRadButton, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechneAlphaRadButton, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents M_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents FP_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents FZ_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneMButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ZentripetalkraftRechnerRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents Alpha_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneAlphaRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
