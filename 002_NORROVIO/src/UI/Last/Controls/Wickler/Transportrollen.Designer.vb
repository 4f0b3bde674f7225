Namespace UI.Last.Controls.Wickler
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Transportrollen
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
        Me.ScreenTipExtender1 = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.DT_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.JT_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.BerechneJTButton = New Telerik.WinControls.UI.RadButton()
        Me.NTDropDown = New NORROVIO.UI.Controls.DropDownListMitLabel()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(Me.BerechneJTButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DT_TechnischerWert
        '
        Me.DT_TechnischerWert.AllowZero = False
        Me.DT_TechnischerWert.AutoSize = True
        Me.DT_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DT_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.DT_TechnischerWert.Bezeichnung = "D<sub>T</sub>"
        Me.DT_TechnischerWert.BorderHighlighted = False
        Me.DT_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DT_TechnischerWert.DefaultEinheitenID = Nothing
        Me.DT_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DT_TechnischerWert.EinheitenDropDownEnabled = True
        Me.DT_TechnischerWert.EinheitenID = New Integer?(0)
        Me.DT_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.DT_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DT_TechnischerWert.Maximum = Nothing
        Me.DT_TechnischerWert.Minimum = Nothing
        Me.DT_TechnischerWert.Name = "DT_TechnischerWert"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.DT_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.DT_TechnischerWert, "norrovio_lblWDtr")
        Me.DT_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.DT_TechnischerWert.TabIndex = 0
        '
        'JT_TechnischerWert
        '
        Me.JT_TechnischerWert.AutoSize = True
        Me.JT_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.JT_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.JT_TechnischerWert.Bezeichnung = "J<sub>T</sub>"
        Me.JT_TechnischerWert.BorderHighlighted = False
        Me.JT_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.JT_TechnischerWert.DefaultEinheitenID = Nothing
        Me.JT_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JT_TechnischerWert.EinheitenDropDownEnabled = True
        Me.JT_TechnischerWert.EinheitenID = New Integer?(0)
        Me.JT_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.JT_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.JT_TechnischerWert.Maximum = Nothing
        Me.JT_TechnischerWert.Minimum = Nothing
        Me.JT_TechnischerWert.Name = "JT_TechnischerWert"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.JT_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.JT_TechnischerWert, "norrovio_lblWJtr")
        Me.JT_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.JT_TechnischerWert.TabIndex = 1
        '
        'BerechneJTButton
        '
        Me.BerechneJTButton.Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
        Me.BerechneJTButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.BerechneJTButton.Location = New System.Drawing.Point(201, 30)
        Me.BerechneJTButton.Name = "BerechneJTButton"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.BerechneJTButton, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.BerechneJTButton, "NORROVIO_Massenträgheitsrechner")
        Me.BerechneJTButton.Size = New System.Drawing.Size(20, 20)
        Me.BerechneJTButton.TabIndex = 2
        CType(Me.BerechneJTButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = Global.NORROVIO.My.Resources.Res_Rechner.MassentraegheitsRechner
        CType(Me.BerechneJTButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.BerechneJTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.BerechneJTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.BerechneJTButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
        '
        'NTDropDown
        '
        Me.NTDropDown.AutoSize = True
        Me.NTDropDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.NTDropDown.BackColor = System.Drawing.Color.White
        Me.NTDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NTDropDown.Location = New System.Drawing.Point(3, 57)
        Me.NTDropDown.MinimumSize = New System.Drawing.Size(100, 0)
        Me.NTDropDown.Name = "NTDropDown"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.NTDropDown, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.NTDropDown, "norrovio_lblWnTr")
        Me.NTDropDown.Size = New System.Drawing.Size(192, 21)
        Me.NTDropDown.TabIndex = 3
        Me.NTDropDown.Text = "n<sub>T</sub>"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.DT_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.JT_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BerechneJTButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NTDropDown, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 81)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Transportrollen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Transportrollen"
        Me.Size = New System.Drawing.Size(224, 81)
        CType(Me.BerechneJTButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ScreenTipExtender1 As NORROVIO.UI.Controls.ScreenTipExtender
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DT_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents JT_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BerechneJTButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents NTDropDown As NORROVIO.UI.Controls.DropDownListMitLabel
End Class
End Namespace
