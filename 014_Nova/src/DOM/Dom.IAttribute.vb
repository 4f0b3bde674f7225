Namespace DOM

  ''' <summary>
  ''' An element that is a named attribute of its parent rather than a part of it.
  ''' </summary>
  Public Interface IAttribute
    Inherits IElement

    ReadOnly Property Name() As String

  End Interface

End Namespace
