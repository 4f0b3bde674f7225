' Typed wrapper over CollectionBase's inner list holding IAuthorized entries; Remove drops the
' first match and Item casts back to IAuthorized.
Namespace Authorization
Public Class IAuthorizedCollection
    Inherits CollectionBase

    Public Sub Add(ByVal pAuthorized As IAuthorized)
        Me.InnerList.Add(pAuthorized)
    End Sub
    Public Sub Remove(ByVal pAuthorized As IAuthorized)
        Me.InnerList.Remove(pAuthorized)
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As IAuthorized
        Get
            Return CType(Me.InnerList(index), IAuthorized)
        End Get
    End Property

End Class
End Namespace
