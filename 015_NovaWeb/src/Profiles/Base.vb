Option Explicit On 

Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.Configuration.WebConfigurationManager
Imports System.Net
Imports System.ComponentModel
Imports System.Guid
Imports System.Collections.Specialized
Imports Nova.Utility
Imports Nova.Utility.Encryption
Imports Nova.Tools
Imports Nova.DBUpdate

Namespace Profiles
    ''' <summary> Basisklasse für alle Profile </summary>
    <CodeDescription(2006, 11, 14, "devuser", "Basisklasse für alle Profile")> _
    <System.Reflection.DefaultMember("Expired")> _
    Public MustInherit Class Base

#Region "Member"

        Private mID As Object
        Private mdtTimeStamp As Date = Now
        Private mbSaved As Boolean
        Private mbUseSalting As Boolean
        Private mbUseGuid As Boolean
        Private mbUseTimeStamp As Boolean
        Private mRequiredCommands As StringCollection
        Protected mbExists As Boolean
        Protected mbRequired As Boolean
        Protected mrowProfile As DataRow
        Private mstrSQL As String
        Private mstrTableName As String
        Private mstrPrimaryKey As String
        Protected mFactory As Utility.DataFactory

#End Region

#Region "Subklassen"

        ''' <summary> Erstellt mit der Installation jeder Instanz der Tabelle webProfiles </summary>
        Public Class CreateWebProfiles
            Inherits BaseTask

            'Konstruktor
            Public Sub New()
                MyBase.New("webProfiles", 1, "Tabelle webProfiles anlegen")
            End Sub

            'Zu erledigende Aufgabe
            Public Overrides Sub Update()
                'Prüfen ob sich wirklich um auf Jet-Datenbanksysteme handelt
                If Me.DataFactory.IsJet Then
                    Throw New NotImplementedException("Für Access noch nicht implementiert!")
                End If

                'erstellen
                Dim strSQL As String = "CREATE TABLE dbo.webProfiles " _
                & vbTab & "(" _
                & vbTab & "SysProfileID int NOT NULL, " _
                & vbTab & "SysFirstAccess datetime NULL, " _
                & vbTab & "SysCountAccess int NULL, " _
                & vbTab & "SysLastAccess datetime NULL, " _
                & vbTab & "IP nvarchar(15) NULL, " _
                & vbTab & "SysUserID int NULL " _
                & vbTab & ")  ON [PRIMARY] ; " _
                & "ALTER TABLE dbo.webProfiles ADD CONSTRAINT " _
                & vbTab & "PK_webProfiles PRIMARY KEY CLUSTERED " _
                & vbTab & "( " _
                & vbTab & "SysProfileID " _
                & vbTab & ") ON [PRIMARY]"
                Me.DataFactory.Executer(strSQL).NonQuery()
            End Sub
        End Class

#End Region

