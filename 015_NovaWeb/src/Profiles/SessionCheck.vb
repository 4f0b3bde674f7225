Option Explicit On 

Imports System.Web
Imports Nova.Utility
Imports Nova.Tools

Namespace Profiles
    ''' <summary> Repräsentiert eine Verfügbarkeitsprüfung für Sessions </summary>
    <CodeDescription(2006, 11, 14, "devuser", "Repräsentiert eine Verfügbarkeitsprüfung für Sessions")> _
    Public Class SessionCheck
        Implements IRedirectCheck

        'Member
        Private mbExists, mbChecked As Boolean
        Private mstrUrl As String

#Region "Constructor & Properties"

        'Nur das Profile kann diese Klasse instanzieren
        Friend Sub New(ByVal pProfile As SessionBased)
            Dim mobjContext As HttpContext = HttpContext.Current
            Dim murl As New Url(mobjContext.Request.Url.ToString)

            'prüfen ob in der Session das Schlüsselfeld existiert
            mbExists = (mobjContext.Session("SysProfileID") Is Nothing = False)

            'prüfen ob wir uns in einem Round-Trip befinden oder noch in der ersten Annäherung befinden
            mbChecked = N2Str(mobjContext.Request.QueryString.Item("Redirect")).Length > 0

            'erstellen die Url
            mstrUrl = murl.ModifyCopy("Redirect", pProfile.SaltedID).ToString
        End Sub

        ' Gibt zurück ob die Prüfung bereits erfolgt ist oder nicht
        Public ReadOnly Property Checked() As Boolean Implements IRedirectCheck.Checked
            Get
                Return mbChecked
            End Get
        End Property

        ' Gibt zurück ob in der Session das Schlüsselfeld vorhanden ist
        Public ReadOnly Property Exists() As Boolean Implements IRedirectCheck.Exists
            Get
                Return mbExists
            End Get
        End Property
#End Region

#Region "Url"
        ' Gibt jene URL zurück welche benötigt wird um eine Verfügbarkeitsprüfung durchzuführen 
        Public ReadOnly Property Url() As String Implements IRedirectCheck.Url
            Get
                Return mstrUrl
            End Get
        End Property
#End Region
    End Class
End Namespace
