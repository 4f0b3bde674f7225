Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.UI.Controls
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace UI.Getriebe
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Umgebungsbedingungen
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.ThetaGU_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ThetaU_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ThetaS_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWertMitCheckBox()
        Me.H_TechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.ThermikiterationRadButton = New Telerik.WinControls.UI.RadButton()
        Me.LayoutRadButton = New Telerik.WinControls.UI.RadButton()
        Me.Layout1RadButton = New Telerik.WinControls.UI.RadButton()
        Me.Layout2RadButton = New Telerik.WinControls.UI.RadButton()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(Me.ThermikiterationRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Layout1RadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Layout2RadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ThetaGU_TechnischerWert
        '
        Me.ThetaGU_TechnischerWert.AllowNegativeValues = True
        Me.ThetaGU_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThetaGU_TechnischerWert.AutoSize = True
        Me.ThetaGU_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ThetaGU_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.ThetaGU_TechnischerWert.Bezeichnung = "ϑ<sub>GU</sub>"
        Me.ThetaGU_TechnischerWert.BorderHighlighted = False
        Me.ThetaGU_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.ThetaGU_TechnischerWert.DefaultEinheitenID = Nothing
        Me.ThetaGU_TechnischerWert.EinheitenDropDownEnabled = True
        Me.ThetaGU_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.ThetaGU_TechnischerWert.LabelWidth = 35
        Me.ThetaGU_TechnischerWert.Location = New System.Drawing.Point(3, 5)
        Me.ThetaGU_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Temperatur
        Me.ThetaGU_TechnischerWert.Maximum = Nothing
        Me.ThetaGU_TechnischerWert.Minimum = Nothing
        Me.ThetaGU_TechnischerWert.Name = "ThetaGU_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ThetaGU_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ThetaGU_TechnischerWert, "norrovio_Getriebetemperatur")
        Me.ThetaGU_TechnischerWert.Size = New System.Drawing.Size(241, 21)
        Me.ThetaGU_TechnischerWert.TabIndex = 1
        '
        'ThetaU_TechnischerWert
        '
        Me.ThetaU_TechnischerWert.AllowNegativeValues = True
        Me.ThetaU_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThetaU_TechnischerWert.AutoSize = True
        Me.ThetaU_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ThetaU_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.ThetaU_TechnischerWert.Bezeichnung = "ϑ<sub>U</sub>"
        Me.ThetaU_TechnischerWert.BorderHighlighted = False
        Me.ThetaU_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.ThetaU_TechnischerWert.DefaultEinheitenID = Nothing
        Me.ThetaU_TechnischerWert.EinheitenDropDownEnabled = True
        Me.ThetaU_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.ThetaU_TechnischerWert.LabelWidth = 35
        Me.ThetaU_TechnischerWert.Location = New System.Drawing.Point(3, 37)
        Me.ThetaU_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Temperatur
        Me.ThetaU_TechnischerWert.Maximum = Nothing
        Me.ThetaU_TechnischerWert.Minimum = Nothing
        Me.ThetaU_TechnischerWert.Name = "ThetaU_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ThetaU_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ThetaU_TechnischerWert, "norrovio_Umgebungstemperatur")
        Me.ThetaU_TechnischerWert.Size = New System.Drawing.Size(241, 21)
        Me.ThetaU_TechnischerWert.TabIndex = 2
        '
        'ThetaS_TechnischerWert
        '
        Me.ThetaS_TechnischerWert.AllowNegativeValues = True
        Me.ThetaS_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThetaS_TechnischerWert.AutoSize = True
        Me.ThetaS_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ThetaS_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.ThetaS_TechnischerWert.Bezeichnung = "ϑ<sub>S</sub>"
        Me.ThetaS_TechnischerWert.BezeichnungAnzeigen = True
        Me.ThetaS_TechnischerWert.BorderHighlighted = False
        Me.ThetaS_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.ThetaS_TechnischerWert.Checked = True
        Me.ThetaS_TechnischerWert.DefaultEinheitenID = Nothing
        Me.ThetaS_TechnischerWert.EinheitenID = CType(0, Short)
        Me.ThetaS_TechnischerWert.LabelWidth = 35
        Me.ThetaS_TechnischerWert.Location = New System.Drawing.Point(3, 69)
        Me.ThetaS_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Temperatur
        Me.ThetaS_TechnischerWert.Maximum = Nothing
        Me.ThetaS_TechnischerWert.Minimum = Nothing
        Me.ThetaS_TechnischerWert.Name = "ThetaS_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ThetaS_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ThetaS_TechnischerWert, "norrovio_Starttemperatur")
        Me.ThetaS_TechnischerWert.Size = New System.Drawing.Size(241, 21)
        Me.ThetaS_TechnischerWert.TabIndex = 3
        Me.ThetaS_TechnischerWert.TechnischerWert = Nothing
        '
        'H_TechnischerWert
        '
        Me.H_TechnischerWert.AllowNegativeValues = True
        Me.H_TechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_TechnischerWert.AutoSize = True
        Me.H_TechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.H_TechnischerWert.BackColor = System.Drawing.Color.White
        Me.H_TechnischerWert.Bezeichnung = "h"
        Me.H_TechnischerWert.BorderHighlighted = False
        Me.H_TechnischerWert.BorderHighlightedTooltip = Nothing
        Me.H_TechnischerWert.DefaultEinheitenID = CType(1, Short)
        Me.H_TechnischerWert.EinheitenDropDownEnabled = True
        Me.H_TechnischerWert.EinheitenID = New Integer?(CType(0, Integer))
        Me.H_TechnischerWert.LabelWidth = 35
        Me.H_TechnischerWert.Location = New System.Drawing.Point(3, 101)
        Me.H_TechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.H_TechnischerWert.Maximum = Nothing
        Me.H_TechnischerWert.Minimum = Nothing
        Me.H_TechnischerWert.Name = "H_TechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.H_TechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.H_TechnischerWert, "norrovio_Aufstellhoehe")
        Me.H_TechnischerWert.Size = New System.Drawing.Size(241, 21)
        Me.H_TechnischerWert.TabIndex = 4
        '
        'ThermikiterationRadButton
        '
        Me.ThermikiterationRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ThermikiterationRadButton.Location = New System.Drawing.Point(250, 3)
        Me.ThermikiterationRadButton.Name = "ThermikiterationRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ThermikiterationRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ThermikiterationRadButton, Nothing)
        Me.ThermikiterationRadButton.Size = New System.Drawing.Size(119, 26)
        Me.ThermikiterationRadButton.TabIndex = 29
        Me.ThermikiterationRadButton.Text = "Thermikiteration"
        '
        'LayoutRadButton
        '
        Me.LayoutRadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LayoutRadButton.Location = New System.Drawing.Point(250, 35)
        Me.LayoutRadButton.Name = "LayoutRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.LayoutRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.LayoutRadButton, Nothing)
        Me.LayoutRadButton.Size = New System.Drawing.Size(26, 26)
        Me.LayoutRadButton.TabIndex = 30
        '
        'Layout1RadButton
        '
        Me.Layout1RadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Layout1RadButton.Location = New System.Drawing.Point(250, 67)
        Me.Layout1RadButton.Name = "Layout1RadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Layout1RadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Layout1RadButton, Nothing)
        Me.Layout1RadButton.Size = New System.Drawing.Size(26, 26)
        Me.Layout1RadButton.TabIndex = 31
        '
        'Layout2RadButton
        '
        Me.Layout2RadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Layout2RadButton.Location = New System.Drawing.Point(250, 99)
        Me.Layout2RadButton.Name = "Layout2RadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.Layout2RadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.Layout2RadButton, Nothing)
        Me.Layout2RadButton.Size = New System.Drawing.Size(26, 26)
        Me.Layout2RadButton.TabIndex = 32
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ÜbernehmenButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(154, 137)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ÜbernehmenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ÜbernehmenButton, Nothing)
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(90, 30)
        Me.ÜbernehmenButton.TabIndex = 33
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(279, 137)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenButton, Nothing)
        Me.AbbrechenButton.Size = New System.Drawing.Size(90, 30)
        Me.AbbrechenButton.TabIndex = 34
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.AbbrechenButton, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ÜbernehmenButton, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Layout2RadButton, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Layout1RadButton, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutRadButton, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ThermikiterationRadButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ThetaGU_TechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ThetaU_TechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ThetaS_TechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.H_TechnischerWert, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(372, 176)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Umgebungsbedingungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(372, 176)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(380, 204)
        Me.Name = "Umgebungsbedingungen"
        Me.Text = "Umgebungsbedingungen"
        CType(Me.ThermikiterationRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Layout1RadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Layout2RadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ScreenTipExtender As ScreenTipExtender
    Friend WithEvents TableLayoutPanel1 As DoubleBufferedTableLayoutPanel
    Friend WithEvents ThetaGU_TechnischerWert As TechnischerWert
    Friend WithEvents ThetaU_TechnischerWert As TechnischerWert
    Friend WithEvents ThetaS_TechnischerWert As TechnischerWertMitCheckBox
    Friend WithEvents H_TechnischerWert As TechnischerWert
    Friend WithEvents Layout2RadButton As RadButton
    Friend WithEvents Layout1RadButton As RadButton
    Friend WithEvents LayoutRadButton As RadButton
    Friend WithEvents ThermikiterationRadButton As RadButton
    Friend WithEvents ÜbernehmenButton As RadButton
    Friend WithEvents AbbrechenButton As RadButton
End Class
End Namespace
