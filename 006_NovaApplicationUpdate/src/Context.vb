Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Klasse für die Weitergabe von Einstellungen.
''' </summary>
''' <remarks>
''' Kontextierte die aktuelle Umgebung.
''' </remarks>
Public Class Context

#Region "Private Fields"

    ' Die zulässigen Kommandozeilenargumente der Applikation
    Private Const APP = "APP"
    ''' <summary>
    ''' These keys name the pairs written by ToString and read by FromString. A key must match a
    ''' Case label in FromString exactly, or the pair is ignored when read back.
    ''' </summary>
    Private Const HOMEDIRECTORY = "HOMEDIRECTORY"
    Private Const ADDRESS = "ADDRESS"
    Private Const RESTARTConst = "RESTART"
    Private Const COMPLETEConst = "COMPLETE"
    Private Const LCIDConst = "LCID"
    Private Const CREDENTIALSConst = "CREDENTIALS"
    Private Const TIMEOUTConst = "TIMEOUT"
    Private Const PROXYConst = "PROXY"
    Private Const ZIPPASSWORDConst = "ZIPPASSWORD"
    Private Const VERConst = "VER"
    Private Const BIConst = "BI"
    Private Const TOKENConst = "TOKEN"
    ''' <summary>
    ''' These are query parameter names for the update address. UrlGuid is also the text the Url
    ''' setter looks for before it appends the session id.
    ''' </summary>
    Private Const UrlGuid As String = "guid"
    Private Const UrlToken As String = "Token"

    ' Die aktuelle Sitzungskennung.
    Private mSessionGuid As Guid

    ' Die Sprachkennung der Oberfläche. Voreinstellung ist die Sprache des Betriebssystems.
    Private mintLCID As Integer = Threading.Thread.CurrentThread.CurrentUICulture.LCID

    ' Lokale Zeitpunkt-Methode in UTF-Format umwandeln. Voreinstellung ist ja.
    Private mbUTCTime As Boolean = True

    ' Applikation anschließend neu starten. Voreinstellung ist nein.
    Private mbRestart As Boolean = False

    ' Programm nach einem Neustart beenden. Voreinstellung ist nein.
    Private mbComplete As Boolean = False

    ' FireEvents
    Private mbFireEvents As Boolean = False

    ' Die Applikation, die gestartet werden soll.
    Private mstrApplicationName As String

    ' Der Ordner von mstrApplicationName.
    Private mstrApplicationDirectory As String

    ' Der Ordner mit den Updateinformationen.
    Private mstrUpdateDirectory As String

    ' Das Passwort, mit dem die verschlüsselten Zip-Dateien gesichert sind.
    Private mstrZipPassword As String

    ' Dateien als Zip-Datei übertragen. Voreinstellung ist nein.
    Private mbZipExtract As Boolean

    ' PreAuthenticate. Voreinstellung ist ja.
    Private mbPreAuthenticate As Boolean = True

    ' Die URL, die aufgerufen werden soll.
    Private mUrl As Uri

    ' TimeOut
    Private mintTimeOut As Integer = 20

    ' Anmeldedaten
    Private mCredentials As NetworkCredential

    ' Proxy
    Private mProxy As WebProxy

    ' Rechte prüfen. Voreinstellung ist ein.
    Private mbCheckPermissions As Boolean = True

    ' Die aktuelle Version der Client-Exe.
    Private _version As String

    ' Der BI-Server.
    Private _bi As String

    ' Das Session-Token.
    Private _token As String


