Namespace UI.Einstellungen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sprache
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.TürkischRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.PictureBox1 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.ChinesischRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.NorrovioPictureBox5 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.SpanischRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.PictureBox2 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.FranzösischRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.NorrovioPictureBox1 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.ItalienischRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.NorrovioPictureBox4 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.EnglischRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.NorrovioPictureBox2 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.NorrovioPictureBox3 = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.DeutschRadioButton = New Telerik.WinControls.UI.RadRadioButton()
        Me.TableLayoutPanel3 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenButton = New Telerik.WinControls.UI.RadButton()
        Me.ÜbernehmenButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.TürkischRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChinesischRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorrovioPictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpanischRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FranzösischRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorrovioPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItalienischRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorrovioPictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnglischRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorrovioPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorrovioPictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeutschRadioButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(245, 322)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TürkischRadioButton, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ChinesischRadioButton, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.NorrovioPictureBox5, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.SpanischRadioButton, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.FranzösischRadioButton, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.NorrovioPictureBox1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ItalienischRadioButton, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.NorrovioPictureBox4, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.EnglischRadioButton, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.NorrovioPictureBox2, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.NorrovioPictureBox3, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.DeutschRadioButton, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(239, 274)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'TürkischRadioButton
        '
        Me.TürkischRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TürkischRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TürkischRadioButton.Location = New System.Drawing.Point(74, 243)
        Me.TürkischRadioButton.Name = "TürkischRadioButton"
        Me.TürkischRadioButton.Size = New System.Drawing.Size(69, 21)
        Me.TürkischRadioButton.TabIndex = 6
        Me.TürkischRadioButton.TabStop = False
        Me.TürkischRadioButton.Text = "Türkisch"
        '
        'PictureBox1
        '
        Me.PictureBox1.DefaultImage = Nothing
        Me.PictureBox1.DefaultSvgImageXml = ""
        Me.PictureBox1.DefaultText = Nothing
        Me.PictureBox1.Image = My.Resources.Res_Ribbon.Laenderflaggen_DE
        Me.PictureBox1.Location = New System.Drawing.Point(19, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 24)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ChinesischRadioButton
        '
        Me.ChinesischRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ChinesischRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChinesischRadioButton.Location = New System.Drawing.Point(74, 204)
        Me.ChinesischRadioButton.Name = "ChinesischRadioButton"
        Me.ChinesischRadioButton.Size = New System.Drawing.Size(83, 21)
        Me.ChinesischRadioButton.TabIndex = 5
        Me.ChinesischRadioButton.TabStop = False
        Me.ChinesischRadioButton.Text = "Chinesisch"
        '
        'NorrovioPictureBox5
        '
        Me.NorrovioPictureBox5.DefaultImage = Nothing
        Me.NorrovioPictureBox5.DefaultSvgImageXml = ""
        Me.NorrovioPictureBox5.DefaultText = Nothing
        Me.NorrovioPictureBox5.Image = My.Resources.Res_Ribbon.Laenderflaggen_TR
        Me.NorrovioPictureBox5.Location = New System.Drawing.Point(19, 242)
        Me.NorrovioPictureBox5.Name = "NorrovioPictureBox5"
        Me.NorrovioPictureBox5.Size = New System.Drawing.Size(32, 24)
        Me.NorrovioPictureBox5.TabIndex = 27
        Me.NorrovioPictureBox5.TabStop = False
        '
        'SpanischRadioButton
        '
        Me.SpanischRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SpanischRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpanischRadioButton.Location = New System.Drawing.Point(74, 165)
        Me.SpanischRadioButton.Name = "SpanischRadioButton"
        Me.SpanischRadioButton.Size = New System.Drawing.Size(73, 21)
        Me.SpanischRadioButton.TabIndex = 4
        Me.SpanischRadioButton.TabStop = False
        Me.SpanischRadioButton.Text = "Spanisch"
        '
        'PictureBox2
        '
        Me.PictureBox2.DefaultImage = Nothing
        Me.PictureBox2.DefaultSvgImageXml = ""
        Me.PictureBox2.DefaultText = Nothing
        Me.PictureBox2.Image = My.Resources.Res_Ribbon.Laenderflaggen_EN
        Me.PictureBox2.Location = New System.Drawing.Point(19, 46)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 24)
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        '
        'FranzösischRadioButton
        '
        Me.FranzösischRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FranzösischRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FranzösischRadioButton.Location = New System.Drawing.Point(74, 126)
        Me.FranzösischRadioButton.Name = "FranzösischRadioButton"
        Me.FranzösischRadioButton.Size = New System.Drawing.Size(89, 21)
        Me.FranzösischRadioButton.TabIndex = 3
        Me.FranzösischRadioButton.TabStop = False
        Me.FranzösischRadioButton.Text = "Französisch"
        '
        'NorrovioPictureBox1
        '
        Me.NorrovioPictureBox1.DefaultImage = Nothing
        Me.NorrovioPictureBox1.DefaultSvgImageXml = ""
        Me.NorrovioPictureBox1.DefaultText = Nothing
        Me.NorrovioPictureBox1.Image = My.Resources.Res_Ribbon.Laenderflaggen_IT
        Me.NorrovioPictureBox1.Location = New System.Drawing.Point(19, 85)
        Me.NorrovioPictureBox1.Name = "NorrovioPictureBox1"
        Me.NorrovioPictureBox1.Size = New System.Drawing.Size(32, 24)
        Me.NorrovioPictureBox1.TabIndex = 19
        Me.NorrovioPictureBox1.TabStop = False
        '
        'ItalienischRadioButton
        '
        Me.ItalienischRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ItalienischRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItalienischRadioButton.Location = New System.Drawing.Point(74, 87)
        Me.ItalienischRadioButton.Name = "ItalienischRadioButton"
        Me.ItalienischRadioButton.Size = New System.Drawing.Size(79, 21)
        Me.ItalienischRadioButton.TabIndex = 2
        Me.ItalienischRadioButton.TabStop = False
        Me.ItalienischRadioButton.Text = "Italienisch"
        '
        'NorrovioPictureBox4
        '
        Me.NorrovioPictureBox4.DefaultImage = Nothing
        Me.NorrovioPictureBox4.DefaultSvgImageXml = ""
        Me.NorrovioPictureBox4.DefaultText = Nothing
        Me.NorrovioPictureBox4.Image = My.Resources.Res_Ribbon.Laenderflaggen_ZH
        Me.NorrovioPictureBox4.Location = New System.Drawing.Point(19, 202)
        Me.NorrovioPictureBox4.Name = "NorrovioPictureBox4"
        Me.NorrovioPictureBox4.Size = New System.Drawing.Size(32, 24)
        Me.NorrovioPictureBox4.TabIndex = 25
        Me.NorrovioPictureBox4.TabStop = False
        '
        'EnglischRadioButton
        '
        Me.EnglischRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.EnglischRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglischRadioButton.Location = New System.Drawing.Point(74, 48)
        Me.EnglischRadioButton.Name = "EnglischRadioButton"
        Me.EnglischRadioButton.Size = New System.Drawing.Size(69, 21)
        Me.EnglischRadioButton.TabIndex = 1
        Me.EnglischRadioButton.TabStop = False
        Me.EnglischRadioButton.Text = "Englisch"
        '
        'NorrovioPictureBox2
        '
        Me.NorrovioPictureBox2.DefaultImage = Nothing
        Me.NorrovioPictureBox2.DefaultSvgImageXml = ""
        Me.NorrovioPictureBox2.DefaultText = Nothing
        Me.NorrovioPictureBox2.Image = My.Resources.Res_Ribbon.Laenderflaggen_FR
        Me.NorrovioPictureBox2.Location = New System.Drawing.Point(19, 124)
        Me.NorrovioPictureBox2.Name = "NorrovioPictureBox2"
        Me.NorrovioPictureBox2.Size = New System.Drawing.Size(32, 24)
        Me.NorrovioPictureBox2.TabIndex = 21
        Me.NorrovioPictureBox2.TabStop = False
        '
        'NorrovioPictureBox3
        '
        Me.NorrovioPictureBox3.DefaultImage = Nothing
        Me.NorrovioPictureBox3.DefaultSvgImageXml = ""
        Me.NorrovioPictureBox3.DefaultText = Nothing
        Me.NorrovioPictureBox3.Image = My.Resources.Res_Ribbon.Laenderflaggen_ES
        Me.NorrovioPictureBox3.Location = New System.Drawing.Point(19, 163)
        Me.NorrovioPictureBox3.Name = "NorrovioPictureBox3"
        Me.NorrovioPictureBox3.Size = New System.Drawing.Size(32, 24)
        Me.NorrovioPictureBox3.TabIndex = 23
        Me.NorrovioPictureBox3.TabStop = False
        '
        'DeutschRadioButton
        '
        Me.DeutschRadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DeutschRadioButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DeutschRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeutschRadioButton.Location = New System.Drawing.Point(74, 9)
        Me.DeutschRadioButton.Name = "DeutschRadioButton"
        Me.DeutschRadioButton.Size = New System.Drawing.Size(69, 21)
        Me.DeutschRadioButton.TabIndex = 1
        Me.DeutschRadioButton.Text = "Deutsch"
        Me.DeutschRadioButton.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.AbbrechenButton, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ÜbernehmenButton, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 283)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(239, 36)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AbbrechenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenButton.Location = New System.Drawing.Point(128, 3)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(102, 30)
        Me.AbbrechenButton.TabIndex = 10
        Me.AbbrechenButton.Text = "Abbrechen"
        '
        'ÜbernehmenButton
        '
        Me.ÜbernehmenButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ÜbernehmenButton.Location = New System.Drawing.Point(8, 3)
        Me.ÜbernehmenButton.Name = "ÜbernehmenButton"
        Me.ÜbernehmenButton.Size = New System.Drawing.Size(102, 30)
        Me.ÜbernehmenButton.TabIndex = 9
        Me.ÜbernehmenButton.Text = "Übernehmen"
        '
        'Sprache
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(245, 322)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Sprache"
        Me.Text = "Sprache"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.TürkischRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChinesischRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorrovioPictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpanischRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FranzösischRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorrovioPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItalienischRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorrovioPictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnglischRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorrovioPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorrovioPictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeutschRadioButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.AbbrechenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜbernehmenButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ÜbernehmenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents AbbrechenButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents PictureBox1 As Common.NorrovioPictureBox
    Friend WithEvents PictureBox2 As Common.NorrovioPictureBox
    Friend WithEvents NorrovioPictureBox1 As Common.NorrovioPictureBox
    Friend WithEvents NorrovioPictureBox2 As Common.NorrovioPictureBox
    Friend WithEvents NorrovioPictureBox3 As Common.NorrovioPictureBox
    Friend WithEvents NorrovioPictureBox4 As Common.NorrovioPictureBox
    Friend WithEvents NorrovioPictureBox5 As Common.NorrovioPictureBox
    Friend WithEvents DeutschRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents EnglischRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ItalienischRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents FranzösischRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents SpanischRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ChinesischRadioButton As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents TürkischRadioButton As Telerik.WinControls.UI.RadRadioButton
End Class
End Namespace
