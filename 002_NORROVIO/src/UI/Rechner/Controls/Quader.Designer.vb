Namespace UI.Rechner.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Quader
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
        Me.BreiteTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.LaengeTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.HoeheTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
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
        Me.TableLayoutPanel1.Controls.Add(Me.BreiteTechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LaengeTechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.HoeheTechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(293, 81)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BreiteTechnischerWert
        '
        Me.BreiteTechnischerWert.AutoSize = True
        Me.BreiteTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BreiteTechnischerWert.BackColor = System.Drawing.Color.White
        Me.BreiteTechnischerWert.Bezeichnung = "W"
        Me.BreiteTechnischerWert.BorderHighlighted = False
        Me.BreiteTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.BreiteTechnischerWert.DefaultEinheitenID = Nothing
        Me.BreiteTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BreiteTechnischerWert.EinheitenDropDownEnabled = True
        Me.BreiteTechnischerWert.EinheitenID = 0
        Me.BreiteTechnischerWert.LabelWidth = 60
        Me.BreiteTechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.BreiteTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.BreiteTechnischerWert.Maximum = Nothing
        Me.BreiteTechnischerWert.Minimum = Nothing
        Me.BreiteTechnischerWert.Name = "BreiteTechnischerWert"
        Me.BreiteTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.BreiteTechnischerWert.TabIndex = 3
        '
        'LaengeTechnischerWert
        '
        Me.LaengeTechnischerWert.AutoSize = True
        Me.LaengeTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LaengeTechnischerWert.BackColor = System.Drawing.Color.White
        Me.LaengeTechnischerWert.Bezeichnung = "L"
        Me.LaengeTechnischerWert.BorderHighlighted = False
        Me.LaengeTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.LaengeTechnischerWert.DefaultEinheitenID = Nothing
        Me.LaengeTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LaengeTechnischerWert.EinheitenDropDownEnabled = True
        Me.LaengeTechnischerWert.EinheitenID = 0
        Me.LaengeTechnischerWert.LabelWidth = 60
        Me.LaengeTechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.LaengeTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.LaengeTechnischerWert.Maximum = Nothing
        Me.LaengeTechnischerWert.Minimum = Nothing
        Me.LaengeTechnischerWert.Name = "LaengeTechnischerWert"
        Me.LaengeTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.LaengeTechnischerWert.TabIndex = 1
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
        Me.HoeheTechnischerWert.EinheitenID = 0
        Me.HoeheTechnischerWert.LabelWidth = 60
        Me.HoeheTechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.HoeheTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.HoeheTechnischerWert.Maximum = Nothing
        Me.HoeheTechnischerWert.Minimum = Nothing
        Me.HoeheTechnischerWert.Name = "HoeheTechnischerWert"
        Me.HoeheTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.HoeheTechnischerWert.TabIndex = 2
        '
        'Quader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Quader"
        Me.Size = New System.Drawing.Size(293, 81)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents LaengeTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents HoeheTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents BreiteTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
End Class
End Namespace
