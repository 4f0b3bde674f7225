' Loads and caches per-table metadata: the column schema, the columns that carry database
' defaults, and the insert, update and delete commands, plus optional NDM captions and table
' relations. The constructor runs these steps in a fixed order. Default-constraint columns come
' first because the schema step marks them nullable, then the schema, then the commands, whose
' string parameter sizes come from that schema. When an HttpContext exists, each step goes through
' an application-wide cache keyed by connection string and then by table name, both
' case-insensitive, so later instances for the same table skip the database.
Imports System.ComponentModel
Imports System.Collections.Concurrent
Imports System.Data.Common
Imports Nova.DBCompatibility
Imports Nova.Utility
Imports System.Web
Imports System.Reflection
Imports Nova.NDM

Namespace DBObject
  Public Class TableSchema
    Implements IDisposable

    ''' <summary>
    ''' Holds the three command snapshots for one table inside the web command cache.
    ''' </summary>
    Private Class DBCommandCache
      Public Property InsertCommand As DBCommand
      Public Property UpdateCommand As DBCommand
      Public Property DeleteCommand As DBCommand
    End Class

    ''' <summary>
    ''' A connection-free copy of a command that records its concrete type, text, timeout, command
    ''' type, row-source setting and cloned parameters, so one cached entry can serve many
    ''' connections.
    ''' </summary>
    Private Class DBCommand
      ''' <summary>
      ''' Every parameter is cloned on the way in, so later changes to the source command's
      ''' parameters do not reach the snapshot.
      ''' </summary>
      Public Shared Function FromCommand(ByVal pCommand As IDbCommand) As DBCommand
        Dim mCommand = New DBCommand() With {
            .CommandObjectType = pCommand.GetType(),
            .CommandText = pCommand.CommandText,
            .CommandTimeout = pCommand.CommandTimeout,
            .CommandType = pCommand.CommandType,
            .UpdatedRowSource = pCommand.UpdatedRowSource
        }

        For Each mParameter As IDataParameter In pCommand.Parameters
          mCommand.Parameters.Add(CloneParameter(mParameter))
        Next

        Return mCommand
      End Function

      Public Property CommandObjectType As Type
      Public Property CommandText As String
      Public Property CommandTimeout As Integer
      Public Property CommandType As CommandType
      Public Property UpdatedRowSource As UpdateRowSource
      Public Property Parameters As New List(Of IDataParameter)

      ''' <summary>
      ''' Creates a new instance of the recorded command type, which therefore needs a public
      ''' parameterless constructor, and binds it to the given connection. Parameters are cloned
      ''' again, so each rebuilt command owns its own parameter objects and setting values on one
      ''' leaves the cached list and other commands untouched.
      ''' </summary>
      Public Function GetCommand(ByVal pConnection As IDbConnection) As IDbCommand
        Dim mCmd = CType(Activator.CreateInstance(CommandObjectType), IDbCommand)
        mCmd.CommandText = CommandText
        mCmd.CommandTimeout = CommandTimeout
        mCmd.CommandType = CommandType
        mCmd.UpdatedRowSource = UpdatedRowSource
        mCmd.Connection = pConnection
        For Each mParameter In Parameters
          mCmd.Parameters.Add(CloneParameter(mParameter))
        Next

        Return mCmd
      End Function
    End Class

    ''' <summary>
    ''' Set once in the constructor from whether HttpContext.Current exists; it decides whether the
    ''' schema, default and command lookups go through the application caches.
    ''' </summary>
    Private mbIsWeb As Boolean
    Private mbHandledByNDM As Boolean
    Private mbIsAutoIncrementPKTable As Boolean
    Private mstrTableName As String

    Private mDefaultConstraintColumns As List(Of String)

    ''' <summary>
    ''' Keys under which the three shared caches are stored in HttpApplicationState.
    ''' </summary>
    Private Shared mstrDefaultConstraintsWebCacheKey As String = "nova.tools.dbobject.tableschema.defaultconstraintswebcache"
    Private Shared mstrTableSchemasWebCacheKey As String = "nova.tools.dbobject.tableschema.tableschemaswebcache"
    Private Shared mstrCommandsWebCacheKey As String = "nova.tools.dbobject.tableschema.commandswebcache"
    ''' <summary>
    ''' One lock object per cache, guarding creation of the top-level dictionary and of its
    ''' per-connection and per-table entries.
    ''' </summary>
    Private Shared mDefaultConstraints_WebCacheLock As New Object()
    Private Shared mTableSchemas_WebCacheLock As New Object()
    Private Shared mCommands_WebCacheLock As New Object()

    ''' <summary>
    ''' In web mode this DataTable is the one shared through the cache, which is why the Schema
    ''' property hands out a copy.
    ''' </summary>
    Private mSchema As DataTable
    ''' <summary>
    ''' Live commands bound to this instance's connection; in web mode they are rebuilt from the
    ''' cached snapshots, and Dispose releases them.
    ''' </summary>
    Private cmdInsert As IDbCommand
    Private cmdUpdate As IDbCommand
    Private cmdDelete As IDbCommand

    Private mRelations As Utility.Relations
    ''' <summary>
    ''' Starts empty and is replaced only when the table is handled by NDM.
    ''' </summary>
    Private mColumnCaptions As New Dictionary(Of String, NDM.ColumnCaption)
    Private mObjectTable As NDM.ObjectTable
    ''' <summary>
    ''' The order of the first three calls matters: GetSchema_Internal reads
    ''' mDefaultConstraintColumns, and SetDataAdapterCommands_Internal reads column MaxLength from
    ''' mSchema, so moving either call earlier would reach a field that is not yet set.
    ''' </summary>
    Public Sub New(ByVal pstrTableName As String, ByVal pDataFactory As DataFactory)
      mbIsWeb = HttpContext.Current IsNot Nothing

      mstrTableName = pstrTableName
      mDefaultConstraintColumns = GetDefaultConstraints(pDataFactory)
      mSchema = GetSchema(pDataFactory)
      SetDataAdapterCommands(pDataFactory)
      ' The table counts as auto-increment keyed when DataFactory.GetAutoIncrementPK finds such a
      ' column in the schema.
      mbIsAutoIncrementPKTable = DataFactory.GetAutoIncrementPK(mSchema) IsNot Nothing

      ' NDM membership is checked with the NDM environment's own data factory when it has one,
      ' falling back to the factory passed in; when IgnoreNDMSystem is set the flag stays False.
      If Not DBApplication.Get.IgnoreNDMSystem Then
        Dim mNDMdatafactory = NDM.Environment.Get.DataFactory
        If mNDMdatafactory Is Nothing Then mNDMdatafactory = pDataFactory
        mbHandledByNDM = NDM.ObjectTable.HandledByNDM(mstrTableName, mNDMdatafactory)
      End If

      If mbHandledByNDM Then
        mObjectTable = NDM.Environment.Get.ObjectTable(mstrTableName)
        mColumnCaptions = NDM.ColumnCaption.GetColumnCaptions(pstrTableName)
      End If

      ' Without ReadTableRelations the relations object is built from the table name alone, with
      ' no database query.
      If DBApplication.Get.ReadTableRelations Then
        mRelations = pDataFactory.GetRelations(pstrTableName)
      Else
        mRelations = New Nova.Utility.Relations(pstrTableName)
      End If
    End Sub
    Public ReadOnly Property HandledByNDM As Boolean
      Get
        Return mbHandledByNDM
      End Get
    End Property
    Public ReadOnly Property ObjectTable As NDM.ObjectTable
      Get
        Return mObjectTable
      End Get
    End Property
    ''' <summary>
    ''' Each read returns a fresh clone, so callers may change parameters or the connection without
    ''' affecting the stored command or each other.
    ''' </summary>
    Public ReadOnly Property InsertCommand As IDbCommand
      Get
        Return CloneCommand(cmdInsert)
      End Get
    End Property
    Public ReadOnly Property UpdateCommand As IDbCommand
      Get
        Return CloneCommand(cmdUpdate)
      End Get
    End Property
    Public ReadOnly Property DeleteCommand As IDbCommand
      Get
        Return CloneCommand(cmdDelete)
      End Get
    End Property
    ''' <summary>
    ''' Returns a copy because in web mode the stored table is shared by every instance for the same
    ''' connection and table.
    ''' </summary>
    Public ReadOnly Property Schema As DataTable
      Get
        Return mSchema.Copy
      End Get
    End Property
    ''' <summary>
    ''' Returns the stored list itself, not a copy; in web mode that list is the cached one.
    ''' </summary>
    Public ReadOnly Property DefaultConstraintColumns As List(Of String)
      Get
        Return mDefaultConstraintColumns
      End Get
    End Property
    Public ReadOnly Property Relations As Relations
      Get
        Return mRelations
      End Get
    End Property
    Public ReadOnly Property ColumnCaptions As Dictionary(Of String, ColumnCaption)
      Get
        Return mColumnCaptions
      End Get
    End Property
    Public ReadOnly Property IsAutoIncrementPKTable As Boolean
      Get
        Return mbIsAutoIncrementPKTable
      End Get
    End Property
    ''' <summary>
    ''' The first check runs without the lock, which the concurrent dictionaries allow. The check
    ''' is repeated inside the lock so only one thread adds a given connection or table entry.
    ''' Connection strings and table names are compared without regard to case.
    ''' </summary>
    Private Sub SetDataAdapterCommands(ByVal pDataFactory As DataFactory)
      If mbIsWeb Then
        Dim mCommandCache = GetCommandsWebCache()

        Dim mTableCache As ConcurrentDictionary(Of String, DBCommandCache)
        If mCommandCache.ContainsKey(pDataFactory.Connection.ConnectionString) Then
          mTableCache = mCommandCache(pDataFactory.Connection.ConnectionString)
        Else
          SyncLock mCommands_WebCacheLock
            If mCommandCache.ContainsKey(pDataFactory.Connection.ConnectionString) Then
              mTableCache = mCommandCache(pDataFactory.Connection.ConnectionString)
            Else
              mTableCache = New ConcurrentDictionary(Of String, DBCommandCache)(StringComparer.OrdinalIgnoreCase)
              mCommandCache.TryAdd(pDataFactory.Connection.ConnectionString, mTableCache)
            End If
          End SyncLock
        End If

        Dim mCmdCache As DBCommandCache
        If mTableCache.ContainsKey(mstrTableName) Then
          mCmdCache = mTableCache(mstrTableName)
        Else
          SyncLock mCommands_WebCacheLock
            If mTableCache.ContainsKey(mstrTableName) Then
              mCmdCache = mTableCache(mstrTableName)
            Else
              ' Only the first instance for a connection and table builds commands from a data
              ' adapter; those live commands are then turned into snapshots for the cache.
              SetDataAdapterCommands_Internal(pDataFactory)
              mCmdCache = New DBCommandCache With {
                  .InsertCommand = DBCommand.FromCommand(cmdInsert),
                  .UpdateCommand = DBCommand.FromCommand(cmdUpdate),
                  .DeleteCommand = DBCommand.FromCommand(cmdDelete)
              }
              mTableCache.TryAdd(mstrTableName, mCmdCache)
            End If
          End SyncLock
        End If

        ' Whether the snapshot was just built or came from the cache, the fields are replaced with
        ' new commands bound to this factory's connection, so no two instances share a command
        ' object.
        cmdInsert = mCmdCache.InsertCommand.GetCommand(pDataFactory.Connection)
        cmdUpdate = mCmdCache.UpdateCommand.GetCommand(pDataFactory.Connection)
        cmdDelete = mCmdCache.DeleteCommand.GetCommand(pDataFactory.Connection)
      Else
        SetDataAdapterCommands_Internal(pDataFactory)
      End If
    End Sub
    ''' <summary>
    ''' Builds the commands from a data adapter over SELECT * on the table and then disposes the
    ''' adapter, keeping only the commands in the fields.
    ''' </summary>
    Private Sub SetDataAdapterCommands_Internal(ByVal pDataFactory As DataFactory)
      Dim mbIsSqlClient = pDataFactory.IsSqlClient
      Dim mstrCommandText As String = "SELECT * FROM " & mstrTableName
      Dim mDataAdapter = pDataFactory.GetDataAdapter(mstrCommandText, True)

      ' For SqlClient the insert command comes from DataFactory.GetInsertCommandIdentity rather
      ' than from the adapter.
      If mbIsSqlClient Then
        cmdInsert = DataFactory.GetInsertCommandIdentity(CType(mDataAdapter, SqlClient.SqlDataAdapter))
      Else
        cmdInsert = mDataAdapter.InsertCommand
      End If

      cmdUpdate = mDataAdapter.UpdateCommand
      cmdDelete = mDataAdapter.DeleteCommand

      ' Only the insert and update commands are adjusted, and only their character parameters;
      ' each size comes from the schema column named by the parameter's SourceColumn.
      If mbIsSqlClient Then
        For Each mCmd In New IDbCommand() {cmdInsert, cmdUpdate}
          For Each mSqlParameter As SqlClient.SqlParameter In mCmd.Parameters
            If mSqlParameter.SqlDbType = SqlDbType.NVarChar OrElse
           mSqlParameter.SqlDbType = SqlDbType.VarChar OrElse
           mSqlParameter.SqlDbType = SqlDbType.Char OrElse
           mSqlParameter.SqlDbType = SqlDbType.NChar Then

              Dim mintSize = mSchema.Columns(mSqlParameter.SourceColumn).MaxLength

              ' A column whose MaxLength is Integer.MaxValue gets Size -1, the value SqlClient
              ' uses for MAX types; a column with MaxLength 50 gets Size 50.
              If mintSize = Integer.MaxValue Then
                mintSize = -1
              End If

              mSqlParameter.Size = mintSize
            End If
          Next
        Next
      End If

      DataFactory.Dispose(mDataAdapter)
    End Sub
    ''' <summary>
    ''' Commands that implement ICloneable are cloned directly. Otherwise a new instance of the same
    ''' type is created and every public writable property is copied by reflection, then each
    ''' parameter is cloned and added, so the copy shares no parameter objects with the original.
    ''' </summary>
    Private Function CloneCommand(ByVal pCmd As IDbCommand) As IDbCommand
      Dim pCloneable = TryCast(pCmd, ICloneable)
      If pCloneable IsNot Nothing Then
        Return CType(pCloneable.Clone, IDbCommand)
      Else
        Dim mCommandType As Type = pCmd.GetType
        Dim mCmdClone As IDbCommand = CType(Activator.CreateInstance(mCommandType), IDbCommand)
        Dim mProperties As PropertyInfo() = mCommandType.GetProperties()

        For Each mProperty As PropertyInfo In mProperties
          If mProperty.CanWrite Then
            mProperty.SetValue(mCmdClone, mProperty.GetValue(pCmd, Nothing), Nothing)
          End If
        Next

        For Each mParameterData As IDataParameter In pCmd.Parameters
          mCmdClone.Parameters.Add(CloneParameter(mParameterData))
        Next

        Return mCmdClone
      End If
    End Function
    ''' <summary>
    ''' Works the same way for a single parameter: ICloneable when available, otherwise a new
    ''' instance of the same type with every public writable property copied by reflection. It is
    ''' Shared so the nested DBCommand class can call it.
    ''' </summary>
    Private Shared Function CloneParameter(ByVal pParameter As IDataParameter) As IDataParameter
      Dim pCloneable = TryCast(pParameter, ICloneable)
      If pCloneable IsNot Nothing Then
        Return CType(pCloneable.Clone, IDataParameter)
      Else
        Dim mParameterType As Type = pParameter.GetType
        Dim mParameterClone As IDataParameter = CType(Activator.CreateInstance(mParameterType), IDataParameter)
        Dim mProperties As PropertyInfo() = mParameterType.GetProperties()

        For Each mProperty As PropertyInfo In mProperties
          If mProperty.CanWrite Then
            mProperty.SetValue(mParameterClone, mProperty.GetValue(pParameter, Nothing), Nothing)
          End If
        Next

        Return mParameterClone
      End If
    End Function
    ''' <summary>
    ''' Uses the same two-level double-checked lookup as SetDataAdapterCommands; outside the web the
    ''' schema is read from the database on every construction.
    ''' </summary>
    Private Function GetSchema(ByVal pDataFactory As DataFactory) As DataTable
      If mbIsWeb Then
        Dim mTableSchemas = GetTableSchemasWebCache()

        Dim mSchemas As ConcurrentDictionary(Of String, DataTable)
        If mTableSchemas.ContainsKey(pDataFactory.Connection.ConnectionString) Then
          mSchemas = mTableSchemas(pDataFactory.Connection.ConnectionString)
        Else
          SyncLock mTableSchemas_WebCacheLock
            If mTableSchemas.ContainsKey(pDataFactory.Connection.ConnectionString) Then
              mSchemas = mTableSchemas(pDataFactory.Connection.ConnectionString)
            Else
              mSchemas = New ConcurrentDictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)
              mTableSchemas.TryAdd(pDataFactory.Connection.ConnectionString, mSchemas)
            End If
          End SyncLock
        End If

        Dim mSchema As DataTable
        If mSchemas.ContainsKey(mstrTableName) Then
          mSchema = mSchemas(mstrTableName)
        Else
          SyncLock mTableSchemas_WebCacheLock
            If mSchemas.ContainsKey(mstrTableName) Then
              mSchema = mSchemas(mstrTableName)
            Else
              mSchema = GetSchema_Internal(pDataFactory)
              mSchemas.TryAdd(mstrTableName, mSchema)
            End If
          End SyncLock
        End If

        Return mSchema
      Else
        Return GetSchema_Internal(pDataFactory)
      End If
    End Function
    ''' <summary>
    ''' Columns with a database default are set to allow DBNull, so the DataTable accepts rows that
    ''' leave them empty.
    ''' </summary>
    Private Function GetSchema_Internal(ByVal pDataFactory As DataFactory) As DataTable
      Dim mDataTable = pDataFactory.GetSchema(mstrTableName, True)

      For Each mDefaultConstraintColumn In mDefaultConstraintColumns
        mDataTable.Columns.Item(mDefaultConstraintColumn).AllowDBNull = True
      Next

      Return mDataTable
    End Function
    ''' <summary>
    ''' Uses the same two-level cached lookup; the cached list is returned as it is and is shared by
    ''' all instances for that connection and table.
    ''' </summary>
    Private Function GetDefaultConstraints(ByVal pDataFactory As DataFactory) As List(Of String)
      If mbIsWeb Then
        Dim mDefaultConstraints = GetDefaultConstraintsWebCache()

        Dim mColumns As ConcurrentDictionary(Of String, List(Of String))
        If mDefaultConstraints.ContainsKey(pDataFactory.Connection.ConnectionString) Then
          mColumns = mDefaultConstraints(pDataFactory.Connection.ConnectionString)
        Else
          SyncLock mDefaultConstraints_WebCacheLock
            If mDefaultConstraints.ContainsKey(pDataFactory.Connection.ConnectionString) Then
              mColumns = mDefaultConstraints(pDataFactory.Connection.ConnectionString)
            Else
              mColumns = New ConcurrentDictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
              mDefaultConstraints.TryAdd(pDataFactory.Connection.ConnectionString, mColumns)
            End If
          End SyncLock
        End If

        Dim mDefaultConstraintColumns As List(Of String)
        If mColumns.ContainsKey(mstrTableName) Then
          mDefaultConstraintColumns = mColumns(mstrTableName)
        Else
          SyncLock mDefaultConstraints_WebCacheLock
            If mColumns.ContainsKey(mstrTableName) Then
              mDefaultConstraintColumns = mColumns(mstrTableName)
            Else
              mDefaultConstraintColumns = GetDefaultConstraints_Internal(pDataFactory)
              mColumns.TryAdd(mstrTableName, mDefaultConstraintColumns)
            End If
          End SyncLock
        End If

        Return mDefaultConstraintColumns
      Else
        Return GetDefaultConstraints_Internal(pDataFactory)
      End If
    End Function
    ''' <summary>
    ''' Returns the names of the table's columns that have a default value, or an empty list when
    ''' none do.
    ''' </summary>
    Private Function GetDefaultConstraints_Internal(ByVal pDataFactory As DataFactory) As List(Of String)
      Dim mDefaultConstraintColumns As New List(Of String)

      ' SQL Server 2000 marks defaults in syscolumns with cdefault > 0, while later versions join
      ' sys.default_constraints to sys.columns. Both resolve the table through OBJECT_ID on the
      ' name passed as a parameter of size 128.
      If pDataFactory.IsSqlServer Then
        Dim mCommandText As String
        If pDataFactory.Is2000Server Then
          mCommandText = "SELECT name FROM syscolumns WHERE syscolumns.ID = OBJECT_ID(@Objectname)  " &
              " AND cdefault > 0"
        Else
          mCommandText = "SELECT c.[name] " &
              "FROM sys.default_constraints d " &
              "INNER JOIN sys.columns c ON c.object_id = d.parent_object_id AND c.column_id = d.parent_column_id " &
              "WHERE d.parent_object_id = OBJECT_ID(@Objectname)"
        End If

        Using mCommand = pDataFactory.GetCommand(mCommandText)
          DataFactory.AddParameter(mCommand, "Objectname", mstrTableName, 128)

          Dim mDefaultConstraints = pDataFactory.GetDataTable(mCommand)
          For Each mRow As DataRow In mDefaultConstraints.Rows
            mDefaultConstraintColumns.Add(mRow("name").ToString)
          Next

          Return mDefaultConstraintColumns
        End Using
      Else
        ' Any factory that is not SQL Server must hold a DbConnection, or this cast throws.
        Dim mDBConnection As Common.DbConnection = CType(pDataFactory.Connection, Common.DbConnection)
        ' Other providers use the ADO.NET Columns schema collection, restricting only the third
        ' value, the table name, and keep the rows whose Column_HasDefault is 1.
        Dim mDefaults As DataTable = mDBConnection.GetSchema("Columns", New String() {Nothing, Nothing, mstrTableName, Nothing})
        Dim mRows() As DataRow = mDefaults.Select("Column_HasDefault = 1")

        For Each mRow As DataRow In mRows
          mDefaultConstraintColumns.Add(mRow("Column_Name").ToString())
        Next

        Return mDefaultConstraintColumns
      End If
    End Function
    ''' <summary>
    ''' Fetches the top-level cache from application state and creates and stores it under its key
    ''' the first time; the second read inside the lock keeps two requests from both adding it.
    ''' </summary>
    Private Function GetDefaultConstraintsWebCache() As ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, List(Of String)))
      Dim mDefaultConstraints = CType(HttpContext.Current.Application(mstrDefaultConstraintsWebCacheKey), ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, List(Of String))))

      If mDefaultConstraints Is Nothing Then
        SyncLock mDefaultConstraints_WebCacheLock
          mDefaultConstraints = CType(HttpContext.Current.Application(mstrDefaultConstraintsWebCacheKey), ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, List(Of String))))
          If mDefaultConstraints Is Nothing Then
            mDefaultConstraints = New ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, List(Of String)))(StringComparer.OrdinalIgnoreCase)
            HttpContext.Current.Application.Add(mstrDefaultConstraintsWebCacheKey, mDefaultConstraints)
          End If
        End SyncLock
      End If

      Return mDefaultConstraints
    End Function
    ''' <summary>
    ''' Applies the same lazy creation to the schema cache.
    ''' </summary>
    Private Function GetTableSchemasWebCache() As ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, DataTable))
      Dim mTableSchemas = CType(HttpContext.Current.Application(mstrTableSchemasWebCacheKey), ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, DataTable)))

      If mTableSchemas Is Nothing Then
        SyncLock mDefaultConstraints_WebCacheLock
          mTableSchemas = CType(HttpContext.Current.Application(mstrTableSchemasWebCacheKey), ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, DataTable)))
          If mTableSchemas Is Nothing Then
            mTableSchemas = New ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, DataTable))(StringComparer.OrdinalIgnoreCase)
            HttpContext.Current.Application.Add(mstrTableSchemasWebCacheKey, mTableSchemas)
          End If
        End SyncLock
      End If

      Return mTableSchemas
    End Function
    ''' <summary>
    ''' Applies the same lazy creation to the command cache.
    ''' </summary>
    Private Function GetCommandsWebCache() As ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, DBCommandCache))
      Dim mCommands = CType(HttpContext.Current.Application(mstrCommandsWebCacheKey), ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, DBCommandCache)))

      If mCommands Is Nothing Then
        SyncLock mCommands_WebCacheLock
          mCommands = CType(HttpContext.Current.Application(mstrCommandsWebCacheKey), ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, DBCommandCache)))
          If mCommands Is Nothing Then
            mCommands = New ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, DBCommandCache))(StringComparer.OrdinalIgnoreCase)
            HttpContext.Current.Application.Add(mstrCommandsWebCacheKey, mCommands)
          End If
        End SyncLock
      End If

      Return mCommands
    End Function
    ''' <summary>
    ''' Disposes only this instance's live commands; the cached snapshots stay in the cache for
    ''' later instances.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
      DataFactory.Dispose(cmdInsert)
      DataFactory.Dispose(cmdUpdate)
      DataFactory.Dispose(cmdDelete)
    End Sub
  End Class
End Namespace