#End Region


    ''' <summary>
    ''' Jede neue Instanz bekommt eine eigene Sitzungskennung
    ''' </summary>
    Friend Sub New()
        ' The session id must exist before Url is assigned, because the Url setter appends it
        ' to any address without a "guid" parameter.
        mSessionGuid = Guid.NewGuid()
        ' Defaults to the folder of the running assembly; the setter adds the trailing
        ' backslash.
        UpdateDirectory = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        ' Set here so an instance built by FromString still carries the version of the running
        ' program when the string has no VER pair.
        Ver = Tools.GetExeVersion().FileVersion.ToString
    End Sub


#Region "Properties"

    ''' <summary>
    ''' Dateiname der Applikation.
    ''' </summary>
    ''' <value>Späterer Verzeichnisname der Applikation, welche gegebenenfalls aktualisiert werden kann.</value>
    Public Property ApplicationName() As String
        Get
            Return mstrApplicationName
        End Get
        Set(ByVal value As String)
            mstrApplicationName = value
        End Set
    End Property

    ''' <summary>
    ''' Programm- bzw. Installationsverzeichnis der Applikation.
    ''' </summary>
    ''' <value>Verzeichnis der Applikation, welche gegebenenfalls aktualisiert werden kann.</value>
    Public Property ApplicationDirectory() As String
        Get
            Return mstrApplicationDirectory
        End Get
        Set(ByVal value As String)
            mstrApplicationDirectory = value
            ' The trailing backslash lets ApplicationPath join directory and name by plain
            ' concatenation, e.g. "C:\App" and "x.exe" give "C:\App\x.exe". The value must not
            ' be Nothing, since EndsWith is called on it.
            If Not mstrApplicationDirectory.EndsWith(Path.DirectorySeparatorChar) Then
                mstrApplicationDirectory &= Path.DirectorySeparatorChar
            End If
        End Set
    End Property

    '''<summary>Der BI-Server</summary>
    Public Property BI As String
        Get
            Return _bi
        End Get
        Set(ByVal value As String)
            _bi = value
        End Set
    End Property

    ''' <summary>
    ''' Stammverzeichnis (zum Testen)
    ''' </summary>
    Public Property UpdateDirectory() As String
        Get
            Return mstrUpdateDirectory
        End Get
        Set(ByVal value As String)
            mstrUpdateDirectory = value
            ' Same rule as ApplicationDirectory: "C:\Upd" is stored as "C:\Upd\", and Nothing
            ' is not accepted.
            If Not mstrUpdateDirectory.EndsWith(Path.DirectorySeparatorChar) Then
                mstrUpdateDirectory &= Path.DirectorySeparatorChar
            End If
        End Set
    End Property

    ''' <summary>
    ''' Die URL, die aufgerufen werden soll. 
    ''' </summary>
    ''' <value>Die URL, welche die aktuellen Updateinformationen enthält.</value>
    Public Property Url() As String
        Get
            ' Stays Nothing until an address is assigned; CheckParameters reports ADDRESS as
            ' missing in that case.
            If mUrl Is Nothing Then
                Return Nothing
            Else
                Return mUrl.ToString
            End If
        End Get
        Set(ByVal value As String)
            ' This is a case-sensitive substring test, so an address that already contains
            ' "guid" anywhere is kept unchanged. That is also why an ADDRESS read back by
            ' FromString keeps the session id of the instance that wrote it.
            If value.Contains(UrlGuid) Then
                mUrl = New Uri(value.ToString)
            Else
                mUrl = New Uri(value.ToString() & $"&{UrlGuid}=" & mSessionGuid.ToString())
            End If
        End Set
    End Property

    ''' <summary>
    ''' Die vollständige URL für Abfrages des WebServices
    ''' </summary>
    Public ReadOnly Property UrlStringKomplett() As String
        Get
            ' Appends BI and Token to the address; an unset value becomes empty, e.g.
            ' "...&guid=<id>&BI=&Token=".
            Return Url & $"&{BIConst}=" & BI & $"&{UrlToken}=" & Token
        End Get
    End Property

    ''' <summary>
    ''' Der Proxy.
    ''' </summary>
    ''' <value>Gegebenenfalls, der durch die URLZugriffs.</value>
    ''' <remarks>Wenn das Objekt den Wert <c>Nothing</c> enthält, dann werden die Voreinstellungen vom Internet-Explorer verwendet. </remarks>
    Public Property Proxy() As WebProxy
        Get
            Return mProxy
        End Get
        Set(ByVal value As WebProxy)
            mProxy = value
        End Set
    End Property

    ''' <summary>
    ''' Anmeldeinformationen.
    ''' </summary>
    ''' <value>Gegebenenfalls, Anmeldeinformationen für den Zugriff der URL.</value>
    Public Property Credentials() As NetworkCredential
        Get
            Return mCredentials
        End Get
        Set(ByVal value As NetworkCredential)
            mCredentials = value
        End Set
    End Property

    ''' <summary>
    ''' Applikation anschließend neu starten.
    ''' </summary>
    ''' <value>Wenn <c>True</c>, dann wird die aktualisierte Applikation automatisch neu gestartet.</value>
    Public Property Restart() As Boolean
        Get
            Return mbRestart
        End Get
        Set(ByVal value As Boolean)
            mbRestart = value
        End Set
    End Property

    ''' <summary>
    ''' Programm nach einem Neustart beenden.
    ''' </summary>
    ''' <value> Wenn <c>True</c> und <c>Restart</c> ebenso <c>True</c> ist, dann wird die Applikation nach dem Neustart als Komplett gestartet gekennzeichnet.</value>
    ''' <remarks>Das Programm wird als Gesamtes neu Installiert und nicht aktualisiert.</remarks>
    Public Property Complete() As Boolean
        Get
            Return mbComplete
        End Get
        Set(ByVal value As Boolean)
            mbComplete = value
        End Set
    End Property

    ''' <summary>
    ''' Zeitpunkt-Methode in UTF-Format umwandeln.
    ''' </summary>
    ''' <value>Wenn <c>True</c>, dann wird der Zeitpunkt als UTC (Coordinated Universal Time) anstatt
    ''' der Local Time gespeichert.</value>
    ''' <remarks>Die Local Time verliert Zeitverzug, dies ist zum vergleichen der bestehenden Dateien notwendig.</remarks>
    Public Property FileTimesInUtc() As Boolean
        Get
            Return mbUTCTime
        End Get
        Set(ByVal value As Boolean)
            mbUTCTime = value
        End Set
    End Property

    ''' <summary>
    ''' FireEvents.
    ''' </summary>
    ''' <value>Wenn <c>True</c>, dann wird das Event <c>FileVerifying</c> während des Vergleichs der Dateinen ausgelöst.</value>
    ''' <remarks>Sollte nur verwendet werden, wenn der Taskbalken aktiviert ist. Standardmässig ist der Taskbalken deaktiviert.</remarks>
    Public Property FireEvents() As Boolean
        Get
            Return mbFireEvents
        End Get
        Set(ByVal value As Boolean)
            mbFireEvents = value
        End Set
    End Property

    ''' <summary>
    ''' Die für die Oberfläche gewünschte Kultur.
    ''' </summary>
    ''' <value>Wenn mehrere Sprachdateien vorhanden sind, so sucht sich das Updateprogramm die Meldung zur übergebenen Sprachenkennung aus.<br></br>
    ''' Voreinstellung ist die Sprache, die das Betriebsystem verwendet.</value>
    Public Property LCID() As Integer
        Get
            Return mintLCID
        End Get
        Set(ByVal value As Integer)
            mintLCID = value
        End Set
    End Property

    ''' <summary>
    ''' Der Timeout für den Abruf von Informationen (Sekunden)
    ''' </summary>
    ''' <value>Der Timeout für den Abruf von Informationen. Voreinstellung ist 20.</value>
    Public Property Timeout() As Integer
        Get
            Return mintTimeOut
        End Get
        Set(ByVal value As Integer)
            mintTimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' PreAuthenticate.
    ''' </summary>
    ''' <value>Der Wert für die Eigenschaft <c>PreAuthenticate</c> der Klasse <c>WebRequest</c>. Voreinstellung ist <c>True</c>.</value>
    Public Property PreAuthenticate() As Boolean
        Get
            Return mbPreAuthenticate
        End Get
        Set(ByVal value As Boolean)
            mbPreAuthenticate = value
        End Set
    End Property

    ''' <summary>
    ''' Kennwort für verschlüsselte Zip-Dateien.
    ''' </summary>
    ''' <value>Kennwort, welches verwendet wird um Zip-Dateien zu entschlüsseln.</value>
    ''' <remarks>Wird die Eigenschaft verwendet, so sollte diese nicht auf Unterstützung überprüft werden, da ansonsten sich das Programm mit einem Laufzeitfehler verabschiedet.</remarks>
    Public Property ZipPassword() As String
        Get
            Return mstrZipPassword
        End Get
        Set(ByVal value As String)
            mstrZipPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Dateien als Zip-Datei übertragen.
    ''' </summary>
    ''' <value>Wenn <c>True</c>, dann werden die Dateien als verschlüsselte Zip-Datei uebertragen.</value>
    ''' <remarks>Ein Kennwort muss natuerlich festgelegt sein.</remarks>
    Public Property FileResponseAsZip() As Boolean
        Get
            Return mbZipExtract
        End Get
        Set(ByVal value As Boolean)
            mbZipExtract = value
        End Set
    End Property

    ''' <summary>
    ''' Rechte prüfen.
    ''' </summary>
    ''' <value>Wenn <c>False</c>, dann werden die Schreibrechte überhaupt nicht überprüft.</value>
    Public Property CheckPermissions() As Boolean
        Get
            Return mbCheckPermissions
        End Get
        Set(ByVal value As Boolean)
            mbCheckPermissions = value
        End Set
    End Property

    ''' <summary>Das ganz frische Token vom Client zum WebServer. Sozusagen das Session-Token.</summary>
    Public Property Token As String
        Get
            Return _token
        End Get
        Set(ByVal value As String)
            _token = value
        End Set
    End Property

    ''' <summary>Die aktuelle Version (der Client-Exe) für die Abfrage beim Server</summary>
    Public Property Ver As String
        Get
            Return _version
        End Get
        Set(ByVal value As String)
            _version = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Ruft die übergebene URL auf.
    ''' </summary>
    ''' <param name="pstrUrl">Die URL.</param>
    ''' <returns>Antwort des Webservers als <c>HttpWebResponse</c>.</returns>
    ''' <remarks>Um mit dem Webserver zu kommunizieren können bestimmte Header angegeben werden. 
    ''' Damit auch zwischen den verschiedenen Zeitzonen die Dateidaten vergleichbar sind, insofern 
    ''' diese genuegend genau vorhanden sind, muss die Dateizeit in Universal (UTC) uebertragen werden.<br></br>
    ''' Die Update-Daten, also die geaenderten Dateien, werden als Zip-Datei uebertragen. 
    ''' In der Zip-Datei befindet sich die Datei UpdateInstructions.xml.
    ''' Siehe auch <see cref="Tools.GetFromZipStream">Tools.GetFromZipStream(pstrFileName, strmReader)</see></remarks>
    Public Function Execute(ByVal pstrUrl As String) As HttpWebResponse
        ' Only web errors that carry a server response are handled below; everything else
        ' reaches the caller unchanged.
        Try
            Return Request(pstrUrl).GetResponse()
        Catch ex As WebException
            Dim out As HttpWebResponse = ex.Response
            ' Without a response, as after a timeout or a failed name lookup, there is nothing
            ' to inspect, so the original exception is rethrown.
            If out Is Nothing Then Throw
            ' Status 700 and 701 are returned to the caller as a normal response instead of an
            ' exception, so the caller must check StatusCode.
            If out.StatusCode = 700 Or out.StatusCode = 701 Then
                Return out
            ElseIf out.StatusCode = HttpStatusCode.Unauthorized AndAlso Not mProxy Is Nothing Then
                Dim objRequest = Request(pstrUrl)
                objRequest.Credentials = Proxy.Credentials
                Return objRequest.GetResponse
            Else
                Throw
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "Functions"

    ''' <summary>
    ''' Pfad und Dateiname der Applikation.
    ''' </summary>
    Public Function ApplicationPath() As String
        ' Relies on the trailing backslash added by the ApplicationDirectory setter; with no
        ' directory set, the result is the bare name.
        Return ApplicationDirectory & ApplicationName
    End Function

    ''' <summary>
    ''' Versionsinformation der Applikation.
    ''' </summary>
    Public Function ApplicationVersion() As FileVersionInfo
        ' Throws if no file exists at ApplicationPath.
        Return FileVersionInfo.GetVersionInfo(ApplicationPath)
    End Function

    ''' <summary>
    ''' Icon der Applikation.
    ''' </summary>
    Public Function ApplicationIcon() As Drawing.Icon
        Return Drawing.Icon.ExtractAssociatedIcon(ApplicationPath)
    End Function

    ''' <summary>
    ''' Informationstext für die Anzeige der Applikation
    ''' </summary>
    Public Function ApplicationDisplayName() As String
        Dim info = ApplicationVersion()
        ' The result has the shape "ProductName (ProductVersion, <short date>)". The date is
        ' the last write time in local time, in the current culture's short date format.
        Return info.ProductName & " (" & info.ProductVersion & ", " & File.GetLastWriteTime(info.FileName).ToShortDateString & ")"
    End Function

    ''' <summary>
    ''' Gibt den Wert des Proxies als HTTP-Header zurück.
    ''' </summary>
    ''' <returns>Wert, der für den Proxy-Aufruf notwendig ist.</returns>
    ''' <remarks>Wenn als Proxy Kontext hinzugefügt wird, so werden auch die notwendigen Anmeldedaten hinzugefügt. Wenn kein Proxy angegeben ist, so wird der String "" zurückgegeben.</remarks>
    Public Function ProxyHeader() As String
        ' Wenn der Proxy nicht angegeben ist.
        If mProxy Is Nothing Then Return ""

        ' Wenn der Proxy als Zugriff die Voreinstellung hat.
        If mProxy.Credentials Is Nothing Then Return ""

        ' The proxy credentials must be a NetworkCredential; any other ICredentials type fails
        ' in this cast.
        With CType(mProxy.Credentials, NetworkCredential)
            Dim CombinedCred As String = .UserName & ":" & .Password
            ' Encoding.Unicode is UTF-16 little-endian, so each character gives two bytes
            ' before Base64: "a:b" becomes six bytes and then eight Base64 characters.
            CombinedCred = Convert.ToBase64String(System.Text.Encoding.Unicode.GetBytes(CombinedCred))
            Return "basic " & CombinedCred 'Der Header, der für Apache ProxyAuthorization-Header verwendet wird.
        End With
    End Function

