' Turns a sequence of name/value pairs into Dapper DynamicParameters, and returns Nothing for a
' Nothing input.
Imports Dapper
Imports System.Collections.Generic
Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module IEnumerableOfKeyValuePairExtensions

    <Extension()>
    Public Function ToDynamicParameters(param As IEnumerable(Of KeyValuePair(Of String, Object))) As DynamicParameters

        If param Is Nothing Then
            Return Nothing
        End If

        Dim args As New DynamicParameters()
        For Each kvp As KeyValuePair(Of String, Object) In param
            ' Only name and value are passed; the Nothing arguments leave type, direction, size,
            ' precision and scale unset.
            args.Add(kvp.Key, kvp.Value, Nothing, Nothing, Nothing, Nothing, Nothing)
        Next

        Return args

    End Function

End Module
End Namespace
