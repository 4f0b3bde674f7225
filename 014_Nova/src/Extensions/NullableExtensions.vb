' Maps a nullable value type to its boxed value or to DBNull.Value, the form database parameters
' use for SQL NULL.
Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module NullableExtensions

    <Extension()>
    Public Function ToDBValue(Of T As Structure)(value As Nullable(Of T)) As Object

        If value.HasValue Then
            Return value.Value
        Else
            Return DBNull.Value
        End If

    End Function

End Module
End Namespace
