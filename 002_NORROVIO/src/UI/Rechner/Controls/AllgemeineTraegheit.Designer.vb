Namespace UI.Rechner.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AllgemeineTraegheit
    Inherits NORROVIO.UI.Common.NorrovioControl

    'Control überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.MasseTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TraegheitTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.MasseTechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TraegheitTechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(293, 54)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'MasseTechnischerWert
        '
        Me.MasseTechnischerWert.AutoSize = True
        Me.MasseTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MasseTechnischerWert.BackColor = System.Drawing.Color.White
        Me.MasseTechnischerWert.Bezeichnung = "m"
        Me.MasseTechnischerWert.BorderHighlighted = False
        Me.MasseTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MasseTechnischerWert.DefaultEinheitenID = Nothing
        Me.MasseTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MasseTechnischerWert.EinheitenDropDownEnabled = True
        Me.MasseTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.MasseTechnischerWert.LabelWidth = 60
        Me.MasseTechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.MasseTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MasseTechnischerWert.Maximum = Nothing
        Me.MasseTechnischerWert.Minimum = Nothing
        Me.MasseTechnischerWert.Name = "MasseTechnischerWert"
        Me.MasseTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.MasseTechnischerWert.TabIndex = 2
        '
        'TraegheitTechnischerWert
        '
        Me.TraegheitTechnischerWert.AutoSize = True
        Me.TraegheitTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TraegheitTechnischerWert.BackColor = System.Drawing.Color.White
        Me.TraegheitTechnischerWert.Bezeichnung = "J"
        Me.TraegheitTechnischerWert.BorderHighlighted = False
        Me.TraegheitTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.TraegheitTechnischerWert.DefaultEinheitenID = Nothing
        Me.TraegheitTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TraegheitTechnischerWert.EinheitenDropDownEnabled = True
        Me.TraegheitTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.TraegheitTechnischerWert.LabelWidth = 60
        Me.TraegheitTechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.TraegheitTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Trägheit
        Me.TraegheitTechnischerWert.Maximum = Nothing
        Me.TraegheitTechnischerWert.Minimum = Nothing
        Me.TraegheitTechnischerWert.Name = "TraegheitTechnischerWert"
        Me.TraegheitTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.TraegheitTechnischerWert.TabIndex = 1
        '
        'AllgemeineTraegheit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "AllgemeineTraegheit"
        Me.Size = New System.Drawing.Size(293, 54)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TraegheitTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents MasseTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
