Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DynamicProgressBar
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.EinheitLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ProgressBar = New Telerik.WinControls.UI.RadProgressBar()
        Me.BezeichnungLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.EinheitLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.BezeichnungLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.EinheitLabel, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(162, 21)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'EinheitLabel
        '
        Me.EinheitLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.EinheitLabel.Location = New System.Drawing.Point(122, 1)
        Me.EinheitLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.EinheitLabel.MinimumSize = New System.Drawing.Size(40, 0)
        Me.EinheitLabel.Name = "EinheitLabel"
        Me.EinheitLabel.RootElement.MinSize = New System.Drawing.Size(40, 0)
        Me.EinheitLabel.Size = New System.Drawing.Size(40, 18)
        Me.EinheitLabel.TabIndex = 2
        Me.EinheitLabel.Text = "U/min"
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(60, 0)
        Me.ProgressBar.Margin = New System.Windows.Forms.Padding(0)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(62, 20)
        Me.ProgressBar.TabIndex = 1
        Me.ProgressBar.Text = "0"
        Me.ProgressBar.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        '
        'BezeichnungLabel
        '
        Me.BezeichnungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BezeichnungLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BezeichnungLabel.BackColor = System.Drawing.Color.White
        Me.BezeichnungLabel.Location = New System.Drawing.Point(0, 0)
        Me.BezeichnungLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.BezeichnungLabel.MinimumSize = New System.Drawing.Size(60, 0)
        Me.BezeichnungLabel.Name = "BezeichnungLabel"
        Me.BezeichnungLabel.Size = New System.Drawing.Size(60, 21)
        Me.BezeichnungLabel.TabIndex = 0
        Me.BezeichnungLabel.TabStop = False
        Me.BezeichnungLabel.Text = "T<sub>A,max</sub>"
        Me.BezeichnungLabel.ToolTipText = ""
        '
        'DynamicProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DynamicProgressBar"
        Me.Size = New System.Drawing.Size(162, 21)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.EinheitLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents EinheitLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ProgressBar As Telerik.WinControls.UI.RadProgressBar
    Friend WithEvents BezeichnungLabel As FormattableLabel

End Class
End Namespace
