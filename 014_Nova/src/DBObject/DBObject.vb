' Represents one row of a mapped database table, held in a private single-row DataTable copy that
' is written back through a data adapter. A row gets into the object in one of three ways: by
' setting ID, which reloads the record by primary key through GetTable and GetRow; by
' ReadFromDataRow, which imports a copy of an existing row; or by NewRow, which creates a detached
' empty row. The value -1 in the ID field marks an unsaved record, and IsNewRow, Update, Cancel,
' Refresh and InnerUpdate all test for it. Update and Delete wrap the adapter write in a
' transaction on the object's DataFactory and, for NDM-handled tables, also on the NDM
' environment's DataFactory; they then record an NDM generation in the context. The NDM object,
' the preserved GUID and the affected clients carry NDM data between these steps, and Reset clears
' them.
Imports System.Reflection
Imports Nova.DBObject.Context
Imports Nova.Extensions
Imports Nova.Utility
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions
Imports SqlKata

Namespace DBObject

    ''' <summary>
    ''' The shared GetDBObject overloads create subclasses with Activator.CreateInstance and a
    ''' single DBObjectArgs argument, so every concrete subclass used with them needs a public
    ''' constructor taking DBObjectArgs.
    ''' </summary>
    Public MustInherit Class DBObject

#Region " Attribute "

        ''' <summary>Objekt-ID</summary>
        Private mintID As Integer

        ''' <summary>Objekt-ID vor dem NewRow</summary>
        ''' <remarks>Wird benötigt, falls ein ReFill vorgenommen werden soll, aber vorher ein NewRow durchgeführt wurde</remarks>
        Private mintIDBeforeNewRow As Integer

        ''' <summary>die aktuelle DB-Verbindung</summary>
        Protected mDataFactory As DataFactory

        ''' <summary>stellt das DataMapping bereit</summary>
        Private mMapping As DBMapping

        ''' <summary>Container für die DataObjects</summary>
        Protected mDBDataFactory As DBDataFactory

        ''' <summary>row des aktuellen Satzes</summary>
        Private mRow As DataRow

        ''' <summary>Kopie des DB-Objekts</summary>
        Protected WithEvents mTable As DataTable

        ''' <summary>
        ''' NDMObject creates this lazily from the row's NDM column, and Update replaces it with the
        ''' newly created object for added rows. Reset sets it back to Nothing, so every reload
        ''' reads it afresh.
        ''' </summary>
        Private mNDMObject As Nova.NDM.Object


        ''' <summary>
        ''' NewRow sets this from an NdmObjectGuidNewRowContext, and CreateNdmGeneration sets it
        ''' from the NDM object it logs. When it has a value, Update uses it as the GUID for an
        ''' added record, and GetPreservedNdmObjectGuidOrObjectGuid prefers it over NDMObject.
        ''' </summary>
        Private _preservedNdmObjectGuid As Guid?
        ''' <summary>
        ''' Delete fills this before InnerDelete runs, so that CreateGenerationClients can reuse
        ''' clients computed while the record still existed. Reset clears it.
        ''' </summary>
        Private _preservedAffectedClients As ICollection(Of Guid)

#End Region

#Region " Shared Methods "

        ''' <summary>
        ''' Builds a command from the SQL text and disposes it after the object is built.
        ''' ReadFromDataRow imports a copy of the fetched row, so the returned object no longer
        ''' depends on the command.
        ''' </summary>
        Public Shared Function GetDBObject(Of T As DBObject)(sql As String, dataFactory As DataFactory) As T
            Using cmd As IDbCommand = dataFactory.GetCommand(sql)
                Return GetDBObject(Of T)(cmd, dataFactory)
            End Using
        End Function

        ''' <summary>
        ''' Passes no mapping. The DBObjectArgs constructor of DBObject then falls back to
        ''' DBMapping.GetMapping for the concrete type when the args carry no mapping.
        ''' </summary>
        Public Shared Function GetDBObject(Of T As DBObject)(cmd As IDbCommand, dataFactory As DataFactory) As T
            Return DirectCast(GetDBObject(GetType(T), cmd, dataFactory, Nothing), T)
        End Function

        ''' <summary>
        ''' SqlKata query overloads compile the query into a command through the DataFactory,
        ''' passing the fixed value 30 along, and then share the command-based path.
        ''' </summary>
        Public Shared Function GetDBObject(Of T As DBObject)(query As Query, dataFactory As DataFactory) As T
            Using cmd As IDbCommand = dataFactory.GetCommand(query, 30)
                Return GetDBObject(Of T)(cmd, dataFactory)
            End Using
        End Function

        Public Shared Function GetDBObject(type As Type, sql As String, dataFactory As DataFactory) As DBObject
            Using cmd As IDbCommand = dataFactory.GetCommand(sql)
                Return GetDBObject(type, cmd, dataFactory, Nothing)
            End Using
        End Function

        Public Shared Function GetDBObject(type As Type, query As Query, dataFactory As DataFactory) As DBObject
            Using cmd As IDbCommand = dataFactory.GetCommand(query, 30)
                Return GetDBObject(type, cmd, dataFactory, Nothing)
            End Using
        End Function

        Public Shared Function GetDBObject(type As Type, query As Query, dataFactory As DataFactory,
                                    Optional dbMapping As DBMapping = Nothing) As DBObject
            Using cmd As IDbCommand = dataFactory.GetCommand(query, 30)
                Return GetDBObject(type, cmd, dataFactory, dbMapping)
            End Using
        End Function

        ''' <summary>
        ''' Checks the type first, then fetches at most one row. The instance is created even when
        ''' no row matches, so callers get an object with Exists False instead of Nothing. For
        ''' example, a query that matches nothing returns an object whose Row is Nothing and whose
        ''' ID keeps its default of 0. IsNullOrNotExists covers both outcomes with a single test.
        ''' </summary>
        Public Shared Function GetDBObject(type As Type, cmd As IDbCommand, dataFactory As DataFactory,
                            Optional dbMapping As DBMapping = Nothing) As DBObject
            If Not GetType(DBObject).IsAssignableFrom(type) Then
                Dim message As String = $"Der übergebene Typ [{type.Name}] erbt nicht von [{GetType(DBObject).Name}]"
                Throw New ArgumentException(message)
            End If

            Dim row As DataRow = dataFactory.GetSingleOrDefaultDataRow(cmd)
            ' The mapping argument may be Nothing. The constructor then resolves the mapping, the
            ' DBDataFactory and, if needed, the DataFactory on its own.
            Dim result As DBObject = DirectCast(Activator.CreateInstance(type, New DBObjectArgs(dataFactory, dbMapping)), DBObject)

            If row IsNot Nothing Then
                result.ReadFromDataRow(row)
            End If

            Return result
        End Function

        ''' <summary>
        ''' Treats a missing reference and an object without a loaded row the same way, so results
        ''' of the GetDBObject overloads can be tested with one call.
        ''' </summary>
        Public Shared Function IsNullOrNotExists(pDBObject As DBObject) As Boolean
            If pDBObject Is Nothing Then
                Return True
            End If
            Return Not pDBObject.Exists
        End Function

        ''' <summary>
        ''' Checks, if the given type inherits from DBObject
        ''' </summary>
        Public Shared Function IsDBObjectClass(pType As Type) As Boolean
            ' Walks the base-type chain recursively. Reaching DBObject returns True, and reaching
            ' a type with no base type returns False. For class C deriving from B deriving from
            ' DBObject, the calls visit C, B and DBObject, then return True.
            If pType.Equals(GetType(DBObject)) Then
                Return True
            ElseIf pType.BaseType Is Nothing Then
                Return False
            Else
                Return IsDBObjectClass(pType.BaseType)
            End If
        End Function

        ''' <summary>
        ''' Creates the instance with empty-resolved args, then sets ID through reflection. This
        ''' runs the ID setter, so the record is loaded from the database and Init is called. If no
        ''' record has that ID, the returned object has Exists False.
        ''' </summary>
        Public Shared Function GetDBObject(Of DBObjectType As DBObject)(ByVal pintID As Integer, ByVal pDBObjectArgs As DBObjectArgs) As DBObjectType
            Dim args(0) As Object
            args(0) = pDBObjectArgs
            Dim o As DBObjectType = CType(Activator.CreateInstance(GetType(DBObjectType), args), DBObjectType)
            GetType(DBObjectType).GetProperty("ID").SetValue(o, pintID, Nothing)
            Return o
        End Function

        ''' <summary>
        ''' Validates the exception, the object and its mapping up front, because
        ''' AddInformationToException reads all three without checks.
        ''' </summary>
        Public Shared Sub AddObjectInformationToException(ByVal ex As Exception, ByVal dbo As DBObject)
            ex.Check4ArgumentNull("ex", Nothing)
            dbo.Check4ArgumentNull("dbo", Nothing)
            dbo.Mapping.Check4ArgumentNull("dbo.Mapping", Nothing)

            AddInformationToException(ex, dbo)
        End Sub

        Private Shared Sub AddInformationToException(ByVal ex As Exception, ByVal dbo As DBObject)
            'If the DBID-Exception occurs and the Mapping-Check is enabled it could be a wrong DBMapping!!!
            Dim exData As IDictionary = ex.Data
            ' IDictionary.Add throws when a key is already present. Each exception can therefore
            ' receive this information only once, for example from the DBConcurrencyException
            ' handler in InnerUpdate.
            exData.Add("ID", dbo.ID)
            exData.Add("Tabelle", dbo.Mapping.TableName)
            exData.Add("Typ", dbo.GetType())
            exData.Add("Primärschlüssel", dbo.Mapping.PrimaryKey)
            exData.Add("NdmObjectColumn", dbo.Mapping.NDMObjectColumn)
            exData.Add("MappingCheck", dbo.Mapping.MappingCheck)
        End Sub

        ''' <summary>
        ''' Performs the same test as the type-based GetDBObject overload and throws
        ''' ArgumentException for types not derived from DBObject.
        ''' </summary>
        Public Shared Sub EnsureIsAssignableFrom(ByVal type As Type)
            If Not GetType(DBObject).IsAssignableFrom(type) Then
                Dim message As String = $"Der übergebene Typ [{type.Name}] erbt nicht von [{GetType(DBObject).Name}]"
                Throw New ArgumentException(message)
            End If
        End Sub