#Region "Constructor"

        ''' <summary>Initialisiert die Instanz</summary>
        Protected Sub New()
            Me.New(Setting("TableName"), Setting("PrimaryKey"))
        End Sub

        ''' <summary>Initialisiert die Instanz</summary>
        Protected Sub New(ByVal pstrTableName As String, ByVal pstrPrimaryKey As String)
            MyBase.New()

            'lesen den Namen der Tabelle welche das Profile repräsentiert
            If N2Str(pstrTableName).Length = 0 Then
                mstrTableName = "webProfiles"
            Else
                mstrTableName = pstrTableName
            End If

            'lesen den Namen des Primärschlüssels der Profiletabelle
            If N2Str(pstrPrimaryKey).Length = 0 Then
                mstrPrimaryKey = "SysProfileID"
            Else
                mstrPrimaryKey = pstrPrimaryKey
            End If

            'lesen und setzen die Verbindung
            Dim strConnection As String = Setting("Connection")
            Dim item As String
            Dim connStr As Utility.ConnectionString
            If strConnection Is Nothing = False Then
                connStr = New Utility.ConnectionString(strConnection)
                Me.Connection = connStr.CreateConnection
                connStr = Nothing
            End If

            'erstellen die benötigen Kommandos
            mRequiredCommands = New StringCollection
            For Each item In N2Str(Setting("RequiredCommands")).ToUpper.Split(";"c)
                If mRequiredCommands.Contains(item) = False Then mRequiredCommands.Add(item)
            Next

            'lesen und setzen die anderen Attribute, welche sich aus den Einstellungen ergeben
            mbUseSalting = N2Str(Setting("UseSalting")) = "1"
            mbUseGuid = N2Str(Setting("UseGuid")) = "1"
            mbUseTimeStamp = N2Str(Setting("UseTimeStamp")) <> "0"
        End Sub

        ''' <summary>Initialisiert die Instanz und öffnet das Profile</summary>
        Public MustOverride Sub Initialize()

#End Region

#Region "ID & Setting"

        ''' <summary>Gibt die ID des Profiles zurück oder setzt diese</summary>
        Public Property ID() As Object
            Get
                Return mID
            End Get
            Set(ByVal pValue As Object)
                mID = pValue
            End Set
        End Property

        ''' <summary>Gibt zurück ob die Instanz initialisiert wurde</summary>
        Public ReadOnly Property Initialized() As Boolean
            Get
                Return Row Is Nothing = False
            End Get
        End Property

        ''' <summary>Gibt zurück ob Relation existiert oder nicht</summary>
        Public ReadOnly Property Exists() As Boolean
            Get
                Return mbExists
            End Get
        End Property

        ''' <summary>Gibt die Profile-Row zurück, d.h. Informationen des Profiles. Die Zeile kann sich auch in einer unväliden Form befinden!</summary>
        Public ReadOnly Property Row() As DataRow
            Get
                Return mrowProfile
            End Get
        End Property

        ''' <summary> Gibt zurück ob der Profile "Benötigt" wird oder legt dies fest </summary>
        Public Property Required() As Boolean
            Get
                Return mbRequired
            End Get
            Set(ByVal pValue As Boolean)
                mbRequired = pValue
            End Set
        End Property

        ''' <summary> Gibt die Liste von Befehlen zurück, welche den Zugriff auf ein Profile erfordern </summary>
        Public ReadOnly Property RequiredCommands() As StringCollection
            Get
                Return mRequiredCommands
            End Get
        End Property

#End Region

#Region "Zeitstempel"

        ''' <summary> Gibt das Datum zurück, wann dieses Profile das letzte Mal abgerufen wurde </summary>
        Public ReadOnly Property LastAccess() As Date
            Get
                Dim strSQL As String = "SELECT SysLastAccess FROM " & mstrTableName & " WHERE " & mstrPrimaryKey & "=@MyProfileId"
                Return Factory.Executer(strSQL, "@MyProfileID", ID).ToDate
            End Get
        End Property

        ''' <summary> Gibt jenes Datum zurück, an welchem diese Instanz des Profiles initialisiert wurde </summary>
        Public ReadOnly Property TimeStamp() As Date
            Get
                Return mdtTimeStamp
            End Get
        End Property

        ''' <summary> Gibt die vergangene zeitspanne seit der Erstellung dieses Profiles zurück </summary>
        Public ReadOnly Property TimeStampElapsed() As TimeSpan
            Get
                Return Now.Subtract(TimeStamp)
            End Get
        End Property

        ''' <summary> Gibt zurück ob das Profile abgelaufen ist oder nicht. Bei dieser Prüfung gibt es 60 Minuten als Timeout </summary>
        Public ReadOnly Property Expired() As Boolean
            Get
                Return Expired(60)
            End Get
        End Property

        ''' <summary> Gibt zurück ob das Profile abgelaufen ist oder nicht </summary>
        Public ReadOnly Property Expired(ByVal pintMinutes As Integer) As Boolean
            Get
                Return Expired(New TimeSpan(0, pintMinutes, 0))
            End Get
        End Property

        ''' <summary> Gibt zurück ob das Profile abgelaufen ist oder nicht </summary>
        Public ReadOnly Property Expired(ByVal pintInterval As Integer, ByVal pstrTimeScale As String) As Boolean
            Get
                Dim dt As Date = Now

                'Versetzen
                pintInterval *= -1
                Select Case pstrTimeScale
                    Case "d" : dt = dt.AddDays(pintInterval)
                    Case "M" : dt = dt.AddMonths(pintInterval)
                    Case "y" : dt = dt.AddYears(pintInterval)
                    Case "h" : dt = dt.AddHours(pintInterval)
                    Case "m" : dt = dt.AddMinutes(pintInterval)
                    Case "s" : dt = dt.AddSeconds(pintInterval)
                    Case "ms" : dt = dt.AddMilliseconds(pintInterval)
                    Case "t" : dt = dt.AddTicks(pintInterval)
                End Select
                Return dt.CompareTo(Me.LastAccess) = 1
            End Get
        End Property

        ''' <summary> Gibt zurück ob das Profil abgelaufen ist. Die Prüfung bezieht sich auf den Zeitpunkt der letzten Abfrage </summary>
        Public ReadOnly Property Expired(ByVal pTimeSpan As TimeSpan) As Boolean
            Get
                Dim dt As Date = Now
                dt = DateTime.Now.Subtract(pTimeSpan)
                Return dt.CompareTo(Me.LastAccess) = 1
            End Get
        End Property

