Namespace UI.Rechner.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kegelstumpf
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
        Me.DurchmesserObenTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.HoeheTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DurchmesserUntenTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DurchmesserObenTechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.HoeheTechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DurchmesserUntenTechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(293, 81)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DurchmesserObenTechnischerWert
        '
        Me.DurchmesserObenTechnischerWert.AutoSize = True
        Me.DurchmesserObenTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DurchmesserObenTechnischerWert.BackColor = System.Drawing.Color.White
        Me.DurchmesserObenTechnischerWert.Bezeichnung = "D2"
        Me.DurchmesserObenTechnischerWert.BorderHighlighted = False
        Me.DurchmesserObenTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DurchmesserObenTechnischerWert.DefaultEinheitenID = Nothing
        Me.DurchmesserObenTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DurchmesserObenTechnischerWert.EinheitenDropDownEnabled = True
        Me.DurchmesserObenTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.DurchmesserObenTechnischerWert.LabelWidth = 60
        Me.DurchmesserObenTechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.DurchmesserObenTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DurchmesserObenTechnischerWert.Maximum = Nothing
        Me.DurchmesserObenTechnischerWert.Minimum = Nothing
        Me.DurchmesserObenTechnischerWert.Name = "DurchmesserObenTechnischerWert"
        Me.DurchmesserObenTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.DurchmesserObenTechnischerWert.TabIndex = 3
        '
        'HoeheTechnischerWert
        '
        Me.HoeheTechnischerWert.AutoSize = True
        Me.HoeheTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.HoeheTechnischerWert.BackColor = System.Drawing.Color.White
        Me.HoeheTechnischerWert.Bezeichnung = "H"
        Me.HoeheTechnischerWert.BorderHighlighted = False
        Me.HoeheTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.HoeheTechnischerWert.DefaultEinheitenID = Nothing
        Me.HoeheTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HoeheTechnischerWert.EinheitenDropDownEnabled = True
        Me.HoeheTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.HoeheTechnischerWert.LabelWidth = 60
        Me.HoeheTechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.HoeheTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.HoeheTechnischerWert.Maximum = Nothing
        Me.HoeheTechnischerWert.Minimum = Nothing
        Me.HoeheTechnischerWert.Name = "HoeheTechnischerWert"
        Me.HoeheTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.HoeheTechnischerWert.TabIndex = 1
        '
        'DurchmesserUntenTechnischerWert
        '
        Me.DurchmesserUntenTechnischerWert.AutoSize = True
        Me.DurchmesserUntenTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DurchmesserUntenTechnischerWert.BackColor = System.Drawing.Color.White
        Me.DurchmesserUntenTechnischerWert.Bezeichnung = "D1"
        Me.DurchmesserUntenTechnischerWert.BorderHighlighted = False
        Me.DurchmesserUntenTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DurchmesserUntenTechnischerWert.DefaultEinheitenID = Nothing
        Me.DurchmesserUntenTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DurchmesserUntenTechnischerWert.EinheitenDropDownEnabled = True
        Me.DurchmesserUntenTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.DurchmesserUntenTechnischerWert.LabelWidth = 60
        Me.DurchmesserUntenTechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.DurchmesserUntenTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DurchmesserUntenTechnischerWert.Maximum = Nothing
        Me.DurchmesserUntenTechnischerWert.Minimum = Nothing
        Me.DurchmesserUntenTechnischerWert.Name = "DurchmesserUntenTechnischerWert"
        Me.DurchmesserUntenTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.DurchmesserUntenTechnischerWert.TabIndex = 2
        '
        'Kegelstumpf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Kegelstumpf"
        Me.Size = New System.Drawing.Size(293, 81)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents HoeheTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents DurchmesserUntenTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents DurchmesserObenTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
