' For a given ADO.NET connection type, finds the matching command builder, command, data adapter,
' reader and parameter types, and caches one DbTypes per connection type. The search covers only
' exported types in the connection's own assembly and namespace. For each interface or base class
' it takes the first assignable type, and a property stays Nothing when none is found.
#If NETSTANDARD2_0 = False Then
Imports System.Collections.Concurrent
Imports PELNOVAN.Tools.Extensions

Namespace Utility
Friend NotInheritable Class DbTypes

    ''' <summary>
    ''' This is a shared cache. Under concurrency GetOrAdd may run the factory more than once, but
    ''' only one instance is stored and handed out.
    ''' </summary>
    Private Shared ReadOnly _dbTypes As New ConcurrentDictionary(Of System.Type, DbTypes)

    Public Shared Function [Get](ByVal connectionType As System.Type) As DbTypes
        Return _dbTypes.GetOrAdd(connectionType, Function(c) New DbTypes(c))
    End Function

    Private Sub New(ByVal connectionType As System.Type)
        _ConnectionType = connectionType.Check4ArgumentNull(NameOf(connectionType), Nothing)
        Dim assemblyTypes As System.Type() = GetAssemblyTypes(connectionType)

        _CommandBuilderType = GetAssignableType(assemblyTypes, GetType(System.Data.Common.DbCommandBuilder))
        _CommandType = GetAssignableType(assemblyTypes, GetType(System.Data.IDbCommand))
        _DataAdapterType = GetAssignableType(assemblyTypes, GetType(System.Data.IDbDataAdapter))
        _DataReaderType = GetAssignableType(assemblyTypes, GetType(System.Data.IDataReader))
        _ParameterType = GetAssignableType(assemblyTypes, GetType(System.Data.IDataParameter))
    End Sub

    Private Shared Function GetAssemblyTypes(ByVal connectionType As System.Type) As System.Type()
        Return connectionType.Assembly().GetExportedTypes().Where(Function(t) t.Namespace = connectionType.Namespace).ToArray()
    End Function

    Private Shared Function GetAssignableType(ByVal types As IEnumerable(Of System.Type),
                                              ByVal relatedType As System.Type) As System.Type

        ' FirstOrDefault returns the first match in GetExportedTypes order, so when several types
        ' qualify, that order decides which one wins.
        Return types.FirstOrDefault(Function(t) relatedType.IsAssignableFrom(t))
    End Function

    Public ReadOnly Property ConnectionType As System.Type

    Public ReadOnly Property CommandBuilderType As System.Type

    Public ReadOnly Property CommandType As System.Type

    Public ReadOnly Property DataAdapterType As System.Type

    Public ReadOnly Property DataReaderType As System.Type

    Public ReadOnly Property ParameterType As System.Type

End Class
End Namespace
#End If
