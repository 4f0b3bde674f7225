Option Explicit On 

Imports System.Web
Imports Nova.Utility

Namespace Profiles
    ''' <summary> Repräsentiert eine Verfügbarkeitsprüfung für benutzerdefinierte Cookies </summary>
    <CodeDescription(2006, 11, 14, "devuser", "Repräsentiert eine Verfügbarkeitsprüfung für benutzerdefinierte Cookies")> _
    Public Class CookieCheck
        Implements IRedirectCheck


        'Member
        Private mbExists, mbChecked As Boolean
        Private mstrUrl As String
        Private mstrCookieName As String

#Region "Constructor & Properties"

        'Nur das Profile kann diese Klasse instanzieren
        Friend Sub New(ByVal pProfile As CookieBased)
            Dim mobjContext As HttpContext = HttpContext.Current
            Dim murl As New Url(mobjContext.Request.Url.ToString)

            'prüfen ob das Cookie existiert
            mstrCookieName = pProfile.CookieName
            mbExists = mobjContext.Request.Cookies.Item(mstrCookieName) Is Nothing = False

            'prüfen ob wir uns in einem Round-Trip befinden oder noch in der ersten Annäherung befinden
            mbChecked = N2Str(mobjContext.Request.QueryString.Item("Redirect")).Length > 0

            'erstellen die Url
            mstrUrl = murl.ModifyCopy("Redirect", pProfile.SaltedID).ToString
        End Sub

        ''' <summary> Gibt zurück ob die Prüfung bereits erfolgt ist oder nicht </summary>
        Public ReadOnly Property Checked() As Boolean Implements IRedirectCheck.Checked
            Get
                Return mbChecked
            End Get
        End Property

        ''' <summary> Gibt zurück ob die Instanz des Profiles die Cookie vorhanden ist </summary>
        Public ReadOnly Property Exists() As Boolean Implements IRedirectCheck.Exists
            Get
                Return mbExists
            End Get
        End Property

#End Region

#Region "Url"

        ''' <summary> Gibt jene URL zurück welche benötigt wird um eine Verfügbarkeitsprüfung durchzuführen </summary>
        Public ReadOnly Property Url() As String Implements IRedirectCheck.Url
            Get
                Return mstrUrl
            End Get
        End Property

#End Region
    End Class

    ''' <summary>Auflösungsobjekt für Prüfungen, welche über einen Roundtrip durchgeführt werden müssen</summary>
    <CodeDescription(2006, 11, 14, "devuser", "Auflösungsobjekt für Prüfungen, welche über einen Roundtrip durchgeführt werden müssen")> _
    Public Class RedirectCheckResolver

#Region "Member"

        Private mCheck As IRedirectCheck

#End Region

#Region "Constructor"

        ''' <summary> Initialisiert die Instanz </summary>
        Friend Sub New(ByVal pCheck As IRedirectCheck)
            MyBase.New()
            mCheck = pCheck
        End Sub

#End Region

#Region "Execute"

        ''' <summary> Führt die Kontrolle durch und fragt ggf. die Verfügbarkeit ab </summary>
        Public Sub Execute()
            Dim bLeiten As Boolean
            With mCheck

                ' Cookie existiert...
                If .Exists Then

                    'und wir sind seit kurzem vor dem Rountrip
                    If .Checked Then
                        bLeiten = False    ' falls dem so ist, dann müssen wir stornieren
                    Else
                        bLeiten = False     'einfach nichts weiter tun
                    End If

                    'Cookie nicht vorhanden
                Else

                    ' prüfen ob die Anfrage wirklich einen Roundtrip aufgibt
                    If .Checked Then
                        bLeiten = False    'falls dem so ist, müssen wir stornieren
                    Else
                        bLeiten = True    'ansonsten einfach nur weiterleiten
                    End If
                End If
            End With

            'letzte prüfung um die Anforderungen des Crawlers zu erfüllen
            With HttpContext.Current.Request.Browser
                If .Crawler Then
                    'ein Crawler wird nicht weitergeleitet
                    bLeiten = False
                ElseIf .Cookies = False Then
                    bLeiten = False
                End If
            End With

            'ggf. leiten wir weiter
            If bLeiten Then HttpContext.Current.Response.Redirect(mCheck.Url, True)
        End Sub

#End Region
    End Class
End Namespace
