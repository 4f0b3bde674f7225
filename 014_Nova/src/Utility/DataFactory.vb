' Wraps one ADO.NET connection and an optional open transaction, and offers one way to build
' commands, adapters, data tables, schema lookups and typed object loads over SqlClient, OleDb or
' a provider registered in DbProviderFactories. The main path starts in GetCommand(sql), which
' creates the command on the current connection and attaches the transaction held in mTransaction.
' The parameter overloads add values through AddParameter, and SqlKata queries are first compiled
' to SQL Server syntax. Commands then go to GetDataAdapter, whose adapter type comes from the
' DbTypes entry cached when Connection is set, and from there to GetDataTable, GetSchema and
' Update, or they are wrapped in DataExecuter. The Dapper-based Query methods pass Connection and
' Transaction to SqlMapper directly. A transaction is opened with TransactionBegin and ended with
' TransactionCommit or TransactionRollback; commands created in between share it, and ending it
' records the duration and raises TransactionFinished.
Imports System.Reflection
Imports System.Threading
Imports SqlKata
Imports Dapper
Imports Nova.Extensions
Imports PELNOVAN.Tools.Extensions

Namespace Utility
   ''' <summary>
   ''' Enthält Funktionen für universellen Datenbankzugriff (SqlClient und OleDb)
   ''' </summary>
   Public NotInheritable Class DataFactory
      ''' <summary>
      ''' The connection on which commands and adapters are created. Assign it only through the
      ''' Connection property, so that the cached provider types in _dbTypes stay in step with it.
      ''' </summary>
      Private _connection As IDbConnection
      ''' <summary>
      ''' The transaction opened by TransactionBegin or passed to the constructor, or Nothing when
      ''' none is open. GetCommand, GetDataAdapter and the builder-generated commands attach it, and
      ''' the Dapper methods pass it along, so work done between begin and commit shares it.
      ''' </summary>
      Private mTransaction As IDbTransaction
      ''' <summary>
      ''' Records whether the InfoMessage handler is attached, so the Trace setter adds or removes
      ''' it at most once.
      ''' </summary>
      Private mbTrace As Boolean
      ''' <summary>
      ''' Set by TransactionBegin and reset to DateTime's default value after a commit or rollback.
      ''' TransactionDuration measures from this value while a transaction is running.
      ''' </summary>
      Private mTransactionStartDate As DateTime
      ''' <summary>
      ''' The provider type set looked up from the connection's runtime type. The Type...
      ''' properties, IsOleDB, IsSqlClient and Namespace read it, and it is Nothing while no
      ''' connection is set.
      ''' </summary>
      Private _dbTypes As DbTypes
      ''' <summary>
      ''' Length of the last finished transaction. TransactionBegin clears it, so
      ''' TransactionDuration returns Nothing until that transaction ends.
      ''' </summary>
      Private _durationLastTransaction As TimeSpan?
      ''' <summary>
      ''' Per-instance SQL Server compiler used by the Dapper-based Query and QueryMultiple methods
      ''' and by their async counterparts.
      ''' </summary>
      Private ReadOnly _sqlKataCompiler As Compilers.SqlServerCompiler
      ''' <summary>
      ''' Raised by TransactionCommit and TransactionRollback only after the transaction field has
      ''' been cleared and the duration recorded, so handlers already see no open transaction.
      ''' </summary>
      Public Event TransactionFinished As EventHandler(Of TransactionFinishedEventArgs)
      ''' <summary>
      ''' Shared compiler used by GetCommand(query). It always produces SQL Server syntax, even when
      ''' the connection is an OleDb connection.
      ''' </summary>
      Private Shared ReadOnly KataQueryCompiler As Compilers.Compiler = New Compilers.SqlServerCompiler()

#Region " Helper-functions "
      ''' <summary>
      ''' Erzeugt einen Parameter und fügt ihn dem übergebenen Kommando hinzu
      ''' </summary>
      ''' <param name="pCommand">Das Kommando, welchem der Parameter hinzuzufügen ist</param>
      ''' <param name="pstrName">Name (inkl. Präfix) des Parameters</param>
      ''' <param name="pValue">Wert des Parameters. DBNull.Value wird automatisch gesetzt</param>
      Public Shared Function AddParameter(pCommand As IDbCommand, pstrName As String, pValue As Object) As IDataParameter
         ' Delegates with no size, so the parameter's Size is left as the provider sets it.
         Return AddParameter(pCommand, pstrName, pValue, Nothing)
      End Function

      ''' <summary>
      ''' Erzeugt einen Parameter und fügt ihn dem übergebenen Kommando hinzu
      ''' </summary>
      ''' <param name="pCommand">Das Kommando, welchem der Parameter hinzuzufügen ist</param>
      ''' <param name="pstrName">Name (inkl. Präfix) des Parameters</param>
      ''' <param name="pValue">Wert des Parameters. DBNull.Value wird automatisch gesetzt</param>
      ''' <param name="size">Die maximale Größe des Parameters (optional)</param>
      Public Shared Function AddParameter(pCommand As IDbCommand, pstrName As String, pValue As Object, size As Integer?) As IDataParameter
         ' The command creates the parameter, so the result is the provider's own parameter type.
         ' The same code therefore works for SqlClient, OleDb and connections from a registered
         ' factory.
         Dim parameter As IDbDataParameter = pCommand.CreateParameter()
         parameter.Direction = ParameterDirection.Input
         parameter.ParameterName = pstrName
         ' A value of Nothing is replaced by DBNull.Value. Providers treat a parameter whose Value
         ' is Nothing as not supplied rather than as SQL NULL.
         parameter.Value = If(pValue, DBNull.Value)
         ' The size is set only when one is given. SetParameterSize throws for a parameter type
         ' that is neither a SqlParameter nor a DbParameter.
         If size.HasValue Then SetParameterSize(parameter, size.Value)
         pCommand.Parameters.Add(parameter)
         Return parameter
      End Function

      ''' <summary>
      ''' Setzt die Größe eines SqlClient- oder OleDb-Parameters
      ''' </summary>
      Public Shared Sub SetParameterSize(parameter As IDataParameter, size As Integer)
         ' SqlParameter is checked first. Because it also derives from DbParameter, the second
         ' branch would cover it as well, so this order only decides which cast is used. For
         ' example, an OleDbParameter fails the TryCast and is sized through DbParameter, while a
         ' custom IDataParameter that derives from neither reaches the ArgumentException.
         Dim sqlParam As SqlClient.SqlParameter = TryCast(parameter, SqlClient.SqlParameter)
         If sqlParam IsNot Nothing Then
            sqlParam.Size = size
         ElseIf TypeOf parameter Is Common.DbParameter Then
            CType(parameter, Common.DbParameter).Size = size
         Else
            Throw New ArgumentException(paramName:="parameter", message:=String.Format("Unsupported Parametertype ""{0}""", parameter.GetType().FullName))
         End If
      End Sub

      ''' <summary>
      ''' Überträgt einen String-Wert in ein Datenbankfeld - beschneidet automatisch auf die Feldlänge gemäss Schema, sofern ein solches vorliegt
      ''' </summary>
      ''' <param name="pRow">Datarow, in die der Wert eingetragen werden soll</param>
      ''' <param name="pstrFieldName">Name des Feldes, in welches der Wert eingetragen werden soll</param>
      ''' <param name="pstrValue">Der zu übertragende Wert</param>
      Public Shared Sub StrValue2Field(ByVal pRow As DataRow, ByVal pstrFieldName As String, ByVal pstrValue As String)
         ' DataColumn.MaxLength is -1 when the column has no length limit, and then the string is
         ' stored unchanged; otherwise Tools.Trim2MaxLength receives the schema length. The length
         ' is known only when the table was built with schema, for example by
         ' GetDataTableWithSchema or GetSchema. A table filled without FillSchema keeps -1 and
         ' stores the whole string.
         If pRow.Table.Columns.Item(pstrFieldName).MaxLength = -1 Then pRow.Item(pstrFieldName) = pstrValue Else pRow.Item(pstrFieldName) = Tools.Trim2MaxLength(pstrValue, pRow.Table.Columns.Item(pstrFieldName).MaxLength)
      End Sub

      ''' <summary>
      ''' Shared core of the single-row lookups. Zero rows give Nothing, exactly one row gives that
      ''' row, and two or more rows throw with the count in the message; for example, three rows
      ''' raise "Es wurden [3] DataRows ermittelt…". GetSingleDataRow builds on it and also turns
      ''' the Nothing case into an exception.
      ''' </summary>
      Private Shared Function GetSingleOrDefaultDataRow(table As DataTable) As DataRow
         Select Case table.Rows.Count
            Case 0
               Return Nothing
            Case 1
               Return table.Rows(0)
            Case Else
               Throw New InvalidOperationException($"Es wurden [{table.Rows.Count}] DataRows ermittelt, obwohl nur eine erwartet wurde.")
         End Select
      End Function

      ''' <summary>
      ''' Maskiert einen Bezeichner für die Verwendung innerhalb eckiger Klammern
      ''' </summary>
      Private Shared Function EscapeIdentifier(name As String) As String
         ' Doubles each closing bracket so that the name stays one bracket-quoted identifier. For
         ' example, "Order]Lines" becomes "Order]]Lines" and is emitted as [Order]]Lines]. Nothing
         ' becomes an empty string, which gives [].
         Return If(name, String.Empty).Replace("]", "]]")
      End Function
#End Region

      <Obsolete("Diese Funktion ist nicht mehr zu verwenden. Verwenden Sie eine der anderen bestehenden Member-Methoden. 30.05.2023/EM")>
      Public Shared Function GetDBObject(Of T As {DBObject.DBObject, New})(sql As String, parameters As Object, dataFactory As DataFactory) As T
         ' The command is built lazily by the instance GetCommand overload that takes a property
         ' bag, then handed to the overload below.
         Return GetDBObject(Of T)(Function() dataFactory.GetCommand(sql, parameters), dataFactory)
      End Function

      <Obsolete("Diese Funktion ist nicht mehr zu verwenden. Verwenden Sie eine der anderen bestehenden Member-Methoden. 30.05.2023/EM")>
      Public Shared Function GetDBObject(Of T As {DBObject.DBObject, New})(getCommand As Func(Of IDbCommand), dataFactory As DataFactory) As T
         ' Only the first row of the command's result is read; any further rows are ignored.
         Return GetDBObject(Of T)(Function() dataFactory.GetFirstDataRow(getCommand.Invoke))
      End Function

      <Obsolete("Diese Funktion ist nicht mehr zu verwenden. Verwenden Sie eine der anderen bestehenden Member-Methoden. 30.05.2023/EM")>
      Public Shared Function GetDBObject(Of T As {DBObject.DBObject, New})(getRow As Func(Of DataRow)) As T
         ' A new T is returned even when no row is found. Callers then get a default-initialised
         ' object rather than Nothing.
         Dim obj As New T
         Dim row As DataRow = getRow.Invoke
         If row IsNot Nothing Then obj.ReadFromDataRow(row)
         Return obj
      End Function

