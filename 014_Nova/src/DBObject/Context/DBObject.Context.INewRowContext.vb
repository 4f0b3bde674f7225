Namespace DBObject.Context

  Public Interface INewRowContext
    Inherits IContext

  End Interface

End Namespace
