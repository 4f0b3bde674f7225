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

    ''' <summary>
    ''' Faktor von einer Größe der Zeitsegmente in die Recheneinheit von maß: die Segmente rechnen
    ''' mit der Geschwindigkeit in ihrer Recheneinheit (1/min bzw. m/s) und in Sekunden, den Weg
    ''' also in 1/min·s bzw. m, die Beschleunigung in 1/min/s bzw. m/s². Mit den ausgelieferten
    ''' Recheneinheiten 6 für ° und 1000 für mm, 2π/60 für rad/s² und rad/s³.
    ''' </summary>
    Public Shared Function GetSegmentFaktor(ByVal bewegungstyp As BewegungsTyp, ByVal maß As DriveControl.Einheiten.Maß) As Double
        Dim geschwindigkeit = New DriveControl.Regelstrecke.Last.BewegungstypManager(bewegungstyp).GetMaßIDGeschwindigkeit()
        Return DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(geschwindigkeit).a1 / DriveControl.Einheiten.Einheitensystem.Instance.GetKalkEinheit(maß).a1
    End Function

    ''' <summary>GetSegmentFaktor für Weg, Beschleunigung und Ruck des Bewegungstyps.</summary>
    Public Shared Function GetSegmentFaktoren(ByVal bewegungstyp As BewegungsTyp) As (s As Double, a As Double, r As Double)
        Dim manager As New DriveControl.Regelstrecke.Last.BewegungstypManager(bewegungstyp)
        Return (GetSegmentFaktor(bewegungstyp, manager.GetMaßIDWeg), GetSegmentFaktor(bewegungstyp, manager.GetMaßIDBeschleunigung), GetSegmentFaktor(bewegungstyp, manager.GetMaßIDRuck))
    End Function

End Class
End Namespace
