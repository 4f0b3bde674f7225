Namespace DBObject

  Partial Public Class DBObjectList(Of T As DBObject)

    ''' <summary>
    ''' Kind of change logged in <see cref="ItemStates"/>.
    ''' </summary>
    Public Enum StateID
      Added
      Removed
    End Enum

  End Class

End Namespace
