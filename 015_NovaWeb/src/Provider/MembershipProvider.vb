' ASP.NET membership provider that runs configurable SQL commands against a connection string
' named in the provider's config section. Initialize reads and removes each recognised attribute,
' supplies default SQL for clear-text validation and password lookup, and then rejects any
' attribute that is left over. ValidateUser chooses a clear-text SQL comparison or a hash
' verification according to the configured password format. ChangePassword and ResetPassword both
' write through UpdatePassword, which hashes the new password first when the format is Hashed.
' Each database access opens a fresh connection through GetConnection and disposes it when the
' call ends, and GetCommand builds an OleDb command when the connection string is a Jet source.
Imports System.Web.Hosting
Imports System.Web.Security
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Configuration.Provider
Imports Nova.Utility
Imports Nova.LoggingProvider
Imports System.Data
Imports System.Collections.Specialized
Imports PELNOVAN.Tools.Extensions
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Encryption

Namespace Provider
    Public Class MembershipProvider
        Inherits System.Web.Security.MembershipProvider

#Region " Defines "
        ''' <summary>
        ''' Attribute names in the provider's config section; each one is removed from config once
        ''' read, so CheckConfig does not report it as unknown.
        ''' </summary>
        Private Const GetPasswordCommandConfigKey As String = "getPasswordCommand"
        Private Const GetUserCommandConfigKey As String = "getUserCommand"
        Private Const PasswordFormatConfigKey As String = "passwordFormat"
