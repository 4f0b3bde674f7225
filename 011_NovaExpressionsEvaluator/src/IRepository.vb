''' <summary>
''' Generic store for adding, removing, listing and name-based lookup of items.
''' </summary>
Public Interface IRepository(Of T)
    Sub Add(ByVal item As T)
    Sub Remove(ByVal item As T)
    Function GetAll() As IEnumerable(Of T)
    Function GetByName(ByVal pstrName As String) As T
End Interface
