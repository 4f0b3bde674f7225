Imports PELNOVAN.Tools.Data

Namespace Todo
Public Class Filter

    Public Property TodoTypeId As Short?
    Public Property ReferenceObjectGuid As Guid?
    Public Property ClientGuid As Guid?

    ''' <summary>
    ''' Language uses NullableParameter, while Languages can hold several values.
    ''' </summary>
    Public Property Language As NullableParameter(Of Guid)
    Public Property Languages As ICollection(Of Guid)

    Public Property Beschreibung As String
    Public Property ErstelltVon As Integer?
    Public Property ErledigtVon As Integer?
    Public Property FinishedDate As DateTime?
    Public Property ErstelltAm As DateTime?
    Public Property ErledigteErgebnisse As Boolean?

    Public Property ErstelltAb As DateTime?
    Public Property ErstelltBis As DateTime?
    Public Property ErledigtAb As DateTime?
    Public Property ErledigtBis As DateTime?


End Class
End Namespace
