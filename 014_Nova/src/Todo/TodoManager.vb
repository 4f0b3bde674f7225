Imports PELNOVAN.Tools.Extensions
Imports PELNOVAN.Tools.Data
Imports Nova.Todo.Dbo
Imports Nova.Utility
Imports Nova.Extensions
Imports SqlKata

Namespace Todo

Public MustInherit Class TodoManager(Of TTodo As Dbo.Todo, TTodoFilter As {New, Filter})

    Protected Sub New(dataFactory As DataFactory)
        Me.DataFactory = dataFactory
    End Sub

    Protected ReadOnly Property DataFactory As DataFactory

    Protected Overridable Function GetTodosQuery(filter As TTodoFilter) As Query
        filter.Check4ArgumentNull(NameOf(filter))

        Dim qy As New Query("Todos")
        If filter.TodoTypeId.HasValue Then
            qy.Where(NameOf(Dbo.Todo.TodoTypeId), filter.TodoTypeId.Value)
        End If
        If filter.ReferenceObjectGuid.HasValue Then
            qy.Where(NameOf(Dbo.Todo.ReferenceObjectGuid), filter.ReferenceObjectGuid.Value)
        End If
        If filter.ClientGuid.HasValue Then
            qy.Where(NameOf(Dbo.Todo.ClientGuid), filter.ClientGuid.Value)
        End If
        If Not String.IsNullOrEmpty(filter.Beschreibung) Then
            qy.Where(NameOf(Dbo.Todo.Beschreibung), filter.Beschreibung)
        End If
        If Not filter.Language Is Nothing Then
            filter.Language.AddToQuery(qy, "Todos", NameOf(filter.Language))
        End If
        Return qy
    End Function

    Protected Overridable Function GetUnfinishedTodoQuery(
            type As Short,
            objectGuid As Guid,
            Optional beschreibung As String = Nothing,
            Optional clientGuid As Guid? = Nothing,
            Optional language As NullableParameter(Of Guid) = Nothing
        ) As Query
        Dim filter As New TTodoFilter With {
            .TodoTypeId = type,
            .ReferenceObjectGuid = objectGuid,
            .ClientGuid = clientGuid,
            .Language = language,
            .Beschreibung = beschreibung
        }
        Return GetTodosQuery(filter).WhereNull("FinishedDate")
    End Function

    Protected Overridable Function GetUnfinishedTodos(
            type As Short,
            objectGuid As Guid,
            Optional beschreibung As String = Nothing,
            Optional clientGuid As Guid? = Nothing,
            Optional language As NullableParameter(Of Guid) = Nothing
        ) As ICollection(Of TTodo)
        Dim qy As Query = GetUnfinishedTodoQuery(type, objectGuid, beschreibung, clientGuid, language)

        Return DataFactory.GetDbObjects(Of TTodo)(qy)
    End Function

    Protected Overridable Function CreateTodoIfNotExists(type As Short, objectGuid As Guid, beschreibung As String, Optional clientGuid As Guid? = Nothing, Optional language As NullableParameter(Of Guid) = Nothing, Optional update As Boolean = True) As TTodo
        Dim lst As ICollection(Of TTodo) = GetUnfinishedTodos(type, objectGuid, beschreibung, clientGuid, language)
        Dim todo As TTodo = lst.FirstOrDefault(Function(t) Not DBObject.DBObject.IsNullOrNotExists(t))
        If todo Is Nothing Then
            ' The wrapper's Parameter is passed on, or Nothing when no language wrapper was given.
            Return CreateNewTodo(type, objectGuid, beschreibung, clientGuid, language?.Parameter, update)
        Else : Return todo
        End If
    End Function

    Protected Overridable Function CreateNewTodo(type As Short, objectGuid As Guid, beschreibung As String, Optional clientGuid As Guid? = Nothing, Optional language As Guid? = Nothing, Optional update As Boolean = True) As TTodo
        Dim todo = GetNewTodoInstance()
        todo.NewRow()
        todo.TodoTypeId = type
        todo.ReferenceObjectGuid = objectGuid
        todo.ClientGuid = clientGuid
        todo.Beschreibung = beschreibung
        todo.Language = language
        ' With update False the row is only prepared, and the caller must call Update to store it.
        If update Then
            todo.Update()
        End If
        Return todo
    End Function

    Public Overridable Sub SetFinished(todo As TTodo, user As Integer, [date] As Date, Optional update As Boolean = True)
        SetFinished_Internal(todo, user, [date], update)
    End Sub

    Private Shared Sub SetFinished_Internal(todo As TTodo, user As Integer?, [date] As Date?, Optional update As Boolean = True)
        todo.FinishedUser = user
        todo.FinishedDate = [date]
        If update Then
            todo.Update()
        End If
    End Sub

    Public Overridable Sub ResetFinished(todo As TTodo, Optional update As Boolean = True)
        SetFinished_Internal(todo, Nothing, Nothing, update)
    End Sub

    Protected Overridable Function GetNewTodoInstance() As TTodo
        ' TTodo needs a constructor taking DBObjectArgs, or Activator throws at runtime.
        Return Activator.CreateInstance(GetType(TTodo), New DBObject.DBObjectArgs(DataFactory))
    End Function

End Class

End Namespace
