' Database update task that creates the Clients table with a clustered primary key on ClientId. It
' then adds unique indexes on Name and ClientGuid, so two clients can share neither a name nor a
' GUID.
Namespace NDM.DBUpdate
Public Class AddClientsTable
    Inherits Nova.DBUpdate.BaseTask

    Public Sub New(modulName As String, version As Double)
        MyBase.New(modulName, version, "Adds the Clients table including ClientId, ClientGuid and Name to the database.")
    End Sub

    Public Overrides Sub Update()
        Dim sql = "CREATE TABLE [Clients] (
	                        [ClientId] [int] NOT NULL,
                            [ClientGuid] [uniqueidentifier] NOT NULL,
	                        [Name] [nvarchar](50) NOT NULL,
                         CONSTRAINT [PK_Clients] PRIMARY KEY CLUSTERED 
                        (
	                        [ClientId] ASC
                        ) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]
                        ) ON [PRIMARY]"
        DataFactory.Executer(sql).NonQuery()

        ' The indexes can only be built after the CREATE TABLE above has run, so the statements
        ' are executed one by one in this order.
        sql = GetCreateUniqueIndexSQL("Clients", "Name")
        DataFactory.Executer(sql).NonQuery()
        sql = GetCreateUniqueIndexSQL("Clients", "ClientGuid")
        DataFactory.Executer(sql).NonQuery()
    End Sub
End Class
End Namespace
