Namespace DBObject.Context

  Public Class NewRowContext
    Implements INewRowContext

    Private ReadOnly _arguments As New Dictionary(Of String, Object)

    Public ReadOnly Property Arguments As Dictionary(Of String, Object) Implements IContext.Arguments
      Get
        Return _arguments
      End Get
    End Property

  End Class

  ''' <summary>
  ''' A new row that takes the given NDM object GUID instead of a fresh one.
  ''' </summary>
  Public Class NdmObjectGuidNewRowContext
    Inherits NewRowContext

    Public Sub New(ByVal ndmObjectGuid As Guid)
      Me.NdmObjectGuid = ndmObjectGuid
    End Sub

    Public ReadOnly Property NdmObjectGuid As Guid

  End Class

End Namespace
