Namespace DBObject.Context

  ''' <summary>
  ''' Created together with its <see cref="UpdateContext"/>; see there.
  ''' </summary>
  Public Class DeleteContext
    Implements IDeleteContext

    Private ReadOnly _ndmGenerations As New List(Of NDM.Generation)
    Friend ReadOnly SharedArguments As New Dictionary(Of String, Object)

    Public Sub New(Optional ByVal ignoreDeleteableInfoValidation As Boolean = False)
      Me.IgnoreDeleteableInfoValidation = ignoreDeleteableInfoValidation
      Me.UpdateContext = New UpdateContext(False, Me)
    End Sub

    Friend Sub New(ByVal updateContext As UpdateContext)
      Me.UpdateContext = updateContext
    End Sub

    Public Property IgnoreDeleteableInfoValidation As Boolean Implements IDeleteContext.IgnoreDeleteableInfoValidation

    Public ReadOnly Property UpdateContext As IUpdateContext Implements IDeleteContext.UpdateContext

    Public ReadOnly Property Arguments As Dictionary(Of String, Object) Implements IContext.Arguments
      Get
        Return SharedArguments
      End Get
    End Property

    Public ReadOnly Property NdmGenerations As IList(Of NDM.Generation) Implements IContextWithNdmGenerations.NdmGenerations
      Get
        Return _ndmGenerations
      End Get
    End Property

    Public Function GetAllNdmGenerations() As IEnumerable(Of NDM.Generation) Implements IContextWithNdmGenerations.GetAllNdmGenerations
      Return _ndmGenerations.Concat(UpdateContext.NdmGenerations)
    End Function

  End Class

End Namespace
