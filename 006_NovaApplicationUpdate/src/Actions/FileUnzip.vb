' Extracts every entry of the zip held in the file's temporary copy into that copy's own
' directory, using the zip password from the application context and replacing existing files. Any
' entry that would resolve outside that directory aborts the run. Errors build a localized message
' that is kept in LastErrorMsg. A FileLoadException is only shown in a message box, while other
' exceptions are rethrown; Finish runs in every case.
Imports C1.C1Zip
Imports Nova.ApplicationUpdate.Model
Imports Nova.ApplicationUpdate.Customization

Namespace Actions
  ''' <summary>
  ''' Entpacken einer Tempdatei
  ''' </summary>
  Public Class FileUnzip
    Inherits Actions.Base.FileAction

    ''' <summary>
    ''' Fehler beim Entpacken
    ''' </summary>
    Private _LastErrorMsg As String

    Friend Sub New(ByVal pFile As Model.File)
      MyBase.New(pFile)
    End Sub

    Public Overrides Sub Execute()
      ' Declared before Try so the catch block can name source and target in the message.
      Dim strDestDir As String = ""
      Dim strDestFileName As String = ""
      Dim strDestDirTotal As String = ""

      Dim strSourceFileName As String = ""
      Try
        strSourceFileName = File.TemporaryCopyName

        strDestDir = System.IO.Path.GetDirectoryName(strSourceFileName)
        ' The trailing separator lets entry names be appended directly, e.g. C:\Upd\ plus
        ' bin\a.dll gives C:\Upd\bin\a.dll.
        If Not strDestDir.EndsWith(IO.Path.DirectorySeparatorChar) Then
          strDestDir = strDestDir & IO.Path.DirectorySeparatorChar
        End If

        Using lZip = New C1ZipFile
          lZip.Password = Application.Current().Context.ZipPassword
          model.File.TryExecuteIoOperation(
            Sub()
              lZip.Open(strSourceFileName)
            End Sub)

          If lZip.Entries.Count > 0 Then
            ' Normalized like each entry path below, so the prefix check compares like with like.
            Dim strDestRoot As String = System.IO.Path.GetFullPath(strDestDir)
            If Not strDestRoot.EndsWith(IO.Path.DirectorySeparatorChar) Then
              strDestRoot = strDestRoot & IO.Path.DirectorySeparatorChar
            End If
            For Each entry As C1ZipEntry In lZip.Entries
              strDestFileName = System.IO.Path.GetFullPath(strDestDir & entry.FileName)
              ' An entry such as ..\x.dll resolves to the parent of the root and fails this check.
              ' The comparison ignores case, as Windows paths do.
              If Not strDestFileName.StartsWith(strDestRoot, StringComparison.OrdinalIgnoreCase) Then
                Throw New IO.IOException("Invalid entry path: " & entry.FileName)
              End If
              strDestDirTotal = System.IO.Path.GetDirectoryName(strDestFileName)
              ' An existing file is cleared of attributes and deleted before extraction. Otherwise
              ' the directory for nested entries is created if missing.
              If System.IO.File.Exists(strDestFileName) Then
                System.IO.File.SetAttributes(strDestFileName, IO.FileAttributes.Normal)
                System.IO.File.Delete(strDestFileName)
              ElseIf Not System.IO.Directory.Exists(strDestDirTotal) Then
                System.IO.Directory.CreateDirectory(strDestDirTotal)
              End If
              lZip.Entries.Extract(entry.FileName, strDestFileName)
            Next
          Else
            ' An archive without entries is reported but nothing is thrown.
            MsgBox("Empty file: " & strSourceFileName, MsgBoxStyle.Critical, "Unzip file")
          End If
        End Using

      Catch ex As Exception
        ' Only FileLoadException is swallowed after display. All others, including the invalid
        ' entry path, propagate.
        If TypeOf ex Is IO.FileLoadException Then
          With Application.Current().Customization
            _LastErrorMsg =
            .GetString("Fehler_beim_Verarbeiten_der_Datei") & vbNewLine &
            .GetString("Quelle") & ": <" & strSourceFileName & ">" & vbNewLine &
            .GetString("Ziel") & ": <" & strDestDirTotal & ">" & vbNewLine &
            .GetString("Fehler") & ": " & ex.Message & vbNewLine &
            .GetString("Fehlerquelle") & ": " & ex.Source
          End With
          MsgBox(_LastErrorMsg, MsgBoxStyle.Critical, ex.Source)
        Else
          With Application.Current().Customization
            _LastErrorMsg =
              .GetString("Fehler_beim_Verarbeiten_der_Datei") & vbNewLine &
              .GetString("Quelle") & ": <" & strSourceFileName & ">" & vbNewLine &
              .GetString("Ziel") & ": <" & strDestDirTotal & ">" & vbNewLine &
              .GetString("Fehler") & ": " & ex.Message & vbNewLine &
              .GetString("Fehlerquelle") & ": " & ex.Source
          End With
          Throw
        End If
      Finally
        ' Runs before any rethrown exception leaves the method.
        Finish()
      End Try
    End Sub


    ''' <summary>
    ''' Fehler beim Entpacken
    ''' </summary>
    Public ReadOnly Property LastErrorMsg() As String
      Get
        Return _LastErrorMsg
      End Get
    End Property

  End Class
End Namespace
