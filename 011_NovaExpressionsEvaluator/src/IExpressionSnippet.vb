''' <summary>
''' Supplies the text an item inserts into an expression string.
''' </summary>
Public Interface IExpressionSnippet

    Function GetSnippet() As String

End Interface
