' Delete context that can skip deleteable-info validation and exposes its paired update context.
Namespace DBObject.Context

  Public Interface IDeleteContext
    Inherits IContextWithNdmGenerations

    Property IgnoreDeleteableInfoValidation As Boolean

    ReadOnly Property UpdateContext As IUpdateContext

  End Interface

End Namespace
