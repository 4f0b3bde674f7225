' Contract with a single CopyTo that takes a target DataRow.
Imports System.Data

Namespace DBObject

  Public Interface ICopyableDBObject

    Sub CopyTo(ByVal row As DataRow)

  End Interface

End Namespace
