Namespace UI.Last.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LastMotorTraceImport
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
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.LastdefinitionButton = New Telerik.WinControls.UI.RadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.LastdefinitionButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.LastdefinitionButton, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(10, 15, 10, 15)
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(206, 63)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LastdefinitionButton
        '
        Me.LastdefinitionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LastdefinitionButton.Image = My.Resources.Res_Last.Einfuegen
        Me.LastdefinitionButton.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LastdefinitionButton.Location = New System.Drawing.Point(13, 18)
        Me.LastdefinitionButton.Name = "LastdefinitionButton"
        Me.LastdefinitionButton.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.LastdefinitionButton.Size = New System.Drawing.Size(180, 27)
        Me.LastdefinitionButton.TabIndex = 0
        Me.LastdefinitionButton.Text = "Import Motor Trace Datei"
        Me.LastdefinitionButton.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.LastdefinitionButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'LastMotorTraceImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "LastMotorTraceImport"
        Me.Size = New System.Drawing.Size(206, 63)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.LastdefinitionButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents LastdefinitionButton As Telerik.WinControls.UI.RadButton

End Class
End Namespace
