' Maps table names to items that pair a DBMapping with its DBObject type. It can be filled from
' the NDM environment's object tables through a caller callback, or by scanning whole assemblies
' for DBObject subclasses. Lookups by table name index the dictionary directly. Lookups by type
' scan every entry and require exactly one match.
Imports System.Reflection
Imports PELNOVAN.Tools.Extensions

Namespace DBObject
Public Class DbMappingCache
	''' <summary>
	''' For each NDM object table, the callback returns the item to cache, or Nothing to skip that
	''' table.
	''' </summary>
	Public Shared Function FromNdmObjectTables(getDbMappingCacheItem As Func(Of String, DbMappingCacheItem)) As DbMappingCache
		getDbMappingCacheItem.Check4ArgumentNull(NameOf(getDbMappingCacheItem))

		Dim cache = New DbMappingCache()
		For Each ndmObjTable In NDM.Environment.Get().ObjectTables
			Dim dbMappingCacheItem = getDbMappingCacheItem(ndmObjTable.Tablename)
			If dbMappingCacheItem IsNot Nothing Then
				cache.Add(dbMappingCacheItem.DbMapping, dbMappingCacheItem.DbObjectType)
			End If
		Next

		Return cache
	End Function

	Public Shared Function FromAssemblyList(assemblyListe As List(Of Type)) As DbMappingCache
		Dim cache = New DbMappingCache()

		For Each assemblyType In assemblyListe
			' IsSubclassOf leaves out DBObject itself and keeps only derived types.
			Dim types = Assembly.GetAssembly(assemblyType).GetTypes().
				Where(Function(t) t.IsSubclassOf(GetType(DBObject)))

			Dim items = types.Select(Function(t) New DbMappingCacheItem(DBMapping.GetMapping(t), t))

			For Each item In items
				' Types without a DBMapping attribute produce a Nothing mapping and are skipped
				' here.
				If item.DbMapping IsNot Nothing Then
					cache.Add(item)
				End If
			Next
		Next

		Return cache
	End Function

	Private ReadOnly _mapping As Dictionary(Of String, DbMappingCacheItem)

	Public Sub New()
		_mapping = New Dictionary(Of String, DbMappingCacheItem)()
	End Sub

	Public Sub Add(dbMappingCacheItem As DbMappingCacheItem)
		dbMappingCacheItem.Check4ArgumentNull(NameOf(dbMappingCacheItem))

		Add(dbMappingCacheItem.DbMapping, dbMappingCacheItem.DbObjectType)
	End Sub

	Public Sub Add(dbMapping As DBMapping, dbObjectType As Type)
		dbMapping.Check4ArgumentNull(NameOf(dbMapping))
		dbObjectType.Check4ArgumentNull(NameOf(dbObjectType))
		' Rejects types that are not DBObject classes before they enter the cache.
		DBObject.EnsureIsAssignableFrom(dbObjectType)

		_mapping.AddIfNotContainsKey(dbMapping.TableName, New DbMappingCacheItem(dbMapping, dbObjectType))
	End Sub

	Friend Function GetDbMapping(dbObjectType As Type) As DBMapping
		DBObject.EnsureIsAssignableFrom(dbObjectType)

		' Linear scan over all entries. One type mapped to two tables makes lookup by type
		' ambiguous, so it throws.
		Dim dbMappingCacheItemListe = Linq.Enumerable.ToArray(Linq.Enumerable.Where(_mapping.Values, Function(v) v.DbObjectType = dbObjectType))
		If dbMappingCacheItemListe.Length > 1 Then
			Throw New InvalidOperationException($"Es gibt mehrere DbMappings für das DbObject [{dbObjectType.Name}]. " &
				"Um Das Mapping eindeutig zu identifizieren, muss über den Tabellen-Name gesucht werden (siehe andere Signatur)")
		End If

		Dim dbMappingCacheItem = dbMappingCacheItemListe.SingleOrDefault()
		If dbMappingCacheItem Is Nothing Then
			Throw New InvalidOperationException($"Es wurde kein DbMapping für das DbObject [{dbObjectType.Name}] gefunden. " &
				"Dieses DbMapping muss dem Mapping-Cache hinzugefügt werden.")
		End If

		Return dbMappingCacheItem.DbMapping
	End Function

	Friend Function GetDbMapping(tableName As String) As DBMapping
		' The Dictionary indexer throws KeyNotFoundException for an unknown table name.
		Return _mapping(tableName).DbMapping
	End Function

	Friend Function GetDbObjectType(tableName As String) As Type
		' The ?. guards only a stored Nothing item; an unknown name still throws at the indexer.
		Return _mapping(tableName)?.DbObjectType
	End Function
End Class
End Namespace
