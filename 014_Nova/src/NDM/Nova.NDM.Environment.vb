' Holds the per-context NDM state: the DataFactory, the user, client settings and the metadata
' from ndmObjectTables. Get hands out one instance per async flow, HTTP request or remoting
' context, and Dispose closes its connection and clears that same store. Table metadata is loaded
' lazily once into a process-wide cache shared by all instances. ResetNdmObjectTablesCache clears
' that cache, and the ObjectTables setter overrides it for one instance.
Imports Nova.NDM.DBUpdate
Imports Nova.Utility
Imports System.Web
Imports System.Threading
Imports System.Runtime.Remoting.Contexts
Imports SqlKata
Imports DBApplication = Nova.DBObject.DBApplication
Imports DBMapping = Nova.DBObject.DBMapping

Namespace NDM

''' <summary>
''' Repräsentiert NDM-Environment
''' </summary>
Public Class Environment
    Implements IDisposable

    Private ReadOnly _isWeb As Boolean

    ''' <summary>
    ''' Used both as the HttpContext item key and as the name of the context data slot.
    ''' </summary>
    Const CacheKey As String = "ndm.environment"

    Private Shared ReadOnly Lock As New Object
    Private Shared ReadOnly EnvironmentStoreAsync As New AsyncLocal(Of Environment)
    Private Shared _ndmObjectTables As Dictionary(Of String, ObjectTable)

    Public Shared Function [Get]() As Environment

        ' The AsyncLocal store is checked first: when it is enabled, its value follows the async
        ' call chain. Otherwise the instance lives in the current HTTP request's Items, or outside
        ' a request in a named context data slot.
        If DBApplication.AsyncLocalZumSpeichernVerwenden Then

            If EnvironmentStoreAsync.Value Is Nothing Then _
                EnvironmentStoreAsync.Value = New Environment(isWeb:=False)

            Return EnvironmentStoreAsync.Value

        Else

            Dim iAmWeb = HttpContext.Current IsNot Nothing

            If iAmWeb Then

                Dim current = CType(HttpContext.Current.Items(CacheKey), Environment)

                If (current Is Nothing) Then
                    current = New Environment(isWeb:=iAmWeb)
                    HttpContext.Current.Items.Add(key:=CacheKey, value:=current)
                End If

                Return current

            Else

                Dim current = CType(GetObject(), Environment)
                If (current Is Nothing) Then
                    current = New Environment(isWeb:=iAmWeb)
                    SetObject(current)
                    ' The instance is read back from the slot after storing it, so the caller
                    ' receives what the slot now holds.
                    current = CType(GetObject, Environment)
                End If
                Return current

            End If

        End If

    End Function

    Public Shared Function GetObject() As Object
        Return Context.GetData(Context.GetNamedDataSlot(CacheKey))
    End Function

    Public Shared Sub SetObject(pObject As Object)
        Context.SetData(Context.GetNamedDataSlot(CacheKey), pObject)
    End Sub

    Private Sub New(isWeb As Boolean)
        _isWeb = isWeb
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose

        If Me.DataFactory IsNot Nothing Then
            With Me.DataFactory
                Tools.TerminateConnection(.Connection)
            End With
            Me.DataFactory = Nothing
        End If

        ' Clears the same store Get chose, checked in the same order, so the next Get builds a new
        ' instance.
        If DBApplication.AsyncLocalZumSpeichernVerwenden Then
            EnvironmentStoreAsync.Value = Nothing
        ElseIf _isWeb Then
            HttpContext.Current.Items.Remove(CacheKey)
        Else
            Environment.SetObject(Nothing)
        End If

    End Sub

    Public Shared ReadOnly Property IsWeb() As Boolean
        Get
            ' Returns true when the process has no managed entry assembly; this is separate from
            ' the per-instance _isWeb chosen in Get.
            Return Reflection.Assembly.GetEntryAssembly Is Nothing
        End Get
    End Property

    ''' <summary>
    ''' The next GetEffectiveObjectTables call on any instance reloads the metadata from the
    ''' database.
    ''' </summary>
    Public Shared Sub ResetNdmObjectTablesCache()
        _ndmObjectTables = Nothing
    End Sub

    Private Shared Function GetNdmObjectTables(dataFactory As DataFactory) As Dictionary(Of String, ObjectTable)
        Dim query = New Query("ndmObjectTables")
        ' Keyed by Tablename ignoring case, so two rows whose names differ only in case make
        ' ToDictionary throw.
        Dim tablesCache = dataFactory.GetDataTable(query).AsEnumerable.ToDictionary(
            Function(row) row.Field(Of String)("Tablename"),
            Function(row) New ObjectTable(row),
            StringComparer.OrdinalIgnoreCase)
        Return tablesCache
    End Function

    Public Shared Property UseNdmObjectGenerationsArchiveTable As Boolean

    Public Shared Property GenerationNrColumnExists As Boolean = True

    Public Shared Property MaxRecursionLevel As Integer = 20

    Property DataFactory As DataFactory

    Public Property User As String

    Property ObjectTables As IReadOnlyCollection(Of ObjectTable)
        Get
            Return GetEffectiveObjectTables.Values
        End Get
        Set(ByVal value As IReadOnlyCollection(Of ObjectTable))
            ' Overrides the tables for this instance only, leaving the shared cache untouched;
            ' assigning Nothing throws in ToDictionary.
            _overrideObjectTables =
                value.ToDictionary(Function(table) table.Tablename, StringComparer.OrdinalIgnoreCase)
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing for an unknown table name instead of throwing.
    ''' </summary>
    Default ReadOnly Property ObjectTable(tableName As String) As ObjectTable
        Get
            Dim table As ObjectTable = Nothing
            GetEffectiveObjectTables.TryGetValue(tableName, table)
            Return table
        End Get
    End Property

    Public Property IsClientDependent As Boolean

    ''' <summary>
    ''' Enthält die Guids aller MANDANTEN im System
    ''' </summary>
    Public Property AllAvailableClientGuids As Guid()

    ''' <summary>
    ''' Wird eine UsageId benötigt?
    ''' </summary>
    Public Property IsUsageIdRequired As Boolean

    ''' <summary>
    ''' Maps the DBObject type to its table name through DBMapping, then looks it up like the
    ''' default property.
    ''' </summary>
    Public Function GetObjectTable(Of T As Global.Nova.DBObject.DBObject)() As ObjectTable
        Return ObjectTable(DBMapping.GetTableName(GetType(T)))
    End Function

    Public Function GetObjectTable(dbObjectType As Type) As ObjectTable
        Return ObjectTable(DBMapping.GetTableName(dbObjectType))
    End Function

    <Obsolete("Use ResetNdmObjectTablesCache() instead.")>
    Public Sub ResetObjectTableCache()
        ResetNdmObjectTablesCache()
    End Sub

    Private _overrideObjectTables As Dictionary(Of String, ObjectTable)

    ''' <summary>
    ''' Double-checked locking: the shared field is read without the lock and read again inside it,
    ''' so only one thread loads. The load uses the calling instance's DataFactory, and its result
    ''' then serves every instance.
    ''' </summary>
    Private Function GetEffectiveObjectTables() As Dictionary(Of String, ObjectTable)
        If _overrideObjectTables IsNot Nothing Then
            Return _overrideObjectTables
        Else
            Dim tables = _ndmObjectTables
            If tables Is Nothing Then
                SyncLock Lock
                    tables = _ndmObjectTables
                    If tables Is Nothing Then
                        tables = GetNdmObjectTables(DataFactory)
                        _ndmObjectTables = tables
                    End If
                End SyncLock
            End If
            Return tables
        End If
    End Function
End Class
End Namespace
