Imports Nova.Expressions.Evaluator
Imports Nova.Expressions.Evaluator.Functions
Imports Nova.Expressions.Evaluator.Parameters

Namespace ExpressionsEvaluator

    Public Class EvaluatorTests

        Private Class Repository(Of T)
            Implements IRepository(Of T)

            Private ReadOnly mItems As New List(Of T)
            Private ReadOnly mGetName As Func(Of T, String)

            Public Sub New(getName As Func(Of T, String), ParamArray items() As T)
                mGetName = getName
                mItems.AddRange(items)
            End Sub

            Public Sub Add(item As T) Implements IRepository(Of T).Add
                mItems.Add(item)
            End Sub

            Public Sub Remove(item As T) Implements IRepository(Of T).Remove
                mItems.Remove(item)
            End Sub

            Public Function GetAll() As IEnumerable(Of T) Implements IRepository(Of T).GetAll
                Return mItems
            End Function

            Public Function GetByName(pstrName As String) As T Implements IRepository(Of T).GetByName
                Return mItems.FirstOrDefault(Function(i) mGetName(i) = pstrName)
            End Function
        End Class

        Private Class TestFunction
            Implements IFunction

            Private ReadOnly mGetValue As Func(Of Object(), Object)

            Public Sub New(name As String, builtIn As Boolean, getValue As Func(Of Object(), Object))
                Me.Name = name
                Me.BuiltInFunction = builtIn
                mGetValue = getValue
            End Sub

            Public ReadOnly Property Name As String Implements IFunction.Name
            Public ReadOnly Property Description As String Implements IFunction.Description
            Public ReadOnly Property BuiltInFunction As Boolean Implements IFunction.BuiltInFunction

            Public Function GetValue(pEvaluator As Evaluator, pParameterArgs() As Object) As Result Implements IFunction.GetValue
                Return New Result(mGetValue(pParameterArgs))
            End Function

            Public Function GetSnippet() As String Implements IExpressionSnippet.GetSnippet
                Return Name & "()"
            End Function
        End Class

        Private Shared Function CreateEvaluator(ParamArray parameters() As IParameter) As Evaluator
            Dim functions As New Repository(Of IFunction)(Function(f) f.Name,
                New TestFunction("Twice", False, Function(args) CDbl(args(0)) * 2),
                New TestFunction("Round", True, Function(args) 0.0))
            Return New Evaluator(New Repository(Of IParameter)(Function(p) p.Name, parameters), functions)
        End Function

        <Fact>
        Public Sub Evaluate_ResolvesParametersAndFunctions()
            Dim evaluator = CreateEvaluator(New StaticParameter("Unit Price", Nothing, 2.5),
                                            New StaticParameter("Menge", Nothing, 4),
                                            New ExpressionParameter("Total", Nothing, "[Unit Price] * Menge"))

            ' Twice comes from the repository; Round is marked built in, so NCalc's own
            ' (rounding away from zero) applies.
            Dim result = evaluator.Evaluate(Of Double)("Twice([Total]) + Round(2.5, 0)")

            Assert.True(result.EvaluationSuccessful, result.Exception?.ToString())
            Assert.Equal(23.0, result.Result)
        End Sub

        <Fact>
        Public Sub IsValidExpression_RejectsBadSyntaxEmptyTextAndUnknownNames()
            Dim evaluator = CreateEvaluator(New StaticParameter("a", Nothing, 1))

            Assert.True(evaluator.IsValidExpression("[a] + Twice(2)"))
            Assert.False(evaluator.IsValidExpression("1 +* ("))
            Assert.False(evaluator.IsValidExpression(Nothing))
            Assert.False(evaluator.IsValidExpression("[a] + [b]"))
            Assert.False(New Evaluator().IsValidExpression("[a]"))
        End Sub

        <Fact>
        Public Sub Evaluate_HandsErrorsBackInTheResult()
            Dim evaluator = CreateEvaluator(New StaticParameter("Empty", Nothing, Nothing),
                                            New ExpressionParameter("Text", Nothing, "'abc'"))

            For Each expression In {"1 +* (", "[Empty] + 1", "Unknown(1)", "[Text]"}
                Dim result = evaluator.Evaluate(Of Double)(expression)
                Assert.False(result.EvaluationSuccessful, expression)
                Assert.NotNull(result.Exception)
            Next
        End Sub

    End Class

End Namespace
