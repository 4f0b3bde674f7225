' Holds [Object], a handle on one ndmObjects row keyed by GUID, and ObjectTable, a wrapper over
' one ndmObjectTables row. Create inserts the ndmObjects row and returns an instance whose GUID
' assignment reloads it. Assigning GUID loads Exists, the matching ObjectTable, the raw
' ChildrenInfo XML and the Deleted flag. ChildrenInfo is parsed lazily from the cached XML and is
' written back as XML or as DBNull, while Deleted is written through a SqlKata update. ObjectTable
' reads its GUID, name and change-management mode once, and reads its flag columns from the kept
' row on each access.
Imports System.IO
Imports Nova.Utility
Imports System.Text
Imports PELNOVAN.Tools.Extensions

Namespace NDM
Public Class [Object]
  Private mbExists As Boolean
  Private mGUID As Guid
  ''' <summary>
  ''' Raw ChildrenInfo XML as stored in ndmObjects, or Nothing when the column is NULL.
  ''' </summary>
  Private mstrChildrenInfo As String
  Private mObjectTable As ObjectTable
  ''' <summary>
  ''' Parsed form of the XML above. It is reset to Nothing whenever the XML changes, so the getter
  ''' parses it again on the next read.
  ''' </summary>
  Private mChildrenInfo As ChildrenInfo
  Private _deleted As Boolean

  Public Shared Function Create(pstrTableName As String) As [Object]
    ' Creates the object under a new random GUID.
    Return Create(pstrTableName, Guid.NewGuid)
  End Function

  Public Shared Function Create(pstrTableName As String, pGUID As Guid) As [Object]
    Dim Factory As DataFactory
    Dim ObjectTable As ObjectTable

    ' The table name must resolve through Environment's ObjectTable lookup, otherwise nothing is
    ' inserted and an exception is raised.
    ObjectTable = Environment.Get.ObjectTable(pstrTableName)
    If ObjectTable Is Nothing Then
      Throw New Exception("Unbekannte Tabelle [" & pstrTableName & "]; (ndmObjectTables)")
    End If

    Factory = Environment.Get.DataFactory
    Factory.Executer(
      "INSERT INTO ndmObjects (ObjectGUID, TableGuid) VALUES(@GUID, @TableGuid)", New With {.GUID = pGUID, .TableGuid = ObjectTable.TableGuid}
    ).NonQuery()

    ' The object initializer runs the GUID setter, which reads back the row just inserted, so the
    ' returned instance already has Exists True and its ObjectTable set.
    Return New [Object] With {.GUID = pGUID}
  End Function

  Property GUID As Guid
    Get
      Return mGUID
    End Get
    Set(pGUID As Guid)
      Dim strSQL As String
      Dim Fact As DataFactory
      Dim DA As IDbDataAdapter = Nothing
      Dim DT As DataTable
      Dim DS As DataSet
      Dim Com As IDbCommand = Nothing
      Dim R As DataRow

      DS = New DataSet
      Try
        ' mGUID is assigned before the query, so the GUID is kept even when no row is found and
        ' Exists ends up False.
        mGUID = pGUID
        strSQL = "SELECT * FROM ndmObjects WHERE ObjectGUID = @GUID; "
        Fact = Environment.Get.DataFactory
        Com = Fact.GetCommand(strSQL, "@GUID", mGUID)
        DA = Fact.GetDataAdapter(Com, False)
        DA.Fill(DS)

        If DS.Tables(0).Rows.Count > 0 Then
          DT = DS.Tables(0)
          R = DT.Rows(0)
          mbExists = True

          If R.Item("ChildrenInfo") Is DBNull.Value Then
            mstrChildrenInfo = Nothing
          Else
            mstrChildrenInfo = CStr(R.Item("ChildrenInfo"))
          End If
          ' The parsed cache is cleared so that ChildrenInfo parses the XML just loaded instead of
          ' an older one.
          mChildrenInfo = Nothing

          With R
            Dim TableGuid = .Field(Of Guid)("TableGuid")
            ' First raises an exception when no registered ObjectTable has this TableGuid, so a
            ' row pointing to an unknown table makes the GUID assignment fail.
            mObjectTable = Environment.Get.ObjectTables.First(Function(o)
                                                                 Return o.TableGuid = TableGuid
                                                               End Function)
            ' If the Deleted column is absent, _deleted keeps its prior value, which is False on a
            ' new instance.
            If .Table.Columns.Contains("Deleted") Then
              _deleted = .Field(Of Boolean?)("Deleted").GetValueOrDefault
            End If

          End With
        Else
          mbExists = False
          mObjectTable = Nothing
          mstrChildrenInfo = Nothing
          mChildrenInfo = Nothing
          _deleted = False
        End If

      Catch ex As Exception
        Throw
      Finally
        ' The command and the adapter are disposed whether or not the load succeeded.
        DataFactory.Dispose(Com)
        DataFactory.Dispose(DA)
      End Try
    End Set
  End Property

  ''' <summary>
  ''' Existiert diese Instanz in der DB?
  ''' </summary>
  Public ReadOnly Property Exists As Boolean
    Get
      Return mbExists
    End Get
  End Property

  ''' <summary>
  ''' Tabelle / Objekt-Entität
  ''' </summary>
  Public ReadOnly Property ObjectTable As ObjectTable
    Get
      If Not Exists Then Return Nothing
      Return mObjectTable
    End Get
  End Property

  ''' <summary>
  ''' Aus ndmObjectGenerations die letzte Generation erhalten / NULL = letzte Generation = Aktuelle Version
  ''' </summary>
  Public ReadOnly Property LastGeneration As Generation
    Get
      If Not Exists Then Return Nothing
      Return Generation.GetLastGeneration(GUID)
    End Get
  End Property

  ''' <summary>
  ''' Aus ndmObjectGenerations die erste Generation erhalten / NULL = Es existiert keine Generation; Datensatz gelöscht
  ''' </summary>
  Public ReadOnly Property FirstGeneration As Generation
    Get
      If Not Exists Then Return Nothing
      Return Generation.GetFirstGeneration(GUID)
    End Get
  End Property

  Public ReadOnly Property Generations As List(Of Generation)
    Get
      If Not Exists Then Return Nothing
      ' The generations are copied into a List, so later changes in the database do not show up in
      ' it.
      Return Generation.GetGenerations(GUID).ToList
    End Get
  End Property

  ''' <summary>
  ''' Liefert die relevanten Kind-Objekte zurück
  ''' </summary>
  Public Property ChildrenInfo As ChildrenInfo
    Get
      ' The XML is parsed only on the first read after a load or a write, and the result is cached
      ' in mChildrenInfo.
      If mstrChildrenInfo IsNot Nothing AndAlso mChildrenInfo Is Nothing Then mChildrenInfo = ChildrenInfo.FromXML(mstrChildrenInfo)
      Return mChildrenInfo
    End Get
    Set(pprop As ChildrenInfo)
      Dim Com As IDbCommand = Nothing
      Dim strSQL As String
      Dim SW As New StringBuilder

      ' Writing requires an existing ndmObjects row.
      If Not mbExists Then Throw New Exception("Das NDM-Object [" & mGUID.ToString & "] existiert nicht.")

      Try
        strSQL = "UPDATE ndmObjects SET ChildrenInfo = @Info WHERE ObjectGUID = @GUID"
        Com = Environment.Get.DataFactory.GetCommand(strSQL)

        ' An empty child list is stored as NULL rather than as an empty XML document, so a later
        ' read gives a ChildrenInfo of Nothing.
        If pprop.Children.Count > 0 Then
          pprop.GetDocument.Save(New StringWriter(SW))
          DataFactory.AddParameter(Com, "@Info", SW.ToString)
        Else
          DataFactory.AddParameter(Com, "@Info", DBNull.Value)
        End If

        DataFactory.AddParameter(Com, "@GUID", mGUID)
        Com.ExecuteNonQuery()
        ' The cache is updated only after the UPDATE succeeds. mChildrenInfo is cleared, so the
        ' next read parses the saved XML rather than returning pprop.
        mstrChildrenInfo = If(pprop.Children.Count > 0, SW.ToString, Nothing)
        mChildrenInfo = Nothing

      Catch ex As Exception
        Throw
      Finally
        DataFactory.Dispose(Com)
      End Try
    End Set
  End Property

  Property Deleted As Boolean
    Get
      Return _deleted
    End Get
    Set(value As Boolean)
      ' Builds UPDATE ndmObjects SET Deleted = value WHERE ObjectGuid = GUID. It does not check
      ' Exists, so for a missing row it changes nothing in the database but still sets the local
      ' flag.
      Dim R = CType(New SqlKata.Query("ndmObjects"), SqlKata.Query)?.Where("ObjectGuid", GUID) _
                                                              .AsUpdate(New With {.Deleted = value})

      Environment.Get.DataFactory.Executer(R, 30).NonQuery()
      _deleted = value
    End Set
  End Property
