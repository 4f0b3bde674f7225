Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DbObjectDataRecordInfoDisplay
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
        Me.DataRecordInfoRadGroupBox = New Telerik.WinControls.UI.RadGroupBox()
        Me.DataRecordInfoRadLayoutControl = New Telerik.WinControls.UI.RadLayoutControl()
        Me.CreatedByRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.CreatedAtRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ModifiedByRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ModifiedAtRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.ErstelltVonRadTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.ErstelltAmRadTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.GeaendertVonRadTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.GeaendertAmRadTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.GuidRadLabel = New Telerik.WinControls.UI.RadLabel()
        Me.GuidRadTextBox = New Telerik.WinControls.UI.RadTextBox()
        Me.ErstelltVonLabelLayoutControlItem = New Telerik.WinControls.UI.LayoutControlItem()
        Me.ErstelltAmLabelLayoutControlItem = New Telerik.WinControls.UI.LayoutControlItem()
        Me.GeaendertVonLabelLayoutControlItem = New Telerik.WinControls.UI.LayoutControlItem()
        Me.GeaendertAmLabelLayoutControlItem = New Telerik.WinControls.UI.LayoutControlItem()
        Me.ErstelltVonTextBoxLayoutControlItem = New Telerik.WinControls.UI.LayoutControlItem()
        Me.ErstelltAmTextBoxLayoutControlItem = New Telerik.WinControls.UI.LayoutControlItem()
        Me.GeaendertVonTextBoxLayoutControlItem = New Telerik.WinControls.UI.LayoutControlItem()
        Me.GeaendertAmTextBoxLayoutControlItem = New Telerik.WinControls.UI.LayoutControlItem()
        Me.LayoutControlItem2 = New Telerik.WinControls.UI.LayoutControlItem()
        Me.LayoutControlItem1 = New Telerik.WinControls.UI.LayoutControlItem()
        CType(Me.DataRecordInfoRadGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataRecordInfoRadGroupBox.SuspendLayout()
        CType(Me.DataRecordInfoRadLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataRecordInfoRadLayoutControl.SuspendLayout()
        CType(Me.CreatedByRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CreatedAtRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ModifiedByRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ModifiedAtRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErstelltVonRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErstelltAmRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeaendertVonRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeaendertAmRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuidRadLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuidRadTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataRecordInfoRadGroupBox
        '
        Me.DataRecordInfoRadGroupBox.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.DataRecordInfoRadGroupBox.Controls.Add(Me.DataRecordInfoRadLayoutControl)
        Me.DataRecordInfoRadGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataRecordInfoRadGroupBox.HeaderText = "Datensatzinfo"
        Me.DataRecordInfoRadGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.DataRecordInfoRadGroupBox.Name = "DataRecordInfoRadGroupBox"
        Me.DataRecordInfoRadGroupBox.Size = New System.Drawing.Size(343, 152)
        Me.DataRecordInfoRadGroupBox.TabIndex = 0
        Me.DataRecordInfoRadGroupBox.Text = "Datensatzinfo"
        '
        'DataRecordInfoRadLayoutControl
        '
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.CreatedByRadLabel)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.CreatedAtRadLabel)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.ModifiedByRadLabel)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.ModifiedAtRadLabel)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.ErstelltVonRadTextBox)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.ErstelltAmRadTextBox)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.GeaendertVonRadTextBox)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.GeaendertAmRadTextBox)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.GuidRadLabel)
        Me.DataRecordInfoRadLayoutControl.Controls.Add(Me.GuidRadTextBox)
        Me.DataRecordInfoRadLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataRecordInfoRadLayoutControl.DrawBorder = False
        Me.DataRecordInfoRadLayoutControl.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ErstelltVonLabelLayoutControlItem, Me.ErstelltAmLabelLayoutControlItem, Me.GeaendertVonLabelLayoutControlItem, Me.GeaendertAmLabelLayoutControlItem, Me.ErstelltVonTextBoxLayoutControlItem, Me.ErstelltAmTextBoxLayoutControlItem, Me.GeaendertVonTextBoxLayoutControlItem, Me.GeaendertAmTextBoxLayoutControlItem, Me.LayoutControlItem2, Me.LayoutControlItem1})
        Me.DataRecordInfoRadLayoutControl.Location = New System.Drawing.Point(2, 18)
        Me.DataRecordInfoRadLayoutControl.Name = "DataRecordInfoRadLayoutControl"
        Me.DataRecordInfoRadLayoutControl.Size = New System.Drawing.Size(339, 132)
        Me.DataRecordInfoRadLayoutControl.TabIndex = 0
        '
        'CreatedByRadLabel
        '
        Me.CreatedByRadLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CreatedByRadLabel.Location = New System.Drawing.Point(3, 30)
        Me.CreatedByRadLabel.Name = "CreatedByRadLabel"
        Me.CreatedByRadLabel.Size = New System.Drawing.Size(61, 18)
        Me.CreatedByRadLabel.TabIndex = 3
        Me.CreatedByRadLabel.Text = "Erstellt von"
        '
        'CreatedAtRadLabel
        '
        Me.CreatedAtRadLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CreatedAtRadLabel.Location = New System.Drawing.Point(3, 56)
        Me.CreatedAtRadLabel.Name = "CreatedAtRadLabel"
        Me.CreatedAtRadLabel.Size = New System.Drawing.Size(58, 18)
        Me.CreatedAtRadLabel.TabIndex = 4
        Me.CreatedAtRadLabel.Text = "Erstellt am"
        '
        'ModifiedByRadLabel
        '
        Me.ModifiedByRadLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ModifiedByRadLabel.Location = New System.Drawing.Point(3, 82)
        Me.ModifiedByRadLabel.Name = "ModifiedByRadLabel"
        Me.ModifiedByRadLabel.Size = New System.Drawing.Size(74, 18)
        Me.ModifiedByRadLabel.TabIndex = 5
        Me.ModifiedByRadLabel.Text = "Geändert von"
        '
        'ModifiedAtRadLabel
        '
        Me.ModifiedAtRadLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ModifiedAtRadLabel.Location = New System.Drawing.Point(3, 109)
        Me.ModifiedAtRadLabel.Name = "ModifiedAtRadLabel"
        Me.ModifiedAtRadLabel.Size = New System.Drawing.Size(71, 18)
        Me.ModifiedAtRadLabel.TabIndex = 6
        Me.ModifiedAtRadLabel.Text = "Geändert am"
        '
        'ErstelltVonRadTextBox
        '
        Me.ErstelltVonRadTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErstelltVonRadTextBox.Location = New System.Drawing.Point(86, 29)
        Me.ErstelltVonRadTextBox.Name = "ErstelltVonRadTextBox"
        Me.ErstelltVonRadTextBox.ReadOnly = True
        Me.ErstelltVonRadTextBox.Size = New System.Drawing.Size(250, 20)
        Me.ErstelltVonRadTextBox.TabIndex = 8
        '
        'ErstelltAmRadTextBox
        '
        Me.ErstelltAmRadTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErstelltAmRadTextBox.Location = New System.Drawing.Point(86, 55)
        Me.ErstelltAmRadTextBox.Name = "ErstelltAmRadTextBox"
        Me.ErstelltAmRadTextBox.ReadOnly = True
        Me.ErstelltAmRadTextBox.Size = New System.Drawing.Size(250, 20)
        Me.ErstelltAmRadTextBox.TabIndex = 9
        '
        'GeaendertVonRadTextBox
        '
        Me.GeaendertVonRadTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeaendertVonRadTextBox.Location = New System.Drawing.Point(86, 81)
        Me.GeaendertVonRadTextBox.Name = "GeaendertVonRadTextBox"
        Me.GeaendertVonRadTextBox.ReadOnly = True
        Me.GeaendertVonRadTextBox.Size = New System.Drawing.Size(250, 20)
        Me.GeaendertVonRadTextBox.TabIndex = 9
        '
        'GeaendertAmRadTextBox
        '
        Me.GeaendertAmRadTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeaendertAmRadTextBox.Location = New System.Drawing.Point(86, 108)
        Me.GeaendertAmRadTextBox.Name = "GeaendertAmRadTextBox"
        Me.GeaendertAmRadTextBox.ReadOnly = True
        Me.GeaendertAmRadTextBox.Size = New System.Drawing.Size(250, 20)
        Me.GeaendertAmRadTextBox.TabIndex = 9
        '
        'GuidRadLabel
        '
        Me.GuidRadLabel.Location = New System.Drawing.Point(3, 4)
        Me.GuidRadLabel.Name = "GuidRadLabel"
        Me.GuidRadLabel.Size = New System.Drawing.Size(33, 18)
        Me.GuidRadLabel.TabIndex = 12
        Me.GuidRadLabel.Text = "GUID"
        '
        'GuidRadTextBox
        '
        Me.GuidRadTextBox.Location = New System.Drawing.Point(86, 3)
        Me.GuidRadTextBox.Name = "GuidRadTextBox"
        Me.GuidRadTextBox.ReadOnly = True
        Me.GuidRadTextBox.Size = New System.Drawing.Size(250, 20)
        Me.GuidRadTextBox.TabIndex = 14
        '
        'ErstelltVonLabelLayoutControlItem
        '
        Me.ErstelltVonLabelLayoutControlItem.AssociatedControl = Me.CreatedByRadLabel
        Me.ErstelltVonLabelLayoutControlItem.Bounds = New System.Drawing.Rectangle(0, 26, 83, 26)
        Me.ErstelltVonLabelLayoutControlItem.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.ErstelltVonLabelLayoutControlItem.Name = "ErstelltVonLabelLayoutControlItem"
        Me.ErstelltVonLabelLayoutControlItem.Text = "RadLabel1"
        '
        'ErstelltAmLabelLayoutControlItem
        '
        Me.ErstelltAmLabelLayoutControlItem.AssociatedControl = Me.CreatedAtRadLabel
        Me.ErstelltAmLabelLayoutControlItem.Bounds = New System.Drawing.Rectangle(0, 52, 83, 26)
        Me.ErstelltAmLabelLayoutControlItem.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.ErstelltAmLabelLayoutControlItem.Name = "ErstelltAmLabelLayoutControlItem"
        Me.ErstelltAmLabelLayoutControlItem.Text = "LayoutControlItem2"
        '
        'GeaendertVonLabelLayoutControlItem
        '
        Me.GeaendertVonLabelLayoutControlItem.AssociatedControl = Me.ModifiedByRadLabel
        Me.GeaendertVonLabelLayoutControlItem.Bounds = New System.Drawing.Rectangle(0, 78, 83, 27)
        Me.GeaendertVonLabelLayoutControlItem.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.GeaendertVonLabelLayoutControlItem.Name = "GeaendertVonLabelLayoutControlItem"
        Me.GeaendertVonLabelLayoutControlItem.Text = "LayoutControlItem3"
        '
        'GeaendertAmLabelLayoutControlItem
        '
        Me.GeaendertAmLabelLayoutControlItem.AssociatedControl = Me.ModifiedAtRadLabel
        Me.GeaendertAmLabelLayoutControlItem.Bounds = New System.Drawing.Rectangle(0, 105, 83, 27)
        Me.GeaendertAmLabelLayoutControlItem.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.GeaendertAmLabelLayoutControlItem.Name = "GeaendertAmLabelLayoutControlItem"
        Me.GeaendertAmLabelLayoutControlItem.Text = "LayoutControlItem4"
        '
        'ErstelltVonTextBoxLayoutControlItem
        '
        Me.ErstelltVonTextBoxLayoutControlItem.AssociatedControl = Me.ErstelltVonRadTextBox
        Me.ErstelltVonTextBoxLayoutControlItem.Bounds = New System.Drawing.Rectangle(83, 26, 256, 26)
        Me.ErstelltVonTextBoxLayoutControlItem.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.ErstelltVonTextBoxLayoutControlItem.Name = "ErstelltVonTextBoxLayoutControlItem"
        Me.ErstelltVonTextBoxLayoutControlItem.Text = "LayoutControlItem5"
        '
        'ErstelltAmTextBoxLayoutControlItem
        '
        Me.ErstelltAmTextBoxLayoutControlItem.AssociatedControl = Me.ErstelltAmRadTextBox
        Me.ErstelltAmTextBoxLayoutControlItem.Bounds = New System.Drawing.Rectangle(83, 52, 256, 26)
        Me.ErstelltAmTextBoxLayoutControlItem.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.ErstelltAmTextBoxLayoutControlItem.Name = "ErstelltAmTextBoxLayoutControlItem"
        Me.ErstelltAmTextBoxLayoutControlItem.Text = "LayoutControlItem6"
        '
        'GeaendertVonTextBoxLayoutControlItem
        '
        Me.GeaendertVonTextBoxLayoutControlItem.AssociatedControl = Me.GeaendertVonRadTextBox
        Me.GeaendertVonTextBoxLayoutControlItem.Bounds = New System.Drawing.Rectangle(83, 78, 256, 27)
        Me.GeaendertVonTextBoxLayoutControlItem.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.GeaendertVonTextBoxLayoutControlItem.Name = "GeaendertVonTextBoxLayoutControlItem"
        Me.GeaendertVonTextBoxLayoutControlItem.Text = "LayoutControlItem7"
        '
        'GeaendertAmTextBoxLayoutControlItem
        '
        Me.GeaendertAmTextBoxLayoutControlItem.AssociatedControl = Me.GeaendertAmRadTextBox
        Me.GeaendertAmTextBoxLayoutControlItem.Bounds = New System.Drawing.Rectangle(83, 105, 256, 27)
        Me.GeaendertAmTextBoxLayoutControlItem.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.GeaendertAmTextBoxLayoutControlItem.Name = "GeaendertAmTextBoxLayoutControlItem"
        Me.GeaendertAmTextBoxLayoutControlItem.Text = "LayoutControlItem8"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AssociatedControl = Me.GuidRadLabel
        Me.LayoutControlItem2.Bounds = New System.Drawing.Rectangle(0, 0, 83, 26)
        Me.LayoutControlItem2.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AssociatedControl = Me.GuidRadTextBox
        Me.LayoutControlItem1.Bounds = New System.Drawing.Rectangle(83, 0, 256, 26)
        Me.LayoutControlItem1.ControlVerticalAlignment = Telerik.WinControls.UI.RadVerticalAlignment.Top
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        '
        'DbObjectDataRecordInfoDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataRecordInfoRadGroupBox)
        Me.MinimumSize = New System.Drawing.Size(238, 152)
        Me.Name = "DbObjectDataRecordInfoDisplay"
        Me.Size = New System.Drawing.Size(343, 152)
        CType(Me.DataRecordInfoRadGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataRecordInfoRadGroupBox.ResumeLayout(False)
        CType(Me.DataRecordInfoRadLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataRecordInfoRadLayoutControl.ResumeLayout(False)
        Me.DataRecordInfoRadLayoutControl.PerformLayout()
        CType(Me.CreatedByRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CreatedAtRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModifiedByRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModifiedAtRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErstelltVonRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErstelltAmRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeaendertVonRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeaendertAmRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuidRadLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuidRadTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents DataRecordInfoRadGroupBox As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents DataRecordInfoRadLayoutControl As Telerik.WinControls.UI.RadLayoutControl
    Friend WithEvents CreatedByRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents CreatedAtRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ModifiedByRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ModifiedAtRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ErstelltVonLabelLayoutControlItem As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents ErstelltAmLabelLayoutControlItem As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents GeaendertVonLabelLayoutControlItem As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents GeaendertAmLabelLayoutControlItem As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents ErstelltVonRadTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents ErstelltAmRadTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents GeaendertVonRadTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents GeaendertAmRadTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents ErstelltVonTextBoxLayoutControlItem As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents ErstelltAmTextBoxLayoutControlItem As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents GeaendertVonTextBoxLayoutControlItem As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents GeaendertAmTextBoxLayoutControlItem As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents GuidRadLabel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LayoutControlItem2 As Telerik.WinControls.UI.LayoutControlItem
    Friend WithEvents GuidRadTextBox As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents LayoutControlItem1 As Telerik.WinControls.UI.LayoutControlItem

End Class
End Namespace
