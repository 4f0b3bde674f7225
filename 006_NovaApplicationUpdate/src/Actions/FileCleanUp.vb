' Deletes the file's temporary copy if present, then finishes synchronously, so Finished fires
' before Execute returns.
Imports Nova.ApplicationUpdate.Actions.Base
Imports Nova.ApplicationUpdate.Model

Namespace Actions
Public Class FileCleanUp
  Inherits FileAction

  Friend Sub New(ByVal pFile As File)
    MyBase.New(pFile)
  End Sub

  Public Overrides Sub Execute()
    Dim path As String = mFile.TemporaryCopyName
    If (System.IO.File.Exists(path)) Then System.IO.File.Delete(path)
    Finish()
  End Sub

End Class
End Namespace
