' Hooks the ASP.NET application's Error event, turns the innermost exception into a plain-text
' report and publishes it to the Windows event log, by e-mail, or both, as chosen by flags in the
' globalExceptionHandler configuration section. Init loads and validates that section before
' attaching the handler, and every publishing path reads the mContext and mSection fields set
' there. LogException first drops HttpExceptions whose status code is listed as ignored, then
' hands the exception to each enabled medium. Both media build their text with
' WebException2String, and a failed mail falls back to the event log.
Imports System.Net.Mail
Imports System.Text
Imports System.Web
Imports System.Linq

Namespace Modules
    Public Class GlobalExceptionHandler
        Implements IHttpModule

#Region "Methods -> ErrorString"

        ''' <summary>
        ''' Builds the report in fixed blocks: an environment header, the exception's ToString with
        ''' type, message, stack and inner exceptions, its Data entries, request details when
        ''' pContext is not Nothing, and the loaded assemblies. Labels are padded so values start at
        ''' column 20; for example, "Date:" is 5 characters plus 15 spaces, and "Operating System:"
        ''' is 17 plus 3. The method is Shared and accepts a Nothing context, so it can also be
        ''' called outside a request.
        ''' </summary>
        Public Shared Function WebException2String(ByVal pExcpetion As Exception, ByVal pContext As HttpContext) As String
            Dim content = New StringBuilder
            content.Append("Date:")
            content.Append(" "c, 15)
            content.AppendLine(System.DateTime.Now.ToString)
            content.Append("Machine Name:")
            content.Append(" "c, 7)
            content.AppendLine(System.Environment.MachineName)
            content.Append("Operating System:")
            content.Append(" "c, 3)
            content.AppendLine(System.Environment.OSVersion.ToString)
            content.Append(".NET Version:")
            content.Append(" "c, 7)
            content.AppendLine(FrameworkVersion.GetFrameworkVersion(FrameworkVersion.FrameworkVersionID.ExecutingFramework).ToString())

            content.AppendLine()
            content.Append("-"c, 6)
            content.Append(" Exception ")
            content.Append("-"c, 7)
            content.AppendLine()
            content.AppendLine(pExcpetion.ToString)

            ' The Data block is written only when the exception carries entries, and
            ' Convert.ToString turns a Nothing value into an empty string.
            If pExcpetion.Data.Count > 0 Then
                content.AppendLine()
                content.Append("-"c, 4)
                content.Append(" Exception-Data ")
                content.Append("-"c, 5)
                content.AppendLine()

                For Each key In pExcpetion.Data.Keys
                    content.Append(key.ToString)
                    content.Append(": ")
                    content.AppendLine(Convert.ToString(pExcpetion.Data(key)))
                Next
            End If

            If pContext IsNot Nothing Then
                content.AppendLine()
                content.Append("-"c, 4)
                content.Append(" ASP.NET Infos ")
                content.Append("-"c, 5)
                content.AppendLine()

                content.Append("Url:")
                content.Append(" "c, 16)
                ' Url and UrlReferrer may be Nothing; the label is still written with an empty
                ' value so the block keeps the same shape.
                If pContext.Request.Url Is Nothing Then
                    content.AppendLine()
                Else
                    content.AppendLine(pContext.Request.Url.ToString)
                End If

                content.Append("Url-Referrer:")
                content.Append(" "c, 7)
                If pContext.Request.UrlReferrer Is Nothing Then
                    content.AppendLine()
                Else
                    content.AppendLine(pContext.Request.UrlReferrer.ToString)
                End If

                content.Append("UserHost-Address:")
                content.Append(" "c, 3)
                content.AppendLine(pContext.Request.UserHostAddress)

                content.Append("UserAgent:")
                content.Append(" "c, 10)
                content.AppendLine(pContext.Request.UserAgent)
                content.Append("User-Idendity:")
                content.Append(" "c, 6)

                If pContext.User Is Nothing OrElse pContext.User.Identity Is Nothing Then
                    content.AppendLine()
                Else
                    content.AppendLine(pContext.User.Identity.Name)
                End If

                If AppDomain.CurrentDomain IsNot Nothing Then
                    content.Append("Base-path:")
                    content.Append(" "c, 10)
                    content.AppendLine(AppDomain.CurrentDomain.BaseDirectory)

                    content.Append("web.config:")
                    content.Append(" "c, 9)
                    content.AppendLine(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
                End If

                content.AppendLine()
                content.Append("-"c, 3)
                content.Append(" Server Variables ")
                content.Append("-"c, 3)
                content.AppendLine()
                Dim serverVars = pContext.Request.ServerVariables
                ' Empty values are skipped, as are the aggregate header dumps, the authentication
                ' password, the Authorization header and cookies, which keeps credentials and
                ' session data out of log entries and mails. CRLF inside a value becomes a space
                ' so each variable stays on one line.
                For Each str As String In serverVars.AllKeys
                    If Not String.IsNullOrEmpty(serverVars(str)) _
                        AndAlso str <> "ALL_HTTP" _
                        AndAlso str <> "ALL_RAW" _
                        AndAlso str <> "AUTH_PASSWORD" _
                        AndAlso str <> "HTTP_AUTHORIZATION" _
                        AndAlso str <> "HTTP_COOKIE" Then
                        content.Append(str)
                        content.Append(": ")
                        content.AppendLine(serverVars(str).Replace(vbCrLf, " "))
                    End If
                Next
            End If

            If AppDomain.CurrentDomain IsNot Nothing Then
                content.AppendLine()
                content.Append("-"c, 3)
                content.Append(" Loaded Assemblies ")
                content.Append("-"c, 3)
                content.AppendLine()
                For Each asm In AppDomain.CurrentDomain.GetAssemblies()
                    content.Append(asm.ToString)

                    ' Assembly.CodeBase is not supported for dynamic assemblies, so only their
                    ' name is written.
                    If Not asm.IsDynamic Then
                        content.Append(", ")
                        content.AppendLine(asm.CodeBase)
                    Else
                        content.AppendLine()
                    End If
                Next
            End If

            Return content.ToString
        End Function

#End Region

#Region "Methods -> EventHandler"

        ''' <summary>
        ''' GetBaseException unwraps to the innermost exception, so a page error wrapped in
        ''' HttpUnhandledException is reported as the original error. The ignored-status check in
        ''' LogException also sees that innermost exception.
        ''' </summary>
        Private Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
            If mContext.Context.Error IsNot Nothing Then
                Dim ex As Exception
                ex = mContext.Context.Error.GetBaseException

                LogException(ex)
            End If
        End Sub

#End Region

#Region "Methods -> Log-Facilities"
        ''' <summary>
        ''' This method can also be called directly with a handled exception. Ignored status codes
        ''' end processing silently; otherwise each medium whose flag is set in PublishMedia
        ''' receives the exception, the event log first. With neither flag set, nothing is
        ''' published.
        ''' </summary>
        Public Sub LogException(ByVal pException As Exception)
            If pException Is Nothing Then
                Throw New ArgumentNullException("pException")
            End If

            If IsInvalidStatusCode(pException) Then Return

            If (mSection.PublishMedia And PublishMediaID.EventLog) = PublishMediaID.EventLog Then
                PublishInToEventlog(pException)
            End If
            If (mSection.PublishMedia And PublishMediaID.EMail) = PublishMediaID.EMail Then
                SendExceptionEMail(pException)
            End If
        End Sub

        ''' <summary>
        ''' The 30000-character cut plus the appended notice keeps the entry below the limit.
        ''' CheckConfiguration ensures EventLogSource is set whenever either medium is enabled.
        ''' </summary>
        Protected Overridable Sub PublishInToEventlog(pException As Exception)
            Dim content = WebException2String(pException, mContext.Context())
            If content.Length > 30000 Then
                'Entries to the Eventlog are restricted to 32766 characters
                content = content.Substring(0, 30000)
                content &= System.Environment.NewLine
                content &= "! Content has exceeded 30 000 characters and got cut to this size !"
            End If
            System.Diagnostics.EventLog.WriteEntry(mSection.EventLogSource, content, EventLogEntryType.Error)
        End Sub

        ''' <summary>
        ''' Any failure while building or sending the mail is written to the event log instead. That
        ''' entry describes the mail failure; pException goes there first unless the event log is a
        ''' medium of its own and has it already.
        ''' </summary>
        Protected Overridable Sub SendExceptionEMail(pException As Exception)
            Try
                Dim eMailMsg = New MailMessage()
                Dim client As SmtpClient
                With eMailMsg
                    .IsBodyHtml = False
                    .From = New MailAddress(mSection.EMailFrom)
                    ' EMailTo is a semicolon-separated list, and each piece becomes its own To
                    ' recipient.
                    For Each recipient In mSection.EMailTo.Split(";")
                        .To.Add(recipient)
                    Next
                    ' The subject combines the event log source with the runtime type name; for
                    ' example, a source of App gives "App Exception:
                    ' (System.NullReferenceException)".
                    .Subject = mSection.EventLogSource _
                    & " Exception: (" & pException.GetType.ToString & ")"
                    .Body = WebException2String(pException, mContext.Context)
                End With

                ' Without a configured server, the parameterless SmtpClient takes its host from
                ' the application's mail settings. The port and credentials below override those
                ' settings only when they are set.
                If String.IsNullOrEmpty(mSection.EMailSmtpServer) Then
                    client = New SmtpClient()
                Else
                    client = New SmtpClient(mSection.EMailSmtpServer)
                End If

                Using client
                    If mSection.EMailSmtpPort.HasValue Then
                        client.Port = mSection.EMailSmtpPort.Value
                    End If
                    If Not String.IsNullOrEmpty(mSection.EMailSmtpUserName) Then
                        client.Credentials = New System.Net.NetworkCredential(
                            mSection.EMailSmtpUserName,
                            mSection.EMailSmtpPassword)
                    End If
                    client.Send(eMailMsg)
                End Using
                eMailMsg.Dispose()
            Catch ex As Exception
                If (mSection.PublishMedia And PublishMediaID.EventLog) <> PublishMediaID.EventLog Then
                    PublishInToEventlog(pException)
                End If
                PublishInToEventlog(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Returns True only when codes are configured, the exception is an HttpException and its
        ''' status code is in the list. For example, with ignoreHttpStatusCodes "404; 403", an
        ''' HttpException with code 404 returns True.
        ''' </summary>
        Private Function IsInvalidStatusCode(ex As Exception) As Boolean
            Dim statusCodes = GetInvalidStatusCodes()
            If Not statusCodes.Any() Then Return False

            Dim httpException = TryCast(ex, HttpException)
            If httpException Is Nothing Then Return False
            Return statusCodes.Contains(httpException.GetHttpCode())
        End Function

        ''' <summary>
        ''' Splits the setting on semicolons and trims each part before parsing; an empty or
        ''' whitespace setting yields an empty array. A part that is not a whole number, including
        ''' an empty part after a trailing semicolon, makes Integer.Parse throw FormatException.
        ''' </summary>
        Private Function GetInvalidStatusCodes() As Integer()
            If String.IsNullOrWhiteSpace(mSection.IgnoreHttpStatusCodes) Then Return New Integer() {}
            Dim codes = mSection.IgnoreHttpStatusCodes.Split(";")
            Return codes.Select(Function(sc) Integer.Parse(sc.Trim())).ToArray()
        End Function

#End Region

#Region "IHttpModule Interface"
        ''' <summary>
        ''' This is the HttpApplication whose Error event is handled; its Context gives the current
        ''' request's HttpContext and Error.
        ''' </summary>
        Private mContext As System.Web.HttpApplication
        ''' <summary>
        ''' Configuration read once in Init and shared by all logging methods.
        ''' </summary>
        Private mSection As GlobalExceptionHandlerSection
        Public Sub Dispose() Implements System.Web.IHttpModule.Dispose
            RemoveHandler mContext.Error, AddressOf Application_Error
        End Sub

        ''' <summary>
        ''' The section is loaded and validated before the handler is attached, so a missing
        ''' required setting throws ConfigurationErrorsException at module start-up rather than at
        ''' the first logged error.
        ''' </summary>
        Public Sub Init(ByVal context As System.Web.HttpApplication) Implements System.Web.IHttpModule.Init
            mContext = context
            mSection = GlobalExceptionHandlerSection.GetGlobalExceptionHandlerSection
            mSection.CheckConfiguration()
            AddHandler mContext.Error, AddressOf Application_Error
        End Sub

#End Region

    End Class
End Namespace
