' Maps the globalExceptionHandler configuration element in the nova.web group onto typed
' properties. GlobalExceptionHandler uses them to choose publishing media, the event log source,
' mail settings and the ignored HTTP status codes. GetGlobalExceptionHandlerSection fetches the
' section, and CheckConfiguration must then run to reject combinations that would fail at publish
' time. Each property reads and writes the base class's attribute store under its attribute name.
Imports System.Configuration

Namespace Modules
    Public Class GlobalExceptionHandlerSection
        Inherits ConfigurationSection

#Region "Methods -> GetGlobalExceptionHandlerSection"

        ''' <summary>
        ''' Returns a new, unset instance instead of Nothing when the section is not declared, so
        ''' callers can always read properties.
        ''' </summary>
        Public Shared Function GetGlobalExceptionHandlerSection() As GlobalExceptionHandlerSection
            ' Retrieve the ConfigurationSection for this configuration-file. 
            ' (A configuration file might contain multiple sections)
            Dim section = CType(ConfigurationManager.GetSection("nova.web/globalExceptionHandler"), GlobalExceptionHandlerSection)
            If section Is Nothing Then Return New GlobalExceptionHandlerSection
            Return section
        End Function

#End Region

#Region "Constructor"

        Public Sub New()
            ' Records the type string as "full type name, assembly simple name", without version,
            ' culture or key.
            Me.SectionInformation.Type = Me.GetType().FullName & ", " & Me.GetType().Assembly.GetName().Name
        End Sub

#End Region

#Region "Properties"

        <ConfigurationProperty("publishMedia")>
        Public Property PublishMedia() As PublishMediaID
            Get
                Return CType(Me.Item("publishMedia"), PublishMediaID)
            End Get
            Set(ByVal value As PublishMediaID)
                Me.Item("publishMedia") = value
            End Set
        End Property

        <ConfigurationProperty("eventLogSource")>
        Public Property EventLogSource() As String
            Get
                Return CStr(Me.Item("eventLogSource"))
            End Get
            Set(ByVal value As String)
                Me.Item("eventLogSource") = value
            End Set
        End Property

        <ConfigurationProperty("eMailFrom")>
        Public Property EMailFrom() As String
            Get
                Return CStr(Me.Item("eMailFrom"))
            End Get
            Set(ByVal value As String)
                Me.Item("eMailFrom") = value
            End Set
        End Property

        <ConfigurationProperty("eMailTo")>
        Public Property EMailTo() As String
            Get
                Return CStr(Me.Item("eMailTo"))
            End Get
            Set(ByVal value As String)
                Me.Item("eMailTo") = value
            End Set
        End Property

        <ConfigurationProperty("eMailSmtpServer")>
        Public Property EMailSmtpServer() As String
            Get
                Return CStr(Me.Item("eMailSmtpServer"))
            End Get
            Set(ByVal value As String)
                Me.Item("eMailSmtpServer") = value
            End Set
        End Property

        <ConfigurationProperty("eMailSmtpPort")>
        Public Property EMailSmtpPort() As Integer?
            Get
                ' An absent port reads as Nothing because the getter falls through without a
                ' Return, which yields Nothing for Integer?. SendExceptionEMail sets the client
                ' port only when a value is present.
                If Me.Item("eMailSmtpPort") IsNot Nothing Then
                    Return CInt(Me.Item("eMailSmtpPort"))
                End If
            End Get
            Set(ByVal value As Integer?)
                ' Assigning Nothing clears the stored value, so the getter returns Nothing again.
                If value.HasValue Then
                    Me.Item("eMailSmtpPort") = value.Value
                Else
                    Me.Item("eMailSmtpPort") = Nothing
                End If
            End Set
        End Property

        <ConfigurationProperty("eMailSmtpUserName")>
        Public Property EMailSmtpUserName() As String
            Get
                Return CStr(Me.Item("eMailSmtpUserName"))
            End Get
            Set(ByVal value As String)
                Me.Item("eMailSmtpUserName") = value
            End Set
        End Property

        <ConfigurationProperty("eMailSmtpPassword")>
        Public Property EMailSmtpPassword() As String
            Get
                Return CStr(Me.Item("eMailSmtpPassword"))
            End Get
            Set(ByVal value As String)
                Me.Item("eMailSmtpPassword") = value
            End Set
        End Property

        ''' <summary>
        ''' A semicolon-separated list of whole numbers such as "404;403", which the handler parses
        ''' on every logged exception.
        ''' </summary>
        <ConfigurationProperty("ignoreHttpStatusCodes")>
        Public Property IgnoreHttpStatusCodes() As String
            Get
                Return CStr(Me.Item("ignoreHttpStatusCodes"))
            End Get
            Set(ByVal value As String)
                Me.Item("ignoreHttpStatusCodes") = value
            End Set
        End Property
#End Region

#Region "Methods"

        ''' <summary>
        ''' Throws ConfigurationErrorsException naming the first missing attribute. The event log
        ''' medium needs eventLogSource. The e-mail medium also needs it, because it forms the mail
        ''' subject and fallback entries go to the event log, and it needs eMailFrom and eMailTo as
        ''' well. SMTP server, port and credentials stay optional. For example, with only the e-mail
        ''' flag set, source and sender filled and eMailTo empty, the message is "eMailTo in the
        ''' section globalExceptionHandler is not set."
        ''' </summary>
        Public Sub CheckConfiguration()
            Const ConfigUnsetMsg = "{0} in the section globalExceptionHandler is not set."

            If ((PublishMedia And PublishMediaID.EventLog) = PublishMediaID.EventLog) AndAlso String.IsNullOrEmpty(EventLogSource) Then
                Throw New ConfigurationErrorsException(String.Format(ConfigUnsetMsg, "eventLogSource"))
            End If

            If ((PublishMedia And PublishMediaID.EMail) = PublishMediaID.EMail) Then
                If String.IsNullOrEmpty(EventLogSource) Then Throw New ConfigurationErrorsException(String.Format(ConfigUnsetMsg, "eventLogSource"))
                If String.IsNullOrEmpty(EMailFrom) Then Throw New ConfigurationErrorsException(String.Format(ConfigUnsetMsg, "eMailFrom"))
                If String.IsNullOrEmpty(EMailTo) Then Throw New ConfigurationErrorsException(String.Format(ConfigUnsetMsg, "eMailTo"))
            End If
        End Sub

#End Region

    End Class
End Namespace
