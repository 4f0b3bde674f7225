' Names an operator that also supplies its own expression snippet text.
Namespace Operators

    Public Interface IOperator
        Inherits IExpressionSnippet

        ReadOnly Property Name() As String

    End Interface

End Namespace
