' Named, described parameter that resolves its value through the Evaluator, renders as snippet
' text, and carries an edit-mode flag.
Namespace Parameters

    Public Interface IParameter
        Inherits IExpressionSnippet

        ReadOnly Property Name() As String
        ReadOnly Property Description() As String
        Property InEditMode() As Boolean

        Function GetValue(ByVal pEvaluator As Evaluator) As Result
    End Interface

End Namespace
