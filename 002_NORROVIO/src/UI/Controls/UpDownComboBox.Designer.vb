Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UpDownComboBox
    Inherits NORROVIO.UI.Common.NorrovioControl

    'Wird vom Designer benötigt.
    Private components As System.ComponentModel.IContainer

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

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.DropDown = New Telerik.WinControls.UI.RadDropDownList()
        Me.VorherigerEintragButton = New Telerik.WinControls.UI.RadButton()
        Me.NächsterEintragButton = New Telerik.WinControls.UI.RadButton()
        Me.BezeichnungLabel = New NORROVIO.UI.Controls.FormattableLabel()
        Me.LayoutTextBox = New System.Windows.Forms.TextBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VorherigerEintragButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NächsterEintragButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.DropDown, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.VorherigerEintragButton, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NächsterEintragButton, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BezeichnungLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LayoutTextBox, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(108, 41)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DropDown
        '
        Me.DropDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDown.DefaultItemsCountInDropDown = 8
        Me.DropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.DropDown.Location = New System.Drawing.Point(51, 0)
        Me.DropDown.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.DropDown.Name = "DropDown"
        Me.DropDown.Size = New System.Drawing.Size(24, 20)
        Me.DropDown.TabIndex = 1
        '
        'VorherigerEintragButton
        '
        Me.VorherigerEintragButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VorherigerEintragButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.VorherigerEintragButton.Location = New System.Drawing.Point(81, 1)
        Me.VorherigerEintragButton.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.VorherigerEintragButton.Name = "VorherigerEintragButton"
        Me.VorherigerEintragButton.Size = New System.Drawing.Size(12, 18)
        Me.VorherigerEintragButton.TabIndex = 2
        CType(Me.VorherigerEintragButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.VorherigerEintragButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.VorherigerEintragButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        '
        'NächsterEintragButton
        '
        Me.NächsterEintragButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NächsterEintragButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.NächsterEintragButton.Location = New System.Drawing.Point(93, 1)
        Me.NächsterEintragButton.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.NächsterEintragButton.Name = "NächsterEintragButton"
        Me.NächsterEintragButton.Size = New System.Drawing.Size(12, 18)
        Me.NächsterEintragButton.TabIndex = 3
        CType(Me.NächsterEintragButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.NächsterEintragButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        CType(Me.NächsterEintragButton.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.Primitives.ImagePrimitive).ImageScaling = Telerik.WinControls.Enumerations.ImageScaling.SizeToFit
        '
        'BezeichnungLabel
        '
        Me.BezeichnungLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BezeichnungLabel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BezeichnungLabel.BackColor = System.Drawing.Color.White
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
        'LayoutTextBox
        '
        Me.LayoutTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LayoutTextBox.Location = New System.Drawing.Point(48, 21)
        Me.LayoutTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutTextBox.Name = "LayoutTextBox"
        Me.LayoutTextBox.Size = New System.Drawing.Size(30, 20)
        Me.LayoutTextBox.TabIndex = 3
        Me.LayoutTextBox.TabStop = False
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 30000
        Me.ToolTip.BackColor = System.Drawing.Color.White
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        '
        'UpDownComboBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "UpDownComboBox"
        Me.Size = New System.Drawing.Size(108, 41)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.DropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VorherigerEintragButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NächsterEintragButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents DropDown As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents VorherigerEintragButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents NächsterEintragButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BezeichnungLabel As FormattableLabel
    Friend WithEvents LayoutTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
