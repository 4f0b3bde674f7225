''' <summary>
''' Pairs a value with a state: value-only construction sets Successful, state-only construction
''' leaves Value Nothing, and the two-argument form sets both freely, so ResultState decides whether
''' Value is meaningful.
''' </summary>
Public Enum ResultState
    Successful = 0
    MissingValue = 1
End Enum


Public Class Result

    Private mResultState As ResultState
    Private mValue As Object

    Public Sub New(ByVal pValue As Object)
        mValue = pValue
        mResultState = ResultState.Successful
    End Sub

    Public Sub New(ByVal pResultState As ResultState)
        mResultState = pResultState
    End Sub

    Public Sub New(ByVal pValue As Object, ByVal pResultState As ResultState)
        mValue = pValue
        mResultState = pResultState
    End Sub

    Public ReadOnly Property ResultState As ResultState
        Get
            Return mResultState
        End Get
    End Property

    Public ReadOnly Property Value As Object
        Get
            Return mValue
        End Get
    End Property
End Class
