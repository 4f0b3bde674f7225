' Holds the settings for reaching a remote resource: Url, server credentials, a timeout in
' seconds, a proxy mode, proxy host and port, and proxy credentials. GetRequest creates a
' WebRequest from the Url and hands it to CopyTo. CopyTo writes Url, Timeout, Credentials and
' Proxy onto any target object by reflection. The class is also its own serialization surrogate:
' GetObjectData writes each private field under its field name, and SetObjectData reads the fields
' back by name into an existing instance. ToString and FromString round-trip an instance through
' Serializer as a string.
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Serialization

Namespace Utility
''' <summary>
''' Serializable, and also the ISerializationSurrogate used for it, so the surrogate methods below
''' work on the instance passed in as an argument rather than on Me.
''' </summary>
<Serializable(), _
CodeDescription(2006, 3, 22, "jdoe", "Verbindungsinformationen für Remote-Inhalte", Nothing)> _
Public Class HttpConnection
    Implements System.Runtime.Serialization.ISerializationSurrogate

    ''' <summary>
    ''' The defaults leave the connection disabled, because Url is empty. They also set a 30 second
    ''' timeout, port 8080 for a later Custom proxy, Standard server authentication, and no proxy
    ''' and no proxy credentials.
    ''' </summary>
    Public Sub New()
        mstrUrl = ""
        mstrAuthUser = ""
        mstrAuthPassword = ""
        mstrAuthDomain = ""
        mstrProxyServer = ""
        mstrProxyUser = ""
        mstrProxyPassword = ""
        mstrProxyDomain = ""
        mintTimeOut = 30
        mintProxyPort = 8080
        mAuth = AuthentificationUsageID.Standard
        mProxy = ProxyUsageID.None
        mProxyAuth = ProxyAuthentificationUsageID.None
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Gates CopyTo and GetRequest: a Nothing or empty Url makes both do nothing.
    ''' </summary>
    Public ReadOnly Property Enabled() As Boolean
        Get
            If mstrUrl Is Nothing Then Return False
            If mstrUrl.Length = 0 Then Return False
            Return True
        End Get
    End Property


    Public Enum AuthentificationUsageID As Integer
        ''' <summary>
        ''' The members are bit values, so combinations can be stored. Standard is 1 Or 2 Or 16 =
        ''' 19, which holds the Basic, Ntlm and Negotiate bits but not Digest (8).
        ''' </summary>
        Standard = 1 Or 2 Or 16

        Basic = 1
        Ntlm = 2
        Digest = 8
        Negotiate = 16
    End Enum

    Private mstrUrl As String
    Public Property Url() As String
        Get
            Return mstrUrl
        End Get
        Set(ByVal Value As String)
            mstrUrl = Value
        End Set
    End Property

    Private mstrAuthUser As String
    Public Property AuthentificationUser() As String
        Get
            Return mstrAuthUser
        End Get
        Set(ByVal Value As String)
            mstrAuthUser = Value
        End Set
    End Property

    Private mstrAuthPassword As String
    Public Property AuthentificationPassword() As String
        Get
            Return mstrAuthPassword
        End Get
        Set(ByVal Value As String)
            mstrAuthPassword = Value
        End Set
    End Property

    Private mstrAuthDomain As String
    Public Property AuthentificationDomain() As String
        Get
            Return mstrAuthDomain
        End Get
        Set(ByVal Value As String)
            mstrAuthDomain = Value
        End Set
    End Property

    Private mstrProxyServer As String
    Public Property ProxyServer() As String
        Get
            Return mstrProxyServer
        End Get
        Set(ByVal Value As String)
            mstrProxyServer = Value
        End Set
    End Property

    Private mintProxyPort As Integer
    Public Property ProxyPort() As Integer
        Get
            Return mintProxyPort
        End Get
        Set(ByVal Value As Integer)
            mintProxyPort = Value
        End Set
    End Property

    Private mstrProxyUser As String
    Public Property ProxyUser() As String
        Get
            Return mstrProxyUser
        End Get
        Set(ByVal Value As String)
            mstrProxyUser = Value
        End Set
    End Property

    Private mstrProxyPassword As String
    Public Property ProxyPassword() As String
        Get
            Return mstrProxyPassword
        End Get
        Set(ByVal Value As String)
            mstrProxyPassword = Value
        End Set
    End Property

    Private mstrProxyDomain As String
    Public Property ProxyDomain() As String
        Get
            Return mstrProxyDomain
        End Get
        Set(ByVal Value As String)
            mstrProxyDomain = Value
        End Set
    End Property

    Public Enum ProxyAuthentificationUsageID As Integer
        None = 0
        [Default] = 1
        Custom = 2
    End Enum

    Private mProxyAuth As ProxyAuthentificationUsageID
    Public Property ProxyAuthentification() As ProxyAuthentificationUsageID
        Get
            Return mProxyAuth
        End Get
        Set(ByVal Value As ProxyAuthentificationUsageID)
            mProxyAuth = Value
        End Set
    End Property


    ''' <summary>
    ''' Kept in seconds; CopyTo multiplies it by 1000, so the default 30 reaches the target as
    ''' 30000.
    ''' </summary>
    Private mintTimeOut As Integer
    Public Property TimeOut() As Integer
        Get
            Return mintTimeOut
        End Get
        Set(ByVal Value As Integer)
            mintTimeOut = Value
        End Set
    End Property


    Private mAuth As AuthentificationUsageID
    Public Property Authentification() As AuthentificationUsageID
        Get
            Return mAuth
        End Get
        Set(ByVal Value As AuthentificationUsageID)
            mAuth = Value
        End Set
    End Property

    ''' <summary>
    ''' Chooses the branch in CopyTo: None leaves the target's proxy untouched, AutoDetect takes the
    ''' system proxy, Dynamic resolves the system proxy for this Url, and Custom uses ProxyServer
    ''' and ProxyPort.
    ''' </summary>
    Public Enum ProxyUsageID As Integer
        None = 0
        AutoDetect = 1
        Custom = 2
        Dynamic = 3
    End Enum


    Private mProxy As ProxyUsageID
    Public Property Proxy() As ProxyUsageID
        Get
            Return mProxy
        End Get
        Set(ByVal Value As ProxyUsageID)
            mProxy = Value
        End Set
    End Property

#End Region

    Public Sub CopyTo(ByVal pCopyTo As Object)
        ' The Url is parsed after the Enabled check, so an empty Url returns and a malformed Url
        ' throws here.
        Dim Proxy As WebProxy
        If Enabled = False Then Return
        Dim KnoConURI As New Uri(Url)
        Dim pi As PropertyInfo
        ' The Url property is set only if the target has one. Timeout, Credentials and Proxy below
        ' are set without that check, so the target must expose them whenever those steps are
        ' reached.
        pi = pCopyTo.GetType().GetProperty("Url")
        If pi Is Nothing = False Then
            pi.SetValue(pCopyTo, Url, Nothing) 'Die Url setzen
        End If
        pi = pCopyTo.GetType().GetProperty("Timeout")
        pi.SetValue(pCopyTo, TimeOut * 1000, Nothing)
        ' (x Or flag) = x is true when the flag bit is already set. Standard (19) carries Basic
        ' and Ntlm, so server credentials are set. Digest or Negotiate alone sets them as well.
        If Authentification = (Authentification Or HttpConnection.AuthentificationUsageID.Basic) Or Authentification = (Authentification Or HttpConnection.AuthentificationUsageID.Ntlm) Or Authentification = (Authentification Or HttpConnection.AuthentificationUsageID.Digest) Or Authentification = (Authentification Or HttpConnection.AuthentificationUsageID.Negotiate) Then
            ' Reached for any value holding at least one of the four bits. A value with none of
            ' them, such as 0, fails every test (0 Or 1 is 1, not 0), so the target's credentials
            ' stay unchanged.
            Dim ServerCredential As New NetworkCredential
            ServerCredential.UserName = AuthentificationUser
            ServerCredential.Password = AuthentificationPassword
            ServerCredential.Domain = AuthentificationDomain
            pi = pCopyTo.GetType().GetProperty("Credentials")
            pi.SetValue(pCopyTo, ServerCredential, Nothing)
        End If
        Select Case Me.Proxy
            Case ProxyUsageID.None
                ' Returning here also skips the proxy credential step, so ProxyAuthentification
                ' only matters once a proxy mode is chosen.
                Return
            Case ProxyUsageID.AutoDetect
                Proxy = System.Net.WebProxy.GetDefaultProxy
            Case ProxyUsageID.Dynamic
                Proxy = New WebProxy
                ' The address comes from the system's proxy settings and is assigned only when the
                ' Url is not bypassed.
                Dim SystemProxy As WebProxy = System.Net.WebProxy.GetDefaultProxy
                ' Uses the Uri parsed earlier from Url; for a bypassed Url the new WebProxy keeps
                ' no address.
                If SystemProxy.IsBypassed(KnoConURI) = False Then
                    Proxy.Address = SystemProxy.GetProxy(KnoConURI)
                End If
            Case ProxyUsageID.Custom
                ' Built from the stored host name and port, which is 8080 unless changed.
                Proxy = New WebProxy(mstrProxyServer, mintProxyPort)
        End Select
        ' Applied to whichever proxy the branch above produced. Default passes the credentials of
        ' the current security context, and Custom passes the stored proxy user, password and
        ' domain.
        Select Case ProxyAuthentification
            Case ProxyAuthentificationUsageID.None
                Proxy.Credentials = Nothing
            Case ProxyAuthentificationUsageID.Default
                Proxy.Credentials = CredentialCache.DefaultCredentials
            Case ProxyAuthentificationUsageID.Custom
                Dim ProxyCredential As New NetworkCredential
                ProxyCredential.UserName = ProxyUser
                ProxyCredential.Password = ProxyPassword
                ProxyCredential.Domain = ProxyDomain
                Proxy.Credentials = ProxyCredential
        End Select
        ' Proxy is assigned last, after its credentials are in place.
        pi = pCopyTo.GetType().GetProperty("Proxy")
        pi.SetValue(pCopyTo, Proxy, Nothing)
    End Sub

    ''' <summary>
    ''' WebRequest.Create picks the request type from the Url's scheme, and CopyTo then applies the
    ''' settings. Its Url step is skipped when the created request has no property named Url.
    ''' Returns Nothing while Enabled is False.
    ''' </summary>
    Public Function GetRequest() As WebRequest
        If Enabled = False Then Return Nothing
        Dim Rez As WebRequest = WebRequest.Create(mstrUrl)
        CopyTo(Rez)
        Return Rez
    End Function

    Overrides Function ToString() As String
        ' The string produced with StreamingContextStates.All is the form that FromString reads
        ' back.
        Return Serializer.ObjectToString(Me, StreamingContextStates.All)
    End Function

    ''' <summary>
    ''' Writes all thirteen fields under their own names, with enums stored as Integer. These names
    ''' must match the cases in SetObjectData exactly, or the value is not restored on reading.
    ''' </summary>
    Public Sub GetObjectData(ByVal obj As Object, ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializationSurrogate.GetObjectData
        Dim hc As HttpConnection = CType(obj, HttpConnection)
        info.AddValue("mstrUrl", hc.mstrUrl)
        info.AddValue("mstrAuthUser", hc.mstrAuthUser)
        info.AddValue("mstrAuthPassword", hc.mstrAuthPassword)
        info.AddValue("mstrAuthDomain", hc.mstrAuthDomain)
        info.AddValue("mstrProxyServer", hc.mstrProxyServer)
        info.AddValue("mstrProxyUser", hc.mstrProxyUser)
        info.AddValue("mstrProxyPassword", hc.mstrProxyPassword)
        info.AddValue("mstrProxyDomain", hc.mstrProxyDomain)
        info.AddValue("mintTimeOut", hc.mintTimeOut)
        info.AddValue("mintProxyPort", hc.mintProxyPort)
        info.AddValue("mAuth", CInt(hc.mAuth))
        info.AddValue("mProxy", CInt(hc.mProxy))
        info.AddValue("mProxyAuth", CInt(hc.mProxyAuth))
    End Sub

    Public Function SetObjectData(ByVal obj As Object, ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext, ByVal selector As System.Runtime.Serialization.ISurrogateSelector) As Object Implements System.Runtime.Serialization.ISerializationSurrogate.SetObjectData
        ' Fills the given instance in place, matching entries by name. Unknown names are ignored,
        ' and a field without an entry keeps whatever value obj already had.
        Dim hc As HttpConnection = CType(obj, HttpConnection)
        Dim iter As SerializationInfoEnumerator = info.GetEnumerator()
        Dim entry As SerializationEntry
        Do While iter.MoveNext()
            entry = iter.Current
            Select Case entry.Name
                Case "mstrUrl"
                    hc.mstrUrl = CStr(entry.Value)
                Case "mstrAuthUser"
                    hc.mstrAuthUser = CStr(entry.Value)
                Case "mstrAuthPassword"
                    hc.mstrAuthPassword = CStr(entry.Value)
                Case "mstrAuthDomain"
                    hc.mstrAuthDomain = CStr(entry.Value)
                Case "mstrProxyServer"
                    hc.mstrProxyServer = CStr(entry.Value)
                Case "mstrProxyUser"
                    hc.mstrProxyUser = CStr(entry.Value)
                Case "mstrProxyPassword"
                    hc.mstrProxyPassword = CStr(entry.Value)
                Case "mstrProxyDomain"
                    hc.mstrProxyDomain = CStr(entry.Value)
                Case "mintTimeOut"
                    hc.mintTimeOut = CInt(entry.Value)
                Case "mintProxyPort"
                    hc.mintProxyPort = CInt(entry.Value)
                Case "mAuth"
                    ' GetObjectData stored the value as Integer, so it is converted to Integer
                    ' before the cast to the enum.
                    hc.mAuth = CType(CInt(entry.Value), AuthentificationUsageID)
                Case "mProxy"
                    hc.mProxy = CType(CInt(entry.Value), ProxyUsageID)
                Case "mProxyAuth"
                    hc.mProxyAuth = CType(CInt(entry.Value), ProxyAuthentificationUsageID)

            End Select
        Loop
        Return Nothing
    End Function

    Public Shared Function FromString(ByVal pstrBinary As String) As HttpConnection
        ' CType throws if the string deserializes to anything other than an HttpConnection.
        Return CType(Serializer.ObjectFromString(pstrBinary, StreamingContextStates.All), HttpConnection)
    End Function


End Class

End Namespace
