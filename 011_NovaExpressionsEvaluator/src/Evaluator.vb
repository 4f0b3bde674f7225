Imports System.Globalization
Imports Nova.Expressions.Evaluator.Functions
Imports Nova.Expressions.Evaluator.Parameters
Imports Nova.Expressions.Evaluator.Visitors

''' <summary>
''' Evaluates NCalc formulas; [names] and functions are looked up in the repositories handed in.
''' </summary>
Public Class Evaluator

    Private mParameters As IRepository(Of IParameter)
    Private mFunctions As IRepository(Of IFunction)

    ''' <summary>
    ''' Without repositories only literals and NCalc's built-in functions can be evaluated.
    ''' </summary>
    Public Sub New()
        Me.New(Nothing, Nothing)
    End Sub

    Public Sub New(ByVal pParameters As IRepository(Of IParameter), ByVal pFunctions As IRepository(Of IFunction))
        mParameters = pParameters
        mFunctions = pFunctions
    End Sub

    ''' <summary>
    ''' Returns Nothing for an unknown name or a parameter without a value.
    ''' </summary>
    Public Function GetParameterValue(ByVal pstrName As String) As Object
        Dim wrkParameter = mParameters?.GetByName(pstrName)
        If wrkParameter Is Nothing Then
            Return Nothing
        End If
        Return wrkParameter.GetValue(Me).Value
    End Function

    ''' <summary>
    ''' Returns Nothing for an unknown name or a built-in function, so NCalc's own function applies.
    ''' </summary>
    Public Function GetFunctionValue(ByVal pstrName As String, ByVal pParameterArgs() As Object) As Object
        Dim wrkFunction = mFunctions?.GetByName(pstrName)
        If wrkFunction Is Nothing OrElse wrkFunction.BuiltInFunction Then
            Return Nothing
        End If
        Return wrkFunction.GetValue(Me, pParameterArgs).Value
    End Function

    ''' <summary>
    ''' Valid when the text parses and every [name] it uses is a known parameter.
    ''' </summary>
    Public Function IsValidExpression(ByVal pstrExpression As String) As Boolean
        If String.IsNullOrEmpty(pstrExpression) Then
            Return False
        End If

        Dim wrkExpression As New NCalc.Expression(pstrExpression)
        If wrkExpression.HasErrors Then
            Return False
        End If

        Dim wrkVisitor As New UsedParameterVisitor
        wrkExpression.ParsedExpression.Accept(wrkVisitor)
        Return wrkVisitor.Parameter.All(Function(i) mParameters?.GetByName(i.Name) IsNot Nothing)
    End Function

    ''' <summary>
    ''' Errors are not thrown but handed back in the result.
    ''' </summary>
    Public Function Evaluate(Of T)(ByVal pstrExpression As String) As EvaluationResult(Of T)
        Try
            Dim wrkExpression As New NCalc.Expression(pstrExpression, NCalc.EvaluateOptions.RoundAwayFromZero)

            AddHandler wrkExpression.EvaluateParameter,
                Sub(name As String, args As NCalc.ParameterArgs)
                    Dim wrkValue = GetParameterValue(name)
                    If Not wrkValue Is Nothing Then
                        args.Result = wrkValue
                    End If
                End Sub

            AddHandler wrkExpression.EvaluateFunction,
                Sub(name As String, args As NCalc.FunctionArgs)
                    Dim wrkValue = GetFunctionValue(name, args.EvaluateParameters)
                    If Not wrkValue Is Nothing Then
                        args.Result = wrkValue
                    End If
                End Sub

            Return New EvaluationResult(Of T)(DirectCast(Convert.ChangeType(wrkExpression.Evaluate, GetType(T), CultureInfo.InvariantCulture), T))
        Catch ex As Exception
            Return New EvaluationResult(Of T)(ex)
        End Try
    End Function

End Class
