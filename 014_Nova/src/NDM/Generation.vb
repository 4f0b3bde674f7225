' Records and reads the generation history of an object: each row in ndmObjectGenerations marks
' one insert, update or delete with user, date, an optional XML change log and a PubChecked flag,
' and client-dependent systems link each row to clients in ndmObjectGenerationClients.
' Environment.GenerationNrColumnExists switches the whole class between two schemes: a per-object
' running GenerationNr computed as MAX+1, or the identity GenerationID returned by SCOPE_IDENTITY.
' The static Log and LogWithChanges overloads all funnel into one insert method, while
' LogSingleGenerationPerActionType inserts or updates so that each action type has one row. Reads
' use the table chosen by GetNdmObjectGenerationsTableName, inserts and updates name
' ndmObjectGenerations directly, and every constructor except the full one fills the instance
' through Read.
Imports SqlKata
Imports Nova.Utility
Imports Nova.Extensions

Namespace NDM
	Public Class Generation
		''' <summary>
		''' Filled from the PubChecked column when the row has one, reset to False by
		''' UpdateSingleGeneration, and set to True in memory only after SetPubchecked has updated a
		''' row.
		''' </summary>
		Private _pubChecked As Boolean
		Private _generationID As Integer
		''' <summary>
		''' Stays Nothing unless the GenerationNr column exists, because Read and the constructors
		''' only fill it in that scheme.
		''' </summary>
		Private _generationNr As Integer?
		Private _objectGUID As Guid
		Private _modifiedDate As Date
		Private _modifiedUser As String
		Private _actionType As ActionTypeID
		Private _changeLog As ChangeLog
		''' <summary>
		''' Nothing when the system is not client dependent, and also for generations loaded by the
		''' GenerationID constructor, which does not query clients.
		''' </summary>
		Private _AffectedClients As Guid()

		''' <summary>
		''' Stored as a byte: inserts pass it as CInt, updates filter on CByte, and Read converts
		''' the column through CByte back into this enum.
		''' </summary>
		Public Enum ActionTypeID As Byte
			Insert = 0
			Update = 1
			Delete = 2
		End Enum

		''' <summary>
		''' Every read in this class goes through this choice, so with the archive switch on,
		''' lookups see ndmObjectGenerationsAll while inserts and updates still target
		''' ndmObjectGenerations.
		''' </summary>
		Public Shared Function GetNdmObjectGenerationsTableName() As String
			If Environment.UseNdmObjectGenerationsArchiveTable Then
				Return "ndmObjectGenerationsAll"
			Else
				Return "ndmObjectGenerations"
			End If
		End Function

		''' <summary>
		''' Runs one joined query for all generations of the object and groups the client GUIDs by
		''' generation id, e.g. rows (5,A), (5,B), (7,A) give {5:[A,B], 7:[A]}; a generation with no
		''' client rows gets no key at all.
		''' </summary>
		Private Shared Function GetGenerationClients(objectGuid As Guid) As Dictionary(Of Integer, List(Of Guid))

			Dim query =
					New Query("ndmObjectGenerationClients").
						Select("ndmObjectGenerationClients.ObjectGenerationId",
						"ndmObjectGenerationClients.ClientGuid").
						Join("ndmObjectGenerations",
							 "ndmObjectGenerations.GenerationId",
							 "ndmObjectGenerationClients.ObjectGenerationId",
							 "=",
							 "inner join").
							Where("ndmObjectGenerations.ObjectGuid", objectGuid)

			Dim dataTable = Environment.Get().DataFactory.GetDataTable(query)
			Dim dict = New Dictionary(Of Integer, List(Of Guid))

			For Each edr In dataTable.AsEnumerable()
				Dim objectGenerationId = edr.Field(Of Integer)("ObjectGenerationId")
				Dim clientGuid = edr.Field(Of Guid)("ClientGuid")

				' The list is created the first time a generation id appears, so repeated ids
				' append to the same list instead of failing on a duplicate key.
				If Not dict.ContainsKey(objectGenerationId) Then
					dict.Add(objectGenerationId, New List(Of Guid))
				End If

				dict(objectGenerationId).Add(clientGuid)
			Next

			Return dict
		End Function

		''' <summary>
		''' Throws NotSupportedException unless the GenerationNr scheme is active; callers add one
		''' to the result to get the object's next number.
		''' </summary>
		Public Shared Function GetMaxGenerationNr(pObjectGUID As Guid) As Integer
			If Not Environment.GenerationNrColumnExists Then
				Throw New NotSupportedException("Die GenerationNr-Spalte wird nicht unterstützt. (siehe Environment.GenerationNrColumnExists).")
			End If
			Dim strSQL = String.Format("SELECT MAX(GenerationNr) FROM {0} ", GetNdmObjectGenerationsTableName()) &
					 "WHERE ObjectGUID = @GUID"
			Return Environment.Get.DataFactory.Executer(strSQL, "@GUID", pObjectGUID).ToInteger()
		End Function


		''' <summary>
		''' GenerationNr values repeat across objects, so the subquery takes the highest number of
		''' this object and the outer filter restricts to the same object again; without the column
		''' the newest row is the one with the highest identity GenerationID.
		''' </summary>
		Public Shared Function GetLastGeneration(pObjectGUID As Guid) As Generation
			Dim strSQL As String
			Dim dr As DataRow
			If Environment.GenerationNrColumnExists Then
				strSQL = String.Format("SELECT * FROM {0} ", GetNdmObjectGenerationsTableName()) +
						 String.Format("WHERE GenerationNr = (SELECT MAX(GenerationNr) FROM {0} ", GetNdmObjectGenerationsTableName()) +
						 "                      WHERE ObjectGUID = @GUID) AND ObjectGUID = @GUID"
				dr = Environment.Get.DataFactory.GetFirstDataRow(strSQL, "@GUID", pObjectGUID)
			Else
				strSQL = String.Format("SELECT TOP 1 * FROM {0} ", GetNdmObjectGenerationsTableName()) &
						 "WHERE ObjectGUID = @GUID ORDER BY GenerationID DESC"
				dr = Environment.Get.DataFactory.GetFirstDataRow(strSQL, "@GUID", pObjectGUID)
			End If

			' Returns Nothing when the object has no generation rows in the chosen table.
			If dr Is Nothing Then Return Nothing

			Return New Generation(dr)
		End Function

		''' <summary>
		''' Mirrors GetLastGeneration with MIN and an ascending GenerationID order, so it returns
		''' the oldest generation or Nothing.
		''' </summary>
		Public Shared Function GetFirstGeneration(pObjectGUID As Guid) As Generation
			Dim strSQL As String
			Dim dr As DataRow
			If Environment.GenerationNrColumnExists Then
				strSQL = String.Format("SELECT * FROM {0} ", GetNdmObjectGenerationsTableName()) +
						 String.Format("WHERE GenerationNr = (SELECT MIN(GenerationNr) FROM {0} ", GetNdmObjectGenerationsTableName()) +
						 "                      WHERE ObjectGUID = @GUID) AND ObjectGUID = @GUID"
				dr = Environment.Get.DataFactory.GetFirstDataRow(strSQL, "@GUID", pObjectGUID)
			Else
				strSQL = String.Format("SELECT TOP 1 * FROM {0} ", GetNdmObjectGenerationsTableName()) &
						 "WHERE ObjectGUID = @GUID ORDER BY GenerationID"
				dr = Environment.Get.DataFactory.GetFirstDataRow(strSQL, "@GUID", pObjectGUID)
			End If

			If dr Is Nothing Then Return Nothing

			Return New Generation(dr)
		End Function

		''' <summary>
		''' The overloads fill in defaults in turn (current user, then Date.Now, then no change log)
		''' and all end in the five-argument LogWithChanges.
		''' </summary>
		Public Shared Function Log(pObjectGUID As Guid, pActionType As ActionTypeID) As Generation
			Return Log(pObjectGUID, pActionType,
					   Environment.Get().User)
		End Function


		Public Shared Function Log(pObjectGUID As Guid, pActionType As ActionTypeID, pstrUser As String) As Generation
			Return Log(pObjectGUID, pActionType, pstrUser, Date.Now)
		End Function


		Public Shared Function Log(pObjectGUID As Guid, pActionType As ActionTypeID, pstrUser As String, pModifiedDate As Date) As Generation
			Return LogWithChanges(pObjectGUID, pActionType, pstrUser, pModifiedDate, Nothing)
		End Function


		Public Shared Function LogWithChanges(pObjectGUID As Guid, pActionType As ActionTypeID, pChangeLog As ChangeLog) As Generation
			Return LogWithChanges(pObjectGUID, pActionType, Environment.Get().User, pChangeLog)
		End Function

		Public Shared Function LogWithChanges(pObjectGUID As Guid, pActionType As ActionTypeID, pstrUser As String, pChangeLog As ChangeLog) As Generation
			Return LogWithChanges(pObjectGUID, pActionType, pstrUser, Date.Now, pChangeLog)
		End Function

		''' <summary>
		''' The column list and the VALUES list are built in the same order from the same two
		''' conditions, so a column added to one must be added to the other; without a change log
		''' the ChangeLog column is left out of the insert.
		''' </summary>
		Public Shared Function LogWithChanges(pObjectGUID As Guid, pActionType As ActionTypeID, pstrUser As String, pModifiedDate As Date, pChangeLog As ChangeLog) As Generation
			Dim strSQL As String


			If Environment.GenerationNrColumnExists Then
				strSQL = "INSERT INTO ndmObjectGenerations (ObjectGUID, GenerationNr, ModifiedUser, ModifiedDate, ActionType"
			Else
				strSQL = "INSERT INTO ndmObjectGenerations (ObjectGUID, ModifiedUser, ModifiedDate, ActionType"
			End If
			If Not pChangeLog Is Nothing Then
				strSQL &= ", ChangeLog"
			End If
			strSQL &= ") "

			If Environment.GenerationNrColumnExists Then
				strSQL &= "VALUES (@ObjectGUID, @GenerationNr, @ModifiedUser, @ModifiedDate, @ActionType"
			Else
				strSQL &= "VALUES (@ObjectGUID, @ModifiedUser, @ModifiedDate, @ActionType"
			End If
			If Not pChangeLog Is Nothing Then
				strSQL &= ", @ChangeLog"
			End If
			strSQL &= ")"

			' In the identity scheme the new GenerationID comes back through an output parameter
			' set in the same batch, since SCOPE_IDENTITY only sees the insert in that scope.
			If Not Environment.GenerationNrColumnExists Then
				'wenn GenerationNr unterstützt wird, dann wird
				'GenerationID nicht abgefragt, sondern ermittelt
				strSQL &= ";" & System.Environment.NewLine &
						  "SELECT @GenerationID = SCOPE_IDENTITY()"
			End If

			Dim intGenerationNr As Integer? = Nothing
			Dim intGenerationID As Integer? = Nothing
			Dim XMLString As String = Nothing

			Using cmd As IDbCommand = Environment.Get.DataFactory.GetCommand(strSQL)
				DataFactory.AddParameter(cmd, "ObjectGUID", pObjectGUID)
				If Environment.GenerationNrColumnExists Then
					' The next number is read just before the insert, e.g. a current maximum of 4
					' gives GenerationNr 5.
					intGenerationNr = GetMaxGenerationNr(pObjectGUID) + 1
					DataFactory.AddParameter(cmd, "GenerationNr", intGenerationNr.Value)
				End If
				' The user parameter is sized to 50 characters; the change log below uses size -1
				' for an unbounded string.
				DataFactory.AddParameter(cmd, "ModifiedUser", pstrUser.ToDBValue(), 50)
				DataFactory.AddParameter(cmd, "ModifiedDate", pModifiedDate)
				DataFactory.AddParameter(cmd, "ActionType", CInt(pActionType))
				If Not pChangeLog Is Nothing Then
					XMLString = GetChangeLogXmlString(pChangeLog)
					DataFactory.AddParameter(cmd, "ChangeLog", XMLString, -1)
				End If

				Dim paramGenerationId As IDbDataParameter = Nothing
				If Not Environment.GenerationNrColumnExists Then
					'wenn GenerationNr unterstützt wird, dann wird
					'GenerationID nicht abgefragt, sondern ermittelt
					paramGenerationId = cmd.CreateParameter()
					paramGenerationId.ParameterName = "@GenerationID"
					paramGenerationId.Direction = ParameterDirection.Output
					paramGenerationId.DbType = DbType.Int32
					paramGenerationId.SourceColumn = "@GenerationID"
					cmd.Parameters.Add(paramGenerationId)
				End If

				cmd.ExecuteNonQuery()

				If Not Environment.GenerationNrColumnExists Then
					'wenn GenerationNr unterstützt wird, dann wird
					'GenerationID nicht abgefragt, sondern ermittelt
					intGenerationID = CInt(paramGenerationId.Value)
				End If
			End Using

			' In the GenerationNr scheme the result is reloaded from the database by object and
			' number, which also loads client links; otherwise it is built in memory from the
			' given values, with PubChecked False and the change log parsed back from the XML just
			' written.
			If Environment.GenerationNrColumnExists Then
				Return New Generation(pObjectGUID, intGenerationNr.Value)
			Else
				Dim pubChangeLog As ChangeLog = Nothing
				If Not String.IsNullOrEmpty(XMLString) Then
					pubChangeLog = ChangeLog.FromXML(XMLString)
				End If
				'voller Konstruktor, weil "Archiv Konstruktor" den Primärschlüssel abfragt.
				Return New Generation(pObjectGUID, Nothing, intGenerationID.Value, pActionType,
					   pModifiedDate, pstrUser, pubChangeLog, False, Nothing)
			End If
		End Function

		''' <summary>
		''' Keeps at most one generation per action type for the object: SingleOrDefault throws
		''' InvalidOperationException if two rows of that type already exist; GetGenerations reads
		''' from the table chosen by GetNdmObjectGenerationsTableName.
		''' </summary>
		Public Shared Function LogSingleGenerationPerActionType(objectGuid As Guid, actionType As ActionTypeID,
																 modifiedUser As String, modifiedDate As Date, Optional affectedClients As Guid() = Nothing) As Generation

			Dim existingGeneration =
					(From gen As Generation In GetGenerations(objectGuid) Where gen.ActionType = actionType).SingleOrDefault()

			If (existingGeneration Is Nothing) Then
				Return InsertSingleGeneration(objectGuid, actionType, modifiedUser, modifiedDate, affectedClients)
			Else
				Return UpdateSingleGeneration(existingGeneration, actionType, modifiedUser, modifiedDate, affectedClients)
			End If
		End Function

		Private Shared Function InsertSingleGeneration(objectGuid As Guid, actionType As ActionTypeID,
													  modifiedUser As String, modifiedDate As Date, Optional affectedClients As Guid() = Nothing) As Generation

			Dim transactionBegun As Boolean
			Try
				' A transaction is only opened, committed and rolled back here when none is
				' already open, so inside a caller's transaction any error simply propagates and
				' the caller decides.
				transactionBegun = (Environment.Get.DataFactory.Transaction Is Nothing)
				If transactionBegun Then Environment.Get.DataFactory.TransactionBegin()

				Dim newGeneration = Log(objectGuid, actionType, modifiedUser, modifiedDate)

				If Environment.Get().IsClientDependent Then
					' Throws before any client row is written when no clients were given, and the
					' surrounding handler then rolls back the inserted generation if this method
					' opened the transaction.
					CheckAffectedClientsProvided(affectedClients)

					CreateGenerationClients(newGeneration.GenerationID, affectedClients)
				End If

				If transactionBegun Then Environment.Get.DataFactory.TransactionCommit()

				Return newGeneration
			Catch exThis As Exception
				' If the rollback itself fails, both exceptions are wrapped together; otherwise
				' the plain Throw rethrows the original exception with its stack trace.
				If transactionBegun Then
					Try
						Environment.Get.DataFactory.TransactionRollback()
					Catch exRollback As Exception
						Throw New AggregateException(exRollback, exThis)
					End Try
				End If

				Throw
			End Try
		End Function

		''' <summary>
		''' Reuses the existing row of this action type: it takes the new user and date and resets
		''' PubChecked to False, and its client links are reset for the affected clients.
		''' </summary>
		Private Shared Function UpdateSingleGeneration(existingGeneration As Generation,
														actionType As ActionTypeID,
														modifiedUser As String, modifiedDate As Date,
														Optional affectedClients As Guid() = Nothing) As Generation

			Dim transactionBegun As Boolean
			Try
				transactionBegun = (Environment.Get.DataFactory.Transaction Is Nothing)
				If transactionBegun Then Environment.Get.DataFactory.TransactionBegin()

				' As in LogWithChanges, the generation gets the object's next number, after those of
				' other action types; without the GenerationNr column no number is written.
				Dim values As New Dictionary(Of String, Object) From {
								 {"ModifiedUser", modifiedUser},
								 {"ModifiedDate", modifiedDate},
								 {"PubChecked", False}}
				If Environment.GenerationNrColumnExists Then values.Add("GenerationNr", GetMaxGenerationNr(existingGeneration.ObjectGUID) + 1)

				' Filtering on the action type as well as the id means nothing is updated if the
				' row's action type differs from the one passed.
				Dim query = New Query("ndmObjectGenerations").
					Where("GenerationId", existingGeneration.GenerationID).
					Where("ActionType", CByte(actionType)).
					AsUpdate(values)

				Environment.Get.DataFactory.Executer(query, 30).NonQuery()

				If Environment.Get().IsClientDependent Then
					CheckAffectedClientsProvided(affectedClients)

					' Get existing clients
					query = GetNdmObjectGenerationClientsQuery(existingGeneration.GenerationID).
						Select("ndmObjectGenerationClients.ClientGuid")

					' The currently linked clients are read before the update, so the insert below
					' can skip those that already have a row.
					Dim existingClients As Guid() =
							(From row In Environment.Get().DataFactory.GetDataTable(query).AsEnumerable() Select row.Field(Of Guid)("ClientGuid")).ToArray()

					' For affected clients that are already linked, PublicationId is cleared; new
					' clients get rows below and linked clients missing from the list are left
					' untouched, e.g. existing {A,B} with affected {B,C} clears B, inserts C and
					' keeps A.
					query = GetNdmObjectGenerationClientsQuery(existingGeneration.GenerationID).
						WhereIn(Of Guid)("ClientGuid", affectedClients).
						AsUpdate(New With {.PublicationId = DBNull.Value})

					Environment.Get.DataFactory.Executer(query, 30).NonQuery()

					CreateGenerationClients(existingGeneration.GenerationID, affectedClients.Except(existingClients))
				End If

				If transactionBegun Then Environment.Get.DataFactory.TransactionCommit()

				' The returned generation is reloaded from the database, by the new number in the
				' GenerationNr scheme or by its GenerationID otherwise.
				If Environment.GenerationNrColumnExists Then
					Return New Generation(existingGeneration.ObjectGUID, CInt(values("GenerationNr")))
				Else
					Return New Generation(existingGeneration.GenerationID)
				End If
			Catch exThis As Exception
				If transactionBegun Then
					Try
						Environment.Get.DataFactory.TransactionRollback()
					Catch exRollback As Exception
						Throw New AggregateException(exRollback, exThis)
					End Try
				End If

				Throw
			End Try

		End Function

		Private Shared Function GetNdmObjectGenerationClientsQuery(objectGenerationId As Integer) As Query
			Return New Query("ndmObjectGenerationClients").
				Where("ObjectGenerationId", objectGenerationId)
		End Function

		''' <summary>
		''' Serializes the change log document into a string; the same string is both written to the
		''' ChangeLog column and, in the identity scheme, parsed back for the returned object.
		''' </summary>
		Private Shared Function GetChangeLogXmlString(changeLog As ChangeLog) As String
			Dim builder As Text.StringBuilder = New Text.StringBuilder

			Using writer = New IO.StringWriter(builder)
				changeLog.GetDocument.Save(writer)
				Return builder.ToString()
			End Using
		End Function

		''' <summary>
		''' Issues one INSERT per client GUID, so an empty sequence inserts nothing; the callers
		''' here run it inside their transaction.
		''' </summary>
		Public Shared Sub CreateGenerationClients(generationId As Integer, clientGuids As IEnumerable(Of Guid))

			For Each clientGuid In clientGuids
				Dim query = New Query("ndmObjectGenerationClients").
					AsInsert(New With {
						.ObjectGenerationId = generationId,
						.ClientGuid = clientGuid}, False)

				Environment.Get.DataFactory.Executer(query, 30).NonQuery()
			Next
		End Sub

		''' <summary>
		''' Only client-dependent systems require a client list; elsewhere Nothing is accepted.
		''' </summary>
		Private Shared Sub CheckAffectedClientsProvided(affectedClients As Guid())
			If (affectedClients Is Nothing) AndAlso Environment.Get.IsClientDependent Then
				Throw New InvalidOperationException("Must specify affected clients for a client dependent system.")
			End If
		End Sub

		''' <summary>
		''' Loads a generation by object and number, then its client GUIDs when the system is client
		''' dependent; the command is disposed in Finally even if reading fails.
		''' </summary>
		Public Sub New(pObjectGUID As Guid, pintGenerationNr As Integer)
			If Not Environment.GenerationNrColumnExists Then
				Throw New NotSupportedException("Die GenerationNr-Spalte wird nicht unterstützt. (siehe Environment.GenerationNrColumnExists).")
			End If
			Dim strSQL As String
			Dim cmd As IDbCommand = Nothing
			Try
				strSQL = String.Format("SELECT * FROM {0} ", GetNdmObjectGenerationsTableName()) &
					   "WHERE GenerationNr = @GenNr AND ObjectGUID = @GUID"
				cmd = Environment.Get.DataFactory.GetCommand(strSQL)

				DataFactory.AddParameter(cmd, "@GenNr", pintGenerationNr)
				DataFactory.AddParameter(cmd, "@GUID", pObjectGUID)

				Dim dr As DataRow = Environment.Get.DataFactory.GetFirstDataRow(cmd)
				Read(dr)

				If Environment.Get().IsClientDependent Then
					Dim query = New Query("ndmObjectGenerationClients").
						Select("ClientGuid").
							Where("ObjectGenerationId", Me.GenerationID)

					AffectedClients = (From row In Environment.Get.DataFactory.GetDataTable(query).AsEnumerable() Select row.Field(Of Guid)("ClientGuid")).ToArray()
				End If
			Finally
				DataFactory.Dispose(cmd)
			End Try
		End Sub

		''' <summary>
		''' Loads by identity from the chosen table and does not query client links, so
		''' AffectedClients stays Nothing.
		''' </summary>
		Public Sub New(generationID As Integer)
			Dim sql = String.Format("SELECT * FROM {0} ", Generation.GetNdmObjectGenerationsTableName()) +
					"WHERE GenerationID = @GenerationID"
			Dim row = Environment.Get.DataFactory.GetFirstDataRow(sql, "GenerationID", generationID)
			Read(row)
		End Sub

		Public Sub New(pRow As DataRow)
			Me.New(pRow, Nothing)
		End Sub

		''' <summary>
		''' Used by GetGenerations to attach client lists that were loaded once for all generations
		''' instead of per row.
		''' </summary>
		Friend Sub New(pRow As DataRow, affectedClients As Guid())
			Read(pRow)
			Me.AffectedClients = affectedClients
		End Sub
		'voller Konstruktor, weil "Archiv Konstruktor" den Primärschlüssel abfragt.
		Friend Sub New(objectGUID As Guid, generationNr As Integer?, generationID As Integer, actionType As ActionTypeID,
					   modifiedDate As Date, modifiedUser As String, changeLog As ChangeLog, pubChecked As Boolean, affectedClients As Guid())

			' Sets every field directly without touching the database.
			_objectGUID = objectGUID
			_generationNr = generationNr
			_generationID = generationID
			_actionType = actionType
			_modifiedDate = modifiedDate
			_modifiedUser = modifiedUser
			_changeLog = changeLog
			_pubChecked = pubChecked
			Me.AffectedClients = affectedClients
		End Sub

		Public ReadOnly Property GenerationID As Integer
			Get
				Return _generationID
			End Get
		End Property
		Public ReadOnly Property GenerationNr As Integer?
			Get
				Return _generationNr
			End Get
		End Property
		Public ReadOnly Property ObjectGUID As Guid
			Get
				Return _objectGUID
			End Get
		End Property
		Public ReadOnly Property ModifiedUser As String
			Get
				Return _modifiedUser
			End Get
		End Property
		Public ReadOnly Property ModifiedDate As Date
			Get
				Return _modifiedDate
			End Get
		End Property
		Public ReadOnly Property ActionType As ActionTypeID
			Get
				Return _actionType
			End Get
		End Property
		Public ReadOnly Property ChangeLog As ChangeLog
			Get
				Return _changeLog
			End Get
		End Property

		' PubChecked - Artikel wurde in ein PUB-Archiv exportiert
		Public ReadOnly Property PubChecked As Boolean
			Get
				Return _pubChecked
			End Get
		End Property

		''' <summary>
		''' Settable so that loaders can attach client links after Read has filled the other fields.
		''' </summary>
		Public Property AffectedClients As Guid()
			Get
				Return _AffectedClients
			End Get
			Set(value As Guid())
				_AffectedClients = value
			End Set
		End Property

		''' <summary>
		''' The instance overloads log a new generation for this instance's object and return it;
		''' this instance itself is not changed.
		''' </summary>
		Public Function Log(pActionType As ActionTypeID, pstrUser As String) As Generation
			Return Log(_objectGUID, pActionType, pstrUser)
		End Function


		Public Function Log(pActionType As ActionTypeID) As Generation
			Return Log(pActionType, Environment.Get().User)
		End Function

		Public Function LogWithChanges(pActionType As ActionTypeID, pstrUser As String, pChangeLog As ChangeLog) As Generation
			Return LogWithChanges(_objectGUID, pActionType, pstrUser, pChangeLog)
		End Function

		Public Function LogWithChanges(pActionType As ActionTypeID, pChangeLog As ChangeLog) As Generation
			Return LogWithChanges(pActionType, Environment.Get().User, pChangeLog)
		End Function

		'eigentlich GenerationID_create, aber hier geht es mehr darum, dem Programm
		'freizustellen, wann das Häkchen als erledigt gesetzt werden soll.
		'(z.B. in einer separaten automatischen Transaktion nach dem Schreiben
		' in das Bestand)
		Public Sub SetPubchecked()
			Dim strSQL As String

			strSQL = "UPDATE ndmObjectGenerations SET Pubchecked = 1 WHERE GenerationID = @GenerationID"

			' Zero affected rows means no row with this GenerationID is left in
			' ndmObjectGenerations, and the exception leaves _pubChecked False because the flag is
			' only set after a successful update.
			If Environment.Get.DataFactory.Executer(strSQL, "GenerationID", _generationID).NonQuery() = 0 Then
				Throw New InvalidOperationException("Der UpdateCommand hat sich auf 0 der erwarteten 1 Datensätze ausgewirkt." & System.Environment.NewLine &
										  "Mögliche Ursache: Die Generation ist bereits archiviert.")
			End If
			_pubChecked = True
		End Sub

		''' <summary>
		''' Maps one row onto the fields; GenerationNr is only read in that scheme, and ChangeLog
		''' and PubChecked are optional columns, so rows without them keep the defaults, and a null
		''' change log stays Nothing.
		''' </summary>
		Private Sub Read(pRow As DataRow)
			'Kürzel-Variable anlegen
			With pRow
				_generationID = N2Int(.Item("GenerationID"))
				_objectGUID = N2Guid(.Item("ObjectGUID"))
				If Environment.GenerationNrColumnExists Then
					_generationNr = N2Int(.Item("GenerationNr"))
				End If
				_modifiedUser = N2Str(.Item("ModifiedUser"))
				_modifiedDate = N2Date(.Item("ModifiedDate"))
				_actionType = CType(CByte(.Item("ActionType")), ActionTypeID)
				If pRow.Table.Columns.Contains("ChangeLog") AndAlso Not .Item("ChangeLog") Is DBNull.Value Then
					_changeLog = ChangeLog.FromXML(CType(.Item("ChangeLog"), String))
				End If
				If pRow.Table.Columns.Contains("PubChecked") Then
					_pubChecked = N2Bool(.Item("PubChecked"))
				End If
			End With
		End Sub

#Region "Generation Queries"
		''' <summary>
		''' As an iterator this runs no query until enumeration starts and queries again on each new
		''' enumeration; results are oldest first, ordered by GenerationNr or by GenerationID
		''' depending on the scheme.
		''' </summary>
		Public Shared Iterator Function GetGenerations(objectGuid As Guid) As IEnumerable(Of Generation)

			Dim query = New Query(Generation.GetNdmObjectGenerationsTableName()).
				Where("ObjectGUID", objectGuid)

			If (Environment.GenerationNrColumnExists) Then
				query.OrderBy("GenerationNr")
			Else
				query.OrderBy("GenerationID")
			End If

			Dim generationClients As Dictionary(Of Integer, List(Of Guid)) = Nothing

			' The client map is fetched once per enumeration and then looked up for each row.
			If Environment.Get().IsClientDependent Then
				generationClients = Generation.GetGenerationClients(objectGuid)
			End If

			For Each row As DataRow In Environment.Get.DataFactory.GetDataTable(query).AsEnumerable()
				Dim clients As List(Of Guid) = Nothing

				If Environment.Get().IsClientDependent Then
					Dim generationId As Integer = row.Field(Of Integer)("GenerationID")

					' TryGetValue leaves clients Nothing for a generation with no client rows, so
					' the ?. below passes Nothing rather than an empty array.
					generationClients.TryGetValue(generationId, clients)
				End If

				Yield New Generation(row, clients?.ToArray())
			Next
		End Function
#End Region
	End Class

End Namespace
