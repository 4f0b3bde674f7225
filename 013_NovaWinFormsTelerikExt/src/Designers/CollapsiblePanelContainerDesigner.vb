' Gives design-time support for the collapsible panel's container control. After the base designer
' filters properties, it strips the layout, position, tab-order and code-generation entries, so
' they no longer appear in the Properties window for that container.
Imports System.Collections.Generic
Imports System.Windows.Forms.Design

Namespace Designers
Public Class CollapsiblePanelContainerDesigner
    Inherits ScrollableControlDesigner

    Private Shared ReadOnly FilteredProperties As String() =
        {
            "Dock", "Anchor",
            "AutoSize", "AutoSizeMode",
            "MaximumSize", "MinimumSize",
            "Size", "Location", "TabStop", "TabIndex",
            "GenerateMember", "Modifiers",
            "CellPosition", "Column", "ColumnSpan", "Row", "RowSpan"
        }

    Protected Overrides Sub PostFilterProperties(properties As IDictionary)
        MyBase.PostFilterProperties(properties)

        For Each item As String In FilteredProperties
            properties.Remove(item)
        Next
    End Sub

End Class
End Namespace
