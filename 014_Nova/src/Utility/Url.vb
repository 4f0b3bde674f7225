' Splits a System.Uri into the parts a localized page is built from. Home is scheme, host, any
' port other than 80 and the segments up to the script. The script is the first segment ending in
' .aspx, .asp or .php, the language is a culture-shaped folder, and neutral is home cut before
' that folder. The query is held decoded and editable, then re-encoded by Query and ToString.
' Derived URLs are reparsed through CreateNewInstance. VirtualStore tests whether an application
' folder under Program Files is redirected into the per-user VirtualStore.
Imports Nova.Collections
Imports System
Imports Nova.Tools
Imports System.IO

Namespace Utility

  Public Class Url
    Inherits System.Uri

    Protected mstrHome As String
    Protected mstrNeutral As String
    Protected mstrScript As String  ' Dateiname
    Protected mstrLanguage As String

    Protected mstrPath As String

    Protected mQuery As NameValueCollection

    Public Sub New(ByVal pstrUrl As String)

      ' als Base den Klasse System.UrL anwenden
      MyBase.New(pstrUrl)

      Dim i As Integer = Segments.Length

      ' Kopiert die aktuelle Query in eine frei bearbeitbare Dictionary
      mQuery = New NameValueCollection(MyBase.Query)

      Dim strSegment As String

      ' Den Neutralteil (ohne Sprache, Scriptname) bilden.
      Dim strNeutral As String = Scheme & "://" & Host
      ' Port is the scheme default when none is written, so an https URL without a port still gets
      ' :443 appended.
      If Port <> 80 Then
        strNeutral &= ":" & Port
      End If
      For Each strSegment In Segments
        ' The extension test ignores case. The loop stops at the first script segment, so later
        ' segments join neither home nor script; with no script segment the script stays Nothing.
        Select Case System.IO.Path.GetExtension(strSegment).ToUpper()
          Case ".ASPX", ".ASP", ".PHP" 'scripts
            mstrScript = strSegment
            Exit For
          Case Else
            strNeutral &= strSegment
            ' Every culture-shaped segment before the script overwrites the language, so the last
            ' one wins; it is stored without its slash and upper-cased.
            If IsValidCulture(strSegment) Then
              mstrLanguage = strSegment.TrimEnd("/".ToCharArray()).ToUpper()
            End If
        End Select
      Next

      mstrHome = strNeutral
      mstrPath = strNeutral & mstrScript

      ' Wurde kein Sprachkuerzel gefunden, wird Home abgebildet und abgebrochen.
      mstrLanguage = Tools.N2Str(mstrLanguage)
      If mstrLanguage.Length = 0 Then
        mstrNeutral = mstrHome
      Else

        ' Ansonsten eine Neutral-Url bilden.
        ' Lt. Konvention steht das Sprachkürzel direkt als Ordnername vor dem Scriptnamen
        If mstrHome.ToUpper.IndexOf("/" + mstrLanguage + "/") > 0 Then
          mstrNeutral = mstrHome.Substring(0, mstrHome.ToUpper.IndexOf("/" + mstrLanguage + "/")) & "/"
        Else
          mstrNeutral = mstrHome.Substring(0, mstrHome.ToUpper.IndexOf("/" + mstrLanguage)) & "/"
        End If

      End If

      CheckAmpersands()

      DecodeQuery()


    End Sub

    ''' <summary>
    ''' Only Copy calls this constructor. It takes the parsed fields over instead of reparsing, so
    ''' values set through Script or Language survive, and the query is duplicated through its Copy
    ''' method.
    ''' </summary>
    Private Sub New(ByVal pstrUrl As String, ByVal pstrHome As String, ByVal pstrNeutral As String, ByVal pstrScript As String, ByVal pstrLanguage As String, ByVal pstrPath As String, ByVal pQuery As NameValueCollection)
      MyBase.New(pstrUrl) ' Fuer quasi-Url, die mit ? beginnt.
      mstrHome = pstrHome
      mstrNeutral = pstrNeutral
      mstrScript = pstrScript
      mstrLanguage = pstrLanguage
      mstrPath = pstrPath
      mQuery = pQuery.Copy()
    End Sub

    ''' <summary>
    ''' Name and value are URL-decoded before storing, matching the keys left by DecodeQuery. Query
    ''' encodes them again, so Modify("q", "a+b") stores "a b" and writes it back as q=a+b.
    ''' </summary>
    Public Sub Modify(ByVal pstrParameter As String, ByVal pstrValue As String)
      mQuery.Modify(System.Net.WebUtility.UrlDecode(pstrParameter), System.Net.WebUtility.UrlDecode(pstrValue))
    End Sub

    Public Function Copy() As Url
      Return New Url(ToString(), mstrHome, mstrNeutral, mstrScript, mstrLanguage, mstrPath, mQuery)
    End Function

    Public ReadOnly Property Command() As String
      Get
        Return Me("CMD").ToUpper()
      End Get
    End Property

    Public Property Script() As String
      Get
        Return mstrScript
      End Get
      Set(ByVal Value As String)
        mstrScript = Value
      End Set
    End Property

    Public Property Language() As String
      Get
        Return mstrLanguage
      End Get
      Set(ByVal Value As String)
        mstrLanguage = Value
      End Set
    End Property

    Public ReadOnly Property Culture() As Globalization.CultureInfo
      Get
        Try
          If mstrLanguage Is Nothing OrElse mstrLanguage.Length = 0 Then
            Return Globalization.CultureInfo.InvariantCulture
          Else
            Return Globalization.CultureInfo.CreateSpecificCulture(mstrLanguage)
          End If
        Catch ex As Exception
          ' Does not exist or is not a valid culture name!
          Return Globalization.CultureInfo.InvariantCulture
        End Try
      End Get
    End Property

    ''' <summary>
    ''' The lookup name is decoded so an encoded name finds the decoded key; a missing parameter
    ''' yields an empty string, never Nothing.
    ''' </summary>
    Default Public ReadOnly Property Parameter(ByVal pstrParameter As String) As String
      Get
        With mQuery
          pstrParameter = System.Net.WebUtility.UrlDecode(pstrParameter)
          If .Item(pstrParameter) Is Nothing Then
            Return ""
          Else
            Return .Item(pstrParameter)
          End If
        End With
      End Get
    End Property

    Public ReadOnly Property ModifyCopy(ByVal pstrParameter As String, ByVal pstrValue As String) As Url
      Get
        Dim url As Url = Copy()
        url.Modify(pstrParameter, pstrValue)
        Return url
      End Get
    End Property

    Public ReadOnly Property ModifyCopy(ByVal pstrLanguage As String) As Url
      Get
        If mstrLanguage.Length = 0 Then
          Return ModifyCopy("lng", pstrLanguage)
        End If
        Dim strUrl As String = mstrNeutral & pstrLanguage & "/" & mstrScript & Query
        Return CreateNewInstance(strUrl)
      End Get
    End Property

    Public ReadOnly Property ModifyCopyLanguage(ByVal pLanguageCodeISO2 As String) As Url
      'Eng: do not modify current url instance, just return a new instance
      Get
        Return CreateNewInstance(Neutral.ToString & pLanguageCodeISO2 & "/" & Script & Query)
      End Get
    End Property

    Public ReadOnly Property Top() As Url
      Get
        Return CreateNewInstance(Scheme + "://" + Host)
      End Get
    End Property

    Public ReadOnly Property Home() As Url
      Get
        Return CreateNewInstance(mstrHome)
      End Get
    End Property

    Public ReadOnly Property Neutral() As Url
      Get
        Return CreateNewInstance(mstrNeutral)
      End Get
    End Property

    Public ReadOnly Property Path() As Url
      Get
        Return CreateNewInstance(mstrPath)
      End Get
    End Property

    ''' <summary>
    ''' Both sides are compared upper-cased. An absolute href must start with neutral and, when this
    ''' URL has a script, contain the script name after the start. A relative href must start with
    ''' the script name; with no script that name is empty, so any relative href passes.
    ''' </summary>
    Public ReadOnly Property IsInternal(ByVal pstrHref As String) As Boolean
      Get
        Dim bolReturn As Boolean
        pstrHref = pstrHref.ToUpper
        Dim strScript As String = Tools.N2Str(mstrScript).ToUpper
        If New Uri(pstrHref, UriKind.RelativeOrAbsolute).IsAbsoluteUri Then
          bolReturn = pstrHref.IndexOf(mstrNeutral.ToUpper) = 0
          bolReturn = bolReturn And (strScript.Length = 0 OrElse pstrHref.IndexOf(strScript) > 0)
        Else
          bolReturn = pstrHref.IndexOf(strScript) = 0
        End If
        Return bolReturn
      End Get
    End Property

    ''' <summary>
    ''' Concatenates all segments but the last: /app/de-DE/page.aspx gives /app/de-DE/. A URL with
    ''' fewer than two segments, such as a bare host, gives an empty string.
    ''' </summary>
    Public ReadOnly Property BasePortion() As String
      Get
        Dim i As Integer
        Dim strPath As String = ""
        If Segments.Length < 2 Then
          Return ""
        End If
        For i = 0 To Segments.Length - 2
          strPath &= Segments(i)
        Next
        Return strPath
      End Get
    End Property

    ''' <summary>
    ''' Creates the runtime type through Activator so subclasses keep their own type. Such a
    ''' subclass needs a public constructor taking one string, and the new instance is parsed from
    ''' scratch.
    ''' </summary>
    Private Function CreateNewInstance(ByVal pstrUrl As String) As Url
      Return CType(Activator.CreateInstance(Me.GetType, New Object() {pstrUrl}), Url)
    End Function

    ''' <summary>
    ''' Links taken from XHTML carry &amp;amp; between parameters, so ?a=1&amp;amp;b=2 leaves a key
    ''' amp;b, which is renamed to b. This runs before DecodeQuery, and the loop walks a snapshot of
    ''' the keys because the collection changes inside it.
    ''' </summary>
    Private Sub CheckAmpersands()
      'URL's innerhalb eines HREFs sind 'XHTML-Encoded'
      'Daher müssen die &amp;'s in &-Zeichen übersetzt werden
      Dim strNameKey As String
      Dim strValue As String
      For Each strNameKey In New ArrayList(Me.mQuery)
        If strNameKey.ToLower.StartsWith("amp;") Then
          strValue = Me.mQuery(strNameKey)
          Me.mQuery.Remove(strNameKey)
          Me.mQuery.Add(strNameKey.Substring(4), strValue)
        End If
      Next
    End Sub

    ''' <summary>
    ''' Each key is removed and re-added in decoded form, so %20 or + in names and values become
    ''' spaces; like CheckAmpersands, it walks a snapshot of the keys.
    ''' </summary>
    Private Sub DecodeQuery()
      'Umwandlung in UrlDecoded Darstellung
      'Bei Querrykomponenten werden die Felder und Werte 
      'mit Encode dargestellt
      Dim strNameKey As String
      Dim strValue As String
      For Each strNameKey In New ArrayList(Me.mQuery)
        strValue = Me.mQuery(strNameKey)
        Me.mQuery.Remove(strNameKey)
        Me.mQuery.Add(System.Net.WebUtility.UrlDecode(strNameKey), System.Net.WebUtility.UrlDecode(strValue))
      Next
    End Sub

    ''' <summary>
    ''' After trimming the slash, this accepts two characters such as de, or five with a hyphen at
    ''' index 2 such as de-DE, and only if Tools.IsValidCulture agrees. Since bolValid is True, each
    ''' comparison with it reduces to the length test.
    ''' </summary>
    Private Function IsValidCulture(ByVal pstrName As String) As Boolean
      pstrName = pstrName.TrimEnd("/".ToCharArray)
      Dim bolValid As Boolean = True
      Return _
        (bolValid = (pstrName.Length = 2)) AndAlso Tools.IsValidCulture(pstrName) OrElse _
        (bolValid = (pstrName.Length = 5) And pstrName.IndexOf("-") = 2) AndAlso Tools.IsValidCulture(pstrName)
    End Function

    ''' <summary>
    ''' Rebuilt from home, script and the re-encoded query, so a fragment or any segment after the
    ''' script is not part of the result.
    ''' </summary>
    Public Overrides Function ToString() As String
      Return mstrHome & mstrScript & Query
    End Function

    Public Function ToStringXHTML() As String
      Return mstrHome & mstrScript & QueryXHTML
    End Function

    ''' <summary>
    ''' Hides System.Uri.Query, which is why the constructor reads MyBase.Query for the original
    ''' text. Keys and values are encoded with WebUtility.UrlEncode and joined by &amp;, so key "a
    ''' b" with value "x&amp;y" becomes ?a+b=x%26y. An empty collection gives an empty string
    ''' without ?.
    ''' </summary>
    Public Overridable ReadOnly Property Query() As String
      Get
        Dim bolIsFirst As Boolean = True
        Dim strKey As String
        Dim strValue As String
        Dim strQuery As String = ""
        Dim strb As New Text.StringBuilder
        With mQuery
          For Each strKey In .Keys
            strValue = .Item(strKey)
            strValue = System.Net.WebUtility.UrlEncode(strValue)
            strKey = System.Net.WebUtility.UrlEncode(strKey)
            If strQuery.Length > 0 Then strQuery &= "&"
            If bolIsFirst Then bolIsFirst = False Else strb.Append("&")
            strb.Append(strKey)
            strb.Append("=")
            strb.Append(strValue)
          Next
        End With
        strQuery = strb.ToString
        If (strQuery.Length > 0) AndAlso (Not strQuery.StartsWith("?")) Then
          strQuery = "?" & strQuery
        End If
        Return strQuery
      End Get
    End Property

    Public ReadOnly Property QueryXHTML() As String
      'Query for XHTML in links
      Get
        Dim strQuery As String = Query
        ' Existing "&amp;" is first reduced to "&" so nothing is escaped twice. "?a=1&b=2" becomes
        ' "?a=1&amp;b=2".
        If strQuery.IndexOf("&amp;") > 0 Then
          strQuery = strQuery.Replace("&amp;", "&")
        End If
        strQuery = strQuery.Replace("&", "&amp;")
        If (strQuery.Length > 0) AndAlso (Not strQuery.StartsWith("?")) Then
          strQuery = "?" & strQuery
        End If
        Return strQuery
      End Get
    End Property

  End Class


  ''' <summary>
  ''' Checks file-system virtualization for an application folder. A path counts as virtualizable on
  ''' OS major version 6 or later when it lies under Program Files, and its redirected copy is
  ''' looked for under the per-user VirtualStore folder.
  ''' </summary>
  Public Class VirtualStore

    Private mstrApplicationPath As String

    Public Shared Function GetVirtualStorePath() As String
      Return Tools.AddDirSep(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)) & "VirtualStore\"
    End Function

    Public Sub New(ByVal pstrApplicationPath As String)
      mstrApplicationPath = Tools.AddDirSep(pstrApplicationPath)
    End Sub

    Public Function IsMyApplicationPathVirtualizable() As Boolean
      ' System.Environment.OSVersion.Version.Major:  5 (Xp, Windows 2003 Server), 6 (Windows Vista, Windows 2008 Server)
      If Environment.OSVersion.Version.Major <= 5 Then
        Return False
      End If

      ' Virtualisierung ist nur ueber oberen Verzeichnissen aktiv (nicht ueber C:\, nur C:\Programme etc)
      Dim strProgramFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
      Return mstrApplicationPath.StartsWith(strProgramFiles, StringComparison.OrdinalIgnoreCase)

    End Function

    ''' <summary>
    ''' Removes the drive root and appends the rest below the VirtualStore folder, so C:\Program
    ''' Files\App\ maps to ...\VirtualStore\Program Files\App\. Returns Nothing when the path is not
    ''' virtualizable.
    ''' </summary>
    Public Function GetMyApplicationVirtualStorePath() As String

      If IsMyApplicationPathVirtualizable() Then
        Dim strCommonAppDataVirtualStore As String = mstrApplicationPath.TrimStart(System.IO.Path.GetPathRoot(mstrApplicationPath).ToCharArray)
        Return Tools.AddDirSep(GetVirtualStorePath() + strCommonAppDataVirtualStore)
      Else
        Return Nothing
      End If

    End Function

    ''' <summary>
    ''' Writes a millisecond-stamped temp file into the application folder and treats its appearance
    ''' in the VirtualStore path as proof that writes are redirected.
    ''' </summary>
    Public Function IsVirtualStoreActive() As Boolean

      If Not IsMyApplicationPathVirtualizable() Then
        Return False
      End If

      ' Create temp file in application path (if allowed, if UAC is active)
      Dim timestamp = Tools.GetTimeStamp(Now, Tools.TimeStampFormatID.yyMMddHHmmssfff)
      Dim filename As String = timestamp & ".tmp"
      Dim bolIsActive As Boolean

      Try

        ' Can write the temp file?
        System.IO.File.WriteAllText(mstrApplicationPath & filename, Now.ToString())

        ' virtualization active? 
        bolIsActive = System.IO.File.Exists(GetMyApplicationVirtualStorePath() & filename)

        System.IO.File.Delete(mstrApplicationPath & filename)

      Catch exNotAllowed As UnauthorizedAccessException
        ' ignorieren
      Catch
        Throw
      End Try

      ' Stays False when the write was refused with UnauthorizedAccessException; any other
      ' exception is rethrown.
      Return bolIsActive

    End Function

  End Class

End Namespace
