Imports System.Data.SqlClient
Imports System.Text
Imports PELNOVAN.Tools.Extensions

Namespace Utility
    ''' <summary>
    ''' Verwaltet eine Temp-Tabelle in SQL Server
    ''' </summary>
    ''' <remarks>
    ''' Die Daten der Temp-Tabelle, werden mittels SpecializedBulkCopy in die Datenbank geschrieben
    ''' </remarks>
    ' ReSharper disable once VirtualMemberNeverOverridden.Global
    Public MustInherit Class SqlTempTable
        Implements IDisposable

        Private _TempTableName As String
        Private _DataFactory As DataFactory
        Private _ColumnDefinitions As List(Of ColumnDefinition)
        Private _disposedValue As Boolean

        ''' <summary>
        ''' Calculates a random table name for a new temptable
        ''' </summary>
        Protected Shared Function GetRandomTableName() As String
            Return Guid.NewGuid() _
                .ToString() _
                .Replace("-", String.Empty)
        End Function

        ''' <summary>
        ''' Gibt die Daten als DataTable zurück
        ''' </summary>
        ''' <remarks>
        ''' Soll bei Löschung automatisch gelöscht werden.
        ''' </remarks>
        Protected MustOverride Function GetTempTableDataTable() As DataTable

        ''' <summary>
        ''' Konstruktor
        ''' </summary>
        ''' <param name="factory">Die DataFactory</param>
        ''' <param name="tableName">Der Name der TempTableName (ohne vorangestellten '#')</param>
        Protected Sub New(factory As DataFactory, tableName As String)
            factory.Check4ArgumentNull(NameOf(factory), Nothing)
            tableName.Check4ArgumentNullOrEmpty(NameOf(tableName), "String must not be empty.")

            _DataFactory = factory
            _TempTableName = "#" & tableName
            _ColumnDefinitions = New List(Of ColumnDefinition)()
        End Sub

        ''' <summary>
        ''' Gibt den Namen der Temp-Tabelle zurück
        ''' </summary>
        Public ReadOnly Property TempTableName As String
            Get
                Return _TempTableName
            End Get
        End Property

        ''' <summary>
        ''' Gibt die DataFactory zurück
        ''' </summary>
        Protected ReadOnly Property DataFactory As DataFactory
            Get
                Return _DataFactory
            End Get
        End Property

        ''' <summary>
        ''' Gibt die Spaltendefinitionen zurück
        ''' </summary>
        Protected ReadOnly Property ColumnDefinitions As List(Of ColumnDefinition)
            Get
                Return _ColumnDefinitions
            End Get
        End Property

        ''' <summary>
        ''' Gibt ein SELECT-Statement zum selektieren der Daten aus der Temptabelle zurück
        ''' </summary>
        Public Overridable Function GetSelectSql() As String
            Return "SELECT * FROM " & TempTableName
        End Function

        ''' <summary>
        ''' Gibt eine SqlKata-Query zum selektieren der Daten aus der Temptabelle zurück
        ''' </summary>
        ' ReSharper disable once VirtualMemberNeverOverridden.Global
        Public Overridable Function GetQuery(Optional tableAlias As String = Nothing) As SqlKata.Query
            If Not String.IsNullOrEmpty(tableAlias) Then
                Return New SqlKata.Query(TempTableName & " AS " & tableAlias)
            End If

            Return New SqlKata.Query(TempTableName)
        End Function

        ''' <summary>
        ''' Erstellt die Temp-Tabelle
        ''' </summary>
        ' ReSharper disable once VirtualMemberNeverOverridden.Global
        Protected Overridable Sub CreateTempTable()
            CreateTempTableStructure()
            InsertTempTableData()
        End Sub

        ''' <summary>
        ''' Erzeugt die Temptable in der DB
        ''' </summary>
        ' ReSharper disable once VirtualMemberNeverOverridden.Global
        Protected Overridable Sub CreateTempTableStructure()
            Dim tempTableCreateSql As New StringBuilder("CREATE TABLE ")
            tempTableCreateSql.Append(TempTableName)
            tempTableCreateSql.Append(" ( ")
            tempTableCreateSql.Append(String.Join(Of ColumnDefinition)(" , ", ColumnDefinitions))
            tempTableCreateSql.Append(" ) ")

            DataFactory.Executer(tempTableCreateSql.ToString()) _
                .NonQuery()
        End Sub

        ''' <summary>
        ''' Fügt die Daten in die Temptable ein
        ''' </summary>
        ' ReSharper disable once VirtualMemberNeverOverridden.Global
        Protected Overridable Sub InsertTempTableData()
            Using tempTableDataTable = GetTempTableDataTable()
                Using specializedBulkCopy As New SqlBulkCopy(CType(DataFactory.Connection, SqlConnection), SqlBulkCopyOptions.Default, CType(DataFactory.Transaction, SqlTransaction)) With {
                    .DestinationTableName = TempTableName
                }
                    specializedBulkCopy.WriteToServer(tempTableDataTable)
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Löscht die Temptable in der DB
        ''' </summary>
        ' ReSharper disable once VirtualMemberNeverOverridden.Global
        Protected Overridable Sub DeleteTempTable()
            Dim sqlDropTempTable = $"IF OBJECT_ID('tempdb.dbo.{TempTableName}', 'U') IS NOT NULL     DROP TABLE {TempTableName}"
            DataFactory.Executer(sqlDropTempTable) _
                .NonQuery()
        End Sub

        ''' <summary>
        ''' Entsorger
        ''' </summary>
        ' ReSharper disable once VirtualMemberNeverOverridden.Global
        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not _disposedValue Then
                If disposing Then
                    DeleteTempTable()
                End If
            End If

            _disposedValue = True
        End Sub

        ''' <summary>
        ''' Sicherer Entsorger
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode in der Methode "Dispose(bool disposing)" ein.
            Dispose(True)
        End Sub

        Public Class ColumnDefinition
            Private _ColumnName As String
            Private _SqlDataType As String
            Private _AllowNull As Boolean

            ''' <summary>
            ''' Name der Spalte
            ''' </summary>
            Public Property ColumnName As String
                Get
                    Return _ColumnName
                End Get
                Set(value As String)
                    _ColumnName = value
                End Set
            End Property

            ''' <summary>
            ''' SQL-Datentype der Spalte
            ''' </summary>
            ' ReSharper disable once InconsistentNaming
            Public Property SqlDataType As String
                Get
                    Return _SqlDataType
                End Get
                Set(value As String)
                    _SqlDataType = value
                End Set
            End Property

            ''' <summary>
            ''' Gibt an ob diese Spalte NULL-Werte zulässt
            ''' </summary>
            ' ReSharper disable once InconsistentNaming
            Public Property AllowNull As Boolean
                Get
                    Return _AllowNull
                End Get
                Set(value As Boolean)
                    _AllowNull = value
                End Set
            End Property

            Public Overrides Function ToString() As String
                Dim r As New StringBuilder(ColumnName)
                r.Append(" ")
                r.Append(SqlDataType)
                If Not AllowNull Then
                    r.Append(" NOT")
                End If

                r.Append(" NULL")
                Return r.ToString()
            End Function
        End Class
    End Class
End Namespace