#Region " Initialisierung "
      ''' <summary>
      ''' Assigning through the property also fills _dbTypes. This constructor takes the connection
      ''' as it is and does not open it.
      ''' </summary>
      Public Sub New(pConnection As IDbConnection)
         Connection = pConnection
         _sqlKataCompiler = New Compilers.SqlServerCompiler
      End Sub

      Public Sub New(connection As IDbConnection, transaction As IDbTransaction)
         Me.New(connection)
         ' A transaction that belongs to a different connection is rejected. Nothing is accepted
         ' and leaves the instance without a transaction.
         If transaction IsNot Nothing AndAlso Not transaction.Connection.Equals(connection) Then Throw New InvalidOperationException("Die übergebene Transaktion gehört nicht zur übergebenen Datenbankverbindung.")
         mTransaction = transaction
         _sqlKataCompiler = New Compilers.SqlServerCompiler
      End Sub

      Public Sub New(pstrConnectionString As String)
         ' The string is first turned into a builder. The builder's type then selects the provider
         ' branch in the next constructor.
         Me.New(GetConnectionStringBuilderByString(pstrConnectionString))
      End Sub

      Public Sub New(pConnectionStringBuilder As Common.DbConnectionStringBuilder)
         ' There are three branches, checked in order. A provider registered in
         ' DbProviderFactories wins; otherwise an OleDb builder gets an OleDbConnection with Jet
         ' defaults; anything else becomes a SqlConnection.
         Dim providerFactory = GetRegisteredProviderFactory(pConnectionStringBuilder.ConnectionString)
         If providerFactory IsNot Nothing Then
            ' The factory creates an empty connection of the registered provider, and the
            ' connection string is applied afterwards.
            Connection = providerFactory.CreateConnection()
            Connection.ConnectionString = pConnectionStringBuilder.ConnectionString
         ElseIf TypeOf pConnectionStringBuilder Is OleDb.OleDbConnectionStringBuilder Then
            ' Path of system.mdw in the Windows system folder, used below as a default value.
            Dim strjetsysdb As String = Tools.AddDirSep(Environment.GetFolderPath(Environment.SpecialFolder.System)) & "system.mdw"
            ' Both Jet keywords are filled only when they are missing, so values given in the
            ' connection string take precedence.
            If pConnectionStringBuilder.Item("Jet OLEDB:Engine Type") Is Nothing Then
               pConnectionStringBuilder.Item("Jet OLEDB:Engine Type") = "5"
            End If
            If pConnectionStringBuilder.Item("Jet OLEDB:System database") Is Nothing Then
               pConnectionStringBuilder.Item("Jet OLEDB:System database") = strjetsysdb
            End If
            Connection = New OleDb.OleDbConnection(pConnectionStringBuilder.ConnectionString)
         Else
            ' SqlConnection rejects the Provider keyword, so it is removed here. Assigning Nothing
            ' to a key of a DbConnectionStringBuilder removes that key.
            If pConnectionStringBuilder.ContainsKey("Provider") AndAlso pConnectionStringBuilder.Item("Provider") IsNot Nothing Then
               pConnectionStringBuilder.Item("Provider") = Nothing
            End If
            Connection = New SqlClient.SqlConnection(pConnectionStringBuilder.ConnectionString)
         End If
         _sqlKataCompiler = New Compilers.SqlServerCompiler
      End Sub
#End Region

#Region " Eigenschaften "
      ''' <summary>
      ''' The setter keeps _dbTypes consistent with the connection. Setting Nothing clears _dbTypes
      ''' as well, and the Type... properties then return Nothing.
      ''' </summary>
      Public Property Connection As IDbConnection
         Get
            Return _connection
         End Get
         Set(value As IDbConnection)
            _connection = value
            If _connection Is Nothing Then
               _dbTypes = Nothing
            Else
               ' The lookup key is the concrete connection type, for example SqlConnection or
               ' OleDbConnection.
               _dbTypes = DbTypes.Get(_connection.GetType)
            End If
         End Set
      End Property

      Public ReadOnly Property TypeCommand As Type
         Get
            ' Like the other Type... properties, this reads the cached provider set and is Nothing
            ' while no connection is set.
            Return _dbTypes?.CommandType
         End Get
      End Property

      Public ReadOnly Property TypeDataAdapter As Type
         Get
            ' GetDataAdapter creates this type with a command as its constructor argument, so the
            ' type needs a constructor that accepts the select command.
            Return _dbTypes?.DataAdapterType
         End Get
      End Property

      Public ReadOnly Property TypeCommandBuilder As Type
         Get
            ' GetCommandBuilder creates this type with the adapter as its constructor argument.
            Return _dbTypes?.CommandBuilderType
         End Get
      End Property

      Public ReadOnly Property TypeDataReader As Type
         Get
            Return _dbTypes?.DataReaderType
         End Get
      End Property

      Public ReadOnly Property TypeParameter As Type
         Get
            ' GetParameter creates this type through its parameterless constructor.
            Return _dbTypes?.ParameterType
         End Get
      End Property

      Public ReadOnly Property Transaction As IDbTransaction
         Get
            ' The currently open transaction, or Nothing after a commit or rollback.
            Return mTransaction
         End Get
      End Property

      Public ReadOnly Property [Namespace] As String
         Get
            ' Namespace of the connection type; for example, an OleDbConnection gives
            ' System.Data.OleDb.
            Return _dbTypes.ConnectionType.Namespace
         End Get
      End Property

      Public ReadOnly Property Provider As String
         Get
            ' A SqlClient connection carries no provider name, so Nothing is returned.
            If IsSqlClient Then Return Nothing
            ' Without SqlClient, the connection is an OleDbConnection or names its provider.
            Return If(TryCast(_connection, OleDb.OleDbConnection)?.Provider, GetProviderName(_connection.ConnectionString))
         End Get
      End Property

      Public ReadOnly Property IsSqlServer As Boolean
         Get
            ' A SqlClient connection always counts as SQL Server. Other connections count only if
            ' their provider is SQLOLEDB.
            If IsSqlClient Then Return True
            ' The comparison is done in lower case, so "SQLOLEDB" in the connection string
            ' matches.
            Return Provider.ToLower.Equals("sqloledb")
         End Get
      End Property

      ''' <summary>
      ''' Ermittelt die MAJOR-Version des Servers
      ''' </summary>
      ''' <remarks>Nur für Sql-Server. Für andere Datenbanken wird 0 zurückgegeben</remarks>
      ''' <returns>Major-Version des SQL-Servers: 2000 -> 8; 2005 -> 9; 2008 -> 10</returns>
      Public ReadOnly Property SQLServerMajorVersion As Integer
         Get
            ' Each read sends a query to the server. For a database that is not SQL Server,
            ' Nothing is returned, which becomes 0 for an Integer.
            If IsSqlServer Then
               Dim arrVersionPieces As String()
               ' SERVERPROPERTY returns a version string separated by dots, and only the part
               ' before the first dot is used. For example, "10.50.1600.1" splits into four
               ' pieces, and "10" converts to 10, the value Is2008Server checks for.
               arrVersionPieces = Executer("SELECT  SERVERPROPERTY('productversion')").ToString.Split(New Char() {"."c})
               If arrVersionPieces.Length > 0 Then
                  Return CType(arrVersionPieces(0), Integer)
               End If
            End If
            Return Nothing
         End Get
      End Property

      ''' <summary>
      ''' Gibt an, ob es sich um einen MS SQL 2000 Server handelt
      ''' </summary>
      Public ReadOnly Property Is2000Server As Boolean
         Get
            ' Each of these three checks queries the server again through SQLServerMajorVersion.
            Return SQLServerMajorVersion = 8
         End Get
      End Property

      ''' <summary>
      ''' Gibt an, ob es sich um einen MS SQL 2005 Server handelt
      ''' </summary>
      Public ReadOnly Property Is2005Server As Boolean
         Get
            Return SQLServerMajorVersion = 9
         End Get
      End Property

      ''' <summary>
      ''' Gibt an, ob es sich um einen MS SQL 2008 Server handelt
      ''' </summary>
      Public ReadOnly Property Is2008Server As Boolean
         Get
            Return SQLServerMajorVersion = 10
         End Get
      End Property

      Public ReadOnly Property IsJet As Boolean
         Get
            If IsSqlClient Then Return False
            ' Matches any provider name that begins with Microsoft.Jet.OLEDB, ignoring case.
            Return Provider.ToLower.StartsWith("microsoft.jet.oledb")
         End Get
      End Property

      Public ReadOnly Property IsOleDB As Boolean
         Get
            ' True only for OleDbConnection itself, compared by exact type.
            Return _dbTypes?.ConnectionType = GetType(OleDb.OleDbConnection)
         End Get
      End Property

      Public ReadOnly Property IsSqlClient As Boolean
         Get
            ' Only the simple type name is compared, so any connection class named SqlConnection
            ' counts, whatever namespace it comes from. The Trace setter, by contrast, tests for
            ' the SqlClient.SqlConnection type itself.
            Return _dbTypes?.ConnectionType.Name = "SqlConnection"
         End Get
      End Property

      ''' <summary>
      ''' Aktiviert/deaktiviert die Ausgabe von SQL-Info-Messages über Trace (nur für MS SQL)
      ''' </summary>
      Public Property Trace As Boolean
         Get
            Return mbTrace
         End Get
         Set(bActivate As Boolean)
            ' Only enabling is refused for other connection types. Disabling passes through and
            ' does nothing when no handler is attached.
            If Not TypeOf Connection Is SqlClient.SqlConnection Then
               If bActivate = True Then
                  Throw New NotSupportedException(String.Format("This method is only available for {0}.", GetType(SqlClient.SqlConnection)))
               End If
            End If

            ' A new delegate is built on each call. RemoveHandler still finds the one added
            ' earlier, because delegates to the same method on the same instance compare equal.
            Dim handler As SqlClient.SqlInfoMessageEventHandler = AddressOf SqlInfoMessageEventHandler
            If bActivate Then
               ' The mbTrace guard keeps the handler from being attached twice, which would write
               ' every message twice.
               If mbTrace = False Then
                  mbTrace = True
                  AddHandler CType(_connection, SqlClient.SqlConnection).InfoMessage, handler
               End If
            Else
               If mbTrace Then
                  mbTrace = False
                  RemoveHandler CType(_connection, SqlClient.SqlConnection).InfoMessage, handler
               End If
            End If
         End Set
      End Property

      ''' <summary>
      ''' Liest und schreibt die Extended Properties eines Feldes (max. 7500 Zeichen für SqlClient)
      ''' </summary>
      ''' <param name="pstrFieldName">Name des Feldes</param>
      ''' <param name="pstrTableName">Name der Tabelle</param>
      ''' <param name="pstrProperty">Name der Eigenschaft</param>
      Default Public Property ExtendedProperties(pstrFieldName As String, pstrTableName As String, pstrProperty As String) As String
         Get
            If IsSqlClient = False Then
               Throw New NotSupportedException("This method is only available for SqlClient.")
            End If
            ' The level names are fixed to schema dbo, a table, and one column of that table. Only
            ' the property, table and column names are parameters; the value is read back through
            ' the DataExecuter as a string.
            Dim strSQl As String = "SELECT Value FROM  ::fn_listextendedproperty (@Property, N'user', N'dbo', N'table', @Table, N'column', @Field)"
            Return Executer(strSQl, New Dictionary(Of String, Object) From {{"Property", pstrProperty}, {"Table", pstrTableName}, {"Field", pstrFieldName}}).ToString()
         End Get
         Set(value As String)
            If IsSqlClient = False Then
               Throw New NotSupportedException("This method is only available for SqlClient.")
            End If
            Dim strSQl As String
            Dim strSpName As String
            Dim parameters As New Dictionary(Of String, Object) From {{"Property", pstrProperty}, {"Table", pstrTableName}, {"Field", pstrFieldName}}
            strSQl = "SELECT Count(*) FROM  ::fn_listextendedproperty (@Property, N'user', N'dbo', N'table', @Table, N'column', @Field)"
            ' The stored procedure is chosen from the current state. With no property and a value
            ' of Nothing, nothing happens; with no property and a value, it is added; with an
            ' existing property and Nothing, it is dropped; otherwise it is updated. For example,
            ' setting "MS_Description" to "Kundennummer" on a column without that property calls
            ' sp_addextendedproperty.
            If Executer(strSQl, parameters).ToInteger = 0 Then
               If value Is Nothing Then
                  Return
               Else
                  strSpName = "sp_addextendedproperty"
               End If
            Else
               If value Is Nothing Then
                  strSpName = "sp_dropextendedproperty"
               Else
                  strSpName = "sp_updateextendedproperty"
               End If
            End If
            ' @Value is added in all three cases. For the drop call the SQL text leaves it out, so
            ' it is sent but not referenced.
            parameters.Add("Value", value)
            ' Arguments are passed by position, so @Value must come directly after @Property for
            ' add and update, matching the argument order of the procedures. For a drop, only the
            ' property name and the level arguments remain.
            strSQl = "EXECUTE " & strSpName & " @Property, " & CStr(IIf(strSpName <> "sp_dropextendedproperty", "@Value, ", "")) & "N'user', N'dbo', N'table', @Table, N'column', @Field"
            GetCommand(strSQl, parameters).ExecuteNonQuery()
         End Set
      End Property

      ''' <summary>
      ''' Liest und schreibt die Extended Properties einer Tabelle (max. 7500 Zeichen für SqlClient)
      ''' </summary>
      ''' <param name="pstrTableName">Name der Tabelle</param>
      ''' <param name="pstrProperty">Name der Eigenschaft</param>
      Default Public Property ExtendedProperties(pstrTableName As String, pstrProperty As String) As String
         Get
            If IsSqlClient = False Then
               Throw New NotSupportedException("This method is only available for SqlClient.")
            End If
            ' Same as the column-level getter, but both level-2 arguments are Null, so the lookup
            ' addresses the table itself.
            Dim strSQl As String = "SELECT Value FROM  ::fn_listextendedproperty (@Property, N'user', N'dbo', N'table', @Table, Null, Null)"
            Return Executer(strSQl, New Dictionary(Of String, Object) From {{"Property", pstrProperty}, {"Table", pstrTableName}}).ToString()
         End Get
         Set(value As String)
            If IsSqlClient = False Then
               Throw New NotSupportedException("This method is only available for SqlClient.")
            End If
            Dim strSQl As String
            Dim strSpName As String
            Dim parameters As New Dictionary(Of String, Object) From {{"Property", pstrProperty}, {"Table", pstrTableName}}
            strSQl = "SELECT Count(*) FROM  ::fn_listextendedproperty (@Property, N'user', N'dbo', N'table', @Table, Null, Null)"
            ' Same add, update, drop or no-op decision as in the column-level setter.
            If Executer(strSQl, parameters).ToInteger = 0 Then
               If value Is Nothing Then
                  Return
               Else
                  strSpName = "sp_addextendedproperty"
               End If
            Else
               If value Is Nothing Then
                  strSpName = "sp_dropextendedproperty"
               Else
                  strSpName = "sp_updateextendedproperty"
               End If
            End If
            parameters.Add("Value", value)
            ' The level-2 arguments are left off, so the procedures apply the property to the
            ' table rather than to a column.
            strSQl = "EXECUTE " & strSpName & " @Property, " & CStr(IIf(strSpName <> "sp_dropextendedproperty", "@Value, ", "")) & "N'user', N'dbo', N'table', @Table"
            GetCommand(strSQl, parameters).ExecuteNonQuery()
         End Set
      End Property

      ''' <summary>
      ''' Der Startzeitpunkt der aktuell laufenden Transaktion
      ''' </summary>
      Public ReadOnly Property TransactionStartDate As DateTime
         Get
            Return mTransactionStartDate
         End Get
      End Property

      ''' <summary>
      ''' Die Dauer der aktuellen oder letzten Transaktion oder Nothing, sofern noch keine Datenbank-Transaktion beendet wurde
      ''' </summary>
      Public ReadOnly Property TransactionDuration As TimeSpan?
         Get
            ' While a transaction is open, the duration is computed live from its start time.
            ' Otherwise the stored length of the last finished transaction is returned.
            If mTransaction Is Nothing Then
               Return _durationLastTransaction
            Else
               Return DateTime.Now - mTransactionStartDate
            End If
         End Get
      End Property
