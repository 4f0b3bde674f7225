Namespace UI.Controls
    ''' <summary>
    ''' A field whose border is highlighted, with a tool tip, while a message about it is hovered.
    ''' </summary>
    Public Interface IHighlightMeldungen
        Property BorderHighlighted As Boolean
        Property BorderHighlightedTooltip As String
    End Interface
End Namespace
