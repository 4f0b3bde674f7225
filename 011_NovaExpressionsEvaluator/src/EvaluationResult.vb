''' <summary>
''' Result of Evaluator.Evaluate: either the value or the exception that stopped the evaluation.
''' </summary>
Public Class EvaluationResult(Of T)

    Private mResult As T
    Private mException As Exception

    Public Sub New(ByVal pResult As T)
        mResult = pResult
    End Sub

    Public Sub New(ByVal pException As Exception)
        mException = pException
    End Sub

    Public ReadOnly Property EvaluationSuccessful As Boolean
        Get
            Return mException Is Nothing
        End Get
    End Property

    Public ReadOnly Property Result As T
        Get
            Return mResult
        End Get
    End Property

    Public ReadOnly Property Exception As Exception
        Get
            Return mException
        End Get
    End Property
End Class
