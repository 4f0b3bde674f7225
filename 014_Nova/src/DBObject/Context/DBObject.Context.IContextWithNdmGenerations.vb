' Extends IContext with a list of NDM generations and a method returning all generations as a
' sequence.
Imports System.Collections.Generic

Namespace DBObject.Context

  Public Interface IContextWithNdmGenerations
    Inherits IContext

    ReadOnly Property NdmGenerations As IList(Of NDM.Generation)

    Function GetAllNdmGenerations() As IEnumerable(Of NDM.Generation)


  End Interface

End Namespace
