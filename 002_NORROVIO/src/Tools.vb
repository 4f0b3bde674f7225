' Shared helpers for the application: checking required input fields with a translated warning,
' choosing culture, bar colours and help-file paths from the current language, converting
' technical values into table-column units, keeping the recent-file list, building proxy settings,
' and probing file access and the per-user data folder. Most methods read global state through
' Main.gApp (language, environment configuration) and Main.ActivationManager, so the application
' must be set up before they are called. GetInstallType is the exception: it falls back to a
' default configuration when Main.gApp is Nothing. Most methods stand alone, but GetProxy builds
' on GetProxyCredentials, GetUserPath on GetInstallType, and CreateBenutzerversionObjekt on
' IstExperte.
Imports C1.Win.C1FlexGrid
Imports NORROVIO.Calc
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Enums
Imports NORROVIO.Load
Imports NORROVIO.UI
Imports NORROVIO.UI.Controls
Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports System.Globalization
Imports NORROVIO.Helpers
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Configuration
Imports Nova
Imports Nova.Types
Imports PELNOVAN.Tools
Imports System.Reflection
Imports NORROVIO.Lib.Color

Public Class Tools

    ''' <summary>
    ''' Combines the segments and then resolves relative parts such as ".." against the current
    ''' directory when the result is not rooted. As with Path.Combine, a rooted later segment
    ''' discards the segments before it.
    ''' </summary>
    Public Shared Function GetFullCombinedPath(ParamArray paths As String()) As String
        Return Path.GetFullPath(Path.Combine(paths))
    End Function

    ''' <summary>
    ''' Only empty or Nothing text counts as missing, so text of spaces alone passes. The warning
    ''' names the field through its language code.
    ''' </summary>
    Public Shared Function CheckData(feld As Telerik.WinControls.UI.RadTextBox, sprachcode As String, Optional showMessageBox As Boolean = True) As Boolean
        If Not String.IsNullOrEmpty(feld.Text) Then
            Return True
        Else
            If showMessageBox Then
                ShowWarningMessageBox(sprachcode)
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' A numeric field counts as missing when its value equals exactly 0.0, so a real zero entry is
    ''' also rejected.
    ''' </summary>
    Public Shared Function CheckData(feld As UI.Controls.TechnischerWert, sprachcode As String, Optional showMessageBox As Boolean = True) As Boolean
        If Not feld.WertTextBox.Wert.Equals(0.0) Then
            Return True
        Else
            If showMessageBox Then
                ShowWarningMessageBox(sprachcode)
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same zero check for a bare text box, but this overload always shows the warning.
    ''' </summary>
    Public Shared Function CheckData(feld As TechnischerWertTextBox, sprachcode As String) As Boolean
        If Not feld.Wert.Equals(0.0) Then
            Return True
        Else
            ShowWarningMessageBox(sprachcode)
            Return False
        End If
    End Function

    Private Shared Sub ShowWarningMessageBox(sprachCode As String)
        MessageBoxHelper.Show(GetFehlendeEingabeSprachtext(sprachCode), MessageBoxButtons.OK, MessageBoxIcon.Warning, "NORROVIO")
    End Sub

    ''' <summary>
    ''' The language text for a language code (the activation and licence texts use it).
    ''' </summary>
    Public Shared Function Gip(sprachcode As String) As String
        Return Main.gApp.Language.Text(sprachcode)
    End Function

    ''' <summary>
    ''' Joins the translated missing-value prompt and the translated field name with a single space.
    ''' </summary>
    Public Shared Function GetFehlendeEingabeSprachtext(feldSprachcode As String) As String
        Dim msgPromptMissingValue = Main.gApp.Language.Text("norrovio_msgPromptMissingValue")
        Dim sprachcodeFeld = Main.gApp.Language.Text(feldSprachcode)
        Return $"{msgPromptMissingValue} {sprachcodeFeld}"
    End Function

    ''' <summary>
    ''' Thresholds by load percentage: 89.9 gives green, 90 and 100 both give yellow, and 100.1
    ''' gives red with white text.
    ''' </summary>
    Public Shared Function GetDynamicProgressBarColor(auslastungProzent As Double) As ColorSet
        Dim farbSet As New ColorSet
        If auslastungProzent < 90.0 Then
            farbSet.ForeColor = System.Drawing.Color.Black
            farbSet.BackColor = NORROVIOColors.BarGreen
        ElseIf auslastungProzent <= 100.0 Then
            farbSet.ForeColor = System.Drawing.Color.Black
            farbSet.BackColor = NORROVIOColors.BarYellow
        Else
            farbSet.ForeColor = System.Drawing.Color.White
            farbSet.BackColor = NORROVIOColors.BarRed
        End If
        Return farbSet
    End Function

    ''' <summary>
    ''' Maps the language's two-letter code, matched in upper case, to a fixed numeric culture
    ''' identifier. Any other code throws rather than falling back to a default.
    ''' </summary>
    Public Shared Function GetCurrentCultureInfo() As CultureInfo
        Dim CultureISO = Main.gApp.Language.TwoLetterIsoLanguageName

        Select Case CultureISO
            Case "DE"
                Return New CultureInfo(1031)
            Case "EN"
                Return New CultureInfo(2057)
            Case "IT"
                Return New CultureInfo(1040)
            Case "FR"
                Return New CultureInfo(1036)
            Case "ES"
                Return New CultureInfo(1034)
            Case "CN"
                Return New CultureInfo(2052)
            Case "TR"
                Return New CultureInfo(1055)
            Case Else
                Throw New InvalidOperationException($"Culture info '{Main.gApp.Language.TwoLetterIsoLanguageName}' is not supported yet.")
        End Select
    End Function

    Public Shared Function GetEnumValues(Of T)() As List(Of T)
        Return [Enum].GetValues(GetType(T)).OfType(Of T).ToList()
    End Function

    ''' <summary>
    ''' Expert mode needs both the activation key to allow it and the expert flag to be switched on
    ''' in the configuration.
    ''' </summary>
    Public Shared Function IstExperte() As Boolean
        Return Main.ActivationManager.IsExpertModeFromKey() AndAlso Main.gApp.Environment.Config.Expertenmodus
    End Function

    ''' <summary>
    ''' Looks up the motor table column for the field name, resolves that column's unit within its
    ''' measure, converts the value into it and returns only the number.
    ''' </summary>
    Public Shared Function ToMotorWert(technischerWert As DriveControl.Einheiten.TechnischerWert, feldname As String) As Double
        Dim spalte = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetMotorTabellenSpalte(feldname)
        Dim zielEinheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(spalte.MassID, spalte.EinheitenID)
        Return Einheiten.Einheitensystem.Instance.Umrechnen(technischerWert, zielEinheit, spalte.MassID).Wert
    End Function

    ''' <summary>
    ''' Same conversion as ToMotorWert, but using the gearbox table column.
    ''' </summary>
    Public Shared Function ToGetriebeWert(technischerWert As DriveControl.Einheiten.TechnischerWert, feldname As String) As Double
        Dim spalte = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetGetriebeTabellenSpalte(feldname)
        Dim zielEinheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(spalte.MassID, spalte.EinheitenID)
        Return Einheiten.Einheitensystem.Instance.Umrechnen(technischerWert, zielEinheit, spalte.MassID).Wert
    End Function

    Public Shared Function GetMeldungsdetailsDateiname() As String
        Dim languageIso = Main.gApp.Language.TwoLetterIsoLanguageName().ToLower()
        ' For "DE" this gives Help\Msg_de.ngx beside the program.
        Return System.IO.Path.Combine(Nova.Tools.GetExePath(), "Help", $"Msg_{languageIso}.ngx")
    End Function

    ''' <summary>
    ''' Release notes and help follow the same Help-folder pattern with a lower-case language
    ''' suffix.
    ''' </summary>
    Public Shared Function GetReleaseinformationenDateiname() As String
        Dim languageIso = Main.gApp.Language.TwoLetterIsoLanguageName().ToLower()
        Return System.IO.Path.Combine(Nova.Tools.GetExePath(), "Help", $"News_{languageIso}.pdf")
    End Function

    Public Shared Function GetHelpfileName() As String
        Dim languageIso = Main.gApp.Language.TwoLetterIsoLanguageName().ToLower()
        Return System.IO.Path.Combine(Nova.Tools.GetExePath(), "Help", $"NORROVIO_{languageIso}.pdf")
    End Function

    ''' <summary>
    ''' Both recent-file helpers change the list, assign it back to the configuration and save
    ''' straight away so the change persists.
    ''' </summary>
    Public Shared Sub ZuletztVerwendetEntfernen(pfad As String)
        Dim files = Main.gApp.Environment.Config.ZuletztVerwendeteDateien
        files.Dequeue(pfad)
        Main.gApp.Environment.Config.ZuletztVerwendeteDateien = files
        Main.gApp.Environment.Config.Save()
    End Sub

    Public Shared Sub ZuletztVerwendetHinzufügen(pfad As String)
        Dim files = Main.gApp.Environment.Config.ZuletztVerwendeteDateien
        files.Enqueue(pfad)
        Main.gApp.Environment.Config.ZuletztVerwendeteDateien = files
        Main.gApp.Environment.Config.Save()
    End Sub

    ''' <summary>
    ''' The stored user version is used whenever the key allows expert mode, even if the
    ''' configuration flag is off; in that case the version is kept but expertenmodus is False.
    ''' Without the key the version falls back to 0.
    ''' </summary>
    Public Shared Function CreateBenutzerversionObjekt() As Entities.BenutzerversionMitProdukteinsatz
        Dim expertenmodus As Boolean = IstExperte()
        Dim Benutzerversion As Entities.Benutzerversion

        If Main.ActivationManager.IsExpertModeFromKey() Then
            Benutzerversion = Main.gApp.Environment.Config.Benutzerversion
        Else
            Benutzerversion = 0
        End If

        Return New Entities.BenutzerversionMitProdukteinsatz(Benutzerversion, expertenmodus)
    End Function


    ''' <summary>
    ''' Returns Nothing when authentication is set to none or when the user name or password is
    ''' blank. The domain may be empty.
    ''' </summary>
    Public Shared Function GetProxyCredentials() As NetworkCredential
        Dim config As ClientConfiguration = Main.gApp.Environment.Config

        If config.ProxyAuthentifizierung = ProxyAuthentifizierung.Keine OrElse String.IsNullOrWhiteSpace(config.ProxyBenutzer) OrElse String.IsNullOrWhiteSpace(config.ProxyPasswort) Then
            Return Nothing
        End If

        Return New NetworkCredential(config.ProxyBenutzer, config.ProxyPasswort, config.ProxyDomäne)
    End Function

    ''' <summary>
    ''' A proxy is built only when credentials exist; otherwise Nothing is returned.
    ''' </summary>
    Public Shared Function GetProxy() As WebProxy
        Dim credentials As NetworkCredential = GetProxyCredentials()
        If credentials Is Nothing Then Return Nothing

        Dim proxy As WebProxy = WebProxy.GetDefaultProxy()
        proxy.Credentials = credentials
        Return proxy
    End Function

    ''' <inheritdoc cref="ClientConfiguration.Benutzereinheiten" />
    Public Shared Function GetKonfigurationseinheit(massID As DriveControl.Einheiten.Maß) As Einheit
        ' Resolves the measure first, then the unit the user picked for that measure in the
        ' configuration.
        Dim mass = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetMaß(massID)
        Return DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(mass, Main.gApp.Environment.Config.Benutzereinheiten(massID))
    End Function

    ''' <summary>
    ''' Probes write access by opening the file in Append mode, which creates a missing file without
    ''' truncating an existing one.
    ''' </summary>
    Public Shared Function FileAccessToWrite(filePath As String) As CommentedValue(Of Boolean)

        Dim pathExists As Boolean = File.Exists(filePath)
        Try
            Using stream = New FileStream(filePath, FileMode.Append, FileAccess.Write, FileShare.None)
                Dim reason = ""
                Dim value = stream.CanWrite
                If Not value Then
                    reason = $"Could not create file at path [{filePath}] due to missing write permissions."
                End If

                Return New CommentedValue(Of Boolean)(value, reason)
            End Using
        Catch ex As Exception When TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is IOException
            ' Only access and I/O errors become a False result. Other exceptions propagate, but
            ' Finally still runs.
            Return New CommentedValue(Of Boolean)(False, $"Could not create file at path [{filePath}]. Unexpected Exception: {vbCrLf}{ex.Message}")
        Finally
            ' Runs after the Using block has closed the stream, so a file created only by this
            ' probe can be deleted. A file that existed before is left untouched.
            If Not pathExists AndAlso File.Exists(filePath) Then File.Delete(filePath)
        End Try
    End Function

    ''' <summary>
    ''' A missing file counts as available. With FileShare.None, another open handle causes an
    ''' IOException and a False result; access-denied errors are not caught here.
    ''' </summary>
    Public Shared Function ExklusiverDateizugriffMoeglich(dateiname As String) As Boolean

        If Not File.Exists(dateiname) Then Return True

        Try
            Using New FileStream(dateiname, FileMode.Open, FileAccess.Read, FileShare.None)
                Return True
            End Using
        Catch ex As IOException
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Portable installs keep user data beside the executable. The other two types use the
    ''' configured local or roaming folder, create it if absent and return it with a trailing
    ''' separator.
    ''' </summary>
    Public Shared Function GetUserPath() As String
        Select Case GetInstallType()
            Case InstallType.FreiWaehlbarerOrdner
                Return Nova.Tools.GetExePath()
            Case InstallType.ProgrammeOrdner
                Dim localPath = Main.gApp.Environment.Config.UserLocalFilePath
                Directory.CreateDirectory(localPath)
                Return Nova.Tools.AddDirSep(localPath)
            Case InstallType.NetzwerkOrdner
                Dim roamingPath = Main.gApp.Environment.Config.UserRoamingFilePath
                Directory.CreateDirectory(roamingPath)
                Return Nova.Tools.AddDirSep(roamingPath)
            Case Else
                Throw New UnhandledEnumValueException(GetInstallType())
        End Select
    End Function

    Public Shared Function GetInstallType() As InstallType
        ' Falls back to a fresh configuration when the application object is not yet set up, so
        ' this can run early.
        Dim config = If(Main.gApp?.Environment.Config, New ClientConfiguration())

        Dim existingInstallType = config.InstallationType

        ' A stored type always wins, and NetzwerkOrdner can only come from this stored value.
        If existingInstallType.HasValue Then
            Return existingInstallType.Value
        End If

        ' Otherwise the type is guessed by a substring test: an executable path containing the
        ' 32-bit Program Files folder gives ProgrammeOrdner, and any other path gives
        ' FreiWaehlbarerOrdner.
        If Nova.Tools.GetExePath.Contains(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFilesX86)) Then
            Return InstallType.ProgrammeOrdner
        Else
            Return InstallType.FreiWaehlbarerOrdner
        End If
    End Function
End Class
