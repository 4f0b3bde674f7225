Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LeistungsRechner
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.LeistungTechnischerWertMitCheckBox = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.DrehmomentTechnischerWertMitCheckBox = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.DrehzahlTechnischerWertMitCheckBox = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SchliessenButton = New Telerik.WinControls.UI.RadButton()
        Me.BerechnenButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.SchliessenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BerechnenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LeistungTechnischerWertMitCheckBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DrehmomentTechnischerWertMitCheckBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DrehzahlTechnischerWertMitCheckBox, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(251, 155)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LeistungTechnischerWertMitCheckBox
        '
        Me.LeistungTechnischerWertMitCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LeistungTechnischerWertMitCheckBox.AutoSize = True
        Me.LeistungTechnischerWertMitCheckBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LeistungTechnischerWertMitCheckBox.BackColor = System.Drawing.Color.White
        Me.LeistungTechnischerWertMitCheckBox.Bezeichnung = "P"
        Me.LeistungTechnischerWertMitCheckBox.BezeichnungAnzeigen = True
        Me.LeistungTechnischerWertMitCheckBox.BorderHighlighted = False
        Me.LeistungTechnischerWertMitCheckBox.BorderHighlightedTooltip = Nothing
        Me.LeistungTechnischerWertMitCheckBox.Checked = True
        Me.LeistungTechnischerWertMitCheckBox.DefaultEinheitenID = Nothing
        Me.LeistungTechnischerWertMitCheckBox.EinheitenID = CType(0, Short)
        Me.LeistungTechnischerWertMitCheckBox.Location = New System.Drawing.Point(3, 6)
        Me.LeistungTechnischerWertMitCheckBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.LeistungTechnischerWertMitCheckBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Leistung
        Me.LeistungTechnischerWertMitCheckBox.Maximum = Nothing
        Me.LeistungTechnischerWertMitCheckBox.Minimum = Nothing
        Me.LeistungTechnischerWertMitCheckBox.Name = "LeistungTechnischerWertMitCheckBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LeistungTechnischerWertMitCheckBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LeistungTechnischerWertMitCheckBox, Nothing)
        Me.LeistungTechnischerWertMitCheckBox.Size = New System.Drawing.Size(245, 21)
        Me.LeistungTechnischerWertMitCheckBox.TabIndex = 1
        Me.LeistungTechnischerWertMitCheckBox.TechnischerWert = Nothing
        '
        'DrehmomentTechnischerWertMitCheckBox
        '
        Me.DrehmomentTechnischerWertMitCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrehmomentTechnischerWertMitCheckBox.AutoSize = True
        Me.DrehmomentTechnischerWertMitCheckBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DrehmomentTechnischerWertMitCheckBox.BackColor = System.Drawing.Color.White
        Me.DrehmomentTechnischerWertMitCheckBox.Bezeichnung = "T"
        Me.DrehmomentTechnischerWertMitCheckBox.BezeichnungAnzeigen = True
        Me.DrehmomentTechnischerWertMitCheckBox.BorderHighlighted = False
        Me.DrehmomentTechnischerWertMitCheckBox.BorderHighlightedTooltip = Nothing
        Me.DrehmomentTechnischerWertMitCheckBox.DefaultEinheitenID = Nothing
        Me.DrehmomentTechnischerWertMitCheckBox.EinheitenID = CType(0, Short)
        Me.DrehmomentTechnischerWertMitCheckBox.Location = New System.Drawing.Point(3, 39)
        Me.DrehmomentTechnischerWertMitCheckBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.DrehmomentTechnischerWertMitCheckBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehmoment
        Me.DrehmomentTechnischerWertMitCheckBox.Maximum = Nothing
        Me.DrehmomentTechnischerWertMitCheckBox.Minimum = Nothing
        Me.DrehmomentTechnischerWertMitCheckBox.Name = "DrehmomentTechnischerWertMitCheckBox"
        Me.DrehmomentTechnischerWertMitCheckBox.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DrehmomentTechnischerWertMitCheckBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DrehmomentTechnischerWertMitCheckBox, Nothing)
        Me.DrehmomentTechnischerWertMitCheckBox.Size = New System.Drawing.Size(245, 21)
        Me.DrehmomentTechnischerWertMitCheckBox.TabIndex = 2
        Me.DrehmomentTechnischerWertMitCheckBox.TechnischerWert = Nothing
        '
        'DrehzahlTechnischerWertMitCheckBox
        '
        Me.DrehzahlTechnischerWertMitCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrehzahlTechnischerWertMitCheckBox.AutoSize = True
        Me.DrehzahlTechnischerWertMitCheckBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DrehzahlTechnischerWertMitCheckBox.BackColor = System.Drawing.Color.White
        Me.DrehzahlTechnischerWertMitCheckBox.Bezeichnung = "n"
        Me.DrehzahlTechnischerWertMitCheckBox.BezeichnungAnzeigen = True
        Me.DrehzahlTechnischerWertMitCheckBox.BorderHighlighted = False
        Me.DrehzahlTechnischerWertMitCheckBox.BorderHighlightedTooltip = Nothing
        Me.DrehzahlTechnischerWertMitCheckBox.Checked = True
        Me.DrehzahlTechnischerWertMitCheckBox.DefaultEinheitenID = Nothing
        Me.DrehzahlTechnischerWertMitCheckBox.EinheitenID = CType(0, Short)
        Me.DrehzahlTechnischerWertMitCheckBox.Location = New System.Drawing.Point(3, 72)
        Me.DrehzahlTechnischerWertMitCheckBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.DrehzahlTechnischerWertMitCheckBox.MassID = NORROVIO.DriveControl.Einheiten.Maß.Drehzahl
        Me.DrehzahlTechnischerWertMitCheckBox.Maximum = Nothing
        Me.DrehzahlTechnischerWertMitCheckBox.Minimum = Nothing
        Me.DrehzahlTechnischerWertMitCheckBox.Name = "DrehzahlTechnischerWertMitCheckBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DrehzahlTechnischerWertMitCheckBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DrehzahlTechnischerWertMitCheckBox, Nothing)
        Me.DrehzahlTechnischerWertMitCheckBox.Size = New System.Drawing.Size(245, 21)
        Me.DrehzahlTechnischerWertMitCheckBox.TabIndex = 3
        Me.DrehzahlTechnischerWertMitCheckBox.TechnischerWert = Nothing
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.SchliessenButton, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BerechnenButton, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 102)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(245, 50)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'SchliessenButton
        '
        Me.SchliessenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SchliessenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchliessenButton.Location = New System.Drawing.Point(128, 10)
        Me.SchliessenButton.Name = "SchliessenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.SchliessenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.SchliessenButton, Nothing)
        Me.SchliessenButton.Size = New System.Drawing.Size(110, 30)
        Me.SchliessenButton.TabIndex = 5
        Me.SchliessenButton.Text = "Schließen"
        '
        'BerechnenButton
        '
        Me.BerechnenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BerechnenButton.Location = New System.Drawing.Point(6, 10)
        Me.BerechnenButton.Name = "BerechnenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BerechnenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BerechnenButton, Nothing)
        Me.BerechnenButton.Size = New System.Drawing.Size(110, 30)
        Me.BerechnenButton.TabIndex = 4
        Me.BerechnenButton.Text = "Berechnen"
        '
        'LeistungsRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(251, 155)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LeistungsRechner"
        Me.Text = "Leistungsrechner"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.SchliessenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BerechnenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents LeistungTechnischerWertMitCheckBox As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents DrehmomentTechnischerWertMitCheckBox As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents DrehzahlTechnischerWertMitCheckBox As NORROVIO.UI.Controls.TechnischerWertMitCheckBox
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BerechnenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents SchliessenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ScreenTipExtender As NORROVIO.UI.Controls.ScreenTipExtender
End Class
End Namespace
