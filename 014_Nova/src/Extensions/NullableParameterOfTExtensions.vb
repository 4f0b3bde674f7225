' Adds a SqlKata filter for one column from a NullableParameter. Its Parameter holds the value to
' compare, or Nothing for a NULL test, and its Negate flag inverts the condition.
Imports System
Imports SqlKata
Imports System.Runtime.CompilerServices
Imports PELNOVAN.Tools.Data
Imports PELNOVAN.Tools

Namespace Extensions
''' <summary>
''' Enthält Erweiterungsmethoden für den Nullable Parameter
''' </summary>
Public Module NullableParameterOfTExtensions

    <Extension()>
    Public Function AddToQuery(Of T As Structure)(nullableParameter As NullableParameter(Of T), query As Query, tableName As String, fieldname As String) As Query

        If nullableParameter.Negate Then

            If nullableParameter.Parameter IsNot Nothing Then
                ' The column is qualified as table.field. In SQL, <> does not match rows where the
                ' column is NULL.
                query.Where($"{tableName}.{fieldname}", "<>", nullableParameter.Parameter.Value)
            Else
                query.WhereNotNull($"{tableName}.{fieldname}")
            End If

        Else

            If nullableParameter.Parameter IsNot Nothing Then
                query.Where($"{tableName}.{fieldname}", nullableParameter.Parameter.Value)
            Else
                ' With no value the filter tests for NULL, and Negate turns it into IS NOT NULL.
                query.WhereNull($"{tableName}.{fieldname}")
            End If

        End If

        Return query

    End Function

End Module
End Namespace