#End Region

#Region " Beziehen von Kommandos und DataReader "
      ''' <summary>
      ''' Erzeugt ein leeres Command-Objekt
      ''' </summary>
      <CodeDescription(2006, 11, 10, "mmuster", "Erzeugt ein leeres Command-Objekt", Nothing)>
      Public Function GetCommand() As IDbCommand
         ' The command starts with empty text; callers set CommandText or add parameters later.
         Return GetCommand("")
      End Function

      ''' <summary>
      ''' Erzeugt ein Command-Objekt unter Verwendung der übergebenen SQL-Anweisung
      ''' </summary>
      ''' <param name="sql">Die SQL-Anweisung</param>
      <CodeDescription(2006, 11, 10, "mmuster", "Erzeugt ein Command-Objekt unter Verwendung der übergebenen SQL-Anweisung", Nothing)>
      Public Function GetCommand(sql As String) As IDbCommand
         ' The connection creates the command, so it is the provider's own command type.
         Dim cmd As IDbCommand = Connection.CreateCommand
         cmd.CommandText = sql
         ' The open transaction is attached to each new command. SqlClient refuses to run a
         ' command without it while the connection has a pending local transaction. When no
         ' transaction is open, this assigns Nothing.
         cmd.Transaction = mTransaction
         Return cmd
      End Function

      <CodeDescription(2007, 5, 24, "kbeispiel", "Erzeugt ein Command-Objekt mit Angabe eines Parameters (Name und Wert)", Nothing)>
      Public Function GetCommand(pstrSQL As String, pstrParameterName As String, pParameterValue As Object) As IDbCommand
         ' The parameter name is used as given, so it must include its prefix, for example "@Id".
         Dim cmd As IDbCommand = GetCommand(pstrSQL)
         AddParameter(cmd, pstrParameterName, pParameterValue)

         Return cmd
      End Function

      ''' <summary>
      ''' Erzeugt ein Command-Objekt mit Angabe einer Parameterfamilie
      ''' </summary>
      ''' <param name="pstrSQL">SQL-Statement mit Parameterplatzhaltern (@)</param>
      ''' <param name="pParameters">Beliebiges Objekt mit Properties, deren Namen den Parameternamen entsprechen und deren Wert dem Wert des betreffenden Parameters entspricht</param>
      ''' <remarks>Die Parameter werden alle mit dem Präfix "@" gebildet</remarks>
      Public Function GetCommand(pstrSQL As String, pParameters As Object) As IDbCommand
         Dim cmd As IDbCommand = GetCommand(pstrSQL)
         ' Each public property of the object becomes one parameter with an "@" prefix. For
         ' example, New With {.Table = "Orders", .Column = "Id"} gives @Table = "Orders" and
         ' @Column = "Id". A property whose value is Nothing is sent as DBNull, and an object
         ' without properties adds no parameters.
         For Each para As PropertyInfo In pParameters.GetType.GetProperties
            AddParameter(cmd, $"@{para.Name}", para.GetValue(pParameters, Nothing))
         Next

         Return cmd
      End Function

      ''' <summary>
      ''' Erzeugt ein Command-Objekt mit Angabe von einem oder mehreren Parametern
      ''' </summary>
      ''' <param name="pstrSQL">SQL-Statement mit Parameterplatzhaltern (@)</param>
      ''' <param name="pdictParameters">Parameter mit Namen und Wert</param>
      Public Function GetCommand(pstrSQL As String, pdictParameters As IDictionary(Of String, Object)) As IDbCommand
         Dim cmd As IDbCommand = GetCommand(pstrSQL)
         ' Keys are given without a prefix, and "@" is added here, so the key "Table" becomes
         ' @Table. The SqlKata overload, by contrast, uses the binding names unchanged.
         For Each dictItem As KeyValuePair(Of String, Object) In pdictParameters
            AddParameter(cmd, "@" & dictItem.Key, dictItem.Value)
         Next

         Return cmd
      End Function

      Public Function GetCommand(query As SqlKata.Query, Optional timeout As Integer = 30) As IDbCommand

         query.Check4ArgumentNull(NameOf(query), Nothing)

         ' Compiled with the shared SQL Server compiler. The resulting Sql contains named
         ' placeholders that match the keys of NamedBindings.
         Dim kataResult As SqlResult = KataQueryCompiler.Compile(query)

         Dim cmd As IDbCommand = GetCommand(kataResult.Sql)
         ' The timeout is set explicitly. The query-based helpers in this class pass 30 seconds.
         cmd.CommandTimeout = timeout

         For Each dict As KeyValuePair(Of String, Object) In kataResult.NamedBindings
            ' Binding names are added unchanged, because the compiler already emits them with
            ' their prefix.
            AddParameter(cmd, dict.Key, dict.Value)
         Next
         Return cmd
      End Function

      Public Function GetDataAdapter(query As SqlKata.Query, ParamArray tableNames() As String) As IDbDataAdapter
         Return GetDataAdapter(query, False, "Table", tableNames)
      End Function

      ''' <summary>
      ''' Registers table mappings for the adapter's default result names: the first result is named
      ''' defaultTableName, and later ones get an index appended. For example, defaultTableName
      ''' "Table" with tableNames {"Orders", "Lines"} maps Table to Orders and Table1 to Lines,
      ''' matching the names a DataAdapter gives to the first and second result sets.
      ''' </summary>
      Public Function GetDataAdapter(query As SqlKata.Query, updatable As Boolean, defaultTableName As String, ParamArray tableNames() As String) As IDbDataAdapter
         Dim dataAdapater As IDbDataAdapter = GetDataAdapter(GetCommand(query, 30), updatable)
         Dim i As Integer = 0
         For Each tableName In tableNames
            Dim name As String = defaultTableName
            If i > 0 Then
               name &= i.ToString()
            End If
            dataAdapater.TableMappings.Add(name, tableName)
            i += 1
         Next
         Return dataAdapater
      End Function

      Public Function GetDataAdapter(query As SqlKata.Query, Optional updatable As Boolean = False) As IDbDataAdapter
         Return GetDataAdapter(GetCommand(query, 30), updatable)
      End Function

      Public Function GetDataAdapter(pstrSQL As String, Optional pbUpdatable As Boolean = False) As IDbDataAdapter
         Dim pcmd As IDbCommand = GetCommand(pstrSQL)
         Return GetDataAdapter(pcmd, pbUpdatable)
      End Function

      ''' <summary>
      ''' Erzeugt einen DataAdapter für das übergebene Kommando
      ''' </summary>
      ''' <param name="pCmd">SQL-Kommando</param>
      ''' <param name="pbUpdatable">Falls True, erhält der Adapter zusätzlich InsertCommand, UpdateCommand und DeleteCommand</param>
      Public Function GetDataAdapter(pCmd As IDbCommand, Optional pbUpdatable As Boolean = False) As IDbDataAdapter
         Dim ds As New DataSet
         Dim adpDataAdapter As IDataAdapter
         Dim retval As IDbDataAdapter
         ' Uses the adapter constructor that takes the select command. The adapter type comes from
         ' the provider set cached for the connection.
         retval = CType(Activator.CreateInstance(TypeDataAdapter, pCmd), IDbDataAdapter)
         ' The transaction is attached again because the command may come from a caller rather
         ' than from GetCommand.
         If mTransaction IsNot Nothing Then
            retval.SelectCommand.Transaction = mTransaction
         End If
         ' For an updatable adapter, a command builder derives the insert, update and delete
         ' commands from the select command.
         If pbUpdatable Then
            adpDataAdapter = ProvideDataAdapterWithCommands(retval)
            Return CType(adpDataAdapter, IDbDataAdapter)
         Else
            Return retval
         End If
      End Function

      ''' <summary>
      ''' Returns a copy of the adapter's InsertCommand, extended so that an identity value
      ''' generated by the server is written back into the inserted row. InsertCommand must already
      ''' be set, for example by an updatable adapter from GetDataAdapter.
      ''' </summary>
      Public Shared Function GetInsertCommandIdentity(pDataAdapter As SqlClient.SqlDataAdapter) As SqlClient.SqlCommand
         Dim pCommand As New SqlClient.SqlCommand
         Dim pParam As SqlClient.SqlParameter
         Dim pColumn As DataColumn
         Dim pSchemaTable As New DataTable
         With pCommand
            .CommandText = pDataAdapter.InsertCommand.CommandText
            .CommandTimeout = pDataAdapter.InsertCommand.CommandTimeout
            .CommandType = pDataAdapter.InsertCommand.CommandType
            .Connection = pDataAdapter.InsertCommand.Connection
            .Transaction = pDataAdapter.InsertCommand.Transaction

            ' FillSchema runs the adapter's select to learn the columns, which is how the
            ' auto-increment key is found.
            pDataAdapter.FillSchema(pSchemaTable, SchemaType.Source)
            pColumn = GetAutoIncrementPK(pSchemaTable)
            If pColumn IsNot Nothing Then
               ' Appends a second statement that stores SCOPE_IDENTITY() in an output parameter
               ' named after the key column. SCOPE_IDENTITY returns the identity created in the
               ' same scope, so triggers that insert elsewhere do not change it. For example, for
               ' a column Id the text ends in "; SELECT @Id = SCOPE_IDENTITY()".
               .CommandText &= "; SELECT @" & pColumn.ColumnName & " = SCOPE_IDENTITY()"
               pParam = .CreateParameter
               pParam.ParameterName = "@" & pColumn.ColumnName
               pParam.Direction = ParameterDirection.Output
               pParam.DbType = DbType.Int32
               ' SourceColumn ties the output value to the key column, so the adapter can write it
               ' into the row after the insert.
               pParam.SourceColumn = pColumn.ColumnName
               .Parameters.Add(pParam)
            End If

            ' The original insert parameters are copied rather than moved, because a SqlParameter
            ' can belong to only one parameter collection.
            For Each pParam In pDataAdapter.InsertCommand.Parameters
               .Parameters.Add(CopyParameter(pParam))
            Next
         End With
         Return pCommand
      End Function

      <Obsolete("Nur verwenden wenn eine Transaktion geöffnet ist. Ansonsten TableExists verwenden")>
      Public Function Exists(pstrTableName As String) As Boolean
         ' Checks existence by running a query that returns no rows. Any exception, whatever its
         ' cause, is taken to mean that the table does not exist.
         Try
            Dim strSQL As String
            If IsSqlServer Then
               ' SQL Server uses TOP 0 and other databases use an always-false WHERE clause, so
               ' neither reads any data.
               strSQL = "SELECT TOP 0 Count(*) FROM [" & EscapeIdentifier(pstrTableName) & "]"
            Else
               strSQL = "SELECT Count(*) FROM [" & EscapeIdentifier(pstrTableName) & "] WHERE 1=0"
            End If
            Executer(strSQL).ToInteger()
            Return True
         Catch ex As Exception
            Return False
         End Try
      End Function

      <Obsolete("Nur nur verwenden wenn eine Transaktion geöffnet ist. Ansonsten FieldExists verwenden")>
      Public Function Exists(pstrFieldName As String, pstrTableName As String) As Boolean
         ' Same probe as above, but it selects the named column, so a missing column fails the
         ' query just as a missing table does.
         Try
            Dim strSQL As String
            If IsSqlServer Then
               strSQL = "SELECT TOP 0 [" & EscapeIdentifier(pstrFieldName) & "] FROM [" & EscapeIdentifier(pstrTableName) & "]"
            Else
               strSQL = "SELECT Count([" & EscapeIdentifier(pstrFieldName) & "]) FROM [" & EscapeIdentifier(pstrTableName) & "] WHERE 1=0"
            End If
            Executer(strSQL).ToInteger()
            Return True
         Catch ex As Exception
            Return False
         End Try
      End Function

      ''' <summary>
      ''' Erzeugt ein leeres Parameter-Objekt passend zur aktuellen DB-Verbindung
      ''' </summary>
      Public Function GetParameter() As IDbDataParameter
         ' Creates the provider's parameter type through its parameterless constructor. Unlike
         ' AddParameter, the result is not attached to any command.
         Return CType(Activator.CreateInstance(TypeParameter), IDbDataParameter)
      End Function

      Public Function GetCommandBuilder(ByRef strSQL As String) As Object
         ' A non-updatable adapter is built for the statement first, and the builder derives its
         ' commands from that adapter's select.
         Dim pAdapter As IDbDataAdapter = GetDataAdapter(strSQL, False)
         Return GetCommandBuilder(pAdapter)
      End Function

      Public Function GetCommandBuilder(ByRef pAdapter As IDbDataAdapter) As Object
         ' The builder type is created with the adapter as its constructor argument, which binds
         ' the builder to that adapter.
         Dim retval As Object = Activator.CreateInstance(TypeCommandBuilder, pAdapter)
         Dim thisPropinfo As PropertyInfo
         For Each thisPropinfo In retval.GetType.GetProperties
            ' The quote characters are set through reflection, matching property names without
            ' regard to case. The generated insert, update and delete statements then put
            ' identifiers in square brackets. A builder without these properties is returned
            ' unchanged.
            Select Case thisPropinfo.Name.ToUpper
               Case "QUOTEPREFIX"
                  thisPropinfo.SetValue(retval, "[", Nothing)
               Case "QUOTESUFFIX"
                  thisPropinfo.SetValue(retval, "]", Nothing)
            End Select
         Next
         Return retval
      End Function

      ''' <summary>
      ''' Ermittelt die erste Datarow des übergebenen Kommandos
      ''' </summary>
      ''' <param name="pCmd">Das SQL-Kommando</param>
      ''' <returns>Entweder die erste Datarow oder Nothing</returns>
      Public Function GetFirstDataRow(pCmd As IDbCommand) As DataRow
         Dim ptbl As DataTable
         ' Returns the first row only. Unlike GetSingleOrDefaultDataRow, extra rows are ignored
         ' instead of raising an error.
         ptbl = GetDataTable(pCmd)
         If ptbl.Rows.Count = 0 Then
            Return Nothing
         Else
            Return ptbl.Rows(0)
         End If
      End Function

      ''' <summary>
      ''' Ermittelt die erste Datarow der übergebenen SQL-Anweisung
      ''' </summary>
      ''' <param name="pstrSQL">Die SQL-Anweisung</param>
      ''' <returns>Entweder die erste Datarow oder Nothing</returns>
      Public Function GetFirstDataRow(pstrSQL As String) As DataRow
         Dim ptbl As DataTable
         ptbl = GetDataTable(pstrSQL)
         If ptbl.Rows.Count = 0 Then
            Return Nothing
         Else
            Return ptbl.Rows(0)
         End If
      End Function

      ''' <summary>
      ''' Ermittelt die erste Datarow der übergebenen SQL-Anweisung
      ''' </summary>
      ''' <param name="pstrSQL">Die SQL-Anweisung</param>
      ''' <param name="pstrParameterName">Name des Parameters</param>
      ''' <param name="pParameterValue">Wert des Parameters</param>
      ''' <returns>Entweder die erste Datarow oder Nothing</returns>
      Public Function GetFirstDataRow(pstrSQL As String, pstrParameterName As String, pParameterValue As Object) As DataRow
         Dim ptbl As DataTable = GetDataTable(pstrSQL, pstrParameterName, pParameterValue)
         If ptbl.Rows.Count = 0 Then
            Return Nothing
         Else
            Return ptbl.Rows(0)
         End If
      End Function

      Public Function GetFirstDataRow(pstrSQL As String, pParameters As Object) As DataRow
         Dim ptbl As DataTable = GetDataTable(pstrSQL, pParameters)
         If ptbl.Rows.Count = 0 Then
            Return Nothing
         Else
            Return ptbl.Rows(0)
         End If
      End Function

      Public Function GetFirstDataRow(pstrSQL As String, pdictParameters As IDictionary(Of String, Object)) As DataRow
         Dim ptbl As DataTable = GetDataTable(pstrSQL, pdictParameters)
         If ptbl.Rows.Count = 0 Then
            Return Nothing
         Else
            Return ptbl.Rows(0)
         End If
      End Function

      Public Function GetFirstDataRow(query As SqlKata.Query) As DataRow
         ' The compiled command uses a 30-second timeout, as do the other SqlKata-based overloads.
         Return GetFirstDataRow(GetCommand(query, 30))
      End Function

      Public Function GetSingleDataRow(query As SqlKata.Query) As DataRow
         Return GetSingleDataRow(GetCommand(query, 30))
      End Function

      Public Function GetSingleDataRow(command As IDbCommand) As DataRow
         ' Zero rows throw here, and two or more rows already throw inside
         ' GetSingleOrDefaultDataRow, so a row is returned only when exactly one exists.
         Dim row As DataRow = GetSingleOrDefaultDataRow(command)
         If row Is Nothing Then
            Throw New InvalidOperationException("Es wurde keine DataRow gefunden, obwohl exakt eine DataRow erwartet wurde.")
         Else
            Return row
         End If
      End Function

      Public Function GetSingleOrDefaultDataRow(query As SqlKata.Query) As DataRow
         ' The command is created here, so it is disposed once the table has been read.
         Using command As IDbCommand = GetCommand(query, 30)
            Return GetSingleOrDefaultDataRow(command)
         End Using
      End Function

      Public Function GetSingleOrDefaultDataRow(command As IDbCommand) As DataRow
         Return GetSingleOrDefaultDataRow(GetDataTable(command))
      End Function

      ''' <summary>
      ''' Erzeugt einen DataTable aufgrund des übergebenen Kommandos
      ''' </summary>
      ''' <param name="pCmd">Das SQL-Kommando</param>
      ''' <returns>Entweder der erste DataTable oder Nothing</returns>
      Public Function GetDataTable(pCmd As IDbCommand) As DataTable
         ' Each call uses a new DataSet, so the returned table belongs to a DataSet of its own.
         Dim ds As New DataSet
         Dim dataAdapter As IDataAdapter = GetDataAdapter(pCmd, pbUpdatable:=False)
         Try
            ' Fill opens the connection itself if it is closed and closes it again afterwards; a
            ' connection that is already open stays open.
            dataAdapter.Fill(ds)
            ' A command that returns no result set, such as a plain UPDATE, leaves the DataSet
            ' empty, so Nothing is returned instead of a table.
            If ds.Tables.Count = 0 Then
               Return Nothing
            Else
               Return ds.Tables(0)
            End If
         Catch ex As Exception
            Throw
         Finally
            ' Only the adapter is disposed here. The command belongs to the caller and stays
            ' usable.
            Dispose(dataAdapter)
         End Try
      End Function

      ''' <summary>
      ''' Erzeugt einen DataTable basierend auf der übergebenen SQL-Anweisung
      ''' </summary>
      ''' <param name="pstrSQL">Die SQL-Anweisung</param>
      ''' <returns>Entweder der erste DataTable oder Nothing</returns>
      Public Function GetDataTable(pstrSQL As String) As DataTable
         Dim pCmd As IDbCommand = Nothing
         Try
            ' The command created here is disposed in the Finally block after the table has been
            ' read.
            pCmd = GetCommand(pstrSQL)
            Return GetDataTable(pCmd)
         Catch ex As Exception
            Throw
         Finally
            Dispose(pCmd)
         End Try
      End Function

      ''' <summary>
      ''' Erzeugt einen DataTable basierend auf der übergebenen SQL-Anweisung
      ''' </summary>
      ''' <param name="pstrSQL">Die SQL-Anweisung</param>
      ''' <param name="pstrParameterName">Name des Parameters</param>
      ''' <param name="pParameterValue">Wert des Parameters</param>
      ''' <returns>Entweder der erste DataTable oder Nothing</returns>
      Public Function GetDataTable(pstrSQL As String, pstrParameterName As String, pParameterValue As Object) As DataTable
         Dim pCmd As IDbCommand = Nothing
         Try
            pCmd = GetCommand(pstrSQL, pstrParameterName, pParameterValue)
            Return GetDataTable(pCmd)
         Catch ex As Exception
            Throw
         Finally
            Dispose(pCmd)
         End Try
      End Function

      Public Function GetDataTable(pstrSQL As String, pParameters As Object) As DataTable
         Using pCmd As IDbCommand = GetCommand(pstrSQL, pParameters)
            Return GetDataTable(pCmd)
         End Using
      End Function

      Public Function GetDataTable(pstrSQL As String, pdictParameters As IDictionary(Of String, Object)) As DataTable
         Using pCmd As IDbCommand = GetCommand(pstrSQL, pdictParameters)
            Return GetDataTable(pCmd)
         End Using
      End Function

      Public Function GetDataTable(query As SqlKata.Query) As DataTable
         Return GetDataTable(GetCommand(query, 30))
      End Function

      Public Function GetDataTableAsync(query As SqlKata.Query, cancellationToken As CancellationToken) As Task(Of DataTable)
         ' Runs the synchronous GetDataTable on the thread pool. The token can only prevent the
         ' start; it does not interrupt a query that is already running.
         Return Task.Run(Function() GetDataTable(query), cancellationToken)
      End Function

      ''' <summary>
      ''' Erzeugt einen DataTable samt Schema aufgrund des übergebenen Kommandos
      ''' </summary>
      ''' <param name="pCmd">Das SQL-Kommando</param>
      ''' <param name="pbPrepareAutoincrement">Autoincrement-Spalten mit Seed 0 und Step -1 vorbereiten</param>
      ''' <returns>Der erste DataTable</returns>
      Public Function GetDataTableWithSchema(pCmd As IDbCommand, pbPrepareAutoincrement As Boolean) As DataTable
         Dim ds As New DataSet
         Dim Column As DataColumn
         Dim dataAdapter As IDataAdapter = GetDataAdapter(pCmd, pbUpdatable:=False)
         Try
            ' FillSchema runs before Fill, so the table gets keys, AutoIncrement and MaxLength
            ' from the source; Fill then loads the rows into that schema.
            dataAdapter.FillSchema(ds, SchemaType.Source)
            If pbPrepareAutoincrement Then
               ' With seed 0 and step -1, rows added locally get 0, -1, -2 and so on. This keeps
               ' them apart from keys loaded from a positive identity range until an update
               ' assigns the real values.
               For Each Column In ds.Tables(0).Columns
                  If Column.AutoIncrement Then
                     Column.AutoIncrementSeed = 0
                     Column.AutoIncrementStep = -1
                  End If
               Next
            End If
            dataAdapter.Fill(ds)
            ' The command must return a result set, because Tables(0) is read here without the
            ' Nothing check that GetDataTable performs.
            Return ds.Tables(0)
         Catch ex As Exception
            Throw
         Finally
            ' The adapter is disposed, and the command is left to the caller as in GetDataTable.
            CType(dataAdapter, IDisposable).Dispose()
         End Try
      End Function

      Public Function GetDataTableWithSchema(pCmd As IDbCommand) As DataTable
         ' The shorter overloads turn on auto-increment preparation by default.
         Return GetDataTableWithSchema(pCmd, True)
      End Function

      ''' <summary>
      ''' Erzeugt einen DataTable samt Schema aufgrund der übergebenen SQL-Anweisung
      ''' </summary>
      ''' <param name="pstrSQL">Die SQL-Anweisung</param>
      ''' <param name="pbPrepareAutoincrement">Autoincrement-Spalten mit Seed 0 und Step -1 vorbereiten</param>
      ''' <returns>Der erste DataTable</returns>
      Public Function GetDataTableWithSchema(pstrSQL As String, pbPrepareAutoincrement As Boolean) As DataTable
         Dim pCmd As IDbCommand = Nothing
         Try
            pCmd = GetCommand(pstrSQL)
            Return GetDataTableWithSchema(pCmd, pbPrepareAutoincrement)
         Catch ex As Exception
            Throw
         Finally
            Dispose(pCmd)
         End Try
      End Function

      Public Function GetDataTableWithSchema(pstrSQL As String) As DataTable
         Return GetDataTableWithSchema(pstrSQL, True)
      End Function

      ''' <summary>
      ''' Erzeugt einen DataTable samt Schema basierend auf der übergebenen SQL-Anweisung
      ''' </summary>
      ''' <param name="pstrSQL">Die SQL-Anweisung</param>
      ''' <param name="pstrParameterName">Name des Parameters</param>
      ''' <param name="pParameterValue">Wert des Parameters</param>
      ''' <param name="pbPrepareAutoincrement">Autoincrement-Spalten mit Seed 0 und Step -1 vorbereiten</param>
      ''' <returns>Der erste DataTable</returns>
      Public Function GetDataTableWithSchema(pstrSQL As String, pstrParameterName As String, pParameterValue As Object, pbPrepareAutoincrement As Boolean) As DataTable
         Dim pCmd As IDbCommand = Nothing
         Try
            pCmd = GetCommand(pstrSQL, pstrParameterName, pParameterValue)
            Return GetDataTableWithSchema(pCmd, pbPrepareAutoincrement)
         Catch ex As Exception
            Throw
         Finally
            Dispose(pCmd)
         End Try
      End Function

      Public Function GetDataTableWithSchema(pstrSQL As String, pParameters As Object, pbPrepareAutoincrement As Boolean) As DataTable
         Using pCmd As IDbCommand = GetCommand(pstrSQL, pParameters)
            Return GetDataTableWithSchema(pCmd, pbPrepareAutoincrement)
         End Using
      End Function

      Public Function GetDataTableWithSchema(pstrSQL As String, pdictParameters As IDictionary(Of String, Object), pbPrepareAutoincrement As Boolean) As DataTable
         Using pCmd As IDbCommand = GetCommand(pstrSQL, pdictParameters)
            Return GetDataTableWithSchema(pCmd, pbPrepareAutoincrement)
         End Using
      End Function

      Public Function GetDataTableWithSchema(pstrSQL As String, pstrParameterName As String, pParameterValue As Object) As DataTable
         Return GetDataTableWithSchema(pstrSQL, pstrParameterName, pParameterValue, True)
      End Function

      Public Function GetDataTableWithSchema(pstrSQL As String, pParameters As Object) As DataTable
         Return GetDataTableWithSchema(pstrSQL, pParameters, True)
      End Function

      Public Function GetDataTableWithSchema(pstrSQL As String, pdictParameters As IDictionary(Of String, Object)) As DataTable
         Return GetDataTableWithSchema(pstrSQL, pdictParameters, True)
      End Function

      Public Function GetDataTableWithSchema(query As SqlKata.Query) As DataTable
         Return GetDataTableWithSchema(GetCommand(query, 30))
      End Function

      ''' <summary>
      ''' Schreibt die übergebene Tabelle unter Anwendung des übergebenen SQL-Kommandos in die Datenbank zurück
      ''' </summary>
      ''' <param name="pstrSQL">SQL-Statement für die Select-Abfrage</param>
      ''' <param name="pTable">Arbeitstabelle</param>
      Public Sub Update(pstrSQL As String, pTable As DataTable)
         Dim pCmd As IDbCommand = Nothing
         Try
            pCmd = GetCommand(pstrSQL)

            Update(pCmd, pTable)
         Catch ex As Exception
            Throw
         Finally
            Dispose(pCmd)
         End Try
      End Sub

      ''' <summary>
      ''' Schreibt die übergebene Tabelle unter Anwendung des übergebenen SQL-Kommandos in die Datenbank zurück
      ''' </summary>
      ''' <param name="pSelectCommand">SQL-Kommando für die Select-Abfrage</param>
      ''' <param name="pTable">Arbeitstabelle</param>
      Public Sub Update(pSelectCommand As IDbCommand, pTable As DataTable)
         Dim ds As DataSet
         Dim pDataAdapter As IDbDataAdapter = Nothing

         Try
            ' The adapter updates through a DataSet. A standalone table is placed in a new DataSet
            ' and renamed "Table", the source name used by the adapter's default mapping, which
            ' changes the caller's table name. A table that is already in a DataSet keeps its name
            ' and is updated through that DataSet.
            ds = pTable.DataSet
            If ds Is Nothing Then
               ds = New DataSet
               ds.Tables.Add(pTable)
               pTable.TableName = "Table"
            End If

            ' The updatable adapter gets its commands from the builder, derived from the select
            ' and carrying the open transaction.
            pDataAdapter = GetDataAdapter(pSelectCommand, pbUpdatable:=True)
            ' Inserted, changed and deleted rows are sent as separate statements, chosen by each
            ' row's RowState.
            pDataAdapter.Update(ds)
         Catch ex As Exception
            Throw
         Finally
            Dispose(pDataAdapter)
         End Try
      End Sub

      Public Sub Update(query As SqlKata.Query, table As DataTable)
         Update(GetCommand(query, 30), table)
      End Sub

      Public Function UpdateAsync(query As SqlKata.Query, table As DataTable, cancellationToken As CancellationToken) As Task
         ' Same threading as GetDataTableAsync: the work runs on the thread pool, and the token is
         ' honoured only before it starts.
         Return Task.Run(Sub() Update(query, table), cancellationToken)
      End Function
#End Region

#Region " Schema "
      ''' <summary>
      ''' Ermittelt das Schema der Tabelle, die für das übergebene Kommando relevant ist
      ''' </summary>
      ''' <param name="pCmd">Kommando, welches die zu bearbeitende Tabelle enthält</param>
      ''' <param name="pbPrepareAutoincrement">Autoincrement-Spalten mit Seed 0 und Step -1 vorbereiten</param>
      ''' <returns>Ein leerer Datatable mit dem Schema der Abfrage</returns>
      Public Function GetSchema(pCmd As IDbCommand, pbPrepareAutoincrement As Boolean) As DataTable
         Dim ds As New DataSet
         Dim Column As DataColumn
         Dim dataAdapter As IDataAdapter = GetDataAdapter(pCmd, pbUpdatable:=False)

         Try
            ' Works like GetDataTableWithSchema but skips Fill, so the table has columns and
            ' constraints but no rows.
            dataAdapter.FillSchema(ds, SchemaType.Source)
            If pbPrepareAutoincrement Then
               For Each Column In ds.Tables(0).Columns
                  If Column.AutoIncrement Then
                     Column.AutoIncrementSeed = 0
                     Column.AutoIncrementStep = -1
                  End If
               Next
            End If
            Return ds.Tables(0)
         Catch ex As Exception
            Throw
         Finally
            Dispose(dataAdapter)
         End Try
      End Function

      ''' <summary>
      ''' Ermittelt das Schema der Tabelle, die für das übergebene Kommando relevant ist
      ''' </summary>
      ''' <param name="pCmd">Kommando, welches die zu bearbeitende Tabelle enthält</param>
      Public Function GetSchema(pCmd As IDbCommand) As DataTable
         Return GetSchema(pCmd, True)
      End Function

      ''' <summary>
      ''' Ermittelt das Schema einer Tabelle
      ''' </summary>
      ''' <param name="pstrTableName">Tabellenname, von der das Schema ermittelt werden soll</param>
      ''' <param name="pbPrepareAutoincrement">Autoincrement-Spalten mit Seed 0 und Step -1 vorbereiten</param>
      Public Function GetSchema(pstrTableName As String, pbPrepareAutoincrement As Boolean) As DataTable
         Dim pCmd As IDbCommand = Nothing
         Try
            ' Selecting every column of the escaped table name yields the table's full column set.
            ' FillSchema fetches schema information, not data rows.
            pCmd = GetCommand("SELECT * FROM [" & EscapeIdentifier(pstrTableName) & "]")
            Return GetSchema(pCmd, pbPrepareAutoincrement)
         Catch ex As Exception
            Throw
         Finally
            Dispose(pCmd)
         End Try
      End Function

      Public Function GetSchema(pstrTableName As String) As DataTable
         Return GetSchema(pstrTableName, True)
      End Function

      ''' <summary>
      ''' Ermittelt das Schema eines Feldes einer angegebenen Tabelle
      ''' </summary>
      ''' <param name="pstrTableName">Name der Tabelle</param>
      ''' <param name="pstrFieldName">Name des Feldes</param>
      ''' <param name="pbPrepareAutoincrement">Autoincrement-Spalten mit Seed 0 und Step -1 vorbereiten</param>
      Public Function GetSchema(pstrTableName As String, pstrFieldName As String, pbPrepareAutoincrement As Boolean) As DataColumn
         Dim pCmd As IDbCommand = Nothing

         Try
            ' The field name is trimmed before it is escaped, and the single selected column is
            ' taken as Columns(0).
            pCmd = GetCommand("SELECT [" & EscapeIdentifier(pstrFieldName.Trim) & "] FROM [" & EscapeIdentifier(pstrTableName) & "]")
            Return GetSchema(pCmd, pbPrepareAutoincrement).Columns(0)
         Catch ex As Exception
            Throw
         Finally
            Dispose(pCmd)
         End Try
      End Function

      Public Function GetSchema(pstrTableName As String, pstrFieldName As String) As DataColumn
         Return GetSchema(pstrTableName, pstrFieldName, True)
      End Function

      ''' <summary>
      ''' Ermittelt das Schema mehrerer Felder einer angegebenen Tabelle
      ''' </summary>
      ''' <param name="pstrTableName">Name der Tabelle</param>
      ''' <param name="pstrFieldName">Namen der Felder</param>
      ''' <param name="pbPrepareAutoincrement">Autoincrement-Spalten mit Seed 0 und Step -1 vorbereiten</param>
      ''' <returns>Ein Array von Datacolumns, je eine für jedes Feld</returns>
      Public Function GetSchema(pstrTableName As String, pstrFieldName As String(), pbPrepareAutoincrement As Boolean) As DataColumn()
         Dim strFieldname As String
         Dim arrList As New ArrayList
         Dim pColumn As DataColumn
         Dim arrColumns As DataColumn()
         ' Runs one schema query per field name, and each column returned belongs to a separate
         ' table. An empty array gives an empty DataColumn array, because the ReDim bound is -1.
         For Each strFieldname In pstrFieldName
            pColumn = GetSchema(pstrTableName, strFieldname, pbPrepareAutoincrement)
            arrList.Add(pColumn)
         Next

         ReDim arrColumns(arrList.Count - 1)
         arrList.CopyTo(arrColumns)
         Return arrColumns
      End Function

      Public Function GetSchema(pstrTableName As String, pstrFieldName As String()) As DataColumn()
         Return GetSchema(pstrTableName, pstrFieldName, True)
      End Function

      ''' <summary>
      ''' Ermittelt die eindeutigen Spalten einer Tabelle
      ''' </summary>
      ''' <param name="pstrTableName">Name der Tabelle</param>
      Public Function GetPrimaryKey(pstrTableName As String) As DataColumn()
         Dim pdt As DataTable = GetSchema(pstrTableName)
         Dim pcol As DataColumn
         Dim pList As New ArrayList
         Dim arrColumns As DataColumn()
         For Each pcol In pdt.Columns
            ' Only columns that are unique on their own are collected. For a key that spans
            ' several columns, none of those columns has Unique set, so they are not included.
            If pcol.Unique Then pList.Add(pcol)
         Next

         ReDim arrColumns(pList.Count - 1)
         pList.CopyTo(arrColumns)
         Return arrColumns
      End Function

      ''' <summary>
      ''' Ermittelt den höchsten Wert eines Feldes einer angegebenen Tabelle
      ''' </summary>
      ''' <param name="pstrFieldName">Feld, dessen Maximum ermittelt wird</param>
      ''' <param name="pstrTableName">Tabellenname</param>
      <Obsolete()>
      Public Function MaxKey(pstrFieldName As String, pstrTableName As String) As Double
         Dim strSQL As String = String.Concat("SELECT MAX([", EscapeIdentifier(pstrFieldName), "]) AS MAXKEY FROM [", EscapeIdentifier(pstrTableName), "]")
         ' MAX without GROUP BY always returns exactly one row, so Rows(0) exists; for an empty
         ' table its value is NULL. Tools.N2Dbl converts the value.
         MaxKey = Tools.N2Dbl(GetDataTable(strSQL).Rows(0).Item("MAXKEY"))
      End Function

      Public Function MaxValue(pstrTableName As String, pstrFieldName As String) As Object
         Dim strSQL As String = String.Concat("SELECT MAX([", EscapeIdentifier(pstrFieldName), "]) AS MAXVALUE FROM [", EscapeIdentifier(pstrTableName), "]")
         ' Returns the raw maximum through the DataExecuter, keeping its database type instead of
         ' forcing a Double.
         Return Executer(strSQL).ToObject
      End Function

      ''' <summary>
      ''' Ermittelt aus dem Schema das Autoincrement-Feld (falls vorhanden)
      ''' </summary>
      ''' <param name="pdtSchema">Schematabelle</param>
      ''' <returns>Datacolumn, falls Autoincrement-Feld vorhanden, sonst Nothing</returns>
      Public Shared Function GetAutoIncrementPK(pdtSchema As DataTable) As DataColumn
         Dim dcColumn As DataColumn

         For Each dcColumn In pdtSchema.Columns
            ' Returns the first column that is both unique and auto-increment; a column that meets
            ' only one of the two conditions is skipped.
            If dcColumn.Unique = True AndAlso dcColumn.AutoIncrement = True Then
               Return dcColumn
            End If
         Next
         Return Nothing
      End Function

      ''' <summary>
      ''' Ermittelt das Autoincrement-Feld einer Tabelle (falls vorhanden)
      ''' </summary>
      ''' <param name="pstrTableName">Name der Tabelle</param>
      ''' <returns>Datacolumn, falls Autoincrement-Feld vorhanden, sonst Nothing</returns>
      Public Function GetAutoIncrementPK(pstrTableName As String) As DataColumn
         ' The schema is read without changing seed or step, since only the column flags matter
         ' here.
         Return GetAutoIncrementPK(GetSchema(pstrTableName, pbPrepareAutoincrement:=False))
      End Function

      Public Function GetRelations(pstrTableName As String) As Relations
         Dim strSql As String
         ' Both queries return the same five column aliases, so Relations.FromDataTable reads
         ' either result in the same way.
         If IsSqlServer Then
            ' Joins each referential constraint to the referencing table and its column, and to
            ' the primary key columns of the referenced table. Only relations in which the given
            ' table is the referencing side are listed.
            strSql = "SELECT fk.Table_Name AS FK_Table, cu.Column_Name AS FK_Column, " &
                     "       pk.Table_Name AS PK_Table, pt.Column_Name AS PK_Column, " &
                     "       c.Constraint_Name " &
                     "FROM Information_Schema.Referential_Constraints AS c " &
                     "INNER JOIN Information_Schema.Table_Constraints AS fk " &
                     "ON c.Constraint_Name = fk.Constraint_Name " &
                     "INNER JOIN Information_Schema.Table_Constraints AS pk " &
                     "ON c.Unique_Constraint_Name = pk.Constraint_Name " &
                     "INNER JOIN Information_Schema.Key_Column_Usage AS cu " &
                     "ON c.Constraint_Name = cu.Constraint_Name " &
                     "INNER JOIN (SELECT i1.Table_Name, i2.Column_Name " &
                     "FROM Information_Schema.Table_Constraints AS i1 " &
                     "            INNER JOIN Information_Schema.Key_Column_Usage i2 " &
                     "ON i1.Constraint_Name = i2.Constraint_Name " &
                     "            WHERE i1.CONSTRAINT_TYPE = 'PRIMARY KEY') AS pt " &
                     "ON pt.Table_Name = pk.Table_Name " &
                     "WHERE fk.Table_Name = @Table"
         Else
            ' For databases other than SQL Server, the Jet system table MSysRelationships supplies
            ' the same information, filtered on the referencing object.
            strSql = "SELECT szObject AS FK_Table, szColumn AS FK_Column, " &
                     "       szReferencedObject AS PK_Table, szReferencedColumn AS PK_Column, " &
                     "       szRelationship AS Constraint_Name " &
                     "FROM MSysRelationships " &
                     "WHERE szObject = @Table"
         End If

         Using pCmd As IDbCommand = GetCommand(strSql)
            ' The parameter is added with a fixed size of 128, the length of SQL Server's sysname
            ' identifiers.
            AddParameter(pCmd, "@Table", pstrTableName, 128)
            Return Relations.FromDataTable(pstrTableName, GetDataTable(pCmd))
         End Using
      End Function
