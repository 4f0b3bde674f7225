' Provides the abstract base for database update tasks: each task carries an upper-cased module
' name, a target version and a description, and subclasses implement Update. Before a run, a
' caller assigns DataFactory, Parameter and DbModuleVersions, and IsDone compares the task's
' version with the version stored for its module. Shared helpers build SQL Server DDL text for
' foreign keys, unique indexes and single-column primary keys, with consistent constraint and
' index names, plus a parameterized insert for rights.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports Nova.DBObject
Imports Nova.Utility
Imports Dapper
Imports PELNOVAN.Tools.Extensions

Namespace DBUpdate
Public MustInherit Class BaseTask

#Region "Member"

  Private mstrModulName As String
  Private mdblVersion As Double
  Private mstrDescription As String

  ''' <summary>
  ''' Backing fields for Parameter and DataFactory; the constructor does not set them, so they stay
  ''' Nothing until a caller assigns them.
  ''' </summary>
  Private mParameter As Dictionary(Of String, String)
  Private mDataFactory As Utility.DataFactory

#End Region ' Member

#Region "Public Code"

  Public MustOverride Sub Update()

  Public Shared Function GetCreateRelationSQL(ByVal pstrFKTable As String, ByVal pstrFKColumn As String, ByVal pstrPKTable As String, ByVal pstrPKColumn As String) As String
    ' Defaults the relation index to 1, which becomes the trailing digit of the constraint name.
    Return GetCreateRelationSQL(pstrFKTable, pstrFKColumn, pstrPKTable, pstrPKColumn, 1)
  End Function

  Public Shared Function GetCreateRelationSQL(ByVal pstrFKTable As String, ByVal pstrFKColumn As String, ByVal pstrPKTable As String, ByVal pstrPKColumn As String, ByVal pintRelationIndex As Integer) As String
    ' Example: Orders, CustomerID, Customers, ID, 2 gives constraint FK_Orders_Customers2 on
    ' dbo.Orders(CustomerID) referencing dbo.Customers(ID), with NO ACTION on update and delete;
    ' the index keeps names distinct when one table references another more than once.
    Dim pstrFK As String = GetNewForeignKeyName(pstrFKTable, pstrPKTable, pintRelationIndex)

    Return "ALTER TABLE dbo." + pstrFKTable + " ADD CONSTRAINT 	" + _
            pstrFK + " FOREIGN KEY 	(" + _
            " 	" + pstrFKColumn + " 	" + _
            ") REFERENCES dbo." + pstrPKTable + " 	(" + _
            " 	" + pstrPKColumn + " 	" + _
            ") ON UPDATE  NO ACTION 	" + _
            " ON DELETE  NO ACTION"
  End Function

  Public Shared Function GetNewForeignKeyName(foreignKeyTable As String, primaryKeyTable As String, Optional index As Integer = 1) As String
    ' The index is appended without a separator, so Orders, Customers and 1 yield
    ' FK_Orders_Customers1.
    Return $"FK_{foreignKeyTable}_{primaryKeyTable}{index}"
  End Function

  Public Shared Function GetCreateUniqueIndexSQL(ByVal pstrTableName As String, _
                                        ByVal pstrColumnName As String, Optional ByVal pbIgnoreNULL As Boolean = False) As String
    ' Wraps the single column in an array; of the public overloads, only this one can request the
    ' NULL-ignoring filtered index.
    Return GetCreateUniqueIndexSQL(pstrTableName, {pstrColumnName}, pbIgnoreNULL)
  End Function

  Public Shared Function GetCreateUniqueIndexSQL(pstrTableName As String, plistColumnNames As String()) As String
    Return GetCreateUniqueIndexSQL(pstrTableName, plistColumnNames, False)
  End Function

  Public Shared Function GetNewIndexName(table As String, columns() As String, Optional notNull As Boolean = False) As String
    Dim notNullComment As String = ""
    If notNull Then
      notNullComment = "_NOTNULL"
    End If

    ' Example: table Person with columns Email and Tenant gives IX_Person_Email_Tenant, or
    ' IX_Person_Email_Tenant_NOTNULL with notNull set.
    Dim indexName = $"IX_{table}_{String.Join("_", columns)}{notNullComment}"

    ' SQL Server limits the length of an index name to 128 characters.
    '   Taking the first 128 characters should work in most cases.
    If indexName.Length > 128 Then
      indexName = indexName.Substring(0, 128)
    End If

    Return indexName
  End Function

  Private Shared Function GetCreateUniqueIndexSQL(tableName As String, columnNames() As String, ignoreNull As Boolean) As String
    tableName.Check4ArgumentNullOrEmpty(NameOf(tableName), "String must not be empty.")
    columnNames.Check4ArgumentNull(NameOf(columnNames), Nothing)

    ' An empty column array throws InvalidOperationException, and so does any null or empty entry.
    If Not columnNames.Any Then
      Throw New InvalidOperationException("No column names specified.")
    End If

    If columnNames.Any(Function(col) String.IsNullOrEmpty(col)) Then
      Throw New InvalidOperationException("Column names may not be NULL or empty.")
    End If

    Dim where As String = ""

    ' A filtered index needs exactly one column: WHERE col IS NOT NULL lets several rows hold NULL
    ' while non-NULL values stay unique; two or more columns throw ArgumentException.
    If ignoreNull Then
      If columnNames.Count > 1 Then
        Throw New ArgumentException($"IgnoreNull can only be set if there is exactly one column. {vbNewLine}Number of columns: {columnNames.Count}", NameOf(columnNames))
      End If

      where = $"WHERE {columnNames.Single} IS NOT NULL"
    End If

    ' Passing ignoreNull as notNull adds the _NOTNULL suffix, so filtered and unfiltered indexes
    ' on one column get different names.
    Dim indexName = GetNewIndexName(tableName, columnNames, ignoreNull)

    Return $"
				CREATE UNIQUE NONCLUSTERED INDEX {indexName}
				ON {tableName} ({String.Join(", ", columnNames)})
				{where}
			"
  End Function

  Public Shared Function GetCreateSingleColumnPKSQL(ByVal pstrTableName As String, ByVal pstrColumnName As String) As String
    ' An empty table name is rejected as well as Nothing; the column is only checked for Nothing.
    If String.IsNullOrEmpty(pstrTableName) Then
      Throw New ArgumentNullException("pstrTableName")
    End If

    If pstrColumnName Is Nothing Then
      Throw New ArgumentNullException("pstrColumnName")
    End If

    ' Example: Person and ID produce ALTER TABLE Person ADD CONSTRAINT PK_Person PRIMARY KEY
    ' CLUSTERED (ID) ON [PRIMARY]; unlike the foreign-key text, no dbo. prefix is added.
    Return (String.Format("ALTER TABLE {0} ADD CONSTRAINT ", pstrTableName)) + _
            (String.Format("PK_{0} PRIMARY KEY CLUSTERED ", pstrTableName)) + _
            ("(") + _
            String.Format("{0}", pstrColumnName) + _
            (") ON [PRIMARY]")
  End Function

  Public Shared Function GetCreateRightSQL() As String
    ' The caller must supply @RightName and @Description when executing this command.
    Return "INSERT INTO [auth_Rights] ([RightName], [Description]) VALUES (@RightName, @Description)"
  End Function

  ''' <summary>
  ''' Upper-cases the module name with culture 1031, so DBParameter.UpdateTask writes the upper-case
  ''' form; Protocol and ExecutionDependencies start empty rather than Nothing.
  ''' </summary>
  Public Sub New(pstrModulName As String, pdblVersion As Double, pstrDescription As String)
    ' ----------------------------------------------------------------
    ' Procedure   : New
    ' DateTime    : 06.05.2006 11:44
    ' Unit        : BaseTask
    ' ----------------------------------------------------------------

    mstrModulName = pstrModulName.ToUpper(New CultureInfo(1031))
    mdblVersion = pdblVersion
    mstrDescription = pstrDescription

    Protocol = New List(Of String)
    ExecutionDependencies = New Dictionary(Of String, Double)
  End Sub

