Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataSetViewer
    Inherits System.Windows.Forms.UserControl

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
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.DataTablesRadDropDownList = New Telerik.WinControls.UI.RadDropDownList()
        Me.DataTableRadGridView = New Telerik.WinControls.UI.RadGridView()
        CType(Me.DataTablesRadDropDownList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTableRadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTableRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataTablesRadDropDownList
        '
        Me.DataTablesRadDropDownList.Location = New System.Drawing.Point(3, 3)
        Me.DataTablesRadDropDownList.Name = "DataTablesRadDropDownList"
        Me.DataTablesRadDropDownList.Size = New System.Drawing.Size(250, 20)
        Me.DataTablesRadDropDownList.TabIndex = 3
        Me.DataTablesRadDropDownList.Text = "RadDropDownList1"
        Me.DataTablesRadDropDownList.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        '
        'DataTableRadGridView
        '
        Me.DataTableRadGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataTableRadGridView.BackColor = System.Drawing.SystemColors.Control
        Me.DataTableRadGridView.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataTableRadGridView.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.DataTableRadGridView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataTableRadGridView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataTableRadGridView.Location = New System.Drawing.Point(3, 29)
        '
        '
        '
        Me.DataTableRadGridView.MasterTemplate.EnableFiltering = True
        Me.DataTableRadGridView.MasterTemplate.EnableGrouping = False
        Me.DataTableRadGridView.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.DataTableRadGridView.Name = "DataTableRadGridView"
        Me.DataTablesRadDropDownList.DisplayMember = "TableName"
        Me.DataTableRadGridView.ReadOnly = True
        Me.DataTableRadGridView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataTableRadGridView.ShowGroupPanel = False
        Me.DataTableRadGridView.Size = New System.Drawing.Size(671, 423)
        Me.DataTableRadGridView.TabIndex = 2
        '
        'DataSetViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataTablesRadDropDownList)
        Me.Controls.Add(Me.DataTableRadGridView)
        Me.Name = "DataSetViewer"
        Me.Size = New System.Drawing.Size(677, 452)
        CType(Me.DataTablesRadDropDownList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTableRadGridView.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTableRadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents DataTablesRadDropDownList As Telerik.WinControls.UI.RadDropDownList
    Public WithEvents DataTableRadGridView As Telerik.WinControls.UI.RadGridView

End Class
End Namespace
