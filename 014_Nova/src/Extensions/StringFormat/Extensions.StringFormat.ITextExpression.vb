' Evaluates a text expression against either an object or a name-to-value dictionary, returning a
' string.
Imports System.Collections.Generic

Namespace Extensions.StringFormat

  Public Interface ITextExpression

    Function Eval(o As Object) As String

    Function Eval(o As Dictionary(Of String, Object)) As String

  End Interface

End Namespace
