Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErgebnisItem
    Inherits Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ProgressBar = New NORROVIO.UI.Controls.DynamicProgressBar()
        Me.ComparisonResultPictureBox = New NORROVIO.UI.Common.NorrovioPictureBox()
        Me.ComparisonResultToolTip = New Telerik.WinControls.RadToolTip(Me.components)
        Me.ComparisonResultLadekringel = New NORROVIO.UI.Controls.NORROVIOLadekringel()
        Me.TableLayoutPanel.SuspendLayout()
        CType(Me.ComparisonResultPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.AutoSize = True
        Me.TableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel.ColumnCount = 2
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel.Controls.Add(Me.ProgressBar, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.ComparisonResultPictureBox, 1, 0)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 1
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.Size = New System.Drawing.Size(184, 21)
        Me.TableLayoutPanel.TabIndex = 0
        '
        'ProgressBar
        '
        Me.ProgressBar.Auslastung = 0.0R
        Me.ProgressBar.AutoSize = True
        Me.ProgressBar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ProgressBar.BackColor = System.Drawing.Color.White
        Me.ProgressBar.DefaultEinheitenID = Nothing
        Me.ProgressBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar.Einheit = "Dummy"
        Me.ProgressBar.IstLambda = False
        Me.ProgressBar.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar.Margin = New System.Windows.Forms.Padding(0)
        Me.ProgressBar.MassID = NORROVIO.DriveControl.Einheiten.Maß.Undefiniert
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(168, 21)
        Me.ProgressBar.TabIndex = 0
        Me.ProgressBar.Text = "Dummy"
        '
        'ComparisonResultPictureBox
        '
        Me.ComparisonResultPictureBox.DefaultImage = Nothing
        Me.ComparisonResultPictureBox.DefaultSvgImageXml = ""
        Me.ComparisonResultPictureBox.DefaultText = Nothing
        Me.ComparisonResultPictureBox.Location = New System.Drawing.Point(168, 2)
        Me.ComparisonResultPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.ComparisonResultPictureBox.Name = "ComparisonResultPictureBox"
        Me.ComparisonResultPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.ComparisonResultPictureBox.TabIndex = 1
        '
        'ComparisonResultToolTip
        '
        Me.ComparisonResultToolTip.AutoPopDelay = 10000
        Me.ComparisonResultToolTip.InitialDelay = 500
        Me.ComparisonResultToolTip.ReshowDelay = 100
        '
        'ComparisonResultLadekringel
        '
        Me.ComparisonResultLadekringel.AssociatedControl = Me.ComparisonResultPictureBox
        Me.ComparisonResultLadekringel.BackColor = System.Drawing.Color.Transparent
        Me.ComparisonResultLadekringel.Location = New System.Drawing.Point(0, 0)
        Me.ComparisonResultLadekringel.Name = "NORROVIOLadekringel"
        Me.ComparisonResultLadekringel.Size = New System.Drawing.Size(22, 19)
        Me.ComparisonResultLadekringel.TabIndex = 0
        '
        'ErgebnisItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ErgebnisItem"
        Me.Size = New System.Drawing.Size(184, 21)
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        CType(Me.ComparisonResultPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ProgressBar As DynamicProgressBar
    Friend WithEvents ComparisonResultPictureBox As Common.NorrovioPictureBox
    Friend WithEvents ComparisonResultToolTip As Telerik.WinControls.RadToolTip
    Friend WithEvents ComparisonResultLadekringel As NORROVIOLadekringel

End Class
End Namespace
