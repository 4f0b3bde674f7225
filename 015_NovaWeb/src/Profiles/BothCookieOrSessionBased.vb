Option Explicit On 

Imports System.Web
Imports System.Web.HttpContext
Imports Nova.Tools

Namespace Profiles
    ''' <summary>Erfasst einen Benutzeridenifikator basierend auf Cookies oder Sessions.</summary>
    Public Class BothCookieOrSessionBased

        Inherits CookieBased

        'Member
        Private mbSessionBased As Boolean
        Private mbCookieBased As Boolean

#Region "Constructor & Open"

        ''' <summary>Initialisiert die Instanz</summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>Initialisert die Instanz</summary>
        Public Sub New(ByVal pConnection As IDbConnection)
            Me.New()
            Me.Connection = pConnection
        End Sub

        ''' <summary>Initialisert die Instanz und ruft die Open-Methode auf</summary>
        Public Overrides Sub Initialize()
            Dim strProfileID As String = N2Str(Context.Session("SysProfileID"))

            'lesen das Session-Profil ein
            If strProfileID.Length = 0 Then

                'lesen das Cookie-Profile ein
                MyBase.Initialize()

                'ladne den Profile falls benötigt
                If Exists Then
                    Me.mbCookieBased = True
                    Me.mbSessionBased = False
                    Return

                    'ggf. wird die "letzte Chance" gegeben
                ElseIf Context.Session.IsNewSession Then
                    Me.mbCookieBased = False
                    Me.mbSessionBased = False
                    Return

                    'sind wir nach Abschluss der Möglichkeiten, so geben wir ein neue ID 
                Else
                    ID = NewID()
                    Context.Session("SysProfileID") = SaltedID
                End If
            Else
                SaltedID = strProfileID
            End If

            mbCookieBased = False
            mbSessionBased = True
            mbExists = True

            'öffnen das Profile
            Open()
        End Sub

#End Region

#Region "Sessions"

        ''' <summary>Gibt zurück ob der Benutzer bereits eine Session-Based-Profile besitzt</summary>
        Public ReadOnly Property SessionExists() As Boolean
            Get
                Return Exists And IsSessionBased
            End Get
        End Property

        ''' <summary>Gibt zurück ob der Benutzer eine Session-Based-Profile braucht </summary>
        Public Property SessionRequired() As Boolean
            Get
                Return Required
            End Get
            Set(ByVal pValue As Boolean)
                Required = pValue
            End Set
        End Property
#End Region

#Region "Cookies"

        ''' <summary>Gibt zurück ob der Benutzer bereits eine Cookie-Based-Profile besitzt</summary>
        Public ReadOnly Property CookieExists() As Boolean
            Get
                Return Exists And IsCookieBased
            End Get
        End Property

        ''' <summary> Gibt zurück ob die Instanz CookieBased ist oder nicht </summary>
        Public ReadOnly Property IsCookieBased() As Boolean
            Get
                Return mbCookieBased
            End Get
        End Property

        ''' <summary> Gibt zurück ob die Instanz Sessionbased ist oder nicht </summary>
        Public ReadOnly Property IsSessionBased() As Boolean
            Get
                Return mbSessionBased
            End Get
        End Property

#End Region

    End Class

End Namespace
