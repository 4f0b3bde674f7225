Namespace UI.Last.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WertUndEinheitDropDown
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
Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
Me.EinheitenRadDropDownList = New Telerik.WinControls.UI.RadDropDownList()
Me.WerteRadMultiColumnComboBox = New Telerik.WinControls.UI.RadMultiColumnComboBox()
Me.TableLayoutPanel1.SuspendLayout()
CType(Me.EinheitenRadDropDownList, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.WerteRadMultiColumnComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.WerteRadMultiColumnComboBox.EditorControl, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'TableLayoutPanel1
'
Me.TableLayoutPanel1.AutoSize = True
Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
Me.TableLayoutPanel1.ColumnCount = 1
Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
Me.TableLayoutPanel1.Controls.Add(Me.EinheitenRadDropDownList, 0, 1)
Me.TableLayoutPanel1.Controls.Add(Me.WerteRadMultiColumnComboBox, 0, 0)
Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
Me.TableLayoutPanel1.RowCount = 2
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
Me.TableLayoutPanel1.Size = New System.Drawing.Size(66, 52)
Me.TableLayoutPanel1.TabIndex = 0
'
'EinheitenRadDropDownList
'
Me.EinheitenRadDropDownList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.EinheitenRadDropDownList.DefaultItemsCountInDropDown = 8
Me.EinheitenRadDropDownList.DropDownAnimationEnabled = True
Me.EinheitenRadDropDownList.DropDownMinSize = New System.Drawing.Size(70, 0)
Me.EinheitenRadDropDownList.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
Me.EinheitenRadDropDownList.Location = New System.Drawing.Point(3, 29)
Me.EinheitenRadDropDownList.Name = "EinheitenRadDropDownList"
Me.EinheitenRadDropDownList.Size = New System.Drawing.Size(60, 20)
Me.EinheitenRadDropDownList.TabIndex = 1
CType(Me.EinheitenRadDropDownList.GetChildAt(0), Telerik.WinControls.UI.RadDropDownListElement).DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
'
'WerteRadMultiColumnComboBox
'
Me.WerteRadMultiColumnComboBox.DisplayMember = "Wert"
Me.WerteRadMultiColumnComboBox.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
'
'
'
Me.WerteRadMultiColumnComboBox.EditorControl.BackColor = System.Drawing.SystemColors.Window
Me.WerteRadMultiColumnComboBox.EditorControl.Cursor = System.Windows.Forms.Cursors.Default
Me.WerteRadMultiColumnComboBox.EditorControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
Me.WerteRadMultiColumnComboBox.EditorControl.ForeColor = System.Drawing.SystemColors.ControlText
Me.WerteRadMultiColumnComboBox.EditorControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.WerteRadMultiColumnComboBox.EditorControl.Location = New System.Drawing.Point(0, 0)
'
'
'
Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate.AllowAddNewRow = False
Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate.AllowCellContextMenu = False
Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate.AllowColumnChooser = False
GridViewTextBoxColumn1.EnableExpressionEditor = False
GridViewTextBoxColumn1.FieldName = "Wert"
GridViewTextBoxColumn1.HeaderText = "Wert"
GridViewTextBoxColumn1.Name = "Wert"
GridViewTextBoxColumn2.EnableExpressionEditor = False
GridViewTextBoxColumn2.FieldName = "Bezeichnung"
GridViewTextBoxColumn2.HeaderText = "Bezeichnung"
GridViewTextBoxColumn2.Name = "Bezeichnung"
GridViewTextBoxColumn2.Width = 290
GridViewTextBoxColumn3.EnableExpressionEditor = False
GridViewTextBoxColumn3.FieldName = "Mass"
GridViewTextBoxColumn3.HeaderText = "Mass"
GridViewTextBoxColumn3.IsVisible = False
GridViewTextBoxColumn3.Name = "Mass"
Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3})
Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate.EnableGrouping = False
Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate.ShowFilteringRow = False
Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate.ViewDefinition = TableViewDefinition1
Me.WerteRadMultiColumnComboBox.EditorControl.Name = "NestedRadGridView"
Me.WerteRadMultiColumnComboBox.EditorControl.ReadOnly = True
Me.WerteRadMultiColumnComboBox.EditorControl.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.WerteRadMultiColumnComboBox.EditorControl.ShowGroupPanel = False
Me.WerteRadMultiColumnComboBox.EditorControl.Size = New System.Drawing.Size(240, 150)
Me.WerteRadMultiColumnComboBox.EditorControl.TabIndex = 0
Me.WerteRadMultiColumnComboBox.Location = New System.Drawing.Point(3, 3)
Me.WerteRadMultiColumnComboBox.Name = "WerteRadMultiColumnComboBox"
Me.WerteRadMultiColumnComboBox.Size = New System.Drawing.Size(60, 20)
Me.WerteRadMultiColumnComboBox.TabIndex = 0
Me.WerteRadMultiColumnComboBox.TabStop = False
Me.WerteRadMultiColumnComboBox.ValueMember = "Wert"
'
'WertUndEinheitDropDown
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.AutoSize = True
Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
Me.BackColor = System.Drawing.Color.White
Me.Controls.Add(Me.TableLayoutPanel1)
Me.Name = "WertUndEinheitDropDown"
Me.Size = New System.Drawing.Size(66, 52)
Me.TableLayoutPanel1.ResumeLayout(False)
Me.TableLayoutPanel1.PerformLayout()
CType(Me.EinheitenRadDropDownList, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.WerteRadMultiColumnComboBox.EditorControl.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.WerteRadMultiColumnComboBox.EditorControl, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.WerteRadMultiColumnComboBox, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents WerteRadMultiColumnComboBox As Telerik.WinControls.UI.RadMultiColumnComboBox
    Friend WithEvents EinheitenRadDropDownList As Telerik.WinControls.UI.RadDropDownList
End Class
End Namespace
