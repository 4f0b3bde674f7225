' Evaluates a formula string with NCalc and wraps the numeric outcome in a Result. Any parameter
' or function name NCalc meets in the formula is resolved back through the Evaluator, so one
' expression parameter can draw on other parameters and registered functions.
Imports NCalc

Namespace Parameters

    Public Class ExpressionParameter
        Inherits ParameterBase
        Implements IExpressionParameter


        ''' <summary>
        ''' Formula text in NCalc syntax; it is parsed afresh on every GetValue call, so changing it
        ''' takes effect on the next evaluation.
        ''' </summary>
        Private _Expression As String

        Public Sub New(ByVal pstrName As String, ByVal pstrDescription As String, pstrExpression As String)
            MyBase.New(pstrName, pstrDescription)

            Me.Expression = pstrExpression
        End Sub

        Public Overrides Function GetValue(ByVal pEvaluator As Evaluator) As Result
            Dim _wrkResult As Object

            ' RoundAwayFromZero makes NCalc round midpoints away from zero, so 2.5 rounds to 3
            ' rather than 2.
            Dim wrkExpression As New NCalc.Expression(Me.Expression, NCalc.EvaluateOptions.RoundAwayFromZero)

            ' When the Evaluator has no value for a name it returns Nothing and args.Result is
            ' left unset, which hands the name back to NCalc's own handling.
            Dim wrkParameterHandler = _
                Sub(name As String, args As NCalc.ParameterArgs)
                    Dim wrkValue = pEvaluator.GetParameterValue(name)
                    If Not wrkValue Is Nothing Then
                        args.Result = wrkValue
                    End If
                End Sub

            ' Each argument is evaluated before the call, so the function receives finished values
            ' rather than sub-expressions; for Max([a], 2) it gets the value of a and 2.
            Dim wrkFunctionHandler = _
                Sub(name As String, args As NCalc.FunctionArgs)
                    Dim wrkValue = pEvaluator.GetFunctionValue(name, _
                                          args.Parameters.Select(Function(p) p.Evaluate).ToArray)
                    If Not wrkValue Is Nothing Then
                        args.Result = wrkValue
                    End If
                End Sub

            ' The Finally block detaches both handlers even when Evaluate throws; the exception
            ' itself still reaches the caller.
            Try
                AddHandler wrkExpression.EvaluateParameter, wrkParameterHandler
                AddHandler wrkExpression.EvaluateFunction, wrkFunctionHandler

                ' Numeric results become a Double, so a True comparison gives -1. No value or a
                ' non-numeric value leaves the result unset.
                Dim wrkRaw As Object = wrkExpression.Evaluate
                If wrkRaw IsNot Nothing AndAlso IsNumeric(wrkRaw) Then
                    _wrkResult = CDbl(wrkRaw)
                End If
            Finally
                RemoveHandler wrkExpression.EvaluateParameter, wrkParameterHandler
                RemoveHandler wrkExpression.EvaluateFunction, wrkFunctionHandler
            End Try

            ' _wrkResult stays Nothing unless a numeric value was produced, so a formula giving
            ' text reports MissingValue instead of a value.
            If _wrkResult Is Nothing Then
                Return New Result(ResultState.MissingValue)
            Else
                Return New Result(_wrkResult)
            End If
        End Function

        Public Property [Expression]() As String Implements IExpressionParameter.Expression
            Get
                Return _Expression
            End Get
            Set(ByVal value As String)
                _Expression = value
            End Set
        End Property

    End Class

End Namespace
