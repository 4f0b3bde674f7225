' Three IDataFactoryService variants that each supply a DataFactory. The two abstract ones create
' it lazily on the first DataFactory read, around a connection that is already open. One builds
' that connection through DbProviderFactories from a provider name, and the other by creating a
' TConnection. Their Dispose disposes the connection only if the factory was created.
' PassthroughDataFactoryService wraps a given factory, reports it as always created and disposes
' nothing.
Imports System.Configuration
Imports System.Data.Common
Imports PELNOVAN.Tools.Extensions
Imports Nova.Utility

Namespace Services

''' <summary>
''' Observed DataFactory Service based upon <seealso cref="ConnectionStringSettings"/>.
''' </summary>
<Obsolete("Use DataFactoryService<TConnection> instead")>
Public MustInherit Class DataFactoryService
  Implements IDataFactoryService

  Protected Sub New(connectionString As String, Optional providerName As String = "System.Data.SqlClient")
    ' The name "irrelevant" is only a label for the settings object. The provider defaults to
    ' System.Data.SqlClient.
    Me.New(New ConnectionStringSettings("irrelevant", connectionString, providerName))
  End Sub

  Protected Sub New(connectionString As ConnectionStringSettings)
    connectionString.Check4ArgumentNull(NameOf(connectionString), Nothing)

    Me._ConnectionString = connectionString
    ' Nothing is opened here. The Lazy uses its default thread-safe mode, so concurrent first
    ' reads create only one factory and one connection.
    Me._DataFactoryLazy = New Lazy(Of DataFactory)(AddressOf Me.GetNewDataFactory)
  End Sub

  Protected ReadOnly Property ConnectionString As ConnectionStringSettings

  Protected ReadOnly Property DataFactoryLazy As Lazy(Of DataFactory)

  Public ReadOnly Property IsDataFactoryCreated As Boolean Implements IDataFactoryService.IsDataFactoryCreated
    Get
      Return Me.DataFactoryLazy.IsValueCreated
    End Get
  End Property

  Public ReadOnly Property DataFactory As DataFactory Implements IDataFactoryService.DataFactory
    Get
      Return Me.DataFactoryLazy.Value
    End Get
  End Property

  Protected Function GetNewDataFactory() As DataFactory
    Return New DataFactory(GetOpenedConnection(Me.ConnectionString))
  End Function

  Protected Shared Function GetOpenedConnection(connectionStringSetting As ConnectionStringSettings) As IDbConnection
    ' The provider name must be registered with DbProviderFactories, or GetFactory throws.
    Dim connection As DbConnection = DbProviderFactories.GetFactory(connectionStringSetting.ProviderName).CreateConnection()

    connection.ConnectionString = connectionStringSetting.ConnectionString
    ' The connection is opened before the DataFactory gets it. An Open failure comes out of the
    ' first DataFactory read, and this Lazy then rethrows the same exception on later reads.
    connection.Open()

    Return connection
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Checking IsDataFactoryCreated avoids opening a connection only to dispose it.
    If IsDataFactoryCreated Then DataFactory.Connection?.Dispose()
    GC.SuppressFinalize(Me)
  End Sub
End Class

Public MustInherit Class DataFactoryService(Of TConnection As {New, IDbConnection})
  Implements IDataFactoryService

  Protected Sub New(connectionString As String)
    Me._ConnectionString = connectionString.Check4ArgumentNullOrEmpty(NameOf(connectionString), "String must not be empty.")

    Me._DataFactoryLazy = New Lazy(Of DataFactory)(AddressOf Me.GetNewDataFactory)
  End Sub

  Protected ReadOnly Property ConnectionString As String

  Protected ReadOnly Property DataFactoryLazy As Lazy(Of DataFactory)
  Public ReadOnly Property IsDataFactoryCreated As Boolean Implements IDataFactoryService.IsDataFactoryCreated
    Get
      Return Me.DataFactoryLazy.IsValueCreated
    End Get
  End Property

  Public ReadOnly Property DataFactory As DataFactory Implements IDataFactoryService.DataFactory
    Get
      Return Me.DataFactoryLazy.Value
    End Get
  End Property

  Protected Function GetNewDataFactory() As DataFactory
    Return New DataFactory(GetOpenedConnection(Me.ConnectionString))
  End Function

  Protected Shared Function GetOpenedConnection(connectionString As String) As IDbConnection
    Dim connection As TConnection

    ' The New constraint lets the connection be created without a provider lookup. Its
    ' ConnectionString is set before Open.
    connection = New TConnection With {.ConnectionString = connectionString}
    connection.Open()

    Return connection
  End Function


  Public Sub Dispose() Implements IDisposable.Dispose
    If IsDataFactoryCreated Then DataFactory.Connection?.Dispose()
    GC.SuppressFinalize(Me)
  End Sub
End Class

Public Class PassthroughDataFactoryService
  Implements IDataFactoryService

  Public Sub New(dataFactory As DataFactory)
    Me._DataFactory = dataFactory
  End Sub

  Public ReadOnly Property IsDataFactoryCreated As Boolean Implements IDataFactoryService.IsDataFactoryCreated
    Get
      ' Always True, because the factory is handed in ready-made.
      Return True
    End Get
  End Property
  Public ReadOnly Property DataFactory As DataFactory Implements IDataFactoryService.DataFactory
  Public Sub Dispose() Implements IDisposable.Dispose
    'The passed DataFactory isn't owned by this instance (it's a passthrough to another provider)
  End Sub

End Class

End Namespace
