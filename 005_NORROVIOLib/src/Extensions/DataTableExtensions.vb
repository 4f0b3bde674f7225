Imports System.Globalization
Imports System.Runtime.CompilerServices

Namespace Extensions
''' <summary>
''' Turns a two-column table (for example an imported CSV mapping) into a dictionary: column 0 is
''' the key, column 1 the value. Each cell is converted to the requested type; an empty cell
''' (DBNull) becomes the type's default. A repeated key throws ArgumentException.
''' </summary>
Public Module DataTableExtensions
    <Extension()>
    Public Function ToDictionary(Of TKey, TValue)(table As DataTable) As Dictionary(Of TKey, TValue)
        Dim result As New Dictionary(Of TKey, TValue)
        For Each row As DataRow In table.Rows
            result.Add(ConvertCell(Of TKey)(row(0)), ConvertCell(Of TValue)(row(1)))
        Next
        Return result
    End Function

    Private Function ConvertCell(Of T)(value As Object) As T
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
        If TypeOf value Is T Then Return DirectCast(value, T)
        Return DirectCast(Convert.ChangeType(value, GetType(T), CultureInfo.InvariantCulture), T)
    End Function
End Module
End Namespace
