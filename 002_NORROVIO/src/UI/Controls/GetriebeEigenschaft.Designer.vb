Namespace UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetriebeEigenschaft
    Inherits NORROVIO.UI.Common.NorrovioControl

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
        Me.components = New System.ComponentModel.Container()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.BezeichnungLabel = New Telerik.WinControls.UI.RadLabel()
        Me.WertDropDown = New Telerik.WinControls.UI.RadMultiColumnComboBox()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BezeichnungLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WertDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WertDropDown.EditorControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WertDropDown.EditorControl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.BezeichnungLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.WertDropDown, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(212, 20)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BezeichnungLabel
        '
        Me.BezeichnungLabel.AutoSize = False
        Me.BezeichnungLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BezeichnungLabel.Location = New System.Drawing.Point(3, 0)
        Me.BezeichnungLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BezeichnungLabel.Name = "BezeichnungLabel"
        '
        '
        '
        Me.BezeichnungLabel.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.BezeichnungLabel.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.BezeichnungLabel, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.BezeichnungLabel, Nothing)
        Me.BezeichnungLabel.Size = New System.Drawing.Size(144, 20)
        Me.BezeichnungLabel.TabIndex = 0
        Me.BezeichnungLabel.Text = "Ausführung Abtriebsflansch"
        Me.BezeichnungLabel.TextWrap = False
        '
        'WertDropDown
        '
        Me.WertDropDown.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.WertDropDown.AutoSizeDropDownHeight = True
        Me.WertDropDown.AutoSizeDropDownToBestFit = True
        Me.WertDropDown.DisplayMember = "Wert"
        Me.WertDropDown.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        '
        '
        '
        Me.WertDropDown.EditorControl.BackColor = System.Drawing.SystemColors.Window
        Me.WertDropDown.EditorControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.WertDropDown.EditorControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.WertDropDown.EditorControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WertDropDown.EditorControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.WertDropDown.EditorControl.Location = New System.Drawing.Point(0, 0)
        '
        '
        '
        Me.WertDropDown.EditorControl.MasterTemplate.AllowAddNewRow = False
        Me.WertDropDown.EditorControl.MasterTemplate.AllowCellContextMenu = False
        Me.WertDropDown.EditorControl.MasterTemplate.AllowColumnChooser = False
        Me.WertDropDown.EditorControl.MasterTemplate.AllowColumnResize = False
        Me.WertDropDown.EditorControl.MasterTemplate.AllowDeleteRow = False
        Me.WertDropDown.EditorControl.MasterTemplate.AllowEditRow = False
        Me.WertDropDown.EditorControl.MasterTemplate.AllowRowResize = False
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "Wert"
        GridViewTextBoxColumn1.HeaderText = "Wert"
        GridViewTextBoxColumn1.Name = "Wert"
        GridViewTextBoxColumn1.Width = 55
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "Bezeichnung"
        GridViewTextBoxColumn2.HeaderText = "Bezeichnung"
        GridViewTextBoxColumn2.Name = "Bezeichnung"
        GridViewTextBoxColumn2.Width = 150
        Me.WertDropDown.EditorControl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2})
        Me.WertDropDown.EditorControl.MasterTemplate.EnableGrouping = False
        Me.WertDropDown.EditorControl.MasterTemplate.ShowColumnHeaders = False
        Me.WertDropDown.EditorControl.MasterTemplate.ShowFilteringRow = False
        Me.WertDropDown.EditorControl.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.WertDropDown.EditorControl.Name = "NestedRadGridView"
        Me.WertDropDown.EditorControl.ReadOnly = True
        Me.WertDropDown.EditorControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WertDropDown.EditorControl, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WertDropDown.EditorControl, Nothing)
        Me.WertDropDown.EditorControl.ShowGroupPanel = False
        Me.WertDropDown.EditorControl.Size = New System.Drawing.Size(240, 150)
        Me.WertDropDown.EditorControl.TabIndex = 0
        Me.WertDropDown.Location = New System.Drawing.Point(153, 0)
        Me.WertDropDown.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.WertDropDown.Name = "WertDropDown"
        '
        '
        '
        Me.WertDropDown.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.WertDropDown.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.WertDropDown, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.WertDropDown, Nothing)
        Me.WertDropDown.Size = New System.Drawing.Size(56, 20)
        Me.WertDropDown.TabIndex = 1
        Me.WertDropDown.TabStop = False
        Me.WertDropDown.ValueMember = "Wert"
        '
        'GetriebeEigenschaft
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "GetriebeEigenschaft"
        Me.Size = New System.Drawing.Size(212, 20)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BezeichnungLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WertDropDown.EditorControl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WertDropDown.EditorControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WertDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Private WithEvents BezeichnungLabel As Telerik.WinControls.UI.RadLabel
    Private WithEvents WertDropDown As Telerik.WinControls.UI.RadMultiColumnComboBox
    Private WithEvents ScreenTipExtender As ScreenTipExtender

End Class
End Namespace
