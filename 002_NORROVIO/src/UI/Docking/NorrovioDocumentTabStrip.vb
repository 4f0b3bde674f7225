' Document tab strip that keeps the base theme styling and does not scale its child elements.
Imports Telerik.WinControls.UI.Docking

Namespace UI.Docking
Public Class NorrovioDocumentTabStrip
    Inherits DocumentTabStrip

    Public Sub New()
        MyClass.New(Nothing)
    End Sub
    Public Sub New(dockManager As RadDock)
        MyBase.New(dockManager)
        ' Theme lookup uses this name, so styles made for the base DocumentTabStrip apply to this
        ' subclass.
        ThemeClassName = GetType(DocumentTabStrip).FullName
    End Sub

    Protected Overrides ReadOnly Property ScaleChildren As Boolean
        Get
            Return False
        End Get
    End Property

End Class
End Namespace