#End Region

#Region " Konstruktoren "

        ''' <summary>
        ''' Resolves all three dependencies from the runtime type. It uses the DBDataFactory
        ''' registered for the type, or the default one, then the application DataFactory named by
        ''' it, then the type's mapping. It throws DBApplicationDataFactoryNotSet when the
        ''' application has no DataFactory under that name. No row is loaded, so the object does not
        ''' exist until ID is set, ReadFromDataRow is called or NewRow runs.
        ''' </summary>
        Public Sub New()
            Dim dbFactory As DBDataFactory = DBDataFactory.GetDBDataFactory(Me.GetType)
            If dbFactory Is Nothing Then
                dbFactory = DBDataFactory.GetDefaultDBDataFactory
            End If

            Dim dataBase As DataFactory = DBApplication.Get.DataFactory(dbFactory.DataFactoryName)
            If dataBase Is Nothing Then
                Throw New DBApplicationDataFactoryNotSet(dbFactory.DataFactoryName)
            End If

            Dim pDBMapping As DBMapping = DBMapping.GetMapping(Me.GetType)

            Call Konstruktor(dataBase, pDBMapping, dbFactory)
        End Sub

        ''' <summary>
        ''' Follows the same resolution as the parameterless constructor, but any value present in
        ''' the args replaces its lookup. A supplied DataFactory skips the DBApplication lookup and
        ''' its exception. The args object itself is dereferenced directly.
        ''' </summary>
        Public Sub New(ByVal pDBObjectArgs As DBObjectArgs)
            Dim pDataFactory As DataFactory
            Dim pDBMapping As DBMapping
            Dim pDBDataFactory As DBDataFactory

            If pDBObjectArgs.DBDataFactory Is Nothing Then
                pDBDataFactory = DBDataFactory.GetDBDataFactory(Me.GetType)
                If pDBDataFactory Is Nothing Then
                    pDBDataFactory = DBDataFactory.GetDefaultDBDataFactory
                End If
            Else
                pDBDataFactory = pDBObjectArgs.DBDataFactory
            End If

            ' The DataFactory lookup uses the DBDataFactory chosen above, so a DBDataFactory
            ' passed in the args also decides which application DataFactory is taken.
            If pDBObjectArgs.DataFactory Is Nothing Then
                pDataFactory = DBApplication.Get.DataFactory(pDBDataFactory.DataFactoryName)
                If pDataFactory Is Nothing Then
                    Throw New DBApplicationDataFactoryNotSet(pDBDataFactory.DataFactoryName)
                End If
            Else
                pDataFactory = pDBObjectArgs.DataFactory
            End If


            If pDBObjectArgs.DBMapping Is Nothing Then
                pDBMapping = DBMapping.GetMapping(Me.GetType)
            Else
                pDBMapping = pDBObjectArgs.DBMapping
            End If


            Call Konstruktor(pDataFactory, pDBMapping, pDBDataFactory)
        End Sub

        ''' <summary>
        ''' Rejects a missing mapping or DBDataFactory. The DataFactory is not checked here, because
        ''' both public constructors either take it from the args or verify the lookup result. No
        ''' row is loaded and Init is not called.
        ''' </summary>
        Private Sub Konstruktor(ByVal pDataFactory As DataFactory,
                                ByVal pDBMapping As DBMapping,
                                ByVal pDBDataFactory As DBDataFactory)


            If pDBMapping Is Nothing Then
                Throw New ArgumentNullException("pDBMapping")
            End If
            If pDBDataFactory Is Nothing Then
                Throw New ArgumentNullException("pDBDataFactory")
            End If

            Me.mMapping = pDBMapping
            Me.mDBDataFactory = pDBDataFactory
            Me.mDataFactory = pDataFactory

        End Sub

        ''' <summary>
        ''' Hook for subclasses. It runs after a row has been loaded, both from the ID setter and
        ''' from ReadFromDataRow. NewRow does not call it.
        ''' </summary>
        Protected Overridable Sub Init()
        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Objekt-ID; beim Setzen wird der Datensatz neu aus der Datenbank gelesen
        ''' </summary>
        Public Property ID As Integer
            Get
                Return mintID
            End Get
            Set(value As Integer)
                ' Setting ID always reloads, even with an unchanged value. Reset clears the NDM
                ' state, GetTable(False) queries the record by primary key, and GetRow takes its
                ' single row, returning Nothing when none is found and throwing when more than one
                ' is. Refresh and Cancel rely on this reload. For example, setting ID to 42 on a
                ' table without key 42 leaves Exists False.
                Call Reset()
                mintID = value
                ' The field must be assigned before GetTable runs, because its query parameter
                ' reads mintID directly.
                mTable = Me.GetTable(False)
                Row = GetRow()
                Call Init()
            End Set
        End Property

        ''' <summary>
        ''' Die gegenwärtige DataFactory
        ''' </summary>
        Public ReadOnly Property DataFactory As DataFactory
            Get
                Return Me.mDataFactory
            End Get
        End Property

        ''' <summary>
        ''' Die DBMapping-Informationen
        ''' </summary>
        Public Property Mapping As DBMapping
            Get
                Return Me.mMapping
            End Get
            Protected Set(value As DBMapping)
                Me.mMapping = value
            End Set
        End Property

        ''' <summary>
        ''' Data wurden gelesen
        ''' </summary>
        Public ReadOnly Property Exists As Boolean
            Get
                ' True whenever a row is held. This includes an unsaved row from NewRow and an
                ' imported row in state Deleted.
                Return Not mRow Is Nothing
            End Get
        End Property

        ''' <summary>
        ''' wird durch NewRow festgelegt
        ''' </summary>
        Public ReadOnly Property IsNewRow As Boolean
            Get
                ' Only a held row with ID -1 counts as new. After NewRow both conditions hold
                ' until InnerUpdate stores the real key in the ID field.
                If Not Exists Then
                    Return False
                Else
                    Return (Me.ID = -1)
                End If
            End Get
        End Property

        ''' <summary>
        ''' DataRow Objekt des aktuellen Datensatzes
        ''' </summary>
        Public Property Row As DataRow
            Get
                Return mRow
            End Get
            Private Set(value As DataRow)
                mRow = value
            End Set
        End Property

        ''' <summary>
        ''' lokale Kopie des DB-Objekts
        ''' </summary>
        Public ReadOnly Property Table As DataTable
            Get
                Return mTable
            End Get
        End Property

        Public ReadOnly Property TableSchema As TableSchema
            Get
                ' Fetched from DBApplication on every access, keyed by the DataFactory and the
                ' mapping's table name. This object keeps no copy.
                Return DBApplication.Get.TableSchema(Me.DataFactory, Me.Mapping.TableName)
            End Get
        End Property

        Public ReadOnly Property DataAdapter As IDbDataAdapter
            Get
                ' Builds a new adapter on each access. Callers own the adapter and release it
                ' through DataFactory.Dispose, as InnerUpdate and InnerDelete do.
                Dim adapter As IDbDataAdapter = DataFactory.GetDataAdapter(Mapping.DefaultSelect, False)
                ' Maps the table name onto a DataTable of the same name, so that adapter.Update on
                ' the row's DataSet writes the local table created by GetTable.
                adapter.TableMappings.Add(Mapping.TableName, Mapping.TableName)

                If Exists Then
                    adapter.InsertCommand = Me.TableSchema.InsertCommand
                    ' Only rows in state Added are trimmed. From each column that has a database
                    ' default and holds DBNull in the row, RemoveColumnFromInsertCommand strips
                    ' the column, so the database default applies instead of NULL. InnerUpdate
                    ' adds a NewRow row to the table before reading this property, which is what
                    ' puts the row into state Added.
                    If Row.RowState = DataRowState.Added Then
                        For Each pstrColumn As String In Me.TableSchema.DefaultConstraintColumns
                            If Row(pstrColumn) Is DBNull.Value Then
                                RemoveColumnFromInsertCommand(adapter.InsertCommand, pstrColumn)
                            End If
                        Next
                    End If
                Else
                    adapter.InsertCommand = Me.TableSchema.InsertCommand
                End If

                adapter.UpdateCommand = Me.TableSchema.UpdateCommand
                adapter.DeleteCommand = Me.TableSchema.DeleteCommand

                ' Update and Delete begin their transaction before building the adapter, so in
                ' that flow all four commands are enlisted in it.
                If Not (DataFactory.Transaction Is Nothing) Then
                    Dim transaction As IDbTransaction = DataFactory.Transaction
                    With adapter
                        .SelectCommand.Transaction = transaction
                        .InsertCommand.Transaction = transaction
                        .UpdateCommand.Transaction = transaction
                        .DeleteCommand.Transaction = transaction
                    End With
                End If

                Return adapter
            End Get
        End Property

        ''' <summary>
        ''' Gibt an, ob das DB-Objekt gelöscht werden kann.
        ''' ist nur im Stande, die Objekte zu löschen, die im DBObjectDeleteableInfo angegeben werden.
        ''' Wenn ein Objekt diese Eigenschaft überschreibt, muss man in seiner Implementierung
        ''' davon ausgehen, dass Beziehungen, die in Foreign Key-Konstraints definiert werden,
        ''' von dieser Instanz der Klasse nicht validiert werden.
        ''' Es solte deshalb unbedingt sichergestellt werden, dass die Methode zuerst den Aufruf
        ''' der Basisklasse tätig.
        ''' </summary>
        Public Overridable ReadOnly Property DeleteableInfo As DBObjectDeleteableInfo
            Get
                Return New DBObjectDeleteableInfo(True)
            End Get
        End Property

        Public ReadOnly Property NDMObject As NDM.Object
            Get

                ' Returns Nothing for an object without a row. It also returns Nothing on a table
                ' not handled by NDM unless the field was already set elsewhere.
                If Not Exists Then
                    Return Nothing

                Else

                    If Me.TableSchema.HandledByNDM Then
                        If mNDMObject Is Nothing Then
                            mNDMObject = New Nova.NDM.Object

                            Select Case Row.RowState
                                Case DataRowState.Deleted
                                    ' Current values of a deleted DataRow cannot be read, so the
                                    ' GUID of a deleted row comes from its original version.
                                    mNDMObject.GUID =
                                        N2Guid(Row(Mapping.NDMObjectColumn, DataRowVersion.Original))
                                Case Else
                                    mNDMObject.GUID = N2Guid(Row(Mapping.NDMObjectColumn))
                            End Select
                        End If
                    End If

                    Return mNDMObject

                End If

            End Get
        End Property

        ''' <summary>
        ''' Gibt an, ob im NDM bei Änderungen des Objekts die Änderungen in die NDM.ChangeLog-Tabelle geschrieben werden sollen.
        ''' </summary>
        ''' <remarks>
        ''' Diese Eigenschaft wird für das NDM-Management eingesetzt und erlaubt es bei neu angelegten Objekten, die keiner
        ''' Änderung unterworfen sind, das Eintragen eines Protokolleintrags in die Tabelle NDM.ChangeLog zu unterdrücken.
        ''' Der Default-Wert dieser Eigenschaft ist True.
        ''' </remarks>
        Public Overridable ReadOnly Property LogChanges As Boolean
            Get
                ' Returning False here suppresses only change and delete generations.
                ' CreateNdmGeneration still logs inserts in every mode.
                Return True
            End Get
        End Property

        Public ReadOnly Property PreservedNdmObjectGuid As Guid?
            Get
                Return Me._preservedNdmObjectGuid
            End Get
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' kopiert die aktuelle (im Cache befindliche) Version des DBObjects in ein (neues) leeres DBObject (bsp. fuer Bestandsaenderung)
        ''' </summary>
        Public Overridable Sub ReadFromDataRow(ByVal pRow As DataRow)
            ' Imports a copy of pRow into a fresh empty schema table, so the object no longer
            ' shares the caller's row. The copy keeps pRow's RowState and original values, and
            ' UpdateImportedRow uses them to choose between Update and Delete.
            Call Reset()

            ' ID follows the row state. Added gives -1, marking a new record. Deleted reads the
            ' key from the original version because current values are unreadable. Every other
            ' state reads the current key, so a modified row with key 7 gives ID 7.
            Select Case pRow.RowState
                Case DataRowState.Added
                    mintID = -1
                Case DataRowState.Deleted
                    mintID = N2Int(pRow(Mapping.PrimaryKey, DataRowVersion.Original))
                Case Else
                    mintID = N2Int(pRow(Mapping.PrimaryKey))
            End Select

            '//Create table
            mTable = Me.GetTable(True)
            ' Takes AllowDBNull from the matching columns of the source table before the import,
            ' so the local copy applies the same null rules as the source. Columns missing from
            ' the source keep the schema's setting.
            For Each pColumn As DataColumn In mTable.Columns
                Dim pColumnFrom As DataColumn = pRow.Table.Columns(pColumn.ColumnName)
                If Not pColumnFrom Is Nothing Then
                    pColumn.AllowDBNull = pColumnFrom.AllowDBNull
                End If
            Next

            mTable.ImportRow(pRow)
            ' The table was created empty just above, so the imported row is always at index 0.
            Row = mTable.Rows(0)
            Init()
        End Sub


        ''' <summary>
        ''' Aktualisiert die DBObject-Row (ohne Speicherung in die Datenbank!)
        ''' </summary>
        ''' <remarks>
        ''' Verwendung im Bestandsaenderungssprozess ...
        ''' DBObject wird durch dubplizierte Row erstzt, die auch durch den Anwender angepasst wird.
        ''' Bei Speicherung der Datei soll auch das DBObject gespeichert werden.
        ''' Fehler - dem DBObjekt ist kein GetPreservedNdmObjectGuid zugewiesen, welches allerdings für ChangeLog hilfreich waere.. daher wird es sichergestellt.
        ''' </remarks>
        Public Overridable Sub UpdateImportedRow(ByVal pRow As DataRow)
            UpdateImportedRow(pRow, New UpdateContext())
        End Sub

        ''' <summary>
        ''' Aktualisiert die DBObject-Row (ohne Speicherung in die Datenbank!)
        ''' </summary>
        ''' <remarks>
        ''' Verwendung im Bestandsaenderungsprozess ...
        ''' DBObject wird durch dubplizierte Row erstzt, die auch durch den Anwender angepasst wird.
        ''' Bei Speicherung der Datei soll auch das DBObject gespeichert werden.
        ''' Fehler - dem DBObjekt ist kein GetPreservedNdmObjectGuid zugewiesen, welches allerdings für ChangeLog hilfreich waere.. daher wird es sichergestellt.
        ''' </remarks>
        Public Overridable Sub UpdateImportedRow(ByVal pRow As DataRow, ByVal pUpdateContext As IUpdateContext)
            ' After the import, the state of the copy decides the action. Added and Modified rows
            ' are written through Update with refresh, Deleted rows go through Delete with a
            ' default DeleteContext, and Unchanged rows are only loaded. An Added copy is already
            ' in the table, so InnerUpdate skips its detached-row branch and does not call
            ' GetNextID.
            Call ReadFromDataRow(pRow)

            Select Case Row.RowState
                Case DataRowState.Added, DataRowState.Modified
                    '//Update wird ausgefuehrt..
                    Call Update(pUpdateContext, True)

                Case DataRowState.Deleted
                    '//Delete wird ausgefuehrt..
                    Call Delete()
            End Select
        End Sub

        ''' <summary>
        ''' erzeugt einen neuen Datensatz
        ''' </summary>
        Public Sub NewRow()
            NewRow(New NewRowContext())
        End Sub

        ''' <summary>
        ''' erzeugt einen neuen Datensatz
        ''' </summary>
        Public Overridable Sub NewRow(ByVal pNewRowContext As INewRowContext)
            ' Replaces the held row with a detached empty row from a fresh schema table. The row
            ' is added to the table only later, in InnerUpdate. ID is set to -1 through the field
            ' rather than the setter, so there is no reload and Init is not called.
            Call pNewRowContext.Check4ArgumentNull("pNewRowContext", Nothing)
            Call Reset()

            mTable = Me.GetTable(True)
            mRow = mTable.NewRow()

            ' Only this context type carries a GUID. Reset has just cleared any earlier one, so a
            ' plain NewRowContext leaves none, and Update then creates a new NDM object unless its
            ' context asks for the row's own GUID.
            Dim pNdmObjectGuidNewRowContext As NdmObjectGuidNewRowContext = TryCast(pNewRowContext, NdmObjectGuidNewRowContext)
            If pNdmObjectGuidNewRowContext IsNot Nothing Then
                Me._preservedNdmObjectGuid = pNdmObjectGuidNewRowContext.NdmObjectGuid
            End If

            ' Skipping -1 keeps the earlier saved ID across repeated NewRow calls. For example,
            ' with ID 5, calling NewRow twice and then Cancel reloads record 5.
            If ID <> -1 Then
                mintIDBeforeNewRow = ID
            End If
            mintID = -1
        End Sub

        ''' <summary>
        ''' Führt den Update in der Datenbank durch
        ''' </summary>
        ''' <exception cref="Exception">Wenn der Update nicht erfolgreich ist ..</exception>
        Public Sub Update()
            Update(New UpdateContext(), True)
        End Sub

        ''' <summary>
        ''' Führt den Update in der Datenbank durch
        ''' </summary>
        ''' <param name="refreshOnUpdate">Wenn gesetzt, so wird das DBObject nach dem Update neu aufgebaut um alle (neu gesetzten) NDM-Informationen zu erhalten. Beim Import von NDM-Änderungen empfiehlt sich daher, diesen Wert explizit auf false zu setzen.</param>
        ''' <exception cref="Exception">Wenn der Update nicht erfolgreich ist ..</exception>
        Public Sub Update(ByVal refreshOnUpdate As Boolean)
            Update(New UpdateContext(), refreshOnUpdate)
        End Sub

        ''' <summary>
        ''' Führt den Update in der Datenbank durch
        ''' </summary>
        ''' <param name="pUpdateContext">Der Kontext, mit dem der Update durchgeführt wird.</param>
        ''' <param name="refreshOnUpdate">Wenn gesetzt, so wird das DBObject nach dem Update neu aufgebaut um alle (neu gesetzten) NDM-Informationen zu erhalten. Beim Import von NDM-Änderungen empfiehlt sich daher, diesen Wert explizit auf false zu setzen.</param>
        ''' <exception cref="Exception">Wenn der Update nicht erfolgreich ist ..</exception>
        Public Sub Update(ByVal pUpdateContext As IUpdateContext, Optional ByVal refreshOnUpdate As Boolean = True)
            ' Begins a transaction only if none is active. On NDM-handled tables it does the same
            ' on the NDM DataFactory. Only transactions begun here are committed or rolled back,
            ' so a caller's outer transaction stays under the caller's control. Inside, the order
            ' is: determine the status, prepare the NDM object and change log from the unwritten
            ' row, write through InnerUpdate, record the generation, then optionally refresh.
            Dim blnTransactionBegin As Boolean
            Dim blnNdmTransactionBegin As Boolean
            Dim objectStatus As ChangedStatus = ChangedStatus.Unchanged

            If pUpdateContext Is Nothing Then
                Throw New ArgumentNullException(NameOf(pUpdateContext))
            End If

            Try
                blnTransactionBegin = (DataFactory.Transaction IsNot Nothing)
                If Not blnTransactionBegin Then
                    Call DataFactory.TransactionBegin()
                End If

                If TableSchema.HandledByNDM AndAlso NDM.Environment.Get.DataFactory IsNot Nothing Then
                    blnNdmTransactionBegin = Not NDM.Environment.Get.DataFactory.Transaction Is Nothing
                    If Not blnNdmTransactionBegin Then
                        Call NDM.Environment.Get.DataFactory.TransactionBegin()
                    End If
                Else
                    ' True marks the NDM side as not owned by this call, so neither commit nor
                    ' rollback touches the NDM DataFactory. This covers tables outside NDM and
                    ' environments without an NDM DataFactory.
                    blnNdmTransactionBegin = True
                End If


                ''//Status ermitteln
                If Me.ID = -1 Then
                    objectStatus = ChangedStatus.Added
                ElseIf Me.IsChanged Then
                    objectStatus = ChangedStatus.Changed
                End If

                Dim ndmObj As NDM.Object
                If objectStatus = ChangedStatus.Added AndAlso TableSchema.HandledByNDM Then
                    ' For new NDM rows the GUID comes from the first available source: the GUID
                    ' preserved by NewRow, then the value already in the row when the context
                    ' requests it, then a freshly created NDM object. It is written into the row
                    ' before InnerUpdate, so the insert stores it.
                    If _preservedNdmObjectGuid.HasValue Then
                        ndmObj = Nova.NDM.Object.Create(Mapping.TableName, _preservedNdmObjectGuid.Value)
                    ElseIf pUpdateContext.UseExistingNdmObjectGuid Then
                        ndmObj = Nova.NDM.Object.Create(Mapping.TableName, Row.Field(Of Guid)(Mapping.NDMObjectColumn))
                    Else
                        ndmObj = NDM.Object.Create(Mapping.TableName)
                    End If
                    Row(Mapping.NDMObjectColumn) = ndmObj.GUID
                    mNDMObject = ndmObj
                Else
                    ' Changed and Unchanged rows on NDM-handled tables must already reference an
                    ' existing NDM object. Otherwise the update is aborted before anything is
                    ' written.
                    ndmObj = NDMObject
                    If TableSchema.HandledByNDM Then
                        If ndmObj Is Nothing OrElse Not ndmObj.Exists Then
                            Throw New NullReferenceException("NDM-Object doesn't exist.")
                        End If
                    End If
                End If

                Dim ndmChangeLog As NDM.ChangeLog = Nothing
                If objectStatus <> ChangedStatus.Added Then
                    ' The change log is built before InnerUpdate, while the row still holds its
                    ' original values. The adapter update accepts the changes, which would leave
                    ' no original values to compare afterwards.
                    ndmChangeLog = New NDM.ChangeLog(Row)
                End If

                ' Children info is gathered only in the mode that records it. GetChildrenInfo
                ' throws if the subclass implements neither children-info interface.
                If ndmObj IsNot Nothing AndAlso ndmObj.ObjectTable.ChangeManagement = NDM.ObjectTable.ChangeManagementID.LogWithChangesAndChildrenInfo Then
                    ndmObj.ChildrenInfo = GetChildrenInfo(pUpdateContext)
                End If

                Call InnerUpdate(pUpdateContext)

                ' Also called for status Unchanged. In the three Log modes no generation results,
                ' but LogSingleGenerationPerActionType logs an Update when LogChanges is True.
                CreateNdmGeneration(ndmObj, objectStatus, ndmChangeLog, pUpdateContext)

                If refreshOnUpdate Then
                    ' Refresh reloads by the ID that InnerUpdate has just set to the stored key,
                    ' which picks up values set by the database. The reload runs Reset, which
                    ' clears the preserved GUID that CreateNdmGeneration set during this call.
                    Call Refresh()
                End If

                If Not blnTransactionBegin Then
                    Call DataFactory.TransactionCommit()
                End If

                If Not blnNdmTransactionBegin Then
                    Call Nova.NDM.Environment.Get.DataFactory.TransactionCommit()
                End If

            Catch ex As Exception
                ' Rolls back only the transactions begun by this call, then rethrows the original
                ' exception unchanged.
                If Not blnTransactionBegin Then
                    Call DataFactory.TransactionRollback()
                End If
                If Not blnNdmTransactionBegin Then
                    Call Nova.NDM.Environment.Get.DataFactory.TransactionRollback()
                End If

                Throw
            End Try
        End Sub

        ''' <summary>
        ''' löscht das DataObject aus der Datenbank
        ''' </summary>
        Public Sub Delete()
            Delete(New DeleteContext())
        End Sub

        ''' <summary>
        ''' löscht das DataObject aus der Datenbank
        ''' </summary>
        Public Sub Delete(ByVal pDeleteContext As IDeleteContext)
            ' Unlike Update, the deletability check runs before any transaction is begun, so a
            ' refused delete changes nothing in the database.
            If pDeleteContext Is Nothing Then
                Throw New ArgumentNullException(NameOf(pDeleteContext))
            End If

            Dim blnTransactionBegin As Boolean
            Dim blnNdmTransactionBegin As Boolean

            Try

                ' This only records whether a transaction is already active. Transactions are
                ' begun after the validation below, and the NDM flag is computed again there.
                blnTransactionBegin = (DataFactory.Transaction IsNot Nothing)

                If TableSchema.HandledByNDM AndAlso NDM.Environment.Get.DataFactory IsNot Nothing Then
                    blnNdmTransactionBegin = (NDM.Environment.Get.DataFactory.Transaction IsNot Nothing)
                Else
                    blnNdmTransactionBegin = True
                End If

                ''//Validation
                If Not pDeleteContext.IgnoreDeleteableInfoValidation Then
                    ' A subclass may override DeleteableInfo. When it refuses without a reason,
                    ' the message reports an unknown cause.
                    With Me.DeleteableInfo
                        If Not .IsDeletable Then
                            If .Reason Is Nothing Then
                                Throw New Exception("Objekt konnte nicht gelöscht werden. Ursache: nicht bekannt!")
                            Else
                                Throw New Exception("Objekt konnte nicht gelöscht werden. Ursache: " & .Reason)
                            End If
                        End If
                    End With
                End If

                If blnTransactionBegin = False Then
                    Call DataFactory.TransactionBegin()
                End If

                If TableSchema.HandledByNDM AndAlso NDM.Environment.Get.DataFactory IsNot Nothing Then
                    blnNdmTransactionBegin = (NDM.Environment.Get.DataFactory.Transaction IsNot Nothing)
                    If blnNdmTransactionBegin = False Then
                        Call NDM.Environment.Get.DataFactory.TransactionBegin()
                    End If
                Else
                    blnNdmTransactionBegin = True
                End If

                ' The NDM object is captured before InnerDelete, so the delete generation refers
                ' to the record being removed.
                Dim ndmObj As NDM.Object = NDMObject

                ' Affected clients are computed while the row still exists and are kept in the
                ' field, so that CreateGenerationClients reuses them instead of calling
                ' GetAffectedClients after the delete.
                _preservedAffectedClients = GetAffectedClients(pDeleteContext).ToArray()

                Call InnerDelete(pDeleteContext)

                CreateNdmGeneration(ndmObj, ChangedStatus.Deleted, Nothing, pDeleteContext)

                ' Refresh reloads by the old ID inside the same transaction. The record has been
                ' removed, so the reload finds no row and Exists becomes False.
                Call Refresh()

                If blnTransactionBegin = False Then
                    Call DataFactory.TransactionCommit()
                End If

                If blnNdmTransactionBegin = False Then
                    Call NDM.Environment.Get.DataFactory.TransactionCommit()
                End If

            Catch ex As Exception

                ' A rollback is attempted only for transactions begun here that are still open. If
                ' a rollback itself fails, a new exception carrying the rollback error text and
                ' wrapping the original is thrown. In that case the NDM rollback below is not
                ' reached.
                If blnTransactionBegin = False AndAlso
                    Not DataFactory.Transaction Is Nothing Then
                    Try
                        Call DataFactory.TransactionRollback()

                    Catch ex2 As Exception
                        Throw New Exception(ex2.ToString, ex)

                    End Try
                End If

                If blnNdmTransactionBegin = False AndAlso
                    Not NDM.Environment.Get.DataFactory.Transaction Is Nothing Then
                    Try
                        Call NDM.Environment.Get.DataFactory.TransactionRollback()

                    Catch ex2 As Exception
                        Throw New Exception(ex2.ToString, ex)

                    End Try
                End If

                Throw

            End Try
        End Sub

        ''' <summary>
        ''' bricht eine Neuanlage ab
        ''' </summary>
        Public Sub Cancel()
            ' Restores the record held before NewRow by assigning the saved ID, which reloads it
            ' and calls Init. If the object had no ID before NewRow, the saved value is 0, and the
            ' reload leaves Exists False unless a record has key 0.
            If ID = -1 Then
                ID = mintIDBeforeNewRow
            Else
                Throw New Exception("Cancel ist nur in einem NewRow Vorgang erlaubt")
            End If
        End Sub

        ''' <summary>
        ''' läd die aktuelle ID des Objects aus der Datenbank neu und zwar durch die ID-Property!
        ''' </summary>
        ''' <remarks>Nach einen Cancel wird die ID ebenfalls neu gesetzt</remarks>
        Public Sub Refresh()
            ' Assigning ID to itself is enough, because the setter always reloads and resets the
            ' NDM state.
            If (Me.ID = -1) Then
                Throw New Exception("Refresh ist nicht erlaubt in einem NewRow Vorgang")
            Else
                ID = ID
            End If
        End Sub

        ''' <summary>
        ''' Setzt alle Eigenschaften des DBObjects zurück, ausgenommen die ID-Eigenschaften.
        ''' </summary>
        Public Overridable Sub Reset()
            ' Clears only the NDM state. The row, the table and the ID are replaced by the
            ' callers: the ID setter, ReadFromDataRow and NewRow call Reset before loading. An
            ' override that omits the base call keeps the old NDM object and GUID across those
            ' loads.
            Me._preservedAffectedClients = Nothing
            Me._preservedNdmObjectGuid = Nothing
            Me.mNDMObject = Nothing
        End Sub

        Protected Sub InnerCopyTo(ByVal row As DataRow, ByVal copyMapping As DBObjectCopyMapping)
            row.Check4ArgumentNull("row", Nothing)
            copyMapping.Check4ArgumentNull(NameOf(copyMapping), Nothing)

            ' The copy mapping is checked against this object's table first. A mapping that no
            ' longer matches the table structure stops the copy before any value is written.
            If Not copyMapping.IsValidMapping(Table) Then
                Throw New InvalidOperationException(
                    String.Format("Die Kopierinformationen für [{0}] stimmen nicht mehr mit der Datenbankstruktur überein.", Me.GetType()) & vbCrLf &
                    "Kopiervorgang kann nicht durchgeführt werden.")
            End If

            ' Only entries whose value is True are copied. Entries set to False are left as they
            ' are in the target row.
            For Each pstrColumn As String In copyMapping.Keys
                If copyMapping(pstrColumn) Then
                    row(pstrColumn) = Me.Row(pstrColumn)
                End If
            Next

        End Sub

        ''' <summary>
        ''' Counts other records that hold the given value, excluding the own record by primary key,
        ''' so True means the value is already used elsewhere. For a new object the ID is -1, so the
        ''' only record excluded would be one with key -1.
        ''' </summary>
        Public Function KeyAlreadyExists(ByVal pstrColumn As String, ByVal pValue As Object) As Boolean
            Return KeyAlreadyExists(pstrColumn, pValue, Nothing, Nothing)
        End Function
        Public Function KeyAlreadyExists(ByVal pstrColumn As String, ByVal pValue As Object, ByVal pstrAdditionalWhere As String, ByVal pAdditionalParameters As Object) As Boolean
            Dim strSQL As String = String.Format(vbCrLf &
            vbTab & vbTab & vbTab & vbTab & "SELECT COUNT(*) FROM [{0}]" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & "WHERE [{1}] <> @PKValue" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & "AND [{2}] = @ColumnValue" & vbCrLf &
            vbTab & vbTab & vbTab, Me.Mapping.TableName, Me.Mapping.PrimaryKey, pstrColumn)

            ' The extra condition is appended as text after the built WHERE clause. Its parameters
            ' come from the public properties of pAdditionalParameters, so New With {.Kind = 3}
            ' adds a parameter named Kind with value 3.
            If Not String.IsNullOrEmpty(pstrAdditionalWhere) Then
                strSQL = strSQL & " AND " & pstrAdditionalWhere
            End If

            Dim parameters As New Dictionary(Of String, Object)()
            parameters.Add("PKValue", Me.ID)
            parameters.Add("ColumnValue", pValue)

            If Not pAdditionalParameters Is Nothing Then
                Dim pis As PropertyInfo() = pAdditionalParameters.GetType.GetProperties
                For Each pPropertyInfo As PropertyInfo In pis
                    ' Property names must differ from PKValue and ColumnValue, because
                    ' Dictionary.Add throws on a duplicate key.
                    parameters.Add(pPropertyInfo.Name, pPropertyInfo.GetValue(pAdditionalParameters, Nothing))
                Next
            End If

            Using cmd As IDbCommand = DataFactory.GetCommand(strSQL, parameters)
                Dim intCount As Integer = Me.DataFactory.Executer(cmd).ToInteger

                Return intCount > 0
            End Using

        End Function

        ''' <summary>
        ''' Retrieves the string of the specified column or Nothing, if the column value is DBNull.
        ''' </summary>
        Public Function GetStringValue(ByVal columnName As String) As String
            ' Returns Nothing when no row is loaded instead of throwing. The setters below throw
            ' DBObjectNotExistsException in that case.
            If Not Me.Exists Then
                Return Nothing
            Else
                Return DBConvert.ToString(Me.Row(columnName))
            End If
        End Function

        ''' <summary>
        ''' Sets the string value of the specified column. If the value to set is Nothing, it will be set as DBNull.
        ''' </summary>
        Public Sub SetStringValue(ByVal columnName As String, ByVal value As String)
            If Not Me.Exists Then
                Throw New DBObjectNotExistsException(Me)
            Else
                Me.Row(columnName) = value.ToDBValue()
            End If

        End Sub

        ''' <summary>
        ''' Retrieves the value of the specified column or Nothing, if the column value is DBNull.
        ''' </summary>
        Public Function GetNullableValue(Of T As Structure)(ByVal columnName As String) As Nullable(Of T)
            ' Same pattern as GetStringValue for value types: no row gives Nothing, and DBNull
            ' conversion is left to DBConvert.ToNullable.
            If Not Me.Exists Then
                Return Nothing
            Else
                Return DBConvert.ToNullable(Of T)(Me.Row(columnName))
            End If
        End Function

        ''' <summary>
        ''' Sets the value of the specified column. If the value to set is Nothing, it will be set as DBNull.
        ''' </summary>
        Public Sub SetNullableValue(Of T As Structure)(ByVal columnName As String,
            ByVal value As Nullable(Of T))

            If Not Me.Exists Then
                Throw New DBObjectNotExistsException(Me)
            End If

            Me.Row(columnName) = value.ToDBValue()
        End Sub

        Public Function ValueChanged(ByVal pstrColumn As String) As Boolean
            ' Only Modified rows can report a change, so Added and Unchanged rows return False.
            ' Equals is called on the original value, which a DataRow never returns as Nothing. An
            ' original DBNull compared with a real value therefore counts as changed, while equal
            ' boxed values do not.
            If Me.Row.RowState = DataRowState.Modified Then
                Dim objOrig As Object = Me.Row(pstrColumn, DataRowVersion.Original)
                Dim objCurr As Object = Me.Row(pstrColumn)

                Return Not objOrig.Equals(objCurr)
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Im Rahmen der NDM wird eine Update-Prozedur implementiert.
        ''' Die ausgetauschte Information ist: Generation und ChangeLog.
        ''' Es hat sich gezeigt, dass die Generierung dieser Generation-Informationen für alle
        ''' DB-Objekte immer gleich zu erfolgen hat. Das Ziel dieser Implementierung ist es, den Obligatorischen
        ''' Ablauf der Update und Delete-Methode zu halten.
        ''' Individuelle Implementierungen bzw. Verhaltensweisen der Update- und Delete-Methoden können
        ''' in den Überladungen der Methoden <c>Public Sub Update(ByVal pUpdateContext As IUpdateContext, Optional ByVal refreshOnUpdate As Boolean = True)</c>
        ''' und <c>Public Sub Delete(ByVal pDeleteContext As IDeleteContext)</c> implementiert werden.
        ''' </summary>
        ''' <param name="ndmObj">Das Nova.NDM-Object</param>
        ''' <param name="changedStatus">Der Änderungsstatus das Objekts.</param>
        ''' <param name="changeLog">Die Log-Information mit den geänderten Werten (Alter Wert, Neuer Wert)</param>
        ''' <param name="context">
        ''' Die Objekt-Information die mit der Update bzw. Delete-Prozedur weitergereicht wird.
        ''' Das DBObject kann diese Informationen nutzen, um individuell für den Update- bzw. Delete-Prozess
        ''' die Generierung anzupassen bzw. zu erweitern.
        ''' </param>
        Protected Overridable Sub CreateNdmGeneration(ByVal ndmObj As NDM.Object, ByVal changedStatus As ChangedStatus,
            ByVal changeLog As NDM.ChangeLog, ByVal context As IContextWithNdmGenerations)

            ' Does nothing without an NDM object. Otherwise it stores the object's GUID as
            ' preserved and picks the generation from the table's change-management mode and the
            ' status. Every generation created is added to context.NdmGenerations. For example,
            ' mode LogWithChanges with status Changed and LogChanges True yields a LogWithChanges
            ' generation that carries the change log Update built.
            Dim _NdmGeneration As NDM.Generation = Nothing

            If Not ndmObj Is Nothing Then
                _preservedNdmObjectGuid = ndmObj.GUID
                Select Case ndmObj.ObjectTable.ChangeManagement

                    Case NDM.ObjectTable.ChangeManagementID.Log,
                         NDM.ObjectTable.ChangeManagementID.LogWithChanges,
                         NDM.ObjectTable.ChangeManagementID.LogWithChangesAndChildrenInfo

                        If Me.LogChanges = True OrElse changedStatus = ChangedStatus.Added Then
                            ' In the three Log modes, inserts use the Log overload without user or
                            ' date. Updates and deletes pass the NDM user and the DataFactory's
                            ' transaction start date. Status Unchanged matches no case, so no
                            ' generation results.
                            Select Case changedStatus
                                Case ChangedStatus.Added
                                    _NdmGeneration = NDM.Generation.Log(ndmObj.GUID, NDM.Generation.ActionTypeID.Insert)

                                Case ChangedStatus.Changed
                                    Select Case ndmObj.ObjectTable.ChangeManagement
                                        Case NDM.ObjectTable.ChangeManagementID.Log
                                            _NdmGeneration = NDM.Generation.Log(ndmObj.GUID, NDM.Generation.ActionTypeID.Update, NDM.Environment.Get.User, DataFactory.TransactionStartDate)

                                        Case NDM.ObjectTable.ChangeManagementID.LogWithChanges,
                                            NDM.ObjectTable.ChangeManagementID.LogWithChangesAndChildrenInfo

                                            _NdmGeneration = NDM.Generation.LogWithChanges(ndmObj.GUID, NDM.Generation.ActionTypeID.Update, NDM.Environment.Get.User, DataFactory.TransactionStartDate, changeLog)

                                        Case Else
                                            Throw New UnhandledEnumValueException(ndmObj.ObjectTable.ChangeManagement)

                                    End Select

                                Case ChangedStatus.Deleted
                                    _NdmGeneration = NDM.Generation.Log(ndmObj.GUID, NDM.Generation.ActionTypeID.Delete, NDM.Environment.Get.User, DataFactory.TransactionStartDate)
                            End Select
                        End If

                        If Not _NdmGeneration Is Nothing Then
                            ' Clients are attached only to generations from the Log modes.
                            ' CreateGenerationClients throws when NDM is client dependent and no
                            ' clients are found.
                            _NdmGeneration.AffectedClients = CreateGenerationClients(context, _NdmGeneration).ToArray()
                            context.NdmGenerations.Add(_NdmGeneration)
                        End If

                    Case NDM.ObjectTable.ChangeManagementID.LogSingleGenerationPerActionType
                        If Me.LogChanges = True OrElse changedStatus = ChangedStatus.Added Then
                            Dim actionType As NDM.Generation.ActionTypeID

                            ' Update is the default, so both Changed and Unchanged statuses are
                            ' logged as Update in this mode.
                            actionType = NDM.Generation.ActionTypeID.Update
                            Select Case changedStatus
                                Case ChangedStatus.Added
                                    actionType = NDM.Generation.ActionTypeID.Insert

                                Case ChangedStatus.Deleted
                                    actionType = NDM.Generation.ActionTypeID.Delete

                            End Select

                            Dim affectedClients() As Guid = Nothing
                            ' In this mode clients are computed only when NDM is client dependent,
                            ' and an empty set is passed on without an error. The clients
                            ' preserved by Delete are not used here.
                            If NDM.Environment.Get.IsClientDependent Then
                                affectedClients = GetAffectedClients(context).ToArray()
                            End If

                            _NdmGeneration = NDM.Generation.LogSingleGenerationPerActionType(ndmObj.GUID, actionType, NDM.Environment.Get.User, DataFactory.TransactionStartDate, affectedClients)
                            context.NdmGenerations.Add(_NdmGeneration)

                        End If
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Retrieves the clients (Mandanten) that are affected by a change of this object.
        ''' </summary>
        Protected Overridable Function GetAffectedClients(ByVal context As IContext) As IEnumerable(Of Guid)
            ' The default yields no clients. That suffices only while NDM is not client dependent;
            ' otherwise CreateGenerationClients throws unless this method returns at least one
            ' client.
            Return New Guid() {}
        End Function

        ''' <summary>
        ''' Retrieves the <see cref="Guid">NDM guid</see> that points to the NDM-Object. In most cases, the NDM-Object 
        ''' is the BO itself, but in some less cases, the BO is a noNDM-Object and a NDM-Object points to this BO.
        ''' </summary>
        Public Function GetPreservedNdmObjectGuidOrObjectGuid() As Guid
            ' Prefers the GUID preserved by NewRow or by the last generation. Without one,
            ' NDMObject has to return an object, which requires a loaded row on an NDM-handled
            ' table, before GUID can be read.
            If Me.PreservedNdmObjectGuid.HasValue Then
                Return Me.PreservedNdmObjectGuid.Value
            Else
                Return Me.NDMObject.GUID
            End If
        End Function

        ''' <summary>
        ''' Prepare all necessary requirements for an update
        ''' </summary>
        Protected Overridable Sub InnerUpdate()
            ' With MappingCheck enabled, the identity flag in the mapping must match the table
            ' schema before anything is written. A detached NewRow row then gets a key if needed
            ' and is added to the table. The adapter writes the whole DataSet, and mintID takes
            ' the stored key. The row must be added before the DataAdapter property is read,
            ' because that property trims default columns only for rows in state Added.
            Dim blnInserted As Boolean
            Dim adapter As IDbDataAdapter = Nothing
            Try
                If Me.Mapping.MappingCheck = DBMapping.MappingCheckID.Enabled Then
                    Select Case True
                        Case Me.TableSchema.IsAutoIncrementPKTable AndAlso Not Me.Mapping.IdentityPK
                            Throw New IdentityPKException("The primary key column is a identity column." & vbNewLine &
                                                          "But your DBMapping [IdentityPK] is set to false." & vbNewLine &
                                                          "Check your DBMapping!")
                        Case Not Me.TableSchema.IsAutoIncrementPKTable AndAlso Me.Mapping.IdentityPK
                            Throw New IdentityPKException("The primary key column is no identity column." & vbNewLine &
                                                          "But your DBMapping [IdentityPK] is set to true." & vbNewLine &
                                                          "Check your DBMapping!")
                    End Select
                End If

                ' Only a row from NewRow is still detached, since imported rows in state Added are
                ' already in the table. For non-identity keys left as DBNull, GetNextID supplies
                ' MAX + 1.
                If Me.ID = -1 And mRow.RowState = DataRowState.Detached Then
                    If Not Me.Mapping.IdentityPK AndAlso
                        mRow(Me.Mapping.PrimaryKey) Is DBNull.Value Then
                        'Ansonsten wird sich NULL aufzeichnet
                        mRow(Me.Mapping.PrimaryKey) = GetNextID()
                    End If
                    mTable.Rows.Add(mRow)
                    blnInserted = True
                End If

                adapter = Me.DataAdapter
                Try
                    ' Before the concurrency exception is rethrown, its Data collection receives
                    ' the object's ID, table, type, primary key, NDM column and mapping-check
                    ' setting.
                    adapter.Update(Row.Table.DataSet)
                Catch ex As DBConcurrencyException
                    AddInformationToException(ex, Me)
                    Throw
                End Try

                ' For identity keys, SqlClient takes the key from the row after the adapter
                ' update. Other providers query @@IDENTITY, but only right after a new insert,
                ' since it reports the last inserted identity. In every remaining case the key is
                ' read from the row.
                If Me.Mapping.IdentityPK Then
                    If Me.DataFactory.IsSqlClient Then
                        ' Sql Server
                        mintID = CInt(Row(mMapping.PrimaryKey))
                    ElseIf blnInserted Then
                        'NOT Sql Server and is inserted -> _@@IDENTITY get only included in a NEW insert statement!
                        mintID = DataFactory.Executer("SELECT @@IDENTITY").ToInteger
                    Else
                        'NOT Sql Server and is't inserted
                        mintID = CInt(Row(mMapping.PrimaryKey))
                    End If
                Else
                    mintID = CInt(Row(mMapping.PrimaryKey))
                End If

            Catch ex As Exception
                Throw
            Finally
                ' Runs on failure as well. The adapter is still Nothing if the mapping check threw
                ' before it was built.
                DataFactory.Dispose(adapter)
            End Try
        End Sub

        ''' <summary>
        ''' Update calls this overload. The base version ignores the context and delegates to the
        ''' parameterless InnerUpdate.
        ''' </summary>
        Protected Overridable Sub InnerUpdate(ByVal pUpdateContext As IUpdateContext)
            InnerUpdate()
        End Sub

        Protected Overridable Sub InnerDelete()
            ' The row is marked deleted before the DataAdapter property is read, so the adapter
            ' finds a Deleted row and issues the DELETE through the schema's delete command.
            mRow.Delete()
            Dim adapter As IDbDataAdapter = Me.DataAdapter
            Try
                adapter.Update(Row.Table.DataSet)
            Finally
                DataFactory.Dispose(adapter)
            End Try
        End Sub

        Protected Overridable Sub InnerDelete(ByVal pDeleteContext As IDeleteContext)
            ' Delete calls this overload. The base version ignores the context and delegates to
            ' the parameterless InnerDelete.
            InnerDelete()
        End Sub

        ''' <summary>
        ''' Erstellt die lokale Kopie der Datenbank-Tabelle mit Abfrage zum Primary-Key
        ''' </summary>
        ''' <param name="pNewRecord">true, wenn eine neue Zeile erstellt werden soll</param>
        Protected Overridable Function GetTable(ByVal pNewRecord As Boolean) As DataTable
            Dim ds As New DataSet()
            ' Starts from the table schema's DataTable. Unless a new record is wanted, it imports
            ' the rows whose primary key equals mintID, passed as the parameter
            ' DBObjectPrimaryKey.
            Dim dt As DataTable = DBApplication.Get.TableSchema(Me.DataFactory, Me.Mapping.TableName).Schema


            If Not pNewRecord Then
                Dim strCommand As String = "SELECT * FROM " & mMapping.TableName & " WHERE " & mMapping.PrimaryKey & " = @DBObjectPrimaryKey"

                For Each row As DataRow In mDataFactory.GetDataTable(strCommand, "DBObjectPrimaryKey", mintID).Rows
                    dt.ImportRow(row)
                Next
            End If

            ' The table is placed in its own DataSet, because InnerUpdate and InnerDelete pass
            ' Row.Table.DataSet to the adapter.
            ds.Tables.Add(dt)

            Return dt
        End Function

        Protected Overridable Function GetRow() As DataRow
            Dim dt As DataTable = Me.mTable
            Dim row As DataRow
            ' Maps the row count of mTable to a result: 0 gives Nothing, meaning the record was
            ' not found; 1 gives that row; more than 1 throws, since the primary-key query should
            ' match at most one record.
            Select Case dt.Rows.Count
                Case Is > 1
                    Throw New Exception("Selektion ergabt mehr als ein Treffer!")
                Case Is > 0
                    row = dt.Rows(0)
                Case Else
                    row = Nothing
            End Select

            Return row
        End Function

        Private Function CopieRow(ByVal pRow As DataRow) As DataRow
            ' Clones only the structure of the source table and imports a copy, so the returned
            ' row belongs to a new table but keeps pRow's values and state.
            Dim dt As DataTable = pRow.Table.Clone()
            dt.ImportRow(pRow)
            Return dt.Rows(0)
        End Function


        Private Sub RemoveColumnFromInsertCommand(ByVal pCmd As System.Data.IDbCommand, ByVal pstrColumn As String)
            Dim pstrSQL As String = pCmd.CommandText
            ' The parameter is also removed from the command's parameter collection, so the
            ' remaining parameters match the shortened text.
            Dim pParam As System.Data.IDataParameter = Me.GetParameterBySourceColumn(pCmd, pstrColumn)
            pCmd.Parameters.Remove(pParam)

            Dim strParentSQL As String
            Dim strSuffixSQL As String
            Dim strColumnInsert As String = "[" & pParam.SourceColumn & "]"
            Dim intPos As Integer = pstrSQL.IndexOf(strColumnInsert)

            If intPos > -1 Then
                strSuffixSQL = pstrSQL.Substring(intPos + strColumnInsert.Length)
                Select Case True
                    Case strSuffixSQL.StartsWith(", ")
                        strSuffixSQL = strSuffixSQL.Substring(2)
                    Case strSuffixSQL.StartsWith(",")
                        strSuffixSQL = strSuffixSQL.Substring(1)
                End Select

                strParentSQL = pstrSQL.Substring(0, intPos)
                If strSuffixSQL.StartsWith(")") Then
                    ' Removing the only listed column would leave an empty list, so this case
                    ' throws instead of producing an INSERT without columns.
                    If strParentSQL.EndsWith("(") Then
                        Throw New Exception("No Columns for the INSERT-Command available." & vbCrLf &
                                            "For all columns are default-values defined. But at least one Column must be set for the insert.")
                    End If

                    pstrSQL = strParentSQL.Substring(0, strParentSQL.Length - 2) & strSuffixSQL
                Else
                    pstrSQL = strParentSQL & strSuffixSQL
                End If
            End If

            Select Case True
                Case Me.DataFactory.IsSqlClient
                    '-> ParameterName = @pParem

                    intPos = pstrSQL.IndexOf(pParam.ParameterName)
                    If intPos > -1 Then
                        strSuffixSQL = pstrSQL.Substring(intPos + pParam.ParameterName.Length)
                        Select Case True
                            Case strSuffixSQL.StartsWith(", ")
                                strSuffixSQL = strSuffixSQL.Substring(2)
                            Case strSuffixSQL.StartsWith(",")
                                strSuffixSQL = strSuffixSQL.Substring(1)
                        End Select

                        strParentSQL = pstrSQL.Substring(0, intPos)
                        If strSuffixSQL.StartsWith(")") Then
                            pstrSQL = strParentSQL.Substring(0, strParentSQL.Length - 2) & strSuffixSQL
                        Else
                            pstrSQL = strParentSQL & strSuffixSQL
                        End If
                    End If

                Case Me.DataFactory.IsOleDB
                    '-> ParameterName = ?

                    intPos = pstrSQL.IndexOf("?")
                    If intPos > -1 Then
                        strSuffixSQL = pstrSQL.Substring(intPos + 1)
                        Select Case True
                            Case strSuffixSQL.StartsWith(", ")
                                strSuffixSQL = strSuffixSQL.Substring(2)
                            Case strSuffixSQL.StartsWith(",")
                                strSuffixSQL = strSuffixSQL.Substring(1)
                        End Select

                        strParentSQL = pstrSQL.Substring(0, intPos)
                        If strSuffixSQL.StartsWith(")") Then
                            pstrSQL = strParentSQL.Substring(0, strParentSQL.Length - 2) & strSuffixSQL
                        Else
                            pstrSQL = strParentSQL & strSuffixSQL
                        End If
                    End If

                Case Else
                    Throw New Exception("Unbekannter Provider")

            End Select

            pCmd.CommandText = pstrSQL
        End Sub


        Private Function GetParameterBySourceColumn(ByVal pCmd As System.Data.IDbCommand, ByVal pstrColumnName As String) As System.Data.IDataParameter
            ' Returns the first parameter bound to the given source column, or Nothing when none
            ' is.
            For Each pParam As System.Data.IDataParameter In pCmd.Parameters
                If pParam.SourceColumn = pstrColumnName Then
                    Return pParam
                End If
            Next

            Return Nothing
        End Function

        Public Overridable Function IsChanged() As Boolean
            ' Update calls this to choose between Changed and Unchanged. The base version compares
            ' row versions only.
            Return Me.IsRowChanged
        End Function

        Public Function IsRowChanged() As Boolean
            Return IsRowChanged(Nothing)
        End Function

        Public Function IsRowChanged(ByVal excludedColumns As IEnumerable(Of String)) As Boolean
            ' Throws for new rows. Otherwise it compares each column's current and original values
            ' with Object.Equals and returns True at the first difference. Excluded names match
            ' case-insensitively, so excluding modified also skips a column named MODIFIED.
            If Me.IsNewRow Then
                Throw New InvalidOperationException("IsRowChanged ist im AddNew Modus nicht verfügbar.")
            End If
            Dim columns As HashSet(Of String) = If(excludedColumns IsNot Nothing,
                excludedColumns.ToHashSet(StringComparer.OrdinalIgnoreCase), Nothing)


            For Each pColumn As DataColumn In Me.Table.Columns
                If Not If(columns?.Contains(pColumn.ColumnName), False) AndAlso Not Object.Equals(Me.Row(pColumn), Me.Row(pColumn, DataRowVersion.Original)) Then
                    Return True
                End If
            Next
            Return False
        End Function

        Protected Overridable Function GetNextID() As Integer
            ' Returns the highest existing key plus one, read through the DataFactory's scalar
            ' executor. For example, keys 3, 8 and 10 give 11.
            Dim strSQL As String = "SELECT MAX(" & Me.Mapping.PrimaryKey & ") FROM [" & Me.Mapping.TableName & "]"

            Return Me.DataFactory.Executer(strSQL).ToInteger + 1
        End Function

        Private Function GetChildrenInfo(ByVal updateContext As IUpdateContext) As NDM.ChildrenInfo
            ' Prefers the context-aware interface and falls back to the plain one. Update reaches
            ' this only in mode LogWithChangesAndChildrenInfo, and then the object must implement
            ' one of the two.
            Dim childrenInfoWithContext As NDM.IChildrenInfoWithContext = TryCast(Me, NDM.IChildrenInfoWithContext)

            If childrenInfoWithContext IsNot Nothing Then
                Return childrenInfoWithContext.GetChildrenInfo(updateContext)
            Else
                Dim resolver As NDM.IChildrenInfo = TryCast(Me, NDM.IChildrenInfo)

                If resolver IsNot Nothing Then
                    Return resolver.GetInfo
                Else
                    Throw New InvalidOperationException("Für die Generationsbildung [LogWithChangesAndChildrenInfo] muss das DB-Object [" &
                        Me.GetType.Name & "]" & vbNewLine &
                        "das Interface NDM.IChildrenInfo implementieren.")
                End If
            End If
        End Function

        Private Function CreateGenerationClients(ByVal context As IContext, ByVal ndmGeneration As NDM.Generation) As ICollection(Of Guid)
            ' Without client dependence, returns an empty list and stores nothing. Otherwise it
            ' takes the clients, stores them for the generation's ID, and throws when none are
            ' found.
            Dim clients As ICollection(Of Guid) = New List(Of Guid)()

            If Not NDM.Environment.Get.IsClientDependent Then
                Return clients
            End If

            ' With two arguments, If returns the preserved array when it is not Nothing, so
            ' Delete's pre-deletion result takes precedence over a fresh GetAffectedClients call.
            clients = If(_preservedAffectedClients, GetAffectedClients(context).ToArray())

            If clients.Any() Then
                NDM.Generation.CreateGenerationClients(ndmGeneration.GenerationID, clients)

            Else
                Throw New InvalidOperationException("NDM wurde als mandantenfähiges System definiert (NDM.Environment.Get().IsClientDependent)." &
                    "Bei der Änderung eines NDM-verwalteten Objekts, muss angegeben werden, auf welchen Mandant (Client) sich die Änderung auswirkt." &
                    $"Dies geschieht durch Überschreiben der {NameOf(GetAffectedClients)}-Methode.")
            End If

            Return clients
        End Function

        ''' <summary>
        ''' Retrieves a 'human-readable' representation of the DBObject, for logging purposes.
        ''' Override if you want to return more information specific to your DBObject.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' For an existing object with ID 12 and a mapping, the result is the type's full name
            ' followed by the mapping's text and =12 in parentheses. For an object without a row,
            ' the name is followed by (NOT Exists).
            Dim result As String
            ' Without invoking GetType() results in DBObject being returned!
            result = Me.GetType().FullName & " "

            If Me.Exists Then
                If Me.Mapping IsNot Nothing Then
                    result &= "(" & Me.Mapping.ToString() & "=" & CStr(Me.ID) & ")"
                Else
                    result &= "(ID=" & Me.ID.ToString() & ")"
                End If
            Else
                result &= "(NOT Exists)"
            End If
            Return result
        End Function

#End Region
    End Class

End Namespace
