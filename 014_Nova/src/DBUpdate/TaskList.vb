' Holds the ordered update tasks of one process. Each added task receives the list's data factory,
' parameter dictionary and module-version record, which lets the tasks evaluate IsDone against the
' versions already applied. Add rejects a task whose module already has an equal or higher version
' in the list, so each module's versions must be added in strictly ascending order. GetSystemTaks
' returns a new list holding only the system tasks, built through the same Add path. TasksDone and
' OpenTasksCount scan the list in place.
Imports System.Collections
Imports Nova.Utility
Imports System.Collections.Generic

Namespace DBUpdate
Public Class TaskList
	Inherits CollectionBase

	Private _DataFactory As DataFactory
	Private _Parameter As Dictionary(Of String, String)
	Private _DbModuleVersions As DbModuleVersions

	Public Sub New(ByVal dataFactory As DataFactory, ByVal parameter As Dictionary(Of String, String), ByVal dbModuleVersions As DbModuleVersions)
		_DataFactory = dataFactory
		_Parameter = parameter
		Me.DbModuleVersions = dbModuleVersions
	End Sub

	Default Public Property Item(ByVal index As Integer) As BaseTask
		Get
			Return DirectCast(InnerList(index), BaseTask)
		End Get
		Set(ByVal Value As BaseTask)
			InnerList(index) = Value
		End Set
	End Property

	Public ReadOnly Property DataFactory() As DataFactory
		Get
			Return _DataFactory
		End Get
	End Property

	Public ReadOnly Property Parameter() As Dictionary(Of String, String)
		Get
			Return _Parameter
		End Get
	End Property

	''' <summary>
	''' Die bereits im Ziel-System ausgeführten Updates und Versionen.
	''' </summary>
	Public Property DbModuleVersions() As DbModuleVersions
		Get
			Return _DbModuleVersions
		End Get
		Set(ByVal value As DbModuleVersions)
			_DbModuleVersions = value
		End Set
	End Property

	''' <summary>
	''' An empty list counts as done.
	''' </summary>
	Public ReadOnly Property TasksDone() As Boolean
		Get
			For Each Task As BaseTask In InnerList
				If Task.IsDone = False Then Return False
			Next
			Return True
		End Get
	End Property

	''' <summary>
	''' Example: three tasks of which one is done give 2.
	''' </summary>
	Public ReadOnly Property OpenTasksCount() As Integer
		Get
			Dim intCounter As Integer

			For Each Task As BaseTask In InnerList
				If Task.IsDone = False Then
					intCounter += 1
				End If
			Next
			Return intCounter
		End Get
	End Property

	Public Sub Add(ByVal pTask As BaseTask)
		CheckTask(pTask)

		pTask.DataFactory = Me.DataFactory
		pTask.Parameter = Me.Parameter
		pTask.DbModuleVersions = Me.DbModuleVersions

		InnerList.Add(pTask)
	End Sub

	Public Function GetSystemTaks() As TaskList
		Dim Task As BaseTask
		Dim list As New TaskList(Me.DataFactory, Me.Parameter, Me.DbModuleVersions)

		For Each Task In Me
			If Task.IsSystem Then
				list.Add(Task)
			End If
		Next

		Return list
	End Function

	Private Sub CheckTask(ByVal pTask As BaseTask)
		Dim intI As Integer

		' Checks against every task already present. Example: with module A at version 1.002 in
		' the list, adding A 1.002 or A 1.001 throws InvalidTaskVersion, while A 1.003 is
		' accepted.
		For intI = InnerList.Count - 1 To 0 Step -1
			With Item(intI)
				If .ModulName = pTask.ModulName AndAlso .Version >= pTask.Version Then
					Throw New InvalidTaskVersion(Item(intI), pTask)
				End If
			End With
		Next
	End Sub
End Class
End Namespace
