Namespace Todo.DbUpdate
Public Class CreateDefaultTableStructure
    Inherits Nova.DBUpdate.BaseTask

    Public Sub New()
        ' Passes the key, the step number 1 and the description to BaseTask.
        MyBase.New("Nova.Todo", 1, "Creates the default table structure for the Nova todo system")
    End Sub

    ''' <summary>
    ''' One batch with two statements: the table, then its clustered primary key on the identity
    ''' column.
    ''' </summary>
    Public Shared Function GetTodosTableSql() As String
        Return "CREATE TABLE Todos
	                    (
	                        TodoId int NOT NULL IDENTITY (1, 1),
	                        TodoTypeId int NOT NULL,
	                        ReferenceObjectGuid uniqueidentifier NOT NULL,
	                        ClientGuid uniqueidentifier NULL,
	                        Language uniqueidentifier NULL,
	                        FinishedUser int NULL,
	                        FinishedDate datetime NULL
	                    );

                   ALTER TABLE Todos ADD CONSTRAINT PK_Todos PRIMARY KEY CLUSTERED 
	               (
	                    TodoId
	               ) WITH (STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY];"
    End Function

    Public Shared Function GetTodoTypesSql() As String
        Return "CREATE TABLE TodoTypes (
                        TodoTypeId int NOT NULL,
                        Description nvarchar(100) NOT NULL
                    )

                   ALTER TABLE TodoTypes ADD CONSTRAINT PK_TodoTypes PRIMARY KEY CLUSTERED 
	               (
	                    TodoTypeId
	               ) WITH (STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY];"
    End Function

    ''' <summary>
    ''' Each statement is sent in its own NonQuery call, in order.
    ''' </summary>
    Public Overrides Sub Update()
        Dim sql As String
        sql = GetTodosTableSql()
        DataFactory.Executer(sql).NonQuery()

        sql = GetTodoTypesSql()
        DataFactory.Executer(sql).NonQuery()

        sql = GetCreateUniqueIndexSQL("TodoTypes", {"Description"})
        DataFactory.Executer(sql).NonQuery()

        ' Runs after both CREATE TABLE steps because the relation names columns in both tables.
        sql = GetCreateRelationSQL("Todos", "TodoTypeId", "TodoTypes", "TodoTypeId")
        DataFactory.Executer(sql).NonQuery()
    End Sub

End Class
End Namespace
