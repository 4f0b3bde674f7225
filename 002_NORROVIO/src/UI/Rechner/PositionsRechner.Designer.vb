Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PositionsRechner
    Inherits NORROVIO.UI.Common.NorrovioForm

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
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.BerechnenButton = New Telerik.WinControls.UI.RadButton()
        Me.SchliessenButton = New Telerik.WinControls.UI.RadButton()
        Me.BogenmassTechnischerWertMitRadioButton = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.DurchmesserTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.VerdrehspielTechnischerWertMitRadioButton = New NORROVIO.UI.Controls.TechnischerWertMitRadioButton()
        Me.VerdrehspielRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.DurchmesserRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.LaengenBogenmassRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.NorrovioPictureBox1 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.DoubleBufferedTableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(Me.BerechnenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchliessenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerdrehspielRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DurchmesserRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LaengenBogenmassRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorrovioPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.DoubleBufferedTableLayoutPanel1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BerechnenButton
        '
        Me.BerechnenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechnenButton.Location = New System.Drawing.Point(10, 10)
        Me.BerechnenButton.Margin = New System.Windows.Forms.Padding(10)
        Me.BerechnenButton.Name = "BerechnenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechnenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechnenButton, Nothing)
        Me.BerechnenButton.Size = New System.Drawing.Size(110, 30)
        Me.BerechnenButton.TabIndex = 4
        Me.BerechnenButton.Text = "Berechnen"
        '
        'SchliessenButton
        '
        Me.SchliessenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SchliessenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchliessenButton.Location = New System.Drawing.Point(140, 10)
        Me.SchliessenButton.Margin = New System.Windows.Forms.Padding(10)
        Me.SchliessenButton.Name = "SchliessenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SchliessenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SchliessenButton, Nothing)
        Me.SchliessenButton.Size = New System.Drawing.Size(110, 30)
        Me.SchliessenButton.TabIndex = 5
        Me.SchliessenButton.Text = "Schließen"
        '
        'BogenmassTechnischerWertMitRadioButton
        '
        Me.BogenmassTechnischerWertMitRadioButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BogenmassTechnischerWertMitRadioButton.AutoSize = True
        Me.BogenmassTechnischerWertMitRadioButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BogenmassTechnischerWertMitRadioButton.BackColor = System.Drawing.Color.White
        Me.BogenmassTechnischerWertMitRadioButton.Bezeichnung = "b"
        Me.BogenmassTechnischerWertMitRadioButton.BezeichnungAnzeigen = True
        Me.BogenmassTechnischerWertMitRadioButton.BorderHighlighted = False
        Me.BogenmassTechnischerWertMitRadioButton.BorderHighlightedTooltip = Nothing
        Me.BogenmassTechnischerWertMitRadioButton.ChangeIntern = False
        Me.BogenmassTechnischerWertMitRadioButton.DefaultEinheitenID = Nothing
        Me.BogenmassTechnischerWertMitRadioButton.EinheitenID = 0
        Me.BogenmassTechnischerWertMitRadioButton.LabelWidth = 25
        Me.BogenmassTechnischerWertMitRadioButton.Location = New System.Drawing.Point(210, 83)
        Me.BogenmassTechnischerWertMitRadioButton.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.BogenmassTechnischerWertMitRadioButton.Maximum = Nothing
        Me.BogenmassTechnischerWertMitRadioButton.Minimum = Nothing
        Me.BogenmassTechnischerWertMitRadioButton.Name = "BogenmassTechnischerWertMitRadioButton"
        Me.BogenmassTechnischerWertMitRadioButton.RadioButtonChecked = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BogenmassTechnischerWertMitRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BogenmassTechnischerWertMitRadioButton, Nothing)
        Me.BogenmassTechnischerWertMitRadioButton.Size = New System.Drawing.Size(202, 21)
        Me.BogenmassTechnischerWertMitRadioButton.TabIndex = 9
        Me.BogenmassTechnischerWertMitRadioButton.TechnischerWert = Nothing
        '
        'DurchmesserTechnischerWert
        '
        Me.DurchmesserTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DurchmesserTechnischerWert.AutoSize = True
        Me.DurchmesserTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DurchmesserTechnischerWert.BackColor = System.Drawing.Color.White
        Me.DurchmesserTechnischerWert.Bezeichnung = "D"
        Me.DurchmesserTechnischerWert.BorderHighlighted = False
        Me.DurchmesserTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DurchmesserTechnischerWert.DefaultEinheitenID = Nothing
        Me.DurchmesserTechnischerWert.EinheitenDropDownEnabled = True
        Me.DurchmesserTechnischerWert.EinheitenID = New Integer?(0)
        Me.DurchmesserTechnischerWert.LabelWidth = 25
        Me.DurchmesserTechnischerWert.Location = New System.Drawing.Point(210, 56)
        Me.DurchmesserTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DurchmesserTechnischerWert.Maximum = Nothing
        Me.DurchmesserTechnischerWert.Minimum = Nothing
        Me.DurchmesserTechnischerWert.Name = "DurchmesserTechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DurchmesserTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DurchmesserTechnischerWert, Nothing)
        Me.DurchmesserTechnischerWert.Size = New System.Drawing.Size(202, 21)
        Me.DurchmesserTechnischerWert.TabIndex = 8
        '
        'VerdrehspielTechnischerWertMitRadioButton
        '
        Me.VerdrehspielTechnischerWertMitRadioButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerdrehspielTechnischerWertMitRadioButton.AutoSize = True
        Me.VerdrehspielTechnischerWertMitRadioButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VerdrehspielTechnischerWertMitRadioButton.BackColor = System.Drawing.Color.White
        Me.VerdrehspielTechnischerWertMitRadioButton.Bezeichnung = "α"
        Me.VerdrehspielTechnischerWertMitRadioButton.BezeichnungAnzeigen = True
        Me.VerdrehspielTechnischerWertMitRadioButton.BorderHighlighted = False
        Me.VerdrehspielTechnischerWertMitRadioButton.BorderHighlightedTooltip = Nothing
        Me.VerdrehspielTechnischerWertMitRadioButton.ChangeIntern = False
        Me.VerdrehspielTechnischerWertMitRadioButton.DefaultEinheitenID = New Short?(CType(7, Short))
        Me.VerdrehspielTechnischerWertMitRadioButton.EinheitenID = 0
        Me.VerdrehspielTechnischerWertMitRadioButton.LabelWidth = 25
        Me.VerdrehspielTechnischerWertMitRadioButton.Location = New System.Drawing.Point(210, 29)
        Me.VerdrehspielTechnischerWertMitRadioButton.MassID = NORROVIO.DriveControl.Einheiten.Maß.Winkel
        Me.VerdrehspielTechnischerWertMitRadioButton.Maximum = Nothing
        Me.VerdrehspielTechnischerWertMitRadioButton.Minimum = Nothing
        Me.VerdrehspielTechnischerWertMitRadioButton.Name = "VerdrehspielTechnischerWertMitRadioButton"
        Me.VerdrehspielTechnischerWertMitRadioButton.RadioButtonChecked = False
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerdrehspielTechnischerWertMitRadioButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerdrehspielTechnischerWertMitRadioButton, Nothing)
        Me.VerdrehspielTechnischerWertMitRadioButton.Size = New System.Drawing.Size(202, 21)
        Me.VerdrehspielTechnischerWertMitRadioButton.TabIndex = 6
        Me.VerdrehspielTechnischerWertMitRadioButton.TechnischerWert = Nothing
        '
        'VerdrehspielRadLabel
        '
        Me.VerdrehspielRadLabel.Location = New System.Drawing.Point(3, 29)
        Me.VerdrehspielRadLabel.Name = "VerdrehspielRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerdrehspielRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerdrehspielRadLabel, Nothing)
        Me.VerdrehspielRadLabel.Size = New System.Drawing.Size(69, 18)
        Me.VerdrehspielRadLabel.TabIndex = 10
        Me.VerdrehspielRadLabel.Text = "Verdrehspiel"
        '
        'DurchmesserRadLabel
        '
        Me.DurchmesserRadLabel.Location = New System.Drawing.Point(3, 56)
        Me.DurchmesserRadLabel.Name = "DurchmesserRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DurchmesserRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DurchmesserRadLabel, Nothing)
        Me.DurchmesserRadLabel.Size = New System.Drawing.Size(71, 18)
        Me.DurchmesserRadLabel.TabIndex = 11
        Me.DurchmesserRadLabel.Text = "Durchmesser"
        '
        'LaengenBogenmassRadLabel
        '
        Me.LaengenBogenmassRadLabel.Location = New System.Drawing.Point(3, 83)
        Me.LaengenBogenmassRadLabel.Name = "LaengenBogenmassRadLabel"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LaengenBogenmassRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LaengenBogenmassRadLabel, Nothing)
        Me.LaengenBogenmassRadLabel.Size = New System.Drawing.Size(107, 18)
        Me.LaengenBogenmassRadLabel.TabIndex = 12
        Me.LaengenBogenmassRadLabel.Text = "Längen / Bogenmaß"
        '
        'NorrovioPictureBox1
        '
        Me.NorrovioPictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NorrovioPictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NorrovioPictureBox1.Image = My.Resources.Res_Rechner.Positionsrechner_Positionsgenauigkeit
        Me.NorrovioPictureBox1.Location = New System.Drawing.Point(3, 137)
        Me.NorrovioPictureBox1.Name = "NorrovioPictureBox1"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.NorrovioPictureBox1, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.NorrovioPictureBox1, Nothing)
        Me.NorrovioPictureBox1.Size = New System.Drawing.Size(509, 307)
        Me.NorrovioPictureBox1.TabIndex = 2
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(521, 503)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.SchliessenButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.BerechnenButton, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(261, 453)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(260, 50)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.DoubleBufferedTableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NorrovioPictureBox1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(515, 447)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'DoubleBufferedTableLayoutPanel1
        '
        Me.DoubleBufferedTableLayoutPanel1.ColumnCount = 2
        Me.DoubleBufferedTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.DoubleBufferedTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.BogenmassTechnischerWertMitRadioButton, 1, 3)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.DurchmesserTechnischerWert, 1, 2)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.VerdrehspielTechnischerWertMitRadioButton, 1, 1)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.VerdrehspielRadLabel, 0, 1)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.LaengenBogenmassRadLabel, 0, 3)
        Me.DoubleBufferedTableLayoutPanel1.Controls.Add(Me.DurchmesserRadLabel, 0, 2)
        Me.DoubleBufferedTableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferedTableLayoutPanel1.Location = New System.Drawing.Point(50, 0)
        Me.DoubleBufferedTableLayoutPanel1.Margin = New System.Windows.Forms.Padding(50, 0, 50, 0)
        Me.DoubleBufferedTableLayoutPanel1.Name = "DoubleBufferedTableLayoutPanel1"
        Me.DoubleBufferedTableLayoutPanel1.RowCount = 5
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.DoubleBufferedTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.DoubleBufferedTableLayoutPanel1.Size = New System.Drawing.Size(415, 134)
        Me.DoubleBufferedTableLayoutPanel1.TabIndex = 1
        '
        'PositionsRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(521, 503)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PositionsRechner"
        Me.Text = "PositionsRechner"
        CType(Me.BerechnenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchliessenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerdrehspielRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DurchmesserRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LaengenBogenmassRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorrovioPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel1.ResumeLayout(False)
        Me.DoubleBufferedTableLayoutPanel1.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BerechnenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SchliessenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DoubleBufferedTableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BogenmassTechnischerWertMitRadioButton As UI.Controls.TechnischerWertMitRadioButton
    Friend WithEvents DurchmesserTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents VerdrehspielTechnischerWertMitRadioButton As UI.Controls.TechnischerWertMitRadioButton
    Friend WithEvents VerdrehspielRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LaengenBogenmassRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DurchmesserRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NorrovioPictureBox1 As Common.NorrovioPictureBox
End Class
End Namespace
