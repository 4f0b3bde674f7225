Option Explicit On
Option Strict On

Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace Load
''' <summary>
''' Stellt Helper Funktionen für LastGridColumns Operationen dar.
''' </summary>
''' <remarks></remarks>
''' <history></history>
Public Class LastGridColumnsHelper

    ''' <summary>
    ''' Both helpers return Nothing for any load and time point.
    ''' </summary>
    Public Shared Function GetGeschwindigkeitSpaltenname(ByVal last As KomplexeLastFall, ByVal zeitpunkt As Zeitpunkt) As String
        Return Nothing
    End Function

    Public Shared Function GetGeschwindigkeitSpaltenHeadertext(ByVal last As KomplexeLastFall, ByVal zeitpunkt As Zeitpunkt) As String
        Return Nothing
    End Function

End Class
End Namespace
