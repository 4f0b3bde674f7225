Namespace UI.Rechner.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Zylinder
    Inherits NORROVIO.UI.Common.NorrovioControl

    'NOTE: Die folgende Prozedur ist für den Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer modifiziert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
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

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents LaengeTechnischerWert As NORROVIO.UI.Controls.TechnischerWert
    Friend WithEvents AussendurchmesserTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents InnendurchmesserTechnischerWert As UI.Controls.TechnischerWert

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.InnendurchmesserTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.LaengeTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.AussendurchmesserTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.InnendurchmesserTechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LaengeTechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.AussendurchmesserTechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(293, 81)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'InnendurchmesserTechnischerWert
        '
        Me.InnendurchmesserTechnischerWert.AutoSize = True
        Me.InnendurchmesserTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.InnendurchmesserTechnischerWert.BackColor = System.Drawing.Color.White
        Me.InnendurchmesserTechnischerWert.Bezeichnung = "d"
        Me.InnendurchmesserTechnischerWert.BorderHighlighted = False
        Me.InnendurchmesserTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.InnendurchmesserTechnischerWert.DefaultEinheitenID = Nothing
        Me.InnendurchmesserTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InnendurchmesserTechnischerWert.EinheitenDropDownEnabled = True
        Me.InnendurchmesserTechnischerWert.EinheitenID = New Nullable(Of Integer)(0)
        Me.InnendurchmesserTechnischerWert.LabelWidth = 60
        Me.InnendurchmesserTechnischerWert.Location = New System.Drawing.Point(3, 57)
        Me.InnendurchmesserTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.InnendurchmesserTechnischerWert.Maximum = Nothing
        Me.InnendurchmesserTechnischerWert.Minimum = Nothing
        Me.InnendurchmesserTechnischerWert.Name = "InnendurchmesserTechnischerWert"
        Me.InnendurchmesserTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.InnendurchmesserTechnischerWert.TabIndex = 3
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
        Me.LaengeTechnischerWert.EinheitenID = New Nullable(Of Integer)(0)
        Me.LaengeTechnischerWert.LabelWidth = 60
        Me.LaengeTechnischerWert.Location = New System.Drawing.Point(3, 3)
        Me.LaengeTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.LaengeTechnischerWert.Maximum = Nothing
        Me.LaengeTechnischerWert.Minimum = Nothing
        Me.LaengeTechnischerWert.Name = "LaengeTechnischerWert"
        Me.LaengeTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.LaengeTechnischerWert.TabIndex = 1
        '
        'AussendurchmesserTechnischerWert
        '
        Me.AussendurchmesserTechnischerWert.AutoSize = True
        Me.AussendurchmesserTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AussendurchmesserTechnischerWert.BackColor = System.Drawing.Color.White
        Me.AussendurchmesserTechnischerWert.Bezeichnung = "D"
        Me.AussendurchmesserTechnischerWert.BorderHighlighted = False
        Me.AussendurchmesserTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.AussendurchmesserTechnischerWert.DefaultEinheitenID = Nothing
        Me.AussendurchmesserTechnischerWert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AussendurchmesserTechnischerWert.EinheitenDropDownEnabled = True
        Me.AussendurchmesserTechnischerWert.EinheitenID = New Nullable(Of Integer)(0)
        Me.AussendurchmesserTechnischerWert.LabelWidth = 60
        Me.AussendurchmesserTechnischerWert.Location = New System.Drawing.Point(3, 30)
        Me.AussendurchmesserTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.AussendurchmesserTechnischerWert.Maximum = Nothing
        Me.AussendurchmesserTechnischerWert.Minimum = Nothing
        Me.AussendurchmesserTechnischerWert.Name = "AussendurchmesserTechnischerWert"
        Me.AussendurchmesserTechnischerWert.Size = New System.Drawing.Size(287, 21)
        Me.AussendurchmesserTechnischerWert.TabIndex = 2
        '
        'Zylinder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Zylinder"
        Me.Size = New System.Drawing.Size(293, 81)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