#End Region

#Region "DBObjects"
      Public Function GetDBObject(Of T As {DBObject.DBObject})(sql As String) As T
         ' Loading is delegated to DBObject.DBObject, with this factory passed so that its
         ' connection and transaction are used.
         Return DBObject.DBObject.GetDBObject(Of T)(sql, Me)
      End Function

      Public Function GetDBObject(Of T As {DBObject.DBObject})(cmd As IDbCommand) As T
         Return DBObject.DBObject.GetDBObject(Of T)(cmd, Me)
      End Function

      Public Function GetDBObject(Of T As {DBObject.DBObject})(query As SqlKata.Query) As T
         Using cmd As IDbCommand = GetCommand(query, 30)
            ' The command is created here and disposed after the object has been loaded.
            Return DBObject.DBObject.GetDBObject(Of T)(cmd, Me)
         End Using
      End Function

      Public Function GetDbObjects(Of T As {DBObject.DBObject})(ids As IEnumerable(Of Integer)) As List(Of T)
         ids.Check4ArgumentNull(NameOf(ids), Nothing)

         ' The sequence is materialised once, so the emptiness check and the temporary table do
         ' not enumerate a lazy sequence twice.
         ids = ids.ToArray()
         ' An empty list is rejected; it would otherwise produce an IN clause over no ids.
         If Not ids.Any() Then
            Throw New InvalidOperationException("ids must not be empty")
         End If

         Dim map As DBObject.DBMapping = DBObject.DBMapping.GetMapping(GetType(T))
         ' The ids are held in a temporary table that lives only inside this Using block, so the
         ' query that refers to it must run inside the block too. For example, ids {3, 7} with the
         ' key column Id give "<DefaultSelect> WHERE Id IN (<select from temp table>)".
         Using sqlTempTable As New IdsSqlTempTable(Me, ids)
            Dim sql As String = $"{map.DefaultSelect} WHERE {map.PrimaryKey} IN ({sqlTempTable.GetSelectSql()})"
            Return GetDbObjects(Of T)(sql)
         End Using
      End Function

      Public Function GetDbObjects(Of T As {DBObject.DBObject})(sql As String, parameters As Object) As List(Of T)
         sql.Check4ArgumentNullOrEmpty(NameOf(sql), "String must not be empty.")
         ObjectExtensions.Check4ArgumentNull(parameters, NameOf(parameters), Nothing)
         Using cmd As IDbCommand = GetCommand(sql, parameters)
            Return GetDbObjects(Of T)(cmd)
         End Using
      End Function

      Public Function GetDbObjects(Of T As {DBObject.DBObject})(sql As String) As List(Of T)
         Using cmd As IDbCommand = GetCommand(sql)
            Return GetDbObjects(Of T)(cmd)
         End Using
      End Function

      Public Function GetDbObjects(Of T As {DBObject.DBObject})(sql As String, parameters As IDictionary(Of String, Object)) As List(Of T)
         Using cmd As IDbCommand = GetCommand(sql, parameters)
            Return GetDbObjects(Of T)(cmd)
         End Using
      End Function

      Public Function GetDbObjects(Of T As {DBObject.DBObject})(command As IDbCommand) As List(Of T)
         ' Loading is delegated to DBObjectBatchLoad with this factory and the given command; the
         ' command is not disposed here.
         Return (New DBObject.DBObjectBatchLoad(Of T, List(Of T))(Me) With {.Command = command}).BatchLoad()
      End Function

      Public Function GetDbObjects(Of T As {DBObject.DBObject})(query As SqlKata.Query) As List(Of T)
         ' The compiled command is passed on with a 30-second timeout.
         Return GetDbObjects(Of T)(GetCommand(query, 30))
      End Function
