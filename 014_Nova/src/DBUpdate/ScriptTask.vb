' Runs one SQL script file as a single non-query command on the task's data factory. The file's
' path is the executable's directory combined with the stored relative path. A missing file fails
' the update with FileNotFoundException before any SQL is sent.
Imports System.IO
Imports Nova.Utility

Namespace DBUpdate

<System.Obsolete("Wurde durch die Klasse SqlScriptTask ersetzt")> _
Public Class ScriptTask
    Inherits BaseTask

    Private mstrRelativPathAndFileName As String
    Public Sub New(ByVal pstrModulName As String, ByVal pdblVersion As Double, ByVal pstrDescription As String, ByVal pstrRelativPathAndFileName As String)
        MyBase.New(pstrModulName, pdblVersion, pstrDescription)
        mstrRelativPathAndFileName = pstrRelativPathAndFileName
    End Sub
    Public Overrides Sub Update()
        Dim strSQL As String
        Dim strPath As String = Path.Combine(Tools.GetExePath(), mstrRelativPathAndFileName)

        If Not File.Exists(strPath) Then
            Throw New FileNotFoundException("Die angegebene SQL-Script Datei wurde nicht gefunden.", strPath)
        Else
            strSQL = File.ReadAllText(strPath)
            DataFactory.Executer(strSQL).NonQuery()
        End If

    End Sub

End Class

End Namespace
