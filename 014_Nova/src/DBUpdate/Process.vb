Option Strict On
Option Explicit On
Option Infer Off
Imports System.Data.SqlClient
Imports Nova.Utility

Namespace DBUpdate
''' <summary>
''' Überwachet den Update Prozess
''' </summary>
Public MustInherit Class Process
	Implements IDisposable

	Private _tasks As TaskList

	Private _factory As DataFactory
	Private _logFactory As DataFactory
	Private _transactionMode As TransactionModeID = TransactionModeID.AllTasks
	Private _parameter As Dictionary(Of String, String)

	''' <summary>
	''' Opens the connection before the other constructor runs, because that constructor reads
	''' module versions from the database and clones the open connection for the log.
	''' </summary>
	Private Shared Function GetOpenedFactory(ByVal connectionString As ConnectionString) As DataFactory
		Dim factory As New DataFactory(connectionString.CreateConnection)

		factory.Connection.Open()

		Return factory
	End Function

	Public Event UpdateProcessChanged(ByVal sender As Object, ByVal e As UpdateProcessArgs)

#Region "ctor"
	Public Sub New(ByVal pConnectionString As ConnectionString, ByVal pParameter As Dictionary(Of String, String))
		Me.New(GetOpenedFactory(pConnectionString), pParameter, True)
	End Sub

	''' <summary>
	''' Wird der Konstruktor aufgerufen wird automatisch eine neue Datenbankverbindung für das Log erstellt. 
	''' Der TransactionMode wird auf [TransactionModeID.AllTasks] gesetzt.
	''' </summary>
	''' <param name="dataFactory">Die Datenverbindung, welche für Datenabgleich verwendet werden soll</param>
	''' <remarks>
	''' Es wird der TransactionMode TransactionModeID.AllTasks benutzt
	''' </remarks>
	Public Sub New(ByVal dataFactory As DataFactory, ByVal parameter As Dictionary(Of String, String))
		Me.New(dataFactory, parameter, False)
	End Sub

	Private Sub New(ByVal dataFactory As DataFactory, ByVal parameter As Dictionary(Of String, String), ByVal ownsFactory As Boolean)
		Try
		' Only SqlClient is accepted because the log connection is built by cloning the connection
		' as an SqlConnection through ICloneable.
		If dataFactory.IsSqlClient = False Then
			Throw New ArgumentException("DataFactory must have an SqlConnection.")
		End If

		_parameter = parameter
		_factory = dataFactory

		'Create TaskList
		_tasks = New TaskList(_factory, _parameter, DbModuleVersions.FromDb(_factory))

		'Normales Log soll in einer separaten Verbindung hinzugefügt werden
		'(Somit können die Updates in einem eigenen Verbingung, die unter Umständen gerollt-backed wird, geladen werden.)
		_logFactory = New DataFactory(DirectCast(DirectCast(dataFactory.Connection, ICloneable).Clone, SqlConnection))

		' System tasks are registered before SetDBTasks. Add rejects any task whose module already
		' holds an equal or higher version, so later tasks for the same module need higher
		' versions.
		Me.AddSystemUpdates()

		Me.SetDBTasks()
		Catch ex As Exception When ownsFactory
			Tools.TerminateConnection(dataFactory.Connection)
			Throw
		End Try
	End Sub
#End Region

	Public ReadOnly Property Tasks() As TaskList
		Get
			Return _tasks
		End Get
	End Property

	Public ReadOnly Property DataFactory() As DataFactory
		Get
			Return _factory
		End Get
	End Property

	''' <summary>
	''' gibt an ob noch Updates gemacht werden müssen
	''' </summary>
	''' <value>return Wert TRUE oder FALSE</value>
	Public ReadOnly Property UpdatesAvailable() As Boolean
		Get
			Return Not Tasks.TasksDone
		End Get
	End Property

	Public Property TransactionMode() As TransactionModeID
		Get
			Return _transactionMode
		End Get
		Set(ByVal value As TransactionModeID)
			_transactionMode = value
		End Set
	End Property

	''' <summary>
	''' Die kleinstmögliche Schrittweite der Datenbankversion. 
	''' </summary>
	Protected Overridable ReadOnly Property VersionSteps() As Double
		Get
			' HasMinimumVersion treats a dependency on version V as met when the stored version is
			' above V minus this step. For example, a dependency on 1.2 queries Version > 1.199,
			' so a stored 1.2 passes despite Double rounding.
			Return 0.001
		End Get
	End Property

	Public Sub Update()
		Me.Update(False)
	End Sub

	''' <summary>
	''' Update mit Transaction.
	''' </summary>
	Public Sub Update(ByVal pbOnlySystemTasks As Boolean)
		' Init runs before any transaction is opened.
		Me.Init()

		Dim intCountOfOpenTasks As Integer
		Dim intCurrentTask As Integer
		Dim Task As BaseTask

		Try
			' System tasks run in their own transaction, which is committed before the other tasks
			' start. The log and DBParameter tables therefore stay in place even if a later task
			' rolls back.
			_factory.TransactionBegin()

			If pbOnlySystemTasks Then
				' In a full run this count includes the system tasks, and intCurrentTask carries
				' on from the first loop into the second, so progress covers both loops.
				intCountOfOpenTasks = _tasks.GetSystemTaks.OpenTasksCount
			Else
				intCountOfOpenTasks = _tasks.OpenTasksCount
			End If


			'---------------------------------------------------------------------------------------------------------------
			'-- System-Tasks sind nun bereits hier im Vorfeld auszuführen.
			'---------------------------------------------------------------------------------------------------------------
			For Each Task In _tasks.GetSystemTaks()

				If Task.IsDone = False Then
					RaiseEvent UpdateProcessChanged(Me, New UpdateProcessArgs(Task, UpdateProcessArgs.ActionID.UpdateBegin, intCountOfOpenTasks, intCurrentTask))

					Me.CheckExecutionDependencies(Task)

					Task.Update()

					If (TypeOf Task Is AddDBUpdateLog) = False Then

						Nova.DBUpdate.Dbo.DBParameter.UpdateTask(Task, _factory)

						'When a DB update is done for the first time, the Version must be inserted 
						'--> Otherwise, Task.IsDone will not work (which is important in this loop).
						If _tasks.DbModuleVersions(Task.ModulName) = 0 Then
							_tasks.DbModuleVersions = DbModuleVersions.FromDb(_factory)
						Else
							_tasks.DbModuleVersions(Task.ModulName) = Task.Version
						End If

					End If

					' System task results are logged on _factory inside the system transaction,
					' because the log connection is not open yet.
					Me.AddDBUpdateLog(Task, _factory)

					intCurrentTask += 1

					RaiseEvent UpdateProcessChanged(Me, New UpdateProcessArgs(Task, UpdateProcessArgs.ActionID.UpdateFinished, intCountOfOpenTasks, intCurrentTask))
				End If
			Next
			'---------------------------------------------------------------------------------------------------------------

			' TasksDone nicht hier testen, da die System Tasks keinen SQL Code haben


			_factory.TransactionCommit()

			' When only system tasks run, the log connection is never opened.
			If pbOnlySystemTasks Then Exit Sub

			' Log rows written on this separate connection are outside the update transaction, so
			' a rollback does not remove them.
			_logFactory.Connection.Open()

			' In AllTasks mode, one failure rolls back every task of this loop. In SingleTask
			' mode, each task is committed on its own, so only the failing task is rolled back.
			If _transactionMode = TransactionModeID.AllTasks Then
				_factory.TransactionBegin()
			End If

			'----------------------------------------------------
			'-- Alle Tasks ausführen
			'----------------------------------------------------

			For Each Task In _tasks
				' Nur nicht ausgeführte Tasks updaten und Systemtasks nicht im Log aufführen

				If Task.IsDone = False And Task.IsSystem = False Then
					RaiseEvent UpdateProcessChanged(Me, New UpdateProcessArgs(Task, UpdateProcessArgs.ActionID.UpdateBegin, intCountOfOpenTasks, intCurrentTask))

					Me.CheckExecutionDependencies(Task)

					If _transactionMode = TransactionModeID.SingleTask Then
						_factory.TransactionBegin()
					End If

					' Wenn SimpleTask: DBUpdate in Args übergeben
					If TypeOf Task Is SimpleTask Then

						Dim args As New UpdateArgs(Task)

						OnDBUpdateSimpleTask(args)

						' Successful starts as False, so the handler must set it to True or the
						' task counts as failed.
						If args.Successful = False Then
							If args.Exception IsNot Nothing Then
								Throw New Exception("Update: " & Task.ToString & " nicht erfolgreich." & vbNewLine & args.Exception.ToString)
							Else
								Throw New Exception("Das Update [" & Task.ToString & "] war nicht erfolgreich." & vbNewLine & "Kein Fehlerbeschreibung vorhanden. (args.Successful = true vergessen?)")
							End If
						End If

					Else
						'------------------------------------------------------------
						'-- Normaler Task (kein SimpleTask)
						'------------------------------------------------------------
						Task.Update()
					End If

					' Keeps the shared in-memory module version current for the tasks that follow
					' in this loop.
					_tasks.DbModuleVersions(Task.ModulName) = Task.Version

					Nova.DBUpdate.Dbo.DBParameter.UpdateTask(Task, _factory)

					If _transactionMode = TransactionModeID.SingleTask Then
						_factory.TransactionCommit()
					End If

					' In AllTasks mode this success row is written before the final commit, and it
					' stays even if a later task rolls everything back.
					Me.AddDBUpdateLog(Task, _logFactory)

					intCurrentTask += 1

					RaiseEvent UpdateProcessChanged(Me, New UpdateProcessArgs(Task, UpdateProcessArgs.ActionID.UpdateFinished, intCountOfOpenTasks, intCurrentTask))
				End If
			Next
			'----------------------------------------------------
			'----------------------------------------------------

			If _transactionMode = TransactionModeID.AllTasks Then
				_factory.TransactionCommit()
			End If

		Catch ex As Exception
			Try
				' If the rollback itself fails, both exceptions are thrown together, and the
				' failure event and the log entry are skipped.
				_factory.TransactionRollback()
			Catch ex2 As Exception
				Throw New AggregateException(ex, ex2)
			End Try

			RaiseEvent UpdateProcessChanged(Me, New UpdateProcessArgs(Task, UpdateProcessArgs.ActionID.UpdateFailed, intCountOfOpenTasks, intCurrentTask))

			' The failure is written on the log connection when it is open. Otherwise it goes on
			' _factory after the rollback, outside any transaction.
			If _logFactory.Connection.State = ConnectionState.Open Then
				Me.AddDBUpdateLog(Task, _logFactory, ex)
			Else
				Me.AddDBUpdateLog(Task, _factory, ex)
			End If
			Throw
		Finally
			' The log connection is closed on every path, so a later Update call can open it
			' again.
			If _logFactory.Connection IsNot Nothing Then
				_logFactory.Connection.Close()
			End If
		End Try
	End Sub

	''' <summary>
	''' Add System update Tasks
	''' </summary>
	Private Sub AddSystemUpdates()
		_tasks.Add(New AddDBUpdateLog)
		_tasks.Add(New AddDBParameterTable())
		_tasks.Add(New AddProtokollSpalteFuerDBUpdateLog)

	End Sub

	Private Sub CheckExecutionDependencies(ByVal task As BaseTask)
		Dim missingModuleVersions As New List(Of KeyValuePair(Of String, Double))

		For Each d As KeyValuePair(Of String, Double) In task.ExecutionDependencies
			If HasMinimumVersion(d.Key, d.Value) = False Then
				missingModuleVersions.Add(d)
			End If
		Next

		If missingModuleVersions.Any = True Then
			Throw New InvalidOperationException(String.Format("The DBUpdate task [{0}] depends on the following tasks, which are not executed yet: {1}", task.ToString, _
				Environment.NewLine & _
				String.Join(", ", missingModuleVersions.Select(Function(kvp) String.Format("[ModulName: {0}, Version: {1}]", kvp.Key, kvp.Value)))))
		End If
	End Sub

	Private Function HasMinimumVersion(ByVal moduleName As String, ByVal version As Double) As Boolean
		Dim minimumVersion As Double = version - VersionSteps

		Dim count As Integer = _factory.Executer("SELECT COUNT(*) FROM DBParameter WHERE ModulName=@ModulName AND Version>@Version", New With {.ModulName = moduleName, .Version = minimumVersion}).ToInteger
		Return (count > 0)
	End Function

	Private Sub AddDBUpdateLog(ByVal pTask As BaseTask, ByVal pFactory As DataFactory)
		AddDBUpdateLog(pTask, pFactory, Nothing)
	End Sub

	Private Sub AddDBUpdateLog(ByVal pTask As BaseTask, ByVal pFactory As DataFactory, ByVal pEx As Exception)
		Dim strSql As String

		' Both queries return no rows and only load the table schema. TOP 0 is used for SQL
		' Server, WHERE 0 = 1 for other servers.
		If pFactory.IsSqlServer Then
			strSql = "SELECT TOP 0 * FROM DBUpdateLog"
		Else
			strSql = "SELECT * FROM DBUpdateLog WHERE 0 = 1"
		End If

		Dim Table As DataTable = pFactory.GetDataTable(strSql)
		Dim Row As DataRow = Table.NewRow

		With Row
			.Item("ModulName") = pTask.ModulName
			.Item("Version") = pTask.Version
			.Item("UpdateTime") = Date.Now
			.Item("Description") = pTask.Description
			.Item("Successful") = (pEx Is Nothing)


			' Protocol stays DBNull when the task recorded no entries.
			If pTask.Protocol.Count > 0 Then
				.Item("Protocol") = String.Join(vbCrLf, pTask.Protocol)
			End If

			If pEx IsNot Nothing Then
				.Item("ExceptionType") = pEx.GetType.Name

				.Item("Exception") = pEx.ToString
			End If
		End With

		Table.Rows.Add(Row)

		pFactory.Update(strSql, Table)
	End Sub

#Region " IDisposable Support "
	Private disposedValue As Boolean

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		If Not Me.disposedValue Then
			' Connections are terminated even when disposing is False.
			If _factory IsNot Nothing AndAlso _factory.Connection IsNot Nothing Then
				Tools.TerminateConnection(_factory.Connection)
			End If

			If _logFactory IsNot Nothing AndAlso _logFactory.Connection IsNot Nothing Then
				Tools.TerminateConnection(_logFactory.Connection)
			End If

			If disposing Then
				_factory = Nothing
				_tasks = Nothing
				_logFactory = Nothing
				_parameter = Nothing
			End If
		End If
		Me.disposedValue = True
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
#End Region

	Enum TransactionModeID
		AllTasks = 1
		SingleTask = 2
	End Enum

	''' <summary>
	''' Hier werden alle Datenbankspezifischen Updates definiert.
	''' </summary>
	Protected MustOverride Sub SetDBTasks()

	''' <summary>
	''' Wird für die Tasks der Klasse SimpleTask aufgerufen
	''' </summary>
	''' <param name="e"></param>
	Protected MustOverride Sub OnDBUpdateSimpleTask(ByVal e As UpdateArgs)

	Protected MustOverride Sub Init()

End Class
End Namespace
