' Holds the per-scope database state: named DataFactory instances, TableSchema objects cached per
' connection and table, and free-form argument dictionaries. Get keeps one instance per scope and
' creates it on first use. The scope is an AsyncLocal when AsyncLocalZumSpeichernVerwenden is set,
' HttpContext.Items during a web request, and otherwise a remoting context data slot. Dispose
' disposes every cached schema and takes the instance out of its store, so the next Get creates a
' fresh one. The shared helpers turn a DBObject type into its table name through DBMapping, then
' read the schema through Get.
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.Remoting.Contexts
Imports Nova.Utility
Imports Nova.DBObject

Namespace DBObject
Public Class DBApplication
	Implements IDisposable
	''' <summary>
	''' When True, Get stores the instance in an AsyncLocal, which flows with the async execution
	''' context. Switching the flag after instances exist makes Get look in a different store.
	''' </summary>
	Public Shared Property AsyncLocalZumSpeichernVerwenden As Boolean
	''' <summary>
	''' Recorded at creation so that Dispose removes the instance from the same kind of store it was
	''' put in.
	''' </summary>
	Private ReadOnly _isWeb As Boolean
	''' <summary>
	''' Private, so instances come only from Get.
	''' </summary>
	Private Sub New(isWeb As Boolean)
		_isWeb = isWeb
	End Sub

	''' <summary>
	''' Repeated calls within one scope return the same object; a new one is created only when the
	''' scope's store is empty.
	''' </summary>
	Public Shared Function [Get]() As DBApplication
		If AsyncLocalZumSpeichernVerwenden Then
			If DbApplicationStoreAsync.Value Is Nothing Then
				DbApplicationStoreAsync.Value = New DBApplication(False)
			End If
			Return DbApplicationStoreAsync.Value
		Else
			Dim isWeb = System.Web.HttpContext.Current IsNot Nothing
			Dim dbApplication As DBApplication
			If isWeb Then
				' CType of a missing Items entry yields Nothing, which triggers creation below.
				dbApplication = CType(System.Web.HttpContext.Current.Items(mkstrKey), DBApplication)
				If dbApplication Is Nothing Then
					dbApplication = New DBApplication(isWeb)
					' Items.Add throws on a duplicate key, which the Nothing check above rules out
					' for this request.
					System.Web.HttpContext.Current.Items.Add(mkstrKey, dbApplication)
				End If
			Else
				' Reads the named remoting-context slot that SetObject writes.
				dbApplication = CType(GetObject(), DBApplication)
				If dbApplication Is Nothing Then
					dbApplication = New DBApplication(isWeb)
					SetObject(dbApplication)
				End If
			End If
			Return dbApplication
		End If
	End Function

	''' <summary>
	''' Schemas are disposed before the instance is detached, so a later Get starts with an empty
	''' cache.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose

		For Each dictTableSchema As Dictionary(Of String, TableSchema) In mConnectionTableSchema.Values
			For Each tblSchema As TableSchema In dictTableSchema.Values
				tblSchema.Dispose()
			Next
		Next

		If AsyncLocalZumSpeichernVerwenden Then
			DbApplicationStoreAsync.Value = Nothing
		End If
		If _isWeb Then
			' Needs a current HttpContext, because the instance was stored in that request's
			' Items.
			System.Web.HttpContext.Current.Items.Remove(mkstrKey)
		Else
			SetObject(Nothing)
		End If
		GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' Reads MaxLength of the named column from the schema that GetDbObjectTableSchema resolves for
	''' T.
	''' </summary>
	Public Shared Function GetColumnMaxLength(Of T As DBObject)(ByVal factory As DataFactory, ByVal columnName As String) As Integer

		Return GetDbObjectTableSchema(Of T)(factory).Schema.Columns(columnName).MaxLength

	End Function

	''' <summary>
	''' The table name comes from T's DBMapping. The schema is then taken from the instance returned
	''' by Get, not from any particular instance.
	''' </summary>
	Public Shared Function GetDbObjectTableSchema(Of T As DBObject)(ByVal factory As DataFactory) As TableSchema

		Dim mapping As DBMapping = DBMapping.GetMapping(GetType(T))
		Return [Get]().TableSchema(factory, mapping.TableName)

	End Function

	''' <summary>
	''' Shared by all instances, so schema creation in TableSchema is serialised across every scope.
	''' </summary>
	Public Shared ReadOnly Lock As New Object()

	Private Shared ReadOnly DbApplicationStoreAsync As New Threading.AsyncLocal(Of DBApplication)()

	Public Shared Function GetObject() As Object
		' GetNamedDataSlot returns the same slot for the same name, so GetObject and SetObject
		' address one slot.
		Return Runtime.Remoting.Contexts.Context.GetData(Runtime.Remoting.Contexts.Context.GetNamedDataSlot(mkstrKey))
	End Function

	Public Shared Sub SetObject(ByVal pObject As Object)
		Runtime.Remoting.Contexts.Context.SetData(Runtime.Remoting.Contexts.Context.GetNamedDataSlot(mkstrKey), pObject)
	End Sub
	Private Const mkstrKey As String = "dbobject.dbapplication"

	Private mDataFactoryList As New Dictionary(Of String, DataFactory)
	''' <summary>
	''' The outer key is the hash code of the factory's Connection object. The inner key is the
	''' upper-cased table name.
	''' </summary>
	Private mConnectionTableSchema As New Dictionary(Of Int32, Dictionary(Of String, TableSchema))
	Private mbReadTableRelations As Boolean = True
	Private mbIgnoreNDMSystem As Boolean
	Private mdictApplicationArguments As New Dictionary(Of String, Object)
	Private mdictDBObjectTypeArguments As New Dictionary(Of Type, Dictionary(Of String, Object))

	''' <summary>
	''' Shortcut for the factory registered under "default", the same name
	''' DBDataFactory.GetDefaultDBDataFactory uses.
	''' </summary>
	Public Property DataFactory() As DataFactory
		Get
			Return Me.DataFactory("default")
		End Get
		Set(ByVal Value As DataFactory)
			Me.DataFactory("default") = Value
		End Set
	End Property

	''' <summary>
	''' Returns Nothing for an unregistered name instead of throwing.
	''' </summary>
	Public Property DataFactory(ByVal pstrDataFactoryName As String) As DataFactory
		Get
			If (mDataFactoryList.ContainsKey(pstrDataFactoryName)) Then
				Return mDataFactoryList.Item(pstrDataFactoryName)
			Else
				Return Nothing
			End If
		End Get
		Set
			InitDataFactory(value, pstrDataFactoryName)
		End Set
	End Property

	''' <summary>
	''' Builds schemas lazily and caches them. Example: "Orders" and then "orders" both map to key
	''' "ORDERS", so the second call returns the schema built for "Orders".
	''' </summary>
	Public ReadOnly Property TableSchema(ByVal pDataFactory As Utility.DataFactory, ByVal pstrTableName As String) As TableSchema
		Get
			' Factories that share one connection object also share one table cache.
			Dim connectionHashCode = pDataFactory.Connection.GetHashCode()
			Dim dicTables As Dictionary(Of String, TableSchema)
			If mConnectionTableSchema.ContainsKey(connectionHashCode) Then
				dicTables = mConnectionTableSchema.Item(connectionHashCode)
			Else
				dicTables = New Dictionary(Of String, TableSchema)
				mConnectionTableSchema.Add(connectionHashCode, dicTables)
			End If
			' Checking outside the lock lets cache hits skip locking. The check inside the lock
			' stops two threads from both calling Add, which throws on a duplicate key.
			If (dicTables.ContainsKey(pstrTableName.ToUpper()) = False) Then
				SyncLock Lock
					If (dicTables.ContainsKey(pstrTableName.ToUpper()) = False) Then
						Dim tblDef As New TableSchema(pstrTableName, pDataFactory)
						dicTables.Add(pstrTableName.ToUpper(), tblDef)
					End If
				End SyncLock
			End If
			Return dicTables.Item(pstrTableName.ToUpper())
		End Get
	End Property

	Public Property ReadTableRelations() As Boolean
		Get
			Return mbReadTableRelations
		End Get
		Set
			mbReadTableRelations = value
		End Set
	End Property

	Public Property IgnoreNDMSystem() As Boolean
		Get
			Return mbIgnoreNDMSystem
		End Get
		Set
			mbIgnoreNDMSystem = value
		End Set
	End Property

	Public ReadOnly Property ApplicationArguments As Dictionary(Of String, Object)
		Get
			Return mdictApplicationArguments
		End Get
	End Property

	''' <summary>
	''' Rejects types that are not DBObject classes. On first access it creates and stores an empty
	''' dictionary, so callers can add entries to it directly.
	''' </summary>
	Public ReadOnly Property DBObjectTypeArguments(ByVal pType As Type) As Dictionary(Of String, Object)
		Get
			If DBObject.IsDBObjectClass(pType) = False Then
				Throw New Exception("Der übergebene Type [" & pType.ToString() & "] erbt nicht von [" & GetType(DBObject).ToString() & "]")
			End If

			If mdictDBObjectTypeArguments.ContainsKey(pType) Then
				Return mdictDBObjectTypeArguments.Item(pType)
			Else
				Dim dict As New Dictionary(Of String, Object)
				mdictDBObjectTypeArguments.Add(pType, dict)
				Return dict
			End If
		End Get
	End Property

	''' <summary>
	''' Registering an existing name replaces the earlier factory.
	''' </summary>
	Public Sub InitDataFactory(ByVal dataFactory As DataFactory, ByVal pstrDataFactoryName As String)
		If (mDataFactoryList.ContainsKey(pstrDataFactoryName)) Then
			mDataFactoryList(pstrDataFactoryName) = dataFactory
		Else
			mDataFactoryList.Add(pstrDataFactoryName, dataFactory)
		End If
	End Sub

	''' <summary>
	''' The Dictionary indexer throws KeyNotFoundException for an absent key; CType fails if the
	''' stored value does not convert to T.
	''' </summary>
	Public Function GetApplicationArgument(Of T)(ByVal key As String) As T
		Return CType(ApplicationArguments(key), T)
	End Function

	''' <summary>
	''' Uses this instance's default factory, but the schema itself is still looked up through Get.
	''' </summary>
	Public Function GetColumnMaxLength(Of T As DBObject)(ByVal columnName As String) As Integer
		Return GetColumnMaxLength(Of T)(DataFactory, columnName)
	End Function

	Public Function GetDbObjectTableSchema(Of T As DBObject)() As TableSchema
		Return GetDbObjectTableSchema(Of T)(DataFactory)
	End Function

	''' <summary>
	''' Drops every cached schema without calling Dispose on them, unlike Dispose.
	''' </summary>
	Public Sub ClearTableSchema()
		mConnectionTableSchema.Clear()
	End Sub

	Public Sub ClearTableSchema(ByVal tableSchemaDataFactory As DataFactory)
		If (mConnectionTableSchema.ContainsKey(tableSchemaDataFactory.Connection.GetHashCode)) Then
			' Removes the cached schemas of every table for that factory's connection.
			mConnectionTableSchema.Remove(tableSchemaDataFactory.Connection.GetHashCode)
		End If
	End Sub

	Public Sub ClearTableSchema(ByVal tableSchemaDataFactory As DataFactory, ByVal tableName As String)
		If mConnectionTableSchema.ContainsKey(tableSchemaDataFactory.Connection.GetHashCode) Then
			Dim dictTables As Dictionary(Of String, TableSchema) = mConnectionTableSchema.Item(tableSchemaDataFactory.Connection.GetHashCode)
			If (dictTables.ContainsKey(tableName.ToUpper)) Then
				' Upper-cases the name to match the keys TableSchema uses.
				dictTables.Remove(tableName.ToUpper)
			End If
		End If
	End Sub

End Class
End Namespace
