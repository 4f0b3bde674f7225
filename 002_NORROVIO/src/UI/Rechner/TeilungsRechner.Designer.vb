Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TeilungsRechner
    Inherits NORROVIO.UI.Common.NorrovioForm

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
        Me.components = New System.ComponentModel.Container()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.ZaehnezahlRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ZaehnezahlRadSpinEditor = New Telerik.WinControls.UI.RadSpinEditor()
        Me.ZahnabstandTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.DurchmesserTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        CType(Me.ZaehnezahlRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZaehnezahlRadSpinEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ZaehnezahlRadLabel
        '
        Me.ZaehnezahlRadLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ZaehnezahlRadLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZaehnezahlRadLabel.Location = New System.Drawing.Point(3, 12)
        Me.ZaehnezahlRadLabel.MinimumSize = New System.Drawing.Size(25, 0)
        Me.ZaehnezahlRadLabel.Name = "ZaehnezahlRadLabel"
        Me.ZaehnezahlRadLabel.RootElement.MinSize = New System.Drawing.Size(25, 0)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZaehnezahlRadLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZaehnezahlRadLabel, Nothing)
        Me.ZaehnezahlRadLabel.Size = New System.Drawing.Size(25, 18)
        Me.ZaehnezahlRadLabel.TabIndex = 7
        Me.ZaehnezahlRadLabel.Text = "z"
        Me.ZaehnezahlRadLabel.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'ZaehnezahlRadSpinEditor
        '
        Me.ZaehnezahlRadSpinEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ZaehnezahlRadSpinEditor.Location = New System.Drawing.Point(142, 11)
        Me.ZaehnezahlRadSpinEditor.Name = "ZaehnezahlRadSpinEditor"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZaehnezahlRadSpinEditor, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZaehnezahlRadSpinEditor, Nothing)
        Me.ZaehnezahlRadSpinEditor.Size = New System.Drawing.Size(102, 20)
        Me.ZaehnezahlRadSpinEditor.TabIndex = 8
        Me.ZaehnezahlRadSpinEditor.TabStop = False
        Me.ZaehnezahlRadSpinEditor.TextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ZahnabstandTechnischerWert
        '
        Me.ZahnabstandTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ZahnabstandTechnischerWert.AutoSize = True
        Me.ZahnabstandTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ZahnabstandTechnischerWert.BackColor = System.Drawing.Color.White
        Me.ZahnabstandTechnischerWert.Bezeichnung = "t"
        Me.ZahnabstandTechnischerWert.BorderHighlighted = False
        Me.ZahnabstandTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.ZahnabstandTechnischerWert.DefaultEinheitenID = CType(3, Short?)
        Me.ZahnabstandTechnischerWert.EinheitenDropDownEnabled = True
        Me.ZahnabstandTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.ZahnabstandTechnischerWert.EnableLayoutWhitespace = False
        Me.ZahnabstandTechnischerWert.LabelWidth = 25
        Me.ZahnabstandTechnischerWert.Location = New System.Drawing.Point(3, 52)
        Me.ZahnabstandTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.ZahnabstandTechnischerWert.Maximum = Nothing
        Me.ZahnabstandTechnischerWert.Minimum = Nothing
        Me.ZahnabstandTechnischerWert.Name = "ZahnabstandTechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZahnabstandTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZahnabstandTechnischerWert, Nothing)
        Me.ZahnabstandTechnischerWert.Size = New System.Drawing.Size(241, 21)
        Me.ZahnabstandTechnischerWert.TabIndex = 2
        '
        'DurchmesserTechnischerWert
        '
        Me.DurchmesserTechnischerWert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DurchmesserTechnischerWert.AutoSize = True
        Me.DurchmesserTechnischerWert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DurchmesserTechnischerWert.BackColor = System.Drawing.Color.White
        Me.DurchmesserTechnischerWert.Bezeichnung = "d"
        Me.DurchmesserTechnischerWert.BorderHighlighted = False
        Me.DurchmesserTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.DurchmesserTechnischerWert.DefaultEinheitenID = Nothing
        Me.DurchmesserTechnischerWert.EinheitenDropDownEnabled = True
        Me.DurchmesserTechnischerWert.EinheitenID = CType(0, Integer?)
        Me.DurchmesserTechnischerWert.EnableLayoutWhitespace = False
        Me.DurchmesserTechnischerWert.LabelWidth = 25
        Me.DurchmesserTechnischerWert.Location = New System.Drawing.Point(3, 94)
        Me.DurchmesserTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.DurchmesserTechnischerWert.Maximum = Nothing
        Me.DurchmesserTechnischerWert.Minimum = Nothing
        Me.DurchmesserTechnischerWert.Name = "DurchmesserTechnischerWert"
        Me.DurchmesserTechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.DurchmesserTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.DurchmesserTechnischerWert, Nothing)
        Me.DurchmesserTechnischerWert.Size = New System.Drawing.Size(241, 21)
        Me.DurchmesserTechnischerWert.TabIndex = 5
        '
        'UebernehmenRadButton
        '
        Me.UebernehmenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UebernehmenRadButton.Location = New System.Drawing.Point(6, 6)
        Me.UebernehmenRadButton.Name = "UebernehmenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenRadButton, Nothing)
        Me.UebernehmenRadButton.Size = New System.Drawing.Size(110, 32)
        Me.UebernehmenRadButton.TabIndex = 3
        Me.UebernehmenRadButton.Text = "Uebernehmen"
        '
        'AbbrechenRadButton
        '
        Me.AbbrechenRadButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenRadButton.Location = New System.Drawing.Point(130, 6)
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenRadButton, Nothing)
        Me.AbbrechenRadButton.Size = New System.Drawing.Size(110, 32)
        Me.AbbrechenRadButton.TabIndex = 4
        Me.AbbrechenRadButton.Text = "Abbrechen"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DurchmesserTechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ZahnabstandTechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(247, 171)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ZaehnezahlRadLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ZaehnezahlRadSpinEditor, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(247, 42)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.AbbrechenRadButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.UebernehmenRadButton, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 126)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(247, 45)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'TeilungsRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(247, 171)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TeilungsRechner"
        Me.Text = "TeilungsRechner"
        CType(Me.ZaehnezahlRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZaehnezahlRadSpinEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ZaehnezahlRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ZaehnezahlRadSpinEditor As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents ZahnabstandTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents DurchmesserTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
