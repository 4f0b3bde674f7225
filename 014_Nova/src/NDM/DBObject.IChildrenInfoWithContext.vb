' Contract producing ChildrenInfo for a given update context.
Imports Nova.DBObject.Context

Namespace NDM
   
  Public Interface IChildrenInfoWithContext

    Function GetChildrenInfo(updateContext As IUpdateContext) As ChildrenInfo

  End Interface

End Namespace
