Namespace Todo
Public Class Todo

    Public Property Beschreibung As String
    Public Property TodoId As Integer
    Public Property TodoTypeId As Integer
    Public Property ReferenceObjectGuid As Guid
    Public Property ClientGuid As Guid?
    Public Property Language As Guid?
    Public Property FinishedUser As Integer?
    Public Property FinishedDate As Date?

End Class
End Namespace
