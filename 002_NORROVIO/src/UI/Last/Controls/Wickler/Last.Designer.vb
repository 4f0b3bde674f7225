Namespace UI.Last.Controls.Wickler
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
        Me.FS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert
        Me.Fz_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert
        Me.LayoutButton = New Telerik.WinControls.UI.RadButton
        Me.ScreenTipExtender1 = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.FS_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Fz_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutButton, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 54)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'FS_TechnischerWert
        '
        Me.FS_TechnischerWert.AllowNegativeValues = True
        Me.FS_TechnischerWert.AutoSize = True
        Me.FS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.FS_TechnischerWert.Bezeichnung = "F<sub>S</sub>"
        Me.FS_TechnischerWert.BorderHighlighted = False
        Me.FS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.FS_TechnischerWert.DefaultEinheitenID = Nothing
        Me.FS_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FS_TechnischerWert.EinheitenDropDownEnabled = True
        Me.FS_TechnischerWert.EinheitenID = New Integer?(0)
        Me.FS_TechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.FS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.FS_TechnischerWert.Maximum = Nothing
        Me.FS_TechnischerWert.Minimum = Nothing
        Me.FS_TechnischerWert.Name = "FS_TechnischerWert"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.FS_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.FS_TechnischerWert, "norrovio_lblWFs")
        Me.FS_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.FS_TechnischerWert.TabIndex = 1
        '
        'Fz_TechnischerWert
        '
        Me.Fz_TechnischerWert.AllowNegativeValues = True
        Me.Fz_TechnischerWert.AutoSize = True
        Me.Fz_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Fz_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.Fz_TechnischerWert.Bezeichnung = "F<sub>Z</sub>"
        Me.Fz_TechnischerWert.BorderHighlighted = False
        Me.Fz_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.Fz_TechnischerWert.DefaultEinheitenID = Nothing
        Me.Fz_TechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Fz_TechnischerWert.EinheitenDropDownEnabled = True
        Me.Fz_TechnischerWert.EinheitenID = New Integer?(0)
        Me.Fz_TechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.Fz_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.Fz_TechnischerWert.Maximum = Nothing
        Me.Fz_TechnischerWert.Minimum = Nothing
        Me.Fz_TechnischerWert.Name = "Fz_TechnischerWert"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.Fz_TechnischerWert, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.Fz_TechnischerWert, "norrovio_lblWFz")
        Me.Fz_TechnischerWert.Size = New System.Drawing.Size(192, 21)
        Me.Fz_TechnischerWert.TabIndex = 0
        '
        'LayoutButton
        '
        Me.LayoutButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LayoutButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LayoutButton.Location = New System.Drawing.Point(201, 30)
        Me.LayoutButton.Name = "LayoutButton"
        Me.ScreenTipExtender1.SetScreenTipFallbackText(Me.LayoutButton, Nothing)
        Me.ScreenTipExtender1.SetScreenTipTextCode(Me.LayoutButton, Nothing)
        Me.LayoutButton.Size = New System.Drawing.Size(20, 20)
        Me.LayoutButton.TabIndex = 2
        Me.LayoutButton.TabStop = False
        CType(Me.LayoutButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        Me.LayoutButton.GetChildAt(0).GetChildAt(1).GetChildAt(0).MaxSize = New System.Drawing.Size(16, 16)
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
        CType(Me.LayoutButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents Fz_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents FS_TechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents LayoutButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender1 As NORROVIO.UI.Controls.ScreenTipExtender

End Class
End Namespace
