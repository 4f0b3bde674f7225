' Declares a named, described function the Evaluator calls with already-evaluated arguments,
' returning a Result and flagging whether it is built in.
Namespace Functions

    Public Interface IFunction
        Inherits IExpressionSnippet

        ReadOnly Property Name() As String
        ReadOnly Property Description() As String
        ReadOnly Property BuiltInFunction() As Boolean

        Function GetValue(ByVal pEvaluator As Evaluator, ByVal pParameterArgs() As Object) As Result

    End Interface

End Namespace
