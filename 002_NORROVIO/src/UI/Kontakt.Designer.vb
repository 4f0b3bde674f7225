Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kontakt
    Inherits Common.NorrovioForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.SchließenButton = New Telerik.WinControls.UI.RadButton()
        Me.FaxLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TelefonLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Label5 = New Telerik.WinControls.UI.RadLabel()
        Me.Label4 = New Telerik.WinControls.UI.RadLabel()
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.Label2 = New Telerik.WinControls.UI.RadLabel()
        Me.UntertitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NORROVIOLogoPictureBox = New Common.NorrovioPictureBox()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.EMailLabel = New Telerik.WinControls.UI.RadLabel()
        Me.EmailTitelLabel = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SchließenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaxLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TelefonLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UntertitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.EMailLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailTitelLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SchließenButton, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.FaxLabel, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.TelefonLabel, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.UntertitelLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TitelLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NORROVIOLogoPictureBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 12)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 15
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(589, 333)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'SchließenButton
        '
        Me.SchließenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchließenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SchließenButton.Location = New System.Drawing.Point(472, 295)
        Me.SchließenButton.Margin = New System.Windows.Forms.Padding(3, 3, 10, 10)
        Me.SchließenButton.Name = "SchließenButton"
        Me.SchließenButton.Size = New System.Drawing.Size(107, 28)
        Me.SchließenButton.TabIndex = 103
        Me.SchließenButton.Text = "Schließen"
        '
        'FaxLabel
        '
        Me.FaxLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FaxLabel.ForeColor = System.Drawing.Color.Black
        Me.FaxLabel.Location = New System.Drawing.Point(10, 237)
        Me.FaxLabel.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.FaxLabel.Name = "FaxLabel"
        Me.FaxLabel.Size = New System.Drawing.Size(149, 21)
        Me.FaxLabel.TabIndex = 101
        Me.FaxLabel.Text = "Fax +49 1234 567-2999"
        '
        'TelefonLabel
        '
        Me.TelefonLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TelefonLabel.ForeColor = System.Drawing.Color.Black
        Me.TelefonLabel.Location = New System.Drawing.Point(10, 216)
        Me.TelefonLabel.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.TelefonLabel.Name = "TelefonLabel"
        Me.TelefonLabel.Size = New System.Drawing.Size(128, 21)
        Me.TelefonLabel.TabIndex = 100
        Me.TelefonLabel.Text = "Tel. +49 1234 567-0"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(10, 180)
        Me.Label5.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 21)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Deutschland"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(10, 159)
        Me.Label4.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 21)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "12345 Musterstadt"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(10, 138)
        Me.Label3.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 21)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Musterstr. 1"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(10, 117)
        Me.Label2.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 21)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "Fensania GmbH"
        '
        'UntertitelLabel
        '
        Me.UntertitelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UntertitelLabel.ForeColor = System.Drawing.Color.Black
        Me.UntertitelLabel.Location = New System.Drawing.Point(10, 83)
        Me.UntertitelLabel.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.UntertitelLabel.Name = "UntertitelLabel"
        Me.UntertitelLabel.Size = New System.Drawing.Size(159, 19)
        Me.UntertitelLabel.TabIndex = 95
        Me.UntertitelLabel.Text = "Bitte wenden Sie sich an:"
        '
        'TitelLabel
        '
        Me.TitelLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TitelLabel.Location = New System.Drawing.Point(10, 63)
        Me.TitelLabel.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.TitelLabel.Name = "TitelLabel"
        Me.TitelLabel.Size = New System.Drawing.Size(289, 20)
        Me.TitelLabel.TabIndex = 94
        Me.TitelLabel.Text = "Anregungen, Fragen oder Probleme?"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(3, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(583, 1)
        Me.Panel1.TabIndex = 93
        '
        'NORROVIOLogoPictureBox
        '
        Me.NORROVIOLogoPictureBox.Image = Global.NORROVIO.My.Resources.Resources.NORROVIO_Icon_Schriftzug
        Me.NORROVIOLogoPictureBox.Location = New System.Drawing.Point(44, 8)
        Me.NORROVIOLogoPictureBox.Margin = New System.Windows.Forms.Padding(8)
        Me.NORROVIOLogoPictureBox.Name = "NORROVIOLogoPictureBox"
        Me.NORROVIOLogoPictureBox.Size = New System.Drawing.Size(500, 40)
        Me.NORROVIOLogoPictureBox.TabIndex = 88
        Me.NORROVIOLogoPictureBox.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.EMailLabel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.EmailTitelLabel, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(7, 258)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(582, 19)
        Me.TableLayoutPanel2.TabIndex = 102
        '
        'EMailLabel
        '
        Me.EMailLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.EMailLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMailLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.EMailLabel.Location = New System.Drawing.Point(60, 3)
        Me.EMailLabel.Name = "EMailLabel"
        Me.EMailLabel.Size = New System.Drawing.Size(128, 13)
        Me.EMailLabel.TabIndex = 87
        Me.EMailLabel.TabStop = True
        Me.EMailLabel.Text = "sales@vendor.example"
        Me.EMailLabel.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        '
        'EmailTitelLabel
        '
        Me.EmailTitelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.EmailTitelLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailTitelLabel.ForeColor = System.Drawing.Color.Black
        Me.EmailTitelLabel.Location = New System.Drawing.Point(3, 3)
        Me.EmailTitelLabel.Name = "EmailTitelLabel"
        Me.EmailTitelLabel.Size = New System.Drawing.Size(51, 13)
        Me.EmailTitelLabel.TabIndex = 86
        Me.EmailTitelLabel.Text = "E-Mail:"
        Me.EmailTitelLabel.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        '
        'Kontakt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 333)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Kontakt"
        Me.Text = "KontaktJG"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.SchließenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaxLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TelefonLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UntertitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NORROVIOLogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.EMailLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailTitelLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents NORROVIOLogoPictureBox As Common.NorrovioPictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents UntertitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label5 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TelefonLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents FaxLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents EmailTitelLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents EMailLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SchließenButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
