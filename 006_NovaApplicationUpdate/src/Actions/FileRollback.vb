' Restores a file from its security copy when one exists. Without a security copy, the current
' file is left untouched and the action still finishes.
Namespace Actions
  Public Class FileRollback
    Inherits Actions.Base.FileAction
    Friend Sub New(ByVal pFile As Model.File)
      MyBase.New(pFile)
    End Sub

    Public Overrides Sub Execute()
      'Wiederherstellen
      If System.IO.File.Exists(File.SecurityCopyName) Then
        'Falls noch eine Sicherheitskopie am Platz liegt
        If System.IO.File.Exists(File.FullName) Then
          ' A read-only target would make Delete fail.
          System.IO.File.SetAttributes(File.FullName, IO.FileAttributes.Normal)
          System.IO.File.Delete(File.FullName)
        End If
        System.IO.File.Copy(File.SecurityCopyName, File.FullName, True)
      End If
      Me.Finish()
    End Sub
  End Class

End Namespace
