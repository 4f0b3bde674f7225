Option Explicit On 

Imports System.Web
Imports System.Web.HttpContext
Imports System.Threading
Imports Nova.Tools

Namespace Profiles
    ''' <summary>Erfasst einen Benutzeridenifikator basierend auf Sessions.</summary>
    Public Class SessionBased
        Inherits Base

        'Member
        Private mCheck As SessionCheck

#Region "Geburt und Open"

        ''' <summary>Initialisiert die Instanz</summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>Initialisiert die Instanz</summary>
        Public Sub New(ByVal pConnection As IDbConnection)
            MyBase.New()
            Me.Connection = pConnection
        End Sub

        ''' <summary>Initialisiert die Instanz und öffnet diese auch automatisch</summary>
        Public Overrides Sub Initialize()
            Try
                'prüfen ob die Sessionvariable SysProfileID vorhanden ist
                mbExists = (Context.Session("SysProfileID") Is Nothing = False)
                If mbExists Then
                    Dim strProfileID As String = N2Str(Context.Session("SysProfileID"))
                    SaltedID = strProfileID

                    'und prüfen ob wir uns in einem Roundtrip befinden
                    mCheck = New SessionCheck(Me)
                    If mCheck.Checked Then

                        'prüfen ob die "Spoofing"-Verifizierung überhaupt möglich ist
                        If Me.TimeStampElapsed.TotalMilliseconds < 500 Then
                            Dim obj As Object = PreventSpoofingID(ID)

                            'prüfen ob das Objekt wirklich ein Spoofing ist
                            If obj.Equals(ID) = False Then
                                ID = obj
                                Context.Session("SysProfileID") = SaltedID
                            End If
                        End If
                    End If

                    'lesen den Inhalt des Profiles
                    Open()
                Else
                    ID = NewID()
                    mCheck = New SessionCheck(Me)
                End If

                'zuletzt versuchen wir die Weiterleitung durchzuführen.
                If Required AndAlso (Exists = False) AndAlso (mCheck.Checked = False) Then
                    Context.Session("SysProfileID") = SaltedID
                    Call New RedirectCheckResolver(mCheck).Execute()
                End If

            Catch ThreadEx As ThreadAbortException
                'Wenn in der Kurzüberwachung ein Redirect durch geführt wird, dann wird eine ThreadExeption ausgelöst. 
                'Diese wird aber zurückgehalten um die auto. Weiterleitung nicht durch die Fehlerverwaltung zu stornieren
            Catch ex As Exception
                Throw
            End Try
        End Sub

#End Region

#Region "Sessions"

        ''' <summary>Gibt zurück ob der Benutzer gültige Session-Einstellungen besitzt</summary>
        Public ReadOnly Property SessionExists() As Boolean
            Get
                Return mbExists
            End Get
        End Property

        ''' <summary>Gibt zurück ob der Benutzer diese Anfrage mit Sesssion-Parametern "erhalten" hat oder nicht</summary>
        Public Property SessionRequired() As Boolean
            Get
                Return Required
            End Get
            Set(ByVal pValue As Boolean)
                Required = pValue
            End Set
        End Property

#End Region

    End Class

End Namespace
