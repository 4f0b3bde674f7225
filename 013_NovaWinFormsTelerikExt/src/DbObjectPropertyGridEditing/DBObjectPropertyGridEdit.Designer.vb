Namespace DbObjectPropertyGridEditing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DBObjectPropertyGridEdit
    Inherits Telerik.WinControls.UI.RadForm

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
        Me.components = New System.ComponentModel.Container()
        Me.RadRibbonBar1 = New Telerik.WinControls.UI.RadRibbonBar()
        Me.MainRibbonTab = New Telerik.WinControls.UI.RibbonTab()
        Me.FileRadRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.FileCloseRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.FileNewRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.FileDeleteRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.EditRadRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.EditSaveRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.EditUndoRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.EditLockRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.NavigationRadRibbonBarGroup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.NavigationPreviousRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.NavigationNextRadButtonElement = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup4 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement2 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement3 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonFormBehavior1 = New Telerik.WinControls.UI.RadRibbonFormBehavior()
        Me.RadButtonElement1 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadPropertyGrid = New Telerik.WinControls.UI.RadPropertyGrid()
        Me.DbObjectBindingSource = New Nova.UI.Extender.DBObject.DBObjectBindingSource()
        Me.ControlLock = New Nova.UI.Extender.ControlLock.ControlLockExtender(Me.components)
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPropertyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbObjectBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadRibbonBar1
        '
        Me.RadRibbonBar1.CommandTabs.AddRange(New Telerik.WinControls.RadItem() {Me.MainRibbonTab})
        Me.RadRibbonBar1.ExitButton.Text = "Exit"
        Me.RadRibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RadRibbonBar1.Name = "RadRibbonBar1"
        Me.RadRibbonBar1.OptionsButton.Text = "Options"
        Me.RadRibbonBar1.Size = New System.Drawing.Size(824, 162)
        Me.RadRibbonBar1.TabIndex = 1
        Me.RadRibbonBar1.Text = "RadRibbonBar1"
        '
        'MainRibbonTab
        '
        Me.MainRibbonTab.IsSelected = True
        Me.MainRibbonTab.Items.AddRange(New Telerik.WinControls.RadItem() {Me.FileRadRibbonBarGroup, Me.EditRadRibbonBarGroup, Me.NavigationRadRibbonBarGroup})
        Me.MainRibbonTab.Name = "MainRibbonTab"
        Me.MainRibbonTab.Text = "Main"
        '
        'FileRadRibbonBarGroup
        '
        Me.FileRadRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.FileCloseRadButtonElement, Me.FileNewRadButtonElement, Me.FileDeleteRadButtonElement})
        Me.FileRadRibbonBarGroup.Name = "FileRadRibbonBarGroup"
        Me.FileRadRibbonBarGroup.Text = "File"
        '
        'FileCloseRadButtonElement
        '
        Me.FileCloseRadButtonElement.Image = My.Resources.Resources._exit
        Me.FileCloseRadButtonElement.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.FileCloseRadButtonElement.Name = "FileCloseRadButtonElement"
        Me.FileCloseRadButtonElement.Text = "Close"
        Me.FileCloseRadButtonElement.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.FileCloseRadButtonElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FileNewRadButtonElement
        '
        Me.FileNewRadButtonElement.Image = My.Resources.Resources._new
        Me.FileNewRadButtonElement.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.FileNewRadButtonElement.Name = "FileNewRadButtonElement"
        Me.FileNewRadButtonElement.Text = "New"
        Me.FileNewRadButtonElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FileDeleteRadButtonElement
        '
        Me.FileDeleteRadButtonElement.Image = My.Resources.Resources.delete
        Me.FileDeleteRadButtonElement.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.FileDeleteRadButtonElement.Name = "FileDeleteRadButtonElement"
        Me.FileDeleteRadButtonElement.Text = "Delete"
        Me.FileDeleteRadButtonElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EditRadRibbonBarGroup
        '
        Me.EditRadRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.EditSaveRadButtonElement, Me.EditUndoRadButtonElement, Me.EditLockRadButtonElement})
        Me.EditRadRibbonBarGroup.Name = "EditRadRibbonBarGroup"
        Me.EditRadRibbonBarGroup.Text = "Edit"
        '
        'EditSaveRadButtonElement
        '
        Me.EditSaveRadButtonElement.Image = My.Resources.Resources.save
        Me.EditSaveRadButtonElement.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.EditSaveRadButtonElement.Name = "EditSaveRadButtonElement"
        Me.EditSaveRadButtonElement.Text = "Save"
        Me.EditSaveRadButtonElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EditUndoRadButtonElement
        '
        Me.EditUndoRadButtonElement.Image = My.Resources.Resources.undo
        Me.EditUndoRadButtonElement.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.EditUndoRadButtonElement.Name = "EditUndoRadButtonElement"
        Me.EditUndoRadButtonElement.Text = "Undo"
        Me.EditUndoRadButtonElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EditLockRadButtonElement
        '
        Me.EditLockRadButtonElement.Image = My.Resources.Resources.unlock
        Me.EditLockRadButtonElement.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.EditLockRadButtonElement.Name = "EditLockRadButtonElement"
        Me.EditLockRadButtonElement.Text = "Lock"
        Me.EditLockRadButtonElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NavigationRadRibbonBarGroup
        '
        Me.NavigationRadRibbonBarGroup.Items.AddRange(New Telerik.WinControls.RadItem() {Me.NavigationPreviousRadButtonElement, Me.NavigationNextRadButtonElement})
        Me.NavigationRadRibbonBarGroup.Name = "NavigationRadRibbonBarGroup"
        Me.NavigationRadRibbonBarGroup.Text = "Navigation"
        '
        'NavigationPreviousRadButtonElement
        '
        Me.NavigationPreviousRadButtonElement.Image = My.Resources.Resources.previous
        Me.NavigationPreviousRadButtonElement.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.NavigationPreviousRadButtonElement.Name = "NavigationPreviousRadButtonElement"
        Me.NavigationPreviousRadButtonElement.Text = "Previous"
        Me.NavigationPreviousRadButtonElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NavigationNextRadButtonElement
        '
        Me.NavigationNextRadButtonElement.Image = My.Resources.Resources._next
        Me.NavigationNextRadButtonElement.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.NavigationNextRadButtonElement.Name = "NavigationNextRadButtonElement"
        Me.NavigationNextRadButtonElement.Text = "Next"
        Me.NavigationNextRadButtonElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup4
        '
        Me.RadRibbonBarGroup4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement2, Me.RadButtonElement3})
        Me.RadRibbonBarGroup4.Name = "RadRibbonBarGroup4"
        Me.RadRibbonBarGroup4.Text = "DbObjectInfo"
        '
        'RadButtonElement2
        '
        Me.RadButtonElement2.Name = "RadButtonElement2"
        Me.RadButtonElement2.Text = "Erstell/Änderungsinfos"
        '
        'RadButtonElement3
        '
        Me.RadButtonElement3.Name = "RadButtonElement3"
        Me.RadButtonElement3.Text = "Historie (NDM)"
        '
        'RadRibbonFormBehavior1
        '
        Me.RadRibbonFormBehavior1.Form = Me
        '
        'RadButtonElement1
        '
        Me.RadButtonElement1.Image = My.Resources.Resources.save
        Me.RadButtonElement1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement1.Name = "RadButtonElement1"
        Me.RadButtonElement1.Text = "Save"
        Me.RadButtonElement1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadPropertyGrid
        '
        Me.RadPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPropertyGrid.Location = New System.Drawing.Point(0, 162)
        Me.ControlLock.SetLock(Me.RadPropertyGrid, True)
        Me.RadPropertyGrid.Name = "RadPropertyGrid"
        Me.RadPropertyGrid.ReadOnly = True
        Me.RadPropertyGrid.Size = New System.Drawing.Size(824, 873)
        Me.RadPropertyGrid.TabIndex = 2
        Me.RadPropertyGrid.Text = "RadPropertyGrid"
        Me.RadPropertyGrid.ToolbarVisible = True
        '
        'DbObjectBindingSource
        '
        Me.DbObjectBindingSource.ObjectDataColumn = Nothing
        '
        'DBObjectPropertyGridEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(824, 1035)
        Me.Controls.Add(Me.RadPropertyGrid)
        Me.Controls.Add(Me.RadRibbonBar1)
        Me.FormBehavior = Me.RadRibbonFormBehavior1
        Me.IconScaling = Telerik.WinControls.Enumerations.ImageScaling.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DBObjectPropertyGridEdit"
        Me.RootElement.ApplyShapeToControl = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RadRibbonBar1"
        Me.ThemeName = "Windows7"
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPropertyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbObjectBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents RadRibbonBar1 As Telerik.WinControls.UI.RadRibbonBar
    Public WithEvents MainRibbonTab As Telerik.WinControls.UI.RibbonTab
    Public WithEvents FileRadRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Public WithEvents FileCloseRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents EditRadRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Public WithEvents FileDeleteRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents FileNewRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents EditSaveRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents NavigationRadRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup
    Public WithEvents NavigationPreviousRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents NavigationNextRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents RadRibbonFormBehavior1 As Telerik.WinControls.UI.RadRibbonFormBehavior
    Public WithEvents EditUndoRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents RadButtonElement1 As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents RadPropertyGrid As Telerik.WinControls.UI.RadPropertyGrid
    Public WithEvents DbObjectBindingSource As UI.Extender.DBObject.DBObjectBindingSource
    Public WithEvents EditLockRadButtonElement As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents ControlLock As UI.Extender.ControlLock.ControlLockExtender
    Public WithEvents RadRibbonBarGroup4 As Telerik.WinControls.UI.RadRibbonBarGroup
    Public WithEvents RadButtonElement2 As Telerik.WinControls.UI.RadButtonElement
    Public WithEvents RadButtonElement3 As Telerik.WinControls.UI.RadButtonElement
End Class
End Namespace
