Namespace UI.Rechner.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kugel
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DurchmesserTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DurchmesserTechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(293, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DurchmesserTechnischerWert
        '
        Me.DurchmesserTechnischerWert.AutoSize = True
        Me.DurchmesserTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DurchmesserTechnischerWert.BackColor = System.Drawing.Color.White
        Me.DurchmesserTechnischerWert.Bezeichnung = "D"
        Me.DurchmesserTechnischerWert.BorderHighlighted = False
        Me.DurchmesserTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DurchmesserTechnischerWert.DefaultEinheitenID = Nothing
        Me.DurchmesserTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DurchmesserTechnischerWert.EinheitenDropDownEnabled = True
        Me.DurchmesserTechnischerWert.EinheitenID = 0
        Me.DurchmesserTechnischerWert.LabelWidth = 60
        Me.DurchmesserTechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.DurchmesserTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DurchmesserTechnischerWert.Maximum = Nothing
        Me.DurchmesserTechnischerWert.Minimum = Nothing
        Me.DurchmesserTechnischerWert.Name = "DurchmesserTechnischerWert"
        Me.DurchmesserTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.DurchmesserTechnischerWert.TabIndex = 2
        '
        'Kugel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Kugel"
        Me.Size = New System.Drawing.Size(293, 27)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DurchmesserTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
