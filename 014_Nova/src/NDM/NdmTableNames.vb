Imports System

Namespace NDM

  ''' <summary>
  ''' Name der Tabellen in SQL-Server, welche immer in der NovaDataModel Datenbank (NDM) abgelegt werden.
  ''' </summary>
  ''' <remarks>
  ''' Achtung: Diese Tabellen werden unabhängig ob auf Microsoft SQL Server, Oracle oder etc. ausgeführt
  ''' den Namenskonventionen von Nova (NovaNamingConvention) nur eingeschränkt einhalten.
  ''' </remarks>
  Public Module NdmTableNames

    ''' <summary>
    ''' Namen der Tabelle "ndmObjects"
    ''' </summary>
    Public Const NdmObjects As String = "ndmObjects"

    ''' <summary>
    ''' Namen der Tabelle "ndmObjectTables"
    ''' </summary>
    Public Const NdmObjectTables As String = "ndmObjectTables"

    ''' <summary>
    ''' Namen der Tabelle "ndmObjectPublications"
    ''' </summary>
    Public Const NdmObjectPublications As String = "ndmObjectPublications"

    ''' <summary>
    ''' Namen der Tabelle "ndmObjectGenerations"
    ''' </summary>
    Public Const NdmObjectGenerations As String = "ndmObjectGenerations"

    ''' <summary>
    ''' Namen der Tabelle "ndmColumnCaptions"
    ''' </summary>
    Public Const NdmColumnCaptions As String = "ndmColumnCaptions"

    ''' <summary>
    ''' Namen der Tabelle "ndmId2DisplayMember"
    ''' </summary>
    Public Const NdmId2DisplayMember As String = "ndmId2DisplayMember"

    ''' <summary>
    ''' Namen der Tabelle "Clients"
    ''' </summary>
    Public Const Clients As String = "Clients"

  End Module

End Namespace
