' Contract exposing a dictionary of named argument values for a context.
Namespace DBObject.Context

  Public Interface IContext

    ReadOnly Property Arguments As Dictionary(Of String, Object)

  End Interface

End Namespace