#End Region

#Region " Datenbank-Schema-Informationen-Shortcuts "
      ''' <summary>
      ''' Gibt an, ob eine angegebene Tabelle existiert
      ''' </summary>
      ''' <param name="tableName">Tabellenname</param>
      Public Function TableExists(tableName As String) As Boolean
         ' INFORMATION_SCHEMA is matched by name only, so a table with that name in any schema
         ' counts.
         Return Executer("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME=@Table", New With {.Table = tableName}).ToInteger > 0
      End Function

      ''' <summary>
      ''' Gibt an, ob ein angegebenes Feld in einer angegebenen Tabelle existiert
      ''' </summary>
      ''' <param name="tableName">Tabellenname</param>
      ''' <param name="columnName">Feldname</param>
      Public Function ColumnExists(tableName As String, columnName As String) As Boolean
         ' As TableExists, this matches on names only, so the column is found in any schema's
         ' table of that name.
         Return Executer("SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME=@Table AND COLUMN_NAME=@Column", New With {.Table = tableName, .Column = columnName}).ToInteger > 0
      End Function

      Public Function IsIdentityColumn(tableName As String, columnName As String) As Boolean
         Dim sql As String = "SELECT COLUMNPROPERTY(OBJECT_ID(@Table), @Column, 'IsIdentity')"
         ' COLUMNPROPERTY returns 1 for an identity column, 0 for any other column, and NULL when
         ' the table or column is unknown. Only 1 gives True.
         Return Executer(sql, New With {.Table = tableName, .Column = columnName}).ToInteger = 1
      End Function

      ''' <summary>
      ''' Prüft auf Vorhandensein eines Index für die übergebene Tabelle
      ''' </summary>
      ''' <param name="tableName">Name der Tabelle</param>
      ''' <param name="indexName">Name des Index</param>
      ''' <returns>True falls Index vorhanden, sonst False</returns>
      Public Function HasIndex(tableName As String, indexName As String) As Boolean
         ' QUOTENAME brackets the whole table name, so a dotted name such as "dbo.Orders" is
         ' looked up as a single identifier rather than as schema and table.
         Const SQL_INDEX As String = "SELECT COUNT(*) FROM sys.indexes WHERE name = @IndexName AND object_id = OBJECT_ID(QUOTENAME(@Table))"
         Return Executer(SQL_INDEX, New With {.IndexName = indexName, .Table = tableName}).ToInteger > 0
      End Function

      ''' <summary>
      ''' Prüft auf Vorhandensein eines Fremdschlüssels für die übergebene Tabelle
      ''' </summary>
      ''' <param name="tablename">Name der Tabelle</param>
      ''' <param name="foreignKeyName">Name des Schlüssels</param>
      ''' <returns>True falls Fremdschlüssel vorhanden, sonst False</returns>
      Public Function HasForeignKey(tablename As String, foreignKeyName As String) As Boolean
         ' Both names go through QUOTENAME, as in HasIndex, so each is treated as a single
         ' identifier.
         Const SQL_Index As String = "SELECT COUNT(*) FROM sys.foreign_keys WHERE object_id = OBJECT_ID(QUOTENAME(@ForeignKey)) AND parent_object_id = OBJECT_ID(QUOTENAME(@Table))"
         Return Executer(SQL_Index, New With {.ForeignKey = foreignKeyName, .Table = tablename}).ToInteger > 0
      End Function
#End Region

#Region " Transaktionssteuerung "

      Public Sub RunWithTransaction(action As Action)
         ' The conditional transaction is created before the action runs and committed only when
         ' the action returns normally. If an exception is thrown, Commit is skipped and the Using
         ' block disposes the transaction.
         action.Check4ArgumentNull(NameOf(action), Nothing)
         Using transaction As ConditionalTransaction = CreateConditionalTransaction()
            action.Invoke()
            transaction.Commit()
         End Using
      End Sub

      Public Function RunWithTransaction(Of TReturn)([function] As Func(Of TReturn)) As TReturn
         [function].Check4ArgumentNull(NameOf([function]), Nothing)
         Using transaction As ConditionalTransaction = CreateConditionalTransaction()
            ' The result is captured before the commit and returned only after the commit has
            ' succeeded.
            Dim result As TReturn = [function].Invoke()
            transaction.Commit()
            Return result
         End Using
      End Function

      Public Function CreateConditionalTransaction() As ConditionalTransaction
         Return New ConditionalTransaction(Me)
      End Function

      Public Sub TransactionBegin()
         ' BeginTransaction needs an open connection. The start time is recorded and the last
         ' duration is cleared, so TransactionDuration now measures live.
         mTransaction = _connection.BeginTransaction
         mTransactionStartDate = DateTime.Now
         _durationLastTransaction = Nothing
      End Sub

      Public Sub TransactionCommit()
         ' Committing or rolling back without an open transaction raises a DataException.
         If mTransaction Is Nothing Then Throw New DataException("No transaction open")
         mTransaction.Commit()
         ' The field is cleared before the duration is stored and the event is raised, so handlers
         ' and TransactionDuration see a finished transaction. For example, a commit made 2.5
         ' seconds after TransactionBegin leaves TransactionDuration at 2.5 seconds until the next
         ' begin.
         mTransaction = Nothing
         _durationLastTransaction = DateTime.Now - mTransactionStartDate
         ' Assigning Nothing sets the start time to DateTime.MinValue.
         mTransactionStartDate = Nothing
         RaiseEvent TransactionFinished(Me, New TransactionFinishedEventArgs(TransactionFinishedType.Commit))
      End Sub

      Public Sub TransactionRollback()
         If mTransaction Is Nothing Then Throw New DataException("No transaction open")
         mTransaction.Rollback()
         ' Same clean-up order as in TransactionCommit; only the event type differs.
         mTransaction = Nothing
         _durationLastTransaction = DateTime.Now - mTransactionStartDate
         mTransactionStartDate = Nothing
         RaiseEvent TransactionFinished(Me, New TransactionFinishedEventArgs(TransactionFinishedType.Rollback))
      End Sub
#End Region

#Region "Executers"
      ''' <summary>
      ''' Erzeugt ein DataExecuter-Objekt
      ''' </summary>
      ''' <param name="pstrSQL">Die SQL-Anweisung</param>
      Public Function Executer(pstrSQL As String) As DataExecuter
         ' Each Executer overload wraps one command in a DataExecuter. Commands built here inherit
         ' the open transaction from GetCommand.
         Return New DataExecuter(GetCommand(pstrSQL))
      End Function

      ''' <summary>
      ''' Erzeugt ein DataExecuter-Objekt
      ''' </summary>
      ''' <param name="pCommand">Das SQL-Kommando</param>
      Public Function Executer(pCommand As IDbCommand) As DataExecuter
         ' The caller's command is wrapped as it is; no transaction is attached here.
         Return New DataExecuter(pCommand)
      End Function

      ''' <summary>
      ''' Erzeugt ein DataExecuter-Objekt
      ''' </summary>
      ''' <param name="pstrSQL">Die SQL-Anweisung</param>
      ''' <param name="pstrParameterName">Name des Parameters</param>
      ''' <param name="pParametersValue">Wert des Parameters</param>
      Public Function Executer(pstrSQL As String, pstrParameterName As String, pParametersValue As Object) As DataExecuter
         Return New DataExecuter(GetCommand(pstrSQL, pstrParameterName, pParametersValue))
      End Function

      Public Function Executer(pstrSQL As String, pParameters As Object) As DataExecuter
         Return New DataExecuter(GetCommand(pstrSQL, pParameters))
      End Function

      Public Function Executer(pstrSQL As String, pdictParameters As IDictionary(Of String, Object)) As DataExecuter
         Return New DataExecuter(GetCommand(pstrSQL, pdictParameters))
      End Function

      Public Function Executer(query As SqlKata.Query, Optional timeout As Integer = 30) As DataExecuter
         Return New DataExecuter(GetCommand(query, timeout))
      End Function

      ''' <summary>
      ''' Liefert die Anzahl der Datensätze, die das angegebene SQL-Statement liefert
      ''' </summary>
      ''' <param name="pstrSQL">Das SQL-Statement</param>
      ''' <returns>Anzahl der Datensätze</returns>
      Public Function ExecuteCount(pstrSQL As String) As Integer
         Dim pstrCmd As String
         If IsJet Then
            ' Jet counts through a derived table, so the statement must be a SELECT that can be
            ' used as a subquery.
            pstrCmd = "SELECT Count(*) FROM (" & pstrSQL & ")"
         Else
            ' Other databases declare a STATIC cursor over the statement. After OPEN a static
            ' cursor is fully populated, so @@CURSOR_ROWS holds the exact row count; the cursor is
            ' then closed and released in the same batch. For example, a statement that returns 42
            ' rows gives 42.
            pstrCmd = "DECLARE temp_cur CURSOR STATIC FOR" & vbCrLf & pstrSQL & vbCrLf & vbCrLf & "OPEN temp_cur" & vbCrLf & "SELECT @@CURSOR_ROWS" & vbCrLf & "CLOSE temp_cur" & vbCrLf & "DEALLOCATE temp_cur"
         End If
         Return Executer(pstrCmd).ToInteger
      End Function

      ''' <summary>
      ''' Liefert ein IEnumerable vom Typ <typeparamref name="T"/>
      ''' </summary>
      ''' <remarks>Verwendet SqlMapper.Query()</remarks>
      Public Function Query(Of T)(sql As String, param As IEnumerable(Of KeyValuePair(Of String, Object)), Optional buffered As Boolean = True, Optional commandTimeout As Integer? = Nothing, Optional commandType As CommandType? = Nothing) As IEnumerable(Of T)
         ' Dapper runs the SQL on Connection within the current transaction. A key/value list is
         ' turned into Dapper parameters by ToDynamicParameters, and Nothing passes no parameters.
         Return SqlMapper.Query(Of T)(Connection, sql, If(param IsNot Nothing, param.ToDynamicParameters(), Nothing), Transaction, buffered, commandTimeout, commandType)
      End Function

      ''' <summary>
      ''' Liefert ein IEnumerable vom Typ <typeparamref name="T"/>
      ''' </summary>
      ''' <remarks>Verwendet SqlMapper.Query()</remarks>
      Public Function Query(Of T)(kataQuery As SqlKata.Query, Optional buffered As Boolean = True, Optional commandTimeout As Integer? = Nothing, Optional commandType As CommandType? = Nothing) As IEnumerable(Of T)
         ' Compiled with the per-instance compiler. NamedBindings is cast to a Dictionary so that
         ' the ToDynamicParameters extension can be used.
         Dim kataResult As SqlResult = _sqlKataCompiler.Compile(kataQuery)
         Return SqlMapper.Query(Of T)(Connection, kataResult.Sql, CType(kataResult.NamedBindings, Dictionary(Of String, Object)).ToDynamicParameters(), Transaction, buffered, commandTimeout, commandType)
      End Function

      ''' <summary>
      ''' Liefert ein IEnumerable vom Typ <typeparamref name="T"/>
      ''' </summary>
      ''' <remarks>Verwendet SqlMapper.Query()</remarks>
      Public Function Query(Of T)(sql As String,
                                  Optional param As Object = Nothing,
                                  Optional buffered As Boolean = True,
                                  Optional commandTimeout As Integer? = Nothing,
                                  Optional commandType As CommandType? = Nothing) As IEnumerable(Of T)

         ' param goes straight to Dapper, so it can be an anonymous object or a DynamicParameters
         ' instance.
         Return SqlMapper.Query(Of T)(Connection, sql, param, Transaction, buffered, commandTimeout, commandType)
      End Function

      ''' <summary>
      ''' Führt alle übergebenen Abfragen gemeinsam aus und liefert einen GridReader
      ''' </summary>
      ''' <param name="kataQueries">Die auszuführenden Abfragen</param>
      Public Function QueryMultiple(kataQueries As IEnumerable(Of SqlKata.Query),
                                    Optional commandTimeout As Integer? = Nothing,
                                    Optional commandType As CommandType? = Nothing) As SqlMapper.GridReader
         ' All queries are compiled into one SQL batch with shared bindings. The GridReader
         ' returns their results in the given order, and they must be read one after another.
         Dim kataResult As SqlResult = _sqlKataCompiler.Compile(kataQueries)
         Return SqlMapper.QueryMultiple(Connection, kataResult.Sql, CType(kataResult.NamedBindings, Dictionary(Of String, Object)).ToDynamicParameters(), Transaction, commandTimeout, commandType)
      End Function
