' Serves files over HTTP, with cache rules set per virtual directory in configuration.
' ProcessRequest maps the request path to a physical file, using an MD5-named file when
' HashValueAsPhysicalFile is on. It lets a subclass hook create or redirect the file or supply
' bytes, then checks the directory and extension against configuration. WriteFile picks the
' matching directory's cache policy and either answers 304 Not Modified (from If-Modified-Since, a
' t query value or an ETag) or sends the content, setting headers through SetCacheHeader.
' FileHandlerUrlBuilder produces URLs carrying the dispositiontype and t query values that the
' handler reads.
Imports System.Globalization
Imports System.IO

Imports System.Web
Imports System.Security.Cryptography
Imports System.Text

Imports PELNOVAN.Tools
Imports Nova.Web.Handler.CacheControlled.Configuration

Namespace Handler.CacheControlled
  ''' <summary>
  ''' Carries request data into the CreateOrRemapFile hook and results back out. After the hook,
  ''' ProcessRequest reads VirtualFile, PhysikalFile, UseFileByteArrayForFileTransmittion and
  ''' FileByteArray. The handler keeps its own parsed disposition for the response.
  ''' </summary>
  Public Class CreateOrReMapEventArgs
    Inherits EventArgs

    Private mContext As HttpContext

    Public Sub New(ByVal pstrVirtualFile As String, ByVal pstrPhysikalFile As String, ByVal penDispositionType As DispositionTypeID, ByVal pContext As HttpContext)
      Me.VirtualFile = pstrVirtualFile
      Me.PhysikalFile = pstrPhysikalFile
      Me.DispositionType = penDispositionType
      mContext = pContext
    End Sub

    Public Property VirtualFile As String

    Public Property PhysikalFile As String

    Public Property DispositionType As DispositionTypeID

    ''' <summary>
    ''' When the hook sets this to True it must also fill FileByteArray; ProcessRequest then sends
    ''' those bytes instead of a file from disk.
    ''' </summary>
    Public Property UseFileByteArrayForFileTransmittion As Boolean

    Public Property FileByteArray As CreateOrReMapFileByteArray

    Public ReadOnly Property Context As HttpContext
      Get
        Return mContext
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Read-only holder for generated content: the bytes, the extension used for the MIME type and
  ''' the extension check, and a write time that drives cache validation the way a disk file's last
  ''' write time does.
  ''' </summary>
  Public Class CreateOrReMapFileByteArray
    Public Sub New(ByVal [file] As Byte(), ByVal fileExtension As String, ByVal lastFileWriteTimeLocal As DateTime)
      mFile = [file]
      mFileExtension = fileExtension
      mLastFileWriteTimeLocal = lastFileWriteTimeLocal
    End Sub

    Private mFile As Byte()

    Private mFileExtension As String

    ''' <summary>
    ''' Expected in local time, because WriteFile compares it with request times converted to local
    ''' and turns it into UTC for Last-Modified.
    ''' </summary>
    Private mLastFileWriteTimeLocal As DateTime

    Public ReadOnly Property File As Byte()
      Get
        Return mFile
      End Get
    End Property

    Public ReadOnly Property FileExtension As String
      Get
        Return mFileExtension
      End Get
    End Property

    Public ReadOnly Property LastFileWriteTimeLocal As DateTime
      Get
        Return mLastFileWriteTimeLocal
      End Get
    End Property
  End Class

  Public Class FileHandler
    Implements IHttpHandler

    Private Shared mSection As FileHandlerSection

    ''' <summary>
    ''' Loads the configuration section on first access and keeps it in a shared field for all later
    ''' requests and instances.
    ''' </summary>
    Public Shared ReadOnly Property Section As FileHandlerSection
      Get
        If mSection Is Nothing Then
          mSection = FileHandlerSection.GetCacheControlledFileHandlerSection()
        End If
        Return mSection
      End Get
    End Property

    ''' <summary>Setzt die Cache-Header</summary>
    Public Shared Sub SetCacheHeader(ByVal cache As HttpCachePolicy, ByVal virtualDir As VirtualDirectory, ByVal lastModified As DateTime, ByVal Optional etag As String = Nothing)
      ' Maps the directory's cache policy to response cache settings; every policy except NoCache
      ' sets Last-Modified. An unknown enum value throws rather than leaving the headers unset.
      Select Case virtualDir.CachePolicy
        Case CachePolicyID.NoCache
          cache.SetCacheability(HttpCacheability.NoCache)

        Case CachePolicyID.PublicMustRevalidate
          cache.SetCacheability(HttpCacheability.Public)
          ' Cachehits müssen validiert werden (ETag oder Last-Modified). Erst dann Abruf von Server
          cache.SetRevalidation(HttpCacheRevalidation.AllCaches)
          cache.SetLastModified(lastModified)
          ' Browser
          cache.SetMaxAge(New TimeSpan(0))

        ' No max-age is set here; freshness comes from the t query value in the URL, which changes
        ' whenever the file's write time changes.
        Case CachePolicyID.PublicWithTParameter
          cache.SetCacheability(HttpCacheability.Public)
          cache.SetLastModified(lastModified)

        Case CachePolicyID.PublicWithEtagHashValue, CachePolicyID.PublicWithEtagLastModified
          ' Callers using the ETag policies must pass the value; WriteFile computes it with
          ' GetEtag before calling.
          If String.IsNullOrEmpty(etag) Then Throw New System.InvalidOperationException("Kein Etag-Wert angegeben für die entsprechende Cache-Policy.")

          cache.SetCacheability(HttpCacheability.Public)
          cache.SetLastModified(lastModified)
          cache.SetETag(etag)

        Case CachePolicyID.PublicWithMaxAge
          cache.SetCacheability(HttpCacheability.Public)
          cache.SetLastModified(lastModified)
          ' MaxAge comes from the directory's maxAge setting in seconds, e.g. 3600 gives one hour.
          cache.SetMaxAge(TimeSpan.FromSeconds(virtualDir.MaxAge))

        Case Else
          Throw New UnhandledEnumValueException(virtualDir.CachePolicy)
      End Select
    End Sub

    ''' <summary>
    ''' Returns True after writing a 304 when the client's If-Modified-Since equals lastWriteFile to
    ''' the second. Returns False with the response untouched when the header is missing, not in RFC
    ''' 1123 ("r") format, or different, so the caller goes on to send the file.
    ''' </summary>
    Public Shared Function Send304ResponseIfNecessary(ByVal context As HttpContext, ByVal fileExtension As String, ByVal lastWriteFile As Date, ByVal virtualDir As VirtualDirectory, ByVal dispositionType As DispositionTypeID) As Boolean
      If context.Request.Headers("If-Modified-Since") IsNot Nothing Then
        Dim provider As CultureInfo = CultureInfo.InvariantCulture
        Dim ifModifiedSinceClient As DateTime
        If DateTime.TryParseExact(context.Request.Headers("If-Modified-Since"), "r", provider, System.Globalization.DateTimeStyles.None, ifModifiedSinceClient) Then
          ' ToLocalTime treats the parsed value, which has no kind, as UTC and converts it into
          ' the local frame of the file's write time.
          ifModifiedSinceClient = ifModifiedSinceClient.ToLocalTime()

          ' Wenn Browser-Cache gleich ist, ist die Modifikationszeit bis auf Sekundenwerte gleich.
          ' Millisekunden bleiben unberücksichtigt, da sie in If-Modified-Since-Header nicht vorhanden sind.
          'Folglich kommt hier Exact lastWriteFile.ToUniversalTime ist DateTimeKind.Unspecified
          If IsEqualDate(ifModifiedSinceClient, lastWriteFile) Then
            context.Response.ContentType = GetMimeType(fileExtension)
            context.Response.AppendHeader("content-disposition", dispositionType.ToString)
            ' The client's own date is reused as Last-Modified, so the 304 repeats the value the
            ' client already holds.
            SetCacheHeader(context.Response.Cache, virtualDir, ifModifiedSinceClient)
            context.Response.StatusCode = 304
            context.Response.StatusDescription = "Not Modified"
            Return True
          End If
        End If
      End If
      Return False
    End Function

    ''' <summary>
    ''' Builds the physical name used when HashValueAsPhysicalFile is on: the MD5 of the name's
    ''' ASCII bytes as 32 uppercase hex digits, followed by the original extension such as ".png".
    ''' ASCII encoding turns every non-ASCII character into "?", so names differing only in such
    ''' characters get the same hash.
    ''' </summary>
    Public Shared Function GetHashwertVonDateinameMitEndung(ByVal virtuellerDateiname As String) As String
      Dim extension As String = Path.GetExtension(virtuellerDateiname)
      Dim bytes As Byte() = Encoding.ASCII.GetBytes(virtuellerDateiname)
      Dim md5 As New MD5CryptoServiceProvider
      Return ByteArrayToString(md5.ComputeHash(bytes)) & extension
    End Function

    '
    ' Computes a Byte Array to a String
    '
    Private Shared Function ByteArrayToString(ByVal eingabeArray As Byte()) As String
      Dim ausgabeStringBuilder As New StringBuilder(eingabeArray.Length)
      For i As Integer = 0 To eingabeArray.Length - 1
        ' Each byte becomes two uppercase hex digits, e.g. 10 gives "0A", so the 16 MD5 bytes give
        ' 32 characters.
        ausgabeStringBuilder.Append(eingabeArray(i).ToString("X2"))
      Next
      Return ausgabeStringBuilder.ToString
    End Function

    ''' <summary>
    ''' Compares only calendar date, hour, minute and second, so 10:15:30.750 and 10:15:30.000 count
    ''' as equal. DateTime.Kind is ignored, so both values must already be in the same time frame.
    ''' </summary>
    Private Shared Function IsEqualDate(ByVal pdatA As DateTime, ByVal pdatB As DateTime) As Boolean
      If Date.Compare(pdatA.Date, pdatB.Date) <> 0 Then Return False
      If pdatA.Hour <> pdatB.Hour Then Return False
      If pdatA.Minute <> pdatB.Minute Then Return False
      If pdatA.Second <> pdatB.Second Then Return False
      ' Die Differenz der Milisekunden wird aufgrund des If-Modified-Since-Header
      ' ignoriert da dies wieder zu unerwünschten, vom Client nicht verarbeitbaren
      ' Ergebnissen führt
      Return True
    End Function

    ''' <summary>
    ''' ".png" is answered directly in any letter case; all other extensions go to
    ''' Nova.Tools.GetMIMEType with the registry as source.
    ''' </summary>
    Private Shared Function GetMimeType(ByVal fileExtension As String) As String
      If fileExtension.Equals(".png", StringComparison.OrdinalIgnoreCase) Then
        Return "image/png"
      Else
        Return Nova.Tools.GetMIMEType(fileExtension, Nova.Tools.MIMETypeSourceID.Registry, True)
      End If
    End Function

    ''' <summary>
    ''' Subclass switch: when True, CreateOrRemapFile runs on every request, even if the mapped file
    ''' exists.
    ''' </summary>
    Protected Overridable ReadOnly Property AlwaysCallCreateOrRemapFile As Boolean
      Get
        Return False
      End Get
    End Property

    ''' <summary>
    ''' Subclass switch: when True, the file is looked up under the MD5 name instead of the
    ''' requested name.
    ''' </summary>
    Protected Overridable ReadOnly Property HashValueAsPhysicalFile As Boolean
      Get
        Return False
      End Get
    End Property

    ''' <summary>
    ''' Called by ProcessRequest when the mapped file is missing or AlwaysCallCreateOrRemapFile is
    ''' True. An override may create the file, change the paths in e, or supply bytes. The base does
    ''' nothing, so a missing file ends in a 404.
    ''' </summary>
    Protected Overridable Sub CreateOrRemapFile(ByVal e As CreateOrReMapEventArgs)
    End Sub

    ''' <summary>
    ''' Finds the configured entry for an app-relative, slash-separated directory. The first pass
    ''' needs an exact, case-insensitive name match. Later passes cut off the last segment and
    ''' accept only entries with AllowSubDirectories. E.g. for "images/icons/small" with no exact
    ''' entry, "images/icons" and then "images" are tried; after the empty path, Nothing is
    ''' returned.
    ''' </summary>
    Private Function GetVirtualDirectory(ByVal pstrVirtualDirectory As String) As VirtualDirectory
      Dim mbytStep As Boolean
      Do
        For Each ivirDir As VirtualDirectory In FileHandler.Section.VirtualDirectories
          If String.Compare(ivirDir.Name, pstrVirtualDirectory, True) = 0 Then
            ' mbytStep is False only during the first pass over the full path.
            If mbytStep Then
              If Not ivirDir.AllowSubDirectories Then
                ' A parent entry without subdirectory permission is skipped; the search goes on
                ' with the other entries and shorter paths.
                Continue For
              End If
              Return ivirDir
            Else
              Return ivirDir
            End If
          End If

        Next
        mbytStep = True
        If pstrVirtualDirectory.Length = 0 Then
          Return Nothing
        Else
          Dim mintPos As Integer
          mintPos = pstrVirtualDirectory.LastIndexOf("/")
          If mintPos > -1 Then
            pstrVirtualDirectory = pstrVirtualDirectory.Substring(0, mintPos)
          Else
            pstrVirtualDirectory = ""
          End If
        End If

      Loop
    End Function

    ''' <summary>
    ''' Keeps only the file name and replaces spaces, lowercase umlauts and ß, e.g. "Bericht
    ''' Größe.pdf" becomes "Bericht-Groesse.pdf"; uppercase umlauts are left as they are.
    ''' </summary>
    Private Function GetDownloadFileName(ByVal pstrFileName As String) As String
      ' Die Konvertierung ist erforderlich, da ansonsten Umlaute eine fehlerhafte Anzeige hervorrufen.
      Dim mdicUmlauts As New Dictionary(Of String, String)

      pstrFileName = Path.GetFileName(pstrFileName)
      mdicUmlauts.Add(" ", "-")
      mdicUmlauts.Add("ä", "ae")
      mdicUmlauts.Add("ö", "oe")
      mdicUmlauts.Add("ü", "ue")
      mdicUmlauts.Add("ß", "ss")


      For Each key As String In mdicUmlauts.Keys
        pstrFileName = pstrFileName.Replace(key, mdicUmlauts(key))
      Next

      Return pstrFileName
    End Function

    Protected Function GetAndCheckVirtualDirectory(ByVal strVirtualFile As String) As VirtualDirectory
      ' For "~/images/icons/a.png", GetDirectoryName gives "~\images\icons"; the backslashes
      ' become slashes and Substring(2) drops "~/", leaving "images/icons".
      Dim mstrVirtualDirectory As String = Path.GetDirectoryName(strVirtualFile).Replace("\", "/").Substring(2)

      Dim pobjVirtualDirectory As VirtualDirectory
      pobjVirtualDirectory = Me.GetVirtualDirectory(mstrVirtualDirectory)
      If pobjVirtualDirectory Is Nothing Then
        ' A request outside every configured directory fails here with an exception.
        Throw New InvalidVirtualDirectoryException(mstrVirtualDirectory)
      End If
      Return pobjVirtualDirectory
    End Function

    Protected Sub CheckFileExtension(ByVal virtualDirectory As VirtualDirectory, ByVal strFileExtension As String)

      If Not virtualDirectory.IsValidFileExtension(strFileExtension) Then
        Throw New InvalidFileExtensionException(strFileExtension)
      End If
    End Sub

    ''' <summary>Schreibt die konkrete Datei</summary>
    ''' <remarks>Die Datei wurde kurz davor durch den Aufrufer verifiziert (Pfad, Dateierweiterung)</remarks>
    Protected Sub WriteFile(ByVal virtualDirectory As VirtualDirectory, ByVal enDispositionType As DispositionTypeID, ByVal physikalFileName As String, ByVal context As HttpContext)
      WriteFile(virtualDirectory, enDispositionType, physikalFileName, Nothing, Path.GetExtension(physikalFileName), File.GetLastWriteTime(physikalFileName), context)
    End Sub

    Protected Sub WriteFile(ByVal virtualDirectory As VirtualDirectory, ByVal enDispositionType As DispositionTypeID, ByVal physikalFile As Byte(), ByVal fileExtension As String, ByVal lastFileWriteTimeLocal As Date, ByVal context As HttpContext)
      WriteFile(virtualDirectory, enDispositionType, Nothing, physikalFile, fileExtension, lastFileWriteTimeLocal, context)
    End Sub

    ''' <summary>
    ''' Exactly one of physikalFileName and physikalFile must be set; the sending branch uses
    ''' whichever is present. The cache policy decides between a 304 and full content; GoTo
    ''' No_Cache_Allowed is the shared route to sending the content.
    ''' </summary>
    Private Sub WriteFile(ByVal virtualDirectory As VirtualDirectory, ByVal enDispositionType As DispositionTypeID, ByVal physikalFileName As String, ByVal physikalFile As Byte(), ByVal fileExtension As String, ByVal lastFileWriteTimeLocal As Date, ByVal context As HttpContext)
      Dim etag As String = Nothing
      If physikalFileName Is Nothing AndAlso physikalFile Is Nothing Then
        Throw New ArgumentNullException($"Neither parameter [{NameOf(physikalFileName)}], [{NameOf(physikalFile)}] is specified.")
      End If
      If physikalFileName IsNot Nothing AndAlso physikalFile IsNot Nothing Then
        Throw New ArgumentException("Both parameter [{0}], [{1}] are specified.But only one parameter can be passed.")
      End If

      Dim cachePolicy As CachePolicyID = virtualDirectory.CachePolicy

      Select Case cachePolicy
        Case CachePolicyID.PublicMustRevalidate
          If Not Send304ResponseIfNecessary(context, fileExtension, lastFileWriteTimeLocal, virtualDirectory, enDispositionType) Then
            ' Without a matching If-Modified-Since the full content is sent.
            GoTo No_Cache_Allowed
          End If


        Case CachePolicyID.PublicWithTParameter
          ' Test für 304
          Dim provider As CultureInfo = CultureInfo.InvariantCulture
          Dim lastModifiedServer As DateTime = lastFileWriteTimeLocal
          Dim ifModifiedSinceClient As DateTime
          ' FileHandlerUrlBuilder writes t as the file's last write time in yyMMddHHmmss. A
          ' missing t throws, while a t that cannot be parsed just sends the file.
          Dim strLastModifiedClient As String = context.Request.QueryString("t")

          If String.IsNullOrEmpty(strLastModifiedClient) Then
            Throw New Exception("missing parameter [t]")
          End If
          If Not DateTime.TryParseExact(strLastModifiedClient, "yyMMddHHmmss", provider, System.Globalization.DateTimeStyles.None, ifModifiedSinceClient) Then GoTo No_Cache_Allowed
          ifModifiedSinceClient = ifModifiedSinceClient.ToLocalTime


          ' Wenn Browser-Cache gleich ist, ist die Modifikationszeit bis auf Sekundenwerte gleich.
          ' Millisekunden bleiben unberücksichtigt, da sie in If-Modified-Since-Header nicht vorhanden sind.
          'Folglich kommt hier Exact lastWriteFile.ToUniversalTime ist DateTimeKind.Unspecified
          If Not IsEqualDate(ifModifiedSinceClient, lastModifiedServer) Then GoTo No_Cache_Allowed

          context.Response.ContentType = GetMimeType(fileExtension)
          context.Response.AppendHeader("content-disposition", enDispositionType.ToString)
          SetCacheHeader(context.Response.Cache, virtualDirectory, ifModifiedSinceClient)
          context.Response.StatusCode = 304
          context.Response.StatusDescription = "Not Modified"
          Return

        Case CachePolicyID.PublicWithEtagHashValue, CachePolicyID.PublicWithEtagLastModified
          ' Headers, including the ETag, are set before the comparison, so both the 304 and the
          ' full response carry them.
          etag = GetEtag(physikalFileName, physikalFile, lastFileWriteTimeLocal, virtualDirectory.CachePolicy)
          Dim etagClient As String = context.Request.Headers("If-None-Match")

          SetCacheHeader(context.Response.Cache, virtualDirectory, lastFileWriteTimeLocal, etag)

          ' An ordinal, case-sensitive match; a missing If-None-Match gives Nothing, which never
          ' equals the non-empty computed tag.
          If Not String.Equals(etag, etagClient) Then GoTo No_Cache_Allowed

          ' Pragma und Cache-Control setzt der IIS
          context.Response.StatusCode = 304
          context.Response.StatusDescription = "Not Modified"
          Return

        Case CachePolicyID.NoCache, CachePolicyID.PublicWithMaxAge
' Shared sending path for NoCache, PublicWithMaxAge and the failed checks of the other policies.
No_Cache_Allowed:
          context.Response.ContentType = GetMimeType(fileExtension)
          context.Response.AppendHeader("content-disposition", enDispositionType.ToString)
          If physikalFileName IsNot Nothing Then
            ' TransmitFile lets the server send the file without this code reading it into memory.
            context.Response.TransmitFile(physikalFileName)
          End If
          If physikalFile IsNot Nothing Then
            context.Response.OutputStream.Write(physikalFile, 0, physikalFile.Length)
          End If
          ' physFileTime wird im UTC-Format geholt und muss am Client als solches erkannt werden. (zu erkennen am GMT)
          If etag Is Nothing Then SetCacheHeader(context.Response.Cache, virtualDirectory, lastFileWriteTimeLocal.ToUniversalTime, etag)

        Case Else
          Throw New UnhandledEnumValueException(virtualDirectory.CachePolicy)
      End Select

    End Sub

    ''' <summary>
    ''' The hash policy gives the Base64 form of the content's SHA-1, 28 characters for its 20
    ''' bytes, reading the file from disk when only a name is given. The last-modified policy gives
    ''' the write time as a decimal Windows file time, which changes with any change of 100 ns or
    ''' more. Policies without an ETag throw.
    ''' </summary>
    Private Function GetEtag(ByVal physikalFileName As String, ByVal physikalFile As Byte(), ByVal lastWriteTime As DateTime, ByVal policy As CachePolicyID) As String
      Dim etag As String

      Select Case policy
        Case CachePolicyID.PublicWithEtagHashValue
          If physikalFile Is Nothing Then
            physikalFile = System.IO.File.ReadAllBytes(physikalFileName)
          End If
          Using sha As New SHA1CryptoServiceProvider
            etag = Convert.ToBase64String(sha.ComputeHash(physikalFile))
          End Using
        Case CachePolicyID.PublicWithEtagLastModified
          etag = lastWriteTime.ToFileTimeUtc.ToString
        Case CachePolicyID.PublicMustRevalidate, CachePolicyID.PublicWithTParameter, CachePolicyID.NoCache, CachePolicyID.PublicWithMaxAge
          Throw New InvalidOperationException($"Für die Cachepolicy [{policy}] kann kein Etag-Header erzeugt werden.")
        Case Else
          Throw New UnhandledEnumValueException(policy)
      End Select

      Return etag
    End Function

    ''' <summary>
    ''' Lets ASP.NET reuse one instance for many requests; the class has no per-request instance
    ''' fields.
    ''' </summary>
    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
      Get
        Return True
      End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
      Dim blnAlreadyProcessed As Boolean
      ' App-relative path such as "~/images/logo.png"; it is both the key for the configuration
      ' lookup and the input for MapPath.
      Dim strVirtualFile As String = context.Request.AppRelativeCurrentExecutionFilePath
      Dim strPhysikalFile As String

      If Me.HashValueAsPhysicalFile Then
        Dim strVirtualFileName As String,
            strVirtualFilePath As String,
            strVirtualMD5File As String

        strVirtualFileName = Path.GetFileName(strVirtualFile)
        strVirtualFilePath = Path.GetDirectoryName(strVirtualFile)
        ' The directory stays the same; only the file name is replaced by its MD5 form.
        strVirtualMD5File = strVirtualFilePath & "/" & GetHashwertVonDateinameMitEndung(strVirtualFileName)

        strPhysikalFile = context.Server.MapPath(strVirtualMD5File)
      Else
        strPhysikalFile = context.Server.MapPath(strVirtualFile)
      End If


      Dim mstrDispositionType As String = context.Request.QueryString("dispositiontype")
      Dim mintdispositionType As DispositionTypeID
      If String.IsNullOrEmpty(mstrDispositionType) Then
        mintdispositionType = DispositionTypeID.inline
      Else
        ' Enum.Parse is case-sensitive here and throws ArgumentException for a name that is not a
        ' DispositionTypeID member.
        mintdispositionType = [Enum].Parse(GetType(DispositionTypeID), context.Request.QueryString("dispositiontype"))
      End If

      If Not File.Exists(strPhysikalFile) OrElse Me.AlwaysCallCreateOrRemapFile Then
        'Dateidisposition, physikalischer Dateiname; wird standardmäßig generiert, kann aber in der abgeleiteten Klasse verändert werden)
        Dim e As New CreateOrReMapEventArgs(strVirtualFile, strPhysikalFile, mintdispositionType, context)
        Me.CreateOrRemapFile(e)
        ' The hook may redirect both paths; all checks and the send below use the new values.
        strVirtualFile = e.VirtualFile
        strPhysikalFile = e.PhysikalFile
        If e.UseFileByteArrayForFileTransmittion Then
          ' With no file on disk, the directory and extension are checked before the bytes are
          ' sent.
          Dim path = GetAndCheckVirtualDirectory(strVirtualFile)
          CheckFileExtension(path, e.FileByteArray.FileExtension)
          WriteFile(path, mintdispositionType, e.FileByteArray.File, e.FileByteArray.FileExtension, e.FileByteArray.LastFileWriteTimeLocal, context)
          ' Prevents the second send below; the directory and extension checks still run again.
          blnAlreadyProcessed = True
        ElseIf Not File.Exists(strPhysikalFile) Then
          context.Response.StatusCode = 404
          ' Response.End stops the request here, so nothing below runs for a missing file.
          context.Response.End()
        End If
      End If

      Dim pobjVirtualDirectory As VirtualDirectory
      ' For disk files these checks run before WriteFile, so a file in an unconfigured directory
      ' or with a disallowed extension is never sent.
      pobjVirtualDirectory = GetAndCheckVirtualDirectory(strVirtualFile)
      CheckFileExtension(pobjVirtualDirectory, Path.GetExtension(strPhysikalFile))

      If Not blnAlreadyProcessed Then
        WriteFile(pobjVirtualDirectory, mintdispositionType, strPhysikalFile, context)
      End If
    End Sub

  End Class

  ''' <summary>Elternklasse für Url-Builder für CacheControlledFileHandler</summary>
  ''' <remarks>Es werden Parameter angeboten, das Erzeugen einer Urll jedoch wird in der Ableitung übernommen, da hier einmalige Eigenheiten berücksichtigt werden müssen.</remarks>
  Public Class FileHandlerUrlBuilder

    ''' <summary>
    ''' With no filename, ToUrl returns Nothing until Filename is set.
    ''' </summary>
    Public Sub New()
      Me.New(vbNullString)
    End Sub

    Public Sub New(ByVal pstrFilename As String)
      Me.New(pstrFilename, False)
    End Sub

    Public Sub New(ByVal pstrFilename As String, ByVal pbAddTParameter As Boolean)
      Me.Filename = pstrFilename
      Me.AddTParameter = pbAddTParameter
    End Sub

    Public Property Filename As String

    Public Property AddTParameter As Boolean

    ''' <summary>
    ''' Inline is left out of the URL, and ProcessRequest assumes inline when dispositiontype is
    ''' missing.
    ''' </summary>
    Public Property DispositionType As DispositionTypeID = DispositionTypeID.inline

    Public Overridable Function ToUrl() As String
      Dim mblnIsFirstParam As Boolean = True,
          mstrBuilder As New System.Text.StringBuilder,
          mstrUrlParam As String,
          mobjParamList As New List(Of String)
      ' An empty or missing filename gives Nothing rather than a URL.
      If String.IsNullOrEmpty(Me.Filename) Then
        Return Nothing
      End If

      ' UrlPathEncode escapes characters such as spaces as %20 but keeps slashes.
      mstrBuilder.Append(System.Web.HttpUtility.UrlPathEncode(Me.Filename))

      ' UNBEDINGT an den Anfang setzen (da a. Grunde reicht eine URL zur Erzeuguung der Daten bei base64 aus. Zusätzliche Paramater würden nur verwirren)
      If Me.DispositionType <> DispositionTypeID.inline Then
        mobjParamList.Add("dispositiontype=" & Me.DispositionType.ToString)
      End If

      ' Zur Übergabe von speziellen, Konsumenten- oder Funktionsspezifischen Parameter
      mstrUrlParam = Me.GetUrlParameter
      If Not String.IsNullOrEmpty(mstrUrlParam) Then
        mobjParamList.Add(mstrUrlParam)
      End If

      ' Zur Cache-Umgebung
      If Me.AddTParameter Then
        ' Filename must be app-relative without a leading "~/", since that prefix is added before
        ' MapPath; the value matches the format the handler parses.
        Dim strTimeStamp = Nova.Tools.GetTimeStamp(File.GetLastWriteTime(System.Web.Hosting.HostingEnvironment.MapPath("~/" & Me.Filename)), Nova.Tools.TimeStampFormatID.yyMMddHHmmss)
        mobjParamList.Add("t=" + strTimeStamp)
      End If

      For Each mstrParam As String In mobjParamList
        If (mblnIsFirstParam) Then
          mstrBuilder.Append("?")
          mblnIsFirstParam = False
        Else
          ' The ampersand is HTML-encoded, so the URL can go straight into markup, e.g.
          ' "a%20b.png?dispositiontype=…&amp;t=…".
          mstrBuilder.Append("&amp;")
        End If
        mstrBuilder.Append(mstrParam)
      Next

      Return mstrBuilder.ToString
    End Function

    ''' <summary>
    ''' Override to add one extra query fragment such as "id=5"; it goes after dispositiontype and
    ''' before t, and Nothing or empty adds nothing.
    ''' </summary>
    Public Overridable Function GetUrlParameter() As String
      Return Nothing
    End Function

  End Class


End Namespace