#End Region

#Region "Attributes"

        ''' <summary> Gibt das in der Datenbank vorhandene Attribut zurück </summary>
        Public ReadOnly Property Attributes(ByVal pstrAttribute As String) As String
            Get
                If Me.Initialized Then
                    Select Case pstrAttribute
                        Case "ID" : Return ID.ToString
                        Case "EXISTS" : Return CInt(Me.Initialized).ToString
                        Case Else
                            If Row.Table.Columns.Contains(pstrAttribute) Then
                                Return N2Str(Row(pstrAttribute))
                            Else
                                Return ""
                            End If
                    End Select
                Else
                    Return ""
                End If
            End Get
        End Property

#End Region

#Region "Salting"

        ''' <summary>Gibt zurück ob das Profile bereits gespeichert wurde oder nicht</summary>
        Public ReadOnly Property Saved() As Boolean
            Get
                Return mbSaved
            End Get
        End Property

        ''' <summary>Legt optional fest, ob zum Verschlüsseln des Profile-IDs gesalzen wird (Standard = 1)</summary>
        Public Property UseSalting() As Boolean
            Get
                Return mbUseSalting
            End Get
            Set(ByVal pValue As Boolean)
                mbUseSalting = pValue
            End Set
        End Property

        ''' <summary>Gibt zurück ob Ids mit Datumswerten kombiniert und DANACH verschlüsselt werden</summary>
        Public Property UseTimeStamp() As Boolean
            Get
                Return mbUseTimeStamp
            End Get
            Set(ByVal pValue As Boolean)
                mbUseTimeStamp = pValue
            End Set
        End Property

        ''' <summary>Gibt zurück ob GUIDs als ProfileID verwendet werden, oder Zahlen</summary>
        Public Property UseGuid() As Boolean
            Get
                Return mbUseGuid
            End Get
            Set(ByVal pValue As Boolean)
                mbUseGuid = pValue
            End Set
        End Property

        ''' <summary> Gibt die ID verschlüsselt zurück oder setzt diese. </summary>
        Public Property SaltedID() As String

            'Get
            Get
                Dim strID As String

                'bereiten die ID vor
                If mbUseTimeStamp Then
                    strID = ID.ToString & "#" & GetTimeStamp(mdtTimeStamp, "")
                Else
                    strID = ID.ToString
                End If

                'verschlüssel die ID ggf.
                If mbUseSalting Then
                    Return Encrypt(strID, Salt)
                Else
                    Return strID
                End If
            End Get

            'Set
            Set(ByVal pstrID As String)
                Dim strID As String = HttpUtility.UrlDecode(pstrID)
                Dim lastPos As Integer = strID.IndexOf("#")
                If pstrID.Length > 0 Then
                    'prüfen ob die ID eine TimeStamp enthält (mit Salting wird nur die verschlüsselte ID angenommen)
                    If lastPos > -1 AndAlso Not mbUseSalting Then
                        Dim strTimeStamp As String = strID.Substring(lastPos + 1)
                        Me.mdtTimeStamp = GetDateFromTimeStamp(strTimeStamp)

                        'rufen die eigene Procedur auf damit nun die ID extrahiert wird
                        SaltedID = strID.Substring(0, lastPos)

                        'prüfen ob der String eine GUID ist
                    ElseIf Not mbUseSalting AndAlso IsValidGUID(pstrID) Then
                        If mbUseGuid Then
                            mID = New System.Guid(pstrID)
                        Else
                            mID = New System.Guid(pstrID).GetHashCode
                        End If
                    ElseIf Not mbUseSalting AndAlso IsNumeric(pstrID) Then
                        If mbUseGuid Then
                            Throw New InvalidOperationException
                        Else
                            mID = CInt(Val(pstrID))
                        End If
                    Else
                        If mbUseSalting Then
                            'die entschlüsselte ID wird ungesalzen gelesen
                            Dim strPlain As String = Decrypt(pstrID, Salt)
                            mbUseSalting = False
                            Try
                                SaltedID = strPlain
                            Finally
                                mbUseSalting = True
                            End Try
                        End If
                    End If
                Else
                    mID = Nothing
                End If
            End Set
        End Property

#End Region

