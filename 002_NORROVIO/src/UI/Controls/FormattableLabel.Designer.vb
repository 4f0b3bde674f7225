Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormattableLabel
    Inherits NORROVIO.UI.Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.MainTextLabel = New Telerik.WinControls.UI.RadLabel()
        Me.SupSubTextLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ToolTip = New Telerik.WinControls.RadToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.MainTextLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SupSubTextLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.MainTextLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SupSubTextLabel, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(86, 21)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'MainTextLabel
        '
        Me.MainTextLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.MainTextLabel.BackColor = System.Drawing.Color.Transparent
        Me.MainTextLabel.Location = New System.Drawing.Point(0, 1)
        Me.MainTextLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.MainTextLabel.Name = "MainTextLabel"
        Me.MainTextLabel.Size = New System.Drawing.Size(52, 18)
        Me.MainTextLabel.TabIndex = 1
        Me.MainTextLabel.Text = "MainText"
        '
        'SupSubTextLabel
        '
        Me.SupSubTextLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SupSubTextLabel.Font = New System.Drawing.Font("Verdana", 5.75!)
        Me.SupSubTextLabel.Location = New System.Drawing.Point(52, 0)
        Me.SupSubTextLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.SupSubTextLabel.Name = "SupSubTextLabel"
        Me.SupSubTextLabel.Size = New System.Drawing.Size(34, 21)
        Me.SupSubTextLabel.TabIndex = 2
        Me.SupSubTextLabel.Text = "<html>textSup<br>textSub"
        '
        'ToolTip
        '
        Me.ToolTip.BackColor = System.Drawing.Color.White
        '
        'FormattableLabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FormattableLabel"
        Me.Size = New System.Drawing.Size(86, 21)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.MainTextLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SupSubTextLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Private WithEvents MainTextLabel As Telerik.WinControls.UI.RadLabel
    Private WithEvents ToolTip As Telerik.WinControls.RadToolTip
    Private WithEvents SupSubTextLabel As Telerik.WinControls.UI.RadLabel
End Class
End Namespace
