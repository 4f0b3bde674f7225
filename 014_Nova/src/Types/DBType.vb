' Base for nullable database value wrappers. The constructor turns Nothing or DBNull into an empty
' instance and stores a value whose exact runtime type appears in the subclass's GetValidTypes;
' any other type throws InvalidCastException.
Namespace Types
    <Obsolete("Ab .NET 2.0 gibt es eine .NET eigene Implementierung. Nullable(Of T)")>
    Public MustInherit Class DBType(Of T)
        Protected mbEmpty As Boolean = True
        Protected mValue As T

        Protected MustOverride Function GetValidTypes() As List(Of Type)

        Public Shared Widening Operator CType(pObject As DBType(Of T)) As T
            Return pObject.Value
        End Operator

        Public Sub New(ByVal pValue As Object)
            If True = (pValue Is Nothing OrElse pValue.GetType.Equals(GetType(DBNull))) Then
                ' An empty instance leaves Value at the default of T, such as 0 or False, and the
                ' widening conversion returns that default too.
                mbEmpty = True
            ElseIf True = GetValidTypes.Contains(pValue.GetType) Then
                mValue = pValue
                mbEmpty = False
            Else
                Throw New InvalidCastException("Der Typ [" & pValue.GetType.FullName & "] kann nicht in DBType(Of " & GetType(T).FullName & ") umgewandelt werden")
            End If
        End Sub

        Public ReadOnly Property IsEmpty() As Boolean
            Get
                Return mbEmpty
            End Get
        End Property

        Public ReadOnly Property Value() As T
            Get
                Return mValue
            End Get
        End Property
    End Class
End Namespace