#Region "Datenunterstützung"

        ''' <summary>Gibt das zum Arbeiten des Websites relevante Connection-Objekt zurück</summary>
        Public Overridable Property Connection() As IDbConnection
            Get
                Return mFactory.Connection
            End Get
            Set(ByVal Value As IDbConnection)
                mFactory = New Utility.DataFactory(Value)
            End Set
        End Property

        ''' <summary>Lesen die Connectionstring</summary>
        Public ReadOnly Property Factory() As Utility.DataFactory
            Get
                Return mFactory
            End Get
        End Property

        ''' <summary>Gibt ein Connectionstring-Objekt zurück, welches die Zeichenfolge des derzeit verwendeten Connection-Objekts widerspiegelt</summary>
        Public ReadOnly Property ConnectionString() As Utility.ConnectionString
            Get
                If Connection Is Nothing Then Return Nothing
                Return New Utility.ConnectionString(Me.Connection.ConnectionString)
            End Get
        End Property

        ''' <summary> Gibt die Tabelle zurück, welches das Profile beinhaltet </summary>
        Public Property TableName() As String
            Get
                Return mstrTableName
            End Get
            Set(ByVal value As String)
                mstrTableName = value
            End Set
        End Property

        ''' <summary> Gibt das Feld zurück, welches den Primärschlüssel repräsentiert </summary>
        Public Property PrimaryKey() As String
            Get
                Return mstrPrimaryKey
            End Get
            Set(ByVal value As String)
                mstrPrimaryKey = value
            End Set
        End Property
#End Region

#Region "Shared"

        ''' <summary>Gibt vom WebConfig den Value des AppSettings zurück</summary>
        Public Shared Function Setting(ByVal pstrSetting As String) As String
            Return AppSettings("Profile" & pstrSetting)
        End Function

        ''' <summary>Gibt die IP des Aktuellen Requests zurück</summary>
        Public Shared Function IP() As IPAddress
            Return IPAddress.Parse(Context.Request.ServerVariables("REMOTE_ADDR"))
        End Function

        ''' <summary>Gibt die derzeitige Context zurück</summary>
        Public Shared Function Context() As HttpContext
            Return HttpContext.Current
        End Function

        ''' <summary>Gibt die Angaben über den jeweilgien Browser zurück</summary>
        Public Shared Function Browser() As HttpBrowserCapabilities
            Return Context.Request.Browser
        End Function

        ''' <summary>Gibt jenen String zurück, welcher als Salt von der Instanz verwendet wird</summary>
        Public Shared Function Salt() As String
            Return "_+#" & Browser.Browser
        End Function

#End Region