#End Region

#Region "Friend Methods & Functions"

    ''' <summary>
    ''' Erzeugt eine Zeichenfolge, die (den Kommandozeilenargumenten entsprechend) die Werte der aktuellen Instanz enthält.
    ''' </summary>
    ''' <returns>String, welche die Werte der Instanz enthält.</returns>
    ''' <remarks>Die Umkehrfunktion ist <see cref="M:Nova.ApplicationUpdate.Context.FromString(System.String)">FromString(Zeichenfolge)</see></remarks>
    Public Overrides Function ToString() As String
        ' Hashtable order is not defined, so the order of the pairs varies; FromString does
        ' not depend on it. Token and the flags FileTimesInUtc, FireEvents, PreAuthenticate,
        ' FileResponseAsZip and CheckPermissions are not written, so FromString gives their
        ' defaults. A value must not contain a single quote, because the parser takes it as
        ' the end of the value. Empty values are written as '' but dropped when read back.
        Return GetStringFromCommandLineArgs(New Hashtable From {
        {APP, ApplicationPath()},
        {HOMEDIRECTORY, UpdateDirectory},
        {ADDRESS, Url},
        {CREDENTIALSConst, CredentialsToString(mCredentials)},
        {PROXYConst, ProxyToString(mProxy)},
        {RESTARTConst, IIf(mbRestart, "1", "0").ToString},
        {COMPLETEConst, IIf(mbComplete, "1", "0").ToString},
        {TIMEOUTConst, mintTimeOut.ToString},
        {LCIDConst, mintLCID.ToString},
        {ZIPPASSWORDConst, mstrZipPassword},
        {VERConst, Ver},
        {BIConst, BI}
    })
    End Function

    ''' <summary>
    ''' Erzeugt aus der Zeichenfolge eine neue Instanz.
    ''' </summary>
    ''' <param name="pstrContext">Die Zeichenfolge.</param>
    ''' <returns>Eine neue Instanz von <see cref="Context"></see></returns>
    ''' <remarks>Die Umkehrfunktion ist <see cref="Context.ToString()">ToString()</see></remarks>
    Public Shared Function FromString(ByVal pstrContext As String) As Context
        ' The new instance gets a fresh session id, but an ADDRESS written by ToString already
        ' contains "guid", so the URL keeps the writer's id.
        Dim result As New Context()
        Dim arg As DictionaryEntry

        For Each arg In GetCommandLineArgsFromString(pstrContext)
            ' Unknown keys are skipped; a key given twice has already failed in
            ' GetCommandLineArgsFromString.
            Select Case arg.Key.ToString
                Case RESTARTConst
                    ' Only "1" counts as true; any other value gives False.
                    result.Restart = (arg.Value.ToString = "1")
                Case COMPLETEConst
                    result.Complete = (arg.Value.ToString = "1")
                Case LCIDConst
                    ' Val reads leading digits only: "1031" gives 1031, "20s" gives 20, and
                    ' non-numeric text gives 0.
                    result.LCID = Val(arg.Value.ToString)
                Case TIMEOUTConst
                    result.Timeout = Val(arg.Value.ToString)
                Case ADDRESS
                    result.Url = arg.Value.ToString
                Case HOMEDIRECTORY
                    result.UpdateDirectory = arg.Value.ToString
                Case Context.APP
                    ' APP holds the full path and is split here; the directory setter adds the
                    ' backslash back, so ApplicationPath rebuilds the written path.
                    result.ApplicationDirectory = Path.GetDirectoryName(arg.Value.ToString)
                    result.ApplicationName = Path.GetFileName(arg.Value.ToString)
                Case CREDENTIALSConst
                    result.Credentials = CredentialsFromString(arg.Value.ToString)
                Case PROXYConst
                    result.Proxy = ProxyFromString(arg.Value.ToString)
                Case ZIPPASSWORDConst
                    result.ZipPassword = arg.Value.ToString()
                Case VERConst
                    result.Ver = arg.Value.ToString()
                Case BIConst
                    result.BI = arg.Value.ToString()
                Case TOKENConst
                    result.Token = arg.Value.ToString()

            End Select
        Next

        Return result

    End Function

#End Region

#Region "Shared Methods & Functions"

    ''' <summary>
    ''' Erzeugt eine Zeichenfolge, die auch als Kommandozeilenargumente verwendet werden kann.
    ''' </summary>
    ''' <param name="pArgs">Eine Hashtable, die alle benötigten Werte enthält.</param>
    ''' <returns>String, welche die Werte der Hashtable als verkettete Kommandozeilenargumente enthält.</returns>
    ''' <remarks>Die Umkehrfunktion ist <see cref="M:Nova.ApplicationUpdate.Context.GetCommandLineArgsFromString(System.String)">GetCommandLineArgsFromString(Zeichenfolge)</see></remarks>
    Private Shared Function GetStringFromCommandLineArgs(ByVal pArgs As Hashtable) As String
        ' The output is KEY='value' pairs separated by single spaces, e.g. RESTART='1'
        ' TIMEOUT='20'. A pair whose value is Nothing is left out; an empty string is written
        ' as ''.
        Dim result As String = ""
        Dim arg As DictionaryEntry

        For Each arg In pArgs
            If Not arg.Value Is Nothing Then
                If result.Length > 0 Then result &= " "
                result &= arg.Key.ToString & "='" & arg.Value.ToString & "'"
            End If
        Next

        Return result

    End Function

    ''' <summary>
    ''' Erzeugen einer Hashtable, die aus einer Zeichenfolge die Werte enthält.
    ''' </summary>
    ''' <param name="pstrArgs">Zeichenfolge, wie sie auch als Kommandozeilenargumente verwendet wird.</param>
    ''' <returns>Hashtable, welche die Werte aus der Zeichenfolge enthält.</returns>
    ''' <remarks>Die Umkehrfunktion ist <see cref="M:Nova.ApplicationUpdate.Context.GetStringFromCommandLineArgs(System.Collections.Hashtable)">GetStringFromCommandLineArgs(Hashtable)</see></remarks>
    Private Shared Function GetCommandLineArgsFromString(ByVal pstrArgs As String) As Hashtable
        ' bIsKey is True while the characters of a value are read and False while a key is
        ' read. A key given twice makes Hashtable.Add throw ArgumentException.
        Dim result As New Hashtable
        Dim chr As Char
        Dim bIsKey As Boolean
        Dim bSingleQuote As Boolean
        Dim bDoubleQuote As Boolean
        Dim strKey As String = ""
        Dim strValue As String = ""

        ' The added space closes the last pair, which would otherwise never be stored.
        pstrArgs &= " "
        For Each chr In pstrArgs
            Select Case chr.ToString
                Case "'"
                    ' Quotes only count inside a value, and the quote character itself is
                    ' never stored. A quote outside a value sets the state back to unquoted.
                    bSingleQuote = Not (bSingleQuote) And bIsKey
                Case """"
                    bDoubleQuote = Not (bDoubleQuote) And bIsKey
                Case "="
                    ' Inside quotes "=" is part of the value. Outside quotes it switches
                    ' between key and value, so a second unquoted "=" sends the characters
                    ' that follow back into the key.
                    If bSingleQuote Or bDoubleQuote Then
                        strValue &= chr.ToString
                    Else
                        bIsKey = Not (bIsKey)
                    End If
                Case " "
                    If bSingleQuote Or bDoubleQuote Then
                        strValue &= chr.ToString
                    Else
                        ' A pair with an empty value is dropped, so KEY='' never reaches the
                        ' result. Example: "APP='C:\A B\x.exe' RESTART='1'" yields APP = C:\A
                        ' B\x.exe and RESTART = 1.
                        If strValue.Length > 0 Then result.Add(strKey, strValue)
                        strKey = ""
                        strValue = ""
                        bIsKey = False
                        bSingleQuote = False
                        bDoubleQuote = False
                    End If
                Case Else
                    If bIsKey Then
                        strValue &= chr.ToString
                    Else
                        strKey &= chr.ToString
                    End If
            End Select
        Next

        Return result

    End Function

    ''' <summary>
    ''' Konvertiert die Credentials in einen String.  
    ''' </summary>
    ''' <param name="pCredentials">Die Credentials.</param>
    ''' <returns>String, der <c>NetworkCredentials</c> enthält.</returns>
    Private Shared Function CredentialsToString(ByVal pCredentials As NetworkCredential) As String
        ' The format is Domain|UserName|Password, e.g. "|user|pw" for an empty domain. None of
        ' the three may contain "|", or CredentialsFromString splits the text differently.
        If pCredentials Is Nothing Then Return ""
        Return pCredentials.Domain & "|" & pCredentials.UserName & "|" & pCredentials.Password
    End Function

    ''' <summary>
    ''' Konvertiert einen Proxy in einen String.  
    ''' </summary>
    ''' <param name="pProxy">Der Proxy.</param>
    ''' <returns>String, der <c>WebProxy</c> enthält.</returns>
    ''' <remarks>Wenn das Objekt den Wert <c>Nothing</c> enthält, dann werden die Voreinstellungen vom Internet-Explorer verwendet. </remarks>
    Private Shared Function ProxyToString(ByVal pProxy As WebProxy) As String
        If pProxy Is Nothing Then Return ""
        ' "DEFAULT" is written only when an address exists and default credentials are used;
        ' explicit credentials are then not written.
        If Not pProxy.Address Is Nothing AndAlso pProxy.UseDefaultCredentials Then
            Return "DEFAULT"
        Else
            ' The other formats are "host|port", "host|port|domain|user|password", or
            ' "||domain|user|password" when no address is set.
            Dim strCredentials As String = CredentialsToString(pProxy.Credentials)
            If strCredentials.Length = 0 Then
                Return pProxy.Address.Host & "|" & pProxy.Address.Port
            Else
                If pProxy.Address Is Nothing Then
                    Return "||" & strCredentials
                Else
                    Return pProxy.Address.Host & "|" & pProxy.Address.Port & "|" & strCredentials
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Bereinigten Kommandozeilenparameter zurückgeben.  
    ''' </summary>
    ''' <param name="pstrParam">Kommandozeilenparameter.</param>
    ''' <returns>String, der bereinigte Kommandozeilenparameter.</returns>
    Private Shared Function GetClearedCommandLineParam(ByVal pstrParam As String) As String
        If pstrParam = "''" Then Return ""
        If pstrParam = "'" Then Return ""
        If pstrParam.StartsWith("'") Then pstrParam = pstrParam.Substring(1)
        If pstrParam.EndsWith("'") Then pstrParam = pstrParam.Substring(0, pstrParam.Length - 1)
        Return pstrParam
    End Function

    ''' <summary>
    ''' Erzeugt einen <c>NetworkCredential</c> aus dem übergebenen String.  
    ''' </summary>
    ''' <param name="pstrCredentials">Die Credentials.</param>
    ''' <returns>Objekt, welches die <c>Credentials</c> enthält.</returns>
    ''' <remarks>Ist der Parameter leer, so wird <c>Nothing</c> zurrückgegeben.</remarks>
    Private Shared Function CredentialsFromString(ByVal pstrCredentials As String) As NetworkCredential
        ' Empty text means no credentials. Otherwise at least three "|"-separated parts are
        ' required; with fewer, the index access throws.
        If pstrCredentials.Length = 0 Then Return Nothing
        Dim parts() As String = pstrCredentials.Split("|".ToCharArray)
        Dim Creds As New NetworkCredential
        With Creds
            .Domain = parts(0)
            .UserName = parts(1)
            .Password = parts(2)
        End With
        Return Creds
    End Function

    ''' <summary>
    ''' Erzeugt einen <c>WebProxy</c> aus dem übergebenen String.  
    ''' </summary>
    ''' <param name="pstrProxy">Die Proxyinformationen.</param>
    ''' <returns>Objekt, welches die Proxyangaben enthält.</returns>
    ''' <remarks>Ist der Parameter leer, so wird <c>Nothing</c> zurrückgegeben.</remarks>
    Private Shared Function ProxyFromString(ByVal pstrProxy As String) As WebProxy
        ' This reverses ProxyToString: "" gives Nothing, and "DEFAULT" gives a proxy without
        ' an address that uses the default credentials.
        If pstrProxy.Equals("") Then Return Nothing
        Dim out As WebProxy
        If pstrProxy.Equals("DEFAULT") Then
            out = New WebProxy() With {
                .UseDefaultCredentials = True
            }
        Else
            Dim parts() As String = pstrProxy.Split("|".ToCharArray)
            ' An empty host and port ("||...") take the system proxy settings through
            ' WebProxy.GetDefaultProxy.
            If parts(0).Length = 0 AndAlso parts(1).Length = 0 Then
                out = WebProxy.GetDefaultProxy
            Else
                out = New WebProxy(parts(0), CInt(parts(1)))
            End If
            ' With credentials, five parts are required: host, port, domain, user, password.
            If parts.Length > 2 Then
                Dim Creds As New NetworkCredential()
                Creds.Domain = parts(2)
                Creds.UserName = parts(3)
                Creds.Password = parts(4)
                out.Credentials = Creds
            End If
        End If
        Return out
    End Function

#End Region

#Region "Internals"

    ''' <summary>
    ''' Rufe die übergebene URL auf und fordere dabei die Dateien in einer Zip-Datei an.
    ''' </summary>
    ''' <param name="pstrUrl">Die URL.</param>
    ''' <returns>Eine Instanz von <see cref="System.Net.HttpWebRequest">HttpWebRequest</see> mit den erforderlichen Header-Information.</returns>
    ''' <remarks>Um mit dem Webserver zu kommunizieren können bestimmte Header angegeben werden. 
    ''' Damit auch zwischen den verschiedenen Zeitzonen die Dateidaten vergleichbar sind, insofern 
    ''' diese genuegend genau vorhanden sind, muss die Dateizeit in Universal (UTC) uebertragen werden.<br></br>
    ''' Die Update-Daten, also die geaenderten Dateien, werden als Zip-Datei uebertragen. 
    ''' In der Zip-Datei befindet sich die Datei UpdateInstructions.xml.
    ''' Siehe auch <see cref="M:Nova.ApplicationUpdate.Tools.GetFromZipStream(System.String,System.IO.BinaryReader)">GetFromZipStream(Dateiname, BinaryReader)</see></remarks>
    Private Function Request(ByVal pstrUrl As String) As HttpWebRequest
        ' For http and https addresses WebRequest.Create returns an HttpWebRequest, which the
        ' return converts to; other schemes fail at that conversion.
        Dim out As WebRequest = WebRequest.Create(pstrUrl)

        out.Method = "GET"
        ' These three headers are sent on every request, including the retry in Execute.
        out.Headers.Add("TimeCompare", "UTC")
        out.Headers.Add("FileTransport", "ZIP")
        out.Headers.Add("FireEvents", "1")
        out.PreAuthenticate = mbPreAuthenticate
        ' The timeout is kept in seconds, but WebRequest expects milliseconds, e.g. 20 becomes
        ' 20000.
        out.Timeout = mintTimeOut * 1000
        out.Credentials = Credentials
        out.Proxy = Proxy

        Return out
    End Function


