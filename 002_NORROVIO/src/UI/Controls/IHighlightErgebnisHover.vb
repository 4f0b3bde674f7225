Namespace UI.Controls
    ''' <summary>
    ''' A field that is highlighted while a calculation result it feeds is hovered
    ''' (ApplikationsManagerBase sets Highlighted on ErgebnisItemHoveringStateChanged).
    ''' </summary>
    Public Interface IHighlightErgebnisHover
        Property Highlighted As Boolean
    End Interface
End Namespace
