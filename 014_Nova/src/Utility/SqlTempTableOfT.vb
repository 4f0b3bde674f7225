Imports PELNOVAN.Tools.Extensions

Namespace Utility
    ''' <summary>
    ''' Temptable für Daten auf Basis eines Typen
    ''' </summary>
    Public Class SqlTempTable(Of TEntity As Class)
        Inherits SqlTempTable

        Private ReadOnly _data As TEntity()

        ''' <summary>
        ''' Konstruktor zur Erstellung einer Temptable mit einem zufälligen Namen
        ''' </summary>
        ''' <param name="factory">Die DataFactory</param>
        ''' <param name="data">Die Daten der Tabelle</param>
        ''' <param name="columnDefinitions">Die Spaltendefinitionen der Temp-Tabelle</param>
        Public Sub New(factory As DataFactory, data As IEnumerable(Of TEntity), columnDefinitions As IEnumerable(Of ColumnDefinition))
            Me.New(factory, GetRandomTableName(), data, columnDefinitions)
        End Sub

        ''' <summary>
        ''' Konstruktor zur Erstellung einer Temptable
        ''' </summary>
        ''' <remarks>
        ''' Bei Verwendung in SQL-Statements muss der Name des Tabellenabstracts mit im String berücksichtigt werden (#TempTableName dataXyz)
        ''' </remarks>
        ''' <param name="factory">Die DataFactory</param>
        ''' <param name="tableName">Der Name der TempTable (ohne #-Prefix)</param>
        ''' <param name="data">Die Daten der Tabelle</param>
        ''' <param name="columnDefinitions">Die Spaltendefinitionen der Temp-Tabelle</param>
        Public Sub New(factory As DataFactory, tableName As String, data As IEnumerable(Of TEntity),
                       columnDefinitions As IEnumerable(Of ColumnDefinition))
            MyBase.New(factory, tableName)
            data.Check4ArgumentNull(NameOf(data), Nothing)
            columnDefinitions.Check4ArgumentNull(NameOf(columnDefinitions), Nothing)
            _data = data.ToArray()
            Me.ColumnDefinitions.AddRange(columnDefinitions)

            CreateTempTable()
        End Sub

        ''' <summary>
        ''' Gibt die Daten der temp-Tabelle als DataTable zurück
        ''' </summary>
        Protected Overrides Function GetTempTableDataTable() As DataTable
            Dim rValue As New DataTable()

            ' Add columns to datatable
            Dim properties = GetType(TEntity).GetProperties()
            For Each definition In ColumnDefinitions
                Dim [property] = properties.SingleOrDefault(Function(pi) String.Equals(definition.ColumnName, pi.Name, StringComparison.OrdinalIgnoreCase))
                If [property] IsNot Nothing Then
                    ' ReSharper disable once AssignNullToNotNullAttribute
                    rValue.Columns.Add(definition.ColumnName, If(Nullable.GetUnderlyingType([property].PropertyType), [property].PropertyType))
                End If
            Next

            ' Add rows to datatable
            ' Use a dictionary of columnnames and propertyinfos to bind columnvalue to propertyValue
            Dim columnPropertyInfos As New Dictionary(Of String, System.Reflection.PropertyInfo)()
            For Each propertyInfo In properties
                Dim matchingDefinition = ColumnDefinitions.SingleOrDefault(Function(cd) String.Equals(cd.ColumnName, propertyInfo.Name, StringComparison.OrdinalIgnoreCase))
                If matchingDefinition IsNot Nothing Then
                    columnPropertyInfos.Add(matchingDefinition.ColumnName, propertyInfo)
                End If
            Next

            For Each entity In _data
                Dim aRow = rValue.NewRow()
                For Each columnPropertyInfo In columnPropertyInfos
                    aRow.SetField(columnPropertyInfo.Key, columnPropertyInfo.Value.GetValue(entity))
                Next

                rValue.Rows.Add(aRow)
            Next

            Return rValue
        End Function
    End Class
End Namespace
