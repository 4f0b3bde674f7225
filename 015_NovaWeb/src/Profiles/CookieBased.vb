Option Explicit On 

Imports System.Web
Imports System.Web.HttpContext
Imports System.Threading
Imports System.Web.Configuration.WebConfigurationManager
Imports Nova.Tools
Imports Nova.Utility

Namespace Profiles
    ''' <summary> Gestattet die Ablage von Profile in Cookies und deren Abruf </summary>
    Public Class CookieBased
        Inherits Base

        'member
        Private mCheck As CookieCheck
        Private mCookie As HttpCookie
        Private mdtCookieExpiry As New Date(2099, 1, 1)
        Private mstrCookieName As String
        Private mbMustExecuteRoundTrip As Boolean

#Region "Constructor and Open"

        ''' <summary> Initialisiert die Instanz </summary>
        Public Sub New()
            MyBase.New()

            'setzen den Cookie-Namen entweder in jener, welche vom Web.Config abgerufen wird, oder in jener die aus den Daten der Assembly besteht
            If Setting("CookieName") Is Nothing Then
                mstrCookieName = GetExeVersion.ProductName
            Else
                mstrCookieName = Setting("CookieName")
            End If
        End Sub

        ''' <summary> Initialisiert die Instanz </summary>
        Public Sub New(ByVal pConnection As IDbConnection)
            Me.New()
            Me.Connection = pConnection
        End Sub

        ''' <summary> Initialisiert die Instanz und öffnet das Profile </summary>
        Public Overrides Sub Initialize()
            Try

                'lesen den Cookie ein
                mCookie = Context.Request.Cookies.Get(mstrCookieName)

                'bereiten die ID des Cookies vor
                If mCookie Is Nothing Then
                    mbExists = False

                    'die ObjectID wird mittels NEWID festgelegt
                    ID = NewID()
                    mCheck = New CookieCheck(Me)

                Else
                    SaltedID = mCookie.Value
                    mCheck = New CookieCheck(Me)

                    'prüfen ob wir uns in einem Roundtrip befinden und verifizieren etwaige ungültige Profile-IDs
                    If mCheck.Checked Then

                        'prüfen ob die "Spoofing"-Verifizierung über haupt möglich ist
                        If Me.TimeStampElapsed.TotalMilliseconds < 500 Then
                            Dim obj As Object = PreventSpoofingID(ID)

                            'prüfen ob das Obj wirklich ein "Spoofing" ist
                            If obj.Equals(ID) = False Then
                                ID = obj
                                WriteCookie()
                            End If
                        End If
                    End If

                    'lesen den Inhalt des Profiles
                    Open()
                    mbExists = True
                End If

                'ggf. leiten wir weiter
                If Required AndAlso (Exists = False) AndAlso (mCheck.Checked = False) Then
                    WriteCookie()
                    Call New RedirectCheckResolver(mCheck).Execute()
                End If

            Catch ThreadEx As ThreadAbortException
                'Wenn in der Kurzüberwachung eins Redirect durch geführt wird, dann wird eine ThreadExeption ausgelöst. 
                'Diese wird aber zurückgehalten um die auto. Weiterleitung nicht durch die Fehlerverwaltung zu stornieren
            Catch ex As Exception
                Throw
            End Try
        End Sub

#End Region

#Region "Cookie feststellen und manipulieren"

        ''' <summary> Gibt zurück ob der Benutzer bereits eine auf Clientccookies geschützt Profile besitzt </summary>
        Public ReadOnly Property CookieExists() As Boolean
            Get
                Return Exists
            End Get
        End Property

        ''' <summary> Gibt zurück ob der Benutzer eine auf Clientccookies geschützt Profile braucht </summary>
        Public Property CookieRequired() As Boolean
            Get
                Return Required
            End Get
            Set(ByVal Value As Boolean)
                Required = Value
            End Set
        End Property

        ''' <summary> Gibt den Namen des Cookies zurück in welcher die Information der Profile gespeichert sind </summary>
        Public Property CookieName() As String
            Get
                Return mstrCookieName
            End Get
            Set(ByVal value As String)
                mstrCookieName = value
            End Set
        End Property

        ''' <summary> Gibt den Inhalt des Cookies mittels ProfileID zurück </summary>
        Public ReadOnly Property CookieValue() As String
            Get
                Dim mobjCookie As HttpCookie = Context.Request.Cookies.Get(mstrCookieName)
                If mobjCookie Is Nothing Then Return "" Else Return N2Str(mobjCookie.Value)
            End Get
        End Property

        ''' <summary> Legt das Gültigkeitsdatum des Cookies fest bzw. liest dieses aus </summary>
        Public Property CookieExpiryDate() As Date
            Get
                Return mdtCookieExpiry
            End Get
            Set(ByVal Value As Date)
                mdtCookieExpiry = Value
            End Set
        End Property

#End Region

#Region "Write"

        ''' <summary> Schreibt den Inhalt des Profiles zurück in den Cookie </summary>
        Public Overloads Sub Write()

            'überprüfen ob im Response bereits ein Cookie mit dem Key vorhanden ist
            If Context.Response.Cookies.Item(mstrCookieName) Is Nothing = False Then
                Context.Response.Cookies.Remove(mstrCookieName)
            End If

            'schreiben den Cookie
            WriteCookie()
        End Sub

        'schreiben den Profile-Cookie mittels Daten der Instanz in den Response
        Private Sub WriteCookie()
            mCookie = New HttpCookie(mstrCookieName)
            mCookie.Expires = mdtCookieExpiry
            mCookie.Value = SaltedID
            Context.Response.Cookies.Add(mCookie)
        End Sub
#End Region
    End Class

End Namespace
