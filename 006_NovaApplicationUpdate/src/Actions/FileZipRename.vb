' Strips the last extension from the temporary copy name, e.g. upd.dll.zip becomes upd.dll.
Namespace Actions
  Public Class FileZipRename
    Inherits Actions.Base.FileAction

    Friend Sub New(ByVal pFile As Model.File)
      MyBase.New(pFile)
    End Sub

    Public Overrides Sub Execute()
      File.TemporaryCopyName = System.IO.Path.ChangeExtension(File.TemporaryCopyName, Nothing)
      Me.Finish()
    End Sub

  End Class
End Namespace