#End Region

#Region " Verschiedenes "
      ''' <summary>
      ''' Gibt den DataAdapter frei
      ''' </summary>
      ''' <param name="pAdapter">Der freizugebende DataAdapter</param>
      Public Shared Sub Dispose(pAdapter As IDataAdapter)
         ' Nothing is ignored. An InvalidOperationException raised while disposing is swallowed,
         ' and any other exception is rethrown; the three Dispose overloads share this pattern.
         If pAdapter Is Nothing Then Exit Sub
         Dim pdisp As IDisposable = CType(pAdapter, IDisposable)
         Try
            pdisp.Dispose()
         Catch ex As InvalidOperationException
         Catch ex As Exception
            Throw
         End Try
      End Sub

      ''' <summary>
      ''' Gibt das Kommando frei
      ''' </summary>
      ''' <param name="pCmd">Das freizugebende Kommando</param>
      Public Shared Sub Dispose(pCmd As IDbCommand)
         If pCmd Is Nothing Then Exit Sub
         ' Same pattern as the adapter overload, applied to a command.
         Dim pArp As IDisposable = pCmd
         Try
            pArp.Dispose()
         Catch ex As InvalidOperationException
         Catch ex As Exception
            Throw
         End Try
      End Sub

      ''' <summary>
      ''' Gibt die Datenbankverbindung frei
      ''' </summary>
      ''' <param name="pConnection">Die freizugebende Datenbankverbindung</param>
      Public Shared Sub Dispose(pConnection As IDbConnection)
         If pConnection Is Nothing Then Exit Sub
         ' Same pattern, applied to a connection; disposing it also closes it.
         Dim pArp As IDisposable = pConnection
         Try
            pArp.Dispose()
         Catch ex As InvalidOperationException
         Catch ex As Exception
            Throw
         End Try
         pConnection = Nothing
      End Sub