#Region "Speichern"

        ''' <summary> Initialisiert die Instanz und öffnet dabei das Profile </summary>
        Public Sub Open()
            Dim cmd As IDbCommand = Nothing
            Dim dt As DataTable

            Try
                mstrSQL = GetProfileSQL()
                cmd = Me.Factory.GetCommand(mstrSQL, "@MyProfileID", ID)
                dt = Me.Factory.GetDataTable(cmd)
                mbSaved = dt.Rows.Count > 0

                'holen die erste Zeile falls exsitent
                If mbSaved Then
                    mrowProfile = dt.Rows(0)

                    'fügen eine neue Zeile hinzu
                Else
                    mrowProfile = dt.NewRow
                    dt.Rows.Add(mrowProfile)
                End If

            Catch ex As Exception
                Throw
            Finally
                Utility.DataFactory.Dispose(cmd)
            End Try
        End Sub

        ''' <summary> Aktualisiert das Profile in der Datenbank </summary>
        Public Sub Update()
            Dim cmd As IDbCommand = Nothing

            Try
                With mrowProfile
                    Dim col As DataColumn = .Table.Columns(mstrPrimaryKey)
                    If IsDBNull(.Item(col)) Then
                        If ID.Equals(System.Guid.Empty) Then ID = NewID()
                        .Item(col) = ID
                        .Item("sysFirstAccess") = Now
                    End If
                    If .Table.Columns.Contains("IP") Then .Item("IP") = IP().ToString
                    If .Table.Columns.Contains("Browser") Then
                        Dim strBrowser As String = Browser.Browser
                        Dim intMaxLength As Integer = mrowProfile.Table.Columns("Browser").MaxLength
                        If intMaxLength > -1 AndAlso strBrowser.Length > intMaxLength Then strBrowser = strBrowser.Substring(0, intMaxLength)
                        .Item("Browser") = strBrowser
                    End If
                End With

                cmd = Me.Factory.GetCommand(mstrSQL, "@MyProfileID", ID)
                Me.Factory.Update(cmd, mrowProfile.Table)
                mbSaved = True

            Catch ex As Exception
                Throw
            Finally
                Utility.DataFactory.Dispose(cmd)
            End Try
        End Sub

        ''' <summary> Aktualisiert die Anzahl der Zugriffe </summary>
        Public Sub UpdateAccessCount()

            'prüfen ob das Profile gespeichert wurde
            If Saved Then
                Dim strSQL As String
                If Factory.IsJet Then
                    strSQL = "UPDATE [" & mstrTableName & "] SET SysCountAccess = Iif(IsNull(SysCountAccess), 0, SysCountAccess) + 1, SysLastAccess=Now() WHERE " & Me.mstrPrimaryKey & "=@PushMyId"
                Else
                    strSQL = "UPDATE [" & mstrTableName & "] SET SysCountAccess = IsNull(SysCountAccess, 0) + 1, SysLastAccess=GetDate() WHERE " & Me.mstrPrimaryKey & "=@PushMyId"
                End If
                Me.Factory.Executer(strSQL, "@PushMyId", ID).NonQuery()

                'geben ein Fehler aus
            Else
                Throw New InvalidOperationException("Record for [" & Me.GetType.Name & "]-profile has not been saved to Table [" & mstrTableName & "] in Database [" & ConnectionString.DataSource & "]!" & vbNewLine & "Method [UpdateAccessCount] failed!" & vbNewLine & vbNewLine & "This error frequently occurs, if a developer calls the Method [UpdateAccessCount] prior to calling Method [Update]. Please note, that the [Saved]-Property provides information if the profile-record has been saved via [Update].")
            End If
        End Sub

        ''' <summary>Gibt eine neue ID zurück</summary>
        Public Function NewID() As Object
            If mbUseGuid Then
                NewID = System.Guid.NewGuid()
            Else
                NewID = System.Guid.NewGuid().GetHashCode
            End If
        End Function

        Private mstrProfileCommand As String
        'erstellen das SQL welches für die Aktualisierung des Profile benötigt wird
        Private Function GetProfileSQL() As String

            'prüfen ob die SQL-Anweisung bereits erzeugt sein
            If mstrProfileCommand Is Nothing Then

                'holen die Schemainformationen
                Dim Schema As DataTable = mFactory.GetSchema(mstrTableName)

                'prüfen jene Spalten welche gespeichert werden sollen
                For Each col As DataColumn In Schema.Columns
                    Select Case col.ColumnName.ToUpper

                        'überspringen SysLastAccess und SysCountAccess da diese Werte
                        'nur mittels Push-Methoden gesetzt werden dürfen
                        Case "SYSLASTACCESS", "SYSCOUNTACCESS"

                        Case Else
                            If mstrProfileCommand Is Nothing = False Then mstrProfileCommand &= ", "
                            mstrProfileCommand &= "[" & col.ColumnName & "]"
                    End Select
                Next
                mstrProfileCommand = "SELECT " & mstrProfileCommand & " FROM " & mstrTableName & " WHERE " & mstrPrimaryKey & "=@MyProfileID"
            End If
            Return mstrProfileCommand
        End Function

        'Gibt zurück ob das zuverwendede ID bereits vorhanden ist
        Protected Function IDExists(ByVal pID As Object) As Boolean
            Dim strSQL As String = "SELECT Count(*) FROM [" & mstrTableName & "] WHERE [" & mstrPrimaryKey & "]=@MyProfileID"
            Return mFactory.Executer(strSQL, "@MyProfileID", pID).ToBoolean
        End Function

        'Gibt eine ID zurück welche nicht vorhanden ist
        Protected Function PreventSpoofingID(ByVal pID As Object) As Object
            Dim ProfileID As Object = pID

            'überprüfen ob die pID bereits vorhanden ist
            Do While IDExists(ProfileID)
                ProfileID = NewID()
            Loop
            Return ProfileID
        End Function

        'Wandelt einen Timestamp in ein Datum um
        Private Function GetDateFromTimeStamp(ByVal pstrStamp As String) As Date
            Return New Date( _
                                Integer.Parse(pstrStamp.Substring(0, 4)), _
                                Integer.Parse(pstrStamp.Substring(4, 2)), _
                                Integer.Parse(pstrStamp.Substring(6, 2)), _
                                Integer.Parse(pstrStamp.Substring(8, 2)), _
                                Integer.Parse(pstrStamp.Substring(10, 2)), _
                                Integer.Parse(pstrStamp.Substring(12, 2)), _
                                Integer.Parse(pstrStamp.Substring(14, 4)))
        End Function

#End Region

    End Class

End Namespace
