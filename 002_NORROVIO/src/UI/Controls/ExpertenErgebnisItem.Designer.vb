Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExpertenErgebnisItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExpertenErgebnisItem))
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ErgebnisItem = New NORROVIO.UI.Controls.ErgebnisItem()
        Me.InfoRadButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.InfoRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.ErgebnisItem, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.InfoRadButton, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(225, 21)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ErgebnisItem
        '
        Me.ErgebnisItem.AutoSize = True
        Me.ErgebnisItem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ErgebnisItem.BackColor = System.Drawing.Color.White
        Me.ErgebnisItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErgebnisItem.ErgebnisItemGruppe = NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation
        Me.ErgebnisItem.Location = New System.Drawing.Point(0, 0)
        Me.ErgebnisItem.Margin = New System.Windows.Forms.Padding(0)
        Me.ErgebnisItem.Name = "ErgebnisItem"
        Me.ErgebnisItem.Size = New System.Drawing.Size(207, 21)
        Me.ErgebnisItem.TabIndex = 0
        Me.ErgebnisItem.Text = "Dummy"
        '
        'InfoRadButton
        '
        Me.InfoRadButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.InfoRadButton.AutoSize = True
        Me.InfoRadButton.BackColor = System.Drawing.Color.Transparent
        Me.InfoRadButton.DisplayStyle = Telerik.WinControls.DisplayStyle.Text
        Me.InfoRadButton.Location = New System.Drawing.Point(207, 1)
        Me.InfoRadButton.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoRadButton.Name = "InfoRadButton"
        Me.InfoRadButton.Size = New System.Drawing.Size(18, 18)
        Me.InfoRadButton.SvgImageXml = resources.GetString("InfoRadButton.SvgImageXml")
        Me.InfoRadButton.TabIndex = 1
        CType(Me.InfoRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).SvgImageXml = resources.GetString("resource.SvgImageXml")
        CType(Me.InfoRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft
        CType(Me.InfoRadButton.GetChildAt(0), Telerik.WinControls.UI.RadButtonItem).DisplayStyle = Telerik.WinControls.DisplayStyle.Text
        CType(Me.InfoRadButton.GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.FillPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Hidden
        CType(Me.InfoRadButton.GetChildAt(0).GetChildAt(2), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'ExpertenErgebnisItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ExpertenErgebnisItem"
        Me.Size = New System.Drawing.Size(225, 21)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.InfoRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ErgebnisItem As NORROVIO.UI.Controls.ErgebnisItem
    Friend WithEvents InfoRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
