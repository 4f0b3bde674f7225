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
    ''' Spalte der Geschwindigkeit am Anfang (vA) oder Ende (vE) eines Stücks der Exporttabellen.
    ''' </summary>
    Public Shared Function GetGeschwindigkeitSpaltenname(ByVal last As KomplexeLastFall, ByVal zeitpunkt As Zeitpunkt) As String
        Return If(zeitpunkt = Zeitpunkt.Start, "vA", "vE")
    End Function

    ''' <summary>
    ''' Kopftext der Geschwindigkeitsspalte: v bei linearer Bewegung, sonst n, dazu A oder E.
    ''' </summary>
    Public Shared Function GetGeschwindigkeitSpaltenHeadertext(ByVal last As KomplexeLastFall, ByVal zeitpunkt As Zeitpunkt) As String
        Dim linear = last?.NORROVIOApps?.CurrentAppDefaults IsNot Nothing AndAlso last.NORROVIOApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Linear
        Return If(linear, "v", "n") & If(zeitpunkt = Zeitpunkt.Start, "A", "E")
    End Function

End Class
End Namespace
