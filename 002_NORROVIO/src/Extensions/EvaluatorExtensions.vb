' Evaluates user-entered formulas. The expression is first rewritten from the given number format
' into NCalc syntax, then checked with IsValidExpression, and only then evaluated. Invalid input
' returns a result carrying an EvaluationException instead of throwing.
Imports Nova.Expressions.Evaluator
Imports NCalc
Imports PELNOVAN.Tools.Extensions
Imports System.Runtime.CompilerServices
Imports System.Globalization

Namespace Extensions
	Public Module EvaluatorExtensions

		''' <summary>
		''' In user formulas a semicolon separates function arguments. It is turned into a comma for
		''' NCalc.
		''' </summary>
		Public Const EvaluatorFunctionArgumentSeparator As String = ";"

		<Extension()>
		Public Function Evaluate(Of T)(evaluator As Evaluator,
									   expression As String,
									   numberFormatInfo As NumberFormatInfo) As EvaluationResult(Of T)

			evaluator.Check4ArgumentNull(NameOf(evaluator))
			numberFormatInfo.Check4ArgumentNull(NameOf(numberFormatInfo))

			' A Nothing expression skips the conversion and goes straight to the validity check.
			If expression Is Nothing = False Then
				expression = ConvertNORROVIOExpressionToValidNCalcExpression(expression, numberFormatInfo)
			End If
			If evaluator.IsValidExpression(expression) Then
				Return evaluator.Evaluate(Of T)(expression)
			Else
				Return New EvaluationResult(Of T)(New EvaluationException("Invalid expression"))
			End If
		End Function

		Private Function ConvertNORROVIOExpressionToValidNCalcExpression(expression As String, numberFormatInfo As NumberFormatInfo) As String
			expression.Check4ArgumentNull(NameOf(expression))

			' The order matters. With German formatting, "Max(1.234,5;2)" first loses the group
			' dot, giving "Max(1234,5;2)", then becomes "Max(1234.5;2)" and finally
			' "Max(1234.5,2)". Replacing ';' earlier would turn its commas into decimal points in
			' the next step.
			Return expression.Replace(numberFormatInfo.NumberGroupSeparator, "").Replace(numberFormatInfo.NumberDecimalSeparator, ".").Replace(EvaluatorFunctionArgumentSeparator, ",")
		End Function

	End Module
End Namespace
