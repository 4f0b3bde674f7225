' Update task for the DBUPDATE module at version 1.001 that creates the DBParameter table, which
' stores a version for each module name. On SQL Server the table gets an IDENTITY primary key and
' a decimal(18,3) version. Other databases get an autoincrement column with Text and Double types,
' plus a separate unique index declared WITH PRIMARY to form the key. IsDone reports the task done
' once the table exists, and IsSystem marks it as a system task.
Namespace DBUpdate
  Public Class AddDBParameterTable : Inherits BaseTask

    Friend Sub New()
      MyBase.New("DBUPDATE", 1.001, "DBParameter Tabelle (DBUpdate-System-Tabelle) erstellen")
    End Sub

    Public Overrides Sub Update()
      Dim mstrSqlText As String
      If DataFactory.IsSqlServer Then
        mstrSqlText = "Create Table DBParameter ([ParameterID] int Not Null IDENTITY(1,1) PRIMARY KEY, " &
                          "[ModulName] nvarchar(50) Not Null, [Version] decimal(18,3) Not Null)"
        DataFactory.Executer(mstrSqlText).NonQuery()
      Else
        mstrSqlText = "Create Table DBParameter ([ParameterID] autoincrement Not Null, " &
                          "[ModulName] Text(50) Not Null, [Version] Double Not Null)"
        DataFactory.Executer(mstrSqlText).NonQuery()

        mstrSqlText = "CREATE UNIQUE INDEX PrimaryKey ON DBParameter (ParameterID) WITH PRIMARY"
        DataFactory.Executer(mstrSqlText).NonQuery()
      End If
    End Sub

    Public Overrides ReadOnly Property IsDone() As Boolean
      Get
        Return DataFactory.Exists("DBParameter")
      End Get
    End Property

    Public Overrides ReadOnly Property IsSystem() As Boolean
      Get
        Return True
      End Get
    End Property
  End Class
End Namespace
