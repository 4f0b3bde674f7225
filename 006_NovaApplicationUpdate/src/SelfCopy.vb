''' <summary>
''' Copies the running updater executable and any named extra files into a temporary folder keyed by
''' application name and version, then starts that copy with the update context's string form as its
''' arguments. Execute does nothing and returns False under a debugger or when the running process
''' already is the temporary copy. It returns True only after the copy has been started. The private
''' helpers test whether a file can be opened exclusively and read a "ver" value from a URL query.
''' </summary>
Public Class SelfCopy

    ''' <summary>
    ''' pstrAddFiles is a semicolon-separated list of file names relative to the executable's
    ''' folder. Any exception is logged and then rethrown, so callers see either a Boolean result or
    ''' the original failure.
    ''' </summary>
    Public Shared Function Execute(ByVal updateContext As Context, ByVal pstrAddFiles As String) As Boolean

        Dim objResolver As New UpdateEnvironment()

        ' The context is turned into its string form before the debugger check and is later passed
        ' unchanged as the command line of the started copy.
        Dim strParams As String = updateContext.ToString

        'Wenn das Programm in Visual Studio direkt gestartet wird, nicht ausführen
        '-----------------------
        If Debugger.IsAttached Then Return False

        Try
            'Daten für Kopieren ermitteln
            '-------------------------------------
            'Indem der aktuelle Anwendungsname benutzt wird,
            '   ist sichergestellt, dass die Datei.Update.exe auch immer ein anderes Verzeichnis verwendet. - Der Anwendungsname muss einmal im Batch bereits benutzt worden sein! -
            Dim strAppname As String = updateContext.ApplicationName
            strAppname = strAppname & "_" & updateContext.Ver
            ' The replace covers the whole string, so dots in the application name become
            ' underscores too. For example, name "App" and version "1.2.3" give "App_1.2.3" and
            ' then "App_1_2_3".
            strAppname = strAppname.Replace(".", "_")
            objResolver.InitTempFolder(strAppname)

            'Prüfen, ob die Datei.Update bereits im Temp-Verzeichnis liegt
            '-----------------------
            If objResolver.IsTemporaryCopy Then
                '[OK] Datei.Update.exe im Temp-Verzeichnis
                Return False
            End If

            ' An earlier copy may be read-only, so its attributes are reset to Normal so that the
            ' overwriting File.Copy below does not fail. Without an earlier copy, the target
            ' folder is created instead.
            If System.IO.File.Exists(objResolver.LocationTemporaryCopy) Then
                System.IO.File.SetAttributes(objResolver.LocationTemporaryCopy, System.IO.FileAttributes.Normal)
            Else
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(objResolver.LocationTemporaryCopy))
            End If

            'Quell- und Ziel-Datei definieren
            '-------------------------------------
            Dim strQuellPfad As String = Tools.AddDirSep(System.IO.Path.GetDirectoryName(objResolver.Location))
            Dim strZielPfad As String = Tools.AddDirSep(System.IO.Path.GetDirectoryName(objResolver.LocationTemporaryCopy))

            'Datei.Update.exe in Temp-Ordner kopieren
            Tools.WriteLogInfo(String.Concat("SelfCopy: ", strQuellPfad, System.IO.Path.GetFileName(objResolver.Location), " nach ", strZielPfad, System.IO.Path.GetFileName(objResolver.Location), " kopieren..."))
            ' The last argument, True, overwrites a copy left from an earlier run of the same
            ' version.
            System.IO.File.Copy(strQuellPfad & System.IO.Path.GetFileName(objResolver.Location),
                                strZielPfad & System.IO.Path.GetFileName(objResolver.Location), True)
            Tools.WriteLogInfo("Exe kopiert!")


            'Zusatzdateien einzeln kopieren
            For Each strAddFile As String In pstrAddFiles.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)

                ' Empty entries such as those from ";;" are dropped. File.Copy does not create
                ' folders, so a name that contains a subfolder needs that subfolder to exist
                ' already under the target path.
                System.IO.File.Copy(strQuellPfad & strAddFile,
                                    strZielPfad & strAddFile, True)
            Next

            'Datei.exe im Temp-Verzeichnis starten
            '-----------------------
            Dim startInfo As New System.Diagnostics.ProcessStartInfo
            startInfo.FileName = strZielPfad & System.IO.Path.GetFileName(objResolver.Location)
            startInfo.Arguments = strParams
            ' Setting the working directory to the temporary folder makes relative paths in the
            ' started copy resolve there and not in the original folder.
            startInfo.WorkingDirectory = strZielPfad
            startInfo.Verb = "open"
            startInfo.UseShellExecute = False
            startInfo.ErrorDialog = True
            startInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
            Tools.WriteLogInfo(String.Concat("Aufruf MivoTro.exe im Tempordner... ", vbNewLine, "Anwendung: ", strZielPfad & System.IO.Path.GetFileName(objResolver.Location),
                                                vbNewLine, "Parameter: ", strParams))
            ' The new process is not waited on, and True is returned as soon as it has been
            ' started.
            System.Diagnostics.Process.Start(startInfo)

            Return True

        Catch ex As Exception
            Tools.WriteLogInfo(String.Concat("Fehler: ", ex.Message))
            ' A bare Throw keeps the original exception and its stack trace after logging.
            Throw
        End Try

    End Function


    'DateiExklusivÖffnen prüft, ob die EXE-Datei gesperrt ist.
    '   Wenn MivoTro.exe ausgeführt wird, darf man sie nicht überschreiben. Windows verhindert das aber auch.
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoOptimization Or System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Function DateiExklusivÖffnen(ByVal dateiPfad As String) As Boolean
        ' Opening with OpenShare.LockReadWrite fails while any other handle to the file is open.
        ' Any exception, including a missing file or denied access, yields False, so False does
        ' not tell "locked" from "absent".
        Try
            Dim fileNr As Integer = FreeFile()
            FileOpen(fileNr, dateiPfad, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
            FileClose(fileNr)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Returns the text after the first "=" in the first query segment that starts with "ver". It
    ''' returns "" when no segment matches. For example, the segment "ver=1.2" gives "1.2", and
    ''' "ver=a=b" gives only "a". The Uri constructor throws on a string that is not an absolute
    ''' URI.
    ''' </summary>
    Private Shared Function GetVersionAusUrl(ByVal urlString As String) As String
        Dim pUri As New System.Uri(urlString)
        Dim querystring As String() = pUri.Query.Split("&"c)

        Dim pVer As String = ""
        For Each s As String In querystring
            If s.StartsWith("ver") AndAlso s.Contains("=") Then
                pVer = s.Split("="c)(1)
                Exit For
            End If
        Next

        Return pVer
    End Function
End Class
