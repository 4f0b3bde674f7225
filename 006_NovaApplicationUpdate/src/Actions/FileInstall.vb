' Installs one file from its temporary copy: it makes sure the target directory exists and
' replaces any existing file. It then clears the attributes and stamps the model's last-write time
' on the result.
Namespace Actions
  Public Class FileInstall
    Inherits Actions.Base.FileAction

    Friend Sub New(ByVal pFile As Model.File)
      MyBase.New(pFile)
    End Sub

    Public Overrides Sub Execute()
      If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(File.FullName)) Then
        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(File.FullName))
      End If
      'Datei entfernen
      If System.IO.File.Exists(File.FullName) Then
        ' Clearing the attributes first lets Delete succeed on a read-only target.
        System.IO.File.SetAttributes(File.FullName, IO.FileAttributes.Normal)
        System.IO.File.Delete(File.FullName)
      End If
      'Datei kopieren
      System.IO.File.Copy(File.TemporaryCopyName, File.FullName, True)
      '3. Read-Only entfernen
      System.IO.File.SetAttributes(File.FullName, IO.FileAttributes.Normal)
      '4. LastWrite setzen.
      System.IO.File.SetLastWriteTime(File.FullName, File.LastWrite)

      Finish()
    End Sub

  End Class
End Namespace
