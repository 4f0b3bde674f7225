' Builds an update task from a SQL script whose header holds the module name, version, description
' and an optional command timeout as key=value lines. The constructor reads each value with
' GetParameter, which takes the text from just after the key up to the next CRLF. The version is
' parsed as a decimal with '.' as separator and then converted to Double. Update runs the whole
' script text, header included, as one command with the parsed timeout. GetEmbeddedSQLScript lets
' callers load such a script from a manifest resource.
Imports System.IO
Imports Nova.Utility
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Reflection

Namespace DBUpdate
Public Class SqlScriptTaskHeaderException
    Inherits Exception
    Public Sub New(ByVal message As String)
        MyBase.New(message & vbCrLf & vbCrLf & _
            "Beispiel-Header:" & vbCrLf & _
            "/* Nova.DBUpdate.SqlScriptTask" & vbCrLf & _
            "SqlScriptTask.ModulName=[Der Modul Name]" & vbCrLf & _
            "SqlScriptTask.Version=[Die Version]" & vbCrLf & _
            "SqlScriptTask.Description=[Die Beschreibung]" & vbCrLf & _
            "SqlScriptTask.CommandTimeout=[Der Timeout] (Optional / Default = 30)" & vbCrLf & _
            "*/")
    End Sub
End Class

Public Class SqlScriptTask
    Inherits BaseTask
    Private mstrSQL As String
    Private mintCommandTimeout As Integer = 30
    Private Shared Function GetParameter(ByVal pstrSQL As String, ByVal pstrParameter As String, ByVal pbOptional As Boolean) As String
        Dim intI As Integer = pstrSQL.IndexOf(pstrParameter)
        If intI = -1 Then
            If pbOptional Then
                Return Nothing
            Else
                Throw New SqlScriptTaskHeaderException("Parameter [" & pstrParameter & "] nicht gefunden.")
            End If
        End If
        ' Skips the key plus one character, expected to be '='. Example: for
        ' "SqlScriptTask.Version=1.25" followed by CRLF, intI lands on '1' and the value read is
        ' "1.25".
        intI += pstrParameter.Length + 1
        ' The value ends at the first CRLF after the key. If none follows, IndexOf yields -1 and
        ' Substring throws ArgumentOutOfRangeException, so header lines need CRLF endings.
        Dim strValue As String = pstrSQL.Substring(intI, pstrSQL.Substring(intI).IndexOf(vbCrLf))
        If Not pbOptional AndAlso String.IsNullOrEmpty(strValue) Then
            Throw New SqlScriptTaskHeaderException("Für den Parameter [" & pstrParameter & "] wurde kein Wert definiert.")
        End If
        Return strValue
    End Function
    Private Shared Function GetParameterDecimal(ByVal pstrSQL As String, ByVal pstrParameter As String) As Decimal
        Dim decimalValue As Decimal
        Dim formatInfoDecimal As NumberFormatInfo = New NumberFormatInfo()
        formatInfoDecimal.NumberDecimalSeparator = "."
        formatInfoDecimal.NumberGroupSeparator = ","
        Dim strValue As String = GetParameter(pstrSQL, pstrParameter, False)
        ' Only digits and one decimal point are accepted, because AllowThousands, signs and
        ' whitespace are not in the styles. For example, "1.5" gives 1.5 while "1,5" or " 1.5" is
        ' rejected.
        If Not Decimal.TryParse(strValue, NumberStyles.AllowDecimalPoint, formatInfoDecimal, decimalValue) Then
            Throw New SqlScriptTaskHeaderException("Der Wert [" & strValue & "] für den Parameter [" & pstrParameter & "] kann nicht in ein Decimal umgewandelt werden.")
        End If
        Return decimalValue
    End Function
    Public Shared Function GetEmbeddedSQLScript(ByVal pstrName As String, ByVal pAssembly As Assembly) As String
        Dim sqlScriptStream As Stream = pAssembly.GetManifestResourceStream(pstrName)
        ' The check comes before Using because a missing resource name returns Nothing rather than
        ' throwing.
        If sqlScriptStream Is Nothing Then Throw New Exception("Unter dem Name [" & pstrName & "] konnte keine Eingebettete Ressource gefunden werden.")
        Using sqlScriptStream
            Return New StreamReader(sqlScriptStream).ReadToEnd()
        End Using
    End Function
    Public Sub New(ByVal pstrSQL As String)
        MyBase.New(GetParameter(pstrSQL, "SqlScriptTask.ModulName", False), _
            CDbl(GetParameterDecimal(pstrSQL, "SqlScriptTask.Version")), _
            GetParameter(pstrSQL, "SqlScriptTask.Description", False))
        Dim strParam As String = "SqlScriptTask.CommandTimeout"
        Dim strValue As String = GetParameter(pstrSQL, strParam, True)
        ' An absent or empty timeout keeps the default of 30 seconds. A non-numeric value throws a
        ' plain Exception rather than SqlScriptTaskHeaderException.
        If Not String.IsNullOrEmpty(strValue) AndAlso Not Integer.TryParse(strValue, mintCommandTimeout) Then
            Throw New Exception("Der Wert [" & strValue & "] für den Parameter [" & strParam & "] kann nicht in ein Integer umgewandelt werden.")
        End If
        mstrSQL = pstrSQL
    End Sub
    Public Overrides Sub Update()
        Using dbCommand As IDbCommand = DataFactory.GetCommand(mstrSQL)
            ' ADO.NET interprets this value in seconds.
            dbCommand.CommandTimeout = mintCommandTimeout
            dbCommand.ExecuteNonQuery()
        End Using
    End Sub
End Class
End Namespace
