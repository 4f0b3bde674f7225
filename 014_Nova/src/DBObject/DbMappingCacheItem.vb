' Immutable pair of a DBMapping and the DBObject type it belongs to, used as the value in
' DbMappingCache.
Namespace DBObject
Public Class DbMappingCacheItem
	''' <summary>
	''' Resolves the mapping through DBMapping.GetMapping, so the shared cache's rules apply when a
	''' cache is set.
	''' </summary>
	Public Shared Function FromDbObject(Of T As DBObject)() As DbMappingCacheItem
		Dim dbMapping As DBMapping = DBMapping.GetMapping(Of T)()
		Return New DbMappingCacheItem(dbMapping, GetType(T))
	End Function

	Public Sub New(dbMapping As DBMapping, dbObjectType As Type)
		_DbMapping = dbMapping
		_DbObjectType = dbObjectType
	End Sub

	Private _DbMapping As DBMapping
	Public ReadOnly Property DbMapping As DBMapping
		Get
			Return _DbMapping
		End Get
	End Property

	Private _DbObjectType As Type
	Public ReadOnly Property DbObjectType As Type
		Get
			Return _DbObjectType
		End Get
	End Property
End Class
End Namespace