#End Region ' Defines

        ''' <summary>
        ''' name des Providers
        ''' </summary>
        Private mstrName As String

        ''' <summary>
        ''' Name der Applikation
        ''' </summary>
        Private mstrApplicationName As String

        ''' <summary>
        ''' DB-Verbindungsstring
        ''' </summary>
        Private mConnectionString As ConnectionString

        ''' <summary>
        ''' SQL-Command für undate bzw. change Password
        ''' </summary>
        Private mstrChangePasswordCommand As String

        ''' <summary>
        ''' SQL-Command zum Username+aktuellen Passwort Prüfen
        ''' </summary>
        Private mstrValidateUserCommand As String

        ''' <summary>
        ''' SQL-Command zum Selektieren des Passwortes
        ''' </summary>
        Private _getPasswordCommand As String

        ''' <summary>
        ''' SQL-Command zum Selektieren des MembershipUser-Datensatzes
        ''' </summary>
        Private mstrGetUserCommand As String

        ''' <summary>
        ''' Minimale Anzahl Nicht-Buchstaben, die Passwort enthalten muss.
        ''' </summary>
        Private mintMinRequiredNonAlphanumericCharacters As Integer

        ''' <summary>
        ''' Minimale Anzahl Zeichen, die Passwort enthalten muss.
        ''' </summary>
        Private mintMinRequiredPasswordLength As Integer

        ''' <summary>
        ''' Passwortformat
        ''' </summary>
        Private _passwordFormat As MembershipPasswordFormat

        ''' <summary>
        ''' Initialisieren des Providers
        ''' </summary>
        Public Overrides Sub Initialize(ByVal name As String, ByVal config As Specialized.NameValueCollection)
            ' The base call stores the provider name and removes the standard description
            ' attribute, so CheckConfig later does not flag it.
            MyBase.Initialize(name, config)

            ' In Abstimmung mit der Microsoft-implementierung wird _
            ' auch für Root-Element ein Attribute "applicationName" _
            ' entgegengenommen
            mstrApplicationName = config("applicationName")

            ' Without applicationName the application's virtual path is used, e.g. "/" for a site
            ' at the web root.
            If (String.IsNullOrEmpty(mstrApplicationName)) Then
                mstrApplicationName = HostingEnvironment.ApplicationVirtualPath
            End If

            ' Removed even when it was absent, because only unrecognised keys may remain for
            ' CheckConfig.
            config.Remove("applicationName")

            ' A missing attribute and a name that is not listed under connectionStrings both stop
            ' initialization with a ProviderException.
            If (String.IsNullOrEmpty(config("connectionStringName"))) Then
                Throw New ProviderException("[connectionStringName] ist nicht angegeben")
            ElseIf (ConfigurationManager.ConnectionStrings(config("connectionStringName")) Is Nothing) Then
                Throw New ProviderException("Der Connectionstring [" & config("connectionStringName") & "(connectionStringName)" & vbCrLf & "ist nicht vorhanden")
            End If

            ' The wrapper holds the raw string; it later creates each connection and reports
            ' whether the source is Jet, which decides the command type in GetCommand.
            mConnectionString = New ConnectionString(ConfigurationManager.ConnectionStrings(config("connectionStringName")).ConnectionString)
            config.Remove("connectionStringName")

            ' A configured command replaces the default; the default counts Benutzer rows matching
            ' the e-mail and the password, comparing the password case-sensitively, and
            ' ValidateUserClear treats exactly one counted row as success.
            If Not (String.IsNullOrEmpty(config.Item("validateUserCommand"))) Then
                mstrValidateUserCommand = config.Item("validateUserCommand")
                config.Remove("validateUserCommand")
            Else
                mstrValidateUserCommand = "SELECT COUNT(*) FROM Benutzer WHERE Email = @Username AND Kennwort = @Password COLLATE Latin1_General_CS_AS"
            End If

            ' The default query returns the stored Kennwort for the e-mail; ValidateUserHashed
            ' verifies the entered password against this value.
            If Not (String.IsNullOrEmpty(config.Item(GetPasswordCommandConfigKey))) Then
                _getPasswordCommand = config.Item(GetPasswordCommandConfigKey)
                config.Remove(GetPasswordCommandConfigKey)
            Else
                _getPasswordCommand = "SELECT Kennwort FROM Benutzer WHERE Email = @Username"
            End If

            ' There is no default here, so GetUser throws on every call when this attribute is
            ' absent.
            If Not (String.IsNullOrEmpty(config.Item(GetUserCommandConfigKey))) Then
                mstrGetUserCommand = config.Item(GetUserCommandConfigKey)
                config.Remove(GetUserCommandConfigKey)
            End If

            ' There is no default here either; ChangePassword throws when the command is missing.
            If Not (String.IsNullOrEmpty(config.Item("changePasswordCommand"))) Then
                mstrChangePasswordCommand = config.Item("changePasswordCommand")
                config.Remove("changePasswordCommand")
            End If

            ' Integer.Parse throws on a non-numeric value; without the attribute, one
            ' non-alphanumeric character is required.
            If Not (String.IsNullOrEmpty(config.Item("minRequiredNonAlphanumericCharacters"))) Then
                mintMinRequiredNonAlphanumericCharacters = Integer.Parse(config.Item("minRequiredNonAlphanumericCharacters"))
                config.Remove("minRequiredNonAlphanumericCharacters")
            Else
                mintMinRequiredNonAlphanumericCharacters = 1
            End If

            ' Without the attribute the minimum is 6; ResetPassword generates passwords of twice
            ' this length.
            If Not (String.IsNullOrEmpty(config.Item("minRequiredPasswordLength"))) Then
                mintMinRequiredPasswordLength = Integer.Parse(config.Item("minRequiredPasswordLength"))
                config.Remove("minRequiredPasswordLength")
            Else
                mintMinRequiredPasswordLength = 6
            End If

            If Not (String.IsNullOrEmpty(config.Item(PasswordFormatConfigKey))) Then
                ' Encrypted is rejected here during initialization, so configuration alone never
                ' leads ValidateUser into its Encrypted branch.
                _passwordFormat = config.Item(PasswordFormatConfigKey).ParseToEnum(Of MembershipPasswordFormat)(True)
                If _passwordFormat = MembershipPasswordFormat.Encrypted Then
                    Throw New NotSupportedException("passwordFormat=Encrypted wird nicht unterstützt")
                End If
                config.Remove(PasswordFormatConfigKey)
            Else
                ' Without the attribute, passwords are stored and compared as plain text.
                _passwordFormat = MembershipPasswordFormat.Clear
            End If

            ' Must run last, after every recognised key has been removed from config.
            CheckConfig(config)
        End Sub

        ''' <summary>
        ''' Throws a ProviderException naming all remaining keys joined by "; ", e.g. leftover keys
        ''' a and b give "Unbekannte Konfigurationsattribute: a; b"; an empty collection passes
        ''' silently.
        ''' </summary>
        Private Sub CheckConfig(ByVal config As Specialized.NameValueCollection)
            Dim strUnkown As String

            If (config.Count <> 0) Then
                For Each s As String In config.AllKeys
                    If (String.IsNullOrEmpty(strUnkown) = False) Then
                        strUnkown += "; "
                    End If
                    strUnkown += s
                Next
                Throw New ProviderException("Unbekannte Konfigurationsattribute: " & strUnkown)
            End If
        End Sub

        ''' <summary>
        ''' Name der Applikation
        ''' </summary>
        Public Overrides Property ApplicationName() As String
            Get
                Return mstrApplicationName
            End Get
            Set(ByVal value As String)
                mstrApplicationName = value
            End Set
        End Property

        ''' <summary>
        ''' Passwort ändern
        ''' </summary>
        Public Overrides Function ChangePassword(ByVal username As String, _
                                                 ByVal oldPassword As String, _
                                                 ByVal newPassword As String) As Boolean

            ' The old password is checked through ValidateUser, so this check follows the
            ' configured format (clear-text SQL or hash).
            If (ValidateUser(username, oldPassword) = False) Then
                ' Warum??? weil false vom GUI ausgewertet wird
                ' - entweder ist das hash vom oldpasswort falsch
                ' - oder gar kein passwort vorhamden
                Return False
            End If

            ' A new password that fails the length or character rule also yields False rather than
            ' an exception.
            If (CheckPasswordStrength(newPassword) = False) Then
                Return False
            End If

            ' The missing command is detected only after both checks have passed, so wrong input
            ' still returns False first.
            If String.IsNullOrEmpty(mstrChangePasswordCommand) Then
                Throw New Exception("Der Parameter [changePasswordCommand] ist nicht vorhanden." & vbCrLf & _
                                    "Ohne diesen Parameter (SQL-Command) kann das Passwort nicht geändert werden.")
            End If

            ' UpdatePassword throws when no row was changed, so reaching True means at least one
            ' row was updated.
            UpdatePassword(username, newPassword)
            Return True

        End Function

        Public Overrides Function ChangePasswordQuestionAndAnswer(ByVal username As String, _
                                                                  ByVal password As String, _
                                                                  ByVal newPasswordQuestion As String, _
                                                                  ByVal newPasswordAnswer As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Overrides Function CreateUser(ByVal username As String, _
                                             ByVal password As String, _
                                             ByVal email As String, _
                                             ByVal passwordQuestion As String, _
                                             ByVal passwordAnswer As String, _
                                             ByVal isApproved As Boolean, _
                                             ByVal providerUserKey As Object, _
                                             ByRef status As System.Web.Security.MembershipCreateStatus) As System.Web.Security.MembershipUser
            Throw New NotImplementedException()
        End Function

        Public Overrides Function DeleteUser(ByVal username As String, _
                                              ByVal deleteAllRelatedData As Boolean) As Boolean
            Throw New NotImplementedException()
        End Function

        'Benutzer kann sein Passwort vergessen

        Public Overrides ReadOnly Property EnablePasswordReset() As Boolean
            Get
                ' Reported as enabled; ResetPassword generates and stores a new password.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Reported as off; a forgotten password is replaced through ResetPassword rather than
        ''' returned.
        ''' </summary>
        Public Overrides ReadOnly Property EnablePasswordRetrieval() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function FindUsersByEmail(ByVal emailToMatch As String, _
                                                   ByVal pageIndex As Integer, _
                                                   ByVal pageSize As Integer, _
                                                   ByRef totalRecords As Integer) _
                                                                            As MembershipUserCollection
            Throw New NotImplementedException()
        End Function

        Public Overrides Function FindUsersByName(ByVal usernameToMatch As String, _
                                                  ByVal pageIndex As Integer, _
                                                  ByVal pageSize As Integer, _
                                                  ByRef totalRecords As Integer) As MembershipUserCollection
            Throw New NotImplementedException()
        End Function

        Public Overrides Function GetAllUsers(ByVal pageIndex As Integer, _
                                              ByVal pageSize As Integer, _
                                              ByRef totalRecords As Integer) As MembershipUserCollection
            Throw New NotImplementedException()
        End Function

        Public Overrides Function GetNumberOfUsersOnline() As Integer
            Throw New NotImplementedException()
        End Function


        Public Overrides Function GetPassword(ByVal username As String, ByVal answer As String) As String
            Throw New NotImplementedException()
        End Function

        Public Overrides Function GetUser(ByVal providerUserKey As Object, _
                                          ByVal userIsOnline As Boolean) As System.Web.Security.MembershipUser
            Throw New NotImplementedException()
        End Function

        Public Overrides Function GetUser(ByVal username As String, _
                                          ByVal userIsOnline As Boolean) As System.Web.Security.MembershipUser
            ' Checked on each call because getUserCommand has no default value.
            If String.IsNullOrEmpty(mstrGetUserCommand) Then
                Throw New Exception("Der Parameter [getUserCommand] ist nicht vorhanden." & vbCrLf & _
                                    "Ohne diesen Parameter kann der MembershipUser nicht erstellt werden.")
            End If

            ' Yields Nothing when the command returns no row or more than one row.
            GetUser = GetMembershipUser(username, userIsOnline)
        End Function

        Public Overrides Function GetUserNameByEmail(ByVal email As String) As String
            Throw New NotImplementedException()
        End Function

        Public Overrides ReadOnly Property MaxInvalidPasswordAttempts() As Integer
            Get
                ' Fixed value, not read from config.
                Return 5
            End Get
        End Property

        ''' <summary>
        ''' Minimale Anzahl Nicht-Buchstaben, die Passwort enthalten muss.
        ''' </summary>
        Public Overrides ReadOnly Property MinRequiredNonAlphanumericCharacters() As Integer
            Get
                Return mintMinRequiredNonAlphanumericCharacters
            End Get
        End Property

        Public Overrides ReadOnly Property MinRequiredPasswordLength() As Integer
            Get
                Return mintMinRequiredPasswordLength
            End Get
        End Property

        Public Overrides ReadOnly Property PasswordAttemptWindow() As Integer
            Get
                ' Fixed value, not read from config.
                Return 10
            End Get
        End Property

        Public Overrides ReadOnly Property PasswordFormat() As MembershipPasswordFormat
            Get
                Return _passwordFormat
            End Get
        End Property

        Public Overrides ReadOnly Property PasswordStrengthRegularExpression() As String
            Get
                ' No pattern is used; strength is judged only by length and non-alphanumeric count
                ' in CheckPasswordStrength.
                Return Nothing
            End Get
        End Property

        Public Overrides ReadOnly Property RequiresQuestionAndAnswer() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property RequiresUniqueEmail() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides Function ResetPassword(ByVal username As String, ByVal answer As String) As String
            ' The answer argument is not used; with the default minimum of 6 this generates a
            ' 12-character password, and the second argument 0 asks GeneratePassword for no
            ' minimum count of non-alphanumeric characters.
            ResetPassword = System.Web.Security.Membership.GeneratePassword((Me.MinRequiredPasswordLength * 2), 0)

            ' The plain generated password is returned to the caller, while the stored value is
            ' hashed when the format is Hashed.
            UpdatePassword(username, ResetPassword)
        End Function

        Public Overrides Function UnlockUser(ByVal userName As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Overrides Sub UpdateUser(ByVal user As System.Web.Security.MembershipUser)
            Throw New NotImplementedException()
        End Sub

        Public Overrides Function ValidateUser(ByVal username As String, ByVal password As String) As Boolean

            ' Clear compares the password inside the SQL command; Hashed fetches the stored hash
            ' and verifies it in code.
            Select Case _passwordFormat
                Case MembershipPasswordFormat.Clear
                    Return ValidateUserClear(username, password)

                Case MembershipPasswordFormat.Hashed
                    Return ValidateUserHashed(username, password)

                Case MembershipPasswordFormat.Encrypted
                    Throw New NotSupportedException()

                Case Else
                    Throw New UnhandledEnumValueException(_passwordFormat)
            End Select

        End Function

        Private Sub UpdatePassword(ByVal username As String, _
                                   ByVal newpassword As String)

            ' Speicher zuweisen
            ' Da Me.mstrChangePasswordCommand als Parameter deklariert ist, _
            ' ist auch ein DbCommand möglich
            Using cmd As IDbCommand = GetCommand(mstrChangePasswordCommand, GetConnection())

                ' Disposing the command's connection closes the connection opened by GetConnection
                ' once the update finishes or fails.
                Using cmd.Connection

                    If _passwordFormat = MembershipPasswordFormat.Hashed Then
                        newpassword = PasswordHasher.Hash(newpassword)
                    End If

                    DataFactory.AddParameter(cmd, "@Username", username)
                    DataFactory.AddParameter(cmd, "@Password", newpassword)

                    ' Zero affected rows means no user matched, and this is raised as an exception
                    ' instead of a return value.
                    If cmd.ExecuteNonQuery = 0 Then
                        Throw New InvalidOperationException($"Fehler beim Aktualisieren des Kennworts. Benutzer [{username}] nicht gefunden")
                    End If
                End Using
            End Using

        End Sub

        ''' <summary>
        ''' Uses getPasswordCommand to read the stored hash for the user and checks the entered
        ''' password against it.
        ''' </summary>
        Protected Overridable Function ValidateUserHashed(ByVal username As String, _
                                                          ByVal password As String) As Boolean

            Using cmd As IDbCommand = GetGetPasswortCommand(username)
                Using cmd.Connection
                    ' Convert.ToString turns both a missing row and DBNull into an empty string,
                    ' so unknown users and empty stored passwords fail before any hash check.
                    Dim dbPassword As String = Convert.ToString(cmd.ExecuteScalar())
                    If String.IsNullOrEmpty(dbPassword) Then
                        Return False
                    End If
                    ' The plain input is verified against the stored hash by PasswordHasher rather
                    ' than by the database.
                    Return PasswordHasher.VerifyHash(password, dbPassword)
                End Using
            End Using

        End Function

        Protected Overridable Function ValidateUserClear(ByVal username As String, _
                                                         ByVal password As String) As Boolean
            Using cmd As IDbCommand = GetValidateUserCommand(username, password)
                Using cmd.Connection()
                    ' Exactly one counted row is success; zero rows or duplicates, e.g. two
                    ' Benutzer rows with the same e-mail and password, both fail.
                    Return (CInt(cmd.ExecuteScalar()) = 1)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Builds the validation command on a freshly opened connection; the caller must dispose
        ''' both the command and its connection.
        ''' </summary>
        Protected Overridable Function GetValidateUserCommand(ByVal username As String, _
                                                              ByVal password As String) As IDbCommand
            Dim cmd As IDbCommand
            ' Speicher zuweisen
            ' Da Me.mstrValidateUserCommand als Parameter deklariert ist, _
            ' ist auch ein DbCommand möglich

            cmd = GetCommand(mstrValidateUserCommand, GetConnection())
            ' The same values are also added as @EMail and @Kennwort, so a configured command may
            ' use either pair of parameter names.
            DataFactory.AddParameter(cmd, "@Username", username)
            DataFactory.AddParameter(cmd, "@Password", password)

            ' für Abwärtskompatibilitäts
            DataFactory.AddParameter(cmd, "@EMail", username)
            DataFactory.AddParameter(cmd, "@Kennwort", password)

            Return cmd

        End Function

        ''' <summary>
        ''' Builds the password lookup on a freshly opened connection; the caller disposes command
        ''' and connection.
        ''' </summary>
        Protected Overridable Function GetGetPasswortCommand(ByVal username As String) As IDbCommand
            Dim cmd As IDbCommand
            ' Speicher zuweisen
            ' Da Me._getPasswordCommand als Parameter deklariert ist, _
            ' ist auch ein DbCommand möglich

            cmd = GetCommand(_getPasswordCommand, GetConnection())
            ' The username is bound both as @Username and as @EMail so either name works in a
            ' configured command.
            DataFactory.AddParameter(cmd, "@Username", username)
            ' für Abwärtskompatibilität
            DataFactory.AddParameter(cmd, "@EMail", username)

            Return cmd
        End Function

        ''' <summary>
        ''' Reads one user row via getUserCommand and maps it to a MembershipUser; pbUserIsOnline is
        ''' not used.
        ''' </summary>
        Protected Overridable Function GetMembershipUser(ByVal pstrUserName As String, _
                                                         ByVal pbUserIsOnline As Boolean) As MembershipUser
            Dim dsUser As DataTable
            Dim rowUser As DataRow
            Dim keyProviderUser As String
            Dim strEMail As String

            Using cn As IDbConnection = GetConnection()
                ' The command receives only @Username.
                dsUser = New DataFactory(cn).GetDataTable(mstrGetUserCommand, "@Username", pstrUserName)

                ' Only a single matching row builds a user; no row or several rows return Nothing.
                Select Case dsUser.Rows.Count
                    Case 1
                        rowUser = dsUser.Rows(0)
                    Case Else
                        Return Nothing
                End Select

                ' ProviderUserKey is an optional column; without it the username itself becomes
                ' the key.
                If dsUser.Columns.Contains("ProviderUserKey") Then
                    keyProviderUser = rowUser("ProviderUserKey").ToString
                Else
                    keyProviderUser = pstrUserName
                End If

                ' EMail is an optional column; without it the e-mail stays Nothing.
                If dsUser.Columns.Contains("EMail") Then
                    strEMail = rowUser("EMail").ToString
                End If

                ' The user is built as approved and not locked out, with no password question or
                ' comment, and every date set to Date.MinValue.
                Return New MembershipUser(Me.Name, pstrUserName, _
                                          keyProviderUser, strEMail, Nothing, _
                                          Nothing, True, False, _
                                          Date.MinValue, Date.MinValue, Date.MinValue, Date.MinValue, Date.MinValue)
            End Using
        End Function

        ''' <summary>
        ''' With the defaults (length 6, one non-alphanumeric), "abc12!" passes with six characters
        ''' and one symbol, while "abcdef" fails on the symbol count.
        ''' </summary>
        Protected Overridable Function CheckPasswordStrength(ByVal pstrPassword As String) As Boolean
            Dim intCharCount As Integer

            ' Null or empty fails at once, before length and character counting.
            If String.IsNullOrEmpty(pstrPassword) Then
                Return False
            ElseIf pstrPassword.Length < mintMinRequiredPasswordLength Then
                Return False
            End If

            For Each c As Char In pstrPassword
                ' Char.IsLetterOrDigit treats any Unicode letter or digit as alphanumeric, so
                ' umlauts do not count toward the minimum.
                If Not Char.IsLetterOrDigit(c) Then intCharCount += 1
            Next
            If intCharCount < mintMinRequiredNonAlphanumericCharacters Then
                Return False
            End If

            Return True
        End Function

#Region " Datenbankzugriff "

        ''' <summary>
        ''' Creates the connection from the configured string and returns it already open; the
        ''' caller owns and must dispose it.
        ''' </summary>
        Private Function GetConnection() As IDbConnection
            ' DbConnection erzeugen -> korrekte Umgebung
            GetConnection = mConnectionString.CreateConnection()
            GetConnection.Open()
        End Function

        ''' <summary>
        ''' Chooses the command type by the connection source while the command text comes from
        ''' configuration.
        ''' </summary>
        Protected Overridable Function GetCommand(ByVal pstrCommand As String, _
                                                  ByVal pConnection As IDbConnection) _
                                                                            As IDbCommand
            ' Speicher zuweisen
            ' Da der Commandtyp (Microsoft/Sql) als Parameter (pstrCommand) deklariert ist, _
            ' ist auch ein DbCommand möglich
            If mConnectionString.IsJet Then
                ' For Jet sources an OleDbCommand is created explicitly, so the passed connection
                ' must be an OleDbConnection or DirectCast throws.
                Return New OleDbCommand(pstrCommand, DirectCast(pConnection, OleDbConnection))
            Else
                ' Other sources let the connection create its own command type.
                GetCommand = pConnection.CreateCommand() : GetCommand.CommandText = pstrCommand
            End If
        End Function

#End Region ' Datenbankzugriff

    End Class
End Namespace
