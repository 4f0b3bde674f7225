' Update context with a flag for reusing an existing NDM object Guid, paired with a delete
' context.
Namespace DBObject.Context

  Public Interface IUpdateContext
    Inherits IContextWithNdmGenerations

    ReadOnly Property UseExistingNdmObjectGuid As Boolean

    ReadOnly Property DeleteContext As IDeleteContext

  End Interface

End Namespace
