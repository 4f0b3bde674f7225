Imports System.Configuration
Imports System.IO
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.Security
Imports System.Web.Configuration
Imports Nova.Web.Handler.CacheControlled
Imports Mono.Data.Sqlite
Imports Nova.Web.Language.V2
Imports Nova.Web.PasswordReset

Namespace NovaWeb
    ''' <summary>Runs the jobs inside the WebDomain and hands plain values back.</summary>
    Public Class WebRemote
        Inherits MarshalByRefObject

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(CaseSensitiveCollation))
        End Sub

        Private Shared ReadOnly Property ConnectionString As String
            Get
                Return ConfigurationManager.ConnectionStrings("NovaWeb").ConnectionString
            End Get
        End Property

        Public Function LanguageText(key As String, languages As String(), defaultText As String, caching As Boolean) As String
            ' As the desktop program creates it (002 Application.Init).
            Dim lng = Language.Create(New Setting With {.ConnectionString = ConnectionString, .Name = "SPC" & caching, .AutoAddMissingSPC = False, .CachingEnabled = caching, .TableName = "Translations", .PrimaryField = "LanguageCode"})
            lng.TwoLetterIsoLanguageNames = languages
            Return lng.Text(key, defaultText)
        End Function

        ''' <summary>In one request: reads the key in English, changes its English text while only German is listed, reads it in English again; gives both texts read.</summary>
        Public Function LanguageTextAfterUpdate(key As String, newText As String) As (String, String)
            HttpContext.Current = New HttpContext(New TestRequest("Default.aspx", "", Nothing))
            Try
                Dim lng = Language.Create(New Setting With {.ConnectionString = ConnectionString, .Name = "SPCweb", .AutoAddMissingSPC = False, .CachingEnabled = True, .TableName = "Translations", .PrimaryField = "LanguageCode"})
                lng.TwoLetterIsoLanguageNames = {"en"}
                Dim before = lng.Text(key)
                lng.TwoLetterIsoLanguageNames = {"de"}
                lng.UpdateLngCode(key, newText, "en")
                lng.TwoLetterIsoLanguageNames = {"en"}
                Return (before, lng.Text(key))
            Finally
                HttpContext.Current = Nothing
            End Try
        End Function

        Public Function ValidateUser(user As String, password As String) As Boolean
            Return Membership.Provider.ValidateUser(user, password)
        End Function

        ''' <summary>Answers a GET through the handler; gives status, ETag and Cache-Control.</summary>
        Public Function Request(handler As String, page As String, query As String, ifNoneMatch As String) As String()
            Dim wr As New TestRequest(page, query, ifNoneMatch)
            Dim context As New HttpContext(wr)
            HttpContext.Current = context
            Try
                Dim h As IHttpHandler = If(handler = "image", New ImageHandler, New FileHandler)
                h.ProcessRequest(context)
                context.Response.Flush()
            Finally
                HttpContext.Current = Nothing
            End Try
            Return {CStr(wr.Status), wr.Header("ETag"), wr.Header("Cache-Control"), wr.Header("X-File")}
        End Function

        Public Function CreateResetToken(user As String, minutes As Integer) As String
            Return ResetService.CreateToken(user, minutes)
        End Function

        Public Function ResetTokenIsValid(token As String) As Boolean
            Return ResetService.TokenIsValid(token)
        End Function

        Public Function ResetPassword(token As String, password As String) As (Boolean, String)
            Return ResetService.ResetPassword(token, password)
        End Function

        Private Shared _resetService As PasswordResetService

        ''' <summary>
        ''' Outside SQL Server a DBObject takes Nova's Jet path (MSysRelationships, @@IDENTITY), so the
        ''' service reads the example's database through the Jet stand-in, on an open connection.
        ''' </summary>
        Private Shared ReadOnly Property ResetService As PasswordResetService
            Get
                If _resetService Is Nothing Then
                    Dim df As New Global.Nova.Utility.DataFactory(New JetEngine.JetConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "NovaWeb.db")))
                    df.Connection.Open()
                    _resetService = New PasswordResetService(df, Membership.Provider)
                End If
                Return _resetService
            End Get
        End Property

        Public Function ReportError(message As String, logFolder As String) As String
            System.Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & logFolder)
            Dim handler As New Global.Nova.Web.Modules.GlobalExceptionHandler
            handler.Init(New HttpApplication)
            handler.LogException(New InvalidOperationException(message))
            Return String.Join(vbLf, Directory.GetFiles(logFolder, "*", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f)))
        End Function

        ''' <summary>Sets a profile's id as its cookie brings it; gives the id taken, or the exception's type.</summary>
        Public Function ProfileID(salting As Boolean, cookie As String) As String
            HttpContext.Current = New HttpContext(New TestRequest("Default.aspx", "", Nothing))
            Try
                Dim profile As New TestProfile With {.UseSalting = salting}
                profile.SaltedID = cookie
                Return CStr(profile.ID)
            Catch ex As Exception
                Return ex.GetType().Name
            Finally
                HttpContext.Current = Nothing
            End Try
        End Function

        ''' <summary>The encrypted id that a profile with salting writes into its cookie.</summary>
        Public Function SaltedProfileID(id As Integer) As String
            HttpContext.Current = New HttpContext(New TestRequest("Default.aspx", "", Nothing))
            Try
                Return New TestProfile With {.UseSalting = True, .ID = id}.SaltedID
            Finally
                HttpContext.Current = Nothing
            End Try
        End Function

        Private Class TestProfile
            Inherits Global.Nova.Web.Profiles.Base
            Public Overrides Sub Initialize()
            End Sub
        End Class

        ''' <summary>SQL Server's case-sensitive collation that PasswordResetToken.GetByToken names, for SQLite.</summary>
        <SqliteFunction(Name:="SQL_Latin1_General_CP1_CS_AS", FuncType:=FunctionType.Collation)>
        Private Class CaseSensitiveCollation
            Inherits SqliteFunction
            Public Overrides Function Compare(param1 As String, param2 As String) As Integer
                Return String.CompareOrdinal(param1, param2)
            End Function
        End Class

        Private Class TestRequest
            Inherits SimpleWorkerRequest
            Private ReadOnly _ifNoneMatch As String
            Private ReadOnly _path As String
            Public Status As Integer
            Private ReadOnly _headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

            Public Sub New(page As String, query As String, ifNoneMatch As String)
                MyBase.New(page, query, New StringWriter)
                _ifNoneMatch = ifNoneMatch
                _path = "/" & page
            End Sub

            Public Overrides Function GetUriPath() As String
                Return _path
            End Function

            Public Overrides Function GetFilePath() As String
                Return _path
            End Function

            Public Overrides Function GetPathInfo() As String
                Return ""
            End Function

            Public Function Header(name As String) As String
                Dim value As String = Nothing
                _headers.TryGetValue(name, value)
                Return value
            End Function

            Public Overrides Function GetKnownRequestHeader(index As Integer) As String
                Return If(index = HeaderIfNoneMatch, _ifNoneMatch, MyBase.GetKnownRequestHeader(index))
            End Function

            Public Overrides Sub SendStatus(statusCode As Integer, statusDescription As String)
                Status = statusCode
            End Sub

            Public Overrides Sub SendKnownResponseHeader(index As Integer, value As String)
                _headers(GetKnownResponseHeaderName(index)) = value
            End Sub

            Public Overrides Sub SendUnknownResponseHeader(name As String, value As String)
                _headers(name) = value
            End Sub

            Public Overrides Sub SendResponseFromFile(filename As String, offset As Long, length As Long)
                _headers("X-File") = filename
            End Sub
        End Class
    End Class
End Namespace
