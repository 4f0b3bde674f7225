' Loads translated texts from a database table by a text code and returns them in the first
' language of an ordered fallback list that has a value. One Language instance is kept per named
' setting: in the application state during a web request, otherwise in a named data slot of the
' current remoting context. Per-request values (the language list, ShowLanguageCodes,
' ShowEditLink) live in HttpContext.Items on the web and in instance fields elsewhere. Lookups go
' either through per-language dictionaries cached in HttpContext.Cache or an instance dictionary,
' or through one SELECT per language. Writes run insert, update or delete commands and then reset
' the caches, and every lookup needs a language list set first because CheckLanguage throws
' otherwise.
Imports System.Collections
Imports System.Runtime.Remoting.Contexts
Imports System.Web

Namespace Language.V2

  Public Class Language
    ''' <summary>
    ''' Every key this class stores is built from this prefix, an underscore and the setting name;
    ''' for setting "main" the instance key is "nova.language_main" and the German cache key is
    ''' "nova.language_main.cache_de".
    ''' </summary>
    Private Const mkPrefix As String = "nova.language"
    ''' <summary>
    ''' Backing store for the language list only on the non-web path; on the web path the list lives
    ''' in HttpContext.Items, so each request carries its own list.
    ''' </summary>
    Private mTwoLetterISOLanguageNames As IEnumerable(Of String)
    Private mbShowLanguageCodes As Boolean
    Private mSetting As Setting
    Private mConnectionString As Utility.ConnectionString
    Private mbIsSQLServer As Boolean
    ''' <summary>
    ''' Internal thread safe cache
    ''' </summary>
    ''' <remarks></remarks>
    Private mdictCache As New Dictionary(Of String, Dictionary(Of String, String))

    ''' <summary>
    ''' Shared by all instances: when False, every member takes the non-web path even inside a
    ''' request, so registration, the language list and the caches all move to the context slot and
    ''' the instance fields.
    ''' </summary>
    Public Shared Property UseHttpContextIfAvailable As Boolean = True

    ''' <summary>
    ''' Returns the instance registered by Create under this name, or Nothing if none is registered;
    ''' it looks in only one of the two stores, so it must run under the same
    ''' UseHttpContextIfAvailable value and environment as the Create call.
    ''' </summary>
    Public Shared Function [Get](ByVal pstrName As String) As Language
      Dim strContextKey As String = mkPrefix & "_" & pstrName

      If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then
        Return DirectCast(HttpContext.Current.Application.Item(strContextKey), Language)
      Else
        ' The instance is read from a named data slot of the current remoting context, so only
        ' code running in that context finds it.
        Return DirectCast(Context.GetData(Context.GetNamedDataSlot(strContextKey)), Language)
      End If
    End Function

    ''' <summary>
    ''' Builds the instance from the configuration entry of this name and registers it; on the web a
    ''' second Create for the same name throws InvalidOperationException in SetContext.
    ''' </summary>
    Public Shared Function Create(ByVal pstrName As String) As Language
      Dim lng As New Language(pstrName)

      SetContext(pstrName, lng)

      Return lng
    End Function
    ''' <summary>
    ''' Same as above but with a setting supplied by the caller; the instance is registered under
    ''' pSetting.Name.
    ''' </summary>
    Public Shared Function Create(ByVal pSetting As Setting) As Language
      Dim lng As New Language(pSetting)

      SetContext(pSetting.Name, lng)

      Return lng
    End Function

    ''' <summary>
    ''' On the web the first registration for a name wins and any later one throws; outside the web
    ''' SetData simply overwrites the slot, so a repeated Create replaces the earlier instance.
    ''' </summary>
    Private Shared Sub SetContext(ByVal pstrName As String, ByVal pLanguage As Language)
      Dim strContextKey As String = mkPrefix & "_" & pstrName

      If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then

        If HttpContext.Current.Application.Item(strContextKey) Is Nothing Then
          HttpContext.Current.Application.Item(strContextKey) = pLanguage
        Else
          Throw New InvalidOperationException("The key [" & strContextKey & "] already exists in die application." & vbNewLine & _
          "It is not intended to create multiple language instances with the same configuration set." & vbNewLine & _
          "Get the existing instances with the shared function Language.Get([configuration set]).")
        End If
      Else
        Context.SetData(Context.GetNamedDataSlot(strContextKey), pLanguage)
      End If
    End Sub

    ''' <summary>
    ''' Creating an instance with New does not register it, so Language.Get will not find it; only
    ''' Create registers.
    ''' </summary>
    Public Sub New(ByVal pstrName As String)
      Dim sec As LanguageSection = LanguageSection.GetLanguageSection

      mSetting = sec.Settings(pstrName)
      sec = Nothing

      ' GetLanguageSection returns an empty section when the configuration section is missing, so
      ' a missing section also ends up in this exception.
      If mSetting Is Nothing Then Throw New System.Configuration.ConfigurationErrorsException("Es konnte kein Language-Setting unter dem Namen [" & pstrName & "] ermittelt werden")

      SetConnectionString()
    End Sub
    Public Sub New(ByVal pSetting As Setting)
      mSetting = pSetting

      SetConnectionString()
    End Sub

    Public ReadOnly Property Setting As Setting
      Get
        Return mSetting
      End Get
    End Property


    ''' <summary >Kennzeichnen Fallback Texte mit einer Tilde "~" am Anfang. Default = False.</summary>
    Public Property MarkFallBackText As Boolean

    ''' <summary>
    ''' Column that receives the text when the Text setter inserts a new code, and the language
    ''' compared with the current one when a default text is formatted; it is filled automatically
    ''' by the first language-list assignment while it is still Nothing.
    ''' </summary>
    Public Property DefaultLanguage As String

    ''' <summary>
    ''' The first entry of the language list, i.e. the preferred language; Nothing when the list is
    ''' Nothing or empty. Assigning a value replaces the whole list with a one-element list, and
    ''' assigning Nothing clears it.
    ''' </summary>
    Public Property TwoLetterIsoLanguageName As String
      Get
        Return TwoLetterIsoLanguageNames?.FirstOrDefault
      End Get
      Set(ByVal value As String)
        If value Is Nothing Then
          TwoLetterIsoLanguageNames = Nothing
        Else
          TwoLetterIsoLanguageNames = {value}
          'Default Language muss leer sein, damit wird sie bei der Initialisierung auf den Wert der TwoLetterIsoLanguageNames gesetzt.
          If DefaultLanguage Is Nothing Then DefaultLanguage = TwoLetterIsoLanguageName
        End If
      End Set
    End Property

    ''' <summary>
    ''' Ordered fallback list: lookups try each code from first to last, and only a hit in the first
    ''' one counts as a priority translation. On the web it is stored per request, so every request
    ''' must set it before calling Text.
    ''' </summary>
    Public Property TwoLetterIsoLanguageNames As IEnumerable(Of String)
      Get
        If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then
          Return DirectCast(HttpContext.Current.Items(mkPrefix & "_" & mSetting.Name & ".currentTwoLetterISOLanguageNames"), IEnumerable(Of String))
        Else
          Return mTwoLetterISOLanguageNames
        End If
      End Get
      Set(ByVal value As IEnumerable(Of String))
        If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then
          HttpContext.Current.Items(mkPrefix & "_" & mSetting.Name & ".currentTwoLetterISOLanguageNames") = value
        Else
          mTwoLetterISOLanguageNames = value
        End If
        'Default Language muss leer sein, damit wird sie bei der Initialisierung auf den Wert der TwoLetterIsoLanguageName gesetzt.
        If DefaultLanguage Is Nothing Then DefaultLanguage = TwoLetterIsoLanguageName
      End Set
    End Property

    Public Property ShowEditLink() As Boolean
      Get
        If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then
          ' CBool of a missing item (Nothing) gives False, so the flag is off in every request
          ' that has not set it.
          Return CBool(HttpContext.Current.Items(mkPrefix & "_" & mSetting.Name & ".showEditLink"))
        Else
          Throw New NotSupportedException("Die ShowEditLink Funktionalität ist nur in der Webumgebung verfügbar")
        End If
      End Get
      Set(ByVal value As Boolean)
        If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then
          HttpContext.Current.Items(mkPrefix & "_" & mSetting.Name & ".showEditLink") = value
        Else
          Throw New NotSupportedException("Die ShowEditLink Funktionalität ist nur in der Webumgebung verfügbar")
        End If
      End Set
    End Property

    ''' <summary>
    ''' When True, Text(code, default) skips the lookup and returns "#" plus the code, e.g.
    ''' "#btnSave"; on the web it is per request and False until set.
    ''' </summary>
    Public Property ShowLanguageCodes() As Boolean
      Get
        If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then
          Return CBool(HttpContext.Current.Items(mkPrefix & "_" & mSetting.Name & ".showLanguageCodes"))
        Else
          Return mbShowLanguageCodes
        End If
      End Get
      Set(ByVal value As Boolean)
        If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then
          HttpContext.Current.Items(mkPrefix & "_" & mSetting.Name & ".showLanguageCodes") = value
        Else
          mbShowLanguageCodes = value
        End If
      End Set
    End Property


    ''' <summary>Cached numt höchstens einmal</summary>
    Protected ReadOnly Property Cache(ByVal pstrTwoLetterISOLanguageName As String) As Dictionary(Of String, String)
      Get
        ' Returns the code-to-text dictionary of one language and loads it from the database at
        ' most once until ResetCache or cache eviction removes it.
        CheckLanguage()
        Dim strContextKey As String = mkPrefix & "_" & mSetting.Name & ".cache_" & pstrTwoLetterISOLanguageName

        If Not UseHttpContextIfAvailable OrElse HttpContext.Current Is Nothing Then
          'Asynchron thread safe cache
          SyncLock Me
            If Not mdictCache.ContainsKey(pstrTwoLetterISOLanguageName) Then
              mdictCache.Add(pstrTwoLetterISOLanguageName, GetCache(pstrTwoLetterISOLanguageName))
            End If
            Return mdictCache.Item(pstrTwoLetterISOLanguageName)
          End SyncLock
        Else
          ' The check before the lock lets cache hits skip locking, and the repeated check inside
          ' the lock keeps two threads from both loading and inserting the same language.
          If HttpContext.Current.Cache(strContextKey) Is Nothing Then
            SyncLock Me
              If HttpContext.Current.Cache(strContextKey) Is Nothing Then
                Dim dictCache As Dictionary(Of String, String) = GetCache(pstrTwoLetterISOLanguageName)

                ' The dependency is built from SqlCacheDependencyKeyName as the database entry
                ' name and from SqlCacheDependencyTableName, or TableName when that is empty; a
                ' change notification for that table evicts the entry.
                If mSetting.EnableSqlCacheDependency Then
                  Dim name As String

                  If String.IsNullOrEmpty(mSetting.SqlCacheDependencyTableName) Then
                    name = mSetting.TableName
                  Else
                    name = mSetting.SqlCacheDependencyTableName
                  End If

                  HttpContext.Current.Cache.Insert(strContextKey, dictCache, New System.Web.Caching.SqlCacheDependency(mSetting.SqlCacheDependencyKeyName, name))
                Else
                  ' Without a dependency the entry stays until ResetCache removes it or the cache
                  ' drops it on its own.
                  HttpContext.Current.Cache.Insert(strContextKey, dictCache)
                End If
                Return dictCache
              Else
                Return DirectCast(HttpContext.Current.Cache(strContextKey), Dictionary(Of String, String))
              End If
            End SyncLock
          Else
            Return DirectCast(HttpContext.Current.Cache(strContextKey), Dictionary(Of String, String))
          End If
        End If
      End Get
    End Property

    ''' <summary>Bestimmt ob für den angegebenen Sprachcode ein Eintrag in der Tabelle vorhanden ist.</summary>
    Public ReadOnly Property Exists(ByVal pstrSprachcode As String) As Boolean
      Get
        CheckLanguage()
        ' Counts the rows of this code in any language, so a row whose language columns are all
        ' null still counts as existing; the command brings its own open connection, which the
        ' inner Using closes.
        Using cmd As IDbCommand = GetExistsCommand(pstrSprachcode)
          Using cmd.Connection
            Return CInt(cmd.ExecuteScalar) > 0
          End Using
        End Using
      End Get
    End Property

    ''' <summary>Ermittelt einen Text.</summary>
    Public Property Text(ByVal pstrSprachcode As String) As String
      Get
        ' The setter updates the column of the current first language if a row for the code
        ' exists; otherwise it inserts a new row with the value in the DefaultLanguage column.
        ' Both paths reset the caches.
        Return Text(pstrSprachcode, CStr(Nothing))
      End Get
      Set(value As String)
        CheckLanguage()

        ' The lock makes the existence check and the insert or update one step for this instance,
        ' so two threads of the same instance cannot both see a missing code and insert it twice.
        SyncLock Me

          If String.IsNullOrEmpty(pstrSprachcode) Then Throw New Exception("Sprachcode darf nicht Nothing oder leer sein")

          If Exists(pstrSprachcode) Then
            ' Example: with list {"fr","de"} and DefaultLanguage "de", an existing code gets its
            ' "fr" column updated, while a new code is inserted with the value in its "de" column.
            Using cmd As IDbCommand = GetUpdateCommand(pstrSprachcode, value, TwoLetterIsoLanguageName)
              Using cmd.Connection
                cmd.ExecuteNonQuery()
              End Using
            End Using
            ResetCache()
          Else
            Using cmd As IDbCommand = GetInsertCommand(pstrSprachcode, value, DefaultLanguage)
              Using cmd.Connection
                cmd.ExecuteNonQuery()
              End Using
            End Using
            ResetCache()
          End If
        End SyncLock
      End Set
    End Property

    ''' <summary>Ermittelt einen Text.</summary>
    ''' <param name="pstrSprachcode"></param>
    ''' <param name="pstrDefaultText">Default Text der zurückgegeben wird wenn Schlüssel nicht gefunden wurde.</param>
    Public ReadOnly Property Text(ByVal pstrSprachcode As String, ByVal pstrDefaultText As String) As String
      Get
        ' An empty or Nothing code gives "" before any lookup. A hit in the first language is
        ' returned unchanged. A hit in a later language is returned with "~" in front when
        ' MarkFallBackText is set. With no hit at all the result is "#" plus the code if no
        ' default text is given, otherwise the default text with "~" in front (MarkFallBackText)
        ' or "#" in front (DefaultLanguage differs from the current language). With an empty
        ' language list no loop runs and the result is Nothing.
        CheckLanguage()

        If String.IsNullOrEmpty(pstrSprachcode) Then Return ""

        If ShowLanguageCodes Then Return "#" & pstrSprachcode

        Dim strGefundenerText As String
        Dim ti As TranslationTextInfo

        'Zuerst die genaue Suche
        If mSetting.CachingEnabled Then
          ti = GetTextInFallBackListeCache(pstrSprachcode)
        Else
          ti = GetTextInFallbackListe(pstrSprachcode)
        End If

        'Hat gefunden, dann anzeigen
        If ti.IsPrioTranslation Then
          Return ti.TranslationText
        Else
          'Gefundenen Text formatieren
          If ti.TranslationText Is Nothing Then
            'da msg-Text nicht gefunden, anzeigen, daß die fehlt und int. Text erzeugen

            If String.IsNullOrEmpty(pstrDefaultText) Then
              strGefundenerText = "#" & pstrSprachcode
            Else
              If MarkFallBackText Then
                strGefundenerText = "~" & pstrDefaultText
              Else
                strGefundenerText = pstrDefaultText
                ' Example: list {"en"}, DefaultLanguage "de", missing code "title" with default
                ' "Titel" gives "#Titel"; with list {"de"} it gives plain "Titel".
                If DefaultLanguage <> TwoLetterIsoLanguageName Then
                  strGefundenerText = "#" & strGefundenerText
                End If
              End If
            End If
          Else
            If MarkFallBackText Then
              strGefundenerText = "~" & ti.TranslationText
            Else
              strGefundenerText = ti.TranslationText
            End If
          End If


          'Falls nicht gefunden, dann 
          'wenn AutoAddMissingSPC aktiviert
          'Default-Wert eintragen um vergessene frühzeitig zu erkennen.
          If ti.TranslationText Is Nothing AndAlso mSetting.AutoAddMissingSPC AndAlso Not Exists(pstrSprachcode) Then
            Dim strValue As String
            If String.IsNullOrEmpty(pstrDefaultText) Then
              strValue = "#" & pstrSprachcode
            Else
              strValue = pstrDefaultText
            End If
            Text(pstrSprachcode) = strValue
          End If

          Return strGefundenerText
        End If
      End Get
    End Property

    ''' <summary>Ermittelt einen Text.</summary>
    ''' <param name="pbHtmlEncode">Gibt an ob Text encoded werden soll.</param>
    Public ReadOnly Property Text(ByVal pstrSprachcode As String, ByVal pbHtmlEncode As Boolean) As String
      Get
        ' This overload passes no default text; HtmlEncode escapes characters such as <, > and &
        ' for HTML output.
        If pbHtmlEncode Then
          Return HttpUtility.HtmlEncode(Me.Text(pstrSprachcode))
        Else
          Return Me.Text(pstrSprachcode)
        End If
      End Get
    End Property

    Public Sub DeleteLngCode(ByVal spc As String)
      ' Deletes the whole row of the code, i.e. its text in every language, and then drops the
      ' cached dictionaries.
      Using cmd = GetDeleteCommand(spc)
        Using cmd.Connection
          cmd.ExecuteNonQuery()
        End Using
      End Using
      ResetCache()
    End Sub

    Public Sub ResetCache()
      Dim strContextKey As String

      CheckLanguage()

      ' Outside the web the Clear call sits inside this loop, so an empty language list leaves the
      ' instance dictionary untouched.
      For Each str As String In TwoLetterIsoLanguageNames
        strContextKey = mkPrefix & "_" & mSetting.Name & ".cache_" & str

        If Not UseHttpContextIfAvailable OrElse HttpContext.Current Is Nothing Then
          ' Outside the web this clears every language at once, while the web branch removes
          ' the languages in the current list and then every other cached language of this setting.
          SyncLock Me
            mdictCache.Clear()
          End SyncLock
        Else
          HttpContext.Current.Cache.Remove(strContextKey)
        End If
      Next
      If UseHttpContextIfAvailable AndAlso HttpContext.Current IsNot Nothing Then RemoveAllCachedLanguages()
    End Sub

    Private Sub RemoveAllCachedLanguages()
      Dim strPrefix As String = mkPrefix & "_" & mSetting.Name & ".cache_"
      Dim lstKeys As New List(Of String)
      ' Keys are collected in a first pass and removed in a second, so the cache is not changed
      ' while it is being enumerated. The ordinal prefix includes ".cache_", so for setting "main"
      ' the key "nova.language_main2.cache_de" is kept.
      For Each entry As DictionaryEntry In HttpContext.Current.Cache
        Dim strKey As String = TryCast(entry.Key, String)
        If strKey IsNot Nothing AndAlso strKey.StartsWith(strPrefix, StringComparison.Ordinal) Then lstKeys.Add(strKey)
      Next
      For Each strKey As String In lstKeys
        HttpContext.Current.Cache.Remove(strKey)
      Next
    End Sub

    ''' <summary>
    ''' Writes to the language column given by the caller, not to the current list; there is no
    ''' existence check, so an unknown code updates no rows. The caches are reset afterwards.
    ''' </summary>
    Public Sub UpdateLngCode(ByVal pstrSpc As String, ByVal neuerText As String, ByVal languageIsoCode As String)
      Using cmd As IDbCommand = GetUpdateCommand(pstrSpc, neuerText, languageIsoCode)
        Using cmd.Connection
          cmd.ExecuteNonQuery()
        End Using
      End Using
      ResetCache()
    End Sub

#Region " DB Code "
    Private Function GetConnection() As IDbConnection
      ' Returns an opened connection that the caller owns; every caller disposes it through Using
      ' cmd.Connection or Using cn.
      GetConnection = mConnectionString.CreateConnection
      GetConnection.Open()
    End Function

    Private Sub SetConnectionString()
      ' A connection string set directly on the setting takes precedence; otherwise the named
      ' entry of the connectionStrings configuration is used. IsSql decides whether GetCommand
      ' creates a SqlCommand and which DELETE form is built.
      If String.IsNullOrEmpty(mSetting.ConnectionString) Then
        mConnectionString = New Utility.ConnectionString(System.Configuration.ConfigurationManager.ConnectionStrings(mSetting.ConnectionStringName).ConnectionString)
      Else
        mConnectionString = New Utility.ConnectionString(mSetting.ConnectionString)
      End If

      mbIsSQLServer = mConnectionString.IsSql
    End Sub

    Private Sub CheckLanguage()
      ' Only a Nothing list is rejected; an empty list passes. On the web the list is per request,
      ' so this throws in any request that has not set one.
      If TwoLetterIsoLanguageNames Is Nothing Then Throw New Exception("Language Klasse ist nicht korrekt initialisiert." & vbNewLine & "Für den aktuellen Request oder Anwendung ist noch keine Sprache definiert.")
    End Sub

    Private Shared Function QuoteName(ByVal pstrName As String) As String
      ' Wraps a name in brackets and doubles any closing bracket so it cannot end the identifier
      ' early: "de" becomes "[de]" and "a]b" becomes "[a]]b]".
      Return "[" & Replace(pstrName, "]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Runs one SELECT per language in list order, each with its own connection, and stops at the
    ''' first non-Nothing result. The flag turns False as soon as the first language is passed over:
    ''' with list {"fr","de"}, no "fr" value and "Hallo" in "de", the result is (False, "Hallo").
    ''' </summary>
    Private Function GetTextInFallbackListe(ByVal sprachCode As String) As TranslationTextInfo
      Dim translationText As String
      Dim hasPrioTranslation As Boolean = True

      For Each strLanguageName As String In TwoLetterIsoLanguageNames
        Using cmd As IDbCommand = GetSelectCommand(sprachCode, strLanguageName)
          Using cmd.Connection
            Dim dbRes As Object = DBConvert.ToString(cmd.ExecuteScalar)

            If dbRes IsNot Nothing Then
              translationText = CStr(dbRes)
              Exit For
            End If
          End Using
        End Using
        hasPrioTranslation = False
      Next

      Return New TranslationTextInfo(hasPrioTranslation, translationText)
    End Function

    ''' <summary>
    ''' Same walk as the uncached lookup, but against the per-language dictionaries. Null columns
    ''' are stored as Nothing, so such a code falls through to the next language, and keys match
    ''' regardless of case because GetCache builds the dictionaries with InvariantCultureIgnoreCase.
    ''' </summary>
    Private Function GetTextInFallBackListeCache(ByVal sprachCode As String) As TranslationTextInfo
      Dim hasPrioTranslation As Boolean = True
      Dim translationText As String = Nothing

      For Each strLanguageName As String In TwoLetterIsoLanguageNames
        If Cache(strLanguageName).ContainsKey(sprachCode) Then
          translationText = Cache(strLanguageName).Item(sprachCode)
          If translationText IsNot Nothing Then Exit For
        End If
        hasPrioTranslation = False
      Next

      Return New TranslationTextInfo(hasPrioTranslation, translationText)
    End Function

    ''' <summary>
    ''' For SQL Server the connection must be a SqlConnection, because DirectCast throws otherwise;
    ''' other providers create the command from their own connection.
    ''' </summary>
    Protected Overridable Function GetCommand(ByVal pstrCommand As String, ByVal pConnection As IDbConnection) As IDbCommand
      If mbIsSQLServer Then
        Return New SqlClient.SqlCommand(pstrCommand, DirectCast(pConnection, SqlClient.SqlConnection))
      Else
        GetCommand = pConnection.CreateCommand() : GetCommand.CommandText = pstrCommand
      End If
    End Function

    Protected Overridable Function GetDeleteCommand(ByVal pstrSprachcode As String) As IDbCommand
      Dim strSQL As String
      Dim cmd As IDbCommand

      Select Case mSetting.DBStructure
        Case Setting.DBStructureID.LanguagePerCol

          ' SQL Server gets "DELETE table WHERE"; every other provider gets the "DELETE * FROM"
          ' form.
          If mbIsSQLServer Then
            strSQL = "DELETE [" & mSetting.TableName & "] WHERE [" & mSetting.PrimaryField & "] = @Sprachcode"
          Else
            strSQL = "DELETE * FROM [" & mSetting.TableName & "] WHERE [" & mSetting.PrimaryField & "] = @Sprachcode"
          End If

          cmd = GetCommand(strSQL, GetConnection)

          Utility.DataFactory.AddParameter(cmd, "@Sprachcode", pstrSprachcode)
        Case Setting.DBStructureID.LanguagePerRow

          Throw New NotImplementedException("LanguagePerRow ist noch nicht realisiert")
        Case Else
          Throw New Exception("Unbekannte DBStructure [" & GetEnumValueName(mSetting.DBStructure) & "]")
      End Select
      Return cmd
    End Function

    Protected Overridable Function GetExistsCommand(ByVal pstrSprachcode As String) As IDbCommand
      Dim strSQL As String
      Dim cmd As IDbCommand

      Select Case mSetting.DBStructure
        Case Setting.DBStructureID.LanguagePerCol
          ' The ExecuteScalar result of COUNT(*) is converted with CInt by Exists.
          strSQL = "SELECT COUNT(*) FROM [" & mSetting.TableName & "] WHERE [" & mSetting.PrimaryField & "] = @Sprachcode"

          cmd = GetCommand(strSQL, GetConnection)

          Utility.DataFactory.AddParameter(cmd, "@Sprachcode", pstrSprachcode)
        Case Setting.DBStructureID.LanguagePerRow
          Throw New NotImplementedException("LanguagePerRow ist noch nicht realisiert")
        Case Else
          Throw New Exception("Unbekannte DBStructure [" & GetEnumValueName(mSetting.DBStructure) & "]")
      End Select
      Return cmd
    End Function

    Protected Overridable Function GetSelectCommand(ByVal pstrSprachcode As String, ByVal pstrTwoLetterISOLanguageName As String) As IDbCommand
      Dim strSQL As String
      Dim cmd As IDbCommand

      Select Case mSetting.DBStructure
        Case Setting.DBStructureID.LanguagePerCol

          ' Selects only the column named after the language, so each code in the language list
          ' must exist as a column of the table.
          strSQL = "SELECT " & QuoteName(pstrTwoLetterISOLanguageName) & " FROM [" & mSetting.TableName & "] WHERE [" & mSetting.PrimaryField & "] = @Sprachcode"
          cmd = GetCommand(strSQL, GetConnection)

          Utility.DataFactory.AddParameter(cmd, "@Sprachcode", pstrSprachcode)
        Case Setting.DBStructureID.LanguagePerRow
          Throw New NotImplementedException("LanguagePerRow ist noch nicht realisiert")
        Case Else
          Throw New Exception("Unbekannte DBStructure [" & GetEnumValueName(mSetting.DBStructure) & "]")
      End Select
      Return cmd
    End Function

    Protected Overridable Function GetInsertCommand(ByVal pstrSprachcode As String, ByVal pstrValue As String, ByVal pstrTwoLetterISOLanguageName As String) As IDbCommand
      Dim strSQL As String
      Dim cmd As IDbCommand

      Select Case mSetting.DBStructure
        Case Setting.DBStructureID.LanguagePerCol
          ' The create-date field name is appended without brackets, unlike the table and key
          ' names; DateTime.Today passes the current date with no time part.
          strSQL = "INSERT INTO [" & mSetting.TableName & "] ([" & mSetting.PrimaryField & "], " & QuoteName(pstrTwoLetterISOLanguageName)
          If mSetting.WriteCreateDate Then strSQL &= ", " & mSetting.CreateDateFieldName

          strSQL &= ") VALUES (@Sprachcode, @Value"
          If mSetting.WriteCreateDate Then strSQL &= ", @Datum"
          strSQL &= ")"

          cmd = GetCommand(strSQL, GetConnection)

          ' Parameters are added in the order their placeholders appear in the SQL text, which
          ' providers that bind by position (such as OleDb) rely on.
          Utility.DataFactory.AddParameter(cmd, "@Sprachcode", pstrSprachcode)
          Utility.DataFactory.AddParameter(cmd, "@Value", pstrValue)
          If mSetting.WriteCreateDate Then Utility.DataFactory.AddParameter(cmd, "@Datum", DateTime.Today)
        Case Setting.DBStructureID.LanguagePerRow
          Throw New NotImplementedException("LanguagePerRow ist noch nicht realisiert")
        Case Else
          Throw New Exception("Unbekannte DBStructure [" & GetEnumValueName(mSetting.DBStructure) & "]")
      End Select
      Return cmd
    End Function

    Protected Overridable Function GetUpdateCommand(ByVal pstrSprachcode As String, ByVal pstrValue As String, ByVal pstrTwoLetterISOLanguageName As String) As IDbCommand
      Dim strSQL As String
      Dim cmd As IDbCommand

      Select Case mSetting.DBStructure
        Case Setting.DBStructureID.LanguagePerCol
          strSQL = "UPDATE [" & mSetting.TableName & "] SET " & QuoteName(pstrTwoLetterISOLanguageName) & " = @Value WHERE [" & mSetting.PrimaryField & "] = @Sprachcode"
          cmd = GetCommand(strSQL, GetConnection)

          ' @Value is added before @Sprachcode because it comes first in the UPDATE text;
          ' providers that bind by position depend on this order.
          Utility.DataFactory.AddParameter(cmd, "@Value", pstrValue)
          Utility.DataFactory.AddParameter(cmd, "@Sprachcode", pstrSprachcode)
        Case Setting.DBStructureID.LanguagePerRow
          Throw New NotImplementedException("LanguagePerRow ist noch nicht realisiert")
        Case Else
          Throw New Exception("Unbekannte DBStructure [" & GetEnumValueName(mSetting.DBStructure) & "]")
      End Select
      Return cmd
    End Function

    Protected Overridable Function GetCache(ByVal pstrTwoLetterIsoLanguageName As String) As Dictionary(Of String, String)
      ' Loads every row of the table for one language into a dictionary that ignores case. DBNull
      ' values become Nothing, so lookups treat them as missing. If two keys are equal ignoring
      ' case, such as "Save" and "save", the row read last wins.
      Dim dictCache As New Dictionary(Of String, String)(StringComparer.InvariantCultureIgnoreCase)

      Using cn As IDbConnection = GetConnection()
        Dim df As New Utility.DataFactory(cn)
        Dim strSQL As String
        Dim dt As DataTable
        Dim strValueField As String

        Select Case mSetting.DBStructure
          Case Setting.DBStructureID.LanguagePerCol
            strSQL = "SELECT [" & mSetting.PrimaryField & "], " & QuoteName(pstrTwoLetterIsoLanguageName) & " FROM [" & mSetting.TableName & "]"
            dt = df.GetDataTable(strSQL)
            strValueField = pstrTwoLetterIsoLanguageName
          Case Setting.DBStructureID.LanguagePerRow
            ' This query expects one row per code and language with the literal columns SPC,
            ' Language and Value; for each row, the subquery fetches the Value of the same code in
            ' the requested language. Codes that appear in several rows collapse into one
            ' dictionary entry below.
            strSQL = "SELECT [" & mSetting.PrimaryField & "], " & _
                     "(SELECT [Value] FROM [" & mSetting.TableName & "] AS LC2" & _
                     "                                          WHERE LC2.SPC = [" & mSetting.TableName & "].SPC" & _
                     "                                          AND Language = @Language) AS [Value] " & _
                     "FROM [" & mSetting.TableName & "]"
            dt = df.GetDataTable(strSQL, "@Language", pstrTwoLetterIsoLanguageName)
            strValueField = "Value"
          Case Else
            Throw New Exception("Unbekannte DBStructure [" & GetEnumValueName(mSetting.DBStructure) & "]")
        End Select

        For Each row As DataRow In dt.Rows
          Dim key As String
          Dim value As String

          If row.Item(mSetting.PrimaryField) Is DBNull.Value Then
            key = CStr(row.Item(mSetting.PrimaryField))
          Else
            key = CStr(row.Item(mSetting.PrimaryField))
          End If

          If row.Item(strValueField) Is DBNull.Value Then
            value = Nothing
          Else
            value = CStr(row.Item(strValueField))
          End If

          If Not dictCache.ContainsKey(key) Then
            dictCache.Add(key, value)
          Else
            dictCache.Item(key) = value
          End If
        Next
      End Using

      Return dictCache
    End Function
#End Region


    ''' <summary>
    ''' Result of one lookup: IsPrioTranslation is True when the text came from the first language
    ''' (or the list was empty), and TranslationText is Nothing when no language had a value.
    ''' </summary>
    Private Class TranslationTextInfo

      Public Sub New(hasPrioTranlation As Boolean, translation As String)
        Me.IsPrioTranslation = hasPrioTranlation
        Me.TranslationText = translation
      End Sub

      Public ReadOnly Property IsPrioTranslation As Boolean

      Public ReadOnly Property TranslationText As String

    End Class
  End Class


  Public Class LanguageSection
    Inherits System.Configuration.ConfigurationSection

    ''' <summary>
    ''' Reads the "nova.tools/language" section; when it is absent, a new empty section is returned
    ''' instead of Nothing.
    ''' </summary>
    Public Shared Function GetLanguageSection() As LanguageSection
      Dim section As LanguageSection = DirectCast(System.Configuration.ConfigurationManager.GetSection("nova.tools/language"), LanguageSection)

      If section Is Nothing Then
        Return New LanguageSection
      Else
        Return section
      End If
    End Function

    Public Sub New()
      ' Registers the section type as its full type name plus the assembly's simple name.
      SectionInformation.Type = Me.GetType.FullName & ", " & Me.GetType.Assembly.GetName.Name
    End Sub

    <System.Configuration.ConfigurationProperty("settings")>
    Public Property Settings() As SettingElementCollection
      Get
        Return DirectCast(Me("settings"), SettingElementCollection)
      End Get
      Set(ByVal value As SettingElementCollection)
        Me("settings") = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Settings are keyed by their Name, and AddRemoveClearMap lets the configuration use add, remove
  ''' and clear elements.
  ''' </summary>
  <System.Configuration.ConfigurationCollection(GetType(Setting), CollectionType:=System.Configuration.ConfigurationElementCollectionType.AddRemoveClearMap)>
  Public Class SettingElementCollection
    Inherits System.Configuration.ConfigurationElementCollection

    Private mProperties As New System.Configuration.ConfigurationPropertyCollection

    Protected Overrides ReadOnly Property Properties As System.Configuration.ConfigurationPropertyCollection
      Get
        Return mProperties
      End Get
    End Property

    Public Overrides ReadOnly Property CollectionType As System.Configuration.ConfigurationElementCollectionType
      Get
        Return System.Configuration.ConfigurationElementCollectionType.AddRemoveClearMap
      End Get
    End Property

    Public Default Property Setting(ByVal pintIndex As Integer) As Setting
      Get
        Return DirectCast(Me.BaseGet(pintIndex), Setting)
      End Get
      Set(ByVal value As Setting)
        ' Replacing at an index removes the existing element first and then adds the new one at
        ' the same position.
        If Me.BaseGet(pintIndex) IsNot Nothing Then
          Me.BaseRemoveAt(pintIndex)
        End If
        Me.BaseAdd(pintIndex, value)
      End Set
    End Property
    ''' <summary>
    ''' Looks a setting up by its key (Name); for an unknown name BaseGet returns Nothing, which the
    ''' Language constructor turns into a ConfigurationErrorsException.
    ''' </summary>
    Public Default ReadOnly Property Setting(ByVal pstrName As String) As Setting
      Get
        Return DirectCast(Me.BaseGet(pstrName), Setting)
      End Get
    End Property

    Protected Overrides Function CreateNewElement() As System.Configuration.ConfigurationElement
      Return New Setting
    End Function

    Protected Overrides Function GetElementKey(element As System.Configuration.ConfigurationElement) As Object
      Return DirectCast(element, Setting).Name
    End Function

  End Class

End Namespace