#Region " Helper-functions "
      ''' <summary>
      ''' Versieht den Adapter mit Update-, Delete- und InsertCommand
      ''' </summary>
      ''' <param name="pAdp">Der DB-Adapter</param>
      ''' <returns>Der DB-Adapter mit Kommandos</returns>
      Private Function ProvideDataAdapterWithCommands(pAdp As IDbDataAdapter) As IDbDataAdapter
         Try
            ' Derives the commands through the builder from GetCommandBuilder. The methods are
            ' called by reflection because the builder is typed as Object.
            Dim pBuilder As Object = GetCommandBuilder(pAdp)
            ' Looks up the parameterless overloads. DbCommandBuilder also offers overloads such as
            ' GetUpdateCommand(Boolean), so the name alone would be ambiguous.
            Dim pCtrl As IDbCommand = CType(GetMethodeInfo_If_No_Parameter(pBuilder.GetType, "GetUpdateCommand").Invoke(pBuilder, Nothing), IDbCommand)
            Dim pDel As IDbCommand = CType(GetMethodeInfo_If_No_Parameter(pBuilder.GetType, "GetDeleteCommand").Invoke(pBuilder, Nothing), IDbCommand)
            Dim pIns As IDbCommand = CType(GetMethodeInfo_If_No_Parameter(pBuilder.GetType, "GetInsertCommand").Invoke(pBuilder, Nothing), IDbCommand)
            ' Each of the three commands gets the open transaction explicitly, matching the select
            ' command.
            If mTransaction IsNot Nothing Then
               pCtrl.Transaction = mTransaction
               pDel.Transaction = mTransaction
               pIns.Transaction = mTransaction
            End If
            pAdp.UpdateCommand = pCtrl
            pAdp.DeleteCommand = pDel
            pAdp.InsertCommand = pIns

            Return pAdp
         Catch ex As TargetInvocationException
            ' Reflection wraps the builder's exception in a TargetInvocationException. Rethrowing
            ' the base exception brings out the original cause, such as the builder's error when
            ' the select has no key column.
            Throw ex.GetBaseException
         Catch ex As Exception
            Throw
         End Try
      End Function

      Private Function GetMethodeInfo_If_No_Parameter(pType As Type, pstrMethodName As String) As MethodInfo
         Dim pMethodInfo As MethodInfo
         ' Only public methods are searched. The first one with a matching name and no parameters
         ' wins, and Nothing is returned when there is none.
         For Each pMethodInfo In pType.GetMethods
            If pMethodInfo.Name.Equals(pstrMethodName) AndAlso pMethodInfo.GetParameters.Length = 0 Then
               Return pMethodInfo
            End If
         Next
         Return Nothing
      End Function

      ''' <summary>
      ''' The value of the connection string's Provider keyword, or Nothing.
      ''' </summary>
      Friend Shared Function GetProviderName(pstrConnectionString As String) As String
         ' The generic builder parses any keyword list. TryGetValue leaves Nothing when Provider
         ' is missing, and CStr(Nothing) stays Nothing. For example, "Provider=SQLOLEDB;Data
         ' Source=srv" gives "SQLOLEDB".
         Dim builder As New Common.DbConnectionStringBuilder()
         Dim provider As Object = Nothing
         builder.ConnectionString = pstrConnectionString
         builder.TryGetValue("Provider", provider)
         Return CStr(provider)
      End Function

      ''' <summary>
      ''' The ADO.NET factory registered in DbProviderFactories under the invariant name that the
      ''' connection string gives as Provider, or Nothing when it names none that is registered.
      ''' </summary>
      Friend Shared Function GetRegisteredProviderFactory(pstrConnectionString As String) As Common.DbProviderFactory
         Dim provider As String = GetProviderName(pstrConnectionString)
         If String.IsNullOrEmpty(provider) Then Return Nothing
         ' Registered factories are searched by InvariantName, ignoring case. If no registration
         ' carries that name, Nothing is returned and the constructor falls back to its OleDb or
         ' SqlClient branch.
         Dim row As DataRow = Common.DbProviderFactories.GetFactoryClasses().Rows.Cast(Of DataRow)().FirstOrDefault(
            Function(r) String.Equals(CStr(r("InvariantName")), provider, StringComparison.OrdinalIgnoreCase))
         Return If(row Is Nothing, Nothing, Common.DbProviderFactories.GetFactory(row))
      End Function

      Private Shared Function GetConnectionStringBuilderByString(pstrConnectionString As String) As Common.DbConnectionStringBuilder
         ' Any string that mentions the Jet provider, case-insensitively, goes to OleDb.
         ' Everything else is parsed as a SqlClient string and throws on keywords SqlClient does
         ' not know. A provider registered in DbProviderFactories keeps the string as it is.
         If GetRegisteredProviderFactory(pstrConnectionString) IsNot Nothing Then
            ' The generic builder keeps every keyword untouched, and the constructor then takes
            ' its factory branch.
            Return New Common.DbConnectionStringBuilder() With {.ConnectionString = pstrConnectionString}
         ElseIf pstrConnectionString.ToLower.IndexOf("microsoft.jet.oledb") > -1 Then
            Return New OleDb.OleDbConnectionStringBuilder(pstrConnectionString)
         Else
            Return New SqlClient.SqlConnectionStringBuilder(pstrConnectionString)
         End If
      End Function

      Private Shared Function CopyParameter(pParam As SqlClient.SqlParameter) As SqlClient.SqlParameter
         Dim pInfo As PropertyInfo
         Dim pNew As New SqlClient.SqlParameter
         ' Every writable public property is copied through reflection, giving a duplicate that
         ' belongs to no collection.
         For Each pInfo In GetType(SqlClient.SqlParameter).GetProperties
            If pInfo.CanWrite Then
               pInfo.SetValue(pNew, pInfo.GetValue(pParam, Nothing), Nothing)
            End If
         Next
         Return pNew
      End Function
