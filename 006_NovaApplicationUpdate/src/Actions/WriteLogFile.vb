' Writes a string to a file, overwriting it, and returns True on success. On failure it returns
' False and passes the exception message back through errInfo instead of throwing.
Imports System.IO

Namespace Actions

  Public Class WriteLogFile

    Public Function SaveTextToFile(ByVal strData As String,
       ByVal fullPath As String, Optional ByRef errInfo As String = "") As Boolean
      Dim bAns As Boolean = False
      Try
        Using sw As New StreamWriter(fullPath)
          sw.Write(strData)
          sw.Close()
        End Using
        bAns = True
      Catch ex As Exception
        errInfo = ex.Message
      End Try
      Return bAns
    End Function

  End Class

End Namespace
