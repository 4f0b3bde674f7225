' Converts nullable integers to text. It returns String.Empty when there is no value, and
' otherwise uses the matching Integer.ToString overload with the given format and provider.
Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module IntegerExtensions

#Region "Nullable Integer To String Conversions"

    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Integer?) As String
        If value.HasValue Then
            Return value.Value.ToString()
        Else
            Return String.Empty
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Integer?, ByVal format As String) As String
        If value.HasValue Then
            ' The format is passed unchanged, so 7 with "D3" gives "007". An invalid format throws
            ' only when a value is present, because the empty branch never reads it.
            Return value.Value.ToString(format)
        Else
            Return String.Empty
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Integer?, ByVal provider As System.IFormatProvider) As String
        If value.HasValue Then
            Return value.Value.ToString(provider)
        Else
            Return String.Empty
        End If
    End Function

    <Extension()>
    Public Function ToStringOrEmpty(ByVal value As Integer?, ByVal format As String, ByVal provider As System.IFormatProvider) As String
        If value.HasValue Then
            Return value.Value.ToString(format, provider)
        Else
            Return String.Empty
        End If
    End Function

#End Region

End Module
End Namespace
