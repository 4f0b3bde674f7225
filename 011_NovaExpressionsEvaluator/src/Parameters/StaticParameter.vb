' A parameter holding a fixed value supplied at construction, which can later be replaced through
' IDummyParameterValueSupport. GetValue ignores the Evaluator entirely.
Namespace Parameters

    Public Class StaticParameter
        Inherits ParameterBase
        Implements IDummyParameterValueSupport


        Private _Value As Object

        Public Sub New(ByVal pstrName As String, _
                       ByVal pstrDescription As String, _
                       ByVal pValue As Object)
            MyBase.New(pstrName, pstrDescription)

            Me.Value = pValue

        End Sub

        Public Overrides Function GetValue(ByVal pEvaluator As Evaluator) As Result
            ' A Nothing value is reported as MissingValue; any other value, including 0 or an
            ' empty string, counts as Successful.
            If Me.Value Is Nothing Then
                Return New Result(ResultState.MissingValue)
            Else
                Return New Result(Me.Value)
            End If
        End Function

        Public Property Value() As Object Implements IDummyParameterValueSupport.Value
            Get
                Return _Value
            End Get
            Set(ByVal value As Object)
                _Value = value
            End Set
        End Property
        
    End Class

End Namespace
