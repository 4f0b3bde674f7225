Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegelstreckentexteBearbeiten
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
        Me.NorrovioTheme = New NORROVIO.UI.Common.NorrovioTheme()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TitelTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.KommentarLabel = New Telerik.WinControls.UI.RadLabel()
        Me.FlowLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
        Me.FettRadButton = New Telerik.WinControls.UI.RadButton()
        Me.KursivRadButton = New Telerik.WinControls.UI.RadButton()
        Me.UnterstrichenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.FlowLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.UebernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.KommentarRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitelTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KommentarLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.FettRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KursivRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnterstrichenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TitelLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TitelTextBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.KommentarLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.KommentarRichTextBox, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(472, 352)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TitelLabel
        '
        Me.TitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TitelLabel.Location = New System.Drawing.Point(3, 3)
        Me.TitelLabel.Name = "TitelLabel"
        Me.TitelLabel.Size = New System.Drawing.Size(42, 25)
        Me.TitelLabel.TabIndex = 0
        Me.TitelLabel.Text = "Titel"
        Me.TitelLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'TitelTextBox
        '
        Me.TitelTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitelTextBox.Location = New System.Drawing.Point(3, 34)
        Me.TitelTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.TitelTextBox.Name = "TitelTextBox"
        Me.TitelTextBox.Size = New System.Drawing.Size(466, 20)
        Me.TitelTextBox.TabIndex = 1
        Me.TitelTextBox.ThemeName = "ControlDefaultNORROVIO"
        '
        'KommentarLabel
        '
        Me.KommentarLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KommentarLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.KommentarLabel.Location = New System.Drawing.Point(3, 67)
        Me.KommentarLabel.Name = "KommentarLabel"
        Me.KommentarLabel.Size = New System.Drawing.Size(100, 25)
        Me.KommentarLabel.TabIndex = 2
        Me.KommentarLabel.Text = "Kommentar"
        Me.KommentarLabel.ThemeName = "ControlDefaultNORROVIO"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.FettRadButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.KursivRadButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.UnterstrichenRadButton)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 95)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(472, 30)
        Me.FlowLayoutPanel1.TabIndex = 3
        '
        'FettRadButton
        '
        Me.FettRadButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Text
        Me.FettRadButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FettRadButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.FettRadButton.Location = New System.Drawing.Point(3, 3)
        Me.FettRadButton.Name = "FettRadButton"
        Me.FettRadButton.Size = New System.Drawing.Size(24, 24)
        Me.FettRadButton.TabIndex = 0
        Me.FettRadButton.Text = "B"
        Me.FettRadButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'KursivRadButton
        '
        Me.KursivRadButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Text
        Me.KursivRadButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KursivRadButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.KursivRadButton.Location = New System.Drawing.Point(33, 3)
        Me.KursivRadButton.Name = "KursivRadButton"
        Me.KursivRadButton.Size = New System.Drawing.Size(24, 24)
        Me.KursivRadButton.TabIndex = 1
        Me.KursivRadButton.Text = "I"
        Me.KursivRadButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'UnterstrichenRadButton
        '
        Me.UnterstrichenRadButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Text
        Me.UnterstrichenRadButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Underline)
        Me.UnterstrichenRadButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.UnterstrichenRadButton.Location = New System.Drawing.Point(63, 3)
        Me.UnterstrichenRadButton.Name = "UnterstrichenRadButton"
        Me.UnterstrichenRadButton.Size = New System.Drawing.Size(24, 24)
        Me.UnterstrichenRadButton.TabIndex = 2
        Me.UnterstrichenRadButton.Text = "U"
        Me.UnterstrichenRadButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel2.Controls.Add(Me.AbbrechenButton)
        Me.FlowLayoutPanel2.Controls.Add(Me.UebernehmenButton)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 313)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(472, 39)
        Me.FlowLayoutPanel2.TabIndex = 5
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(340, 3)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(129, 33)
        Me.AbbrechenButton.TabIndex = 1
        Me.AbbrechenButton.Text = "Abbrechen"
        Me.AbbrechenButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'UebernehmenButton
        '
        Me.UebernehmenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UebernehmenButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UebernehmenButton.Location = New System.Drawing.Point(205, 3)
        Me.UebernehmenButton.Name = "UebernehmenButton"
        Me.UebernehmenButton.Size = New System.Drawing.Size(129, 33)
        Me.UebernehmenButton.TabIndex = 0
        Me.UebernehmenButton.Text = "Übernehmen"
        Me.UebernehmenButton.ThemeName = "ControlDefaultNORROVIO"
        '
        'KommentarRichTextBox
        '
        Me.KommentarRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KommentarRichTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KommentarRichTextBox.Location = New System.Drawing.Point(3, 128)
        Me.KommentarRichTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.KommentarRichTextBox.Name = "KommentarRichTextBox"
        Me.KommentarRichTextBox.Size = New System.Drawing.Size(466, 175)
        Me.KommentarRichTextBox.TabIndex = 4
        Me.KommentarRichTextBox.Text = ""
        '
        'RegelstreckentexteBearbeiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.AbbrechenButton
        Me.ClientSize = New System.Drawing.Size(492, 372)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 300)
        Me.Name = "RegelstreckentexteBearbeiten"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Titel und Kommentar bearbeiten"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.TitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitelTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KommentarLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.FettRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KursivRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnterstrichenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NorrovioTheme As Common.NorrovioTheme
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents KommentarLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TitelTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents FlowLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedFlowLayoutPanel
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents UebernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents FettRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents KursivRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents KommentarRichTextBox As RichTextBox
    Friend WithEvents UnterstrichenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
