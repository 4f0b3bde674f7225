' Class attribute that maps a DBObject type to a table, its primary key, an identity flag, an NDM
' object column and a mapping-check mode. Shared lookups use the process-wide DbMappingCache when
' one is set and otherwise read the attribute by reflection. Lookups by table name work only with
' the cache. The cache is set by SetDbMappingCache or GetMappingInitByAssembly and removed by
' ResetDbMappingCache.
Imports System.Reflection
Imports PELNOVAN.Tools.Extensions

Namespace DBObject
<AttributeUsage(AttributeTargets.Class, Inherited:=False, AllowMultiple:=False)> _
Public Class DBMapping
	Inherits System.Attribute

	Public Const DefaultNdmObjectGuidColumnName = "ObjectGuid"

	Public Shared Function GetMapping(Of T As DBObject)() As DBMapping
		Return GetMapping(GetType(T))
	End Function

	''' <summary>
	''' One cache for the whole process. While it is Nothing, type lookups fall back to reading the
	''' attribute.
	''' </summary>
	Private Shared _dbMappingCache As DbMappingCache

	''' <summary>
	''' With a cache set, a type that is missing or mapped to more than one table throws. Without
	''' one, a class lacking the attribute yields Nothing.
	''' </summary>
	Public Shared Function GetMapping(ByVal type As Type) As DBMapping
		DBObject.EnsureIsAssignableFrom(type)

		If _dbMappingCache IsNot Nothing Then
			Return _dbMappingCache.GetDbMapping(type)
		Else
			Return CType(Attribute.GetCustomAttribute(type, GetType(DBMapping)), DBMapping)
		End If
	End Function

	''' <summary>
	''' Builds the cache only if none exists; later calls return the existing cache and ignore the
	''' list. Each listed type stands for the whole assembly that contains it.
	''' </summary>
	Public Shared Function GetMappingInitByAssembly(assemblyListe As List(Of Type)) As DbMappingCache
		If _dbMappingCache Is Nothing Then
			_dbMappingCache = DbMappingCache.FromAssemblyList(assemblyListe)
		End If

		Return _dbMappingCache
	End Function

	''' <summary>
	''' Throws InvalidOperationException unless a cache is set. The lookup is a plain Dictionary key
	''' match on the table name.
	''' </summary>
	Public Shared Function GetMapping(tablename As String) As DBMapping
		tablename.Check4ArgumentNullOrEmpty(NameOf(tablename), $"String must not be empty.")

		EnsureDbMappingCacheIsUsed()
		Return _dbMappingCache.GetDbMapping(tablename)
	End Function

	Public Shared Function GetTableName(Of T As DBObject)() As String
		Return GetTableName(GetType(T))
	End Function

	Public Shared Function GetTableName(ByVal type As Type) As String
		Return GetMapping(type).TableName
	End Function

	''' <summary>
	''' Same cache requirement as the lookup of the mapping by table name.
	''' </summary>
	Public Shared Function GetDbObjectType(tableName As String) As Type
		tableName.Check4ArgumentNullOrEmpty(NameOf(tableName), "String must not be empty.")

		EnsureDbMappingCacheIsUsed()
		Return _dbMappingCache.GetDbObjectType(tableName)
	End Function

	Public Shared Sub SetDbMappingCache(cache As DbMappingCache)
		_dbMappingCache = cache
	End Sub

	Public Shared Sub ResetDbMappingCache()
		_dbMappingCache = Nothing
	End Sub

	Private Shared Sub EnsureDbMappingCacheIsUsed()
		If _dbMappingCache Is Nothing Then
			Throw New InvalidOperationException($"Das Abrufen des DbMappings via Tabellen-Name ist nur unter Verwendung des Caches (siehe Methode [{NameOf(SetDbMappingCache)}]) möglich.")
		End If
	End Sub

	''' <summary>
	''' Constructor parameters left out keep the field defaults: IdentityPK True and NDMObjectColumn
	''' "ObjectGuid".
	''' </summary>
	Public Sub New(ByVal pstrTableName As String, ByVal pstrPrimaryKey As String, Optional ByVal penMappingCheck As MappingCheckID = MappingCheckID.Enabled)
		mstrTableName = pstrTableName
		mstrPrimaryKey = pstrPrimaryKey
		menMappingCheck = penMappingCheck
	End Sub

	Public Sub New(ByVal pstrTableName As String, ByVal pstrPrimaryKey As String, ByVal pbIdentityPK As Boolean, Optional ByVal penMappingCheck As MappingCheckID = MappingCheckID.Enabled)
		mstrTableName = pstrTableName
		mstrPrimaryKey = pstrPrimaryKey
		mbIdentityPK = pbIdentityPK
		menMappingCheck = penMappingCheck
	End Sub

	Public Sub New(ByVal pstrTableName As String, ByVal pstrPrimaryKey As String, ByVal pstrNDMObjectColumn As String, Optional ByVal penMappingCheck As MappingCheckID = MappingCheckID.Enabled)
		mstrTableName = pstrTableName
		mstrPrimaryKey = pstrPrimaryKey
		mstrNDMObjectColumn = pstrNDMObjectColumn
		menMappingCheck = penMappingCheck
	End Sub

	Public Sub New(ByVal pstrTableName As String, ByVal pstrPrimaryKey As String, ByVal pstrNDMObjectColumn As String, ByVal pbIdentityPK As Boolean, Optional ByVal penMappingCheck As MappingCheckID = MappingCheckID.Enabled)
		mstrTableName = pstrTableName
		mstrPrimaryKey = pstrPrimaryKey
		mstrNDMObjectColumn = pstrNDMObjectColumn
		mbIdentityPK = pbIdentityPK
		menMappingCheck = penMappingCheck
	End Sub

	Public ReadOnly Property TableName() As String
		Get
			Return mstrTableName
		End Get
	End Property

	Public ReadOnly Property PrimaryKey() As String
		Get
			Return mstrPrimaryKey
		End Get
	End Property

	Public ReadOnly Property IdentityPK() As Boolean
		Get
			Return mbIdentityPK
		End Get
	End Property

	Public ReadOnly Property NDMObjectColumn() As String
		Get
			Return mstrNDMObjectColumn
		End Get
	End Property

	Public ReadOnly Property MappingCheck() As MappingCheckID
		Get
			Return menMappingCheck
		End Get
	End Property

	Public ReadOnly Property DefaultSelect() As String
		Get
			' Example: TableName "Orders" gives "SELECT * FROM Orders".
			Return "SELECT * FROM " & TableName()
		End Get
	End Property

	Public ReadOnly Property DefaultSelect(ByVal pbSelectAllOnlyForMappingTable As Boolean) As String
		Get
			If pbSelectAllOnlyForMappingTable Then
				' Example: "Orders" gives "SELECT [Orders].* FROM [Orders]", which keeps only this
				' table's columns if joins are appended.
				Return String.Format("SELECT [{0}].* FROM [{1}]", TableName, TableName)
			Else
				Return DefaultSelect
			End If
		End Get
	End Property

	Public ReadOnly Property DefaultPKSelect() As String
		Get
			' Example: "Orders" with key "OrderId" gives "SELECT OrderId FROM Orders".
			Return "SELECT " & PrimaryKey() & " FROM " & TableName()
		End Get
	End Property

	''' <summary>
	''' Example: "Orders.OrderId".
	''' </summary>
	Public Overrides Function ToString() As String
		Return TableName & "." & PrimaryKey
	End Function

	Private ReadOnly mstrTableName As String
	Private ReadOnly mstrPrimaryKey As String
	''' <summary>
	''' Default for the constructors that take no identity flag.
	''' </summary>
	Private ReadOnly mbIdentityPK As Boolean = True
	''' <summary>
	''' Default for the constructors that take no NDM column.
	''' </summary>
	Private ReadOnly mstrNDMObjectColumn As String = DefaultNdmObjectGuidColumnName
	Private ReadOnly menMappingCheck As MappingCheckID

	Public Enum MappingCheckID
		Enabled = 1
		''' <summary>
		''' The values start at 1, so the enum's zero default matches neither member.
		''' </summary>
		Disabled = 2
	End Enum

End Class
End Namespace
