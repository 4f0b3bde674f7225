' Adds a named parameter to any IDbCommand in one call, letting the command create its own
' provider-specific parameter object.
Imports System.Data

Namespace Extensions
Public Module DbCommmandExtensions

    <System.Runtime.CompilerServices.Extension()>
    Public Sub AddParameter(Of T)(ByVal cmd As IDbCommand, ByVal pstrParameterName As String, ByVal pValue As T)

        Dim objParam As IDbDataParameter = cmd.CreateParameter()
        objParam.ParameterName = pstrParameterName
        objParam.Value = pValue
        cmd.Parameters.Add(objParam)

    End Sub

End Module
End Namespace
