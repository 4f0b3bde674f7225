Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DropDownListMitLabel
    Inherits NORROVIO.UI.Common.NorrovioControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BezeichnungLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.DropDownList = New Telerik.WinControls.UI.RadDropDownList()
        Me.LayoutCheckBox = New Telerik.WinControls.UI.RadCheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DropDownList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BezeichnungLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DropDownList, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutCheckBox, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(100, 21)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BezeichnungLabel
        '
        Me.BezeichnungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BezeichnungLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BezeichnungLabel.BackColor = System.Drawing.Color.White
        Me.BezeichnungLabel.LabelWidth = 42
        Me.BezeichnungLabel.Location = New System.Drawing.Point(3, 0)
        Me.BezeichnungLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BezeichnungLabel.MinimumSize = New System.Drawing.Size(42, 0)
        Me.BezeichnungLabel.Name = "BezeichnungLabel"
        Me.BezeichnungLabel.Size = New System.Drawing.Size(42, 21)
        Me.BezeichnungLabel.TabIndex = 0
        Me.BezeichnungLabel.TabStop = False
        Me.BezeichnungLabel.Text = "Bez. <sub>d</sub><sup>u</sup>"
        Me.BezeichnungLabel.ToolTipText = ""
        '
        'DropDownList
        '
        Me.DropDownList.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownList.DropDownAnimationEnabled = True
        Me.DropDownList.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DropDownList.Location = New System.Drawing.Point(72, 0)
        Me.DropDownList.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.DropDownList.MinimumSize = New System.Drawing.Size(20, 20)
        Me.DropDownList.Name = "DropDownList"
        Me.DropDownList.Size = New System.Drawing.Size(25, 20)
        Me.DropDownList.TabIndex = 2
        '
        'LayoutCheckBox
        '
        Me.LayoutCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LayoutCheckBox.Location = New System.Drawing.Point(51, 3)
        Me.LayoutCheckBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LayoutCheckBox.Name = "LayoutCheckBox"
        Me.LayoutCheckBox.Size = New System.Drawing.Size(15, 15)
        Me.LayoutCheckBox.TabIndex = 1
        Me.LayoutCheckBox.TabStop = False
        '
        'DropDownListMitLabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(100, 0)
        Me.Name = "DropDownListMitLabel"
        Me.Size = New System.Drawing.Size(100, 21)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.DropDownList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents BezeichnungLabel As FormattableLabel
    Friend WithEvents DropDownList As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents LayoutCheckBox As Telerik.WinControls.UI.RadCheckBox
End Class
End Namespace
