' Update task for the DBUPDATE module at version 1.0 that creates the DBUpdateLog table. Each row
' records the module name, version, time, description, success flag, exception type and exception
' text. SQL Server uses an IDENTITY primary key with nvarchar and nText columns. Other databases
' use autoincrement, Text and MEMO columns and get their primary key from a separate unique index,
' and IsDone reports completion once the table exists.
Namespace DBUpdate
  Public Class AddDBUpdateLog : Inherits BaseTask

    Friend Sub New()
      MyBase.New("DBUPDATE", 1.0, "DBUpdateLog Tabelle (DBUpdate-System-Tabelle) erstellen")
    End Sub

    Public Overrides Sub Update()
      Dim mstrSqlText As String
      If DataFactory.IsSqlServer Then
        mstrSqlText = "Create Table DBUpdateLog ([DBUpdateLogID] int Not Null IDENTITY(1,1) PRIMARY KEY," &
                          "[ModulName] nvarchar(50) Not Null, [Version] decimal(18,3) Not Null, [UpdateTime] DateTime Null, " &
                          "[Description] nText NULL, [Successful] bit Not NULL, [ExceptionType] nvarChar(80) NULL, [Exception] nText)"
        DataFactory.Executer(mstrSqlText).NonQuery()
      Else
        mstrSqlText = "Create Table DBUpdateLog  ([DBUpdateLogID] autoincrement Not Null," &
                          "[ModulName] Text(50) Not Null ,[Version] Double Not Null, " &
                          "[UpdateTime] DateTime Null, [Description] MEMO, [Successful] bit, [ExceptionType] Text(80) NULL, " &
                          "[Exception] MEMO)"
        DataFactory.Executer(mstrSqlText).NonQuery()

        mstrSqlText = "CREATE UNIQUE INDEX PrimaryKey ON DBUpdateLog (DBUpdateLogID) WITH PRIMARY"
        DataFactory.Executer(mstrSqlText).NonQuery()
      End If
    End Sub

    Public Overrides ReadOnly Property IsDone() As Boolean
      Get
        Return DataFactory.Exists("DBUpdateLog")
      End Get
    End Property

    Public Overrides ReadOnly Property IsSystem() As Boolean
      Get
        Return True
      End Get
    End Property
  End Class
End Namespace
