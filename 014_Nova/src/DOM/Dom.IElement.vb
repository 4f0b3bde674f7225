' Tree-node contract: parent link, value, key, attributes by name through the default property,
' child Members, and New to create an element.
Namespace DOM

  Public Interface IElement

#Region "Doc"

    Function [New]() As IElement

#End Region

#Region "Properties"

    Property Parent() As IElement

    Property Value() As String

    ReadOnly Property Key() As String

    Default ReadOnly Property Attributes(ByVal pstrAttribute As String) As String

    ReadOnly Property Members() As ArrayList

#End Region

  End Interface

End Namespace