#End Region

#Region "Parameters"

    ''' <summary>
    ''' Aktuellen Einstellungen auf Zulässigkeit prüfen.
    ''' </summary>
    ''' <returns>Liste von fehlerhaften Werten. Ist <c>Count</c> 0, so sind alle Einstellungen OK.</returns>
    Public Function CheckParameters() As InvalidParameterCollection
        ' An empty collection means every check passed. Each failing check adds its own entry,
        ' so one key can appear more than once.
        Dim listInvalidParameters As New InvalidParameterCollection

        ' Wenn der Name der Applikation nicht angegeben ist.
        If String.IsNullOrEmpty(ApplicationName) Then
            ' A missing name is reported here, and the application folder is then not checked.
            listInvalidParameters.Add(New InvalidParameter(APP, Nothing, InvalidParameter.InvalidParameterReason.ParameterExists))
        Else
            ' Wenn, vorhanden, der Ordner der Applikation nicht existiert.
            CheckDirectory(listInvalidParameters, APP, ApplicationDirectory)
        End If

        ' Wenn das Update-Verzeichnis nicht existiert.
        CheckDirectory(listInvalidParameters, HOMEDIRECTORY, UpdateDirectory)

        ' Wenn die Adresse der aktualisierten Informationen nicht angegeben ist.
        If String.IsNullOrEmpty(Url) Then
            listInvalidParameters.Add(New InvalidParameter(ADDRESS, Nothing, InvalidParameter.InvalidParameterReason.ParameterExists))
        End If

        Return listInvalidParameters
    End Function

    ''' <summary>
    ''' Ordner auf Existenz und Berechtigung prüfen.
    ''' </summary>
    ''' <param name="plistInvalidParameters">Liste, wo unzulässige Werte eingefügt werden.</param>
    ''' <param name="pstrParameterKey">Kennung, die auf die Fehler hinweisen soll.</param>
    ''' <param name="pstrParameterValue">Zu prüfende Ordner.</param>
    ''' <remarks>In der Liste <c>plistInvalidParameters</c> werden, falls vorhanden, die Fehler abgelegt.</remarks>
    Private Sub CheckDirectory(ByVal plistInvalidParameters As InvalidParameterCollection, ByVal pstrParameterKey As String, ByVal pstrParameterValue As String)
        Dim Info As DirectoryInfo

        ' Wenn kein Verzeichnis angegeben ist.
        If String.IsNullOrEmpty(pstrParameterValue) Then
            ' An empty folder is reported as missing, and no further check runs for it.
            plistInvalidParameters.Add(New InvalidParameter(pstrParameterKey, Nothing, InvalidParameter.InvalidParameterReason.ParameterExists))

        Else

            ' Verzeichnisinformation.
            Info = New DirectoryInfo(pstrParameterValue)

            ' Wenn das Verzeichnis nicht existiert.
            If Not Info.Exists Then
                ' A missing folder does not stop the permission check below, so it can be
                ' reported twice, as DirExists and as InstallRights.
                plistInvalidParameters.Add(New InvalidParameter(pstrParameterKey, pstrParameterValue, InvalidParameter.InvalidParameterReason.DirExists))
            End If

            ' Wenn zu installieren ist.
            If CheckPermissions Then
                ' Wenn das Einkopieren der benötigten Dateien nicht möglich ist.
                If Not (New UserInstallAccess(Info.FullName).CanInstall) Then
                    ' Skipped entirely when CheckPermissions is False.
                    plistInvalidParameters.Add(New InvalidParameter(pstrParameterKey, pstrParameterValue, InvalidParameter.InvalidParameterReason.InstallRights))
                End If
            End If
        End If
    End Sub

#End Region

End Class
