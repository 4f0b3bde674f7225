Namespace DBObject.Context

  ''' <summary>
  ''' Created together with its <see cref="DeleteContext"/>; both share the arguments, and each
  ''' collects the NDM generations of its own operations.
  ''' </summary>
  Public Class UpdateContext
    Implements IUpdateContext

    Private ReadOnly _ndmGenerations As New List(Of NDM.Generation)

    Public Sub New(Optional ByVal useExistingNdmObjectGuid As Boolean = False)
      Me.New(useExistingNdmObjectGuid, Nothing)
    End Sub

    Friend Sub New(ByVal useExistingNdmObjectGuid As Boolean, ByVal deleteContext As DeleteContext)
      Me.UseExistingNdmObjectGuid = useExistingNdmObjectGuid
      If deleteContext Is Nothing Then deleteContext = New DeleteContext(Me)
      Me.DeleteContext = deleteContext
    End Sub

    Public ReadOnly Property UseExistingNdmObjectGuid As Boolean Implements IUpdateContext.UseExistingNdmObjectGuid

    Public ReadOnly Property DeleteContext As IDeleteContext Implements IUpdateContext.DeleteContext

    Public ReadOnly Property Arguments As Dictionary(Of String, Object) Implements IContext.Arguments
      Get
        Return CType(DeleteContext, DeleteContext).SharedArguments
      End Get
    End Property

    Public ReadOnly Property NdmGenerations As IList(Of NDM.Generation) Implements IContextWithNdmGenerations.NdmGenerations
      Get
        Return _ndmGenerations
      End Get
    End Property

    Public Function GetAllNdmGenerations() As IEnumerable(Of NDM.Generation) Implements IContextWithNdmGenerations.GetAllNdmGenerations
      Return _ndmGenerations.Concat(DeleteContext.NdmGenerations)
    End Function

  End Class

End Namespace
