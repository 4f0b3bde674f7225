' Saves the current file to its security copy path so that FileRollback can later restore it. If
' the file does not exist yet, no copy is made.
Namespace Actions
  Public Class FileSecurityCopy
    Inherits Actions.Base.FileAction

    Friend Sub New(ByVal pFile As Model.File)
      MyBase.New(pFile)
    End Sub

    Public Overrides Sub Execute()
      ' A missing target means a new file with nothing to back up, but Finish still runs.
      If System.IO.File.Exists(File.FullName) Then
        '1. Verzeichnis prüfen und ggf. erstellen.
        Dim FullDirectoryName As String = System.IO.Path.GetDirectoryName(File.SecurityCopyName)
        If Not System.IO.Directory.Exists(FullDirectoryName) Then
          System.IO.Directory.CreateDirectory(FullDirectoryName)
        End If
        '2. ReadOnly entfernen
        If System.IO.File.Exists(File.SecurityCopyName) Then
          ' An old read-only copy is removed first so the fresh copy replaces it.
          System.IO.File.SetAttributes(File.SecurityCopyName, IO.FileAttributes.Normal)
          System.IO.File.Delete(File.SecurityCopyName)
        End If
        '3. Datei kopieren
        System.IO.File.Copy(File.FullName, File.SecurityCopyName, True)
      End If
      Me.Finish()
    End Sub
  End Class

End Namespace
