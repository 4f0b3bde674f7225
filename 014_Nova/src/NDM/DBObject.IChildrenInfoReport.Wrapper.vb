' Contract exposing a ChildrenInfo through the read-only GetInfo property.
Namespace NDM
  Public Interface IChildrenInfo

    ReadOnly Property GetInfo() As ChildrenInfo

  End Interface
End Namespace
