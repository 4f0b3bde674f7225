Namespace UI.Rad
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RadAuswahl
    Inherits NORROVIO.UI.Common.NorrovioControl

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
        Me.RadDurchmesserUpDownComboBox = New NORROVIO.UI.Controls.UpDownComboBox()
        Me.VerwendenCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.VerwendenCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RadDurchmesserUpDownComboBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.VerwendenCheckBox, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(147, 51)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'RadDurchmesserUpDownComboBox
        '
        Me.RadDurchmesserUpDownComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadDurchmesserUpDownComboBox.AutoSize = True
        Me.RadDurchmesserUpDownComboBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RadDurchmesserUpDownComboBox.BackColor = System.Drawing.Color.Transparent
        Me.RadDurchmesserUpDownComboBox.DisplayMember = "Durchmesser"
        Me.RadDurchmesserUpDownComboBox.FormatString = ""
        Me.RadDurchmesserUpDownComboBox.LabelWidth = 105
        Me.RadDurchmesserUpDownComboBox.Location = New System.Drawing.Point(3, 27)
        Me.RadDurchmesserUpDownComboBox.Name = "RadDurchmesserUpDownComboBox"
        Me.RadDurchmesserUpDownComboBox.NichtVerfügbarText = Nothing
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.RadDurchmesserUpDownComboBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipImage(Me.RadDurchmesserUpDownComboBox, My.Resources.Res_Toolbar._15_Aussendurchmesser_Rad)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.RadDurchmesserUpDownComboBox, "norrovio_lblFan_DurchmesserAntriebsraeder")
        Me.RadDurchmesserUpDownComboBox.ShowUpDownButtons = False
        Me.RadDurchmesserUpDownComboBox.Size = New System.Drawing.Size(141, 21)
        Me.RadDurchmesserUpDownComboBox.TabIndex = 96
        Me.RadDurchmesserUpDownComboBox.Text = "NGV-Rad"
        Me.RadDurchmesserUpDownComboBox.ToolTipSprachcodeNächstesElement = ""
        Me.RadDurchmesserUpDownComboBox.ToolTipSprachcodeVorherigesElement = ""
        Me.RadDurchmesserUpDownComboBox.ValueMember = "Durchmesser"
        '
        'VerwendenCheckBox
        '
        Me.VerwendenCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.VerwendenCheckBox.Location = New System.Drawing.Point(3, 3)
        Me.VerwendenCheckBox.Name = "VerwendenCheckBox"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.VerwendenCheckBox, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.VerwendenCheckBox, Nothing)
        Me.VerwendenCheckBox.Size = New System.Drawing.Size(77, 18)
        Me.VerwendenCheckBox.TabIndex = 95
        Me.VerwendenCheckBox.Text = "Verwenden"
        '
        'RadAuswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "RadAuswahl"
        Me.Size = New System.Drawing.Size(147, 51)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.VerwendenCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Protected WithEvents VerwendenCheckBox As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadDurchmesserUpDownComboBox As UI.Controls.UpDownComboBox
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
End Class
End Namespace
