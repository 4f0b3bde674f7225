''' <summary>
''' Immutable pair of independent flags for one right; callers treat a right as effective only when
''' it is allowed and not denied.
''' </summary>
Public Class RightSet

#Region "members"

    Private mbAllowed As Boolean
    Private mbDenied As Boolean

#End Region
#Region "methods"

    Public Sub New(ByVal pbAllowed As Boolean, ByVal pbDenied As Boolean)
        mbAllowed = pbAllowed
        mbDenied = pbDenied
    End Sub

#End Region
#Region "properties"

    ReadOnly Property Allowed() As Boolean
        Get
            Return mbAllowed
        End Get
    End Property
    ReadOnly Property Denied() As Boolean
        Get
            Return mbDenied
        End Get
    End Property

#End Region

End Class