End Class

Public Class ObjectTable
  Public Shared Function NDMExists(pFactory As Nova.Utility.DataFactory) As Boolean
    ' True when the ndmObjectTables metadata table exists in the database.
    NDMExists = pFactory.Exists("ndmObjectTables")
  End Function

  Public Shared Function HandledByNDM(pstrTable As String, pFactory As Nova.Utility.DataFactory) As Boolean
    Dim strSQL As String

    ' Without the metadata table no table counts as handled, and the query below is never sent.
    If Not NDMExists(pFactory) Then Return False

    ' The name is compared with LIKE, so wildcard characters in pstrTable act as patterns. Any
    ' count above zero means the table is handled.
    strSQL = "SELECT COUNT(*) FROM ndmObjectTables WHERE TableName LIKE @TableName"
    Using hCom As IDbCommand = pFactory.GetCommand(strSQL)
      DataFactory.AddParameter(hCom, "TableName", pstrTable, 100)
      Return pFactory.Executer(hCom).ToInteger > 0
    End Using
  End Function

  Public Sub New(pRow As DataRow)
    pRow.Check4ArgumentNull("pRow", Nothing)
    _Row = pRow

    With Row
      _TableGuid = .Field(Of Guid)("TableGuid")
      _Tablename = .Field(Of String)("Tablename")
      ' The ChangeManagement column is read directly as the Byte-based enum below.
      _ChangeManagement = .Field(Of ChangeManagementID)("ChangeManagement")
    End With
  End Sub

  Public ReadOnly Property Row As DataRow

  Public ReadOnly Property TableGuid As Guid

  Public ReadOnly Property Tablename As String

  Public Enum ChangeManagementID As Byte
    None = 0
    Log = 1
    LogWithChanges = 2
    LogWithChangesAndChildrenInfo = 3
    LogSingleGenerationPerActionType = 4
  End Enum

  Public ReadOnly Property ChangeManagement As ChangeManagementID
  Public ReadOnly Property IsLanguageDependent As Boolean
    Get
      ' Flags are read from the kept row on every access. A DBNull in one of these columns makes
      ' Field(Of Boolean) throw.
      Return Row.Field(Of Boolean)("IsLanguageDependent")
    End Get
  End Property

  Public ReadOnly Property CanHaveMembers As Boolean
    Get
      Return Row.Field(Of Boolean)("CanHaveMembers")
    End Get
  End Property

  Public ReadOnly Property IsPublicationObject As Boolean
    Get
      Return Row.Field(Of Boolean)("IsPublicationObject")
    End Get
  End Property

  Public ReadOnly Property IsClientReleaseDependent As Boolean
    Get
      Return Row.Field(Of Boolean)("IsClientReleaseDependent")
    End Get
  End Property

  Public ReadOnly Property IsReleasedWithParent As Boolean
    Get
      Return Row.Field(Of Boolean)("IsReleasedWithParent")
    End Get
  End Property

  Public ReadOnly Property ShareToDosWithParents As Boolean
    Get
      Return Row.Field(Of Boolean)("ShareToDosWithParents")
    End Get
  End Property
End Class
End Namespace