#End Region ' Public Code

#Region "Properties"

  Public ReadOnly Property ModulName() As String
    Get
      Return Me.mstrModulName
    End Get
  End Property

  Public ReadOnly Property Version() As Double
    Get
      Return Me.mdblVersion
    End Get
  End Property

  Public ReadOnly Property Description() As String
    Get
      Return Me.mstrDescription
    End Get
  End Property

  Public Overridable Property DataFactory As Utility.DataFactory
    Get
      Return Me.mDataFactory
    End Get
    Set(value As Utility.DataFactory)
      Me.mDataFactory = value
    End Set
  End Property

  Public Property Parameter As Dictionary(Of String, String)
    Get
      Return Me.mParameter
    End Get
    Set(value As Dictionary(Of String, String))
      Me.mParameter = value
    End Set
  End Property

  ''' <summary>
  ''' Must be assigned before IsDone is read, since that getter indexes it directly.
  ''' </summary>
  Public Property DbModuleVersions As DbModuleVersions

  Public Property Protocol As List(Of String)

  ''' <summary>
  ''' Example: Version 3.5 is done when the stored version is 3.5 or 4.0, not when it is 3.4; a
  ''' module without a stored row reads 0, so any positive version is pending.
  ''' </summary>
  Public Overridable ReadOnly Property IsDone() As Boolean
    Get
      ' ----------------------------------------------------------------
      ' Procedure   : IsDone
      ' DateTime    : 06.05.2006 11:46
      ' Unit        : BaseTask
      ' Returns     : Boolean
      ' ----------------------------------------------------------------

      Return Me.Version <= DbModuleVersions(ModulName)
    End Get
  End Property

  Public Overridable ReadOnly Property IsSystem() As Boolean
    Get
      Return False
    End Get
  End Property

  Public Property ExecutionDependencies() As IDictionary(Of String, Double)

#End Region ' Properties

#Region "Operations"

  ''' <summary>
  ''' This text is embedded in InvalidTaskVersion messages to identify a task.
  ''' </summary>
  Public Overrides Function ToString() As String
    ' ----------------------------------------------------------------
    ' Procedure   : ToString
    ' DateTime    : 06.05.2006 11:47
    ' Unit        : BaseTask
    ' Returns     : String
    ' ----------------------------------------------------------------

    Return $"ModulName: {Me.ModulName}; Version: {Me.Version.ToString}; Beschreibung: {Me.Description}"
  End Function

#End Region ' Operations

End Class
End Namespace