#End Region

      ''' <summary>
      ''' Gibt die SQL-Info-Message über Trace aus
      ''' </summary>
      Private Sub SqlInfoMessageEventHandler(sender As Object, e As SqlClient.SqlInfoMessageEventArgs)
         ' Each server info message is written to the System.Diagnostics.Trace listeners.
         Diagnostics.Trace.WriteLine(e.Message)
      End Sub
#End Region

#Region "Async"

      Public Async Function GetSingleOrDefaultDataRowAsync(query As SqlKata.Query, cancellationToken As CancellationToken) As Task(Of DataRow)
         ' Reads the table on the thread pool, then applies the same zero, one or many rule as the
         ' synchronous version.
         Dim table As DataTable = Await GetDataTableAsync(query, cancellationToken)
         Return GetSingleOrDefaultDataRow(table)
      End Function

      Public Async Function RunWithTransactionAsync([function] As Func(Of Task), Optional cancellationToken As CancellationToken = Nothing) As Task
         [function].Check4ArgumentNull(NameOf([function]), Nothing)
         Using transaction As ConditionalTransaction = CreateConditionalTransaction()
            ' The token is checked only once, after the transaction has been created. It is not
            ' passed into the function, so cancellation during the awaited work depends on the
            ' function itself.
            If cancellationToken <> Nothing Then cancellationToken.ThrowIfCancellationRequested()
            Await [function].Invoke()
            ' Commit is reached only if the awaited task completes without an exception; otherwise
            ' the Using block disposes the transaction without committing.
            transaction.Commit()
         End Using
      End Function

      Public Async Function RunWithTransactionAsync(Of TReturn)([function] As Func(Of Task(Of TReturn)), Optional cancellationToken As CancellationToken = Nothing) As Task(Of TReturn)
         [function].Check4ArgumentNull(NameOf([function]), Nothing)
         Using transaction As ConditionalTransaction = CreateConditionalTransaction()
            If cancellationToken <> Nothing Then cancellationToken.ThrowIfCancellationRequested()
            ' Same flow as the version without a result: the result is awaited, the transaction is
            ' committed, and then the result is returned.
            Dim result As TReturn = Await [function].Invoke()
            transaction.Commit()
            Return result
         End Using
      End Function

      ''' <summary>
      ''' Liefert ein IEnumerable vom Typ <typeparamref name="T"/>
      ''' </summary>
      ''' <remarks>Verwendet SqlMapper.QueryAsync()</remarks>
      Public Async Function QueryAsync(Of T)(sql As String, param As IEnumerable(Of KeyValuePair(Of String, Object)), Optional commandTimeout As Integer? = Nothing, Optional commandType As CommandType? = Nothing) As Task(Of IEnumerable(Of T))
         ' Async counterpart of Query: parameters are converted the same way, and the current
         ' transaction is passed to Dapper.
         Return Await SqlMapper.QueryAsync(Of T)(Connection, sql, If(param IsNot Nothing, param.ToDynamicParameters(), Nothing), Transaction, commandTimeout, commandType)
      End Function

      ''' <summary>
      ''' Liefert ein IEnumerable vom Typ <typeparamref name="T"/>
      ''' </summary>
      ''' <remarks>Verwendet SqlMapper.QueryAsync()</remarks>
      Public Async Function QueryAsync(Of T)(sql As String,
                                             Optional param As Object = Nothing,
                                             Optional commandTimeout As Integer? = Nothing,
                                             Optional commandType As CommandType? = Nothing) As Task(Of IEnumerable(Of T))
         Return Await SqlMapper.QueryAsync(Of T)(Connection, sql, param, Transaction, commandTimeout, commandType)
      End Function

      Public Async Function QueryAsync(Of T)(kataQuery As SqlKata.Query, Optional commandTimeout As Integer? = Nothing, Optional commandType As CommandType? = Nothing) As Task(Of IEnumerable(Of T))
         Dim kataResult As SqlResult = _sqlKataCompiler.Compile(kataQuery)
         ' Compiled with the per-instance compiler, and the bindings are converted as in the
         ' synchronous SqlKata Query.
         Return Await SqlMapper.QueryAsync(Of T)(Connection, kataResult.Sql, CType(kataResult.NamedBindings, Dictionary(Of String, Object)).ToDynamicParameters(), Transaction, commandTimeout, commandType)
      End Function

      Public Async Function QueryMultipleAsync(kataQueries As IEnumerable(Of SqlKata.Query),
                                               Optional commandTimeout As Integer? = Nothing,
                                               Optional commandType As CommandType? = Nothing) As Task(Of SqlMapper.GridReader)
         Dim kataResult As SqlResult = _sqlKataCompiler.Compile(kataQueries)
         ' All queries are compiled into one batch. The GridReader returned must be read in query
         ' order, as in QueryMultiple.
         Return Await SqlMapper.QueryMultipleAsync(Connection, kataResult.Sql, CType(kataResult.NamedBindings, Dictionary(Of String, Object)).ToDynamicParameters(), Transaction, commandTimeout, commandType)
      End Function
#End Region

   End Class
End Namespace
