' Designer for CollapsiblePanel that exposes its ControlsContainer and PanelContainer for editing
' in the designer, while refusing controls dropped on the panel itself. Initialize gets the
' selection service and subscribes to SelectionChanged, and Dispose unsubscribes. Whenever the
' inner ControlsContainer becomes the primary selection, the handler selects the panel instead, so
' a click on that container selects the whole panel.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports PELNOVAN.Tools
Imports Nova.WinForms.TelerikExt.Controls

Namespace Designers
Public Class CollapsiblePanelDesigner
    Inherits ParentControlDesigner

    Private _selectionService As ISelectionService
    Private _collapsiblePanel As CollapsiblePanel
    Private _isSelecting As Boolean

    Public Overrides Sub Initialize(component As IComponent)
        MyBase.Initialize(component)

        _selectionService = DirectCast(GetService(GetType(ISelectionService)), ISelectionService)

        _collapsiblePanel = CType(component, CollapsiblePanel)

        EnableDesignMode(_collapsiblePanel.ControlsContainer, "ControlsContainer")
        EnableDesignMode(_collapsiblePanel.PanelContainer, "PanelContainer")

        AddHandler _selectionService.SelectionChanged, AddressOf SelectionService_SelectionChanged
    End Sub
    Public Overrides Sub InitializeNewComponent(defaultValues As IDictionary)
        MyBase.InitializeNewComponent(defaultValues)
        ' Removing before adding keeps the subscription made in Initialize from being doubled for
        ' a newly created component.
        RemoveHandler _selectionService.SelectionChanged, AddressOf SelectionService_SelectionChanged
        AddHandler _selectionService.SelectionChanged, AddressOf SelectionService_SelectionChanged
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso _selectionService IsNot Nothing Then
            RemoveHandler _selectionService.SelectionChanged, AddressOf SelectionService_SelectionChanged
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Both overloads return False, so the designer never accepts a control as a direct child of
    ''' the panel.
    ''' </summary>
    Public Overrides Function CanParent(control As Control) As Boolean
        Return False
    End Function
    Public Overrides Function CanParent(controlDesigner As ControlDesigner) As Boolean
        Return False
    End Function

    Private Sub SelectionService_SelectionChanged(sender As Object, e As EventArgs)
        ' _isSelecting stops re-entry, since SetSelectedComponents raises SelectionChanged again
        ' while the Using block is active.
        If Not _isSelecting AndAlso _selectionService.PrimarySelection Is _collapsiblePanel.ControlsContainer Then
            Using New BooleanTempValue(_isSelecting, Sub(x) _isSelecting = x, Nothing)
                _selectionService.SetSelectedComponents(New CollapsiblePanel() {_collapsiblePanel}, SelectionTypes.Click)
            End Using
        End If
    End Sub
End Class
End Namespace
