Option Explicit On 

Imports Nova.Tools

Namespace Profiles
    ''' <summary> Fabrik zur Erstellung von Profiles </summary>
    Public Class Factory
        Private Sub New()
        End Sub

        ''' <summary> Gibt dem gewünschten Befehl entsprechend jenes passende Profile zurück </summary>
        Public Overloads Shared Function Create(ByVal pstrCommand As String) As Base
            Dim prpProfile As Base

            'erstellen das Profile-Objekt
            Select Case N2Str(Base.Setting("Type")).ToUpper
                Case "BOTH" : prpProfile = New BothCookieOrSessionBased
                Case "SESSION" : prpProfile = New SessionBased
                Case Else : prpProfile = New CookieBased
            End Select

            'zuletzt wird die Required-Eigenschaft gesetzt
            prpProfile.Required = prpProfile.RequiredCommands.Contains(pstrCommand.ToUpper)
            Return prpProfile
        End Function
    End Class
End Namespace
