' Registers a table for NDM change monitoring and links each of its rows to an ndmObjects entry.
' The constructor only stores settings, and Update runs the steps in a fixed order. First a row
' describing the table goes into ndmObjectTables, even when the table itself is absent. If the
' table exists, its GUID column is added if missing, filled wherever it is NULL, and made NOT
' NULL. Each row's GUID is then inserted into ndmObjects, the column gets a foreign key to
' ndmObjects, and optionally a unique index.
Imports Nova.NDM
Imports Nova.Utility
Imports SqlKata

Namespace NDM.DBUpdate
Public Class AddTableToNdmObservation
    Inherits Nova.DBUpdate.BaseTask

    Private ReadOnly _tableGuid As Guid
    Private ReadOnly _tableName As String
    Private ReadOnly _changeManagement As ObjectTable.ChangeManagementID
    Private ReadOnly _languageDependent As Boolean
    Private ReadOnly _objectGuidColumnName As String
    Private ReadOnly _ndmObjectsObjectGuidColumnName As String
    Private ReadOnly _createUniqueIndexOnObjectGuid As Boolean
    ''' <summary>
    ''' For these nullable flags, Nothing means the matching column is left out of the
    ''' ndmObjectTables insert altogether, rather than being written as False.
    ''' </summary>
    Private ReadOnly _canHaveMembers As Boolean?
    Private ReadOnly _isPublicationObject As Boolean?
    Private ReadOnly _isClientReleaseDependent As Boolean?
    Private ReadOnly _isReleasedWithParent As Boolean?

    Public Sub New(dbUpdateModule As String,
                   dbUpdateVersion As Double,
                   tableName As String,
                   changeManagement As ObjectTable.ChangeManagementID,
                   tableGuid As Guid,
                   Optional languageDependent As Boolean = False,
                   Optional objectGuidColumnName As String = "ObjectGuid",
                   Optional ndmObjectsObjectGuidColumnName As String = "ObjectGuid",
                   Optional createUniqueIndexOnObjectGuid As Boolean = True,
                   Optional canHaveMembers As Boolean? = Nothing,
                   Optional isPublicationObject As Boolean? = Nothing,
                   Optional isClientReleaseDependent As Boolean? = Nothing,
                   Optional isReleasedWithParent As Boolean? = Nothing)
        MyBase.New(dbUpdateModule,
                   dbUpdateVersion,
                   $"Fügt die Tabelle {tableName} der NDM-Überwachung hinzu.")
        _tableName = tableName
        _changeManagement = changeManagement
        _languageDependent = languageDependent
        _objectGuidColumnName = objectGuidColumnName
        _ndmObjectsObjectGuidColumnName = ndmObjectsObjectGuidColumnName
        _createUniqueIndexOnObjectGuid = createUniqueIndexOnObjectGuid
        _tableGuid = tableGuid
        _canHaveMembers = canHaveMembers
        _isPublicationObject = isPublicationObject
        _isClientReleaseDependent = isClientReleaseDependent
        _isReleasedWithParent = isReleasedWithParent
    End Sub

    Public Overrides Sub Update()
        ' Each step depends on the one before it. NOT NULL can only be set once no NULLs remain,
        ' and the foreign key is created only after every existing GUID has a matching ndmObjects
        ' row.
        InsertNdmObjectTable()
        If TableExists() Then
            If Not HasGuidColumn() Then
                AddGuidColumn()
            End If
            ' This also runs when the column already existed, so rows that were added earlier
            ' without a GUID get one too; NEWID gives each row its own value.
            FillGuidColumnWhereEmpty()
            If GuidColumnCanBeNull() Then
                AddGuidColumnNotNullConstraint()
            End If
            InsertNdmObjects(GetExistingGuids())
            InsertObjectGuidForeignKey()
            If _createUniqueIndexOnObjectGuid Then
                CreateObjectGuidIndex()
            End If
        End If
    End Sub

    Private Sub InsertNdmObjectTable()
        Dim row As New Dictionary(Of String, Object) From {
            {"Tablename", _tableName},
            {"ChangeManagement", CByte(_changeManagement)},
            {"TableGuid", _tableGuid}
        }
        ' IsLanguageDependent is written only if ndmObjectTables has that column, which NDM 1.001
        ' adds, so the task also works on a schema without it.
        If HasLanguageDependentColumn() Then
            row.Add("IsLanguageDependent", _languageDependent)
        End If
        If _canHaveMembers.HasValue Then
            row.Add("CanHaveMembers", _canHaveMembers.Value)
        End If
        If _isPublicationObject.HasValue Then
            row.Add("IsPublicationObject", _isPublicationObject.Value)
        End If
        If _isClientReleaseDependent.HasValue Then
            row.Add("IsClientReleaseDependent", _isClientReleaseDependent.Value)
        End If
        If _isReleasedWithParent.HasValue Then
            row.Add("IsReleasedWithParent", _isReleasedWithParent.Value)
        End If
        Dim q = New Query("ndmObjectTables").AsInsert(row)
        DataFactory.Executer(q, 30).NonQuery()
    End Sub

    Private Sub AddGuidColumn()
        Dim sql = $"ALTER TABLE {_tableName} ADD {_objectGuidColumnName} uniqueidentifier NULL"
        DataFactory.Executer(sql).NonQuery()
    End Sub

    Private Sub FillGuidColumnWhereEmpty()
        Dim sql = $"UPDATE {_tableName} SET {_objectGuidColumnName}=NEWID() WHERE {_objectGuidColumnName} IS NULL"
        DataFactory.Executer(sql).NonQuery()
    End Sub

    Private Function GuidColumnCanBeNull() As Boolean
        Dim sql = "SELECT IS_NULLABLE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME=@Table AND COLUMN_NAME=@Column"
        ' Table and column names are passed as parameters, and INFORMATION_SCHEMA reports
        ' nullability as the text YES or NO, compared here ignoring case.
        Dim isNullable = DataFactory.Executer(sql, New With {.Table = _tableName, .Column = _objectGuidColumnName}).ToString()
        Return String.Equals(isNullable, "YES", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub AddGuidColumnNotNullConstraint()
        Dim sql = $"ALTER TABLE {_tableName} ALTER COLUMN {_objectGuidColumnName} uniqueidentifier NOT NULL"
        DataFactory.Executer(sql).NonQuery()
    End Sub

    ''' <summary>
    ''' Sends one INSERT per GUID, so a table with 1000 rows costs 1000 statements; the target
    ''' column in ndmObjects is the configurable one.
    ''' </summary>
    Private Sub InsertNdmObjects(guids As IEnumerable(Of Guid))
        Dim sql = $"INSERT INTO ndmObjects (TableGuid, {_ndmObjectsObjectGuidColumnName}) VALUES (@TableGuid, @Guid)"
        For Each guid In guids
            DataFactory.Executer(sql, New With {.TableGuid = _tableGuid, .Guid = guid}).NonQuery()
        Next
    End Sub

    Private Sub InsertObjectGuidForeignKey()
        Dim sql = GetCreateRelationSQL(_tableName, _objectGuidColumnName, "ndmObjects", _ndmObjectsObjectGuidColumnName)
        DataFactory.Executer(sql).NonQuery()
    End Sub

    ''' <summary>
    ''' Creating a unique index fails if the table already holds duplicate GUIDs; this is only
    ''' skipped when the constructor flag is False.
    ''' </summary>
    Private Sub CreateObjectGuidIndex()
        Dim sql = GetCreateUniqueIndexSQL(_tableName, _objectGuidColumnName)
        DataFactory.Executer(sql).NonQuery()
    End Sub

    Private Function TableExists() As Boolean
        Return DataFactory.TableExists(_tableName)
    End Function

    Private Function HasLanguageDependentColumn() As Boolean
        Return HasColumn("ndmObjectTables", "IsLanguageDependent")
    End Function

    Private Function HasGuidColumn() As Boolean
        Return HasColumn(_tableName, _objectGuidColumnName)
    End Function

    Private Function HasColumn(table As String, column As String) As Boolean
        Return DataFactory.ColumnExists(table, column)
    End Function

    ''' <summary>
    ''' Deferred: the SELECT runs only when InsertNdmObjects enumerates it. Field(Of Guid) needs
    ''' non-null values, which the earlier fill and NOT NULL steps ensure.
    ''' </summary>
    Private Iterator Function GetExistingGuids() As IEnumerable(Of Guid)
        Dim sql = $"SELECT {_objectGuidColumnName} FROM {_tableName}"
        For Each dr In DataFactory.GetDataTable(sql).AsEnumerable
            Yield dr.Field(Of Guid)(_objectGuidColumnName)
        Next
    End Function
End Class
End Namespace
